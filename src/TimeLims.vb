''' <summary>
''' Modal dialog for entering two numeric limits (RxText and TxText), a priority (PriorityText) and
''' the VIPcheck choice, driven mostly by keyboard. On Shown, focus goes to RxText. Each Enter press
''' moves focus down the chain: RxText, TxText, PriorityText, then VIPcheck. Enter on VIPcheck
''' confirms the dialog. Text changes in the three numeric boxes all go to Sys.CheckInt.
''' </summary>
Public Class TimeLims
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Hide rather than Close keeps the form instance and its field values, so the caller can
        ' read them after the dialog returns OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub

    Private Sub RxText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RxText.KeyDown
        ' Enter jumps to the next box and selects its text, so the next typed value replaces the
        ' old one instead of appending.
        If e.KeyCode = Keys.Return Then
            TxText.Focus()
            TxText.SelectAll()
        End If
    End Sub

    Private Sub RxText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RxText.TextChanged
        ' The sender is passed through, so one shared routine serves all three numeric boxes.
        Sys.CheckInt(sender)
    End Sub

    Private Sub TxText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxText.KeyDown
        If e.KeyCode = Keys.Return Then
            PriorityText.Focus()
            PriorityText.SelectAll()
        End If
    End Sub

    Private Sub TxText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxText.TextChanged
        Sys.CheckInt(sender)
    End Sub

    Private Sub PriorityText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PriorityText.KeyDown
        If e.KeyCode = Keys.Return Then
            ' Opening the dropdown before focusing lets Enter be followed directly by arrow-key
            ' selection.
            VIPcheck.DroppedDown = True
            VIPcheck.Focus()
        End If
    End Sub

    Private Sub PriorityText_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PriorityText.LostFocus
    End Sub

    Private Sub PriorityText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PriorityText.TextChanged
        Sys.CheckInt(sender)
    End Sub

    Private Sub VIPcheck_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles VIPcheck.KeyDown
        If e.KeyCode = Keys.Return Then
            ' Enter here finishes the chain and confirms like the OK button; the handler ignores
            ' its arguments, so Nothing is safe to pass.
            Button1_Click(Me, Nothing)
        End If
    End Sub

    Private Sub VIPcheck_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VIPcheck.SelectedIndexChanged

    End Sub

    Private Sub TimeLims_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' This sets the starting point of the Enter chain each time the dialog is shown.
        RxText.Focus()
        RxText.SelectAll()
    End Sub

End Class
