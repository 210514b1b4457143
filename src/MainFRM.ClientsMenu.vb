' Main-form event handlers for a client list shown in UsrList, with shared state kept in ConstMod
' and a Users array of client records. Pending new-user names are resolved through
' TICore.FindUserIndex and shown, grouped, in NewUsersFRM. The tray icon restores or hides the
' window from saved bounds, and the informer command toggles InfoForm. A timer reloads
' configuration and user data when a config file's time changes in service mode, and greys out the
' list after a lost connection. CreateMenu1 builds ContextMenuStrip3 with one action submenu per
' user name, and action handlers such as DelUsr take the user name from the clicked item's owner.
Option Explicit On
Partial Public Class MainFRM
    Inherits System.Windows.Forms.Form

#Region "Form Events"

        ''' <summary>
        ''' When ConstMod.NewUsersNum is zero or less, this opens AutorizeSettings with an editable
        ''' name field for creating a client. Otherwise it walks NewUsers(1, z) for z from 0 to
        ''' NewUsersNum - 1 and adds one row per resolved user, keyed by ClientName, placed in its
        ''' ClientGroup, with rate and priority columns.
        ''' </summary>
        Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewUsersButton.Click
            ' With Resume Next, a failing statement inside the loop is skipped and the next
            ' statement runs; the loop does not abort.
            On Error Resume Next
            If ConstMod.NewUsersNum <= 0 Then
                AutorizeSettings.Text = "Создать клиента"
                AutorizeSettings.NameText.ReadOnly = False
                AutorizeSettings.Show()
                Exit Sub
            End If

            Dim z, ItemExists As Integer
            Dim str As String

            Dim NoAutoLimCount As Integer = 0

            ' Both items and groups are cleared so every click rebuilds the list from scratch.
            NewUsersFRM.UsrList.Items.Clear()
            NewUsersFRM.UsrList.Groups.Clear()
            For z = 0 To ConstMod.NewUsersNum - 1
                ' The reset to -1 matters under Resume Next: if FindUserIndex throws, the
                ' assignment does not happen, -1 remains, and the name is skipped instead of
                ' reusing the previous index.
                ItemExists = -1
                ItemExists = TICore.FindUserIndex(ConstMod.NewUsers(1, z))

                If ItemExists = -1 Then Continue For

                ' The Items key lookup returns Nothing when no item has that key, so a name that
                ' appears twice in NewUsers yields a single row.
                If Not IsNothing(NewUsersFRM.UsrList.Items(ConstMod.NewUsers(1, z))) Then Continue For

                ' Users with no group are left out, because each row must be assigned to a group
                ' keyed by ClientGroup.
                If IsNothing(Users(ItemExists).ClientGroup) Then Continue For
                If Users(ItemExists).ClientGroup.Length = 0 Then Continue For

                ' Icon index: State 2 and connected gives 0, State 2 and not connected gives 1,
                ' and any other State gives 2.
                If Users(ItemExists).State = 2 Then
                    If Users(ItemExists).isConnected Then
                        NewUsersFRM.UsrList.Items.Add(Users(ItemExists).ClientName, Users(ItemExists).ClientName, 0)
                    Else
                        NewUsersFRM.UsrList.Items.Add(Users(ItemExists).ClientName, Users(ItemExists).ClientName, 1)
                    End If

                Else
                    NewUsersFRM.UsrList.Items.Add(Users(ItemExists).ClientName, Users(ItemExists).ClientName, 2)
                End If

                ' Groups are created on first use, with the group name as both key and header, so
                ' users sharing a ClientGroup land in one group.
                If IsNothing(NewUsersFRM.UsrList.Groups(Users(ItemExists).ClientGroup)) Then

                    NewUsersFRM.UsrList.Groups.Add(Users(ItemExists).ClientGroup, Users(ItemExists).ClientGroup)
                End If
                NewUsersFRM.UsrList.Items(Users(ItemExists).ClientName).Group = NewUsersFRM.UsrList.Groups(Users(ItemExists).ClientGroup)

                ' The rate column reads "TopRx / TopTx", e.g. 512 and 128 give "512 / 128". With
                ' UseTimeRules, the entries for the current hour replace them, e.g. at 14:xx those
                ' at index 14 of TopRx24h and TopTx24h.
                str = Users(ItemExists).TopRx & " / " & Users(ItemExists).TopTx
                If Users(ItemExists).UseTimeRules Then
                    str = Users(ItemExists).TopRx24h(Now.Hour) & " / " & Users(ItemExists).TopTx24h(Now.Hour)
                    If Users(ItemExists).TopRx24h(Now.Hour) = 0 Then
                        NoAutoLimCount = NoAutoLimCount + 1
                    End If
                End If
                ' Subitems follow the item's own text in order: first the rate string, then
                ' Priority as text.
                NewUsersFRM.UsrList.Items(Users(ItemExists).ClientName).SubItems.Add(New ListViewItem.ListViewSubItem(NewUsersFRM.UsrList.Items(Users(ItemExists).ClientName), str))
                NewUsersFRM.UsrList.Items(Users(ItemExists).ClientName).SubItems.Add(New ListViewItem.ListViewSubItem(NewUsersFRM.UsrList.Items(Users(ItemExists).ClientName), CStr(Users(ItemExists).Priority)))

            Next

            NewUsersFRM.Show()
            NewUsersFRM.Select()
            NewUsersFRM.Text = "Новые пользователи - " & NewUsersFRM.UsrList.Items.Count & " польз. в " & NewUsersFRM.UsrList.Groups.Count & " группах"

            ' If nothing qualified for display, the pending count is reset, so the next click goes
            ' straight to the create-client path.
            If NewUsersFRM.UsrList.Items.Count = 0 Then ConstMod.NewUsersNum = 0

    End Sub

    Private Sub StatusStrip1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles StatusStrip1.MouseMove
        StatusStrip1.Cursor = Cursors.Default
    End Sub
    Private Sub NotifyIcon1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotifyIcon1.DoubleClick
        Dbclick = True
    End Sub
    ''' <summary>
    ''' Nothing happens until MainWindowShown is True. When mouse args are given, only the left
    ''' button acts; e may be Nothing so the handler can also be called directly.
    ''' </summary>
    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        On Error Resume Next
        If ConstMod.MainWindowShown = False Then Exit Sub
        Dim WinPosX As New Point
        Dim WinPosD As New Point
5:
        If Not IsNothing(e) Then
            If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        End If

        ' A minimized but visible window is only restored to Normal and activated by its caption.
        If WindowState = FormWindowState.Minimized And Visible Then
            WindowState = FormWindowState.Normal
            AppActivate(Text)
            Exit Sub
        End If
        ' A minimized or hidden window is shown in the taskbar and given the bounds stored in
        ' FrmLocation.
        If WindowState = FormWindowState.Minimized Or Visible = False Then

            WindowState = FormWindowState.Normal
            ' The first tray-menu item's caption is set to the "hide" text, since the window is
            ' now shown.
            ContextMenuStrip2.Items(0).Text = "Скрыть"
            Visible = True
            ShowInTaskbar = True

            ' FrmLocation holds X, Y, width and height in slots 0 to 3.
            WinPosX.X = ConstMod.FrmLocation(0)
            WinPosX.Y = ConstMod.FrmLocation(1)
            WinPosD.X = ConstMod.FrmLocation(2)
            WinPosD.Y = ConstMod.FrmLocation(3)

            ' If X + width or Y + height is under 15, the saved bounds are replaced by a centred
            ' position of the saved size. For example, a working area 1920 wide and a width of 800
            ' give X = (1920 - 800) \ 2 = 560, using integer division.
            If (WinPosX.X + WinPosD.X) < 15 Or (WinPosX.Y + WinPosD.Y) < 15 Then
                WinPosX.X = (My.Computer.Screen.WorkingArea.Width - WinPosD.X) \ 2
                WinPosX.Y = (My.Computer.Screen.WorkingArea.Height - WinPosD.Y) \ 2
            End If
            Location = WinPosX
            Size = WinPosD
            WinPosX = Nothing
            WinPosD = Nothing

            WindowState = FormWindowState.Normal
            AppActivate(Text)
            Exit Sub

        ElseIf Visible = False Then
            Visible = True

            AppActivate(Text)
            Form1_Resize(Me, Nothing)
        Else
            ' A window that is visible and not minimized is hidden.
            Visible = False
        End If
        ' DoEvents lets pending window messages run, so Left and WindowState reflect the change
        ' before the check below.
        Application.DoEvents()

        ' -32000 is the coordinate Windows reports for a minimized window. If the form still
        ' reports it while Normal and visible, the bounds from ConstMod.FormPlacement are applied
        ' with the same centring fallback.
        If Left = -32000 And WindowState = 0 And Visible = True Then

            WinPosX.X = ConstMod.FormPlacement.X
            WinPosX.Y = ConstMod.FormPlacement.Y
            WinPosD.X = ConstMod.FormPlacement.W
            WinPosD.Y = ConstMod.FormPlacement.H
            If (WinPosX.X + WinPosD.X) < 15 Or (WinPosX.Y + WinPosD.Y) < 15 Then
                WinPosX.X = (My.Computer.Screen.WorkingArea.Width - WinPosD.X) \ 2
                WinPosX.Y = (My.Computer.Screen.WorkingArea.Height - WinPosD.Y) \ 2
            End If
            Location = WinPosX
            Size = WinPosD
            WinPosX = Nothing
            WinPosD = Nothing
            ContextMenuStrip2.Items(0).Text = "Скрыть"
        End If

        ShowBallon = False
        Dbclick = True

    End Sub

    ''' <summary>
    ''' The caption is switched before visibility changes: a visible informer is about to close, so
    ''' the caption offers to turn it on, and the reverse when it is hidden.
    ''' </summary>
    Public Sub ИнформерToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ИнформерToolStripMenuItem.Click

        On Error Resume Next
        If InfoForm.Visible = True Then
            ИнформерToolStripMenuItem.Text = "Вкл. информер"
        Else
            ИнформерToolStripMenuItem.Text = "Выкл. информер"
        End If
        If InfoForm.Visible = False Then
            InfoForm.Show()

            ' On opening, each group box's double-click handler is called when its height (50 as
            ' the threshold) disagrees with InfoStateShow: when the flag is True and the height is
            ' under 50, or when it is False and the height is over 50.
            If ConstMod.InfoStateShow(0) = True And InfoForm.GroupBox1.Height < 50 Then
                InfoForm.GroupBox1_DoubleClick(InfoForm, Nothing)
            End If

            If ConstMod.InfoStateShow(1) = True And InfoForm.GroupBox2.Height < 50 Then
                InfoForm.GroupBox2_DoubleClick(InfoForm, Nothing)
            End If

            If ConstMod.InfoStateShow(0) = False And InfoForm.GroupBox1.Height > 50 Then
                InfoForm.GroupBox1_DoubleClick(InfoForm, Nothing)
            End If

            If ConstMod.InfoStateShow(1) = False And InfoForm.GroupBox2.Height > 50 Then
                InfoForm.GroupBox2_DoubleClick(InfoForm, Nothing)
            End If
        Else
            InfoForm.Close()

        End If
    End Sub

    ''' <summary>
    ''' After a Yes answer, every entry in Users flagged CantWrite has its default settings cleared
    ''' on the server. ConstMod.TI2 selects between an attribute call and an XML list update.
    ''' </summary>
    Private Sub WarningButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WarningButton.Click
        Dim Ans As Integer
        Ans = MsgBox("Пользователю """ & ConstMod.BadUser & """ невозможно установить ограничения!" & vbNewLine & _
              "У вас включена 'Скорость по умолчанию' в свойствах клиента (в консоле ТИ)" & vbNewLine & _
              "Попытаться исправить проблемму?", MsgBoxStyle.YesNo)
        If Ans <> MsgBoxResult.Yes Then Exit Sub
        Try
            If ConstMod.TI2 = False Then
                ' The attribute id and value arrays are parallel, with one entry each: id 30 with
                ' value 0, sent for each flagged client name through APISetAttr with 3.
                ReDim ConstMod.ArAttr(0), ConstMod.ArAttrVal(0)
                ConstMod.ArAttr(0) = 30
                ConstMod.ArAttrVal(0) = 0

                Dim z As ConstMod.ClientInfo
                For Each z In Users
                    If z.CantWrite = False Then Continue For
                    ConstMod.Srv.APISetAttr(3, z.ClientName, ConstMod.ArAttr, ConstMod.ArAttrVal, False)
                Next

            Else
                Dim z As ConstMod.ClientInfo
                For Each z In Users
                    If z.CantWrite = False Then Continue For
                    ' A new StringBuilder for each user keeps every request to one UserList with
                    ' one UserItem, carrying the GUID plus BandwidthDef and TCPSessLimitDef set to
                    ' 0.
                    Dim xmlData As New System.Text.StringBuilder("")
                    Dim xmlUser As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(xmlData)
                    xmlUser.WriteStartDocument()
                    xmlUser.WriteStartElement("UserList")
                    xmlUser.WriteStartElement("UserItem")
                    xmlUser.WriteStartAttribute("GUID")
                    xmlUser.WriteValue(z.GUID)
                    xmlUser.WriteEndAttribute()

                    xmlUser.WriteStartAttribute("BandwidthDef")
                    xmlUser.WriteValue(0)
                    xmlUser.WriteEndAttribute()

                    xmlUser.WriteStartAttribute("TCPSessLimitDef")
                    xmlUser.WriteValue(0)
                    xmlUser.WriteEndAttribute()

                    xmlUser.WriteEndElement()
                    xmlUser.WriteEndElement()
                    xmlUser.WriteEndDocument()
                    ' Flush pushes the writer's buffered output into the StringBuilder before
                    ' ToString reads it.
                    xmlUser.Flush()

                    ConstMod.Srv.UpdateList(3, xmlData.ToString)
                Next
            End If
        Catch exc As Exception
            ' Because both loops sit inside this Try, an exception shows its full text and the
            ' users after the failing one are not processed.
            MsgBox(exc.ToString, MsgBoxStyle.Exclamation)
        End Try

        Try
            ' The list scrolls to the flagged user. A missing key makes Items return Nothing, and
            ' the resulting exception is swallowed.
            UsrList.Items(ConstMod.BadUser).EnsureVisible()
        Catch exc As Exception

        End Try
    End Sub
    Private Sub ParamsTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ParamsTimer.Tick
        On Error Resume Next
        If ConstMod.IamaService Then
            ' In service mode, when no process named TIsDsvc is running, the application ends with
            ' End, after an optional log line.
            If Process.GetProcessesByName("TIsDsvc").Length = 0 Then
                If ConstMod.WriteLogs Then
                    ' File number 2 is opened in append mode for a single line and closed right
                    ' away.
                    FileOpen(2, ConfPath & "\SVCDebug.log", OpenMode.Append, OpenAccess.Write)
                    PrintLine(2, CStr(Now) & "|| L error 2")
                    FileClose(2)
                End If
                End
            End If
        End If
        If ConstMod.BetaTester = False Then

            If ConstMod.IamaService Then
                Dim Fi As New System.IO.FileInfo(ConfPath & "\Conf.Time")

                ' A reload needs a Conf.Time write time at least one second past the last seen
                ' value, and more than 12 seconds since LastConfigSaveTime. If only the first
                ' holds, the Else branch records the new time, so that write does not trigger a
                ' reload on later ticks.
                If (Fi.LastWriteTime - ConstMod.LastWriteCFGFile).TotalSeconds >= 1 = True And (DateTime.Now - ConstMod.LastConfigSaveTime).TotalSeconds > 12 Then
                    ConstMod.LastWriteCFGFile = Fi.LastWriteTime

                    ' Order matters: configuration is read first, then user data is loaded, then a
                    ' connection or refresh is arranged on top of them.
                    ReadCFG(False)

                    ConstMod.BG_Worker.LoadUsersData()

                    ' When not connected, ConnectButton_Click runs at most once per flag lifetime:
                    ' FirstGOtoConnect is set before the call, and no attempt is made while
                    ' FirstStart is True. When connected, RefreshCount is set to 30.
                    If ConstMod.ConnectState < ConnState.Ok Then
                        If ConstMod.FirstStart = False And ConstMod.FirstGOtoConnect = False Then

                            ConstMod.FirstGOtoConnect = True
                            ConnectButton_Click(Me, Nothing)

                        End If
                    Else
                        ConstMod.RefreshCount = 30
                    End If
                    Form1_Resize(Me, Nothing)

                Else
                    If Fi.LastWriteTime <> ConstMod.LastWriteCFGFile Then
                        ConstMod.LastWriteCFGFile = Fi.LastWriteTime
                    End If

                End If
            End If
        End If
        ' A service instance stops here; the rest only updates the visible form.
        If ConstMod.IamaService Then
            Exit Sub
        End If
        ' Menu check marks are re-synced from ConstMod on every tick; the groups item is checked
        ' when ShowGroups is False.
        ToolStripMenuItem3.Checked = Not ConstMod.ShowGroups
        СкрыватьнеактивныхToolStripMenuItem.Checked = ConstMod.HideNotActive
        СкрыватьОстановленныхToolStripMenuItem.Checked = ConstMod.HideStopedUsers
        СкрыватьНеавторизToolStripMenuItem.Checked = ConstMod.HideNoAutorized

        ' This runs only on the tick where the state drops below Ok after PrevConnectState was Ok.
        ' Only items whose Y position lies inside the list's height are turned grey with image 1;
        ' off-screen items keep their look.
        If ConstMod.ConnectState < ConnState.Ok And ConstMod.PrevConnectState = ConnState.Ok Then
            For UsrL As Integer = 0 To UsrList.Items.Count - 1
                Dim WinPosX As Point = UsrList.Items(UsrL).Position

                If WinPosX.Y > 0 And WinPosX.Y < UsrList.Height Then
                    UsrList.Items(UsrL).Font = New Font(UsrList.Font.Name, UsrList.Font.Size, FontStyle.Regular)
                    UsrList.Items(UsrL).ForeColor = Color.Gray
                    UsrList.Items(UsrL).BackColor = ColorTranslator.FromWin32(RGB(255, 255, 255))
                    UsrList.Items(UsrL).ImageIndex = 1
                End If

            Next
        End If
    End Sub
    ''' <summary>
    ''' The check mark is the inverse of ShowGroups, matching the timer's sync, and the new value is
    ''' saved at once.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        ConstMod.ShowGroups = Not ConstMod.ShowGroups
        ToolStripMenuItem3.Checked = Not ConstMod.ShowGroups
        SaveCFG(False)
    End Sub

    ''' <summary>
    ''' The flag is toggled and written to configuration immediately, so the timer's sync sees the
    ''' new value.
    ''' </summary>
    Private Sub СкрыватьнеактивныхToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles СкрыватьнеактивныхToolStripMenuItem.Click
        ConstMod.HideNotActive = Not ConstMod.HideNotActive
        СкрыватьнеактивныхToolStripMenuItem.Checked = ConstMod.HideNotActive
        SaveCFG(False)
    End Sub

#End Region

    ''' <summary>
    ''' Requires a connection and a non-Nothing array. The menu gets a bold "limits to all" item and
    ''' a separator, then one item per name. Entries equal to "-" get a plain item with no image,
    ''' handlers or submenu.
    ''' </summary>
    Public Sub CreateMenu1(ByVal UsrNames() As String)
        On Error Resume Next
        If ConstMod.ConnectState < ConnState.Ok Then

            MsgBox("Вначале подключитесь к серверу", MsgBoxStyle.Information)
            Exit Sub
        End If
        If IsNothing(UsrNames) = True Then Exit Sub
        Dim UsrMenuA(0) As ToolStripMenuItem
        Dim NoteAdd, ToNote, Rest, DSelUsr, EditUsr, ShutUsr, DPassItem, ToGRPItem, _
        SndMess, Delete, AutorizItem, ShowStat, AddDays, PasteUserData, AddDays30 _
        As ToolStripMenuItem


        Dim MenuCount As Integer
        MenuCount = 0
        Dim s As String
        Dim Lim As New ToolStripMenuItem("Лимиты всем", ImageList1.Images(2))
        Lim.Font = New Font(Lim.Font, FontStyle.Bold)
        ContextMenuStrip3.Items.Add(Lim)
        ContextMenuStrip3.Items.Add("-")


        For Each s In UsrNames
            ' The array holds one slot per name, and MenuCount indexes the slot being filled.
            ReDim Preserve UsrMenuA(MenuCount)
            UsrMenuA(MenuCount) = New ToolStripMenuItem(s)

            If s = "-" Then GoTo NextItem

            UsrMenuA(MenuCount).Image = ImageList1.Images(0)
            ' The action items carry no user name. Handlers find it through the clicked item's
            ' OwnerItem, as DelUsr does.
            ShutUsr = New ToolStripMenuItem("Сет. активность", Nothing, New EventHandler(AddressOf ToolStripMenuItem7_Click))
            EditUsr = New ToolStripMenuItem("Лимиты", Nothing, New EventHandler(AddressOf EditUsrMenu))
            DSelUsr = New ToolStripMenuItem("Показать", Nothing, New EventHandler(AddressOf ToolStripMenuSelectUsr))
            Rest = New ToolStripMenuItem("Установки", Nothing, New EventHandler(AddressOf ToolStripMenuUsrSettings))
            SndMess = New ToolStripMenuItem("Сообщение", Nothing, New EventHandler(AddressOf SndMsg))
            ToGRPItem = New ToolStripMenuItem("В группу", Nothing, New EventHandler(AddressOf ToGRP))
            Delete = New ToolStripMenuItem("Удалить", Nothing, New EventHandler(AddressOf DelUsr))
            AutorizItem = New ToolStripMenuItem("Авторизация", Nothing, New EventHandler(AddressOf Autoriz))
            PasteUserData = New ToolStripMenuItem("Данные в буфер", Nothing, New EventHandler(AddressOf STB))
            DPassItem = New ToolStripMenuItem("Сбросить пароль", Nothing, New EventHandler(AddressOf Dpass))
            NoteAdd = New ToolStripMenuItem("Примечание", Nothing, New EventHandler(AddressOf AddNote_))
            ToNote = New ToolStripMenuItem("К примечаниям", Nothing, New EventHandler(AddressOf ToNotes_))
            ShowStat = New ToolStripMenuItem("Статистика / Атриб.", Nothing, New EventHandler(AddressOf GetUsrStat2_))
            ToGRPItem = New ToolStripMenuItem("В группу", Nothing, New EventHandler(AddressOf ToGRP_))
            AddDays = New ToolStripMenuItem("+ Дни", Nothing, New EventHandler(AddressOf AddDays_))
            AddDays30 = New ToolStripMenuItem("+ Месяц", Nothing, New EventHandler(AddressOf AddDays_30))

            ' With 26 or more names, the action items get no images.
            If UsrNames.Length <= 25 Then
                ShutUsr.Image = My.Resources.network_local
                EditUsr.Image = My.Resources.old_go_top
                DSelUsr.Image = My.Resources.show
                Rest.Image = My.Resources.gnome_settings_default_applications
                ShowStat.Image = My.Resources.gnome_status
                SndMess.Image = My.Resources.messageBW
                ToGRPItem.Image = My.Resources.stock_enter_group
                Delete.Image = My.Resources.edit_remove
                AutorizItem.Image = My.Resources.password
                PasteUserData.Image = My.Resources.editpaste
                DPassItem.Image = My.Resources.undo
                NoteAdd.Image = My.Resources.gnome_sticky_notes_applet
                ToNote.Image = My.Resources.sticky_notes
                AddDays.Image = My.Resources.hourglass
                AddDays30.Image = My.Resources.month
            End If

            ' Every user submenu gets the same shortcut set: Settings is Ctrl+W, "+ days" is
            ' Alt+Shift+W, and "+ month" is Ctrl+Shift+W.
            ShutUsr.ShortcutKeys = Keys.E Or Keys.Control
            EditUsr.ShortcutKeys = Keys.Q Or Keys.Control
            DSelUsr.ShortcutKeys = Keys.V Or Keys.Control
            Rest.ShortcutKeys = Keys.W Or Keys.Control
            ShowStat.ShortcutKeys = Keys.I Or Keys.Control
            SndMess.ShortcutKeys = Keys.T Or Keys.Control
            ToGRPItem.ShortcutKeys = Keys.G Or Keys.Control
            Delete.ShortcutKeys = Keys.D Or Keys.Control
            AutorizItem.ShortcutKeys = Keys.L Or Keys.Control
            PasteUserData.ShortcutKeys = Keys.K Or Keys.Control
            DPassItem.ShortcutKeys = Keys.R Or Keys.Control
            NoteAdd.ShortcutKeys = Keys.S Or Keys.Control
            ToNote.ShortcutKeys = Keys.X Or Keys.Control
            AddDays.ShortcutKeys = Keys.W Or Keys.Alt Or Keys.Shift
            AddDays30.ShortcutKeys = Keys.W Or Keys.Control Or Keys.Shift

            EditUsr.Font = New Font(Rest.Font, FontStyle.Bold)
            ' Top-level order: Limits in bold, separator, Settings, activity, message, delete, the
            ' authorization submenu, the extra submenu, separator, Show.
            UsrMenuA(MenuCount).DropDownItems.Add(EditUsr)
            UsrMenuA(MenuCount).DropDownItems.Add("-")
            UsrMenuA(MenuCount).DropDownItems.Add(Rest)

            UsrMenuA(MenuCount).DropDownItems.Add(ShutUsr)
            UsrMenuA(MenuCount).DropDownItems.Add(SndMess)
            UsrMenuA(MenuCount).DropDownItems.Add(Delete)

            ' Add(String) returns the item it creates, which then serves as a nested submenu.
            Dim MenuAutoriz As ToolStripMenuItem = UsrMenuA(MenuCount).DropDownItems.Add("Авторизация")
            MenuAutoriz.DropDownItems.Add(AutorizItem)
            MenuAutoriz.DropDownItems.Add("-")
            MenuAutoriz.DropDownItems.Add(PasteUserData)
            MenuAutoriz.DropDownItems.Add(DPassItem)

            ' The extra submenu is placed before the trailing separator and Show, and filled
            ' afterwards.
            Dim MenuDop As ToolStripMenuItem = UsrMenuA(MenuCount).DropDownItems.Add("Дополнительно")

            UsrMenuA(MenuCount).DropDownItems.Add("-")
            UsrMenuA(MenuCount).DropDownItems.Add(DSelUsr)

            MenuDop.DropDownItems.Add(NoteAdd)
            MenuDop.DropDownItems.Add(ToNote)
            MenuDop.DropDownItems.Add(ShowStat)
            MenuDop.DropDownItems.Add(ToGRPItem)
            MenuDop.DropDownItems.Add("-")
            MenuDop.DropDownItems.Add(AddDays)
            MenuDop.DropDownItems.Add(AddDays30)

            ShutUsr = Nothing
            EditUsr = Nothing
            DSelUsr = Nothing
            Rest = Nothing
            ShowStat = Nothing
            SndMess = Nothing
            ToGRPItem = Nothing
            Delete = Nothing

NextItem:
            MenuCount = MenuCount + 1

        Next
        ' All per-user items are appended together after the header items.
        ContextMenuStrip3.Items.AddRange(UsrMenuA)
        ' MenuCount also counts "-" entries. Past 10 entries, a second "limits to all" item is
        ' added at the bottom.
        If MenuCount > 10 Then
            ContextMenuStrip3.Items.Add("-")
            Lim = New ToolStripMenuItem("Лимиты всем", ImageList1.Images(2))
            Lim.Font = New Font(Lim.Font, FontStyle.Bold)
            ContextMenuStrip3.Items.Add(Lim)
        End If
        UsrMenuA = Nothing
        Lim = Nothing

    End Sub
    ''' <summary>
    ''' The sender is the Delete item, whose OwnerItem is the per-user item whose text is the name.
    ''' The late-bound access needs Option Strict off, and Resume Next makes a failed lookup skip
    ''' ahead. The name goes to DeleteUsers as a one-element array with False.
    ''' </summary>
    Public Sub DelUsr(ByVal sender As System.Object, ByVal e As System.EventArgs)

        On Error Resume Next
        Dim sUser(0) As String
        sUser(0) = sender.owneritem.text
        DeleteUsers(sUser, False)
    End Sub

End Class
