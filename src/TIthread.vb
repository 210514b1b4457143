' Runs a background worker's work against the traffic server: appending log lines, polling for F1
' to open help, logging on, loading the client and group lists into the shared Users array, and
' writing per-client speed limits back. GetUsersTI2 fetches both lists, reconciles MonitorGroups,
' then fills or appends entries through GETUSR2 and drops clients that are no longer listed or
' monitored. The first time WriteLimits overwrites a client's limits, it saves the server's own
' values in ServerLimits, so SetTILimits can restore them while ConnectState is still Ok. Each log
' writer opens, writes and closes VB file number 2 within one call.
Imports System.Runtime.CompilerServices
Imports System.Threading

Partial Public Class TIthread
    Private _p1 As Object
    ''' <summary>
    ''' Holds whether F1 was down at the previous poll, so holding the key starts only one help
    ''' thread.
    ''' </summary>
    Dim F1Down As Boolean = 0
    <MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.NoOptimization)>
    <STAThread>
    Private Sub WriteError(ByVal Ex As ErrObject)
        ' Any failure while opening or writing is swallowed, so logging never throws into the
        ' caller.
        On Error Resume Next
        If WriteLogs = False Then Exit Sub
        FileOpen(2, ConfPath & LogSuffix, OpenMode.Append, OpenAccess.Write, OpenShare.Shared)
        ' The entry names SrvIp and the error's Description, then the full ErrObject text.
        ' GetUsersTI2 calls this through BG_Worker when the client list cannot be fetched.
        PrintLine(2, Date.Now & " || " & "Потеряно подключения к серверу" & " " & SrvIp & " (" & Ex.Description & ")")
        PrintLine(2, "Дополнительные сведения ошибки: " & vbNewLine & Ex.ToString)
        PrintLine(2, vbNewLine)
        FileClose(2)
    End Sub
    <MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.NoOptimization)>
    <STAThread>
    Sub WriteAction(ByVal Usr As String, ByVal Msg As String)
        ' Unlike the other writers, this one ignores WriteLogs, so Actions.log always gets the
        ' "user||time||message" line.
        On Error Resume Next
        FileOpen(2, ConfPath & "\Actions.log", OpenMode.Append, OpenAccess.Write, OpenShare.Shared)
        PrintLine(2, Usr & "||" & Date.Now & "||" & Msg)
        FileClose(2)
    End Sub
    <MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.NoOptimization)>
    <STAThread>
    Sub WriteToLog(ByVal Msg As String, Optional ByVal Ignore As Boolean = False)
        On Error Resume Next
        ' Passing Ignore = True writes the entry even when logging is switched off. ConnectToSrv2
        ' uses the default, so its connect errors appear only when WriteLogs is on.
        If WriteLogs = False And Ignore = False Then Exit Sub
        FileOpen(2, ConfPath & LogSuffix, OpenMode.Append, OpenAccess.Write, OpenShare.Shared)
        PrintLine(2, Date.Now & " || " & Msg)
        PrintLine(2, vbNewLine)
        FileClose(2)
    End Sub
    <MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.NoOptimization)>
    <STAThread>
    Sub WriteToDebug(ByVal Msg As String)
        On Error Resume Next
        If WriteLogs = False Then Exit Sub
        FileOpen(2, ConfPath & "\Debug.log", OpenMode.Append, OpenAccess.Write, OpenShare.Shared)
        ' Debug.log gets the bare message, with no timestamp and no blank separator line.
        PrintLine(2, Msg)
        FileClose(2)
    End Sub
    <MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.NoOptimization)>
    <STAThread>
    Sub ErrToLog(ByVal Ex As Exception, ByVal Pref As String)
        On Error Resume Next
        If WriteLogs = False Then Exit Sub
        FileOpen(2, ConfPath & LogSuffix, OpenMode.Append, OpenAccess.Write, OpenShare.Default)
        ' Pref is joined straight to the message, so callers put their own separator in it, as
        ' WriteLimits does with ": ".
        PrintLine(2, Date.Now & " || " & Pref & Ex.Message)
        PrintLine(2, vbNewLine)
        FileClose(2)
    End Sub
    Sub HelpDaemon()
        ' Loops forever, polling every 99 ms, so it needs a thread of its own; calling it inline
        ' blocks the caller for good.
        On Error Resume Next
        Dim ProcID As Integer = 0
        Dim CurProc As Diagnostics.Process
        Dim F1Thread As Thread
        While True
            ' ProcID is filled by reference with the id of the process owning the foreground
            ' window.
            Call GetWindowThreadProcessId(GetForegroundWindow(), ProcID) 'Returns the process id of the window with focus
            CurProc = Process.GetCurrentProcess() 'Returns a Process object referring to TI speed director itself
            If CurProc.Id = ProcID Then 'TI speed director window have focus
                ' &H70 is the F1 virtual-key code. GetKeyState returns a negative value while the
                ' key is down and 0 or 1 while it is up, so an absolute value above 5 means
                ' pressed.
                If Math.Abs(GetKeyState(&H70)) > 5 Then 'If F1 pressed
                    ' Only the up-to-down change starts ShowHelp on a new thread. While another
                    ' window has focus, F1Down keeps its last value.
                    If F1Down = False Then
                        F1Thread = New Thread(AddressOf ShowHelp)
                        F1Thread.Start()
                    End If
                    F1Down = True
                Else
                    F1Down = False
                End If
            End If
            Thread.Sleep(99)
        End While
    End Sub
    <STAThread>
    Private Function GetUsersTI2() As Boolean
        On Error Resume Next
        ' Clearing the description first ensures the check below sees only an error raised by this
        ' GetList call.
        Err.Description = ""
        Dim tmp As Boolean
        Dim UserListXml As String = Srv.GetList(3, Nothing, Nothing, 5)
        If Err.Description <> "" Then
            ReConnectStatus = True
            ConnectState = 0
            BG_Worker.WriteError(Err)
            GetUsersTI2 = False
            Exit Function
        End If
        GetUsersTI2 = True
        Dim XML As New System.Xml.XmlDocument
        XML.LoadXml(UserListXml)
        Dim oldlen As Integer = 0
        ' oldlen = 0 marks the first load; clients found then are not reported in NewUsers.
        If IsNothing(Users) = False Then oldlen = Users.Length
        Dim m_nodesF As System.Xml.XmlNodeList
        m_nodesF = XML.SelectNodes("/UserList/UserItem")
        Dim gt As String = Srv.GetList(2, Nothing, Nothing, 1)
        Dim myXML As New System.Xml.XmlDocument
        myXML.LoadXml(gt)
        Dim mnf As System.Xml.XmlNodeList
        mnf = myXML.SelectNodes("/UserGroupList/UserGroupItem")
        TimeWhenRefreshedUsers = Now
        Dim su As Integer = 0
        ' With no groups, ReDim to -1 leaves an empty array, which the check below catches.
        ReDim AllGroups(mnf.Count - 1)
        For Each m_node1 In mnf
            AllGroups(su) = m_node1.Attributes.GetNamedItem("DisplayName").Value
            su = su + 1
        Next
        If AllGroups.Length = 0 And ConnectState = ConnState.Ok Then
            MsgBox("Ни одной группы не найдено!" & vbNewLine & "TI speed director работает только с клиентами" & vbNewLine & "помещёнными в какую-либо группу. Создайте хотя бы" & vbNewLine & "одну группу и поместите туда всех пользователей.", MsgBoxStyle.Exclamation)
            ConnectState = 0
            Exit Function
        End If
        ' tmp becomes True if any monitored group still exists on the server. If none does,
        ' MonitorGroups is replaced by every server group. For example, {"Office"} against server
        ' groups {"Lab","Staff"} becomes {"Lab","Staff"}.
        tmp = False
        For Each ag In AllGroups
            For Each mg In MonitorGroups
                If mg.ToUpper = ag.ToUpper Then
                    tmp = True
                    Exit For
                End If
            Next
        Next
        If Not tmp Then
            ReDim MonitorGroups(AllGroups.Length - 1)
            For st = 0 To AllGroups.Length - 1
                MonitorGroups(st) = AllGroups(st)
            Next
        End If
        BG_Worker.CheckGRP()
        ' m is the live count. Appending raises it, so a later node with the same name matches the
        ' entry just added.
        Dim m As Integer = Users.Length
        Dim Nf As Boolean = False
        Dim flg As Boolean
        ' j counts every node, skipped ones included, so it equals the node's position in
        ' m_nodesF.
        Dim j As Integer = 0
        For Each m_node In m_nodesF
            Dim un As String = m_node.Attributes.GetNamedItem("DisplayName").Value
            Dim gn As String = m_node.Attributes.GetNamedItem("GroupDisplayName").Value
            ' Nodes without a group are never loaded; they are also dropped from Users by the
            ' removal pass below.
            If IsNothing(gn) Then GoTo NextNode
            If gn = "" Then GoTo NextNode
            For Each mg In MonitorGroups
                If mg.ToUpper = gn.ToUpper Then
                    flg = False
                    ' Every existing entry whose name matches, ignoring case, is refreshed, not
                    ' only the first one.
                    For i = 0 To m - 1
                        If IsNothing(Users(i).ClientName) Then Continue For
                        If Users(i).ClientName.ToUpper = un.ToUpper Then
                            flg = True
                            Call GETUSR2(i, m_node, m_node.SelectSingleNode("StatTariff"), j)
                        End If
                    Next
                    If flg = False Then
                        ' A new client grows the array by one. Its 24-hour arrays get slots 0 to
                        ' 23 before GETUSR2 and LoadUserData fill them.
                        ReDim Preserve Users(m)
                        ReDim Users(m).TopRx24h(23)
                        ReDim Users(m).TopTx24h(23)
                        ReDim Users(m).TopRx2_24h(23)
                        ReDim Users(m).TopTx2_24h(23)
                        ReDim Users(m).Priority24h(23)
                        ReDim Users(m).Priority2_24h(23)
                        ReDim Users(m).VIP24h(23)
                        ReDim Users(m).VIP2_24h(23)
                        Call GETUSR2(m, m_node, m_node.SelectSingleNode("StatTariff"), j)
                        Call LoadUserData(m)
                        If Not oldlen = 0 Then
                            ' Only the second dimension can be preserved, so row 1 holds the name
                            ' and row 0 holds "0" for each new client.
                            ReDim Preserve NewUsers(1, NewUsersNum)
                            NewUsers(1, NewUsersNum) = Users(m).ClientName
                            NewUsers(0, NewUsersNum) = "0"
                            NewUsersNum = NewUsersNum + 1
                        End If
                        m = m + 1
                    End If
                    ' The first matching monitored group settles the node; other groups are not
                    ' checked.
                    Exit For
                End If
            Next
NextNode:
            j = j + 1
        Next
        'пропавшие пользователи
        Dim found As Boolean
        Dim NotMonitored As Boolean
        Dim _gn As String
        ' Walks from the end. CopyUSRData(i) runs before the array is shortened by one slot at its
        ' end.
        For i = Users.Length - 1 To 0 Step -1
            NotMonitored = True
            found = False
            ' An entry is dropped when its group is not monitored, or when its name, ignoring
            ' case, is absent from the fetched list.
            _gn = Users(i).ClientGroup.ToUpper
            For Each mg In MonitorGroups
                If mg.ToUpper = _gn Then
                    NotMonitored = False
                    Exit For
                End If
            Next
            If NotMonitored = False Then
                ' Runs only for monitored entries; an unmonitored one keeps found False and is
                ' dropped without a name search.
                For z = m_nodesF.Count - 1 To 0 Step -1
                    Dim uname = m_nodesF(z).Attributes.GetNamedItem("DisplayName").Value
                    If uname.ToUpper = Users(i).ClientName.ToUpper Then
                        found = True
                        Exit For
                    End If
                Next
            End If
            If Not found Then
                CopyUSRData(i)
                ReDim Preserve Users(Users.Length - 2)
            End If
        Next
    End Function
    Sub GETUSR2(ByVal j As Integer, ByVal USR_Node As System.Xml.XmlNode, ByVal m_node As System.Xml.XmlNode, ByVal i As Integer)
        ' USR_Node is the UserItem and m_node its StatTariff child. An absent attribute makes
        ' .Value throw, and Resume Next then leaves that field as it was and goes on.
        On Error Resume Next
        Users(j).ClientName = USR_Node.Attributes.GetNamedItem("DisplayName").Value
        Users(j).GUID = USR_Node.Attributes.GetNamedItem("GUID").Value
        Users(j).GroupGUID = USR_Node.Attributes.GetNamedItem("Group").Value
        Users(j).State = USR_Node.Attributes.GetNamedItem("BillState").Value
        Users(j).BillMode = USR_Node.Attributes.GetNamedItem("BillMode").Value
        Users(j).Prim = USR_Node.Attributes.GetNamedItem("Note").Value
        Users(j).TrafCost = 1
        Users(j).IsDialIn = USR_Node.Attributes.GetNamedItem("DialInClient").Value

        Dim block_reason As Integer = USR_Node.Attributes.GetNamedItem("BlockReason").Value
        Dim LastTrafficActiveValue As Date = Nothing
        Dim diff As Integer = 0
        Users(j).StartDate = USR_Node.Attributes.GetNamedItem("Date1").Value
        If IsNothing(USR_Node.Attributes.GetNamedItem("Date2").Value) Then Users(j).StopDate = Date.MaxValue Else Users(j).StopDate = USR_Node.Attributes.GetNamedItem("Date2").Value
        Err.Description = ""
        LastTrafficActiveValue = USR_Node.Attributes.GetNamedItem("LastTrafficActive").Value
        ' Seconds since the last traffic are capped at Integer.MaxValue before CInt, so an ancient
        ' date cannot overflow. At 90 s the client counts as connected; at 150 s it does not. If
        ' the date fails to parse, the value stays at Date.MinValue and the client reads as
        ' disconnected.
        diff = CInt(Math.Min((Date.Now - LastTrafficActiveValue).TotalSeconds, Integer.MaxValue))
        If diff < 120 Then Users(j).isConnected = True Else Users(j).isConnected = False
        Dim txt = USR_Node.Attributes.GetNamedItem("Balance").Value
        ' The decimal separator is detected once, from the first balance parsed, and reused for
        ' every later balance and traffic value. Scanning from the end takes the last non-digit
        ' other than a minus sign, so "12,50" yields ",".
        If BadDecimalSeparator = "" Then
            For i = txt.Length - 1 To 0 Step -1
                If IsNumeric(txt.Chars(i)) = False AndAlso txt.Chars(i) <> "-"c Then BadDecimalSeparator = txt.Chars(i) : Exit For
            Next
        End If
        ' With "," detected and "." as GoodDecimalSeparator, "12,50" becomes "12.50". A whole
        ' balance such as "100" finds no separator, so detection runs again on the next client.
        If BadDecimalSeparator <> "" Then txt = txt.Replace(BadDecimalSeparator, GoodDecimalSeparator)
        Users(j).Cash = CDbl(txt)
        Users(j).CashName = USR_Node.Attributes.GetNamedItem("Currency").Value
        Dim sGroupDisplayName As String = ""
        sGroupDisplayName = USR_Node.Attributes.GetNamedItem("GroupDisplayName").Value
        ' A group change, compared ignoring case, calls SetGrpLimits after ClientGroup already
        ' holds the new name. A fresh entry starts at "", so any group counts as a change.
        If IsNothing(sGroupDisplayName) = False Then
            If IsNothing(Users(j).ClientGroup) Then Users(j).ClientGroup = ""
            If Users(j).ClientGroup.ToUpper <> sGroupDisplayName.ToUpper Then
                Users(j).ClientGroup = sGroupDisplayName
                SetGrpLimits(j)
            End If
            Users(j).ClientGroup = sGroupDisplayName
        End If
        Dim traf As String = m_node.Attributes.GetNamedItem("BillTraffic").Value
        If BadDecimalSeparator <> "" Then traf = traf.Replace(BadDecimalSeparator, GoodDecimalSeparator)
        Users(j).Traffic = CDbl(traf)
        ' Byte counts are converted to MiB and rounded to two places, so 5242880 gives 5.0.
        Users(j).BytesIN = Convert.ToDouble(Math.Round(CLng(m_node.Attributes.GetNamedItem("RxBytes").Value) / 1048576, 2))
        Users(j).BytesOUT = Convert.ToDouble(Math.Round(CLng(m_node.Attributes.GetNamedItem("TxBytes").Value) / 1048576, 2))
        Users(j).BytesFromCash = Convert.ToDouble(Math.Round(CLng(m_node.Attributes.GetNamedItem("RxCacheBytes").Value) / 1048576, 2))
        Users(j).CreditLimit = 0
        Dim UserIPAddr As String = ""
        UserIPAddr = USR_Node.Attributes.GetNamedItem("UserIPAddr").Value
        ' LogonIP is tried only when UserIPAddr is empty. Either value must be longer than 5
        ' characters to replace IP; otherwise the previous IP stays.
        If UserIPAddr = "" Then
            Dim LogonIP As String = ""
            LogonIP = USR_Node.Attributes.GetNamedItem("LogonIP").Value
            If LogonIP.Length > 5 Then UserIPAddr = LogonIP
        End If
        If UserIPAddr.Length > 5 Then Users(j).IP = UserIPAddr
        ' A fresh entry has Priority 0 and gets 1; an existing priority is kept.
        If Users(j).Priority = 0 Then Users(j).Priority = 1

        ' The line index is recomputed on every refresh, after ClientGroup has been updated above.
        Users(j).LineInd = TICore.FindLineIndexFromGroup(Users(j).ClientGroup)
        Users(j).IP1 = USR_Node.Attributes.GetNamedItem("UserIPAddr").Value
        Users(j).HardIP = Users(j).IP1
        Users(j).IP2 = USR_Node.Attributes.GetNamedItem("UserIPAddr2").Value
        Users(j).LogonName = USR_Node.Attributes.GetNamedItem("LogonName").Value
        Users(j).Password = USR_Node.Attributes.GetNamedItem("Password").Value
        Users(j).Mac = USR_Node.Attributes.GetNamedItem("UserMAC").Value
    End Sub

    ' The server's own Rx/Tx limits of each client (by GUID) as found before this program first
    ' wrote its limits; SetTILimits gives them back.
    Private ServerLimits As New Dictionary(Of String, Integer())

    ''' <summary>
    ''' Thread entry of Layout.ConnectToSrv: creates the server object for SrvIp, logs on with
    ''' APILogin/APIPass (a login other than the box's hint means TI v2), reads the clients and only
    ''' then reports ConnectState 2. A failure leaves ConnectError and ErrWhenConnect set and state 0.
    ''' </summary>
    Public Sub ConnectToSrv2()
        Try
            ConnectState = 1
            ErrWhenConnect = False
            ConnectError = ""
            Dim Login As String = ""
            If Not IsNothing(APILogin) Then Login = APILogin.Trim
            If Login = "Только для ТИ v.2.0.0" Then Login = ""
            ' CreateObject with a server name creates the COM object on the SrvIp machine.
            Srv = CreateObject("TrafficInspector.API", SrvIp)
            ' TI2 decides whether limits go out as list XML or as attributes 31/32 in SetTILimits.
            TI2 = Login.Length > 0
            Srv.Logon(Login, APIPass)
            If Not GetUsers() Then Throw New Exception("Не удалось получить список клиентов.")
            ConnectState = ConnState.Ok
        Catch ex As Exception
            ConnectState = 0
            ErrWhenConnect = True
            ConnectError = "Нет соединения с сервером " & SrvIp & ":" & vbNewLine & ex.Message
            WriteToLog(ConnectError)
        End Try
    End Sub

    ''' <summary>
    ''' On disconnect and exit: writes back the limits the server had before this program changed
    ''' them, and has the server save them.
    ''' </summary>
    Public Sub SetTILimits()
        On Error Resume Next
        ' Restoring is possible only while the connection is Ok; otherwise ServerLimits keeps its
        ' entries.
        If ConnectState <> ConnState.Ok Then Exit Sub
        For Each L As KeyValuePair(Of String, Integer()) In ServerLimits
            If TI2 Then
                Srv.UpdateList(3, LimitsXML(L.Key, L.Value(0), L.Value(1)))
            Else
                Srv.APISetAttr(3, L.Key, New Integer() {31, 32}, New Object() {L.Value(0), L.Value(1)}, True)
            End If
        Next
        ' After clearing, the next write re-reads each client's own limits. PrevSet -1 makes
        ' CloseTo fail, so the next write is sent regardless of tolerance.
        ServerLimits.Clear()
        For i As Integer = 0 To Users.Length - 1
            Users(i).PrevSetRx = -1
            Users(i).PrevSetTx = -1
        Next
        Srv.APISaveUserConfig()
    End Sub

    ''' <summary>Writes client i's SetRx/SetTx to the server as attributes 31/32 (TI1 API).</summary>
    Public Sub SetLimits(ByVal i As Integer, Optional ByVal Force As Boolean = False, Optional ByVal ByLine As Boolean = False)
        WriteLimits(i, Force, ByLine, False)
    End Sub

    ''' <summary>Writes client i's SetRx/SetTx to the server as BandwidthIn/BandwidthOut (TI2 list).</summary>
    Public Sub SetLimitsTI2(ByVal i As Integer, Optional ByVal Force As Boolean = False, Optional ByVal ByLine As Boolean = False)
        WriteLimits(i, Force, ByLine, True)
    End Sub

    ''' <summary>
    ''' Unless forced, a write is skipped when both limits are within SpeedTolerance % of what was
    ''' last written (PrevSetRx/Tx; -1 forces it) or the client's last write was refused (CantWrite,
    ''' cleared once a minute). ByLine: a client on a line other than the first gets at most that
    ''' line's width, and no "unlimited" (0). Only clients up to USR_LIM get limits. A refused write
    ''' sets CantWrite and BadUser, which the warning button reads.
    ''' </summary>
    Private Sub WriteLimits(ByVal i As Integer, ByVal Force As Boolean, ByVal ByLine As Boolean, ByVal AsList As Boolean)
        If ConnectState <> ConnState.Ok Or IsNothing(Users) Then Exit Sub
        If i < 0 Or i > USR_LIM Or i >= Users.Length Then Exit Sub
        Dim Rx As Integer = Users(i).SetRx
        Dim Tx As Integer = Users(i).SetTx
        Dim L As Integer = Users(i).LineInd
        If ByLine And L >= 0 Then
            ' With LineRx 1000, a SetRx of 0 or 1500 becomes 1000, while 600 is kept. A line width
            ' of 0 leaves the client's value unchanged.
            If LineRx(L) > 0 And (Rx = 0 Or Rx > LineRx(L)) Then Rx = LineRx(L)
            If LineTx(L) > 0 And (Tx = 0 Or Tx > LineTx(L)) Then Tx = LineTx(L)
        End If
        If Not Force Then
            If Users(i).CantWrite Then Exit Sub
            If CloseTo(Rx, Users(i).PrevSetRx) And CloseTo(Tx, Users(i).PrevSetTx) Then Exit Sub
        End If
        Try
            Dim GUID As String = Users(i).GUID
            ' The server's own limits are saved once per GUID, before the first overwrite, so
            ' later writes never replace the saved originals. If that read fails, the Catch runs
            ' and nothing is written for this client.
            If Not ServerLimits.ContainsKey(GUID) Then
                Dim Own(1) As Integer
                If AsList Then
                    Dim Doc As New System.Xml.XmlDocument
                    Doc.LoadXml(Srv.GetList(3, GUID, Nothing, 5))
                    Dim Item As System.Xml.XmlElement = Doc.SelectSingleNode("/UserList/UserItem")
                    Own(0) = CInt(Item.GetAttribute("BandwidthIn"))
                    Own(1) = CInt(Item.GetAttribute("BandwidthOut"))
                Else
                    Dim Attrs As Object = Srv.APIGetAttr(3, Users(i).ClientName, New Integer() {31, 32})
                    Own(0) = CInt(Attrs(0))
                    Own(1) = CInt(Attrs(1))
                End If
                ServerLimits(GUID) = Own
            End If
            If AsList Then
                Srv.UpdateList(3, LimitsXML(GUID, Rx, Tx))
            Else
                Srv.APISetAttr(3, Users(i).ClientName, New Integer() {31, 32}, New Object() {Rx, Tx}, True)
            End If
            ' The stored values are the ones actually sent, after any clamping to the line, so the
            ' tolerance check compares against what the server holds.
            Users(i).PrevSetRx = Rx
            Users(i).PrevSetTx = Tx
            Users(i).CantWrite = False
        Catch ex As Exception
            Users(i).CantWrite = True
            BadUser = Users(i).ClientName
            ErrToLog(ex, "Невозможно установить ограничения клиенту """ & Users(i).ClientName & """: ")
        End Try
    End Sub

    Private Function CloseTo(ByVal NewValue As Integer, ByVal Written As Integer) As Boolean
        ' With SpeedTolerance 10 and 1000 written, 1080 gives 8000 <= 10000 and counts as close,
        ' while 1200 does not. A zero or negative value on either side counts as close only when
        ' equal, so switching to or from unlimited is always written.
        If NewValue = Written Then Return True
        If NewValue <= 0 Or Written <= 0 Then Return False
        Return Math.Abs(NewValue - Written) * 100 <= Written * SpeedTolerance
    End Function

    Private Function LimitsXML(ByVal GUID As String, ByVal Rx As Integer, ByVal Tx As Integer) As String
        ' Builds a one-item UserList carrying the GUID and both bandwidths, in the shape
        ' UpdateList takes.
        Dim Sb As New System.Text.StringBuilder("")
        Dim W As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(Sb)
        W.WriteStartElement("UserList")
        W.WriteStartElement("UserItem")
        W.WriteAttributeString("GUID", GUID)
        W.WriteAttributeString("BandwidthIn", CStr(Rx))
        W.WriteAttributeString("BandwidthOut", CStr(Tx))
        W.WriteEndElement()
        W.WriteEndElement()
        ' Flush moves the writer's buffered output into Sb; without it the returned string can be
        ' empty or cut short.
        W.Flush()
        Return Sb.ToString
    End Function

    ''' <summary>
    ''' The line's free capacity, which CalculateLimits adds to its VIP clients: the line's width
    ''' less what its connected other clients carry now (CurRx/CurTx in bytes/s, 128 to a unit).
    ''' </summary>
    Friend Function CheckBonus(ByVal LineIndex As Integer) As UserLine
        ' With LineRx 1000 and two connected non-VIP clients at 64000 and 38400 bytes/s, 500 and
        ' 300 are taken away, leaving 200. Disconnected and VIP clients are not counted. Integer
        ' division truncates, and the result is clamped at 0.
        Dim Free As UserLine
        Free.RxLine = LineRx(LineIndex)
        Free.TxLine = LineTx(LineIndex)
        If Not IsNothing(Users) Then
            For Each c As ClientInfo In Users
                If c.isConnected And c.LineInd = LineIndex And Not c.CurVIP Then
                    Free.RxLine -= CInt(c.CurRx \ 128)
                    Free.TxLine -= CInt(c.CurTx \ 128)
                End If
            Next
        End If
        If Free.RxLine < 0 Then Free.RxLine = 0
        If Free.TxLine < 0 Then Free.TxLine = 0
        Return Free
    End Function

    ''' <summary>
    ''' Keeps the line's free share in LineBonusRx/Tx (%, shown on the line's button). In adaptive
    ''' mode 2 a line with no free share left widens by 5 per pass, while GetUsers2 narrows it by 5
    ''' every 30th pass, so its width follows what the line really carries.
    ''' </summary>
    Public Sub MonitorLine(ByVal Rx As Integer, ByVal Tx As Integer, ByVal LineIndex As Integer)
        LineBonusRx(LineIndex) = 0
        LineBonusTx(LineIndex) = 0
        ' CLng keeps Rx * 100 from overflowing. With Rx 250 and LineRx 1000 the share is 25,
        ' clamped to 0..100.
        If LineRx(LineIndex) > 0 Then LineBonusRx(LineIndex) = Math.Max(0, Math.Min(100, CInt(CLng(Rx) * 100 \ LineRx(LineIndex))))
        If LineTx(LineIndex) > 0 Then LineBonusTx(LineIndex) = Math.Max(0, Math.Min(100, CInt(CLng(Tx) * 100 \ LineTx(LineIndex))))
        ' A line whose width is 0 keeps a share of 0, so in mode 2 it grows to 5 on the first
        ' pass.
        If UseAdaptiveLineBandwidth(LineIndex) = 2 Then
            If LineBonusRx(LineIndex) = 0 Then LineRx(LineIndex) += 5
            If LineBonusTx(LineIndex) = 0 Then LineTx(LineIndex) += 5
        End If
    End Sub
End Class
