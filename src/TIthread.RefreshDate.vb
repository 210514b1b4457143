' Keeps the in-memory Users array in step with a remote server and with the stored per-client
' settings in LoadClientsData. RefreshDate polls the server for each connected user, turns the
' change in byte counters since the previous call into per-second rates, and chooses between those
' rates and the server-reported speeds. LoadUsersData and LoadUserData copy stored settings into
' Users by matching client names, and SaveUsersData saves the configuration and gives every named
' user a LoadClientsData entry before calling BG_Worker.SetUSRData. Rates depend on RxBits, TxBits
' and LastRefreshDate left by the previous RefreshDate call. Every method runs under On Error
' Resume Next, so a failing statement is skipped; only RefreshDate checks Err itself.
Imports System.Management
Partial Public Class TIthread
    <STAThread()> _
    Public Sub RefreshDate()
        ' A failing statement is skipped instead of raising, so server failures are caught only by
        ' the Err.Description checks after each API call.
        On Error Resume Next
        Dim spt As Integer
        If IsNothing(Users) Then Exit Sub
        ' With TI2 set, the whole refresh is handed to RefreshDateTI2 and nothing below runs.
        If TI2 Then
            Call RefreshDateTI2()
            Exit Sub
        End If

        ' UserData(4) and UserData(5) are read only in ViewMode, the only case in which this array
        ' keeps six codes; otherwise it is cut to four.
        Dim TimeS(5) As Integer
        ' Both branches build the same list, so LoopRefresh does not change which codes are
        ' requested.
        If LoopRefresh Then
            TimeS(0) = 58
            TimeS(1) = 59
            TimeS(2) = 50
            TimeS(3) = 51
            ' In a single-line If, both assignments after Then belong to Then; ReDim Preserve
            ' TimeS(3) keeps indexes 0 to 3, the first four codes.
            If ViewMode Then TimeS(4) = 31 : TimeS(5) = 32 Else ReDim Preserve TimeS(3)

        Else
            TimeS(0) = 58
            TimeS(1) = 59
            TimeS(2) = 50
            TimeS(3) = 51
            If ViewMode Then TimeS(4) = 31 : TimeS(5) = 32 Else ReDim Preserve TimeS(3)

        End If

        '!!!TimeS(0) = 58 - cash
        '!!!TimeS(1) = 59 - inBytes
        '!!!TimeS(2) = 50 - OUTBytes
        '!!!TimeS(3) = 51 - Traffic from Cash
        '!!!TimeS(4) = 31 - PutedINBys


        Dim DeltaTimeRaw As Single
        Dim speedRX, speedTX As Single
        Dim UserData As Object

        Dim StartTime As Date = Now()
        For spt = 0 To Users.Length - 1
            ' Users that are not connected are not polled, so their RxBits and LastRefreshDate
            ' stay as they were, and the next rate computed for them spans the whole gap.
            If Users(spt).isConnected Then
                Dim UserID As String = ""
                UserID = Users(spt).GUID
                ' Cleared first so that text left over from an earlier skipped error cannot
                ' trigger the reconnect branch.
                Err.Description = ""
                If UserID.Length > 0 Then
                    UserData = Srv.APIGetAttr(3, UserID, TimeS)
                    ' Any error from this call ends the whole refresh, leaving later users
                    ' un-updated, and flags a reconnect with ConnectState 0.
                    If Err.Description <> "" Then ReConnectStatus = True : ConnectState = 0 : BG_Worker.WriteError(Err) : Exit Sub
                Else
                    ' A connected user with an empty GUID is skipped entirely.
                    Continue For
                End If

                If LoopRefresh Then
                    Dim BasicUserData As Object
                    ' The full state is fetched only with LoopRefresh; its fields are read by
                    ' position (19, 16, 10, 24, 20, 21, 22).
                    BasicUserData = Srv.APIGetUserState(UserID)
                    If Err.Description <> "" Then ReConnectStatus = True : ConnectState = 0 : BG_Worker.WriteError(Err) : Exit Sub
                    Users(spt).Cash = CDbl(BasicUserData(19))
                    Users(spt).Traffic = CDbl(BasicUserData(16))  'already in MBytes
                    ' This overwrites the connection flag, so a user the server reports as
                    ' disconnected is skipped by later refreshes.
                    Users(spt).isConnected = CBool(BasicUserData(10))
                    ' The previous IP is kept when the server returns an address containing
                    ' 0.0.0.0.
                    If Not BasicUserData(24).ToString.Contains("0.0.0.0") Then Users(spt).IP = BasicUserData(24)

                    ' The result is in mebibytes rounded to two decimals:
                    ' 3,000,000 bytes gives 2.86.
                    Users(spt).BytesIN = Math.Round(BasicUserData(20) / (1024 * 1024), 2)
                    Users(spt).BytesOUT = Math.Round(BasicUserData(21) / (1024 * 1024), 2)
                    Users(spt).BytesFromCash = Math.Round(BasicUserData(22) / (1024 * 1024), 2)
                End If

                Users(spt).WievRx = CLng(UserData(0)) 'long
                Users(spt).WievTx = CLng(UserData(1))

                ' Seconds since this user's last refresh; LastRefreshDate is reset straight after,
                ' so the next call measures from now.
                DeltaTimeRaw = (Date.Now - Users(spt).LastRefreshDate).TotalMilliseconds / 1000 'bug after hibernate
                Users(spt).LastRefreshDate = Date.Now
                ' The counter difference over the elapsed seconds gives a per-second rate, e.g.
                ' 1,000,000 to 3,000,000 over 2 s gives 1,000,000. It must run before RxBits is
                ' overwritten below, because RxBits still holds the previous sample here.
                Users(spt).CurRx = CLng((UserData(2) - Users(spt).RxBits) / DeltaTimeRaw) 'long
                Users(spt).CurTx = CLng((UserData(3) - Users(spt).TxBits) / DeltaTimeRaw)
                ' The ratio of reported to computed speed. The +1 keeps the divisor nonzero when
                ' the computed rate is 0; WievRx 999 and CurRx 4999 give 1000 / 5000 = 0.2.
                speedRX = (Users(spt).WievRx + 1) / (Users(spt).CurRx + 1)
                speedTX = (Users(spt).WievTx + 1) / (Users(spt).CurTx + 1)

                Users(spt).RxBits = UserData(2)
                Users(spt).TxBits = UserData(3)
                ' Method 0 swaps in the reported speed only when the ratio is below LocalK (with
                ' 0.2 above, whenever LocalK exceeds 0.2), method 1 always uses it, and any other
                ' value keeps the counter-derived rate.
                Select Case SpeedDetectMethod
                    Case 0

                        If speedRX < LocalK Then Users(spt).CurRx = Users(spt).WievRx
                        If speedTX < LocalK Then Users(spt).CurTx = Users(spt).WievTx

                    Case 1
                        Users(spt).CurRx = Users(spt).WievRx
                        Users(spt).CurTx = Users(spt).WievTx

                End Select

                ' Only in ViewMode, where UserData has the two extra entries, are the speeds in
                ' effect and the public set values recorded.
                If ViewMode Then
                    Users(spt).SpeedWhenSetRx = Users(spt).CurRx
                    Users(spt).SpeedWhenSetTx = Users(spt).CurTx
                    Users(spt).PublicSetRx = UserData(4)
                    Users(spt).PublicSetTx = UserData(5)
                End If

            End If
        Next
        Dim TSRD As TimeSpan = Now - StartTime
        Dim refreshMS As Integer
        refreshMS = TSRD.TotalMilliseconds

    End Sub

    <STAThread()> _
    Public Sub LoadUsersData()
        On Error Resume Next
        ' Nothing changes unless both the user list and the stored settings exist.
        If IsNothing(Users) Or IsNothing(LoadClientsData) Then Exit Sub
        ' Marks users that found a stored entry; the second loop gives defaults to the rest.
        Dim Loaded(Users.Length - 1) As Boolean
        For i As Integer = 0 To Users.Length - 1
            If IsNothing(Users(i).ClientName) Then Continue For
            For ii As Integer = 0 To LoadClientsData.Length - 1
                If IsNothing(LoadClientsData(ii).ClientName) Then Continue For
                ' Compares with plain = and takes the first match only, because of Exit For,
                ' whereas LoadUserData compares upper-cased names.
                If LoadClientsData(ii).ClientName = Users(i).ClientName Then
                    Users(i).TopRx = LoadClientsData(ii).TopRx
                    Users(i).TopTx = LoadClientsData(ii).TopTx
                    ' The current limits start equal to the stored top limits.
                    Users(i).SetRx = Users(i).TopRx
                    Users(i).SetTx = Users(i).TopTx

                    Users(i).Priority = LoadClientsData(ii).Priority
                    Users(i).VIP1 = LoadClientsData(ii).VIP1
                    Users(i).MonthLimit = LoadClientsData(ii).MonthLimit
                    Users(i).TopRx2 = LoadClientsData(ii).TopRx2
                    Users(i).TopTx2 = LoadClientsData(ii).TopTx2
                    Users(i).Priority2 = LoadClientsData(ii).Priority2
                    Users(i).VIP2 = LoadClientsData(ii).VIP2
                    Users(i).UseTimeRules = LoadClientsData(ii).UseTimeRules
                    Users(i).UseTimeRules2 = LoadClientsData(ii).UseTimeRules2

                    ' Copies 24 hourly slots, indexes 0 to 23, for each per-hour limit, priority
                    ' and VIP array.
                    For u As Integer = 0 To 23
                        Users(i).TopRx24h(u) = LoadClientsData(ii).TopRx24h(u)
                        Users(i).TopTx24h(u) = LoadClientsData(ii).TopTx24h(u)
                        Users(i).TopRx2_24h(u) = LoadClientsData(ii).TopRx2_24h(u)
                        Users(i).TopTx2_24h(u) = LoadClientsData(ii).TopTx2_24h(u)

                        Users(i).Priority24h(u) = LoadClientsData(ii).Priority24h(u)
                        Users(i).Priority2_24h(u) = LoadClientsData(ii).Priority2_24h(u)
                        Users(i).VIP24h(u) = LoadClientsData(ii).VIP24h(u)
                        Users(i).VIP2_24h(u) = LoadClientsData(ii).VIP2_24h(u)
                    Next
                    Users(i).ChahgeTarifDate = LoadClientsData(ii).ChahgeTarifDate
                    Users(i).NewGroupID = LoadClientsData(ii).NewGroupID
                    Users(i).UseOneDayPriority = LoadClientsData(ii).UseOneDayPriority
                    Users(i).ResetPriorityTime = LoadClientsData(ii).ResetPriorityTime
                    Users(i).StepPriorityTrafic = LoadClientsData(ii).StepPriorityTrafic
                    Users(i).PriorityDevide = LoadClientsData(ii).PriorityDevide
                    Users(i).MinDayPriority = LoadClientsData(ii).MinDayPriority
                    Users(i).PersonalComfort = LoadClientsData(ii).PersonalComfort
                    Users(i).AgentSendUPD = LoadClientsData(ii).AgentSendUPD
                    ' A stored MinDayPriority of 0 or less is raised to 0.01.
                    If Users(i).MinDayPriority < 0.01 Then Users(i).MinDayPriority = 0.01

                    Users(i).AgentVer = LoadClientsData(ii).AgentVer
                    Users(i).AgentCreationDate = LoadClientsData(ii).AgentCreationDate
                    Users(i).SpdCorrK = LoadClientsData(ii).SpdCorrK
                    Users(i).WithChangeTarifNoChangeMoney = LoadClientsData(ii).WithChangeTarifNoChangeMoney
                    Users(i).TodayPriorEnd = LoadClientsData(ii).TodayPriorEnd
                    ' The stored daily traffic fills in only when the live figure is 0, so a count
                    ' already gathered is kept.
                    If Users(i).TodayTraffic = 0 Then Users(i).TodayTraffic = LoadClientsData(ii).TodayTraffic
                    Loaded(i) = True
                    Exit For
                End If
            Next
        Next
        ' Users with no matching entry, including those with no ClientName, get zero top limits
        ' and priority 1; their other fields are left as they were.
        For i As Integer = 0 To Users.Length - 1
            If Loaded(i) = False Then
                Users(i).TopRx = 0
                Users(i).TopTx = 0
                Users(i).TopRx2 = 0
                Users(i).TopTx2 = 0
                Users(i).Priority = 1
                Users(i).Priority2 = 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Does the same copy as LoadUsersData for the single index i, with a case-insensitive name
    ''' match. It also copies TCPLim, MinRx2, MinTx2 and MinPriority2, which LoadUsersData does not.
    ''' If no entry matches, the user is left unchanged, without the defaults LoadUsersData applies.
    ''' </summary>
    <STAThread()> _
    Public Sub LoadUserData(ByVal i As Integer)
        On Error Resume Next
        If IsNothing(Users) Or IsNothing(LoadClientsData) Then Exit Sub
        Dim Loaded(Users.Length - 1) As Boolean

        ' A user without a ClientName is left untouched.
        If IsNothing(Users(i).ClientName) Then Exit Sub
        For ii As Integer = 0 To LoadClientsData.Length - 1
            If IsNothing(LoadClientsData(ii).ClientName) Then Continue For
            If LoadClientsData(ii).ClientName.ToUpper = Users(i).ClientName.ToUpper Then
                Users(i).TopRx = LoadClientsData(ii).TopRx
                Users(i).TopTx = LoadClientsData(ii).TopTx
                Users(i).SetRx = Users(i).TopRx
                Users(i).SetTx = Users(i).TopTx

                Users(i).Priority = LoadClientsData(ii).Priority
                Users(i).VIP1 = LoadClientsData(ii).VIP1
                Users(i).MonthLimit = LoadClientsData(ii).MonthLimit
                Users(i).TopRx2 = LoadClientsData(ii).TopRx2
                Users(i).TopTx2 = LoadClientsData(ii).TopTx2
                Users(i).Priority2 = LoadClientsData(ii).Priority2
                Users(i).VIP2 = LoadClientsData(ii).VIP2
                Users(i).UseTimeRules = LoadClientsData(ii).UseTimeRules
                Users(i).UseTimeRules2 = LoadClientsData(ii).UseTimeRules2

                For u As Integer = 0 To 23
                    Users(i).TopRx24h(u) = LoadClientsData(ii).TopRx24h(u)
                    Users(i).TopTx24h(u) = LoadClientsData(ii).TopTx24h(u)
                    Users(i).TopRx2_24h(u) = LoadClientsData(ii).TopRx2_24h(u)
                    Users(i).TopTx2_24h(u) = LoadClientsData(ii).TopTx2_24h(u)

                    Users(i).Priority24h(u) = LoadClientsData(ii).Priority24h(u)
                    Users(i).Priority2_24h(u) = LoadClientsData(ii).Priority2_24h(u)
                    Users(i).VIP24h(u) = LoadClientsData(ii).VIP24h(u)
                    Users(i).VIP2_24h(u) = LoadClientsData(ii).VIP2_24h(u)
                Next
                Users(i).ChahgeTarifDate = LoadClientsData(ii).ChahgeTarifDate
                Users(i).NewGroupID = LoadClientsData(ii).NewGroupID
                Users(i).UseOneDayPriority = LoadClientsData(ii).UseOneDayPriority
                Users(i).ResetPriorityTime = LoadClientsData(ii).ResetPriorityTime
                Users(i).StepPriorityTrafic = LoadClientsData(ii).StepPriorityTrafic
                Users(i).PriorityDevide = LoadClientsData(ii).PriorityDevide
                Users(i).MinDayPriority = LoadClientsData(ii).MinDayPriority
                Users(i).PersonalComfort = LoadClientsData(ii).PersonalComfort
                Users(i).AgentSendUPD = LoadClientsData(ii).AgentSendUPD
                If Users(i).MinDayPriority < 0.01 Then Users(i).MinDayPriority = 0.01

                Users(i).AgentVer = LoadClientsData(ii).AgentVer
                Users(i).AgentCreationDate = LoadClientsData(ii).AgentCreationDate
                Users(i).SpdCorrK = LoadClientsData(ii).SpdCorrK
                Users(i).WithChangeTarifNoChangeMoney = LoadClientsData(ii).WithChangeTarifNoChangeMoney
                Users(i).TodayPriorEnd = LoadClientsData(ii).TodayPriorEnd
                If Users(i).TodayTraffic = 0 Then Users(i).TodayTraffic = LoadClientsData(ii).TodayTraffic

                Users(i).TCPLim = LoadClientsData(ii).TCPLim
                Users(i).MinRx2 = LoadClientsData(ii).MinRx2
                Users(i).MinTx2 = LoadClientsData(ii).MinTx2
                Users(i).MinPriority2 = LoadClientsData(ii).MinPriority2
                Loaded(i) = True
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Saves the configuration, then makes sure each named user has an entry in LoadClientsData
    ''' before calling BG_Worker.SetUSRData.
    ''' </summary>
    <STAThread()> _
    Public Sub SaveUsersData()
        On Error Resume Next
        If Not (IsNothing(Users)) Then
            If Users.Length > 0 Then
                ' Only Users(0) is checked: SaveCFG(True) runs when the first user has a non-empty
                ' name.
                If Not (IsNothing(Users(0).ClientName)) Then
                    If Users(0).ClientName.Length > 0 Then SaveCFG(True)
                End If
            End If
        End If

        For i As Integer = 0 To Users.Length - 1

            If IsNothing(Users(i).ClientName) Then Continue For
            ' Looks for an entry with the same name; a match jumps to L0 and skips growing the
            ' array.
            For ii As Integer = 0 To LoadClientsData.Length - 1
                If Users(i).ClientName = LoadClientsData(ii).ClientName Then
                    GoTo L0
                End If
            Next
            ' ReDim to index Length adds one element; with 3 entries the array gets indexes 0 to
            ' 3, and 3 is passed to SetUSRData.
            ReDim Preserve LoadClientsData(LoadClientsData.Length)
            BG_Worker.SetUSRData(LoadClientsData.Length - 1)
L0:
            ' Reached for every named user, whether its entry already existed or was just added.
            BG_Worker.SetUSRData(i)

        Next
    End Sub
End Class
