' Stand-in for the speed agent ("TI speed Agent") that runs on client PCs and talks to the agent
' server (TCP_Thread) of the program on the agent port. It connects to 127.0.0.1, announces itself
' with its version and creation date, prints every message it receives, and sends a NET_STAT
' request or a card activation typed on its console. Messages end with "//".
'   Agent.exe [port]         (default 2477)
'   netstat                  -> NET_STAT//
'   card LOGIN PASSWORD [AMOUNT] -> CARD=LOGIN|PASSWORD[|AMOUNT]//
'   quit
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module Agent
    Sub Main(ByVal Args() As String)
        Dim Port As Integer = If(Args.Length > 0, CInt(Args(0)), 2477)
        Dim Cl As New TcpClient("127.0.0.1", Port)
        Dim St As NetworkStream = Cl.GetStream
        Dim Rd As New Thread(Sub() Receive(St))
        Rd.IsBackground = True
        Rd.Start()
        Send(St, "AGENT=1.0.0|" & Format(IO.File.GetLastWriteTime(Reflection.Assembly.GetExecutingAssembly.Location), "yyyy-MM-dd") & "//")
        Do
            Dim L As String = Console.ReadLine()
            If L Is Nothing OrElse L.Trim = "quit" Then Exit Do
            Dim W() As String = L.Trim.Split(" "c)
            If W(0) = "netstat" Then Send(St, "NET_STAT//")
            If W(0) = "card" And (W.Length = 3 Or W.Length = 4) Then Send(St, "CARD=" & W(1) & "|" & W(2) & If(W.Length = 4, "|" & W(3), "") & "//")
        Loop
        Cl.Close()
    End Sub

    Sub Send(ByVal St As NetworkStream, ByVal Text As String)
        Dim B() As Byte = Encoding.UTF8.GetBytes(Text)
        St.Write(B, 0, B.Length)
    End Sub

    Sub Receive(ByVal St As NetworkStream)
        Dim Buf(8191) As Byte, Chars(8191) As Char, Text As String = ""
        Dim Dec As Decoder = Encoding.UTF8.GetDecoder
        Try
            Do
                Dim N As Integer = St.Read(Buf, 0, Buf.Length)
                If N <= 0 Then Exit Do
                Text &= New String(Chars, 0, Dec.GetChars(Buf, 0, N, Chars, 0))
                Dim P As Integer = Text.IndexOf("//")
                While P >= 0
                    Console.WriteLine(Text.Substring(0, P))
                    Text = Text.Substring(P + 2)
                    P = Text.IndexOf("//")
                End While
            Loop
        Catch ex As Exception
        End Try
        Console.WriteLine("Соединение закрыто.")
        Environment.Exit(0)
    End Sub
End Module
