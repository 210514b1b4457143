' Removes entry N from the shared Users array by shifting every later entry down one slot, copying
' fields one by one from Users(Y+1) into Users(Y). The array is not resized here, so the last slot
' keeps its old values. On Error Resume Next lets a failed read of the next entry end that step
' without stopping the loop.
Option Strict Off
Option Explicit On

Imports System.Net.Sockets
Imports System.Management
Imports System.ServiceProcess
Imports System.Data.SqlClient


Partial Public Class TIthread
    Sub CopyUSRData(ByVal N As Integer)
        On Error Resume Next
        Dim Y As Integer, i As Integer
        If IsNothing(Users) = True Then Exit Sub 'Nothing to copy 
        ' When N is already the last index there is no later entry to shift down.
        If N = Users.Length - 1 Then Exit Sub 'No need to copy 'бесполезно - некого копировать
        ' Example: with Length 5 and N=2, entries 3 and 4 move into 2 and 3. At Y=4, reading
        ' Users(5) raises an out-of-range error, which the check below turns into a skip.
        For Y = N To Users.Length - 1
            ' Clears old error text so that only a failure of this step's ClientName copy jumps to
            ' EOP2. Errors in later lines are ignored and the copying carries on.
            Err.Description = ""
            Users(Y).ClientName = Users(Y + 1).ClientName
            If Err.Description <> "" Then GoTo EOP2
            Users(Y).ClientGroup = Users(Y + 1).ClientGroup
            ' Gives the target its own 24-slot arrays if it has none yet, so the per-index copy
            ' below has somewhere to write.
            If (IsNothing(Users(Y).TopRx24h) = True) Then
                Users(Y).TopRx24h = New Integer(23) {}
                Users(Y).TopTx24h = New Integer(23) {}
                Users(Y).TopRx2_24h = New Integer(23) {}
                Users(Y).TopTx2_24h = New Integer(23) {}
                Users(Y).VIP24h = New Boolean(23) {}
                Users(Y).Priority24h = New Single(23) {}
                Users(Y).VIP2_24h = New Boolean(23) {}
                Users(Y).Priority2_24h = New Single(23) {}
            End If
            Users(Y).TopRx = Users(Y + 1).TopRx
            Users(Y).TopTx = Users(Y + 1).TopTx
            Users(Y).Priority = Users(Y + 1).Priority
            Users(Y).VIP1 = Users(Y + 1).VIP1
            Users(Y).MonthLimit = Users(Y + 1).MonthLimit
            ' 08.02.11
            Users(Y).TopRx2 = Users(Y + 1).TopRx2
            Users(Y).TopTx2 = Users(Y + 1).TopTx2
            Users(Y).Priority2 = Users(Y + 1).Priority2
            Users(Y).VIP2 = Users(Y + 1).VIP2
            Users(Y).UseTimeRules = Users(Y + 1).UseTimeRules
            '08.02.2011
            Users(Y).UseTimeRules2 = Users(Y + 1).UseTimeRules2
            ' Copies the arrays element by element, so Users(Y) keeps its own arrays instead of
            ' sharing the arrays of Users(Y+1).
            For i = 0 To 23
                Users(Y).TopRx24h(i) = Users(Y + 1).TopRx24h(i)
                Users(Y).TopTx24h(i) = Users(Y + 1).TopTx24h(i)
                Users(Y).TopRx2_24h(i) = Users(Y + 1).TopRx2_24h(i)
                Users(Y).TopTx2_24h(i) = Users(Y + 1).TopTx2_24h(i)
                Users(Y).Priority24h(i) = Users(Y + 1).Priority24h(i)
                Users(Y).Priority2_24h(i) = Users(Y + 1).Priority2_24h(i)
                Users(Y).VIP24h(i) = Users(Y + 1).VIP24h(i)
                Users(Y).VIP2_24h(i) = Users(Y + 1).VIP2_24h(i)
            Next

            Users(Y).ChahgeTarifDate = Users(Y + 1).ChahgeTarifDate
            Users(Y).NewGroupID = Users(Y + 1).NewGroupID

            Users(Y).UseOneDayPriority = Users(Y + 1).UseOneDayPriority
            Users(Y).ResetPriorityTime = Users(Y + 1).ResetPriorityTime
            Users(Y).StepPriorityTrafic = Users(Y + 1).StepPriorityTrafic
            Users(Y).PriorityDevide = Users(Y + 1).PriorityDevide
            Users(Y).MinDayPriority = Users(Y + 1).MinDayPriority
            Users(Y).PersonalComfort = Users(Y + 1).PersonalComfort

            Users(Y).AgentSendUPD = Users(Y + 1).AgentSendUPD
            ' Raises MinDayPriority to at least 0.01, so a copied 0 becomes 0.01.
            If (Users(Y).MinDayPriority < 0.01) Then Users(Y).MinDayPriority = 0.01
            Users(Y).AgentVer = Users(Y + 1).AgentVer
            Users(Y).AgentCreationDate = Users(Y + 1).AgentCreationDate
            Users(Y).TodayTraffic = Users(Y + 1).TodayTraffic
            Users(Y).SpdCorrK = Users(Y + 1).SpdCorrK
            Users(Y).LastSpeedPeakTimeRx = Users(Y + 1).LastSpeedPeakTimeRx
            Users(Y).LastSpeedPeakTimeTx = Users(Y + 1).LastSpeedPeakTimeTx
            Users(Y).PrevConnectState = Users(Y + 1).PrevConnectState

EOP2:
        Next Y
    End Sub 'CopyUserData
End Class
