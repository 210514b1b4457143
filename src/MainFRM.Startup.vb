' Handles startup and the tray and list menus of the main window. The constructor turns the
' command line into Params and picks service, service-lister or view mode, and it may reinstall
' and restart the service. Form1_Load then reads the configuration and user data, updates the
' portal files and handles the Затык flag. Form1_Shown starts the workers once, connects and
' restores the saved window geometry. These steps run in the order New, Load, Shown, and they
' share form-level flags such as IamaService, IamaSVSlister, ViewMode and HideStart.
Imports Microsoft.Win32
Imports System.IO
Imports System.Text
Imports System.Threading
Imports System.ServiceProcess

Partial Public Class MainFRM
    Inherits System.Windows.Forms.Form

    Private ShowBallon As Boolean = False

    Public Sub Form1_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        On Error Resume Next

        ' The flag makes this block run only once, even if the handler is called again later. A
        ' service-lister starts only LogsProcess and leaves TCP_Worker and SpdZam stopped.
        If Not IamFirstStertAndNotConnect Then
            IamFirstStertAndNotConnect = True
            ' The log trimming, and where the speed is shared out (the service too) the agent server and the line measuring.
            LogsProcess.Start()
            If Not IamaSVSlister Then TCP_Worker.Start() : SpdZam.Start()

            ' FirstStart is true only while this automatic connect attempt runs. The attempt is
            ' made only when the connection is not already Ok.
            FirstStart = True
            If ConnectState <> ConnState.Ok Then ConnectButton_Click(Me, Nothing)
            FirstStart = False
        End If

        ' A service has no visible window, so it hides the tray icon and leaves before any font,
        ' geometry or menu setup.
        If IamaService Then
            HideStart = True
            NotifyIcon1.Visible = False
            Exit Sub
        End If
        AppActivate(Me.Text)
        UsrList.Select()

        ' Two fonts, bold and regular, are built from the list's own font. FNT_(0) is bold and
        ' FNT_(1) is regular.
        FNT_(0) = New Font(UsrList.Font.Name, UsrList.Font.Size, FontStyle.Bold)
        FNT_(1) = New Font(UsrList.Font.Name, UsrList.Font.Size, FontStyle.Regular)

        If HideStart = False Then
            ' A stored X of -1777 means the window is placed with a fixed width of 800 and
            ' centered. For example, with a 1920-pixel-wide working area, X = (1920 - 800) \ 2 =
            ' 560. The stored height FrmLocation(3) is kept.
            If FrmLocation(0) = -1777 Then
                FrmLocation(2) = 800
                FrmLocation(0) = (My.Computer.Screen.WorkingArea.Width - FrmLocation(2)) \ 2
                FrmLocation(1) = (My.Computer.Screen.WorkingArea.Height - FrmLocation(3)) \ 2

                Dim FrmLoc_ As New Point(FrmLocation(0), FrmLocation(1))
                Dim FrmSize As New Point(FrmLocation(2), FrmLocation(3))
                ' If the right or bottom edge would fall left of or above 15 pixels, the window is
                ' recentered. For example, X = -900 with width 800 gives -100, which is below 15,
                ' so the window moves to the center.
                If FrmLoc_.X + FrmSize.X < 15 Or FrmLoc_.Y + FrmSize.Y < 15 Then
                    FrmLoc_.X = (My.Computer.Screen.WorkingArea.Width - FrmSize.X) \ 2
                    FrmLoc_.Y = (My.Computer.Screen.WorkingArea.Height - FrmSize.Y) \ 2
                End If
                Me.Location = FrmLoc_
                Me.Size = FrmSize

                FrmLoc_ = Nothing
                FrmSize = Nothing

                Opacity = 1
                Me.Visible = True
                ShowInTaskbar = True
            Else
                Dim FrmLoc_ As New Point(FrmLocation(0), FrmLocation(1))
                Dim FrmSize As New Point(FrmLocation(2), FrmLocation(3))
                If FrmLoc_.X + FrmSize.X < 15 Or FrmLoc_.Y + FrmSize.Y < 15 Then
                    FrmLoc_.X = (My.Computer.Screen.WorkingArea.Width - FrmSize.X) \ 2
                    FrmLoc_.Y = (My.Computer.Screen.WorkingArea.Height - FrmSize.Y) \ 2
                End If
                Me.Location = FrmLoc_
                Me.Size = FrmSize
                FrmLoc_ = Nothing
                FrmSize = Nothing

                ' Without DWM the window fades in: opacity rises by 0.05 every 30 ms, about 20
                ' steps or roughly 0.6 s. If the window is hidden during the fade, it is set back
                ' to full opacity and stays hidden.
                If NoDWM Then
                    Opacity = 0.05
                    Me.Visible = True
                    ShowInTaskbar = True
                    Dim dt As Date = Now
                    If (Now - dt).TotalMilliseconds < 2000 Then
                        Dim d As Single = 0.05
                        Do
                            If Me.Visible Then
                                Opacity = d
                            Else
                                Opacity = 1
                                Me.Visible = False
                                Exit Do
                            End If
                            Application.DoEvents()
                            Thread.Sleep(30)
                            d += 0.05F
                        Loop While d <= 1.05F
                    Else
                        Opacity = 1
                    End If
                Else
                    Opacity = 1
                    Me.Visible = True
                    ShowInTaskbar = True
                End If
            End If
        End If

        КомпактныйРежимToolStripMenuItem.Checked = CompactView
        ' The click handler is called directly so the saved HideUserCounters setting is applied at
        ' startup.
        If HideUserCounters Then ToolStripDropDownButton3_Click(Me, Nothing)

        If Tips.ShowTipsOfTheDay And Not IamaService Then
            frmTip.Show()
            frmTip.Select()
            AppActivate("Совет ")
        End If

        ' The comparer is built from the saved column and sort order. Assigning it re-sorts the
        ' list, and the update bracket keeps that to a single redraw.
        UsrList.BeginUpdate()
        UsrList.ListViewItemSorter = New ListViewItemComparer(SortCol, UsrList.Sorting)
        UsrList.EndUpdate()

        ' Calling the Activated and Resize handlers directly refreshes the state and layout after
        ' the geometry and view settings change.
        MainFRM_Activated(Me, Nothing)
        Form1_Resize(Me, Nothing)

        MainWindowShown = True
        ' Only one view-style menu item is checked, matching the saved ViewListStyle value from 1
        ' to 4. Any other value leaves all of them unchecked.
        Select Case ViewListStyle
            Case 1
                ПодробныйToolStripMenuItem.Checked = True
            Case 2
                КраткийМелкийToolStripMenuItem.Checked = True
            Case 3
                КраткийМелкий2ToolStripMenuItem.Checked = True
            Case 4
                КраткийToolStripMenuItem.Checked = True
        End Select
    End Sub


    Public Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        ' Because errors are resumed, an empty disk list makes this assignment fail silently and
        ' leaves YourDev unchanged.
        Dim DevSts() As String = DevEngine.GetAllHDDs
        YourDev = DevSts(0)

        Application.DoEvents()

        If My.Application.CommandLineArgs.Count > 0 Then
            ' Only the first argument is checked. The path is upper-cased and its quotes and
            ' trailing backslash are removed, so /ConfPath="D:\cfg\" becomes D:\CFG.
            If My.Application.CommandLineArgs(0).ToUpper.Contains("/CONFPATH=") Then
                ' The key is refused unless РеалЗатык is set or USR_LIM is at least 9999. Refusing
                ' exits Load early, so the configuration is never read.
                If Not РеалЗатык And USR_LIM < 9999 Then
                    MsgBox("Только безлимитная лицензия может использовать ключ /ConfPath", MsgBoxStyle.Exclamation)
                    Exit Sub
                Else
                    ConfPath = My.Application.CommandLineArgs(0).ToUpper.Replace("/CONFPATH=", "").Replace("""", "").TrimEnd(New Char() {"\"c})
                    ConfPathChanged = True
                End If
            End If
        End If

        ' And does not short-circuit, so ReadCFG always runs. User data is loaded and CanStart is
        ' set only when reading succeeds and SrvIp exists.
        If Sys.ReadCFG(Not IamaService) And Not IsNothing(SrvIp) Then
            BG_Worker.LoadUsersData()
            CanStart = True

            If Not IamaService Then
                WindowState = FormWindowState.Normal
            Else
                Visible = False
            End If

        End If

        Application.DoEvents()
        If HideStart = True Then
            Me.Visible = False
        Else
            Visible = True

            If WindowState = FormWindowState.Minimized Then WindowState = FormWindowState.Normal
        End If


        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)

        Dim oldRoot As String = ""
        If InspectorPath.Length > 0 Then
            ' The whole file is read in binary mode into a string pre-sized to the file length.
            FileOpen(1, InspectorPath & "root\portal\ru\RootPage.txt", OpenMode.Binary)
            oldRoot = New String(Chr(0), CInt(LOF(1)))
            FileGet(1, oldRoot)
            FileClose(1)
        End If

        ' The UTF-8 bytes of HTML_ACTIVATE are reinterpreted as code page 1251 and re-encoded.
        ' ASCII text comes out unchanged, while non-ASCII characters differ.
        Dim tmp() As Byte = System.Text.Encoding.GetEncoding("utf-8").GetBytes(HTML_ACTIVATE)
        tmp = System.Text.Encoding.Convert(System.Text.Encoding.GetEncoding(1251), System.Text.Encoding.UTF8, tmp)
        Dim ACTIVATE As String = System.Text.Encoding.UTF8.GetString(tmp)
        ' The service-lister and view modes skip all portal file maintenance.
        If IamaSVSlister Or ViewMode Then
            GoTo Nonn
        End If

        ' carddirector.html is rewritten with MyIP in quotes in place of the #MY_IP# marker. The
        ' activation line is appended to RootPage.txt only when it is missing, after any earlier
        ' HTML_ACTIVATE line is removed.
        If InspectorPath.Length > 0 Then
            FileOpen(1, InspectorPath & "root\portal\carddirector.html", OpenMode.Output)
            Print(1, My.Resources.carddirector.Replace("#MY_IP#", "'" & MyIP & "'"))
            FileClose(1)
            If Not oldRoot.Contains(ACTIVATE) Then
                oldRoot = oldRoot.Replace(HTML_ACTIVATE & vbNewLine, "")
                FileOpen(1, InspectorPath & "root\portal\ru\RootPage.txt", OpenMode.Output)
                PrintLine(1, oldRoot)
                PrintLine(1, ACTIVATE)
                FileClose(1)
            End If
            My.Resources.logo.Save(InspectorPath & "root\portal\logo.png")
        Else
            If oldRoot.Contains(ACTIVATE) Then
                oldRoot = oldRoot.Replace(HTML_ACTIVATE & vbNewLine, "")
                FileOpen(1, InspectorPath & "root\portal\ru\RootPage.txt", OpenMode.Output)
                PrintLine(1, oldRoot)
                FileClose(1)
            End If
        End If
Nonn:
        ' In service mode, Затык stops the service, logs the stop and ends the process.
        ' Interactive runs instead schedule NextPrivet: Rnd gives a value in [0,1), so the result
        ' lies between 130 and 230. For example, 0.42 gives 172.
        If Затык Then
            If IamaService Then
                Shell("NET STOP TIspdDirect", AppWinStyle.Hide)
                If WriteLogs Then
                    FileOpen(2, ConfPath & "\SVCDebug.log", OpenMode.Append, OpenAccess.Write)
                    PrintLine(2, Now & "|| L error 3")
                    FileClose(2)
                End If
                End
            End If
            Randomize()
            NextPrivet = CInt(Rnd(0.1) * 100 + 130)
            PrivetTime = Date.Now
        End If
    End Sub

    Private Sub ReConnectTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReConnectTimer.Tick
        ' QuitConnect is set before the connect handler is reused for the timed reconnect.
        QuitConnect = True
        ConnectButton_Click(Me, Nothing)
    End Sub

    Private Sub ЛимитыToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ЛимитыToolStripMenuItem.Click
        On Error Resume Next
        If UsrList.SelectedItems.Count = 0 Then Exit Sub
        ' The double-click handler is reused, so this menu acts on the same selection.
        UsrList_DoubleClick(Me, Nothing)
    End Sub

    Private Sub СетАктивностьToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles СетАктивностьToolStripMenuItem.Click
        On Error Resume Next
        If UsrList.SelectedItems.Count = 0 Then Exit Sub
        GetNetStat(GetSelectedUsers(UsrList))
    End Sub

    Private Sub ВыходToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ВыходToolStripMenuItem.Click
        On Error Resume Next
        ' Whether the window was hidden is recorded before the next lines hide it unconditionally.
        If Visible = False Then HideStart = True

        NotifyIcon1.Visible = False
        MTNotifyIcon.Visible = False

        WindowState = FormWindowState.Minimized
        Visible = False
        ' The closing handler is called directly with no event args. End after Application.Exit
        ' makes sure the process stops.
        Form1_FormClosing(Me, Nothing)
        Application.Exit()
        End
    End Sub

    Public Sub ПоказатьToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ПоказатьToolStripMenuItem.Click
        On Error Resume Next
        ' A synthetic left-button double click reuses the tray icon's restore logic.
        Dim arg As New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 1)
        NotifyIcon1_MouseDoubleClick(Me, arg)
    End Sub

    Private Sub UsrList_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UsrList.KeyUp
        On Error Resume Next
        If e.KeyCode = Keys.A And CtrlDown Then
            For i As Integer = 0 To UsrList.Items.Count - 1
                UsrList.Items(i).Selected = True
            Next
        End If

        If e.KeyCode = Keys.ControlKey Then CtrlDown = False

        ' SelectedUsers is rebuilt from each selected item's Tag. With nothing selected, ReDim to
        ' -1 leaves an empty array.
        ReDim SelectedUsers(UsrList.SelectedIndices.Count - 1)
        For i As Integer = 0 To SelectedUsers.Length - 1
            SelectedUsers(i) = CInt(UsrList.Items(UsrList.SelectedIndices(i)).Tag)
        Next
    End Sub


    Private Sub UsrList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UsrList.MouseDown
        ' NotRefreshList stays true between mouse press and release.
        NotRefreshList = True
    End Sub


    Private Sub UsrList_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UsrList.MouseUp
        On Error Resume Next
        NotRefreshList = False
        ReDim SelectedUsers(UsrList.SelectedIndices.Count - 1)
        For i As Integer = 0 To SelectedUsers.Length - 1
            SelectedUsers(i) = CInt(UsrList.Items(UsrList.SelectedIndices(i)).Tag)
        Next
        MainFRM_Activated(Me, Nothing)
    End Sub

    Private sortColumn As Integer = -1

    Public Sub New()
        On Error Resume Next
        InitializeComponent()

        ' The list's current style value is read with one message. One bit is ORed into it, and
        ' the value is written back with another message.
        Dim styles As IntPtr = SendMessage(UsrList.Handle, 4151, IntPtr.Zero, IntPtr.Zero)
        styles = CType(styles.ToInt32() Or 65536, IntPtr)
        SendMessage(UsrList.Handle, 4150, IntPtr.Zero, styles)

        ' Arguments are upper-cased and joined with spaces, so the later Contains checks ignore
        ' case. They also match a switch found anywhere inside any argument.
        For i As Integer = 0 To My.Application.CommandLineArgs.Count - 1
            Params &= My.Application.CommandLineArgs(i).ToString.ToUpper & " "
        Next

        Process.GetCurrentProcess.PriorityClass = ProcessPriorityClass.High
        ' The configuration folder is created before any log write uses ConfPath.
        If Not Directory.Exists(ConfPath) Then MkDir(ConfPath)

        ' A service start skips the normal startup and the tray icon setup and goes straight to
        ' ServiceStart.
        If Params.Contains("/STARTASSERVICE") Then
            LogSuffix = "\SpdDirectSVC.log"
            IamaService = True
            Shell("NET START TIspdDirect", AppWinStyle.Hide)
            GoTo ServiceStart
        End If

        If WriteLogs Then
            FileOpen(2, ConfPath & LogSuffix, OpenMode.Append, OpenAccess.Write)
            PrintLine(2, vbCrLf & "-----------------------------------------------" & vbCrLf)
            PrintLine(2, Date.Now & " || Запуск TI speed Director (" & Environment.UserName.ToUpper & ")" & vbCrLf & vbCrLf)
            FileClose(2)
        End If
        ' The banner above has already gone to the previous log name, so only later writes use the
        ' service log.
        If IamaService Then LogSuffix = "\SpdDirectSVC.log"

        Dim services() As ServiceController = ServiceController.GetServices
        Dim serviceInstalled As Boolean = False
        For Each svc As ServiceController In services
            ' The service is detected by its display name only.
            If svc.DisplayName = "TI speed Director" Then
                serviceInstalled = True
                Exit For
            End If
        Next

        ' A copy running from the Windows directory is always treated as the service.
        If My.Application.Info.DirectoryPath.ToUpper = Environ("windir").ToUpper Then GoTo ServiceStart

        If Params.Contains("/SVCLISTER") Then
            IamaSVSlister = True
            IamaService = False
            If Not serviceInstalled Then
                IamaSVSlister = False
                MsgBox("Вы запустили программу с ключом ""/SVCLister"" (чтение данных с сервиса), но сервис в данный момент не установлен. Программа будет запущена в обычном режиме!", MsgBoxStyle.Exclamation)
            Else
                TitleSuffix = "  || РЕЖИМ СЕРВИСА ||  "
                Dim exeInfo As New FileInfo(Application.ExecutablePath)
                Dim providerInfo As New FileInfo(WinDir & "TIsDprovider.exe")
                ' When this executable is newer than the copy in WinDir, the service is stopped,
                ' rewritten and restarted. Progress steps 1 to 4 are shown, and the check is
                ' skipped when the path contains \DEBUG\.
                If (exeInfo.LastWriteTime - providerInfo.LastWriteTime).TotalMinutes > 0 And Not exeInfo.FullName.ToUpper.Contains("\DEBUG\") Then
                    SplashForm.Hide()
                    UpdService.Show()
                    UpdService.Focus()
                    Application.DoEvents()
                    UpdService.ProgressBar1.Value = 1
                    Application.DoEvents()
                    AddService.KillService()
                    UpdService.ProgressBar1.Value = 2
                    Application.DoEvents()
                    AddService.WriteService()
                    UpdService.ProgressBar1.Value = 3
                    Application.DoEvents()
                    Shell("NET START TIspdDirect", AppWinStyle.Hide, True)
                    UpdService.ProgressBar1.Value = 4
                    Application.DoEvents()
                    If WriteLogs Then
                        FileOpen(2, ConfPath & LogSuffix, OpenMode.Append, OpenAccess.Write)
                        PrintLine(2, Date.Now & " || Сервис программы обновлён ")
                        PrintLine(2, vbCrLf)
                        FileClose(2)
                    End If
                    UpdService.Dispose()
                End If
                ' The start command waits at most 5000 ms.
                Shell("NET START TIspdDirect", AppWinStyle.Hide, True, 5000)
            End If
        End If

        If Params.Contains("/VIEWMODE") Then
            ViewMode = True
            If Not IamaSVSlister Then TitleSuffix = "  || НАБЛЮДЕНИЕ ||  "
        End If

        ' The tray icon is set up only once per process, and it is shown only when not running as
        ' a service.
        If Not IamAlreadyStarted Then
            NotifyIcon1.Icon = My.Resources._2
            If Not IamaService Then NotifyIcon1.Visible = True
        End If
        IamAlreadyStarted = True
        ' This exit keeps the normal path from falling through into the service block.
        Exit Sub

ServiceStart:
        If WriteLogs Then
            FileOpen(2, ConfPath & LogSuffix, OpenMode.Append, OpenAccess.Write)
            PrintLine(2, "")
            PrintLine(2, Date.Now & " || Запуск службы сервиса (" & Environment.UserName.ToUpper & ")" & vbCrLf & vbCrLf)
            FileClose(2)
        End If
        ' An account other than SYSTEM or СИСТЕМА only logs "L error 1". Startup continues anyway.
        If Not Environment.UserName.ToUpper = "SYSTEM" And Not Environment.UserName.ToUpper = "СИСТЕМА" Then
            If WriteLogs Then
                FileOpen(2, ConfPath & "\SVCDebug.log", OpenMode.Append, OpenAccess.Write)
                PrintLine(2, Now & "|| L error 1")
                FileClose(2)
            End If
        End If
        ' The service block always ends in service mode with the lister mode turned off.
        IamaService = True
        IamaSVSlister = False
    End Sub

End Class
