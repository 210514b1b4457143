' Event handlers for the main form's client list, its context menus, toolbar, status bar and tray
' icon, plus two timers that keep the display current. Menu handlers collect client names, either
' the selected rows via GetSelectedUsers or every entry in Users, check any typed number, and pass
' the names to routines such as AddDays, AddCash, DeleteUsers or AddNote. Several handlers only
' set shared flags (NeedListReFill, ShowBallon, Dbclick, BallonHelpLifetime), and QuickTimer reads
' and clears those flags on a later tick. ListTimer refills the list on every second tick while
' the form is visible. Most handlers use On Error Resume Next, so a failing statement is skipped
' and the next one runs.
Imports System.Threading
Imports System.ComponentModel

Partial Public Class MainFRM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ToolStrip1 has one cursor shared by all its items: the button MouseMove handlers set it to
    ''' Hand, and moving over this label sets it back to Default.
    ''' </summary>
    Private Sub SpeedLBL_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SpeedLBL0.MouseMove
        ToolStrip1.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Sets the search window's title first because AppActivate then finds the window by that exact
    ''' title, so both strings must stay the same.
    ''' </summary>
    Sub НайтиToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles НайтиToolStripMenuItem.Click
        On Error Resume Next
        SearchForm.Text = "TI speed Director - Поиск"
        SearchForm.Show()
        ' All the search text is selected so that typing replaces the previous query.
        SearchForm.SearchText.Select()
        SearchForm.SearchText.SelectAll()
        AppActivate("TI speed Director - Поиск")
    End Sub

    ''' <summary>
    ''' Flips the menu check by hand and copies the new state into HideNoAutorized, then calls
    ''' SaveCFG(False) so the setting is stored.
    ''' </summary>
    Private Sub СкрыватьНеавторизToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles СкрыватьНеавторизToolStripMenuItem.Click
        СкрыватьНеавторизToolStripMenuItem.Checked = Not СкрыватьНеавторизToolStripMenuItem.Checked
        HideNoAutorized = СкрыватьНеавторизToolStripMenuItem.Checked
        SaveCFG(False)
    End Sub

    Private Sub СообщениеToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles СообщениеToolStripMenuItem.Click
        On Error Resume Next
        If UsrList.SelectedItems.Count = 0 Then Exit Sub
        SendUsrMessage(GetSelectedUsers(UsrList))
    End Sub

    ''' <summary>
    ''' Builds and shows a popup menu of the clients that are currently connected. Nothing is done
    ''' until ConnectState has reached at least Ok.
    ''' </summary>
    Private Sub AutorizedStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutorizedStatus.Click
        On Error Resume Next
        If ConnectState < ConnState.Ok Then
            MsgBox("Вначале подключитесь к серверу", MsgBoxStyle.Information)
            Exit Sub
        End If
        StatusStrip1.Cursor = Cursors.WaitCursor
        ' The previous popup is disposed before a new one is made, so each click starts from an
        ' empty menu.
        If ContextMenuStrip3 IsNot Nothing Then ContextMenuStrip3.Dispose()
        ContextMenuStrip3 = New ContextMenuStrip
        ContextMenuStrip3.Items.Clear()
        ' The array starts with one spare slot. Each connected client grows the array by one and
        ' writes its name into the slot that was spare. Example with two connected clients: the
        ' length goes 1 → 2 (name at 0) → 3 (name at 1).
        Dim ClientsList(0) As String
        For Each client In Users
            With client
                If .isConnected Then
                    ReDim Preserve ClientsList(ClientsList.Length)
                    ClientsList(ClientsList.Length - 2) = .ClientName
                End If
            End With
        Next
        ' Cuts off the trailing spare slot: a length of 3 becomes upper bound 1, which holds both
        ' names. With no connected clients, length 1 becomes an empty array.
        ReDim Preserve ClientsList(ClientsList.Length - 2)
        CreateMenu1(ClientsList)
        ' The popup appears only when CreateMenu1 has added more than two items. It opens 2 pixels
        ' right of the pointer and is centred on it vertically.
        If ContextMenuStrip3.Items.Count > 2 Then

            ContextMenuStrip3.Show(Cursor.Position.X + 2, Cursor.Position.Y - ContextMenuStrip3.Height \ 2)
        End If
        StatusStrip1.Cursor = Cursors.Default
    End Sub

    Private Sub СброситьПарольToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles СброситьПарольToolStripMenuItem.Click
        ResetPassword(GetSelectedUsers(UsrList))
    End Sub

    ''' <summary>
    ''' Opens the authorization dialog for the first selected client only. The name goes into Tag
    ''' and the title before GetInfo runs, and the name box is made read-only so the name cannot be
    ''' edited.
    ''' </summary>
    Private Sub УчётныеДанныеToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles УчётныеДанныеToolStripMenuItem.Click
        On Error Resume Next
        If UsrList.SelectedItems.Count = 0 Then Exit Sub
        AutorizeSettings.Tag = UsrList.SelectedItems.Item(0).Text
        AutorizeSettings.Text = "Авторизация - " & UsrList.SelectedItems.Item(0).Text
        AutorizeSettings.NameText.ReadOnly = True
        AutorizeSettings.GetInfo()
        AutorizeSettings.ShowDialog()
    End Sub

    Private Sub КопироватьДанныеToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles КопироватьДанныеToolStripMenuItem.Click
        CopyUserInfo(GetSelectedUsers(UsrList))
    End Sub

    ''' <summary>
    ''' The tray menu's show item reads as "show" when the form is hidden and as "hide" when it is
    ''' visible.
    ''' </summary>
    Private Sub ContextMenuStrip2_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip2.Opening
        On Error Resume Next
        If Me.Visible = False Then ПоказатьToolStripMenuItem.Text = "Показать" Else ПоказатьToolStripMenuItem.Text = "Скрыть"
    End Sub
    Private Sub БалансToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles БалансToolStripMenuItem.Click
        On Error Resume Next
        If UsrList.SelectedItems.Count = 0 Then Exit Sub
        ' BadDecimalSeparator is worked out once, on first use, as the opposite of
        ' GoodDecimalSeparator (a comma against a period).
        If BadDecimalSeparator = "" Then
            If GoodDecimalSeparator = "," Then BadDecimalSeparator = "."
            If GoodDecimalSeparator = "." Then BadDecimalSeparator = ","
        End If
        Dim l As String = InputBox("Сколько добавить к счёту?")
        ' Lets the user type either separator. With GoodDecimalSeparator "," the input "1.5"
        ' becomes "1,5" before the IsNumeric check. An empty or cancelled input box leaves the
        ' handler.
        l = l.Replace(BadDecimalSeparator, GoodDecimalSeparator)
        If l = "" Then Exit Sub
        If Not IsNumeric(l) Then MsgBox("Вы ввели непрвильное число!", MsgBoxStyle.Exclamation) : Exit Sub
        AddCash(GetSelectedUsers(UsrList), l, False, "", False)
    End Sub
    ''' <summary>
    ''' Scrolling with the wheel does not refill the list at once. It only raises NeedListReFill,
    ''' and QuickTimer then calls FillList(True) on its next tick.
    ''' </summary>
    Private Sub UsrList_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UsrList.MouseWheel
        NeedListReFill = True
    End Sub
    Private Sub УдалитьToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles УдалитьToolStripMenuItem.Click
        On Error Resume Next
        If UsrList.SelectedItems.Count = 0 Then Exit Sub
        DeleteUsers(GetSelectedUsers(UsrList), False)
    End Sub

    ''' <summary>
    ''' DoEvents lets the wait cursor appear before the notes window is shown.
    ''' </summary>
    Private Sub ToolStripButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Prim.Show()
        ' Opens the tab stored in PeriodInd2 and puts focus on the log that belongs to that tab:
        ' Log1 for tab 0, Log2 otherwise.
        Prim.TabControl1.SelectTab(PeriodInd2)
        Prim.WindowState = FormWindowState.Normal
        Prim.Select()
        If Prim.TabControl1.SelectedIndex = 0 Then Prim.Log1.Select() Else Prim.Log2.Select()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs the quick visual updates: blinking buttons, the tray balloon, deferred list refills and
    ''' the web-loading window. It does nothing when IamaService is set.
    ''' </summary>
    Private Sub QuickTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuickTimer.Tick
        On Error Resume Next
        If IamaService Then Exit Sub
        Dim i As Integer
        Dim NewUsers As Boolean = NewUsersNum > 0
        Dim Linq As System.TimeSpan = Now - NewUsersTime
        ' The new-clients button blinks only when NewUsersNum > 0 and more than twice the refresh
        ' period has passed since NewUsersTime. RefreshTime is divided by 1000 using integer
        ' division: with RefreshTime 5000 the limit is 10 seconds.
        If NewUsers And Linq.TotalSeconds > (RefreshTime \ 1000) * 2 Then
            ' Blinking works by switching between yellow and the toolbar colour on each tick. The
            ' same pattern is used for the warning and activation buttons below.
            If NewUsersButton.BackColor = Color.Yellow Then
                NewUsersButton.BackColor = ToolStrip1.BackColor
            Else
                NewUsersButton.BackColor = Color.Yellow
            End If
            NewUsersButton.ToolTipText = "Найдены новые клиенты" & vbNewLine & "Нажмите, чтобы установить им ограничения"
        Else
            NewUsersButton.BackColor = ToolStrip1.BackColor
            NewUsersButton.ToolTipText = "Добавить клиента"
        End If
        If ConnectState = ConnState.Ok Then NewUsersButton.Enabled = True Else NewUsersButton.Enabled = False
        If WarningButton.Visible Then
            If WarningButton.BackColor = Color.Yellow Then
                WarningButton.BackColor = ToolStrip1.BackColor
            Else
                WarningButton.BackColor = Color.Yellow
            End If
        End If
        If РеалЗатык Or BetaTester Then
            If ActivateProgramBTN.BackColor = Color.Yellow Then
                ActivateProgramBTN.BackColor = ToolStrip1.BackColor
            Else
                ActivateProgramBTN.BackColor = Color.Yellow
            End If
        End If
        ' BallonHelpLifetime is set when the left mouse button is released on the tray icon. The
        ' balloon is considered only once 500 ms have passed since then.
        Linq = Now - BallonHelpLifetime
        If Linq.TotalMilliseconds > 500 Then
            ' The balloon is built only when the tray menu is closed, no double-click has been
            ' flagged and ShowBallon is set. ShowBallon is then cleared, so each click shows the
            ' balloon at most once.
            If ContextMenuStrip4.Visible = False And Dbclick = False And ShowBallon Then
                Dim str As String = ""
                ' Joins the text of LinesNum toolbar items starting at index 12, with a blank line
                ' after each. If there is no connection, the whole text is replaced by a single
                ' notice.
                For i = 0 To LinesNum - 1
                    str = str & ToolStrip1.Items(12 + i).Text & vbNewLine & vbNewLine
                Next
                If ConnectState <> ConnState.Ok Then str = "Не подключено!"
                NotifyIcon1.BalloonTipText = str
                ShowBallon = False
                NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
                ' Texts of 5 characters or fewer are not shown.
                If str.Length > 5 Then NotifyIcon1.ShowBalloonTip(777)
            End If
            ' If a double-click was flagged by the time the delay ends, both flags are cleared and
            ' no balloon appears for that click.
            If Dbclick Then Dbclick = False : ShowBallon = False
        End If
        If NeedListReFill Then NeedListReFill = False : FillList(True)
        ' Opens or closes the web-loading window to match ShowWebLoading, checking Visible first
        ' so the window is not opened twice or closed when already closed.
        If ShowWebLoading Then
            If WebLoading.Visible = False Then WebLoading.Show()
        Else
            If WebLoading.Visible Then WebLoading.Close()
        End If
    End Sub

    Private Sub ToolStripButton1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStripButton1.MouseMove
        ToolStrip1.Cursor = Cursors.Hand
    End Sub

    ''' <summary>
    ''' The list runs in virtual mode: each row is built when it is needed, using SetValues for its
    ''' contents and then SetColors2 for its colours, both given the row index.
    ''' </summary>
    Private Sub UsrList_RetrieveVirtualItem(ByVal sender As Object, ByVal e As System.Windows.Forms.RetrieveVirtualItemEventArgs) Handles UsrList.RetrieveVirtualItem
        On Error Resume Next
        Dim li As ListViewItem
        li = SetValues(e.ItemIndex)
        e.Item = SetColors2(li, e.ItemIndex)
    End Sub

    Private Sub AutorizedStatus_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AutorizedStatus.MouseMove
        StatusStrip1.Cursor = Cursors.Hand
    End Sub


    ''' <summary>
    ''' Adds the typed number of days to every client in Users. IsNumeric accepts decimals, and CInt
    ''' then rounds them, so "0.4" becomes 0 and the handler leaves without doing anything.
    ''' </summary>
    Private Sub ДобавитьДниВсемКлиентамToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ДобавитьДниВсемКлиентамToolStripMenuItem.Click
        On Error Resume Next
        Dim StrDays As String = ""
        StrDays = InputBox("Какое количество дней вы хотите добавить?", "Добавить время", "1")
        If StrDays = "" Then Exit Sub
        If Not IsNumeric(StrDays) Then MsgBox("Неправильное число", MsgBoxStyle.Exclamation) : Exit Sub
        If CInt(StrDays) = 0 Then Exit Sub
        ' The name array has exactly the size of Users and is filled in the same order as Users.
        Dim UsersArr(Users.Length - 1) As String
        Dim i As Integer = 0
        For Each user In Users
            UsersArr(i) = user.ClientName
            i = i + 1
        Next
        AddDays(CInt(StrDays), UsersArr, False, False)
    End Sub

    ''' <summary>
    ''' Copies each column's current DisplayIndex into ColumnsIndex at the same position, so the
    ''' order the user has dragged the columns into is remembered. ColumnsIndex needs at least as
    ''' many slots as there are columns.
    ''' </summary>
    Private Sub ColumnsTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        Dim i As Integer
        For i = 0 To UsrList.Columns.Count - 1
            ColumnsIndex(i) = UsrList.Columns(i).DisplayIndex
        Next
    End Sub
    Private Sub NotifyIcon1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseUp
        If e.Button = MouseButtons.Left Then BallonHelpLifetime = Now : ShowBallon = True
    End Sub

    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        AddNote(GetSelectedUsers(UsrList), "")
    End Sub
    ''' <summary>
    ''' Handles a submenu item that has no Handles clause. The client name is the Text of the menu
    ''' item two levels above the sender, read through late-bound access, and it is wrapped into a
    ''' one-element array.
    ''' </summary>
    Sub AddNote_(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        Dim UsrsArr() As String = New String(0) {sender.owneritem.owneritem.Text}
        AddNote(UsrsArr, "")
    End Sub
    ''' <summary>
    ''' Opens the notes window with the search box filled with the client name taken from the menu
    ''' item two levels above the sender.
    ''' </summary>
    Sub ToNotes_(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        Prim.Show()
        Prim.SearchText.Text = sender.owneritem.owneritem.Text
        Prim.Log1.Select()
    End Sub
    ''' <summary>
    ''' Uses only the first selected client as the notes search text.
    ''' </summary>
    Private Sub КПримечаниямToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles КПримечаниямToolStripMenuItem.Click
        On Error Resume Next
        Prim.Show()
        Prim.SearchText.Text = UsrList.SelectedItems.Item(0).Text
        Prim.Log1.Select()
    End Sub

    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles СтатистикаToolStripMenuItem.Click
        On Error Resume Next
        GetUsrStat(UsrList, e)
    End Sub

    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ПереместитьГруппуToolStripMenuItem.Click
        On Error Resume Next
        If UsrList.SelectedItems.Count = 0 Then Exit Sub
        SetUsrGroup(GetSelectedUsers(UsrList))

    End Sub

    ''' <summary>
    ''' A "month" here is always 30 days, and it is added only after the user answers Yes to the
    ''' prompt.
    ''' </summary>
    Private Sub МесяцРабтыToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles МесяцРабтыToolStripMenuItem.Click
        On Error Resume Next
        If UsrList.SelectedItems.Count = 0 Then Exit Sub
        If MsgBox("Добавить выделенному пользователю(ям) месяц работы?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then AddDays(30, GetSelectedUsers(UsrList), False, False)
    End Sub

    Private Sub ToolStripMenuItem10_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click
        On Error Resume Next
        Dim StrDays As String = ""
        StrDays = InputBox("Какое количество дней вы хотите добавить?", "Добавить время", "1")
        If StrDays = "" Then Exit Sub
        If Not IsNumeric(StrDays) Then MsgBox("Неправильное число", MsgBoxStyle.Exclamation) : Exit Sub
        If CInt(StrDays) = 0 Then Exit Sub
        AddDays(CInt(StrDays), GetSelectedUsers(UsrList), False, False)
    End Sub
    ''' <summary>
    ''' Asks for a number of days and adds it to the single client named by the menu item two levels
    ''' above the sender. The input checks are the same as in the other add-days handlers.
    ''' </summary>
    Sub AddDays_(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        Dim StrDays As String = ""
        StrDays = InputBox("Какое количество дней вы хотите добавить?", "Добавить время", "1")
        If StrDays = "" Then Exit Sub
        If Not IsNumeric(StrDays) Then MsgBox("Неправильное число", MsgBoxStyle.Exclamation) : Exit Sub
        If CInt(StrDays) = 0 Then Exit Sub
        Dim UsrsArr() As String = New String(0) {sender.owneritem.owneritem.Text}
        AddDays(CInt(StrDays), UsrsArr, False, False)
    End Sub
    ''' <summary>
    ''' Adds 30 days, with no prompt, to the single client named two menu levels above the sender.
    ''' </summary>
    Sub AddDays_30(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        Dim StrDays As String = "30"
        Dim UsrsArr() As String = New String(0) {sender.owneritem.owneritem.Text}
        AddDays(CInt(StrDays), UsrsArr, False, False)
    End Sub

    ''' <summary>
    ''' The notice about payment cards is shown only once. Exclam3 records that it has been seen and
    ''' is saved with SaveCFG.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        On Error Resume Next
        CardsFRM.Show()
        If Exclam3 = False Then
            MsgBox("При использовании карт оплаты рекомендуется, чтобы в настройках авторизации пользователей помимо прочего был прописан их IP-адрес", MsgBoxStyle.Information)
            Exclam3 = True
            SaveCFG(False)
        End If
        ' Applies the card filter remembered in CardFltInd by calling the cards form's own menu
        ' handlers: 0 shows all cards, 1 unused cards, 2 used cards. Any other value applies no
        ' filter.
        Select Case CardFltInd
            Case 0 : CardsFRM.ВсеКартыToolStripMenuItem_Click(Me, Nothing)
            Case 1 : CardsFRM.НеиспользованныеToolStripMenuItem_Click(Me, Nothing)
            Case 2 : CardsFRM.ИспользованныеToolStripMenuItem_Click(Me, Nothing)
        End Select
        AppActivate(CardsFRM.Text)
    End Sub

    Private Sub ToolStripButton2_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStripButton2.MouseMove
        ToolStrip1.Cursor = Cursors.Hand
    End Sub

    ''' <summary>
    ''' The four view items behave like radio buttons: all are unchecked, then the chosen one is
    ''' checked. The chosen view is stored in ViewListStyle.
    ''' </summary>
    Private Sub ПодробныйToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ПодробныйToolStripMenuItem.Click
        On Error Resume Next
        ПодробныйToolStripMenuItem.Checked = False
        КраткийToolStripMenuItem.Checked = False
        КраткийМелкийToolStripMenuItem.Checked = False
        КраткийМелкий2ToolStripMenuItem.Checked = False
        ПодробныйToolStripMenuItem.Checked = True
        UsrList.View = View.Details
        ViewListStyle = UsrList.View
    End Sub
    Private Sub КраткийToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles КраткийToolStripMenuItem.Click
        On Error Resume Next
        ПодробныйToolStripMenuItem.Checked = False
        КраткийToolStripMenuItem.Checked = False
        КраткийМелкийToolStripMenuItem.Checked = False
        КраткийМелкий2ToolStripMenuItem.Checked = False
        КраткийToolStripMenuItem.Checked = True
        UsrList.View = View.Tile
        ViewListStyle = UsrList.View
    End Sub
    Private Sub КраткийМелкийToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles КраткийМелкийToolStripMenuItem.Click
        On Error Resume Next
        ПодробныйToolStripMenuItem.Checked = False
        КраткийToolStripMenuItem.Checked = False
        КраткийМелкийToolStripMenuItem.Checked = False
        КраткийМелкий2ToolStripMenuItem.Checked = False
        КраткийМелкийToolStripMenuItem.Checked = True
        UsrList.View = View.SmallIcon
        ViewListStyle = UsrList.View
    End Sub

    Private Sub КраткийМелкий2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles КраткийМелкий2ToolStripMenuItem.Click
        On Error Resume Next
        ПодробныйToolStripMenuItem.Checked = False
        КраткийToolStripMenuItem.Checked = False
        КраткийМелкийToolStripMenuItem.Checked = False
        КраткийМелкий2ToolStripMenuItem.Checked = False
        КраткийМелкий2ToolStripMenuItem.Checked = True
        UsrList.View = View.List
        ViewListStyle = UsrList.View
    End Sub

    ''' <summary>
    ''' Runs two dialogs in turn, and the second opens only if the first returns OK. The personal
    ''' number is the Tag of the first selected drive in HDDChois.
    ''' </summary>
    Sub ActivateProgradBTN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActivateProgramBTN.Click
        On Error Resume Next
        If ActFRM0.ShowDialog = DialogResult.OK Then
            If HDDChois.ShowDialog = DialogResult.OK Then
                YourDev = HDDChois.HDDList.SelectedItems.Item(0).Tag
                Clipboard.Clear()
                Clipboard.SetText("Здравствуйте, я хочу заказать апгрейд программы TI speed director. Как это можно сделать? Мой персональный номер: " & YourDev)
                MsgBox("Ваш персональный номер:" & vbNewLine & vbNewLine & YourDev & vbNewLine & vbNewLine & "Номер скопирован в буфер. Отправьте его в письме на upgrade@vendor.example" & vbNewLine & vbNewLine & "Outlook откроется после нажатия ОК")
                ' Opens the default mail handler with a mailto URI. After waiting 777 ms, the code
                ' tries to bring the mail window forward, first by process id and then by the
                ' subject text.
                Dim mailProcess As Process = Process.Start("mailto:upgrade@vendor.example?subject=TI speed Upgrade &body=Здравствуйте, я хочу заказать апгрейд программы TI speed director. Как это можно сделать? Мой персональный номер: " & YourDev)
                Threading.Thread.Sleep(777)
                AppActivate(mailProcess.Id)
                AppActivate("TI speed Upgrade")
            End If
        End If
    End Sub

    Private Sub ActivateProgramBTN_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ActivateProgramBTN.MouseMove
        ToolStrip1.Cursor = Cursors.Hand
    End Sub


    ''' <summary>
    ''' Sends the typed message to each client in Users. Each name is turned into an index with
    ''' FindUserIndex, and that index is what BG_Worker.SendMessage receives. This needs
    ''' ConnectState to be exactly Ok.
    ''' </summary>
    Private Sub СообщениеВсемToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles СообщениеВсемToolStripMenuItem.Click
        On Error Resume Next
        If ConnectState <> ConnState.Ok Then MsgBox("Вначале следует подключиться к серверу!", MsgBoxStyle.Information) : Exit Sub
        If MessageFRM.ShowDialog = DialogResult.OK Then
            Dim NUM As Integer
            For Each user In Users
                NUM = FindUserIndex(user.ClientName)
                BG_Worker.SendMessage(MessageFRM.MessageTextBox.Text, NUM)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Same as the earlier add-days-to-all handler, except that it first requires a live connection
    ''' and builds the name array with a counted loop.
    ''' </summary>
    Private Sub ДобавитьДниВсемToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ДобавитьДниВсемToolStripMenuItem.Click
        On Error Resume Next
        If ConnectState <> ConnState.Ok Then MsgBox("Вначале следует подключиться к серверу!", MsgBoxStyle.Information) : Exit Sub
        Dim StrDays As String = ""
        StrDays = InputBox("Какое количество дней вы хотите добавить?", "Добавить время", "1")
        If StrDays = "" Then Exit Sub
        If Not IsNumeric(StrDays) Then MsgBox("Неправильное число", MsgBoxStyle.Exclamation) : Exit Sub
        If CInt(StrDays) = 0 Then Exit Sub
        Dim UsersArr(Users.Length - 1) As String
        For n = 0 To Users.Length - 1
            UsersArr(n) = Users(n).ClientName
        Next
        AddDays(CInt(StrDays), UsersArr, False, False)
    End Sub

    ''' <summary>
    ''' Adds 30 days to every client after a Yes confirmation. It requires ConnectState to be
    ''' exactly Ok.
    ''' </summary>
    Private Sub ДобавитьМесяцВсемToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ДобавитьМесяцВсемToolStripMenuItem.Click
        On Error Resume Next
        If ConnectState <> ConnState.Ok Then MsgBox("Вначале следует подключиться к серверу!", MsgBoxStyle.Information) : Exit Sub
        If MsgBox("Добавить всем пользователям месяц работы?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim UsersArr(Users.Length - 1) As String
            For n = 0 To Users.Length - 1
                UsersArr(n) = Users(n).ClientName
            Next
            AddDays(30, UsersArr, False, False)
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the list on a schedule. The timer's interval is copied from RefTimer on every
    ''' tick, so changes to RefTimer take effect from the next tick.
    ''' </summary>
    Private Sub ListTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListTimer.Tick
        On Error Resume Next
        If IamaService Then Exit Sub
        ListTimer.Interval = RefTimer.Interval
        ' CurWNDState records the window state: 0 means hidden or minimized (no refresh), 1 means
        ' visible in the background, and 2 means in the foreground.
        Dim AppWnd As IntPtr = GetForegroundWindow()
        If ConnectState = ConnState.Ok Then WriteLineLoad()
        If AppWnd <> Me.Handle Then
            CurWNDState = 1
            If Me.Visible = False Or Me.WindowState = FormWindowState.Minimized Then CurWNDState = 0 : Exit Sub
            If ConnectState >= ConnState.Ok Then
                ' RefTick makes FillList run on every second tick: 0 → 1 skips the refill, and 1 →
                ' 0 refills. The foreground branch below also calls WriteLineLoad again right
                ' after the refill.
                If RefTick >= 1 Then RefTick = 0 : FillList(False) Else RefTick = RefTick + 1
            End If
        Else
            CurWNDState = 2
            If ConnectState >= ConnState.Ok Then
                If RefTick >= 1 Then RefTick = 0 : FillList(False) : WriteLineLoad() Else RefTick = RefTick + 1
            End If
        End If
    End Sub

End Class
