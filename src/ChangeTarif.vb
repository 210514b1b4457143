' Dialog for moving a client to another group: Me.Tag holds the key used with Users, or "-1" when
' no client is given. On Shown it fills GrpList with groups found in both AllGroups and
' MonitorGroups, preselects the client's NewGroupID, bolds the current ClientGroup and presets
' MonthCalendar1 and CheckBox1. Button1 accepts only a selected group that differs from the
' current one, and Button2 cancels. Both hide rather than close, so the caller can still read the
' controls afterwards.
Imports System.Windows.Forms
Public Class ChangeTarif

    Private Sub ChangeTarif_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout


    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub


    ''' <summary>
    ''' Button1 has no DialogResult of its own: the dialog closes only when a result is set below,
    ''' and stays open for a choice when no group is selected.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        If Me.Tag <> "-1" Then
            ' Group names compare case-insensitively, so picking the group the client already
            ' belongs to is refused and the dialog returns Cancel.
            If GrpList.SelectedItems.Count > 0 AndAlso GrpList.SelectedItems.Item(0).Tag.ToString.ToUpper = Users(Me.Tag).ClientGroup.ToUpper Then
                MsgBox("Незачем менять группу на " & Users(Me.Tag).ClientGroup & Chr(13) & Chr(10) & _
                "Клиент итак присутствует в группе " & Users(Me.Tag).ClientGroup, MsgBoxStyle.Exclamation)
                DialogResult = Windows.Forms.DialogResult.Cancel
                Exit Sub
            End If
        End If
        If GrpList.SelectedItems.Count > 0 Then
            DialogResult = Windows.Forms.DialogResult.OK
        Else
            ' None keeps a modal dialog open so the user can still pick a group.
            DialogResult = Windows.Forms.DialogResult.None
            MsgBox("Выберите одну группу ", MsgBoxStyle.Exclamation)
            GrpList.Focus()
            Exit Sub
        End If
        Me.Hide()
    End Sub

    Private Sub ChangeTarif_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load


    End Sub

    Private Sub ChangeTarif_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        On Error Resume Next
        GrpList.Items.Clear()
        Dim I As String
        ' Below Ok the dialog is cancelled before any group is listed, leaving GrpList empty.
        If ConnectState < ConnState.Ok Then
            MsgBox("Вначале подключитсь к серверу!", MsgBoxStyle.Exclamation)
            DialogResult = Windows.Forms.DialogResult.Cancel

            Exit Sub
        End If

        For Each I In AllGroups 'Перебираем все найденные группы
            Dim ii As String
            For Each ii In MonitorGroups
                If ii = I Then
                    Dim K As Integer
                    ' A name already in the list jumps to the next MonitorGroups entry, so
                    ' repeated names in AllGroups give a single row.
                    For K = 0 To GrpList.Items.Count - 1
                        If GrpList.Items(K).Text = ii Then GoTo NextITem
                    Next
                    ' Empty names are skipped.
                    If ii.Length > 0 Then

                        ' The list is sorted, so the added row need not be the last one.
                        Dim Added As ListViewItem = GrpList.Items.Add(ii, 0)
                        Added.Tag = I
                        If Me.Tag <> "-1" Then
                            If I.ToUpper = UCase(Users(Me.Tag).NewGroupID) Then Added.Selected = True
                            ' A date more than 9999 days from today, in either direction, is
                            ' treated as unset and tomorrow is used instead; a date 30 days ahead
                            ' gives -30 days and is kept.
                            Dim ИнтервалВремени As System.TimeSpan = Today - Users(Me.Tag).ChahgeTarifDate
                            If Math.Abs(ИнтервалВремени.TotalDays) < 9999 Then

                                MonthCalendar1.SetDate(Users(Me.Tag).ChahgeTarifDate)

                            Else
                                MonthCalendar1.SetDate(Now.AddDays(1))
                            End If
                            ' The client's current group is drawn bold and the others regular.
                            If I.ToUpper = Users(Me.Tag).ClientGroup.ToUpper Then
                                Dim BoldFont As New Font(GrpList.Font.Name, GrpList.Font.Size, FontStyle.Bold)
                                Added.Font = BoldFont
                            Else
                                Dim BoldFont As New Font(GrpList.Font.Name, GrpList.Font.Size, FontStyle.Regular)
                                Added.Font = BoldFont
                            End If

                        Else
                            MonthCalendar1.SetDate(Now.AddDays(1))
                            Dim BoldFont As New Font(GrpList.Font.Name, GrpList.Font.Size, FontStyle.Regular)
                            Added.Font = BoldFont
                        End If
                        Exit For

                    End If
                End If
NextITem:
            Next
        Next

        ' With no client the checkbox starts cleared.
        If Me.Tag <> "-1" Then
            CheckBox1.Checked = Users(Me.Tag).WithChangeTarifNoChangeMoney
        Else
            CheckBox1.Checked = False
        End If

        GrpList.Select()
        GrpList.Focus()

    End Sub
End Class
