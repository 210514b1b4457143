''' <summary>
''' Dialog for a newer version: one button opens the change list page, another opens the download
''' page and closes, a third just closes.
''' </summary>
Public Class NewVerInfo

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Errors from opening the page are ignored.
        On Error Resume Next
        GoToURL("http://updates.example/chengelog.html")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        GoToURL("http://updates.example/download.html")
        Me.Close()
    End Sub
End Class
