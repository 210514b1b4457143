' Runs the periodic refresh of client data and passes it between a service process and a lister
' process through a shared text file. RefreshCycle drives each pass. While connected, it reloads
' the client list or refreshes dates. Then either the lister reads the service's file through
' ReadSVCData, or limits are computed and the day counters are saved through SaveWorkData. A
' service then writes its own view with LayoutSVCdata. LayoutSVCdata and ReadSVCData share one
' positional line format, so a field added to one must be added at the same position in the other.
Option Explicit On
Imports System.Management
Imports System.ServiceProcess

Partial Public Class TIthread
    Public Sub SetUSRData(ByVal Ind As Integer)
        ' With On Error Resume Next, an assignment that fails is skipped and the remaining fields
        ' are still copied, so the slot can end up only partly updated.
        On Error Resume Next
        LoadClientsData(Ind).ClientName = Users(Ind).ClientName
        ' Only TopRx24h is tested, but all eight hourly arrays are allocated together with indexes
        ' 0 to 23, one per hour, which the copy loop below relies on.
        If IsNothing(LoadClientsData(Ind).TopRx24h) Then
            ReDim LoadClientsData(Ind).TopRx24h(23)
            ReDim LoadClientsData(Ind).TopTx24h(23)
            ReDim LoadClientsData(Ind).TopRx2_24h(23)
            ReDim LoadClientsData(Ind).TopTx2_24h(23)
            ReDim LoadClientsData(Ind).VIP24h(23)
            ReDim LoadClientsData(Ind).Priority24h(23)
            ReDim LoadClientsData(Ind).VIP2_24h(23)
            ReDim LoadClientsData(Ind).Priority2_24h(23)

        End If
        LoadClientsData(Ind).TopRx = Users(Ind).TopRx
        LoadClientsData(Ind).TopTx = Users(Ind).TopTx
        LoadClientsData(Ind).Priority = Users(Ind).Priority
        LoadClientsData(Ind).VIP1 = Users(Ind).VIP1
        LoadClientsData(Ind).MonthLimit = Users(Ind).MonthLimit
        LoadClientsData(Ind).TopRx2 = Users(Ind).TopRx2
        LoadClientsData(Ind).TopTx2 = Users(Ind).TopTx2
        LoadClientsData(Ind).Priority2 = Users(Ind).Priority2
        LoadClientsData(Ind).VIP2 = Users(Ind).VIP2
        LoadClientsData(Ind).UseTimeRules = Users(Ind).UseTimeRules
        LoadClientsData(Ind).UseTimeRules2 = Users(Ind).UseTimeRules2

        For q = 0 To 23
            LoadClientsData(Ind).TopRx24h(q) = Users(Ind).TopRx24h(q)
            LoadClientsData(Ind).TopTx24h(q) = Users(Ind).TopTx24h(q)
            LoadClientsData(Ind).TopRx2_24h(q) = Users(Ind).TopRx2_24h(q)
            LoadClientsData(Ind).TopTx2_24h(q) = Users(Ind).TopTx2_24h(q)
            LoadClientsData(Ind).Priority24h(q) = Users(Ind).Priority24h(q)
            LoadClientsData(Ind).Priority2_24h(q) = Users(Ind).Priority2_24h(q)
            LoadClientsData(Ind).VIP24h(q) = Users(Ind).VIP24h(q)
            LoadClientsData(Ind).VIP2_24h(q) = Users(Ind).VIP2_24h(q)
        Next

        LoadClientsData(Ind).ChahgeTarifDate = Users(Ind).ChahgeTarifDate
        LoadClientsData(Ind).NewGroupID = Users(Ind).NewGroupID
        LoadClientsData(Ind).UseOneDayPriority = Users(Ind).UseOneDayPriority
        LoadClientsData(Ind).ResetPriorityTime = Users(Ind).ResetPriorityTime
        LoadClientsData(Ind).StepPriorityTrafic = Users(Ind).StepPriorityTrafic
        LoadClientsData(Ind).PriorityDevide = Users(Ind).PriorityDevide
        LoadClientsData(Ind).MinDayPriority = Users(Ind).MinDayPriority
        LoadClientsData(Ind).PersonalComfort = Users(Ind).PersonalComfort
        LoadClientsData(Ind).AgentSendUPD = Users(Ind).AgentSendUPD
        ' Keeps MinDayPriority at a floor of 0.01, so a zero or negative value from the client
        ' settings never reaches the load table.
        If LoadClientsData(Ind).MinDayPriority < 0.01 Then LoadClientsData(Ind).MinDayPriority = 0.01
        LoadClientsData(Ind).AgentVer = Users(Ind).AgentVer
        LoadClientsData(Ind).AgentCreationDate = Users(Ind).AgentCreationDate
        ' TodayTraffic is taken from Users only while this slot still holds 0, so a value already
        ' accumulated here is not overwritten by later calls.
        If LoadClientsData(Ind).TodayTraffic = 0 Then LoadClientsData(Ind).TodayTraffic = Users(Ind).TodayTraffic
        LoadClientsData(Ind).SpdCorrK = Users(Ind).SpdCorrK
        LoadClientsData(Ind).WithChangeTarifNoChangeMoney = Users(Ind).WithChangeTarifNoChangeMoney
    End Sub

    <STAThreadAttribute()> Public Sub CheckToChangeGroup(ByVal CurUserIND As Integer)
        Try
            ' The move applies only within one day after ChahgeTarifDate, only if the pending
            ' group differs from the current one, and only if NewGroupID is longer than three
            ' characters.
            If (Now - Users(CurUserIND).ChahgeTarifDate).TotalDays < 1 And Users(CurUserIND).GroupGUID <> Users(CurUserIND).NewGroupID AndAlso Users(CurUserIND).NewGroupID.Length > 3 Then
                If Not TI2 Then
                    Dim BPr As Object = Srv.ApiGetBillProp(2, "")
                    Dim NewGrNAme As String = ""
                    If Not IsNothing(BPr) Then
                        ' NewGroupID is matched case-insensitively against each property's first
                        ' element, and that property's second element becomes the group name; with
                        ' no match the sub exits and nothing changes.
                        For Each BProp As Object In BPr
                            If BProp(0).ToString.ToUpper = Users(CurUserIND).NewGroupID.ToUpper Then
                                NewGrNAme = BProp(1)
                                Exit For
                            End If
                        Next
                    End If
                    If NewGrNAme = "" Then Exit Sub
                    'Проверка суммы клиента перед переносм
                    Dim CurCash As Single = Users(CurUserIND).Cash

                    Srv.APISetAttr(3, Users(CurUserIND).ClientName, 7, NewGrNAme, True)
                    Dim NewBal As Object
                    Dim ClntAttrs() As Integer = {23}
                    NewBal = Srv.APIGetAttr(3, Users(CurUserIND).ClientName, ClntAttrs)
                    ' For example, cash of 100 before the move and a balance of 80 after gives
                    ' SubedCash 20; when WithChangeTarifNoChangeMoney is set, AddCash adds those
                    ' 20 back.
                    Dim SubedCash As Single = CurCash - (NewBal(0))
                    Dim tmpUSers(0) As String : tmpUSers(0) = Users(CurUserIND).ClientName

                    If Users(CurUserIND).WithChangeTarifNoChangeMoney And (SubedCash <> 0) Then Layout.AddCash(tmpUSers, SubedCash, True, "", False)


                Else

                    Dim CurCash As Single = Users(CurUserIND).Cash
                    Dim tmpUSers(0) As String : tmpUSers(0) = Users(CurUserIND).ClientName
                    Dim doc As New Xml.XmlDocument
                    Dim Ret As String = Srv.GetList(2, Nothing, Nothing, 5)
                    doc.LoadXml(Ret)
                    Dim Nodes As Xml.XmlNodeList = doc.SelectNodes("/UserGroupList/UserGroupItem")
                    Dim NewGroupGuid As String = ""
                    If Not IsNothing(Nodes) Then
                        For Each Nod As Object In Nodes
                            ' In this branch the group is matched by DisplayName,
                            ' case-insensitively, and its GUID is what SetUsrGroupTI2 receives.
                            If Nod.Attributes.GetNamedItem("DisplayName").Value.ToString.ToUpper = Users(CurUserIND).NewGroupID.ToUpper Then
                                NewGroupGuid = Nod.Attributes.GetNamedItem("GUID").Value
                                Exit For
                            End If
                        Next
                    End If
                    If NewGroupGuid = "" Then Exit Sub
                    Layout.SetUsrGroupTI2(tmpUSers, NewGroupGuid, True)
                    If Users(CurUserIND).WithChangeTarifNoChangeMoney Then
                        Dim Ret2 As String = "", CurClnt As Xml.XmlNode
                        Ret2 = Srv.GetList(3, Users(CurUserIND).GUID, Nothing, 5)
                        Dim doc2 As New Xml.XmlDocument
                        doc2.LoadXml(Ret2)
                        CurClnt = doc2.SelectNodes("/UserList/UserItem")(0)
                        ' The decimal separator in the Balance text is replaced before conversion
                        ' to Single, so the value parses under the local number format.
                        Dim CurBal As Single = CurClnt.Attributes.GetNamedItem("Balance").Value.Replace(BadDecimalSeparator, GoodDecimalSeparator)
                        Dim SubedCash As Single = CurCash - CurBal
                        If SubedCash <> 0 Then Layout.AddCash(tmpUSers, SubedCash, True, "TI speed Director. Корректировка баланса.", False)

                    End If
                End If

                ' Limits are reapplied after either branch; this line is not reached when no
                ' matching group was found, because both branches exit first.
                SetGrpLimits(CurUserIND)
            End If
        Catch ex As Exception
            ' Any failure is logged with the client's name and not rethrown, so the caller carries
            ' on.
            BG_Worker.ErrToLog(ex, "Невозможно изменить группу клиенту """ & Users(CurUserIND).ClientName & """, ошибка: ")
        End Try
    End Sub

    Public Sub SaveWorkData()
        On Error Resume Next
        Dim txt As String = ""
        If IsNothing(Users) Then Exit Sub
        ' A one-element array with no client name counts as an empty list, so Work.dat is not
        ' rewritten with a blank line.
        If Users.Length = 1 And IsNothing(Users(0).ClientName) Then Exit Sub
        ' Output mode truncates the file; the whole text is built first and written in a single
        ' Print.
        FileOpen(5, ConfPath & "\Work.dat", OpenMode.Output, OpenAccess.Write)
        For Each Nm As ClientInfo In Users
            txt &= Nm.ClientName & "||" & Nm.TodayTraffic & "||" & Nm.TodayPriorEnd & vbCrLf


        Next
        Print(5, txt)
        FileClose(5)
    End Sub

    <STAThreadAttribute()> Private Function ReadSVCData() As Boolean
        On Error Resume Next
        Dim txt As String = ""
        ' The whole log is read in binary into a string pre-sized by LOF.
        FileOpen(1, ConfPath & "\SVClayout.log", OpenMode.Binary, OpenAccess.Read)
        txt = New String(" ", LOF(1))
        FileGet(1, txt)
        FileClose(1)
        ' An empty file sets SVCconnState to 0 and leaves every client untouched.
        If txt.Length = 0 Then
            SVCconnState = 0
            Return False
        End If
        Dim CurLoadedMess() As String = Split(txt, vbCrLf)

        If IsNothing(CurLoadedMess) Then Return False
        ' Requires the state line plus at least one more line, an Ok connection, and a loaded
        ' client list.
        If CurLoadedMess.Length < 2 Or ConnectState <> ConnState.Ok Or IsNothing(Users) Then Return False
        ' The first line carries the state written by LayoutSVCdata: 0, 1 or 2.
        If CurLoadedMess.Length > 0 Then SVCconnState = CInt((CStr(CInt(CurLoadedMess(0)))))
        If CurLoadedMess.Length < 1 Then Return False
        For CurInd As Integer = 1 To CurLoadedMess.Length - 1
            ' Fields follow LayoutSVCdata's order. The service's PublicSetRx/Tx (fields 3 and 4)
            ' become SetRx/SetTx here, and its SpeedWhenSetRx/Tx (fields 5 and 6) become
            ' CurRx/CurTx.
            Dim CurL() As String = Split(CurLoadedMess(CurInd), "|")
            For CurUsrInd As Integer = 0 To Users.Length - 1
                If CurL(0) = Users(CurUsrInd).ClientName Then
                    Users(CurUsrInd).Traffic = CDbl(CurL(1))
                    Users(CurUsrInd).Cash = CDbl(CurL(2))
                    ' The old SetRx/SetTx are stored in Prev and Public before being overwritten,
                    ' so the Public values lag one read behind Set.
                    Users(CurUsrInd).PrevSetRx = Users(CurUsrInd).SetRx
                    Users(CurUsrInd).PrevSetTx = Users(CurUsrInd).SetTx
                    Users(CurUsrInd).PublicSetRx = Users(CurUsrInd).SetRx
                    Users(CurUsrInd).PublicSetTx = Users(CurUsrInd).SetTx
                    Users(CurUsrInd).SetRx = CInt(CurL(3))
                    Users(CurUsrInd).SetTx = CInt(CurL(4))
                    If ConnectState = ConnState.Ok Then
                        Users(CurUsrInd).CurRx = CInt(CurL(5))
                        Users(CurUsrInd).CurTx = CInt(CurL(6))
                    Else
                        Users(CurUsrInd).CurRx = 0
                        Users(CurUsrInd).CurTx = 0
                    End If

                    Users(CurUsrInd).SpeedWhenSetRx = Users(CurUsrInd).CurRx
                    Users(CurUsrInd).SpeedWhenSetTx = Users(CurUsrInd).CurTx
                    Users(CurUsrInd).CurVIP = CBool(CurL(7))
                    Users(CurUsrInd).CantWrite = CBool(CurL(8))
                    Users(CurUsrInd).ViewUsrPriority = CSng(CurL(9))
                    Users(CurUsrInd).AgentConnected = CBool(CurL(10))
                    Users(CurUsrInd).AgentVer = CurL(11)
                    Users(CurUsrInd).CurTopRx = CInt(CurL(12))
                    Users(CurUsrInd).CurTopTx = CInt(CurL(13))
                    Users(CurUsrInd).AgentCreationDate = CDate(CurL(14))
                    ' Only the first client with a matching name is updated; clients with no line
                    ' in the file keep their previous values.
                    Exit For
                End If
            Next
        Next

        Return True
    End Function

    <STAThreadAttribute()> Private Sub LayoutSVCdata()

        Try
            Dim txt As String = ""
            If Not IsNothing(Users) Then
                For Each Usr As ClientInfo In Users
                    If Not IsNothing(Usr.ClientName) Then
                        If ConnectState <> ConnState.Ok Then
                            ' Without a connection, the line written for this client reports zero
                            ' speeds.
                            Usr.SpeedWhenSetRx = 0 : Usr.SpeedWhenSetTx = 0
                        End If

                        ' Writes one line per named client with fifteen pipe-separated fields,
                        ' which ReadSVCData reads back by position. A pipe inside a name or
                        ' AgentVer would shift every later field.
                        txt &= Usr.ClientName & "|" & Usr.Traffic & "|" & Usr.Cash & "|" & _
                        Usr.PublicSetRx & "|" & Usr.PublicSetTx & "|" & Usr.SpeedWhenSetRx & "|" & Usr.SpeedWhenSetTx & "|" & _
                        Usr.CurVIP & "|" & Usr.CantWrite & "|" & Usr.ViewUsrPriority & "|" & Usr.AgentConnected & "|" & Usr.AgentVer & "|" & _
                        Usr.CurTopRx & "|" & Usr.CurTopTx & "|" & Usr.AgentCreationDate & vbCrLf
                    End If
                Next
            End If
            ' State 0 marks a connection error, 2 an Ok connection, and 1 any other state.
            If ErrWhenConnect Then
                SVCconnState = "0"
            Else
                If ConnectState = ConnState.Ok Then SVCconnState = 2 Else SVCconnState = 1
            End If
            ' The file is opened shared so another process can open it while this one writes.
            FileOpen(7, ConfPath & "\SVClayout.log", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
            PrintLine(7, SVCconnState)
            Print(7, txt)
            FileClose(7)
        Catch ex As Exception
            Try
                ' Closing again releases the file number if writing failed part way; the inner Try
                ' ignores the error raised when it is already closed.
                FileClose(7)
            Catch EX2 As Exception

            End Try
            BG_Worker.ErrToLog(ex, "Ошибка: ")
        End Try
    End Sub

    ''' <summary>
    ''' One pass of the refresh cycle (MainFRM.RefTimer, on GetUsers_Refre_Thread): every 30th pass
    ''' re-reads the client list, the others the speeds; the lister takes the service's results,
    ''' otherwise each line's limits are worked out (not in view mode) and the day's data saved; the
    ''' service lays out its results for the lister.
    ''' </summary>
    Public Sub RefreshCycle()
        On Error Resume Next
        If ConnectState = ConnState.Ok Then
            RefreshCount += 1
            ' Counts only connected passes; on the 30th the counter returns to 0 and the full
            ' client list is reloaded.
            If RefreshCount >= 30 Then
                RefreshCount = 0
                GetUsers2()
                OnOFFUT.OnOffUsers()
            ElseIf Not IamaSVSlister Then
                RefreshDate()
            End If
            If IamaSVSlister Then
                ReadSVCData()
            Else
                NumToRefreshUsersLitits += 1
                ' View mode skips only the limit calculation; work data is still saved.
                If Not ViewMode Then
                    For Line As Integer = 0 To LinesNum - 1
                        CalculateLimits(Line)
                    Next
                End If
                SaveWorkData()
            End If
        End If
        ' This sits outside the connection check, so a service writes the file even when
        ' disconnected, letting the lister see state 0 or 1.
        If IamaService Then LayoutSVCdata()
    End Sub
End Class
