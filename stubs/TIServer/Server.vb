' Stands in for the Traffic Inspector server's API: the object that IxsaVik creates with
' CreateObject("TrafficInspector.API", SrvIp) in TIthread.ConnectToSrv2 and keeps in Srv. The server
' is a host program that can't run here. This class answers both protocol generations the program
' uses (TI1: attribute ids and arrays; TI2: XML lists) from one store of groups and clients.
'
' Data file: the path in the environment variable TISERVER_DATA, else TIServer.xml beside this dll.
' It is read at the first Logon; all objects of one process share the store of a file (one server,
' many API clients). Writes change the store; APISaveUserConfig writes the file back. At the start
' of each call (Logon included) the store is read again when the file's write time is not the one it
' had when last read or written here (someone changed it outside, as at the server's console; the
' store's unsaved changes are dropped); while the file is missing every call fails as a COM call
' to a server that can't be reached does (COMException 0x800706BA) and works again once it is back.
'   <TIServer Login="admin" Password="secret">       the API logon; a TI1 client gives no login
'     <UserGroupList><UserGroupItem GUID="{G1}" DisplayName="Офис" /></UserGroupList>
'     <AdvAttrDefList><AdvAttrDef ID="100" DisplayName="Ф.И.О." /></AdvAttrDefList>
'     <UserList>
'       <UserItem GUID="{U1}" DisplayName="Ivanov" Group="{G1}" BillState="2" Balance="150.00" AllCash="200.00"
'                 Date1="2026-01-01T00:00:00" Date2="" LastTrafficActive="2026-01-01T10:00:00" UserIPAddr="127.0.0.11">
'         <StatTariff BillTraffic="12.50" RxBytes="0" TxBytes="0" RxCacheBytes="0" />
'         <AdvAttrList><UserAttrItem DisplayName="Ф.И.О.">Иванов И. И.</UserAttrItem></AdvAttrList>
'         <NetStatList><NetStat PeerIP="127.0.0.53" PeerPort="53" RxBytes="10" TxBytes="5" LastActive="..." RxCost="0" TxCost="0" /></NetStatList>
'       </UserItem>
'     </UserList>
'     <WhoIs IP="127.0.0.53" Kind="0">text</WhoIs>
'   </TIServer>
' A missing GUID is made at load; a client's other missing attributes take the values in
' Defaults. BillState: 0 stopped, 1 paused, 2 working. Money is kept and written as n.nn with a
' decimal point; Balance is AllCash (the credited total) less what was spent. Date2 "" means no
' end; LastTrafficActive "" means never.
' BandwidthDef other than 0 ("default speed") makes the server refuse the client's own limits
' (BandwidthIn/BandwidthOut, TI1 ids 31/32).
Imports System.Globalization
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Xml

<ProgId("TrafficInspector.API")>
Public Class ApiServer
    Private Shared ReadOnly Stores As New Dictionary(Of String, XmlDocument)
    Private Shared ReadOnly Stamps As New Concurrent.ConcurrentDictionary(Of String, Date)
    Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Private Shared ReadOnly Defaults(,) As String = {{"Group", ""}, {"BillState", "0"}, {"BillMode", "0"}, {"Note", ""},
        {"DialInClient", "0"}, {"BlockReason", "0"}, {"Date2", ""}, {"Currency", ""}, {"CreditLimit", "0"},
        {"TrafCost", "1"}, {"TimeCost", "1"}, {"UserIPAddr", ""}, {"UserIPAddr2", "0.0.0.0"}, {"LogonIP", ""},
        {"LogonName", ""}, {"Password", ""}, {"UserMAC", "000000000000"}, {"InCurrSpeed", "0"}, {"OutCurrSpeed", "0"},
        {"BandwidthDef", "0"}, {"BandwidthIn", "0"}, {"BandwidthOut", "0"}, {"Balance", "0"}}
    Private Const NoEnd As String = "9999-12-31T23:59:59"
    Private Const Never As String = "2000-01-01T00:00:00"
    Private Doc As XmlDocument
    Private DataFile As String

#Region "Logon and file"
    ''' <summary>Opens the store and checks the API login (empty for TI1) and password.</summary>
    Public Sub Logon(Optional ByVal Login As Object = Nothing, Optional ByVal Password As Object = Nothing)
        Dim F As String = Environment.GetEnvironmentVariable("TISERVER_DATA")
        If String.IsNullOrEmpty(F) Then F = Path.Combine(Path.GetDirectoryName(GetType(ApiServer).Assembly.Location), "TIServer.xml")
        F = Path.GetFullPath(F)
        Dim D As XmlDocument = Nothing
        SyncLock Stores
            If Not Stores.TryGetValue(F, D) Then
                D = New XmlDocument With {.XmlResolver = Nothing}
                Stores(F) = D
            End If
            Fresh(D, F)
        End SyncLock
        SyncLock D
            Dim R As XmlElement = D.DocumentElement
            If (Text(Login) <> "" AndAlso Text(Login) <> R.GetAttribute("Login")) OrElse Text(Password) <> R.GetAttribute("Password") Then
                Throw New UnauthorizedAccessException("Неверный логин или пароль API")
            End If
        End SyncLock
        Doc = D : DataFile = F
    End Sub

    ''' <summary>Fails as an unreachable server while the file is missing; reads it again when it was changed outside.</summary>
    Private Shared Sub Fresh(ByVal D As XmlDocument, ByVal F As String)
        If Not File.Exists(F) Then Throw New COMException("Сервер RPC недоступен.", &H800706BA)
        SyncLock D
            Dim T As Date = File.GetLastWriteTimeUtc(F), Was As Date
            If Not Stamps.TryGetValue(F, Was) OrElse Was <> T Then Load(D, F) : Stamps(F) = T
        End SyncLock
    End Sub

    Private Shared Sub Load(ByVal D As XmlDocument, ByVal F As String)
        D.Load(F)
        If D.DocumentElement.Name <> "TIServer" Then Throw New InvalidDataException(F & ": корневой элемент не TIServer")
        For Each L As String In {"UserGroupList", "UserList"}
            If D.DocumentElement.Item(L) Is Nothing Then D.DocumentElement.AppendChild(D.CreateElement(L))
        Next
        For Each G As XmlElement In D.DocumentElement.SelectNodes("UserGroupList/UserGroupItem")
            If G.GetAttribute("GUID") = "" Then G.SetAttribute("GUID", NewGUID())
        Next
        For Each U As XmlElement In D.DocumentElement.SelectNodes("UserList/UserItem")
            Complete(U)
        Next
    End Sub

    ''' <summary>Fills a client's missing attributes and writes its money as n.nn.</summary>
    Private Shared Sub Complete(ByVal U As XmlElement)
        If U.GetAttribute("GUID") = "" Then U.SetAttribute("GUID", NewGUID())
        If Not U.HasAttribute("AllCash") Then U.SetAttribute("AllCash", U.GetAttribute("Balance"))
        For i As Integer = 0 To Defaults.GetLength(0) - 1
            If Not U.HasAttribute(Defaults(i, 0)) Then U.SetAttribute(Defaults(i, 0), Defaults(i, 1))
        Next
        If U.GetAttribute("Date1") = "" Then U.SetAttribute("Date1", DateText(Today))
        If U.GetAttribute("LastTrafficActive") = "" Then U.SetAttribute("LastTrafficActive", Never)
        For Each M As String In {"Balance", "AllCash", "CreditLimit"}
            U.SetAttribute(M, Money(Num(U, M)))
        Next
        Dim S As XmlElement = U.Item("StatTariff")
        If S Is Nothing Then S = CType(U.AppendChild(U.OwnerDocument.CreateElement("StatTariff")), XmlElement)
        For Each C As String In {"BillTraffic", "RxBytes", "TxBytes", "RxCacheBytes"}
            If Not S.HasAttribute(C) Then S.SetAttribute(C, "0")
        Next
        S.SetAttribute("BillTraffic", Money(Num(S, "BillTraffic")))
    End Sub

    Public Sub APISaveUserConfig()
        SyncLock Need()
            Doc.Save(DataFile)
            Stamps(DataFile) = File.GetLastWriteTimeUtc(DataFile)
        End SyncLock
    End Sub

    Private Function Need() As XmlDocument
        If Doc Is Nothing Then Throw New InvalidOperationException("Нет входа в API сервера (Logon)")
        Fresh(Doc, DataFile)
        Return Doc
    End Function
#End Region

#Region "TI1: attribute ids and arrays"
    ''' <summary>Rows {name, GUID} of the groups (2) or {name, GUID, group name} of the clients (3).</summary>
    Public Function ApiGetBillProp(Optional ByVal ListType As Object = Nothing, Optional ByVal Filter As Object = Nothing) As Object
        SyncLock Need()
            Dim Rows As New List(Of Object)
            If CInt(ListType) = 2 Then
                For Each G As XmlElement In Groups()
                    Rows.Add(New Object() {G.GetAttribute("DisplayName"), G.GetAttribute("GUID")})
                Next
            Else
                For Each U As XmlElement In Clients()
                    Rows.Add(New Object() {U.GetAttribute("DisplayName"), U.GetAttribute("GUID"), GroupName(U)})
                Next
            End If
            Return Rows.ToArray
        End SyncLock
    End Function

    Public Function APIGetAttr(Optional ByVal ListType As Object = Nothing, Optional ByVal Who As Object = Nothing, Optional ByVal Ids As Object = Nothing) As Object
        SyncLock Need()
            Dim U As XmlElement = FindClient(Who)
            Dim R As New List(Of Object)
            For Each Id As Object In Ids
                R.Add(GetAttr(U, CInt(Id)))
            Next
            Return R.ToArray
        End SyncLock
    End Function

    ''' <summary>One id and value, or arrays of ids and values.</summary>
    Public Sub APISetAttr(Optional ByVal ListType As Object = Nothing, Optional ByVal Who As Object = Nothing, Optional ByVal Ids As Object = Nothing, Optional ByVal Values As Object = Nothing, Optional ByVal Apply As Object = Nothing)
        SyncLock Need()
            Dim U As XmlElement = FindClient(Who)
            If IsArray(Ids) Then
                For k As Integer = 0 To UBound(Ids)
                    SetAttr(U, CInt(Ids(k)), Values(k))
                Next
            Else
                SetAttr(U, CInt(Ids), Values)
            End If
        End SyncLock
    End Sub

    Private Function GetAttr(ByVal U As XmlElement, ByVal Id As Integer) As Object
        Select Case Id
            Case 0 : Return U.GetAttribute("DisplayName")
            Case 1 : Return U.GetAttribute("Note")
            Case 2 : Return U.GetAttribute("UserIPAddr")
            Case 3 : Return U.GetAttribute("UserIPAddr2")
            Case 4 : Return U.GetAttribute("UserMAC")
            Case 5 : Return U.GetAttribute("LogonName")
            Case 6 : Return U.GetAttribute("Password")
            Case 7 : Return U.GetAttribute("Group")
            Case 11 : Return ToDate(U.GetAttribute("Date1"))
            Case 12 : If U.GetAttribute("Date2") = "" Then Return New Date(1899, 12, 30) Else Return ToDate(U.GetAttribute("Date2"))
            Case 23, 48 : Return Num(U, "Balance")
            Case 30 : Return CInt(Num(U, "BandwidthDef"))
            Case 31 : Return CInt(Num(U, "BandwidthIn"))
            Case 32 : Return CInt(Num(U, "BandwidthOut"))
            Case 45 : Return Num(U.Item("StatTariff"), "BillTraffic")
            Case 50 : Return CLng(Num(U.Item("StatTariff"), "RxBytes"))
            Case 51 : Return CLng(Num(U.Item("StatTariff"), "TxBytes"))
            Case 58 : Return CLng(Num(U, "InCurrSpeed"))
            Case 59 : Return CLng(Num(U, "OutCurrSpeed"))
            Case 63 : Return U.GetAttribute("Currency")
            Case 65 : Return Num(U, "CreditLimit")
            Case 75 : Return U.GetAttribute("DialInClient") <> "0"
            Case 77 : Return AdvList(U).OuterXml
            Case 78 : Return ToDate(U.GetAttribute("LastTrafficActive"))
        End Select
        Dim Def As String = AdvName(Id)
        If Def <> "" Then Return AdvValue(U, Def)
        If U.HasAttribute("A" & Id) Then Return U.GetAttribute("A" & Id)
        Return Nothing
    End Function

    Private Sub SetAttr(ByVal U As XmlElement, ByVal Id As Integer, ByVal V As Object)
        Select Case Id
            Case 0 : Rename(U, Text(V))
            Case 1 : U.SetAttribute("Note", Text(V))
            Case 2 : U.SetAttribute("UserIPAddr", Text(V))
            Case 3 : U.SetAttribute("UserIPAddr2", Text(V))
            Case 4 : U.SetAttribute("UserMAC", Text(V))
            Case 5 : U.SetAttribute("LogonName", Text(V))
            Case 6 : U.SetAttribute("Password", Text(V))
            Case 7 : U.SetAttribute("Group", GroupGUID(V))
            Case 11 : U.SetAttribute("Date1", DateText(ToDate(V)))
            Case 12 : U.SetAttribute("Date2", EndText(V))
            Case 30 : U.SetAttribute("BandwidthDef", CInt(ToNum(V)).ToString(Inv))
            Case 31 : SetLimit(U, "BandwidthIn", V)
            Case 32 : SetLimit(U, "BandwidthOut", V)
            Case 63 : U.SetAttribute("Currency", Text(V))
            Case 65 : U.SetAttribute("CreditLimit", Money(ToNum(V)))
            Case 71 : AddNote(U, "Popup", Text(V))
            Case 75 : U.SetAttribute("DialInClient", Flag(V))
            Case 23, 45, 48, 50, 51, 58, 59, 77, 78 : Throw New ArgumentException("Атрибут " & Id & " только для чтения")
            Case Else
                Dim Def As String = AdvName(Id)
                If Def <> "" Then SetAdv(U, Def, Text(V)) Else U.SetAttribute("A" & Id, Text(V))
        End Select
    End Sub

    ''' <summary>
    ''' The client's state as 25 items: 0 name, 1 GUID, 2 group name, 3 bill mode, 4 state,
    ''' 5 traffic cost, 7 time cost, 8 credited total, 10 active, 11 block reason, 16 traffic (MB),
    ''' 19 balance, 20/21/22 Rx/Tx/cache bytes, 24 session IP ("0.0.0.0" for none).
    ''' </summary>
    Public Function APIGetUserState(Optional ByVal Who As Object = Nothing) As Object
        SyncLock Need()
            Dim U As XmlElement = FindClient(Who), S As XmlElement = U.Item("StatTariff")
            Dim R(24) As Object
            R(0) = U.GetAttribute("DisplayName") : R(1) = U.GetAttribute("GUID") : R(2) = GroupName(U)
            R(3) = CInt(Num(U, "BillMode")) : R(4) = CInt(Num(U, "BillState"))
            R(5) = Num(U, "TrafCost") : R(7) = Num(U, "TimeCost") : R(8) = Num(U, "AllCash")
            R(10) = (Now - ToDate(U.GetAttribute("LastTrafficActive"))).TotalSeconds <= 120
            R(11) = CInt(Num(U, "BlockReason")) : R(16) = Num(S, "BillTraffic") : R(19) = Num(U, "Balance")
            R(20) = CLng(Num(S, "RxBytes")) : R(21) = CLng(Num(S, "TxBytes")) : R(22) = CLng(Num(S, "RxCacheBytes"))
            R(24) = If(U.GetAttribute("LogonIP") = "", "0.0.0.0", U.GetAttribute("LogonIP"))
            Return R
        End SyncLock
    End Function

    ''' <summary>
    ''' Sets the state and the credited total: Cash Nothing keeps it, -1 starts a new session
    ''' (total, balance and counters from zero), any other value becomes the credited total and
    ''' moves the balance by the same amount. Note is written to the client's log.
    ''' </summary>
    Public Sub APISetUserState(Optional ByVal Who As Object = Nothing, Optional ByVal Cash As Object = Nothing, Optional ByVal State As Object = Nothing, Optional ByVal Author As Object = Nothing, Optional ByVal Note As Object = Nothing)
        SyncLock Need()
            Dim U As XmlElement = FindClient(Who)
            If Cash IsNot Nothing Then
                Dim C As Double = ToNum(Cash)
                If C = -1 Then
                    U.SetAttribute("AllCash", Money(0)) : U.SetAttribute("Balance", Money(0))
                    For Each A As XmlAttribute In U.Item("StatTariff").Attributes
                        A.Value = If(A.Name = "BillTraffic", Money(0), "0")
                    Next
                Else
                    U.SetAttribute("Balance", Money(Num(U, "Balance") + C - Num(U, "AllCash")))
                    U.SetAttribute("AllCash", Money(C))
                End If
            End If
            If State IsNot Nothing Then SetState(U, State)
            AddNote(U, "AdminNote", Text(Note))
        End SyncLock
    End Sub

    Public Function APIAddUser(Optional ByVal Parent As Object = Nothing, Optional ByVal Name As Object = Nothing, Optional ByVal Group As Object = Nothing) As String
        SyncLock Need()
            Dim G As String = GroupGUID(Group)
            Dim U As XmlElement = NewClient(Text(Name))
            U.SetAttribute("Group", G)
            Return U.GetAttribute("GUID")
        End SyncLock
    End Function

    Public Sub APIDeleteUser(Optional ByVal Who As Object = Nothing)
        SyncLock Need()
            Dim U As XmlElement = FindClient(Who)
            U.ParentNode.RemoveChild(U)
        End SyncLock
    End Sub

    Public Function APIGetNetStat(Optional ByVal ListType As Object = Nothing, Optional ByVal Who As Object = Nothing) As String
        Return getnetstat(ListType, Who)
    End Function

    ''' <summary>List 17: the advanced attributes defined on the server, with their ids.</summary>
    Public Function APIGetListXML(Optional ByVal ListType As Object = Nothing, Optional ByVal A As Object = Nothing, Optional ByVal B As Object = Nothing, Optional ByVal Flags As Object = Nothing) As String
        SyncLock Need()
            If CInt(ListType) <> 17 Then Throw New ArgumentException("Список " & ListType & " не поддерживается")
            Dim L As New XmlDocument
            L.AppendChild(L.CreateElement("AdvAttrList"))
            For Each D As XmlElement In Doc.DocumentElement.SelectNodes("AdvAttrDefList/AdvAttrDef")
                Dim I As XmlElement = L.CreateElement("UserAttrItem")
                I.SetAttribute("ID", D.GetAttribute("ID")) : I.SetAttribute("DisplayName", D.GetAttribute("DisplayName"))
                L.DocumentElement.AppendChild(I)
            Next
            Return L.OuterXml
        End SyncLock
    End Function

    Public Function APIDNSResolve(Optional ByVal Host As Object = Nothing) As String
        Need()
        Return Net.Dns.GetHostEntry(Text(Host)).HostName
    End Function

    ''' <summary>The whois (Kind 0) or NetGeo (Kind 1) text the data file holds for an address.</summary>
    Public Function APIWhoIs(Optional ByVal IP As Object = Nothing, Optional ByVal Kind As Object = Nothing) As String
        SyncLock Need()
            For Each W As XmlElement In Doc.DocumentElement.SelectNodes("WhoIs")
                If W.GetAttribute("IP") = Text(IP) AndAlso W.GetAttribute("Kind") = CStr(CInt(ToNum(Kind))) Then Return W.InnerText
            Next
            Return ""
        End SyncLock
    End Function
#End Region

#Region "TI2: XML lists"
    ''' <summary>/UserGroupList/UserGroupItem (2) or /UserList/UserItem with StatTariff (3), one client by GUID.</summary>
    Public Function GetList(Optional ByVal ListType As Object = Nothing, Optional ByVal GUID As Object = Nothing, Optional ByVal A As Object = Nothing, Optional ByVal Flags As Object = Nothing) As String
        SyncLock Need()
            Dim L As New XmlDocument
            If CInt(ListType) = 2 Then
                L.AppendChild(L.CreateElement("UserGroupList"))
                For Each G As XmlElement In Groups()
                    L.DocumentElement.AppendChild(L.ImportNode(G, False))
                Next
                Return L.OuterXml
            End If
            L.AppendChild(L.CreateElement("UserList"))
            Dim Items As IEnumerable = Clients()
            If Text(GUID) <> "" Then Items = {FindClient(GUID)}
            For Each U As XmlElement In Items
                Dim C As XmlElement = CType(L.ImportNode(U, False), XmlElement)
                C.SetAttribute("GroupDisplayName", GroupName(U))
                If C.GetAttribute("Date2") = "" Then C.SetAttribute("Date2", NoEnd)
                C.AppendChild(L.ImportNode(U.Item("StatTariff"), True))
                L.DocumentElement.AppendChild(C)
            Next
            Return L.OuterXml
        End SyncLock
    End Function

    Public Sub UpdateList(Optional ByVal ListType As Object = Nothing, Optional ByVal Xml As Object = Nothing)
        Change(ListType, Xml, False)
    End Sub

    Public Sub APIUpdateListXML(Optional ByVal ListType As Object = Nothing, Optional ByVal Xml As Object = Nothing)
        Change(ListType, Xml, False)
    End Sub

    ''' <summary>Adds the clients named in the list, or changes those that exist. Called (3, xml) or (3, Nothing, xml).</summary>
    Public Sub APIInsertListXML(Optional ByVal ListType As Object = Nothing, Optional ByVal A As Object = Nothing, Optional ByVal Xml As Object = Nothing)
        Change(ListType, If(Xml, A), True)
    End Sub

    Public Sub APIDeleteListXML(Optional ByVal ListType As Object = Nothing, Optional ByVal Xml As Object = Nothing)
        Dim L As XmlDocument = Parse(ListType, Xml)
        SyncLock Need()
            For Each I As XmlElement In L.SelectNodes("/UserList/UserItem")
                Dim U As XmlElement = FindClient(If(I.GetAttribute("GUID") <> "", I.GetAttribute("GUID"), I.GetAttribute("DisplayName")))
                U.ParentNode.RemoveChild(U)
            Next
        End SyncLock
    End Sub

    Public Function ItemGUIDByName(Optional ByVal ListType As Object = Nothing, Optional ByVal Name As Object = Nothing) As String
        SyncLock Need()
            If CInt(ListType) = 2 Then Return GroupGUID(Name)
            Return FindClient(Name).GetAttribute("GUID")
        End SyncLock
    End Function

    Public Function getadvattr(Optional ByVal GUID As Object = Nothing, Optional ByVal A As Object = Nothing, Optional ByVal B As Object = Nothing) As String
        SyncLock Need()
            Return AdvList(FindClient(GUID)).OuterXml
        End SyncLock
    End Function

    Public Function getnetstat(Optional ByVal ListType As Object = Nothing, Optional ByVal Who As Object = Nothing, Optional ByVal A As Object = Nothing, Optional ByVal B As Object = Nothing, Optional ByVal C As Object = Nothing) As String
        SyncLock Need()
            Dim L As XmlElement = FindClient(Who).Item("NetStatList")
            Return If(L Is Nothing, "<NetStatList />", L.OuterXml)
        End SyncLock
    End Function

    Public Sub messPopup(Optional ByVal Who As Object = Nothing, Optional ByVal Message As Object = Nothing, Optional ByVal Flags As Object = Nothing)
        SyncLock Need()
            AddNote(FindClient(Who), "Popup", Text(Message))
        End SyncLock
    End Sub

    Private Sub Change(ByVal ListType As Object, ByVal Xml As Object, ByVal Insert As Boolean)
        Dim L As XmlDocument = Parse(ListType, Xml)
        SyncLock Need()
            For Each I As XmlElement In L.SelectNodes("/UserList/UserItem")
                Dim U As XmlElement
                If I.GetAttribute("GUID") <> "" Then
                    U = FindClient(I.GetAttribute("GUID"))
                Else
                    U = TryClient(I.GetAttribute("DisplayName"))
                    If U Is Nothing And Insert Then U = NewClient(I.GetAttribute("DisplayName"))
                    If U Is Nothing Then Throw New ArgumentException("Клиент не найден: " & I.GetAttribute("DisplayName"))
                End If
                For Each A As XmlAttribute In I.Attributes
                    Select Case A.Name
                        Case "GUID"
                        Case "DisplayName" : Rename(U, A.Value)
                        Case "Group" : U.SetAttribute("Group", GroupGUID(A.Value))
                        Case "AddCash"
                            Dim D As Double = ToNum(A.Value)
                            U.SetAttribute("AllCash", Money(Num(U, "AllCash") + D))
                            U.SetAttribute("Balance", Money(Num(U, "Balance") + D))
                        Case "AdminNote" : AddNote(U, "AdminNote", A.Value)
                        Case "BillState" : SetState(U, A.Value)
                        Case "Date1" : U.SetAttribute("Date1", DateText(ToDate(A.Value)))
                        Case "Date2" : U.SetAttribute("Date2", EndText(A.Value))
                        Case "DialInClient" : U.SetAttribute("DialInClient", Flag(A.Value))
                        Case "BandwidthIn", "BandwidthOut" : SetLimit(U, A.Name, A.Value)
                        Case "Balance", "AllCash", "GroupDisplayName" : Throw New ArgumentException("Атрибут " & A.Name & " только для чтения")
                        Case Else : U.SetAttribute(A.Name, A.Value)
                    End Select
                Next
                For Each V As XmlElement In I.SelectNodes("AdvAttrList/UserAttrItem")
                    SetAdv(U, V.GetAttribute("DisplayName"), V.InnerText)
                Next
            Next
        End SyncLock
    End Sub

    Private Shared Function Parse(ByVal ListType As Object, ByVal Xml As Object) As XmlDocument
        If CInt(ListType) <> 3 Then Throw New ArgumentException("Список " & ListType & " не изменяется")
        Dim L As New XmlDocument With {.XmlResolver = Nothing}
        L.LoadXml(Text(Xml))
        Return L
    End Function
#End Region

#Region "Store"
    Private Shared Function NewGUID() As String
        Return "{" & Guid.NewGuid.ToString.ToUpper & "}"
    End Function

    Private Function Groups() As XmlNodeList
        Return Doc.DocumentElement.SelectNodes("UserGroupList/UserGroupItem")
    End Function

    Private Function Clients() As XmlNodeList
        Return Doc.DocumentElement.SelectNodes("UserList/UserItem")
    End Function

    Private Function TryClient(ByVal Who As Object) As XmlElement
        Dim K As String = Text(Who)
        For Each U As XmlElement In Clients()
            If String.Equals(U.GetAttribute("GUID"), K, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(U.GetAttribute("DisplayName"), K, StringComparison.OrdinalIgnoreCase) Then Return U
        Next
        Return Nothing
    End Function

    ''' <summary>A client by GUID or name.</summary>
    Private Function FindClient(ByVal Who As Object) As XmlElement
        Dim U As XmlElement = TryClient(Who)
        If U Is Nothing Then Throw New ArgumentException("Клиент не найден: " & Text(Who))
        Return U
    End Function

    Private Function NewClient(ByVal Name As String) As XmlElement
        Dim U As XmlElement = Doc.CreateElement("UserItem")
        Rename(U, Name)
        Complete(U)
        Doc.DocumentElement.Item("UserList").AppendChild(U)
        Return U
    End Function

    Private Sub Rename(ByVal U As XmlElement, ByVal Name As String)
        If Name.Trim = "" Then Throw New ArgumentException("Пустое имя клиента")
        Dim O As XmlElement = TryClient(Name)
        If O IsNot Nothing AndAlso O IsNot U Then Throw New ArgumentException("Клиент с именем " & Name & " уже есть")
        U.SetAttribute("DisplayName", Name)
    End Sub

    ''' <summary>The GUID of a group given by GUID or name; "" for none.</summary>
    Private Function GroupGUID(ByVal Key As Object) As String
        If Text(Key) = "" Then Return ""
        For Each G As XmlElement In Groups()
            If String.Equals(G.GetAttribute("GUID"), Text(Key), StringComparison.OrdinalIgnoreCase) OrElse String.Equals(G.GetAttribute("DisplayName"), Text(Key), StringComparison.OrdinalIgnoreCase) Then Return G.GetAttribute("GUID")
        Next
        Throw New ArgumentException("Группа не найдена: " & Text(Key))
    End Function

    Private Function GroupName(ByVal U As XmlElement) As String
        For Each G As XmlElement In Groups()
            If G.GetAttribute("GUID") = U.GetAttribute("Group") Then Return G.GetAttribute("DisplayName")
        Next
        Return ""
    End Function

    Private Shared Sub SetState(ByVal U As XmlElement, ByVal State As Object)
        Dim S As Integer = CInt(ToNum(State))
        If S < 0 Or S > 2 Then Throw New ArgumentException("Неверное состояние " & S)
        U.SetAttribute("BillState", S.ToString(Inv))
    End Sub

    Private Shared Sub SetLimit(ByVal U As XmlElement, ByVal Name As String, ByVal V As Object)
        If Num(U, "BandwidthDef") <> 0 Then Throw New InvalidOperationException("Клиенту " & U.GetAttribute("DisplayName") & " задана скорость по умолчанию")
        U.SetAttribute(Name, CInt(ToNum(V)).ToString(Inv))
    End Sub

    ''' <summary>Appends a dated entry (AdminNote: the client's log; Popup: a message for the client).</summary>
    Private Shared Sub AddNote(ByVal U As XmlElement, ByVal Kind As String, ByVal Message As String)
        If Message = "" Then Exit Sub
        Dim N As XmlElement = U.OwnerDocument.CreateElement(Kind)
        N.SetAttribute("Time", DateText(Now)) : N.InnerText = Message
        U.AppendChild(N)
    End Sub

    Private Function AdvName(ByVal Id As Integer) As String
        For Each D As XmlElement In Doc.DocumentElement.SelectNodes("AdvAttrDefList/AdvAttrDef")
            If D.GetAttribute("ID") = Id.ToString(Inv) Then Return D.GetAttribute("DisplayName")
        Next
        Return ""
    End Function

    Private Shared Function AdvList(ByVal U As XmlElement) As XmlElement
        Dim L As XmlElement = U.Item("AdvAttrList")
        If L Is Nothing Then L = CType(U.AppendChild(U.OwnerDocument.CreateElement("AdvAttrList")), XmlElement)
        Return L
    End Function

    Private Shared Function AdvValue(ByVal U As XmlElement, ByVal Name As String) As String
        For Each I As XmlElement In AdvList(U).SelectNodes("UserAttrItem")
            If String.Equals(I.GetAttribute("DisplayName"), Name, StringComparison.OrdinalIgnoreCase) Then Return I.InnerText
        Next
        Return ""
    End Function

    Private Shared Sub SetAdv(ByVal U As XmlElement, ByVal Name As String, ByVal Value As String)
        Dim L As XmlElement = AdvList(U)
        For Each I As XmlElement In L.SelectNodes("UserAttrItem")
            If String.Equals(I.GetAttribute("DisplayName"), Name, StringComparison.OrdinalIgnoreCase) Then I.InnerText = Value : Exit Sub
        Next
        Dim N As XmlElement = U.OwnerDocument.CreateElement("UserAttrItem")
        N.SetAttribute("DisplayName", Name) : N.InnerText = Value
        L.AppendChild(N)
    End Sub
#End Region

#Region "Values"
    Private Shared Function Text(ByVal V As Object) As String
        If V Is Nothing Then Return ""
        Return Convert.ToString(V, CultureInfo.CurrentCulture)
    End Function

    Private Shared Function Num(ByVal E As XmlElement, ByVal Name As String) As Double
        Return ToNum(E.GetAttribute(Name))
    End Function

    ''' <summary>A number from a value or from text with a point (or the local separator).</summary>
    Private Shared Function ToNum(ByVal V As Object) As Double
        If V Is Nothing Then Return 0
        If TypeOf V Is String Then
            Dim S As String = CStr(V).Trim, D As Double
            If S = "" Then Return 0
            If Double.TryParse(S, NumberStyles.Float, Inv, D) OrElse Double.TryParse(S, NumberStyles.Float, CultureInfo.CurrentCulture, D) Then Return D
            Throw New FormatException("Неверное число: " & S)
        End If
        Return Convert.ToDouble(V, Inv)
    End Function

    Private Shared Function Money(ByVal V As Double) As String
        Return V.ToString("0.00", Inv)
    End Function

    Private Shared Function Flag(ByVal V As Object) As String
        If TypeOf V Is Boolean Then Return If(CBool(V), "1", "0")
        Dim S As String = Text(V).Trim.ToLowerInvariant
        Return If(S = "" Or S = "0" Or S = "false", "0", "1")
    End Function

    ''' <summary>A date from a Date, from xs:dateTime text, or from text in the local format.</summary>
    Private Shared Function ToDate(ByVal V As Object) As Date
        If TypeOf V Is Date Then Return CDate(V)
        Dim S As String = Text(V).Trim, D As Date
        Dim Iso As Boolean = S.Length > 4 AndAlso Char.IsDigit(S(0)) AndAlso S(4) = "-"c
        If If(Iso, Date.TryParse(S, Inv, DateTimeStyles.RoundtripKind, D), Date.TryParse(S, CultureInfo.CurrentCulture, DateTimeStyles.None, D)) Then
            If D.Kind = DateTimeKind.Utc Then D = D.ToLocalTime
            Return Date.SpecifyKind(D, DateTimeKind.Unspecified)
        End If
        Throw New FormatException("Неверная дата: " & S)
    End Function

    Private Shared Function DateText(ByVal D As Date) As String
        Return D.ToString("yyyy-MM-ddTHH:mm:ss", Inv)
    End Function

    ''' <summary>An end date; the COM zero date (1899) and the year 9999 mean no end.</summary>
    Private Shared Function EndText(ByVal V As Object) As String
        Dim D As Date = ToDate(V)
        If D.Year <= 1899 Or D.Year >= 9999 Then Return ""
        Return DateText(D)
    End Function
#End Region
End Class
