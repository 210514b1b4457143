' Handles the main form's menu, tray icon and status strip events: it shows a selected user's
' agent version, opens help and settings, turns off MikroTik sync, toggles tooltips, switches
' compact layout, hides or restores the user counters, and exits. The layout handlers share the
' CompactView and HideUserCounters flags, and each one ends by calling Form1_Resize so the form
' re-arranges its controls. The compact menu's Click handler only flips Checked. The layout work
' happens in CheckedChanged, so setting Checked from code applies the same layout.
Imports Microsoft.VisualBasic
Imports System
Imports System.Drawing
Imports System.Threading
Imports System.Net.Sockets
Imports System.IO.Ports
Imports System.ComponentModel
Imports System.Security
Imports System.Security.Permissions
Imports Microsoft.Win32
Imports System.Management
Imports System.Windows.Forms


Partial Public Class MainFRM
    Inherits System.Windows.Forms.Form

    Private Sub ВерсияАгентаToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ВерсияАгентаToolStripMenuItem.Click

        ' On Error Resume Next lets any runtime error, such as a failed user lookup, fall through
        ' to the next statement instead of stopping the handler.
        On Error Resume Next

        ' Exactly one row must be selected; zero or several selected rows only produce the warning
        ' at the end.
        If UsrList.SelectedItems.Count = 1 Then

            Dim i As Integer
            i = FindUserIndex(UsrList.SelectedItems(0).Text)

            ' A version that is not null but is empty means the user is connected without the
            ' agent, so the first message is shown and the handler returns. For example, AgentVer
            ' = "" stops here, while AgentVer = Nothing skips this block.
            If Not IsNothing(Users(i).AgentVer) Then
                If Users(i).AgentVer.Length = 0 Then
                    MsgBox(Users(i).ClientName & " не подключен через TI speed Agent!", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If

            ' Visual Basic treats Nothing as equal to an empty string in this comparison, so a
            ' null version fails the test and lands in the Else branch, which reports that no
            ' version was sent.
            If Users(i).AgentVer <> "" And Not IsNothing(Users(i).AgentVer) Then
                MsgBox(Users(i).ClientName & " использует:" & vbCrLf & vbCrLf & "TI speed Agent v." & Users(i).AgentVer & vbCrLf & vbCrLf & "Cоздан: " & vbCrLf & Users(i).AgentCreationDate, MsgBoxStyle.Information)
            Else
                MsgBox(Users(i).ClientName & " не сообщил версию TI speed Agent!", MsgBoxStyle.Exclamation)
            End If
        Else
            MsgBox("Выберите 1-го пользователя!", MsgBoxStyle.Exclamation)
        End If
        
    End Sub

    Private Sub НовыйКлиентToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles НовыйКлиентToolStripMenuItem.Click

        On Error Resume Next

        ' Reuses the toolbar button's handler so the menu item and the button create a client the
        ' same way.
        ToolStripButton1_Click(Me, Nothing)

    End Sub

    Private Sub ПомощьToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ПомощьToolStripMenuItem.Click

        On Error Resume Next

        ' Help is shown on a separate thread so the form's message loop keeps running while help
        ' opens.
        Dim ThreadX As New System.Threading.Thread(AddressOf Sys.ShowHelp)
        ThreadX.Start()

    End Sub

    Private Sub ToolStripDropDownButton2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStripDropDownButton2.MouseMove
        Me.StatusStrip1.Cursor = Cursors.Hand
    End Sub

    Private Sub ToolStripDropDownButton1_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton1.DropDownClosed
        ' After the drop-down closes, the strip is hidden again when the counters are hidden,
        ' which undoes the temporary display made by a right click on PrevIMG.
        If HideUserCounters Then StatusStrip1.Visible = False
    End Sub

    Private Sub ToolStripDropDownButton1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStripDropDownButton1.MouseMove
        Me.StatusStrip1.Cursor = Cursors.Hand
    End Sub

    Private Sub ОтключитьСинхронизациюToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ОтключитьСинхронизациюToolStripMenuItem.Click

        UseMikroTik = False
        SaveCFG(False)

    End Sub

    Private Sub НастройкиToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles НастройкиToolStripMenuItem.Click

        Config.Show()
        ' Opens the settings window and switches it to the tab at index 5.
        Config.TabControl1.SelectTab(5)

    End Sub

    Private Sub MTNotifyIcon_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MTNotifyIcon.MouseDoubleClick
        If e.Button = System.Windows.Forms.MouseButtons.Left Then 'Отклик по щелчку действ. кнопкой мыши
            НастройкиToolStripMenuItem_Click(Me, Nothing)
        End If
    End Sub

    Private Sub ВыходИзIxsaVikToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ВыходИзIxsaVikToolStripMenuItem.Click

        On Error Resume Next

        ' HideStart is set only when the form was already hidden, before the lines below hide the
        ' form in every case.
        If Visible = False Then
            HideStart = True
        End If

        NotifyIcon1.Visible = False
        WindowState = FormWindowState.Minimized
        Visible = False

        ' Runs the closing handler directly with no event arguments, then End stops the process
        ' even if other threads are still running.
        Me.Form1_FormClosing(Me, Nothing)
        Application.Exit()
        End

    End Sub

    Private Sub СообщениеОшибкиToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles СообщениеОшибкиToolStripMenuItem.Click

        ' Nothing is shown when no error text is stored.
        If MT_ErrText.Length > 0 Then
            MsgBox(MT_ErrText, MsgBoxStyle.Exclamation)
        End If
        
    End Sub


    ''' <summary>
    ''' Each time the menu opens, the tooltip check mark is synced from MT_Tips, so it reflects
    ''' changes made elsewhere.
    ''' </summary>
    Private Sub MT_ContextMenu_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MT_ContextMenu.Opening

        On Error Resume Next

        ВсплывающиеПодсказкиToolStripMenuItem.Checked = MT_Tips

    End Sub

    Private Sub ВсплывающиеПодсказкиToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ВсплывающиеПодсказкиToolStripMenuItem.Click

        ВсплывающиеПодсказкиToolStripMenuItem.Checked = Not (ВсплывающиеПодсказкиToolStripMenuItem.Checked)
        ' Writes the toggled state back, so MT_Tips and the check mark stay equal.
        MT_Tips = ВсплывающиеПодсказкиToolStripMenuItem.Checked

    End Sub

    Private Sub КомпактныйРежимToolStripMenuItem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles КомпактныйРежимToolStripMenuItem.CheckedChanged

        CompactView = КомпактныйРежимToolStripMenuItem.Checked

        If CompactView Then 'режим изменен на компактный

            ToolStrip1.Height = 20

            For i As Integer = 0 To ToolStrip1.Items.Count - 1
                ToolStrip1.Items(i).DisplayStyle = ToolStripItemDisplayStyle.Image
                ToolStrip1.Items(i).Width = 25
            Next

            ' LinesNum items starting at index 12 lose their text and width. With LinesNum = 3,
            ' that is items 12, 13 and 14.
            For i As Integer = 0 To LinesNum - 1
                ToolStrip1.Items(i + 12).Text = ""
                ToolStrip1.Items(i + 12).Width = 0
            Next

            ' In compact mode the list sits directly under the 20-pixel strip. In normal mode it
            ' is placed at 61 + 9 = 70 pixels with a 12-pixel left margin.
            UsrList.Top = ToolStrip1.Height
            UsrList.Left = 0

        Else 'режим изменен на обычный фуллскрин

            ToolStrip1.Height = 61

            For i As Integer = 0 To ToolStrip1.Items.Count - 1
                ToolStrip1.Items(i).DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
                ' The first item gets 104 pixels and every other item gets 65.
                If i = 0 Then
                    ToolStrip1.Items(i).Width = 104
                Else
                    ToolStrip1.Items(i).Width = 65
                End If
            Next

            UsrList.Top = ToolStrip1.Height + 9
            UsrList.Left = 12

        End If

        HelpLbl.Visible = Not (CompactView)
        ' Re-runs the resize logic so the list and the other controls fit the new strip height.
        Form1_Resize(Me, Nothing)

    End Sub

    ''' <summary>
    ''' Flipping Checked raises CheckedChanged, which applies the layout.
    ''' </summary>
    Private Sub КомпактныйРежимToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles КомпактныйРежимToolStripMenuItem.Click
        КомпактныйРежимToolStripMenuItem.Checked = Not (КомпактныйРежимToolStripMenuItem.Checked)
    End Sub

    Private Sub ToolStripDropDownButton3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripDropDownButton3.Click
        ' HideUserCounters keeps the strip hidden across drop-down closes, and PrevIMG becomes the
        ' control that brings it back.
        HideUserCounters = True
        StatusStrip1.Visible = False

        PrevIMG.Visible = True
        Form1_Resize(Me, Nothing)
    End Sub

    Private Sub ToolStripDropDownButton3_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ToolStripDropDownButton3.MouseMove
        StatusStrip1.Cursor = Cursors.Hand
    End Sub

    Private Sub PrevIMG_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PrevIMG.MouseClick
        ' A left click restores the counters fully. The help label returns only outside compact
        ' mode.
        If e.Button = System.Windows.Forms.MouseButtons.Left Then 'Отклик по щелчку левой кнопкой мыши
            StatusStrip1.Visible = True
            HideUserCounters = False
            PrevIMG.Visible = False
            If Not (CompactView) Then HelpLbl.Visible = True
            Form1_Resize(Me, Nothing)
        End If
        ' A right click shows the strip and opens the drop-down but leaves HideUserCounters set,
        ' so closing the drop-down hides the strip again.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then 'Отклик по щелчку правой кнопкой мыши
            StatusStrip1.Visible = True
            ToolStripDropDownButton1.ShowDropDown()
        End If
    End Sub


    Private Sub MainFRM_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles Me.DoubleClick
        ' A double click on the form does the same as the activate button.
        ActivateProgradBTN_Click(Me, Nothing)
    End Sub


End Class
