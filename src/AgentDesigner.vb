''' <summary>
''' The agent's look: a background and the pictures of its buttons, tried out in AgentPreview; the
''' agent's default settings are in AgentConf. LoadImage and CheckImage also serve the card picture.
''' </summary>
Public Class AgentDesigner

    Private Sub Image_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackImg.Click, HideImg.Click, ConfigImg.Click, Play.Click, StopImg.Click
        On Error Resume Next
        LoadImage(sender, "", "Выберите рисунок", True)
    End Sub

    ''' <summary>
    ''' Asks for a picture file (FPath is the one offered first) and loads it into Box; a cancelled
    ''' dialog leaves Box as it was.
    ''' </summary>
    Public Sub LoadImage(ByVal Box As PictureBox, ByVal FPath As String, ByVal Title As String, ByVal ShowErr As Boolean)
        Dim D As New OpenFileDialog
        D.Title = Title
        D.Filter = "Рисунки (*.bmp;*.jpg;*.jpeg;*.gif;*.png)|*.bmp;*.jpg;*.jpeg;*.gif;*.png|Все файлы (*.*)|*.*"
        D.Multiselect = False
        D.FileName = FPath
        If D.ShowDialog = Windows.Forms.DialogResult.OK Then CheckImage(D.FileName, Box, ShowErr)
        D.Dispose()
    End Sub

    ''' <summary>
    ''' Shows the picture file in Box, or nothing when the file is missing or no picture. The file is
    ''' read into memory, so it stays free to be overwritten (CardImage saves over the one it shows).
    ''' ShowErr tells the user about a file that is no picture.
    ''' </summary>
    Public Sub CheckImage(ByVal FPath As String, ByVal Box As PictureBox, ByVal ShowErr As Boolean)
        Box.Image = Nothing
        If Not IO.File.Exists(FPath) Then Exit Sub
        Try
            Using MS As New IO.MemoryStream(IO.File.ReadAllBytes(FPath))
                Using Img As Image = Image.FromStream(MS)
                    Box.Image = New Bitmap(Img)
                End Using
            End Using
        Catch ex As Exception
            If ShowErr Then MsgBox("Не удалось загрузить рисунок:" & vbNewLine & FPath, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        AgentPreview.BackgroundImage = BackImg.Image
        If Not IsNothing(BackImg.Image) Then AgentPreview.ClientSize = BackImg.Image.Size
        AgentPreview.HideImg.Image = HideImg.Image
        AgentPreview.ConfigImg.Image = ConfigImg.Image
        AgentPreview.Play.Image = Play.Image
        AgentPreview.Show()
        AgentPreview.Select()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        AgentConf.ShowDialog()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
End Class
