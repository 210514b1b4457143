Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.Xml.Linq

' The agent server (TCP_Thread) on a free loopback port; the test plays the agent on 127.0.0.1.
Public Class AgentTests
    Implements IDisposable
    Private ReadOnly Server As New TCP_Thread
    Private ReadOnly Opened As New List(Of NetworkStream)

    Public Sub New()
        TestEnv.Reset()
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Server.Port = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Server.Start()
        TCP_Worker = Server
        Users = {Client("Petrov", "10.0.0.7"), Client("Ivanov", "127.0.0.1")}
    End Sub

    ' The agents go before the next test: the server (which has no stop) lets them go at once.
    Public Sub Dispose() Implements IDisposable.Dispose
        Opened.ForEach(Sub(st) st.Close())
        WaitUntil(Function() TCP_Clients.Count = 0)
    End Sub

    Private Shared Function Client(ByVal name As String, ByVal ip As String) As ConstMod.ClientInfo
        Dim c As New ConstMod.ClientInfo
        c.ClientName = name : c.IP = ip : c.ClientGroup = "Office" : c.SetRx = 512 : c.SetTx = 256
        Return c
    End Function

    Private Function Connect(ByVal hello As String) As NetworkStream
        Dim st As NetworkStream = New TcpClient("127.0.0.1", Server.Port).GetStream()
        st.ReadTimeout = 5000
        Opened.Add(st)
        Send(st, hello)
        Return st
    End Function

    Private Shared Sub Send(ByVal st As NetworkStream, ByVal msg As String)
        Dim b() As Byte = Text.Encoding.UTF8.GetBytes(msg)
        st.Write(b, 0, b.Length)
    End Sub

    ' Reads until a whole message starting with prefix has come (ReadTimeout fails the test).
    Private Shared Function WaitFor(ByVal st As NetworkStream, ByVal prefix As String) As String
        Dim got As String = "", buf(8191) As Byte
        Do
            Dim p As Integer = got.IndexOf(prefix)
            If p >= 0 AndAlso got.IndexOf("//", p) > 0 Then Return got.Substring(p, got.IndexOf("//", p) - p)
            got &= Text.Encoding.UTF8.GetString(buf, 0, st.Read(buf, 0, buf.Length))
        Loop
    End Function

    Private Shared Sub WaitUntil(ByVal cond As Func(Of Boolean))
        For i As Integer = 1 To 100
            If cond() Then Exit Sub
            Thread.Sleep(50)
        Next
        Assert.True(cond())
    End Sub

    <Fact>
    Public Sub AgentFromClientIPIsMarkedConnectedGetsSpeedAndIsDroppedOnClose()
        NoSendSpeed = False
        Dim st As NetworkStream = Connect("AGENT=2.5|2024-03-01//")
        Assert.Equal("CODE=" & Sys.AgentCode, WaitFor(st, "CODE="))
        WaitUntil(Function() Users(1).AgentConnected)
        Assert.Equal("2.5", Users(1).AgentVer)
        Assert.Equal(#3/1/2024#, Users(1).AgentCreationDate)
        Assert.False(Users(0).AgentConnected)
        Assert.StartsWith("SPEED=512|256|", WaitFor(st, "SPEED="))

        st.Close()
        WaitUntil(Function() Not Users(1).AgentConnected)
    End Sub

    ' Ivanov (group Офис, balance 150.00, service to 2027-01-01) on 127.0.0.1 and Petrov (Офис) at the
    ' server's stand-in (TI1), and an empty cards database with card C1/P1 of the given value, currency and group.
    Private Shared Sub Seed(ByVal value As String, ByVal money As String, ByVal group As String)
        GroupsWeight = {{"Офис"}, {"1"}} : MGroupsToLines = {{"Офис"}, {"Main"}}
        Serve(False, "secret",
              <UserList><UserItem DisplayName="Ivanov" Group=<%= G1 %> BillState="2" Balance="150.00" AllCash="200.00"
                            Date2="2027-01-01T00:00:00" UserIPAddr="127.0.0.1">
                            <NetStatList><NetStat PeerIP="127.0.0.53" PeerPort="53" RxBytes="2048" TxBytes="512" LastActive="2026-01-01T10:00:00" RxCost="0" TxCost="0"/></NetStatList>
                        </UserItem>
                  <UserItem DisplayName="Petrov" Group=<%= G1 %> BillState="2" UserIPAddr="10.0.0.7"/></UserList>)
        Assert.Equal(2, ConnectState)
        SQL.ReadSQL("INSERT INTO Cards VALUES ('C1', 'P1', ?, ?, '', '', '', ?, ?)", value, value, money, group)
    End Sub

    Private Shared Function Balance() As Double
        Return CDbl(Srv.APIGetUserState("Ivanov")(19))
    End Function

    <Fact>
    Public Sub CardCreditsTheClientOnceAndASecondActivationIsRefused()
        Seed("100", "Рублей", "")
        UseWebCards = True : NoSendSpeed = True
        Dim st As NetworkStream = Connect("AGENT=2.5|2024-03-01//CARD=C1|P1//")
        Assert.StartsWith("CARD=OK|", WaitFor(st, "CARD="))
        Assert.Equal(250.0, Balance())
        Assert.Equal("Ivanov", SQL.ReadSQL("SELECT ClientName FROM Cards WHERE CardLogin = 'C1'")(0, 0))

        ' The card page of the portal asks the same over HTTP.
        Dim page As String = New WebClient With {.Encoding = Text.Encoding.UTF8}.DownloadString("http://127.0.0.1:" & Server.Port & "/activate?card=C1&pass=P1")
        Assert.Contains("На карте не осталось средств!", page)
        Assert.Equal(250.0, Balance())
    End Sub

    Private Shared Function CardRow() As String()
        Dim r(,) As String = SQL.ReadSQL("SELECT CardPar2, ClientName FROM Cards")
        Return {r(0, 0), r(1, 0)}
    End Function

    ' The agent's card message with an amount: the card is spent in parts by its first client only.
    <Fact>
    Public Sub CardIsSpentInPartsByItsFirstClientOnly()
        Seed("100", "Рублей", "")
        Dim st As NetworkStream = Connect("AGENT=2.5|2024-03-01//CARD=C1|P1|30//")
        Assert.StartsWith("CARD=OK|", WaitFor(st, "CARD="))
        Assert.Equal(180.0, Balance())
        Assert.Equal({"70", "Ivanov"}, CardRow())
        Assert.Equal("ERR|Карта уже активирована!", Server.ActivateCard(1, "C1", "P1", "10"))
        Assert.StartsWith("OK|", Server.ActivateCard(0, "C1", "P1", "70"))
        Assert.Equal(250.0, Balance())
        Assert.Equal("ERR|На карте не осталось средств!", Server.ActivateCard(0, "C1", "P1", "10"))
        Assert.Equal({"0", "Ivanov"}, CardRow())
    End Sub

    ' A negative amount moves money onto the card with MinysCards only; FullCardActivate ignores the amount.
    <Fact>
    Public Sub NegativeAmountNeedsMinysCardsAndFullCardActivateCreditsTheWholeBalance()
        Seed("100", "Рублей", "")
        Assert.Equal("ERR|Отрицательное пополнение запрещено!", Server.ActivateCard(0, "C1", "P1", "-20"))
        Assert.Equal({"100", ""}, CardRow())
        MinysCards = True
        Assert.StartsWith("OK|", Server.ActivateCard(0, "C1", "P1", "-20"))
        Assert.Equal(130.0, Balance())
        Assert.Equal({"120", "Ivanov"}, CardRow())
        FullCardActivate = True
        Assert.StartsWith("OK|", Server.ActivateCard(0, "C1", "P1", "30"))
        Assert.Equal(250.0, Balance())
        Assert.Equal("0", CardRow()(0))
    End Sub

    <Fact>
    Public Sub CardOfAnotherGroupIsRefusedAndStaysUnused()
        Seed("100", "Рублей", "Гости")
        Assert.Equal("ERR|Карта предназначена для другой группы!", Server.ActivateCard(0, "C1", "P1"))
        Assert.Equal(150.0, Balance())
        Assert.Equal("", SQL.ReadSQL("SELECT ActivateDate FROM Cards")(0, 0))
    End Sub

    <Fact>
    Public Sub DaysCardExtendsTheServiceEndDate()
        Seed("10", "Дней", "")
        Assert.StartsWith("OK|", Server.ActivateCard(0, "C1", "P1", "3"))
        Assert.Equal(#1/11/2027#, CDate(Srv.APIGetAttr(3, "Ivanov", New Integer() {12})(0)))
    End Sub

    <Fact>
    Public Sub NetStatRequestIsAnsweredThroughSendToTCPStream()
        Seed("1", "Рублей", "")
        NoSendSpeed = True
        Dim st As NetworkStream = Connect("AGENT=2.5|2024-03-01//NET_STAT//")
        Assert.StartsWith("NET_STAT=127.0.0.53:53|", WaitFor(st, "NET_STAT="))
    End Sub
End Class
