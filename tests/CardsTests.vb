' The prepaid cards through CardsFRM and SQL.vb, on an SQLite file made from the Cards resource.
Public Class CardsTests
    Implements IDisposable
    Private ReadOnly Frm As CardsFRM

    ' The list selects only once the window is up, as from the toolbar's "Карточки".
    Public Sub New()
        TestEnv.Reset()
        Frm = Global.IxsaVik.My.MyProject.Forms.CardsFRM
        CharsToLogin = New String() {"1", "2"}
        CharsToPass = New String() {"x", "y"}
        Frm.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Frm.Close()
    End Sub

    Private Shared Sub AddCard(ByVal login As String, ByVal activated As String)
        SQL.ReadSQL("INSERT INTO Cards VALUES (?, 'p', '10', '10', ?, '', '', 'Рублей', '')", login, activated)
    End Sub

    ' Under Mono the cards window must come back enabled after the dialog (a disabled one also
    ' ended the program when the search box moved to the toolbar's overflow).
    <Fact>
    Public Sub CreatedCardsHaveConfiguredLengthsAndCharactersAndTheWindowStaysUsable()
        MonitorGroups = {"Офис"}
        CardsData(0) = "2" : CardsData(1) = "5" : CardsData(2) = "1" : CardsData(3) = "6" : CardsData(4) = "4" : CardsData(5) = "Офис"
        Answer(Sub(f) CType(f, CreateCards).Button1.PerformClick())
        Frm.NewCard.PerformClick()
        Dim rows(,) As String = SQL.ReadSQL("SELECT CardLogin, CardPassword, CardPar2, ActivateDate, MoneyType, LinkedTo FROM Cards")
        Assert.Equal(2, rows.GetLength(1))
        For r As Integer = 0 To 1
            Assert.Matches("^[12]{6}$", rows(0, r))
            Assert.Matches("^[xy]{4}$", rows(1, r))
            Assert.Equal({"5", "", "Дней", "Офис"}, {rows(2, r), rows(3, r), rows(4, r), rows(5, r)})
        Next
        Assert.True(Frm.Enabled)
        Assert.Equal(2, Frm.CardsList.VirtualListSize)
    End Sub

    <Fact>
    Public Sub UnusedAndUsedFiltersSplitByActivateDate()
        AddCard("A1", "") : AddCard("A2", "") : AddCard("B1", "01.01.2024")
        Frm.НеиспользованныеToolStripMenuItem_Click(Nothing, Nothing)
        Assert.Equal(2, Frm.CardsList.VirtualListSize)
        Frm.ИспользованныеToolStripMenuItem_Click(Nothing, Nothing)
        Assert.Equal(1, Frm.CardsList.VirtualListSize)
        Assert.Equal("B1", Frm.CardsList.Items(0).Text)
        Frm.ВсеКартыToolStripMenuItem_Click(Nothing, Nothing)
        Assert.Equal(3, Frm.CardsList.VirtualListSize)
    End Sub

    <Fact>
    Public Sub EditChangesValueCurrencyAndGroup()
        MonitorGroups = New String() {"VIP"}
        AddCard("E1", "")
        Frm.ToolStripButton2.PerformClick()
        Frm.CardsList.SelectedIndices.Add(0)
        Answer(Sub(f)
                   Dim d As CardsEdit = CType(f, CardsEdit)
                   d.Par.Text = "77" : d.CashNameCombo.SelectedIndex = 1 : d.LinkedTo.Text = "VIP"
                   d.DialogResult = DialogResult.OK
               End Sub)
        Frm.ИзменитьToolStripMenuItem.PerformClick()
        Dim rows(,) As String = SQL.ReadSQL("SELECT CardPar2, MoneyType, LinkedTo FROM Cards")
        Assert.Equal({"77", "Дней", "VIP"}, {rows(0, 0), rows(1, 0), rows(2, 0)})
    End Sub

    <Fact>
    Public Sub DeleteRemovesSelectedRows()
        AddCard("D1", "") : AddCard("D2", "") : AddCard("D3", "")
        Frm.ToolStripButton2.PerformClick()
        Frm.CardsList.SelectedIndices.Add(0)
        Frm.CardsList.SelectedIndices.Add(2)
        Answer(Sub(f) f.DialogResult = DialogResult.Yes)
        Frm.ToolStripButton1.PerformClick()
        Dim rows(,) As String = SQL.ReadSQL("SELECT CardLogin FROM Cards")
        Assert.Equal(1, rows.GetLength(1))
        Assert.Equal("D2", rows(0, 0))
    End Sub

    <Fact>
    Public Sub RefusedStatementGivesNothingAndStatus()
        Assert.Null(SQL.ReadSQL("UPDATE NoSuchTable SET x = 1"))
        Assert.StartsWith("Ошибка: ", Frm.Status.Text)
    End Sub
End Class
