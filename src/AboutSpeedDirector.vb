Public Class AboutSpeedDirector

    Private Sub AboutSpeedDirector_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        VersionLbl.Text = "Версия " & My.Application.Info.Version.ToString & "  (сборка " & InternalVersion & ")"
    End Sub
End Class
