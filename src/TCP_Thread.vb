Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' An agent connected to the agent server. UserIndex is its client in Users (-1 = not matched);
''' NeedReIndex asks for a new match after the user list changed (TIthread.GetUsers2.vb).
''' </summary>
Public Class TCP_Client
    Public Client As TcpClient
    Public IP As String = ""
    Public UserIndex As Integer = -1
    Public NeedReIndex As Boolean = True
    Public AgentVer As String = ""
    Public AgentCreationDate As Date
    Public Pending As String = ""
End Class

''' <summary>
''' Сервер агентов: TI speed Agent на ПК клиентов подключается на порт агентов (2477).
''' Сообщения в обе стороны заканчиваются на "//".
''' Агент -> сервер: "AGENT=версия|дата создания//", "NET_STAT//", "CARD=логин|пароль[|сумма]//".
''' Сервер -> агент: "CODE=код агента//" (Sys.AgentCode из Key.lic, пустой без лицензии агента),
''' "SPEED=SetRx|SetTx|CurRx|CurTx|Traffic//" (если не NoSendSpeed), "NET_STAT=...//",
''' "CARD=OK|текст//" или "CARD=ERR|текст//".
''' С UseWebCards тот же порт отвечает на GET /activate?card=&amp;pass= страницы carddirector.
''' </summary>
Public Class TCP_Thread
    Public Port As Integer = 2477
    Private Listener As TcpListener
    Private Shared CardLock As New Object

    ''' <summary>Starts listening on Port on its own thread; each agent gets a thread of its own.</summary>
    Public Sub Start()
        Try
            Listener = New TcpListener(IPAddress.Any, Port)
            Listener.Start()
            Dim Th As New Thread(AddressOf AcceptLoop)
            Th.IsBackground = True
            Th.Start()
        Catch ex As Exception
            BG_Worker.ErrToLog(ex, "Сервер агентов (порт " & Port & "): ")
        End Try
    End Sub

    Private Sub AcceptLoop()
        While True
            Try
                Dim Cl As New TCP_Client
                Cl.Client = Listener.AcceptTcpClient()
                Cl.IP = CType(Cl.Client.Client.RemoteEndPoint, IPEndPoint).Address.ToString
                SyncLock TCP_Clients
                    TCP_Clients.Add(Cl)
                End SyncLock
                Dim Th As New Thread(AddressOf ClientLoop)
                Th.IsBackground = True
                Th.Start(Cl)
            Catch ex As Exception
                Thread.Sleep(1000)
            End Try
        End While
    End Sub

    Private Sub ClientLoop(ByVal o As Object)
        Dim Cl As TCP_Client = o
        Dim Buf(8191) As Byte, Chars(8191) As Char
        Dim Dec As System.Text.Decoder = System.Text.Encoding.UTF8.GetDecoder
        Dim Text As String = "", P As Integer
        Dim LastSend As Date = Date.MinValue
        Try
            Dim St As NetworkStream = Cl.Client.GetStream
            While Cl.Client.Connected
                If St.DataAvailable Then
                    Dim N As Integer = St.Read(Buf, 0, Buf.Length)
                    If N <= 0 Then Exit While
                    Text &= New String(Chars, 0, Dec.GetChars(Buf, 0, N, Chars, 0))
                    ' A browser's request from the carddirector page.
                    If Text.StartsWith("GET ") Then
                        If Text.Contains(vbCrLf) Then WebCard(Cl, Text) : Exit While
                        Continue While
                    End If
                    P = Text.IndexOf("//")
                    While P >= 0
                        Command(Cl, Text.Substring(0, P))
                        Text = Text.Substring(P + 2)
                        P = Text.IndexOf("//")
                    End While
                ElseIf Cl.Client.Client.Poll(0, SelectMode.SelectRead) AndAlso Cl.Client.Available = 0 Then
                    Exit While
                End If

                If Cl.AgentVer <> "" And (Cl.NeedReIndex Or Cl.UserIndex < 0) Then Match(Cl)
                If Cl.UserIndex >= 0 And Not NoSendSpeed And (Now - LastSend).TotalMilliseconds >= Math.Max(RefreshTime, 1000) Then
                    LastSend = Now
                    Dim U As ClientInfo = Nothing
                    Try
                        U = Users(Cl.UserIndex)
                    Catch ex As Exception
                        Cl.NeedReIndex = True
                    End Try
                    If Not Cl.NeedReIndex Then Send(Cl, "SPEED=" & U.SetRx & "|" & U.SetTx & "|" & CInt(U.CurRx) & "|" & CInt(U.CurTx) & "|" & U.Traffic & "//")
                End If
                If Cl.Pending <> "" Then
                    Dim Msg As String
                    SyncLock Cl
                        Msg = Cl.Pending
                        Cl.Pending = ""
                    End SyncLock
                    Send(Cl, Msg)
                End If
                Thread.Sleep(50)
            End While
        Catch ex As Exception
        End Try

        Try
            SyncLock TCP_Clients
                TCP_Clients.Remove(Cl)
                If Cl.UserIndex >= 0 And Not TCP_Clients.Exists(Function(c) c.UserIndex = Cl.UserIndex) Then
                    Users(Cl.UserIndex).AgentConnected = False
                End If
            End SyncLock
            Cl.Client.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Command(ByVal Cl As TCP_Client, ByVal Msg As String)
        Dim P() As String = Split(Msg, "=", 2)
        Dim A() As String = Split(If(P.Length > 1, P(1), ""), "|")
        Select Case P(0).Trim(" "c, ControlChars.Cr, ControlChars.Lf).ToUpper
            Case "AGENT"
                Cl.AgentVer = A(0).Trim(" "c)
                If A.Length > 1 AndAlso IsDate(A(1)) Then Cl.AgentCreationDate = CDate(A(1))
                Match(Cl)
                Send(Cl, "CODE=" & Sys.AgentCode & "//")
            Case "NET_STAT"
                If Cl.UserIndex >= 0 Then Layout.GetNetStat2(Cl.UserIndex)
            Case "CARD"
                If A.Length > 1 Then Send(Cl, "CARD=" & ActivateCard(Cl.UserIndex, A(0), A(1), If(A.Length > 2, A(2).Trim, "")) & "//")
        End Select
    End Sub

    Private Function FindIP(ByVal IP As String) As Integer
        FindIP = -1
        If IsNothing(Users) Then Exit Function
        For i As Integer = 0 To Users.Length - 1
            If Users(i).IP = IP Then Return i
        Next
    End Function

    Private Sub Match(ByVal Cl As TCP_Client)
        Try
            Cl.NeedReIndex = False
            Cl.UserIndex = FindIP(Cl.IP)
            If Cl.UserIndex < 0 Then Exit Sub
            Users(Cl.UserIndex).AgentConnected = True
            Users(Cl.UserIndex).AgentVer = Cl.AgentVer
            Users(Cl.UserIndex).AgentCreationDate = Cl.AgentCreationDate
        Catch ex As Exception
            Cl.UserIndex = -1
        End Try
    End Sub

    Private Sub Send(ByVal Cl As TCP_Client, ByVal Text As String)
        Dim B() As Byte = System.Text.Encoding.UTF8.GetBytes(Text)
        SyncLock Cl.Client
            Cl.Client.GetStream.Write(B, 0, B.Length)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Sends Text to the agents connected from IP: at once on the caller's thread when Immediately,
    ''' otherwise with the agent's next pass.
    ''' </summary>
    Public Sub SendToTCPStream(ByVal Immediately As Boolean, ByVal IP As String, ByVal Text As String)
        Dim Cls() As TCP_Client
        SyncLock TCP_Clients
            Cls = TCP_Clients.FindAll(Function(c) c.IP = IP And c.AgentVer <> "").ToArray
        End SyncLock
        For Each Cl In Cls
            Try
                If Immediately Then
                    Send(Cl, Text)
                Else
                    SyncLock Cl
                        Cl.Pending &= Text
                    End SyncLock
                End If
            Catch ex As Exception
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Credits card Card/Pass to client Ind: "Дней" cards add their days once; other cards credit
    ''' Amount, no more than the card's balance CardPar2, or the whole balance when no Amount is given
    ''' or with FullCardActivate, and CardPar2 goes down by it. A negative Amount (MinysCards only)
    ''' moves money from the account onto the card. The first use marks the card (ActivateDate,
    ''' ClientName); it stays that client's until spent. The card is updated before the credit and
    ''' put back if the credit fails. Returns "OK|text" or "ERR|text".
    ''' </summary>
    Public Function ActivateCard(ByVal Ind As Integer, ByVal Card As String, ByVal Pass As String, Optional ByVal Amount As String = "") As String
        SyncLock CardLock
            Try
                If Ind < 0 Then Return "ERR|Клиент с вашим IP-адресом не найден!"
                If ConnectState <> ConnState.Ok Then Return "ERR|Нет подключения к серверу. Попробуйте позже!"
                Dim Name As String = Users(Ind).ClientName
                Dim C(,) As String = SQL.ReadSQL("SELECT CardPar2, MoneyType, ActivateDate, LinkedTo, ClientName FROM Cards WHERE CardLogin=? AND CardPassword=?", Card, Pass)
                If IsNothing(C) Then Return "ERR|Неверный номер или пароль карты!"
                Dim Days As Boolean = C(1, 0) = "Дней"
                If C(2, 0) <> "" AndAlso (Days OrElse C(4, 0) <> Name) Then Return "ERR|Карта уже активирована!"
                If C(3, 0) <> "" AndAlso C(3, 0).ToUpper <> ("" & Users(Ind).ClientGroup).ToUpper Then Return "ERR|Карта предназначена для другой группы!"
                Dim Sum As Double = CDbl(C(0, 0))
                If Amount <> "" And Not FullCardActivate And Not Days Then
                    If Not IsNumeric(Amount) OrElse CDbl(Amount) = 0 Then Return "ERR|Неверная сумма!"
                    If CDbl(Amount) < 0 And Not MinysCards Then Return "ERR|Отрицательное пополнение запрещено!"
                    Sum = Math.Min(CDbl(Amount), Sum)
                End If
                If Sum = 0 And Not Days Then Return "ERR|На карте не осталось средств!"
                Dim Rest As String = If(Days, C(0, 0), CStr(CDbl(C(0, 0)) - Sum))
                If IsNothing(SQL.ReadSQL("UPDATE Cards SET CardPar2=?, ActivateDate=?, ClientName=? WHERE CardLogin=? AND CardPassword=?", Rest, If(C(2, 0) = "", CStr(Now), C(2, 0)), Name, Card, Pass)) Then Return "ERR|Ошибка активации карты!"

                Dim Res As String
                If Days Then
                    Res = Layout.AddDays(CInt(C(0, 0)), New String() {Name}, True)
                    If Res = "Время успешно добавлено!" Then Return "OK|Карта активирована! Добавлено дней: " & C(0, 0)
                Else
                    Res = Layout.AddCash(New String() {Name}, CStr(Sum), True, "TI speed Director. Активация карты " & Card)
                    If Res = "Баланс полнен!" Then Return "OK|" & If(Sum > 0, "Баланс пополнен на ", "С баланса на карту перечислено ") & Math.Abs(Sum) & " " & C(1, 0) & ". Остаток на карте: " & Rest
                End If
                SQL.ReadSQL("UPDATE Cards SET CardPar2=?, ActivateDate=?, ClientName=? WHERE CardLogin=? AND CardPassword=?", C(0, 0), C(2, 0), C(4, 0), Card, Pass)
                Return "ERR|" & Res
            Catch ex As Exception
                Return "ERR|Ошибка активации карты!"
            End Try
        End SyncLock
    End Function

    ''' <summary>Answers the carddirector page: GET /activate?card=...&amp;pass=... (UseWebCards).</summary>
    Private Sub WebCard(ByVal Cl As TCP_Client, ByVal Req As String)
        Dim Ans As String = "ERR|WEB-активация карт отключена."
        Dim Url As String = Split(Req, " ")(1)
        If UseWebCards And Url.ToLower.StartsWith("/activate?") Then
            Dim Card As String = "", Pass As String = ""
            For Each Pr As String In Split(Url.Substring(10), "&")
                Dim KV() As String = Split(Pr, "=", 2)
                If KV.Length < 2 Then Continue For
                If KV(0) = "card" Then Card = Uri.UnescapeDataString(KV(1).Replace("+", " "))
                If KV(0) = "pass" Then Pass = Uri.UnescapeDataString(KV(1).Replace("+", " "))
            Next
            Ans = ActivateCard(FindIP(Cl.IP), Card, Pass)
        End If
        Send(Cl, "HTTP/1.0 200 OK" & vbCrLf & "Content-Type: text/html; charset=utf-8" & vbCrLf & "Connection: close" & vbCrLf & vbCrLf & _
             "<html><head><meta charset=""utf-8""><title>Активация карты</title></head><body><h3>" & Ans.Substring(Ans.IndexOf("|") + 1) & "</h3></body></html>")
    End Sub
End Class
