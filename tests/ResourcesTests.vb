Imports System.Reflection
Imports System.Resources

Public Class ResourcesTests
    Public Sub New()
        TestEnv.Reset()
    End Sub

    ' Every form of the program is created, shown and closed. Errors from Windows APIs that Mono
    ' lacks are tolerated here; a missing resource is not.
    <Fact>
    Public Sub EveryFormOpensWithoutResourceError()
        Dim failed As New List(Of String)
        ' TestEnv.Reset: the desktop program, whose licence agreement was accepted on an earlier
        ' start (declining it ends the process, as does an unlicensed service), with windir set
        ' (without it MainFRM takes itself for the service).
        ' Message boxes and dialogs that forms open while loading are closed as they come up.
        Dim closer As New Timer With {.Interval = 300}
        AddHandler closer.Tick, Sub() Application.OpenForms.Cast(Of Form)().Where(Function(m) m.Modal).ToList().ForEach(Sub(m) m.Close())
        closer.Start()
        For Each t In GetType(MainFRM).Assembly.GetTypes()
            If Not GetType(Form).IsAssignableFrom(t) OrElse t.IsAbstract OrElse t.GetConstructor(Type.EmptyTypes) Is Nothing Then Continue For
            Dim f As Form = Nothing
            Try
                ' A form whose designer reads resources must find its set (SplashForm's New would swallow the error).
                Dim ic = t.GetMethod("InitializeComponent", BindingFlags.NonPublic Or BindingFlags.Instance)
                If ic IsNot Nothing AndAlso ic.GetMethodBody().LocalVariables.Any(Function(v) v.LocalType Is GetType(ComponentModel.ComponentResourceManager)) Then
                    Call New ComponentModel.ComponentResourceManager(t).GetResourceSet(Globalization.CultureInfo.InvariantCulture, True, True)
                End If
                f = CType(Activator.CreateInstance(t), Form)
                f.Show()
                f.Close()
            Catch ex As Exception
                Dim e = ex
                While e IsNot Nothing
                    If TypeOf e Is MissingManifestResourceException Then failed.Add(t.Name & ": " & e.Message)
                    e = e.InnerException
                End While
            End Try
            If f IsNot Nothing Then f.Dispose()
        Next
        closer.Dispose()
        Assert.Empty(failed)
    End Sub

    ' My.Resources: the images and icons load, Cards is the SQLite template with the table that
    ' CardsFRM reads, and the activation page carries the IP placeholder and both fields.
    <Fact>
    Public Sub MyResourcesLoad()
        For Each p In GetType(Global.IxsaVik.My.Resources.Resources).GetProperties(BindingFlags.NonPublic Or BindingFlags.Static)
            If p.PropertyType Is GetType(Drawing.Bitmap) OrElse p.PropertyType Is GetType(Drawing.Icon) Then Assert.NotNull(p.GetValue(Nothing))
        Next

        Dim db = Path.GetTempFileName()
        File.WriteAllBytes(db, Global.IxsaVik.My.Resources.Resources.Cards)
        Using c As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & db)
            c.Open()
            Using cmd = c.CreateCommand()
                cmd.CommandText = "SELECT CardLogin, CardPassword, CardPar, CardPar2, MoneyType, CreateDate, ActivateDate, ClientName, LinkedTo FROM Cards"
                Assert.Null(cmd.ExecuteScalar())
            End Using
        End Using
        File.Delete(db)

        Dim page = Global.IxsaVik.My.Resources.Resources.carddirector
        Assert.Contains("var ip = #MY_IP#;", page)
        Assert.Contains("name=""card""", page)
        Assert.Contains("name=""pass""", page)
    End Sub
End Class
