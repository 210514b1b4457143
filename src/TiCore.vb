' Lookup helpers that search shared tables for names without regard to case, plus small utilities
' for zero-padding, summing traffic and hashing text. Users holds clients, MGroupsToLines is a
' two-row table with group names in row 0 and line names in row 1, and LinesName lists lines. Each
' lookup returns a position, or -1 when nothing matches or an exception is caught.
Imports System.Security.Cryptography
Imports System.Text
Module TICore

    Function FindUserIndex(ByVal ClientName As String) As Integer
        FindUserIndex = -1
        If IsNothing(Users) Or IsNothing(ClientName) Then Exit Function
        Try
            For i = 0 To Users.Length - 1
                ' Users without a name are skipped, so ToUpper is never called on Nothing.
                If IsNothing(Users(i).ClientName) Then Continue For
                If Users(i).ClientName.ToUpper = ClientName.ToUpper Then
                    FindUserIndex = i
                    Exit Function
                End If
            Next
        Catch ex As Exception
            FindUserIndex = -1
        End Try
    End Function

    Public Function FindGroupIndexFromLine(ByVal LineName As String) As Integer
        FindGroupIndexFromLine = -1
        If IsNothing(AllGroups) Then Exit Function
        Try
            ' Length counts every cell of the two-row table, so halving it gives the column count:
            ' a 2x5 table has Length 10, and i runs from 0 to 4.
            For i = 0 To MGroupsToLines.Length \ 2 - 1
                If MGroupsToLines(1, i).ToUpper = LineName.ToUpper Then
                    FindGroupIndexFromLine = i
                    Exit For
                End If
            Next
        Catch ex As Exception
            FindGroupIndexFromLine = -1
        End Try
    End Function

    Function FindLineIndexFromGroup(ByVal GroupName As String) As Integer
        FindLineIndexFromGroup = -1
        If IsNothing(MGroupsToLines) Then Exit Function
        Try
            Dim Line As String
            ' A matching group's line name is then looked up in LinesName. If that line is absent,
            ' scanning continues with later group columns.
            For i = 0 To MGroupsToLines.Length \ 2 - 1
                If MGroupsToLines(0, i).ToUpper = GroupName.ToUpper Then
                    Line = MGroupsToLines(1, i)
                    For j = 0 To LinesName.Length - 1
                        If Line.ToUpper = LinesName(j).ToUpper Then
                            FindLineIndexFromGroup = j
                            Exit Function
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
            FindLineIndexFromGroup = -1
        End Try
    End Function

    Public Function FindGroupIndex(ByVal GroupName As String) As Integer
        FindGroupIndex = -1
        If IsNothing(MGroupsToLines) Then Exit Function
        Try
            For i = 0 To MGroupsToLines.Length \ 2 - 1
                If MGroupsToLines(0, i).ToUpper = GroupName.ToUpper Then
                    FindGroupIndex = i
                    Exit Function
                End If
            Next
        Catch ex As Exception
            FindGroupIndex = -1
        End Try
    End Function

    Public Function PrevZero(ByVal Value As String, ByVal Num As Integer) As String
        On Error Resume Next
        If Value.Length = 0 Then Return ""
        If Value.Length >= Num Then Return Value
        ' Pads on the left to Num characters: PrevZero("7", 3) gives "007", while "1234" with Num
        ' 3 comes back unchanged.
        PrevZero = (New String("0"c, Num - Value.Length) & Value)
        If PrevZero.Length = 0 Then PrevZero = Value
    End Function

    Public Function CalculateTraffic() As UserTraffic
        On Error Resume Next
        If IsNothing(Users) Then
            CalculateTraffic.RxTrsffic = 0
            CalculateTraffic.TxTraffic = 0
            Exit Function
        End If
        ' Totals every user's incoming and outgoing byte counts into one result.
        For Each User In Users
            CalculateTraffic.RxTrsffic += User.BytesIN
            CalculateTraffic.TxTraffic += User.BytesOUT
        Next
    End Function


    Public Function GenerateMD5(ByVal SourceText As String) As String
        'Create a byte array from source data. 
        Dim enc As New UnicodeEncoding
        ' UnicodeEncoding yields UTF-16 bytes, so the hash differs from one taken over UTF-8 bytes
        ' of the same text.
        Dim ByteSourceText() As Byte = enc.GetBytes(SourceText)

        'Instantiate an MD5 Provider object.
        Dim Md5 As New MD5CryptoServiceProvider

        'Compute the hash value from the source.
        Dim ByteHash() As Byte = Md5.ComputeHash(ByteSourceText)

        'And convert it to String format for return
        GenerateMD5 = Convert.ToBase64String(ByteHash)
    End Function
End Module
