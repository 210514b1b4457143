''' <summary>
''' The caller fills GrpList with the channel names and reads SelectedItems(0).Text after OK.
''' </summary>
Public Class ToL

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If GrpList.SelectedItems.Count = 0 Then
            MsgBox("Выберите канал", MsgBoxStyle.Exclamation)
            GrpList.Focus()
            Exit Sub
        End If
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub

    Private Sub GrpList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrpList.DoubleClick
        Button1_Click(Me, Nothing)
    End Sub
End Class
