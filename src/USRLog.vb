' Shows a list whose first column holds an address, possibly followed by ":" and more text, and
' offers lookups and host-name filling for its rows. A double-click, the Enter key or the context
' menu sends the selected address to Srv.APIWhoIs and shows the returned text in the modal
' WhoISfrm dialog. The Net Geo item does the same with mode 1 instead of 0. The checkbox mirrors
' the AutoGetHostsNames flag and switches Timer1, which keeps one background thread per row in
' Resolvers. BraakRefresh, set on closing, makes the next tick stop the timer.
Partial Public Class USRLog
    ''' <summary>
    ''' Read by Timer1_Tick, so a tick arriving after the form starts closing turns the timer off
    ''' instead of starting more threads.
    ''' </summary>
    Dim BraakRefresh As Boolean = False

    Private Sub USRLog_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        BraakRefresh = True
    End Sub

    Private Sub USRLog_Layout(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout
        ' Layout can fire many times, so the checkbox is re-synced to the current
        ' AutoGetHostsNames value whenever the form lays out.
        AutoGetHostsNamesCK.Checked = AutoGetHostsNames
    End Sub

    Private Sub USRLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load


    End Sub


    Private Sub USRLog_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error Resume Next
        ' Keeps the list clear of the bottom row. For example, a 600x400 form gives a 562x310
        ' list, with the label and checkbox at y 335.
        UsrStat.Size = New Point(Width - 38, Height - 90)
        Label6.Location = New Point(Label6.Left, Height - 65)
        ' Right-aligns the checkbox 21 pixels in from the form's right edge.
        AutoGetHostsNamesCK.Location = New Point(Me.Width - AutoGetHostsNamesCK.Width - 21, Me.Height - 65)
    End Sub

    Private Sub HideButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HideButton.Click
        Me.Close()

    End Sub

    ' Сортировка по клику на колонке

    Private Sub UsrStat_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles UsrStat.ColumnClick

        On Error Resume Next
        ' The order flips on every click, whichever column is clicked. A list that starts with no
        ' sorting goes to Ascending first.
        If UsrStat.Sorting = SortOrder.Ascending Then
            UsrStat.Sorting = SortOrder.Descending
        Else
            UsrStat.Sorting = SortOrder.Ascending
        End If
        UsrStat.ListViewItemSorter = New ListViewItemComparer(e.Column, UsrStat.Sorting)
        UsrStat.Sort()

    End Sub

    Private Sub UsrStat_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles UsrStat.DoubleClick
        Try
            UsrStat.Cursor = Cursors.WaitCursor
            Dim ip() = UsrStat.SelectedItems(0).SubItems(0).Text.Split(":")
            WhoISfrm.WhoIsText.Text = Srv.APIWhoIs(ip(0), 0)
            WhoISfrm.WhoIsText.SelectionStart = 0
            WhoISfrm.WhoIsText.SelectionLength = 0
            Dim usrIP As String() = Split(UsrStat.SelectedItems(0).Text, ":")
            WhoISfrm.Text = "Who Is  -  " & usrIP(0)
            ' ShowDialog blocks until the dialog closes, so the wait cursor stays until then. It
            ' is reset below after success or error alike.
            WhoISfrm.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        UsrStat.Cursor = Cursors.Default
    End Sub

    Private Sub UsrStat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UsrStat.KeyDown
        ' Passing Nothing is harmless because the double-click handler never reads its arguments.
        If e.KeyCode = Keys.Enter Then UsrStat_DoubleClick(Me, Nothing)
    End Sub

    Private Sub USRLog_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        On Error Resume Next
        UsrStat.Select()
        ' On an empty list this line throws, and On Error Resume Next skips it.
        UsrStat.Items(0).Selected = True

    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' Greys out Who Is when nothing is selected, so the menu cannot start a lookup without a
        ' row.
        If UsrStat.SelectedItems.Count = 0 Then
            WhoIsToolStripMenuItem.Enabled = False
        Else
            WhoIsToolStripMenuItem.Enabled = True
        End If
    End Sub

    Private Sub WhoIsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WhoIsToolStripMenuItem.Click
        UsrStat_DoubleClick(Me, Nothing)
    End Sub

    Private Sub AutoGetHostsNamesCK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoGetHostsNamesCK.Click
        On Error Resume Next
        AutoGetHostsNames = AutoGetHostsNamesCK.Checked
        ' The timer runs only while the flag is set, and the direct tick call fills names at once
        ' instead of after the first interval.
        Timer1.Enabled = AutoGetHostsNames
        UsrStat.Focus()
        If AutoGetHostsNames Then Timer1_Tick(Me, Nothing)
    End Sub

    Private Sub UsrStat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsrStat.SelectedIndexChanged

    End Sub

    Private Sub NetGEOToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NetGEOToolStripMenuItem.Click
        Try
            UsrStat.Cursor = Cursors.WaitCursor
            Dim ip() = UsrStat.SelectedItems(0).SubItems(0).Text.Split(":")
            ' Mode 1 selects the Net Geo lookup, while the Who Is path passes 0.
            WhoISfrm.WhoIsText.Text = Srv.APIWhoIs(ip(0), 1)
            WhoISfrm.WhoIsText.SelectionStart = 0
            WhoISfrm.WhoIsText.SelectionLength = 0
            Dim usrIP As String() = Split(UsrStat.SelectedItems(0).Text, ":")
            WhoISfrm.Text = "Net Geo  -  " & usrIP(0)
            WhoISfrm.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        UsrStat.Cursor = Cursors.Default
    End Sub

    Private Sub AutoGetHostsNamesCK_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoGetHostsNamesCK.CheckedChanged

    End Sub

    ''' <summary>
    ''' Keyed by the row object itself. Nothing here removes entries, so a row gets at most one
    ''' thread while it remains the same item.
    ''' </summary>
    Dim Resolvers As New Dictionary(Of ListViewItem, System.Threading.Thread)

    ''' <summary>
    ''' Fills the host column: one HostResolver thread per row, whose name carries the host after
    ''' "++" once it is resolved; stops when the window closes or the option is off.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error Resume Next
        If BraakRefresh Or Not AutoGetHostsNames Then Timer1.Enabled = False : Exit Sub
        ' After the first tick the interval is fixed at 500 ms, whatever it was before.
        Timer1.Interval = 500
        For Each row As ListViewItem In UsrStat.Items
            ' New rows get a thread, and rows already known are only polled for a result.
            If Not Resolvers.ContainsKey(row) Then
                Dim t As New System.Threading.Thread(AddressOf New HostResolver(row.Text).DoResolve)
                t.IsBackground = True
                Resolvers.Add(row, t)
                t.Start()
            ElseIf row.SubItems(1).Text = "" And Not IsNothing(Resolvers(row).Name) Then
                ' Takes everything after the first "++". For example, a Name of "7++srv1" gives
                ' InStr 2, so Mid starts at 4 and yields "srv1".
                row.SubItems(1).Text = Mid(Resolvers(row).Name, InStr(Resolvers(row).Name, "++") + 2)
            End If
        Next
    End Sub
End Class
