Public Class AgentConf

    ''' <summary>
    ''' Runs each time the window is shown, so both boxes start from the stored defaults and a
    ''' resize keeps what was typed. Setting Text also triggers CheckIP.
    ''' </summary>
    Private Sub AgentConf_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        On Error Resume Next
        If Not Me.Visible Then Exit Sub
        IP_TI.Text = DefAgentSrvIP
        IP_SPD.Text = DefAgentTIsDIP
        DisableUSRConf.Checked = DisableAgentUSRConf
    End Sub

    Private Sub AgentConf_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        ' Only spaces are trimmed before saving.
        DefAgentSrvIP = IP_TI.Text.Trim(" "c)
        DefAgentTIsDIP = IP_SPD.Text.Trim(" "c)
        DisableAgentUSRConf = DisableUSRConf.Checked
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Closes without saving, so the stored defaults stay unchanged.
        Me.Close()
    End Sub

    Private Sub IP_TI_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IP_TI.TextChanged
        CheckIP(sender)
    End Sub

    Private Sub IP_SPD_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IP_SPD.TextChanged
        CheckIP(sender)
    End Sub
End Class
