' Refreshes the in-memory client table `Users` from the billing server and reacts to changes in
' it. Unless `TI2` delegates the read to `GetUsersTI2`, it reads groups and users from `Srv` and
' keeps only clients whose group is listed in `MonitorGroups`. It then compares the result with
' the previous pass's `AllUsers` snapshot to find new or regrouped clients and queue them in
' `NewUsers`. Afterwards it applies group limits and priorities, adjusts adaptive line bandwidth
' and optionally disconnects dial-in clients. `NowReadingUsers` guards against overlapping runs,
' and `AllUsers` is rebuilt at the end for the next call's comparison.
Partial Public Class TIthread

    <STAThread()> Public Function GetUsers2() As Boolean
        ' Any failing statement is skipped silently; `Err.Number` is inspected only once, right
        ' after the two property reads from `Srv`.
        On Error Resume Next
        ' A refresh already in progress makes this call return `False` at once instead of running
        ' a second pass over the shared arrays.
        If NowReadingUsers = True Then Return False
        Dim itemp1 As Object
        Dim OldUsersCount As Integer = 0
        Dim z As Integer
        Dim itemp As Integer
        Dim NowID As Integer
        Dim PROVERKA As Boolean
        Dim REGroup As Boolean = False
        Dim IUsersInit As Boolean
        Dim LayoutUsersCount As Integer
        Dim j As Integer

        Dim SearchParam() As String

        ' The previous count is used later to decide whether user data must be reloaded and TCP
        ' clients re-indexed.
        If IsNothing(Users) = False Then OldUsersCount = Users.Length
        NowReadingUsers = True
        'Подсчет елементов
        Dim c As Object
        Dim e As Object
        If TI2 = True Then
            If Me.GetUsersTI2 = False Then
                NowReadingUsers = False : Return False
            End If
        Else
            Dim tmp As Object
            tmp = Srv.ApiGetBillProp(2, "")
            UserList = Srv.ApiGetBillProp(3, "")
            If Err.Number <> 0 Then
                ReConnectStatus = True
                ConnectState = connection_status.нет_соединения
                BG_Worker.WriteError(Err)
                GetUsers2 = False : NowReadingUsers = False
                Exit Function
            End If

            ' Both the list and its first entry must be arrays, because every user below is read
            ' as `UserList(NowID)(0)`.
            If IsArray(UserList) = False Or IsArray(UserList(0)) = False Then

                Return False
            End If
            TimeWhenRefreshedUsers = Now
            j = 0
            ' `AllGroups` gets one slot per group row, holding that row's first element.
            j = UBound(tmp)
            ReDim AllGroups(j)
            j = 0
            For Each c In tmp
                AllGroups(j) = c(0)
                j = j + 1
            Next

            Dim PropList() As Integer = {25, 75, 44, 45, 11, 12, 78, 50, 51, 2, 63, 31, 32, 65, 7}
            CheckGRP()
            itemp = 0
            itemp = UBound(UserList)
            j = 0
            PROVERKA = False
            ' Preserve keeps fields this loop never sets (Priority, PrevState, the 24h arrays) in
            ' each slot. A slot that now holds another client takes that client's own earlier record
            ' from OldUsers, found by name, or starts empty for a new one.
            Dim OldUsers() As ClientInfo = Users
            ' The server's user count is only an upper bound; the array is trimmed to the kept
            ' users after the loop.
            ReDim Preserve Users(itemp)

            For NowID = 0 To itemp
                itemp1 = Srv.APIGetAttr(3, UserList(NowID)(0), PropList)
                e = Srv.APIGetUserState(UserList(NowID)(0))
                ' Users with no group, or an empty group name, are never stored.
                If IsNothing(e(2)) = False Then
                    If e(2) = "" Then
                        Continue For
                    End If
                    z = 0
                    SearchParam = MonitorGroups
                    ' `j` advances only for users in a monitored group, so kept users fill `Users`
                    ' from slot 0 with no gaps.
                    For Each ttemp As String In SearchParam
                        If ttemp = e(2) Then
                            z = 0
                            If Users(j).ClientName <> e(0) Then
                                Users(j) = New ClientInfo
                                If Not IsNothing(OldUsers) Then
                                    For Each Old As ClientInfo In OldUsers
                                        If Old.ClientName = e(0) Then Users(j) = Old : Exit For
                                    Next
                                End If
                            End If
                            Users(j).ClientName = e(0)
                            Users(j).GUID = e(1)
                            Users(j).GroupGUID = itemp1(14)
                            Users(j).State = e(4)
                            Users(j).isConnected = e(10)
                            Users(j).IsDialIn = itemp1(1)
                            Users(j).HardIP = itemp1(9)
                            Users(j).BillMode = e(3)
                            Users(j).TrafCost = e(5)
                            Users(j).TimeCost = e(7)
                            ' A value of 1 to 4 in `e(11)` marks the user blocked and forces it
                            ' disconnected, overriding `e(10)`.
                            If e(11) < 5 And e(11) > 0 Then
                                Users(j).Blocked = True
                                Users(j).isConnected = False
                            Else
                                Users(j).Blocked = False
                                If e(24) = "0.0.0.0" And (Date.Now - CDate(itemp1(6))).TotalSeconds > 120 Then
                                    Users(j).isConnected = False
                                Else
                                    Users(j).isConnected = True
                                End If
                            End If
                            ' When no live address is reported, the stored hard IP is shown
                            ' instead.
                            If e(24) = "0.0.0.0" Then
                                Users(j).IP = itemp1(9)
                            Else
                                Users(j).IP = e(24)
                            End If

                            Users(j).Cash = e(19)
                            Users(j).AllCash = e(8)
                            Users(j).CashName = itemp1(10)
                            If Users(j).CashName = "" Then Users(j).CashName = "Руб."
                            Users(j).ClientGroup = e(2)
                            Users(j).PrevSetRx = itemp1(11)
                            Users(j).PrevSetTx = itemp1(12)
                            Users(j).Traffic = itemp1(3)
                            ' Megabytes rounded to two decimals: 1,572,864 bytes gives 1.5.
                            Users(j).BytesIN = Math.Round(e(20) / (1024 * 1024), 2)
                            Users(j).BytesOUT = Math.Round(e(21) / (1024 * 1024), 2)
                            Users(j).BytesFromCash = Math.Round(e(22) / (1024 * 1024), 2)

                            ' A priority kept from an earlier pass is left alone; only a fresh
                            ' slot's 0 becomes 1.
                            If Users(j).Priority = 0 Then Users(j).Priority = 1

                            Users(j).StartDate = itemp1(4)
                            ' A stop date in year 1899 is treated as unset and becomes
                            ' `Date.MaxValue`.
                            If itemp1(5).Year = 1899 Then
                                Users(j).StopDate = Date.MaxValue
                            Else
                                Users(j).StopDate = itemp1(5)
                            End If
                            Users(j).LineInd = TICore.FindLineIndexFromGroup(Users(j).ClientGroup)
                            ' The value is stored negated, so 500 becomes a limit of -500.
                            Users(j).CreditLimit = -itemp1(13)
                            j = j + 1
                            ' Either branch leaves the group loop, so each user is stored at most
                            ' once, even if several monitored groups match.
                            If z <> 0 Then
                                NowID = z 'Повторная проверка последней отработанной группы
                                Exit For
                            Else
                                Exit For
                            End If
                        End If
                    Next
                End If
            Next
            ' With no kept users, `j` is 0 and this leaves an empty array.
            ReDim Preserve Users(j - 1)
        End If

        Dim ttt As Integer
        For ttt = 0 To Users.Length - 1
            ' Only slots without hourly arrays get them, sized 24 (indices 0–23); preserved
            ' records keep their history.
            If IsNothing(Users(ttt).TopRx24h) = True Then
                ReDim Users(ttt).TopRx24h(23)
                ReDim Users(ttt).TopTx24h(23)
                ReDim Users(ttt).TopRx2_24h(23)
                ReDim Users(ttt).TopTx2_24h(23)
                ReDim Users(ttt).VIP24h(23)
                ReDim Users(ttt).Priority24h(23)
                ReDim Users(ttt).VIP2_24h(23)
                ReDim Users(ttt).Priority2_24h(23)
            End If
        Next

        ' A changed user count reloads user data when `CanStart` allows it and flags every TCP
        ' client to rebuild its index.
        If OldUsersCount <> Users.Length Then
            If CanStart Then
                BG_Worker.LoadUsersData()
            End If
            For ttt = 0 To TCP_Clients.Count - 1
                TCP_Clients.Item(ttt).NeedReIndex = True
            Next
        End If

        LayoutUsersCount = 0 'Вычисление кол-ва пользователей в окне
        IUsersInit = False
        ' New-user detection is skipped until 15 seconds after `IamStartedAt`.
        If (Date.Now - IamStartedAt).TotalSeconds > 15 Then
            If IsNothing(NewUsers) Then
                ReDim NewUsers(1, 999)
            End If
            Dim KolNew As Integer = 0
            Dim SearchInThis As Integer = AllUsers.Length
            If IsNothing(Users) Or IsNothing(AllUsers) Then GoTo e_check

            For j = 0 To Users.Length - 1
                Dim tTime As Integer = (AllUsers.Length - 2) \ 2
                'Разделение
                For i1 As Integer = 0 To (AllUsers.Length - 2) \ 2

                    ' A name and group already seen means nothing changed. Same name with a
                    ' different non-empty group means a regroup. A user whose group is `Nothing`
                    ' jumps out on the first column.
                    If AllUsers(0, i1) = Users(j).ClientName And _
                        AllUsers(1, i1) = Users(j).ClientGroup Then
                        GoTo nextusr
                    ElseIf IsNothing(Users(j).ClientGroup) = False Then
                        If AllUsers(0, i1) = Users(j).ClientName And Not AllUsers(1, i1) = Users(j).ClientGroup And Users(j).ClientGroup.Length > 0 Then
                            ' On a regroup, the user's state is cleared and group limits
                            ' reapplied; `REGroup` later causes the configuration to be saved.
                            If Затык = False And LimitsFromGroup = True Then
                                BG_Worker.CleanUser(j)
                                BG_Worker.SetGrpLimits(j)

                                If IamaSVSlister = False Then
                                    REGroup = True
                                End If
                                GoTo nextusr
                            Else
                                GoTo nextusr
                            End If
                        ElseIf AllUsers(0, i1) = Users(j).ClientName Then
                            GoTo nextusr
                        End If
                    Else
                        GoTo nextusr
                    End If
                Next
                ' Reaching here means the name was in no column of `AllUsers`, so the client is
                ' new.
                For Each MonitoredGroup As String In MonitorGroups
                    If MonitoredGroup = Users(j).ClientGroup Then
                        BG_Worker.CleanUser(j)
                        IUsersInit = True
                    End If
                Next


                ' New users are appended after those already queued, with flag "0" meaning group
                ' limits are still pending.
                NewUsers(1, KolNew + NewUsersNum) = Users(j).ClientName
                NewUsers(0, KolNew + NewUsersNum) = "0"
                KolNew = KolNew + 1
nextusr:
            Next
            ' Finding new users advances the queue length and stamps the time. It also sets the
            ' flags that trigger a configuration save and a data reload.
            If KolNew <> 0 Then
                NewUsersNum = NewUsersNum + KolNew
                NewUsersTime = Now
                REGroup = True
                PROVERKA = True
            End If
        End If
e_check:
        ' The snapshot for the next pass is rebuilt, holding names in row 0 and groups in row 1 by
        ' user index.
        ReDim AllUsers(1, Users.Length - 1)
        Dim UserIndex As Integer
        For UserIndex = 0 To Users.Length - 1
            AllUsers(0, UserIndex) = Users(UserIndex).ClientName
            AllUsers(1, UserIndex) = Users(UserIndex).ClientGroup
        Next

        ReConnectStatus = False
        NumLayoutUsers1 = LayoutUsersCount
        ' A reload is triggered by a count change or by new users found above.
        If OldUsersCount <> Users.Length Or PROVERKA = True Then
            If CanStart Then
                BG_Worker.LoadUsersData()
            End If
        End If
        Dim tmpCurrLine As Integer
        'Вычисление канала для отдельных юзеров
        For tmpCurrLine = 0 To LinesNum - 1
            ' In adaptive mode 2, each pass lowers a line's limits by 5, floored at `SleepGane`;
            ' with `LineRx` 12 and `SleepGane` 10, 7 is raised back to 10.
            If UseAdaptiveLineBandwidth(tmpCurrLine) = 2 Then
                LineRx(tmpCurrLine) -= 5
                LineTx(tmpCurrLine) -= 5
                If LineRx(tmpCurrLine) < SleepGane Then
                    LineRx(tmpCurrLine) = SleepGane
                End If
                If LineTx(tmpCurrLine) < SleepGane Then
                    LineTx(tmpCurrLine) = SleepGane
                End If
            End If
        Next

        If Затык = False And SyncRASandTI = True Then
            If IamaSVSlister = False Then
                For NowID = 0 To Users.Length - 1

                    ' A dial-in user leaving state 2 is disconnected through netsh. Double quotes
                    ' are removed so the name stays inside the quoted argument.
                    If Users(NowID).PrevState = 2 And Users(NowID).State <> 2 Then
                        If Users(NowID).IsDialIn = True Then
                            Shell("netsh ras set client name=""" & Replace(Users(NowID).ClientName, """", "") & """ state=disconnect", AppWinStyle.Hide)
                        End If

                    End If
                    ' `PrevState` is updated on every pass, so the disconnect fires once per
                    ' transition.
                    Users(NowID).PrevState = Users(NowID).State
                Next
            End If
        End If

        'Эта функция сделает подстановку приоритетов для групп
        For NowID = 0 To Users.Length - 1
            ' `GroupsWeight` holds group names in row 0 and weights in row 1. A weight of 0
            ' becomes 1, and users whose group has no entry keep their previous `GroupPriority`.
            For tmpCurrLine = 0 To GroupsWeight.GetLongLength(1) - 1
                If GroupsWeight(0, tmpCurrLine) = Users(NowID).ClientGroup Then
                    Users(NowID).GroupPriority = GroupsWeight(1, tmpCurrLine)
                    If Users(NowID).GroupPriority = 0 Then
                        Users(NowID).GroupPriority = 1
                    End If
                End If
            Next
        Next


        For tmpCurrLine = 0 To NewUsersNum - 1
            If Затык = False And LimitsFromGroup = True Then
                ' Setting the flag to "1" ensures each queued user receives group limits only
                ' once; the index is found again by name.
                If IsNothing(NewUsers(0, tmpCurrLine)) Or NewUsers(0, tmpCurrLine) = "0" Then
                    NewUsers(0, tmpCurrLine) = "1"
                    BG_Worker.SetGrpLimits(TICore.FindUserIndex(NewUsers(1, tmpCurrLine)))
                End If
            End If
        Next
        ' In service mode, the queue is emptied on every pass.
        If IamaService = True Then NewUsersNum = 0
        If REGroup = True Then 'if list of user is changed then
            If IamaSVSlister = False Then
                ' The configuration is saved only after a regroup or new users, and not when
                ' `IamaSVSlister` is set.
                Sys.SaveCFG(True)
            End If
        End If

        Srv.APISaveUserConfig()
        ' `itemp` holds the upper bound of `UserList`, so this needs at least two server users but
        ' no groups while connecting; the user is warned and the connection state is reset.
        If AllGroups.Length = 0 And itemp > 0 And ConnectState = connection_status.подключение Then
            MsgBox("Ни одной группы не найдено!" & vbNewLine & _
                   "TI speed director работает только с клиентами" & vbNewLine & _
                   "помещёнными в какую-либо группу. Создайте хотя бы" & vbNewLine & _
                   "одну группу и поместите туда всех пользователей.", 48)
            ConnectState = connection_status.нет_соединения
        End If
        ' `EndFill` marks that a full pass completed, and the guard flag is released for the next
        ' call.
        EndFill = True
        NowReadingUsers = False
        Return True

    End Function


End Class
