Public Class Wiz

    ' The grey hint of the login box, as on the settings form's network tab.
    Private Const LoginHint As String = "Только для ТИ v.2.0.0"

    Private Sub Wiz_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        SrvText.Text = SrvIp
        SrvLogin.Text = APILogin
        PassText.Text = APIPass
        SrvLogin_LostFocus(Me, Nothing)
        SrvText.Select()
    End Sub

    Private Sub SrvText_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SrvText.TextChanged
        Sys.CheckIP(sender)
    End Sub

    Private Sub SrvText_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SrvText.GotFocus, PassText.GotFocus
        sender.selectall()
    End Sub

    Private Sub SrvLogin_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SrvLogin.GotFocus
        If SrvLogin.Text = LoginHint Then SrvLogin.Text = ""
        SrvLogin.ForeColor = Color.Maroon
    End Sub

    ''' <summary>
    ''' An empty login shows the hint again (TI v.1 needs no login).
    ''' </summary>
    Private Sub SrvLogin_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SrvLogin.LostFocus
        If SrvLogin.Text.Trim(" "c) = "" Or SrvLogin.Text = LoginHint Then
            SrvLogin.Text = LoginHint
            SrvLogin.ForeColor = Color.DimGray
        Else
            SrvLogin.ForeColor = Color.Maroon
        End If
    End Sub

    ''' <summary>
    ''' A server name of 4 characters or more and a password make a configuration that connects
    ''' (the main window starts this wizard again for a shorter name). The hint is not a login.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If SrvText.Text.Trim(" "c).Length < 4 Then
            SrvText.Select()
            MsgBox("Укажите адрес сервера", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If PassText.Text = "" Then
            PassText.Select()
            MsgBox("Укажите API - пароль", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        SrvIp = SrvText.Text.Trim(" "c)
        If SrvLogin.Text = LoginHint Then APILogin = "" Else APILogin = SrvLogin.Text.Trim(" "c)
        APIPass = PassText.Text
        SaveCFG()
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
