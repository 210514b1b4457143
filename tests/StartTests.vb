' The running program's refresh cycle (MainFRM.RefTimer -> BG_Worker.RefreshCycle, then the
' counters) and the service/lister exchange, against the TI server stand-in (stubs/TIServer).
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
End Class
