' Keeps a router's PPP secrets, active sessions and simple speed queues in step with the
' application's client list by polling on a background loop. Go calls CheckMTState once per
' RefreshTime period. Each pass connects and logs in when needed, and from time to time reads the
' secrets into the Musr array and marks which of them are online. SyncTIandMTusers then matches
' those entries against Users by case-insensitive name, and SetMTLimits pushes the resulting
' speeds and priorities as queues. Each router exchange is a Send of command words followed by a
' read that waits for a reply ending in "!done", so sends and reads must stay paired in that
' order. Every method runs under On Error Resume Next, so a failing statement is skipped and the
' method goes on.
Imports System.Net.Sockets

Public Class MT_Controller
    ''' <summary>
    ''' One router PPP secret as held locally. The Prev fields keep the IP, rates and priority last
    ''' written to that user's queue, so SetMTLimits can tell when a change must be pushed.
    ''' </summary>
    Structure MTusers
        Dim Name As String
        Dim Pass As String
        Dim IP As String
        Dim Disabled As Boolean
        Dim isConnected As Boolean
        Dim SetRx As Integer
        Dim SetTx As Integer
        Dim PrevSetRx As Integer
        Dim PrevSetTx As Integer
        Dim Priority As Integer
        Dim PrevPriority As Integer
        Dim PrevIP As String
        Dim Comment As String
    End Structure

    ''' <summary>
    ''' Starts with one slot whose Name is Nothing, and the first secret parsed in ProcessMTanswer
    ''' fills that slot instead of growing the array.
    ''' </summary>
    Dim Musr(0) As MTusers
    ''' <summary>
    ''' Counts passes between full reads of secrets and sessions. Because it starts at 60, which is
    ''' at least 15, the first connected pass reads them.
    ''' </summary>
    Dim IntCounter As Integer = 60
    ''' <summary>
    ''' Socket returned by the connect call. CheckMTState reconnects when it reports that it is no
    ''' longer connected.
    ''' </summary>
    Dim MTtcpClient As TcpClient


    ''' <summary>
    ''' Runs forever and paces passes to RefreshTime milliseconds by subtracting the time the check
    ''' took. For example, RefreshTime 1000 and a 300 ms pass give a sleep of about 700 ms, and a
    ''' pass longer than the period starts the next one at once.
    ''' </summary>
    Public Sub Go()
        On Error Resume Next
        While True
            Dim PSTimer As DateTime = Now
            CheckMTState()
            Dim Timeout As Integer
            Dim CndTime As TimeSpan = Now - PSTimer
            If CndTime.TotalMilliseconds < RefreshTime Then
                Timeout = RefreshTime - (Now - PSTimer).TotalMilliseconds
                ' Sleeps only when more than 1 ms remains.
                If Timeout > 1 Then System.Threading.Thread.Sleep(Timeout)
            End If


        End While
    End Sub


    ''' <summary>
    ''' One poll pass. With no worker it connects, logs in and stops there. On later passes it reads
    ''' state, syncs and applies limits in that order, because syncing needs the secrets just read,
    ''' and limits need the speeds that sync copies in and the online flags read from active
    ''' sessions.
    ''' </summary>
    <STAThread()>
    Public Sub CheckMTState()
        On Error Resume Next
        If UseMikroTik = False Then Exit Sub

        If IsNothing(MT_Worker) Then
' Reached on first use, and by GoTo from the Else branch when the connected flag is down or the
' socket has dropped, so a lost link is rebuilt with a new worker.
GetNewConnection:
            If MikroTikSrvIP.Length = 0 Then Exit Sub
            MT_Worker = New MikroTik(MikroTikSrvIP, MTPort)
            MTtcpClient = MT_Worker.ConnectToMicroTik()

            ' No socket means the connect failed, and the pass ends without logging in.
            If IsNothing(MTtcpClient) Then Exit Sub

            ' A refused login drops the worker, so the next pass starts over from a new
            ' connection.
            If MT_Worker.Login(MikroTikLogin, MikroTikPass) = False Then
                MT_Connected = False
                MT_Worker.Close()
                MT_Worker = Nothing
                Exit Sub
            End If
            MT_Connected = True
            MT_ErrText = ""
        Else
            If MT_Connected = False Then GoTo GetNewConnection
            If Not IsNothing(MTtcpClient) Then If MTtcpClient.Connected = False Then GoTo GetNewConnection
            If MTDebug Then
                FileOpen(1, My.Application.Info.DirectoryPath & "\MTDebug.txt", OpenMode.Append)
                PrintLine(1, "Counter=" & CStr(IntCounter))
                FileClose(1)
            End If

            ' With ConnectState Ok the counter reaches 15 on every sixteenth pass: after a reset
            ' to 0, the next fifteen passes only increment it and the one after reads. While
            ' ConnectState is not Ok the counter is never reset, so secrets and sessions are
            ' re-read on every pass.
            If IntCounter >= 15 Then

                If ConnectState = ConnState.Ok Then IntCounter = 0
                ' Secrets must be read before active sessions, because ReadPPPACTIVE sets online
                ' flags on the Musr entries that ReadAnswer has just built or pruned.
                MT_Worker.Send("/ppp/secret/print", True)    'Read Users configs
                ReadAnswer("SECRETS")
                MT_Worker.Send("/ppp/active/print", True) ' Read Users who is logonned in System
                ReadPPPACTIVE()
            Else
                IntCounter += 1
            End If
            ' Runs on every pass, even between full reads, using the Musr array from the last
            ' read.
            SyncTIandMTusers()
            If MikroTikControlSpeed = True Then SetMTLimits()

        End If

    End Sub

    ''' <summary>
    ''' Collects one command's reply and hands each line to ProcessMTanswer under the Ans tag; this
    ''' is skipped when Ans is empty, as when only draining a reply. For "SECRETS" it then removes
    ''' local users that the router no longer lists.
    ''' </summary>
    <STAThread()>
    Public Sub ReadAnswer(ByVal Ans As String, Optional ByVal Name As String = "")
        On Error Resume Next
        Dim MTanswersList As New List(Of String)
        Dim MTanswerslist2 As List(Of String)
Reread:
        ' Reply lines can arrive over several reads, so they are appended until the last collected
        ' line starts with "!done". A dropped connection ends the method without processing
        ' anything.
        While True
            If MT_Connected = False Then Exit Sub
            MTanswerslist2 = MT_Worker.Read
            For Each Str2 As String In MTanswerslist2
                MTanswersList.Add(Str2)
            Next
            If IsNothing(MTanswersList) Then Exit Sub
            If IsNothing(MTanswersList(MTanswersList.Count - 1)) Then Exit Sub
            If Mid(MTanswersList(MTanswersList.Count - 1), 1, 5) <> "!done" Then
                If MTDebug Then
                    FileOpen(1, My.Application.Info.DirectoryPath & "\MTDebug.txt", OpenMode.Append)
                    PrintLine(1, "Reread!")
                    PrintLine(1, "ADinfo=" & Ans)
                    FileClose(1)
                End If
                System.Threading.Thread.Sleep(1)
                If MT_Connected = False Then Exit While
            Else
                Exit While
            End If

        End While
        If MT_Connected = False Then Exit Sub

        If MTDebug Then
            FileOpen(1, My.Application.Info.DirectoryPath & "\MTDebug.txt", OpenMode.Append)
            For Each str As String In MTanswersList
                ' Password values are masked before they are written to the debug file.
                PrintLine(1, System.Text.RegularExpressions.Regex.Replace(str, "=password=[^=]*", "=password=***"))
            Next
            FileClose(1)
        End If


        ' Ans.Length is used as a Boolean, so any non-zero length processes the lines.
        If Ans.Length Then
            For Each str As String In MTanswersList
                ProcessMTanswer(str, Ans, Name)
            Next
        End If

        If MTDebug Then
            FileOpen(1, My.Application.Info.DirectoryPath & "\MTDebug.txt", OpenMode.Append)
            PrintLine(1, "Action= " & Ans & vbCrLf & " NowUsers = " & CStr(Me.Musr.Length))
            FileClose(1)
        End If


        ' Pruning uses the full reply, so a secret missing from it is removed even if it was
        ' present on the previous read.
        If Ans = "SECRETS" Then ClearmUSRs(MTanswersList)

    End Sub

    ''' <summary>
    ''' Deletes each Musr entry whose name does not appear in the secrets reply. A line counts only
    ''' when its fourth part after splitting on "=" is "name". For example, "!re=.id=*1=name=bob"
    ''' splits into "!re", ".id", "*1", "name", "bob" and matches an entry named bob. The comparison
    ''' is case-sensitive, unlike the other name matches in this class.
    ''' </summary>
    Public Sub ClearmUSRs(ByVal CurUSRs As List(Of String))
        On Error Resume Next
        If IsNothing(Me.Musr) Then Exit Sub
        ' Walks from the end so that removing an entry does not shift the indices still to be
        ' visited.
        For iUSR = Me.Musr.Length - 1 To 0 Step -1
            Dim FndIt As Boolean = False
            For Each stUrs As String In CurUSRs
                Dim USRLine() As String
                USRLine = Split(stUrs, "=")
                If USRLine.Length > 3 Then
                    If USRLine(3) = "name" Then
                        If USRLine(4) = Me.Musr(iUSR).Name Then
                            FndIt = True
                            Exit For
                        End If

                    Else
                        Continue For
                    End If

                Else
                    Continue For
                End If

            Next
            If Not FndIt Then ClearMTUsr(iUSR)
        Next


    End Sub

    ''' <summary>
    ''' Removes entry i by copying each later entry one slot down, field by field, and then
    ''' shrinking the array by one. For example, with four entries and i = 1, entries 2 and 3 move
    ''' to 1 and 2 and the last slot is dropped.
    ''' </summary>
    Public Sub ClearMTUsr(ByVal i As Integer)
        On Error Resume Next
        If MTDebug Then
            FileOpen(1, My.Application.Info.DirectoryPath & "\MTDebug.txt", OpenMode.Append)
            PrintLine(1, "RemUSR=" & Me.Musr(i).Name)
            FileClose(1)
        End If
        For n = i To Me.Musr.Length - 2
            Me.Musr(n).Disabled = Me.Musr(n + 1).Disabled
            Me.Musr(n).IP = Me.Musr(n + 1).IP
            Me.Musr(n).isConnected = Me.Musr(n + 1).isConnected
            Me.Musr(n).Name = Me.Musr(n + 1).Name
            Me.Musr(n).Pass = Me.Musr(n + 1).Pass
            Me.Musr(n).PrevIP = Me.Musr(n + 1).PrevIP
            Me.Musr(n).PrevPriority = Me.Musr(n + 1).PrevPriority
            Me.Musr(n).PrevSetRx = Me.Musr(n + 1).PrevSetRx
            Me.Musr(n).PrevSetTx = Me.Musr(n + 1).PrevSetTx
            Me.Musr(n).Priority = Me.Musr(n + 1).Priority
            Me.Musr(n).SetRx = Me.Musr(n + 1).SetRx
            Me.Musr(n).SetTx = Me.Musr(n + 1).SetTx
            Me.Musr(n).Comment = Me.Musr(n + 1).Comment
        Next
        ' Removing the only entry leaves an empty array rather than the single blank slot the
        ' field starts with. Later secrets then grow it again from length zero.
        ReDim Preserve Me.Musr(Me.Musr.Length - 2)
    End Sub

    ''' <summary>
    ''' Reads the active-session reply and sets isConnected on each Musr entry. It is true when some
    ''' reply line carries both an .id and a name equal to the entry's name ignoring case, and false
    ''' otherwise.
    ''' </summary>
    <STAThread()>
    Public Sub ReadPPPACTIVE()
        On Error Resume Next
        Dim MTanswersList As List(Of String)
        Dim CurUSRs As New List(Of String)
        Dim USRLine() As String
Reread:
        While True
            If MT_Connected = False Then Exit Sub
            MTanswersList = MT_Worker.Read
            For Each tmpStr As String In MTanswersList
                CurUSRs.Add(tmpStr)
            Next
            ' Replies may come in several chunks, so they are accumulated until the last line
            ' starts with "!done". A lost connection ends the wait.
            If CurUSRs.Count < 1 OrElse Mid(CurUSRs(CurUSRs.Count - 1), 1, 5) <> "!done" Then
                If MT_Connected = False Then Exit Sub
            Else
                Exit While
            End If
        End While
        If IsNothing(MTanswersList) = True Then Exit Sub
        If IsNothing(MTanswersList(MTanswersList.Count - 1)) Then Exit Sub
        If Mid(MTanswersList(MTanswersList.Count - 1), 1, 5) <> "!done" Then
            System.Threading.Thread.Sleep(1)
            If MT_Connected = False Then Exit Sub
        End If
        If MTDebug Then
            FileOpen(1, My.Application.Info.DirectoryPath & "\MTDebug.txt", OpenMode.Append)
            PrintLine(1, "PPActive:")
            For Each str As String In CurUSRs
                PrintLine(1, str)
            Next
            FileClose(1)
        End If

        For i = 0 To Me.Musr.Length - 1

            For Each str As String In CurUSRs
                USRLine = Split(str, "=")
                Dim USRid As String = ""
                Dim USRNam As String = ""
                ' A line with no "=", such as a bare "!done", ends the scan for this user.
                If USRLine.Length < 2 Then Exit For
                ' Keys and values alternate after the split, so the part after ".id" or "name" is
                ' taken as its value.
                For m = 0 To USRLine.Length - 1
                    Select Case USRLine(m)
                        Case ".id"
                            USRid = USRLine(m + 1)
                        Case "name"
                            USRNam = USRLine(m + 1)
                    End Select
                Next
                ' Lines that lack either key are not session records and are skipped.
                If USRid.Length = 0 Or USRNam.Length = 0 Then Continue For
                If Me.Musr(i).Name.ToUpper = USRNam.ToUpper Then
                    Me.Musr(i).isConnected = True
                    ' Jumps past the reset so that a matched user keeps isConnected = True.
                    GoTo NextUsr
                End If
            Next
            Me.Musr(i).isConnected = False
NextUsr:
        Next
        If MTDebug Then
            FileOpen(1, My.Application.Info.DirectoryPath & "\MTDebug.txt", OpenMode.Append)
            PrintLine(1, "PPPActive_END")
            FileClose(1)
        End If


    End Sub

    ''' <summary>
    ''' Asks for the .id of each active session whose name equals Name. ReadAnswer then passes each
    ''' reply line to the "PPPDISACTIVE" branch, which removes those sessions. Only the last word of
    ''' the command is sent with True.
    ''' </summary>
    <STAThread()>
    Public Sub CheckConnections(ByVal Name As String)
        On Error Resume Next
        MT_Worker.Send("/ppp/active/print", False)
        MT_Worker.Send("?name=" & Name, False)
        MT_Worker.Send("=.proplist=.id", True)
        ReadAnswer("PPPDISACTIVE", Name)
    End Sub


    ''' <summary>
    ''' Applies one reply line according to ProcessedObs. "SECRETS" creates or updates a Musr entry
    ''' from the line's key/value pairs, and "PPPDISACTIVE" removes the active session whose id the
    ''' line carries.
    ''' </summary>
    <STAThread()>
    Private Sub ProcessMTanswer(ByVal Ans As String, ByVal ProcessedObs As String, ByVal ObjName As String)
        On Error Resume Next
        Dim Anw() As String
        If IsNothing(Ans) Then Exit Sub
        Select Case ProcessedObs
            Case "SECRETS"
                Dim UsrID As Integer = -1
                Dim UsrName As String = ""
                Anw = Split(Ans, "=")
                ' Fewer than three parts means the line carries no key/value pair, as with a bare
                ' "!done".
                If Anw.Length < 3 Then Exit Sub
                For i = 0 To Anw.Length - 1
                    ' Name is upper-cased only for the lookup; the stored Name is set below from
                    ' the raw value.
                    If Anw(i) = "name" Then UsrName = Anw(i + 1).ToUpper
                Next
                For i = 0 To Me.Musr.Length - 1
                    ' An entry with no Name is the blank initial slot, and jumping to GetId fills
                    ' the last slot without growing the array.
                    If IsNothing(Musr(i).Name) Then GoTo GetId
                    If Musr(i).Name.ToUpper = UsrName Then
                        UsrID = i
                        Exit For
                    End If
                Next
                If UsrID = -1 Then

                    ' ReDim to the old length adds exactly one slot. For example, length 3 becomes
                    ' 4 and the new user goes to index 3.
                    ReDim Preserve Musr(Musr.Length)
GetId:

                    ' Defaults apply only to new or blank entries, so an existing user keeps its
                    ' values for keys that this line lacks.
                    UsrID = Musr.Length - 1
                    'Set Default values
                    Musr(UsrID).Name = UsrName
                    Musr(UsrID).Pass = ""
                    Musr(UsrID).IP = ""
                    ' Priority 8 with PrevPriority 1 makes the two differ, so a new entry counts
                    ' as changed in SetMTLimits.
                    Musr(UsrID).Priority = 8
                    Musr(UsrID).PrevPriority = 1
                    Musr(UsrID).Comment = ""
                End If
                For i = 0 To Anw.Length - 1
                    Select Case Anw(i)
                        Case "name"
                            Musr(UsrID).Name = Anw(i + 1)
                        Case "password"
                            Musr(UsrID).Pass = Anw(i + 1)
                        Case "remote-address"
                            Musr(UsrID).IP = Anw(i + 1)
                        Case "disabled"
                            ' CBool parses the router's true/false text.
                            Musr(UsrID).Disabled = CBool(Anw(i + 1))
                        Case "comment"
                            Musr(UsrID).Comment = Anw(i + 1)
                    End Select
                Next
                ' PrevIP starts equal to IP when a user is first seen, so an IP change is detected
                ' only on later reads.
                If IsNothing(Musr(UsrID).PrevIP) Then Musr(UsrID).PrevIP = Musr(UsrID).IP


            Case "PPPDISACTIVE"
                Dim tmpans() As String = Split(Ans, "=")
                If tmpans.Length < 2 Then Exit Sub
                ' Reply lines from CheckConnections look like "!re=.id=*8", so part 1 is ".id" and
                ' part 2 is the session id sent to the remove command.
                If tmpans(1) = ".id" Then
                    ' The session is removed only when Name belongs to a client in Users.
                    For Each CrClnt As ClientInfo In Users
                        If ObjName.ToUpper = CrClnt.ClientName.ToUpper Then
                            MT_Worker.Send("/ppp/active/remove", False)
                            MT_Worker.Send("=.id=" & tmpans(2), True)
                            ' An empty tag drains the remove reply without processing it.
                            ReadAnswer("")
                            Exit For
                        End If
                    Next
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Takes each client's speed for SetMTLimits; with UseMikroTikSync it also adds, updates,
    ''' switches and deletes clients and secrets to match.
    ''' </summary>
    <STAThread()>
    Private Sub SyncTIandMTusers()
        On Error Resume Next
        ' Sync runs only while ConnectState is Ok.
        If ConnectState <> ConnState.Ok Then Exit Sub

        If IsNothing(Me.Musr) Then Exit Sub
        If IsNothing(Users) Then Exit Sub
        If MTDebug Then
            FileOpen(1, My.Application.Info.DirectoryPath & "\MTDebug.txt", OpenMode.Append)
            PrintLine(1, "SyncTIandMT:")
            FileClose(1)
        End If
        Dim UsrChanged As Boolean = False
        ' First pass: each router secret from index 0 up to MT_USR_LIM that has no client of the
        ' same name, ignoring case, is added through AddUser. With UseMikroTikSync off, the loop
        ' exits at once.
        For UsrID = 0 To Me.Musr.Length - 1
            If MT_USR_LIM < UsrID Or Not UseMikroTikSync Then Exit For
            Dim UsrExist As Boolean = False
            If IsNothing(Users) Then GoTo AddNewUser
            For NowUsr = 0 To Users.Length - 1
                If Musr(UsrID).Name.ToUpper = Users(NowUsr).ClientName.ToUpper Then UsrExist = True : Exit For
            Next
            If UsrExist Then Continue For
AddNewUser:
            AddUser(Musr(UsrID).Name, Musr(UsrID).IP, Musr(UsrID).Disabled)
            ' Any addition sets RefreshCount to 30 at the end.
            UsrChanged = True

        Next


        ' Second pass over Users. ID tracks the client's index so updates can be written back into
        ' the Users array, and clients past USR_LIM are not visited.
        Dim ID As Integer = -1
        For Each CrClnt As ClientInfo In Users
            ID += 1
            ' In Visual Basic a Dim without an initializer keeps its value between loop
            ' iterations, so the flag is reset explicitly for each client.
            Dim UsrFnd As Boolean
            If IsNothing(CrClnt.ClientName) Then Continue For
            If USR_LIM < ID Then Exit For
            UsrFnd = False
            Dim MtUsrID As Integer = 0
            ' For Each over structures yields copies, so changes go through Musr(MtUsrID), which
            ' the counter keeps equal to the current index.
            For Each AbUsr As MTusers In Musr
                If MT_USR_LIM < MtUsrID Then Exit For
                If CrClnt.ClientName.ToUpper = AbUsr.Name.ToUpper Then
                    'we have basicly same users Lets compare values
                    If AbUsr.IP.Length > 11 And UseMikroTikSync Then
                        ' A full update is triggered by an IP that differs from the router's, a
                        ' set second IP, MAC, logon, password or dial-in flag, or a non-empty
                        ' router comment that differs from the client's.
                        If (CrClnt.IP <> AbUsr.IP) Or (CrClnt.IP2 <> "0.0.0.0") Or (CrClnt.Mac <> "000000000000") Or (CrClnt.LogonName <> "") Or (CrClnt.Password <> "") Or (CrClnt.IsDialIn) Or ((AbUsr.Comment <> "") And (CrClnt.Prim <> AbUsr.Comment)) Then
                            Users(ID).IP = AbUsr.IP
                            Dim Setnames() As Integer
                            Dim SetValues() As Object
                            If TI2 = False Then
                                ' Attribute ids are paired by position with SetValues, so both
                                ' arrays must keep the same length and order.
                                Setnames = {2, 5, 6, 3, 75, 4}
                                ReDim SetValues(5)
                                SetValues(0) = AbUsr.IP
                                SetValues(1) = ""
                                SetValues(2) = ""
                                SetValues(3) = "0.0.0.0"
                                SetValues(4) = False
                                SetValues(5) = "000000000000"
                                If (AbUsr.Comment <> "") And (CrClnt.Prim <> AbUsr.Comment) Then
                                    ' Growing both arrays by one keeps them aligned when a note is
                                    ' appended.
                                    ReDim Preserve Setnames(Setnames.Length) 'Add Note To User
                                    ReDim Preserve SetValues(SetValues.Length)
                                    Setnames(Setnames.Length - 1) = 1
                                    SetValues(SetValues.Length - 1) = AbUsr.Comment
                                End If

                                Srv.APISetAttr(3, CrClnt.GUID, Setnames, SetValues, True)
                            Else
                                ' This branch sends the same values as a one-item UserList XML
                                ' document.
                                Dim sb As New Text.StringBuilder("")
                                Dim wr As Xml.XmlWriter = Xml.XmlWriter.Create(sb)
                                wr.WriteStartDocument()
                                wr.WriteStartElement("UserList")
                                wr.WriteStartElement("UserItem")
                                wr.WriteStartAttribute("DisplayName")
                                wr.WriteValue(CrClnt.ClientName)
                                wr.WriteEndAttribute()
                                wr.WriteStartAttribute("UserIPAddr")
                                wr.WriteValue(AbUsr.IP)
                                wr.WriteEndAttribute()
                                wr.WriteStartAttribute("LogonName")
                                wr.WriteValue("")
                                wr.WriteEndAttribute()
                                wr.WriteStartAttribute("Password")
                                wr.WriteValue("")
                                wr.WriteEndAttribute()
                                wr.WriteStartAttribute("UserIPAddr2")
                                wr.WriteValue("0.0.0.0")
                                wr.WriteEndAttribute()
                                wr.WriteStartAttribute("UserMAC")
                                wr.WriteValue("000000000000")
                                wr.WriteEndAttribute()
                                If (AbUsr.Comment <> "") And (CrClnt.Prim <> AbUsr.Comment) Then
                                    wr.WriteStartAttribute("Note")
                                    wr.WriteValue(AbUsr.Comment)
                                    wr.WriteEndAttribute()
                                End If
                                wr.WriteStartAttribute("DialInClient")
                                wr.WriteValue(0)
                                wr.WriteEndAttribute()

                                wr.WriteEndElement()
                                wr.WriteEndElement()
                                wr.WriteEndDocument()
                                wr.Flush()
                                Srv.APIInsertListXML(3, Nothing, sb.ToString)
                            End If
                            ' The local copy in Users is updated to match what was sent, so the
                            ' next pass sees no difference.
                            Users(ID).Prim = AbUsr.Comment
                            Users(ID).LogonName = ""
                            Users(ID).Password = ""
                            Users(ID).IP2 = "0.0.0.0"
                            Users(ID).Mac = "000000000000"
                            Users(ID).IP = AbUsr.IP
                        End If
                    End If
                    'Let put Speed rights

                    Musr(MtUsrID).SetRx = CrClnt.PublicSetRx
                    Musr(MtUsrID).SetTx = CrClnt.PublicSetTx
                    ' Priority is inverted and clamped to 1..8. For example, CurUsrPrior 2 gives
                    ' 7, 0 gives 9 and then 8, and 10 gives -1 and then 1.
                    Dim tmpSng As Integer = CrClnt.CurUsrPrior

                    tmpSng = (9 - tmpSng)
                    If tmpSng > 8 Then tmpSng = 8
                    If tmpSng < 1 Then tmpSng = 1
                    Musr(MtUsrID).Priority = tmpSng
                    UsrFnd = True


                    ' The secret is disabled for a client that is not activated, whose stop date
                    ' is less than a day away, whose start date is still ahead, or that is
                    ' blocked. Otherwise a disabled secret is enabled again. A command is sent
                    ' only when the router state differs.
                    If Not CrClnt.State = TazState.Activated Or ((CrClnt.StopDate - Date.Today).TotalDays < 1) Or (CrClnt.StartDate - Date.Today).TotalDays > 0 Or CrClnt.Blocked = True Then
                        If Not AbUsr.Disabled And UseMikroTikSync Then PausaOrStartUser(AbUsr.Name, 0)
                    Else
                        If AbUsr.Disabled And UseMikroTikSync Then PausaOrStartUser(AbUsr.Name, 1)
                    End If

                    Exit For
                End If
                MtUsrID += 1
            Next


            'We shall to delete user if even him no Mikrotik users list
            If Not UsrFnd And MTSyncAlg = 1 And CrClnt.ClientGroup = GroupToMTusers And UseMikroTikSync Then
                Dim str(0) As String
                str(0) = CrClnt.ClientName
                Layout.DeleteUsers(str, True)
            End If
        Next
        If UsrChanged Then RefreshCount = 30
        If MTDebug Then
            FileOpen(1, My.Application.Info.DirectoryPath & "\MTDebug.txt", OpenMode.Append)
            PrintLine(1, "SyncTIandMT_END")
            FileClose(1)
        End If

    End Sub

    ''' <summary>
    ''' State 0 disables the secret and then drops its live sessions through CheckConnections; any
    ''' other value enables it. Each command's reply is drained with ReadNull before the next
    ''' command is sent.
    ''' </summary>
    <STAThread()>
    Private Sub PausaOrStartUser(ByVal Name As String, ByVal State As Integer)
        On Error Resume Next
        If State = 0 Then
            MT_Worker.Send("/ppp/secret/disable", False)
            MT_Worker.Send("=numbers=" & Name, True)
            ReadNull()
            CheckConnections(Name)
        Else
            MT_Worker.Send("/ppp/secret/enable", False)
            MT_Worker.Send("=numbers=" & Name, True)
            ReadNull()
        End If

    End Sub

    ''' <summary>
    ''' Waits for the reply to the last command and discards it, logging it when debugging. Unlike
    ''' the other readers, it checks only the latest read for the "!done" line, not an accumulated
    ''' list.
    ''' </summary>
    <STAThread()>
    Public Sub ReadNull()
        On Error Resume Next
Reread:
        While True
            If MT_Connected = False Then Exit Sub

            Dim MTanswersList As List(Of String) = MT_Worker.Read
            If IsNothing(MTanswersList) Then Exit Sub
            If IsNothing(MTanswersList.Item(MTanswersList.Count - 1)) Then Exit Sub
            If Mid(MTanswersList(MTanswersList.Count - 1), 1, 5) <> "!done" Then
                System.Threading.Thread.Sleep(1)

                If MTDebug Then
                    FileOpen(1, My.Application.Info.DirectoryPath & "\MTDebug.txt", OpenMode.Append)
                    PrintLine(1, "RE read (readnull):")
                    For Each str As String In MTanswersList
                        PrintLine(1, str)
                    Next
                    FileClose(1)
                End If
                If MT_Connected = False Then Exit Sub
            Else
Finished:
                If MTDebug Then
                    FileOpen(1, My.Application.Info.DirectoryPath & "\MTDebug.txt", OpenMode.Append)
                    PrintLine(1, "Readnull:")
                    For Each str As String In MTanswersList
                        PrintLine(1, str)
                    Next
                    FileClose(1)
                End If
                Exit While
            End If
        End While
        Exit Sub
    End Sub
    ''' <summary>
    ''' Reads all simple queues, then handles each enabled Musr entry up to MT_USR_LIM. It creates a
    ''' queue named "SpeedLimit_" plus the user's name when none exists, or updates it when the user
    ''' is online and the IP, rates or priority differ from what was last sent.
    ''' </summary>
    <STAThread()>
    Private Sub SetMTLimits()
        On Error Resume Next
        If Not MT_Connected = True Then Exit Sub
        If MTDebug Then
            FileOpen(1, My.Application.Info.DirectoryPath & "\MTDebug.txt", OpenMode.Append)
            PrintLine(1, "Limits:")
            FileClose(1)
        End If
        MT_Worker.Send("/queue/simple/print", True)
        Dim MTanswersList As New List(Of String)
        Dim MTanswerslist2 As List(Of String)
        ' Chunks are accumulated until the final line starts with "!done".
        While True
            MTanswerslist2 = MT_Worker.Read
            For Each Str2 As String In MTanswerslist2
                MTanswersList.Add(Str2)
            Next
            If IsNothing(MTanswersList) Then Exit Sub
            If IsNothing(MTanswersList(MTanswersList.Count - 1)) Then Exit Sub

            If MTanswersList.Count < 1 Then
                If MT_Connected = False Then Exit Sub
            ElseIf Mid(MTanswersList(MTanswersList.Count - 1), 1, 5) <> "!done" Then
                System.Threading.Thread.Sleep(1)
                If MT_Connected = False Then Exit Sub
            Else
                Exit While
            End If
        End While
        If MTDebug Then
            FileOpen(1, My.Application.Info.DirectoryPath & "\MTDebug.txt", OpenMode.Append)
            PrintLine(1, "Redy to Set Limits. Users=" & CStr(Me.Musr.Length))
            PrintLine(1, "Retraiving Speed Limits...")
            For Each str As String In MTanswersList
                PrintLine(1, str)
            Next
            FileClose(1)
        End If
        Dim ID As Integer = -1
        For Each Usr As MTusers In Musr
            ID += 1
            If MT_USR_LIM < ID Then Continue For
            ' Disabled users are neither given a queue nor have one updated.
            If Usr.Disabled = True Then Continue For
            Dim LimitFound As Boolean = False
            Dim LimitId As String = ""
            For Each Limit As String In MTanswersList
                ' The queue id and name are taken by position. For example,
                ' "!re=.id=*3=name=SpeedLimit_bob" splits so that part 2 is "*3" and part 4 is the
                ' name.
                Dim tmpSTR() As String = Split(Limit, "=")
                If tmpSTR.Length > 3 Then
                    If tmpSTR(4) = "SpeedLimit_" & Usr.Name Then
                        LimitFound = True
                        LimitId = tmpSTR(2)
                        Exit For
                    End If
                End If
            Next
            If MTDebug Then
                FileOpen(1, My.Application.Info.DirectoryPath & "\MTDebug.txt", OpenMode.Append)
                PrintLine(1, "Limits (" & CStr(Usr.SetTx) & "/" & CStr(Usr.SetRx) & ")")
                PrintLine(1, "As Connection = " & CStr(Usr.isConnected))
                PrintLine(1, "Limits Is Present = " & CStr(LimitFound))
                For Each Limit As String In MTanswersList
                    PrintLine(1, "SpdLimt = " & Limit)
                Next
                FileClose(1)
            End If

            If LimitFound = False Then 'Lets Set New Limit
NewLimit:
                If MTDebug Then
                    FileOpen(1, My.Application.Info.DirectoryPath & "\MTDebug.txt", OpenMode.Append)
                    PrintLine(1, "Creating Speed limit to " & Usr.Name)
                    FileClose(1)
                End If

                ' New queues are created whether or not the user is online.
                MT_Worker.Send("/queue/simple/add", False)
                MT_Worker.Send("=name=SpeedLimit_" & Usr.Name, False)
                MT_Worker.Send("=target-addresses=" & Usr.IP, False)
                MT_Worker.Send("=interface=all", False)
                'Here Set Up Speed limit
                MT_Worker.Send("=max-limit=" & CStr(Usr.SetTx * 1000) & "/" & CStr(Usr.SetRx * 1000), False)
                ' The priority word ends the command. The rates above are sent multiplied by 1000,
                ' transmit first, so SetTx 512 and SetRx 256 give 512000/256000.
                MT_Worker.Send("=priority=" & CStr(Usr.Priority), True)
                ' Recording what was sent lets later passes skip the update until something
                ' changes.
                Me.Musr(ID).PrevIP = Me.Musr(ID).IP
                Me.Musr(ID).PrevSetRx = Me.Musr(ID).SetRx
                Me.Musr(ID).PrevSetTx = Me.Musr(ID).SetTx
                Me.Musr(ID).PrevPriority = Me.Musr(ID).Priority
                ReadNull()
            Else
                ' Existing queues are changed only for online users. An offline user's changes
                ' wait until the user connects, because the Prev values stay behind.
                If Usr.isConnected Then
                    If (Usr.PrevSetRx <> Usr.SetRx) Or (Usr.PrevSetTx <> Usr.SetTx) Or (Usr.PrevPriority <> Usr.Priority) Or (Usr.PrevIP <> Usr.IP) Then
Changey:
                        If MTDebug Then
                            FileOpen(1, My.Application.Info.DirectoryPath & "\MTDebug.txt", OpenMode.Append)
                            PrintLine(1, "Changing Speed limit to " & Usr.Name & " (" & CStr(Usr.SetTx) & "/" & CStr(Usr.SetRx) & ")")
                            FileClose(1)
                        End If
                        'Here Set Up Speed limit
                        MT_Worker.Send("/queue/simple/set", False)
                        MT_Worker.Send("=.id=" & LimitId, False)
                        MT_Worker.Send("=target-addresses=" & Usr.IP, False)
                        MT_Worker.Send("=max-limit=" & CStr(Usr.SetTx * 1000) & "/" & CStr(Usr.SetRx * 1000), False)
                        MT_Worker.Send("=priority=" & CStr(Usr.Priority), True)
                        ReadNull()
                        Me.Musr(ID).PrevIP = Me.Musr(ID).IP
                        Me.Musr(ID).PrevSetRx = Me.Musr(ID).SetRx
                        Me.Musr(ID).PrevSetTx = Me.Musr(ID).SetTx
                        Me.Musr(ID).PrevPriority = Me.Musr(ID).Priority
                    End If
                End If
            End If


        Next

    End Sub

    ''' <summary>
    ''' Creates a client for a router secret in the group named GroupToMTusers, with the given IP
    ''' and a state of 1 when Disabled and 2 otherwise. TI2 decides which of the two paths is used.
    ''' </summary>
    Private Sub AddUser(ByVal Name As String, ByVal IP As String, ByVal Disabled As Boolean)
        On Error Resume Next
        Dim ChooseState As Integer = 2
        If Disabled = True Then ChooseState = 1

        If Not TI2 Then
            Dim Setnames() As Integer
            Dim SetValues() As String

            Dim RetVal = Nothing
            Dim Groups As String = ""

            ' Each returned item is read as a pair: element 0 is compared with the group name
            ' ignoring case, and element 1 is taken as the group value. With no match, the user is
            ' added with an empty group.
            RetVal = Srv.ApiGetBillProp(2, "")
            For Each str1 As Object In RetVal
                If str1(0).ToString.ToUpper = GroupToMTusers.ToUpper Then Groups = str1(1) : Exit For
            Next


            Srv.APIAddUser("", Name, Groups)

            ReDim Setnames(0)
            ReDim SetValues(0)
            Setnames(0) = 2
            SetValues(0) = IP
            ' The attribute is set by the user's name right after the user is added.
            Srv.APISetAttr(3, Name, Setnames, SetValues, True)

            Srv.APISetUserState(Name, Nothing, ChooseState, "", "")
        Else
            Dim HLStr As String = Srv.GetList(2, Nothing, Nothing, 5)
            Dim xHL As New Xml.XmlDocument
            xHL.LoadXml(HLStr)
            Dim ugNodes As Xml.XmlNodeList = xHL.SelectNodes("/UserGroupList/UserGroupItem")
            Dim Group As String = ""
            ' The group is matched by DisplayName ignoring case and its GUID is used. With no
            ' match, Group stays empty.
            For Each Node In ugNodes
                If Node.Attributes.GetNamedItem("DisplayName").Value.ToString.ToUpper = GroupToMTusers.ToUpper Then Group = Node.Attributes.GetNamedItem("GUID").Value : Exit For
            Next
            Dim sb As New Text.StringBuilder("")
            Dim wr As Xml.XmlWriter = Xml.XmlWriter.Create(sb)
            wr.WriteStartDocument()
            wr.WriteStartElement("UserList")
            wr.WriteStartElement("UserItem")
            wr.WriteStartAttribute("DisplayName")
            wr.WriteValue(Name)
            wr.WriteEndAttribute()
            wr.WriteStartAttribute("Group")
            wr.WriteValue(Group)
            wr.WriteEndAttribute()
            wr.WriteStartAttribute("BillState")
            wr.WriteValue(ChooseState)
            wr.WriteEndAttribute()
            wr.WriteStartAttribute("UserIPAddr")
            wr.WriteValue(IP)
            wr.WriteEndAttribute()
            wr.WriteEndElement()
            wr.WriteEndElement()
            wr.WriteEndDocument()
            wr.Flush()

            ' The single-item UserList document carries name, group, state and IP in one insert.
            Srv.APIInsertListXML(3, Nothing, sb.ToString)

        End If


    End Sub

End Class
