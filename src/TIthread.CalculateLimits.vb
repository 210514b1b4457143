' Computes receive (Rx) and send (Tx) limits for every user on one line and applies them. First it
' fixes the line capacity: the hourly value when time rules are on, minus a reserve held for
' nearly idle users. Then it derives each user's current top limit and priority from hourly
' tables, the monthly traffic limit, the one-day priority window, group priority and comfort
' surfing. Active users split the line by priority, idle users get their top, and spare capacity
' is handed out in up to two and then up to three passes. VIP users get a share of the bonus line
' on top, the limits are applied and published, RefreshStarted is True while this runs, and
' MonitorLine gets the bonus line.
Imports IxsaVik.ConstMod
Imports IxsaVik.TICore
Imports System.Management
Imports System.Net.Mail
Imports System.Security.Permissions

Partial Public Class TIthread

    <STAThread>
    Public Sub CalculateLimits(Optional ByVal LineIndex As Integer = 0)

        ' Any runtime error skips the failing statement and the calculation goes on with whatever
        ' values are already in place.
        On Error Resume Next

        If IsNothing(Users) Then Exit Sub

        Dim RxLimLowOK As Boolean
        Dim txLimLowOK As Boolean
        Dim peraPlusRx As Integer
        Dim peraPlusTx As Integer
        Dim LivesRx As Integer
        Dim LivesTx As Integer

        Dim CallNow As Date = Date.Now

        ' Threshold between users that really use bandwidth and idle ones. It is compared with
        ' CurRx and CurTx directly, while SetRx is compared with CurRx \ 128, so it is SleepGane
        ' on the CurRx scale. Example: SleepGane 20 gives 2560.
        Dim RemoveLimMinTrafic As Integer = SleepGane * 128

        ' Keeping TrafficDelta in 10..999 puts TdeltaHigh in 1.1..10.99 and its inverse TdeltaLow
        ' in about 0.09..0.91. Example: 50 gives TdeltaHigh 1.5 and TdeltaLow about 0.667. The
        ' high value adds headroom above the current speed, and the low value takes a fraction of
        ' the spare capacity in SaveSpeed mode.
        If TrafficDelta < 10 Then TrafficDelta = 10
        If TrafficDelta > 999 Then TrafficDelta = 999
        TdeltaHigh = TrafficDelta / 100 + 1
        TdeltaLow = 1 / TdeltaHigh

        ' Percentages become multipliers, e.g. 20 gives 1.2. The first raises a comfort user's
        ' limit, the second raises its priority.
        Dim ComfortSurfMultiplyCoef As Single = (ComfortSurfProz / 100 + 1)
        Dim ComfortSurfPriorMultiplyCoefr As Single = (ComfortSurfPriorProz / 100 + 1)
        Dim CSConnectUp As Single
        Dim CSConnectDn As Single
        ' With time rules, the line capacity is overwritten on each call by the current hour's
        ' value: row 0 for receive, row 1 for send.
        If UseTimeRules(LineIndex) Then
            LineRx(LineIndex) = Line24h(LineIndex, 0, CallNow.Hour)
            LineTx(LineIndex) = Line24h(LineIndex, 1, CallNow.Hour)
        End If

        ' Users past USR_LIM are not applied through SetLimits in this method. Zeroing their
        ' current speeds keeps them out of the sleep reserve and out of the active share
        ' calculation.
        For i = USR_LIM + 1 To Users.Length - 1
            Users(i).WievRx = 0
            Users(i).WievTx = 0
            Users(i).CurRx = 0
            Users(i).CurTx = 0
        Next

        ' A user whose line is unknown is looked up by group. If that fails for a user of a
        ' monitored group, the map does not match the monitor groups: every group is mapped to the
        ' first line, all users are resolved again, and this call ends without setting limits. A
        ' user outside the monitored groups keeps no line and holds back no one.
        For i = 0 To Users.Length - 1
            If Users(i).LineInd = -1 Then
                Users(i).LineInd = FindLineIndexFromGroup(Users(i).ClientGroup)
                If Users(i).LineInd = -1 Then
                    If MonitorGroups.Length > 0 And MonitorGroups.Contains(Users(i).ClientGroup, StringComparer.OrdinalIgnoreCase) Then
                        ReDim MGroupsToLines(1, MonitorGroups.Length)

                        For k = 0 To MGroupsToLines.Length \ 2 - 1
                            MGroupsToLines(0, k) = MonitorGroups(k)
                            MGroupsToLines(1, k) = LinesName(0)
                        Next
                        For k = 0 To Users.Length - 1
                            Users(k).LineInd = FindLineIndexFromGroup(Users(k).ClientGroup)
                        Next
                        Exit Sub
                    End If
                End If
            End If
        Next

        ' Working capacities for this line. The sleep reserve lowers them and every later cap uses
        ' them, while LineRx and LineTx keep the full value.
        Dim RxLimLow As Integer = LineRx(LineIndex)
        Dim txLimLow As Integer = LineTx(LineIndex)
        Dim SleepReserveRx As Integer = 0
        Dim SleepReserveTx As Integer = 0

        If RezervForSleeped Then
            For Each c As ClientInfo In Users
                If c.isConnected Then
                    If c.LineInd = LineIndex Then
                        If c.CurRx < RemoveLimMinTrafic And c.CurRx > 2 Then
                            RxLimLow -= SleepGane : SleepReserveRx += SleepGane
                        End If
                        If c.CurTx < RemoveLimMinTrafic And c.CurTx > 2 Then
                            txLimLow -= SleepGane : SleepReserveTx += SleepGane
                        End If
                    End If
                End If
            Next
        End If

        ' IamaSVSlister ends the call here, after line capacity, line mapping and the sleep
        ' reserve are done but before any user's limits or priorities change.
        If IamaSVSlister Then Exit Sub

        ' These will hold the highest priority among active users, overall and among VIPs, per
        ' direction. Starting at 0.01 keeps the later division from using 0 when no user is
        ' active.
        Dim RxApsentDown As Single = 0.01
        Dim TxApsentDown As Single = 0.01
        Dim RxApsentDownVIP As Single = 0.01
        Dim TxApsentDownVIP As Single = 0.01

        ' For users of this line, picks the current VIP flag, tops and priority, then lowers them
        ' for monthly and daily traffic. It scales them by group and comfort priority and caps the
        ' tops to the working capacity. The same loop also gathers the highest priorities of
        ' active users.
        For i = 0 To Users.Length - 1
            If Users(i).LineInd = LineIndex Then
                ' Time rules take the current hour's entry from the 24-hour tables; otherwise the
                ' fixed values are used.
                If Users(i).UseTimeRules Then
                    Users(i).CurVIP = Users(i).VIP24h(CallNow.Hour)
                    Users(i).CurTopRx = Users(i).TopRx24h(CallNow.Hour)
                    Users(i).CurTopTx = Users(i).TopTx24h(CallNow.Hour)
                    Users(i).CurUsrPrior = Users(i).Priority24h(CallNow.Hour)

                Else
                    Users(i).CurVIP = Users(i).VIP1
                    Users(i).CurTopRx = Users(i).TopRx
                    Users(i).CurTopTx = Users(i).TopTx
                    Users(i).CurUsrPrior = Users(i).Priority


                End If

                'Lim 2
                If Users(i).Traffic > Users(i).MonthLimit And Not Users(i).MonthLimit = 0 Then
                    ' Each whole multiple of the monthly limit already used takes TopRx2, TopTx2
                    ' and Priority2 off once more, floored at MinRx2, MinTx2 and MinPriority2. A
                    ' top of 0 is first replaced by the line capacity so there is a number to
                    ' reduce. Example: Traffic 250, MonthLimit 100 gives pow 2; top 1000 with
                    ' TopRx2 300 gives 400.
                    Dim pow As New Integer
                    pow = 1
                    pow = Math.Truncate(Users(i).Traffic / Users(i).MonthLimit)
                    If Users(i).CurTopRx = 0 Then Users(i).CurTopRx = LineRx(LineIndex)
                    If Users(i).CurTopTx = 0 Then Users(i).CurTopTx = LineTx(LineIndex)
                    Users(i).CurTopRx -= Users(i).TopRx2 * pow
                    Users(i).CurTopTx -= Users(i).TopTx2 * pow
                    Users(i).CurUsrPrior -= Users(i).Priority2 * pow

                    If Users(i).CurTopRx < Users(i).MinRx2 Then Users(i).CurTopRx = Users(i).MinRx2
                    If Users(i).CurTopTx < Users(i).MinTx2 Then Users(i).CurTopTx = Users(i).MinTx2
                    If Users(i).CurUsrPrior < Users(i).MinPriority2 Then Users(i).CurUsrPrior = Users(i).MinPriority2

                End If


                ' The end of the next one-day priority window is tomorrow at ResetPriorityTime,
                ' built by joining date and time text and converting the result to Date.
                If IsNothing(Users(i).ResetPriorityTime) Then Users(i).ResetPriorityTime = ""
                Dim NextPriorEnd As Date = Today.AddDays(1) & " " & Users(i).ResetPriorityTime
                ' When the window has ended, a new one starts with the current traffic as baseline
                ' and OneDayPriorityPresent is raised. Inside the window, every StepPriorityTrafic
                ' of traffic since the baseline takes PriorityDevide off priority, floored at
                ' MinDayPriority. The relative loss, times SpdCorrK percent, then lowers the tops,
                ' but never below top times MinDayPriority over the priority before the loss.
                If Users(i).UseOneDayPriority Then

                    If (Users(i).TodayPriorEnd - Now).TotalSeconds < 0 Then
                        Users(i).TodayPriorEnd = NextPriorEnd
                        Users(i).TodayTraffic = Users(i).Traffic
                        OneDayPriorityPresent = True
                    Else
                        Dim stepD As Integer = 0
                        Dim savePrior As Single = 0
                        Dim tmpPriorMinimum As Single
                        Dim TopRxSt As Integer
                        Dim TopTxSt As Integer
                        ' Example: priority 10, PriorityDevide 2, stepD 3 gives 4, allowed by
                        ' MinDayPriority 2. savePrior is (1 - 4/10) * 50/100 = 0.3, so top 1000
                        ' becomes 700; the floor 1000 * 2/10 = 200 does not apply.
                        tmpPriorMinimum = Users(i).MinDayPriority / Users(i).CurUsrPrior
                        stepD = Math.Truncate(((Users(i).Traffic - Users(i).TodayTraffic) / Users(i).StepPriorityTrafic))
                        savePrior = Users(i).CurUsrPrior
                        Users(i).CurUsrPrior = Users(i).CurUsrPrior - Users(i).PriorityDevide * stepD
                        If Users(i).CurUsrPrior < Users(i).MinDayPriority Then Users(i).CurUsrPrior = Users(i).MinDayPriority

                        savePrior = (1 - Users(i).CurUsrPrior / savePrior) * (Users(i).SpdCorrK / 100)
                        TopRxSt = Users(i).CurTopRx - (Users(i).CurTopRx * savePrior)
                        TopTxSt = Users(i).CurTopTx - (Users(i).CurTopTx * savePrior)
                        If TopRxSt < Users(i).CurTopRx * tmpPriorMinimum Then TopRxSt = Users(i).CurTopRx * tmpPriorMinimum
                        If TopTxSt < Users(i).CurTopTx * tmpPriorMinimum Then TopTxSt = Users(i).CurTopTx * tmpPriorMinimum
                        Users(i).CurTopRx = TopRxSt
                        Users(i).CurTopTx = TopTxSt
                    End If
                Else
                    ' Without one-day priority, the window end and the baseline move with each
                    ' call, so switching it on starts from the current traffic.
                    Users(i).TodayPriorEnd = NextPriorEnd
                    Users(i).TodayTraffic = Users(i).Traffic
                End If

                ' A zero group priority zeroes priority here; it is replaced by 1 only at the end
                ' of the call.
                Users(i).CurUsrPrior *= Users(i).GroupPriority

                Dim CSuptime As Boolean, CSuptimeTx As Boolean
                ' Comfort surfing applies to everyone or to this user alone, and only while the
                ' last peak in that direction is at most ComfortSurfTime seconds old. A peak in
                ' either direction raises the priority.
                CSuptime = (ComfortSurfing Or Users(i).PersonalComfort) And (CallNow - Users(i).LastSpeedPeakTimeRx).TotalSeconds <= ComfortSurfTime
                CSuptimeTx = (ComfortSurfing Or Users(i).PersonalComfort) And (CallNow - Users(i).LastSpeedPeakTimeTx).TotalSeconds <= ComfortSurfTime

                If CSuptime Or CSuptimeTx Then
                    Users(i).CurUsrPrior *= ComfortSurfPriorMultiplyCoefr
                End If

                ' Tops are cut to the working capacity, so no limit exceeds what the line has left
                ' after the sleep reserve.
                If Users(i).CurTopRx > RxLimLow Then Users(i).CurTopRx = RxLimLow
                If Users(i).CurTopTx > txLimLow Then Users(i).CurTopTx = txLimLow

                ' Only connected users in State 2 with a nonzero top that exceed the idle
                ' threshold set the maxima; the VIP maxima count VIP users only.
                If Users(i).State = 2 And Users(i).isConnected Then
                    If Not Users(i).CurTopRx = 0 Or Not Users(i).CurTopTx = 0 Then

                        If Users(i).CurRx > RemoveLimMinTrafic Then

                            If Users(i).CurUsrPrior > RxApsentDown Then RxApsentDown = Users(i).CurUsrPrior
                            If Users(i).CurUsrPrior > RxApsentDownVIP And Users(i).CurVIP Then RxApsentDownVIP = Users(i).CurUsrPrior

                        End If


                        If Users(i).CurTx > RemoveLimMinTrafic Then

                            If Users(i).CurUsrPrior > TxApsentDown Then TxApsentDown = Users(i).CurUsrPrior

                            If Users(i).CurUsrPrior > TxApsentDownVIP And Users(i).CurVIP Then TxApsentDownVIP = Users(i).CurUsrPrior
                        End If

                    End If
                End If
            End If
        Next

        ' Row 0 holds receive weights and row 1 send weights per user. Each starts as priority
        ' over the highest active priority and is later normalized to a share of the sum. Example:
        ' priorities 4 and 2 with maximum 4 give 1 and 0.5, sum 1.5, so the shares are 0.667 and
        ' 0.333.
        Dim NumRealUsersConnected(1, Users.Length - 1) As Single
        Dim NumRealUsersEconomRx As Single = 0
        Dim NumRealUsersEconomTx As Single = 0

        Dim NumRealUsersConnectedVIP(1, Users.Length - 1) As Single
        Dim NumRealUsersEconomRxVIP As Single = 0
        Dim NumRealUsersEconomTxVIP As Single = 0

        For k = 0 To Users.Length - 1 'define Users persent

            ' These checks run for every user on any line, before the line filter. The counter is
            ' reset after the last user, so they run over the whole list once each time it exceeds
            ' 60.
            If NumToRefreshUsersLitits > 60 Then
                If Users(k).MonthLimit <> 0 Then RecheckLimits(k, False)
                If BalancePausa Then StopAndSaveMoney(k)
                If BalanceStart Then StartAndGoahead(k)
                If LimitsFromGroup Then BG_Worker.CheckToChangeGroup(k)
                If k = Users.Length - 1 Then NumToRefreshUsersLitits = 0
            End If

            ' Only connected users of this line with a nonzero receive top get weights; the
            ' receive top decides for both directions.
            If Users(k).LineInd <> LineIndex Then Continue For
            If Users(k).isConnected Then
                If Users(k).CurTopRx <> 0 Then 'users with define priority

                    If Users(k).CurRx > RemoveLimMinTrafic Then 'if real use bandwidth

                        NumRealUsersConnected(0, k) = Users(k).CurUsrPrior / RxApsentDown
                        NumRealUsersEconomRx += NumRealUsersConnected(0, k)
                        If Users(k).CurVIP Then
                            NumRealUsersConnectedVIP(0, k) = Users(k).CurUsrPrior / RxApsentDownVIP
                            NumRealUsersEconomRxVIP += NumRealUsersConnectedVIP(0, k)
                        End If

                    End If

                    If Users(k).CurTx > RemoveLimMinTrafic Then 'if real use bandwidth
                        NumRealUsersConnected(1, k) = Users(k).CurUsrPrior / TxApsentDown
                        NumRealUsersEconomTx += NumRealUsersConnected(1, k)
                        If Users(k).CurVIP Then
                            NumRealUsersConnectedVIP(1, k) = Users(k).CurUsrPrior / TxApsentDownVIP
                            NumRealUsersEconomTxVIP += NumRealUsersConnectedVIP(1, k)
                        End If

                    End If

                End If
            End If
        Next

        ' RefreshStarted stays True until the limits are applied and published, just before
        ' MonitorLine.
        RefreshStarted = True

        LivesRx = 0
        LivesTx = 0

        ' Count users whose limit ends below their top; they share the spare capacity later.
        ' SetCountVIP counts connected VIPs of this line.
        Dim RxLoweredUsers As Integer = 0
        Dim TxLoweredUsers As Integer = 0
        Dim SetCountVIP As Integer = 0

        ' First assignment. Connected users of this line get a priority share or their top.
        ' Connected users of another line get their top times the comfort coefficient whenever
        ' comfort is on, with no time check. Disconnected users get their top unchanged. Virtual
        ' limits add up in LivesRx and LivesTx to measure what the line already hands out.
        For i = 0 To Users.Length - 1 'set

            If Users(i).isConnected Then
                If Users(i).LineInd = LineIndex Then
                    Users(i).VirtualSetRx = 0
                    Users(i).VirtualSetTx = 0
                    ' A receive top of 0 copies both tops and skips sharing and spare capacity;
                    ' such users add nothing to the virtual sum.
                    If Users(i).CurTopRx = 0 Then
                        Users(i).SetRx = Users(i).CurTopRx
                        Users(i).SetTx = Users(i).CurTopTx
                    Else
                        If Users(i).CurVIP Then SetCountVIP += 1

                        ' An active user gets its normalized share of the working capacity, capped
                        ' at the line and its top; e.g. share 0.667 of 940 gives 627. With
                        ' SaveSpeed, the virtual limit is CurRx \ 128, capped at SetRx and times
                        ' TdeltaHigh, so only used bandwidth plus headroom counts against the
                        ' line. Without SaveSpeed the full limit counts.
                        If Users(i).CurRx > RemoveLimMinTrafic Then

                            NumRealUsersConnected(0, i) = NumRealUsersConnected(0, i) / NumRealUsersEconomRx
                            If Users(i).CurVIP Then
                                NumRealUsersConnectedVIP(0, i) = (NumRealUsersConnectedVIP(0, i) / NumRealUsersEconomRxVIP)
                            End If
                            Users(i).SetRx = CInt(RxLimLow * NumRealUsersConnected(0, i))
                            If Users(i).SetRx > RxLimLow Then Users(i).SetRx = RxLimLow

                            If Users(i).SetRx > Users(i).CurTopRx Then Users(i).SetRx = Users(i).CurTopRx
                            If SaveSpeed Then
                                Dim CurStopRxF As Long = Users(i).CurRx \ 128
                                If CurStopRxF > Users(i).SetRx Then CurStopRxF = Users(i).SetRx
                                Users(i).VirtualSetRx = CInt(CurStopRxF * TdeltaHigh)
                            Else
                                Users(i).VirtualSetRx = Users(i).SetRx
                            End If

                        Else

                            ' An idle user gets its top, times the comfort coefficient during a
                            ' recent peak, capped at the line. Its virtual limit is 0, so idle
                            ' users take nothing from the sum.
                            Dim CSuptime As Boolean
                            CSuptime = (ComfortSurfing Or Users(i).PersonalComfort) And (CallNow - Users(i).LastSpeedPeakTimeRx).TotalSeconds <= ComfortSurfTime
                            Dim tmpProzCoef As Single
                            If CSuptime Then
                                tmpProzCoef = ComfortSurfMultiplyCoef
                            Else
                                tmpProzCoef = 1
                            End If

                            Users(i).SetRx = CInt(Users(i).CurTopRx * tmpProzCoef)

                            If Users(i).SetRx > RxLimLow Then
                                Users(i).SetRx = RxLimLow
                            End If
                            Users(i).VirtualSetRx = 0
                        End If

                        ' A limit below the top marks the user as one that can still take spare
                        ' capacity.
                        If Users(i).SetRx < Users(i).CurTopRx Then RxLoweredUsers += 1

                        If Users(i).CurTx > RemoveLimMinTrafic Then
                            NumRealUsersConnected(1, i) = NumRealUsersConnected(1, i) / NumRealUsersEconomTx
                            If Users(i).CurVIP Then
                                NumRealUsersConnectedVIP(1, i) = (NumRealUsersConnectedVIP(1, i) / NumRealUsersEconomTxVIP)
                            End If
                            Users(i).SetTx = CInt(txLimLow * NumRealUsersConnected(1, i))
                            If Users(i).SetTx > txLimLow Then Users(i).SetTx = txLimLow
                            If Users(i).SetTx > Users(i).CurTopTx Then Users(i).SetTx = Users(i).CurTopTx


                            If SaveSpeed Then

                                Dim CurStopTxF As Long = Users(i).CurTx \ 128
                                If CurStopTxF > Users(i).SetTx Then CurStopTxF = Users(i).SetTx

                                Users(i).VirtualSetTx = CInt(CurStopTxF * TdeltaHigh)
                            Else
                                Users(i).VirtualSetTx = Users(i).SetTx
                            End If


                        Else
                            Dim CSuptimeTx As Boolean
                            CSuptimeTx = (ComfortSurfing Or Users(i).PersonalComfort) And (CallNow - Users(i).LastSpeedPeakTimeTx).TotalSeconds <= ComfortSurfTime
                            Dim tmpProzCoefTx As Single
                            If CSuptimeTx Then
                                tmpProzCoefTx = ComfortSurfMultiplyCoef
                            Else
                                tmpProzCoefTx = 1
                            End If

                            Users(i).SetTx = CInt(Users(i).CurTopTx * tmpProzCoefTx)

                            If Users(i).SetTx > txLimLow Then
                                Users(i).SetTx = txLimLow
                            End If
                            Users(i).VirtualSetTx = 0
                        End If
                        If Users(i).SetTx < Users(i).CurTopTx Then TxLoweredUsers += 1


                        ' Virtual limits are capped at both the top and the set limit, so the sum
                        ' never counts more than a user is allowed.
                        If Users(i).VirtualSetRx > Users(i).CurTopRx Then Users(i).VirtualSetRx = Users(i).CurTopRx
                        If Users(i).VirtualSetTx > Users(i).CurTopTx Then Users(i).VirtualSetTx = Users(i).CurTopTx
                        If Users(i).VirtualSetRx > Users(i).SetRx Then Users(i).VirtualSetRx = Users(i).SetRx
                        If Users(i).VirtualSetTx > Users(i).SetTx Then Users(i).VirtualSetTx = Users(i).SetTx

                        LivesRx += Users(i).VirtualSetRx
                        LivesTx += Users(i).VirtualSetTx

                    End If
                Else
                    If ComfortSurfing Or Users(i).PersonalComfort Then
                        CSConnectDn = ComfortSurfMultiplyCoef
                        CSConnectUp = ComfortSurfMultiplyCoef
                    Else
                        CSConnectDn = 1
                        CSConnectUp = 1
                    End If
                    Users(i).SetRx = CInt(Users(i).CurTopRx * CSConnectDn)
                    Users(i).SetTx = CInt(Users(i).CurTopTx * CSConnectUp)
                    If Users(i).SetRx > RxLimLow Then Users(i).SetRx = RxLimLow
                    If Users(i).SetTx > txLimLow Then Users(i).SetTx = txLimLow
                End If
            Else
                ' Disconnected users keep their top, whatever line they are on.
                Users(i).SetRx = Users(i).CurTopRx
                Users(i).SetTx = Users(i).CurTopTx
            End If
        Next

        Dim NumTract As Integer = 0
        ' Before the loop LivesRx holds the sum of the virtual limits, so the difference is the
        ' spare capacity to hand out.
        LivesRx = RxLimLow - LivesRx
        LivesTx = txLimLow - LivesTx
        Do
            ' It is floored at 0 when users already take more than the line.
            If LivesRx < 0 Then LivesRx = 0
            If LivesTx < 0 Then LivesTx = 0


            RxLimLowOK = True
            txLimLowOK = True


            ' A count of 0 becomes 1 so the integer division works.
            If RxLoweredUsers = 0 Then RxLoweredUsers = 1
            If TxLoweredUsers = 0 Then TxLoweredUsers = 1

            ' Without SaveSpeed, each eligible user is offered an equal part of the spare,
            ' recomputed after each grant so what one user cannot take passes to the rest.
            ' Example: 300 spare, 3 users, 100 each; if the first needs only 40, 260 remain for 2,
            ' so 130 is offered. With SaveSpeed, each user is offered TdeltaLow of what is still
            ' spare.
            peraPlusRx = LivesRx \ RxLoweredUsers
            peraPlusTx = LivesTx \ TxLoweredUsers

            If SaveSpeed Then
                peraPlusRx = CInt(LivesRx * TdeltaLow)
                peraPlusTx = CInt(LivesTx * TdeltaLow)
            End If


            For i = 0 To Users.Length - 1

                If Users(i).LineInd = LineIndex Then
                    If Users(i).isConnected Then
                        If Users(i).CurTopRx <> 0 Then
                            If Users(i).CurRx > RemoveLimMinTrafic Then 'if real use bandwidth
                                ' A grant is capped at the top and at the working capacity, and
                                ' LivesRx drops only by what was really added. A user still below
                                ' its top clears RxLimLowOK.
                                If Users(i).SetRx < Users(i).CurTopRx And peraPlusRx > 0 Then 'if Rx user limit less than top limit
                                    Dim oldSetRx As Integer = Users(i).SetRx
                                    Users(i).SetRx += peraPlusRx
                                    If Users(i).SetRx >= Users(i).CurTopRx Then
                                        Users(i).SetRx = Users(i).CurTopRx

                                    Else
                                        RxLimLowOK = False
                                    End If
                                    If Users(i).SetRx >= RxLimLow Then Users(i).SetRx = RxLimLow

                                    Dim oldSetRx2 As Integer = Users(i).SetRx - oldSetRx
                                    LivesRx -= oldSetRx2
                                    If RxLoweredUsers > 1 Then RxLoweredUsers -= 1
                                    If Not SaveSpeed Then peraPlusRx = LivesRx \ RxLoweredUsers
                                End If
                            End If
                            If Users(i).CurTx > RemoveLimMinTrafic Then 'if real use bandwidth
                                If Users(i).SetTx < Users(i).CurTopTx And Users(i).CurTx > RemoveLimMinTrafic And peraPlusTx > 0 Then  'if Tx user limit less than top limit
                                    Dim oldSetTx As Integer = Users(i).SetTx
                                    Users(i).SetTx += peraPlusTx
                                    If Users(i).SetTx >= Users(i).CurTopTx Then
                                        Users(i).SetTx = Users(i).CurTopTx
                                    Else
                                        txLimLowOK = False
                                    End If
                                    If Users(i).SetTx >= txLimLow Then Users(i).SetTx = txLimLow

                                    Dim oldSetTx2 As Integer = Users(i).SetTx - oldSetTx
                                    LivesTx -= oldSetTx2
                                    If TxLoweredUsers > 1 Then TxLoweredUsers -= 1
                                    If Not SaveSpeed Then peraPlusTx = LivesTx \ TxLoweredUsers
                                End If
                            End If
                        End If

                    End If
                End If
            Next

            ' With SaveSpeed the pass repeats while capacity is left and someone is still below
            ' the top, for at most two passes; otherwise one pass runs.
            If SaveSpeed Then
                If LivesRx > 0 And Not RxLimLowOK Or LivesTx > 0 And Not txLimLowOK Then
                    NumTract += 1
                Else
                    Exit Do
                End If
            Else
                Exit Do
            End If
        Loop While NumTract < 2

        NumTract = 0
        ' Second stage: the target is the top times the comfort coefficient during a recent peak,
        ' so comfort users can pass their top using spare left from the first stage. Eligible
        ' users are counted again against this target, then the same grant rules apply, with at
        ' most three passes under SaveSpeed.
        Do 'Lower idle users
            RxLoweredUsers = 0
            TxLoweredUsers = 0
            For i = 0 To Users.Length - 1
                If Users(i).isConnected Then
                    If Users(i).LineInd = LineIndex Then
                        If Users(i).CurTopRx <> 0 Then
                            If Users(i).CurRx > RemoveLimMinTrafic Then
                                If (ComfortSurfing Or Users(i).PersonalComfort) And (CallNow - Users(i).LastSpeedPeakTimeRx).TotalSeconds <= ComfortSurfTime Then
                                    CSConnectDn = ComfortSurfMultiplyCoef
                                Else
                                    CSConnectDn = 1
                                End If
                                If Users(i).SetRx < Users(i).CurTopRx * CSConnectDn Then RxLoweredUsers += 1
                            End If

                            If Users(i).CurTx > RemoveLimMinTrafic Then
                                If (ComfortSurfing Or Users(i).PersonalComfort) And (CallNow - Users(i).LastSpeedPeakTimeTx).TotalSeconds <= ComfortSurfTime Then
                                    CSConnectUp = ComfortSurfMultiplyCoef
                                Else
                                    CSConnectUp = 1
                                End If
                                If Users(i).SetTx < Users(i).CurTopTx * CSConnectUp Then TxLoweredUsers += 1
                            End If
                        End If

                    End If
                End If

            Next

            RxLimLowOK = True
            txLimLowOK = True

            If RxLoweredUsers = 0 Then RxLoweredUsers = 1
            If TxLoweredUsers = 0 Then TxLoweredUsers = 1

            peraPlusRx = LivesRx \ RxLoweredUsers
            peraPlusTx = LivesTx \ TxLoweredUsers
            If SaveSpeed Then
                peraPlusRx = CInt(LivesRx * TdeltaLow)
                peraPlusTx = CInt(LivesTx * TdeltaLow)
            End If
            For i = 0 To Users.Length - 1

                If Users(i).isConnected Then
                    If Users(i).LineInd = LineIndex Then
                        If Users(i).CurTopRx <> 0 Then
                            If Users(i).CurRx > RemoveLimMinTrafic Then 'if real use bandwidth

                                If (ComfortSurfing Or Users(i).PersonalComfort) And (CallNow - Users(i).LastSpeedPeakTimeRx).TotalSeconds <= ComfortSurfTime Then
                                    CSConnectDn = ComfortSurfMultiplyCoef
                                Else
                                    CSConnectDn = 1
                                End If
                                If Users(i).SetRx < Users(i).CurTopRx * CSConnectDn And peraPlusRx > 0 Then 'if Rx user limit less than top limit
                                    Dim oldSetRx As Integer = Users(i).SetRx
                                    Users(i).SetRx += peraPlusRx
                                    If Users(i).SetRx >= Users(i).CurTopRx * CSConnectDn Then
                                        ' Reaching the raised target sets the limit to exactly top
                                        ' times coefficient, rounded by CInt.
                                        Users(i).SetRx = CInt(Users(i).CurTopRx * CSConnectDn)

                                    Else
                                        RxLimLowOK = False
                                    End If
                                    If Users(i).SetRx >= RxLimLow Then Users(i).SetRx = RxLimLow

                                    Dim oldSetRx2 As Integer = Users(i).SetRx - oldSetRx

                                    LivesRx -= oldSetRx2
                                    If RxLoweredUsers > 1 Then RxLoweredUsers -= 1
                                    If Not SaveSpeed Then peraPlusRx = LivesRx \ RxLoweredUsers
                                End If
                            End If

                            If Users(i).CurTx > RemoveLimMinTrafic Then
                                If (ComfortSurfing Or Users(i).PersonalComfort) And (CallNow - Users(i).LastSpeedPeakTimeTx).TotalSeconds <= ComfortSurfTime Then
                                    CSConnectUp = ComfortSurfMultiplyCoef
                                Else
                                    CSConnectUp = 1
                                End If

                                If Users(i).SetTx < Users(i).CurTopTx * CSConnectUp And Users(i).CurTx > RemoveLimMinTrafic And peraPlusTx > 0 Then  'if Tx user limit less than top limit
                                    Dim oldSetTx As Integer = Users(i).SetTx
                                    Users(i).SetTx += peraPlusTx
                                    If Users(i).SetTx >= Users(i).CurTopTx * CSConnectUp Then
                                        Users(i).SetTx = CInt(Users(i).CurTopTx * CSConnectUp)
                                    Else
                                        txLimLowOK = False
                                    End If
                                    If Users(i).SetTx >= txLimLow Then Users(i).SetTx = txLimLow
                                    Dim oldSetTx2 As Integer = Users(i).SetTx - oldSetTx
                                    LivesTx -= oldSetTx2
                                    If TxLoweredUsers > 1 Then TxLoweredUsers -= 1
                                    If Not SaveSpeed Then peraPlusTx = LivesTx \ TxLoweredUsers
                                End If
                            End If
                        End If
                    End If
                End If
            Next

            If SaveSpeed Then
                If LivesRx > 0 And Not RxLimLowOK Or LivesTx > 0 And Not txLimLowOK Then
                    NumTract += 1
                Else
                    Exit Do
                End If
            Else
                Exit Do
            End If
        Loop While NumTract < 3

        ' The bonus line from CheckBonus loses the sleep reserve before VIPs share it and before
        ' it goes to MonitorLine.
        Dim CheckedBLine As UserLine = BG_Worker.CheckBonus(LineIndex)
        CheckedBLine.RxLine -= SleepReserveRx
        CheckedBLine.TxLine -= SleepReserveTx

        For i = 0 To Users.Length - 1 'set

            If Users(i).LineInd = LineIndex Then

                ' For VIPs of this line, connected or not, this replaces whatever the sharing
                ' stages set, capped at the working capacity. Example: top 500, bonus 200, share
                ' 0.25 gives 550.
                If Users(i).CurVIP Then

                    If Users(i).CurTopRx <> 0 Then
                        ' The share fraction, which lies between 0 and 1, scales the bonus line.
                        ' A 0 is raised to 1, so a VIP without a share adds the whole bonus line
                        ' on top of its own top.
                        Dim tmpRxCoef As Single = NumRealUsersConnectedVIP(0, i)
                        Dim tmpTxCOef As Single = NumRealUsersConnectedVIP(1, i)
                        If tmpRxCoef = 0 Then tmpRxCoef = 1
                        If tmpTxCOef = 0 Then tmpTxCOef = 1
                        Users(i).SetRx = Users(i).CurTopRx + CheckedBLine.RxLine * tmpRxCoef
                        Users(i).SetTx = Users(i).CurTopTx + CheckedBLine.TxLine * tmpTxCOef


                        If Users(i).SetRx > RxLimLow Then Users(i).SetRx = RxLimLow
                        If Users(i).SetTx > txLimLow Then Users(i).SetTx = txLimLow

                    End If
                End If
                ' Only users up to USR_LIM are applied, through SetLimitsTI2 when TI2 is on and
                ' SetLimits otherwise; the last argument is True for every line but the first.
                If i <= USR_LIM Then
                    If TI2 Then
                        SetLimitsTI2(i, False, LineIndex <> 0)
                    Else
                        SetLimits(i, False, LineIndex <> 0)
                    End If
                End If
                ' Virtual limits are cleared and the final limits are published together with the
                ' speed they were set at.
                Users(i).VirtualSetRx = 0
                Users(i).VirtualSetTx = 0
                Users(i).PublicSetRx = Users(i).SetRx
                Users(i).PublicSetTx = Users(i).SetTx
                Users(i).SpeedWhenSetRx = Users(i).CurRx
                Users(i).SpeedWhenSetTx = Users(i).CurTx

            End If
            ' Runs for every user on any line: a zero group priority becomes 1 for later calls,
            ' and the shown priority is copied.
            If Users(i).GroupPriority = 0 Then Users(i).GroupPriority = 1
            Users(i).ViewUsrPriority = Users(i).CurUsrPrior

        Next

        ' With BalancePower, each user that connected since the last call is balanced and every
        ' user's previous state is updated; without it, PrevConnectState is not touched here.
        If BalancePower Then
            For i = 0 To Users.Length - 1
                If Not Users(i).PrevConnectState And Users(i).isConnected Then BalanceUser(i)
                Users(i).PrevConnectState = Users(i).isConnected
            Next
        End If

        RefreshStarted = False
        ' DebugTime records how long the whole call took, in milliseconds.
        MonitorLine(CheckedBLine.RxLine, CheckedBLine.TxLine, LineIndex)
        Sys.DebugTime = (Date.Now - CallNow).TotalMilliseconds


    End Sub

End Class
