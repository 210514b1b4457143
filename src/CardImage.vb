''' <summary>
''' Manages the payment card's background image, stored as CardImg.dat under ConfPath. Layout shows
''' the saved file, one button picks an image and saves it, and another clears the box and deletes
''' the file.
''' </summary>
Public Class CardImage

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' If the file is missing, Kill fails silently here.
        On Error Resume Next
        Me.CardImgBox.Image = Nothing
        Kill(ConfPath & "\CardImg.dat")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        Me.CardImgBox.Image = Nothing
        AgentDesigner.LoadImage(Me.CardImgBox, "", "Выберите фоновый рисунок карточки оплаты", True)
        ' If the user picks nothing, the image stays Nothing from the line above, so nothing is
        ' saved.
        If Not IsNothing(Me.CardImgBox.Image) Then
            Me.CardImgBox.Image.Save(ConfPath & "\CardImg.dat")
        End If
    End Sub

    Private Sub CardImage_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout
        If IO.File.Exists(ConfPath & "\CardImg.dat") Then
            AgentDesigner.CheckImage(ConfPath & "\CardImg.dat", Me.CardImgBox, True)
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
End Class
