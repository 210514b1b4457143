''' <summary>
''' Reads a fixed disk's serial number, model and firmware by the ATA IDENTIFY command
''' (SMART_RCV_DRIVE_DATA on \\.\PhysicalDriveN), as USB.vb asks devices through kernel32.
''' Where the machine cannot answer (no kernel32, as under Mono, no rights, no such disk) it
''' returns False and leaves the values empty.
''' </summary>
Public Class cSerial

    Private Declare Auto Function CreateFile Lib "kernel32" (ByVal lpFileName As String, _
     ByVal dwDesiredAccess As Integer, ByVal dwShareMode As Integer, ByVal lpSecurityAttributes As IntPtr, _
     ByVal dwCreationDisposition As Integer, ByVal dwFlagsAndAttributes As Integer, ByVal hTemplateFile As IntPtr) As IntPtr
    Private Declare Function CloseHandle Lib "kernel32" (ByVal hObject As IntPtr) As Boolean
    Private Declare Function DeviceIoControl Lib "kernel32" (ByVal hDevice As IntPtr, _
     ByVal dwIoControlCode As Integer, ByVal lpInBuffer As Byte(), ByVal nInBufferSize As Integer, _
     ByVal lpOutBuffer As Byte(), ByVal nOutBufferSize As Integer, ByRef lpBytesReturned As Integer, _
     ByVal lpOverlapped As IntPtr) As Boolean

    Private Const SMART_RCV_DRIVE_DATA As Integer = &H7C088
    Private Const GENERIC_READ_WRITE As Integer = &HC0000000
    Private Const FILE_SHARE_READ_WRITE As Integer = 3
    Private Const OPEN_EXISTING As Integer = 3

    ''' <summary>
    ''' Drive is the physical disk number. True only when the disk answered with a serial number.
    ''' </summary>
    Public Function GetHDData(ByVal Drive As Integer, ByRef Serial As String, ByRef Model As String, ByRef Extra As String) As Boolean
        Serial = "" : Model = "" : Extra = ""
        Dim H As IntPtr = New IntPtr(-1)
        Try
            H = CreateFile("\\.\PhysicalDrive" & Drive, GENERIC_READ_WRITE, FILE_SHARE_READ_WRITE, IntPtr.Zero, OPEN_EXISTING, 0, IntPtr.Zero)
            If H = New IntPtr(-1) Then Return False

            ' SENDCMDINPARAMS: cBufferSize, IDEREGS (sector count 1, sector 1, drive/head, IDENTIFY), bDriveNumber.
            Dim InP(31) As Byte
            InP(0) = 0 : InP(1) = 2
            InP(5) = 1 : InP(6) = 1
            InP(9) = CByte(&HA0 Or ((Drive And 1) << 4))
            InP(10) = &HEC
            InP(12) = CByte(Drive)
            ' SENDCMDOUTPARAMS: cBufferSize, DRIVERSTATUS (16 bytes in all), then the 512 IDENTIFY bytes.
            Dim OutP(527) As Byte
            Dim Ret As Integer
            If Not DeviceIoControl(H, SMART_RCV_DRIVE_DATA, InP, InP.Length, OutP, OutP.Length, Ret, IntPtr.Zero) Then Return False

            Serial = IdString(OutP, 10, 10)
            Extra = IdString(OutP, 23, 4)
            Model = IdString(OutP, 27, 20)
            Return Serial <> ""
        Catch ex As Exception
            Serial = "" : Model = "" : Extra = ""
            Return False
        Finally
            Try
                If H <> New IntPtr(-1) Then CloseHandle(H)
            Catch ex As Exception
            End Try
        End Try
    End Function

    ''' <summary>IDENTIFY strings hold two characters per word, high byte first.</summary>
    Private Function IdString(ByVal Data() As Byte, ByVal FirstWord As Integer, ByVal Words As Integer) As String
        Dim S As New System.Text.StringBuilder
        For w As Integer = FirstWord To FirstWord + Words - 1
            S.Append(Chr(Data(16 + w * 2 + 1)))
            S.Append(Chr(Data(16 + w * 2)))
        Next
        Return S.ToString.Trim(" "c, ControlChars.NullChar)
    End Function
End Class
