' Collects hardware identifiers for the machine, checks license files against them, and guards the
' update channel. EnumDev fills the shared dev array and the parallel DevLayout table with drive,
' physical-media and CPU-plus-board codes. GetAllHDDs2 runs it, writes the list to DevInfo.txt,
' and calls CheckData, which parses Key.lic into the shared FD fields and sets USR_LIM. RMTK
' depends on FD from that step and sets MT_USR_LIM from MTkey.lic, while Check2 and MakeTRUE can
' end the process outright. CheckNewVersion and GetHash handle the remote version text and the
' executable's SHA-1.
Imports System.Text
Imports System.IO
Imports System.Security.Cryptography
Imports System.Management

Class DevInfo

    <STAThread>
    Public Sub EnumDevExt()
        ' Public entry point that only forwards to the protected EnumDev, which rebuilds dev and
        ' DevLayout.
        EnumDev()
    End Sub

    Public Sub RMTK()

        ' With no collected device code there is nothing to match, so MT_USR_LIM keeps its
        ' previous value.
        If IsNothing(ConstMod.dev) Then Exit Sub
        If ConstMod.dev.Length = 0 Then Exit Sub
        Dim WeHave As String = ""
        ' Fallback limit of 3, kept whenever the key file is missing, too short or matches no
        ' device.
        MT_USR_LIM = 3
        Try
            Dim д() As Byte
            Dim ПУЧ As String

            Dim i As IO.FileInfo
            Dim streams As IO.FileStream
            ' Builds the path under the all-users profile, adding a backslash only when the
            ' variable lacks a trailing one.
            Dim Sys_Path As String = Environ("allusersprofile")
            If Mid(Sys_Path, Sys_Path.Length, 1) <> "\" Then
                Sys_Path &= "\"
            End If
            Sys_Path &= "TI speed Director"
            ПУЧ = ""
            i = New IO.FileInfo(Sys_Path & "\MTkey.lic")
            ' A missing file makes Length throw; the Catch logs it and leaves with the limit of 3.
            If i.Length < 10 Then Exit Sub

            'Надо почуять по длине не менее 10 символов
            streams = i.OpenRead
            ReDim д(i.Length - 1)
            streams.Read(д, 0, i.Length) : streams.Close() : streams = Nothing : i = Nothing
            ПУЧ = System.Text.Encoding.Default.GetString(д)
            ' Only the text before the first "|" is compared; a file with no "|" is compared
            ' whole.
            WeHave = Split(ПУЧ, "|")(0)
        Catch ex As Exception

            BG_Worker.ErrToLog(ex, "")

            Exit Sub

        End Try

        For i2 = 0 To dev.Length - 1
            With ActFrm
                ' FD(0) is the login parsed by CheckData, so this must run after that call;
                ' GetMySN3 returns candidate codes for one device, and the position of a match
                ' picks the tier.
                Dim d2() As String = .GetMySN3(dev(i2).ToUpper.Trim(" "c), FD(0).Trim(" "c))

                For i = 0 To d2.Length - 1
                    If d2(i) = WeHave Then

                        ' For example, a match at index 2 gives 200 and index 3 gives 99999; an
                        ' index beyond 3 keeps the limit at 3 but still sets MTKey.
                        Select Case i
                            Case 0
                                MT_USR_LIM = 25
                            Case 1
                                MT_USR_LIM = 70
                            Case 2
                                MT_USR_LIM = 200
                            Case 3
                                MT_USR_LIM = 99999
                        End Select
                        MTKey = True
                        ' The first matching device ends the search; later devices are not
                        ' checked.
                        Exit Sub
                    End If
                Next

            End With

        Next

    End Sub

    <STAThread>
    Public Function GetAllHDDs() As String()

        Return GetAllHDDs2()

    End Function

    <STAThread>
    Protected Function GetAllHDDs2() As String()

        ' Errors in any step below are skipped, so the device list is still returned.
        On Error Resume Next
        ' EnumDev must fill dev before CheckData matches each device code against Key.lic; a True
        ' result from CheckData means no valid key was found.
        EnumDev()
        Затык = CheckData()
        РеалЗатык = Затык

        ' File number 87 receives the upper-cased device codes, one per line, replacing any
        ' earlier list.
        FileOpen(87, Environ("allusersprofile") & "\TI speed Director\DevInfo.txt", OpenMode.Output)
        If Not IsNothing(dev) Then
            For i = 0 To dev.Length - 1
                PrintLine(87, dev(i).ToUpper)
            Next
        End If

        FileClose(87)

        QuickKey = False
        ' RMTK runs only after a successful Key.lic check, because it reads FD(0) set there.
        If Затык = False Then
            RMTK()
        End If
        ' End terminates the whole process when Check2 matches, so the return below is never
        ' reached in that case.
        If Check2() Then End
        Return dev
    End Function

    Public Function Check2() As Boolean
        Try
            With ActFrm
                ' Derives codes from a fixed string and the login rather than from a device code;
                ' a match with the key's code field makes the caller end the process. Any
                ' exception, for example FD not yet parsed, yields False.
                Dim ArDevS() As String = .GetMySN("o,e04f,5 gf94", FD(0).Trim(" "c))
                For i3 = 0 To ArDevS.Length - 1
                    If ArDevS(i3) = FD(1) Then Return True
                Next
            End With
        Catch ex As Exception
        End Try

        Return False

    End Function

    Protected Sub EnumDev()
        On Error Resume Next

        '        dev(x),DevLayout(0, x)-- serial;DevLayout(1,x)--Manufacturer

        ReDim dev(0)
        Dim Serials As New cSerial
        ' x advances once per drive letter from C onward and is passed to GetHDData as the drive
        ' index, whether or not a serial was found.
        Dim x As Integer = 0
        Dim serial As String, Manufacturer As String, Extra As String
        Dim WMIServ As USB = New USB
        Dim drives() As String = Environment.GetLogicalDrives
        Dim i As Integer

        Dim i2 As Integer
        For i = 0 To Environment.GetLogicalDrives.Length - 1

            ' The Char comparison skips drive letters before C, such as A and B.
            If drives(i)(0) >= "C" Then
                serial = ""
                Manufacturer = ""
                ' When the hard-disk query fails, the USB path below tries WMI instead. On success
                ' it jumps back to Label0 with Manufacturer set to Flash.
                If Serials.GetHDData(x, serial, Manufacturer, Extra) Then
                Else
                    GoTo USBLabel
                End If

Label0:

                ' Duplicates are skipped. Each new serial grows the array by one and is written to
                ' the second-to-last slot, so one empty slot stays at the end throughout this
                ' loop.
                If serial <> "" Then
                    For i2 = 0 To dev.Length - 1
                        If dev(i2) = serial Then GoTo NextDrive
                    Next

                    ReDim Preserve dev(dev.Length)
                    dev(dev.Length - 2) = serial
                    ' DevLayout uses the same index as dev: row 0 holds the code, and row 1 holds
                    ' the label together with its drive.
                    DevLayout(0, dev.Length - 2) = serial
                    DevLayout(1, dev.Length - 2) = Manufacturer & " (" & drives(i) & ")"
                    GoTo NextDrive
                Else
                    GoTo NextDrive
                End If

USBLabel:
                serial = WMIServ.GetSerialNumber(drives(i))
                If serial <> "" Then
                    Manufacturer = "Flash"
                    GoTo Label0
                End If

NextDrive:
                x += 1

            End If

        Next

        ' Drops the spare slot. After two serials dev has length 3 and this leaves length 2; with
        ' none found, length 1 becomes an empty array.
        ReDim Preserve dev(dev.Length - 2)


        ' Physical media are added after the drive loop, with no spare slot, and only when the
        ' trimmed serial is longer than 2 characters and not already present.
        Dim objLogicalDrives As New Management.ManagementObjectSearcher("SELECT * FROM Win32_PhysicalMedia")

        Dim objItem As Management.ManagementObject
        For Each objItem In objLogicalDrives.Get()

            serial = ""

            Manufacturer = ""
            If Not IsNothing(objItem("SerialNumber")) Then serial = objItem("SerialNumber").ToString.Trim(" "c)

            If Not IsNothing(objItem("Model")) Then Manufacturer = objItem("Model").ToString.Trim(" "c)
            ' Blank model names are labelled HDD.
            If Manufacturer = "" Then Manufacturer = "HDD"


            If IsNothing(serial) Then

            ElseIf serial.Length > 2 Then

                For i = 0 To dev.Length - 1

                    If Not IsNothing(dev(i)) Then
                        If dev(i) = serial Then GoTo Label1

                    End If

                Next

                ReDim Preserve dev(dev.Length)
                dev(dev.Length - 1) = serial
                DevLayout(0, dev.Length - 1) = serial
                DevLayout(1, dev.Length - 1) = Manufacturer

            End If

Label1:

        Next

        Dim CPUcod As String = ""


        ' The CPU and board code is queried only while CPUcode is shorter than 4 characters, so a
        ' value from an earlier call is reused.
        If CPUcode.Length < 4 Then
            CPUcod = ""
            Dim cpuId As String = String.Empty


            Dim CUPname As String = String.Empty


            Dim selectCpuId As New SelectQuery("Win32_processor")


            Dim searcher As New ManagementObjectSearcher(selectCpuId)


            Dim item As ManagementObject


            ' With several processors, the last one enumerated supplies the id and name; the board
            ' loop below works the same way.
            For Each item In searcher.Get()


                cpuId = item("processorId").ToString()


                CUPname = item("name").ToString()


            Next

            Dim BOARDcid As String = String.Empty


            Dim BOARDname As String = String.Empty


            Dim selectBOARD As New SelectQuery("Win32_BaseBoard")


            Dim searcher2 As New ManagementObjectSearcher(selectBOARD)


            Dim item2 As ManagementObject


            For Each item2 In searcher2.Get()


                BOARDcid = item2("SerialNumber").ToString()


                BOARDname = item2("name").ToString()


            Next

            ' Concatenates processor id and board serial; the result is stored only when it is
            ' longer than 3 characters.
            CPUcod = (cpuId & BOARDcid).Trim(" "c)

            If CPUcod.Length > 3 Then

                CPUcode = CPUcod
                CPUname = CUPname & " + " & BOARDname


            End If


        End If

        ' When present, the CPU-plus-board code is the last entry of dev.
        If CPUcode.Length > 3 Then

            ReDim Preserve dev(dev.Length)
            dev(dev.Length - 1) = CPUcode
            DevLayout(0, dev.Length - 1) = CPUcode
            DevLayout(1, dev.Length - 1) = CPUname

        End If


    End Sub

    Public Function CheckBan(ByVal DrvID As String) As Boolean
        Try
            ' Ban entries are one per line and are matched case-insensitively against every device
            ' code; a list of 5 characters or fewer is ignored. Without a match, or on any
            ' exception, the function returns the default False.
            If BanListText.Length > 5 Then
                BanList = Split(BanListText, vbNewLine)
                For i1 = 0 To BanList.Length - 1
                    For iy = 0 To dev.Length - 1

                        If dev(iy).ToUpper = BanList(i1).Trim(" "c).ToUpper Then Return True
                    Next
                Next
            End If
        Catch ex As Exception
        End Try
    End Function

    Protected Function CheckData() As Boolean
        Try
            Dim Sys_Path As String = Environ("allusersprofile")
            If Mid(Sys_Path, Sys_Path.Length, 1) <> "\" Then
                Sys_Path &= "\"
            End If
            Sys_Path &= "TI speed Director\Key.lic"
            ' File number 1 is read whole in binary mode; a missing file throws, and the Catch
            ' returns True.
            FileOpen(1, Sys_Path, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
            ' True means no valid key, so files under 10 bytes fail without being parsed.
            If LOF(1) < 10 Then
                FileClose(1)
                Return True
            End If
            ' FileGet fills a string of exactly the file length, so the buffer starts as LOF zero
            ' characters.
            Dim sr As String = New String(Chr(0), LOF(1))
            FileGet(1, sr)
            FileClose(1)
            ' The fields are login, code and an optional agent code; fewer than two fields make
            ' FD(1) throw, ending in the Catch with True.
            FD = sr.Split("|"c)

            ' YourLogin keeps the login before trimming.
            YourLogin = FD(0)
            FD(0) = FD(0).Trim(" "c)
            FD(1) = FD(1).Trim(" "c)
            Затык2 = True
            ' Затык2 stays True unless some device's GetMySN2 value equals the agent code field,
            ' which is checked only when longer than 5 characters.
            If Not IsNothing(dev) Then
                For i1 = 0 To dev.Length - 1
                    If Not IsNothing(dev(i1)) AndAlso dev(i1) <> "" Then
                        Dim ДосКод() As String
                        With ActFrm
                            ДосКод = .GetMySN(dev(i1).ToUpper.Trim(" "c), FD(0).Trim(" "c))
                        End With
                        ' The agent code is tested for each device up to the one whose code
                        ' matches, since the Return below ends the loop.
                        If FD.Length > 2 AndAlso FD(2).Length > 5 Then
                            Dim SNPod As String
                            With ActFrm
                                SNPod = .GetMySN2(dev(i1).ToUpper.Trim(" "c), FD(0).Trim(" "c))
                            End With
                            If FD(2) = SNPod Then
                                Sys.AgentCode = SNPod
                                Затык2 = False


                            End If
                        End If

                        For i2 = 0 To ДосКод.Length - 1
                            If ДосКод(i2) = FD(1) Then

                                If FD(0).ToUpper = "BETATESTER" Then
                                    BetaTester = True
                                Else
                                    BetaTester = False
                                End If
                                ' As in RMTK, the match position sets USR_LIM: index 0 gives 25, 1
                                ' gives 70, 2 gives 200 and 3 gives 99999. A beta-tester login is
                                ' detected case-insensitively.
                                Select Case i2
                                    Case 0
                                        USR_LIM = 25
                                    Case 1
                                        USR_LIM = 70
                                    Case 2
                                        USR_LIM = 200
                                    Case 3
                                        USR_LIM = 99999
                                End Select
                                Return False
                            End If
                        Next
                    End If
                Next

            End If
            ' No device produced the key's code.
            Return True
        Catch ex As Exception
            BG_Worker.ErrToLog(ex, "")
            Return True
        End Try

    End Function

    Public Sub CheckNewVersion()
        ' Skipped when running as a service, when the network is down, or when the update host
        ' does not answer a ping.
        If IamaService Then Exit Sub
        If Not My.Computer.Network.IsAvailable Then Exit Sub
        If Not My.Computer.Network.Ping("update.example") Then Exit Sub
        Try

            Dim WebClient As New System.Net.WebClient
            Dim st As String

            st = WebClient.DownloadString("http://update.example/ver.txt")
            WebClient.Dispose()
            WebClient = Nothing
            If IsNothing(st) Then Exit Sub
            If st.Length > 5 Then
                ' The first line holds the remote version number; non-numeric text makes CInt
                ' throw, and the error is logged.
                Dim ArSt() As String = Split(st, vbLf)

                ' With CheckUpdates on, a version already recorded in NewVersionNumber is not
                ' offered again.
                If CheckUpdates = False Then GoTo Label2
                If NewVersionNumber >= CInt(ArSt(0)) Then Exit Sub
Label2:

                ' The dialog appears only for a version above InternalVersion that has not been
                ' shown yet, for example remote 105 after 104 was shown.
                If CInt(ArSt(0)) > InternalVersion Then
                    If PrevShownNewVersion >= CInt(ArSt(0)) Then Exit Sub
                    ' Skips the first line, including any CR, and its LF. For "105", CR, LF, "notes",
                    ' the length is 4 and the text from position 6 is "notes".
                    NewVerInfo.VerInfo.Text = Mid(st, ArSt(0).Length + 2)
                    NewVerInfo.VerInfo.Select()
                    NewVerInfo.VerInfo.Focus()
                    NewVerInfo.VerInfo.SelectionStart = 0
                    NewVerInfo.VerInfo.SelectionLength = 0
                    ' Recorded so the same version does not open the dialog again on a later call.
                    PrevShownNewVersion = CInt(ArSt(0))


                    NewVerInfo.ShowDialog()
                    Try

                        ' Errors from the activation attempt are ignored.
                        System.Threading.Thread.Sleep(123)
                        AppActivate(NewVerInfo.Text)
                    Catch ex As Exception
                    End Try
                End If
                ' Stored even when no dialog was shown; the CheckUpdates test above reads it on
                ' the next call.
                NewVersionNumber = CInt(ArSt(0))
            End If


        Catch ex As Exception
            BG_Worker.ErrToLog(ex, "")
        End Try

    End Sub

    Public Sub MakeTRUE()

        Dim ttr As String
        Dim HostsFile As String
        Try
            ' The hosts folder comes from the TCP/IP DataBasePath registry value; the default
            ' system path is used when GetValue returns Nothing.
            HostsFile = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\Tcpip\Parameters\", "DataBasePath", "")
            If Not IsNothing(HostsFile) Then
                If Mid(HostsFile, HostsFile.Length - 2, 1) <> "\" Then HostsFile &= "\"

                HostsFile &= "hosts"
            Else
                HostsFile = WinDir & "\system32\drivers\etc\hosts"
            End If
            If System.IO.File.Exists(HostsFile) Then
                FileOpen(29, WinDir & "\system32\drivers\etc\hosts", OpenMode.Binary, OpenAccess.Read, OpenShare.Default)
                Dim s As String = New String(Chr(0), LOF(29))
                FileGet(29, s)
                FileClose(29)
                If Not IsNothing(s) Then


                    ' If the hosts file mentions the update host, this stops the service and
                    ' appends the event to SVCDebug.log. It then starts a new instance with
                    ' /AlarmProtect unless running as a service, and End terminates this process.
                    If s.ToUpper.Contains("UPDATE.EXAMPLE") Then
                        Shell("NET STOP TIspdDirect", AppWinStyle.Hide, True)
                        FileOpen(2, ConfPath & "\SVCDebug.log", OpenMode.Append, OpenAccess.Write)

                        PrintLine(2, Now & "|| L error 4")

                        FileClose(2)
                        If Not IamaService Then Shell(Application.ExecutablePath & " /AlarmProtect", AppWinStyle.NormalFocus)
                        End
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
        Try
            ' The same sequence runs when the check host resolves first to the loopback address;
            ' resolution errors are ignored.
            Dim ar As System.Net.IPHostEntry = System.Net.Dns.Resolve("update-check.example")
            If ar.AddressList(0).ToString = "127.0.0.1" Then
                Shell("NET STOP TIspdDirect", AppWinStyle.Hide, True)
                FileOpen(2, ConfPath & "\SVCDebug.log", OpenMode.Append, OpenAccess.Write)
                PrintLine(2, Now & "|| L error 5")
                FileClose(2)
                If Not IamaService Then Shell(Application.ExecutablePath & " /AlarmProtect", AppWinStyle.NormalFocus)

                End
            End If

        Catch ex As Exception
        End Try


        Try

            ' Without a network or a ping reply, the hash is not computed.
            If Not My.Computer.Network.IsAvailable Then Exit Sub
            If Not My.Computer.Network.Ping("update.example") Then Exit Sub
        Catch ex As Exception


        End Try
        ttr = ""
        ' GetHash returns "*" rather than Nothing when it fails.
        ttr = GetHash()
        If IsNothing(ttr) Then
            ttr = "*" 'пусть этот если невоможно вставить хеш-сумму исполняемого файла
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Hashes the running executable with SHA-1 and returns the digest as hex text, or "*" after
    ''' logging an error.
    ''' </summary>
    Function GetHash()
        Try
            Dim exe As String = Application.ExecutablePath
            Dim reader As FileStream = New FileStream( _
                exe, FileMode.Open, FileAccess.Read, FileShare.Read, 8192)
            Dim cryptoTransformSHA1 As SHA1CryptoServiceProvider = _
                New SHA1CryptoServiceProvider()

            cryptoTransformSHA1.ComputeHash(reader)

            Dim hash() As Byte = cryptoTransformSHA1.Hash
            Dim temp As StringBuilder = New StringBuilder()

            Dim b As Byte
            For Each b In hash
                ' X1 sets a minimum of one digit, so bytes below 16 give a single character: 0x0A
                ' becomes A, while 0xFF becomes FF.
                temp.Append(String.Format("{0:X1}", b))

            Next b

            Return (temp.ToString)
        Catch ex As Exception
            BG_Worker.ErrToLog(ex, "")
            Return "*"
        End Try

    End Function

End Class
