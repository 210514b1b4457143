Option Strict Off
Option Explicit On

''' <summary>
''' Globals shared by the whole program: settings (read and written by Sys.ReadCFG/SaveCFG), the
''' client table, the server link and the workers.
''' </summary>
Module ConstMod

#Region "Types"
    ''' <summary>One client of the server, with its limits and its state.</summary>
    Public Structure ClientInfo
        Dim ClientName, ClientGroup, GUID, GroupGUID, NewGroupID, FIO, Prim, CashName As String
        Dim IP, IP1, IP2, HardIP, Mac, LogonName, Password, AgentVer As String
        Dim State, PrevState, BillMode, LineInd, ChangedWinUSRState As Integer
        Dim Blocked, isConnected, PrevConnectState, IsDialIn, CantWrite, CurVIP As Boolean
        Dim AgentConnected, AgentSendUPD, PersonalComfort, UseOneDayPriority As Boolean
        Dim UseTimeRules, UseTimeRules2, VIP1, VIP2, WithChangeTarifNoChangeMoney As Boolean
        Dim Cash, Traffic, BytesIN, BytesOUT, BytesFromCash As Double
        Dim AllCash, CreditLimit, TrafCost, TimeCost, TodayTraffic As Single
        Dim StartDate, StopDate, ChahgeTarifDate, LastRefreshDate, AgentCreationDate As Date
        Dim LastSpeedPeakTimeRx, LastSpeedPeakTimeTx, ResetPriorityTime, TodayPriorEnd As Date
        Dim RxBits, TxBits, CurRx, CurTx, WievRx, WievTx, SpeedWhenSetRx, SpeedWhenSetTx As Long
        Dim TopRx, TopTx, TopRx2, TopTx2, MinRx2, MinTx2, CurTopRx, CurTopTx As Integer
        Dim SetRx, SetTx, PrevSetRx, PrevSetTx, PublicSetRx, PublicSetTx As Integer
        Dim VirtualSetRx, VirtualSetTx, TILimitRx, TILimitTx, TCPLim, MonthLimit As Integer
        Dim Priority, Priority2, MinPriority2, CurUsrPrior, ViewUsrPriority, GroupPriority As Single
        Dim MinDayPriority, PriorityDevide, StepPriorityTrafic, SpdCorrK As Single
        ' Hourly tables, hours 0 to 23.
        Dim TopRx24h, TopTx24h, TopRx2_24h, TopTx2_24h As Integer()
        Dim Priority24h, Priority2_24h As Single()
        Dim VIP24h, VIP2_24h As Boolean()
    End Structure

    ''' <summary>Traffic in megabytes.</summary>
    Public Structure UserTraffic
        Dim RxTrsffic, TxTraffic As Double
    End Structure

    ''' <summary>Incoming and outgoing width of a channel.</summary>
    Public Structure UserLine
        Dim RxLine, TxLine As Integer
    End Structure

    Public Structure WindowPlace
        Dim X, Y, W, H As Integer
    End Structure

    Public Enum connection_status
        нет_соединения = 0
        подключение = 2
    End Enum

    Public Enum ConnState
        NonActive = 1
        Ok = 2
    End Enum

    Public Enum UserState
        NowBlocked = 1
        Ok = 2
        Worte = 2
    End Enum

    Public Enum TazState
        Activated = 2
    End Enum
#End Region

#Region "Program"
    Public Const InternalVersion As Integer = 230
    Public Params As String = ""
    Public ConfPath As String = Environ("ALLUSERSPROFILE") & "\TI speed Director"
    Public ConfPathChanged As Boolean
    Public LogSuffix As String = "\SpdDirect.log"
    Public InspectorPath As String = ""
    Public WinDir As String = Environ("windir") & "\"
    Public BasePath As String = ConfPath & "\Cards.mdb"
    Public HTML_ACTIVATE As String = "<a href=""carddirector.html"">Активировать карточку оплаты</a>"
    Public IamaService, IamaSVSlister, ViewMode, BetaTester As Boolean
    Public IamAlreadyStarted, IamFirstStertAndNotConnect, MainWindowShown, FirstStart, FirstGOtoConnect As Boolean
    Public IamStartedAt, LastWriteCFGFile, LastConfigSaveTime, NewUsersTime, TimeWhenRefreshedUsers As Date
    Public EconomDEMOStart, TI2DEMOStart, PrivetTime As Date
    Public NextPrivet As Integer = 180
    Public TitleSuffix As String = ""
    Public MyIP As String = "127.0.0.1"
    Public GoodDecimalSeparator As String = ","
    Public BadDecimalSeparator As String = ""
    Public ShowWebLoading, NowWizard, StartAfterConfig, SaveAndNoConnect, CanStart, QuickKey As Boolean
    Public CurWNDState As Integer
#End Region

#Region "Licence"
    ' Unlicensed until DevInfo finds a key.
    Public Затык As Boolean = True
    Public Затык2 As Boolean = True
    Public РеалЗатык As Boolean = True
    Public USR_LIM As Integer = 3
    Public MT_USR_LIM As Integer = 3
    Public MTKey As Boolean
    Public dev(), FD(), BanList() As String
    Public DevLayout(1, 99) As String
    Public BanListText As String = ""
    Public CPUcode As String = ""
    Public CPUname, YourDev, YourLogin As String
    Public NewVersionNumber, PrevShownNewVersion As Integer
    Public CheckUpdates As Boolean = True
#End Region

#Region "Workers"
    Public BG_Worker As TIthread
    Friend DevEngine As DevInfo
    Public OnOFFUT As OnOffUsersThread
    Public TCP_Worker As TCP_Thread
    Public TCP_Clients As New List(Of TCP_Client)
    Public LogsProcess As LogsClass
    Public SpdZam As ThreadSpeed
    Public MT_Worker As MikroTik
    Public GetUsers_Refre_Thread As Threading.Thread
#End Region

#Region "Server link"
    Public Srv As Object
    Public TI2 As Boolean
    Public SrvIp As String = ""
    Public APILogin As String = ""
    Public APIPass As String = ""
    Public ConnectState, PrevConnectState, SVCconnState As Integer
    Public ConnectError As String = ""
    Public ErrWhenConnect, ReConnectStatus, QuitConnect As Boolean
    Public RefreshTime As Integer = 2500
    Public RefreshCount, NumToRefreshUsersLitits, RefTick As Integer
    Public RefreshStarted, NowReadingUsers, LoopRefresh, RefList As Boolean
    Public AllGroups() As String
    Public AllUsers(,) As String
    Public UserList As Object
    Public ArAttr() As Integer
    Public ArAttrVal() As Object
    Public HostResolved As String = ""
#End Region

#Region "Clients"
    Public Users() As ClientInfo
    Public LoadClientsData() As ClientInfo
    Public CurUserIND As Integer
    Public NewUsers(,) As String
    Public NewUsersNum As Integer
    Public UsersToView(), SelectedUsers() As Integer
    Public UsersLimits(,), UsersLimits2(,) As String
    Public ChangeTarifInfo(2) As Object
    Public BadUser As String = ""
    Public NoRecalculateCash, OneDayPriorityPresent As Boolean
    Public Autorized, AvtiveUsers, LowActUsers, SleepedUsers, VIPUsers, NumLayoutUsers1 As Integer
    Public NoOFFUsers() As String = {"Administrator", "Администратор"}
    Public CashReportText As String = "На ваш счёт зачислено #1. Баланс: #2 #3"
    Public StepPriorTime As Date
    Public StepPriorTraffic, StepPriorDevide, StepPriorMin, SpdCorrK As Single
#End Region

#Region "Lines and groups"
    Public LinesName(19) As String
    Public LinesNum As Integer = 1
    Public CurLine As Integer
    Public LineRx(19), LineTx(19), LineBonusRx(19), LineBonusTx(19), UseAdaptiveLineBandwidth(19) As Integer
    Public UseTimeRules(19) As Boolean
    Public Line24h(19, 1, 23) As String
    Public MonitorGroups() As String
    Public MGroupsToLines(,) As String
    Public GroupsWeight(,) As String
    Public GroupsCash As New List(Of GroupsMoney)
    Public BalancedGroups() As String
    Public BalancePower, BalancePausa, BalanceStart As Boolean
#End Region

#Region "Distribution"
    Public SleepGane As Integer = 10
    Public TrafficDelta As Integer = 25
    Public TdeltaHigh As Single = 1.25
    Public TdeltaLow As Single = 0.8
    Public SpeedTolerance As Single = 5
    Public SpeedDetectMethod, LocalK As Integer
    Public SaveSpeed, RezervForSleeped, LimitsFromGroup, KillDefSpeed, SyncRASandTI As Boolean
    Public ComfortSurfing, AlertOfComfortSurf As Boolean
    Public ComfortSurfProz As Integer = 50
    Public ComfortSurfPriorProz As Integer = 50
    Public ComfortSurfTime As Integer = 10
    Public SpeedRequest As String = ""
    Public MonitorSpeed, InetCheck As Boolean
    Public MonitorSpeedRequest As String = ""
    Public MonitorSpeedPeriod As Integer = 60
#End Region

#Region "View"
    Public NotShowColumns(17) As Boolean
    Public ColumnsIndex(17) As Integer
    Public FrmLocation() As Integer = {-1777, -1777, 800, 400}
    Public FormPlacement As WindowPlace
    Public ML, MT, MW, MH As Integer
    Public FNT_(1) As System.Drawing.Font
    Public CLR() As System.Drawing.Color = {System.Drawing.Color.Honeydew, System.Drawing.Color.LightYellow, System.Drawing.Color.MistyRose}
    Public ShowGroups As Boolean = True
    Public HideStart, HideStopedUsers, HideNoAutorized, HideNotActive, HideDecimal, HidePass As Boolean
    Public CompactView, HideUserCounters, ShowInfoForm, AutoGetHostsNames, MT_Tips As Boolean
    Public InfoStateShow() As Boolean = {True, True}
    Public ViewListStyle As View = View.Details
    Public SortCol, SortCol1, SortCol2, SortCol3, SortDirectional, PeriodInd, PeriodInd2, OldCol1Width As Integer
    Public SortDirectional1, SortDirectional2, SortDirectional3 As SortOrder
    Public NeedListReFill, NotRefreshList, NotChange, EndFill, DontSaveColumnWidth As Boolean
    Public Exclam1, Exclam3 As Boolean
#End Region

#Region "Options"
    Public WriteLogs As Boolean = True
    Public MaxLogSize As Integer = 1024
    Public ReportCash, UseCFGbackup, ArchiveBackup As Boolean
    Public NoSendSpeed, DisableAgentUSRConf, UseWebCards, FullCardActivate, MinysCards As Boolean
    Public DefAgentSrvIP As String = ""
    Public DefAgentTIsDIP As String = ""
    Public CharsToLogin() As String = Split("1 2 3 4 5 6 7 8 9", " ")
    Public CharsToPass() As String = Split("1 2 3 4 5 6 7 8 9 a b c d e f g h k m n p q r s t u v w x y z", " ")
    Public CardsData() As String = {"1", "100", "0", "8", "12", ""}
    Public CardFltInd As Integer
    Public BreakSQL As Boolean
#End Region

#Region "MikroTik"
    Public UseMikroTik, UseMikroTikSync, MikroTikControlSpeed, MT_Connected, PrevMT_State, MTDebug As Boolean
    Public MikroTikSrvIP As String = ""
    Public MikroTikLogin As String = "admin"
    Public MikroTikPass As String = ""
    Public MTPort As Integer = 8728
    Public MTSyncAlg As Integer
    Public GroupToMTusers As String = ""
    Public MT_ErrText As String = ""
#End Region

End Module
