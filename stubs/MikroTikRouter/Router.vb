' Stands in for the MikroTik router's API (RouterOS API over TCP, port 8728) that IxsaVik's
' MT_Controller talks to. It listens on 127.0.0.1, speaks the API's framing (each word with its
' length prefix of 1 to 5 bytes, a sentence ended by an empty word), checks /login (=name=,
' =password=) against the user and password of its data file, and keeps the entries of
' /ppp/secret, /ppp/active and /queue/simple loaded from that file. It changes them on
' print/add/set/remove/enable/disable and answers !re, !done and !trap as the router does.
' The entries live in memory only: the data file is read once at start and never written.
'
' Start:  mono MikroTikRouter.exe [port] [data file]
'         port defaults to 8728 (0 takes a free port); the data file defaults to router.xml beside
'         the program. The first line written is "Listening on 127.0.0.1:<port>".
' Data file (XML):
'   <Router user="admin" password="admin">
'     <Item menu="/ppp/secret" name="bob" password="1" remote-address="192.168.88.10" disabled="false" comment="" />
'     <Item menu="/ppp/active" name="bob" service="pppoe" address="192.168.88.10" />
'     <Item menu="/queue/simple" name="SpeedLimit_bob" target-addresses="192.168.88.10" max-limit="1000/1000" priority="8" />
'   </Router>
' Each attribute of an Item except menu is one property of the entry; print lists them in file
' order after the entry's .id (=.id=*1, *2, ... given at load and on add).
Imports System.Net
Imports System.Net.Sockets
Imports System.Xml

Module Router
    ReadOnly Menus() As String = {"/ppp/secret", "/ppp/active", "/queue/simple"}
    Dim Doc As New XmlDocument
    Dim NextId As Integer = 1

    Sub Main(ByVal Args() As String)
        Dim Port As Integer = 8728
        Dim DataFile As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "router.xml")
        If Args.Length > 0 Then Port = CInt(Args(0))
        If Args.Length > 1 Then DataFile = Args(1)
        Doc.Load(DataFile)
        For Each Item As XmlElement In Doc.DocumentElement.SelectNodes("Item")
            Item.SetAttribute("id", NewId())
        Next
        Dim Listener As New TcpListener(IPAddress.Loopback, Port)
        Listener.Start()
        Console.WriteLine("Listening on 127.0.0.1:" & CType(Listener.LocalEndpoint, IPEndPoint).Port)
        Do
            Dim T As New Threading.Thread(AddressOf Serve)
            T.IsBackground = True
            T.Start(Listener.AcceptTcpClient())
        Loop
    End Sub

    Function NewId() As String
        NewId = "*" & Hex(NextId)
        NextId += 1
    End Function

    ' One API session: a sentence in, its reply out, until the client goes away.
    Sub Serve(ByVal O As Object)
        Dim Client As TcpClient = O
        Dim S As NetworkStream = Client.GetStream
        Dim LoggedIn As Boolean = False
        Try
            Do
                Dim Words As List(Of String) = ReadSentence(S)
                If Words.Count = 0 Then Continue Do
                Dim Reply As New List(Of String())
                SyncLock Doc
                    If Words(0) = "/login" Then
                        Dim A = WordArgs(Words)
                        LoggedIn = A.ContainsKey("name") AndAlso A.ContainsKey("password") AndAlso
                            A("name") = Doc.DocumentElement.GetAttribute("user") AndAlso A("password") = Doc.DocumentElement.GetAttribute("password")
                        If Not LoggedIn Then Reply.Add({"!trap", "=message=invalid user name or password (6)"})
                        Reply.Add({"!done"})
                    ElseIf Not LoggedIn Then
                        Reply.Add({"!fatal", "not logged in"})
                    Else
                        Execute(Words, Reply)
                    End If
                End SyncLock
                WriteReply(S, Reply)
                If Reply(0)(0) = "!fatal" Then Exit Do
            Loop
        Catch
        End Try
        Client.Close()
    End Sub

    ' The =key=value words of a sentence.
    Function WordArgs(ByVal Words As List(Of String)) As Dictionary(Of String, String)
        Dim D As New Dictionary(Of String, String)
        For Each W As String In Words
            If W.StartsWith("=") Then
                Dim P As Integer = W.IndexOf("=", 1)
                If P < 0 Then D(W.Substring(1)) = "" Else D(W.Substring(1, P - 1)) = W.Substring(P + 1)
            End If
        Next
        Return D
    End Function

    Function Prop(ByVal Item As XmlElement, ByVal Key As String) As String
        If Key = ".id" Then Return Item.GetAttribute("id")
        If Item.HasAttribute(Key) Then Return Item.GetAttribute(Key)
        Return Nothing
    End Function

    Sub Execute(ByVal Words As List(Of String), ByVal Reply As List(Of String()))
        Dim Cut As Integer = Words(0).LastIndexOf("/")
        Dim Menu As String = Words(0).Substring(0, Math.Max(Cut, 0))
        Dim Verb As String = Words(0).Substring(Cut + 1)
        If Array.IndexOf(Menus, Menu) < 0 Then
            Reply.Add({"!trap", "=message=no such command prefix"})
            Reply.Add({"!done"})
            Exit Sub
        End If
        Dim A = WordArgs(Words)
        Dim Items As New List(Of XmlElement)
        For Each Item As XmlElement In Doc.DocumentElement.SelectNodes("Item")
            If Item.GetAttribute("menu") = Menu Then Items.Add(Item)
        Next
        ' Entries named by =.id= or =numbers= (ids or names, comma separated).
        Dim Chosen As New List(Of XmlElement)
        Dim Wanted As String = If(A.ContainsKey(".id"), A(".id"), If(A.ContainsKey("numbers"), A("numbers"), ""))
        For Each N As String In Wanted.Split(","c)
            For Each Item As XmlElement In Items
                If N.Length > 0 And (Prop(Item, ".id") = N Or Prop(Item, "name") = N) Then Chosen.Add(Item)
            Next
        Next
        A.Remove(".id") : A.Remove("numbers")
        Select Case Verb
            Case "print"
                Dim PropList() As String = Nothing
                If A.ContainsKey(".proplist") Then PropList = A(".proplist").Split(","c)
                For Each Item As XmlElement In Items
                    Dim Match As Boolean = True
                    For Each W As String In Words
                        If W.StartsWith("?") Then
                            Dim P As Integer = W.IndexOf("=")
                            If P < 0 Then
                                Match = Match And Prop(Item, W.Substring(1)) IsNot Nothing
                            Else
                                Match = Match And Prop(Item, W.Substring(1, P - 1)) = W.Substring(P + 1)
                            End If
                        End If
                    Next
                    If Not Match Then Continue For
                    Dim Sentence As New List(Of String) From {"!re"}
                    Dim Keys As New List(Of String) From {".id"}
                    For Each At As XmlAttribute In Item.Attributes
                        If At.Name <> "menu" And At.Name <> "id" Then Keys.Add(At.Name)
                    Next
                    For Each K As String In Keys
                        If PropList Is Nothing OrElse Array.IndexOf(PropList, K) >= 0 Then Sentence.Add("=" & K & "=" & Prop(Item, K))
                    Next
                    Reply.Add(Sentence.ToArray)
                Next
                Reply.Add({"!done"})
            Case "add"
                If A.ContainsKey("name") AndAlso Items.Exists(Function(I) Prop(I, "name") = A("name")) Then
                    Reply.Add({"!trap", "=message=failure: already have such name"})
                    Reply.Add({"!done"})
                    Exit Sub
                End If
                Dim Item As XmlElement = Doc.CreateElement("Item")
                Item.SetAttribute("menu", Menu)
                Item.SetAttribute("id", NewId())
                For Each KV In A
                    Item.SetAttribute(KV.Key, KV.Value)
                Next
                If Menu <> "/ppp/active" And Not Item.HasAttribute("disabled") Then Item.SetAttribute("disabled", "false")
                Doc.DocumentElement.AppendChild(Item)
                Reply.Add({"!done", "=ret=" & Prop(Item, ".id")})
            Case "set", "remove", "enable", "disable"
                If Chosen.Count = 0 Then
                    Reply.Add({"!trap", "=message=no such item"})
                    Reply.Add({"!done"})
                    Exit Sub
                End If
                For Each Item As XmlElement In Chosen
                    Select Case Verb
                        Case "set"
                            For Each KV In A
                                Item.SetAttribute(KV.Key, KV.Value)
                            Next
                        Case "remove"
                            Item.ParentNode.RemoveChild(Item)
                        Case Else
                            Item.SetAttribute("disabled", If(Verb = "disable", "true", "false"))
                    End Select
                Next
                Reply.Add({"!done"})
            Case Else
                Reply.Add({"!trap", "=message=no such command"})
                Reply.Add({"!done"})
        End Select
    End Sub

    Function ReadSentence(ByVal S As NetworkStream) As List(Of String)
        ReadSentence = New List(Of String)
        Do
            Dim B As Long = ReadB(S), Len As Long
            If (B And &H80) = 0 Then
                Len = B
            ElseIf (B And &HC0) = &H80 Then
                Len = ((B And &H3F) << 8) Or ReadB(S)
            ElseIf (B And &HE0) = &HC0 Then
                Len = ((B And &H1F) << 16) Or (ReadB(S) << 8) Or ReadB(S)
            ElseIf (B And &HF0) = &HE0 Then
                Len = ((B And &HF) << 24) Or (ReadB(S) << 16) Or (ReadB(S) << 8) Or ReadB(S)
            Else
                Len = (ReadB(S) << 24) Or (ReadB(S) << 16) Or (ReadB(S) << 8) Or ReadB(S)
            End If
            If Len = 0 Then Exit Do
            Dim Buf(CInt(Len) - 1) As Byte
            For I As Integer = 0 To Buf.Length - 1
                Buf(I) = ReadB(S)
            Next
            ReadSentence.Add(System.Text.Encoding.Default.GetString(Buf))
        Loop
    End Function

    Function ReadB(ByVal S As NetworkStream) As Long
        ReadB = S.ReadByte()
        If ReadB < 0 Then Throw New IO.EndOfStreamException
    End Function

    Sub WriteReply(ByVal S As NetworkStream, ByVal Reply As List(Of String()))
        Dim Out As New IO.MemoryStream
        For Each Sentence As String() In Reply
            For Each W As String In Sentence
                Dim Bytes() As Byte = System.Text.Encoding.Default.GetBytes(W)
                Dim L As Long = Bytes.Length
                If L < &H80 Then
                    Out.WriteByte(L)
                ElseIf L < &H4000 Then
                    Out.WriteByte((L >> 8) Or &H80) : Out.WriteByte(L And &HFF)
                ElseIf L < &H200000 Then
                    Out.WriteByte((L >> 16) Or &HC0) : Out.WriteByte((L >> 8) And &HFF) : Out.WriteByte(L And &HFF)
                ElseIf L < &H10000000 Then
                    Out.WriteByte((L >> 24) Or &HE0) : Out.WriteByte((L >> 16) And &HFF) : Out.WriteByte((L >> 8) And &HFF) : Out.WriteByte(L And &HFF)
                Else
                    Out.WriteByte(&HF0) : Out.WriteByte((L >> 24) And &HFF) : Out.WriteByte((L >> 16) And &HFF) : Out.WriteByte((L >> 8) And &HFF) : Out.WriteByte(L And &HFF)
                End If
                Out.Write(Bytes, 0, Bytes.Length)
            Next
            Out.WriteByte(0)
        Next
        S.Write(Out.ToArray, 0, CInt(Out.Length))
    End Sub
End Module
