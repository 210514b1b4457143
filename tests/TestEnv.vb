Imports System.Globalization
Imports System.Reflection
Imports System.Xml.Linq

' What the tests share. The program keeps its state in globals (ConstMod, Sys, the default form
' instances), so every test class's constructor calls Reset first.
Public Module TestEnv
    ' The server stand-in's groups Офис and Гости (Serve).
    Public Const G1 As String = "{6A0F0001-0000-4000-8000-000000000001}"
    Public Const G2 As String = "{6A0F0001-0000-4000-8000-000000000002}"
    Private ReadOnly Answering As New List(Of Timer)

    ' The globals as the program starts them (ConstMod's initializers run again, its other fields
    ' cleared): an unlicensed desktop copy whose licence agreement was accepted, ConfPath a fresh
    ' folder that holds BasePath, windir and the server stand-in's data file, a new BG_Worker (which
    ' Layout's initializer needs), the decimal separator of this machine, no window left open and no
    ' answer to a dialog still waiting.
    Public Sub Reset()
        Answering.ForEach(Sub(T) T.Dispose()) : Answering.Clear()
        If GetUsers_Refre_Thread IsNot Nothing Then GetUsers_Refre_Thread.Join(5000)
        Dim Frms As Object = Global.IxsaVik.My.MyProject.Forms
        For Each F In Frms.GetType.GetFields(BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Where(Function(x) GetType(Form).IsAssignableFrom(x.FieldType))
            If F.GetValue(Frms) IsNot Nothing Then CType(F.GetValue(Frms), Form).Dispose() : F.SetValue(Frms, Nothing)
        Next
        Application.OpenForms.Cast(Of Form).ToList.ForEach(Sub(F) F.Dispose())
        Dim Dir As String = Path.Combine(Path.GetTempPath(), "ixsavik-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Dir)
        ' Without windir the main window takes itself for the service.
        Environment.SetEnvironmentVariable("windir", Dir)
        Environment.SetEnvironmentVariable("TISERVER_DATA", Path.Combine(Dir, "TIServer.xml"))
        ' BG_Worker stays set: threads left by earlier tests may still call it.
        For Each F In GetType(ConstMod).GetFields(BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Static).Where(Function(x) Not x.IsLiteral AndAlso x.Name <> "BG_Worker")
            F.SetValue(Nothing, If(F.FieldType.IsValueType, Activator.CreateInstance(F.FieldType), Nothing))
        Next
        GetType(ConstMod).TypeInitializer.Invoke(Nothing, Nothing)
        ConfPath = Dir : BasePath = Path.Combine(Dir, "Cards.mdb")
        GoodDecimalSeparator = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator : BadDecimalSeparator = ""
        Sys.notShowLicense = True
        BG_Worker = New TIthread
    End Sub

    ' Writes the server stand-in's data file (groups Офис and Гости, then Lists: UserList,
    ' AdvAttrDefList) and connects to it through ConnectToSrv2, in TI2 mode when V2; gives the file.
    Public Function Serve(ByVal V2 As Boolean, ByVal Pass As String, ByVal ParamArray Lists() As XElement) As String
        Dim Data As String = Environment.GetEnvironmentVariable("TISERVER_DATA")
        Call <TIServer Login="admin" Password="secret">
                 <UserGroupList><UserGroupItem GUID=<%= G1 %> DisplayName="Офис"/><UserGroupItem GUID=<%= G2 %> DisplayName="Гости"/></UserGroupList>
                 <%= Lists %>
             </TIServer>.Save(Data)
        SrvIp = "127.0.0.1" : APIPass = Pass
        APILogin = If(V2, "admin", "Только для ТИ v.2.0.0")
        Users = Nothing : MonitorGroups = {""}
        BG_Worker.ConnectToSrv2()
        Return Data
    End Function

    ' The limits the server holds for a client (TI1 attributes 31 and 32).
    Public Function Limits(ByVal Name As String) As Integer()
        Return CType(Srv.APIGetAttr(3, Name, New Integer() {31, 32}), Object()).Select(Function(v) CInt(v)).ToArray
    End Function

    ' Acts on the modal windows in turn as each comes up: a step takes the topmost one that is not
    ' the window the step before acted on (a dialog, then its message box, then the dialog again).
    ' Steps run posted, so a window a step opens gets the next step.
    Public Sub Answer(ByVal ParamArray Steps() As Action(Of Form))
        Dim Queue As New Queue(Of Action(Of Form))(Steps)
        Dim Last As Form = Nothing
        Dim T As New Timer With {.Interval = 50}
        AddHandler T.Tick, Sub()
                               Dim F As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Modal AndAlso x.Visible)
                               If F Is Nothing OrElse F Is Last Then Exit Sub
                               Last = F
                               If Queue.Count = 1 Then T.Stop()
                               F.BeginInvoke(Queue.Dequeue(), F)
                           End Sub
        Answering.Add(T)
        T.Start()
    End Sub

    ' A click as the mouse gives it (CheckBox has no PerformClick).
    Public Sub Click(ByVal C As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(C, {EventArgs.Empty})
    End Sub
End Module
