Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

' The agent server (TCP_Thread) on a free loopback port; the test plays the agent on 127.0.0.1.
Public Class AgentTests
    Private ReadOnly Server As New TCP_Thread

    Public Sub New()
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Server.Port = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Server.Start()
        TCP_Worker = Server
        Users = {Client("Petrov", "10.0.0.7"), Client("Ivanov", "127.0.0.1")}
    End Sub

    Private Shared Function Client(ByVal name As String, ByVal ip As String) As ConstMod.ClientInfo
        Dim c As New ConstMod.ClientInfo
        c.ClientName = name : c.IP = ip : c.ClientGroup = "Office" : c.SetRx = 512 : c.SetTx = 256
        Return c
    End Function

    Private Function Connect(ByVal hello As String) As NetworkStream
        Dim st As NetworkStream = New TcpClient("127.0.0.1", Server.Port).GetStream()
        st.ReadTimeout = 5000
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

    <Fact>
    Public Sub SendToTCPStreamReachesTheAgentAtThatIP()
        NoSendSpeed = True
        Dim st As NetworkStream = Connect("AGENT=2.5|2024-03-01//")
        WaitUntil(Function() Users(1).AgentConnected)
        Server.SendToTCPStream(True, "127.0.0.1", "NET_STAT=1.2.3.4:80|//")
        Assert.Equal("NET_STAT=1.2.3.4:80|", WaitFor(st, "NET_STAT="))
    End Sub
End Class
