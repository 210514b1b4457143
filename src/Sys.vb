Imports System.IO
Imports System.Reflection
Imports System.Globalization
Imports System.ComponentModel
Imports System.Text.RegularExpressions

''' <summary>
''' Configuration file (ConfPath\SpdDirect.xml), licence gate, text-box validators and small shared
''' helpers that the forms and the worker thread call.
''' </summary>
Module Sys
    Public NoDWM As Boolean = False
    ''' <summary>The licence agreement has been accepted; saved in the configuration.</summary>
    Public notShowLicense As Boolean = False
    ''' <summary>Third field of Key.lic, written back on activation.</summary>
    Public AgentCode As String = ""
    ''' <summary>Milliseconds the last limits pass took.</summary>
    Public DebugTime As Double = 0

    Public Declare Function GetForegroundWindow Lib "user32" () As IntPtr
    Public Declare Function GetWindowThreadProcessId Lib "user32" (ByVal hWnd As IntPtr, ByRef lpdwProcessId As Integer) As Integer
    Public Declare Function GetKeyState Lib "user32" (ByVal nVirtKey As Integer) As Short
    Public Declare Function SendMessage Lib "user32" Alias "SendMessageW" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr

#Region "Configuration"
    ' Scalars and arrays kept as one element each in <Settings>, named after the variable. Names
    ' without a module are ConstMod globals. Arrays of any rank are written with their sizes.
    Private ReadOnly CfgNames() As String = Split( _
        "SrvIp APILogin APIPass LinesName LinesNum LineRx LineTx UseAdaptiveLineBandwidth UseTimeRules Line24h " & _
        "SleepGane RefreshTime ShowGroups HideStopedUsers HideNotActive HideNoAutorized HideDecimal HideStart HidePass " & _
        "SpeedRequest MonitorSpeed MonitorSpeedRequest MonitorSpeedPeriod SaveSpeed TrafficDelta SpeedTolerance " & _
        "SyncRASandTI NoOFFUsers ReportCash CashReportText LoopRefresh LimitsFromGroup RezervForSleeped CheckUpdates " & _
        "NoSendSpeed MinysCards WriteLogs MaxLogSize KillDefSpeed FullCardActivate SpeedDetectMethod InetCheck UseWebCards " & _
        "BasePath MonitorGroups MGroupsToLines GroupsWeight BalancedGroups BalancePausa BalanceStart BalancePower " & _
        "ComfortSurfing ComfortSurfProz ComfortSurfPriorProz ComfortSurfTime AlertOfComfortSurf LocalK CharsToLogin CharsToPass " & _
        "UseCFGbackup ArchiveBackup UseMikroTik MikroTikLogin MikroTikSrvIP MikroTikPass UseMikroTikSync MTSyncAlg " & _
        "MikroTikControlSpeed GroupToMTusers MTPort MTDebug MT_Tips NotShowColumns ColumnsIndex Sys.ColumnsWidth " & _
        "CompactView HideUserCounters ViewListStyle SortCol SortDirectional SortCol1 SortCol2 SortCol3 " & _
        "SortDirectional1 SortDirectional2 SortDirectional3 PeriodInd PeriodInd2 AutoGetHostsNames CardsData CardFltInd " & _
        "DefAgentSrvIP DefAgentTIsDIP DisableAgentUSRConf StepPriorDevide StepPriorMin StepPriorTime StepPriorTraffic SpdCorrK " & _
        "Exclam1 Exclam3 ShowInfoForm InfoStateShow NewVersionNumber PrevShownNewVersion Tips.ShowTipsOfTheDay " & _
        "ViewMode Sys.notShowLicense ML MT MW MH Sys.ListFontName Sys.ListFontSize Sys.ListFontStyle Sys.ListBackColor", " ")

    ' The per-client record that LoadUsersData/LoadUserData copy to Users and SetUSRData copies back.
    Private ReadOnly ClientFields() As String = Split( _
        "ClientName TopRx TopTx Priority VIP1 MonthLimit TopRx2 TopTx2 Priority2 VIP2 UseTimeRules UseTimeRules2 " & _
        "TopRx24h TopTx24h TopRx2_24h TopTx2_24h Priority24h Priority2_24h VIP24h VIP2_24h ChahgeTarifDate NewGroupID " & _
        "UseOneDayPriority ResetPriorityTime StepPriorityTrafic PriorityDevide MinDayPriority PersonalComfort AgentSendUPD " & _
        "AgentVer AgentCreationDate SpdCorrK WithChangeTarifNoChangeMoney TodayPriorEnd TodayTraffic TCPLim MinRx2 MinTx2 MinPriority2", " ")

    ' Taken from the main window on each save from the UI thread and applied on each read.
    Private ColumnsWidth() As Integer
    Private ListFontName As String = ""
    Private ListFontSize As Single = 0
    Private ListFontStyle As Integer = 0
    Private ListBackColor As Integer = -1

    Private ReadOnly CfgLock As New Object
    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

    ''' <summary>
    ''' Reads ConfPath\SpdDirect.xml into the globals. False when the file is missing or unreadable,
    ''' or when the server name is shorter than 3 characters (the settings are applied anyway). When
    ''' only the older SpdDirect.conf exists it is read with ReadCFG_old and saved in the new form.
    ''' </summary>
    Public Function ReadCFG(Optional ByVal SetFormPosition As Boolean = False) As Boolean
        Dim FileName As String = ConfPath & "\SpdDirect.xml"
        Dim Root As XElement
        Dim OldReport As String = CashReportText
        Dim OldViewMode As Boolean = ViewMode
        SyncLock CfgLock
            Try
                If Not File.Exists(FileName) Then
                    If Not File.Exists(ConfPath & "\SpdDirect.conf") Then Return False
                    ReadCFG = ReadCFG_old(SetFormPosition)
                    If ReadCFG Then SaveCFG(False)
                    Return ReadCFG
                End If
                If New FileInfo(FileName).Length < 10 Then Return False
                Using S As FileStream = File.OpenRead(FileName)
                    Root = XDocument.Load(S, LoadOptions.PreserveWhitespace).Root
                End Using
            Catch ex As Exception
                CfgLog("Ошибка чтения " & FileName & " (" & ex.Message & ")")
                Return False
            End Try

            Dim Settings As XElement = Root.Element("Settings")
            If Not IsNothing(Settings) Then
                For Each Name As String In CfgNames
                    Dim F As FieldInfo = CfgField(Name)
                    If IsNothing(F) OrElse IsNothing(Settings.Element(F.Name)) Then Continue For
                    Try
                        F.SetValue(Nothing, FromXml(Settings.Element(F.Name), F.FieldType))
                    Catch
                    End Try
                Next
            End If

            GroupsCash = New List(Of GroupsMoney)
            For Each G As XElement In Root.Elements("GroupsCash").Elements("Group")
                GroupsCash.Add(New GroupsMoney(G.Attribute("Name").Value, G.Attribute("Cost").Value))
            Next

            Dim Clients As New List(Of ClientInfo)
            For Each X As XElement In Root.Elements("Clients").Elements("Client")
                ' ValueType, not Object: Visual Basic copies a boxed structure held in an Object.
                Dim O As ValueType = New ClientInfo
                For Each E As XElement In X.Elements
                    If Array.IndexOf(ClientFields, E.Name.LocalName) < 0 Then Continue For
                    Dim F As FieldInfo = GetType(ClientInfo).GetField(E.Name.LocalName)
                    Try
                        F.SetValue(O, FromXml(E, F.FieldType))
                    Catch
                    End Try
                Next
                Dim C As ClientInfo = CType(O, ClientInfo)
                If C.Priority = 0 Then C.Priority = 1
                Clients.Add(C)
            Next
            LoadClientsData = Clients.ToArray
        End SyncLock

        ' A service distributes the speed whatever the view mode saved by the settings window.
        If IamaService Then ViewMode = OldViewMode
        ' The rules of the older reader.
        If RefreshTime < 500 Then RefreshTime = 500
        If RefreshTime > 9999 Then RefreshTime = 9999
        If IsNothing(CashReportText) OrElse CashReportText.Length <= 7 Then CashReportText = OldReport
        If Not IsNothing(CashReportText) Then CashReportText = CashReportText.Replace("^!", vbNewLine)
        If IsNothing(NoOFFUsers) Then NoOFFUsers = New String() {}
        For I As Integer = 0 To NoOFFUsers.Length - 1
            NoOFFUsers(I) = Trim(NoOFFUsers(I))
        Next
        For Each Adm As String In New String() {"Administrator", "Администратор"}
            If Not NoOFFUsers.Any(Function(U) Not IsNothing(U) AndAlso U.ToUpper = Adm.ToUpper) Then
                ReDim Preserve NoOFFUsers(NoOFFUsers.Length)
                NoOFFUsers(NoOFFUsers.Length - 1) = Adm
            End If
        Next
        If Затык Then
            SyncRASandTI = False
            SaveSpeed = False
            ReportCash = False
            LimitsFromGroup = False
        End If

        ApplyToForms(SetFormPosition)
        Return Not IsNothing(SrvIp) AndAlso SrvIp.Length >= 3
    End Function

    ''' <summary>
    ''' Writes every setting to ConfPath\SpdDirect.xml, touches ConfPath\Conf.Time for the service
    ''' and sets LastConfigSaveTime. FromThread (the worker thread) leaves the windows alone. A beta
    ''' tester copy writes nothing. With UseCFGbackup the day's first save keeps the previous file in
    ''' Backup\SpdDirect_yyyy-MM-dd.xml.
    ''' </summary>
    Public Sub SaveCFG(Optional ByVal FromThread As Boolean = False)
        If BetaTester Then Exit Sub
        If Not FromThread Then TakeFromForms()
        SyncLock CfgLock
            Try
                Dim Settings As New XElement("Settings")
                For Each Name As String In CfgNames
                    Dim F As FieldInfo = CfgField(Name)
                    If Not IsNothing(F) AndAlso Not IsNothing(F.GetValue(Nothing)) Then Settings.Add(ToXml(F.Name, F.GetValue(Nothing)))
                Next

                Dim Groups As New XElement("GroupsCash")
                If Not IsNothing(GroupsCash) Then
                    For Each G As GroupsMoney In GroupsCash
                        Groups.Add(New XElement("Group", New XAttribute("Name", "" & G.GroupName), New XAttribute("Cost", "" & G.Cost)))
                    Next
                End If

                Dim Clients As New XElement("Clients")
                If Not IsNothing(LoadClientsData) Then
                    For Each C As ClientInfo In LoadClientsData
                        If String.IsNullOrEmpty(C.ClientName) Then Continue For
                        Dim X As New XElement("Client")
                        For Each Name As String In ClientFields
                            Dim V As Object = GetType(ClientInfo).GetField(Name).GetValue(C)
                            If Not IsNothing(V) Then X.Add(ToXml(Name, V))
                        Next
                        Clients.Add(X)
                    Next
                End If

                Dim FileName As String = ConfPath & "\SpdDirect.xml"
                Directory.CreateDirectory(ConfPath)
                If UseCFGbackup And File.Exists(FileName) Then
                    Directory.CreateDirectory(ConfPath & "\Backup")
                    Dim Bak As String = ConfPath & "\Backup\SpdDirect_" & Today.ToString("yyyy-MM-dd", Inv) & ".xml"
                    If Not File.Exists(Bak) Then
                        File.Copy(FileName, Bak)
                        ' ArchiveBackup also packs the copy with WinRAR where it is installed.
                        If ArchiveBackup Then
                            Try
                                Shell("""" & Environ("ProgramFiles") & "\WinRAR\WinRAR.exe"" a -ep """ & Bak & ".rar"" """ & Bak & """", AppWinStyle.Hide)
                            Catch ex As Exception
                                CfgLog("WinRAR: " & ex.Message)
                            End Try
                        End If
                    End If
                End If
                Dim WS As New Xml.XmlWriterSettings With {.Indent = True, .NewLineHandling = Xml.NewLineHandling.Entitize}
                Using S As FileStream = File.Create(FileName), W As Xml.XmlWriter = Xml.XmlWriter.Create(S, WS)
                    Call New XDocument(New XElement("SpdDirect", Settings, Groups, Clients)).Save(W)
                End Using
                File.WriteAllText(ConfPath & "\Conf.Time", Now.ToString(Inv))
                LastConfigSaveTime = Now
            Catch ex As Exception
                CfgLog("Ошибка записи конфигурации (" & ex.Message & ")")
            End Try
        End SyncLock
    End Sub

    ''' <summary>The global behind a name of CfgNames: ConstMod, or Sys./Tips. before the name.</summary>
    Private Function CfgField(ByVal Name As String) As FieldInfo
        Dim T As Type = GetType(ConstMod)
        If Name.StartsWith("Sys.") Then T = GetType(Sys)
        If Name.StartsWith("Tips.") Then T = GetType(Tips)
        Return T.GetField(Name.Substring(Name.IndexOf(".") + 1), BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static)
    End Function

    Private Function ToXml(ByVal Name As String, ByVal V As Object) As XElement
        Dim X As New XElement(Name)
        If TypeOf V Is Array Then
            Dim A As Array = V
            Dim Dims(A.Rank - 1) As String
            For R As Integer = 0 To A.Rank - 1
                Dims(R) = A.GetLength(R)
            Next
            X.SetAttributeValue("Dim", Join(Dims, ","))
            ' Row-major order: the last index changes fastest.
            For Each E As Object In A
                X.Add(New XElement("I", ValToStr(E)))
            Next
        Else
            X.Value = ValToStr(V)
        End If
        Return X
    End Function

    Private Function FromXml(ByVal X As XElement, ByVal T As Type) As Object
        If Not T.IsArray Then Return StrToVal(X.Value, T)
        Dim Dims() As Integer = Array.ConvertAll(Split(X.Attribute("Dim").Value, ","), Function(D) CInt(D))
        Dim A As Array = Array.CreateInstance(T.GetElementType, Dims)
        Dim Idx(Dims.Length - 1) As Integer, K As Integer = 0
        For Each E As XElement In X.Elements("I")
            Dim Rest As Integer = K
            For R As Integer = Dims.Length - 1 To 0 Step -1
                Idx(R) = Rest Mod Dims(R)
                Rest \= Dims(R)
            Next
            Try
                A.SetValue(StrToVal(E.Value, T.GetElementType), Idx)
            Catch
            End Try
            K += 1
        Next
        Return A
    End Function

    Private Function ValToStr(ByVal V As Object) As String
        If IsNothing(V) Then Return ""
        If TypeOf V Is Date Then Return CDate(V).ToString("o", Inv)
        Return TypeDescriptor.GetConverter(V.GetType).ConvertToInvariantString(V)
    End Function

    Private Function StrToVal(ByVal S As String, ByVal T As Type) As Object
        If T Is GetType(Date) Then Return Date.Parse(S, Inv, DateTimeStyles.RoundtripKind)
        If T Is GetType(Object) Then Return S
        Return TypeDescriptor.GetConverter(T).ConvertFromInvariantString(S)
    End Function

    ''' <summary>What the main window holds and the file keeps: columns, font, colour, place, informer.</summary>
    Private Sub TakeFromForms()
        On Error Resume Next
        ' Default instances are per thread, so only the UI thread finds them here.
        Dim F As MainFRM = My.Forms.m_MainFRM
        If IsNothing(F) OrElse F.IsDisposed Then Exit Sub
        ReDim ColumnsWidth(F.UsrList.Columns.Count - 1)
        For I As Integer = 0 To F.UsrList.Columns.Count - 1
            ColumnsIndex(I) = F.UsrList.Columns(I).DisplayIndex
            ColumnsWidth(I) = F.UsrList.Columns(I).Width
        Next
        ListFontName = F.UsrList.Font.Name
        ListFontSize = F.UsrList.Font.Size
        ListFontStyle = F.UsrList.Font.Style
        ListBackColor = ColorTranslator.ToWin32(F.UsrList.BackColor)
        If F.WindowState = FormWindowState.Normal And F.Visible Then
            ML = F.Left : MT = F.Top : MW = F.Width : MH = F.Height
        End If
        If Not IsNothing(My.Forms.m_InfoForm) Then ShowInfoForm = My.Forms.m_InfoForm.Visible
    End Sub

    Private Sub ApplyToForms(ByVal SetFormPosition As Boolean)
        On Error Resume Next
        Dim F As MainFRM = My.Forms.m_MainFRM
        If SetFormPosition And Not IamaService And MW > 0 Then
            If ML < 0 And Math.Abs(ML) > MW Then FormPlacement.X = 10 Else FormPlacement.X = ML
            If MT < 0 And Math.Abs(MT) > MH Then FormPlacement.Y = 10 Else FormPlacement.Y = MT
            FormPlacement.W = Math.Max(MW, 320)
            FormPlacement.H = Math.Max(MH, 240)
            FrmLocation(0) = FormPlacement.X : FrmLocation(1) = FormPlacement.Y
            FrmLocation(2) = FormPlacement.W : FrmLocation(3) = FormPlacement.H
            If Not IsNothing(F) Then F.Bounds = New Rectangle(FormPlacement.X, FormPlacement.Y, FormPlacement.W, FormPlacement.H)
        End If
        If IsNothing(F) OrElse F.IsDisposed Then Exit Sub
        F.RefTimer.Interval = RefreshTime
        If ListFontName <> "" And ListFontSize > 0 Then F.UsrList.Font = New Font(ListFontName, ListFontSize, CType(ListFontStyle, FontStyle))
        If ListBackColor <> -1 Then F.UsrList.BackColor = ColorTranslator.FromWin32(ListBackColor)
        If SortDirectional > 0 Then F.UsrList.Sorting = SortDirectional
        NotChange = True
        For I As Integer = 0 To F.UsrList.Columns.Count - 1
            ' Only a saved order (each place once) is applied; all zeros would reverse the columns.
            If ColumnsIndex.Take(F.UsrList.Columns.Count).Distinct.Count = F.UsrList.Columns.Count Then F.UsrList.Columns(I).DisplayIndex = ColumnsIndex(I)
            If NotShowColumns(I) Then
                F.UsrList.Columns(I).Width = 0
            Else
                If ColumnsWidth(I) > 0 Then F.UsrList.Columns(I).Width = ColumnsWidth(I)
                If F.UsrList.Columns(I).Width = 0 Then F.UsrList.Columns(I).Width = 106
            End If
        Next
        NotChange = False
        If ShowInfoForm Then F.ИнформерToolStripMenuItem.Text = "Выкл. инф."
    End Sub

    Private Sub CfgLog(ByVal Text As String)
        On Error Resume Next
        If Not WriteLogs Then Exit Sub
        FileOpen(2, ConfPath & LogSuffix, OpenMode.Append, OpenAccess.Write)
        PrintLine(2, Date.Now & " || " & Text)
        FileClose(2)
    End Sub
#End Region

#Region "Licence gate"
    ''' <summary>
    ''' Asked before every full-version feature: True (refuse) while Затык is set, and the user is
    ''' told why. Modal shows a message box; otherwise a tray balloon, so the caller's own message
    ''' is not stacked on it. A service has no desktop and shows nothing.
    ''' </summary>
    Public Function Затычка(Optional ByVal Msg As String = "", Optional ByVal Modal As Boolean = True) As Boolean
        If Not Затык Then Return False
        On Error Resume Next
        If Msg = "" Then Msg = "Эта функция доступна только в полной версии программы."
        If Not IamaService Then
            If Modal Then
                MsgBox(Msg, MsgBoxStyle.Information, "TI speed Director")
            Else
                Dim F As MainFRM = My.Forms.m_MainFRM
                If Not IsNothing(F) Then F.NotifyIcon1.ShowBalloonTip(5000, "TI speed Director", Msg, ToolTipIcon.Info)
            End If
        End If
        Return True
    End Function
#End Region

#Region "Validators (TextChanged handlers)"
    Private Sub MarkBox(ByVal Box As Object, ByVal Good As Boolean)
        On Error Resume Next
        If Good Then
            Box.ForeColor = SystemColors.WindowText
            Box.BackColor = SystemColors.Window
        Else
            Box.BackColor = Color.Red
            Box.ForeColor = Color.White
        End If
    End Sub

    Public Sub CheckInt(ByVal sender As Object)
        MarkBox(sender, IsNumeric(sender.Text))
    End Sub

    ''' <summary>An IPv4 address or a host name; an empty box is not marked.</summary>
    Public Sub CheckIP(ByVal sender As Object)
        Dim T As String = CStr(sender.Text).Trim
        Dim Octet As String = "(25[0-5]|2[0-4]\d|1\d\d|[1-9]?\d)"
        MarkBox(sender, T = "" OrElse Regex.IsMatch(T, "^" & Octet & "(\." & Octet & "){3}$") _
            OrElse (Regex.IsMatch(T, "[A-Za-z]") AndAlso Regex.IsMatch(T, "^[A-Za-z0-9]([A-Za-z0-9\-]*[A-Za-z0-9])?(\.[A-Za-z0-9]([A-Za-z0-9\-]*[A-Za-z0-9])?)*$")))
    End Sub

    Public Sub CheckMAC(ByVal sender As Object)
        Dim T As String = CStr(sender.Text).Trim
        MarkBox(sender, T = "" OrElse Regex.IsMatch(T, "^[0-9A-Fa-f]{2}([:\-]?[0-9A-Fa-f]{2}){5}$"))
    End Sub

    Public Sub CheckDate(ByVal sender As Object)
        Dim T As String = CStr(sender.Text).Trim
        MarkBox(sender, T = "" OrElse IsDate(T))
    End Sub
#End Region

#Region "Helpers"
    Public Function GetSelectedUsers(ByVal List As ListView) As String()
        Dim Names(List.SelectedItems.Count - 1) As String
        For I As Integer = 0 To List.SelectedItems.Count - 1
            Names(I) = List.SelectedItems(I).Text
        Next
        Return Names
    End Function

    ''' <summary>Index of the group in GroupsCash, names compared ignoring case; -1 when absent.</summary>
    Public Function FindGroupINDinMoney(ByVal GroupName As String) As Integer
        If IsNothing(GroupsCash) Or IsNothing(GroupName) Then Return -1
        For I As Integer = 0 To GroupsCash.Count - 1
            If String.Equals(GroupsCash(I).GroupName, GroupName, StringComparison.OrdinalIgnoreCase) Then Return I
        Next
        Return -1
    End Function

    ''' <summary>Thread entry: opens the help file beside the program, or the help page.</summary>
    Public Sub ShowHelp()
        On Error Resume Next
        Dim HelpFile As String = My.Application.Info.DirectoryPath & "\TI speed Director.chm"
        If File.Exists(HelpFile) Then
            Process.Start(HelpFile)
        Else
            ShowWebLoading = True
            GoToURL("http://updates.example/help.html")
            Threading.Thread.Sleep(3000)
            ShowWebLoading = False
        End If
    End Sub

    ''' <summary>Creates Folder\Name.lnk starting this program with Args.</summary>
    Public Sub CreateShortcut(ByVal Folder As String, ByVal Name As String, ByVal Args As String)
        On Error Resume Next
        Dim Shell As Object = CreateObject("WScript.Shell")
        Dim Link As Object = Shell.CreateShortcut(Folder & "\" & Name & ".lnk")
        Link.TargetPath = Application.ExecutablePath
        Link.Arguments = Args
        Link.WorkingDirectory = My.Application.Info.DirectoryPath
        Link.Save()
    End Sub

    Public Sub GoToURL(ByVal URL As String)
        On Error Resume Next
        Process.Start(URL)
    End Sub

    ''' <summary>False without desktop composition (XP, Mono): the callers then keep plain colours.</summary>
    Public Function IsWindowsAeroEnabled() As Boolean
        Try
            If Environment.OSVersion.Platform <> PlatformID.Win32NT Or Environment.OSVersion.Version.Major < 6 Then Return False
            Dim Enabled As Boolean = False
            SplashForm.DwmIsCompositionEnabled(Enabled)
            Return Enabled
        Catch
            Return False
        End Try
    End Function

    Public Sub MakeWindowGlass(ByVal hWnd As IntPtr, ByVal Left As Integer, ByVal Right As Integer, ByVal Top As Integer, ByVal Bottom As Integer)
        Try
            Dim M As New SplashForm.Margins With {.Left = Left, .Right = Right, .Top = Top, .Bottom = Bottom}
            SplashForm.DwmExtendFrameIntoClientArea(hWnd, M)
        Catch
        End Try
    End Sub
#End Region
End Module
