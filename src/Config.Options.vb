' Handles the option controls of the settings form: installing or removing a Windows service,
' opening the log viewer on a chosen tab, setting the user list font and colour, and adding,
' selecting or deleting channels. The channel handlers keep the combo box items, the shared
' LinesName array and LinesNum in step. Per-channel widths, adaptive mode and hourly schedules
' live in shared arrays indexed by CurLine, which the selection handler sets and the Tx text
' handler writes through. Several option boxes call Затычка with an empty string and False and
' uncheck themselves when it returns True. Right-click handlers check a box and then run its Click
' handler directly.
Imports System.ServiceProcess
Partial Public Class Config
    Inherits System.Windows.Forms.Form

    Dim NeedMTReconnect As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' When the box is checked, the service is installed: shortcuts are created, the service is
    ''' started, the mode flags are set and a Run entry is added. When it is unchecked, the service
    ''' is stopped and deleted, the flags are reset and the Run entry is removed. Declining either
    ''' confirmation puts the box back to its previous state.
    ''' </summary>
    Private Sub CheckBox14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox14.Click
        ' Any runtime error below is skipped and execution resumes at the next statement, so one
        ' failed step does not stop the later ones.
        On Error Resume Next

        If CheckBox14.Checked Then
            If РеалЗатык Then
                MsgBox("Ограниченная версия не может работат как системный сервис", MsgBoxStyle.Exclamation)
                CheckBox14.Checked = False
                Exit Sub
            End If
            If Затычка("", False) Then
                CheckBox14.Checked = False
                Exit Sub
            End If
            If BetaTester Then
                MsgBox("В режиме бэта теста невозможно использовать сервис," & vbCrLf & "(это связано с тем, что программа не сохраняет настройки, а сервис без них не сможет стартовать)", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If MsgBox("Вы уверены что хотите установить системный сервис?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                Me.Cursor = Cursors.WaitCursor
                ' Any existing service is removed before the new one is written and registered, so
                ' installing again replaces it.
                AddService.KillService()
                AddService.WriteService()
                Me.Cursor = Cursors.Default
                ' If registration fails, the handler stops here, so no shortcuts, service start or
                ' Run entry are made.
                If AddService.AddNewService = False Then MsgBox("Во время регистрации сервиса произошла ошибка", MsgBoxStyle.Exclamation) : Exit Sub
                MsgBox("Сервис успешно зарегистрирован", MsgBoxStyle.Information)
                ' Both shortcuts pass the same /SVCLister switch that the Run entry uses, so
                ' launching from a shortcut or at logon starts the same mode.
                CreateShortcut(Environment.GetFolderPath(Environment.SpecialFolder.Desktop),
                    "TI speed - СЕРВИС", " /SVCLister")
                CreateShortcut(My.Application.Info.DirectoryPath,
                    "TI speed - СЕРВИС", " /SVCLister")
                MsgBox("Ярлык для настройки сервиса помещён на Рабочий стол и в папку с программой", MsgBoxStyle.Information)
                ' Passing True for Wait blocks until NET START returns.
                Shell("NET START TIspdDirect", AppWinStyle.Hide, True)
                ' These global flags match the installed state; the removal branch resets both.
                IamaSVSlister = True
                TitleSuffix = "  || РЕЖИМ СЕРВИСА ||  "
                ' Writing under HKEY_CURRENT_USER starts the program at logon for the current user
                ' only.
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Microsoft\Windows\CurrentVersion\Run\", "TI speed Director (in ServiceListerMode)", Application.ExecutablePath & " /SVCLister")
            Else
                CheckBox14.Checked = False
            End If
        Else
            If MsgBox("Вы уверены что хотите УДАЛИТЬ системный сервис?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Me.Cursor = Cursors.WaitCursor
                ' The service is stopped before it is deleted, and each command is waited on so
                ' the deletion runs only after the stop finishes.
                Shell("NET STOP TIspdDirect", AppWinStyle.Hide, True)
                Shell("sc delete TIspdDirect", AppWinStyle.MinimizedFocus, True)
                AddService.KillService()
                IamaSVSlister = False
                TitleSuffix = ""
                Me.Cursor = Cursors.Default
                ' The key is opened writable (True), which DeleteValue needs.
                Dim key As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
                key.DeleteValue("TI speed Director (in ServiceListerMode)")
                MsgBox("Сервис успешно удалён", MsgBoxStyle.Information)
            Else
                CheckBox14.Checked = True
            End If
        End If
    End Sub

#Region "Обработка Логов"
    ''' <summary>
    ''' All four log buttons open the same modal LogsForm, each with its own tab and control
    ''' preselected: Button5 uses tab 0, Button8 tab 1, Button6 tab 2 and Button7 tab 3.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        LogsForm.TabControl1.SelectTab(0)
        LogsForm.SpdList.Select()
        LogsForm.ShowDialog()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        LogsForm.TabControl1.SelectTab(2)
        LogsForm.Log2.Select()
        LogsForm.ShowDialog()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        LogsForm.TabControl1.SelectTab(3)
        LogsForm.Log3.Select()
        LogsForm.ShowDialog()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor show before the dialog loads.
        Application.DoEvents()
        LogsForm.TabControl1.SelectTab(1)
        LogsForm.Log1.Select()
        LogsForm.ShowDialog()
    End Sub

    Private Sub ReportCashCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

#End Region

    Private Sub TxText_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxText.KeyPress
        ' A read-only RxText marks that widths come from the schedule. The message only warns the
        ' user; the key press is not cancelled.
        If RxText.ReadOnly = True Then
            MsgBox("У вас включено изменение ширины канала по расписанию" & vbCrLf & "Чтобы изменить ширину канала воспользуйтесь вкладкой ""Замер""", MsgBoxStyle.Information)
        End If
    End Sub


    Private Sub ReportCashCheck_CheckedChanged1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportCashCheck.CheckedChanged
        CashReportBox.Enabled = ReportCashCheck.Checked
    End Sub

    Private Sub ReportCashCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub CheckBox12_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox12.CheckedChanged
        Panel3.Enabled = CheckBox12.Checked

    End Sub

    Private Sub CheckBox12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox12.Click
        If CheckBox12.Checked = True Then
            If SrvText.Text <> "127.0.0.1" And SrvText.Text.ToUpper <> "LOCALHOST" Then
                MsgBox("Для корректного замера скорости рекомендуется запускать программу с сервера!", MsgBoxStyle.Information)
            End If
        End If
    End Sub

    Private Sub CheckBox17_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub CheckBox17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox17.Click
        If CheckBox17.Checked Then
            If Затычка("", False) Then CheckBox17.Checked = False : Exit Sub
            LimitsFromGroup = True
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        On Error Resume Next

        ' The dialog result is not checked. On Cancel the dialog keeps the font it was given, so
        ' the list font stays the same; the colour handler below works the same way.
        FontDialog1.Font = MainFRM.UsrList.Font
        FontDialog1.ShowDialog()
        MainFRM.UsrList.Font = FontDialog1.Font
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        On Error Resume Next

        ColorDialog1.Color = MainFRM.UsrList.BackColor
        ColorDialog1.AnyColor = True
        ColorDialog1.FullOpen = True
        ColorDialog1.ShowDialog(Me)
        MainFRM.UsrList.BackColor = ColorDialog1.Color
    End Sub

    Private Sub ComboBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.GotFocus
        ' While the combo box has focus, AcceptButton is cleared so Enter adds a channel instead
        ' of pressing Button1. LostFocus restores it.
        Me.AcceptButton = Nothing
    End Sub

    Private Sub ComboBox1_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs)

    End Sub

    ''' <summary>
    ''' Enter with non-empty text tries to add a channel. It is refused at 20 items, for a duplicate
    ''' name, or for a name shorter than 3 characters.
    ''' </summary>
    Private Sub ComboBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Enter And ComboBox1.Text <> "" Then
            If ComboBox1.Items.Count >= 20 Then
                MsgBox("TI speed Director поддерживает работу максимум с " & ComboBox1.Items.Count & " каналами", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' The duplicate check compares each item, upper-cased, against a normalised name:
            ' upper case, quotes turned into spaces and "||" turned into "_". For example, typing
            ' a||b is checked as A_B.
            Dim NewLineName As String = ComboBox1.Text.ToUpper.Replace("""", " ")
            NewLineName = NewLineName.Replace("||", "_")
            For i As Integer = 0 To ComboBox1.Items.Count - 1
                If ComboBox1.Items(i).ToString.ToUpper = NewLineName Then
                    MsgBox("Такой канал уже существует!", MsgBoxStyle.Information) : Exit Sub
                End If
            Next
            If ComboBox1.Text.Length < 3 Then
                MsgBox("Название канала должно быть минимум 3 символа", MsgBoxStyle.Exclamation) : Exit Sub

            End If
            ' When Затычка returns True, the channel is still added; the user is only told the
            ' demo lasts until restart.
            If Затычка("", False) Then
                MsgBox("Демонстрация работы с несколькими каналами будет продолжаться до перезагрузки программы", MsgBoxStyle.Information)
            End If
            ComboBox1.Items.Add(ComboBox1.Text)
            MsgBox("Канал """ & ComboBox1.Text & """ успешно добалвен", MsgBoxStyle.Information)
            ' FindStringExact ignores case. Duplicates were rejected above, so it finds the item
            ' just added.
            CurLine = ComboBox1.FindStringExact(ComboBox1.Text)
            ' A new channel starts in adaptive mode 1 with no schedule. The text boxes get channel
            ' 0's widths, and the Tx text handler then stores the Tx value into LineTx(CurLine).
            UseAdaptiveLineBandwidth(CurLine) = 1
            UseTimeRules(CurLine) = False
            RxText.Text = LineRx(0)
            TxText.Text = LineTx(0)

            ' LinesName is rebuilt from the items, and the slots past the last item are blanked.
            ' For example, with 3 items and 20 slots, slots 0 to 2 get names and 3 to 19 become
            ' empty.
            Dim ai = ComboBox1.Items.Count - 1
            For rt As Integer = 0 To LinesName.Length - 1
                If rt <= ai Then LinesName(rt) = ComboBox1.Items(rt).ToString() Else LinesName(rt) = ""
            Next
            LinesNum = ComboBox1.Items.Count
        End If
    End Sub

    Private Sub ComboBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.LostFocus
        Me.AcceptButton = Button1
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error Resume Next
        ' Selecting a channel loads its widths, schedule flag and adaptive mode into the controls.
        CurLine = ComboBox1.SelectedIndex
        RxText.Text = LineRx(CurLine)
        TxText.Text = LineTx(CurLine)
        CheckBox9.Checked = UseTimeRules(CurLine)
        ' Only modes 1 to 3 select a radio button; any other value leaves the radios as they were.
        If UseAdaptiveLineBandwidth(CurLine) = 1 Then AdaptLineO1.Checked = True
        If UseAdaptiveLineBandwidth(CurLine) = 2 Then AdaptLineO2.Checked = True
        If UseAdaptiveLineBandwidth(CurLine) = 3 Then AdaptLineO3.Checked = True
        ' With a schedule, the boxes show the current hour's entry instead of the fixed widths.
        ' The second index is 0 for Rx and 1 for Tx, so at 14:xx RxText shows Line24h(CurLine, 0,
        ' 14).
        If UseTimeRules(CurLine) = True Then
            RxText.Text = Line24h(CurLine, 0, Date.Now.Hour)
            TxText.Text = Line24h(CurLine, 1, Date.Now.Hour)
        End If
        Dim cnt As Integer = 0
        ' Users with a ClientName of Nothing are skipped before the comparison, and empty names
        ' are not counted.
        For i = 0 To Users.Length - 1 Step 1
            If IsNothing(Users(i).ClientName) Then Continue For

            If Users(i).LineInd = CurLine And Users(i).ClientName <> "" Then
                cnt += 1
            End If
        Next
        UsersOnChanel.Text = cnt
    End Sub
    ''' <summary>
    ''' Deletes the channel whose name matches the combo box text, ignoring case, after
    ''' confirmation. At least one channel must remain.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        On Error Resume Next
        If ComboBox1.Text = "" Then Exit Sub

        If ComboBox1.Items.Count = 1 Then
            MsgBox("Необходимо оставить хотя бы один канал", MsgBoxStyle.Exclamation)

            Exit Sub
        End If
        For i = 0 To ComboBox1.Items.Count - 1
            If ComboBox1.Items(i).ToString.ToUpper = ComboBox1.Text.ToUpper Then
                If MsgBox("Удалить канал """ & ComboBox1.Text & """?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' The channels after it move up one place with their widths, modes and schedules.
                    For j = i To LineRx.Length - 2
                        ' The loop stops at Length - 2, so the last slot keeps its old values. For
                        ' example, deleting index 1 from 20 slots moves slots 2 to 19 into 1 to
                        ' 18, and slot 19 stays unchanged.
                        LineRx(j) = LineRx(j + 1) : LineTx(j) = LineTx(j + 1) : UseTimeRules(j) = UseTimeRules(j + 1) : UseAdaptiveLineBandwidth(j) = UseAdaptiveLineBandwidth(j + 1)
                        For h = 0 To 23 : Line24h(j, 0, h) = Line24h(j + 1, 0, h) : Line24h(j, 1, h) = Line24h(j + 1, 1, h) : Next
                    Next
                    ' The item is removed only after the arrays are shifted, so the array
                    ' positions line up with the new item order.
                    ComboBox1.Items.Remove(ComboBox1.Items(i))
                    For rt As Integer = 0 To LinesName.Length - 1
                        If rt < ComboBox1.Items.Count Then LinesName(rt) = ComboBox1.Items(rt).ToString() Else LinesName(rt) = ""
                    Next
                    LinesNum = ComboBox1.Items.Count
                    ' After the text is cleared, the same index is selected, which now holds the
                    ' next channel. If the last channel was deleted, the new last one is selected;
                    ' for example, deleting index 2 of 3 selects index 1. The selection change
                    ' reloads that channel's settings.
                    ComboBox1.Text = ""
                    If i > ComboBox1.Items.Count - 1 Then
                        ComboBox1.SelectedIndex = ComboBox1.Items.Count - 1
                    Else
                        ComboBox1.SelectedIndex = i
                    End If
                    Exit For
                Else
                    Exit Sub
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Fills ToL.GrpList with the channel names longer than 2 characters. On OK, it writes the
    ''' first selected name into the second column of every selected group row.
    ''' </summary>
    Private Sub ВыбратьКаналToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ВыбратьКаналToolStripMenuItem.Click
        On Error Resume Next
        If GroupsList.SelectedItems.Count = 0 Then Exit Sub
        ToL.GrpList.Items.Clear()
        For i = 0 To ComboBox1.Items.Count - 1

            If ComboBox1.Items(i).Length > 2 Then
                ToL.GrpList.Items.Add(ComboBox1.Items(i))
            End If
        Next

        If ToL.ShowDialog = Windows.Forms.DialogResult.OK Then

            For i = 0 To GroupsList.SelectedItems.Count - 1
                GroupsList.SelectedItems(i).SubItems(1).Text = ToL.GrpList.SelectedItems(0).Text
            Next

        End If
    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' The menu is disabled when no group row is selected, so its items cannot act on an empty
        ' selection.
        If GroupsList.SelectedItems.Count = 0 Then
            ContextMenuStrip1.Enabled = False
        Else
            ContextMenuStrip1.Enabled = True
        End If
    End Sub

    Private Sub TxText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxText.TextChanged
        On Error Resume Next
        ' IsNumeric guards the conversion, and Int drops the fraction: "12.7" stores 12 for the
        ' current channel.
        If IsNumeric(TxText.Text) Then LineTx(CurLine) = Int(TxText.Text)
        CheckInt(sender)
    End Sub

    Private Sub BalanceAndPausa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub BalanceAndPausa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BalanceAndPausa.Click
        If BalanceAndPausa.Checked = True Then
            If Затычка("", False) Then BalanceAndPausa.Checked = False : Exit Sub
        End If
    End Sub

    Private Sub CheckBox9_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckBox9.MouseUp
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' A right-click checks the box and runs its Click handler, so the settings can be
            ' entered again even when the box is already checked.
            CheckBox9.Checked = True
            CheckBox9_Click(Me, Nothing)
        End If
    End Sub

    Private Sub CheckBox20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox20.Click
        On Error Resume Next
        If CheckBox20.Checked Then
            If Затычка("", False) Then CheckBox20.Checked = False : Exit Sub

            ' The warning appears only while AlertOfComfortSurf is False; setting the flag and
            ' calling SaveCFG(False) stops it from appearing again.
            If AlertOfComfortSurf = False Then
                AlertOfComfortSurf = True
                MsgBox("Обратите внимание, что при включенном режиме комфортного сёрфинга, устанавливаемые ограничения, будут выше заданных Вами ограничений даже если пользователи считаются спящими. Это необходимо для обеспечения пиковой скорости.", MsgBoxStyle.Information)
                SaveCFG(False)
            End If

            ' Each of the three prompts defaults to the current value. An empty answer, which is
            ' also what Cancel returns, unchecks the box and exits. A non-numeric answer exits
            ' with the box still checked and all three values unchanged.
            Dim ProzText As String = InputBox("Введите на сколько % пользователю разрешено кратковременно превышать свои ограничения скорости, например - 100", , ComfortSurfProz)
            If ProzText = "" Then CheckBox20.Checked = False : Exit Sub


            If Not IsNumeric(ProzText) Then MsgBox("Неверное число!", MsgBoxStyle.Exclamation) : Exit Sub
            Dim PriorProzText As String = InputBox("Введите на сколько % у пользователя кратковременно будет повышаться вес (приоритет) трафика, например - 100", , ComfortSurfPriorProz)
            If PriorProzText = "" Then CheckBox20.Checked = False : Exit Sub


            If Not IsNumeric(PriorProzText) Then MsgBox("Неверное число!", MsgBoxStyle.Exclamation) : Exit Sub
            Dim TimeText As String = InputBox("Введите на какое время в секундах пользователю разрешено превышать свои ограничения скорости, например - 5", , ComfortSurfTime)
            If TimeText = "" Then CheckBox20.Checked = False : Exit Sub


            If Not IsNumeric(TimeText) Then MsgBox("Неверное число!", MsgBoxStyle.Exclamation) : Exit Sub
            ' Values are assigned only after all three answers pass. CInt rounds to even, so "2.5"
            ' becomes 2 and "3.5" becomes 4.
            ComfortSurfProz = CInt(ProzText)
            ComfortSurfPriorProz = CInt(PriorProzText)
            ComfortSurfTime = CInt(TimeText)

        End If

    End Sub

    Private Sub CheckBox20_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckBox20.MouseUp
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Right-click lets the user re-enter the comfort surfing percentages and time without
            ' unchecking the box first.
            CheckBox20.Checked = True
            CheckBox20_Click(Me, Nothing)
        End If
    End Sub

    Private Sub CheckBox20_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox20.CheckedChanged
        If CheckBox20.Checked Then
            ' OrangeRed marks the mode as on, and the dark control colour marks it as off.
            CheckBox20.BackColor = Color.OrangeRed
        Else
            CheckBox20.BackColor = System.Drawing.SystemColors.ControlDark
        End If
    End Sub

    Private Sub TipsOnStart_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TipsOnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TipsOnStart.Click
        On Error Resume Next
        ShowTipsOfTheDay = TipsOnStart.Checked
        ' Keeps the tip window's own checkbox in step with this option while that window is open.
        If frmTip.Visible Then frmTip.chkLoadTipsAtStartup.Checked = ShowTipsOfTheDay
        If TipsOnStart.Checked = True Then

            ' Centres the tip window over the main form using integer division. For example, with
            ' MainFRM Left 100 and Width 800 and a frmTip Width of 400, Left becomes 100 + 200 =
            ' 300.
            frmTip.Left = MainFRM.Left + ((MainFRM.Width - frmTip.Width) \ 2)
            frmTip.Top = MainFRM.Top + ((MainFRM.Height - frmTip.Height) \ 2)

            frmTip.Show()
            frmTip.Select()
            ' AppActivate brings to the front the window whose title starts with "Совет ". If none
            ' is found, the error is skipped by On Error Resume Next.
            AppActivate("Совет ")
        End If
    End Sub

    Private Sub CheckBox21_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

End Class
