Imports System.IO
Imports System.Threading

''' <summary>
''' Keeps the program's log files in ConfPath under MaxLogSize (Мбайт, settings "Логи"): a log
''' past the limit keeps only its newest lines, half the limit, cut at a line start.
''' </summary>
Public Class LogsClass
    Private Shared ReadOnly LogFiles() As String = {"\SpdDirect.log", "\SpdDirectSVC.log", "\Debug.log", "\Actions.log", "\SVCDebug.log", ThreadSpeed.SpeedLog}

    ''' <summary>Checks the logs now and then once a minute, on its own thread.</summary>
    Public Sub Start()
        Dim Th As New Thread(AddressOf Work)
        Th.IsBackground = True
        Th.Start()
    End Sub

    Private Sub Work()
        While True
            TrimLogs()
            Thread.Sleep(60000)
        End While
    End Sub

    Public Sub TrimLogs()
        Dim Max As Long
        Try
            Max = CLng(MaxLogSize) * 1048576
        Catch ex As Exception
            Exit Sub
        End Try
        If Max <= 0 Then Exit Sub
        For Each F As String In LogFiles
            Try
                Dim Path As String = ConfPath & F
                If Not File.Exists(Path) OrElse New FileInfo(Path).Length <= Max Then Continue For
                Dim B() As Byte = File.ReadAllBytes(Path)
                Dim Start As Long = B.Length - Max \ 2
                While Start < B.Length AndAlso B(Start - 1) <> 10
                    Start += 1
                End While
                Dim Rest(CInt(B.Length - Start) - 1) As Byte
                Array.Copy(B, Start, Rest, 0, Rest.Length)
                File.WriteAllBytes(Path, Rest)
            Catch ex As Exception
            End Try
        Next
    End Sub
End Class
