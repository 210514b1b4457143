' Opens the per-user state, limits and statistics dialogs for a set of user names fixed at
' construction, and writes the edited values back into the shared Users array, looked up by name
' through FindUserIndex. Each edit path runs in one of two modes chosen by the global TI2: when
' false it calls Srv's state and attribute API methods directly, and when true it builds a
' UserList XML document and hands it to Srv.UpdateList. SetUsrStates2 and SetUsrLimits2 apply one
' dialog's values to every named user and log changes through BG_Worker.WriteAction, while
' ShowUsrStat only displays the first named user. Values pass to and from the dialogs through
' globals such as CurUserIND, ChangeTarifInfo, UsersLimits, UsersLimits2 and the StepPrior values,
' which are set before ShowDialog and read after it returns OK.
Imports System.Text
Imports System.Xml

Public Class UsersCFG
    ''' <summary>
    ''' User names this instance acts on; a single entry means a one-user edit, and more than one
    ''' means a group edit where the dialog's values are copied to every user.
    ''' </summary>
    Dim UsrName() As String
    ' The limits dialog SetUsrLimits2 showed, whose texts NewUsersFRM copies into its rows.
    Public LimitsFRM As UsrLimits

    ''' <summary>
    ''' The argument is untyped and is assigned straight to the name array, so an argument that
    ''' cannot be converted leaves UsrName as Nothing under On Error Resume Next; SetUsrStates2 and
    ''' SetUsrLimits2 then return at once.
    ''' </summary>
    Public Sub New(ByVal p1)
        On Error Resume Next
        UsrName = p1
    End Sub

    ''' <summary>
    ''' Shows the state and date dialog, then for each named user pushes the chosen state and dates
    ''' to the server, updates the local Users record, handles a pending tariff change and logs old
    ''' versus new values. On Error Resume Next keeps the loop going past failures, so one user's
    ''' error does not stop the others.
    ''' </summary>
    Public Sub SetUsrStates2()
        On Error Resume Next
        If IsNothing(UsrName) Then Exit Sub
        Dim I As Integer = -1
        Dim SettingsFRM As New UsrSettings
        SettingsFRM.DateChanged = False
        SettingsFRM.PrimText.Text = ""
        ' A single user gets the form filled from that user's record; the radio buttons map
        ' RadioButton3 to state 0, RadioButton2 to 1 and RadioButton1 to 2, and the same mapping
        ' is read back after OK.
        If UsrName.Length = 1 Then
            I = FindUserIndex(UsrName(0))
            CurUserIND = I
            Select Case Users(I).State
                Case 0
                    SettingsFRM.RadioButton3.Checked = True
                    SettingsFRM.RadioButton3.Select()
                Case 1
                    SettingsFRM.RadioButton2.Checked = True
                    SettingsFRM.RadioButton2.Select()
                Case 2
                    SettingsFRM.RadioButton1.Checked = True
                    SettingsFRM.RadioButton1.Select()
            End Select
            SettingsFRM.Date1.Text = Users(I).StartDate
            SettingsFRM.Date2.Text = Users(I).StopDate
            SettingsFRM.Text = "Установки - " & UsrName(0)
            SettingsFRM.Tag = FindUserIndex(UsrName(0))
            ' The tariff-change box starts checked only when a new group id exists and the change
            ' date lies between today and 999 days ahead. A date of yesterday gives a DateDiff of
            ' 1, which is above 0, so the box is unchecked; the Date.MaxValue written when a
            ' change is cleared is far more than 999 days away, so it is unchecked too.
            If DateDiff(DateInterval.Day, Users(I).ChahgeTarifDate, Today) > 0 Or DateDiff(DateInterval.Day, Today, Users(I).ChahgeTarifDate) > 999 Or Users(I).NewGroupID = "" Then
                SettingsFRM.CheckBox1.Checked = False
            Else
                SettingsFRM.CheckBox1.Checked = True
                ChangeTarif.MonthCalendar1.SetDate(Users(I).ChahgeTarifDate)
            End If
        Else
            ' A Tag of "-1" marks a group edit: the form starts on state 2 with blank dates, and
            ' the title joins all names. For names {"a","b"} the loop builds "... a, b, " and the
            ' trim drops the last two characters to give "... a, b".
            SettingsFRM.Tag = "-1"
            SettingsFRM.RadioButton1.Checked = True
            SettingsFRM.RadioButton1.Select()
            SettingsFRM.Date1.Text = ""
            SettingsFRM.Date2.Text = ""
            SettingsFRM.Text = "Установки - "
            For Each User As String In UsrName
                SettingsFRM.Text = SettingsFRM.Text + User + ", "
            Next
            SettingsFRM.Text = Left(SettingsFRM.Text, SettingsFRM.Text.Length - 2)
            SettingsFRM.CheckBox1.Checked = False
        End If
        ' Dates more than 29999 days in the past or future are shown blank; these are the
        ' Date.MinValue and Date.MaxValue that blank fields are turned into when saved, so a blank
        ' date round-trips as blank.
        If DateDiff(DateInterval.Day, Users(I).StartDate, Date.Now) > 29999 Then
            SettingsFRM.Date1.Text = ""
        End If
        If DateDiff(DateInterval.Day, Date.Now, Users(I).StopDate) > 29999 Then
            SettingsFRM.Date2.Text = ""
        End If
        ' ChangeTarifInfo is cleared so that nothing from an earlier dialog is copied into users;
        ' after OK with the tariff box checked, its three slots become the new group id, change
        ' date and money flag.
        ChangeTarifInfo(0) = ""
        ChangeTarifInfo(1) = ""
        ChangeTarifInfo(2) = ""

        If SettingsFRM.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' If no radio button is checked, UState stays at its default of 0.
            Dim UState As Integer
            If SettingsFRM.RadioButton1.Checked Then
                UState = 2
            End If
            If SettingsFRM.RadioButton2.Checked Then
                UState = 1
            End If
            If SettingsFRM.RadioButton3.Checked Then
                UState = 0
            End If
            If UsrName.Length > 1 Then
                ' For a group edit, answering anything but Yes abandons every change, including
                ' the note.
                If MsgBox("Внимание! Вы меняете значения группе" + vbCrLf + "пользователей. Продолжить?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
            End If
            For U As Integer = 0 To UsrName.Length - 1
                I = FindUserIndex(UsrName(U))
                ' Old dates and state are captured before the record is overwritten so the log
                ' line can show both; M2 is indexed by state, so states must stay in the range 0
                ' to 2.
                Dim m As String = CStr(Users(I).StartDate)
                Dim M2 As String() = {"Остановлен", "На паузе", "Работает"}
                Dim m3 As String = M2(Users(I).State)
                Dim n As String = CStr(Users(I).StopDate)
                If TI2 = False Then
                    ' Err.Description is cleared first so that only an error raised by the state
                    ' call is reported, and the loop then carries on.
                    Err.Description = ""
                    Srv.APISetUserState(UsrName(U), Nothing, UState, "TI speed Director", "Изменение состояния пользователя " & Users(I).ClientName)
                    If Err.Description <> "" Then MsgBox(Err.Description, MsgBoxStyle.Exclamation)
                    ' Blank date fields are replaced with Date.MinValue and Date.MaxValue text so
                    ' that the IsDate test passes and the CDate conversions further down succeed
                    ' for every user.
                    If SettingsFRM.Date1.Text = "" Then SettingsFRM.Date1.Text = Date.MinValue
                    If SettingsFRM.Date2.Text = "" Then SettingsFRM.Date2.Text = Date.MaxValue
                    If IsDate(SettingsFRM.Date1.Text) And IsDate(SettingsFRM.Date2.Text) Then
                        ' Dates are sent only when the dialog reports DateChanged, while the state
                        ' is always sent; the AtrPar order must match UserAtr, so Date1 pairs with
                        ' 11 and Date2 with 12.
                        If SettingsFRM.DateChanged Then
                            Dim UserAtr() As Integer = {11, 12}
                            Dim Date1 As Date
                            Dim Date2 As Date
                            If Not IsDate(SettingsFRM.Date1.Text) Then
                                Date1 = Date.MinValue
                            Else
                                Date1 = CDate(SettingsFRM.Date1.Text)
                            End If
                            If Not IsDate(SettingsFRM.Date2.Text) Then
                                Date2 = Date.MaxValue
                            Else
                                Date2 = CDate(SettingsFRM.Date2.Text)
                            End If

                            Dim AtrPar(1) As Object
                            AtrPar(0) = Date1
                            AtrPar(1) = Date2
                            Srv.APISetAttr(3, UsrName(U), UserAtr, AtrPar, True)
                        End If
                    End If
                Else
                    ' The XML path builds and sends the same state and optional dates; it also
                    ' fills blank date fields in the form, which the local update below relies on.
                    SetUsrStatesTI2(I, UState, SettingsFRM)
                End If
                ' The local record is updated even when the server call set an error, since that
                ' error is only shown in a message box.
                Users(I).State = UState
                Users(I).StartDate = CDate(SettingsFRM.Date1.Text)
                Users(I).StopDate = CDate(SettingsFRM.Date2.Text)
                If SettingsFRM.CheckBox1.Checked Then
                    Users(I).NewGroupID = ChangeTarifInfo(0)
                    Users(I).ChahgeTarifDate = ChangeTarifInfo(1)
                    Users(I).WithChangeTarifNoChangeMoney = ChangeTarifInfo(2)
                Else
                    ' Unchecking the box cancels any pending change by clearing the group id and
                    ' pushing the date to Date.MaxValue, which the check on the next opening
                    ' treats as unset.
                    Users(I).ChahgeTarifDate = Date.MaxValue
                    Users(I).NewGroupID = ""
                End If
                BG_Worker.WriteAction(Users(I).ClientName, "Изменение состояния клиента. Новые даты: " & CStr(Users(I).StartDate) & " -- " & CStr(Users(I).StopDate) & ", cтарые даты: " + m + " -- " + n + ". Новое состояние: " + M2(UState) + ", старое состояние: " + m3)
                I = -1
            Next
            ' The note is added once for the whole name array, not once per user.
            If SettingsFRM.PrimText.Text <> "" Then AddNote(UsrName, SettingsFRM.PrimText.Text)
        End If

    End Sub

    ''' <summary>
    ''' Shows the limits dialog, filled from the first named user, then applies its values to every
    ''' named user, pushes them through BG_Worker.SetLimits or SetLimitsTI2, and saves all user data
    ''' once at the end. Because everything runs inside Try with an empty Catch, a non-numeric field
    ''' stops processing silently: users handled before the failure keep their changes, and
    ''' SaveUsersData is not reached.
    ''' </summary>
    Public Sub SetUsrLimits2()
        If IsNothing(UsrName) Then Exit Sub
        ' Read-only view mode blocks limit changes unless ConfPathChanged is set.
        If ViewMode = True And ConfPathChanged = False Then
            MsgBox("Нельзя в режиме наблюдения изменять ограничения пользователям", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim I As Integer = -1
        Dim SettingsFRM As New UsrLimits
        LimitsFRM = SettingsFRM
        Try
            I = FindUserIndex(UsrName(0))
            CurUserIND = I
            If Users(I).CantWrite = False Then
                SettingsFRM.RxText.Text = Users(I).TopRx
                SettingsFRM.TxText.Text = Users(I).TopTx
            Else
                SettingsFRM.RxText.Text = Users(I).SetRx
                SettingsFRM.TxText.Text = Users(I).SetTx
            End If
            ' Priorities are clamped to 1 through 9 and written back into the user record before
            ' the dialog opens, so the clamp sticks even if the dialog is cancelled.
            If Users(I).Priority <= 0 Then Users(I).Priority = "1"
            If Users(I).Priority >= 9 Then Users(I).Priority = "9"
            If Users(I).Priority2 <= 0 Then Users(I).Priority2 = "1"
            If Users(I).Priority2 >= 9 Then Users(I).Priority2 = "9"
            SettingsFRM.PriorityText.Text = Users(I).Priority
            SettingsFRM.VIPcheck.Checked = Users(I).VIP1
            SettingsFRM.MonthLimText.Text = Users(I).MonthLimit
            If Users(I).MonthLimit = 0 Then
                SettingsFRM.CheckBox2.Checked = False
            Else
                SettingsFRM.CheckBox2.Checked = True
            End If

            SettingsFRM.TxText2.Text = Users(I).TopTx2
            SettingsFRM.RxText2.Text = Users(I).TopRx2
            SettingsFRM.PriorityText2.Text = Users(I).Priority2
            SettingsFRM.ComfortTrigger.Checked = Users(I).PersonalComfort
            SettingsFRM.CheckBox1.Checked = Users(I).UseTimeRules
            ' With time rules on, the form shows the current hour's entry from the 24-hour tables
            ' as read-only; at 14:xx, for example, it shows TopRx24h(14), TopTx24h(14) and
            ' Priority24h(14).
            If Users(I).UseTimeRules = True Then
                SettingsFRM.RxText.Text = Users(I).TopRx24h(Date.Now.Hour)
                SettingsFRM.TxText.Text = Users(I).TopTx24h(Date.Now.Hour)
                SettingsFRM.PriorityText.Text = Users(I).Priority24h(Date.Now.Hour)
                SettingsFRM.RxText.ReadOnly = True
                SettingsFRM.TxText.ReadOnly = True
                SettingsFRM.PriorityText.ReadOnly = True
                SettingsFRM.VIPcheck.Enabled = False
            Else
                SettingsFRM.RxText.ReadOnly = False
                SettingsFRM.TxText.ReadOnly = False
                SettingsFRM.PriorityText.ReadOnly = False
                SettingsFRM.VIPcheck.Enabled = True
                SettingsFRM.RxText.Text = Users(I).TopRx
                SettingsFRM.TxText.Text = Users(I).TopTx
            End If

            SettingsFRM.RxText2.Text = Users(I).TopRx2
            SettingsFRM.TxText2.Text = Users(I).TopTx2
            SettingsFRM.MinRx.Text = Users(I).MinRx2
            SettingsFRM.MinTx.Text = Users(I).MinTx2
            SettingsFRM.PriorityText2.Text = Users(I).Priority2
            SettingsFRM.MinPriority.Text = Users(I).MinPriority2
            SettingsFRM.TcpLimit.Text = Users(I).TCPLim
            ' An empty second priority becomes "0", and an empty or zero minimum priority becomes
            ' "1", so the conversions after OK have a number to parse.
            If SettingsFRM.PriorityText2.Text = "" Then SettingsFRM.PriorityText2.Text = "0"
            If SettingsFRM.MinPriority.Text = "" Or SettingsFRM.MinPriority.Text = "0" Then SettingsFRM.MinPriority.Text = "1"
            SettingsFRM.Text = "Лимиты - "
            For U As Integer = 0 To UsrName.Length - 1
                SettingsFRM.Text = SettingsFRM.Text + UsrName(U) + ", "
            Next
            SettingsFRM.Text = Mid(SettingsFRM.Text, 1, SettingsFRM.Text.Length - 2)
            Dim OneMLfixCancel As Boolean = False
            ' The hourly tables are rebuilt as 4 by 24: rows 0 to 3 hold Rx, Tx, priority and a
            ' yes/no VIP text, and columns are hours 0 to 23. They are read back after OK.
            UsersLimits = Nothing
            UsersLimits2 = Nothing
            ReDim UsersLimits(3, 23)
            ReDim UsersLimits2(3, 23)
            ' For one user, the StepPrior globals are loaded from that user, CheckBox3 mirrors
            ' UseOneDayPriority, and control jumps straight to the dialog, leaving UsersLimits
            ' empty.
            If UsrName.Length = 1 Then
                Dim NI As Integer = FindUserIndex(UsrName(0))
                SettingsFRM.Tag = CStr(NI)
                StepPriorTime = Users(NI).ResetPriorityTime
                StepPriorTraffic = Users(NI).StepPriorityTrafic
                StepPriorDevide = Users(NI).PriorityDevide
                StepPriorMin = Users(NI).MinDayPriority
                SpdCorrK = Users(NI).SpdCorrK
                If Users(NI).UseOneDayPriority Then
                    SettingsFRM.CheckBox3.Checked = True
                    GoTo Nextstep
                Else
NextStep2:          SettingsFRM.CheckBox3.Checked = False
                    GoTo Nextstep
                End If
            End If
            ' For a group, the Tag and StepPrior globals come from the first named user and
            ' UsersLimits is seeded from that user's 24-hour tables. The jump back to NextStep2
            ' then unchecks CheckBox3, so for several users the one-day-priority box always starts
            ' unchecked.
            SettingsFRM.Tag = "-1"
            Dim NI2 As Integer = FindUserIndex(UsrName(0))
            SettingsFRM.Tag = CStr(NI2)
            StepPriorTime = Users(NI2).ResetPriorityTime
            StepPriorTraffic = Users(NI2).StepPriorityTrafic
            StepPriorDevide = Users(NI2).PriorityDevide
            StepPriorMin = Users(NI2).MinDayPriority
            SpdCorrK = Users(NI2).SpdCorrK
            If Users(NI2).UseOneDayPriority Then
                SettingsFRM.CheckBox3.Checked = True
            Else
                SettingsFRM.CheckBox3.Checked = False
            End If
            For CL As Integer = 0 To 23
                UsersLimits(0, CL) = Users(I).TopRx24h(CL)
                UsersLimits(1, CL) = Users(I).TopTx24h(CL)
                UsersLimits(2, CL) = Users(I).Priority24h(CL)
                If Users(I).VIP24h(CL) = True Then UsersLimits(3, CL) = "Да" Else UsersLimits(3, CL) = "Нет"
            Next
            GoTo NextStep2
Nextstep:
            If SettingsFRM.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim TR As Integer
                Dim TT As Integer
                ' Every value from the form is applied to each named user in turn, and TR and TT
                ' keep the old top limits for the change log.
                For U As Integer = 0 To UsrName.Length - 1
                    I = -1
                    I = FindUserIndex(UsrName(U))
                    TR = Users(I).TopRx
                    TT = Users(I).TopTx
                    Users(I).Priority = CType(SettingsFRM.PriorityText.Text, Single)
                    Users(I).VIP1 = SettingsFRM.VIPcheck.Checked
                    Users(I).PersonalComfort = SettingsFRM.ComfortTrigger.Checked
                    Users(I).MinRx2 = CType(SettingsFRM.MinRx.Text, Integer)
                    Users(I).MinTx2 = CType(SettingsFRM.MinTx.Text, Integer)
                    Users(I).Priority2 = CType(SettingsFRM.PriorityText2.Text, Single)
                    Users(I).MinPriority2 = CType(SettingsFRM.MinPriority.Text, Single)
                    Users(I).TCPLim = CType(SettingsFRM.TcpLimit.Text, Integer)
                    ' A month limit that goes from 0 to nonzero triggers the prompt only once per
                    ' run; OneMLfixCancel is set after the first such user, so later users in the
                    ' same run skip this whole block. Cancel calls RecheckLimits, while OK writes
                    ' today's date to the server, either as attributes 11 and 12 (with 12 keeping
                    ' its current value) or as a Date1 attribute in a UserList item.
                    If Users(I).MonthLimit = 0 And Int(SettingsFRM.MonthLimText.Text) <> 0 Then
                        If OneMLfixCancel = False Then
                            If MsgBox("Вы назначили месячный лимит трафика." & vbCrLf & "ОК           - оставить трафик польз." & vbCrLf & "Отмена  - сбросиь трафик польз.", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                                BG_Worker.RecheckLimits(I, True)
                            Else
                                If TI2 = False Then
                                    Dim ATRnum() As Integer = {12, 48}
                                    Dim ATRval As Object = Srv.APIGetAttr(3, Users(I).ClientName, ATRnum)
                                    Dim ATRnum2() As Integer = {11, 12}
                                    Dim Date1 As String = CStr(Today)
                                    Dim AtrPar2(1) As Object
                                    AtrPar2(0) = CDate(Date1)
                                    AtrPar2(1) = ATRval(0)
                                    Srv.APISetAttr(3, Users(I).ClientName, ATRnum2, AtrPar2, True)
                                Else
                                    Dim AttrList As New StringBuilder("")
                                    Dim writer As XmlWriter = writer.Create(AttrList)
                                    AttrList = New StringBuilder("")
                                    writer = writer.Create(AttrList)
                                    writer.WriteStartDocument()
                                    writer.WriteStartElement("UserList")
                                    writer.WriteStartElement("UserItem")
                                    writer.WriteStartAttribute("GUID")
                                    writer.WriteValue(Users(I).GUID)
                                    writer.WriteEndAttribute()
                                    writer.WriteStartAttribute("Date1")
                                    writer.WriteValue(Today)
                                    writer.WriteEndAttribute()
                                    writer.WriteStartAttribute("AdminNote")
                                    writer.WriteValue("TI speed Director.")
                                    writer.WriteEndAttribute()
                                    writer.WriteEndElement()
                                    writer.WriteEndElement()
                                    writer.WriteEndDocument()
                                    writer.Flush()
                                    Srv.UpdateList(3, AttrList.ToString)

                                End If

                            End If
                        End If
                        OneMLfixCancel = True
                    End If
                    ' Int truncates the text, so "1500.7" becomes 1500.
                    Users(I).MonthLimit = Int(SettingsFRM.MonthLimText.Text)
                    Users(I).UseTimeRules = SettingsFRM.CheckBox1.Checked
                    ' The hourly tables are copied only if they hold data; checking hour 1 of row
                    ' 0 tells whether the table was ever filled, and when it was not, the user's
                    ' existing hourly values are kept. VIP text counts as true for "ДА" or "YES"
                    ' in any case.
                    If Users(I).UseTimeRules = True Then
                        If IsNothing(UsersLimits(0, 1)) Then GoTo Step2
                        For cl As Integer = 0 To 23
                            Users(I).TopRx24h(cl) = UsersLimits(0, cl)
                            Users(I).TopTx24h(cl) = UsersLimits(1, cl)
                            Users(I).Priority24h(cl) = UsersLimits(2, cl)
                            Dim CVIP2 As Boolean
                            If UsersLimits(3, cl).ToUpper = "ДА" Or UsersLimits(3, cl).ToUpper = "YES" Then
                                CVIP2 = True
                            Else
                                CVIP2 = False
                            End If
                            If CVIP2 = True Then
                                Users(I).VIP24h(cl) = True
                            Else
                                Users(I).VIP24h(cl) = False
                            End If
                        Next
                    Else
                        ' Without time rules, the fixed Rx and Tx limits are taken from the form
                        ' and also become the current set values.
                        Users(I).TopRx = Int(SettingsFRM.RxText.Text)
                        Users(I).TopTx = Int(SettingsFRM.TxText.Text)
                        Users(I).SetRx = Users(I).TopRx
                        Users(I).SetTx = Users(I).TopTx
                        Users(I).Priority = CType(SettingsFRM.PriorityText.Text, Single)
                        Users(I).VIP1 = SettingsFRM.VIPcheck.Checked
                    End If

Step2:
                    ' The second limit set follows the user's own UseTimeRules2 flag, which this
                    ' dialog does not change; its VIP text also accepts "JA".
                    If Users(I).UseTimeRules2 Then
                        If IsNothing(UsersLimits2(0, 1)) Then GoTo Step3
                        For cl As Integer = 0 To 23
                            Users(I).TopRx2_24h(cl) = UsersLimits2(0, cl)
                            Users(I).TopTx2_24h(cl) = UsersLimits2(1, cl)
                            Users(I).Priority2_24h(cl) = UsersLimits2(2, cl)
                            Dim CVIP2 As Boolean
                            If UsersLimits2(3, cl).ToUpper = "ДА" Or UsersLimits2(3, cl).ToUpper = "YES" Or UsersLimits2(3, cl).ToUpper = "JA" Then
                                CVIP2 = True
                            Else
                                CVIP2 = False
                            End If
                            If CVIP2 = True Then
                                Users(I).VIP2_24h(cl) = True
                            Else
                                Users(I).VIP2_24h(cl) = False
                            End If
                        Next
                    Else
                        Users(I).TopRx2 = Int(SettingsFRM.RxText2.Text)
                        Users(I).TopTx2 = Int(SettingsFRM.TxText2.Text)
                        Users(I).Priority2 = CType(SettingsFRM.PriorityText2.Text, Single)
                    End If
Step3:
                    ' The set values are taken from the form text again, and the previous values
                    ' are set to -1 before the limits are sent by whichever BG_Worker method
                    ' matches TI2.
                    Users(I).SetRx = CInt(SettingsFRM.RxText.Text)
                    Users(I).SetTx = CInt(SettingsFRM.TxText.Text)
                    Users(I).PrevSetRx = -1
                    Users(I).PrevSetTx = -1
                    If TI2 = True Then
                        BG_Worker.SetLimitsTI2(I, True, True)
                    Else
                        BG_Worker.SetLimits(I, True, True)
                    End If
                    ' A log entry is written only when the top Rx or Tx actually changed.
                    If Users(I).TopRx <> TR Or Users(I).TopTx <> TT Then
                        BG_Worker.WriteAction(Users(I).ClientName, "Изменение ограничений на Rx=" + CStr(Users(I).TopRx) + " / Tx=" + CStr(Users(I).TopTx) + ". Старые: " + CStr(TR) + " / Tx=" + CStr(TT))
                    End If
                    ' A top Rx of 0 forces both set values to 0 and calls SetLimits again with
                    ' False as the last argument, in either TI2 mode.
                    If Users(I).TopRx = 0 Then
                        Users(I).SetRx = 0
                        Users(I).SetTx = 0
                        BG_Worker.SetLimits(I, True, False)
                    End If
                    ' Changing the reset time, step traffic or divisor rebases TodayTraffic to the
                    ' current Traffic. TodayPriorEnd is tomorrow at the reset time, moved back a
                    ' day if that is 24 hours or more away: at 10:00 with a reset at 23:00 it is
                    ' 37 hours away, so today 23:00 is used; with a reset at 08:00 it is 22 hours
                    ' away, so tomorrow is kept.
                    If SettingsFRM.CheckBox3.Checked Then
                        Users(I).UseOneDayPriority = True
                        If DateTime.Compare(Users(I).ResetPriorityTime, StepPriorTime) <> 0 Or Users(I).StepPriorityTrafic <> StepPriorTraffic Or Users(I).PriorityDevide <> StepPriorDevide Then
                            Users(I).TodayTraffic = CSng(Users(I).Traffic)
                        End If
                        Users(I).ResetPriorityTime = StepPriorTime
                        Users(I).StepPriorityTrafic = StepPriorTraffic
                        Users(I).PriorityDevide = StepPriorDevide
                        Dim tmpDateAndTime As Date = CDate(CStr(Today.AddDays(1)) + " " + CStr(Users(I).ResetPriorityTime))
                        If DateDiff(DateInterval.Hour, Now, tmpDateAndTime) >= 24 Then
                            tmpDateAndTime = tmpDateAndTime.AddDays(-1)
                        End If
                        Users(I).TodayPriorEnd = tmpDateAndTime
                        If Users(I).TodayTraffic = 0 Then
                            Users(I).TodayTraffic = CSng(Users(I).Traffic)
                        End If
                        Users(I).MinDayPriority = StepPriorMin
                        Users(I).SpdCorrK = SpdCorrK
                    Else
                        Users(I).UseOneDayPriority = False
                    End If
                Next
                BG_Worker.SaveUsersData()
            End If
        Catch ex As System.Exception
        End Try
    End Sub
    ''' <summary>
    ''' Sends one user's state, and optionally dates, as a single UserItem keyed by GUID in a
    ''' UserList document, written into a StringBuilder and passed as list 3. WriteEndDocument
    ''' closes the open elements, and Flush must run before the text is read. Blank date fields are
    ''' filled in the form itself, and the caller's later CDate conversions rely on that.
    ''' </summary>
    Private Sub SetUsrStatesTI2(ByVal UsrInd As Integer, ByVal UState As Integer, ByVal SettingsFRM As UsrSettings)
        On Error Resume Next
        Dim UserList As New StringBuilder("")
        Dim writer As XmlWriter = writer.Create(UserList)
        writer.WriteStartDocument()
        writer.WriteStartElement("UserList")
        writer.WriteStartElement("UserItem")
        writer.WriteStartAttribute("GUID")
        writer.WriteValue(Users(UsrInd).GUID)
        writer.WriteEndAttribute()
        If SettingsFRM.Date1.Text = "" Then SettingsFRM.Date1.Text = Date.MinValue
        If SettingsFRM.Date2.Text = "" Then SettingsFRM.Date2.Text = Date.MaxValue
        If IsDate(SettingsFRM.Date1.Text) And IsDate(SettingsFRM.Date2.Text) Then
            ' Date1 and Date2 attributes are written only when the dialog flagged a date change,
            ' and BillState always carries the new state.
            If SettingsFRM.DateChanged Then
                writer.WriteStartAttribute("Date1")
                writer.WriteValue(CDate(SettingsFRM.Date1.Text))
                writer.WriteEndAttribute()
                writer.WriteStartAttribute("Date2")
                writer.WriteValue(CDate(SettingsFRM.Date2.Text))
                writer.WriteEndAttribute()
            End If
        End If
        writer.WriteStartAttribute("BillState")
        writer.WriteValue(UState)
        writer.WriteEndAttribute()
        writer.WriteEndDocument()
        writer.Flush()
        Srv.UpdateList(3, UserList.ToString)
    End Sub
    ''' <summary>
    ''' Fills and shows the statistics dialog for the first named user only, and requires a live
    ''' server connection.
    ''' </summary>
    Public Sub ShowUsrStat()
        On Error Resume Next
        If ConnectState <> ConnState.Ok Then
            MsgBox("Вначале следует подключиться к серверу!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim I As Integer = FindUserIndex(UsrName(0))
        Dim DaysBeforeStop As Integer
        Dim user As XmlNodeList
        Dim xmlUsers As XmlDocument = New XmlDocument
        Dim xmlvalue As String = ""
        ' In TI2 mode the extra attributes come from getadvattr by GUID; otherwise UsrStat.Tag
        ' receives list 17 and the XML text is attribute 77 of the user, read by client name.
        If TI2 = True Then
            xmlvalue = Srv.getadvattr(Users(I).GUID, False, False)
        Else
            UsrStat.Tag = Srv.APIGetListXML(17, vbNullString, vbNullString, 2)
            Dim patternAttr() As Integer = {77}
            Dim AtrVals As Object = Srv.APIGetAttr(3, Users(I).ClientName, patternAttr)
            xmlvalue = AtrVals(0)
        End If

        ' The form's tab control keeps the user index in its Tag.
        UsrStat.TabControl1.Tag = I

        xmlUsers.LoadXml(xmlvalue)
        user = xmlUsers.SelectNodes("/AdvAttrList/UserAttrItem")
        ' Each UserAttrItem is matched by its upper-cased DisplayName; the value goes into the
        ' matching field, and a copy is stored in that field's Tag. Names that match no case are
        ' ignored.
        For Each node As Object In user
            Select Case node.Attributes.GetNamedItem("DisplayName").Value.ToUpper
                Case Is = "Ф.И.О."
                    UsrStat.FIO.Text = CStr(node.InnerText)
                    UsrStat.FIO.Tag = UsrStat.FIO.Text
                Case Is = "ОРГАНИЗАЦИЯ"
                    UsrStat.ORG.Text = CStr(node.InnerText)
                    UsrStat.ORG.Tag = UsrStat.ORG.Text
                Case Is = "ДОГОВОР"
                    UsrStat.DOG.Text = CStr(node.InnerText)
                    UsrStat.DOG.Tag = UsrStat.DOG.Text
                Case Is = "ПОЧТОВЫЙ АДРЕС"
                    UsrStat.ADR.Text = CStr(node.InnerText)
                    UsrStat.ADR.Tag = UsrStat.ADR.Text
                Case Is = "ПАСПОРТНЫЕ ДАННЫЕ"
                    UsrStat.PAS.Text = CStr(node.InnerText)
                    UsrStat.PAS.Tag = UsrStat.PAS.Text
                Case Is = "БАНКОВСКИЕ РЕКВИЗИТЫ"
                    UsrStat.REK.Text = CStr(node.InnerText)
                    UsrStat.REK.Tag = UsrStat.REK.Text
                Case Is = "ICQ"
                    UsrStat.ICQ.Text = CStr(node.InnerText)
                    UsrStat.ICQ.Tag = UsrStat.ICQ.Text
                Case Is = "ПОДРАЗДЕЛЕНИЕ"
                    UsrStat.POD.Text = CStr(node.InnerText)
                    UsrStat.POD.Tag = UsrStat.POD.Text
                Case Is = "PANDA GATE ANTIVIRUS"
                    UsrStat.PAN.Text = CStr(node.InnerText)
                    UsrStat.PAN.Tag = UsrStat.PAN.Text
                Case Is = "KASPERSKY GATE ANTIVIRUS"
                    UsrStat.KAS.Text = CStr(node.InnerText)
                    UsrStat.KAS.Tag = UsrStat.KAS.Text
            End Select
        Next
        UsrStat.PrimText.Text = Users(I).Prim
        UsrStat.Label8.Text = Users(I).ClientName
        UsrStat.Label9.Text = Users(I).ClientGroup
        Dim tt As Integer
        ' HideDecimal selects 0 or 2 decimal places for traffic and cash.
        If HideDecimal = True Then tt = 0 Else tt = 2
        ' Traffic is shown in red with its limit only when a nonzero limit is exceeded: Traffic
        ' 1200.456 with a limit of 1000 gives "1200.46 / 1000" in red, while a limit of 0 shows
        ' the traffic alone in green.
        If Users(I).Traffic > Users(I).MonthLimit And Users(I).MonthLimit <> 0 Then
            UsrStat.Label10.ForeColor = Color.Red
            UsrStat.Label10.Text = CStr(Math.Round(Users(I).Traffic, tt)) + " / " + CStr(Users(I).MonthLimit)
        Else
            UsrStat.Label10.ForeColor = Color.Green
            If Users(I).MonthLimit = 0 Then
                UsrStat.Label10.Text = CStr(Math.Round(Users(I).Traffic, tt))
            Else
                UsrStat.Label10.Text = CStr(Math.Round(Users(I).Traffic, tt)) + " / " + CStr(Users(I).MonthLimit)
            End If
        End If
        UsrStat.Label11.Text = CStr(Math.Round(Users(I).Cash, tt)) + " " + Users(I).CashName
        ' Cash of zero or less is shown in red.
        If Users(I).Cash > 0 Then
            UsrStat.Label11.ForeColor = Color.Green
        Else
            UsrStat.Label11.ForeColor = Color.Red
        End If
        ' Days left until StopDate, with zero or negative counts shown in red.
        DaysBeforeStop = CInt(DateDiff(DateInterval.Day, Date.Now, Users(I).StopDate))
        If DaysBeforeStop <= 0 Then
            UsrStat.Label12.ForeColor = Color.Red
        Else
            UsrStat.Label12.ForeColor = Color.Green
        End If
        UsrStat.Label12.Text = CStr(DaysBeforeStop)
        ' Current rates are integer-divided by 128, so 1000 shows as 7.
        UsrStat.Label13.Text = CStr(Users(I).CurRx \ 128 & " / " & Users(I).CurTx \ 128)
        UsrStat.Label14.Text = CStr(Users(I).SetRx & " / " & Users(I).SetTx)
        UsrStat.Label15.Text = Users(I).IP
        UsrStat.Text = UsrStat.Text & " - " & Users(I).ClientName
        UsrStat.Select()
        UsrStat.ShowDialog()
    End Sub
End Class
