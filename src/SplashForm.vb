' Runs startup as well as showing the splash window. The constructor uppercases the command-line
' switches into Params, creates the shared worker objects, and reads the install path and config
' timestamp. It then picks a DWM glass look or a plain dark-gray one. Shown centres the window,
' shows MainFRM, pads to two seconds, hides the splash and switches Timer1 off. Load records
' IamStartedAt, which Timer1 compares against, and starts the help thread.
Imports System.Runtime.InteropServices

Public Class SplashForm
    Dim systemUpTime As System.Diagnostics.PerformanceCounter
    Private SecondsFromStart As Long
    ''' <summary>
    ''' Field order left, right, top, bottom must match the native MARGINS layout, since the
    ''' structure is passed ByRef to DwmExtendFrameIntoClientArea.
    ''' </summary>
    Public Structure Margins
        Dim Left As Integer
        Dim Right As Integer
        Dim Top As Integer
        Dim Bottom As Integer
    End Structure


    <DllImport("dwmapi.dll", EntryPoint:="DwmExtendFrameIntoClientArea", CharSet:=CharSet.Auto)> _
    Public Shared Sub DwmExtendFrameIntoClientArea(ByVal hWnd As IntPtr, ByRef pMargins As Margins)
    End Sub
    ''' <summary>
    ''' The returned HRESULT is discarded; a ByRef Boolean marshals as a 4-byte Win32 BOOL.
    ''' </summary>
    <DllImport("dwmapi.dll", EntryPoint:="DwmIsCompositionEnabled", CharSet:=CharSet.Auto)> _
    Public Shared Sub DwmIsCompositionEnabled(ByRef IsIt As Boolean)
    End Sub

    Private inset As New Margins
    ''' <summary>
    ''' With On Error Resume Next a failing step is skipped and construction goes on; if the
    ''' registry key is missing, the GetValue line fails and InspectorPath stays unchanged.
    ''' </summary>
    Public Sub New()

        On Error Resume Next

        ' Each argument is uppercased and followed by a space, so switch checks are
        ' case-insensitive substring tests: "/gethash x" gives "/GETHASH X ".
        For i As Integer = 0 To My.Application.CommandLineArgs.Count - 1
            Params &= My.Application.CommandLineArgs(i).ToString.ToUpper & " "
        Next
        ' Writes the version and the DevInfo hash to a file beside the executable, then End stops
        ' the process before any worker is created.
        If Params.Contains("/GETHASH") Then
            DevEngine = New DevInfo
            FileOpen(1, My.Application.Info.DirectoryPath & "\TI speed Director.Hash", OpenMode.Output)
            PrintLine(1, InternalVersion & "|" & DevEngine.GetHash)
            FileClose(1)
            MsgBox("Вычисление md5 завершено!", vbInformation)
            End
        End If

        CheckSeparator()
        ' This call is required by the designer.
        InitializeComponent()

        ' The workers must exist before Load, which starts a thread on BG_Worker.HelpDaemon.
        BG_Worker = New TIthread
        DevEngine = New DevInfo
        TCP_Worker = New TCP_Thread
        OnOFFUT = New OnOffUsersThread


        LogsProcess = New LogsClass
        SpdZam = New ThreadSpeed


        Dim subKeyHKCC As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Smart-Soft\Traffic Inspector\", True)
        InspectorPath = subKeyHKCC.GetValue("InstallRootPath")
        Dim FL As New System.IO.FileInfo(ConfPath & "\SpdDirect.xml")
        LastWriteCFGFile = FL.LastWriteTime

        ' Returns before the Load handler is attached, so in service mode IamStartedAt, MyIP and
        ' the help thread are not set up here.
        If Params.Contains("/STARTASSERVICE") Then
            Me.Hide()
            MainFRM.Show()
            Return
        End If

        If Params.Contains("/NODWM") Or Params.Contains("/STARTASSERVICE") Then NoDWM = True

        ' With DWM glass, black areas are drawn as glass, which is why the form and labels turn
        ' black; otherwise the form becomes a borderless dark-gray window.
        If Not NoDWM And IsWindowsAeroEnabled() Then
            MyBase.BackColor = System.Drawing.Color.Black
            Label1.BackColor = System.Drawing.Color.Black
            Label2.BackColor = System.Drawing.Color.Black
            MakeWindowGlass(Me.Handle, -1, -1, -1, -1)
        Else
            MyBase.BackColor = System.Drawing.Color.DarkGray
            Label1.BackColor = System.Drawing.Color.DarkGray
            Label2.BackColor = System.Drawing.Color.DarkGray
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        End If
        Application.DoEvents()
        AddHandler Me.Load, AddressOf SplashForm_Load
    End Sub
    ''' <summary>
    ''' Prefers the user's sDecimal registry value; if it is missing, it formats 0.4 in the current
    ''' culture ("0,4" or "0.4") and takes the second character. BadDecimalSeparator then gets the
    ''' other symbol, and in the fallback only while it is still empty.
    ''' </summary>
    Public Sub CheckSeparator()
        On Error Resume Next
        Dim CurentSeparator As String
        CurentSeparator = My.Computer.Registry.CurrentUser.OpenSubKey("Control Panel\International").GetValue("sDecimal")
        If IsNothing(CurentSeparator) Then
            Dim sp As Single = 0.0F
            Dim jj As String
            sp = 0.4
            jj = sp
            GoodDecimalSeparator = Mid(jj, 2, 1)
            If BadDecimalSeparator = "" Then
                If GoodDecimalSeparator = "," Then BadDecimalSeparator = "."
                If GoodDecimalSeparator = "." Then BadDecimalSeparator = ","
            End If
        Else
            GoodDecimalSeparator = CurentSeparator
            If GoodDecimalSeparator = "." Then BadDecimalSeparator = ","
            If GoodDecimalSeparator = "," Then BadDecimalSeparator = "."
        End If
    End Sub
    ''' <summary>
    ''' While notShowLicense is False, each tick only keeps MainFRM hidden; otherwise, after 7
    ''' seconds from IamStartedAt it shows MainFRM unless HideStart is set, and closes the splash.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error Resume Next
        If Not notShowLicense Then
            MainFRM.Hide()
            Exit Sub
        End If
        Dim t As TimeSpan = Now - IamStartedAt
        If t.TotalSeconds > 7 Then


            If Not MainFRM.Visible And Not HideStart Then
                MainFRM.Show()
                MainFRM.Visible = True
                MainFRM.Opacity = 1
            End If

            Me.Close()
        End If
    End Sub

    Private Sub SplashForm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        On Error Resume Next
        ' A click hides the splash without closing it.
        Me.Hide()
    End Sub

    Private Sub SplashForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        On Error Resume Next
        Dim SplashStart As Date = Now
        ' Integer division centres the window; a 1920-wide working area and a 400-wide form give
        ' Left = 760.
        Me.Left = (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width - Me.Width) \ 2
        Me.Top = (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height - Me.Height) \ 2
        Me.Refresh()
        MainFRM.Show()

        ' Pads the splash time to 2000 ms from SplashStart; if 300 ms have passed it sleeps 1700, and
        ' Math.Max stops a negative wait. The sleep blocks the UI thread.
        System.Threading.Thread.Sleep(Math.Max(0, 2000 - (Now - SplashStart).TotalMilliseconds))

        Me.Hide()

        Timer1.Enabled = False
        ' The two switches conflict, so the service-reader mode wins and ViewMode is turned off
        ' with a message.
        If IamaSVSlister And ViewMode Then
            MsgBox("Вы запустили программу с ключом ""/ViewMode"" (только просмотр данных, без распределения скорости), который не совместим с режимом чтения данных с сервиса (ключ ""/SVCLister""). Режим посмотра будет отключен.", MsgBoxStyle.Information)
            ViewMode = False
        End If
    End Sub
    Private Sub SplashForm_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error Resume Next
        IamStartedAt = Now
        For Each adr As System.Net.IPAddress In System.Net.Dns.GetHostAddresses(System.Net.Dns.GetHostName)
            ' MyIP takes the first IPv4 address of the host and stays unchanged when there is
            ' none.
            If adr.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork Then MyIP = adr.ToString : Exit For
        Next
        ' F1 opens the help while the window has the focus.
        Dim F1Thread As New System.Threading.Thread(AddressOf BG_Worker.HelpDaemon)
        ' As a background thread it does not keep the process alive after the forms close.
        F1Thread.IsBackground = True
        F1Thread.Start()
    End Sub
End Class
