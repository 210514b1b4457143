' The client dialogs (UsrSettings, UsrStat, ToG, CardsEdit, USRLog, the new-clients queue) driven through the actions that open
' them, with the values a user would enter set while each dialog is up, against the TI server
' stand-in (stubs/TIServer) on a data file each test writes.
Public Class ClientDialogsTests

    Public Sub New()
        TestEnv.Reset()
    End Sub

    ' Ivanov and Petrov work in Офис, Ivanov with 150.00 on his account and a connection to 127.0.0.1.
    Private Shared Sub Connect(ByVal V2 As Boolean)
        Serve(V2, "secret",
              <AdvAttrDefList>
                  <AdvAttrDef ID="100" DisplayName="Ф.И.О."/>
                  <AdvAttrDef ID="101" DisplayName="Организация"/>
              </AdvAttrDefList>,
              <UserList>
                  <UserItem DisplayName="Ivanov" Group=<%= G1 %> BillState="2" Balance="150.00" Date1="2026-01-01T00:00:00">
                      <AdvAttrList><UserAttrItem DisplayName="Ф.И.О.">Иванов И. И.</UserAttrItem></AdvAttrList>
                      <NetStatList><NetStat PeerIP="127.0.0.1" PeerPort="80" RxBytes="10" TxBytes="5" LastActive="2026-01-01T10:00:00"/></NetStatList>
                  </UserItem>
                  <UserItem DisplayName="Petrov" Group=<%= G1 %> BillState="2" Date1="2026-01-01T00:00:00"/>
              </UserList>)
        Assert.Equal(2, ConnectState)
    End Sub

    Private Shared Function Attr(ByVal Name As String, ByVal Id As Integer) As Object
        Return Srv.APIGetAttr(3, Name, New Integer() {Id})(0)
    End Function

    Private Shared Function Client(ByVal Name As String) As ConstMod.ClientInfo
        Return Users(TICore.FindUserIndex(Name))
    End Function

    <Fact>
    Public Sub SettingsOkSetsStateDatesAndGroupChangeOfOneClient()
        Connect(True)
        Answer(Sub(f)
                   Dim d As UsrSettings = CType(f, UsrSettings)
                   d.RadioButton2.Checked = True
                   d.Date2.Text = CStr(#12/31/2030#)
                   Click(d.CheckBox1)
                   d.Button1.PerformClick()
               End Sub,
               Sub(f)
                   Dim d As ChangeTarif = CType(f, ChangeTarif)
                   d.GrpList.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Гости").Selected = True
                   d.Button1.PerformClick()
               End Sub)
        Call New UsersCFG({"Ivanov"}).SetUsrStates2()
        Assert.Equal(1, Srv.APIGetUserState("Ivanov")(4))
        Assert.Equal(#12/31/2030#, Attr("Ivanov", 12))
        Assert.Equal(1, Client("Ivanov").State)
        Assert.Equal("Гости", Client("Ivanov").NewGroupID)
    End Sub

    <Fact>
    Public Sub SettingsOkSetsStateAndStartOfSeveralClients()
        Connect(False)
        Answer(Sub(f)
                   Dim d As UsrSettings = CType(f, UsrSettings)
                   d.RadioButton3.Checked = True
                   d.Date1.Text = CStr(#1/1/2030#)
                   d.Button1.PerformClick()
               End Sub,
               Sub(f) f.DialogResult = DialogResult.Yes)
        Call New UsersCFG({"Ivanov", "Petrov"}).SetUsrStates2()
        For Each Name As String In {"Ivanov", "Petrov"}
            Assert.Equal(0, Srv.APIGetUserState(Name)(4))
            Assert.Equal(#1/1/2030#, Attr(Name, 11))
            Assert.Equal(0, Client(Name).State)
        Next
    End Sub

    <Fact>
    Public Sub RefusedDateLeavesClientUnchanged()
        Connect(True)
        Answer(Sub(f)
                   Dim d As UsrSettings = CType(f, UsrSettings)
                   d.RadioButton3.Checked = True
                   d.Date2.Text = "31.31.2030"
                   d.Button1.PerformClick()
               End Sub,
               Sub(f) f.DialogResult = DialogResult.OK,
               Sub(f) CType(f, UsrSettings).Button2.PerformClick())
        Call New UsersCFG({"Ivanov"}).SetUsrStates2()
        Assert.Equal(2, Srv.APIGetUserState("Ivanov")(4))
        Assert.Equal(2, Client("Ivanov").State)
    End Sub

    ' The list showed 170 before the move; the server's balance after it is 150. Ticking "Не
    ' пересчитывать баланс" credits the difference back, leaving it clear keeps the server's.
    <Theory, InlineData(True, 170.0), InlineData(False, 150.0)>
    Public Sub GroupMoveKeepsOrRecalculatesTheBalance(ByVal NoRecalc As Boolean, ByVal Balance As Double)
        Connect(NoRecalc)
        Users(TICore.FindUserIndex("Ivanov")).Cash = 170
        Answer(Sub(f)
                   Dim d As ToG = CType(f, ToG)
                   d.GrpList.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Гости").Selected = True
                   d.CheckBox1.Checked = NoRecalc
                   d.Button1.PerformClick()
               End Sub)
        Layout.SetUsrGroup({"Ivanov"})
        Assert.Equal(G2, Attr("Ivanov", 7))
        Assert.Equal(Balance, Attr("Ivanov", 48))
        Assert.Equal(NoRecalc, NoRecalculateCash)
    End Sub

    ' The refusal leaves the window open, so a group can still be chosen in it.
    <Fact>
    Public Sub GroupMoveWithNoGroupChosenIsRefused()
        Connect(True)
        Dim Refused As Boolean = False
        Answer(Sub(f) CType(f, ToG).Button1.PerformClick(),
               Sub(f)
                   Refused = True
                   f.DialogResult = DialogResult.OK
               End Sub,
               Sub(f)
                   Dim d As ToG = CType(f, ToG)
                   d.GrpList.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Гости").Selected = True
                   d.Button1.PerformClick()
               End Sub)
        Layout.SetUsrGroup({"Ivanov"})
        Assert.True(Refused)
        Assert.Equal(G2, Attr("Ivanov", 7))
    End Sub

    ' Ticking the box in the open window fills the host column; unticking stops the timer.
    <Fact>
    Public Sub HostNamesAreResolvedOnceTheBoxIsTicked()
        Connect(True)
        Dim Host As String = "", Ticking As Boolean = True
        Answer(Sub(f)
                   Dim d As USRLog = CType(f, USRLog)
                   Click(d.AutoGetHostsNamesCK)
                   Dim Till As Date = Date.Now.AddSeconds(10)
                   While d.UsrStat.Items(0).SubItems(1).Text = "" AndAlso Date.Now < Till
                       Application.DoEvents() : Threading.Thread.Sleep(50)
                   End While
                   Host = d.UsrStat.Items(0).SubItems(1).Text
                   Click(d.AutoGetHostsNamesCK)
                   Ticking = d.Timer1.Enabled
                   d.Close()
               End Sub)
        Call New NetStat("Ivanov").showNetStat()
        Assert.Equal("localhost", Host)
        Assert.False(Ticking)
    End Sub

    ' A client the refresh finds new on the server is queued; its row takes the limits set for it.
    ' A TCP limit that is no number is refused first, with the dialog left open.
    <Fact>
    Public Sub QueuedClientRowShowsTheLimitsSet()
        Connect(True)
        Srv.APIAddUser(Nothing, "Sidorov", "Офис")
        BG_Worker.GetUsers()
        Global.IxsaVik.My.MyProject.Forms.MainFRM.NewUsersButton.PerformClick()
        Dim Q As NewUsersFRM = Global.IxsaVik.My.MyProject.Forms.NewUsersFRM
        Q.UsrList.Items(0).Selected = True
        Answer(Sub(f)
                   Dim d As UsrLimits = CType(f, UsrLimits)
                   d.RxText.Text = "256" : d.TxText.Text = "128" : d.PriorityText.Text = "3" : d.TcpLimit.Text = "много"
                   d.Button1.PerformClick()
               End Sub,
               Sub(m) m.Close(),
               Sub(f)
                   CType(f, UsrLimits).TcpLimit.Text = "40"
                   CType(f, UsrLimits).Button1.PerformClick()
               End Sub)
        Q.ЛимитыToolStripMenuItem.PerformClick()
        Assert.Equal(40, Client("Sidorov").TCPLim)
        Assert.Equal({"Sidorov", "256 / 128", "3"}, Q.UsrList.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(i) i.Text).ToArray)
    End Sub

    <Fact>
    Public Sub StatSavesEditedAttributesAndNote()
        Connect(False)
        Answer(Sub(f)
                   Dim d As UsrStat = CType(f, UsrStat)
                   d.ORG.Text = "ООО Ромашка"
                   d.PrimText.Text = "Звонить после 18"
                   d.Button1.PerformClick()
               End Sub)
        Call New UsersCFG({"Ivanov"}).ShowUsrStat()
        Dim Adv As String = Srv.getadvattr(Client("Ivanov").GUID)
        Assert.Contains(">ООО Ромашка<", Adv)
        Assert.Contains(">Иванов И. И.<", Adv)
        Assert.Equal("Звонить после 18", Attr("Ivanov", 1))
    End Sub

    <Fact>
    Public Sub CardEditTakesOnlyANumberAsBalance()
        MonitorGroups = {"VIP"}
        SQL.ReadSQL("INSERT INTO Cards VALUES ('C1', 'p', '10', '10', '', '', '', 'Рублей', '')")
        Dim Frm As CardsFRM = Global.IxsaVik.My.MyProject.Forms.CardsFRM
        Frm.Show()
        Frm.CardsList.SelectedIndices.Add(0)
        Answer(Sub(f)
                   CType(f, CardsEdit).Par.Text = "десять"
                   CType(f, CardsEdit).Button1.PerformClick()
               End Sub,
               Sub(f) f.DialogResult = DialogResult.OK,
               Sub(f)
                   Dim d As CardsEdit = CType(f, CardsEdit)
                   d.Par.Text = "7" : d.CashNameCombo.SelectedIndex = 1 : d.LinkedTo.Text = "VIP"
                   d.Button1.PerformClick()
               End Sub)
        Frm.ИзменитьToolStripMenuItem.PerformClick()
        Frm.Hide()
        Dim Rows(,) As String = SQL.ReadSQL("SELECT CardPar2, MoneyType, LinkedTo FROM Cards")
        Assert.Equal({"7", "Дней", "VIP"}, {Rows(0, 0), Rows(1, 0), Rows(2, 0)})
    End Sub
End Class
