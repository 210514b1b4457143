''' <summary>
''' CardsFRM fills Par (balance), CashNameCombo (currency) and LinkedTo (group) from the first
''' selected card and writes them to every selected card after OK.
''' </summary>
Public Class CardsEdit

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Not IsNumeric(Par.Text) Then
            MsgBox("Неверное число!", MsgBoxStyle.Exclamation)
            Par.Select()
            Exit Sub
        End If
        ' A currency not in the list (an old card) falls back to the first item, as CreateCards does.
        If CashNameCombo.SelectedIndex = -1 Then CashNameCombo.SelectedIndex = 0
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub
End Class
