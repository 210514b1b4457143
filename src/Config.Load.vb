' Loads the stored program settings into the Config form's controls and handles the controls that
' write some choices straight back into the shared settings. Config_Layout copies module-level
' values into the controls on every Layout event, and setting a control's Checked or Text there
' fires the matching CheckedChanged or TextChanged handler below, which stores the value again.
' Several settings are arrays indexed by CurLine: UseAdaptiveLineBandwidth, UseTimeRules, LineRx,
' LineTx and Line24h. The handlers below therefore always read and write the line selected at that
' moment. Click handlers react to user clicks and can open dialogs, show warnings or call SaveCFG.
Option Strict Off
Option Explicit On

Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports System.ServiceProcess

Partial Public Class Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every Layout event, not only at first display, so each relayout resets the controls
    ''' to the stored values; On Error Resume Next lets a failing step be skipped while the rest
    ''' still fills in.
    ''' </summary>
    Public Sub Config_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout
        On Error Resume Next
        ' The black background is needed so the area given to MakeWindowGlass is drawn as glass;
        ' with Aero off or NoDWM set, the form keeps its normal colours.
        If IsWindowsAeroEnabled() And NoDWM = False Then
            Me.BackColor = Color.Black
            MakeWindowGlass(Me.Handle, 8, 8, 32, 40)
        End If

        SrvText.Text = SrvIp
        SrvLogin.Text = APILogin
        PassText.Text = APIPass
        ' Setting RxText here fires RxText_TextChanged, which writes the numeric text back into
        ' LineRx(CurLine).
        RxText.Text = LineRx(CurLine)
        TxText.Text = LineTx(CurLine)
        SleepGaneText.Text = SleepGane
        RefreshTimeText.Text = RefreshTime
        GroupsCheck.Checked = Not ShowGroups
        HideStopped.Checked = HideStopedUsers
        HideNotActiveCheck.Checked = HideNotActive
        LoopRefreshCheck.Checked = LoopRefresh
        BalanceAndPausa.Checked = BalancePausa
        BalanceAndStart.Checked = BalanceStart
        CheckBox22.Checked = RezervForSleeped
        UpdateCheck.Checked = CheckUpdates
        LogsSizeText.Text = MaxLogSize
        CheckBox25.Checked = KillDefSpeed
        CheckBox26.Checked = FullCardActivate
        CheckBox27.Checked = WriteLogs
        SPDMethodBox.SelectedIndex = SpeedDetectMethod
        InetCheckBox.Checked = InetCheck
        WebCards.Checked = UseWebCards
        SpdTol.Text = SpeedTolerance
        DBPath.Text = BasePath

        ' Calls the login box's LostFocus handler directly so that its handling runs on the value
        ' just loaded, before the colour test below.
        SrvLogin_LostFocus(Me, Nothing)
        ' Any login other than the fixed placeholder literal is drawn in maroon.
        If SrvLogin.Text <> "Только для ТИ v.2.0.0" Then SrvLogin.ForeColor = Color.Maroon
        If TI2 Then
            LoopRefreshCheck.Enabled = False
            LoopRefreshCheck.Checked = False
        Else
            LoopRefreshCheck.Enabled = True
        End If
        If SaveSpeed Then
            RadioButton2.Checked = True
        Else
            RadioButton1.Checked = True
        End If
        ' Stored request strings of 7 characters or fewer are not shown, so the box keeps the text
        ' it already had.
        If SpeedRequest.Length > 7 Then SpeedRequestText.Text = SpeedRequest
        If MonitorSpeedRequest.Length > 7 Then MonitorLineRequest.Text = MonitorSpeedRequest

        ' These Checked assignments fire the AdaptLineO handlers, which store the same mode back
        ' and set Panel2 and the speed request fields; a stored mode outside 1 to 3 checks none of
        ' them.
        If UseAdaptiveLineBandwidth(CurLine) = 1 Then AdaptLineO1.Checked = True
        If UseAdaptiveLineBandwidth(CurLine) = 2 Then AdaptLineO2.Checked = True
        If UseAdaptiveLineBandwidth(CurLine) = 3 Then AdaptLineO3.Checked = True
        ' Fires CheckBox9_CheckedChanged, which locks or unlocks RxText and TxText for the current
        ' line's schedule setting.
        CheckBox9.Checked = UseTimeRules(CurLine)

        HideStartCheck.Checked = HideStart
        CheckBox2.Checked = Not NotShowColumns(0)
        CheckBox10.Checked = Not NotShowColumns(1)
        CheckBox3.Checked = Not NotShowColumns(2)
        CheckBox4.Checked = Not NotShowColumns(3)
        CheckBox5.Checked = Not NotShowColumns(4)
        CheckBox6.Checked = Not NotShowColumns(5)
        CheckBox7.Checked = Not NotShowColumns(6)
        CheckBox8.Checked = Not NotShowColumns(7)
        CheckBox15.Checked = Not NotShowColumns(8)
        CheckBox16.Checked = Not NotShowColumns(9)
        CheckBox19.Checked = Not NotShowColumns(10)
        CheckBox18.Checked = Not NotShowColumns(11)
        CheckBox29.Checked = Not NotShowColumns(12)
        CheckBox28.Checked = Not NotShowColumns(13)
        DeltaText.Text = TrafficDelta
        CheckBox11.Checked = InfoForm.Visible
        HideDecimalDigits.Checked = HideDecimal
        HideUnAutorized.Checked = HideNoAutorized
        ReportCashCheck.Checked = ReportCash
        CheckBox12.Checked = MonitorSpeed
        TextBox2.Text = MonitorSpeedPeriod

        CheckBox13.Checked = SyncRASandTI
        CashReportBox.Text = CashReportText
        CheckBox23.Checked = NoSendSpeed
        CheckBox24.Checked = MinysCards

        Dim sTemp As String

        ' A Left of 0 is taken as a form not yet placed: it is centred on the primary monitor,
        ' e.g. a 600-pixel-wide form on a 1920-pixel screen gets Left = (1920 - 600) \ 2 = 660,
        ' and its height is cut to 65 pixels below Button1.
        If Me.Left = 0 Then
            Me.Left = (SystemInformation.PrimaryMonitorSize.Width - Me.Width) \ 2
            Me.Top = (SystemInformation.PrimaryMonitorSize.Height - Me.Height) \ 2
            Me.Height = Button1.Top + 65
        End If

        ' Joins the non-empty names with ", " and then drops the last two characters, e.g. {"a",
        ' "", "b"} builds "a, b, " and ends as "a, b".
        NoOFFUsersText.Text = ""
        For Each sTemp In NoOFFUsers
            If sTemp.Length > 0 Then NoOFFUsersText.Text &= sTemp & ", "
        Next
        NoOFFUsersText.Text = Mid(NoOFFUsersText.Text, 1, NoOFFUsersText.Text.Length - 2)
        NoOFFUsersText.Enabled = CheckBox13.Checked
        Label15.Enabled = CheckBox13.Checked

        ' Each group becomes an item keyed by its name, with three blank subitems: line name (1),
        ' user count (2) and weight (3).
        GroupsList.Items.Clear()
        If Not IsNothing(AllGroups) Then

            For Each sTemp In AllGroups
                If Not IsNothing(sTemp) Then
                    GroupsList.Items.Add(sTemp, sTemp, 0)
                    GroupsList.Items(GroupsList.Items.Count - 1).SubItems.Add(" ") : GroupsList.Items(GroupsList.Items.Count - 1).SubItems.Add(" ") : GroupsList.Items(GroupsList.Items.Count - 1).SubItems.Add(" ")

                    ' Group names are compared case-insensitively; for a monitored group the line
                    ' name comes from FindLineIndexFromGroup, falls back to LinesName(0) when
                    ' blank, and the count is the number of Users whose ClientGroup matches.
                    For i = 0 To MonitorGroups.Length - 1 'Перебираем все группы (логины)
                        If MonitorGroups(i).ToUpper = sTemp.ToUpper Then
                            GroupsList.Items(MonitorGroups(i)).Checked = True
                            GroupsList.Items(MonitorGroups(i)).SubItems(1).Text = LinesName(FindLineIndexFromGroup(sTemp))
                            If GroupsList.Items(MonitorGroups(i)).SubItems(1).Text = " " Or GroupsList.Items(MonitorGroups(i)).SubItems(1).Text = "" Then GroupsList.Items(MonitorGroups(i)).SubItems(1).Text = LinesName(0)
                            Dim iusers As Integer = 0
                            For j = 0 To Users.Length - 1 'Перебираем всех юзеров
                                If Users(j).ClientGroup.ToUpper = sTemp.ToUpper Then iusers += 1
                            Next
                            GroupsList.Items(GroupsList.Items.Count - 1).SubItems(2).Text = iusers
                        End If
                    Next
                End If
            Next
        ElseIf ConstMod.ConnectState = 1 Then
            Hide() : Exit Sub
        End If

        ' When no group is marked as monitored, every group is checked.
        If GroupsList.CheckedItems.Count = 0 Then For i = 0 To GroupsList.Items.Count - 1 : GroupsList.Items(i).Checked = True : Next

        CheckBox17.Checked = LimitsFromGroup

        ' Only names longer than 2 characters are listed, so CurLine must also be a valid position
        ' in this filtered list for the SelectedIndex assignment to pick the right line.
        ComboBox1.Items.Clear()
        For i = 0 To LinesName.Length - 1
            If Not IsNothing(LinesName(i)) Then
                If LinesName(i).Length > 2 Then ComboBox1.Items.Add(LinesName(i))
            End If
        Next
        ComboBox1.SelectedIndex = CurLine

        CheckBox20.Checked = ComfortSurfing
        TipsOnStart.Checked = Tips.ShowTipsOfTheDay

        CheckBox21.Checked = ViewMode
        SrvText.Select()

        'Устанавливаем "Веса" групп
        For i = 0 To GroupsWeight.GetLongLength(1) - 1
            For j = 0 To GroupsList.Items.Count - 1
                If GroupsList.Items(j).Text.ToUpper = GroupsWeight(0, i).ToUpper Then GroupsList.Items(j).SubItems(3).Text = GroupsWeight(1, i) : Exit For
            Next
        Next

        ' Any group still holding the blank placeholder, or other non-numeric text, gets the
        ' default weight 1.
        For i = 0 To GroupsList.Items.Count - 1
            If Not IsNumeric(GroupsList.Items(i).SubItems(3).Text) Then GroupsList.Items(i).SubItems(3).Text = 1
        Next

        ' The allowed-character arrays are shown as one string with no separator.
        LoginsChars.Text = Join(CharsToLogin, "")
        PasswordsChars.Text = Join(CharsToPass, "")

        ' When Затык is set, the checkbox is cleared without querying services; otherwise it
        ' reflects whether a local service with exactly this display name is installed.
        If Затык Then
            CheckBox14.Checked = False
        Else
            Dim ServicesList() As ServiceController = ServiceController.GetServices()
            Dim ServiceFound As Boolean = False
            For Each Service In ServicesList
                If Service.DisplayName = "TI speed Director" Then
                    CheckBox14.Checked = True
                    ServiceFound = True
                    Exit For
                End If
            Next
            If Not ServiceFound Then CheckBox14.Checked = False
        End If

        ' TrackBar1.Value raises an error when LocalK is outside the bar's range, and On Error
        ' Resume Next then moves on, so LocText shows the value the bar actually holds.
        TrackBar1.Value = LocalK
        LocText.Text = TrackBar1.Value
        BackUP.Checked = UseCFGbackup
        Aback.Checked = ArchiveBackup
        ' Changes the stored setting itself, not only the checkbox: balancing is switched off when
        ' fewer than 2 lines exist.
        If LinesNum < 2 Then BalancePower = False
        BalanceCheck.Checked = BalancePower

        MTEnableCheck.Checked = UseMikroTik
        MTSrvLogin.Text = MikroTikLogin
        MTSrvText.Text = MikroTikSrvIP
        MTSrvPass.Text = MikroTikPass
        MTUseSyncClients.Checked = UseMikroTikSync
        SyncAlg.SelectedIndex = MTSyncAlg
        MTControlSpeedCheck.Checked = MikroTikControlSpeed

        MTGroup.Items.Clear()
        ' The leading blank entry stands for no group; FindString selects the first entry starting
        ' with GroupToMTusers.
        MTGroup.Items.Add(" ")
        For i = 0 To AllGroups.Length - 1
            MTGroup.Items.Add(AllGroups(i))
        Next
        MTGroup.SelectedIndex = MTGroup.FindString(GroupToMTusers)


        ' The activation control is shown only without MTKey, and the licence panel only with it.
        ActMT.Visible = Not MTKey
        MTSrvPort.Text = MTPort
        NeedMTReconnect = False ' the fields now hold the saved settings; filling them in one by one is no edit

        Label47.Text = MT_USR_LIM
        ' Label48 is moved to sit right after Label47, whose width follows the new limit text.
        Label48.Left = Label47.Left + Label47.Width
        If MT_USR_LIM > 999 Then GetNewMTLicense.Visible = False Else GetNewMTLicense.Visible = True
        MTLicPanel.Visible = MTKey
    End Sub

    Private Sub SrvText_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SrvText.GotFocus
        ' sender is late-bound under Option Strict Off; selecting the whole text on focus lets
        ' typing replace the old value, and the next five handlers do the same for their boxes.
        sender.selectall()
    End Sub

    Private Sub PassText_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PassText.GotFocus
        sender.selectall()
    End Sub

    Private Sub TxText_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxText.GotFocus
        sender.selectall()
    End Sub

    Private Sub RxText_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RxText.GotFocus
        sender.selectall()
    End Sub

    Private Sub SleepGaneText_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SleepGaneText.GotFocus
        sender.selectall()

    End Sub

    Private Sub RefreshTimeText_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RefreshTimeText.GotFocus
        sender.selectall()

    End Sub

    Private Sub Config_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

    End Sub

    ''' <summary>
    ''' Mode 3 enables the speed request fields, stores 3 for the current line and clears CheckBox9,
    ''' whose CheckedChanged then unlocks RxText and TxText and turns schedules off; unchecking only
    ''' disables the fields and leaves Panel2 to the option that takes over.
    ''' </summary>
    Private Sub AdaptLineO3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AdaptLineO3.CheckedChanged
        If AdaptLineO3.Checked Then
            SpeedRequestText.Enabled = True
            SpeedLBL.Enabled = True
            Panel2.Visible = True
            UseAdaptiveLineBandwidth(CurLine) = 3
            CheckBox9.Checked = False
        Else
            SpeedRequestText.Enabled = False
            SpeedLBL.Enabled = False
        End If
    End Sub


    Private Sub AdaptLineO3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AdaptLineO3.Click
        If AdaptLineO3.Checked _
        And SrvText.Text <> "127.0.0.1" _
        And SrvText.Text.ToUpper <> "LOCALHOST" Then
            MsgBox("Для корректного замера скорости рекомендуется запускать программу с сервера!", vbInformation)
        End If
    End Sub

    Private Sub AdaptLineO1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AdaptLineO1.CheckedChanged
        ' Mode 1 hides Panel2 and stores 1; when this option is unchecked, Panel2 is shown again.
        If AdaptLineO1.Checked Then Panel2.Visible = False : UseAdaptiveLineBandwidth(CurLine) = 1 Else Panel2.Visible = True

    End Sub

    Private Sub CheckBox9_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox9.CheckedChanged

        ' While schedules are on, RxText and TxText are read-only and RxText_KeyDown explains why
        ' on each key press; the flag is stored per line in UseTimeRules(CurLine).
        If CheckBox9.Checked Then
            RxText.ReadOnly = True : TxText.ReadOnly = True
        Else
            RxText.ReadOnly = False : TxText.ReadOnly = False
        End If
        UseTimeRules(CurLine) = CheckBox9.Checked

        If CheckBox9.Checked Then CheckBox9.BackColor = Color.OrangeRed Else CheckBox9.BackColor = SystemColors.ControlDark
    End Sub

    Private Sub RxText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RxText.KeyDown
        If RxText.ReadOnly Then MsgBox("У вас включено изменение ширины канала по расписанию" & vbNewLine & "Чтобы изменить ширину канала воспользуйтесь вкладкой ""Замер""", vbInformation)
    End Sub

    Private Sub RxText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RxText.TextChanged
        On Error Resume Next
        ' Int truncates, so "12.7" stores 12; non-numeric text leaves LineRx unchanged.
        If IsNumeric(RxText.Text) Then LineRx(CurLine) = Int(RxText.Text)
        CheckInt(sender)
    End Sub

    ''' <summary>
    ''' Fires on a click, after Checked has already changed; only a check opens the schedule dialog,
    ''' while an uncheck just keeps the CheckedChanged effects.
    ''' </summary>
    Public Sub CheckBox9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox9.Click
        On Error Resume Next
        If sender.Checked Then
            TimeAndSpeed.Text = "Скорость и время"

            ' Fills all 24 hours of the current line's schedule, using the line's current Rx and
            ' Tx values for any empty hour; the subitems are added and then set by index, so
            ' columns 1 and 2 show the values even if they already existed.
            For i = 0 To 23
                If Line24h(CurLine, 0, i) = "" Then Line24h(CurLine, 0, i) = LineRx(CurLine)
                If Line24h(CurLine, 1, i) = "" Then Line24h(CurLine, 1, i) = LineTx(CurLine)
                TimeAndSpeed.UsrList.Items(i).SubItems.Add(Line24h(CurLine, 0, i)) : TimeAndSpeed.UsrList.Items(i).SubItems.Add(Line24h(CurLine, 1, i))
                TimeAndSpeed.UsrList.Items(i).SubItems(1).Text = Line24h(CurLine, 0, i) : TimeAndSpeed.UsrList.Items(i).SubItems(2).Text = Line24h(CurLine, 1, i)
                TimeAndSpeed.UsrList.Items(i).Selected = False
            Next
            ' Columns 3 and 4 are collapsed to zero width in this use of the dialog.
            TimeAndSpeed.UsrList.Columns(3).Width = 0 : TimeAndSpeed.UsrList.Columns(4).Width = 0

            TimeAndSpeed.InitMe(False)

            ' Cancelling clears CheckBox9 and so turns schedules off again; confirming loads the
            ' current hour's values, e.g. at 14:30 entry 14, and RxText's change is written into
            ' LineRx.
            If TimeAndSpeed.ShowDialog <> DialogResult.OK Then
                CheckBox9.Checked = False
            Else
                RxText.Text = Line24h(CurLine, 0, DateTime.Now.Hour)
                TxText.Text = Line24h(CurLine, 1, DateTime.Now.Hour)
            End If
        End If

    End Sub

    Private Sub AdaptLineO2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AdaptLineO2.CheckedChanged
        ' Mode 2 shows Panel2, stores 2 and turns the current line's schedule off through
        ' CheckBox9.
        If AdaptLineO2.Checked Then Panel2.Visible = True : UseAdaptiveLineBandwidth(CurLine) = 2 : CheckBox9.Checked = False

    End Sub

    Private Sub GroupBox4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' The delta box and its labels are usable only while RadioButton2 is selected, which the
        ' layout code chooses when SaveSpeed is set.
        If RadioButton1.Checked Then DeltaText.Enabled = False : Label9.Enabled = False : Label10.Enabled = False
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked Then DeltaText.Enabled = True : Label9.Enabled = True : Label10.Enabled = True
    End Sub

    Private Sub TabPage1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage1.Click

    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        On Error Resume Next
        ' Integer division by 60: "150" shows 2.
        If IsNumeric(TextBox2.Text) Then Label13.Text = "мин. = " & CInt(TextBox2.Text) \ 60 & " часа(ов)"
    End Sub


    Private Sub SpdList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CheckBox13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox13.CheckedChanged
        NoOFFUsersText.Enabled = CheckBox13.Checked
        Label15.Enabled = CheckBox13.Checked
    End Sub

    Private Sub CheckBox13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox13.Click
        ' When Затычка("", False) returns True, the option is refused; clearing Checked fires
        ' CheckedChanged, which disables the list again.
        If Затычка("", False) Then CheckBox13.Checked = False : Return
        If CheckBox13.Checked Then


            ' Adds the current Windows user name unless the list already contains it. Contains is
            ' a case-insensitive substring test, so a name found inside a longer entry counts as
            ' present.
            Dim sTemp As String = Environment.UserName
            If Not NoOFFUsersText.Text.ToUpper.Contains(sTemp.ToUpper) Then
                Dim mem As String = ""
                ' A comma is inserted only when the list is non-empty and does not already end in
                ' one, e.g. "a, b" becomes "a, b, name", "a," becomes "a, name" and an empty list
                ' becomes just "name".
                NoOFFUsersText.Text = NoOFFUsersText.Text.TrimEnd(" "c)
                If NoOFFUsersText.Text.Length > 0 AndAlso NoOFFUsersText.Text.Chars(NoOFFUsersText.Text.Length - 1) <> "," Then mem = ","
                NoOFFUsersText.Text += mem & " " & sTemp
                NoOFFUsersText.Text = NoOFFUsersText.Text.Trim(" "c)
            End If 'NoOFFUsersText.Text.ToUpper.Contains

            ' The loopback warning is shown once; Exclam1 is set and saved at once through
            ' SaveCFG(False) so it is not shown again.
            If SrvText.Text.Trim(" "c) <> "127.0.0.1" And SrvText.Text.ToUpper.Trim(" "c) <> "LOCALHOST" And Not Exclam1 Then
                MsgBox("Внимание, данная опция будет работать ТОЛЬКО в случае запуска программы с сервера!", vbInformation) : Exclam1 = True : SaveCFG(False)
            End If
        End If 'CheckBox13.Checked

    End Sub ' CheckBox13_Click

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error Resume Next
        ' Checks every group; Button3 below clears them all.
        For i = 0 To GroupsList.Items.Count - 1
            GroupsList.Items(i).Checked = True
        Next

    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click

        On Error Resume Next
        For i = 0 To GroupsList.Items.Count - 1
            GroupsList.Items(i).Checked = False
        Next

    End Sub

    Private Sub GroupsList_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles GroupsList.ColumnClick

        On Error Resume Next
        'Присоединение объявления для сортировки по колонкам
        If GroupsList.Sorting = System.Windows.Forms.SortOrder.Ascending Then
            GroupsList.Sorting = System.Windows.Forms.SortOrder.Descending
        Else
            GroupsList.Sorting = System.Windows.Forms.SortOrder.Ascending
        End If

        GroupsList.Sort() : GroupsList.ListViewItemSorter = New ListViewItemComparer(e.Column, GroupsList.Sorting)
    End Sub

    Private Sub GroupsList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GroupsList.KeyDown
        ' Enter runs the same code as the channel menu item, passing Nothing for the event
        ' arguments.
        If e.KeyCode = Keys.Enter Then ВыбратьКаналToolStripMenuItem_Click(Me, Nothing)
    End Sub

    Private Sub GroupsList_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GroupsList.MouseUp

    End Sub

    Private Sub GroupsList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupsList.SelectedIndexChanged

    End Sub

    Private Sub Config_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged


    End Sub

    Private Sub RadioButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.Click
        On Error Resume Next
        ' When Затычка("", False) returns True, choosing this mode starts a timed demo, and
        ' EconomDEMOStart records the moment it began.
        If Затычка("", False) Then
            MsgBox("Демонстрация ""Экономичного режима"" будет длиться 60 минут", vbInformation)
            EconomDEMOStart = Date.Now
        End If

    End Sub

End Class
