' A small form that pops up a context menu at the mouse pointer and copies the clicked menu item's
' own text to the clipboard, confirming success or showing the error in a message box. The copy
' handlers for the other items forward the clicked item to one shared copy handler. Before each
' opening, the menu fills two items with YourDev and sets the activation and upgrade items from
' BetaTester, ConstMod.Затык and USR_LIM. Activation opens ActFrm modally, and the upgrade item
' hands off to MainFRM.
Imports IxsaVik.ConstMod

Public NotInheritable Class HumorBox


    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Close()
    End Sub


    Private Sub OKButton_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Close()
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        ' Any failure to show the menu is swallowed by On Error Resume Next.
        ContextMenuStrip1.Show(MousePosition)
    End Sub

    ''' <summary>
    ''' Shared copy handler: it copies whatever Text the sender carries, so callers must pass the
    ''' clicked menu item as sender.
    ''' </summary>
    Private Sub R410895523103ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles R410895523103ToolStripMenuItem.Click
        On Error Resume Next
        Clipboard.Clear()
        ' Discards any error raised by Clipboard.Clear, so only a SetText failure reaches the
        ' check below.
        Err.Clear()
        ' sender is typed Object, so Text is resolved late-bound, and a sender without Text ends
        ' up in the Critical message.
        Clipboard.SetText(sender.Text)
        If Err.Number = 0 Then
            MsgBox("№ скопирован в буфер", MsgBoxStyle.Information)
        Else
            MsgBox(Err.Description, MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub Z251029539887ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Z251029539887ToolStripMenuItem.Click
        ' Passes the item itself, so its own text is copied; the target ignores e.
        R410895523103ToolStripMenuItem_Click(sender, Nothing)
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem4.Click
        R410895523103ToolStripMenuItem_Click(sender, Nothing)
    End Sub

    Private Sub НЕТУToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles НЕТУToolStripMenuItem.Click
        R410895523103ToolStripMenuItem_Click(sender, Nothing)
    End Sub

    ''' <summary>
    ''' Runs before every display, so the texts and states are refreshed each time the menu opens.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        On Error Resume Next
        'в пунктах "табличка ид" проставляем ид
        ToolStripMenuItem4.Text = YourDev
        НЕТУToolStripMenuItem.Text = YourDev
        ' BetaTester always enables activation; otherwise the item follows ConstMod.Затык.
        If BetaTester Then
            АктивироватьToolStripMenuItem.Enabled = True
        Else
            АктивироватьToolStripMenuItem.Enabled = ConstMod.Затык
        End If
        If АктивироватьToolStripMenuItem.Enabled = False Then

            ' Upgrade shows only when activation is disabled and USR_LIM is below 9999, e.g. 5
            ' shows it, 9999 hides it.
            If USR_LIM < 9999 Then
                УсовершеностватьЛицензиюToolStripMenuItem.Visible = True
            Else
                УсовершеностватьЛицензиюToolStripMenuItem.Visible = False
            End If
        Else
            УсовершеностватьЛицензиюToolStripMenuItem.Visible = False
        End If

    End Sub

    Private Sub СкороЗаведуToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles СкороЗаведуToolStripMenuItem.Click
        R410895523103ToolStripMenuItem_Click(sender, Nothing)
    End Sub

    Private Sub АктивироватьToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles АктивироватьToolStripMenuItem.Click
        ' ShowDialog blocks until ActFrm is closed.
        ActFrm.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem6_Click(sender As System.Object, e As System.EventArgs)
        On Error Resume Next
        Clipboard.Clear()
        Clipboard.SetText(sender.Text)
        MsgBox("№ скопирован в буфер", MsgBoxStyle.Information)
    End Sub

    Private Sub ToolStripMenuItem8_Click(sender As System.Object, e As System.EventArgs)
        R410895523103ToolStripMenuItem_Click(sender, Nothing)
    End Sub

    Private Sub ToolStripMenuItem10_Click(sender As System.Object, e As System.EventArgs)
        R410895523103ToolStripMenuItem_Click(sender, Nothing)
    End Sub

    Private Sub РублейToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        MsgBox("Положите сумму пожертвования на телефон ;)", MsgBoxStyle.Information)
    End Sub

    Private Sub УсовершеностватьЛицензиюToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles УсовершеностватьЛицензиюToolStripMenuItem.Click
        MainFRM.ActivateProgradBTN_Click(Me, Nothing)
    End Sub
End Class
