Public Class AgentConf

    ''' <summary>
    ''' Runs on every layout pass, so both boxes are reset to the stored defaults each time, and
    ''' setting Text also triggers CheckIP.
    ''' </summary>
    Private Sub AgentConf_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout
        On Error Resume Next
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
