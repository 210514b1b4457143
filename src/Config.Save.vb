' Saves the settings dialog and reports the program's autostart state. The save button first
' validates numeric fields and the channel assigned to each group, leaving on the first bad value
' with the offending control focused. It then copies the controls into shared settings and
' rebuilds derived arrays: monitored groups, group-to-line pairs, group weights, group costs and
' login/password character sets. Next it applies column widths, timer interval and group removal
' to the main form, calls SaveCFG, may start a connection, and closes. On activation, three Run
' registry values are read to decide whether CheckBox1 shows autostart.
Imports System.Math
Partial Public Class Config
    Inherits System.Windows.Forms.Form

    Public Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Any runtime error skips to the next statement instead of aborting, so a failed
        ' conversion or control access lets the rest of the save continue.
        On Error Resume Next
        ' Each validation block below puts the user on the right tab, selects the bad text and
        ' exits before any setting is written. Invalid input therefore never leaves the settings
        ' partly saved.
        If Not IsNumeric(RefreshTimeText.Text) Then
            TabControl1.SelectTab(0)
            RefreshTimeText.Select()
            RefreshTimeText.SelectAll()
            MsgBox("Период обновления должен быть числом", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Int floors the parsed number: "750.9" gives 750 and passes, while "499.9" gives 499 and
        ' is rejected.
        If Int(RefreshTimeText.Text) < 500 Then
            RefreshTimeText.Select()
            RefreshTimeText.SelectAll()
            MsgBox("Период обновления должен быть > 500 мс.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Not IsNumeric(RxText.Text) Then
            TabControl1.SelectTab(0)
            TabControl2.SelectTab(0)
            RxText.Select()
            RxText.SelectAll()

            MsgBox("Скорость должна быть числом", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Because Int floors, "-0.5" becomes -1 and is rejected here, while "0" is accepted.
        If Int(RxText.Text) < 0 Then
            TabControl1.SelectTab(0)
            TabControl2.SelectTab(0)
            RxText.Select()
            RxText.SelectAll()

            MsgBox("Скорость должна быть положительным числом", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Not IsNumeric(TxText.Text) Then
            TabControl1.SelectTab(0)
            TabControl2.SelectTab(0)
            TxText.Select()
            TxText.SelectAll()

            MsgBox("Скорость должна быть числом", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Int(TxText.Text) < 0 Then
            TabControl1.SelectTab(0)
            TabControl2.SelectTab(0)
            TxText.Select()
            TxText.SelectAll()

            MsgBox("Скорость должна быть положительным числом", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Not IsNumeric(SleepGaneText.Text) Then
            TabControl1.SelectTab(0)
            TabControl2.SelectTab(0)
            SleepGaneText.Select()
            SleepGaneText.SelectAll()

            MsgBox("Порог сна должен быть числом", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Int(SleepGaneText.Text) < 0 Then
            TabControl1.SelectTab(0)
            TabControl2.SelectTab(0)
            SleepGaneText.Select()
            SleepGaneText.SelectAll()

            MsgBox("Порог сна должен быть положительным числом", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Not IsNumeric(DeltaText.Text) Then
            TabControl1.SelectTab(0)
            DeltaText.Select()
            DeltaText.SelectAll()

            MsgBox("Дельта должна быть числом", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Int(SleepGaneText.Text) <= 5 Then
            TabControl1.SelectTab(0)
            TabControl2.SelectTab(0)
            SleepGaneText.Select()
            SleepGaneText.SelectAll()

            MsgBox("Порог сна должен быть больше 5 килобит", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Not IsNumeric(MTSrvPort.Text) Then
            TabControl1.SelectTab(5)
            MTSrvPort.Select()
            MTSrvPort.SelectAll()
            MsgBox("Порт должен быть числом!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Not IsNumeric(SpdTol.Text) Then
            TabControl1.SelectTab(0)
            SpdTol.Select()
            SpdTol.SelectAll()
            MsgBox("Введите число!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Sign is dropped: "-2.5" is stored as 2.5.
        SpeedTolerance = Abs(CSng(SpdTol.Text))

        ' A group whose channel text is under 3 characters is first reset to the first line name.
        ' Any channel that ComboBox1 does not list exactly stops the save with that row selected
        ' and scrolled into view.
        For s = 0 To GroupsList.Items.Count - 1 'Проверяем соотв. каналов
            If GroupsList.Items(s).SubItems(1).Text.Length < 3 Then GroupsList.Items(s).SubItems(1).Text = LinesName(0)
            Dim LName As String = ""
            Dim LNum As Integer = -1
            LName = GroupsList.Items(s).SubItems(1).Text
            LNum = ComboBox1.FindStringExact(LName)
            If LNum = -1 Then 'Не найден
                TabControl1.SelectTab(2)
                GroupsList.Select()
                GroupsList.Items(s).Selected = True
                GroupsList.Items(s).Focused = True
                GroupsList.Items(s).EnsureVisible()

                MsgBox("Канал " + Chr(34) + LName + Chr(34) + " не существует!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        Next
        Dim aX As Boolean = False
        ' A Nothing SrvIp falls straight through to Pr. An empty SrvIp with a newly typed server
        ' also goes to Pr. Any other case skips the main-window fade-in.
        If Not IsNothing(SrvIp) Then
            If SrvIp = "" And SrvText.Text <> "" Then
                GoTo Pr
            Else
                GoTo Otyo
            End If
        End If
Pr:
        MainFRM.Opacity = 0.05
        MainFRM.Show()
        AppActivate(MainFRM.Text)
        ' Fades the main window from almost transparent to opaque in steps of 0.05 with 10 ms
        ' pauses. DoEvents lets it repaint between steps.
        For Op As Single = 0.05 To 1.05 Step 0.05
            MainFRM.Opacity = Op
            Application.DoEvents()
            System.Threading.Thread.Sleep(10)
        Next
        aX = True

Otyo:
        SrvIp = SrvText.Text
        APILogin = SrvLogin.Text
        APIPass = PassText.Text

        ' Only the currently selected line gets the new receive/transmit values. Other lines keep
        ' theirs.
        LineRx(CurLine) = Int(RxText.Text)
        LineTx(CurLine) = Int(TxText.Text)

        SleepGane = Int(SleepGaneText.Text)
        RefreshTime = Int(RefreshTimeText.Text)
        ShowGroups = Not GroupsCheck.Checked
        HideStopedUsers = HideStopped.Checked
        SpeedRequest = SpeedRequestText.Text
        HideNotActive = HideNotActiveCheck.Checked

        TrafficDelta = Int(DeltaText.Text)
        HideNoAutorized = HideUnAutorized.Checked
        HideDecimal = HideDecimalDigits.Checked
        ReportCash = ReportCashCheck.Checked
        LoopRefresh = LoopRefreshCheck.Checked
        RezervForSleeped = CheckBox22.Checked
        CheckUpdates = UpdateCheck.Checked
        NoSendSpeed = CheckBox23.Checked
        MinysCards = CheckBox24.Checked
        WriteLogs = CheckBox27.Checked
        ' A non-numeric log size shows a warning but does not stop the save; MaxLogSize simply
        ' keeps its previous value.
        If Not IsNumeric(LogsSizeText.Text) Then MsgBox("Неверное число!", MsgBoxStyle.Exclamation) : LogsSizeText.Select() : LogsSizeText.SelectAll() Else MaxLogSize = LogsSizeText.Text
        KillDefSpeed = CheckBox25.Checked
        FullCardActivate = CheckBox26.Checked
        SpeedDetectMethod = SPDMethodBox.SelectedIndex
        InetCheck = InetCheckBox.Checked
        UseWebCards = WebCards.Checked

        BasePath = DBPath.Text

        ' The cash report text is taken only when longer than 7 characters. Otherwise the previous
        ' value stays.
        If CashReportBox.Text.Length > 7 Then CashReportText = CashReportBox.Text
        ' Informer visibility, its menu caption and its repositioning all follow CheckBox11.
        ' GoToPosition runs only when the informer is shown.
        InfoForm.Visible = CheckBox11.Checked
        If CheckBox11.Checked Then
            MainFRM.ИнформерToolStripMenuItem.Text = "Выкл. инф."
        Else
            MainFRM.ИнформерToolStripMenuItem.Text = "Вкл. инф."
        End If
        If CheckBox11.Checked Then InfoForm.GoToPosition()

        ' When none of the three options is checked, the current line keeps its previous mode
        ' value.
        If AdaptLineO1.Checked Then UseAdaptiveLineBandwidth(CurLine) = 1
        If AdaptLineO2.Checked Then UseAdaptiveLineBandwidth(CurLine) = 2
        If AdaptLineO3.Checked Then UseAdaptiveLineBandwidth(CurLine) = 3

        HideStart = HideStartCheck.Checked
        If RadioButton1.Checked Then SaveSpeed = False Else SaveSpeed = True

        SyncRASandTI = CheckBox13.Checked

        ' Each entry is True when the matching column is to be hidden; the checkbox-to-index
        ' mapping is not in numeric order.
        NotShowColumns(0) = Not CheckBox2.Checked
        NotShowColumns(1) = Not CheckBox10.Checked
        NotShowColumns(2) = Not CheckBox3.Checked
        NotShowColumns(3) = Not CheckBox4.Checked
        NotShowColumns(4) = Not CheckBox5.Checked
        NotShowColumns(5) = Not CheckBox6.Checked
        NotShowColumns(6) = Not CheckBox7.Checked
        NotShowColumns(7) = Not CheckBox8.Checked
        NotShowColumns(8) = Not CheckBox15.Checked
        NotShowColumns(9) = Not CheckBox16.Checked
        NotShowColumns(10) = Not CheckBox19.Checked
        NotShowColumns(11) = Not CheckBox18.Checked
        NotShowColumns(12) = Not CheckBox29.Checked
        NotShowColumns(13) = Not CheckBox28.Checked
        ' NotChange is held True only while the widths below are set by code. A width of 0 hides a
        ' column. A hidden column coming back is given 90, but a visible column keeps any width
        ' the user set.
        NotChange = True
        For i As Integer = 0 To MainFRM.UsrList.Columns.Count - 1
            If NotShowColumns(i) = True Then
                MainFRM.UsrList.Columns(i).Width = 0
            Else
                If MainFRM.UsrList.Columns(i).Width = 0 Then MainFRM.UsrList.Columns(i).Width = 90
            End If
        Next
        NotChange = False

        ' Splits the comma list and trims each part, so "a, b ,c" becomes "a", "b", "c".
        NoOFFUsers = Split(NoOFFUsersText.Text, ",") 'Скрываем не использующих интернет.

        For s = 0 To NoOFFUsers.Length - 1
            NoOFFUsers(s) = Trim(NoOFFUsers(s))
        Next

        Dim LastLine As Integer

        LastLine = ComboBox1.Items.Count - 1

        ' LinesName keeps its size. With 3 channels and 5 slots, slots 0 to 2 get the channel
        ' names and slots 3 and 4 are cleared.
        For s = 0 To LinesName.Length - 1
            If s <= LastLine Then
                LinesName(s) = ComboBox1.Items(s).ToString
            Else
                LinesName(s) = ""
            End If
        Next

        LinesNum = ComboBox1.Items.Count

        ' Checked groups are monitored when any are checked. Otherwise every group in the list is
        ' monitored.
        If GroupsList.CheckedItems.Count > 0 Then
            ReDim MonitorGroups(GroupsList.CheckedItems.Count - 1)
            For s = 0 To GroupsList.CheckedItems.Count - 1
                MonitorGroups(s) = GroupsList.CheckedItems(s).Text
            Next
        Else
            ReDim MonitorGroups(GroupsList.Items.Count - 1)
            For s = 0 To GroupsList.Items.Count - 1
                MonitorGroups(s) = GroupsList.Items(s).Text
            Next
        End If

        ' Row 0 holds the group name and row 1 its line. A line text of 2 characters or fewer
        ' falls back to the first line name.
        ReDim MGroupsToLines(1, MonitorGroups.Length - 1)
        For s = 0 To MonitorGroups.Length - 1
            Dim GItem As ListViewItem = GroupsList.Items(s)
            If GroupsList.CheckedItems.Count > 0 Then GItem = GroupsList.CheckedItems(s)
            MGroupsToLines(0, s) = GItem.SubItems(0).Text
            If GItem.SubItems(1).Text.Length > 2 Then
                MGroupsToLines(1, s) = GItem.SubItems(1).Text
            Else
                MGroupsToLines(1, s) = LinesName(0)
            End If
        Next

        MonitorSpeed = CheckBox12.Checked
        MonitorSpeedRequest = MonitorLineRequest.Text
        MonitorSpeedPeriod = Int(TextBox2.Text)
        LimitsFromGroup = CheckBox17.Checked

        ReDim GroupsWeight(1, AllGroups.Length - 1)
        For s = 0 To GroupsList.Items.Count - 1
            GroupsWeight(0, s) = GroupsList.Items(s).Text
            GroupsWeight(1, s) = GroupsList.Items(s).SubItems(3).Text
        Next

        ' Builds a new cost list in MonitorGroups order, reading costs from the old GroupsCash
        ' before it is replaced. Known groups keep their cost, new ones get "0", and groups no
        ' longer monitored drop out.
        Dim GM As New List(Of GroupsMoney)
        Dim GNum As Integer

        For Each G As String In MonitorGroups
            GNum = FindGroupINDinMoney(G)
            If GNum > -1 Then ' Группа уже есть
                GM.Add(New GroupsMoney(G, GroupsCash(GNum).Cost))
            Else
                GM.Add(New GroupsMoney(G, "0"))
            End If
        Next
        GroupsCash = GM

        ' Sorting comes after all index-based reads of GroupsList above, since it reorders the
        ' items those reads relied on.
        GroupsList.Sort()

        ' StartAfterConfig is cleared once a server address longer than 3 characters and a
        ' password are both present.
        If StartAfterConfig And SrvIp.Length > 3 And APIPass <> "" Then
            StartAfterConfig = False
        End If

        BalancePausa = BalanceAndPausa.Checked
        BalanceStart = BalanceAndStart.Checked
        RefreshCount = 29
        ' The timer interval is clamped to 500 through 9999 ms, so 12000 becomes 9999.
        If RefreshTime < 500 Then RefreshTime = 500
        If RefreshTime > 9999 Then RefreshTime = 9999
        MainFRM.RefTimer.Interval = RefreshTime

        ' Walks backwards so removing a group does not shift the indexes still to be visited.
        ' Names are compared case-insensitively, and GoTo Fnd skips removal for groups still
        ' monitored.
        For q = MainFRM.UsrList.Groups.Count - 1 To 0 Step -1
            For b = 0 To MonitorGroups.Length - 1
                If MonitorGroups(b).ToUpper = MainFRM.UsrList.Groups(q).Name.ToUpper Then GoTo Fnd
            Next
            MainFRM.UsrList.Groups.Remove(MainFRM.UsrList.Groups(q)) ' Если непопало. то долой
Fnd:
        Next

        ComfortSurfing = CheckBox20.Checked
        ShowTipsOfTheDay = TipsOnStart.Checked

        LocalK = TrackBar1.Value
        ViewMode = CheckBox21.Checked

        ' Spaces are stripped before the text is copied character by character. Empty text gives a
        ' zero-length array and the copy loops do not run.
        LoginsChars.Text = LoginsChars.Text.Replace(" ", "")
        PasswordsChars.Text = PasswordsChars.Text.Replace(" ", "")

        ReDim CharsToLogin(LoginsChars.Text.Length - 1)
        ReDim CharsToPass(PasswordsChars.Text.Length - 1)

        For x = 0 To LoginsChars.Text.Length - 1
            CharsToLogin(x) = LoginsChars.Text(x)
        Next

        For x = 0 To PasswordsChars.Text.Length - 1
            CharsToPass(x) = PasswordsChars.Text(x)
        Next

        UseCFGbackup = BackUP.Checked
        ArchiveBackup = Aback.Checked

        BalancePower = BalanceCheck.Checked

        'MikroTik
        UseMikroTik = MTEnableCheck.Checked
        MikroTikLogin = MTSrvLogin.Text
        MikroTikSrvIP = MTSrvText.Text
        MikroTikPass = MTSrvPass.Text
        UseMikroTikSync = MTUseSyncClients.Checked
        MTSyncAlg = SyncAlg.SelectedIndex
        MikroTikControlSpeed = MTControlSpeedCheck.Checked
        GroupToMTusers = MTGroup.Text
        MTPort = MTSrvPort.Text

        ' A pending reconnect is turned into a disconnected state here, and the request flag is
        ' cleared.
        If NeedMTReconnect = True Then
            PrevMT_State = False
            MT_Connected = False
            NeedMTReconnect = False
        End If

        ' Persists only after every shared setting above has been assigned.
        SaveCFG(False)

        If MainFRM.Visible Then
            MainFRM.Form1_Resize(Me, Nothing)
        End If

        ' Connects after saving only if a server is set, the connection is below Ok and
        ' SaveAndNoConnect is False.
        If SrvIp <> "" And ConnectState < ConnState.Ok And SaveAndNoConnect = False Then
            MainFRM.ConnectButton_Click(MainFRM, Nothing)
        End If

        ' Closing happens only after a full pass; every validation failure above exits with the
        ' dialog still open.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Ticks CheckBox1 when the Run entry for the current mode (view, lister or normal) contains
    ''' this executable's path, compared case-insensitively. Each match exits at once. A missing
    ''' value clears the box and the next entry is checked, except for the normal-mode entry, where
    ''' a missing value ends the check.
    ''' </summary>
    Private Sub Config_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        On Error Resume Next
        Dim vls As String
        Dim ListerRunCommand As String
        ' GetValue returns the supplied default, Nothing, when the named value is absent. Each
        ' IsNothing test below depends on this.
        vls = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\Microsoft\Windows\CurrentVersion\Run\", "TI speed Director (in ViewMode)", Nothing)
        ListerRunCommand = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\Microsoft\Windows\CurrentVersion\Run\", "TI speed Director (in ServiceListerMode)", Nothing)

        Dim flstd As String
        flstd = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\Microsoft\Windows\CurrentVersion\Run\", "TI speed Director (in NormalMode)", Nothing)

        If IsNothing(vls) Then
            CheckBox1.Checked = False
        Else
            If ViewMode = True And vls.ToUpper.Contains(Application.ExecutablePath.ToUpper) Then
                CheckBox1.Checked = True
                Exit Sub
            End If
        End If

        If IsNothing(ListerRunCommand) Then
            CheckBox1.Checked = False
        Else

            If IamaSVSlister = True And ListerRunCommand.ToUpper.Contains(Application.ExecutablePath.ToUpper) Then
                CheckBox1.Checked = True
                Exit Sub
            End If
        End If

        If IsNothing(flstd) Then
            CheckBox1.Checked = False
            Exit Sub
        End If

        ' The normal-mode entry counts only when the program is in none of the view, lister or
        ' service modes.
        If ViewMode = False And IamaSVSlister = False And IamaService = False Then
            If flstd.ToUpper.Contains(Application.ExecutablePath.ToUpper) Then CheckBox1.Checked = True
        End If
    End Sub
End Class
