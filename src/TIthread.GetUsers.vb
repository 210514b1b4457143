' Refreshes the shared Users array from the server and derives per-user settings from it. Outside
' TI2 mode, it reads the group list into AllGroups and the user list into UserList, then walks
' UserList. Users in monitored groups are updated through GETUSR or appended, and users that are
' off the server or outside MonitorGroups are dropped. Afterwards every mode runs the same steps
' in order: the optional RAS disconnect pass, group priorities from GroupsWeight, GetFIO for each
' user, saving the server config, and the conditional SaveCFG.
Imports System.Windows
Imports System.Xml
Imports Microsoft.VisualBasic.MsgBoxResult
Imports System.Management
Partial Public Class TIthread
    <STAThread()>
    Public Function GetUsers() As Boolean
        ' Call failures do not stop the method; Err is only inspected once, after both server
        ' fetches.
        On Error Resume Next
        Dim UserGroup As String
        Dim MonitoredGroup As String
        Dim Index As Integer
        Dim QATTRS() As Integer
        Dim AllowRefresh As Boolean
        Dim NotMonitoring As Boolean
        Dim OnServer As Boolean
        Dim AlreadyExist As Boolean
        ' Exit Function here returns the default False without touching any state.
        If NowReadingUsers = True Then
            Exit Function
        End If
        If TI2 = True Then
            If GetUsersTI2() = True Then
            Else
                Return False
            End If
        Else
            Dim OldUsersLen As Integer = 0
            ' OldUsersLen stays 0 on the first load, so users found then are not queued in
            ' NewUsers.
            If IsNothing(Users) = False Then OldUsersLen = Users.Length
            UserList = Nothing
            Dim XmlAllGroups As Object = Srv.ApiGetBillProp(2, "")
            UserList = Srv.ApiGetBillProp(3, "")
            If Err.Number Then
' Reached directly or through GoTo when either result is not an array of arrays; it flags a
' reconnect and resets ConnectState.
Error_: ReConnectStatus = True
                ConnectState = 0
                BG_Worker.WriteError(Err)
                Return False
            End If
            If Not IsArray(UserList) _
            Or Not IsArray(UserList(0)) Then GoTo Error_
            If Not IsArray(XmlAllGroups) _
            Or Not IsArray(XmlAllGroups(0)) Then GoTo Error_

            TimeWhenRefreshedUsers = Now
            Index = 0
            ' AllGroups gets one slot per returned entry, holding element 0 of each. For example,
            ' three entries give UBound 2, so AllGroups(0..2).
            Index = UBound(XmlAllGroups)
            ReDim AllGroups(Index)
            Index = 0
            Dim GroupItem As Object
            For Each GroupItem In XmlAllGroups
                AllGroups(Index) = GroupItem(0)
                Index += 1
            Next

            Dim MG As String
            Dim GroupExist As Boolean = False
            Dim ElemMG As String
            ' Any case-insensitive match between a server group and a monitored group sets
            ' GroupExist. Exit For leaves only the inner loop.
            For Each MG In AllGroups
                For Each ElemMG In MonitorGroups
                    If ElemMG.ToUpper = MG.ToUpper Then GroupExist = True : Exit For
                Next
            Next
            ' If no monitored group exists on the server, MonitorGroups is replaced by every
            ' server group.
            If GroupExist = False Then
                ReDim MonitorGroups(AllGroups.Length - 1)
                For Index = 0 To AllGroups.Length - 1
                    MonitorGroups(Index) = AllGroups(Index)
                Next
            End If
            Dim tmp As Integer() = {25, 75, 44, 45, 11, 12, 78, 50, 51, 2, 63, 31, 32, 65, 7}
            QATTRS = tmp
            CheckGRP()
            Dim userstate As Object
            Dim UserListMaxLen As Integer = 0
            UserListMaxLen = UBound(UserList)
            Dim Device As Object
            Dim fs As String
            Dim HaveClients As Boolean
            Dim UserIndex As Integer
            Dim re As Boolean
            Dim UsersCount As Integer = 0
            If IsNothing(Users) = False Then UsersCount = Users.Length
            fs = "" : HaveClients = False : AllowRefresh = False
            For Index = 0 To UserListMaxLen
                ' Entries without a name are skipped.
                If IsNothing(UserList(Index)(0)) Then GoTo Proceed3
                fs = UserList(Index)(0)
                Device = Srv.APIGetAttr(3, fs, QATTRS)
                userstate = Srv.APIGetUserState(fs)
                re = False
                ' Element 2 of the user state is the user's group, compared without regard to
                ' case.
                For Each acc As String In MonitorGroups
                    If acc.ToUpper = userstate(2).toupper Then re = True : Exit For
                Next
                If re = False Then GoTo Proceed3
                If IsNothing(userstate(2)) Then GoTo Proceed3
                If userstate(2) = "" Then GoTo Proceed3
                AlreadyExist = False

                ' UsersCount grows as users are appended, so this scan also sees users added
                ' earlier in the same pass. AllowRefresh keeps the result of the last GETUSR made
                ' on an existing user.
                For UserIndex = 0 To UsersCount - 1
                    If IsNothing(Users(UserIndex).ClientName) = False Then
                        If Users(UserIndex).ClientName.ToUpper = fs.ToUpper Then
                            AlreadyExist = True
                            AllowRefresh = GETUSR(fs, UserIndex, Device, userstate)
                            HaveClients = True
                        End If
                    End If
                Next
                ' A new user gets one more slot and eight 24-element arrays (indices 0 to 23),
                ' then CleanUser, GETUSR and LoadUserData in that order.
                If AlreadyExist = False Then
                    ReDim Preserve Users(UsersCount)
                    ReDim Users(UsersCount).TopRx24h(23)
                    ReDim Users(UsersCount).TopTx24h(23)
                    ReDim Users(UsersCount).TopRx2_24h(23)
                    ReDim Users(UsersCount).TopTx2_24h(23)
                    ReDim Users(UsersCount).Priority24h(23)
                    ReDim Users(UsersCount).Priority2_24h(23)
                    ReDim Users(UsersCount).VIP24h(23)
                    ReDim Users(UsersCount).VIP2_24h(23)
                    CleanUser(UsersCount)
                    GETUSR(fs, UsersCount, Device, userstate)
                    LoadUserData(UsersCount)
                    If OldUsersLen <> 0 Then
                        ' ReDim Preserve can only resize the last dimension, so each new user is a
                        ' column: row 1 holds the name and row 0 holds "0".
                        ReDim Preserve NewUsers(1, NewUsersNum)
                        NewUsers(1, NewUsersNum) = Users(UsersCount).ClientName
                        NewUsers(0, NewUsersNum) = "0"
                        NewUsersNum = NewUsersNum + 1
                    End If
                    UsersCount += 1
                End If
Proceed3:
            Next
            ' After CopyUSRData(Index), the array is cut by one element at its end. Walking from
            ' the top down means the cut never removes an index still to be visited.
            For Index = Users.Length - 1 To 0 Step -1
                OnServer = False
                NotMonitoring = True : UserGroup = Users(Index).ClientGroup.ToUpper
                For Each MonitoredGroup In MonitorGroups
                    If MonitoredGroup.ToUpper = UserGroup Then NotMonitoring = False : Exit For
                Next
                ' Users of unmonitored groups jump past the server check with OnServer still
                ' False, so they are removed as well.
                If NotMonitoring = True Then GoTo Proceed4
                For UserIndex = UBound(UserList) To 0 Step -1
                    fs = UserList(UserIndex)(0)
                    If fs.ToUpper = Users(Index).ClientName.ToUpper Then
                        OnServer = True : Exit For
                    End If
                Next
Proceed4:
                If OnServer = False Then
                    CopyUSRData(Index)
                    ReDim Preserve Users(Users.Length - 2)
                End If
            Next
        End If
        If IamaSVSlister = False Then
            ' A dial-in client whose state moved away from 2 is disconnected through netsh. Quotes
            ' are stripped from the name so it stays inside the quoted argument. PrevState is
            ' updated on every pass, so each transition fires once.
            If Затык = False And SyncRASandTI = True Then
                For Index = 0 To Users.Length - 1
                    If Users(Index).PrevState = 2 And Not Users(Index).State = 2 Then
                        If Users(Index).IsDialIn = True Then
                            Shell("netsh ras set client name=""" & Replace(Users(Index).ClientName, """", "") & """ state=disconnect", vbHide)
                        End If
                    End If
                    Users(Index).PrevState = Users(Index).State
                Next
            End If
        End If
        For Index = 0 To Users.Length - 1
            ' GroupsWeight row 0 holds group names and row 1 holds weights, matched here
            ' case-sensitively. A weight of 0 becomes 1.
            For UserIndex = 0 To GroupsWeight.GetLongLength(1) - 1
                If GroupsWeight(0, UserIndex) = Users(Index).ClientGroup Then
                    Users(Index).GroupPriority = GroupsWeight(1, UserIndex)
                    If Users(Index).GroupPriority = 0 Then
                        Users(Index).GroupPriority = 1
                    End If
                End If
            Next
            GetFIO(Index)
        Next
        Srv.APISaveUserConfig()
        ' With no groups on a working connection, the user is warned and ConnectState is reset to
        ' 0.
        If AllGroups.Length = 0 And ConnectState = ConnState.Ok Then
            MsgBox("Ни одной группы не найдено!" + vbNewLine _
            + "TI speed director работает только с клиентами" + vbNewLine _
            + "помещёнными в какую-либо группу. Создайте хотя бы" + vbNewLine _
            + "одну группу и поместите туда всех пользователей.", MsgBoxStyle.Exclamation)
            ConnectState = 0
        End If
        ' Config is saved only after an update of an existing user returned True and the first
        ' user has a non-empty name.
        If AllowRefresh = True Then
            If IsNothing(Users) = False Then
                If Users.Length > 0 Then
                    If IsNothing(Users(0).ClientName) = False Then
                        If Users(0).ClientName.Length > 0 Then SaveCFG(True)
                    End If
                End If
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Sets Users(i).FIO from the user's advanced-attribute XML. Outside TI2 mode it also fills
    ''' Prim, LogonName, Password, IP2 and Mac from elements 1 to 5 of one APIGetAttr call, whose
    ''' element 0 is the XML.
    ''' </summary>
    Public Sub GetFIO(ByVal i As Integer)
        On Error Resume Next
        Dim xml As XmlDocument = New XmlDocument()
        Dim AttrXml As String = ""
        Dim QATTRS() As Integer
        If TI2 = True Then
            AttrXml = Srv.getadvattr(Users(i).GUID, False, False)
        Else
            UsrStat.Tag = Srv.APIGetListXML(17, , , 2)
            Dim el As Object
            Dim tmp As Integer() = {77, 1, 5, 6, 3, 4}
            QATTRS = tmp
            Dim Device As Object = Srv.APIGetAttr(3, Users(i).ClientName, QATTRS)
            el = Device
            AttrXml = el(0)
            Users(i).Prim = el(1)
            Users(i).LogonName = el(2)
            Users(i).Password = el(3)
            Users(i).IP2 = el(4)
            Users(i).Mac = el(5)
        End If

        ' FIO is cleared first, so it stays empty when the XML fails to load or lacks the item;
        ' such errors are skipped.
        Users(i).FIO = ""
        xml.LoadXml(AttrXml)
        Dim e As XmlNodeList = xml.SelectNodes("/AdvAttrList/UserAttrItem")
        Dim n As Object
        For Each n In e
            ' DisplayName is compared upper-cased. If several items match, the last one wins.
            Select Case n.Attributes.GetNamedItem("DisplayName").Value.toupper
                Case "Ф.И.О."
                    Users(i).FIO = n.innertext
            End Select
        Next
    End Sub
End Class
