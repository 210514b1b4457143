' Stand-in for Microsoft.VisualBasic.FileSystem.FileGet of a String (Binary mode) in Mono's Visual Basic
' runtime, which takes each byte for one Windows-1252 character while Print and PrintLine write the system's
' default encoding (UTF-8 under Mono, code page 1251 on a Russian Windows). This FileGet reads as many bytes
' as the string has characters, as the runtime's does, and decodes them the way the writers encode them, so
' the program's own files (Notes.log, Actions.log, RootPage.txt, SVClayout.log) read back as written. Bytes
' that are no text in that encoding come from the Windows program, which wrote its ANSI code page 1251 (the
' old SpdDirect.conf), and are read as such. Declared in the program's own namespace, it is found before the
' imported Microsoft.VisualBasic's; all other file members stay the runtime's.
Module FileGetStandIn

    Public Sub FileGet(ByVal FileNumber As Integer, ByRef Value As String, Optional ByVal RecordNumber As Long = -1, Optional ByVal StringIsFixedLength As Boolean = False)
        Dim Bytes(Value.Length - 1) As Byte
        Microsoft.VisualBasic.FileSystem.FileGet(FileNumber, Bytes, RecordNumber)
        Try
            Value = Text.Encoding.GetEncoding(Text.Encoding.Default.CodePage, Text.EncoderFallback.ExceptionFallback, Text.DecoderFallback.ExceptionFallback).GetString(Bytes)
        Catch ex As Text.DecoderFallbackException
            Value = Text.Encoding.GetEncoding(1251).GetString(Bytes)
        End Try
    End Sub
End Module
