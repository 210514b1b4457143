' Drives the main window's user list and the per-user actions of a client that talks to a remote
' server through ConstMod.Srv. ConnectToSrv toggles the connection by running
' ConstMod.BG_Worker.ConnectToSrv2 on a worker thread, while the UI thread polls shared ConstMod
' state. The list is filled in one of two ways. FillList edits ListView items in place. FillList2,
' SetValues and SetColors2 build rows on demand from the UsersToView index map, and SetColor and
' Counters restyle rows and update status labels from the same ConstMod.Users array. The action
' methods (group moves, balance, days, password, delete, notes, messages) check ConnectState
' first. They then write either through the older attribute API or, when ConstMod.TI2 is set, as a
' small UserList XML document, and finally update the cached user record.
Imports System.Threading
Imports System.Text
Imports System.Xml
Imports System.Drawing
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Diagnostics
Imports System.Data
Imports System.Security.Cryptography
Module Layout

    ''' <summary>
    ''' Time the last FillList pass started. Left as Nothing it is Date.MinValue, so the first
    ''' elapsed-time check in FillList is always large enough to let a pass begin.
    ''' </summary>
    Private RefListStarted As Date = Nothing

    ''' <summary>
    ''' One delegate is reused for every connection thread. Only the Thread object is recreated,
    ''' because a .NET Thread that has already run cannot be started again.
    ''' </summary>
    Private ConThreadStart As New ThreadStart(AddressOf ConstMod.BG_Worker.ConnectToSrv2)
    ''' <summary>
    ''' Worker thread for the current connection attempt. ConnectToSrv replaces it before each new
    ''' attempt while not connected.
    ''' </summary>
    Private ConThread As New Thread(ConThreadStart)

    ''' <summary>
    ''' Acts as a toggle. When already connected it takes the disconnect path. Otherwise it starts
    ''' ConnectToSrv2 on ConThread and pumps the UI until the worker reports success through
    ''' ConstMod.ConnectState or failure through ConstMod.ConnectError.
    ''' </summary>
    Public Sub ConnectToSrv()

        ConstMod.FirstGOtoConnect = True

        ' A second call while an attempt is still running or being suspended returns at once, so
        ' two workers never drive the shared connection state together.
        If (ConThread.ThreadState = Threading.ThreadState.SuspendRequested) Or (ConThread.ThreadState = Threading.ThreadState.Running) Then Exit Sub
        ' A fresh Thread is needed for each attempt. When connected, the old thread is kept
        ' because the call is about to disconnect instead.
        If ConstMod.ConnectState <> ConnState.Ok Then
            ConThread = New Thread(ConThreadStart)
        End If

        If ConstMod.ConnectState = ConnState.Ok Then
' Disconnect path. It is also reached by GoTo from after the polling loop when an attempt ends
' with ConnectState still 0. Limits and form updates happen only when IamaService is False.
TryDissConnect:
            If ConstMod.IamaService = False Then
                ConstMod.BG_Worker.SetTILimits()
                MainFRM.ConnectButton.BackColor = Color.LightGray
                MainFRM.NotifyIcon1.Icon = My.Resources._2
            End If
            ' Zero is the not-connected value used throughout this module. SetColor and SetColors2
            ' grey out rows for any value below ConnState.Ok.
            ConstMod.ConnectState = 0
            Exit Sub
        End If

        Try
            ConstMod.ErrWhenConnect = False
            ConstMod.ConnectError = ""
            If ConstMod.IamaService = False Then
                MainFRM.ConnectButton.BackColor = Color.Yellow
            End If
            ConThread.Start()
            ' Polls the worker every millisecond. Application.DoEvents keeps the form responsive
            ' because this loop runs on the UI thread. The loop ends when the thread stops
            ' running, when ConnectError gets text, or when ConnectState becomes Ok.
            Do While ConThread.ThreadState = Threading.ThreadState.Running

                MainFRM.ConnectButton.BackColor = Color.Yellow

                Threading.Thread.Sleep(1)

                ' The worker reports failure by filling ConnectError. The message is shown here on
                ' the UI thread, and the state is reset so the code after the loop takes the
                ' disconnect path.
                If ConstMod.ConnectError.Length > 0 Then
                    MsgBox(ConstMod.ConnectError, MsgBoxStyle.Critical)
                    ConstMod.ConnectState = 0
                    Exit Do
                End If

                ' Success is signalled through shared state rather than by the thread ending, so
                ' the worker is stopped here once ConnectState is Ok.
                If ConstMod.ConnectState = ConnState.Ok Then
                    ConThread.Interrupt()
                    ConThread.Abort()
                    Exit Do
                End If

                Application.DoEvents()

            Loop

            ' Covers both an explicit error and a thread that finished without ever setting
            ' ConnectState to Ok.
            If ConstMod.ConnectState = 0 Then GoTo TryDissConnect

            ' Reaching this point means the attempt succeeded. ReConnectStatus is cleared and the
            ' button turns green with the disconnect caption.
            ConstMod.ConnectState = ConnState.Ok
            ConstMod.ReConnectStatus = False
            If ConstMod.IamaService = False Then
                MainFRM.ConnectButton.BackColor = Color.GreenYellow
                MainFRM.ConnectButton.Text = "Отключиться"
                MainFRM.NotifyIcon1.Icon = My.Resources._1
            End If


            ' Only when IamaSVSlister is set: every running process with the given name is killed,
            ' with errors ignored, and then a Windows service is started with NET START in a
            ' hidden window.
            If ConstMod.IamaSVSlister And ConstMod.ConnectState = ConnState.Ok Then
                Try
                    Dim U_prc() As Process = System.Diagnostics.Process.GetProcessesByName("TIsDprovider")
                    For ui As Integer = 0 To U_prc.Length - 1
                        U_prc(ui).Kill()
                    Next
                Catch ex As Exception
                End Try
                Shell("NET START TIspdDirect", vbHide)
            End If

        Catch ex As Exception
            ' Any exception during the attempt leaves the module disconnected. The message box is
            ' suppressed when QuitConnect is set.
            If ConstMod.IamaService = False Then
                MainFRM.ConnectButton.BackColor = Color.LightGray
            End If
            ConstMod.ConnectState = 0
            If Not ConstMod.QuitConnect Then
                MsgBox(ex.Message)
            End If
        End Try


    End Sub

    ''' <summary>
    ''' Builds a plain-text credentials block for each named user and puts all of them on the
    ''' clipboard in one call. Values holds five fields in fixed order: logon name, password, first
    ''' IP, second IP and MAC. They come from the server in the older mode, or from the cached
    ''' ConstMod.Users record when TI2 is set.
    ''' </summary>
    Public Sub CopyUserInfo(ByVal Username() As String)

        Try

            If ConstMod.ConnectState <> ConnState.Ok Then
                MsgBox("Вначале следует подключиться к серверу!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            Dim Ind(4) As Integer
            Dim Values As Object
            Dim CopiedText As String = ""

            ' Attribute codes requested from the server. APIGetAttr returns the values in this
            ' same order, which is the order the text builder below reads them back in.
            Ind(0) = 5
            Ind(1) = 6
            Ind(2) = 2
            Ind(3) = 3
            Ind(4) = 4

            For i As Integer = 0 To Username.Length - 1
                If ConstMod.TI2 = False Then
                    Values = ConstMod.Srv.APIGetAttr(3, Username(i), Ind)
                Else
                    ReDim Values(5)
                    ' The TI2 branch reads the cache instead of the server. Every missing field
                    ' becomes an empty string so the Length checks below do not fail on Nothing.
                    Dim ID As String = TICore.FindUserIndex(Username(i))

                    Values(0) = ConstMod.Users(ID).LogonName
                    Values(1) = ConstMod.Users(ID).Password
                    Values(2) = ConstMod.Users(ID).IP1
                    Values(3) = ConstMod.Users(ID).IP2
                    Values(4) = ConstMod.Users(ID).Mac

                    If IsNothing(Values(0)) Then
                        Values(0) = ""
                    End If

                    If IsNothing(Values(1)) Then
                        Values(1) = ""
                    End If

                    If IsNothing(Values(2)) Then
                        Values(2) = ""
                    End If

                    If IsNothing(Values(3)) Then
                        Values(3) = ""
                    End If

                    If IsNothing(Values(4)) Then
                        Values(4) = ""
                    End If

                    If IsNothing(Values(5)) Then
                        Values(5) = ""
                    End If

                End If


                CopiedText = CopiedText & "Учётные данные пользователя - """ & Username(i) & """" & vbNewLine
                If Values(0).Length > 0 Then
                    CopiedText = CopiedText & "Логин:       " & Values(0) & vbNewLine
                End If
                If Values(1).Length > 0 Then
                    CopiedText = CopiedText & "Пароль:      " & Values(1) & vbNewLine
                End If
                If Values(2).Length > 0 Then
                    CopiedText = CopiedText & "IP-адрес:    " & Values(2)
                End If

                If Values(3).Length > 0 And (Not Values(3).ToString.Contains("0.0.0.0")) Then
                    CopiedText = CopiedText & " - " & Values(3) & vbNewLine
                Else
                    CopiedText = CopiedText & vbNewLine
                End If

                ' An all-zero MAC is treated as absent and left out of the block.
                If Values(4).Length > 0 And (Not Values(4).ToString.Contains("000000000000")) Then
                    CopiedText = CopiedText & "MAC-адрес:   " & Values(4) & vbNewLine
                End If

                CopiedText = CopiedText & vbNewLine

                ' A dashed separator goes between blocks but not after the last one, so the final
                ' block simply ends with blank lines.
                If i < Username.Length - 1 Then
                    CopiedText = CopiedText & "--------------" & vbNewLine
                End If

                CopiedText = CopiedText & vbNewLine

            Next

            ' With an empty Username array the text stays empty, Clipboard.SetText throws on it,
            ' and the catch below shows and logs the error instead of the success message.
            Clipboard.SetText(CopiedText)
            MsgBox("Данные " & Username.Length & " пользователя(ей) скопированны", MsgBoxStyle.Information)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            ConstMod.BG_Worker.WriteToLog("Ошибка чтения учётных дынных пользователя " & ex.Message, False)
        End Try

    End Sub

    ''' <summary>
    ''' Imports the Win32 LockWindowUpdate call, which suspends or resumes drawing of one window.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="LockWindowUpdate", SetLastError:=True, _
    CharSet:=CharSet.Ansi, ExactSpelling:=True, _
    CallingConvention:=CallingConvention.StdCall)> _
    Public Function LockWindowUpdate(ByVal ByValhWndLock As Long) As Boolean
    End Function

    ''' <summary>
    ''' Rebuilds ConstMod.UsersToView, the map from virtual-list row to index in ConstMod.Users,
    ''' using the same hide filters as FillList. It then sizes MainFRM.UsrList to the result and
    ''' reselects the rows of ConstMod.SelectedUsers. SetValues and SetColors2 read this map, so it
    ''' must be current before they run.
    ''' </summary>
    Public Sub FillList2()

        On Error Resume Next

        ' Does nothing in service mode, while the context menu is visible, or when NotRefreshList
        ' is set, leaving the previous map in place.
        If ConstMod.IamaService = True Or MainFRM.ContextMenuStrip1.Visible = True Or ConstMod.NotRefreshList = True Then Exit Sub

        ' Sized for the worst case of every user shown. The ReDim Preserve after the loop trims it
        ' to the s rows actually filled.
        ReDim ConstMod.UsersToView(ConstMod.Users.Length - 1)

        Dim j As Integer
        ' Activity threshold in the same units as CurRx and CurTx. SleepGane counts units of 128,
        ' so SleepGane 5 gives 640.
        Dim Gran As Integer = ConstMod.SleepGane * 128
        Dim s As Integer = 0

        For i As Integer = 0 To ConstMod.Users.Length - 1

            ' Slots with no ClientName are never shown.
            If IsNothing(ConstMod.Users(i).ClientName) = False Then

                ' Users flagged CantWrite bypass every hide filter and are always listed.
                If ConstMod.Users(i).CantWrite = True Then
                    ConstMod.UsersToView(s) = i
                    s = s + 1
                    GoTo EndFor
                End If

                ' Hides anyone who is not in State 2, whose StopDate is less than a day ahead,
                ' whose StartDate is still in the future, or who is Blocked. The same four tests
                ' mark a row grey in SetColor and SetColors2.
                If ConstMod.HideStopedUsers _
                    And (ConstMod.Users(i).State <> 2 _
                    Or (ConstMod.Users(i).StopDate - Today).TotalDays < 1 _
                    Or (ConstMod.Users(i).StartDate - Today).TotalDays > 0 _
                    Or (ConstMod.Users(i).Blocked = True)) _
                    Then GoTo EndFor

                If ConstMod.HideNoAutorized And ConstMod.Users(i).isConnected = False Then GoTo EndFor

                If ConstMod.HideNotActive Then
                    ' An idle user, with both current speeds at or below Gran, is kept only if
                    ' already selected, so hiding idle users does not drop a selected row.
                    If ConstMod.Users(i).CurRx <= Gran And ConstMod.Users(i).CurTx <= Gran Then
                        If CheckSelection(i, s) = True Then
                        Else
                            GoTo EndFor
                        End If
                    End If
                End If

                ConstMod.UsersToView(s) = i
                s = s + 1

            End If

EndFor:
        Next

        ' Trims the map to s entries. With s = 0 this is a ReDim to -1, which leaves an empty
        ' array and a list size of 0.
        ReDim Preserve ConstMod.UsersToView(s - 1)
        MainFRM.UsrList.VirtualListSize = s

        MainFRM.UsrList.Refresh()

        MainFRM.UsrList.BeginUpdate()

        ' The selection is rebuilt by matching each stored Users index against the new map, so a
        ' selected user keeps its highlight even when its row position has moved.
        MainFRM.UsrList.SelectedIndices.Clear()

        If Not IsNothing(ConstMod.SelectedUsers) Then

            For i As Integer = 0 To ConstMod.SelectedUsers.Length - 1
                For j = 0 To ConstMod.UsersToView.Length - 1
                    If ConstMod.SelectedUsers(i) = ConstMod.UsersToView(j) Then
                        MainFRM.UsrList.SelectedIndices.Add(j)
                    End If
                Next
            Next
        End If

        MainFRM.UsrList.EndUpdate()

    End Sub

    ''' <summary>
    ''' Builds one virtual-list row for row position Ind. The position is first translated through
    ''' UsersToView, and the item's Tag keeps the resulting Users index. Cells follow in this order:
    ''' group text when groups are not shown, traffic against monthly limit, cash, public speed,
    ''' current speed, days left, priority, IP, percent of peak, bytes in/out and bytes from cash.
    ''' </summary>
    Public Function SetValues(ByVal Ind As Integer) As ListViewItem

        On Error Resume Next
        Dim Rx As Integer
        Dim Tx As Integer
        Dim Du As Integer
        Dim Res As String
        Dim NUM_DEC As Integer
        ' HideDecimal switches all rounded numbers between whole values and two decimals, so
        ' 12.3456 appears as 12 or 12.35.
        If ConstMod.HideDecimal = True Then NUM_DEC = 0 Else NUM_DEC = 2

        Ind = ConstMod.UsersToView(Ind)

        Dim r As ListViewItem = New ListViewItem(ConstMod.Users(Ind).ClientName)
        r.Tag = Ind

        Dim itm As ListViewItem.ListViewSubItem
        ' With groups shown, the item goes into a ListViewGroup keyed by the group name, created
        ' on first use, instead of getting a group text cell.
        If MainFRM.UsrList.ShowGroups = True Then
            If IsNothing(MainFRM.UsrList.Groups(ConstMod.Users(Ind).ClientGroup)) Then
                Dim Group = New ListViewGroup(ConstMod.Users(Ind).ClientGroup, ConstMod.Users(Ind).ClientGroup)
                MainFRM.UsrList.Groups.Add(Group)
            End If
            r.Group = MainFRM.UsrList.Groups(ConstMod.Users(Ind).ClientGroup)
        Else
            itm = New ListViewItem.ListViewSubItem(r, ConstMod.Users(Ind).ClientGroup)
            r.SubItems.Add(itm)
        End If

        Dim UsrLimText As String = ""
        If ConstMod.Users(Ind).MonthLimit > 0 Then
            ' With a monthly limit the cell reads traffic / limit, for example 512.5 / 1000.
            ' Without a limit only the traffic appears.
            UsrLimText = Math.Round(ConstMod.Users(Ind).Traffic, NUM_DEC) & " / " & ConstMod.Users(Ind).MonthLimit
        Else
            UsrLimText = Math.Round(ConstMod.Users(Ind).Traffic, NUM_DEC)
        End If
        itm = New ListViewItem.ListViewSubItem(r, UsrLimText)
        r.SubItems.Add(itm)


        itm = New ListViewItem.ListViewSubItem(r, Math.Round(ConstMod.Users(Ind).Cash, NUM_DEC) & " " & ConstMod.Users(Ind).CashName)
        r.SubItems.Add(itm)

        Dim peSpeed As String = ""
        If ConstMod.Users(Ind).PublicSetRx <> 0 Then
            peSpeed = ConstMod.Users(Ind).PublicSetRx & " / " & ConstMod.Users(Ind).PublicSetTx
        Else
            peSpeed = ""
        End If

        itm = New ListViewItem.ListViewSubItem(r, peSpeed)
        r.SubItems.Add(itm)

        Dim Speed As String = ""
        ' Current speeds are divided by 128 with integer division, so a CurRx of 1000 shows as 7.
        ' Values below 128 show as 0, and if both are 0 the cell stays blank.
        Rx = ConstMod.Users(Ind).CurRx \ 128
        Tx = ConstMod.Users(Ind).CurTx \ 128
        If Rx > 0 Or Tx > 0 Then
            Speed = Rx & " / " & Tx
        Else
            Speed = ""
        End If

        itm = New ListViewItem.ListViewSubItem(r, Speed)
        r.SubItems.Add(itm)

        Dim PayTime As String
        ' Days-left cell: whole days until StopDate, then the days left in a 30-day period counted
        ' from StartDate when a monthly limit exists. StopDate 10 days ahead and StartDate 5 days
        ' back give "10 / 25". A negative or over-9999 count shows "-", and a StartDate in the
        ' future replaces the whole cell with "-".
        Du = CInt((ConstMod.Users(Ind).StopDate - Today).TotalDays)
        If Du < 0 Or Du > 9999 Then
            PayTime = "-"
        Else
            PayTime = Du
        End If

        Dim LMT = CInt(30 - (Date.Today - ConstMod.Users(Ind).StartDate).TotalDays)
        If LMT > 0 And ConstMod.Users(Ind).MonthLimit <> 0 Then
            PayTime = PayTime & " / " & LMT
        Else
            PayTime = PayTime & " / " & "-"
        End If

        If (ConstMod.Users(Ind).StartDate - Date.Today).TotalDays > 0 Then PayTime = "-"


        itm = New ListViewItem.ListViewSubItem(r, PayTime)
        r.SubItems.Add(itm)

        itm = New ListViewItem.ListViewSubItem(r, ConstMod.Users(Ind).ViewUsrPriority)
        r.SubItems.Add(itm)

        itm = New ListViewItem.ListViewSubItem(r, ConstMod.Users(Ind).IP)
        r.SubItems.Add(itm)

        ' Load as a percentage of the user's recorded peak, in current speed units: Rx 50 with
        ' TopRx 99 gives 50. The +1 keeps the divisor above zero. The cell is blank when the user
        ' is idle or no peak is recorded.
        If Rx <> 0 Or Tx <> 0 Then
            If ConstMod.Users(Ind).TopRx <> 0 Then
                Res = Math.Round(Rx / (ConstMod.Users(Ind).TopRx + 1) * 100) & " / " & Math.Round(Tx / (ConstMod.Users(Ind).TopTx + 1) * 100)
            Else
                Res = ""
            End If
        Else
            Res = ""
        End If

        itm = New ListViewItem.ListViewSubItem(r, Res)
        r.SubItems.Add(itm)

        itm = New ListViewItem.ListViewSubItem(r, Math.Round(ConstMod.Users(Ind).BytesIN, NUM_DEC) & " / " & Math.Round(ConstMod.Users(Ind).BytesOUT, NUM_DEC))
        r.SubItems.Add(itm)

        itm = New ListViewItem.ListViewSubItem(r, Math.Round(ConstMod.Users(Ind).BytesFromCash, NUM_DEC))
        r.SubItems.Add(itm)

        Return (r)

    End Function

    ''' <summary>
    ''' Styles a virtual-list row for row position Ind, translated through UsersToView like
    ''' SetValues. Rules are applied in sequence and later ones override earlier colours. Unlike
    ''' SetColor, it does not require isConnected for the active case and does not show the agent
    ''' icon.
    ''' </summary>
    Public Function SetColors2(ByVal LVI As ListViewItem, ByVal Ind As Integer) As ListViewItem
        On Error Resume Next

        Ind = ConstMod.UsersToView(Ind)

        ' Active means either current speed, in units of 128, exceeds SleepGane. Such rows get
        ' green text, or orange-red for VIP users, on CLR(0) with FNT_(0).
        If ConstMod.Users(Ind).CurRx \ 128 > ConstMod.SleepGane Or _
        ConstMod.Users(Ind).CurTx \ 128 > ConstMod.SleepGane Then
            If ConstMod.Users(Ind).CurVIP = False Then
                LVI.ForeColor = System.Drawing.Color.Green
                LVI.BackColor = ConstMod.CLR(0)
            Else
                LVI.ForeColor = System.Drawing.Color.OrangeRed
                LVI.BackColor = ConstMod.CLR(0)
            End If
            LVI.Font = ConstMod.FNT_(0)
        Else
            ' Inactive, expired, not yet started or blocked rows return at once in grey with image
            ' 4, so none of the rules below apply to them.
            If ConstMod.Users(Ind).State <> 2 _
              Or (ConstMod.Users(Ind).StopDate - Today).TotalDays < 1 _
              Or (ConstMod.Users(Ind).StartDate - Today).TotalDays > 0 _
              Or (ConstMod.Users(Ind).Blocked = True) Then

                LVI.Font = ConstMod.FNT_(1)
                LVI.ForeColor = Color.Gray
                LVI.BackColor = MainFRM.UsrList.BackColor
                LVI.ImageIndex = 4
                Return LVI
            End If

            ' An idle row with CurRx above 2 units gets the CLR(1) background; at or below that it
            ' keeps the list's own background. VIP then overrides both with orange-red on light
            ' yellow.
            If ConstMod.Users(Ind).CurRx \ 128 <= 2 Then
                LVI.Font = ConstMod.FNT_(1)
                LVI.BackColor = MainFRM.UsrList.BackColor
                LVI.ForeColor = Color.Black
            Else
                LVI.Font = ConstMod.FNT_(1)
                LVI.BackColor = ConstMod.CLR(1)
                LVI.ForeColor = Color.Black
            End If

            If ConstMod.Users(Ind).CurVIP = True Then
                LVI.ForeColor = System.Drawing.Color.OrangeRed
                LVI.BackColor = System.Drawing.Color.FromArgb(255, 255, 155)
            End If

        End If

        ' Image 1 marks a user in State 2 who is not connected, and image 0 a connected user. Any
        ' other case keeps the image already set.
        If ConstMod.Users(Ind).isConnected = False And ConstMod.Users(Ind).State = 2 Then
            LVI.ImageIndex = 1
        ElseIf ConstMod.Users(Ind).isConnected = True Then
            LVI.ImageIndex = 0
        End If

        ' CantWrite with a nonzero public Rx speed shows red on CLR(2). A zero public Rx speed
        ' gives teal text unless the user is VIP.
        If ConstMod.Users(Ind).CantWrite Then
            If ConstMod.Users(Ind).PublicSetRx <> 0 Then
                LVI.ForeColor = Color.Red
                LVI.BackColor = ConstMod.CLR(2)
            End If
        End If

        If ConstMod.Users(Ind).PublicSetRx = 0 And Not ConstMod.Users(Ind).CurVIP Then
            LVI.ForeColor = Color.Teal
        End If

        ' While the module is not connected to the server, every row with a public speed is greyed
        ' with image 1, overriding all earlier styling.
        If ConstMod.ConnectState < ConnState.Ok Then
            If ConstMod.Users(Ind).PublicSetRx <> 0 Then
                LVI.Font = ConstMod.FNT_(1)
                LVI.ForeColor = Color.Gray
                LVI.BackColor = MainFRM.UsrList.BackColor
                LVI.ImageIndex = 1
            End If
        End If


        Return LVI

    End Function

    ''' <summary>
    ''' Returns True when Users index Ind is in ConstMod.SelectedUsers. It returns False when that
    ''' array is Nothing or holds no match.
    ''' </summary>
    Public Function CheckSelection(ByVal Ind As Integer, ByVal Num As Integer) As Boolean

        On Error Resume Next

        If IsNothing(ConstMod.SelectedUsers) Then Return False

        For i As Integer = 0 To ConstMod.SelectedUsers.Length - 1

            If ConstMod.SelectedUsers(i) = Ind Then Return True

        Next

        Return False

    End Function

    ''' <summary>
    ''' Updates MainFRM.UsrList in place. Items are keyed by ClientName and created or removed as
    ''' the hide filters change, and only rows currently on screen get their cell texts and colours
    ''' rewritten. ForceRefresh bypasses the every-other-call throttle below. ConstMod.EndFill and
    ''' RefListStarted stop a new pass from starting until the previous one has finished or
    ''' RefreshTime milliseconds have passed.
    ''' </summary>
    Public Sub FillList(Optional ByVal ForceRefresh As Boolean = False)

        On Error Resume Next

        Dim NewUsr As Boolean

        ' Nothing is done while the form is hidden or minimised, when no user array exists, or
        ' when both the array and the list are empty.
        If MainFRM.Visible = False Or MainFRM.WindowState = FormWindowState.Minimized Then Exit Sub

        If IsNothing(ConstMod.Users) Then Exit Sub

        If (ConstMod.Users.Length = 0) And (MainFRM.UsrList.Items.Count = 0) Then Exit Sub

        If ForceRefresh Then
            ConstMod.RefList = False
        Else
            ' For refresh periods up to 2000 ms, RefList flips on each call and only every second
            ' call continues, halving the effective rate.
            If ConstMod.RefreshTime < 2001 Then
                ConstMod.RefList = Not ConstMod.RefList
                If ConstMod.RefList = False Then Exit Sub
            End If
        End If

        If ConstMod.IamaService = True Or MainFRM.ContextMenuStrip1.Visible = True Then Exit Sub

        ' No refresh happens during the first 3 seconds after IamStartedAt.
        If (Now - ConstMod.IamStartedAt).TotalSeconds < 3 Then
            Exit Sub
        End If

        ' A pass whose EndFill flag is still False is treated as finished once RefreshTime ms have
        ' passed since it began, so a pass that never reached its end does not block later ones.
        If (Now - RefListStarted).TotalMilliseconds >= ConstMod.RefreshTime Then
            ConstMod.EndFill = True
        End If

        If ConstMod.EndFill = False Then Exit Sub
        If ConstMod.NotRefreshList = True Then Exit Sub

        ' Marks a pass as running. EndFill returns to True only at the end of the method.
        RefListStarted = Now
        ConstMod.EndFill = False

        MainFRM.UsrList.BeginUpdate()


        ' When group display is turned on, all items and groups are cleared so the loop below
        ' recreates them inside their groups.
        If MainFRM.UsrList.ShowGroups <> ConstMod.ShowGroups Then
            MainFRM.UsrList.ShowGroups = ConstMod.ShowGroups
            If ConstMod.ShowGroups Then
                MainFRM.UsrList.Items.Clear()
                MainFRM.UsrList.Groups.Clear()
            End If
        End If

        Dim j As Integer
        Dim Gran As Integer
        Dim UsrIndxToView As Integer
        Dim Res As String
        Dim Du As Integer


        Gran = ConstMod.SleepGane * 128
        NewUsr = False


        UsrIndxToView = 0

        ' Blank cell texts used to pad new and short items, so that SubItems(1) to SubItems(13)
        ' can be addressed without range errors.
        Dim Col(13) As String
        Dim NUM_DEC As Integer
        With Col
            .SetValue("", 0)
            .SetValue("", 1)
            .SetValue("", 2)
            .SetValue("", 3)
            .SetValue("", 4)
            .SetValue("", 5)
            .SetValue("", 6)
            .SetValue("", 7)
            .SetValue("", 8)
            .SetValue("", 9)
            .SetValue("", 10)
            .SetValue("", 11)
            .SetValue("", 12)
            .SetValue("", 13)
        End With

        If ConstMod.HideDecimal = True Then NUM_DEC = 0 Else NUM_DEC = 2

        ' UsrIndxToView is incremented at kkk for every user, including skipped ones. It therefore
        ' equals the user's index in ConstMod.Users, and that index is what goes into the item's
        ' Tag and into SetColor.
        For Each USR In ConstMod.Users

            ' Users with no name or no group are never listed.
            If IsNothing(USR.ClientName) Then GoTo kkk
            If IsNothing(USR.ClientGroup) Then GoTo kkk
            If USR.ClientName = "" Then GoTo kkk
            If USR.ClientGroup = "" Then GoTo kkk

            ' CantWrite users skip every hide filter and go straight to item creation.
            If USR.CantWrite Then GoTo WriteUsrs

            ' An item that is already selected also skips the hide filters, so selected rows stay
            ' in the list.
            If IsNothing(MainFRM.UsrList.Items(USR.ClientName)) = False Then
                If MainFRM.UsrList.Items(USR.ClientName).Selected Then GoTo WriteVals
            End If

            ' Hidden users are removed from the list if present. These tests match the ones in
            ' FillList2.
            If ConstMod.HideStopedUsers _
              And (USR.State <> 2 _
              Or (USR.StopDate - Today).TotalDays < 1 _
              Or (USR.StartDate - Today).TotalDays > 0 _
              Or (USR.Blocked = True)) _
              Then
                If IsNothing(MainFRM.UsrList.Items(USR.ClientName)) = False Then
                    MainFRM.UsrList.Items.RemoveByKey(USR.ClientName)
                    GoTo kkk
                Else
                    GoTo kkk
                End If
            End If

            If ConstMod.HideNoAutorized And USR.isConnected = False Then
                If IsNothing(MainFRM.UsrList.Items(USR.ClientName)) = False Then
                    MainFRM.UsrList.Items(USR.ClientName).Remove()
                    GoTo kkk
                Else
                    GoTo kkk
                End If
            End If

            ' With HideNotActive, idle or disconnected users are removed unless selected. A
            ' selected one keeps its row and goes on to the value update.
            If ConstMod.HideNotActive Then
                If USR.CurRx <= Gran And USR.CurTx <= Gran Or (USR.isConnected = False) Then
                    If IsNothing(MainFRM.UsrList.Items(USR.ClientName)) = False Then
                        If MainFRM.UsrList.Items(USR.ClientName).Selected = False Then
                            MainFRM.UsrList.Items.RemoveByKey(USR.ClientName)
                            GoTo kkk
                        End If
                        GoTo WriteVals
                    Else
                        GoTo kkk
                    End If
                End If
            End If

' Creates the item for a user not yet listed. It is keyed by ClientName, padded with blank cells
' from Col, and placed in its group, which is created first if missing.
WriteUsrs:

            If IsNothing(MainFRM.UsrList.Items(USR.ClientName)) Then

                If IsNothing(MainFRM.UsrList.Groups(USR.ClientGroup)) Then
                    MainFRM.UsrList.Groups.Add(USR.ClientGroup, USR.ClientGroup)
                End If

                Dim olvi As New ListViewItem(USR.ClientName)
                olvi.Name = USR.ClientName
                olvi.ImageIndex = 0
                olvi.SubItems.AddRange(Col)
                With Col
                    olvi.Group = MainFRM.UsrList.Groups(USR.ClientGroup)
                End With

                MainFRM.UsrList.Items.Add(olvi)

                j = MainFRM.UsrList.Items(USR.ClientName).Index
                NewUsr = True
            End If

WriteVals:

            ' Shared by new and existing items. It records the Users index in Tag and moves the
            ' item to the user's current group when that has changed.
            j = MainFRM.UsrList.Items(USR.ClientName).Index
            MainFRM.UsrList.Items(j).Tag = UsrIndxToView
            Dim ItemPos As Point = MainFRM.UsrList.Items(j).Position

            If IsNothing(MainFRM.UsrList.Groups(USR.ClientGroup)) Then
                MainFRM.UsrList.Groups.Add(USR.ClientGroup, USR.ClientGroup)
            End If

            If (MainFRM.UsrList.Items(j).Group.Name <> USR.ClientGroup) Then
                MainFRM.UsrList.Items(j).Group = MainFRM.UsrList.Groups(USR.ClientGroup)
            End If

            ' Only items whose position lies inside the visible height of the list get their texts
            ' rewritten. Off-screen items keep their old values until they are scrolled into view
            ' and a later pass reaches them.
            If ItemPos.Y > 0 And ItemPos.Y < MainFRM.UsrList.Height Then

                Dim SetRx As Integer = USR.SpeedWhenSetRx \ 128
                Dim SetTx As Integer = USR.SpeedWhenSetTx \ 128
                Dim UsrLimExead As Boolean = False
                ' When Затык is False and this user's index is at or past USR_LIM, the row is
                ' marked with the no-licence text in red with image 4, and no other cells or
                ' colours are updated. With USR_LIM 10, the eleventh user in the array and every
                ' later one are marked.
                If (Not ConstMod.Затык) And ConstMod.USR_LIM <= UsrIndxToView Then UsrLimExead = True

                If UsrLimExead Then
                    MainFRM.UsrList.Items(j).SubItems(4).Text = "Нет лицензии"
                    MainFRM.UsrList.Items(j).ForeColor = Color.Red
                    MainFRM.UsrList.Items(j).ImageIndex = 4
                    GoTo kkk
                End If

                ' Pads items that have fewer cells than the list has columns, so the indexed
                ' writes below stay in range.
                If MainFRM.UsrList.Items(USR.ClientName).SubItems.Count < MainFRM.UsrList.Columns.Count Then
                    MainFRM.UsrList.Items(USR.ClientName).SubItems.AddRange(Col)
                End If


                ' Each NotShowColumns(n) entry turns off updates of column n. Column 9 shows
                ' SpeedWhenSet speeds as a percentage of CurTopRx and CurTopTx plus one; for
                ' example, 30 against a peak of 59 gives 50.
                If ConstMod.NotShowColumns(9) = False Then
                    If SetRx <> 0 Or SetTx <> 0 Then
                        If USR.CurTopRx <> 0 Then
                            Res = Math.Round(SetRx / (USR.CurTopRx + 1) * 100) & " / " & Math.Round(SetTx / (USR.CurTopTx + 1) * 100)
                        Else
                            Res = ""
                        End If
                    Else
                        Res = ""
                    End If
                    MainFRM.UsrList.Items(j).SubItems(9).Text = Res
                End If

                If ConstMod.NotShowColumns(8) = False Then
                    If USR.IP <> "0.0.0.0" Then
                        MainFRM.UsrList.Items(j).SubItems(8).Text = USR.IP
                    Else
                        MainFRM.UsrList.Items(j).SubItems(8).Text = ""
                    End If
                End If

                ' Traffic and byte counters are written for existing items and for new items that
                ' are currently moving data. A newly added idle item keeps its blank cells for
                ' this pass.
                If SetRx > 0 Or SetTx > 0 Or Not NewUsr Then

                    If ConstMod.NotShowColumns(2) = False Then
                        Dim UsrLimText As String = ""
                        If USR.MonthLimit > 0 Then
                            UsrLimText = Math.Round(USR.Traffic, NUM_DEC) & " / " & USR.MonthLimit
                        Else
                            UsrLimText = Math.Round(USR.Traffic, NUM_DEC)
                        End If
                        MainFRM.UsrList.Items(j).SubItems(2).Text = UsrLimText
                    End If

                    If ConstMod.NotShowColumns(10) = False Then
                        MainFRM.UsrList.Items(j).SubItems(10).Text = Math.Round(USR.BytesIN, NUM_DEC) & " / " & Math.Round(USR.BytesOUT, NUM_DEC)
                    End If

                    If ConstMod.NotShowColumns(11) = False Then
                        MainFRM.UsrList.Items(j).SubItems(11).Text = Math.Round(USR.BytesFromCash, NUM_DEC)
                    End If

                End If

                If ConstMod.NotShowColumns(7) = False Then
                    MainFRM.UsrList.Items(j).SubItems(7).Text = USR.ViewUsrPriority
                End If

                ' Uses the same days-left text as SetValues, for example "10 / 25".
                If ConstMod.NotShowColumns(6) = False Then

                    Dim PayTime As String
                    Du = CInt((USR.StopDate - Today).TotalDays)
                    If Du < 0 Or Du > 9999 Then
                        PayTime = "-"
                    Else
                        PayTime = Du
                    End If

                    Dim LMT = CInt(30 - (Date.Today - USR.StartDate).TotalDays)
                    If LMT > 0 And USR.MonthLimit <> 0 Then
                        PayTime = PayTime & " / " & LMT
                    Else
                        PayTime = PayTime & " / " & "-"
                    End If

                    If (USR.StartDate - Date.Today).TotalDays > 0 Then PayTime = "-"

                    MainFRM.UsrList.Items(j).SubItems(6).Text = PayTime
                End If

                ' Column 5 shows the speed at set time only for a connected user in State 2 with a
                ' nonzero speed. In every other case it is cleared, and this write happens even
                ' when column 5 is hidden.
                If USR.State = 2 And USR.isConnected = True Then
                    Dim pSpeed As String
                    If (SetRx > 0 Or SetTx > 0) And ConstMod.NotShowColumns(5) = False Then
                        pSpeed = SetRx & " / " & SetTx
                    Else
                        pSpeed = ""
                    End If
                    MainFRM.UsrList.Items(j).SubItems(5).Text = pSpeed
                Else
                    MainFRM.UsrList.Items(j).SubItems(5).Text = ""
                End If

                If ConstMod.NotShowColumns(4) = False Then
                    Dim peSpeed As String = ""
                    If USR.PublicSetRx <> 0 Then
                        peSpeed = USR.PublicSetRx & " / " & USR.PublicSetTx
                    Else
                        peSpeed = ""
                    End If
                    MainFRM.UsrList.Items(j).SubItems(4).Text = peSpeed
                End If

                If ConstMod.NotShowColumns(3) = False Then
                    MainFRM.UsrList.Items(j).SubItems(3).Text = Math.Round(USR.Cash, NUM_DEC) & " " & USR.CashName
                End If

                If ConstMod.NotShowColumns(1) = False Then
                    MainFRM.UsrList.Items(j).SubItems(1).Text = USR.ClientGroup
                End If

                If ConstMod.NotShowColumns(12) = False Then
                    MainFRM.UsrList.Items(j).SubItems(12).Text = USR.FIO
                End If

                If ConstMod.NotShowColumns(13) = False Then
                    MainFRM.UsrList.Items(j).SubItems(13).Text = USR.Prim
                End If

            End If

            ' Restyles the row after its texts are set. SetColor itself ignores rows that are off
            ' screen.
            SetColor(UsrIndxToView, j)

kkk:
            NewUsr = False
            UsrIndxToView = UsrIndxToView + 1
        Next


        ' Sweeps the visible rows in reverse, so removals do not shift the rows still to be
        ' visited. It drops rows whose text no longer matches a user name and rows sitting in a
        ' group whose header is Default.
        For i As Integer = (MainFRM.UsrList.Items.Count - 1) To 0 Step -1

            Dim m As Point = MainFRM.UsrList.Items(i).Position
            If m.Y > 0 And m.Y < MainFRM.UsrList.Height Then

                Dim ClientName As String = MainFRM.UsrList.Items(i).Text
                Dim UsrInd As Integer = TICore.FindUserIndex(MainFRM.UsrList.Items(i).Text)
                If UsrInd = -1 Then
                    MainFRM.UsrList.Items(i).Remove()
                    i = i - 1
                Else
                    If ConstMod.Users(UsrInd).ClientName <> MainFRM.UsrList.Items(i).Text Then
                        MainFRM.UsrList.Items(i).Remove()
                    End If

                    If MainFRM.UsrList.Items(i).Group.Header = "Default" Then
                        MainFRM.UsrList.Items(i).Remove()
                    End If
                End If
            End If
        Next

        MainFRM.UsrList.EndUpdate()

        ' Marks the pass as finished so the next call may start a new one.
        ConstMod.EndFill = True

    End Sub
    ''' <summary>
    ''' Recounts active, low-activity, VIP and authorised users from ConstMod.Users and writes the
    ''' counts to the status labels. It shows the warning button when any CantWrite user has a
    ''' nonzero SetRx, and keeps the last such name in ConstMod.BadUser.
    ''' </summary>
    Public Sub Counters()

        On Error Resume Next

        ConstMod.AvtiveUsers = 0
        ConstMod.LowActUsers = 0
        ConstMod.VIPUsers = 0
        ConstMod.Autorized = 0

        If IsNothing(ConstMod.Users) Then Exit Sub

        Dim BadUSR As Boolean
        Dim Gran As Integer
        Gran = ConstMod.SleepGane * 128

        For Each USR In ConstMod.Users
            If (USR.CantWrite) And (USR.SetRx <> 0) Then
                BadUSR = True
                ConstMod.BadUser = USR.ClientName
            End If
            ' Compares SpeedWhenSetRx and SpeedWhenSetTx in raw units against Gran. With SleepGane
            ' 5, Gran is 640, so 700 counts as active and 300 as low activity, while exactly 640
            ' falls in neither band. A user can be counted in both when one direction is active
            ' and the other is low.
            If (USR.SpeedWhenSetRx > Gran Or USR.SpeedWhenSetTx > Gran) Then
                ConstMod.AvtiveUsers = ConstMod.AvtiveUsers + 1
            End If
            If (USR.SpeedWhenSetRx > 128 And USR.SpeedWhenSetRx < Gran) _
            Or (USR.SpeedWhenSetTx > 128 And USR.SpeedWhenSetTx < Gran) Then
                ConstMod.LowActUsers = ConstMod.LowActUsers + 1
            End If
            If (USR.CurVIP) Then
                ConstMod.VIPUsers = ConstMod.VIPUsers + 1
            End If
            If USR.isConnected Then
                ConstMod.Autorized = ConstMod.Autorized + 1
            End If
        Next

        ' Every user who is not active counts as sleeping, including the low-activity ones.
        ConstMod.SleepedUsers = (ConstMod.Users.Length - ConstMod.AvtiveUsers)

        If IsNothing(ConstMod.Users) = False Then

            ' An array whose first slot has no ClientName is reported as all zeros.
            If IsNothing(ConstMod.Users(0).ClientName) = False Then
                MainFRM.Status4.Text = "Всего:  " & ConstMod.Users.Length
                MainFRM.Status1.Text = "Активных:  " & ConstMod.AvtiveUsers
                MainFRM.Status2.Text = "Спящих:  " & ConstMod.SleepedUsers
                MainFRM.Status2_2.Text = "Слабо акт.:  " & ConstMod.LowActUsers
                MainFRM.Status3.Text = "VIP:  " & ConstMod.VIPUsers
                MainFRM.AutorizedStatus.Text = "Авториз.:  " & ConstMod.Autorized
            Else
                MainFRM.Status4.Text = "Всего:  " & "0"
                MainFRM.Status1.Text = "Активных:  " & "0"
                MainFRM.Status2.Text = "Спящих:  " & "0"
                MainFRM.Status2_2.Text = "Слабо акт.:  " & "0"
                MainFRM.Status3.Text = "VIP:  " & "0"
                MainFRM.AutorizedStatus.Text = "Авториз.:  " & "0"
            End If

        End If


        ' The button and layout are touched only when visibility actually changes. Form1_Resize is
        ' then called so the form is laid out again around the button.
        If MainFRM.WarningButton.Visible = BadUSR Then Exit Sub
        MainFRM.WarningButton.Visible = BadUSR
        Application.DoEvents()
        MainFRM.Form1_Resize(MainFRM, Nothing)

    End Sub


    ''' <summary>
    ''' Styles an item in the ListView that FillList maintains: UsrIND indexes ConstMod.Users and
    ''' ListIND the list item. Only on-screen items are changed. Here the active case also requires
    ''' isConnected, and a connected user with AgentConnected gets image 5.
    ''' </summary>
    Public Sub SetColor(ByVal UsrIND As Integer, ByVal ListIND As Integer)

        On Error Resume Next
        Dim k As Point = MainFRM.UsrList.Items(ListIND).Position
        If k.Y > 0 And k.Y < MainFRM.UsrList.Height Then

            If (ConstMod.Users(UsrIND).CurRx \ 128 > ConstMod.SleepGane _
            Or ConstMod.Users(UsrIND).CurTx \ 128 > ConstMod.SleepGane) _
                      And ConstMod.Users(UsrIND).isConnected Then

                If ConstMod.Users(UsrIND).CurVIP = False Then
                    MainFRM.UsrList.Items(ListIND).ForeColor = System.Drawing.Color.Green
                    MainFRM.UsrList.Items(ListIND).BackColor = ConstMod.CLR(0)
                Else
                    MainFRM.UsrList.Items(ListIND).ForeColor = System.Drawing.Color.OrangeRed
                    MainFRM.UsrList.Items(ListIND).BackColor = ConstMod.CLR(0)
                End If
                MainFRM.UsrList.Items(ListIND).Font = ConstMod.FNT_(0)

            Else

                If ConstMod.Users(UsrIND).State <> 2 _
                  Or (ConstMod.Users(UsrIND).StopDate - Today).TotalDays < 1 _
                  Or (ConstMod.Users(UsrIND).StartDate - Today).TotalDays > 0 _
                  Or (ConstMod.Users(UsrIND).Blocked = True) Then

                    MainFRM.UsrList.Items(ListIND).Font = ConstMod.FNT_(1)
                    MainFRM.UsrList.Items(ListIND).ForeColor = Color.Gray
                    MainFRM.UsrList.Items(ListIND).BackColor = MainFRM.UsrList.BackColor
                    MainFRM.UsrList.Items(ListIND).ImageIndex = 4
                    ' Grey rows jump past the speed and icon rules, but the teal, CantWrite and
                    ' disconnected rules after kkk still apply to them.
                    GoTo kkk
                End If

                If ConstMod.Users(UsrIND).CurRx \ 128 <= 2 Then
                    MainFRM.UsrList.Items(ListIND).Font = ConstMod.FNT_(1)
                    MainFRM.UsrList.Items(ListIND).BackColor = MainFRM.UsrList.BackColor
                    MainFRM.UsrList.Items(ListIND).ForeColor = Color.Black
                Else
                    MainFRM.UsrList.Items(ListIND).Font = ConstMod.FNT_(1)
                    MainFRM.UsrList.Items(ListIND).BackColor = ConstMod.CLR(1)
                    MainFRM.UsrList.Items(ListIND).ForeColor = Color.Black
                End If

                If ConstMod.Users(UsrIND).CurVIP Then
                    MainFRM.UsrList.Items(ListIND).ForeColor = System.Drawing.Color.OrangeRed
                    MainFRM.UsrList.Items(ListIND).BackColor = System.Drawing.Color.FromArgb(255, 255, 155)
                End If

            End If

            If ConstMod.Users(UsrIND).isConnected = False And ConstMod.Users(UsrIND).State = 2 Then
                MainFRM.UsrList.Items(ListIND).ImageIndex = 1
            ElseIf ConstMod.Users(UsrIND).isConnected Then
                If ConstMod.Users(UsrIND).AgentConnected Then
                    MainFRM.UsrList.Items(ListIND).ImageIndex = 5
                Else
                    MainFRM.UsrList.Items(ListIND).ImageIndex = 0
                End If
            End If

kkk:

            If ConstMod.Users(UsrIND).PublicSetRx = 0 And Not ConstMod.Users(UsrIND).CurVIP Then
                MainFRM.UsrList.Items(ListIND).ForeColor = Color.Teal
            End If

            ' CantWrite is checked after the teal rule here, so its red text is the one that
            ' stays.
            If ConstMod.Users(UsrIND).CantWrite Then
                If ConstMod.Users(UsrIND).PublicSetRx <> 0 Then
                    MainFRM.UsrList.Items(ListIND).ForeColor = Color.Red
                    MainFRM.UsrList.Items(ListIND).BackColor = ConstMod.CLR(2)
                End If
            End If

            If ConstMod.ConnectState < ConnState.Ok Then
                If ConstMod.Users(UsrIND).PublicSetRx <> 0 Then
                    MainFRM.UsrList.Items(ListIND).Font = ConstMod.FNT_(1)
                    MainFRM.UsrList.Items(ListIND).ForeColor = Color.Gray
                    MainFRM.UsrList.Items(ListIND).BackColor = MainFRM.UsrList.BackColor
                    MainFRM.UsrList.Items(ListIND).ImageIndex = 1
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens MessageFRM with the recipients listed in its caption. After OK, the typed text is sent
    ''' to each named user, by Users index, through BG_Worker.SendMessage.
    ''' </summary>
    Public Sub SendUsrMessage(ByVal UsrName() As String)

        On Error Resume Next

        If ConstMod.ConnectState <> ConnState.Ok Then
            MsgBox("Вначале следует подключиться к серверу!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If IsNothing(UsrName) Then Exit Sub

        MessageFRM.Text = "Сообщение - "
        For Each u In UsrName
            MessageFRM.Text = MessageFRM.Text & u & ", "
        Next
        ' Removes the trailing comma and space left by the loop.
        MessageFRM.Text = Left(MessageFRM.Text, MessageFRM.Text.Length - 2)

        MessageFRM.MessageTextBox.Select()
        MessageFRM.MessageTextBox.Text = ""
        If MessageFRM.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim index As Integer = -1

            For Each u In UsrName
                index = TICore.FindUserIndex(u)
                ConstMod.BG_Worker.SendMessage(MessageFRM.MessageTextBox.Text, index)
            Next
        End If


    End Sub

    ''' <summary>
    ''' Moves the named users to the group chosen in the ToG dialog. ToG.Tag carries the Users index
    ''' when one user is passed, or -1 for several. When ToG.CheckBox1 is ticked, any balance change
    ''' the move causes on the server is undone: the balance is read before and after, and the
    ''' difference is added back through AddCash.
    ''' </summary>
    Public Sub SetUsrGroup(ByVal UsrName() As String)

        If ConstMod.ConnectState <> ConnState.Ok Then
            MsgBox("Вначале следует подключиться к серверу!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If IsNothing((UsrName)) Then Exit Sub


        ToG.Text = "В группу - "
        For Each u In UsrName
            ToG.Text = ToG.Text & u & ", "
        Next

        If UsrName.Length = 1 Then
            ToG.Tag = CStr(TICore.FindUserIndex(UsrName(0)))
        Else
            ToG.Tag = "-1"
        End If

        ToG.Text = Left(ToG.Text, ToG.Text.Length - 2)
        If ToG.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' The dialog's first selected row supplies the group id in its Tag and the group name
            ' in its Text.
            Dim GrPID As String = ToG.GrpList.SelectedItems(0).Tag
            Dim Grp As String = ToG.GrpList.SelectedItems(0).Text
            ' TI2 path: each user is moved by SetUsrGroupTI2 with Quit set, and the new balance is
            ' then read from the server's user list XML.
            If ConstMod.TI2 Then


                For Each u In UsrName
                    Try
                        Dim USR_Cash_Before As Single
                        Dim FullInfoString As String
                        Dim FullInfoDoc As XmlDocument
                        Dim UsrItem As XmlNode
                        Dim Cash_After As Single
                        Dim Diff As Single
                        Dim GetUserIndex As Integer = -1
                        GetUserIndex = TICore.FindUserIndex(u)

                        USR_Cash_Before = CSng(ConstMod.Users(GetUserIndex).Cash)

                        SetUsrGroupTI2(New String() {u}, GrPID, True)
                        ConstMod.NoRecalculateCash = ToG.CheckBox1.Checked
                        FullInfoString = ConstMod.Srv.GetList(3, ConstMod.Users(GetUserIndex).GUID, Nothing, 5)
                        FullInfoDoc = New XmlDocument
                        FullInfoDoc.LoadXml(FullInfoString)
                        UsrItem = FullInfoDoc.SelectNodes("/UserList/UserItem")(0)
                        ' BadDecimalSeparator is swapped for GoodDecimalSeparator so that CSng,
                        ' which follows the local culture, can parse the Balance text.
                        Cash_After = CSng(UsrItem.Attributes.GetNamedItem("Balance").Value.Replace(ConstMod.BadDecimalSeparator, ConstMod.GoodDecimalSeparator))
                        ' A balance of 100 before and 80 after gives Diff 20, which AddCash adds
                        ' back quietly with a fixed note, restoring 100.
                        Diff = USR_Cash_Before - Cash_After
                        If ConstMod.NoRecalculateCash = True And Diff <> 0 Then
                            AddCash(New String() {u}, Diff, True, "TI speed Director. Корректировка баланса.", True)
                        End If
                    Catch ex As Exception

                    End Try

                Next

                ConstMod.RefreshCount = 30
                Exit Sub

            End If


            For Each u In UsrName

                Try
                    Dim GetUSrInd As Integer = -1
                    Dim Grp_Old As String
                    Dim CASH_BEFORE, DIFF As Single
                    Dim Res_REcalculate As Object
                    GetUSrInd = TICore.FindUserIndex(u)

                    CASH_BEFORE = CSng(ConstMod.Users(GetUSrInd).Cash)
                    ' Older API path: attribute 7 is set to the group id, the cached group name is
                    ' updated, and the balance after the move is read back as attribute 48.
                    ConstMod.Srv.APISetAttr(3, u, 7, GrPID, True)

                    Grp_Old = ConstMod.Users(GetUSrInd).ClientGroup
                    ConstMod.Users(GetUSrInd).ClientGroup = Grp


                    ConstMod.NoRecalculateCash = ToG.CheckBox1.Checked


                    Dim UsrNameIDX(0) As String
                    UsrNameIDX(0) = ConstMod.Users(GetUSrInd).ClientName

                    Dim NewColumn() As Integer = {48}

                    Res_REcalculate = ConstMod.Srv.APIGetAttr(3, ConstMod.Users(GetUSrInd).ClientName, NewColumn)
                    DIFF = CSng(CASH_BEFORE - Res_REcalculate(0))

                    If (ConstMod.NoRecalculateCash = True) And (DIFF <> 0) Then
                        AddCash(UsrNameIDX, DIFF, True, "TI speed Director. Корректировка баланса.", True)
                    End If


                    ' When Затык is False and LimitsFromGroup is set, the user's limits are taken
                    ' from the new group and the configuration is saved.
                    If (ConstMod.Затык = False) And ConstMod.LimitsFromGroup = True Then
                        ConstMod.BG_Worker.SetGrpLimits(GetUSrInd)
                        Sys.SaveCFG(False)
                    End If
                    ConstMod.BG_Worker.WriteAction(ConstMod.Users(GetUSrInd).ClientName, "Пользователь перемещён в группу " & Grp & " из группы " & Grp_Old)

                Catch ex As Exception
                    ConstMod.BG_Worker.ErrToLog(ex, "Невозможно изменить группу клиенту """ & ConstMod.Users(ConstMod.CurUserIND).ClientName & """, ошибка: ")
                End Try

            Next
            ConstMod.RefreshCount = 30

        End If

    End Sub

    ''' <summary>
    ''' Moves each named user to a group on the TI2 server by sending a one-item UserList XML with
    ''' the user's GUID and the group GUID. With GRPID empty, the group id, its name and the
    ''' CheckBox1 flag come from the ToG dialog. With GRPID given, the display name is looked up on
    ''' the server. Quit = True skips the connection check altogether.
    ''' </summary>
    Public Sub SetUsrGroupTI2(ByVal UsrName() As String, Optional ByVal GRPID As String = "", Optional ByVal Quit As Boolean = False)

        If ConstMod.ConnectState <> ConnState.Ok And Quit = False Then

            MsgBox("Вначале следует подключиться к серверу!", MsgBoxStyle.Exclamation)
            Exit Sub

        End If

        Dim NewGrpID As String = ""
        Dim Grp As String = ""
        If GRPID = "" Then
            NewGrpID = ToG.GrpList.SelectedItems(0).Tag
            Grp = ToG.GrpList.SelectedItems(0).Text
            ConstMod.NoRecalculateCash = ToG.CheckBox1.Checked
        Else
            NewGrpID = GRPID
        End If

        For Each u In UsrName
            Try

                Dim NewUserList As New System.Text.StringBuilder("")
                ' The document holds a single UserItem element with GUID and Group attributes
                ' inside UserList, and is passed to UpdateList once complete.
                Dim List As XmlWriter = XmlWriter.Create(NewUserList)

                Dim GetUSrInd As Integer = -1
                GetUSrInd = TICore.FindUserIndex(u)

                List.WriteStartDocument()
                List.WriteStartElement("UserList")
                List.WriteStartElement("UserItem")
                List.WriteStartAttribute("GUID")
                List.WriteValue(ConstMod.Users(GetUSrInd).GUID)
                List.WriteEndAttribute()
                List.WriteStartAttribute("Group")
                List.WriteValue(NewGrpID)
                List.WriteEndAttribute()
                List.WriteEndElement()
                List.WriteEndElement()
                List.WriteEndDocument()
                List.Flush()
                ConstMod.Srv.UpdateList(3, NewUserList.ToString)
                ' Given only the group's GUID, its name comes from the server's group list.
                If Grp = "" Then
                    Dim Groups As New XmlDocument
                    Groups.LoadXml(ConstMod.Srv.GetList(2, Nothing, Nothing, 5))
                    Grp = Groups.SelectSingleNode("/UserGroupList/UserGroupItem[@GUID='" & NewGrpID & "']/@DisplayName").Value
                End If
                ' The cache gets the new group name, and the move is written to the action log
                ' with both the old and new names.
                Dim OldGrp As String = ConstMod.Users(GetUSrInd).ClientGroup
                ConstMod.Users(GetUSrInd).ClientGroup = Grp
                ConstMod.BG_Worker.WriteAction(ConstMod.Users(GetUSrInd).ClientName, "Пользователь перемещён в группу " & Grp & " из группы " & OldGrp)

                If (ConstMod.Затык = False) And ConstMod.LimitsFromGroup = True Then

                    ConstMod.BG_Worker.SetGrpLimits(GetUSrInd)
                    Sys.SaveCFG(False)

                End If


            Catch ex As Exception
                ConstMod.BG_Worker.ErrToLog(ex, "Невозможно изменить группу клиенту """ & ConstMod.Users(ConstMod.CurUserIND).ClientName & """, ошибка: ")
            End Try

        Next
        ConstMod.RefreshCount = 30

    End Sub

    ''' <summary>
    ''' Deletes the named users on the server and then reloads the user list. Unless Quiet is set,
    ''' it first runs the Sys.Затычка check and asks for confirmation listing all names. Quiet also
    ''' suppresses the not-connected message.
    ''' </summary>
    Public Sub DeleteUsers(ByVal UsrName() As String, Optional ByVal Quiet As Boolean = False)

        On Error Resume Next

        Dim Usrz As String

        If ConstMod.ConnectState <> ConnState.Ok Then
            If Not Quiet Then MsgBox("Вначале следует подключиться к серверу!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If


        If Quiet = True Then GoTo dff

        If Sys.Затычка("", False) Then Return

        Usrz = ""
        For s = 0 To UsrName.Length - 1
            Usrz = Usrz & UsrName(s) & ", "
        Next
        ' Mid drops the final comma and space from the joined names.
        Usrz = Mid(Usrz, 1, Usrz.Length - 2)

        If MsgBox("Удалить пользователя(ей): " & vbCrLf & Usrz & "?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
        Else
            Exit Sub
        End If

dff:

        Dim GUID As String
        Dim UID As Integer
        ' Each user is looked up by name in the cache to get its GUID. Deletion goes through
        ' APIDeleteUser in the older mode, or through a one-item UserList XML in TI2 mode.
        For Each DelUsrName In UsrName

            UID = TICore.FindUserIndex(DelUsrName)
            GUID = ConstMod.Users(UID).GUID


            If ConstMod.TI2 = False Then

                ConstMod.Srv.APIDeleteUser(GUID)

            Else
                Dim NewUserList As New System.Text.StringBuilder("")
                Dim List As XmlWriter = XmlWriter.Create(NewUserList)

                List.WriteStartDocument()
                List.WriteStartElement("UserList")
                List.WriteStartElement("UserItem")
                List.WriteStartAttribute("GUID")
                List.WriteValue(GUID)
                List.WriteEndAttribute()
                List.WriteEndElement()
                List.WriteEndElement()
                List.WriteEndDocument()
                List.Flush()

                ConstMod.Srv.APIDeleteListXML(3, NewUserList.ToString)

            End If

            ConstMod.BG_Worker.WriteAction(ConstMod.Users(UID).ClientName, "Пользователь удалён")
        Next
        ' Saving the user configuration and reloading through GetUsers happen once, after all
        ' deletions.
        ConstMod.Srv.APISaveUserConfig()
        ConstMod.BG_Worker.GetUsers()

    End Sub

    ''' <summary>
    ''' Appends one line per user to Notes.log in ConfPath, in the form name||timestamp||note. A
    ''' note typed in the InputBox has any || replaced by `` so the field separator stays
    ''' unambiguous, while a NoteText argument is written as given. An empty note or a Nothing array
    ''' writes nothing.
    ''' </summary>
    Public Sub AddNote(ByVal UsrNames() As String, Optional ByVal NoteText As String = "")

        On Error Resume Next
        Dim Note As String = ""

        If NoteText.Length > 0 Then
            Note = NoteText
        Else
            Note = InputBox("Введите текст примечания:").Replace("||", "``")
        End If

        If (Note.Length > 0) And (IsNothing(UsrNames) = False) Then

            For Each UsrName In UsrNames

                ' The file is opened and closed for every user with file number 14. After each
                ' line, if the Prim form is visible, its Prim_Activated handler is called.
                FileOpen(14, ConstMod.ConfPath & "\Notes.log", OpenMode.Append)
                PrintLine(14, UsrName & "||" & Now & "||" & Note)
                FileClose(14)
                If Prim.Visible Then Prim.Prim_Activated(Prim, Nothing)

            Next

        End If

    End Sub

    ''' <summary>
    ''' Changes each named user's balance by Cash, a signed amount given as text, and returns a
    ''' status message. Older mode sends the new absolute total, AllCash plus Cash, through
    ''' APISetUserState. TI2 mode sends the amount itself as the AddCash attribute with an
    ''' AdminNote. Afterwards the cached Cash is increased, and unless NoSendMSG is set the user
    ''' gets a report message and the change is logged.
    ''' </summary>
    Public Function AddCash(ByVal UsrName() As String, ByVal Cash As String, _
    Optional ByVal QuiteAction As Boolean = False, _
    Optional ByVal Descr As String = "", _
    Optional ByVal NoSendMSG As Boolean = False) As String

        If IsNothing(UsrName) Then Return ""
        ' An empty amount or a Nothing array returns an empty string without contacting the
        ' server.
        If Cash = "" Then Return ""

        If ConstMod.ConnectState <> ConnState.Ok Then
            If Not QuiteAction Then MsgBox("Вначале следует подключиться к серверу!", MsgBoxStyle.Exclamation)
            Return "Ошибка пополнения баланса!"
        End If

        Dim Respn As String

        Try
            For u = 0 To UsrName.Length - 1
                Dim CashInt As Single
                Dim GetUserIndex As Integer

                GetUserIndex = TICore.FindUserIndex(UsrName(u))

                If ConstMod.TI2 = False Then
                    ' AllCash 150 with Cash "-20" sends 130 as the new total.
                    CashInt = (ConstMod.Users(GetUserIndex).AllCash + CDbl(Cash))
                    If Descr = "" Then
                        Descr = "TI speed Director. Изменение баланса (Старый: " & ConstMod.Users(GetUserIndex).Cash & "   |   Новый:" & ConstMod.Users(GetUserIndex).Cash + CDbl(Cash)
                    End If

                    ConstMod.Srv.APISetUserState(UsrName(u), CashInt, ConstMod.Users(GetUserIndex).State, Descr, Descr)
                    ConstMod.Users(GetUserIndex).AllCash = CashInt
                Else
                    Dim NewUserList As New System.Text.StringBuilder("")
                    Dim List As XmlWriter = XmlWriter.Create(NewUserList)

                    List.WriteStartDocument()
                    List.WriteStartElement("UserList")
                    List.WriteStartElement("UserItem")
                    List.WriteStartAttribute("GUID")
                    List.WriteValue(ConstMod.Users(GetUserIndex).GUID)
                    List.WriteEndAttribute()
                    List.WriteStartAttribute("AdminNote")
                    If Descr = "" Then
                        Descr = "Descr. Изменение баланса (Старый: " & ConstMod.Users(GetUserIndex).Cash & "   |   Новый:" & ConstMod.Users(GetUserIndex).Cash + CDbl(Cash)
                    End If
                    List.WriteValue(Descr)
                    List.WriteEndAttribute()
                    List.WriteStartAttribute("AddCash")
                    List.WriteValue(CSng(Cash))
                    List.WriteEndAttribute()
                    List.WriteEndElement()
                    List.WriteEndElement()
                    List.WriteEndDocument()
                    List.Flush()
                    ConstMod.Srv.UpdateList(3, NewUserList.ToString)
                End If

                ' The report is sent only when the amount actually changes the balance, that is,
                ' when Cash is not zero.
                If ConstMod.Users(GetUserIndex).Cash <> ConstMod.Users(GetUserIndex).Cash + CDbl(Cash) Then

                    If ConstMod.ReportCash And ConstMod.Затык = False Then
                        ' In CashReportText, #1 becomes the amount, #2 the new balance and #3 the
                        ' currency name. For Cash 20 on a balance of 100 they become 20, 120 and
                        ' CashName.
                        Respn = ConstMod.CashReportText.Replace("#1", Cash).Replace("#2", (ConstMod.Users(GetUserIndex).Cash + CDbl(Cash))).Replace("#3", ConstMod.Users(GetUserIndex).CashName)
                        If ConstMod.Затык = True Then Respn = "TI speed Director - НЕ зерегистрирован!" & vbCrLf & vbCrLf & Respn
                        If NoSendMSG = False Then ConstMod.BG_Worker.SendMessage(Respn, GetUserIndex)

                    End If

                End If

                If NoSendMSG = False Then ConstMod.BG_Worker.WriteToLog("Баланс пользователю """ & ConstMod.Users(GetUserIndex).ClientName & """ изменён. (Старый: " & ConstMod.Users(GetUserIndex).Cash & "   |   Новый: " & Cash, False)

                ConstMod.Users(GetUserIndex).State = ConstMod.Users(GetUserIndex).State
                ' The cache is updated after the server call, so an exception in that call leaves
                ' it unchanged and returns the error text from the catch.
                ConstMod.Users(GetUserIndex).Cash = ConstMod.Users(GetUserIndex).Cash + CDbl(Cash)

                If NoSendMSG = False Then ConstMod.BG_Worker.WriteAction(ConstMod.Users(GetUserIndex).ClientName, "Пополнение баланса на " & Cash & " " & ConstMod.Users(GetUserIndex).CashName & ". Новый баланс: " & ConstMod.Users(GetUserIndex).Cash)
            Next

        Catch ex As Exception
            ConstMod.BG_Worker.ErrToLog(ex, "Ошибка изменения баланса: ")
            Return "Ошибка пополнения баланса!"
        End Try

        Return "Баланс полнен!"

    End Function

    ''' <summary>
    ''' Sets a fixed new password for each named user who already has one. Users with no password
    ''' are skipped after a message. At the end it reports how many were changed, together with the
    ''' new password.
    ''' </summary>
    Public Sub ResetPassword(ByVal UsrName() As String)

        Try

            If ConstMod.ConnectState <> ConnState.Ok Then
                MsgBox("Вначале следует подключиться к серверу!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            Dim Ind As Integer
            Dim Cntr As Integer
            Dim Result As Object
            Cntr = 0

            For u As Integer = 0 To UsrName.Length - 1

                ' In the older mode, attribute 6 is read to check for an existing password and
                ' then written with the new one. TI2 mode checks the cached Password and sends a
                ' UserList XML instead.
                Dim Indx() As Integer = {6}
                Dim Pass() As String = {"123qwe"}

                If ConstMod.TI2 = False Then
                    Result = ConstMod.Srv.APIGetAttr(3, UsrName(u), Indx)
                    If Result(0) = "" Then
                        MsgBox("Нечего сбрасывать!" & vbCrLf & _
                        "Пароль у пользователя """ & UsrName(u) & """ не установлен!", MsgBoxStyle.Information)

                        Continue For
                    End If

                    ConstMod.Srv.APISetAttr(3, UsrName(u), Indx, Pass, True)
                Else
                    Ind = TICore.FindUserIndex(UsrName(u))

                    If ConstMod.Users(Ind).Password = "" Then
                        MsgBox("Нечего сбрасывать!" & vbCrLf & _
                        "Пароль у пользователя """ & UsrName(u) & """ не установлен!", MsgBoxStyle.Information)

                        Continue For
                    End If
                    Dim NewUserList As New System.Text.StringBuilder("")
                    Dim List As XmlWriter = XmlWriter.Create(NewUserList)

                    List.WriteStartDocument()
                    List.WriteStartElement("UserList")
                    List.WriteStartElement("UserItem")
                    List.WriteStartAttribute("GUID")
                    List.WriteValue(ConstMod.Users(Ind).GUID)
                    List.WriteEndAttribute()
                    List.WriteStartAttribute("Password")
                    List.WriteValue("123qwe")
                    List.WriteEndAttribute()
                    List.WriteEndElement()
                    List.WriteEndElement()
                    List.WriteEndDocument()
                    List.Flush()
                    ConstMod.Srv.UpdateList(3, NewUserList.ToString)
                End If

                ' For users with IsDialIn, the local Windows account password is also changed with
                ' NET USER. Names containing a double quote are skipped there, since they would
                ' break the quoted argument.
                If ConstMod.Users(TICore.FindUserIndex(UsrName(u))).IsDialIn And InStr(UsrName(u), """") = 0 Then _
                Shell("NET USER """ & UsrName(u) & """ 123qwe", vbHide, True)
                Cntr = Cntr + 1
            Next

            If Cntr > 0 Then MsgBox("Пароль сброшен " & Cntr & " пользователю(ям)" & vbCrLf & _
            "Новый пароль: ""123qwe""", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Starts UsersCFG.SetUsrLimits2 for the named users on a new thread and returns at once.
    ''' </summary>
    Public Sub SetUsrLimits(ByVal UsrName() As String)

        On Error Resume Next
        Dim Th As Thread
        Dim Ts As ThreadStart

        If ConstMod.ConnectState <> ConnState.Ok Then
            MsgBox("Вначале следует подключиться к серверу!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If


        Dim Usr As New UsersCFG(UsrName)
        Ts = New ThreadStart(AddressOf Usr.SetUsrLimits2)
        Th = New Thread(Ts)
        Th.Start()

    End Sub


    ''' <summary>
    ''' Starts a separate UsersCFG.ShowUsrStat thread for each selected item of the late-bound
    ''' sender, 25 ms apart.
    ''' </summary>
    Public Sub GetUsrStat(ByVal sender As System.Object, ByVal e As System.EventArgs)

        On Error Resume Next
        Dim USRs(0) As String


        If ConstMod.ConnectState <> ConnState.Ok Then

            MsgBox("Вначале следует подключиться к серверу!", MsgBoxStyle.Exclamation)
            Exit Sub

        End If

        For i As Integer = 0 To sender.SelectedItems.Count - 1
            USRs(0) = sender.SelectedItems(i).Text
            Dim Usr As New UsersCFG(USRs)
            Dim Ts As ThreadStart
            Dim Th As Thread
            Ts = New ThreadStart(AddressOf Usr.ShowUsrStat)
            Th = New Thread(Ts)
            Th.Start()
            Thread.Sleep(25)
        Next

    End Sub

    ''' <summary>
    ''' Same as GetUsrStat for a single user, whose name is read through late binding from the text
    ''' of sender.OwnerItem.
    ''' </summary>
    Public Sub GetUsrStat2(ByVal sender As System.Object, ByVal e As System.EventArgs)

        On Error Resume Next
        Dim USRs(0) As String


        If ConstMod.ConnectState <> ConnState.Ok Then

            MsgBox("Вначале следует подключиться к серверу!", MsgBoxStyle.Exclamation)
            Exit Sub

        End If

        USRs(0) = sender.owneritem.text
        Dim Usr As New UsersCFG(USRs)
        Dim Ts As ThreadStart
        Dim Th As Thread
        Ts = New ThreadStart(AddressOf Usr.ShowUsrStat)
        Th = New Thread(Ts)
        Th.Start()

    End Sub

    ''' <summary>
    ''' Same as GetUsrStat2, with the user name taken from the owner item two levels up.
    ''' </summary>
    Public Sub GetUsrStat2_(ByVal sender As System.Object, ByVal e As System.EventArgs)

        On Error Resume Next
        Dim USRs(0) As String


        If ConstMod.ConnectState <> ConnState.Ok Then

            MsgBox("Вначале следует подключиться к серверу!", MsgBoxStyle.Exclamation)
            Exit Sub

        End If

        USRs(0) = sender.owneritem.owneritem.text
        Dim Usr As New UsersCFG(USRs)
        Dim Ts As ThreadStart
        Dim Th As Thread
        Ts = New ThreadStart(AddressOf Usr.ShowUsrStat)
        Th = New Thread(Ts)
        Th.Start()

    End Sub


    ''' <summary>
    ''' Starts UsersCFG.SetUsrStates2 for the named users on a new thread and returns at once.
    ''' </summary>
    Public Sub SetUsrStates(ByVal UsrName() As String)

        On Error Resume Next
        Dim Th As Thread
        Dim Ts As ThreadStart

        If ConstMod.ConnectState <> ConnState.Ok Then
            MsgBox("Вначале следует подключиться к серверу!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim Usr As New UsersCFG(UsrName)
        Ts = New ThreadStart(AddressOf Usr.SetUsrStates2)
        Th = New Thread(Ts)
        Th.Start()

    End Sub


    ''' <summary>
    ''' Opens one NetStat.showNetStat thread per user, 111 ms apart, calling DoEvents between them
    ''' so the UI thread keeps processing messages.
    ''' </summary>
    Public Sub GetNetStat(ByVal Usrs() As String)

        On Error Resume Next
        Dim Ts As ThreadStart
        Dim Th As Thread

        If ConstMod.ConnectState <> ConnState.Ok Then
            MsgBox("Вначале следует подключиться к серверу!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        For Each u In Usrs

            Dim NtStat As New NetStat(u, Nothing)
            Ts = New ThreadStart(AddressOf NtStat.showNetStat)
            Th = New Thread(Ts)
            Th.Start()
            Threading.Thread.Sleep(111)
            My.Application.DoEvents()

        Next

    End Sub

    ''' <summary>
    ''' Runs NetStat.GetNetStat for Users index Ind on a new thread, passing ConstMod.TCP_Worker to
    ''' NetStat. No connection check is made here.
    ''' </summary>
    Public Sub GetNetStat2(ByVal Ind As Integer)

        Dim Ts As ThreadStart
        Dim Th As Thread

        Dim NtStat As New NetStat(Ind, ConstMod.TCP_Worker)
        Ts = New ThreadStart(AddressOf NtStat.GetNetStat)
        Th = New Thread(Ts)
        Th.Start()

    End Sub

    ''' <summary>
    ''' Extends each named user's paid period by Days and returns a status text. If StopDate has
    ''' already passed, the missed days are added as well, so the new period counts from the day
    ''' after today rather than from the old stop date.
    ''' </summary>
    Public Function AddDays(ByVal Days As Integer, _
    ByVal UsrList() As String, _
    Optional ByVal QuitMode As Boolean = False, _
    Optional ByVal NoSendMsg As Boolean = False) As String

        If ConstMod.ConnectState <> ConnState.Ok And Not QuitMode Then

            MsgBox("Вначале следует подключиться к серверу!", MsgBoxStyle.Exclamation)
            Return "Ошибка пополнения баланса!"

        End If


        Try

            ' An empty list jumps to kk and returns Nothing, skipping the success message.
            If UsrList.Length = 0 Then GoTo kk

            For i = 0 To UsrList.Length - 1

                Dim Ind As Integer
                Dim FULL_INT_NEW As Integer

                Dim Indx() As Integer
                Dim NewInfo() As Object
                Dim Message As String
                Ind = TICore.FindUserIndex(UsrList(i))
                FULL_INT_NEW = 0

                ' A StopDate three days ago gives FULL_INT_NEW 4, so Days 30 moves it to 31 days
                ' from today. A StopDate still in the future gets exactly Days added.
                If (Date.Today - ConstMod.Users(Ind).StopDate).TotalDays >= 0 Then
                    FULL_INT_NEW = CInt((Date.Today - ConstMod.Users(Ind).StopDate).TotalDays + 1)
                End If

                If ConstMod.TI2 = False Then
                    Indx = New Integer() {12}
                    ' In the older mode, attribute 12 receives the new stop date. TI2 mode sends
                    ' it as Date2 with an AdminNote instead.
                    NewInfo = New Object() {ConstMod.Users(Ind).StopDate.AddDays(Days + FULL_INT_NEW)}
                    ConstMod.Srv.APISetAttr(3, ConstMod.Users(Ind).ClientName, Indx, NewInfo, True)
                Else

                    Dim NewUserList As New System.Text.StringBuilder("")
                    Dim List As XmlWriter = XmlWriter.Create(NewUserList)

                    List.WriteStartDocument()
                    List.WriteStartElement("UserList")
                    List.WriteStartElement("UserItem")
                    List.WriteStartAttribute("GUID")
                    List.WriteValue(ConstMod.Users(Ind).GUID)
                    List.WriteEndAttribute()
                    List.WriteStartAttribute("Date2")
                    List.WriteValue(ConstMod.Users(Ind).StopDate.AddDays(Days + FULL_INT_NEW))

                    List.WriteEndAttribute()
                    List.WriteStartAttribute("AdminNote")
                    List.WriteValue("TI speed Director. Добавление времени " & ConstMod.Users(Ind).ClientName & " ( " & Days & " день)")
                    List.WriteEndAttribute()
                    List.WriteEndElement()
                    List.WriteEndElement()
                    List.WriteEndDocument()
                    List.Flush()
                    ConstMod.Srv.UpdateList(3, NewUserList.ToString)

                End If
                ' The cache gets the same new date that was sent to the server.
                ConstMod.Users(Ind).StopDate = ConstMod.Users(Ind).StopDate.AddDays(Days + FULL_INT_NEW)
                ConstMod.BG_Worker.WriteAction(ConstMod.Users(Ind).ClientName, "Время работы польз. продлено на " & Days & " день(ей) ")


                ' The user is notified with the CashReportText template, where #1 becomes Days, #2
                ' the days now remaining and #3 a days word.
                Message = ConstMod.CashReportText.Replace("#1", Days).Replace("#2", (ConstMod.Users(Ind).StopDate - Date.Today).TotalDays).Replace("#3", " дней")
                If NoSendMsg = False Then ConstMod.BG_Worker.SendMessage(Message, Ind)

            Next

            If QuitMode = False Then MsgBox("Время успешно добавлено!", MsgBoxStyle.Information)
            Return "Время успешно добавлено!"

        Catch ex As Exception
            If QuitMode = False Then MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Return "Ошибка пополнения баланса!"
        End Try

kk:
        Return Nothing

    End Function

End Module
