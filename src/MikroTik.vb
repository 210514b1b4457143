Imports System.Net.Sockets

''' <summary>
''' Client of the router's API over TCP: every word goes with its length prefix and a sentence
''' ends with an empty word. Read gives back each sentence as its words joined, e.g.
''' "!re=.id=*1=name=bob", which MT_Controller splits by "=".
''' A socket error sets MT_Connected = False and MT_ErrText.
''' </summary>
Public Class MikroTik
    Dim SrvIP As String
    Dim SrvPort As Integer
    Dim Client As TcpClient
    Dim Stream As NetworkStream

    Public Sub New(ByVal IP As String, ByVal Port As Integer)
        SrvIP = IP
        SrvPort = Port
    End Sub

    Public Function ConnectToMicroTik() As TcpClient
        Try
            Client = New TcpClient
            Client.Connect(SrvIP, SrvPort)
            Stream = Client.GetStream
            Return Client
        Catch ex As Exception
            SetError(ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Logs in as the router's API expects it: /login with =name= and =password=.
    ''' A !trap answer puts the router's message into MT_ErrText.
    ''' </summary>
    Public Function Login(ByVal User As String, ByVal Pass As String) As Boolean
        Send("/login", False)
        Send("=name=" & User, False)
        Send("=password=" & Pass, True)
        Dim Answer As List(Of String) = Read()
        For Each Sentence As String In Answer
            If Sentence.StartsWith("!trap") Or Sentence.StartsWith("!fatal") Then
                Dim Pos As Integer = Sentence.IndexOf("=message=")
                MT_ErrText = "MikroTik " & SrvIP & ": ошибка входа"
                If Pos >= 0 Then MT_ErrText &= " (" & Sentence.Substring(Pos + 9) & ")"
                Return False
            End If
        Next
        If Answer.Count = 0 Then Return False
        Return Answer(Answer.Count - 1).StartsWith("!done")
    End Function

    Public Sub Send(ByVal Word As String, ByVal EndOfSentence As Boolean)
        Try
            Dim Bytes() As Byte = System.Text.Encoding.Default.GetBytes(Word)
            Dim Buf As New List(Of Byte)(EncodeLength(Bytes.Length))
            Buf.AddRange(Bytes)
            If EndOfSentence Then Buf.Add(0)
            Stream.Write(Buf.ToArray, 0, Buf.Count)
        Catch ex As Exception
            SetError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads sentences up to and including the one that starts with !done. On a socket error the
    ''' sentences read so far come back and MT_Connected is False.
    ''' </summary>
    Public Function Read() As List(Of String)
        Dim Sentences As New List(Of String)
        Dim Sentence As New System.Text.StringBuilder
        Try
            Do
                Dim Word As String = ReadWord()
                If Word.Length > 0 Then
                    Sentence.Append(Word)
                Else
                    Sentences.Add(Sentence.ToString)
                    If Sentence.ToString.StartsWith("!done") Then Exit Do
                    Sentence.Length = 0
                End If
            Loop
        Catch ex As Exception
            SetError(ex)
        End Try
        Return Sentences
    End Function

    Public Sub Close()
        On Error Resume Next
        Stream.Close()
        Client.Close()
    End Sub

    Private Function ReadWord() As String
        Dim B As Integer = ReadByte()
        Dim Len As Long
        If (B And &H80) = 0 Then
            Len = B
        ElseIf (B And &HC0) = &H80 Then
            Len = ((B And &H3F) << 8) Or ReadByte()
        ElseIf (B And &HE0) = &HC0 Then
            Len = ((B And &H1F) << 16) Or (ReadByte() << 8) Or ReadByte()
        ElseIf (B And &HF0) = &HE0 Then
            Len = (CLng(B And &HF) << 24) Or (ReadByte() << 16) Or (ReadByte() << 8) Or ReadByte()
        Else
            Len = (CLng(ReadByte()) << 24) Or (ReadByte() << 16) Or (ReadByte() << 8) Or ReadByte()
        End If
        Dim Bytes(CInt(Len) - 1) As Byte
        Dim Got As Integer = 0
        While Got < Len
            Dim N As Integer = Stream.Read(Bytes, Got, CInt(Len) - Got)
            If N <= 0 Then Throw New System.IO.EndOfStreamException("соединение закрыто")
            Got += N
        End While
        Return System.Text.Encoding.Default.GetString(Bytes)
    End Function

    Private Function ReadByte() As Integer
        Dim B As Integer = Stream.ReadByte()
        If B < 0 Then Throw New System.IO.EndOfStreamException("соединение закрыто")
        Return B
    End Function

    Private Shared Function EncodeLength(ByVal Len As Integer) As Byte()
        If Len < &H80 Then Return {CByte(Len)}
        If Len < &H4000 Then Return {CByte((Len >> 8) Or &H80), CByte(Len And &HFF)}
        If Len < &H200000 Then Return {CByte((Len >> 16) Or &HC0), CByte((Len >> 8) And &HFF), CByte(Len And &HFF)}
        If Len < &H10000000 Then Return {CByte((Len >> 24) Or &HE0), CByte((Len >> 16) And &HFF), CByte((Len >> 8) And &HFF), CByte(Len And &HFF)}
        Return {CByte(&HF0), CByte((Len >> 24) And &HFF), CByte((Len >> 16) And &HFF), CByte((Len >> 8) And &HFF), CByte(Len And &HFF)}
    End Function

    Private Sub SetError(ByVal ex As Exception)
        MT_Connected = False
        MT_ErrText = "Нет связи с MikroTik " & SrvIP & ":" & CStr(SrvPort) & " (" & ex.Message & ")"
    End Sub
End Class
