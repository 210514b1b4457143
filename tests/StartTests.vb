Imports System.Globalization

' The running program's refresh cycle (MainFRM.RefTimer -> BG_Worker.RefreshCycle, then the
' counters) and the service/lister exchange, against the TI server stand-in (stubs/TIServer).
Public Class StartTests

    ' Ivanov and Petrov in Офис, both online and each pulling 1000 Кбайт/с through a 1000/400 line.
    Private Shared Sub Connect()
        ConfPath = Path.Combine(Path.GetTempPath(), "ixsavik-start-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(ConfPath)
        ' Without windir the main window takes itself for the service.
        Environment.SetEnvironmentVariable("windir", ConfPath)
        Dim Data As String = Path.Combine(ConfPath, "TIServer.xml")
        Dim Seen As String = Date.Now.ToString("s")
        Dim Seed = <TIServer Login="admin" Password="secret">
                       <UserGroupList><UserGroupItem GUID="{G1}" DisplayName="Офис"/></UserGroupList>
                       <UserList>
                           <UserItem DisplayName="Ivanov" Group="{G1}" BillState="2" Date1="2026-01-01T00:00:00" LastTrafficActive=<%= Seen %> InCurrSpeed="128000" OutCurrSpeed="128000"/>
                           <UserItem DisplayName="Petrov" Group="{G1}" BillState="2" Date1="2026-01-01T00:00:00" LastTrafficActive=<%= Seen %> InCurrSpeed="128000" OutCurrSpeed="128000"/>
                       </UserList>
                   </TIServer>
        Seed.Save(Data)
        Environment.SetEnvironmentVariable("TISERVER_DATA", Data)
        SrvIp = "127.0.0.1" : APILogin = "admin" : APIPass = "secret"
        Users = Nothing : MonitorGroups = {""}
        LinesNum = 1 : LinesName(0) = "Main" : LineRx(0) = 1000 : LineTx(0) = 400
        MGroupsToLines = {{"Офис"}, {"Main"}}
        GoodDecimalSeparator = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator : BadDecimalSeparator = ""
        IamaService = False : IamaSVSlister = False : ViewMode = False
        SaveSpeed = False : ComfortSurfing = False : RezervForSleeped = False : SpeedDetectMethod = 1
        RefreshCount = 0 : NumToRefreshUsersLitits = 0
        If BG_Worker Is Nothing Then BG_Worker = New TIthread
        BG_Worker.ConnectToSrv2()
        Assert.Equal(2, ConnectState)
        For i As Integer = 0 To Users.Length - 1
            Users(i).TopRx = 1000 : Users(i).TopTx = 400 : Users(i).Priority = 1
        Next
    End Sub

    Private Shared Function Limits(ByVal Name As String) As Integer()
        Return CType(Srv.APIGetAttr(3, Name, New Integer() {31, 32}), Object()).Select(Function(v) CInt(v)).ToArray
    End Function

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
        IamaSVSlister = False
    End Sub
End Class
