' The settings window opened as the main window's menu opens it, in a temporary
' ConfPath with one group and one channel; message boxes are answered with TestEnv.Answer.
Public Class ConfigTests

    Public Sub New()
        TestEnv.Reset()
        AllGroups = {"Офис"} : MonitorGroups = {"Офис"} : Users = {} : GroupsWeight = New String(,) {{"Офис"}, {"1"}}
        LinesName(0) = "Основной"
    End Sub

    Private Shared Function Open() As Config
        Dim F As Config = Global.IxsaVik.My.MyProject.Forms.Config
        F.Show()
        Return F
    End Function

    ' Opening and OK leave the router link alone; an edited router field makes OK reconnect.
    <Fact>
    Public Sub MikroTikFieldEditMakesOkReconnect()
        MT_Connected = True
        Open().Button1.PerformClick()
        Assert.True(MT_Connected)
        Dim F As Config = Open()
        F.MTSrvText.Text = "127.0.0.1"
        F.Button1.PerformClick()
        Assert.False(MT_Connected)
        Assert.Equal("127.0.0.1", MikroTikSrvIP)
    End Sub

    ' BackUP enables Aback; OK's save keeps the day's copy of the previous file, which
    ' RestoreBackup (Button14) puts back, reads and shows.
    <Fact>
    Public Sub DailyBackupIsKeptAndRestored()
        RefreshTime = 3000 : Sys.SaveCFG()
        Dim F As Config = Open()
        Click(F.BackUP)
        Assert.True(F.Aback.Enabled)
        F.RefreshTimeText.Text = "4000"
        F.Button1.PerformClick()
        Assert.Equal(4000, RefreshTime)
        Dim Bak As String = Directory.GetFiles(Path.Combine(ConfPath, "Backup")).Single
        F = Open()
        Answer(Sub(m) m.DialogResult = DialogResult.OK)
        F.RestoreBackup(Bak)
        Assert.Equal(3000, RefreshTime)
        Assert.Equal("3000", F.RefreshTimeText.Text)
        F.Close()
    End Sub

    ' Two channels added (Enter in ComboBox1), one deleted (Button11), a switch back to the first
    ' before its speed is typed: OK saves the names and each channel's speed.
    <Fact>
    Public Sub ChannelsAddedDeletedAndSwitchedAreSaved()
        Dim F As Config = Open()
        Dim KeyDown = GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Answer(Enumerable.Repeat(Of Action(Of Form))(Sub(m) m.DialogResult = DialogResult.Yes, 5).ToArray)
        UseAdaptiveLineBandwidth(0) = 3
        For Each Name As String In {"Основ", "Запас"}
            F.ComboBox1.Text = Name
            KeyDown.Invoke(F.ComboBox1, {New KeyEventArgs(Keys.Enter)})
        Next
        ' "Основ" begins "Основной", whose mode stays its own.
        Assert.Equal(3, UseAdaptiveLineBandwidth(0))
        F.ComboBox1.Text = "Запас"
        F.Button11.PerformClick()
        F.ComboBox1.SelectedIndex = 0
        F.RxText.Text = "1024"
        F.Button1.PerformClick()
        LinesName = New String(19) {} : LineRx(0) = 0 : LineRx(1) = 0
        Sys.ReadCFG()
        Assert.Equal({"Основной", "Основ", ""}, LinesName.Take(3).ToArray)
        Assert.Equal({1024, 0}, LineRx.Take(2).ToArray)
    End Sub

    ' A fresh copy's first OK passes the window's own checks; the new-cards dialog starts from
    ' the designer's values.
    <Fact>
    Public Sub FreshDefaultsPassOkAndFillTheNewCardsDialog()
        Answer(Sub(m) m.Close())
        Dim F As Config = Open()
        F.Button1.PerformClick()
        Assert.False(F.Visible)
        Dim C As CreateCards = Global.IxsaVik.My.MyProject.Forms.CreateCards
        C.Show()
        Assert.Equal({"1", "100", "Рублей", "8", "12"}, {C.CardsN.Text, C.ParN.Text, C.CashNameCombo.Text, C.LoginLen.Text, C.PassLen.Text})
        C.Close()
    End Sub

    ' Channels A 5000, B 4000, C 777: B deleted, C keeps 777 after OK and a new read.
    <Fact>
    Public Sub DeletedChannelTakesItsWidthAlong()
        LinesName(1) = "Резерв" : LinesName(2) = "Запас" : LinesNum = 3
        LineRx(0) = 5000 : LineRx(1) = 4000 : LineRx(2) = 777
        Dim F As Config = Open()
        F.ComboBox1.SelectedIndex = 1
        Answer(Sub(m) m.DialogResult = DialogResult.Yes)
        F.Button11.PerformClick()
        Assert.Equal({"Основной", "Запас", ""}, LinesName.Take(3).ToArray)
        Assert.Equal(2, LinesNum)
        F.Button1.PerformClick()
        LineRx(1) = 0 : Sys.ReadCFG()
        Assert.Equal({"Основной", "Запас", ""}, LinesName.Take(3).ToArray)
        Assert.Equal({5000, 777}, LineRx.Take(2).ToArray)
    End Sub

    ' "Абон. плата" sets the fee of the selected group; with none selected it asks nothing.
    <Fact>
    Public Sub FeeIsSetForTheSelectedGroupOnly()
        GroupsCash = New List(Of GroupsMoney) From {New GroupsMoney("Гости", "100")}
        Dim F As Config = Open()
        Dim Asked As Integer = 0
        Dim Fee As Action(Of Form) = Sub(m)
                                         Asked += 1
                                         m.Controls.OfType(Of TextBox).Single.Text = "250"
                                         m.AcceptButton.PerformClick()
                                     End Sub
        Answer(Fee, Fee)
        F.АбонПлатаToolStripMenuItem.PerformClick()
        F.TabControl1.SelectedTab = F.TabPage4
        F.GroupsList.Items(0).Selected = True
        F.АбонПлатаToolStripMenuItem.PerformClick()
        Assert.Equal(1, Asked)
        Assert.Equal({"100", "250"}, GroupsCash.Select(Function(g) g.Cost).ToArray)
    End Sub

    ' With no group ticked every group is monitored, each on the channel chosen for it.
    <Fact>
    Public Sub UntickedGroupsKeepTheirChannels()
        AllGroups = {"Офис", "Гости"} : MonitorGroups = {"Офис", "Гости"} : LinesName(1) = "Резерв" : LinesNum = 2
        MGroupsToLines = {{"Офис", "Гости"}, {"Основной", "Резерв"}}
        Dim F As Config = Open()
        For Each Item As ListViewItem In F.GroupsList.Items
            Item.Checked = False
        Next
        F.Button1.PerformClick()
        Assert.Equal({"Офис", "Гости"}, MonitorGroups)
        Assert.Equal(1, TICore.FindLineIndexFromGroup("Гости"))
    End Sub

    ' The monitoring address and period are stored on OK and read back; a pass of the monitor
    ' fetches that address and logs what it measured.
    <Fact>
    Public Sub MonitoringAddressIsStoredAndFetched()
        Dim L As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        L.Start()
        Dim Url As String = "http://127.0.0.1:" & CType(L.LocalEndpoint, Net.IPEndPoint).Port & "/test.bin"
        Dim Got As Task(Of String) = Task.Run(Function()
                                                   Using C = L.AcceptTcpClient(), S = C.GetStream()
                                                       Dim Buf(4095) As Byte
                                                       Dim Req As String = Text.Encoding.ASCII.GetString(Buf, 0, S.Read(Buf, 0, Buf.Length))
                                                       Dim Head = Text.Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & "Content-Length: 100000" & vbCrLf & vbCrLf)
                                                       S.Write(Head, 0, Head.Length) : S.Write(New Byte(99999) {}, 0, 100000)
                                                       Return Req
                                                   End Using
                                               End Function)
        Dim F As Config = Open()
        F.CheckBox12.Checked = True
        F.MonitorLineRequest.Text = Url
        F.TextBox2.Text = "5"
        F.Button1.PerformClick()
        MonitorSpeedRequest = "" : MonitorSpeedPeriod = 60 : Sys.ReadCFG()
        Assert.Equal(Url, MonitorSpeedRequest) : Assert.Equal(5, MonitorSpeedPeriod)
        Call New ThreadSpeed().Check()
        L.Stop()
        Assert.StartsWith("GET /test.bin ", Got.Result)
        Assert.Contains(" || Основной || ", File.ReadAllText(ConfPath & ThreadSpeed.SpeedLog, Text.Encoding.Default))
    End Sub

    ' An unlicensed copy (Затык, the default) refuses the full-version option.
    <Fact>
    Public Sub UnlicensedCopyCannotSwitchOnGroupLimits()
        Assert.True(Затык)
        Dim F As Config = Open()
        Click(F.CheckBox17)
        Assert.False(F.CheckBox17.Checked)
        F.Button1.PerformClick()
        Assert.False(LimitsFromGroup)
    End Sub
End Class
