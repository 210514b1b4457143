''' <summary>
''' Shows a pick list of devices and reports the user's choice through DialogResult. Each time the
''' window is shown, and on Refresh, RefHDDandFLASH runs DevEngine.EnumDevExt and refills HDDList.
''' Each item takes DevLayout's second row as its text and the first row as its Tag. Double-click,
''' Enter and OK all share one confirm path. Both OK and Cancel hide the form rather than close it,
''' so the caller can still read the selection afterwards.
''' </summary>
Public Class HDDChois

    Private Sub HDDList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HDDList.Click

    End Sub

    Private Sub HDDList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles HDDList.DoubleClick
        OKButton_Click(Me, Nothing)
    End Sub

    Private Sub HDDList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles HDDList.KeyDown
        If e.KeyCode = Keys.Return Then
            OKButton_Click(Me, Nothing)
        End If
    End Sub

    Private Sub HDDList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HDDList.SelectedIndexChanged

    End Sub

    Private Sub HDDChois_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' With nothing selected the dialog stays open, so Enter or a double-click on an empty list
        ' does nothing.
        If HDDList.SelectedItems.Count = 0 Then Exit Sub
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub HDDChois_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout

    End Sub

    Private Sub RefreshButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshButton.Click
        RefHDDandFLASH()
        HDDList.Select()
    End Sub

    Public Sub RefHDDandFLASH()
        ' Any failing step is skipped and execution continues, so the default cursor is still
        ' restored at the end.
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor appear before the enumeration blocks the UI thread.
        Application.DoEvents()
        DevEngine.EnumDevExt()
        System.Threading.Thread.Sleep(77)

        ' The list is cleared and rebuilt from the current arrays only after enumeration and the
        ' short pause.
        HDDList.Items.Clear()
        Dim i As Integer, lvTemp As ListViewItem
        For i = 0 To dev.Length - 1
            ' добавляем название теперь добавляем сразу же в нём айдишники для работы с ними
            lvTemp = New ListViewItem(DevLayout(1, i))
            lvTemp.Tag = DevLayout(0, i)
            HDDList.Items.Add(lvTemp)
        Next i

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.Hide()
    End Sub

    Private Sub HDDChois_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub HDDChois_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        RefHDDandFLASH()
        HDDList.Select()
    End Sub
End Class
