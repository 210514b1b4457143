''' <summary>
''' A form that edits a list of rows 0 to 23, each holding an incoming speed, an outgoing speed, a
''' weight and a VIP flag. InitTable gives each row its four text columns. Double-click, Enter or
''' right-click opens the TimeLims dialog, filled from the first selected row. The checked values
''' are then written to every selected row. The OK button copies the two speed columns into Line24h
''' for CurLine, unless InitMe was given True.
''' </summary>
Public Class TimeAndSpeed

    ''' <summary>
    ''' Closes the form, while Button1 and Button2 only hide it.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HideButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Adds four empty subitems to each of rows 0 to 23 so that SubItems(1) to SubItems(4) exist
    ''' for the handlers below; a second call appends more subitems but still clears only columns 1
    ''' to 4.
    ''' </summary>
    Public Sub InitTable()
        On Error Resume Next
        Dim listItem As Integer
        For listItem = 0 To 23
            UsrList.Items(listItem).SubItems.Add("")
            UsrList.Items(listItem).SubItems.Add("")
            UsrList.Items(listItem).SubItems.Add("")
            UsrList.Items(listItem).SubItems.Add("")

            UsrList.Items(listItem).SubItems(1).Text = ""
            UsrList.Items(listItem).SubItems(2).Text = ""
            UsrList.Items(listItem).SubItems(3).Text = ""
            UsrList.Items(listItem).SubItems(4).Text = ""
            UsrList.Items(listItem).Selected = False
        Next listItem
    End Sub

    ''' <summary>
    ''' Editor for the selected rows: any empty field cancels the edit silently, and a non-numeric
    ''' field shows a message and cancels it.
    ''' </summary>
    Private Sub UsrList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles UsrList.DoubleClick
        On Error Resume Next
        Dim rx, tx, p, vip As String
        Dim vipb As Boolean
        Dim j As Integer

        If UsrList.SelectedItems.Count = 0 Then
            Button1_Click_1(Me, Nothing)
        End If

        TimeLims.RxText.Text = UsrList.SelectedItems(0).SubItems(1).Text
        TimeLims.TxText.Text = UsrList.SelectedItems(0).SubItems(2).Text
        TimeLims.PriorityText.Text = UsrList.SelectedItems(0).SubItems(3).Text
        TimeLims.VIPcheck.Text = UsrList.SelectedItems(0).SubItems(4).Text
        CType(TimeLims, Form).Text = CType(Me, Form).Text
        If TimeLims.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        ' These defaults stay in force when the weight column is hidden: weight "1" and VIP "Нет".
        p = "1"
        vip = "Нет"

        rx = TimeLims.RxText.Text
        tx = "0"

        If rx = "" Then
            Exit Sub
        End If
        If Not IsNumeric(rx) Then
            MsgBox("Неверное число - входящая скорость!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' An incoming speed of 0 keeps tx at "0" and skips the outgoing field, so rx "0" with tx
        ' "abc" is accepted.
        If Int(rx) = 0 Then
        Else
            tx = TimeLims.TxText.Text
            If tx = "" Then
                Exit Sub
            End If
            If Not IsNumeric(tx) Then
                MsgBox("Неверное число - исходящая скорость!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        ' Sets BadDecimalSeparator only once, to whichever of "," and "." GoodDecimalSeparator is
        ' not.
        If BadDecimalSeparator = "" Then
            If GoodDecimalSeparator = "," Then BadDecimalSeparator = "."
            If GoodDecimalSeparator = "." Then BadDecimalSeparator = ","
        End If
        ' A weight column wider than 5 pixels counts as visible, and only then are weight and VIP
        ' read; with rx of 0 the weight stays "1".
        If UsrList.Columns(3).Width > 5 Then
            If Int(rx) <> 0 Then
                p = TimeLims.PriorityText.Text
            End If
            If p = "" Then
                Exit Sub
            End If
            If Not IsNumeric(p) Then
                MsgBox("Неверное число - вес!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' Clamps the weight: "12" becomes "9", "0" or "-3" becomes "1", and "0.5" is kept as
            ' typed.
            If CDbl(p) > 9 Then p = "9"
            If CDbl(p) <= 0 Then p = "1"

            ' With Затык set, a VIP value that differs from the row's current one calls
            ' Затычка("", False) and puts back the row's existing value.
            If Затык Then
                vip = TimeLims.VIPcheck.Text
                If vip = "" Then
                    Exit Sub
                End If
                If vip <> UsrList.SelectedItems(0).SubItems(4).Text Then
                    Затычка("", False)
                    vip = UsrList.SelectedItems(0).SubItems(4).Text
                End If
            Else
                vip = TimeLims.VIPcheck.Text
                If vip = "" Then
                    Exit Sub
                End If
            End If

        End If

        If Not rx = "" And Not tx = "" Then
            ' Only ДА, YES or JA, in any case, mean yes; every other text is stored as "Нет".
            If vip.ToUpper = "ДА" Or vip.ToUpper = "YES" Or vip.ToUpper = "JA" Then
                vipb = True
            Else
                vipb = False
            End If

            Dim listItem As Integer
            ' Writes to every selected row, not just the first one shown in the dialog.
            For listItem = 0 To UsrList.Items.Count - 1
                If UsrList.Items(listItem).Selected Then
                    UsrList.Items(listItem).SubItems(1).Text = rx
                    UsrList.Items(listItem).SubItems(2).Text = tx
                    UsrList.Items(listItem).SubItems(3).Text = p
                    If vipb Then
                        UsrList.Items(listItem).SubItems(4).Text = "Да"
                    Else
                        UsrList.Items(listItem).SubItems(4).Text = "Нет"
                    End If
                End If
            Next listItem
        End If

        ' Clears the selection on rows 0 to 23 after each edit, applied or cancelled.
        For j = 0 To 23
            UsrList.Items(j).Selected = False
        Next

        ' Waits 177 ms, then reactivates this window by its title.
        System.Threading.Thread.Sleep(177)
        AppActivate(Me.Text)
    End Sub

    Private Sub UsrList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UsrList.KeyDown
        If e.KeyCode = Keys.Enter Then
            UsrList_DoubleClick(Me, Nothing)
        End If
        ' Records Ctrl being held, because KeyUp for A needs to know about it.
        If e.KeyCode = Keys.ControlKey Then CtrlDown = True
    End Sub

    ''' <summary>
    ''' Set in KeyDown and cleared in KeyUp, so Ctrl+A is recognised across the two events.
    ''' </summary>
    Dim CtrlDown As Boolean
    Private Sub UsrList_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UsrList.KeyUp
        Dim i As Integer
        ' Ctrl+A selects every item in the list.
        If e.KeyCode = Keys.A And CtrlDown Then
            For i = 0 To UsrList.Items.Count - 1
                UsrList.Items(i).Selected = True
            Next i
        End If
        If e.KeyCode = Keys.ControlKey Then CtrlDown = False
    End Sub

    Private Sub TimeAndSpeed_Layout(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout
        On Error Resume Next
        UsrList.Select()
        UsrList.Focus()
        UsrList.Items(0).Focused = True

        ' Glass is applied only when Aero is on and NoDWM is off; the form turns black and Panel1
        ' takes MainFRM's background color.
        If IsWindowsAeroEnabled() And Not NoDWM Then
            Dim colX As Color = CType(MainFRM, Form).BackColor
            Me.BackColor = Color.Black
            Panel1.BackColor = colX
            MakeWindowGlass(Me.Handle, 0, 0, 0, 45)
        End If
    End Sub

    Private Sub TimeAndSpeed_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UsrList.Select()
    End Sub

    Private Sub TimeAndSpeed_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
    End Sub


    Dim NoSaveConfig_ As Boolean
    ''' <summary>
    ''' Must be called before OK is pressed; True stops the OK button from writing to Line24h.
    ''' </summary>
    Public Sub InitMe(ByVal NoSaveConfig As Boolean)
        NoSaveConfig_ = NoSaveConfig
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Sets DialogResult to OK, then copies column 1 of row i into Line24h(CurLine, 0, i) and
    ''' column 2 into Line24h(CurLine, 1, i).
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        DialogResult = System.Windows.Forms.DialogResult.OK
        Dim i As Integer
        If Not NoSaveConfig_ Then
            For i = 0 To UsrList.Items.Count - 1
                Line24h(CurLine, 0, i) = UsrList.Items(i).SubItems(1).Text
                Line24h(CurLine, 1, i) = UsrList.Items(i).SubItems(2).Text
            Next
        End If
        Me.Hide()
    End Sub

    Private Sub UsrList_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UsrList.MouseUp
        On Error Resume Next
        ' A right-click opens the editor only when at least one row is selected.
        If e.Button = Windows.Forms.MouseButtons.Right And UsrList.SelectedItems.Count > 0 Then UsrList_DoubleClick(Me, Nothing)
    End Sub

    Private Sub UsrList_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles UsrList.SelectedIndexChanged

    End Sub
End Class
