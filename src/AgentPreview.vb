''' <summary>
''' A borderless-style preview window that the user drags by its own surface and that offers three
''' image buttons: HideImg closes it, Play swaps its picture, and ConfigImg has no click handler in
''' this class. Mouse handlers share DownOdj so a drag only moves the form when the press began on
''' the form itself. The buttons' BorderStyle gives hover (single line) and pressed (3D) feedback,
''' which is cleared on release or when the pointer returns to the form. EscTimer, enabled on layout
''' and disabled on closing, closes the form when Escape is pressed while it is the foreground
''' window.
''' </summary>
Public Class AgentPreview

    ''' <summary>
    ''' Grab offset inside the form, in client coordinates, recorded on a left press so the same
    ''' point stays under the cursor while dragging.
    ''' </summary>
    Private BG_Px As Single
    Private BG_Py As Single
    Private PlayStatys As Boolean = False

    ''' <summary>
    ''' Name of the control last pressed; a drag proceeds only while this equals the form's name.
    ''' </summary>
    Private DownOdj As String = ""

    Private Sub AgentPreview_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        EscTimer.Enabled = False
    End Sub

    Private Sub AgentPreview_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout
        On Error Resume Next
        EscTimer.Enabled = True
    End Sub
    Private Sub AgentPreview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        ' Presses on the buttons also go through the form's handler, so DownOdj takes the button's
        ' name and a drag cannot start from a button, and a right click on a button opens the menu
        ' too.
        AddHandler HideImg.MouseDown, AddressOf AgentPreview_MouseDown
        AddHandler Play.MouseDown, AddressOf AgentPreview_MouseDown
        AddHandler ConfigImg.MouseDown, AddressOf AgentPreview_MouseDown

        AddHandler Play.MouseMove, AddressOf HideImg_MouseMove
        AddHandler ConfigImg.MouseMove, AddressOf HideImg_MouseMove

        AddHandler Play.MouseDown, AddressOf HideImg_MouseDown
        AddHandler ConfigImg.MouseDown, AddressOf HideImg_MouseDown

        AddHandler Play.MouseUp, AddressOf HideImg_MouseUp
        AddHandler ConfigImg.MouseUp, AddressOf HideImg_MouseUp

        HideImg.BorderStyle = BorderStyle.None
        Play.BorderStyle = BorderStyle.None
        ConfigImg.BorderStyle = BorderStyle.None
    End Sub

    Private Sub AgentPreview_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        On Error Resume Next
        DownOdj = sender.name
        If (e.Button = Windows.Forms.MouseButtons.Left And sender.name = Me.Name) Then
            Me.BG_Px = e.Location.X
            Me.BG_Py = e.Location.Y

        End If
        If (e.Button = Windows.Forms.MouseButtons.Right) Then ContextMenuStrip1.Show(Cursor.Position)
    End Sub

    Private Sub AgentPreview_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        On Error Resume Next

        If (e.Button = System.Windows.Forms.MouseButtons.Left And sender.name = "AgentPreview" And DownOdj = "AgentPreview") Then
            ' Keeps the grab point fixed: with Left 100 and BG_Px 20, a move to e.X 35 gives 100 +
            ' 35 - 20 = 115.
            sender.Location = New Size((sender.Left + e.Location.X) - Me.BG_Px, (sender.Top + e.Location.Y) - Me.BG_Py)
        End If
        ' Moving over the bare form without a left press means the pointer left the buttons, so
        ' their hover borders are removed.
        If (sender.name = "AgentPreview" And e.Button <> Windows.Forms.MouseButtons.Left) Then
            HideImg.BorderStyle = BorderStyle.None
            Play.BorderStyle = BorderStyle.None
            ConfigImg.BorderStyle = BorderStyle.None
        End If

    End Sub


    Private Sub HideImg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HideImg.Click
        On Error Resume Next
        Me.Close()
    End Sub

    Private Sub ЗакрытьToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ЗакрытьToolStripMenuItem.Click
        HideImg_Click(Me, Nothing)
    End Sub

    Private Sub HideImg_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles HideImg.MouseDown
        On Error Resume Next
        DownOdj = sender.name
        HideImg.BorderStyle = BorderStyle.None
        Play.BorderStyle = BorderStyle.None
        ConfigImg.BorderStyle = BorderStyle.None
        sender.borderstyle = BorderStyle.Fixed3D
    End Sub
    Private Sub HideImg_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles HideImg.MouseMove
        On Error Resume Next
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ' Value 2 is Fixed3D, the pressed look while the left button is held.
            sender.borderstyle = 2
        Else
            If sender.name <> "HideImg" Then HideImg.BorderStyle = BorderStyle.None
            If sender.name <> "Play" Then Play.BorderStyle = BorderStyle.None
            If sender.name <> "ConfigImg" Then ConfigImg.BorderStyle = BorderStyle.None
            ' Value 1 is FixedSingle, the hover look, after every other button's border has been
            ' cleared so only one is highlighted.
            sender.borderstyle = 1
        End If
    End Sub

    Private Sub HideImg_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles HideImg.MouseUp
        On Error Resume Next
        HideImg.BorderStyle = BorderStyle.None
        Play.BorderStyle = BorderStyle.None
        ConfigImg.BorderStyle = BorderStyle.None
    End Sub
    Private Sub Play_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Play.Click
        On Error Resume Next
        ' Only the button image and the flag change here; the first click shows the stop image
        ' because PlayStatys starts False.
        If PlayStatys = True Then
            Play.Image = AgentDesigner.Play.Image
            PlayStatys = Not PlayStatys
        Else
            Play.Image = AgentDesigner.StopImg.Image
            PlayStatys = Not PlayStatys
        End If
    End Sub
    Private Sub EscTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EscTimer.Tick
        On Error Resume Next
        ' The Escape check runs only while this form is in the foreground, and a key-state result
        ' whose absolute value is above 5 counts as pressed.
        If Sys.GetForegroundWindow = Me.Handle Then
            If Math.Abs(Sys.GetKeyState(Keys.Escape)) > 5 Then
                Me.Close()
            End If
        End If
    End Sub


End Class
