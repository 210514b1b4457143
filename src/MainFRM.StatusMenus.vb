' Builds and shows the pop-up menus opened by clicking the main form's status-bar panels. These
' menus list connected clients filtered by speed, VIP flag or monitored group, and this code also
' holds handlers that act on a chosen client. Each click handler requires a connection state of at
' least Ok and disposes and recreates the shared ContextMenuStrip3. Most handlers then collect
' matching names from Users for CreateMenu1, while Status4 builds a group → client → action tree
' itself. Action handlers find the client by walking up OwnerItem from the clicked item to the
' entry whose text is the client name, so an item's depth in the tree must match the steps its
' handler takes. Under On Error Resume Next a failing statement is skipped and execution
' continues.
Imports System.Net.Sockets
Imports System.IO.IsolatedStorage
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Runtime.InteropServices
Imports System.ServiceProcess
Imports System.Management
Imports System.String

Partial Public Class MainFRM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handler for an item sitting directly under a client entry: the clicked item's OwnerItem is
    ''' that entry, and its text, the client name, goes to SendUsrMessage as a one-element array. If
    ''' the sender has no owner item, the whole statement fails and is skipped, so nothing is sent.
    ''' </summary>
    Public Sub SndMsg(sender As System.Object, e As System.EventArgs)
        On Error Resume Next
        SendUsrMessage(New String() {sender.owneritem.text})
    End Sub

    ''' <summary>
    ''' Same one-step OwnerItem lookup as SndMsg, passing the name to SetUsrGroup; it fits an item
    ''' placed directly under a client entry.
    ''' </summary>
    Public Sub ToGRP(sender As System.Object, e As System.EventArgs)
        On Error Resume Next
        SetUsrGroup(New String() {sender.owneritem.text})
    End Sub

    ''' <summary>
    ''' Two OwnerItem steps: in the Status4 tree "В группу" lives in the "Дополнительно" submenu,
    ''' whose owner is the client entry, so one step would yield "Дополнительно" instead of a client
    ''' name.
    ''' </summary>
    Public Sub ToGRP_(sender As System.Object, e As System.EventArgs)
        On Error Resume Next
        SetUsrGroup(New String() {sender.owneritem.owneritem.text})
    End Sub

    Private Sub Status1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Status1.Click
        On Error Resume Next
        ' ConnState is compared by order, so any state below Ok shows the notice and stops before
        ' a menu is built.
        If ConnectState < ConnState.Ok Then MsgBox("Вначале подключитесь к серверу", MsgBoxStyle.Information) : Exit Sub

        StatusStrip1.Cursor = Cursors.WaitCursor
        ' Every status handler here writes to this one field, so the strip from the previous click
        ' is disposed and a fresh one built each time.
        If ContextMenuStrip3 IsNot Nothing Then ContextMenuStrip3.Dispose()
        ContextMenuStrip3 = New ContextMenuStrip
        With ContextMenuStrip3
            .Items.Clear()
        End With
        ' Speeds are compared with SleepGane scaled by 128; with SleepGane = 10 the bound is 1280,
        ' so a client with Rx or Tx of 1300 is listed while exactly 1280 is not.
        Dim tx As Integer = SleepGane * 128
        ' ua starts with one spare slot; each match grows it by one and writes into the slot that
        ' was spare, so the last slot is always the empty one.
        Dim ua(0) As String
        For Each tu As ClientInfo In Users
            If tu.SpeedWhenSetRx > tx Or tu.SpeedWhenSetTx > tx Then
                ReDim Preserve ua(ua.Length)
                ua(ua.Length - 2) = tu.ClientName
            End If
        Next
        ' Drops the spare slot: after two matches ua has length 3 with names at 0 and 1, and
        ' trimming to upper bound 1 keeps exactly those. With no matches the upper bound becomes
        ' -1, giving an empty array.
        ReDim Preserve ua(ua.Length - 2)
        CreateMenu1(ua)
        ' The strip is shown only if it holds more than two items after CreateMenu1 has run;
        ' otherwise no menu appears.
        If ContextMenuStrip3.Items.Count > 2 Then
            ' Opens 2 pixels right of the cursor and vertically centred on it, the integer
            ' division halving the strip's height.
            ContextMenuStrip3.Show(Cursor.Position.X + 2, Cursor.Position.Y - ContextMenuStrip3.Height \ 2)
        End If
        StatusStrip1.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Hovering sets the hand cursor on the whole StatusStrip1; the click handlers switch it to
    ''' WaitCursor while building and back to Default.
    ''' </summary>
    Private Sub Status1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Status1.MouseMove
        StatusStrip1.Cursor = Cursors.Hand
    End Sub

    Private Sub Status2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Status2.Click
        On Error Resume Next
        If ConnectState < ConnState.Ok Then MsgBox("Вначале подключитесь к серверу", MsgBoxStyle.Information) : Exit Sub
        If IsNothing(Users) Or IsNothing(Users(0).ClientName) Then Exit Sub
        StatusStrip1.Cursor = Cursors.WaitCursor
        If ContextMenuStrip3 IsNot Nothing Then ContextMenuStrip3.Dispose()
        ContextMenuStrip3 = New ContextMenuStrip
        With ContextMenuStrip3
            .Items.Clear()
        End With
        Dim ua(0) As String
        For Each tu As ClientInfo In Users
            ' Only the receive speed counts here: Rx / 128 below 2 means Rx under 256. The
            ' single-line If runs both the grow and the store only on a match.
            If tu.SpeedWhenSetRx / 128 < 2 Then ReDim Preserve ua(ua.Length) : ua(ua.Length - 2) = tu.ClientName
        Next
        ReDim Preserve ua(ua.Length - 2)
        CreateMenu1(ua)
        If ContextMenuStrip3.Items.Count > 2 Then
            ContextMenuStrip3.Show(Cursor.Position.X + 2, Cursor.Position.Y - ContextMenuStrip3.Height \ 2)
        End If
        StatusStrip1.Cursor = Cursors.Default
    End Sub

    Private Sub Status2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Status2.MouseMove
        StatusStrip1.Cursor = Cursors.Hand
    End Sub

    Private Sub Status2_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Status2_2.Click
        On Error Resume Next
        If ConnectState < ConnState.Ok Then MsgBox("Вначале подключитесь к серверу", MsgBoxStyle.Information) : Exit Sub
        StatusStrip1.Cursor = Cursors.WaitCursor
        If ContextMenuStrip3 IsNot Nothing Then ContextMenuStrip3.Dispose()
        ContextMenuStrip3 = New ContextMenuStrip
        With ContextMenuStrip3
            .Items.Clear()
        End With
        Dim ua(0) As String
        For Each tu As ClientInfo In Users
            ' And binds tighter than Or, so a client matches when Rx or Tx divided by 128 lies
            ' from 2 up to but not including SleepGane. With SleepGane = 10, Rx 640 gives 5 and
            ' matches; Rx 200 (about 1.56) with Tx 1400 (about 10.9) does not.
            If tu.SpeedWhenSetRx / 128 >= 2 And tu.SpeedWhenSetRx / 128 < SleepGane Or tu.SpeedWhenSetTx / 128 >= 2 And tu.SpeedWhenSetTx / 128 < SleepGane Then
                ReDim Preserve ua(ua.Length)
                ua(ua.Length - 2) = tu.ClientName
            End If
        Next
        ReDim Preserve ua(ua.Length - 2)
        CreateMenu1(ua)
        If ContextMenuStrip3.Items.Count > 2 Then
            ContextMenuStrip3.Show(Cursor.Position.X + 2, Cursor.Position.Y - ContextMenuStrip3.Height \ 2)
        End If
        StatusStrip1.Cursor = Cursors.Default
    End Sub

    Private Sub Status3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Status3.Click
        On Error Resume Next
        If ConnectState < ConnState.Ok Then MsgBox("Вначале подключитесь к серверу", MsgBoxStyle.Information) : Exit Sub

        StatusStrip1.Cursor = Cursors.WaitCursor
        If ContextMenuStrip3 IsNot Nothing Then ContextMenuStrip3.Dispose()
        ContextMenuStrip3 = New ContextMenuStrip
        With ContextMenuStrip3
            .Items.Clear()
        End With
        Dim ua(0) As String
        For Each tu As ClientInfo In Users
            ' Lists clients whose CurVIP flag is set, with the same grow-and-trim array handling.
            If tu.CurVIP Then ReDim Preserve ua(ua.Length) : ua(ua.Length - 2) = tu.ClientName
        Next
        ReDim Preserve ua(ua.Length - 2)
        CreateMenu1(ua)
        If ContextMenuStrip3.Items.Count > 2 Then
            ContextMenuStrip3.Show(Cursor.Position.X + 2, Cursor.Position.Y - ContextMenuStrip3.Height \ 2)
        End If
        StatusStrip1.Cursor = Cursors.Default
    End Sub

    Private Sub Status4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Status4.Click
        On Error Resume Next
        If ConnectState < ConnState.Ok Then MsgBox("Вначале подключитесь к серверу", MsgBoxStyle.Information) : Exit Sub
        ' Requires AllGroups to be set, while the group entries themselves come from MonitorGroups
        ' below.
        If IsNothing(AllGroups) Then Exit Sub
        StatusStrip1.Cursor = Cursors.WaitCursor
        If ContextMenuStrip3 IsNot Nothing Then ContextMenuStrip3.Dispose()
        ContextMenuStrip3 = New ContextMenuStrip
        With ContextMenuStrip3
            .Items.Clear()
        End With
        Dim sti, stj, stk, stL, stm As ToolStripMenuItem
        ' sm gets one slot per non-empty group name on top of its initial two, so it always has
        ' spare room; sj counts the filled slots.
        Dim sm(1) As ToolStripMenuItem
        ' The search item (Ctrl+F, CallF) and a separator always come first, ahead of the group
        ' entries appended at the end.
        stm = New ToolStripMenuItem("Поиск", Me.ImageList1.Images(3))
        stm.ShortcutKeys = Keys.Control Or Keys.F
        AddHandler stm.Click, AddressOf CallF
        ContextMenuStrip3.Items.Add(stm)
        ContextMenuStrip3.Items.Add("-")

        Dim sut As ToolStripMenuItem

        Dim sj As Integer = 0

        Dim stW, Msgx, Authx, stBuf, Db, stg, stH, Auth, sn As ToolStripMenuItem

        Dim startTime As DateTime = Now()
        For Each tmp As String In MonitorGroups
            If tmp <> "" Then
                ReDim Preserve sm(sm.Length)
                ' sj advances only for groups that got at least one client, so a group with none
                ' has its slot overwritten by the next group.
                sm(sj) = New ToolStripMenuItem(tmp, Me.ImageList1.Images(2))
                Dim sl As Integer = 0
                For Each TT As ClientInfo In Users

                    ' Group names match case-insensitively by comparing upper-cased text.
                    If TT.ClientGroup.ToUpper = tmp.ToUpper Then

                        ' An empty group submenu first gets a bold "Лимиты всем" item (SelALL) and
                        ' a separator; once that exists its first item contains "ВСЕМ" and the
                        ' jump to label 2 skips adding it again.
                        If sm(sj).DropDownItems.Count = 0 Then

                        Else
                            If sm(sj).DropDownItems(0).Text.ToUpper.Contains("ВСЕМ") Then GoTo 2
                        End If
                        sn = New ToolStripMenuItem("Лимиты всем", ImageList1.Images(2), AddressOf SelALL)
                        sn.Font = New Font(sn.Font, FontStyle.Bold)
                        sm(sj).DropDownItems.Add(sn)

                        sm(sj).DropDownItems.Add("-")

2:                      sut = sm(sj).DropDownItems.Add(TT.ClientName, Me.ImageList1.Images(0))
                        Auth = sm(sj).DropDownItems.Add("Авторизация")
                        ' Each client entry gets its own new set of action items, because a
                        ' ToolStripItem belongs to only one collection at a time.
                        stL = New ToolStripMenuItem("Сет. активность", Nothing, AddressOf ToolStripMenuItem7_Click)
                        stj = New ToolStripMenuItem("Лимиты", Nothing, AddressOf EditUsrMenu)
                        stW = New ToolStripMenuItem("Показать", Nothing, AddressOf ToolStripMenuSelectUsr)
                        stk = New ToolStripMenuItem("Установки", Nothing, AddressOf ToolStripMenuUsrSettings)
                        Msgx = New ToolStripMenuItem("Сообщение", Nothing, AddressOf SndMsg)
                        Authx = New ToolStripMenuItem("Авторизация", Nothing, AddressOf Autoriz)
                        stBuf = New ToolStripMenuItem("Данные в буфер", Nothing, AddressOf STB)
                        Db = New ToolStripMenuItem("Сбросить пароль", Nothing, AddressOf DPass)
                        sti = New ToolStripMenuItem("Удалить", Nothing, AddressOf DelUSR)
                        Dim am As ToolStripMenuItem = New ToolStripMenuItem("Примечание", Nothing, AddressOf AddNote_) 'make a new popupmenu item
                        Dim ngu As ToolStripMenuItem = New ToolStripMenuItem("К примечаниям", Nothing, AddressOf ToNotes_)
                        stg = New ToolStripMenuItem("Статистика / Атриб.", Nothing, AddressOf GetUsrStat2_)
                        stH = New ToolStripMenuItem("В группу", Nothing, AddressOf ToGRP_)
                        Dim sday As ToolStripMenuItem = New ToolStripMenuItem("+ Дни", Nothing, AddressOf AddDays_)
                        Dim stmo As ToolStripMenuItem = New ToolStripMenuItem("+ Месяц", Nothing, AddressOf AddDays_30)
                        ' Icons are attached only when Users holds fewer than 25 clients in total,
                        ' not per group; larger lists get text-only items.
                        If Users.Length < 25 Then
                            stL.Image = My.Resources.network_local
                            stj.Image = My.Resources.old_go_top
                            stW.Image = My.Resources.show
                            stk.Image = My.Resources.gnome_settings_default_applications
                            stg.Image = My.Resources.gnome_status
                            Msgx.Image = My.Resources.messageBW
                            stH.Image = My.Resources.stock_enter_group
                            Authx.Image = My.Resources.password
                            stBuf.Image = My.Resources.editpaste
                            Db.Image = My.Resources.undo
                            sti.Image = My.Resources.edit_remove
                            am.Image = My.Resources.gnome_sticky_notes_applet
                            ngu.Image = My.Resources.sticky_notes
                            sday.Image = My.Resources.hourglass
                            stmo.Image = My.Resources.month
                        End If

                        stL.ShortcutKeys = Keys.Control Or Keys.E

                        stj.ShortcutKeys = Keys.Control Or Keys.Q
                        stW.ShortcutKeys = Keys.Control Or Keys.V
                        stk.ShortcutKeys = Keys.Control Or Keys.W
                        stg.ShortcutKeys = Keys.Control Or Keys.I
                        Msgx.ShortcutKeys = Keys.Control Or Keys.T
                        stH.ShortcutKeys = Keys.Control Or Keys.G
                        Authx.ShortcutKeys = Keys.Control Or Keys.L
                        stBuf.ShortcutKeys = Keys.Control Or Keys.K
                        Db.ShortcutKeys = Keys.Control Or Keys.R
                        sti.ShortcutKeys = Keys.Control Or Keys.D
                        am.ShortcutKeys = Keys.Control Or Keys.S
                        ngu.ShortcutKeys = Keys.Control Or Keys.X
                        sday.ShortcutKeys = Keys.Shift Or Keys.Alt Or Keys.W
                        stmo.ShortcutKeys = Keys.Shift Or Keys.Control Or Keys.W

                        stk.Font = New Font(stk.Font, FontStyle.Bold)
                        Authx.Font = New Font(Authx.Font, FontStyle.Bold)

                        ' Client submenu order: settings, separator, limits, activity, message,
                        ' delete, the "Авторизация" submenu, "Дополнительно", separator, show.
                        ' Handlers taking one OwnerItem step belong at this level; those taking
                        ' two (Autoriz, ToGRP_) belong in the Auth or stg2 submenus.
                        sut.DropDownItems.Add(stk)
                        sut.DropDownItems.Add("-")

                        sut.DropDownItems.Add(stj)

                        sut.DropDownItems.Add(stL)
                        sut.DropDownItems.Add(Msgx)
                        sut.DropDownItems.Add(sti)
                        sut.DropDownItems.Add(Auth)


                        ' Add with a text argument creates a ToolStripMenuItem, which is what this
                        ' assignment relies on.
                        Dim stg2 As ToolStripMenuItem = sut.DropDownItems.Add("Дополнительно")

                        sut.DropDownItems.Add("-")

                        sut.DropDownItems.Add(stW)

                        Auth.DropDownItems.Add(Authx)
                        Auth.DropDownItems.Add("-")
                        Auth.DropDownItems.Add(stBuf)

                        Auth.DropDownItems.Add(Db)

                        stg2.DropDownItems.Add(am)
                        stg2.DropDownItems.Add(ngu)

                        stg2.DropDownItems.Add(stg)
                        stg2.DropDownItems.Add(stH)
                        stg2.DropDownItems.Add("-")
                        stg2.DropDownItems.Add(sday)
                        stg2.DropDownItems.Add(stmo)

                        ' sl counts clients placed in this group and decides whether the group is
                        ' kept.
                        sl += 1

                    End If

                    ' Clearing these locals leaves the menu intact, since each item is still held
                    ' by its parent's collection.
                    stL = Nothing
                    stW = Nothing
                    stk = Nothing
                    stj = Nothing
                    stg = Nothing
                    Msgx = Nothing
                    stH = Nothing
                    Authx = Nothing
                    stBuf = Nothing
                    Db = Nothing
                    sti = Nothing
                    sut = Nothing
                    Auth = Nothing
                Next
                ' sl is used as a Boolean: any non-zero count keeps the group.
                If sl Then
                    ' Header and separator plus one entry per client, so more than 10 items means
                    ' at least 9 clients; 9 clients give 11 items and a second "Лимиты всем" is
                    ' appended after a separator.
                    If sm(sj).DropDownItems.Count > 10 Then
                        sm(sj).DropDownItems.Add("-")
                        sn = New ToolStripMenuItem("Лимиты всем", ImageList1.Images(2), AddressOf SelALL)
                        sn.Font = New Font(sn.Font, FontStyle.Bold)
                        sm(sj).DropDownItems.Add(sn)
                    End If
                    sn = Nothing
                    sj += 1
                End If
            End If
        Next
        ' This keeps only the slots filled for groups that got at least one client. For
        ' example, 3 such groups give sj = 3, trimmed to length 3.
        ReDim Preserve sm(sj - 1)
        ' Appends the trimmed group entries after the search item and separator.
        ContextMenuStrip3.Items.AddRange(sm)

        stm = Nothing
        sm = Nothing
        StatusStrip1.Cursor = Cursors.Default
        ' Count includes the search item and separator, so the strip is shown even when no group
        ' has clients.
        If ContextMenuStrip3.Items.Count > 0 Then
            ContextMenuStrip3.Show(Cursor.Position.X + 2, Cursor.Position.Y - ContextMenuStrip3.Height \ 2)
        End If
        ' Show returns without waiting for the menu to close, so this full collection of all
        ' generations runs while the menu is open.
        GC.Collect(GC.MaxGeneration)
    End Sub

    ''' <summary>
    ''' Handler for the bold "Авторизация" item inside the client's "Авторизация" submenu, so two
    ''' OwnerItem steps reach the client entry. The name is put in Tag and the title before GetInfo
    ''' runs, and the form then opens modally.
    ''' </summary>
    Sub Autoriz(sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        AutorizeSettings.Tag = sender.owneritem.owneritem.text
        AutorizeSettings.Text = "Авторизация - " & sender.owneritem.owneritem.text
        AutorizeSettings.GetInfo()
        AutorizeSettings.ShowDialog()
    End Sub
End Class
