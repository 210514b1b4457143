Imports System.Net
Imports System.Net.Sockets

Public Class MikroTikTests
    Public Sub New()
        TestEnv.Reset()
    End Sub

    ' Frames words as the router's API does (lengths below &H4000), a sentence per array.
    Private Shared Function Frame(ParamArray sentences()() As String) As Byte()
        Dim b As New List(Of Byte)
        For Each s In sentences
            For Each w In s
                If w.Length < &H80 Then b.Add(CByte(w.Length)) Else b.AddRange({CByte((w.Length >> 8) Or &H80), CByte(w.Length And &HFF)})
                b.AddRange(System.Text.Encoding.ASCII.GetBytes(w))
            Next
            b.Add(0)
        Next
        Return b.ToArray
    End Function

    ' A MikroTik client connected to a listener on a free loopback port; server is its other end.
    Private Shared Function Connect(ByRef server As TcpClient) As MikroTik
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim m As New MikroTik("127.0.0.1", CType(l.LocalEndpoint, IPEndPoint).Port)
        Assert.NotNull(m.ConnectToMicroTik())
        server = l.AcceptTcpClient()
        l.Stop()
        MT_Connected = True : MT_ErrText = ""
        Return m
    End Function

    <Fact>
    Public Sub SendFramesShortAndLongWords()
        Dim server As TcpClient = Nothing
        Dim m = Connect(server)
        m.Send("/ppp/secret/print", False)
        m.Send("=comment=" & New String("x"c, 200), False)
        m.Send("=comment=" & New String("y"c, 20000), True)
        Dim got(1 + 17 + 2 + 209 + 3 + 20009 + 1 - 1) As Byte, n = 0
        While n < got.Length
            n += server.GetStream.Read(got, n, got.Length - n)
        End While
        Assert.Equal(Of Byte)({17, Asc("/")}, got.Take(2))
        Assert.Equal(Of Byte)({&H80, 209, Asc("=")}, got.Skip(18).Take(3))
        Assert.Equal(Of Byte)({&HC0, &H4E, &H29, Asc("=")}, got.Skip(229).Take(4))
        Assert.Equal(0, got(got.Length - 1))
        server.Close()
    End Sub

    <Fact>
    Public Sub ReadGivesSentencesAsMTControllerSplitsThem()
        Dim server As TcpClient = Nothing
        Dim m = Connect(server)
        Dim reply = Frame({"!re", "=.id=*1", "=name=bob"}, {"!re", "=.id=*2", "=comment=" & New String("z"c, 300)}, {"!done"})
        server.GetStream.Write(reply, 0, reply.Length)
        Dim got = m.Read()
        Assert.Equal(3, got.Count)
        Assert.Equal({"!re", ".id", "*1", "name", "bob"}, Split(got(0), "="))
        Assert.Equal(300, Split(got(1), "=")(4).Length)
        Assert.Equal("!done", got(2))
        Assert.True(MT_Connected)
        server.Close()
    End Sub

    <Fact>
    Public Sub DroppedConnectionClearsMTConnected()
        Dim server As TcpClient = Nothing
        Dim m = Connect(server)
        Dim reply = Frame({"!re", "=.id=*1"})
        server.GetStream.Write(reply, 0, reply.Length)
        server.Close()
        Dim got = m.Read()
        Assert.Equal({"!re=.id=*1"}, got)
        Assert.False(MT_Connected)
        Assert.NotEqual("", MT_ErrText)
    End Sub

    ' Starts the router's stand-in on a free port with the given entries; settings point at it.
    Private Shared Function StartRouter(items As String) As Process
        Dim data = Path.GetTempFileName()
        File.WriteAllText(data, "<Router user=""admin"" password=""admin"">" & items & "</Router>")
        Dim exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MikroTikRouter.exe")
        Dim p = Process.Start(New ProcessStartInfo("mono", """" & exe & """ 0 """ & data & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        MTPort = CInt(p.StandardOutput.ReadLine().Split(":"c)(1))
        MikroTikSrvIP = "127.0.0.1" : MikroTikLogin = "admin" : MikroTikPass = "admin"
        UseMikroTik = True : MT_Worker = Nothing : MT_Connected = False : MT_ErrText = ""
        ConnectState = 2 : TI2 = False
        Return p
    End Function

    Private Shared Sub StopRouter(p As Process)
        p.Kill()
        UseMikroTik = False : MT_Worker = Nothing : Srv = Nothing
        Environment.SetEnvironmentVariable("TISERVER_DATA", Nothing)
    End Sub

    ' What the router holds under a menu, as MT_Controller reads it.
    Private Shared Function Print(menu As String) As String
        MT_Worker.Send(menu & "/print", True)
        Return String.Join(vbLf, MT_Worker.Read())
    End Function

    Private Shared Function Client(name As String, ip As String, state As Integer) As ConstMod.ClientInfo
        Dim c As New ConstMod.ClientInfo
        c.ClientName = name : c.IP = ip : c.IP2 = "0.0.0.0" : c.Mac = "000000000000" : c.LogonName = "" : c.Password = ""
        c.State = state : c.StartDate = Today.AddDays(-1) : c.StopDate = Today.AddDays(30)
        c.PublicSetRx = 512 : c.PublicSetTx = 256 : c.CurUsrPrior = 2
        Return c
    End Function

    ' "Синхронизировать клиентов" (UseMikroTikSync) off: no client is added, no secret switched,
    ' the queue still follows the client. On: the new secret becomes a client, the stopped
    ' client's secret is disabled and its session ended.
    <Fact>
    Public Sub SyncAddsNewSecretAndDisablesStoppedClientOnlyWhenItsBoxIsOn()
        Dim router = StartRouter("<Item menu=""/ppp/secret"" name=""stopped"" password=""1"" remote-address=""192.168.88.102"" disabled=""false"" />" &
                                 "<Item menu=""/ppp/secret"" name=""newbie"" password=""2"" remote-address=""192.168.88.103"" disabled=""false"" />" &
                                 "<Item menu=""/ppp/active"" name=""stopped"" address=""192.168.88.102"" />")
        Dim data = Path.GetTempFileName()
        File.WriteAllText(data, "<TIServer Password=""pw""><UserGroupList><UserGroupItem GUID=""{G1}"" DisplayName=""PPP"" /></UserGroupList></TIServer>")
        Environment.SetEnvironmentVariable("TISERVER_DATA", data)
        Try
            Srv = New TIServer.ApiServer
            Srv.Logon(Nothing, "pw")
            GroupToMTusers = "ppp"
            ConstMod.Users = {Client("stopped", "192.168.88.102", 1)}
            MikroTikControlSpeed = True
            Dim c As New MT_Controller
            c.CheckMTState()
            c.CheckMTState()
            Assert.ThrowsAny(Of Exception)(Function() Srv.APIGetAttr(3, "newbie", {2}))
            Assert.Contains("=name=stopped=password=1=remote-address=192.168.88.102=disabled=false", Print("/ppp/secret"))
            Assert.Contains("=name=SpeedLimit_stopped=target-addresses=192.168.88.102=interface=all=max-limit=256000/512000", Print("/queue/simple"))
            UseMikroTikSync = True
            c.CheckMTState()
            Assert.Equal(New Object() {"192.168.88.103", "{G1}"}, Srv.APIGetAttr(3, "newbie", {2, 7}))
            Assert.Equal(2, Srv.APIGetUserState("newbie")(4))
            Assert.Contains("=name=stopped=password=1=remote-address=192.168.88.102=disabled=true", Print("/ppp/secret"))
            Assert.Equal("!done", Print("/ppp/active"))
        Finally
            StopRouter(router)
        End Try
    End Sub

    <Fact>
    Public Sub SetMTLimitsCreatesThenUpdatesTheQueue()
        Dim router = StartRouter("<Item menu=""/ppp/secret"" name=""bob"" password=""1"" remote-address=""192.168.88.101"" disabled=""false"" />" &
                                 "<Item menu=""/ppp/active"" name=""bob"" address=""192.168.88.101"" />")
        Try
            ConstMod.Users = {Client("bob", "192.168.88.101", 2)}
            MikroTikControlSpeed = True
            Dim c As New MT_Controller
            c.CheckMTState()
            c.CheckMTState()
            Assert.Contains("=name=SpeedLimit_bob=target-addresses=192.168.88.101=interface=all=max-limit=256000/512000=priority=7", Print("/queue/simple"))
            ConstMod.Users(0).PublicSetRx = 1024
            c.CheckMTState()
            Assert.Contains("=max-limit=256000/1024000=priority=7", Print("/queue/simple"))
            Assert.True(MT_Connected)
        Finally
            StopRouter(router)
        End Try
    End Sub

    ' An account removed at the router takes its comment along; the account moved up into its
    ' place keeps its own (none), so no note is given to its client.
    <Fact>
    Public Sub RemovedAccountTakesItsCommentAlong()
        Dim router = StartRouter("<Item menu=""/ppp/secret"" name=""a"" password=""1"" remote-address=""192.168.88.101"" disabled=""false"" />" &
                                 "<Item menu=""/ppp/secret"" name=""b"" password=""2"" remote-address=""192.168.88.102"" disabled=""false"" comment=""note-b"" />" &
                                 "<Item menu=""/ppp/secret"" name=""c"" password=""3"" remote-address=""192.168.88.103"" disabled=""false"" />")
        Try
            ConstMod.Users = {Client("a", "192.168.88.101", 2), Client("c", "192.168.88.103", 2)}
            ConnectState = 0
            Dim c As New MT_Controller
            c.CheckMTState()
            c.CheckMTState()
            MT_Worker.Send("/ppp/secret/remove", False) : MT_Worker.Send("=.id=*2", True) : MT_Worker.Read()
            ConnectState = 2 : UseMikroTikSync = True
            c.CheckMTState()
            Assert.DoesNotContain("name=b", Print("/ppp/secret"))
            Assert.NotEqual("note-b", ConstMod.Users(1).Prim)
        Finally
            StopRouter(router)
        End Try
    End Sub

    ' A failed login leaves the link down; the router tray icon's "Сообщение ошибки" shows why.
    <Fact>
    Public Sub WrongRouterPasswordLeavesMTDisconnectedAndTheErrorItemShowsWhy()
        Dim router = StartRouter("")
        Try
            MikroTikPass = "wrong"
            MT_Connected = True
            Dim c As New MT_Controller
            c.CheckMTState()
            Assert.False(MT_Connected)
            Assert.Contains("invalid user name or password", MT_ErrText)
            Assert.Null(MT_Worker)
            Dim Shown As Boolean = False
            Answer(Sub(m)
                       Shown = True : m.Close()
                   End Sub)
            Global.IxsaVik.My.MyProject.Forms.MainFRM.MTNotifyIcon.ContextMenuStrip.Items("СообщениеОшибкиToolStripMenuItem").PerformClick()
            Assert.True(Shown)
        Finally
            StopRouter(router)
        End Try
    End Sub
End Class
