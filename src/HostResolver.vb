Imports System.Net

Public Class HostResolver
    Private Host_To_Resolve As String = ""

    Public Sub New(p As String)
        On Error Resume Next
        Dim pos As Integer
        If InStr(p, ":") > 0 Then
            pos = 1
            For k = 0 To p.Length - 1
                If IsNumeric(p(k)) Then
                    pos = k + 1
                    Exit For
                End If
            Next

            p = Mid(p, pos, InStr(p, ":") - pos)
        End If
        Host_To_Resolve = p.Trim(" "c)
    End Sub

    Public Sub DoResolve()
        On Error Resume Next
        Dim e As New IPHostEntry
        Dim sample() As String = {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9"}
        Dim s1 As String
        Randomize()
        ' The prefix is three rounded random values, each 0 to 10, followed by "++".
        s1 = Math.Round(Rnd() * 10) & Math.Round(Rnd() * 10) & Math.Round(Rnd() * 10) & "++"
        ' Names of two characters or fewer skip the lookup and set an empty thread name.
        If Host_To_Resolve.Length > 2 Then
            e = Dns.GetHostEntry(Host_To_Resolve)
        Else
            Threading.Thread.CurrentThread.Name = ""
            Exit Sub
        End If
        ' The result goes out only through the current thread's name.
        If Not IsNothing(e) Then
            If Not IsNothing(e.HostName) Then
                If e.HostName = "" Then
                    Threading.Thread.CurrentThread.Name = s1 & "Нет соответствий"
                Else
                    Threading.Thread.CurrentThread.Name = s1 & e.HostName
                End If
            Else
                Threading.Thread.CurrentThread.Name = s1 & "Нет соответствий"
            End If
        Else
            Threading.Thread.CurrentThread.Name = s1 & "Нет соответствий"
        End If
        ' Holds the thread for 2200 ms after naming it.
        Threading.Thread.Sleep(2200)
    End Sub
End Class
