''' <summary>
''' A dialog that collects values in a chain of text boxes. Enter moves focus from ResetTimeText to
''' TrText, then DvText, then MpText, and in MpText it confirms the dialog. Escape in any of these
''' four boxes cancels. OK and Cancel set DialogResult and hide the form rather than close it.
''' TrText, DvText, MpText and SpdCorr hand every text change to Sys.CheckInt.
''' </summary>
Public Class DayPrior

    Private Sub DayPrior_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout

        ' Glass is applied only when Aero is on and NoDWM is false. Otherwise the designer colours
        ' stay. Layout can fire repeatedly, so this runs again on each pass.
        If Sys.IsWindowsAeroEnabled = True And Sys.NoDWM = False Then
            Dim BckColor As Color = My.Forms.MainFRM.BackColor
            Me.BackColor = Color.Black
            Me.Panel1.BackColor = BckColor
            Sys.MakeWindowGlass(Me.Handle, 0, 0, 0, 41)
        End If

    End Sub


    Private Sub DayPrior_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' Hiding instead of closing keeps this instance and its text boxes intact after the dialog
        ' returns.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub

    Private Sub ResetTimeText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ResetTimeText.KeyDown
        ' Selecting the next box's text makes typing overwrite its old value.
        If e.KeyCode = Keys.Enter Then
            Me.TrText.SelectAll()
            Me.TrText.Select()
        End If
        If e.KeyCode = Keys.Escape Then
            ' The Nothing event argument is harmless because the cancel handler never reads its
            ' arguments.
            CancelButton_Click(Me, Nothing)
        End If
    End Sub

    Private Sub ResetTimeText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResetTimeText.TextChanged
    End Sub

    Private Sub TrText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TrText.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.DvText.SelectAll()
            Me.DvText.Select()
        End If
        If e.KeyCode = Keys.Escape Then
            CancelButton_Click(Me, Nothing)
        End If
    End Sub

    Private Sub TrText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrText.TextChanged
        ' The box itself is passed as sender, so Sys.CheckInt gets the control that changed.
        Sys.CheckInt(sender)
    End Sub

    Private Sub DvText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DvText.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.MpText.SelectAll()
            Me.MpText.Select()
        End If
        If e.KeyCode = Keys.Escape Then
            CancelButton_Click(Me, Nothing)
        End If
    End Sub

    Private Sub DvText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DvText.TextChanged
        Sys.CheckInt(sender)
    End Sub

    Private Sub MpText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MpText.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' MpText ends the chain, so Enter here confirms the dialog.
            OKButton_Click(Me, Nothing)
        End If
        If e.KeyCode = Keys.Escape Then
            CancelButton_Click(Me, Nothing)
        End If
    End Sub

    Private Sub MpText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MpText.TextChanged
        Sys.CheckInt(sender)
    End Sub

    ''' <summary>
    ''' SpdCorr is checked like the others but has no Enter or Escape handling.
    ''' </summary>
    Private Sub SpdCorr_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpdCorr.TextChanged
        Sys.CheckInt(sender)
    End Sub
End Class
