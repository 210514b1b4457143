Public Class ActFRM0

    ''' <summary>
    ''' "Order" closes with OK, and the caller goes on to the drive choice and the order mail. "Have a
    ''' code" opens the activation window, which checks the code itself, and closes with Cancel so
    ''' that no order is started.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        If RadioButton2.Checked Then
            ActFrm.ShowDialog()
            DialogResult = Windows.Forms.DialogResult.Cancel
        Else
            DialogResult = Windows.Forms.DialogResult.OK
        End If
        Me.Close()
    End Sub
End Class
