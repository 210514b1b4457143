''' <summary>
''' Dialog for entering card-creation settings, passed in and out through the shared CardsData
''' array. Layout fills the fields from CardsData and rebuilds the LinkedTo list from MonitorGroups.
''' OK checks the four numeric boxes and writes all six values back, then closes with OK in Tag and
''' DialogResult. Cancel closes without touching CardsData, so callers must check Tag before reading
''' it. Each numeric box also runs CheckInt on every text change.
''' </summary>
Public Class CreateCards
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The instance and CardsData are kept; the result goes out through Tag.
        Tag = DialogResult.Cancel
        DialogResult = DialogResult.Cancel ' not Hide(): Mono re-enables the windows ShowDialog disabled only when a modal form closes with a DialogResult (Form.OnFormClosed)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Any failing statement below is skipped silently rather than raised.
        On Error Resume Next


        '#############################################################################
        'проверка
        If Not IsNumeric(CardsN.Text) Then
            MsgBox("Неверное число!", MsgBoxStyle.Exclamation)
            CardsN.Select()
            Exit Sub
        End If
        If Not IsNumeric(ParN.Text) Then
            MsgBox("Неверное число!", MsgBoxStyle.Exclamation)
            ParN.Select()
            Exit Sub
        End If
        If Not IsNumeric(LoginLen.Text) Then
            MsgBox("Неверное число!", MsgBoxStyle.Exclamation)
            LoginLen.Select()
            Exit Sub
        End If

        If Not IsNumeric(PassLen.Text) Then
            MsgBox("Неверное число!", MsgBoxStyle.Exclamation)
            PassLen.Select()
            Exit Sub
        End If

        '#############################################################################


        CardsData(0) = CardsN.Text
        CardsData(1) = ParN.Text
        ' The combo's index is stored, not its text; Layout restores it through SelectedIndex.
        CardsData(2) = CashNameCombo.SelectedIndex
        CardsData(3) = LoginLen.Text
        CardsData(4) = PassLen.Text
        CardsData(5) = LinkedTo.Text

        Tag = DialogResult.OK
        DialogResult = DialogResult.OK ' not Hide(): under Mono CardsFRM would stay disabled, and the search box moved to the toolbar's overflow then repaints with no parent (NullReferenceException)


    End Sub

    Private Sub CreateCards_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        On Error Resume Next

        ' Activated fires each time the form gains focus, so an unselected combo falls back to its
        ' first entry every time.
        If CashNameCombo.SelectedIndex = -1 Then
            CashNameCombo.SelectedIndex = 0
        End If

    End Sub

    Private Sub CreateCards_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout

        On Error Resume Next
        CardsN.Text = CardsData(0)
        ParN.Text = CardsData(1)
        ' If the stored index is out of range, this assignment fails and On Error Resume Next
        ' moves on.
        CashNameCombo.SelectedIndex = CardsData(2)
        LoginLen.Text = CardsData(3)
        PassLen.Text = CardsData(4)

        ' The list is rebuilt on every layout pass; the leading blank entry allows no link, and
        ' empty group names are left out, so groups {"A", "", "B"} give "", "A", "B".
        LinkedTo.Items.Clear()
        LinkedTo.Items.Add("")
        If Not IsNothing(MonitorGroups) Then
            For i = 0 To MonitorGroups.Length - 1
                If MonitorGroups(i).Length > 0 Then
                    LinkedTo.Items.Add(MonitorGroups(i))
                End If
            Next
        End If
        ' The text is set after the items are added so that it can match one of them.
        LinkedTo.Text = CardsData(5)

    End Sub

    Private Sub CreateCards_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        On Error Resume Next

        ' The fourth tab (index 3) is selected before Config is shown modally.
        Config.TabControl1.SelectedIndex = 3
        Config.ShowDialog()

    End Sub

    Private Sub CardsN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CardsN.TextChanged
        CheckInt(sender)
    End Sub

    Private Sub ParN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ParN.TextChanged
        CheckInt(sender)
    End Sub

    Private Sub LoginLen_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LoginLen.TextChanged
        CheckInt(sender)
    End Sub

    Private Sub PassLen_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PassLen.TextChanged
        CheckInt(sender)
    End Sub
End Class
