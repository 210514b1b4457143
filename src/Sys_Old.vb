''' <summary>
''' Loads the program's settings from SpdDirect.conf in ConfPath into shared module variables, the
''' main form and the client table, and returns whether the load succeeded. The file is read whole
''' and must contain "b=15". If that marker is still missing after one short retry, the file is
''' renamed to SpdDirect_OLD.conf and nothing is applied. Line two holds the "||"-separated global
''' fields, line three the monitor groups, and each later line one client record. Under On Error
''' Resume Next a failing line is skipped and the next one runs, so a short or malformed file can
''' leave settings partly applied.
''' </summary>
Module Sys_Old

    Function ReadCFG_old(Optional ByVal SetFormPosition As Boolean = False) As Boolean
        Dim EAuth, IAuth As Boolean
        On Error Resume Next
        Dim buffer As String = "", dice As String()
        Dim tmpfnt As System.Drawing.Font
        Dim fntstyl As System.Drawing.FontStyle
        Dim KillTrack As Integer = 0
        Dim I1 As Integer, I2 As Integer, I3 As Integer, sW() As String, sI As Integer, sJ As Integer
        ' The loop runs at most twice: a buffer without the marker triggers one retry after a 3 ms
        ' sleep, and the second miss leaves the loop.
        While True
            If WriteLogs Then
                FileOpen(2, ConfPath & LogSuffix, OpenMode.Append, OpenAccess.Write)
                PrintLine(2, Date.Now & " || Читаем конфиг: " & ConfPath & "\SpdDirect.conf")
                FileClose(2)
            End If
            FileOpen(71, ConfPath & "\SpdDirect.conf", OpenMode.Binary, OpenAccess.Read)
            Dim fi As New System.IO.FileInfo(ConfPath & "\SpdDirect.conf")
            ' The buffer is sized to the file length so FileGet fills it with the whole file; a
            ' file under 10 characters is rejected before any parsing.
            buffer = Space(fi.Length)
            If buffer.Length < 10 Then
                ReadCFG_old = False
                FileClose(71)
                Return False
            End If
            ReadCFG_old = True
            If Err.Description <> "" Then If WriteLogs Then FileOpen(2, ConfPath & LogSuffix, OpenMode.Append, OpenAccess.Write) : PrintLine(2, Date.Now & " || Ошибка чтения" & SrvIp & " (" & Err.Description & ")") : FileClose(2)
            FileGet(71, buffer)
            FileClose(71)
            If InStr(buffer, "b=15") = 0 Then
                If KillTrack = 0 Then KillTrack += 1 : Threading.Thread.Sleep(3) Else Exit While
            Else
                Exit While
            End If
        End While
        ' A file that still lacks the marker replaces any earlier SpdDirect_OLD.conf, so only the
        ' most recent rejected file is kept.
        If InStr(buffer, "b=15") = 0 Then
            System.IO.File.Delete(ConfPath & "\SpdDirect_OLD.conf")
            Rename(ConfPath & "\SpdDirect.conf", ConfPath & "\SpdDirect_OLD.conf")
            Return False
        End If
        If Not ReadCFG_old Then Return False
        dice = Split(buffer, vbNewLine)
        sW = Split(dice(1), "||")

        If SetFormPosition And Not ConstMod.IamaService Then
            ' A negative position is kept only while its magnitude is within the stored size; for
            ' example X=-500 with width 400 becomes 10, but X=-200 with width 400 stays -200.
            If Int(sW(0)) < 0 And Math.Abs(Int(sW(0))) > Int(sW(2)) Then
                FormPlacement.X = 10
            Else
                FormPlacement.X = sW(0)
            End If
            If Int(sW(1)) < 0 And Math.Abs(Int(sW(1))) > Int(sW(3)) Then
                FormPlacement.Y = 10
            Else
                FormPlacement.Y = sW(1)
            End If
            ' The window is never restored smaller than 320 by 240.
            If Int(sW(2)) < 320 Then FormPlacement.W = 320 Else FormPlacement.W = sW(2)
            If Int(sW(3)) < 240 Then FormPlacement.H = 240 Else FormPlacement.H = sW(3)
            MainFRM.Left = FormPlacement.X
            MainFRM.Top = FormPlacement.Y
            MainFRM.Width = FormPlacement.W
            MainFRM.Height = FormPlacement.H
        End If

        SrvIp = sW(4)
        APIPass = sW(5)
        LineRx(0) = sW(6)
        LineTx(0) = sW(7)
        SleepGane = sW(8)
        RefreshTime = sW(9)
        ' The refresh period is clamped to 500..9999 before it becomes the timer interval at the
        ' end.
        If RefreshTime < 500 Then RefreshTime = 500
        If RefreshTime > 9999 Then RefreshTime = 9999
        ShowGroups = sW(10)
        HideStopedUsers = sW(11)
        UseAdaptiveLineBandwidth(0) = sW(12)
        HideStart = sW(13)
        SpeedRequest = sW(14)
        For I1 = 0 To NotShowColumns.Length - 1
            NotShowColumns(I1) = sW(15 + I1)
        Next I1
        Sys.notShowLicense = sW(33)
        InfoStateShow(0) = sW(35)
        InfoStateShow(1) = sW(36)
        If IsNothing(sW(34)) Or sW(34) = "" Then
        Else
            If CBool(sW(34)) Then MainFRM.ИнформерToolStripMenuItem.Text = "Выкл. инф."
            ShowInfoForm = CBool(sW(34))
        End If
        UseTimeRules(0) = sW(37)
        ' Each hour takes two consecutive fields, so hour 5 reads sW(48) and sW(49), and hour 23
        ' ends at sW(85).
        For I1 = 0 To 23
            Line24h(0, 0, I1) = sW(38 + I1 * 2)
            Line24h(0, 1, I1) = sW(38 + I1 * 2 + 1)
        Next I1
        HideNotActive = sW(86)
        SaveSpeed = sW(87)
        TrafficDelta = sW(88)
        MonitorSpeedRequest = sW(89)
        MonitorSpeedPeriod = sW(90)
        MonitorSpeed = sW(91)
        SyncRASandTI = sW(92)
        NoOFFUsers = Split(sW(93), ",")
        For I1 = 0 To NoOFFUsers.Length - 1
            NoOFFUsers(I1) = Trim(NoOFFUsers(I1))
        Next
        ' The names are compared in upper case after trimming, and each administrator spelling
        ' that is missing is appended. ReDim Preserve to the old length grows the array by exactly
        ' one slot.
        For I2 = 0 To NoOFFUsers.Length - 1
            If NoOFFUsers(I2).ToUpper = "ADMINISTRATOR" Then EAuth = True
            If NoOFFUsers(I2).ToUpper = "АДМИНИСТРАТОР" Then IAuth = True
        Next
        If Not EAuth Then
            ReDim Preserve NoOFFUsers(NoOFFUsers.Length)
            NoOFFUsers(NoOFFUsers.Length - 1) = "Administrator"
        End If
        If Not IAuth Then
            ReDim Preserve NoOFFUsers(NoOFFUsers.Length)
            NoOFFUsers(NoOFFUsers.Length - 1) = "Администратор"
        End If
        HideDecimal = sW(94)
        HideNoAutorized = sW(95)
        ReportCash = sW(96)
        ' A report text of seven characters or fewer leaves the current CashReportText unchanged;
        ' "^!" marks the line breaks.
        If sW(97).Length > 7 Then CashReportText = sW(97).Replace("^!", vbNewLine)
        LoopRefresh = sW(98)
        LimitsFromGroup = sW(99)
        HidePass = sW(100)
        For I3 = 0 To ColumnsIndex.Length - 1
            ColumnsIndex(I3) = sW(101 + I3)
            If I3 < MainFRM.UsrList.Columns.Count Then MainFRM.UsrList.Columns(I3).DisplayIndex = ColumnsIndex(I3)
            ' A hidden column gets width 0, and a visible column that was hidden before is
            ' restored to width 106; other visible widths are left alone.
            If NotShowColumns(I3) Then MainFRM.UsrList.Columns(I3).Width = 0 Else If MainFRM.UsrList.Columns(I3).Width = 0 Then MainFRM.UsrList.Columns(I3).Width = 106
        Next I3
        ' The font family, size and style come from fields 119, 120 and 121, and the back color is
        ' a Win32 color value.
        fntstyl = sW(121)
        tmpfnt = New System.Drawing.Font(sW(119), CSng(sW(120)), fntstyl)
        MainFRM.UsrList.Font = tmpfnt
        MainFRM.UsrList.BackColor = System.Drawing.ColorTranslator.FromWin32(sW(122))
        ConstMod.APILogin = sW(123)
        sW = Split(dice(2), "||")
        ReDim ConstMod.MonitorGroups(sW.Length - 1)
        For sI = 0 To sW.Length - 1
            ConstMod.MonitorGroups(sI) = sW(sI)
        Next sI
        ReDim Preserve ConstMod.LoadClientsData(dice.Length - 2)
        For sI = 3 To dice.Length - 1
            sW = Split(dice(sI), "||")
            If IsNothing(sW) Then Continue For
            If sW(0) = "" Then Continue For
            ConstMod.LoadClientsData(sI - 1).ClientName = sW(0)
            ConstMod.LoadClientsData(sI - 1).TopRx = sW(1)
            ConstMod.LoadClientsData(sI - 1).TopTx = sW(2)
            ' A priority of 0 is stored as 1.
            If sW(3) = 0 Then sW(3) = 1
            ConstMod.LoadClientsData(sI - 1).Priority = sW(3)
            ConstMod.LoadClientsData(sI - 1).VIP1 = sW(4)
            ConstMod.LoadClientsData(sI - 1).MonthLimit = sW(5)
            ConstMod.LoadClientsData(sI - 1).TopRx2 = sW(6)
            ConstMod.LoadClientsData(sI - 1).TopTx2 = sW(7)
            ConstMod.LoadClientsData(sI - 1).Priority2 = sW(8)
            ConstMod.LoadClientsData(sI - 1).UseTimeRules = sW(9)
            ConstMod.LoadClientsData(sI - 1).UseTimeRules2 = sW(10)
            ' The hourly data are 24 blocks of eight fields starting at sW(11); hour 2 reads
            ' TopRx24h from sW(27), and the last block ends at sW(202), so VIP2 follows at
            ' sW(203).
            If sW.Length >= 12 Then ' Если пользователь создан начиная с версии 2.1 релиз
                ConstMod.LoadClientsData(sI - 1).TopRx24h = New Integer(23) {} : ConstMod.LoadClientsData(sI - 1).TopTx24h = New Integer(23) {}
                ConstMod.LoadClientsData(sI - 1).TopRx2_24h = New Integer(23) {} : ConstMod.LoadClientsData(sI - 1).TopTx2_24h = New Integer(23) {}
                ConstMod.LoadClientsData(sI - 1).Priority24h = New Single(23) {} : ConstMod.LoadClientsData(sI - 1).Priority2_24h = New Single(23) {}
                ConstMod.LoadClientsData(sI - 1).VIP24h = New Boolean(23) {} : ConstMod.LoadClientsData(sI - 1).VIP2_24h = New Boolean(23) {}
                For sJ = 0 To 23
                    LoadClientsData(sI - 1).TopRx24h(sJ) = sW(11 + (sJ * 8))
                    LoadClientsData(sI - 1).TopTx24h(sJ) = sW(12 + (sJ * 8))
                    LoadClientsData(sI - 1).TopRx2_24h(sJ) = sW(13 + (sJ * 8))
                    LoadClientsData(sI - 1).TopTx2_24h(sJ) = sW(14 + (sJ * 8))
                    LoadClientsData(sI - 1).Priority24h(sJ) = sW(15 + (sJ * 8))
                    LoadClientsData(sI - 1).Priority2_24h(sJ) = sW(16 + (sJ * 8))
                    LoadClientsData(sI - 1).VIP24h(sJ) = sW(17 + (sJ * 8))
                    LoadClientsData(sI - 1).VIP2_24h(sJ) = sW(18 + (sJ * 8))
                Next sJ
                LoadClientsData(sI - 1).VIP2 = sW(203)
            End If
        Next sI
        ' A server address under three characters makes the result False, even though all fields
        ' have already been applied.
        If SrvIp.Length < 3 Then ReadCFG_old = False
        ' When Затык is set, these four options are forced off whatever the file holds.
        If Затык Then
            SyncRASandTI = False
            SaveSpeed = False
            ReportCash = False
            LimitsFromGroup = False
        End If
        MainFRM.RefTimer.Interval = RefreshTime
    End Function
End Module
