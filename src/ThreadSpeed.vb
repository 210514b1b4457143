Imports System.Net
Imports System.Threading

''' <summary>
''' Замер пропускной способности канала (вкладки настроек "Замер" и "Мониторинг"):
''' - канал в режиме 3 (UseAdaptiveLineBandwidth(CurLine) = 3): раз в час скачивает SpeedRequest
'''   и ставит ширину канала LineRx (LineTx в прежней пропорции к LineRx);
''' - MonitorSpeed: каждые MonitorSpeedPeriod минут скачивает MonitorSpeedRequest;
''' - InetCheck: раз в минуту проверяет, что Интернет отвечает, и пишет в лог смену состояния.
''' Каждый замер пишется строкой "дата || канал || N Кбит/сек." в ConfPath &amp; SpeedLog
''' (первая вкладка LogsForm).
''' </summary>
Public Class ThreadSpeed
    Public Const SpeedLog As String = "\SpdLine.log"
    Private LastMeasure As Date = Date.MinValue
    Private LastMonitor As Date = Date.MinValue
    Private LastInetCheck As Date = Date.MinValue
    Private InetOK As Boolean = True

    ''' <summary>Runs Check every 10 seconds on its own thread.</summary>
    Public Sub Start()
        Dim Th As New Thread(AddressOf Work)
        Th.IsBackground = True
        Th.Start()
    End Sub

    Private Sub Work()
        While True
            Check()
            Thread.Sleep(10000)
        End While
    End Sub

    Public Sub Check()
        Dim Rx As Integer
        Try
            If InetCheck And (Now - LastInetCheck).TotalMinutes >= 1 Then
                LastInetCheck = Now
                If InetAnswers() <> InetOK Then
                    InetOK = Not InetOK
                    BG_Worker.WriteToLog(If(InetOK, "Интернет снова доступен", "Интернет недоступен!"), True)
                End If
            End If

            If UseAdaptiveLineBandwidth(CurLine) = 3 And (Now - LastMeasure).TotalHours >= 1 Then
                LastMeasure = Now
                Rx = Measure(SpeedRequest)
                If Rx > 0 Then
                    If LineRx(CurLine) > 0 Then LineTx(CurLine) = CInt(CDbl(LineTx(CurLine)) * Rx / LineRx(CurLine)) Else LineTx(CurLine) = Rx
                    LineRx(CurLine) = Rx
                End If
            End If

            If MonitorSpeed And (Now - LastMonitor).TotalMinutes >= Math.Max(CInt(MonitorSpeedPeriod), 1) Then
                LastMonitor = Now
                Measure(MonitorSpeedRequest)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Downloads Url whole; returns Кбит/сек. and logs it, or -1 when it fails.</summary>
    Private Function Measure(ByVal Url As String) As Integer
        Try
            Dim Req As HttpWebRequest = WebRequest.Create(Url)
            Req.Timeout = 60000
            Req.CachePolicy = New Cache.RequestCachePolicy(Cache.RequestCacheLevel.NoCacheNoStore)
            Dim Sw As Stopwatch = Stopwatch.StartNew
            Dim Total As Long = 0, N As Integer
            Dim Buf(65535) As Byte
            Using Resp As WebResponse = Req.GetResponse, St As IO.Stream = Resp.GetResponseStream
                Do
                    N = St.Read(Buf, 0, Buf.Length)
                    Total += N
                Loop While N > 0
            End Using
            If Total = 0 Then Return -1
            Measure = CInt(Total * 8 / 1000 / Math.Max(Sw.Elapsed.TotalSeconds, 0.001))

            FileOpen(91, ConfPath & SpeedLog, OpenMode.Append, OpenAccess.Write, OpenShare.Shared)
            PrintLine(91, Date.Now & " || " & LinesName(CurLine) & " || " & Measure & " Кбит/сек.")
            FileClose(91)
        Catch ex As Exception
            FileClose(91)
            If Measure = 0 Then Return -1
        End Try
    End Function

    ''' <summary>True when the speed-test host answers HTTP at all.</summary>
    Private Function InetAnswers() As Boolean
        Try
            Dim Req As HttpWebRequest = WebRequest.Create(SpeedRequest)
            Req.Method = "HEAD"
            Req.Timeout = 15000
            Req.GetResponse.Close()
            Return True
        Catch ex As WebException
            Return Not IsNothing(ex.Response)
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
