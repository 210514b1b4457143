' Shows two filtered, sortable lists built from line-based log files in the ConfPath folder: Log1
' from Notes.log and Log2 from Actions.log, where each line holds three fields joined by "||" and
' the middle field is a date. Prim_Layout rereads both files whole, keeps lines inside the
' Date1..Date2 range that contain SearchText, rebuilds both lists and reapplies the sort column
' stored in SortCol2/SortCol3. The filter, date and delete handlers end by calling Prim_Layout;
' the note edit instead rewrites the file and changes the one list item in place. Edits and
' deletes rebuild a line's text from the list item's columns and replace that exact text inside
' the file content before rewriting the file.
Imports System.Threading
Imports System.Management
Public Class Prim

    ''' <summary>
    ''' Each header click flips the direction, and the chosen column and order are stored so
    ''' Prim_Layout can reapply them after every reload.
    ''' </summary>
    Private Sub Log1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles Log1.ColumnClick
        On Error Resume Next
        If Log1.Sorting = SortOrder.Ascending Then
            Log1.Sorting = SortOrder.Descending
        Else
            Log1.Sorting = SortOrder.Ascending
        End If
        SortCol2 = e.Column
        SortDirectional2 = Log1.Sorting
        Log1.ListViewItemSorter = New ListViewItemComparer(e.Column, Log1.Sorting)
        Log1.Sort()
    End Sub

    Public Sub Prim_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    ''' <summary>
    ''' Runs on layout events and is also called directly after any change to filters or files. It
    ''' reads each file into a string sized by LOF and splits it on CrLf, skipping blank lines.
    ''' </summary>
    Private Sub Prim_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout
        On Error Resume Next
        Dim m_Val As String
        Dim m_ValSplit() As String
        Dim i, m_Count, m_Count2, m_Count3, m_Count4, m_Count5 As Integer
        Dim NowD, CurD, Curd2 As Date
        Dim ListItem As ListViewItem
        Dim m_Match As Boolean
        ' When SelectedIndex changes here, Period_SelectedIndexChanged runs, sets the date range
        ' and calls this method again.
        If Period.SelectedIndex = -1 Then Period.SelectedIndex = PeriodInd
        Log1.Items.Clear()

        FileOpen(14, ConfPath & "\Notes.log", OpenMode.Binary, OpenAccess.Default)
        m_Val = New String(vbNullChar, LOF(14))
        FileGet(14, m_Val)
        FileClose(14)
        m_ValSplit = Split(m_Val, vbCrLf)
        For m_Count = 0 To m_ValSplit.Length - 1
            If m_ValSplit(m_Count) <> "" Then
                Dim m_ValSplit2() As String
                ' Field 1 is the date and becomes the first column, field 0 the second column and
                ' field 2 the third.
                m_ValSplit2 = Split(m_ValSplit(m_Count), "||")
                NowD = Date2.Text
                CurD = CDate(m_ValSplit2(1))
                Curd2 = Date1.Text
                ' TotalDays is rounded to Integer. A line is kept when its date is at most one day
                ' after Date2 and rounds to more than zero days after Date1. For example, with
                ' Date1 on the 1st, an entry at 14:00 on the 1st gives 0.58, which rounds to 1, so
                ' it is kept. One at 08:00 gives 0.33, which rounds to 0, so it is dropped.
                m_Count2 = (NowD - CurD).TotalDays
                m_Count3 = (CurD - Curd2).TotalDays
                If m_Count2 >= -1 And m_Count3 > 0 Then
                    m_Match = False
                    ' Upper-casing both sides makes this a case-insensitive substring test. An
                    ' empty SearchText gives the pattern "**", which matches every line.
                    ' Characters such as ?, # and [ in the search keep their Like meaning.
                    m_Match = m_ValSplit(m_Count).ToUpper Like "*" & SearchText.Text.ToUpper & "*"
                    If m_Match Then

                        ListItem = New ListViewItem(m_ValSplit2(1))
                        ListItem.SubItems.Add(m_ValSplit2(0))
                        ListItem.SubItems.Add(m_ValSplit2(2))
                        Log1.Items.Add(ListItem)
                    End If
                End If

            End If
        Next

        ' Repeats the same read, filter and fill for Actions.log into Log2, with its own loop
        ' counters.
        Log2.Items.Clear()

        FileOpen(14, ConfPath & "\Actions.log", OpenMode.Binary, OpenAccess.Default)
        m_Val = New String(vbNullChar, LOF(14))
        FileGet(14, m_Val)
        FileClose(14)
        m_ValSplit = Split(m_Val, vbCrLf)
        For i = 0 To m_ValSplit.Length - 1
            If m_ValSplit(i) <> "" Then
                Dim m_ValSplit2() As String
                m_ValSplit2 = Split(m_ValSplit(i), "||")
                NowD = Date2.Text
                CurD = CDate(m_ValSplit2(1))
                Curd2 = Date1.Text
                m_Count4 = (NowD - CurD).TotalDays
                m_Count5 = (CurD - Curd2).TotalDays
                If m_Count4 >= -1 And m_Count5 > 0 Then
                    m_Match = False
                    m_Match = m_ValSplit(i).ToUpper Like "*" & SearchText.Text.ToUpper & "*"
                    If m_Match Then

                        ListItem = New ListViewItem(m_ValSplit2(1))
                        ListItem.SubItems.Add(m_ValSplit2(0))
                        ListItem.SubItems.Add(m_ValSplit2(2))
                        Log2.Items.Add(ListItem)
                    End If
                End If

            End If
        Next


        ' Restores the last chosen sort columns, because the lists were just refilled in file
        ' order.
        Log1.ListViewItemSorter = New ListViewItemComparer(SortCol2, Log1.Sorting)
        Log2.ListViewItemSorter = New ListViewItemComparer(SortCol3, Log2.Sorting)
        Log1.Sort()
        Log2.Sort()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error Resume Next

        ' Picks the range start in the calendar dialog. Cancel leaves Date1 unchanged. Setting
        ' Date1.Text also triggers Sys.CheckDate through Date1_TextChanged.
        CelendarFRM.MonthCalendar1.SetDate(Date1.Text)
        Dim m_Result As DialogResult
        m_Result = CelendarFRM.ShowDialog
        If m_Result = Windows.Forms.DialogResult.Cancel Then Exit Sub
        Date1.Text = CelendarFRM.MonthCalendar1.SelectionRange.Start
        Prim_Layout(Me, Nothing)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error Resume Next

        ' Same as the start-date button, but for the range end in Date2.
        CelendarFRM.MonthCalendar1.SetDate(Date2.Text)
        Dim m_Result As DialogResult
        m_Result = CelendarFRM.ShowDialog
        If m_Result = Windows.Forms.DialogResult.Cancel Then Exit Sub
        Date2.Text = CelendarFRM.MonthCalendar1.SelectionRange.Start
        Prim_Layout(Me, Nothing)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        ' Hides instead of closing, so the form keeps its filter and sort state for the next time
        ' it is shown.
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Deletes a note by rebuilding its file line from the focused item in file field order and
    ''' removing that text from the whole file.
    ''' </summary>
    Private Sub УдалитьToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles УдалитьToolStripMenuItem.Click
        On Error Resume Next
        Dim m_Result As MsgBoxResult
        m_Result = MsgBox("Удалить примечание?", MsgBoxStyle.YesNo)
        If m_Result = MsgBoxResult.Yes Then
            Dim m_File As String
            Dim OurData, m_Data As String
            FileOpen(14, ConfPath & "\Notes.log", OpenMode.Binary, OpenAccess.Read)
            m_File = New String(vbNullChar, LOF(14))
            FileGet(14, m_File)
            FileClose(14)
            OurData = Log1.FocusedItem.SubItems(1).Text & "||" & Log1.FocusedItem.Text & "||" & Log1.FocusedItem.SubItems(2).Text
            ' Leaves before touching the file if building the line raised an error, for example
            ' when no item is focused.
            If Err.Description <> "" Then Exit Sub
            Log1.Items.Remove(Log1.SelectedItems(0))
            FileOpen(14, ConfPath & "\Notes.log", OpenMode.Output, OpenAccess.Write)
            ' Replace removes every identical occurrence, so duplicate notes go together.
            ' Collapsing CrLf pairs closes the gap left by the removed line.
            m_Data = m_File.Replace(OurData, "").Replace(vbCrLf & vbCrLf, vbCrLf)
            Print(14, m_Data)
            FileClose(14)
            Prim_Layout(Me, Nothing)
        End If
    End Sub

    Private Sub Log1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Log1.DoubleClick
        ' Double-click opens the same edit dialog as the Edit menu item.
        If Log1.SelectedItems.Count > 0 Then ИзменитьToolStripMenuItem_Click(Me, Nothing)
    End Sub

    Private Sub Log1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Log1.KeyDown
        If e.KeyCode = Keys.Delete Then УдалитьToolStripMenuItem_Click(Me, Nothing)
        If e.KeyCode = Keys.Return Then ИзменитьToolStripMenuItem_Click(Me, Nothing)
    End Sub

    Private Sub ИзменитьToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ИзменитьToolStripMenuItem.Click
        On Error Resume Next
        Dim m_Data As String
        Dim m_Val As String
        Dim m_Index As Integer
        Dim OurData As String
        m_Val = ""
        If Log1.SelectedItems.Count = 0 Then Exit Sub
        m_Index = Log1.SelectedItems(0).Index
        OurData = Log1.SelectedItems(0).SubItems(2).Text
        ' Strips the edit-stamp prefix before showing the text. P2 points two characters past the
        ' closing parenthesis, so for "(изм. X)   text" the dialog shows "  text".
        If OurData.Contains("(изм.") Then
            Dim P1, P2 As Integer
            P1 = InStr(OurData, "(изм.")
            P2 = InStr(P1 + 1, OurData, ")") + 2
            OurData = Mid(OurData, 1, P1 - 1) & Mid(OurData, P2)
        End If
        m_Val = InputBox("Введите новое примечание:", , OurData)
        ' InputBox returns an empty string on Cancel, so both Cancel and empty input leave the
        ' note unchanged.
        If m_Val.Length > 0 Then
            FileOpen(14, ConfPath & "\Notes.log", OpenMode.Binary, OpenAccess.Read)
            m_Data = New String(vbNullChar, LOF(14))
            FileGet(14, m_Data)
            FileClose(14)

            Dim m_Value As String = ""
            ' Rebuilds the stored line with its trailing CrLf. When the displayed form with the
            ' stamp is not found in the file, the stamp is cut out so the text matches the line as
            ' stored.
            m_Value = Log1.Items(m_Index).SubItems(1).Text & "||" & Log1.Items(m_Index).Text & "||" & Log1.Items(m_Index).SubItems(2).Text & vbCrLf
            If m_Value.Contains("(изм.") AndAlso Not m_Data.Contains(m_Value) Then
                Dim P1, P2 As Integer
                P1 = InStr(m_Value, "(изм.")
                P2 = InStr(P1 + 1, m_Value, ")") + 2
                m_Value = Mid(m_Value, 1, P1 - 1) & Mid(m_Value, P2)
            End If
            ' The list item and the file line both get the same "(изм. " & Now & ")" prefix, which
            ' the next edit can recognise and strip.
            Log1.Items(m_Index).SubItems(2).Text = "(изм. " & Now & ")   " & m_Val
            m_Val = Log1.Items(m_Index).SubItems(1).Text & "||" & Log1.Items(m_Index).Text & "||(изм. " & Now & ")   " & m_Val & vbCrLf
            FileOpen(14, ConfPath & "\Notes.log", OpenMode.Output, OpenAccess.Write)
            Print(14, m_Data.Replace(m_Value, m_Val))
            FileClose(14)
            ' Log1 is not reloaded after an edit, so the edited item is selected again and
            ' scrolled into view.
            Log1.Select()
            Log1.Items(m_Index).Focused = True
            Log1.Items(m_Index).Selected = True
            Log1.Items(m_Index).EnsureVisible()
        End If
    End Sub

    Private Sub Period_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Period.SelectedIndexChanged
        On Error Resume Next
        ' Index 0 means the last 30 days, 1 the last 7 and 2 the last day. Forcing -1 to 0
        ' re-enters this handler.
        Select Case Period.SelectedIndex
            Case -1
                Period.SelectedIndex = 0
            Case 0
                Date1.Text = Today.AddDays(-30)
                Date2.Text = Today
            Case 1
                Date1.Text = Today.AddDays(-7)
                Date2.Text = Today
            Case 2
                Date1.Text = Today.AddDays(-1)
                Date2.Text = Today

        End Select
        ' Remembered so Prim_Layout can restore the choice when the combo has no selection.
        PeriodInd = Period.SelectedIndex
        Prim_Layout(Me, Nothing)
    End Sub

    Private Sub Date1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Date1.KeyDown

    End Sub

    Private Sub Date1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Date1.TextChanged
        ' Every change to the start date text is passed to Sys.CheckDate.
        Sys.CheckDate(sender)
    End Sub

    Private Sub Date2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Date2.KeyDown

    End Sub

    Private Sub Date2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Date2.TextChanged
        Sys.CheckDate(sender)
    End Sub

    Private Sub ContextMenuStrip1_Opened(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenuStrip1.Opened
        ' A disabled menu keeps Edit and Delete from running when no note is selected.
        If Log1.SelectedItems.Count = 0 Then
            ContextMenuStrip1.Enabled = False
        Else
            ContextMenuStrip1.Enabled = True
        End If
    End Sub

    Private Sub ККлиентуToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ККлиентуToolStripMenuItem.Click
        On Error Resume Next
        ' The caption set here must match the one passed to AppActivate below. DoEvents and the
        ' short sleep let the search form appear before its search box and first result are set.
        ' The search text is the selected note's second column, which is file field 0.
        SearchForm.Text = "TI speed Director - Поиск"
        SearchForm.Show()
        Application.DoEvents()
        Threading.Thread.Sleep(77)
        SearchForm.SearchText.Text = Log1.SelectedItems(0).SubItems(1).Text
        SearchForm.UsrList.Items(0).Selected = True
        SearchForm.UsrList.Focus()
        AppActivate("TI speed Director - Поиск")

    End Sub

    Private Sub Log1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Log1.SelectedIndexChanged

    End Sub

    Private Sub Prim_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

    End Sub

    Private Sub SearchText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchText.TextChanged
        ' Each keystroke rereads and refilters both files.
        Prim_Layout(Me, Nothing)
    End Sub

    Private Sub TabControl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        PeriodInd2 = TabControl1.SelectedIndex
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        On Error Resume Next
        ' Moves keyboard focus to the list on the newly shown tab, so Enter and Delete reach the
        ' right list.
        If TabControl1.SelectedIndex = 0 Then
            Log1.Select() : Exit Sub
        Else
            Log2.Select() : Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same toggle as Log1, stored in SortCol3/SortDirectional3 for Prim_Layout.
    ''' </summary>
    Private Sub Log2_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles Log2.ColumnClick
        On Error Resume Next
        If Log2.Sorting = SortOrder.Ascending Then
            Log2.Sorting = SortOrder.Descending
        Else
            Log2.Sorting = SortOrder.Ascending
        End If
        SortCol3 = e.Column
        SortDirectional3 = Log2.Sorting
        Log2.ListViewItemSorter = New ListViewItemComparer(e.Column, Log2.Sorting)
        Log2.Sort()
    End Sub

    Private Sub Log2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Log2.DoubleClick
        ' Shows the second column, the date and the text of the selected event in a message box.
        If Log2.SelectedItems.Count > 0 Then MsgBox("Клиент:    " & Log2.SelectedItems(0).SubItems(1).Text & vbCrLf & "Дата:         " & Log2.SelectedItems(0).SubItems(0).Text & vbCrLf & vbCrLf & Log2.SelectedItems(0).SubItems(2).Text, MsgBoxStyle.Information)
    End Sub

    Private Sub Log2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Log2.KeyDown
        If e.KeyCode = Keys.Return Then Log2_DoubleClick(Me, Nothing)
        ' Delete on the events list runs the event delete, with its confirmation prompt.
        If e.KeyCode = Keys.Delete Then УдалитьToolStripMenuItem1_Click(Me, Nothing)

    End Sub

    Private Sub Log2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Log2.SelectedIndexChanged

    End Sub

    Private Sub ContextMenuStrip2_Opened(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenuStrip2.Opened
        If Log2.SelectedItems.Count = 0 Then
            ContextMenuStrip2.Enabled = False

        Else
            ContextMenuStrip2.Enabled = True

        End If
    End Sub

    Private Sub ContextMenuStrip2_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip2.Opening

    End Sub

    Private Sub КопироватьToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles КопироватьToolStripMenuItem.Click
        On Error Resume Next
        ' Copies the same formatted text that the double-click message box shows.
        Clipboard.SetText("Клиент:    " & Log2.SelectedItems(0).SubItems(1).Text & vbCrLf & "Дата:         " & Log2.SelectedItems(0).SubItems(0).Text & vbCrLf & vbCrLf & Log2.SelectedItems(0).SubItems(2).Text)
    End Sub

    ''' <summary>
    ''' Same confirm, rebuild and replace procedure as the note delete, applied to Log2 and
    ''' Actions.log.
    ''' </summary>
    Private Sub УдалитьToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles УдалитьToolStripMenuItem1.Click
        On Error Resume Next
        Dim m_Result As MsgBoxResult
        m_Result = MsgBox("Удалить событие?", MsgBoxStyle.YesNo)
        If m_Result = MsgBoxResult.Yes Then
            Dim m_File As String
            Dim OurData, m_Data As String
            FileOpen(14, ConfPath & "\Actions.log", OpenMode.Binary, OpenAccess.Read)
            m_File = New String(vbNullChar, LOF(14))
            FileGet(14, m_File)
            FileClose(14)
            OurData = Log2.FocusedItem.SubItems(1).Text & "||" & Log2.FocusedItem.Text & "||" & Log2.FocusedItem.SubItems(2).Text
            If Err.Description <> "" Then Exit Sub
            Log2.Items.Remove(Log2.SelectedItems(0))
            FileOpen(14, ConfPath & "\Actions.log", OpenMode.Output, OpenAccess.Write)
            m_Data = m_File.Replace(OurData, "").Replace(vbCrLf & vbCrLf, vbCrLf)
            Print(14, m_Data)
            FileClose(14)
            Prim_Layout(Me, Nothing)
        End If
    End Sub

End Class
