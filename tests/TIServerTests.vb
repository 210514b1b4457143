Imports System.Reflection
' The program's work with the Traffic Inspector server, in TI1 and TI2 mode, against the server's
' stand-in (stubs/TIServer) on a data file each test writes.
Public Class TIServerTests
    Private Data As String

    Public Sub New()
        TestEnv.Reset()
    End Sub

    ' Seeds the server (Ivanov active with 150.00 of 200.00 and his own limits 64/32, Petrov with
    ' nothing left and no traffic since the zero date, Guest in Гости on the server's default
    ' speed) and connects.
    Private Sub Connect(ByVal V2 As Boolean, Optional ByVal Pass As String = "secret")
        GroupsWeight = {{"Офис"}, {"1"}}
        LinesName(0) = "Main" : LineRx(0) = 1000 : LineTx(0) = 1000
        MGroupsToLines = {{"Офис", "Гости"}, {"Main", "Main"}}
        Data = Serve(V2, Pass,
                     <UserList>
                         <UserItem DisplayName="Ivanov" Group=<%= G1 %> BillState="2" Balance="150.00" AllCash="200.00"
                             LastTrafficActive=<%= Date.Now.ToString("s") %> UserIPAddr="127.0.0.11" BandwidthIn="64" BandwidthOut="32">
                             <AdvAttrList><UserAttrItem DisplayName="Ф.И.О.">Иванов И. И.</UserAttrItem></AdvAttrList>
                         </UserItem>
                         <UserItem DisplayName="Petrov" Group=<%= G1 %> BillState="2" Balance="0.00" LastTrafficActive="1899-12-30T00:00:00"/>
                         <UserItem DisplayName="Guest" Group=<%= G2 %> BillState="2" BandwidthDef="1"/>
                     </UserList>)
    End Sub

    Private Shared Function State(ByVal Name As String) As Object()
        Return Srv.APIGetUserState(Name)
    End Function

    <Theory, InlineData(False), InlineData(True)>
    Public Sub ConnectReadsTheServersClientsAndGroups(ByVal V2 As Boolean)
        Connect(V2)
        Assert.Equal(2, ConnectState)
        Assert.Equal(V2, TI2)
        Assert.Equal({"Офис", "Гости"}, AllGroups)
        Assert.Equal(3, Users.Length)
        Dim U = Users(TICore.FindUserIndex("Ivanov"))
        Assert.Equal("Офис", U.ClientGroup)
        Assert.Equal(150.0, U.Cash)
        Assert.Equal("127.0.0.11", U.IP)
        Assert.True(U.isConnected)
        Assert.Equal("Иванов И. И.", U.FIO)
        Assert.False(Users(TICore.FindUserIndex("Petrov")).isConnected)
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefused()
        Connect(True, "wrong")
        Assert.Equal(0, ConnectState)
        Assert.True(ErrWhenConnect)
        Assert.Contains("пароль", ConnectError)
    End Sub

    ' Guest's limits are refused (default speed), which the warning button shows; disconnecting
    ' gives Ivanov his own limits back.
    <Theory, InlineData(False), InlineData(True)>
    Public Sub CalculatedLimitsReachTheServerAndAreGivenBack(ByVal V2 As Boolean)
        Connect(V2)
        IamaSVSlister = False : SaveSpeed = False : ComfortSurfing = False : RezervForSleeped = False : NumToRefreshUsersLitits = 0
        For i As Integer = 0 To Users.Length - 1
            Users(i).TopRx = 400 : Users(i).TopTx = 200
        Next
        Users(TICore.FindUserIndex("Ivanov")).CurRx = 500 * 128
        BG_Worker.CalculateLimits(0)
        Assert.Equal({400, 200}, Limits("Ivanov"))
        Assert.Equal({400, 200}, Limits("Petrov"))
        Assert.True(Users(TICore.FindUserIndex("Guest")).CantWrite)
        Assert.Equal("Guest", BadUser)
        Assert.Equal(50, LineBonusRx(0))
        BG_Worker.SetTILimits()
        Assert.Equal({64, 32}, Limits("Ivanov"))
    End Sub

    ' The pause is read back as the program's refresh does before the top-up.
    <Theory, InlineData(False), InlineData(True)>
    Public Sub PauseAndTopUpReachTheServer(ByVal V2 As Boolean)
        Connect(V2)
        BG_Worker.StopAndSaveMoney(TICore.FindUserIndex("Petrov"))
        BG_Worker.GetUsers()
        Assert.Equal(1, Users(TICore.FindUserIndex("Petrov")).State)
        Layout.AddCash({"Petrov"}, "50", True)
        Assert.Equal(1, CInt(State("Petrov")(4)))
        Assert.Equal(50.0, CDbl(State("Petrov")(19)))
    End Sub

    <Theory, InlineData(False), InlineData(True)>
    Public Sub SearchFindsAClientByItsIP(ByVal V2 As Boolean)
        Connect(V2)
        Dim F As SearchForm = Global.IxsaVik.My.MyProject.Forms.SearchForm
        F.Show()
        F.SearchText.Text = "127.0.0.11"
        Assert.Equal({"Ivanov"}, F.UsrList.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray)
    End Sub

    ' Each addition starts from the date the one before set, and is logged.
    <Fact>
    Public Sub AddedDaysAddUpUnderTI1()
        Connect(False)
        Users(TICore.FindUserIndex("Petrov")).StopDate = Date.Today.AddDays(10)
        Layout.AddDays(5, {"Petrov"}, True, True)
        Layout.AddDays(30, {"Petrov"}, True, True)
        Assert.Equal(Date.Today.AddDays(45), Srv.APIGetAttr(3, "Petrov", New Integer() {12})(0))
        Assert.Equal(2, File.ReadAllLines(Path.Combine(ConfPath, "Actions.log")).Length)
    End Sub

    <Theory, InlineData(False), InlineData(True)>
    Public Sub EditedClientMovesToTheChosenGroup(ByVal V2 As Boolean)
        Connect(V2)
        Dim F As New AutorizeSettings With {.Text = "Изменение клиента", .Tag = "Ivanov"}
        F.Show()
        F.GetInfo()
        F.GroupsBox.Text = "Гости"
        F.PerformLayout() ' as a resize does; the choice stays
        F.Button1.PerformClick()
        Assert.Equal("Гости", State("Ivanov")(2))
        Assert.Equal("Гости", Users(TICore.FindUserIndex("Ivanov")).ClientGroup)
    End Sub

    <Theory, InlineData(False), InlineData(True)>
    Public Sub NewClientIsCreatedAndSaved(ByVal V2 As Boolean)
        Connect(V2)
        Dim F As New AutorizeSettings With {.Text = "Создание клиента"}
        F.Show()
        F.NameText.Text = "Sidorov" : F.LoginText.Text = "sid" : F.PassText.Text = "p1" : F.IP1Text.Text = "127.0.0.14"
        F.PerformLayout() ' as a resize does; what was entered stays
        Answer(Sub(M) M.Close())
        F.Button1.PerformClick()
        Assert.Equal({"Офис", "2"}, {State("Sidorov")(2), CStr(State("Sidorov")(4))})
        Assert.Equal({"sid", "p1", "127.0.0.14"}, CType(Srv.APIGetAttr(3, "Sidorov", New Integer() {5, 6, 2}), Object()))
        Assert.Contains("Sidorov", File.ReadAllText(Data))
        Assert.True(TICore.FindUserIndex("Sidorov") >= 0)
    End Sub

    <Theory, InlineData(False), InlineData(True)>
    Public Sub DeletedClientLeavesTheServer(ByVal V2 As Boolean)
        Connect(V2)
        Layout.DeleteUsers({"Petrov"}, True)
        Assert.ThrowsAny(Of Exception)(Function() State("Petrov"))
        Assert.DoesNotContain("Petrov", File.ReadAllText(Data))
        Assert.Equal(-1, TICore.FindUserIndex("Petrov"))
    End Sub

    ' A client removed at the server shifts the later ones up; each keeps its own priority.
    <Fact>
    Public Sub ReReadUnderTI1KeepsEachClientsRecordWithItsName()
        Connect(False)
        Users(TICore.FindUserIndex("Guest")).Priority = 7
        Dim X As XElement = XElement.Load(Data)
        X.Element("UserList").Elements.First(Function(u) u.@DisplayName = "Petrov").Remove()
        X.Save(Data) : File.SetLastWriteTime(Data, Now.AddSeconds(1))
        BG_Worker.GetUsers2()
        Assert.Equal(7.0F, Users(TICore.FindUserIndex("Guest")).Priority)
    End Sub

    ' A client added at the server's console (later than the stand-in last read or wrote the file)
    ' joins the new-clients queue at the refresh cycle's re-read; "Клиенты" lists him in his group.
    <Fact>
    Public Sub ClientAddedAtTheServerJoinsTheNewClientsQueue()
        Connect(True)
        Dim X As XElement = XElement.Load(Data)
        X.Element("UserList").Add(<UserItem DisplayName="Sidorov" Group=<%= G2 %> BillState="2" UserIPAddr="127.0.0.14"/>)
        X.Save(Data) : File.SetLastWriteTime(Data, Now.AddSeconds(1))
        RefreshCount = 29 : BG_Worker.RefreshCycle()
        Dim F = Global.IxsaVik.My.MyProject.Forms
        F.MainFRM.NewUsersButton.PerformClick()
        Assert.Equal("Гости", F.NewUsersFRM.UsrList.Items("Sidorov").Group.Header)
    End Sub

    ' The refresh cycle's re-read finds the server gone; once it is back the reconnect timer's tick
    ' connects again.
    <Theory, InlineData(False), InlineData(True)>
    Public Sub LostServerIsReconnectedOnceItIsBack(ByVal V2 As Boolean)
        Connect(V2)
        File.Move(Data, Data & ".away")
        RefreshCount = 29 : BG_Worker.RefreshCycle()
        Assert.Equal(0, ConnectState)
        Assert.True(ReConnectStatus)
        File.Move(Data & ".away", Data)
        Dim T As Timer = Global.IxsaVik.My.MyProject.Forms.MainFRM.ReConnectTimer
        GetType(Timer).GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(T, {EventArgs.Empty})
        ' ConnectToSrv may stop watching its thread before the thread ends (ThreadState not Running).
        CType(GetType(Layout).GetField("ConThread", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), Threading.Thread).Join()
        Assert.Equal(2, ConnectState)
        Assert.False(ReConnectStatus)
    End Sub
End Class
