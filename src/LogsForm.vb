Public Class LogsForm

    ''' <summary>
    ''' Each showing rereads the four files, so a log written since the last look is shown whole.
    ''' </summary>
    Private Sub LogsForm_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        On Error Resume Next
        If Not Me.Visible Then Exit Sub
        LoadLogs()
        ' The settings form sets the wait cursor before opening a (long) log.
        Dim F As Form = Application.OpenForms("Config")
        If Not IsNothing(F) Then F.Cursor = Cursors.Default
    End Sub

    Public Sub LoadLogs()
        On Error Resume Next
        SpdList.BeginUpdate()
        SpdList.Items.Clear()
        SpdList.Items.AddRange(ReadLog(ConfPath & ThreadSpeed.SpeedLog))
        SpdList.EndUpdate()
        Log1.Lines = ReadLog(ConfPath & "\Debug.log")
        Log2.Lines = ReadLog(ConfPath & LogSuffix)
        Log3.Lines = ReadLog(ConfPath & "\SpdDirectSVC.log")
    End Sub

    ''' <summary>
    ''' Reads while the program may still be appending (the writers open the files shared); a missing
    ''' file gives no lines. FileOpen/PrintLine write in the system's default encoding.
    ''' </summary>
    Private Function ReadLog(ByVal FName As String) As String()
        Try
            If Not IO.File.Exists(FName) Then Return New String() {}
            Using R As New IO.StreamReader(New IO.FileStream(FName, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite), System.Text.Encoding.Default)
                Dim L As New List(Of String)
                Do While R.Peek >= 0
                    L.Add(R.ReadLine)
                Loop
                Return L.ToArray
            End Using
        Catch ex As Exception
            Return New String() {}
        End Try
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
