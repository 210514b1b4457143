' Keeps per-user state in the shared Users array and moves a user between interchangeable groups
' to spread load across lines. GETUSR copies one user's record from two positional arrays into
' Users(N), works out the blocked and connected flags, and returns True when the user's group
' changed, after limits are reapplied. BalanceUser reads that state. It finds the pool that the
' user's group belongs to through BalancedGroups, scores each group in the pool by its line's
' LineRx share divided by the other connected users on that line, and reassigns the user to the
' best group through Srv or Layout, depending on TI2. Both methods run under On Error Resume Next,
' so a failing step is skipped rather than ending the update.
Imports System.Net.Sockets
Imports System.ServiceProcess.ServiceController
Imports System.ServiceProcess.ServiceControllerStatus
Imports System.Data.OleDb
Imports System.Int32
Imports System.Security.Cryptography
Partial Public Class TIthread
    ''' <summary>
    ''' Each BalancedGroups entry is "group\\pool", and entries with the same pool name are
    ''' candidates for one another. A user is only moved when there are at least two entries and two
    ''' users, their current group is listed, and its pool name is not empty.
    ''' </summary>
    Public Sub BalanceUser(ByVal N As Integer)
        '//////////////////////////////////////////////////
        '//    Балансировка пользователей
        '//////////////////////////////////////////////////
        On Error Resume Next
        If Not BalancePower Then Exit Sub
        If IsNothing(BalancedGroups) Then Exit Sub
        If BalancedGroups.Length < 2 Then Exit Sub
        If IsNothing(Users) Then Exit Sub
        If Users.Length < 2 Then Exit Sub
        Dim BestGroup As String = ""
        Dim UseThisUser As Boolean = True
        ' The first entry whose group matches the user's group, ignoring case, supplies the pool
        ' name in BestGroup and clears UseThisUser.
        For I As Integer = 0 To BalancedGroups.Length - 1
            If Not IsNothing(Users(N).ClientGroup) And Not IsNothing(BalancedGroups(I)) Then
                Dim mas As String()
                mas = Split(BalancedGroups(I), "\\")
                If Users(N).ClientGroup.ToUpper = mas(0).ToUpper Then
                    UseThisUser = False
                    BestGroup = mas(1)
                    If BestGroup.Length = 0 Then Exit Sub
                    Exit For
                End If
            End If
        Next
        If UseThisUser Then Exit Sub
        Dim dt As Date = Now
        Dim LineRate(BalancedGroups.Length - 1) As Single
        Dim GrpTotalQty As Long = 0
        Dim linkedusers(BalancedGroups.Length - 1) As Int32
        ' Counts the connected users already on each candidate line, leaving out user N, and adds
        ' each line's LineRx to GrpTotalQty. With time rules on, LineRx is first refreshed from
        ' Line24h for the current hour, which changes the shared value.
        For I As Integer = 0 To BalancedGroups.Length - 1
            If BalancedGroups.Length > 0 Then
                Dim mas As String()
                mas = Split(BalancedGroups(I), "\\")
                If mas(1) = BestGroup Then
                    Dim line_ind As Int32 = FindLineIndexFromGroup(mas(0))
                    linkedusers(I) = 0
                    If line_ind > -1 Then
                        For tmp As Integer = 0 To Users.Length - 1
                            If Users(tmp).isConnected And Users(tmp).LineInd = line_ind And Not tmp = N Then
                                linkedusers(I) += 1
                            End If
                        Next
                        If UseTimeRules(line_ind) Then LineRx(line_ind) = Line24h(line_ind, 0, dt.Hour)
                        GrpTotalQty += LineRx(line_ind)
                    End If
                End If
            End If
        Next
        For I As Integer = 0 To BalancedGroups.Length - 1
            If BalancedGroups(I).Length > 0 Then
                Dim mas As String()
                mas = Split(BalancedGroups(I), "\\")
                If mas(1) = BestGroup Then
                    Dim LIndex As Int32 = FindLineIndexFromGroup(mas(0))
                    ' The rate is the line's share of the pool total, divided by its other
                    ' connected users. Example: LineRx 30 with 2 users and 10 with 1 user give a
                    ' total of 40, so the rates are 0.375 and 0.25. VB "/" works in floating
                    ' point, so a line with no other users gets infinity when its LineRx is
                    ' positive and outranks every loaded line.
                    If LIndex > -1 Then LineRate(I) = LineRx(LIndex) / GrpTotalQty / (linkedusers(I))
                End If
            End If
        Next
        Dim NewGroup As String = ""
        Dim MaxRate As Single = -32767
        ' The strict comparison keeps the earliest entry on ties, and a NaN rate never wins. An
        ' entry whose rate was never computed keeps 0 and can still be picked.
        For I As Integer = 0 To BalancedGroups.Length - 1
            Dim mas As String()
            mas = Split(BalancedGroups(I), "\\")
            If mas(1) = BestGroup Then
                If mas(0).Length > 0 Then
                    If MaxRate < LineRate(I) Then
                        MaxRate = LineRate(I)
                        NewGroup = mas(0)
                    End If
                End If
            End If
        Next
        ' The change is only applied when the chosen name differs exactly, case included, from the
        ' current group.
        If Not Users(N).ClientGroup = NewGroup Then
            If TI2 = False Then
                ' Looks for the pair whose first item names NewGroup and passes its second item to
                ' APISetAttr. If no pair matches, an empty string is passed.
                Dim NewP As Object = Srv.ApiGetBillProp(2, "")
                Dim usr_cash As String = ""
                If Not IsNothing(NewP) Then
                    Dim p As Object
                    For Each p In NewP
                        If NewGroup.ToUpper = p(0).ToUpper Then usr_cash = p(1) : Exit For
                    Next
                End If
                Srv.APISetAttr(3, Users(N).ClientName, 7, usr_cash, True)
            Else
                Dim new_cash As Single = Users(N).Cash
                Dim usrs As String() = {Users(N).ClientName}
                'Балансируем группу
                Dim xml_user As New Xml.XmlDocument
                xml_user.XmlResolver = Nothing
                ' The group's GUID comes from the XML list by matching DisplayName, ignoring case.
                ' An unmatched name leaves the GUID empty for SetUsrGroupTI2.
                Dim str_xml As String = Srv.GetList(2, Nothing, Nothing, 5)
                xml_user.LoadXml(str_xml)
                Dim usr_base As Xml.XmlNodeList = xml_user.SelectNodes("/UserGroupList/UserGroupItem")
                Dim _guid As String = ""
                Dim usr As Object
                For Each usr In usr_base
                    Dim _id As String = usr.Attributes.GetNamedItem("GUID").Value

                    If usr.Attributes.GetNamedItem("DisplayName").Value.ToString.ToUpper = NewGroup.ToUpper Then

                        _guid = usr.Attributes.GetNamedItem("GUID").Value
                        Exit For
                    End If
                Next

                Layout.SetUsrGroupTI2(usrs, _guid, True)
            End If
            ' ClientGroup itself is not changed here. Only LineInd moves, so later counts see the
            ' user on the new line until GETUSR reloads the group.
            If LimitsFromGroup Then BG_Worker.SetGrpLimits(N)
            Dim lind As Integer = FindLineIndexFromGroup(NewGroup)
            Users(N).LineInd = lind
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the group name changed, ignoring case; in that case SetGrpLimits has
    ''' already run. A field whose source value cannot be converted keeps its previous contents.
    ''' </summary>
    Function GETUSR(ByVal USR_NAME As String, ByVal N As Integer, ByVal UsrDate As Object, ByVal UserCash As Object) As Boolean
        '//////////////////////////////////////////////////
        '//    Получение пользователя
        '//////////////////////////////////////////////////
        On Error Resume Next
        GETUSR = False
        Users(N).ClientName = UserCash(0)
        Users(N).GUID = UserCash(1)
        Users(N).GroupGUID = UsrDate(14)
        Users(N).State = UserCash(4)
        Users(N).isConnected = UserCash(10)
        Users(N).IsDialIn = UsrDate(1)
        Users(N).HardIP = UsrDate(9)
        Users(N).BillMode = UserCash(3)
        Users(N).TrafCost = UserCash(5)
        Users(N).TimeCost = UserCash(7)
        ' And binds tighter than Or, so values 1 to 4, or 8 and above, block the user. For
        ' example, 3 and 9 block, while 0, 5, 6 and 7 do not. A blocked user is always marked
        ' disconnected.
        If (UserCash(11) < 5) And (UserCash(11) > 0) Or UserCash(11) >= 8 Then
            Users(N).Blocked = True
            Users(N).isConnected = False
        Else
            Users(N).Blocked = False
            ' For an unblocked user the flag taken from UserCash(10) is overridden: the user
            ' counts as connected only if the time in UsrDate(6) is at most 120 seconds old.
            If (Now - CDate(UsrDate(6))).TotalSeconds <= 120 Then
                Users(N).isConnected = True
            Else
                Users(N).isConnected = False
            End If
        End If
        If UserCash(24).ToString.Contains("0.0.0.0") Then
            Users(N).IP = UsrDate(9)
        Else
            Users(N).IP = UserCash(24)
        End If
        Users(N).Cash = UserCash(19)
        Users(N).AllCash = CSng(UserCash(8))
        Users(N).CashName = UsrDate(10)
        If Users(N).CashName = "" Then Users(N).CashName = "Руб."
        If IsNothing(Users(N).ClientGroup) Then _
            Users(N).ClientGroup = ""
        If Not Users(N).ClientGroup.ToUpper = UserCash(2).toupper Then
            Users(N).ClientGroup = UserCash(2)
            SetGrpLimits(N)
            GETUSR = True
        End If
        ' The group is assigned again even when unchanged, so a difference only in case updates
        ' the stored spelling without reapplying limits.
        Users(N).ClientGroup = UserCash(2)
        If ViewMode Then
            Users(N).PrevSetRx = UsrDate(11)
            Users(N).PrevSetTx = UsrDate(12)
        End If
        Users(N).Traffic = UsrDate(3)
        ' Byte counts become mebibytes rounded to two places, so 5242880 gives 5.
        Users(N).BytesIN = Math.Round(UserCash(20) / 1048576, 2)
        Users(N).BytesOUT = Math.Round(UserCash(21) / 1048576, 2)
        Users(N).BytesFromCash = Math.Round(UserCash(22) / 1048576, 2)
        If Users(N).Priority = 0 Then Users(N).Priority = 1
        Users(N).StartDate = CDate(UsrDate(4))
        ' A stop date in 1899 is treated as unset and stored as Date.MaxValue.
        If UsrDate(5).Year = 1899 Then
            Users(N).StopDate = Date.MaxValue
        Else
            Users(N).StopDate = UsrDate(5)
        End If
        Users(N).LineInd = FindLineIndexFromGroup(Users(N).ClientGroup)
        ' The limit is stored negated, so 100 becomes -100.
        Users(N).CreditLimit = CType(-UsrDate(13), Single)
    End Function
End Class
