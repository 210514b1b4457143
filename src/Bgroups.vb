''' <summary>
''' A dialog for choosing a balancing group from GroupsList and for editing that list. OK and Cancel
''' set DialogResult and close the form. Double-clicking the list or pressing Enter in it goes
''' through the OK handler, so picking an item confirms the dialog. Context-menu items add a name,
''' rejecting case-insensitive duplicates, and remove the selected name while keeping at least one
''' group.
''' </summary>
Public Class Bgroups


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Bgroups_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub ДобавитьГруппуToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ДобавитьГруппуToolStripMenuItem.Click
        Try
            Dim GroupName As String
            ' InputBox returns an empty string when cancelled, so cancelling and empty input are
            ' both ignored by the length check.
            GroupName = InputBox("Введите название группы балансировки:")
            If GroupName.Length > 0 Then
                For ii As Integer = 0 To GroupsList.Items.Count - 1
                    ' Both sides are upper-cased, so "Main" and "MAIN" count as the same name, and
                    ' the handler exits without adding anything.
                    If GroupsList.Items.Item(ii).Text.ToUpper = GroupName.ToUpper Then MsgBox("Такое имя уже существует!", MsgBoxStyle.Exclamation, Nothing) : Exit Sub
                Next
                ' The group name serves as both the item text and its image key.
                GroupsList.Items.Add(New ListViewItem(GroupName, GroupName))
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Nothing)
        End Try
    End Sub

    Private Sub УдалитьГруппуToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles УдалитьГруппуToolStripMenuItem.Click
        Try
            ' The count check runs before the selection check, so the last remaining group cannot
            ' be removed even when it is selected.
            If GroupsList.Items.Count = 1 Then MsgBox("Должна присутствовать хотя бы одна группа балансировки!", MsgBoxStyle.Exclamation, Nothing) : Exit Sub
            If GroupsList.SelectedItems.Count = 0 Then MsgBox("Выберите группу балансировки!", MsgBoxStyle.Exclamation, Nothing) : Exit Sub
            If MsgBox("Удалить выбранные элементы?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' Only the first selected item is removed.
                GroupsList.SelectedItems.Item(0).Remove()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Nothing)
        End Try
    End Sub

    Private Sub GroupsList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupsList.DoubleClick
        ' The OK handler ignores its arguments, so passing Nothing for the event args is harmless.
        Button1_Click(Me, Nothing)
    End Sub

    Private Sub GroupsList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GroupsList.KeyDown
        If e.KeyCode = Keys.Enter Then Button1_Click(Me, Nothing)
    End Sub

    Private Sub GroupsList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupsList.SelectedIndexChanged

    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub
End Class
