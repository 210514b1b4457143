''' <summary>
''' Form closed by its HideButton; on every layout pass it calls MakeWindowGlass when
''' IsWindowsAeroEnabled returns True and NoDWM is False.
''' </summary>
Public Class WhoISfrm
    Private Sub HideButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HideButton.Click
        Me.Close()
    End Sub

    Private Sub WhoIS_Layout(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout
        ' In a single-line If, every colon-separated statement after Then is conditional, so the
        ' black background is set only alongside the glass call.
        If IsWindowsAeroEnabled() And Not NoDWM Then Dim F1Color As Color = MainFRM.BackColor : Me.BackColor = Color.Black : MakeWindowGlass(Me.Handle, 10, 13, 13, 13)
    End Sub

    Private Sub WhoIS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
