''' <summary>
''' Form that sets the ShowWebLoading flag to False whenever it closes; its Load handler does
''' nothing.
''' </summary>
Public Class WebLoading

    Private Sub WebLoading_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ShowWebLoading = False
    End Sub

    Private Sub WebLoading_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
