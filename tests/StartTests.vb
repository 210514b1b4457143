Imports System.Collections.ObjectModel
Imports System.Reflection

' The running program's refresh cycle (MainFRM.RefTimer -> BG_Worker.RefreshCycle, then the
' counters) and the service/lister exchange, against the TI server stand-in (stubs/TIServer); the
' main window's load with /ConfPath, and the device list as the drive choice shows it.
Public Class StartTests

    Public Sub New()
        TestEnv.Reset()
    End Sub

    ' Ivanov and Petrov in Офис, both online and each pulling 1000 Кбайт/с through a 1000/400 line.
    Private Shared Sub Connect()
        LinesName(0) = "Main" : LineRx(0) = 1000 : LineTx(0) = 400
        MGroupsToLines = {{"Офис"}, {"Main"}}
        SpeedDetectMethod = 1
        Dim Seen As String = Date.Now.ToString("s")
        Serve(True, "secret",
              <UserList>
                  <UserItem DisplayName="Ivanov" Group=<%= G1 %> BillState="2" Date1="2026-01-01T00:00:00" LastTrafficActive=<%= Seen %> InCurrSpeed="128000" OutCurrSpeed="128000"/>
                  <UserItem DisplayName="Petrov" Group=<%= G1 %> BillState="2" Date1="2026-01-01T00:00:00" LastTrafficActive=<%= Seen %> InCurrSpeed="128000" OutCurrSpeed="128000"/>
              </UserList>)
        Assert.Equal(2, ConnectState)
        For i As Integer = 0 To Users.Length - 1
            Users(i).TopRx = 1000 : Users(i).TopTx = 400 : Users(i).Priority = 1
        Next
    End Sub

    <Fact>
    Public Sub OnePassSharesTheLineAndTheWindowCountsTheActiveClients()
        Connect()
        BG_Worker.RefreshCycle()
        Assert.Equal({500, 200}, Limits("Ivanov"))
        Assert.Equal({500, 200}, Limits("Petrov"))
        Assert.True(File.Exists(Path.Combine(ConfPath, "Work.dat")))
        Layout.Counters()
        Assert.Equal(2, AvtiveUsers)
        Assert.Equal("Авториз.:  2", Global.IxsaVik.My.MyProject.Forms.MainFRM.AutorizedStatus.Text)
    End Sub

    <Fact>
    Public Sub ListerTakesWhatTheServiceLaidOut()
        Connect()
        IamaService = True
        BG_Worker.RefreshCycle()
        ' A lister started beside it reads the clients afresh.
        IamaService = False : IamaSVSlister = True : Users = Nothing
        BG_Worker.GetUsers2()
        Dim U = Users(TICore.FindUserIndex("Petrov"))
        Assert.Equal(0, U.SetRx)
        BG_Worker.RefreshCycle()
        U = Users(TICore.FindUserIndex("Petrov"))
        Assert.Equal({500, 200}, {U.SetRx, U.SetTx})
        Assert.Equal(128000L, U.CurRx)
        Assert.Equal(2, SVCconnState)
    End Sub

    <Fact>
    Public Sub ConfPathSwitchKeepsTheSettingsInItsFolderAcrossStarts()
        ' The program upper-cases the folder, so it is named without lower-case letters, relative to the
        ' temporary folder (Mono maps the backslashes of a relative path only after "./").
        Dim Home As String = ConfPath, Cwd As String = Environment.CurrentDirectory
        Dim Other As String = "./IXSAVIK-" & Guid.NewGuid.ToString("N").ToUpper
        Dim Args As PropertyInfo = GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.NonPublic Or BindingFlags.Instance)
        Environment.CurrentDirectory = Path.GetTempPath() : Directory.CreateDirectory(Other)
        Args.SetValue(Global.IxsaVik.My.MyProject.Application, New ReadOnlyCollection(Of String)({"/ConfPath=" & Other}))
        Try
            ' A refusal's message box is closed, so a refused switch fails the test instead of waiting.
            Answer(Sub(F) F.Close())
            Dim Main As MainFRM = Global.IxsaVik.My.MyProject.Forms.MainFRM
            DevEngine = New DevInfo : HideStart = True
            ' The first start: the agreement accepted, the settings saved.
            Main.Form1_Load(Main, EventArgs.Empty)
            SaveCFG()
            Assert.True(File.Exists(Path.Combine(Other, "SpdDirect.xml")))
            Assert.False(File.Exists(Path.Combine(Home, "SpdDirect.xml")))
            ' The second start with the same switch finds them: no agreement again.
            ConfPath = Home : Sys.notShowLicense = False
            Main.Form1_Load(Main, EventArgs.Empty)
            Assert.Equal(Other, ConfPath)
            Assert.True(Sys.notShowLicense)
        Finally
            Args.SetValue(Global.IxsaVik.My.MyProject.Application, New ReadOnlyCollection(Of String)({}))
            Environment.CurrentDirectory = Cwd
        End Try
    End Sub

    <Fact>
    Public Sub DriveChoiceListsTheDevicesTheEnumerationFound()
        ' Under Mono no disk answers (kernel32, setupapi and WMI are missing); the processor and
        ' board code, kept from an earlier enumeration, still goes into the list.
        DevEngine = New DevInfo
        CPUcode = "BFEBFBFF000306C3MB1234" : CPUname = "Intel Core i5 + Board"
        Dim Choice As HDDChois = Global.IxsaVik.My.MyProject.Forms.HDDChois
        ' The list is built when the window is shown, as both callers show it.
        Choice.Show() : Application.DoEvents()
        Assert.Equal(1, Choice.HDDList.Items.Count)
        Assert.Equal({CPUname, CPUcode}, {Choice.HDDList.Items(0).Text, Choice.HDDList.Items(0).Tag})
    End Sub
End Class
