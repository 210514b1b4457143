''' <summary>
''' A Windows Forms window that manages login/password cards kept in the Cards table: it generates,
''' deletes, edits, lists, filters, copies and prints them. Rows come from SQL.ReadSQL into the
''' Cards array, MakeFilter may narrow it, and SQL.WriteVirtualList binds it to the virtual
''' CardsList, whose RetrieveVirtualItem builds each visible row from that same array. Create,
''' delete and edit end by reloading through CardsFRM_Shown, so the array and list stay in step with
''' the table. The long loops share the BreakSQL flag with the cancel button ToolStripButton3 and
''' call Application.DoEvents so its click can be handled mid-loop. Printing keeps its place across
''' pages in NowPrintingP.
''' </summary>
Public Class CardsFRM
    ''' <summary>
    ''' Set on Ctrl KeyDown and cleared on Ctrl KeyUp; CardsList_KeyUp reads it to detect Ctrl+A,
    ''' Ctrl+N and Ctrl+P.
    ''' </summary>
    Private CtrlDown As Boolean = False
    ''' <summary>
    ''' Time of the last search keystroke; DateTime.MaxValue means no search is pending, because Now
    ''' minus MaxValue is negative and never passes the 1000 ms test in FilterTimer_Tick.
    ''' </summary>
    Private FilterTime As DateTime = DateTime.MaxValue
    ''' <summary>
    ''' Indexed (column, row): the first index is the SELECT column, the second the card, as
    ''' RetrieveVirtualItem and MakeFilter both read it.
    ''' </summary>
    Private Cards(,) As String
    ''' <summary>
    ''' Index into CardsList.SelectedIndices where the next printed page resumes; reset to 0 once a
    ''' print run finishes.
    ''' </summary>
    Private NowPrintingP As Integer = 0
    Private Shared ReadOnly CardRng As New System.Security.Cryptography.RNGCryptoServiceProvider

    ''' <summary>
    ''' Returns an unbiased index in 0..count-1 by rejection sampling; count must be positive, since
    ''' Mod by zero throws.
    ''' </summary>
    Private Function RandomIndex(ByVal count As Integer) As Integer
        Dim buffer(3) As Byte
        ' For count 10: MaxValue 4294967295 Mod 10 is 5, so limit is 4294967290 and the accepted
        ' values 0..4294967289 split evenly over the ten residues.
        Dim limit As UInteger = UInteger.MaxValue - (UInteger.MaxValue Mod CUInt(count))
        Dim value As UInteger
        Do
            CardRng.GetBytes(buffer)
            value = BitConverter.ToUInt32(buffer, 0)
        Loop While value >= limit
        Return CInt(value Mod CUInt(count))
    End Function

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a quoted SQL literal, e.g. O'Neil becomes
    ''' O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    Private Sub NewCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewCard.Click

        ' Errors such as non-numeric counts in the dialog are skipped rather than raised.
        On Error Resume Next

        CreateCards.ShowDialog()
        ' The dialog reports its outcome through its Tag, not through the ShowDialog return value.
        If CType(CreateCards.Tag, DialogResult) <> Windows.Forms.DialogResult.OK Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        ToolStripProgressBar1.Visible = True
        ' Maximum equals the card count because Value is set to I, which runs 1..N.
        ToolStripProgressBar1.Maximum = CInt(CreateCards.CardsN.Text)
        ToolStripProgressBar1.Value = 0
        ToolStripButton3.Visible = True
        Application.DoEvents()

        ' Cleared first so a cancel left over from an earlier run does not stop this one at once.
        BreakSQL = False

        For I As Integer = 1 To CInt(CreateCards.CardsN.Text)

            Dim login As New Text.StringBuilder
            Dim password As New Text.StringBuilder

            ' Each character is drawn independently from CharsToLogin; the password below uses
            ' CharsToPass the same way.
            For N As Integer = 1 To CInt(CreateCards.LoginLen.Text)
                login.Append(CharsToLogin(RandomIndex(CharsToLogin.Length)))
            Next N

            For N As Integer = 1 To CInt(CreateCards.PassLen.Text)
                password.Append(CharsToPass(RandomIndex(CharsToPass.Length)))
            Next N

            ' Values are positional, so their order must follow the table's column order; the
            ' nominal value is written twice, with two empty strings and the creation time after
            ' it.
            SQL.ReadSQL("INSERT INTO Cards VALUES ('" & login.ToString & "','" & password.ToString & "','" & SqlText(CreateCards.ParN.Text) & "','" & SqlText(CreateCards.ParN.Text) & "','','','" & Now() & "','" & SqlText(CreateCards.CashNameCombo.Text) & "','" & SqlText(CreateCards.LinkedTo.Text) & "')")

            ' Checked after each insert, so a cancel stops before the next card but keeps those
            ' already written; the flag is reset for the next run.
            If BreakSQL Then
                BreakSQL = False
                Exit For
            End If

            ToolStripProgressBar1.Value = I
            Application.DoEvents()

        Next I

        Status.Text = SQL.SQL_Status
        ToolStripProgressBar1.Visible = False
        ToolStripButton3.Visible = False
        ' Reloads the table so the new cards appear.
        CardsFRM_Shown(Me, Nothing)
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub НоваяКарточкаToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles НоваяКарточкаToolStripMenuItem.Click
        Call NewCard_Click(Me, Nothing)
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        On Error Resume Next

        ' The confirmation comes only after a non-empty selection is known.
        If CardsList.SelectedIndices.Count = 0 Then MsgBox("Выделите карточки, которые хотите удалить!", MsgBoxStyle.Exclamation) : Exit Sub
        If MsgBox("Удалить выбранные карточки?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        ToolStripProgressBar1.Visible = True
        ' Value runs 0..Count-1 in the loop, hence Maximum is Count - 1.
        ToolStripProgressBar1.Maximum = CardsList.SelectedIndices.Count - 1
        ToolStripProgressBar1.Value = 0
        ToolStripButton3.Visible = True
        ' The list is disabled so DoEvents cannot let the user change the selection that the loop
        ' is indexing.
        CardsList.Enabled = False
        Application.DoEvents()

        BreakSQL = False

        For I As Integer = 0 To CardsList.SelectedIndices.Count - 1

            ' Deletes by the login text in the first column, so every row sharing that login goes.
            SQL.ReadSQL("DELETE FROM Cards WHERE CardLogin='" & SqlText(CardsList.Items(CardsList.SelectedIndices(I)).Text) & "'")

            If BreakSQL Then
                BreakSQL = False
                Exit For
            End If

            ToolStripProgressBar1.Value = I
            Application.DoEvents()

        Next I

        Status.Text = SQL.SQL_Status
        ToolStripProgressBar1.Visible = False
        ToolStripButton3.Visible = False
        CardsList.Enabled = True
        CardsFRM_Shown(Me, Nothing)
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub УдалитьToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles УдалитьToolStripMenuItem.Click
        Call ToolStripButton1_Click(Me, Nothing)
    End Sub

    Private Sub CardsFRM_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles MyBase.Layout

        ' Layout changes reuse the resize logic so sizes are right before the first resize.
        CardsFRM_Resize(Me, Nothing)

    End Sub

    Private Sub CardsFRM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub CardsFRM_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        On Error Resume Next

        ' Fixed margins leave room for the tool strip and status strip around the list.
        CardsList.Size = New Point(Me.Width - 15, Me.Height - 125)

        Dim ToolItemsWidth As Integer = 0

        ' Sums widths of visible tool items up to the progress bar; items from the bar onward are
        ' not counted.
        For Ind As Integer = 0 To ToolStrip1.Items.Count - 1

            If ToolStrip1.Items(Ind).Name.ToUpper.Contains("PROGRESS") Then Exit For

            If ToolStrip1.Items(Ind).Visible Then
                ToolItemsWidth += ToolStrip1.Items(Ind).Width
            End If

        Next Ind

        ' The bar fills what is left after the counted items, the cancel button and a 45-pixel
        ' margin.
        ToolStripProgressBar1.Width = Me.Width - ToolStripButton3.Width - ToolItemsWidth - 45

    End Sub

    Private Sub CardsFRM_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor

        ToolStripStatusLabel1.Text = "Читаем базу..."
        Application.DoEvents()

        ' The three filter menu handlers keep one of these items checked, so exactly one query
        ' runs; if several were checked, the last would win.
        If ВсеКартыToolStripMenuItem.Checked Then
            Cards = SQL.ReadSQL("SELECT CardLogin, CardPassword, CardPar, CardPar2, MoneyType, CreateDate, ActivateDate, ClientName, LinkedTo FROM Cards WHERE CardLogin <>''")
        End If

        If ИспользованныеToolStripMenuItem.Checked Then
            Cards = SQL.ReadSQL("SELECT CardLogin, CardPassword, CardPar, CardPar2, MoneyType, CreateDate, ActivateDate, ClientName, LinkedTo FROM Cards WHERE ActivateDate <>''")
        End If

        If НеиспользованныеToolStripMenuItem.Checked Then
            Cards = SQL.ReadSQL("SELECT CardLogin, CardPassword, CardPar, CardPar2, MoneyType, CreateDate, ActivateDate, ClientName, LinkedTo FROM Cards WHERE ActivateDate =''")
        End If

        Application.DoEvents()

        ' Must run after the read and before binding, as it replaces Cards with the matching rows.
        MakeFilter()

        Call SQL.WriteVirtualList(Cards, CardsList)

        ToolStripStatusLabel1.Text = "Записей: " & CardsList.Items.Count
        ' Focus moves to the list; FilterTimer_Tick sends it back to the search box afterwards.
        CardsList.Select()

        Me.Cursor = Cursors.Default

    End Sub

    Public Sub MakeFilter()

        On Error Resume Next

        ' The grey placeholder counts as no search.
        If ToolStripTextBox1.Text <> "Поиск..." And ToolStripTextBox1.Text <> "" Then
            Dim Fltr As String = ToolStripTextBox1.Text.ToUpper
            ' Starts with one spare row; each match grows the array and fills the slot that was
            ' spare.
            Dim NewC(Cards.GetLongLength(0) - 1, 0) As String

            For iR As Integer = 0 To Cards.GetLongLength(1) - 1

                For iC As Integer = 0 To Cards.GetLongLength(0) - 1

                    ' Case-insensitive substring match against any column of the row.
                    If Cards(iC, iR).ToUpper.Contains(Fltr) Then

                        ' Example with two matches: 1 row becomes 2 and the card goes to index 0;
                        ' then 3 rows with the card at index 1, so index length-2 is always the
                        ' old spare.
                        ReDim Preserve NewC(Cards.GetLongLength(0) - 1, NewC.GetLongLength(1))

                        Dim e As String = Err.Description

                        For j As Integer = 0 To Cards.GetLongLength(0) - 1
                            NewC(j, NewC.GetLongLength(1) - 2) = Cards(j, iR)
                        Next

                        ' Leaves the column loop so a row matching in several columns is copied
                        ' once.
                        Exit For

                    End If

                Next iC

            Next iR


            ' Drops the trailing spare row: with two matches the upper bound becomes 3 - 2 = 1,
            ' i.e. two rows.
            ReDim Preserve NewC(Cards.GetLongLength(0) - 1, NewC.GetLongLength(1) - 2)
            Cards = NewC

        End If

    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ' Running loops see this after their current SQL call; the list is re-enabled here as well
        ' as after the loop.
        BreakSQL = True
        CardsList.Enabled = True
    End Sub

    Private Sub CardsList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CardsList.Click

    End Sub

    Private Sub CardsList_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles CardsList.ItemSelectionChanged

    End Sub

    Private Sub CardsList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CardsList.KeyDown
        If e.KeyCode = Keys.ControlKey Then CtrlDown = True
        If e.KeyCode = Keys.Delete Then Call УдалитьToolStripMenuItem_Click(Me, Nothing)
        ' Enter opens the editor for the selection, the same as a double-click.
        If e.KeyCode = Keys.Enter Then Call ИзменитьToolStripMenuItem_Click(Me, Nothing)
    End Sub

    Private Sub CardsList_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CardsList.KeyUp

        On Error Resume Next

        ' Checked on KeyUp of A while Ctrl is still held, so CtrlDown is still true.
        If e.KeyCode = Keys.A And CtrlDown Then
            For iLI As Integer = 0 To CardsList.Items.Count - 1
                CardsList.Items(iLI).Selected = True
            Next iLI
        End If
        ' Cleared before the N and P checks, which fire only when their own key is released with
        ' Ctrl still down.
        If e.KeyCode = Keys.ControlKey Then CtrlDown = False
        If e.KeyCode = Keys.N And CtrlDown Then Call NewCard_Click(Me, Nothing)
        If e.KeyCode = Keys.P And CtrlDown Then Call ToolStripButton4_Click(Me, Nothing)
        If e.KeyCode = Keys.Escape Then Call ToolStripButton3_Click(Me, Nothing)

        ' Refreshes the selected-count label after any key that may change the selection.
        If CardsList.SelectedIndices.Count > 0 Then
            ToolStripStatusLabel2.Visible = True
            ToolStripStatusLabel2.Text = "Выбрано: " & CardsList.SelectedIndices.Count
        Else
            ToolStripStatusLabel2.Visible = False
        End If
    End Sub

    Private Sub CardsList_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CardsList.MouseMove

    End Sub

    Private Sub CardsList_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CardsList.MouseUp
        If CardsList.SelectedIndices.Count > 0 Then
            ToolStripStatusLabel2.Visible = True
            ToolStripStatusLabel2.Text = "Выбрано: " & CardsList.SelectedIndices.Count
        Else
            ToolStripStatusLabel2.Visible = False
        End If
    End Sub

    Private Sub CardsList_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles CardsList.Move

    End Sub

    ''' <summary>
    ''' Builds the row on demand from column 0 as item text with image index 0 and later columns as
    ''' subitems, so SubItems(i) holds SELECT column i: 0 login, 1 password, 2 CardPar, 3 CardPar2,
    ''' 4 MoneyType, 8 LinkedTo.
    ''' </summary>
    Private Sub CardsList_RetrieveVirtualItem(ByVal sender As Object, ByVal e As System.Windows.Forms.RetrieveVirtualItemEventArgs) Handles CardsList.RetrieveVirtualItem

        On Error Resume Next

        Dim DT As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(Cards(0, e.ItemIndex), 0)

        For i As Integer = 1 To Cards.GetLength(0) - 1
            Dim x As New System.Windows.Forms.ListViewItem.ListViewSubItem(DT, Cards(i, e.ItemIndex))
            DT.SubItems.Add(x)
        Next i

        e.Item = DT
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Try

            ' Printing works only on the selection, so an empty one is refused with a hint to use
            ' Ctrl+A.
            If CardsList.SelectedIndices.Count = 0 Then MsgBox("Не выбраны элементы для печати!" & ControlChars.NewLine & "Выделите элементы для печати мышкой," & ControlChars.NewLine & "или нажмите Ctrl+A чтобы выделить всё", MsgBoxStyle.Exclamation) : Exit Sub

            If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                PrintDocument1.DocumentName = "TI speed Director"
                PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
                ' Print raises PrintPage once per page until HasMorePages is left false.
                PrintDocument1.Print()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub PrintDocument1_BeginPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Try
            Dim Printer As New Windows.Forms.PictureBox
            ' The card background image is loaded into a PictureBox that serves only as holder of
            ' the image.
            AgentDesigner.CheckImage(ConstMod.ConfPath & "\CardImg.dat", Printer, False)

            Dim CurrentItem As ListViewItem = CardsList.Items(CardsList.SelectedIndices(0))
            Dim X As Integer = 10, Y As Integer = 10, N As Integer = 0

            ' Widths take 12 units per character plus MoneyType length and 106, from the first
            ' selected card only; login 8 and MoneyType 3 give 96 + 36 + 106 = 238.
            Dim LoginSize As Integer = CurrentItem.SubItems(0).Text.Length * 12 + CurrentItem.SubItems(4).Text.Length * 12 + 106
            Dim PasswordSize As Integer = CurrentItem.SubItems(1).Text.Length * 12 + CurrentItem.SubItems(4).Text.Length * 12 + 106
            Dim ParSize As Integer = CurrentItem.SubItems(2).Text.Length * 12 + CurrentItem.SubItems(4).Text.Length * 12 + 106
            Dim CardWidth As Integer = 0

            ' Picks the largest of the three; with ties any matching branch gives the same value.
            If LoginSize >= PasswordSize And LoginSize >= ParSize Then CardWidth = LoginSize
            If PasswordSize >= LoginSize And PasswordSize >= ParSize Then CardWidth = PasswordSize
            If ParSize >= LoginSize And ParSize >= PasswordSize Then CardWidth = ParSize

            ' A card wider than the page would not fit even alone, so the job is cancelled.
            If e.PageSettings.PrintableArea.Width < CardWidth Then
                MsgBox("Область печати шире размера бумаги!", MsgBoxStyle.Critical)
                e.Cancel = True
                Exit Sub
            End If

            ' Resumes from the card saved by the previous page; X and Y are local, so each page
            ' starts at its top left.
            For I As Integer = NowPrintingP To CardsList.SelectedIndices.Count - 1

                ' When a 95-high card no longer fits, the current index is saved and another page
                ' is requested; leaving here skips the reset at the end.
                If Y + 95 >= e.PageSettings.PrintableArea.Height Then
                    e.HasMorePages = True
                    NowPrintingP = I
                    Exit Sub
                End If

                e.Graphics.DrawImage(Printer.Image, New Rectangle(X, Y, CardWidth, 95))

                Using CardPen As New Pen(Brushes.Black), CardFont As New Font("Courier new", 12, FontStyle.Bold)
                    ' Two nested rectangles give a double border.
                    e.Graphics.DrawRectangle(CardPen, X, Y, CardWidth, 95)
                    e.Graphics.DrawRectangle(CardPen, X + 1, Y + 1, CardWidth - 2, 93)

                    Dim CardListItem As ListViewItem = CardsList.Items(CardsList.SelectedIndices(I))

                    ' Nominal and money type, login and password lines are spaced 25 units apart
                    ' inside the 95-unit card.
                    e.Graphics.DrawString("Номинал: " & CardListItem.SubItems(2).Text & " " & CardListItem.SubItems(4).Text, CardFont, Brushes.Black, X + 10, Y + 15)
                    e.Graphics.DrawString("Логин  : " & CardListItem.SubItems(0).Text, CardFont, Brushes.Black, X + 10, Y + 40)
                    e.Graphics.DrawString("Пароль : " & CardListItem.SubItems(1).Text, CardFont, Brushes.Black, X + 10, Y + 65)
                End Using

                ' Wraps when a further card would not fit to the right: width 800 and card 238
                ' place cards at X 10, 268 and 526, then 526 + 476 + 20 passes 800 and the next
                ' row starts 100 lower.
                If X + CardWidth * 2 + 20 >= e.PageSettings.PrintableArea.Width Then
                    X = 10 : Y += 100 : N = 0
                Else
                    X += CardWidth + 20 : N += 1
                End If

                NowPrintingP = I

            Next I

            Printer = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

        ' Reached after the last card or an error, so the next print job starts from the first
        ' selected card.
        NowPrintingP = 0

    End Sub

    Private Sub CardsList_VirtualItemsSelectionRangeChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewVirtualItemsSelectionRangeChangedEventArgs) Handles CardsList.VirtualItemsSelectionRangeChanged
        Dim SelectedN As Integer

        ' Counts the changed range only; on deselection the count stays 0.
        If e.IsSelected Then SelectedN = Math.Abs(e.EndIndex - e.StartIndex) + 1

        ToolStripStatusLabel2.Text = "Выбрано: " & SelectedN

    End Sub

    Private Sub КопироватьToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles КопироватьToolStripMenuItem.Click

        On Error Resume Next

        Clipboard.Clear()
        Dim CSV As String = ""

        ' Each card gives login, password and nominal with money type, followed by a blank line.
        For I As Integer = 0 To CardsList.SelectedIndices.Count - 1

            Dim CardListItem As ListViewItem = CardsList.Items(CardsList.SelectedIndices(I))

            CSV &= "Логин:   " & CardListItem.Text & ControlChars.NewLine &
                "Пароль:  " & CardListItem.SubItems(1).Text & ControlChars.NewLine &
                "Номинал: " & CardListItem.SubItems(2).Text & " " & CardListItem.SubItems(4).Text & ControlChars.NewLine & ControlChars.NewLine

        Next I

        Clipboard.SetText(CSV)
        MsgBox("Данные скопированы!", MsgBoxStyle.Information)

    End Sub

    Private Sub ИзменитьToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ИзменитьToolStripMenuItem.Click

        On Error Resume Next

        ' The combo gets an empty choice, to unlink, plus every non-empty name in MonitorGroups.
        CardsEdit.LinkedTo.Items.Clear()
        CardsEdit.LinkedTo.Items.Add("")

        If Not IsNothing(ConstMod.MonitorGroups) Then

            For I As Integer = 0 To MonitorGroups.Length - 1
                If MonitorGroups(I).Length > 0 Then
                    CardsEdit.LinkedTo.Items.Add(MonitorGroups(I))
                End If
            Next

        End If

        ' The dialog is preloaded from the first selected card: LinkedTo, CardPar2 and money type.
        CardsEdit.LinkedTo.Text = CardsList.Items(CardsList.SelectedIndices(0)).SubItems(8).Text
        CardsEdit.Par.Text = CardsList.Items(CardsList.SelectedIndices(0)).SubItems(3).Text
        CardsEdit.CashNameCombo.Text = CardsList.Items(CardsList.SelectedIndices(0)).SubItems(4).Text

        Dim CashId As Integer = -1
        Dim Card As String, Pass As String

        If CardsEdit.ShowDialog = Windows.Forms.DialogResult.OK Then

            Cursor = Cursors.WaitCursor
            ToolStripProgressBar1.Visible = True
            ToolStripProgressBar1.Maximum = CardsList.SelectedIndices.Count - 1
            ToolStripProgressBar1.Value = 0
            ToolStripButton3.Visible = True
            Application.DoEvents()

            BreakSQL = False

            ' The edited values are applied to every selected card, not just the first.
            For I As Integer = 0 To CardsList.SelectedIndices.Count - 1

                CashId = CInt(CardsList.Items(CardsList.SelectedIndices(I)).SubItems(3).Text)
                Card = CardsList.Items(CardsList.SelectedIndices(I)).SubItems(0).Text
                Pass = CardsList.Items(CardsList.SelectedIndices(I)).SubItems(1).Text

                ' Matches on login and password together, so only the card with both values is
                ' changed.
                SQL.ReadSQL("UPDATE Cards SET CardPar2='" & SqlText(CardsEdit.Par.Text) & "', MoneyType='" & SqlText(CardsEdit.CashNameCombo.Text) & "', LinkedTo='" & SqlText(CardsEdit.LinkedTo.Text) & "' WHERE CardLogin='" & SqlText(Card) & "' and CardPassword='" & SqlText(Pass) & "'")

                If BreakSQL Then
                    BreakSQL = False
                    Exit For
                End If

                ToolStripProgressBar1.Value = I
                Application.DoEvents()

            Next I

            ' Reloads the list through the refresh button handler.
            Call ToolStripButton2_Click_1(Me, Nothing)

            ToolStripProgressBar1.Visible = False
            ToolStripButton3.Visible = False
            Cursor = Cursors.Default

        End If
    End Sub

    Public Sub ВсеКартыToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ВсеКартыToolStripMenuItem.Click

        ВсеКартыToolStripMenuItem.Checked = Not ВсеКартыToolStripMenuItem.Checked

        ' Choosing All unchecks the others; unchecking it when neither other is checked re-checks
        ' it, so one filter stays selected.
        If ВсеКартыToolStripMenuItem.Checked Then НеиспользованныеToolStripMenuItem.Checked = False : ИспользованныеToolStripMenuItem.Checked = False
        If НеиспользованныеToolStripMenuItem.Checked = False And ИспользованныеToolStripMenuItem.Checked = False Then ВсеКартыToolStripMenuItem.Checked = True

        ' Records the chosen filter as 0 for all cards, 1 for unused and 2 for used.
        CardFltInd = 0

        CardsFRM_Shown(Me, Nothing)
        CardsList.Refresh()

    End Sub

    Public Sub НеиспользованныеToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles НеиспользованныеToolStripMenuItem.Click

        НеиспользованныеToolStripMenuItem.Checked = Not НеиспользованныеToolStripMenuItem.Checked

        If НеиспользованныеToolStripMenuItem.Checked Then ВсеКартыToolStripMenuItem.Checked = False : ИспользованныеToolStripMenuItem.Checked = False
        If НеиспользованныеToolStripMenuItem.Checked = False And ИспользованныеToolStripMenuItem.Checked = False Then ВсеКартыToolStripMenuItem.Checked = True

        CardFltInd = 1

        CardsFRM_Shown(Me, Nothing)
        CardsList.Refresh()

    End Sub

    Public Sub ИспользованныеToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ИспользованныеToolStripMenuItem.Click

        ИспользованныеToolStripMenuItem.Checked = Not ИспользованныеToolStripMenuItem.Checked

        If ИспользованныеToolStripMenuItem.Checked Then ВсеКартыToolStripMenuItem.Checked = False : НеиспользованныеToolStripMenuItem.Checked = False
        If НеиспользованныеToolStripMenuItem.Checked = False And ИспользованныеToolStripMenuItem.Checked = False Then ВсеКартыToolStripMenuItem.Checked = True

        CardFltInd = 2

        CardsFRM_Shown(Me, Nothing)
        CardsList.Refresh()

    End Sub

    Private Sub ToolStripSplitButton1_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton1.ButtonClick
        ' A click on the button part opens the filter drop-down too, not just the arrow.
        ToolStripSplitButton1.ShowDropDown()
    End Sub

    Private Sub ToolStripButton2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        CardsFRM_Shown(Me, Nothing)
        CardsList.Refresh()

    End Sub

    Private Sub ToolStripButton3_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.VisibleChanged

        On Error Resume Next

        ' While the cancel button is visible the first five tool items are disabled, so no second
        ' operation starts during a loop; they return when it hides.
        For i As Integer = 0 To 4
            ToolStrip1.Items(i).Enabled = Not sender.visible
        Next i

    End Sub

    Private Sub ToolStripTextBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripTextBox1.Click

    End Sub

    Private Sub ToolStripTextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripTextBox1.GotFocus

        On Error Resume Next

        ' Clears the placeholder on focus so typing starts from empty text.
        If sender.text = "Поиск..." Then sender.text = "" : sender.forecolor = Drawing.Color.Black

    End Sub

    Private Sub ToolStripTextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ToolStripTextBox1.KeyDown

        On Error Resume Next

        ' Enter searches at once; any other key restarts the one-second wait that FilterTimer_Tick
        ' checks.
        If e.KeyCode = Keys.Enter Then
            Call CardsFRM_Shown(Me, Nothing)
        Else
            FilterTime = Now()
        End If

    End Sub

    Private Sub ToolStripTextBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripTextBox1.LostFocus

        On Error Resume Next

        ' Restores the grey placeholder when the box is left empty; MakeFilter ignores it.
        If sender.text = "" Then sender.text = "Поиск..." : sender.forecolor = Drawing.Color.FromKnownColor(Drawing.KnownColor.ControlDarkDark)

    End Sub

    Private Sub FilterTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilterTimer.Tick

        On Error Resume Next

        Dim time As TimeSpan = Now() - FilterTime

        ' Searches only once typing has paused for over a second, then sets MaxValue so it does
        ' not repeat on later ticks.
        If time.TotalMilliseconds > 1000 Then

            FilterTime = DateTime.MaxValue
            Call CardsFRM_Shown(Me, Nothing)

            ' CardsFRM_Shown moves focus to the list, so it is returned to the box for further
            ' typing.
            ToolStripTextBox1.Focus()

        End If

    End Sub

    Private Sub CardsList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CardsList.SelectedIndexChanged

    End Sub

    Private Sub CardsList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CardsList.DoubleClick
        ' A double-click edits the selection, the same as Enter.
        Call ИзменитьToolStripMenuItem_Click(Me, Nothing)
    End Sub

    Private Sub ПечатьToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ПечатьToolStripMenuItem.Click
        Call ToolStripButton4_Click(Me, Nothing)
    End Sub

End Class
