Option Strict Off
Option Explicit On

Public Class ActFRM3

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Any failing statement is skipped and the next one runs, so the cursor reset at the end
        ' is still reached.
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        If RadioButton2.Checked Then
            Dim MTlic As String = ""
            MTlic = InputBox("Введите код активации:")
            If MTlic = "" Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            Dim FP As String = Environ$("allusersprofile")
            ' Appends a backslash only when the variable lacks one, so the folder path always has
            ' exactly one separator.
            If Not Mid(FP, FP.Length, 1) = "\" Then FP += "\"
            FP += "TI speed Director"
            ' The old key file is deleted first, because a binary write does not shorten an
            ' existing longer file. If no file exists, the error is skipped.
            Kill(FP + "\MTkey.lic")
            FileOpen(1, FP + "\MTkey.lic", OpenMode.Binary, OpenAccess.Write)
            ' The code is stored with a trailing "|" after it.
            FilePut(1, MTlic + "|")
            FileClose(1)
            System.Threading.Thread.Sleep(333)
            ' MTKey is tested only after this call, which runs after the file is closed.
            DevEngine.GetAllHDDs()
            If MTKey Then
                Config.ActMT.Visible = False
                MsgBox("Синхронизация с MikroTik активирована!", MsgBoxStyle.Information)
                Me.Close()
            Else
                MsgBox("Неверный код активации!", MsgBoxStyle.Critical)
            End If
        Else
            If HDDChois.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' Only the first selected item is used.
            YourDev = HDDChois.HDDList.SelectedItems(0).Tag
            Clipboard.Clear()
            Clipboard.SetText("Здравствуйте, я хочу заказать апгрейд TI speed Director + MikroTik. Как это можно сделать?" + ControlChars.CrLf + "Мой персональный номер:   " + YourDev + "   Мой логин:   " + YourLogin)
            MsgBox("Ваш персональный номер:" + ControlChars.CrLf + YourDev + ControlChars.CrLf + ControlChars.CrLf + _
            "Ваш логин: " + ControlChars.CrLf + YourLogin + ControlChars.CrLf + ControlChars.CrLf + _
            "Текст письма скопирован в буфер. Отправьте его на sales@vendor.example" + ControlChars.CrLf + _
            "Outlook откроется после нажатия ОК")
            Dim mail As Process = Process.Start("mailto:sales@vendor.example?subject=TI speed Upgrade3 &body=Здравствуйте, я хочу заказать апгрейд TI speed Director + MikroTik. Как это можно сделать?" + _
            " Мой персональный номер:   " + YourDev + "      Мой логин:   " + YourLogin)
            ' Gives the mail client time to open a window before it is brought to the front.
            System.Threading.Thread.Sleep(777)
            AppActivate(mail.Id)
            ' A second activation by window title, which matches the mail subject.
            AppActivate("TI speed Upgrade3")
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ActFRM2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
