''' <summary>
''' Shows tips one at a time by calling GetTip with 0, 1 or -1. The window title comes from
''' Tips.CurTip plus one, so CurTip 0 gives tip number 1. The startup checkbox is filled from
''' ShowTipsOfTheDay on the first layout and written back on close.
''' </summary>
Friend Class frmTip

    Private checkboxLoaded As Boolean

    Private Sub frmTip_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error Resume Next
        ' SaveCFG runs only when the checkbox differs from the stored setting, so closing without
        ' a change writes nothing.
        If ShowTipsOfTheDay <> chkLoadTipsAtStartup.Checked Then
            ShowTipsOfTheDay = chkLoadTipsAtStartup.Checked
            SaveCFG(False)
        End If
        ShowTipsOfTheDay = chkLoadTipsAtStartup.Checked
    End Sub

    Private Sub frmTip_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout
        ' The first layout runs as the window opens, so the checkbox starts from the saved setting.
        If Not checkboxLoaded Then
            chkLoadTipsAtStartup.Checked = ShowTipsOfTheDay
            checkboxLoaded = True
        End If
    End Sub

    Private Sub frmTip_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblTipText.Text = GetTip(0)
        Me.Text = "Совет №" & CStr(Tips.CurTip + 1)
        ' The back button is set only here and stays as loaded while the user steps between tips.
        Button1.Enabled = (Tips.CurTip > 0)
    End Sub

    Private Sub cmdNextTip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNextTip.Click
        lblTipText.Text = GetTip(1)
        Me.Text = "Совет №" & CStr(Tips.CurTip + 1)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        lblTipText.Text = GetTip(-1)
        Me.Text = "Совет №" & CStr(Tips.CurTip + 1)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub
End Class
