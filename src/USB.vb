' Looks up the serial number of the USB device that holds a given drive letter by going from the
' storage stack to the USB hub that reports the device's descriptors. GetSerialNumber first calls
' FindDiskDevice, which uses GetDeviceNumber to match the drive against every present disk
' interface, walks up the device tree to get the USB instance ID and builds the parent hub's
' device path. It then asks GetPortCount for the hub's ports, and for each port pairs
' GetDriverKeyName with FindInstanceIDByKeyName to find the port whose device has that instance
' ID. On a match, GetDeviceDescriptor supplies the serial number's string index and
' GetStringDescriptor reads the string. The helpers share no state: each opens and closes its own
' handles and buffers and returns an empty or zero value on failure, which the caller takes as
' "not found".
Imports System.Runtime.InteropServices

Public Class USB

#Region "API Declares"

    ''' <summary>
    ''' Gets the parent device node of dnDevInst in the configuration manager tree; FindDiskDevice
    ''' calls it twice, once to climb from the disk to its USB device and once from there to the
    ''' hub.
    ''' </summary>
    Private Declare Auto Function CM_Get_Parent Lib "setupapi.dll" (ByRef pdnDevInst As IntPtr, _
     ByVal dnDevInst As IntPtr, _
     ByVal ulFlags As Integer) As Integer
    ''' <summary>
    ''' Writes the device instance ID of a device node as a null-terminated string into an unmanaged
    ''' buffer of BufferLen bytes.
    ''' </summary>
    Private Declare Auto Function CM_Get_Device_ID Lib "setupapi.dll" (ByVal pdnDevInst As IntPtr, _
     ByVal Buffer As IntPtr, _
     ByVal BufferLen As Integer, _
     ByVal ulFlags As Integer) As Integer
    Private Declare Auto Function CreateFile Lib "kernel32" _
     Alias "CreateFile" (ByVal lpFileName As _
    String, ByVal dwDesiredAccess As Integer, ByVal dwShareMode _
     As Integer, _
     ByVal lpSecurityAttributes As IntPtr, _
     ByVal dwCreationDisposition As Integer, _
     ByVal dwFlagsAndAttributes As Integer, _
     ByVal hTemplateFile As IntPtr) As IntPtr
    Private Declare Function CloseHandle Lib "kernel32" (ByVal hObject As IntPtr) _
    As Boolean
    Private Declare Unicode Function DeviceIoControl Lib "kernel32" _
     (ByVal hDevice As IntPtr, _
     ByVal dwIoControlCode As Integer, _
     ByVal lpInBuffer As IntPtr, _
     ByVal nInBufferSize As Integer, _
     ByVal lpOutBuffer As IntPtr, _
     ByVal nOutBufferSize As Integer, _
     ByRef lpBytesReturned As Integer, _
     ByVal lpOverlapped As IntPtr) _
     As Boolean
    ''' <summary>
    ''' Overload used with a device interface class GUID and a null enumerator, so the set holds
    ''' every device that exposes that interface.
    ''' </summary>
    Private Declare Auto Function SetupDiGetClassDevs _
     Lib "setupapi.dll" (ByRef ClassGuid As Guid, _
    ByVal Enumerator As Integer, ByVal hwndParent As _
     IntPtr, ByVal Flags As Integer) As IntPtr
    ''' <summary>
    ''' Overload used with a zero class and an enumerator name, so FindInstanceIDByKeyName can list
    ''' all classes of devices under the USB enumerator.
    ''' </summary>
    Private Declare Auto Function SetupDiGetClassDevs Lib "setupapi.dll" _
     (ByRef ClassGuid As Integer, _
    ByVal Enumerator As String, ByVal hwndParent As _
     IntPtr, ByVal Flags As Integer) As IntPtr
    Private Declare Auto Function SetupDiEnumDeviceInterfaces Lib "setupapi.dll" _
    (ByVal DeviceInfoSet As IntPtr, _
     ByVal DeviceInfoData As IntPtr, _
    ByRef InterfaceClassGuid As Guid, _
     ByVal MemberIndex As Integer, _
    ByRef DeviceInterfaceData As SP_DEVICE_INTERFACE_DATA) As Boolean
    ''' <summary>
    ''' Fills the detail structure, whose DevicePath can be opened with CreateFile, and the
    ''' SP_DEVINFO_DATA whose DevInst is the start of the parent walk.
    ''' </summary>
    Private Declare Auto Function SetupDiGetDeviceInterfaceDetail Lib "setupapi.dll" _
    (ByVal DeviceInfoSet As IntPtr, _
    ByRef DeviceInterfaceData As SP_DEVICE_INTERFACE_DATA, _
    ByRef DeviceInterfaceDetailData As SP_DEVICE_INTERFACE_DETAIL_DATA, _
     ByVal DeviceInterfaceDetailDataSize As Integer, _
    ByRef RequiredSize As Integer, _
    ByRef DeviceInfoData As SP_DEVINFO_DATA) As Boolean
    ''' <summary>
    ''' Writes the device instance ID of one member of the set into the StringBuilder, whose
    ''' capacity must be at least DeviceInstanceIdSize characters.
    ''' </summary>
    Private Declare Auto Function SetupDiGetDeviceInstanceId Lib "setupapi.dll" _
   (ByVal DeviceInfoSet As IntPtr, _
   ByRef DeviceInfoData As SP_DEVINFO_DATA, _
         ByVal DeviceInstanceId As System.Text.StringBuilder, _
         ByVal DeviceInstanceIdSize As Integer, _
         ByRef RequiredSize As Integer) As Boolean
    Private Declare Auto Function SetupDiEnumDeviceInfo Lib "setupapi.dll" _
   (ByVal DeviceInfoSet As IntPtr, _
   ByVal MemberIndex As Integer, _
         ByRef DeviceInfoData As SP_DEVINFO_DATA) As Boolean
    ''' <summary>
    ''' Reads one registry property of a device into an unmanaged buffer; here only SPDRP_DRIVER is
    ''' asked for, and its driver key string is what the hub reports per port.
    ''' </summary>
    Private Declare Auto Function SetupDiGetDeviceRegistryProperty Lib "setupapi.dll" _
         (ByVal DeviceInfoSet As IntPtr, ByRef DeviceInfoData As SP_DEVINFO_DATA, _
         ByVal iProperty As Integer, _
         ByRef PropertyRegDataType As Integer, _
         ByVal PropertyBuffer As IntPtr, _
         ByVal PropertyBufferSize As Integer, _
         ByRef RequiredSize As Integer) As Boolean
    Private Declare Function SetupDiDestroyDeviceInfoList Lib "setupapi.dll" (ByVal DeviceInfoSet As IntPtr) As Boolean

#End Region

#Region "User-defined Structures"

    ''' <summary>
    ''' Enumeration record for one device interface; cbSize must be set to its marshaled size before
    ''' each enumeration call.
    ''' </summary>
    Private Structure SP_DEVICE_INTERFACE_DATA
        Dim cbSize As Integer
        Dim InterfaceClassGuid As Guid
        Dim Flags As Integer
        Dim Reserved As IntPtr
    End Structure

    ''' <summary>
    ''' Marshaled with a fixed DevicePath of BUFFER_SIZE characters, so the whole path comes back in
    ''' one call without a separate size query.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)> _
    Private Structure SP_DEVICE_INTERFACE_DETAIL_DATA
        Dim cbSize As Integer
        ''' <summary>
        ''' ByValTStr reads characters up to the first null, so the path comes back without padding.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=BUFFER_SIZE)> Dim DevicePath As String
    End Structure

    Private Structure SP_DEVINFO_DATA
        Dim cbSize As Integer
        Dim ClassGuid As Guid
        Dim DevInst As IntPtr
        Dim Reserved As Integer
    End Structure

    ''' <summary>
    ''' Output of IOCTL_STORAGE_GET_DEVICE_NUMBER; the type and number together identify a disk
    ''' whether it is reached through a drive letter or through a disk interface path.
    ''' </summary>
    Private Structure STORAGE_DEVICE_NUMBER
        Dim DeviceType As Integer
        Dim DeviceNumber As Integer
        Dim PartitionNumber As Integer
    End Structure

    ''' <summary>
    ''' Values take their order from zero, so DeviceConnected is 1, which is what the hub returns in
    ''' ConnectionStatus for a working, enumerated device.
    ''' </summary>
    Private Enum USB_CONNECTION_STATUS
        NoDeviceConnected
        DeviceConnected
        DeviceFailedEnumeration
        DeviceGeneralFailure
        DeviceCausedOvercurrent
        DeviceNotEnoughPower
        DeviceNotEnoughBandwidth
        DeviceHubNestedTooDeeply
        DeviceInLegacyHub
    End Enum

    ''' <summary>
    ''' Input header for IOCTL_USB_GET_DESCRIPTOR_FROM_NODE_CONNECTION; the hub writes the requested
    ''' descriptor into the same buffer right after this header.
    ''' </summary>
    Private Structure USB_DESCRIPTOR_REQUEST
        Dim ConnectionIndex As Integer
        Dim SetupPacket As USB_SETUP_PACKET
    End Structure

    ''' <summary>
    ''' Pack 1 keeps the 18-byte USB layout, where the Short fields sit at odd offsets and must not
    ''' be padded.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Private Structure USB_DEVICE_DESCRIPTOR
        Dim bLength As Byte
        Dim bDescriptorType As Byte
        Dim bcdUSB As Short
        Dim bDeviceClass As Byte
        Dim bDeviceSubClass As Byte
        Dim bDeviceProtocol As Byte
        Dim bMaxPacketSize0 As Byte
        Dim idVendor As Short
        Dim idProduct As Short
        Dim bcdDevice As Short
        Dim iManufacturer As Byte
        Dim iProduct As Byte
        Dim iSerialNumber As Byte
        Dim bNumConfigurations As Byte
    End Structure

    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Private Structure USB_HUB_DESCRIPTOR
        Dim bDescriptorLength As Byte
        Dim bDescriptorType As Byte
        Dim bNumberOfPorts As Byte
        Dim wHubCharacteristics As Short
        Dim bPowerOnToPowerGood As Byte
        Dim bHubControlCurrent As Byte
        ''' <summary>
        ''' Fixed 64-byte array so Marshal.SizeOf gives a size that covers any port mask the hub
        ''' writes.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=64)> Dim bRemoveAndPowerMask() As Byte
    End Structure

    Private Structure USB_HUB_INFORMATION
        Dim HubDescriptor As USB_HUB_DESCRIPTOR
        Dim HubIsBusPowered As Byte
    End Structure

    Private Enum USB_HUB_NODE
        UsbHub
        UsbMIParent
    End Enum

    ''' <summary>
    ''' The hub returns the driver key name as a string after the two Integers; the fixed
    ''' BUFFER_SIZE field gives room for it in one call.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)> _
    Private Structure USB_NODE_CONNECTION_DRIVERKEY_NAME
        Dim ConnectionIndex As Integer
        Dim ActualLength As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=BUFFER_SIZE)> _
         Dim DriverKeyName As String
    End Structure

    ''' <summary>
    ''' Pack 1 matches the packed layout the hub driver writes, so ConnectionStatus is read from the
    ''' offset the driver fills.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Private Structure USB_NODE_CONNECTION_INFORMATION_EX
        Dim ConnectionIndex As Integer
        Dim DeviceDescriptor As USB_DEVICE_DESCRIPTOR
        Dim CurrentConfigurationValue As Byte
        Dim Speed As Byte
        Dim DeviceIsHub As Byte
        Dim DeviceAddress As Short
        Dim NumberOfOpenPipes As Integer
        ''' <summary>
        ''' Holds a USB_CONNECTION_STATUS value; GetDriverKeyName only goes on when it equals
        ''' DeviceConnected.
        ''' </summary>
        Dim ConnectionStatus As Integer
    End Structure

    Private Structure USB_NODE_INFORMATION
        Dim NodeType As Integer
        Dim HubInformation As USB_HUB_INFORMATION
    End Structure

    ''' <summary>
    ''' Standard 8-byte USB control setup packet; wValue puts the descriptor type in the high byte
    ''' and the descriptor index in the low byte.
    ''' </summary>
    Private Structure USB_SETUP_PACKET
        Dim bmRequest As Byte
        Dim bRequest As Byte
        Dim wValue As Short
        Dim wIndex As Short
        Dim wLength As Short
    End Structure

    ''' <summary>
    ''' Overlays the string descriptor that follows the request header; bString is read as the
    ''' descriptor's text.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)> _
    Private Structure USB_STRING_DESCRIPTOR
        Dim bLength As Byte
        Dim bDescriptorType As Byte
        ''' <summary>
        ''' Sized for the longest USB string; ByValTStr reads up to the first null, so the
        ''' zero-filled buffer from GetStringDescriptor ends the string.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=MAXIMUM_USB_STRING_LENGTH)> Dim bString As String
    End Structure

#End Region

#Region "Constants"

    Private Const GENERIC_WRITE As Integer = &H40000000
    Private Const FILE_SHARE_READ As Integer = &H1
    Private Const FILE_SHARE_WRITE As Integer = &H2
    Private Const OPEN_EXISTING As Integer = 3
    ''' <summary>
    ''' Compared with IntPtr.ToInt32() results, both for CreateFile handles and for device
    ''' information sets.
    ''' </summary>
    Private Const INVALID_HANDLE_VALUE As Integer = -1

    Private Const USB_DEVICE_DESCRIPTOR_TYPE As Integer = &H1
    Private Const USB_STRING_DESCRIPTOR_TYPE As Integer = &H3

    ''' <summary>
    ''' Same IOCTL serves device and string descriptors; GetDeviceDescriptor and GetStringDescriptor
    ''' differ only in the setup packet.
    ''' </summary>
    Private Const IOCTL_USB_GET_DESCRIPTOR_FROM_NODE_CONNECTION As Integer = _
     &H220410
    Private Const IOCTL_STORAGE_GET_DEVICE_NUMBER As Integer = &H2D1080

    Private Const IOCTL_USB_GET_NODE_CONNECTION_DRIVERKEY_NAME As Integer = &H220420
    Private Const IOCTL_USB_GET_NODE_INFORMATION As Integer = &H220408
    Private Const IOCTL_USB_GET_NODE_CONNECTION_INFORMATION_EX As Integer = &H220448
    ''' <summary>
    ''' Interface class GUIDs in text form; the hub GUID is also pasted as text into the hub device
    ''' path built in FindDiskDevice.
    ''' </summary>
    Private Const GUID_DEVINTERFACE_DISK As String = _
     "53f56307-b6bf-11d0-94f2-00a0c91efb8b"
    Private Const GUID_DEVINTERFACE_USB_HUB As String = _
     "f18a0e88-c30c-11d0-8815-00a0c906bed8"
   
    Private Const SPDRP_DRIVER As Integer = &H9
    Private Const SPDRP_DEVICEDESC As Integer = &H0
    Private Const REG_SZ As Integer = &H1
    Private Const DIGCF_ALLCLASSES As Integer = &H4
    Private Const DIGCF_PRESENT As Integer = &H2
    Private Const DIGCF_DEVICEINTERFACE As Integer = &H10
    Private Const REGSTR_KEY_USB As String = "USB"
   
    ''' <summary>
    ''' Character count for USB_STRING_DESCRIPTOR.bString, shared by the structure layout only.
    ''' </summary>
    Private Const MAXIMUM_USB_STRING_LENGTH As Integer = 255

    ''' <summary>
    ''' Used as the byte size of every unmanaged buffer and as the character count of the fixed
    ''' string fields.
    ''' </summary>
    Private Const BUFFER_SIZE As Integer = 2048

#End Region

#Region "Public Member Functions"

    ''' <summary>
    ''' Takes a drive such as "E:" or "E:\" (a trailing backslash is trimmed later) and returns the
    ''' USB serial string, or an empty string if the drive is not found, is not a USB device, has no
    ''' serial number index or any call fails.
    ''' </summary>
    Public Function GetSerialNumber(ByVal DriveLetter As String) As String

        Dim HubDevicePath As String
        Dim PortCount As Integer
        Dim InstanceID As String
        Dim PortNumber As Integer
        Dim SerialNumber As String

        ' Initialize SerialNumber to empty string
        SerialNumber = ""

        ' Initialize others
        InstanceID = ""
        ' Stays empty unless FindDiskDevice succeeds, since it is only assigned there.
        HubDevicePath = ""

        ' Find the disk
        If Not FindDiskDevice(DriveLetter, HubDevicePath, InstanceID) Then
            ' Covers drives that do not exist and disks that match no present disk interface.
            Return ""
        End If

        ' Exit if the InstanceID does not begin with USB\'
        If Not InstanceID.StartsWith("USB\") Then
            ' The parent of the disk must sit under the USB enumerator; other buses such as SATA
            ' give other prefixes and have no USB hub to query.
            Return ""
        End If

        ' Check the number of ports on the hub
        PortCount = GetPortCount(HubDevicePath)

        ' GetPortCount returns 0 when the hub cannot be opened or queried, so this also covers a
        ' bad hub path.
        If PortCount = 0 Then
            Return ""
        End If

        ' For each port on the hub
        For PortNumber = 1 To PortCount

            ' Filled only for the matching port; an all-zero descriptor from a failed query has
            ' iSerialNumber 0 and is skipped below.
            Dim SID As USB_DEVICE_DESCRIPTOR

            ' Is this the one?
            If FindInstanceIDByKeyName(GetDriverKeyName(HubDevicePath, PortNumber)) = InstanceID Then

                ' Get the serial number

                SID = GetDeviceDescriptor(HubDevicePath, PortNumber)

                ' A string index of 0 means the device declares no serial number string, so it is
                ' not queried and the loop goes on to the remaining ports.
                If SID.iSerialNumber > 0 Then

                    ' Exit For only after a serial index is found, so the first matching port with
                    ' a serial string wins.
                    SerialNumber = GetStringDescriptor(HubDevicePath, PortNumber, SID.iSerialNumber)
                    Exit For

                End If

            End If

        Next

        ' Stays empty when no port matched the instance ID.
        Return SerialNumber

    End Function

#End Region

#Region "Private Functions"

    ''' <summary>
    ''' Returns (DeviceType &lt;&lt; 8) + DeviceNumber for a disk or volume path, or -1 if it cannot
    ''' be opened or queried; FindDiskDevice compares these keys to match a drive letter with a disk
    ''' interface.
    ''' </summary>
    Private Function GetDeviceNumber(ByVal DevicePath As String) As Integer

        Dim DeviceNumber As Integer
        Dim DeviceHandle As IntPtr
        Dim BytesReturned As Integer
        Dim nBytes As Integer
        Dim DeviceNumberPtr As IntPtr
        Dim DeviceNumberObj As New STORAGE_DEVICE_NUMBER
        Dim DeviceTmp As STORAGE_DEVICE_NUMBER

        ' Initialize
        DeviceNumber = -1

        ' Open the device
        DeviceHandle = CreateFile(DevicePath.TrimEnd("\"), 0, 0, 0, OPEN_EXISTING, 0, 0)

        ' Zero desired access is enough for this storage query and avoids needing read rights on
        ' the volume.
        If Not (DeviceHandle.ToInt32() = INVALID_HANDLE_VALUE) Then

            BytesReturned = 0
            DeviceNumberObj = New STORAGE_DEVICE_NUMBER()
            ' The output buffer is exactly one STORAGE_DEVICE_NUMBER, three Integers or 12 bytes.
            nBytes = Marshal.SizeOf(DeviceNumberObj)
            DeviceNumberPtr = Marshal.AllocHGlobal(nBytes)

            ' Get the device number
            If DeviceIoControl(DeviceHandle, IOCTL_STORAGE_GET_DEVICE_NUMBER, _
            IntPtr.Zero, _
             0, _
             DeviceNumberPtr, _
            Marshal.SizeOf(DeviceNumberObj), _
            BytesReturned, 0) Then

                ' Only DeviceType and DeviceNumber are used; PartitionNumber is dropped, so every
                ' partition of one disk gives the same key.
                DeviceTmp = CType(Marshal.PtrToStructure(DeviceNumberPtr, _
                GetType(STORAGE_DEVICE_NUMBER)), STORAGE_DEVICE_NUMBER)

                ' Worked example: DeviceType 7 and DeviceNumber 1 give (7 << 8) + 1 = 1793; the
                ' shift keeps disk numbers below 256 from clashing across device types.
                DeviceNumber = (DeviceTmp.DeviceType << 8) + DeviceTmp.DeviceNumber

            End If

            ' Freed whether or not the IOCTL succeeded, before the handle is closed.
            Marshal.FreeHGlobal(DeviceNumberPtr)

            ' Close the device
            CloseHandle(DeviceHandle)

        End If

        ' Return the result
        Return DeviceNumber

    End Function

    ''' <summary>
    ''' Returns True and sets both ByRef outputs only when a present disk interface has the same
    ''' device number as the drive; InstanceID is then the disk's parent and HubDevicePath points at
    ''' that parent's parent as a hub interface.
    ''' </summary>
    Private Function FindDiskDevice(ByVal DriveLetter As String, _
     ByRef HubDevicePath As String, ByRef InstanceID As String) As Boolean

        Dim Founddevice As Boolean
        Dim DeviceInterfaceClass As Guid
        Dim DeviceInfoSet As IntPtr
        Dim DeviceInterfaceDataObj As SP_DEVICE_INTERFACE_DATA
        Dim DeviceInfoDataObj As SP_DEVINFO_DATA
        Dim DeviceInterfaceDetailDataObj As SP_DEVICE_INTERFACE_DETAIL_DATA
        Dim Ret As Integer
        Dim RequiredSize As Integer
        Dim DriveNumber As Integer
        Dim MemberIndex As Integer
        Dim Result As Boolean
        Dim DeviceInstance As IntPtr
        Dim Buffer As IntPtr
        Dim BufferSize As Integer
        Dim Parent As String

        ' Initialize return value
        Founddevice = False

        ' look up corresponding device number
        DriveNumber = GetDeviceNumber("\\.\" & DriveLetter.TrimEnd("\"))
        ' if no such drive then exit
        If DriveNumber < 0 Then
            ' GetDeviceNumber returned -1, so no disk can match and the setup API is never called.
            Return Founddevice
        End If

        ' Get the device items that implement the disk interface GUID
        DeviceInterfaceClass = _
         New Guid(GUID_DEVINTERFACE_DISK)

        ' First, request a handle to all present storage devices 
        DeviceInfoSet = _
         SetupDiGetClassDevs(DeviceInterfaceClass, _
         0, _
         0, _
         DIGCF_PRESENT Or _
         DIGCF_DEVICEINTERFACE)

        ' If we got a valid handle, look through the disk drives
        If Not (DeviceInfoSet.ToInt32 = INVALID_HANDLE_VALUE) Then

            ' Enumeration indices are zero-based and contiguous; the loop ends at the first index
            ' for which SetupDiEnumDeviceInterfaces fails.
            MemberIndex = 0

            ' Each pass handles one disk interface; Exit Do leaves on the first match, otherwise
            ' Result drives the loop condition.
            Do

                ' create one object of the type SP_DEVICE_INTERFACE_DATA 
                ' to pass into the call
                DeviceInterfaceDataObj = _
                 New SP_DEVICE_INTERFACE_DATA

                ' Set the cbSize property to the size, in bytes, 
                ' of SP_DEVICE_INTERFACE_DATA
                With DeviceInterfaceDataObj
                    ' cbSize has to be reset on each new structure, or the setup API rejects the
                    ' call.
                    .cbSize = Marshal.SizeOf(DeviceInterfaceDataObj)
                End With

                ' Iterate through each device interface
                Result = _
                 SetupDiEnumDeviceInterfaces(DeviceInfoSet, _
                 0, _
                 DeviceInterfaceClass, MemberIndex, _
                 DeviceInterfaceDataObj)

                ' hope that 2048 is big enough
                BufferSize = BUFFER_SIZE

                ' Retrieve information about the device interface
                ' and put it in the object of type SP_DEVICE_INTERFACE_DATA

                If Result Then

                    ' Create a DeviceInfoData object to pass into 
                    ' the call (of type SP_DEVINFO_DATA)
                    DeviceInfoDataObj = _
                     New SP_DEVINFO_DATA
                    With DeviceInfoDataObj
                        .cbSize = Marshal.SizeOf(DeviceInfoDataObj)
                    End With

                    ' Create the DeviceInterfaceDetailData object 
                    ' (of type SP_DEVICE_INTERFACE_DETAIL_DATA) 
                    ' to pass into the call
                    DeviceInterfaceDetailDataObj = _
                     New SP_DEVICE_INTERFACE_DETAIL_DATA

                    ' Need to set the cbSize property to the size, 
                    ' in bytes, of SP_DEVICE_INTERFACE_DETAIL_DATA.
                    With DeviceInterfaceDetailDataObj
                        ' cbSize is the fixed header size, not the marshaled structure size: with
                        ' 2-byte characters it is 4 + 2 = 6, while BufferSize tells the API how
                        ' much room follows.
                        .cbSize = _
                         4 + Marshal.SystemDefaultCharSize
                    End With

                    ' Filled by the call but not used, since the fixed-size buffer is assumed to
                    ' be large enough.
                    RequiredSize = 0

                    Ret = _
                     SetupDiGetDeviceInterfaceDetail(DeviceInfoSet, _
                     DeviceInterfaceDataObj, _
                     DeviceInterfaceDetailDataObj, _
                     BufferSize, _
                     RequiredSize, _
                     DeviceInfoDataObj)

                    ' Now check to make sure the SetupDiGetDeviceInterface
                    ' call was successful.
                    If (Ret) Then

                        ' does this device have the name interfaces we want?
                        If GetDeviceNumber(DeviceInterfaceDetailDataObj.DevicePath) = DriveNumber Then

                            ' if this device is the one for the selected drive, then 
                            ' get the device instance, which is the parent of the
                            ' disk drive

                            CM_Get_Parent(DeviceInstance, DeviceInfoDataObj.DevInst, 0)

                            ' now get the device instance ID, which is the same as 
                            ' the registry key for this device

                            Buffer = Marshal.AllocHGlobal(BufferSize)

                            ' Return codes of the configuration manager calls are not checked; a
                            ' failure leaves whatever the buffer already held.
                            CM_Get_Device_ID(DeviceInstance, Buffer, BufferSize, 0)

                            ' The disk's immediate parent; GetSerialNumber needs this to start
                            ' with "USB\" and later matches it against each hub port's device.
                            InstanceID = Marshal.PtrToStringAuto(Buffer)

                            ' now get the parent of this device instance (should be the
                            ' hub port
                            CM_Get_Parent(DeviceInstance, DeviceInstance, 0)
                            ' Reuses the same buffer, so the first ID must already be copied into
                            ' InstanceID before this overwrite.
                            CM_Get_Device_ID(DeviceInstance, Buffer, BufferSize, 0)

                            ' Instance ID of the hub above the USB device, such as
                            ' "USB\ROOT_HUB20\4&1".
                            Parent = Marshal.PtrToStringAuto(Buffer)

                            ' Freed only on this branch, the only one that allocates it.
                            Marshal.FreeHGlobal(Buffer)

                            ' convert parent instance to a device path
                            ' The Windows API method of getting the device path
                            ' of the USB Hub is to convert the enumerator name
                            ' (device instance ID) of the parent hub port
                            ' into a hub device interface system path.

                            HubDevicePath = "\\.\" & Parent.Replace("\"c, "#"c) & _
                             "#{" & GUID_DEVINTERFACE_USB_HUB & "}"

                            ' Worked example: parent "USB\ROOT_HUB20\4&1" becomes
                            ' "\\.\USB#ROOT_HUB20#4&1#{f18a0e88-c30c-11d0-8815-00a0c906bed8}", the
                            ' interface path CreateFile opens in the hub helpers.
                            Founddevice = True

                            Exit Do

                        End If

                    End If

                End If

                ' Advances even after a failed detail call, so one bad interface does not stop the
                ' search.
                MemberIndex = MemberIndex + 1

            Loop While (Result)

        End If

        ' SetupDiDestroyDeviceInfoList destroys a 
        ' device information set and frees all associated
        ' memory.

        SetupDiDestroyDeviceInfoList(DeviceInfoSet)

        ' HubDevicePath and InstanceID keep their incoming values when this is False.
        Return Founddevice

    End Function

    ''' <summary>
    ''' Returns the driver key name of the device on one hub port, or an empty string if the hub
    ''' cannot be opened, the port is empty or not working, or either IOCTL fails.
    ''' </summary>
    Private Function GetDriverKeyName(ByVal HubPath As String, _
     ByVal PortNumber As Integer) As String

        Dim DeviceHandle As IntPtr
        Dim BytesReturned As Integer
        Dim nBytes As Integer
        Dim ConnectionInfoExObj As USB_NODE_CONNECTION_INFORMATION_EX
        Dim ConnectionInfoExPtr As IntPtr
        Dim DriverKeyNameObj As USB_NODE_CONNECTION_DRIVERKEY_NAME
        Dim DriverKeyNamePtr As IntPtr
        Dim tmpConnectionInfoEx As USB_NODE_CONNECTION_INFORMATION_EX
        Dim tmpDriverKeyName As USB_NODE_CONNECTION_DRIVERKEY_NAME
        Dim DriverKeyName As String

        DriverKeyName = ""

        DeviceHandle = _
         CreateFile(HubPath, _
         GENERIC_WRITE, _
         FILE_SHARE_WRITE, _
         0, _
         OPEN_EXISTING, _
         0, _
         0)

        ' Hub IOCTLs are sent through a handle opened with write access and write sharing.
        If Not (DeviceHandle.ToInt32() = INVALID_HANDLE_VALUE) Then

            ' Same unmanaged block serves as input and output of the connection IOCTL.
            nBytes = Marshal.SizeOf(GetType(USB_NODE_CONNECTION_INFORMATION_EX))
            ConnectionInfoExPtr = Marshal.AllocHGlobal(nBytes)
            ConnectionInfoExObj = New USB_NODE_CONNECTION_INFORMATION_EX()
            ' Hub ports are numbered from 1, matching the 1-to-PortCount loop in GetSerialNumber.
            ConnectionInfoExObj.ConnectionIndex = PortNumber

            ' Copies ConnectionIndex into the buffer; the driver reads it before writing the rest
            ' of the structure.
            Marshal.StructureToPtr(ConnectionInfoExObj, ConnectionInfoExPtr, True)

            If DeviceIoControl(DeviceHandle, _
             IOCTL_USB_GET_NODE_CONNECTION_INFORMATION_EX, _
             ConnectionInfoExPtr, _
             nBytes, _
             ConnectionInfoExPtr, _
             nBytes, _
             BytesReturned, 0) Then

                tmpConnectionInfoEx = CType(Marshal.PtrToStructure(ConnectionInfoExPtr, _
                 GetType(USB_NODE_CONNECTION_INFORMATION_EX)), USB_NODE_CONNECTION_INFORMATION_EX)
                With tmpConnectionInfoEx

                    ' Empty ports and devices in error states have no driver key to look up.
                    If .ConnectionStatus = USB_CONNECTION_STATUS.DeviceConnected Then

                        ' Second IOCTL per port: its own buffer carries the port number in and the
                        ' key name out.
                        DriverKeyNameObj = New USB_NODE_CONNECTION_DRIVERKEY_NAME()
                        DriverKeyNameObj.ConnectionIndex = PortNumber
                        nBytes = Marshal.SizeOf(DriverKeyNameObj)
                        DriverKeyNamePtr = Marshal.AllocHGlobal(nBytes)

                        Marshal.StructureToPtr(DriverKeyNameObj, DriverKeyNamePtr, True)

                        If DeviceIoControl(DeviceHandle, _
                         IOCTL_USB_GET_NODE_CONNECTION_DRIVERKEY_NAME, _
                         DriverKeyNamePtr, _
                         nBytes, _
                         DriverKeyNamePtr, _
                         nBytes, _
                         BytesReturned, 0) Then

                            tmpDriverKeyName = _
                             CType(Marshal.PtrToStructure(DriverKeyNamePtr, _
                             GetType(USB_NODE_CONNECTION_DRIVERKEY_NAME)), _
                             USB_NODE_CONNECTION_DRIVERKEY_NAME)

                            ' This name equals the SPDRP_DRIVER property of the device attached to
                            ' the port, which FindInstanceIDByKeyName uses to find its instance
                            ' ID.
                            DriverKeyName = tmpDriverKeyName.DriverKeyName

                        End If

                        ' Freed inside the connected branch, the only place it is allocated.
                        Marshal.FreeHGlobal(DriverKeyNamePtr)

                    End If

                End With

            End If

            Marshal.FreeHGlobal(ConnectionInfoExPtr)

            CloseHandle(DeviceHandle)

        End If

        Return DriverKeyName

    End Function

    ''' <summary>
    ''' Returns the hub descriptor's port count (0 to 255) or 0 on any failure; GetSerialNumber
    ''' treats 0 as nothing to scan.
    ''' </summary>
    Private Function GetPortCount(ByVal HubDevicePath As String) As Integer

        Dim DeviceHandle As IntPtr
        Dim BytesReturned As Integer
        Dim nBytes As Integer
        Dim NodeInfoObj As USB_NODE_INFORMATION
        Dim NodeInfoPtr As IntPtr
        Dim tmpNodeInfo As USB_NODE_INFORMATION
        Dim Ports As Integer

        Ports = 0

        DeviceHandle = _
         CreateFile(HubDevicePath, _
          GENERIC_WRITE, _
          FILE_SHARE_WRITE, _
          0, _
          OPEN_EXISTING, _
          0, _
          0)

        If Not (DeviceHandle.ToInt32() = INVALID_HANDLE_VALUE) Then

            BytesReturned = 0
            NodeInfoObj = New USB_NODE_INFORMATION
            ' NodeType starts as UsbHub so the returned HubInformation union is read as a hub
            ' descriptor.
            NodeInfoObj.NodeType = USB_HUB_NODE.UsbHub
            nBytes = Marshal.SizeOf(NodeInfoObj)
            NodeInfoPtr = Marshal.AllocHGlobal(nBytes)

            Marshal.StructureToPtr(NodeInfoObj, NodeInfoPtr, True)

            If DeviceIoControl(DeviceHandle, _
            IOCTL_USB_GET_NODE_INFORMATION, _
            NodeInfoPtr, _
            Marshal.SizeOf(NodeInfoObj), _
            NodeInfoPtr, _
            Marshal.SizeOf(NodeInfoObj), _
            BytesReturned, 0) Then

                tmpNodeInfo = CType(Marshal.PtrToStructure(NodeInfoPtr, _
                 GetType(USB_NODE_INFORMATION)), USB_NODE_INFORMATION)

                ' The Byte widens to Integer, so a hub with 4 ports gives a loop from 1 to 4.
                Ports = tmpNodeInfo.HubInformation.HubDescriptor.bNumberOfPorts

            End If

            Marshal.FreeHGlobal(NodeInfoPtr)

            CloseHandle(DeviceHandle)

        End If

        Return Ports

    End Function

    ''' <summary>
    ''' Finds the present USB-enumerated device whose SPDRP_DRIVER property equals DriverKeyName and
    ''' returns its instance ID, or an empty string when none matches.
    ''' </summary>
    Private Function FindInstanceIDByKeyName(ByVal DriverKeyName As String) As String

        ' With this in place a runtime error in any step skips to the next statement instead of
        ' throwing, so the function still returns whatever InstanceID holds.
        On Error Resume Next

        Dim InstanceID As String
        Dim DeviceInfoSet As IntPtr
        Dim RequiredSize As Integer
        Dim DeviceInfoData As SP_DEVINFO_DATA
        Dim Result As Boolean
        Dim Type As Integer
        Dim Buffer As IntPtr
        Dim BufferSize As Integer
        Dim Index As Integer
        Dim CurrentKeyName As String
        Dim sb As System.Text.StringBuilder

        InstanceID = ""

        ' Nothing passes a zero class and REGSTR_KEY_USB limits the set to devices under the USB
        ' enumerator; DIGCF_ALLCLASSES keeps every class in that set.
        DeviceInfoSet = _
         SetupDiGetClassDevs(Nothing, _
         REGSTR_KEY_USB, _
         IntPtr.Zero, _
         DIGCF_PRESENT Or _
         DIGCF_ALLCLASSES)

        ' Buffer is allocated only after a valid set exists, and is reused for every device's
        ' property.
        If Not (DeviceInfoSet.ToInt32 = INVALID_HANDLE_VALUE) Then

            ' One unmanaged buffer of BUFFER_SIZE bytes receives each device's driver key string
            ' in turn.
            Buffer = Marshal.AllocHGlobal(BUFFER_SIZE) 'hope that 2048 is big enough

            Index = 0

            Do

                ' A fresh structure each pass with cbSize set, as SetupDiEnumDeviceInfo requires.
                DeviceInfoData = New SP_DEVINFO_DATA
                DeviceInfoData.cbSize = Marshal.SizeOf(DeviceInfoData)
                Result = SetupDiEnumDeviceInfo(DeviceInfoSet, _
                Index, _
                DeviceInfoData)

                If (Result) Then

                    RequiredSize = 0
                    Type = REG_SZ
                    CurrentKeyName = ""

                    ' When the property cannot be read, CurrentKeyName stays empty and the
                    ' comparison below uses that value.
                    If SetupDiGetDeviceRegistryProperty(DeviceInfoSet, _
                      DeviceInfoData, _
                      SPDRP_DRIVER, _
                      Type, _
                      Buffer, _
                      BUFFER_SIZE, _
                      RequiredSize) Then

                        CurrentKeyName = Marshal.PtrToStringAuto(Buffer)

                    End If

                    ' Exact, case-sensitive string comparison with the name the hub reported for
                    ' the port.
                    If CurrentKeyName = DriverKeyName Then

                        BufferSize = BUFFER_SIZE
                        sb = New System.Text.StringBuilder(BufferSize)

                        ' The result of this call is not checked; on failure the StringBuilder
                        ' stays empty and so does the returned ID.
                        SetupDiGetDeviceInstanceId(DeviceInfoSet, _
                        DeviceInfoData, _
                        sb, _
                        BufferSize, _
                        RequiredSize)

                        InstanceID = sb.ToString()
                        Exit Do

                    End If

                End If

                ' The loop stops at the first index with no device, that is, when
                ' SetupDiEnumDeviceInfo returns False.
                Index = Index + 1

            Loop While (Result)

            ' Freed and the set destroyed on both the match exit and the end-of-list exit, since
            ' Exit Do lands before these lines.
            Marshal.FreeHGlobal(Buffer)

            SetupDiDestroyDeviceInfoList(DeviceInfoSet)

        End If

        Return InstanceID

    End Function

    ''' <summary>
    ''' Asks the hub for the standard device descriptor of the device on one port; on failure the
    ''' returned structure keeps its default all-zero fields.
    ''' </summary>
    Private Function GetDeviceDescriptor(ByVal HubPath As String, _
     ByVal PortNumber As Integer) As USB_DEVICE_DESCRIPTOR

        ' Stays at default values unless the IOCTL succeeds, so callers see iSerialNumber 0 and
        ' skip the port.
        Dim tmpSID As USB_DEVICE_DESCRIPTOR

        Dim tmp As New USB_DESCRIPTOR_REQUEST(), DeviceDesc As New _
         USB_DEVICE_DESCRIPTOR()
        tmp = New USB_DESCRIPTOR_REQUEST()
        DeviceDesc = New USB_DEVICE_DESCRIPTOR()

        Dim DeviceHandle As IntPtr
        Dim BufferSize As Integer
        Dim BytesReturned As Integer
        Dim Request As IntPtr
        Dim RequestAndDescriptor As IntPtr

        DeviceHandle = _
         CreateFile(HubPath, _
          GENERIC_WRITE, _
          FILE_SHARE_WRITE, _
          0, _
          OPEN_EXISTING, _
          0, _
          0)

        If Not (DeviceHandle.ToInt32() = INVALID_HANDLE_VALUE) Then

            BufferSize = BUFFER_SIZE

            tmp = New USB_DESCRIPTOR_REQUEST()
            tmp.ConnectionIndex = PortNumber
            ' Per the USB setup packet layout, &H100 is descriptor type 1
            ' (USB_DEVICE_DESCRIPTOR_TYPE) in the high byte with index 0.
            tmp.SetupPacket.wValue = &H100S
            ' Request header is 12 bytes (Integer plus 8-byte setup packet), so wLength is 2048 -
            ' 12 = 2036 bytes of room for the reply.
            tmp.SetupPacket.wLength = BufferSize - Marshal.SizeOf(tmp)

            Request = Marshal.AllocHGlobal(BUFFER_SIZE)

            ' Only the header is written; the rest of the 2048-byte block receives the descriptor.
            Marshal.StructureToPtr(tmp, Request, True)

            If DeviceIoControl(DeviceHandle, _
             IOCTL_USB_GET_DESCRIPTOR_FROM_NODE_CONNECTION, _
             Request, _
             BufferSize, _
             Request, _
             BufferSize, _
             BytesReturned, 0) Then

                ' Descriptor starts right after the request header, at byte offset 12 in the
                ' returned buffer.
                RequestAndDescriptor = New IntPtr(Request.ToInt32() + _
                 Marshal.SizeOf(tmp))

                DeviceDesc = _
                 CType(Marshal.PtrToStructure(RequestAndDescriptor, _
                 GetType(USB_DEVICE_DESCRIPTOR)), USB_DEVICE_DESCRIPTOR)

                ' Only its iSerialNumber index is used by GetSerialNumber.
                tmpSID = DeviceDesc

            End If

            Marshal.FreeHGlobal(Request)

            CloseHandle(DeviceHandle)

        End If

        ' Returned by value, so the caller gets its own copy of the fields.
        Return tmpSID

    End Function

    ''' <summary>
    ''' Reads string descriptor number Index from the device on one port and returns its text, or an
    ''' empty string if the hub cannot be opened or the IOCTL fails.
    ''' </summary>
    Private Function GetStringDescriptor(ByVal HubPath As String, _
     ByVal PortNumber As Integer, ByVal Index As Integer) As String

        Dim SerialNumber As String, tmpdr2 As New USB_DESCRIPTOR_REQUEST(), _
         SID As New USB_STRING_DESCRIPTOR()
        tmpdr2 = New USB_DESCRIPTOR_REQUEST()
        Dim DeviceHandle As IntPtr
        Dim BufferSize As Integer
        Dim bytesReturned As Integer
        Dim Request As IntPtr
        Dim RequestAndDescriptor As IntPtr
        Dim tmpString, BufDesc As String

        SID = New USB_STRING_DESCRIPTOR()

        SerialNumber = ""

        DeviceHandle = _
         CreateFile(HubPath, _
         GENERIC_WRITE, _
         FILE_SHARE_WRITE, _
         0, _
         OPEN_EXISTING, _
         0, _
         0)

        If Not (DeviceHandle.ToInt32() = INVALID_HANDLE_VALUE) Then

            BufferSize = BUFFER_SIZE

            tmpdr2 = New USB_DESCRIPTOR_REQUEST()
            tmpdr2.ConnectionIndex = PortNumber
            ' Descriptor type 3 (USB_STRING_DESCRIPTOR_TYPE) goes in the high byte and the string
            ' index in the low byte: index 3 gives &H303.
            tmpdr2.SetupPacket.wValue = &H300S + Index
            ' Same 2036-byte reply size as in GetDeviceDescriptor, since the header layout is the
            ' same.
            tmpdr2.SetupPacket.wLength = BufferSize - Marshal.SizeOf(tmpdr2)
            ' For string requests the wIndex field carries the language ID the string is asked
            ' for, here set to 1033.
            tmpdr2.SetupPacket.wIndex = 1033

            ' Allocating a string of null characters gives a zero-filled block of at least
            ' BUFFER_SIZE bytes, so the string descriptor that lands in it is followed by nulls
            ' and ends cleanly.
            tmpString = New String(vbNullChar, BUFFER_SIZE \ Marshal.SystemDefaultCharSize)
            Request = Marshal.StringToHGlobalAuto(tmpString)
            Marshal.StructureToPtr(tmpdr2, Request, True)

            If DeviceIoControl(DeviceHandle, _
             IOCTL_USB_GET_DESCRIPTOR_FROM_NODE_CONNECTION, _
             Request, _
             BufferSize, _
             Request, _
             BufferSize, _
             bytesReturned, 0) Then

                RequestAndDescriptor = _
                 New IntPtr(Request.ToInt32() + _
                 Marshal.SizeOf(tmpdr2))

                ' Skips the 12-byte header and the marshaler reads bLength, bDescriptorType, and
                ' then the text up to the first null.
                SID = CType(Marshal.PtrToStructure(RequestAndDescriptor, _
                 GetType(USB_STRING_DESCRIPTOR)), USB_STRING_DESCRIPTOR)

                ' Taken as is; bLength from the descriptor is not used to cut the text.
                BufDesc = SID.bString

                SerialNumber = BufDesc

            End If

            Marshal.FreeHGlobal(Request)

            CloseHandle(DeviceHandle)

        End If

        ' Empty when the IOCTL failed or the hub could not be opened.
        Return SerialNumber

    End Function

#End Region

End Class
