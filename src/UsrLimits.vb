''' <summary>
''' Modal dialog for editing the speed limits of one user, or of no user when CurUserIND is -1 or
''' Tag is "-1": receive and transmit caps, priority, VIP flag, a monthly limit with its step and
''' minimum fields, and a TCP limit. Button1 checks every field and then hides the dialog with
''' DialogResult OK, so the caller reads the values from the controls. Button2 closes the dialog
''' with Cancel. CheckBox1 opens the TimeAndSpeed dialog and copies its 24 hourly rows into the
''' shared UsersLimits table. CheckBox3 opens DayPrior and writes the shared StepPrior* and SpdCorrK
''' values. While CheckBox1 is checked, the receive, transmit and priority fields are read-only.
''' </summary>
Public Class UsrLimits
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Empty fields are filled with defaults before any check, so a blank box is read as 0, or
        ' as 1 for PriorityText, and does not count as non-numeric.
        On Error Resume Next
        If MonthLimText.Text = "" Then MonthLimText.Text = "0"
        If RxText.Text = "" Then RxText.Text = "0"
        If TxText.Text = "" Then TxText.Text = "0"
        If RxText2.Text = "" Then RxText2.Text = "0"
        If TxText2.Text = "" Then TxText2.Text = "0"
        If PriorityText.Text = "" Then PriorityText.Text = "1"
        If PriorityText2.Text = "" Then PriorityText2.Text = "0"

        ' A minimum priority of 0 is replaced with 1, just as an empty one is.
        If MinPriority.Text = "" Or MinPriority.Text = "0" Then MinPriority.Text = "1"
        If MinRx.Text = "" Then MinRx.Text = "0"
        If MinTx.Text = "" Then MinTx.Text = "0"

        ' The wrong separator is worked out only once, from GoodDecimalSeparator. For example,
        ' when Good is "," then Bad becomes ".", and a typed "1.5" is turned into "1,5" so that
        ' IsNumeric and the priority range check accept it.
        If BadDecimalSeparator = "" Then
            If GoodDecimalSeparator = "," Then BadDecimalSeparator = "."
            If GoodDecimalSeparator = "." Then BadDecimalSeparator = ","
        End If

        PriorityText.Text = PriorityText.Text.Replace(BadDecimalSeparator, GoodDecimalSeparator)
        PriorityText2.Text = PriorityText2.Text.Replace(BadDecimalSeparator, GoodDecimalSeparator)

        MinPriority.Text = MinPriority.Text.Replace(BadDecimalSeparator, GoodDecimalSeparator)

        ' The checks run in a fixed order and stop at the first failure. That field is focused and
        ' fully selected so the user can retype it, and the dialog stays open.
        If IsNumeric(RxText.Text) = False Then
            MsgBox("Введите число!", MsgBoxStyle.Exclamation)
            RxText.Select()
            RxText.SelectAll()
            Exit Sub
        ElseIf IsNumeric(TxText.Text) = False Then
            MsgBox("Введите число!", MsgBoxStyle.Exclamation)
            TxText.Select()
            TxText.SelectAll()
            Exit Sub
        ElseIf IsNumeric(MinRx.Text) = False Then
            MsgBox("Введите число!", MsgBoxStyle.Exclamation)
            MinRx.Select()
            MinRx.SelectAll()
            Exit Sub
        ElseIf IsNumeric(MinTx.Text) = False Then
            MsgBox("Введите число!", MsgBoxStyle.Exclamation)
            MinTx.Select()
            MinTx.SelectAll()
            Exit Sub
        ElseIf IsNumeric(PriorityText.Text) = False Then
            MsgBox("Введите число!", MsgBoxStyle.Exclamation)
            PriorityText.Select()
            PriorityText.SelectAll()
            Exit Sub
        ElseIf IsNumeric(MinPriority.Text) = False Then
            MsgBox("Введите число!", MsgBoxStyle.Exclamation)
            MinPriority.Select()
            MinPriority.SelectAll()
            Exit Sub
        ElseIf IsNumeric(MonthLimText.Text) = False Then
            MsgBox("Введите число!", MsgBoxStyle.Exclamation)
            MonthLimText.Select()
            MonthLimText.SelectAll()
            Exit Sub
        ElseIf Int(RxText.Text) < 0 Then
            MsgBox("Введите положительное число!", MsgBoxStyle.Exclamation)
            RxText.Select()
            RxText.SelectAll()
            Exit Sub
        ElseIf Int(TxText.Text) < 0 Then
            MsgBox("Введите положительное число!", MsgBoxStyle.Exclamation)
            TxText.Select()
            TxText.SelectAll()
            Exit Sub
        ElseIf Int(PriorityText.Text) < 0 Then
            MsgBox("Введите положительное число!", MsgBoxStyle.Exclamation)
            PriorityText.Select()
            PriorityText.SelectAll()
            Exit Sub
        ElseIf Int(MonthLimText.Text) < 0 Then
            MsgBox("Введите положительное число!", MsgBoxStyle.Exclamation)
            MonthLimText.Select()
            MonthLimText.SelectAll()
            Exit Sub
        End If
        ' The caller converts these too; text that is no number would stop it midway.
        For Each T As TextBox In New TextBox() {RxText2, TxText2, PriorityText2, TcpLimit}
            If IsNumeric(T.Text) = False Then
                MsgBox("Введите число!", MsgBoxStyle.Exclamation)
                T.Select()
                T.SelectAll()
                Exit Sub
            End If
        Next

        ' When the focused receive field has a value and transmit is still 0, focus moves to
        ' transmit with no message, so the user can fill in the other half of the pair.
        If RxText.Focused = True And RxText.Text <> "0" And TxText.Text = "0" Then
            TxText.Select()
            Exit Sub
        ElseIf RxText2.Focused = True And RxText2.Text <> "0" And TxText2.Text = "0" Then
            TxText2.Select()
            Exit Sub
        End If

        Dim ZeroLimitsNote As String = vbCrLf & vbCrLf & _
            "PS: Если ограничение на приём и передачу = 0, то программа " & _
            "будет игнорировать пользователя (не назначать ограничения, " & _
            "не учитывать его трафик при установке ограничений другим пользователям)."

        ' Receive and transmit must both be zero or both be nonzero. With Option Strict off, the
        ' text is compared as a number, so "0,0" counts as zero. The note added to the message
        ' describes the both-zero case.
        If RxText.Text = 0 And TxText.Text <> 0 Then
            MsgBox("Задайте ограничение на приём!" & ZeroLimitsNote, MsgBoxStyle.Exclamation)
            RxText.Select()
            Exit Sub
        ElseIf TxText.Text = 0 And RxText.Text <> 0 Then
            MsgBox("Задайте ограничение на отдачу!" & ZeroLimitsNote, MsgBoxStyle.Exclamation)
            TxText.Select()
            Exit Sub
        End If

        ' Priority must lie in the half-open range (0, 9]. For example, 0 and 9,5 are rejected,
        ' while 0,5 and 9 are accepted.
        If PriorityText.Text <= 0 Or PriorityText.Text > 9 Then
            MsgBox("Приоритет должен быть от  (0, 9]", MsgBoxStyle.Exclamation)
            PriorityText.Select()
            PriorityText.SelectAll()
            Exit Sub
        End If

        ' A monthly limit other than "0" needs nonzero steps and minimums for both directions.
        ' These checks compare the text with "0", so they match only that exact text.
        If MonthLimText.Text.Trim(" "c) <> "0" Then
            If RxText2.Text = "0" Then
                MsgBox("Введите шиг снижения ограничений скорости на приём", MsgBoxStyle.Exclamation)
                RxText2.Select()
                RxText2.SelectAll()
                Exit Sub
            ElseIf TxText2.Text = "0" Then
                MsgBox("Введите шиг снижения ограничений скорости на передачу", MsgBoxStyle.Exclamation)
                TxText2.Select()
                TxText2.SelectAll()
                Exit Sub
            ElseIf MinRx.Text = "0" Then
                MsgBox("Введите минимальное ограничение скорости на приём", MsgBoxStyle.Exclamation)
                MinRx.Select()
                MinRx.SelectAll()
                Exit Sub
            ElseIf MinTx.Text = "0" Then
                MsgBox("Введите минимальное ограничение скорости на передачу", MsgBoxStyle.Exclamation)
                MinTx.Select()
                MinTx.SelectAll()
                Exit Sub
            End If
        End If

        ' Hiding, rather than closing, keeps the form and its control values in place for the code
        ' that showed the dialog.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Selecting all the text on focus lets a new number replace the old one at once. The
    ''' late-bound call works on the sender as given.
    ''' </summary>
    Private Sub RxText_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RxText.GotFocus
        sender.selectall()
    End Sub

    Private Sub TxText_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxText.GotFocus
        sender.selectall()
    End Sub

    Private Sub UsrLimits_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        On Error Resume Next
        MonthLimText_TextChanged(Me, Nothing)
        ' The TCP limit field can be edited only while TI2 is True.
        If TI2 = True Then
            TcpLimit.Enabled = True
        Else
            TcpLimit.Enabled = False
        End If
    End Sub

    Private Sub UsrLimits_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    End Sub

    Private Sub UsrLimits_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout
        ' The glass frame is used only when Aero is on and NoDWM is False. The form background
        ' turns black and GroupBox2 gets the same ControlDark color that SetMeTrueColor uses for
        ' unchecked buttons.
        If IsWindowsAeroEnabled() = True And NoDWM = False Then
            Dim ControlDark As Color = Color.FromKnownColor(KnownColor.ControlDark)
            Me.BackColor = Color.Black
            Me.GroupBox2.BackColor = ControlDark
            MakeWindowGlass(Me.Handle, 12, 13, 15, 55)
        End If
    End Sub

    Private Sub UsrLimits_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub UsrLimits_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The receive field gets focus first whenever the dialog is shown.
        Me.RxText.Select()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' In schedule mode the hourly table provides these values, so the receive, transmit and
        ' priority boxes become read-only and VIP is disabled. Unchecking makes them editable
        ' again and puts the cursor in the receive box.
        Me.RxText.ReadOnly = CheckBox1.Checked
        Me.TxText.ReadOnly = CheckBox1.Checked
        If CheckBox1.Checked = False Then
            Me.RxText.SelectAll()
            Me.RxText.Select()
        End If
        SetMeTrueColor(sender)
        VIPcheck.Enabled = Not sender.checked

        PriorityText.ReadOnly = CheckBox1.Checked
        RxText.ReadOnly = CheckBox1.Checked
        TxText.ReadOnly = CheckBox1.Checked
    End Sub

    Private Sub CheckBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.Click
        On Error Resume Next
        ' Checking the box opens the hourly editor. Unchecking it brings back the user's fixed
        ' limits, or the defaults 0/0/1 with no VIP when there is no current user.
        If CheckBox1.Checked = True Then
            If CurUserIND = -1 Then
                TimeAndSpeed.Text = "Скорость и время"
                TimeAndSpeed.UsrList.Columns(3).Width = 40
                TimeAndSpeed.UsrList.Columns(4).Width = 40
                TimeAndSpeed.InitTable()
            Else
                TimeAndSpeed.UsrList.Columns(3).Width = 40
                TimeAndSpeed.UsrList.Columns(4).Width = 40
                TimeAndSpeed.InitMe(True)
                Dim UserNic As String = ""
                ' The user's name is the part of the form title after the first " - ". For
                ' example, "Limits - abc" gives "abc".
                UserNic = Mid(Me.Text, InStr(Me.Text, " - ") + 3)
                TimeAndSpeed.Text = "Скорость и время - " & UserNic

                ' Each of the 24 rows, one per hour, gets four extra subitems, so columns 1 to 4
                ' exist before they are written. If the row 0, hour 0 cell of UsersLimits is
                ' Nothing, the values come from the user's stored 24-hour arrays. Otherwise they
                ' come from the UsersLimits table, which this handler filled the last time the
                ' editor was confirmed.
                For i As Integer = 0 To 23
                    TimeAndSpeed.UsrList.Items(i).SubItems.Add("")
                    TimeAndSpeed.UsrList.Items(i).SubItems.Add("")
                    TimeAndSpeed.UsrList.Items(i).SubItems.Add("")
                    TimeAndSpeed.UsrList.Items(i).SubItems.Add("")
                    If IsNothing(UsersLimits(0, 0)) = True Then
                        TimeAndSpeed.UsrList.Items(i).SubItems(1).Text = Users(CurUserIND).TopRx24h(i)
                        TimeAndSpeed.UsrList.Items(i).SubItems(2).Text = Users(CurUserIND).TopTx24h(i)
                        ' A priority of 0 is shown as 1 and is also written back into the source
                        ' array. This matches the rule that the priority must be greater than 0.
                        If Users(CurUserIND).Priority24h(i) = 0 Then
                            Users(CurUserIND).Priority24h(i) = 1
                        End If
                        TimeAndSpeed.UsrList.Items(i).SubItems(3).Text = Users(CurUserIND).Priority24h(i)
                        If Users(CurUserIND).VIP24h(i) = True Then
                            TimeAndSpeed.UsrList.Items(i).SubItems(4).Text = "Да"
                        Else
                            TimeAndSpeed.UsrList.Items(i).SubItems(4).Text = "Нет"
                        End If
                    Else
                        TimeAndSpeed.UsrList.Items(i).SubItems(1).Text = UsersLimits(0, i)
                        TimeAndSpeed.UsrList.Items(i).SubItems(2).Text = UsersLimits(1, i)

                        If UsersLimits(2, i) = 0 Then UsersLimits(2, i) = 1
                        TimeAndSpeed.UsrList.Items(i).SubItems(3).Text = UsersLimits(2, i)

                        ' The VIP column stores the displayed text. The upper-case comparison
                        ' makes "да" and "Да" both count as yes.
                        If UsersLimits(3, i).ToUpper = "ДА" Then
                            TimeAndSpeed.UsrList.Items(i).SubItems(4).Text = "Да"
                        Else
                            TimeAndSpeed.UsrList.Items(i).SubItems(4).Text = "Нет"
                        End If
                    End If

                    TimeAndSpeed.UsrList.Items(i).Selected = False
                Next
            End If
            ' On OK, all four columns for all 24 hours are copied as text into rows 0 to 3 of
            ' UsersLimits. The fields then show the current hour's entry; for example, at 14:05
            ' they take column 14. On Cancel, the box is unchecked again.
            If TimeAndSpeed.ShowDialog() = Windows.Forms.DialogResult.OK Then
                For i As Integer = 0 To 23
                    UsersLimits(0, i) = TimeAndSpeed.UsrList.Items(i).SubItems(1).Text
                    UsersLimits(1, i) = TimeAndSpeed.UsrList.Items(i).SubItems(2).Text
                    UsersLimits(2, i) = TimeAndSpeed.UsrList.Items(i).SubItems(3).Text
                    UsersLimits(3, i) = TimeAndSpeed.UsrList.Items(i).SubItems(4).Text
                Next
                If CheckBox1.Checked = True Then
                    RxText.Text = UsersLimits(0, Now.Hour)
                    TxText.Text = UsersLimits(1, Now.Hour)
                    PriorityText.Text = UsersLimits(2, Now.Hour)
                    VIPcheck.Enabled = False
                End If
            Else
                ' Setting Checked in code raises CheckedChanged but not Click, so this does not
                ' start the editor again.
                CheckBox1.Checked = False
            End If
        Else
            VIPcheck.Enabled = True
            If CurUserIND <> -1 Then
                RxText.Text = Users(CurUserIND).TopRx
                TxText.Text = Users(CurUserIND).TopTx
                PriorityText.Text = Users(CurUserIND).Priority
                VIPcheck.Checked = Users(CurUserIND).VIP1
            Else
                RxText.Text = "0"
                TxText.Text = "0"
                PriorityText.Text = "1"
                VIPcheck.Checked = False
            End If
        End If
    End Sub

    Private Sub MonthLimText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MonthLimText.TextChanged
        On Error Resume Next
        CheckInt(sender)
        ' Only a numeric month limit changes anything. 0 disables the six step, minimum and
        ' priority-step fields, any other number enables them, and non-numeric text leaves them as
        ' they are.
        If IsNumeric(sender.text) Then
            Dim x As Boolean = True
            If sender.text = 0 Then
                x = False
            Else
                x = True
            End If
            RxText2.Enabled = x
            TxText2.Enabled = x
            MinRx.Enabled = x
            MinTx.Enabled = x
            PriorityText2.Enabled = x
            MinPriority.Enabled = x
        End If
    End Sub

    Private Sub RxText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RxText.KeyDown
        ' A keypress in a read-only scheduled field offers to turn scheduling off. Answering Yes
        ' unchecks CheckBox1 in code. This raises CheckedChanged, which clears read-only, but not
        ' Click, so the field keeps the hourly value it shows.
        If Me.RxText.ReadOnly = True Then
            If MsgBox("Включено изменение канала по расписанию. Отключиь эту опцию?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                CheckBox1.Checked = False
            End If
        End If
    End Sub

    Private Sub RxText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RxText.TextChanged
        ' Every numeric box on the form sends its text to CheckInt on each change.
        CheckInt(sender)
    End Sub

    Private Sub TxText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxText.KeyDown
        If Me.TxText.ReadOnly = True Then
            If MsgBox("Включено изменение канала по расписанию. Отключиь эту опцию?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                CheckBox1.Checked = False
            End If
        End If
    End Sub

    Private Sub TxText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxText.TextChanged
        CheckInt(sender)
    End Sub

    Private Sub PriorityText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PriorityText.KeyDown
        If Me.PriorityText.ReadOnly = True Then
            If MsgBox("Включено изменение канала по расписанию. Отключиь эту опцию?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                CheckBox1.Checked = False
            End If
        End If
    End Sub

    Private Sub PriorityText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PriorityText.TextChanged
        CheckInt(sender)
    End Sub

    Private Sub RxText2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RxText2.KeyPress
    End Sub

    Private Sub RxText2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RxText2.TextChanged
        CheckInt(sender)
    End Sub

    Private Sub TxText2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxText2.KeyDown
    End Sub

    Private Sub TxText2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxText2.TextChanged
        CheckInt(sender)
    End Sub

    Private Sub PriorityText2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PriorityText2.KeyPress
        ' This only shows a notice. Read-only already stops the typed character from changing the
        ' text.
        If PriorityText2.ReadOnly = True Then
            MsgBox("У вас включено изменение ширины канала по расписанию" & vbCrLf & _
            "Чтобы изменить ширину нажмите переключатель ""менять по расписанию""", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub PriorityText2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PriorityText2.TextChanged
        CheckInt(sender)
    End Sub

    Private Sub CheckBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckBox1.MouseUp
        On Error Resume Next
        ' A right-click forces the box to checked and runs the Click handler, so the schedule
        ' editor can be opened again even when scheduling is already on.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            CheckBox1.Checked = True
            CheckBox1_Click(Me, Nothing)
        End If
    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        SetMeTrueColor(sender)
    End Sub

    Private Sub CheckBox3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox3.Click
        On Error Resume Next
        ' Only checking opens DayPrior. Unchecking only changes the color through CheckedChanged.
        ' If Затычка returns True, the box is unchecked before the dialog is shown.
        If CheckBox3.Checked = True Then
            If Затычка("", False) = True Then
                CheckBox3.Checked = False
                Exit Sub
            End If

            Dim PT1, TrText, MpText, DvText As String

            ' Tag holds the user index, or "-1" for none. The stored reset time loses its last ":"
            ' part, so "06:30:00" is shown as "06:30".
            If Me.Tag <> "-1" Then
                PT1 = Users(Me.Tag).ResetPriorityTime
                PT1 = Mid(PT1, 1, InStrRev(PT1, ":") - 1)
            Else
                PT1 = "00:00"
            End If
            ' Zero or tiny stored values are replaced with defaults: traffic 1024, divisor 0,05,
            ' and a minimum of 0,3 when StepPriorMin is 0,01 or less.
            TrText = "" : If StepPriorTraffic = 0 Then TrText = "1024" Else TrText = StepPriorTraffic
            DvText = "" : If StepPriorDevide = 0 Then DvText = "0,05" Else DvText = StepPriorDevide
            MpText = "" : If StepPriorMin <= 0.01 Then MpText = "0,3" Else MpText = StepPriorMin
            DayPrior.ResetTimeText.Text = PT1
            DayPrior.TrText.Text = TrText
            DayPrior.DvText.Text = DvText
            DayPrior.MpText.Text = MpText
            DayPrior.SpdCorr.Text = SpdCorrK
            DayPrior.ResetTimeText.SelectAll()
            DayPrior.ResetTimeText.Select()

            If BadDecimalSeparator = "" Then
                If GoodDecimalSeparator = "," Then BadDecimalSeparator = "."
                If GoodDecimalSeparator = "." Then BadDecimalSeparator = ","
            End If

            ' The shared Step values are assigned only after every field has passed its check, so
            ' an early exit keeps the previous settings. The time gets seconds appended: "06:30"
            ' becomes "06:30:00".
            If DayPrior.ShowDialog() = Windows.Forms.DialogResult.OK Then

                Dim PT As String = ""
                PT = DayPrior.ResetTimeText.Text
                If PT = "" Then CheckBox3.Checked = False : Exit Sub
                If IsDate(PT) = False Then CheckBox3.Checked = False : MsgBox("Неправильное время!", MsgBoxStyle.Exclamation) : Exit Sub
                PT = PT & ":00"

                Dim TR As String = ""
                TR = DayPrior.TrText.Text
                If TR = "" Then CheckBox3.Checked = False : Exit Sub
                If IsNumeric(TR) = False Then MsgBox("Неправильное число!", MsgBoxStyle.Exclamation) : Exit Sub

                Dim ST As String
                ST = "" : ST = DayPrior.DvText.Text.Replace(BadDecimalSeparator, GoodDecimalSeparator)
                If ST = "" Then CheckBox3.Checked = False : Exit Sub
                If IsNumeric(ST) = False Then CheckBox3.Checked = False : MsgBox("Неправильное число", MsgBoxStyle.Exclamation) : Exit Sub

                Dim MP As String
                MP = "" : MP = DayPrior.MpText.Text.Replace(BadDecimalSeparator, GoodDecimalSeparator)
                If MP = "" Then CheckBox3.Checked = False : Exit Sub
                If IsNumeric(MP) = False Then CheckBox3.Checked = False : MsgBox("Неправильное число", MsgBoxStyle.Exclamation) : Exit Sub

                If IsNumeric(DayPrior.SpdCorr.Text) = False Then CheckBox3.Checked = False : MsgBox("Неправильное число", MsgBoxStyle.Exclamation) : Exit Sub

                StepPriorTime = CDate(PT)
                StepPriorTraffic = TR
                StepPriorDevide = ST
                StepPriorMin = MP
                SpdCorrK = DayPrior.SpdCorr.Text

                ' The stored minimum can never be below 0,01. For example, an entered 0,001 is
                ' saved as 0,01.
                If StepPriorMin < 0.01 Then StepPriorMin = 0.01
            Else
                CheckBox3.Checked = False
            End If
        End If
    End Sub

    Private Sub CheckBox3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckBox3.MouseUp
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' A right-click reopens the priority-step dialog in the same way as CheckBox1_MouseUp.
            CheckBox3.Checked = True
            CheckBox3_Click(Me, Nothing)
        End If
    End Sub

    Private Sub ComfortTrigger_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComfortTrigger.CheckedChanged
        SetMeTrueColor(sender)
    End Sub

    ''' <summary>
    ''' Checked toggle buttons turn red with white text, and unchecked ones go back to black on
    ''' ControlDark. The late binding lets any control with Checked, BackColor and ForeColor use
    ''' this.
    ''' </summary>
    Sub SetMeTrueColor(ByVal Sender As Object)
        On Error Resume Next
        If Sender.Checked Then
            Sender.BackColor = Color.Red
            Sender.ForeColor = Color.White
        Else
            Sender.ForeColor = Color.Black
            Sender.BackColor = Color.FromKnownColor(KnownColor.ControlDark)
        End If
    End Sub

    Private Sub ComfortTrigger_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComfortTrigger.Click
        If ComfortTrigger.Checked Then
            ' The explanation is shown only while AlertOfComfortSurf is False. The flag is set
            ' before SaveCFG, so the notice appears once and is not shown again. Затычка can then
            ' cancel the switch.
            If AlertOfComfortSurf = False Then
                AlertOfComfortSurf = True
                MsgBox("Обратите внимание, что при включенном режиме комфортного сёрфинга, устанавливаемые ограничения, будут выше заданных Вами ограничений даже если пользователи считаются спящими. Это необходимо для обеспечения пиковой скорости.", MsgBoxStyle.Information)
                SaveCFG(False)
            End If
            If Затычка("", False) = True Then ComfortTrigger.Checked = False : Exit Sub
        End If
    End Sub

    Private Sub VIPcheck_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VIPcheck.CheckedChanged
        SetMeTrueColor(sender)
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        SetMeTrueColor(sender)
        ' GroupBox2 holds the monthly limit settings. Unchecking sets the month limit to "0",
        ' which through its TextChanged handler disables the step fields and lets Button1 skip the
        ' month checks.
        GroupBox2.Visible = CheckBox2.Checked
        If CheckBox2.Checked = False Then MonthLimText.Text = "0"
    End Sub

    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
    End Sub

    Private Sub TabPage1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage1.Click
    End Sub

    Private Sub TcpLimit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TcpLimit.TextChanged
        CheckInt(sender)
    End Sub

    Private Sub MinRx_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MinRx.TextChanged
        CheckInt(sender)
    End Sub

    Private Sub MinTx_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MinTx.TextChanged
        CheckInt(sender)
    End Sub

    Private Sub MinPriority_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MinPriority.TextChanged
        CheckInt(sender)
    End Sub
End Class
