''' <summary>
''' Lists entries of the shared Users array in the UsrList list view, filtered by the SearchText
''' box, and passes context-menu and keyboard commands for the selected rows to IxsaVik.Layout
''' routines, mostly through Sys.GetSelectedUsers(UsrList). SearchText_TextChanged_1 rebuilds the
''' list: it clears it, adds one row per match through AddItm, then sorts again by SortCol1 and
''' SortDirectional1. Column clicks update those two values, so the chosen sort survives every
''' rebuild. The Shown event triggers the first fill. Activated refreshes the icon and tooltip of
''' each selected row from Users, finding the user by row text through FindUserIndex. Most handlers
''' use On Error Resume Next, so a failing step is skipped without notice.
''' </summary>
Public Class SearchForm
    ''' <summary>
    ''' True from the ControlKey KeyDown until its KeyUp on UsrList; UsrList_KeyUp reads it to
    ''' recognise Ctrl+A.
    ''' </summary>
    Private CtrlDown As Boolean

    Private Sub HideButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    Private Sub UsrList_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs)
        On Error Resume Next
        If UsrList.Sorting = SortOrder.Ascending Then
            UsrList.Sorting = SortOrder.Descending
        Else
            UsrList.Sorting = SortOrder.Ascending
        End If
        UsrList.ListViewItemSorter = New ListViewItemComparer(e.Column, UsrList.Sorting)

    End Sub

    Private Sub UsrList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub UsrList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ЛимитыToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call UsrList_DoubleClick(Me, Nothing)
    End Sub

    Private Sub УстановкиToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub СтатистикаToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        Call IxsaVik.Layout.GetUsrStat(UsrList, e)
    End Sub
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()


        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub ПереместитьГруппуToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Shares its path with a double-click and with Enter in UsrList, so changes to the limits
    ''' dialog belong in UsrList_DoubleClick.
    ''' </summary>
    Private Sub ЛимитыToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ЛимитыToolStripMenuItem.Click
        On Error Resume Next
        If UsrList.SelectedItems.Count = 0 Then Exit Sub

        ' UsrList_DoubleClick never reads its event argument and collects the selected names
        ' itself, so passing Nothing is enough.
        UsrList_DoubleClick(Me, Nothing)
    End Sub

    ''' <summary>
    ''' The Insert key in UsrList_KeyUp also calls this handler, which relies on this
    ''' empty-selection guard.
    ''' </summary>
    Private Sub УстановкиToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles УстановкиToolStripMenuItem.Click

        On Error Resume Next
        If UsrList.SelectedItems.Count = 0 Then Exit Sub

        Call IxsaVik.Layout.SetUsrStates(Sys.GetSelectedUsers(UsrList))
    End Sub

    Private Sub СтатистикаToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub СообщениеToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles СообщениеToolStripMenuItem.Click
        On Error Resume Next
        If UsrList.SelectedItems.Count = 0 Then Exit Sub

        Call IxsaVik.Layout.SendUsrMessage(Sys.GetSelectedUsers(UsrList))
    End Sub

    Private Sub ПереместитьГруппуToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub СетАктивностьToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles СетАктивностьToolStripMenuItem.Click
        On Error Resume Next
        If UsrList.SelectedItems.Count = 0 Then Exit Sub

        Call IxsaVik.Layout.GetNetStat(Sys.GetSelectedUsers(UsrList))
    End Sub
    ''' <summary>
    ''' Only the first selected row is used, even when several rows are selected.
    ''' </summary>
    Private Sub УчётныеДанныеToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles УчётныеДанныеToolStripMenuItem.Click
        On Error Resume Next
        If UsrList.SelectedItems.Count = 0 Then Exit Sub
        ' Tag and caption are set before GetInfo and the modal ShowDialog, so both are in place
        ' when those calls run.
        AutorizeSettings.Tag = UsrList.SelectedItems(0).Text
        AutorizeSettings.Text = "Авторизация - " & UsrList.SelectedItems(0).Text
        AutorizeSettings.GetInfo()
        AutorizeSettings.ShowDialog()
    End Sub

    ''' <summary>
    ''' Has no empty-selection check of its own; the selection is passed straight on.
    ''' </summary>
    Private Sub КопироватьДанныеToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles КопироватьДанныеToolStripMenuItem.Click
        Call IxsaVik.Layout.CopyUserInfo(Sys.GetSelectedUsers(UsrList))

    End Sub

    Private Sub СброситьПарольToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles СброситьПарольToolStripMenuItem.Click
        Call IxsaVik.Layout.ResetPassword(Sys.GetSelectedUsers(UsrList))
    End Sub

    ''' <summary>
    ''' Down arrow moves from the search box to the first row; UsrList_KeyDown sends Up on row 0
    ''' back here, which makes a keyboard round trip.
    ''' </summary>
    Private Sub SearchText_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SearchText.KeyDown
        If e.KeyCode = Keys.Down AndAlso UsrList.Items.Count > 0 Then
            UsrList.Focus()
            UsrList.Items(0).Focused = True
            UsrList.Items(0).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' Public and also called from SearchForm_Shown with Nothing arguments, so it must not read
    ''' sender or e. BeginUpdate and EndUpdate enclose the whole rebuild to avoid redrawing on each
    ''' row.
    ''' </summary>
    Public Sub SearchText_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchText.TextChanged
        On Error Resume Next
        UsrList.BeginUpdate()
        UsrList.Items.Clear()
        ' EndUpdate has to run before this early exit so BeginUpdate stays balanced; the list is
        ' left empty.
        If IsNothing(Users) Then
            UsrList.EndUpdate()
            Exit Sub
        End If
        ' With an empty search text, every user that has a ClientName is listed.
        If SearchText.Text.Length > 0 Then
            ' Row tooltips are switched on only here; the unfiltered branch leaves the property as
            ' it was.
            UsrList.ShowItemToolTips = True

            Dim i As Integer
            For i = 0 To Users.Length - 1
                ' Entries without a ClientName are skipped as empty slots, in both branches.
                If IsNothing(Users(i).ClientName) Then Continue For

                ' Wrapping the text in "*" makes this a substring match. Characters such as ?, #
                ' and [ in the search text keep their Like meaning; a text that is no valid pattern
                ' matches nothing. Name and group are matched untrimmed, while IP, FIO and note are
                ' matched trimmed. The IP is not upper-cased.
                Dim Found As Boolean = False
                Found = UCase(Users(i).ClientName) Like "*" & SearchText.Text.ToUpper & "*" _
                        Or UCase(Users(i).ClientGroup) Like "*" & SearchText.Text.ToUpper & "*" _
                        Or Users(i).HardIP Like "*" & SearchText.Text.Trim(" "c) & "*" _
                        Or UCase(Users(i).FIO) Like "*" & SearchText.Text.ToUpper.Trim(" "c) & "*" _
                        Or UCase(Users(i).Prim) Like "*" & SearchText.Text.ToUpper.Trim(" "c) & "*"
                If Found Then
                    AddItm(i)
                End If
            Next
        Else
            Dim i As Integer
            For i = 0 To Users.Length - 1
                If IsNothing(Users(i).ClientName) Then Continue For
                AddItm(i)
            Next
        End If


        ' Applies the last column and direction chosen in UsrList_ColumnClick1, so a rebuilt list
        ' keeps the user's sort order.
        UsrList.Sorting = SortDirectional1
        UsrList.ListViewItemSorter = New ListViewItemComparer(SortCol1, UsrList.Sorting)
        UsrList.Sort()


        UsrList.EndUpdate()

    End Sub

    ''' <summary>
    ''' Builds one row for Users(Ind): ClientName as the text, then ClientGroup, FIO and Prim as
    ''' subitems 1 to 3. Column indexes used for sorting follow that order. The icon rule here is
    ''' repeated in SearchForm_Activated, so the two must be changed together.
    ''' </summary>
    Public Sub AddItm(ByVal Ind As Integer)
        On Error Resume Next

        Dim item As New ListViewItem(Users(Ind).ClientName)
        Dim Subitem As New ListViewItem.ListViewSubItem(item, Users(Ind).ClientGroup)

        ' A user counts as active when State is UserState.Worte, StopDate is at least one day
        ' after today and StartDate is today or earlier. Example: StartDate three days ago gives
        ' -3 <= 0, and StopDate tomorrow gives 1 >= 1, so the user is active; a StopDate of today
        ' gives 0, so the icon becomes 3.
        If Users(Ind).State = UserState.Worte And (Users(Ind).StopDate - Date.Today).TotalDays >= 1 And (Users(Ind).StartDate - Date.Today).TotalDays <= 0 Then
            ' For active users: connected with agent gives icon 4, connected without agent gives
            ' 0, and not connected gives 1. Every inactive user gets 3.
            If Users(Ind).isConnected Then
                If Users(Ind).AgentConnected Then
                    item.ImageIndex = 4
                Else
                    item.ImageIndex = 0
                End If
            Else
                item.ImageIndex = 1
            End If
        Else
            item.ImageIndex = 3
        End If

        ' The tooltip shows the date range and the balance with its currency name; it appears only
        ' while ShowItemToolTips is on.
        item.ToolTipText = "Даты:     " & Users(Ind).StartDate.ToShortDateString & " - " & Users(Ind).StopDate.ToShortDateString _
        & vbNewLine & "Баланс:  " & Users(Ind).Cash & " " & Users(Ind).CashName


        ' The subitem constructor does not attach the cell; the Add calls do, and their order
        ' fixes the column indexes 1, 2 and 3.
        item.SubItems.Add(Subitem)

        Subitem = New ListViewItem.ListViewSubItem(item, Users(Ind).FIO)
        item.SubItems.Add(Subitem)

        Subitem = New ListViewItem.ListViewSubItem(item, Users(Ind).Prim)
        item.SubItems.Add(Subitem)

        UsrList.Items.Add(item)


    End Sub

    ''' <summary>
    ''' An empty answer, including Cancel, exits without a message; a non-numeric one gets a
    ''' warning. IsNumeric also accepts negatives such as "-50", and the text is passed on as a
    ''' string.
    ''' </summary>
    Private Sub БалансToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles БалансToolStripMenuItem.Click
        On Error Resume Next

        If UsrList.SelectedItems.Count = 0 Then Exit Sub

        Dim res As String = InputBox("Сколько добавить к счёту?")
        If res = "" Then Exit Sub
        If Not IsNumeric(res) Then
            MsgBox("Вы ввели непрвильное число!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Call IxsaVik.Layout.AddCash(Sys.GetSelectedUsers(UsrList), res, False, "", False)

    End Sub

    ''' <summary>
    ''' Toggles the direction on every click, whatever the column. Example: ascending by column 0,
    ''' then a click on column 2 sorts column 2 descending. Storing both values lets
    ''' SearchText_TextChanged_1 reapply them.
    ''' </summary>
    Private Sub UsrList_ColumnClick1(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles UsrList.ColumnClick

        On Error Resume Next
        If UsrList.Sorting = SortOrder.Ascending Then
            UsrList.Sorting = SortOrder.Descending
        Else
            UsrList.Sorting = SortOrder.Ascending
        End If

        SortCol1 = e.Column
        SortDirectional1 = UsrList.Sorting

        UsrList.ListViewItemSorter = New ListViewItemComparer(e.Column, UsrList.Sorting)
        UsrList.Sort()
    End Sub

    ''' <summary>
    ''' Also reached through Enter in UsrList_KeyDown and through the limits menu item. With no
    ''' selection the array is declared with upper bound -1, which makes it empty, so SetUsrLimits
    ''' gets zero names.
    ''' </summary>
    Private Sub UsrList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles UsrList.DoubleClick
        On Error Resume Next

        Dim userNames(UsrList.SelectedItems.Count - 1) As String

        Dim i As Integer
        For i = 0 To UsrList.SelectedItems.Count - 1
            userNames(i) = UsrList.SelectedItems(i).Text
        Next
        Call IxsaVik.Layout.SetUsrLimits(userNames)
    End Sub

    ''' <summary>
    ''' Runs after the menu is shown, not in Opening. The disabling branch covers ten items;
    ''' УчётныеДанные, КопироватьДанные and СброситьПароль are only ever enabled here, so they keep
    ''' whatever state they had before.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opened(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenuStrip1.Opened
        On Error Resume Next

        If UsrList.SelectedItems.Count = 0 Then
            ЛимитыToolStripMenuItem.Enabled = False
            СтатистикаToolStripMenuItem.Enabled = False
            УстановкиToolStripMenuItem.Enabled = False
            БалансToolStripMenuItem.Enabled = False
            ПримечаниеToolStripMenuItem.Enabled = False
            СетАктивностьToolStripMenuItem.Enabled = False
            ПереместитьГруппуToolStripMenuItem.Enabled = False
            СообщениеToolStripMenuItem.Enabled = False
            ПользовательToolStripMenuItem.Enabled = False
            ДополнительноToolStripMenuItem.Enabled = False
        Else
            ЛимитыToolStripMenuItem.Enabled = True
            СетАктивностьToolStripMenuItem.Enabled = True
            УстановкиToolStripMenuItem.Enabled = True
            СтатистикаToolStripMenuItem.Enabled = True
            ПереместитьГруппуToolStripMenuItem.Enabled = True
            СообщениеToolStripMenuItem.Enabled = True
            УчётныеДанныеToolStripMenuItem.Enabled = True
            КопироватьДанныеToolStripMenuItem.Enabled = True
            СброситьПарольToolStripMenuItem.Enabled = True
            ДополнительноToolStripMenuItem.Enabled = True
            ПользовательToolStripMenuItem.Enabled = True
            БалансToolStripMenuItem.Enabled = True
            ПримечаниеToolStripMenuItem.Enabled = True
        End If

    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub


    ''' <summary>
    ''' Key code 13 is Enter. Up on the first row hands focus back to SearchText, which reverses
    ''' SearchText_KeyDown.
    ''' </summary>
    Private Sub UsrList_KeyDown1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UsrList.KeyDown

        If e.KeyCode = 13 Then UsrList_DoubleClick(Me, Nothing)
        If e.KeyCode = Keys.ControlKey Then CtrlDown = True

        If e.KeyCode = Keys.Up AndAlso UsrList.Items.Count > 0 AndAlso UsrList.FocusedItem IsNot Nothing AndAlso UsrList.FocusedItem.Index = 0 Then
            SearchText.Focus()
            ' Puts the caret after the last character without selecting text, so further typing
            ' appends to the search.
            SearchText.Select(SearchText.Text.Length, 0)
        End If

    End Sub
    ''' <summary>
    ''' Ctrl+A is handled on key up by checking CtrlDown. Delete and Insert call the delete and
    ''' settings handlers, and each of them checks the selection itself.
    ''' </summary>
    Private Sub UsrList_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UsrList.KeyUp
        If e.KeyCode = Keys.A And CtrlDown Then
            Dim i As Integer
            For i = 0 To UsrList.Items.Count - 1
                UsrList.Items(i).Selected = True
            Next
        End If
        If e.KeyCode = Keys.ControlKey Then CtrlDown = False
        If e.KeyCode = Keys.Delete Then УдалитьToolStripMenuItem_Click(Me, Nothing)
        If e.KeyCode = Keys.Insert Then УстановкиToolStripMenuItem_Click_1(Me, Nothing)
    End Sub

    Private Sub UsrList_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles UsrList.Layout

    End Sub


    Private Sub UsrList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles UsrList.Resize

    End Sub

    Private Sub UsrList_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsrList.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' IxsaVik.Layout.DeleteUsers receives the selection first; after that the rows are removed
    ''' from the list without a rebuild.
    ''' </summary>
    Private Sub УдалитьToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles УдалитьToolStripMenuItem.Click
        On Error Resume Next

        If UsrList.SelectedItems.Count = 0 Then Exit Sub

        Call IxsaVik.Layout.DeleteUsers(Sys.GetSelectedUsers(UsrList), False)

        ' Removing a row shrinks SelectedItems, so the loop runs from the end; going forward would
        ' shift indexes and skip rows.
        Dim i As Integer
        For i = UsrList.SelectedItems.Count - 1 To 0 Step -1
            UsrList.SelectedItems(i).Remove()
        Next
    End Sub

    ''' <summary>
    ''' Refreshes only the selected rows, presumably after another window has changed those users.
    ''' Each row is matched to Users by its text through FindUserIndex, and the same icon and
    ''' tooltip rules as in AddItm apply.
    ''' </summary>
    Private Sub SearchForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        On Error Resume Next
        Dim i As Integer
        For i = 0 To UsrList.SelectedItems.Count - 1
            Dim ind As Integer = FindUserIndex(UsrList.SelectedItems(i).Text)

            If Users(ind).State = UserState.Worte And (Users(ind).StopDate - Date.Today).TotalDays >= 1 And (Users(ind).StartDate - Date.Today).TotalDays <= 0 Then
                If Users(ind).isConnected Then
                    If Users(ind).AgentConnected Then
                        UsrList.SelectedItems(i).ImageIndex = 4
                    Else
                        UsrList.SelectedItems(i).ImageIndex = 0
                    End If
                Else
                    UsrList.SelectedItems(i).ImageIndex = 1
                End If
            Else
                UsrList.SelectedItems(i).ImageIndex = 3
            End If
            UsrList.SelectedItems(i).ToolTipText = "Даты:     " & Users(ind).StartDate.ToShortDateString & " - " & Users(ind).StopDate.ToShortDateString _
        & vbNewLine & "Баланс:  " & Users(ind).Cash & " " & Users(ind).CashName
        Next
    End Sub


    ''' <summary>
    ''' The glass look applies only when IsWindowsAeroEnabled returns True and NoDWM is False. The
    ''' form turns black, and Label14 and Panel1 take MainFRM's background colour.
    ''' </summary>
    Private Sub SearchForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next

        Dim c As Color
        If IsWindowsAeroEnabled() And Not NoDWM Then
            c = MainFRM.BackColor
            Me.BackColor = Color.Black

            Me.Label14.BackColor = c
            Me.Panel1.BackColor = c

            MakeWindowGlass(Me.Handle, 12, 12, 5, 12)
        End If

    End Sub

    Private Sub HideButton_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HideButton.Click
        Me.Close()
    End Sub

    Private Sub ПримечаниеToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Fills the list once the form is shown, using whatever SearchText already holds.
    ''' </summary>
    Private Sub SearchForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        On Error Resume Next
        SearchText_TextChanged_1(Me, Nothing)
    End Sub

    Private Sub КПримечаниямToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Passes an empty string as the note text, and has no empty-selection check.
    ''' </summary>
    Private Sub ПримечаниеToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ПримечаниеToolStripMenuItem.Click
        Call IxsaVik.Layout.AddNote(Sys.GetSelectedUsers(UsrList), "")
    End Sub

    ''' <summary>
    ''' Prim is shown first, then its SearchText gets the first selected name. If nothing is
    ''' selected, SelectedItems(0) fails and On Error Resume Next skips that line, so Prim opens
    ''' with its old search text.
    ''' </summary>
    Private Sub КПримечаниямToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles КПримечаниямToolStripMenuItem.Click
        On Error Resume Next
        Prim.Show()
        Prim.SearchText.Text = UsrList.SelectedItems(0).Text
        Prim.Log1.Select()
    End Sub

    ''' <summary>
    ''' Unlike the other commands, this one passes the list view and the event arguments themselves
    ''' rather than the selected users.
    ''' </summary>
    Private Sub СтатистикаToolStripMenuItem_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles СтатистикаToolStripMenuItem.Click
        On Error Resume Next
        Call IxsaVik.Layout.GetUsrStat(UsrList, e)
    End Sub

    ''' <summary>
    ''' Adds a fixed 30 days, and only after a Yes answer.
    ''' </summary>
    Private Sub МесяцРабтыToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles МесяцРабтыToolStripMenuItem.Click

        On Error Resume Next
        If UsrList.SelectedItems.Count = 0 Then Exit Sub
        If MsgBox("Добавить выделенному пользователю(ям) месяц работы?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Call IxsaVik.Layout.AddDays(30, Sys.GetSelectedUsers(UsrList), False, False)
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to ПереместитьГруппуToolStripMenuItem; the next
    ''' handler serves ToolStripMenuItem3.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ПереместитьГруппуToolStripMenuItem.Click
        On Error Resume Next
        If UsrList.SelectedItems.Count = 0 Then Exit Sub
        Call IxsaVik.Layout.SetUsrGroup(Sys.GetSelectedUsers(UsrList))
    End Sub

    ''' <summary>
    ''' An empty answer or Cancel exits, non-numeric text gets a warning, and zero exits. CInt
    ''' rounds half to even, so "2.5" adds 2 days and "0.4" becomes 0 and exits. Negative values are
    ''' passed on, and there is no empty-selection check.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click

        On Error Resume Next
        Dim res As String = ""

        res = InputBox("Какое количество дней вы хотите добавить?", "Добавить время", "1")
        If res = "" Then Exit Sub
        If Not IsNumeric(res) Then
            MsgBox("Неправильное число", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If CInt(res) = 0 Then Exit Sub
        Call IxsaVik.Layout.AddDays(CInt(res), Sys.GetSelectedUsers(UsrList), False, False)

    End Sub

    ''' <summary>
    ''' Exactly one selected row is required. The version is shown only when AgentConnected is set
    ''' and AgentVer is non-empty; any other case gets a warning.
    ''' </summary>
    Private Sub ВерсияАгентаToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ВерсияАгентаToolStripMenuItem.Click
        On Error Resume Next
        If UsrList.SelectedItems.Count = 1 Then
            Dim user As Integer
            user = FindUserIndex(UsrList.SelectedItems(0).Text)
            If Not Users(user).AgentConnected Then
                MsgBox(Users(user).ClientName & " не подключен через TI speed Agent!", MsgBoxStyle.Exclamation)
            ElseIf Users(user).AgentVer <> "" And Not IsNothing(Users(user).AgentVer) Then
                MsgBox(Users(user).ClientName & " использует:" & vbNewLine & "TI speed Agent v." & Users(user).AgentVer, MsgBoxStyle.Information)
            Else
                MsgBox(Users(user).ClientName & " не сообщил версию TI speed Agent!", MsgBoxStyle.Exclamation)
            End If
        Else
            MsgBox("Выберите 1-го пользователя!", MsgBoxStyle.Exclamation)
        End If

    End Sub
End Class
