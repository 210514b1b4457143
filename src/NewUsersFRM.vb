''' <summary>
''' Shows a list of users and routes actions on the selected rows to shared helpers. Most menu
''' commands collect the selection through GetSelectedUsers and pass it to IxsaVik.Layout methods.
''' The limits editor instead goes through UsersCFG and writes the chosen values back into the rows.
''' Enter, double-click and the limits menu item all reach one handler, and Ctrl+A relies on a flag
''' set in KeyDown and cleared in KeyUp. The close button resets the shared new-user counter and
''' array, while the hide button leaves them intact.
''' </summary>
Public Class NewUsersFRM
    Dim T As String = "bad"
    Dim P As String
    Dim CtrlDown As Boolean
    Public Structure ClientInfo
        Public ClientName As String
        Public ClientGroup As String
        Public CurRx As Integer
        Public CurTx As Integer
        Public Traffic As Integer
        Public TopRx As Integer
        Public TopTx As Integer
        Public TopRx2 As Integer
        Public TopTx2 As Integer
        Public State As Integer
        Public StartDate As Date
        Public StopDate As Date
        Public Priority As Single
        Public Priority2 As Single
        Public SetRx As Integer
        Public SetTx As Integer
        Public CantWrite As Boolean
        Public VIP As Boolean
        Public MonthLimit As Integer
    End Structure
    Dim U(7) As ClientInfo

    Private Sub Form1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click

    End Sub

    ''' <summary>
    ''' Opens one limits editor for all selected rows at once, then copies its Rx, Tx and priority
    ''' text into subitems 1 and 2 of every selected row. Entering 512 and 256, for example, makes
    ''' each row show "512 / 256". Because errors are resumed, a failure inside the editor does not
    ''' stop the loop.
    ''' </summary>
    Private Sub UsrList_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsrList.DoubleClick
        On Error Resume Next
        If UsrList.SelectedItems.Count = 0 Then Exit Sub
        Dim USrs As New UsersCFG(GetSelectedUsers(UsrList))
        USrs.SetUsrLimits2()
        For G = 0 To UsrList.SelectedItems.Count - 1
            UsrList.SelectedItems(G).SubItems(1).Text = USrs.LimitsFRM.RxText.Text & " / " & USrs.LimitsFRM.TxText.Text
            UsrList.SelectedItems(G).SubItems(2).Text = USrs.LimitsFRM.PriorityText.Text
        Next
    End Sub

    Private Sub UsrList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UsrList.KeyDown
        ' Enter reuses the double-click path only when something is selected. The Control key is
        ' tracked here because KeyUp must know it is still held when A is released.
        If e.KeyCode = Keys.Enter And UsrList.SelectedItems.Count > 0 Then UsrList_DoubleClick(Me, Nothing)
        If e.KeyCode = Keys.ControlKey Then CtrlDown = True
    End Sub

    Private Sub UsrList_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UsrList.KeyUp
        ' Select-all fires when A is released while the KeyDown flag is still set. If Control is
        ' released first, the flag is cleared and nothing is selected.
        If e.KeyCode = Keys.A And CtrlDown Then
            For i = 0 To UsrList.Items.Count - 1
                UsrList.Items(i).Selected = True
            Next
        End If
        If e.KeyCode = Keys.ControlKey Then CtrlDown = False
    End Sub

    Private Sub UsrList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsrList.SelectedIndexChanged

    End Sub

    Private Sub NewUsersFRM_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        On Error Resume Next
        ' Keeps both buttons at the bottom right, with Button2 left of Button1 and an 8-pixel gap
        ' (32 minus 24), and lets the list fill the rest. With width 600 and 75-pixel buttons,
        ' Button1 goes to x 501 and Button2 to x 418, ending at 493.
        Button1.Location = New Point(Me.Width - Button1.Width - 24, Me.Height - Button1.Height - 43)
        Button2.Location = New Point(Me.Width - Button1.Width - Button2.Width - 32, Me.Height - Button2.Height - 43)
        UsrList.Size = New Point(Me.Width - 36, Me.Height - Button1.Height - 66)
    End Sub

    Private Sub NewUsersFRM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UsrList.Select()
    End Sub

    Private Sub ЛимитыToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ЛимитыToolStripMenuItem.Click
        UsrList_DoubleClick(Me, Nothing)
    End Sub

    Private Sub УстановкиToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles УстановкиToolStripMenuItem.Click
        On Error Resume Next
        If UsrList.SelectedItems.Count = 0 Then Exit Sub
        IxsaVik.Layout.SetUsrStates(GetSelectedUsers(UsrList))
    End Sub

    Private Sub БалансToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles БалансToolStripMenuItem.Click
        On Error Resume Next
        If UsrList.SelectedItems.Count = 0 Then Exit Sub
        ' The wrong separator is derived once from the system one and cached, so "1.5" and "1,5"
        ' both become valid numbers before IsNumeric checks them.
        If BadDecimalSeparator = "" Then
            If GoodDecimalSeparator = "," Then BadDecimalSeparator = "."
            If GoodDecimalSeparator = "." Then BadDecimalSeparator = ","
        End If


        Dim i = InputBox("Сколько добавить к счёту?").Replace(BadDecimalSeparator, GoodDecimalSeparator)
        ' Cancelling the input box returns an empty string, so nothing is added.
        If i = "" Then Exit Sub
        If Not IsNumeric(i) Then MsgBox("Вы ввели непрвильное число!", MsgBoxStyle.Exclamation) : Exit Sub
        IxsaVik.Layout.AddCash(GetSelectedUsers(UsrList), i, False, "", False)

    End Sub

    Private Sub СообщениеToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles СообщениеToolStripMenuItem.Click
        On Error Resume Next
        If UsrList.SelectedItems.Count = 0 Then Exit Sub
        IxsaVik.Layout.SendUsrMessage(GetSelectedUsers(UsrList))
    End Sub

    Private Sub УчётныеДанныеToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles УчётныеДанныеToolStripMenuItem.Click
        On Error Resume Next
        If UsrList.SelectedItems.Count = 0 Then Exit Sub
        ' Only the first selected row is used. Its text is put into the dialog's Tag and title
        ' before GetInfo and the modal ShowDialog run.
        AutorizeSettings.Tag = UsrList.SelectedItems(0).Text
        AutorizeSettings.Text = "Авторизация - " & UsrList.SelectedItems(0).Text
        AutorizeSettings.GetInfo()
        AutorizeSettings.ShowDialog()
    End Sub

    Private Sub КопироватьДанныеToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles КопироватьДанныеToolStripMenuItem.Click
        IxsaVik.Layout.CopyUserInfo(GetSelectedUsers(UsrList))
    End Sub

    Private Sub СброситьПарольToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles СброситьПарольToolStripMenuItem.Click
        IxsaVik.Layout.ResetPassword(GetSelectedUsers(UsrList))
    End Sub

    Private Sub NewUsersFRM_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout

    End Sub


    Private Sub NewUsersFRM_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        ' The glass effect is reapplied on every move, but only while Aero is on and NoDWM is not
        ' set. The background is made black before the call.
        If IsWindowsAeroEnabled() And Not NoDWM Then
            Dim MainBack As System.Drawing.Color = MainFRM.BackColor
            BackColor = Color.Black
            MakeWindowGlass(Me.Handle, 12, 12, 13, 50)
        End If
    End Sub

    Private Sub ContextMenuStrip1_Opened(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenuStrip1.Opened
        On Error Resume Next
        ' Menu entries that act on users are enabled only when at least one row is selected.
        If UsrList.SelectedItems.Count = 0 Then
            ЛимитыToolStripMenuItem.Enabled = False
            УстановкиToolStripMenuItem.Enabled = False
            БалансToolStripMenuItem.Enabled = False
            СообщениеToolStripMenuItem.Enabled = False
            ПользовательToolStripMenuItem.Enabled = False
        Else
            ЛимитыToolStripMenuItem.Enabled = True
            УстановкиToolStripMenuItem.Enabled = True
            СообщениеToolStripMenuItem.Enabled = True
            ПользовательToolStripMenuItem.Enabled = True
            БалансToolStripMenuItem.Enabled = True

        End If
        ' TI2 disables this entry whatever the selection, so the check must come after the block
        ' above.
        If TI2 Then ПользовательToolStripMenuItem.Enabled = False

    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub

    Private Sub NewUsersFRM_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub ПримечаниеToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ПримечаниеToolStripMenuItem.Click
        On Error Resume Next
        IxsaVik.Layout.AddNote(GetSelectedUsers(UsrList), "")
    End Sub

    Private Sub КПримечаниямToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles КПримечаниямToolStripMenuItem.Click
        On Error Resume Next
        Prim.Show()
        ' With no selection, SelectedItems(0) throws, and the resumed error leaves the search text
        ' unchanged.
        Prim.SearchText.Text = UsrList.SelectedItems(0).Text
        Prim.Log1.Select()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        ' Restores the main form's new-users button to the toolbar colour and empties the shared
        ' list, since ReDim without Preserve discards all entries, before closing.
        MainFRM.NewUsersButton.BackColor = MainFRM.ToolStrip1.BackColor
        NewUsersNum = 0
        ReDim NewUsers(1, 999)
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error Resume Next
        AutorizeSettings.Text = "Создать клиента"
        ' The name field is made editable so a new client can be entered, and the dialog is shown
        ' without blocking this form.
        AutorizeSettings.NameText.ReadOnly = False
        AutorizeSettings.Show()
    End Sub

    Private Sub HButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HButton.Click
        On Error Resume Next
        ' Hides rather than closes, so the list and the shared new-user data stay as they are.
        Me.Hide()
    End Sub
End Class
