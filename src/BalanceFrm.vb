''' <summary>
''' A dialog that assigns client groups (rows of GroupsList) to balancing groups (the ListView's
''' groups) and returns the checked assignments. The context menu sends the existing group names to
''' the Bgroups dialog, creates any new names that come back, and moves the selected row into the
''' chosen group. The first button validates the checked rows, fills BalancedGroups with one
''' "row\\group" string per checked row and closes with OK. The second button closes with Cancel,
''' and the other two check or uncheck every row.
''' </summary>
Public Class BalanceFRM

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


        Try

            ' Exit Sub inside the Try skips the Close at the end, so each failed check leaves the
            ' dialog open for the user to correct.
            If Me.GroupsList.CheckedItems.Count < 2 Then
                MsgBox("Балансировка может осуществляться между двумя и более группами!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            Dim k, i As Integer
            Dim grp As String
            Dim sum As Integer
            Dim j, n, x As Integer

            For i = 0 To Me.GroupsList.CheckedItems.Count - 1

                ' The second-column value is compared with the checked rows of Config.GroupsList,
                ' not this form's list, and a match on more than one of them rejects the whole
                ' selection.
                grp = Me.GroupsList.CheckedItems(i).SubItems(1).Text
                sum = 0

                If Me.GroupsList.CheckedItems(i).Group Is Nothing Then
                    MsgBox("Группа с клиентами " & Chr(34) & Me.GroupsList.CheckedItems(i).Text & Chr(34) & " не привязана ни к одной группе балансировки!", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If

                For n = 0 To Config.GroupsList.CheckedItems.Count - 1
                    If grp = Config.GroupsList.CheckedItems(n).SubItems(1).Text Then sum = sum + 1
                Next n

                If sum > 1 Then
                    MsgBox("Каждому каналу, участвующему в балансировке, должна соответствовать только одна група! В вашем случае канал " & Chr(34) & grp & Chr(34) & " привязан к " & sum & " группам." & vbCrLf, MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            Next i


            ' Every balancing group, checked or not, needs at least two rows, and exactly one
            ' checked row is refused, while zero checked rows pass. For a group with three rows
            ' and one checked, the message shows Math.Min(3, 1) = 1.
            For j = 0 To Me.GroupsList.Groups.Count - 1

                If Me.GroupsList.Groups(j).Items.Count < 2 OrElse CheckedCount(Me.GroupsList.Groups(j)) = 1 Then
                    MsgBox("Каждой группе балансировки должны соответствать минимум две группы с клиентами! В вашем случае группа балансировки " & Chr(34) & Me.GroupsList.Groups(j).Name & Chr(34) & " привязана только к " & Math.Min(Me.GroupsList.Groups(j).Items.Count, CheckedCount(Me.GroupsList.Groups(j))) & " группе с клиентами.", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            Next j

            ' Sized to one slot per checked row, filled in CheckedItems order.
            ReDim BalancedGroups(Me.GroupsList.CheckedItems.Count - 1)

            k = 0
            For x = 0 To Me.GroupsList.CheckedItems.Count - 1
                ' VB strings have no escapes, so the separator is two backslashes, as in "Group
                ' A\\Bal1". A checked row with no balancing group is rejected by the check above.
                BalancedGroups(x) = Me.GroupsList.CheckedItems(x).Text & "\\" & Me.GroupsList.CheckedItems(x).Group.Name
            Next x

            ' Reached only when every check passes. An exception instead shows its message and
            ' sets Cancel, and the Close below runs in both cases.
            Me.DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Me.DialogResult = Windows.Forms.DialogResult.Cancel

        End Try

        Me.Close()

    End Sub

    ''' <summary>
    ''' Counts the checked rows of one ListView group for the per-group rule in Button1_Click.
    ''' </summary>
    Private Function CheckedCount(ByVal g As ListViewGroup) As Integer
        Dim c As Integer = 0
        For Each it As ListViewItem In g.Items
            If it.Checked Then c = c + 1
        Next
        Return c
    End Function

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error Resume Next
        Dim i As Integer
        For i = 0 To Me.GroupsList.Items.Count - 1
            Me.GroupsList.Items(i).Checked = False
        Next i
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error Resume Next
        Dim i As Integer
        For i = 0 To Me.GroupsList.Items.Count - 1
            Me.GroupsList.Items(i).Checked = True
        Next i
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub BalanceFRM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' On OK, names in the dialog's list that have no matching group become new groups. This relies
    ''' on the Groups string indexer returning Nothing for an unknown key.
    ''' </summary>
    Private Sub ВыбратьГруппуToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ВыбратьГруппуToolStripMenuItem.Click


        Try

            Dim i, k As Integer
            Dim Group As ListViewGroup
            Dim lvi As ListViewItem

            Bgroups.GroupsList.Items.Clear()

            For i = 0 To Me.GroupsList.Groups.Count - 1
                ' The group name is passed as both text and image key, but setting ImageIndex to 0
                ' then decides the icon.
                lvi = New ListViewItem(Me.GroupsList.Groups(i).Name, Me.GroupsList.Groups(i).Name)
                lvi.ImageIndex = 0
                Bgroups.GroupsList.Items.Add(lvi)
            Next i

            If Bgroups.ShowDialog() = Windows.Forms.DialogResult.OK Then

                For k = 0 To Bgroups.GroupsList.Items.Count - 1
                    If IsNothing(Me.GroupsList.Groups(Bgroups.GroupsList.Items(k).Text)) = True Then
                        Group = New ListViewGroup(Bgroups.GroupsList.Items(k).Text, Bgroups.GroupsList.Items(k).Text)
                        Me.GroupsList.Groups.Add(Group)
                    End If
                Next k

                ' Needs a selected row both here and in the dialog. If either is missing,
                ' SelectedItems(0) throws and the Catch shows the message.
                Me.GroupsList.SelectedItems(0).Group = Me.GroupsList.Groups(Bgroups.GroupsList.SelectedItems(0).Text)

            End If

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try


    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

        ' Disabling the menu when no row is selected keeps the group command from running without
        ' a target row.
        If Me.GroupsList.SelectedItems.Count = 0 Then
            Me.ContextMenuStrip1.Enabled = False
        Else
            Me.ContextMenuStrip1.Enabled = True
        End If

    End Sub

End Class
