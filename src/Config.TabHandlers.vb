' Event handlers for the settings form's tabs and controls. They open the balancing dialog filled
' from the checked groups, set each group's monthly fee and weight, pick the card database, and
' keep dependent controls enabled to match their check boxes. They also flag a router reconnect
' when its fields differ from the stored values, write or remove the Windows Run entry and desktop
' shortcuts, and restore a configuration backup. The handlers share the form's module-level
' settings (BasePath, ConfPath, the MikroTik values, BalancedGroups, GroupsCash) and the Sys
' helpers, and change them only through the form's controls.
Imports System.Net.Sockets
Imports System.Data.Common
Imports Microsoft.Win32
Imports System.ServiceProcess
Imports System.Management
Imports System.Text.RegularExpressions
Imports System.Data.OleDb
Partial Public Class Config
    Inherits System.Windows.Forms.Form

#Region "ButtonsOnTabss"
    Private Sub CheckBox30_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BalanceCheck.Click
        On Error Resume Next
        ' When Sys.Затычка("", False) returns True, the box is unchecked again and nothing else
        ' runs.
        If Sys.Затычка("", False) Then
            BalanceCheck.Checked = False
            Exit Sub
        End If
        ' Only turning balancing on fills and shows the dialog; unchecking just leaves the box
        ' cleared.
        If BalanceCheck.Checked = False Then Exit Sub
        If LinesNum = 1 Then
            MsgBox("Для работы балансировки нужно иметь хотя бы 2 канала!" + vbCrLf + "PS: Вы можете создать новый канал на вкладке 'Сеть'", vbExclamation)
            BalanceCheck.Checked = False
            Exit Sub
        End If


        ' Items and groups are cleared first, so reopening the dialog rebuilds the list rather
        ' than appending duplicates.
        BalanceFRM.GroupsList.Items.Clear()
        BalanceFRM.GroupsList.Groups.Clear()
        ' Each checked group is copied with its second and third columns as subitems, so the
        ' dialog shows the same three values the main list does.
        For i As Integer = 0 To (GroupsList.CheckedItems.Count - 1)

            Dim lvitm As New ListViewItem(GroupsList.CheckedItems(i).Text)
            Dim lvsubitm As New ListViewItem.ListViewSubItem(lvitm, GroupsList.CheckedItems(i).SubItems(1).Text)

            lvitm.ImageIndex = 0
            lvitm.SubItems.Add(lvsubitm)

            lvsubitm = New ListViewItem.ListViewSubItem(lvitm, GroupsList.CheckedItems(i).SubItems(2).Text)
            lvitm.SubItems.Add(lvsubitm)


            ' Each BalancedGroups entry is split on the literal two-character separator "\\". The
            ' first part is a group name and marks the copied item checked when it matches; the
            ' second part names the dialog group it is placed in. A missing or empty second part
            ' puts it in "Основная группа". For example, "Group1\\A" checks Group1 and puts it in
            ' a dialog group "A", created on first use.
            For j = 0 To BalancedGroups.Length - 1
                If BalancedGroups(j).Length > 0 Then
                    Dim temp() As String = Split(BalancedGroups(j), "\\")
                    If temp(0) = lvitm.Text Then lvitm.Checked = True
                    If lvitm.Text = temp(0) Then
                        If temp.Length = 0 Then
                            If IsNothing(BalanceFRM.GroupsList.Groups("Основная группа")) Then
                                BalanceFRM.GroupsList.Groups.Add(New ListViewGroup("Основная группа", "Основная группа"))
                                lvitm.Group = BalanceFRM.GroupsList.Groups("Основная группа")
                                Exit For
                            End If
                        ElseIf temp.Length > 1 Then
                            If temp(1).Length = 0 Then
                                If IsNothing(BalanceFRM.GroupsList.Groups("Основная группа")) Then
                                    BalanceFRM.GroupsList.Groups.Add(New ListViewGroup("Основная группа", "Основная группа"))
                                    lvitm.Group = BalanceFRM.GroupsList.Groups("Основная группа")
                                    Exit For
                                Else
                                    lvitm.Group = BalanceFRM.GroupsList.Groups("Основная группа")
                                End If
                            ElseIf IsNothing(BalanceFRM.GroupsList.Groups(temp(1))) = False Then
                                lvitm.Group = BalanceFRM.GroupsList.Groups(temp(1))
                                Exit For
                            Else
                                BalanceFRM.GroupsList.Groups.Add(New ListViewGroup(temp(1), temp(1)))
                                lvitm.Group = BalanceFRM.GroupsList.Groups(temp(1))
                                Exit For
                            End If
                        Else
                            If IsNothing(BalanceFRM.GroupsList.Groups("Основная группа")) Then
                                BalanceFRM.GroupsList.Groups.Add(New ListViewGroup("Основная группа", "Основная группа"))
                                lvitm.Group = BalanceFRM.GroupsList.Groups("Основная группа")
                                Exit For
                            Else
                                lvitm.Group = BalanceFRM.GroupsList.Groups("Основная группа")
                            End If
                        End If
                    End If
                End If
            Next
            BalanceFRM.GroupsList.Items.Add(lvitm)

        Next
        ' Cancelling the dialog turns balancing back off, so the check box only stays set after
        ' the dialog is accepted.
        If BalanceFRM.ShowDialog = DialogResult.Cancel Then BalanceCheck.Checked = False

    End Sub

    Private Sub BalanceCheck_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BalanceCheck.MouseUp
        On Error Resume Next
        ' A right click does not toggle the box, so it is forced on and the click handler is run
        ' directly; this reopens the dialog even when balancing is already on. The handler ignores
        ' e, so Nothing is passed.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            BalanceCheck.Checked = True
            CheckBox30_Click(Me, Nothing)
        End If
    End Sub

    Private Sub CheckBox14_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox14.CheckedChanged

    End Sub

    Private Sub Button15_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button15.Click
        CardImage.ShowDialog()
    End Sub
    Private Sub SrvText_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SrvText.TextChanged
        ' Each text box passes itself as sender, so one shared Sys check serves every field.
        Sys.CheckIP(sender)
    End Sub

    Private Sub RefreshTimeText_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RefreshTimeText.TextChanged
        Sys.CheckInt(sender)
    End Sub

    Private Sub TextBox2_TextChanged_1(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox2.TextChanged
        Sys.CheckInt(sender)
    End Sub

    Private Sub SpdTol_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SpdTol.TextChanged
        Sys.CheckInt(sender)
    End Sub

    Private Sub DeltaText_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DeltaText.TextChanged
        Sys.CheckInt(sender)
    End Sub

    Private Sub MonitorLineRequest_TextChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub SleepGaneText_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SleepGaneText.TextChanged
        Sys.CheckInt(sender)
    End Sub

    Private Sub LogsSizeText_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LogsSizeText.TextChanged
        Sys.CheckInt(sender)
    End Sub

    Private Sub PasswordsChars_TextChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

#End Region

    Private Sub Label34_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub Config_MaximumSizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MaximumSizeChanged

    End Sub

    Private Sub Button16_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button16.Click
        ' CheckFileExists is off so a database name that does not exist yet can be chosen;
        ' BasePath and DBPath change only when the dialog returns OK.
        Dim d As New OpenFileDialog
        d.InitialDirectory = BasePath
        d.Multiselect = False
        d.Filter = "Файл баз данных (*.mdb)|*.mdb"
        d.CheckFileExists = False
        d.FileName = "Cards.mdb"
        If d.ShowDialog = Windows.Forms.DialogResult.OK Then
            BasePath = d.FileName
            DBPath.Text = BasePath
        End If
    End Sub

    Private Sub PassText_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PassText.TextChanged

    End Sub

    Private Sub АбонПлатаToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles АбонПлатаToolStripMenuItem.Click
        On Error Resume Next
        ' Works on the first selected group only; with nothing selected it does nothing.
        If GroupsList.SelectedItems.Count = 0 Then Exit Sub
        ' The number 0 is stored as the string "0", the default shown for a group with no fee yet.
        Dim LastCost As String = 0
        Dim INDX As Integer = Sys.FindGroupINDinMoney(GroupsList.SelectedItems(0).Text)
        ' A negative index means the group has no fee entry. One is added with cost "0" and looked
        ' up again, so INDX is valid below. That entry stays even if the input is then cancelled.
        If INDX < 0 Then
            GroupsCash.Add(New GroupsMoney(GroupsList.SelectedItems(0).Text, "0"))
            INDX = Sys.FindGroupINDinMoney(GroupsList.SelectedItems(0).Text)
        Else
            LastCost = GroupsCash(INDX).Cost
        End If
        Dim inp As String = InputBox("Введите абонентскую плату", "", LastCost)
        ' A cancelled InputBox returns an empty string, which is not numeric, so cancelling or
        ' typing text leaves the cost unchanged.
        If IsNumeric(inp) Then
            GroupsCash(INDX).Cost = inp
        End If
    End Sub

#Region "Handlers joined to the form's controls"
    Private Sub SrvLogin_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles SrvLogin.LostFocus
        ' An empty login shows the hint again: no login means the first server version.
        If SrvLogin.Text = "" Then SrvLogin.Text = "Только для ТИ v.2.0.0" : SrvLogin.ForeColor = Color.DimGray
    End Sub

    ''' <summary>
    ''' Keeps the dependent controls' state current: the archive option follows the backup, the
    ''' MikroTik settings follow their check boxes, the balancing box is coloured like the others.
    ''' </summary>
    Private Sub DependentControls(ByVal sender As Object, ByVal e As EventArgs) Handles QuickTimer.Tick, BackUP.CheckedChanged, BackUP.Click, Aback.CheckedChanged, Aback.Click, MTEnableCheck.CheckedChanged, MTUseSyncClients.CheckedChanged, BalanceCheck.CheckedChanged, InetCheckBox.Click, WebCards.CheckedChanged, WebCards.Click
        ' QuickTimer.Tick is among the events, so these states are also reapplied on each tick,
        ' not just on clicks.
        Aback.Enabled = BackUP.Checked
        MTArea.Enabled = MTEnableCheck.Checked
        SyncArea.Enabled = MTUseSyncClients.Checked
        If BalanceCheck.Checked Then BalanceCheck.BackColor = Color.OrangeRed Else BalanceCheck.BackColor = SystemColors.ControlDark
    End Sub

    ''' <summary>A change of the router's settings makes OK reconnect to it.</summary>
    Private Sub MTSettings_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles MTSrvText.TextChanged, MTSrvPort.TextChanged, MTSrvLogin.TextChanged, MTSrvPass.TextChanged, MTEnableCheck.Click, MTControlSpeedCheck.Click, MTControlSpeedCheck.CheckedChanged, SyncAlg.Click, SyncAlg.SelectedIndexChanged, MTUseSyncClients.CheckedChanged
        ' Each router field is compared with its stored value, and any difference raises
        ' NeedMTReconnect. This handler only ever sets the flag, so changing a field and then
        ' changing it back leaves it set.
        If MTSrvText.Text <> MikroTikSrvIP Or MTSrvPort.Text <> CStr(MTPort) Or MTSrvLogin.Text <> MikroTikLogin Or MTSrvPass.Text <> MikroTikPass _
        Or MTEnableCheck.Checked <> UseMikroTik Or MTUseSyncClients.Checked <> UseMikroTikSync Or MTControlSpeedCheck.Checked <> MikroTikControlSpeed Or SyncAlg.SelectedIndex <> MTSyncAlg Then NeedMTReconnect = True
    End Sub

    Private Sub MTFields_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MTSrvText.KeyDown, MTSrvPort.KeyDown, MTSrvLogin.KeyDown, MTSrvPass.KeyDown
        ' Enter moves focus to the next control in tab order, wrapping at the end. Suppressing the
        ' key press keeps the Enter from reaching the text box.
        If e.KeyCode = Keys.Enter Then SelectNextControl(sender, True, True, True, True) : e.SuppressKeyPress = True
    End Sub

    Private Sub Label39_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label39.Click
        MTSrvPass.Select()
    End Sub

    Private Sub Label42_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label42.Click
        On Error Resume Next
        ' The copied text is the RouterOS command that enables the router's API service.
        Clipboard.SetText("/ip service enable api")
        MsgBox("Команда скопирована в буфер обмена", MsgBoxStyle.Information)
    End Sub

    ''' <summary>The MikroTik module's activation: the existing ActFRM3 checks the code.</summary>
    Private Sub ActMT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ActMT.Click, GetNewMTLicense.Click
        ActFRM3.ShowDialog()
    End Sub

    Private Sub TrackBar1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TrackBar1.ValueChanged
        ' The track bar's integer value is converted implicitly to show as text in LocText.
        LocText.Text = TrackBar1.Value
    End Sub

    Private Sub УстановитьВесToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles УстановитьВесToolStripMenuItem.Click
        On Error Resume Next
        ' The prompt is prefilled with the weight column (fourth column) of the first selected
        ' group. With nothing selected, the error is skipped, inp stays empty and the next check
        ' exits.
        Dim inp As String = InputBox("Введите вес группы", "", GroupsList.SelectedItems(0).SubItems(3).Text)
        If Not IsNumeric(inp) Then Exit Sub
        ' A numeric weight is written to every selected group, not just the first.
        For i = 0 To GroupsList.SelectedItems.Count - 1
            GroupsList.SelectedItems(i).SubItems(3).Text = inp
        Next
    End Sub

    Private Sub Button12_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button12.Click
        On Error Resume Next
        Dim Desktop As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        ' The third argument is the command-line switch appended to the shortcut's target. Its
        ' leading space separates it from the executable path; the plain shortcut gets none.
        CreateShortcut(Desktop, "TI speed Director", "")
        CreateShortcut(Desktop, "TI speed - НАБЛЮДЕНИЕ", " /ViewMode")
        If CheckBox14.Checked Then CreateShortcut(Desktop, "TI speed - СЕРВИС", " /SVCLister")
        MsgBox("Ярлыки помещены на Рабочий стол", MsgBoxStyle.Information)
    End Sub

    Private Sub Button13_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button13.Click
        AgentDesigner.ShowDialog()
    End Sub

    ''' <summary>Start with Windows: the Run value of the mode the program runs in, which Config_Activated reads.</summary>
    Private Sub CheckBox1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox1.Click
        On Error Resume Next
        Dim Mode As String = "NormalMode", Switch As String = ""
        If ViewMode Then Mode = "ViewMode" : Switch = " /ViewMode"
        ' Checked after the view mode, so service-lister mode wins when both flags are set.
        If IamaSVSlister Then Mode = "ServiceListerMode" : Switch = " /SVCLister"
        ' CreateSubKey opens the per-user Run key, creating it if needed, with write access.
        Dim key As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
        If CheckBox1.Checked Then
            ' The value name includes the mode, so each mode keeps its own Run entry and
            ' unchecking removes only the current mode's one.
            key.SetValue("TI speed Director (in " & Mode & ")", Application.ExecutablePath & Switch)
        Else
            ' Passing False makes deleting an entry that is not there succeed quietly.
            key.DeleteValue("TI speed Director (in " & Mode & ")", False)
        End If
    End Sub
    Private Sub Button14_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button14.Click
        Dim d As New OpenFileDialog
        ' Backups are looked for in the Backup folder under ConfPath and filtered to
        ' SpdDirect_*.xml files.
        d.InitialDirectory = ConfPath & "\Backup"
        d.Filter = "Бэкап конфигурации (SpdDirect_*.xml)|SpdDirect_*.xml"
        If d.ShowDialog = Windows.Forms.DialogResult.OK Then RestoreBackup(d.FileName)
    End Sub

    ''' <summary>Puts a daily copy back as the settings file, reads it and shows it.</summary>
    Public Sub RestoreBackup(ByVal FileName As String)
        Try
            ' The chosen file overwrites the live settings file. If the copy fails, ReadCFG is
            ' never reached and the current settings stay loaded; if ReadCFG fails, the file has
            ' already been replaced.
            IO.File.Copy(FileName, ConfPath & "\SpdDirect.xml", True)
            ReadCFG()
            ' Relays out the form after ReadCFG reloads the settings.
            PerformLayout()
            MsgBox("Конфигурация восстановлена", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
#End Region
End Class
