' Maintains the shared Users array of per-client records on the partial TIthread class. It can
' reset one record to defaults, copy a record's limits from another member of the same
' ClientGroup, send a text message to a client through Srv, and refresh every record from the XML
' user list that Srv returns. CleanUser allocates the 24-slot hourly arrays that SetGrpLimits then
' fills slot by slot, so a record needs those arrays before limits are copied into it.
' RefreshDateTI2 works out speeds from the counters and timestamp it saved on the previous pass,
' so its rates rely on being called repeatedly.
Imports System.Data.OleDb
Imports System.Net.Dns
Imports System
Imports System.Xml
Imports Microsoft.Win32

Partial Public Class TIthread


#Region "очистка данных о пользователе"
    ' очистка данных о пользователе
    <STAThread()> _
    Private Sub CleanUser(ByVal Ind As Integer)
        On Error Resume Next
        Users(Ind).TopRx = 0
        Users(Ind).TopTx = 0
        Users(Ind).TopRx2 = 0
        Users(Ind).TopTx2 = 0
        Users(Ind).SetRx = 0
        Users(Ind).SetTx = 0

        Users(Ind).Priority = 0
        Users(Ind).Priority2 = 0

        Users(Ind).VIP1 = False
        Users(Ind).VIP2 = False

        Users(Ind).UseTimeRules = False
        Users(Ind).UseTimeRules2 = False

        Users(Ind).TILimitRx = 0
        Users(Ind).TILimitTx = 0
        Users(Ind).CurUsrPrior = 1
        Users(Ind).PriorityDevide = Nothing
        Users(Ind).MinDayPriority = Nothing
        Users(Ind).CurRx = 0
        Users(Ind).CurTx = 0

        Users(Ind).PrevSetRx = 0
        Users(Ind).PrevSetTx = 0

        Users(Ind).IP = ""
        Users(Ind).HardIP = ""

        Users(Ind).VirtualSetRx = 0
        Users(Ind).VirtualSetTx = 0
        Users(Ind).PublicSetRx = 0
        Users(Ind).PublicSetTx = 0

        Users(Ind).isConnected = False

        Users(Ind).CantWrite = False
        Users(Ind).PrevConnectState = False

        ' New Integer(23) gives indices 0 to 23, one slot per hour, which matches the Now.Hour
        ' lookup in SetGrpLimits.
        Users(Ind).TopRx24h = New Integer(23) {}
        Users(Ind).TopTx24h = New Integer(23) {}
        Users(Ind).TopRx2_24h = New Integer(23) {}
        Users(Ind).TopTx2_24h = New Integer(23) {}
        Users(Ind).VIP24h = New Boolean(23) {}
        Users(Ind).Priority24h = New Single(23) {}
        Users(Ind).VIP2_24h = New Boolean(23) {}
        Users(Ind).Priority2_24h = New Single(23) {}
    End Sub
#End Region

#Region "проверка наличия хотя бы одной выбранной группы"
    ' проверка наличия хотя бы одной выбранной группы
    <STAThread()> _
    Private Sub CheckGRP()
        On Error Resume Next
        ' Runs only when the list is a single empty entry. In that case it is rebuilt to hold
        ' every name in AllGroups, in the same order.
        If MonitorGroups.Length = 1 And MonitorGroups(0) = "" Then
            ' ReDim without Preserve throws away the old single entry. If AllGroups is empty, the
            ' result is a zero-length array.
            ReDim MonitorGroups(AllGroups.Length - 1)
            Dim x As Integer = 0
            Dim Xj As String
            For Each Xj In AllGroups
                MonitorGroups(x) = Xj
                x = x + 1
            Next
        End If
    End Sub
#End Region

#Region "обновление параметров TopRx и TopTx пользователя из параметров его группы"
    ''' <summary>
    ''' Copies limits, priorities, VIP flags and hourly schedules onto Users(IND) from another user
    ''' with the same ClientGroup and a different ClientName. First it looks for a member with a
    ''' nonzero TopRx, or with a nonzero TopRx for the current hour and UseTimeRules set, and stops
    ''' at the first one found. If none matches, it copies from every same-group member in turn, so
    ''' the last one in the array wins because that loop has no Exit For.
    ''' </summary>
    <STAThread()> _
    Public Sub SetGrpLimits(ByVal IND As Integer)
        On Error Resume Next
        Dim YY As ClientInfo
        Dim i As Integer
        Dim flag As Boolean = False
        Dim x As ClientInfo
        For Each x In Users
            ' In VB, And binds tighter than Or, so this reads as TopRx <> 0 Or (TopRx24h(Now.Hour)
            ' <> 0 And UseTimeRules). Neither And nor Or short-circuits, so every operand is
            ' evaluated.
            If x.ClientGroup = Users(IND).ClientGroup And (Users(IND).ClientName = x.ClientName) = False And (x.TopRx <> 0 Or x.TopRx24h(Now.Hour) <> 0 And x.UseTimeRules) Then
                Users(IND).TopRx = x.TopRx
                Users(IND).TopTx = x.TopTx
                Users(IND).Priority = x.Priority
                Users(IND).TopRx2 = x.TopRx2
                Users(IND).TopTx2 = x.TopTx2
                Users(IND).Priority2 = x.Priority2
                Users(IND).VIP1 = x.VIP1
                Users(IND).VIP2 = x.VIP2
                Users(IND).MonthLimit = x.MonthLimit
                Users(IND).MinDayPriority = x.MinDayPriority
                Users(IND).PriorityDevide = x.PriorityDevide
                Users(IND).StepPriorityTrafic = x.StepPriorityTrafic
                Users(IND).UseOneDayPriority = x.UseOneDayPriority
                Users(IND).UseTimeRules = x.UseTimeRules
                Users(IND).UseTimeRules2 = x.UseTimeRules2
                ' Copies the hourly arrays element by element into the target's own arrays, which
                ' therefore must already hold 24 slots.
                For i = 0 To 23
                    Users(IND).TopRx24h(i) = x.TopRx24h(i)
                    Users(IND).TopTx24h(i) = x.TopTx24h(i)
                    Users(IND).TopRx2_24h(i) = x.TopRx2_24h(i)
                    Users(IND).TopTx2_24h(i) = x.TopTx2_24h(i)
                    Users(IND).Priority24h(i) = x.Priority24h(i)
                    Users(IND).Priority2_24h(i) = x.Priority2_24h(i)
                    Users(IND).VIP24h(i) = x.VIP24h(i)
                    Users(IND).VIP2_24h(i) = x.VIP2_24h(i)
                Next
                flag = True
                Exit For
            End If
        Next
        If flag = False Then
            For Each YY In Users
                If YY.ClientGroup = Users(IND).ClientGroup And (Users(IND).ClientName = YY.ClientName) = False Then
                    Users(IND).TopRx = YY.TopRx
                    Users(IND).TopTx = YY.TopTx
                    Users(IND).Priority = YY.Priority
                    Users(IND).TopRx2 = YY.TopRx2
                    Users(IND).TopTx2 = YY.TopTx2
                    Users(IND).Priority2 = YY.Priority2
                    Users(IND).VIP1 = YY.VIP1
                    Users(IND).VIP2 = YY.VIP2
                    Users(IND).MonthLimit = YY.MonthLimit
                    Users(IND).MinDayPriority = YY.MinDayPriority
                    Users(IND).PriorityDevide = YY.PriorityDevide
                    Users(IND).StepPriorityTrafic = YY.StepPriorityTrafic
                    Users(IND).UseOneDayPriority = YY.UseOneDayPriority
                    Users(IND).UseTimeRules = YY.UseTimeRules
                    Users(IND).UseTimeRules2 = YY.UseTimeRules2
                    For i = 0 To 23
                        Users(IND).TopRx24h(i) = YY.TopRx24h(i)
                        Users(IND).TopTx24h(i) = YY.TopTx24h(i)
                        Users(IND).TopRx2_24h(i) = YY.TopRx2_24h(i)
                        Users(IND).TopTx2_24h(i) = YY.TopTx2_24h(i)
                        Users(IND).Priority24h(i) = YY.Priority24h(i)
                        Users(IND).Priority2_24h(i) = YY.Priority2_24h(i)
                        Users(IND).VIP24h(i) = YY.VIP24h(i)
                        Users(IND).VIP2_24h(i) = YY.VIP2_24h(i)
                    Next
                End If
            Next
        End If
    End Sub
#End Region

#Region "отправка сообщения пользователю"
    ' отправка сообщения пользователю
    <STAThread()> _
    Public Function SendMessage(ByVal MessageText As String, ByVal UsrIND As Integer) As Boolean
        ' TI2 chooses which Srv call delivers the text. Either branch returns True on success, or
        ' logs the exception and returns False, including when UsrIND is out of range.
        If TI2 = False Then
            Try
                Dim MsgArr() As Object = New Object() {MessageText}
                Dim MsgId() As Integer = New Integer() {71}
                Srv.APISetAttr(3, Users(UsrIND).ClientName, MsgId, MsgArr, True)
                Return True
            Catch ex As Exception
                BG_Worker.ErrToLog(ex, "Ошибка отправки сообщения: ")
                Return False
            End Try
        Else
            Try
                Srv.messPopup(Users(UsrIND).ClientName, MessageText, 0)
                Return True
            Catch ex As Exception
                BG_Worker.ErrToLog(ex, "Ошибка отправки сообщения: ")
                Return False
            End Try
        End If
    End Function
#End Region

#Region "обновление даты и трафика после наложения ограничений"
    ''' <summary>
    ''' Pulls the user list from Srv once and updates each matching Users record: connection state,
    ''' balance, billed traffic, block status, contract dates, byte totals in MB, and current
    ''' speeds. Errors are detected by clearing and checking Err.Description, because On Error
    ''' Resume Next is active.
    ''' </summary>
    <STAThread()> _
    Private Sub RefreshDateTI2()
        On Error Resume Next
        Err.Description = ""
        Dim SubStStates As XmlNode
        Dim SubStList As XmlNodeList
        Dim XmlDoc As XmlDocument
        Dim UsrListStr As String = ""
        Dim UserNameX As String
        Dim BlockReason As Integer
        Dim UsrID As Integer
        Dim isConnect As Integer
        Dim LastTraf As Date
        Dim AnyXpath As Object
        ' If the list request fails, ReConnectStatus is set and ConnectState goes to 0, the error
        ' is logged, and no user record is touched on this pass.
        UsrListStr = Srv.GetList(3, Nothing, Nothing, 5)
        If Err.Description <> "" Then
            ReConnectStatus = True
            ConnectState = 0
            BG_Worker.WriteError(Err)
            Exit Sub
        Else
            XmlDoc = New XmlDocument
            XmlDoc.LoadXml(UsrListStr)
            SubStList = XmlDoc.SelectNodes("/UserList/UserItem")
            For Each AnyXpath In SubStList
                SubStStates = AnyXpath.SelectSingleNode("StatTariff")

                UserNameX = AnyXpath.Attributes.GetNamedItem("DisplayName").Value
                UsrID = FindUserIndex(UserNameX)

                isConnect = 0
                Err.Description = ""
                LastTraf = CDate(AnyXpath.Attributes.GetNamedItem("LastTrafficActive").Value)
                ' Seconds since the last traffic activity. For example, 90 s counts as connected
                ' and 150 s does not.
                isConnect = CInt((DateTime.Now - LastTraf).TotalSeconds)
                If isConnect < 120 Then
                    Users(UsrID).isConnected = True
                Else
                    Users(UsrID).isConnected = False
                End If
                ' If the LastTrafficActive date failed to convert, the user is forced to
                ' disconnected and isConnect is set to 999.
                If Err.Description <> "" Then
                    Users(UsrID).isConnected = False
                    isConnect = 999
                End If
                ' Swaps BadDecimalSeparator for GoodDecimalSeparator before CDbl so the number
                ' parses with the expected separator.
                Users(UsrID).Cash = CDbl(AnyXpath.Attributes.GetNamedItem("Balance").Value.Replace(BadDecimalSeparator, GoodDecimalSeparator))

                ' State is still the value from the previous pass here, because it is reassigned
                ' from BillState two lines below.
                If Users(UsrID).State <> 2 Then Users(UsrID).isConnected = False

                Users(UsrID).Traffic = CDbl(SubStStates.Attributes.GetNamedItem("BillTraffic").Value.Replace(BadDecimalSeparator, GoodDecimalSeparator))

                Users(UsrID).State = CInt(AnyXpath.Attributes.GetNamedItem("BillState").Value)

                BlockReason = CInt(AnyXpath.Attributes.GetNamedItem("BlockReason").value)

                ' BlockReason values 1 to 4, and any value of 8 or more, mark the user as blocked
                ' and disconnected. A value of 0, 5, 6 or 7 leaves the user unblocked.
                If ((BlockReason < 5 And BlockReason > 0) Or BlockReason >= 8) Then
                    Users(UsrID).Blocked = True
                    Users(UsrID).isConnected = False
                Else
                    Users(UsrID).Blocked = False
                End If

                Users(UsrID).StartDate = CDate(AnyXpath.Attributes.GetNamedItem("Date1").Value)
                If IsNothing(AnyXpath.Attributes.GetNamedItem("Date2").Value) Then
                    Users(UsrID).StopDate = DateTime.MaxValue
                Else
                    Users(UsrID).StopDate = CDate(AnyXpath.Attributes.GetNamedItem("Date2").Value)
                End If
                ' A stop date less than one day after today, or a start date after today, marks
                ' the user disconnected. For example, StopDate equal to today gives 0 days, which
                ' is under 1.
                If (Users(UsrID).StopDate - Date.Today).TotalDays < 1 Or (Users(UsrID).StartDate - Date.Today).TotalDays > 0 Then
                    Users(UsrID).isConnected = False
                End If

                ' Converts bytes to megabytes with two decimals, for example 5242880 / 1048576 =
                ' 5.00.
                Users(UsrID).BytesIN = Convert.ToDouble(Math.Round(CDec(CLng(SubStStates.Attributes.GetNamedItem("RxBytes").Value)) / 1048576, 2))
                Users(UsrID).BytesOUT = Convert.ToDouble(Math.Round(CDec(CLng(SubStStates.Attributes.GetNamedItem("TxBytes").Value)) / 1048576, 2))
                Users(UsrID).BytesFromCash = Convert.ToDouble(Math.Round(CDec(CLng(SubStStates.Attributes.GetNamedItem("RxCacheBytes").Value)) / 1048576, 2))
                ' Speeds are only calculated for unblocked users (BlockReason 0). Every other user
                ' gets zeroed speeds.
                If BlockReason = 0 Then
                    Users(UsrID).WievRx = CLng(AnyXpath.Attributes.GetNamedItem("InCurrSpeed").Value)
                    Users(UsrID).WievTx = CLng(AnyXpath.Attributes.GetNamedItem("OutCurrSpeed").Value)
                    Dim Pres1 As Date = DateTime.Now
                    Dim Dtt As TimeSpan = Pres1 - Users(UsrID).LastRefreshDate
                    Dim DTsec As Single = CSng(Dtt.TotalMilliseconds / 1000)
                    ' Rate equals the byte growth since the previous pass divided by the elapsed
                    ' seconds. For example, RxBytes rising by 1000000 over 5 s gives CurRx =
                    ' 200000.
                    Users(UsrID).CurRx = (CDbl(SubStStates.Attributes.GetNamedItem("RxBytes").Value) - Users(UsrID).RxBits) / DTsec
                    Users(UsrID).CurTx = (CDbl(SubStStates.Attributes.GetNamedItem("TxBytes").Value) - Users(UsrID).TxBits) / DTsec
                    ' Ratio of the server-reported speed to the computed speed, with 1 added to
                    ' both so a zero speed cannot divide by zero. For example, WievRx 999 and
                    ' CurRx 1999 give 0.5.
                    Dim CurSngRxSpd As Single = (Users(UsrID).WievRx + 1) / (Users(UsrID).CurRx + 1)
                    Dim CurSngTxSpd As Single = (Users(UsrID).WievTx + 1) / (Users(UsrID).CurTx + 1)
                    Users(UsrID).LastRefreshDate = Pres1
                    ' The raw counters and the timestamp are stored so the next pass can compute a
                    ' difference from them.
                    Users(UsrID).RxBits = SubStStates.Attributes.GetNamedItem("RxBytes").Value
                    Users(UsrID).TxBits = SubStStates.Attributes.GetNamedItem("TxBytes").Value
                    Users(UsrID).Traffic = CDbl(SubStStates.Attributes.GetNamedItem("BillTraffic").Value.Replace(BadDecimalSeparator, GoodDecimalSeparator))

                    ' With method 0, the server-reported speed replaces the computed one only when
                    ' the ratio is below LocalK. With method 1 it always replaces it. With any
                    ' other value the computed rate is kept.
                    Select Case SpeedDetectMethod
                        Case 0
                            If CurSngRxSpd < LocalK Then Users(UsrID).CurRx = Users(UsrID).WievRx
                            If CurSngTxSpd < LocalK Then Users(UsrID).CurTx = Users(UsrID).WievTx
                        Case 1
                            Users(UsrID).CurRx = Users(UsrID).WievRx
                            Users(UsrID).CurTx = Users(UsrID).WievTx
                    End Select

                    Users(UsrID).TrafCost = 1.0!
                    Users(UsrID).TimeCost = 1.0!
                Else
                    Users(UsrID).WievRx = 0
                    Users(UsrID).WievTx = 0
                    Users(UsrID).CurRx = 0
                    Users(UsrID).CurTx = 0
                    Users(UsrID).SpeedWhenSetRx = 0
                    Users(UsrID).SpeedWhenSetTx = 0
                End If
                ' In ViewMode, the current speed is also recorded as SpeedWhenSet, which is 0 for
                ' blocked users.
                If ViewMode Then
                    Users(UsrID).SpeedWhenSetRx = Users(UsrID).CurRx
                    Users(UsrID).SpeedWhenSetTx = Users(UsrID).CurTx
                End If
            Next
        End If
    End Sub
#End Region


End Class
