Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

''' <summary>
''' Writes, registers, stops and deletes the background service and its companion program under
''' WinDir.
''' </summary>
Module AddService

    Private Const STANDARD_RIGHTS_REQUIRED As Integer = &HF0000
    Private Const SC_MANAGER_CONNECT As Integer = &H1
    Private Const SC_MANAGER_CREATE_SERVICE As Integer = &H2
    Private Const SC_MANAGER_ENUMERATE_SERVICE As Integer = &H4
    Private Const SC_MANAGER_LOCK As Integer = &H8
    Private Const SC_MANAGER_QUERY_LOCK_STATUS As Integer = &H10
    Private Const SC_MANAGER_MODIFY_BOOT_CONFIG As Integer = &H20
    Private Const SC_MANAGER_ALL_ACCESS As Integer = &HF003F
    Private Const SERVICE_QUERY_CONFIG As Integer = &H1
    Private Const SERVICE_CHANGE_CONFIG As Integer = &H2
    Private Const SERVICE_QUERY_STATUS As Integer = &H4
    Private Const SERVICE_ENUMERATE_DEPENDENTS As Integer = &H8
    Private Const SERVICE_START As Integer = &H10
    Private Const SERVICE_STOP As Integer = &H20
    Private Const SERVICE_PAUSE_CONTINUE As Integer = &H40
    Private Const SERVICE_INTERROGATE As Integer = &H80
    Private Const SERVICE_USER_DEFINED_CONTROL As Integer = &H100
    Private Const SERVICE_WIN32_OWN_PROCESS As Long = &H10& '16
    Private Const SERVICE_WIN32_SHARE_PROCESS As Long = &H20& '32
    Private Const SERVICE_WIN32 As Long = (&H10& Or &H20&) '48
    Private Const SERVICE_ALL_ACCESS As Integer = (STANDARD_RIGHTS_REQUIRED Or &H1FF)
    Private Const SERVICE_AUTO_START As Long = &H2&
    Private Const SERVICE_SYSTEM_START As Long = &H1&
    Private Const SERVICE_ERROR_NORMAL As Long = &H1&

    <DllImport("advapi32.dll", EntryPoint:="CreateService", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Private Function CreateService(ByVal hSCManager As IntPtr, ByVal serviceName As String, ByVal displayName As String, ByVal desiredAccess As Integer, ByVal serviceType As Integer, ByVal startType As Integer, ByVal errorcontrol As Integer, ByVal binaryPathName As String, ByVal loadOrderGroup As String, ByVal TagBY As Integer, ByVal dependencides As String, ByVal serviceStartName As String, ByVal password As String) As IntPtr
    End Function
    ''' <summary>
    ''' With both names Nothing, this opens the service manager of the local machine. The Integer
    ''' result is widened to IntPtr.
    ''' </summary>
    Public Declare Function OpenSCManager Lib "advapi32.dll" Alias "OpenSCManagerA" (ByVal lpMachineName As String, ByVal lpDatabaseName As String, ByVal dwDesiredAccess As Integer) As Integer
    Public Declare Function CloseServiceHandle Lib "advapi32.dll" (ByVal hSCObject As IntPtr) As Boolean


    ''' <summary>
    ''' Returns True only when CreateService returns a non-zero handle. Any exception gives False.
    ''' </summary>
    Function AddNewService() As Boolean
        Try
            Dim strMachineName As String = Nothing
            Dim strDatabaseName As String = Nothing

            Dim serviceHandle As IntPtr = OpenSCManager(strMachineName, strDatabaseName, SC_MANAGER_ALL_ACCESS)
            Dim strName As String = "TIspdDirect"
            Dim strDisplayName As String = "TI speed Director"
            Dim strBinaryPath As String = WinDir + "TIsDsvc.exe"
            ' Creates an own-process service that starts automatically. Group, dependencies,
            ' account and password are all Nothing, so it runs as LocalSystem.
            Dim tmp As IntPtr = CreateService(serviceHandle, strName, strDisplayName, SERVICE_ALL_ACCESS, SERVICE_WIN32_OWN_PROCESS, SERVICE_AUTO_START, SERVICE_ERROR_NORMAL, strBinaryPath, Nothing, 0, vbNullString, vbNullString, vbNullString)
            ' A zero handle means creation failed, for example because the service already exists
            ' or access was denied.
            If tmp.Equals(System.IntPtr.Zero) Then
                Return False
            Else
                CloseServiceHandle(serviceHandle)
                ' On failure the service restarts after 5000 ms, and the failure count resets
                ' after 30 seconds. The call waits for sc to exit.
                Shell("sc failure TIspdDirect reset= 30 actions= restart/5000", AppWinStyle.MinimizedFocus, True)
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    Sub KillService()
        On Error Resume Next
        Application.DoEvents()
        ' Waits up to 5000 ms for the stop. Any process still running is then killed so its
        ' executable can be deleted.
        Shell("NET STOP TIspdDirect", AppWinStyle.Hide, True, 5000)
        Dim p() As System.Diagnostics.Process
        p = System.Diagnostics.Process.GetProcessesByName("TIsDsvc")
        For Each pr As System.Diagnostics.Process In p
            pr.Kill()
        Next
        ' A short pause lets the killed process release its file before deletion.
        System.Threading.Thread.Sleep(111)
        Kill(WinDir + "TIsDsvc.exe")
        p = Nothing
        p = (System.Diagnostics.Process.GetProcessesByName("TIsDprovider"))
        For Each prr As System.Diagnostics.Process In p
            prr.Kill()
        Next
        System.Threading.Thread.Sleep(111)
        Kill(WinDir + "TIsDprovider.exe")
    End Sub

    Sub WriteService()
        On Error Resume Next
        ' The provider is a copy of this running executable. The service binary comes from an
        ' embedded resource.
        FileCopy(System.Windows.Forms.Application.ExecutablePath, WinDir + "TIsDprovider.exe")
        FileOpen(3, WinDir + "TIsDsvc.exe", OpenMode.Binary, OpenAccess.Write)
        FilePut(3, My.Resources.TIsDsvc)
        FileClose(3)
    End Sub

End Module
