' Handles the main window's own events and its two timers, and routes the toolbar buttons, list
' keys and column clicks to the form's other routines. Connecting starts in ConnectButton_Click,
' which on an unset server address first runs the license dialog and the setup wizard before
' calling ConnectToSrv. RefTimer_Tick keeps one background refresh thread running and redraws
' counters, while SlowTimer_Tick runs CheckDEMO, CleanWriteErrors and the other housekeeping. The
' handlers share form-level fields such as Users, ConnectState, NeedListReFill, LinesNum and the
' column settings rather than passing values.
Imports System.Management, System.Text
Imports System.ServiceProcess
Imports Microsoft.Win32
Imports System.Threading
Partial Public Class MainFRM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the write-error flag and the current Rx/Tx figures of every entry in Users;
    ''' SlowTimer_Tick calls it on each tick, so a flag set elsewhere lasts at most until the next
    ''' slow tick.
    ''' </summary>
    Private Sub CleanWriteErrors()
        On Error Resume Next
        For i = 0 To Users.Length - 1
            Users(i).CantWrite = False
            Users(i).CurRx = 0
            Users(i).CurTx = 0
        Next
    End Sub

    Private Sub WriteLineLoad()
        Try
            Dim ll As String = ""
            ll = Mid(Application.ExecutablePath, InStrRev(Application.ExecutablePath, "\") + 1)
            Dim THIS_handle As Integer
            Dim THIS_PID As Integer
            Dim my_Proc As Process = Process.GetCurrentProcess
            THIS_handle = CType(GetForegroundWindow, Integer)
            Dim THIS_threadID As Integer = GetWindowThreadProcessId(THIS_handle, THIS_PID)
        Catch e As Exception

        End Try

        Try
            ' Toolbar items from index 12 on hold one caption per line: the name, then incoming
            ' and outgoing bonus percentages on their own rows; with LinesNum 2 only Items(12) and
            ' Items(13) are written.
            For i = 0 To LinesNum - 1
                ToolStrip1.Items(i + 12).Text = LinesName(i) & vbNewLine + "Вх:  " & LineBonusRx(i) & "%" & vbNewLine & "Исх: " & LineBonusTx(i) & "%"
            Next
        Catch exp As System.Exception
        End Try
    End Sub

    Private Sub CheckDEMO()

        On Error Resume Next

        ' After 60 minutes from EconomDEMOStart, SaveSpeed is switched off and Затычка is called.
        If (Now - EconomDEMOStart).TotalMinutes > 60 And SaveSpeed = True Then
            SaveSpeed = False
            Затычка(, False)
        End If

        ' This limit applies only while ConnectState is 2, TI2 is on and more than three users are
        ' loaded.
        If (Now - TI2DEMOStart).TotalMinutes > 60 And ConnectState = 2 And TI2 = True And Users.Length > 3 Then
            ' An unset TI2DEMOStart is the zero Date, so the elapsed time is always over 60
            ' minutes; the first pass only stamps the start, and ConnectButton_Click runs on a
            ' later pass once 60 minutes from that stamp have passed.
            If TI2DEMOStart = Nothing Then
                TI2DEMOStart = Now
            Else
                ConnectButton_Click(Me, Nothing)
                Затычка(, False)
            End If
        End If


    End Sub

    Sub MainFRM_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        On Error Resume Next
        ' Activations within three seconds of IamStartedAt are ignored, so startup does not rework
        ' the list.
        If (Now - IamStartedAt).TotalSeconds < 3 Then Exit Sub

        ' While groups are shown, column 1 is collapsed to width 0 and its width is kept in
        ' OldCol1Width; turning groups off restores that width, unless the column is hidden by
        ' NotShowColumns.
        If ShowGroups = True And UsrList.Columns(1).Width <> 0 And NotShowColumns(1) = False Then
            OldCol1Width = UsrList.Columns(1).Width
            NotChange = True
            UsrList.Columns(1).Width = 0
        ElseIf ShowGroups = False And UsrList.Columns(1).Width = 0 And NotShowColumns(1) = False Then
            NotChange = True
            UsrList.Columns(1).Width = OldCol1Width
        End If

        Dim Z As Integer
        For i = 0 To UsrList.SelectedItems.Count - 1
            Z = FindUserIndex(UsrList.SelectedItems(i).Text)
            ' Active means State 2, a StopDate at least one day after today and a StartDate today
            ' or earlier; a StopDate of today gives 0 days and icon 4. Active users get 5 with the
            ' agent connected, 0 when connected without it, 1 when offline.
            If Users(Z).State = 2 And (Users(Z).StopDate - Today).TotalDays >= 1 And (Users(Z).StartDate - Today).TotalDays <= 0 Then
                If Users(Z).isConnected = True Then
                    If Users(Z).AgentConnected = True Then UsrList.SelectedItems(i).ImageIndex = 5 Else UsrList.SelectedItems(i).ImageIndex = 0
                Else
                    UsrList.SelectedItems(i).ImageIndex = 1
                End If
            Else
                UsrList.SelectedItems(i).ImageIndex = 4
            End If

        Next
        FillList(True)

    End Sub


    Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next

        ' A close by the user only hides the window through the show menu handler and cancels; any
        ' other close reason, or a call with Nothing, goes on to the real shutdown.
        If IsNothing(e) = False Then If e.CloseReason = CloseReason.UserClosing Then ПоказатьToolStripMenuItem_Click(Me, Nothing) : e.Cancel = True : Exit Sub


        If WriteLogs Then
            ' File number 2 is opened in append mode for one log entry and closed right away.
            FileOpen(2, ConfPath & LogSuffix, OpenMode.Append, OpenAccess.Write)
            PrintLine(2, Now & " || Программа завершает свою работу ")
            PrintLine(2, vbNewLine)
            FileClose(2)
        End If

        BG_Worker.SetTILimits()

        NotifyIcon1.Visible = False
        MTNotifyIcon.Visible = False

        If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal

        ' Running as a service skips saving the configuration.
        If IamaService = False Then SaveCFG()
        On Error Resume Next
        GetUsers_Refre_Thread.Abort()
        GetUsers_Refre_Thread.Interrupt()

        End

    End Sub

    Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error Resume Next
        ' With hidden counters the status strip height is added to the list height; with Aero the
        ' list and PrevIMG shift by -7 and -10. Non-compact, a 1000-pixel form gives a 961-pixel
        ' list.
        Dim StatusBarHeight As Integer = 0
        Dim AeroIsEnabled As Boolean = IsWindowsAeroEnabled()
        Dim Sdvig As Integer = 0
        Dim SdvigToRight As Integer = 0
        If HideUserCounters = True Then StatusBarHeight = StatusStrip1.Height
        If AeroIsEnabled = True Then
            Sdvig = -7
            SdvigToRight = -10
        End If
        If CompactView = True Then
            UsrList.Width = Me.Width + Sdvig - 9
            UsrList.Height = Me.Height + StatusBarHeight - 73
        Else
            UsrList.Width = Me.Width - 39
            UsrList.Height = Me.Height + StatusBarHeight - 145
        End If
        PrevIMG.Location = New Point(Me.Width - PrevIMG.Width + Sdvig - 10, Me.Height + SdvigToRight - 46) '10px от низу
        Dim W As Integer = 0
        ' W first sums the visible widths of items 0 to 10, then becomes the room left for line
        ' labels after removing those widths and DocsButton.Height.
        For i = 0 To 10
            If ToolStrip1.Items(i).Visible = True Then
                W = W + ToolStrip1.Items(i).Width
            End If
        Next
        W = Me.Width - W - DocsButton.Height

        If Not IsNothing(FD) Then
            If Not IsNothing(FD(0)) Then
                ' Room for ActivateProgramBTN is kept when Затык is set or the first FD entry is
                ' BETATESTER.
                If Затык = True Or FD(0).ToUpper = "BETATESTER" Then
                    W = W - (ActivateProgramBTN.Width - 8)
                End If
            End If
        End If

        ' Forcing LinesNum to at least 1 keeps W \ LinesNum from dividing by zero; this changes
        ' the shared LinesNum too.
        If LinesNum = 0 Then LinesNum = 1
        If CompactView = False Then
            ' Twenty slots (items 12 to 31) share the room: W 600 with 3 lines gives 200 pixels
            ' each to items 12 to 14 and width 1 to the rest.
            Dim LabelWidth As Integer = W \ LinesNum
            For i = 0 To 19
                If i < LinesNum Then
                    ToolStrip1.Items(i + 12).Width = LabelWidth
                Else
                    ToolStrip1.Items(i + 12).Width = 1
                End If
            Next
        End If

        Dim SpeedLBLMargin As Padding
        ' Status item 7 is pushed right by Me.Width - 715; item 8 then sits 10 pixels after it.
        SpeedLBLMargin.Left = Me.Width - 715
        SpeedLBLMargin.Top = 3
        SpeedLBLMargin.Bottom = 2

        StatusStrip1.Items(7).Margin = SpeedLBLMargin
        SpeedLBLMargin.Left = 10
        StatusStrip1.Items(8).Margin = SpeedLBLMargin

        ' HelpLbl is centred across the form and midway in the gap between the list bottom and the
        ' status strip top.
        Dim NewLoc As New Point((Me.Width - HelpLbl.Width) \ 2, UsrList.Top + UsrList.Height + ((StatusStrip1.Top - UsrList.Height - UsrList.Top - HelpLbl.Height) \ 2))
        HelpLbl.Location = NewLoc
        If HideUserCounters = True Then
            HelpLbl.Visible = False
        End If
        NeedListReFill = True
    End Sub

    Private Sub UsrList_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles UsrList.ColumnClick
        On Error Resume Next
        ' Each click flips the direction whatever the column; SortCol and SortDirectional keep the
        ' choice, the direction as the SortOrder value.
        If UsrList.Sorting = SortOrder.Ascending Then UsrList.Sorting = SortOrder.Descending Else UsrList.Sorting = SortOrder.Ascending
        SortCol = e.Column
        SortDirectional = CType(UsrList.Sorting, Integer)
        UsrList.ListViewItemSorter = New ListViewItemComparer(e.Column, UsrList.Sorting)
        UsrList.Sort()
    End Sub

    Private Sub UsrList_ColumnReordered(ByVal sender As Object, ByVal e As ColumnReorderedEventArgs) Handles UsrList.ColumnReordered
        On Error Resume Next
        Exit Sub
    End Sub

    Private Sub UsrList_ColumnWidthChanged(ByVal sender As Object, ByVal e As ColumnWidthChangedEventArgs) Handles UsrList.ColumnWidthChanged
        On Error Resume Next
        ' Width changes are ignored while DontSaveColumnWidth is set or the link is not Ok.
        If DontSaveColumnWidth = True Then Exit Sub

        If ConnectState <> ConnState.Ok Then Exit Sub

        NowWizard = False
        ' A hidden column dragged open snaps back to 0 and its width goes to the nearest visible
        ' column on its left: hidden column 3 at 40 beside a 100-pixel column 2 leaves column 2 at
        ' 140.
        If NotShowColumns(e.ColumnIndex) = True Then
            Dim TmpW As Integer = UsrList.Columns.Item(e.ColumnIndex).Width
            ' Setting the width to 0 raises this event again for the same column; TmpW is then 0
            ' and the nested call stops here.
            If TmpW = 0 Then Exit Sub
            UsrList.Columns.Item(e.ColumnIndex).Width = 0
            For i = e.ColumnIndex - 1 To 0 Step -1
                If NotShowColumns(i) = False Then
                    UsrList.Columns.Item(i).Width = UsrList.Columns.Item(i).Width + TmpW
                    Exit Sub
                End If
            Next
        End If
    End Sub

    Private Sub UsrList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles UsrList.DoubleClick
        On Error Resume Next
        ' Double-click and Enter both open the limits dialog for all selected users at once.
        Dim NamesList() As String = GetSelectedUsers(UsrList)
        SetUsrLimits(NamesList)
    End Sub

    Private Sub UsrList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UsrList.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Return Then UsrList_DoubleClick(Me, Nothing)
        ' CtrlDown is set here on the Control key and read for the Ctrl+P (settings) and Ctrl+N
        ' shortcuts; F5 reloads users synchronously before refilling.
        If e.KeyCode = Keys.ControlKey Then CtrlDown = True
        If e.KeyCode = Keys.Delete Then УдалитьToolStripMenuItem_Click(Me, Nothing)
        If e.KeyCode = Keys.Add Then ToolStripButton1_Click(Me, Nothing)
        If CtrlDown = True And e.KeyCode = Keys.P Then ConfigButton_Click(Me, Nothing)
        If CtrlDown = True And e.KeyCode = Keys.N Then ToolStripButton1_Click_1(Me, Nothing)
        If e.KeyCode = Keys.F5 Then BG_Worker.GetUsers() : FillList()
        ' Any key marks the list for refill.
        NeedListReFill = True
    End Sub

    Sub ConnectButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConnectButton.Click
        On Error Resume Next
        ' An address shorter than four characters is treated as not configured yet, which starts
        ' the first-run path.
        If SrvIp = "" Or SrvIp.Length < 4 Then
            StartAfterConfig = True
            If IamaService = False Then
                SplashForm.Close()

                If notShowLicense = False Then
                    UsrList.Visible = False
                    WindowState = FormWindowState.Minimized
                    ' Any answer but Yes in the license dialog ends the program.
                    If LicenseDialog.ShowDialog <> Windows.Forms.DialogResult.Yes Then End
                    notShowLicense = True
                    Dim NewL As Integer, NewT As Integer
                    ' Centres an 800 by 400 window in the working area: 1920 by 1040 gives left
                    ' 560, top 320.
                    NewL = (Screen.PrimaryScreen.WorkingArea.Width - 800) \ 2
                    NewT = (Screen.PrimaryScreen.WorkingArea.Height - 400) \ 2
                    ML = NewL
                    MT = NewT
                    MW = 800
                    MH = 400
                    SaveCFG()
                    FrmLocation(0) = -1777
                    WindowState = FormWindowState.Normal
                    Application.DoEvents()
                    If NoDWM = False Then
                        ' Without NoDWM the window fades in over about twenty 0.05 steps, 20 ms
                        ' apart.
                        For p = 0.05F To 1.05F Step 0.05F
                            Opacity = p
                            Application.DoEvents()
                            System.Threading.Thread.Sleep(20)
                        Next
                    End If
                    Opacity = 1
                    Application.DoEvents()
                    FirstStart = True
                    ' The nested connect runs only if an address longer than four characters is
                    ' already set, with FirstStart true during it.
                    If IsNothing(SrvIp) = False Then If SrvIp.Length > 4 Then ConnectButton_Click(Me, Nothing)
                    FirstStart = False
                End If

                StartAfterConfig = True
                NowWizard = True
                ' Cancelling the wizard returns without connecting.
                If Wiz.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
            End If
        End If

        FirstGOtoConnect = True
        ConnectToSrv()
        UsrList.Visible = True
        ' The refresh timer is reset from RefreshTime after every connect.
        RefTimer.Interval = RefreshTime

    End Sub

    Sub ConfigButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfigButton.Click
        On Error Resume Next
        Config.ShowDialog()
        ' The settings dialog may change RefreshTime, so both the main and InfoForm timers take it
        ' afterwards.
        RefTimer.Interval = RefreshTime
        InfoForm.RefTimer.Interval = RefreshTime
    End Sub

    Private Sub DocsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DocsButton.Click
        On Error Resume Next
        AboutSpeedDirector.ShowDialog()
    End Sub
    ''' <summary>
    ''' Created once, on the first RefTimer tick with UseMikroTik on; the IsNothing check means it
    ''' is not started again after it ends.
    ''' </summary>
    Dim MTThread As Thread

    ''' <summary>
    ''' The refresh cycle: BG_Worker.RefreshCycle runs on GetUsers_Refre_Thread, a pass that is still
    ''' running is not started twice; the window shows the counters.
    ''' </summary>
    Private Sub RefTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefTimer.Tick
        On Error Resume Next
        RefTimer.Interval = RefreshTime
        If IsNothing(GetUsers_Refre_Thread) OrElse Not GetUsers_Refre_Thread.IsAlive Then
            GetUsers_Refre_Thread = New Thread(AddressOf BG_Worker.RefreshCycle)
            GetUsers_Refre_Thread.IsBackground = True
            GetUsers_Refre_Thread.Start()
        End If
        ' Counters are drawn only in window mode and while the link is Ok.
        If Not IamaService And ConnectState = ConnState.Ok Then Counters()
        If UseMikroTik And IsNothing(MTThread) Then
            MTThread = New Thread(AddressOf New MT_Controller().Go)
            MTThread.IsBackground = True
            MTThread.Start()
        End If
    End Sub

    ''' <summary>
    ''' Slow housekeeping, once a minute: the trial, the nag window of an unlicensed copy, the new
    ''' version, the hosts check, the write errors, the MikroTik tray icon, the reconnect after a lost
    ''' link, the daily settings backup and the window title.
    ''' </summary>
    Private Sub SlowTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SlowTimer.Tick
        On Error Resume Next
        CheckDEMO()
        ' The HumorBox shows when more than NextPrivet seconds have passed since PrivetTime, and
        ' the clock restarts.
        If Затык And Not IamaService And (Now - PrivetTime).TotalSeconds > NextPrivet Then
            PrivetTime = Now
            HumorBox.Show()
        End If
        If CheckUpdates And Not IamaService Then DevEngine.CheckNewVersion()
        DevEngine.MakeTRUE()
        CleanWriteErrors()
        MTNotifyIcon.Visible = UseMikroTik And Not IamaService
        If MTNotifyIcon.Visible Then
            If MT_Connected Then MTNotifyIcon.Icon = My.Resources.MT_Connected Else MTNotifyIcon.Icon = My.Resources.MT_Disconnected
            ' A balloon appears only when the MikroTik state differs from the last tick's;
            ' PrevMT_State is updated on each tick while the icon is visible.
            If MT_Tips And MT_Connected <> PrevMT_State Then
                If MT_Connected Then MTNotifyIcon.ShowBalloonTip(5000, MTNotifyIcon.BalloonTipTitle, "Соединение с MikroTik установлено", ToolTipIcon.Info) Else MTNotifyIcon.ShowBalloonTip(5000, MTNotifyIcon.BalloonTipTitle, "Нет соединения с MikroTik. " & MT_ErrText, ToolTipIcon.Warning)
            End If
            PrevMT_State = MT_Connected
        End If
        ' The reconnect timer runs only while ReConnectStatus is on and the link is not Ok.
        ReConnectTimer.Enabled = ReConnectStatus And ConnectState <> ConnState.Ok
        ' The backup save is skipped while LastConfigSaveTime falls on today.
        If UseCFGbackup And Not IamaService And LastConfigSaveTime.Date <> Today Then SaveCFG()
        ' TitleSuffix is appended only when the title does not already end with it.
        If Not Text.EndsWith(TitleSuffix) Then Text &= TitleSuffix
    End Sub

    ''' <summary>
    ''' Gives FindUsrMenu an event-handler signature so it can be attached to a sender and EventArgs
    ''' event.
    ''' </summary>
    Private Sub CallF(ByVal sender As Object, ByVal e As EventArgs)
        FindUsrMenu()
    End Sub
End Class
