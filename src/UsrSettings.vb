''' <summary>
''' Me.Tag is the client's index in Users, or "-1" when several clients are edited at once. The
''' caller fills the controls, shows the dialog and reads them back after OK.
''' </summary>
Public Class UsrSettings

    ''' <summary>
    ''' Set when a date is edited while the dialog is open; the caller sends dates to the server
    ''' only then.
    ''' </summary>
    Public DateChanged As Boolean = False

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        ' A date that CheckDate marks as wrong keeps the dialog open, so the clients stay as they
        ' were. An empty box means no limit.
        For Each D As TextBox In New TextBox() {Date1, Date2}
            If D.Text <> "" And Not IsDate(D.Text) Then
                MsgBox("Неверная дата!", MsgBoxStyle.Exclamation)
                D.Select()
                Exit Sub
            End If
        Next
        ' A pending group change left ticked without opening ChangeTarif again is passed on as it
        ' is stored, since the caller cleared ChangeTarifInfo before showing the dialog.
        If CheckBox1.Checked And ChangeTarifInfo(0) = "" And Me.Tag <> "-1" Then
            ChangeTarifInfo(0) = Users(Me.Tag).NewGroupID
            ChangeTarifInfo(1) = Users(Me.Tag).ChahgeTarifDate
            ChangeTarifInfo(2) = Users(Me.Tag).WithChangeTarifNoChangeMoney
        End If
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error Resume Next
        CelendarFRM.MonthCalendar1.SetDate(Date1.Text)
        If CelendarFRM.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        Date1.Text = CelendarFRM.MonthCalendar1.SelectionRange.Start
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error Resume Next
        CelendarFRM.MonthCalendar1.SetDate(Date2.Text)
        If CelendarFRM.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        Date2.Text = CelendarFRM.MonthCalendar1.SelectionRange.Start
    End Sub

    ''' <summary>
    ''' The caller fills the dates before showing the form, so only edits made while it is visible
    ''' count as a change.
    ''' </summary>
    Private Sub Date1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Date1.TextChanged
        Sys.CheckDate(sender)
        If Me.Visible Then DateChanged = True
    End Sub

    Private Sub Date2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Date2.TextChanged
        Sys.CheckDate(sender)
        If Me.Visible Then DateChanged = True
    End Sub

    ''' <summary>
    ''' Ticking opens ChangeTarif for the new group and its date; Cancel there unticks the box.
    ''' Unticking drops the pending change when the caller saves. The group is taken by its Text,
    ''' the name ChangeTarif also keeps in Tag, since its sorted list can put a Tag on another row.
    ''' </summary>
    Private Sub CheckBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.Click
        On Error Resume Next
        If CheckBox1.Checked = False Then Exit Sub
        ChangeTarif.Tag = Me.Tag
        If ChangeTarif.ShowDialog = Windows.Forms.DialogResult.OK Then
            ChangeTarifInfo(0) = ChangeTarif.GrpList.SelectedItems(0).Text
            ChangeTarifInfo(1) = ChangeTarif.MonthCalendar1.SelectionStart
            ChangeTarifInfo(2) = ChangeTarif.CheckBox1.Checked
        Else
            CheckBox1.Checked = False
        End If
    End Sub
End Class
