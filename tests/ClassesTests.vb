Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

' LogsClass and ThreadSpeed on files in a temporary ConfPath.
Public Class ClassesTests
    Private ReadOnly Dir As String

    Public Sub New()
        TestEnv.Reset()
        Dir = ConfPath
    End Sub

    <Fact>
    Public Sub LogPastMaxLogSizeKeepsItsNewestLinesAndSmallLogStays()
        MaxLogSize = 1
        Dim big As New System.Text.StringBuilder
        For i As Integer = 1 To 60000
            big.Append("2024-01-01 || запись " & i & vbCrLf)
        Next
        File.WriteAllText(Path.Combine(Dir, "SpdDirect.log"), big.ToString)
        File.WriteAllText(Path.Combine(Dir, "Debug.log"), "x" & vbCrLf)

        Call New LogsClass().TrimLogs()

        Dim kept As String = File.ReadAllText(Path.Combine(Dir, "SpdDirect.log"))
        Assert.InRange(kept.Length, 1, 1048576)
        Assert.StartsWith("2024-01-01 || запись ", kept)
        Assert.EndsWith("запись 60000" & vbCrLf, kept)
        Assert.Equal("x" & vbCrLf, File.ReadAllText(Path.Combine(Dir, "Debug.log")))
    End Sub

    <Fact>
    Public Sub AdaptiveModeThreeSetsLineWidthFromDownload()
        ' Serves 100 KB in ten pieces 50 ms apart: at most 819.2 kbit in at least 0.5 s.
        Dim srv As New TcpListener(IPAddress.Loopback, 0)
        srv.Start()
        Dim t As New Thread(Sub()
                                Using c As TcpClient = srv.AcceptTcpClient(), st As NetworkStream = c.GetStream()
                                    Dim buf(4095) As Byte
                                    st.Read(buf, 0, buf.Length)
                                    Dim head() As Byte = Text.Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & "Content-Length: 102400" & vbCrLf & vbCrLf)
                                    st.Write(head, 0, head.Length)
                                    For i As Integer = 1 To 10
                                        Thread.Sleep(50)
                                        st.Write(New Byte(10239) {}, 0, 10240)
                                    Next
                                End Using
                            End Sub)
        t.Start()
        SpeedRequest = "http://127.0.0.1:" & CType(srv.LocalEndpoint, IPEndPoint).Port & "/random.jpg"
        CurLine = 0 : LinesName(0) = "Main"
        UseAdaptiveLineBandwidth(0) = 3 : LineRx(0) = 1000 : LineTx(0) = 500
        MonitorSpeed = False : InetCheck = False

        Call New ThreadSpeed().Check()
        t.Join() : srv.Stop()

        Assert.InRange(LineRx(0), 400, 1640)
        Assert.InRange(LineTx(0), LineRx(0) \ 2 - 1, LineRx(0) \ 2 + 1)
        Assert.Contains("Main || " & LineRx(0) & " Кбит/сек.", File.ReadAllText(Path.Combine(Dir, "SpdLine.log"), Text.Encoding.Default))
    End Sub
End Class
