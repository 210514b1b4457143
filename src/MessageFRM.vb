' Provides a dialog for typing a message of up to 255 characters. OK hides the form with an OK
' result, which leaves the instance and its text available to the caller, while Cancel closes it.
' Pressing Enter in the text box acts as OK, and a label shows how many characters are left as the
' text changes. With Aero glass enabled, the form background is painted black and the panel and
' label take the main form's colour so they stay opaque.
Imports System.Security.Permissions

Public Class MessageFRM

    Private CtrlDown As Boolean

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub MessageFRM_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout
        ' The glass effect is applied on every layout pass, and only when desktop composition is
        ' on and NoDWM is false.
        If Sys.IsWindowsAeroEnabled And Not NoDWM Then
            ' Устанавливаем цвет фона
            Dim BC As Color = MainFRM.BackColor
            Me.BackColor = Color.Black
            Me.Panel1.BackColor = BC
            Me.Label1.BackColor = BC
            Sys.MakeWindowGlass(Me.Handle, 0, 0, 0, 47)
        End If
    End Sub

    Private Sub MessageFRM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub MessageTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MessageTextBox.KeyDown

        ' Ctrl state is tracked across KeyDown and KeyUp. Enter submits whether or not Ctrl is
        ' held.
        Select Case e.KeyCode
            Case Keys.ControlKey 'CTRL
                CtrlDown = True
            Case Keys.Return 'ENTER
                Button1_Click(Me, Nothing)
        End Select

    End Sub

    Private Sub MessageTextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MessageTextBox.KeyUp

        If (e.KeyCode = Keys.ControlKey) Then CtrlDown = False 'Ctrl

    End Sub

    Private Sub MessageTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MessageTextBox.TextChanged

        On Error Resume Next
        ' For example, 10 typed characters show 245 remaining.
        Label1.Text = "Осталось - " & CStr(255 - MessageTextBox.Text.Length) & " символов"

    End Sub

End Class
