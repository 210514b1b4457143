Imports System.Reflection
Imports System.Resources

Public Class ResourcesTests
    ' Every form of the program is created, shown and closed. Errors from Windows APIs that Mono
    ' lacks are tolerated here; a missing resource is not.
    <Fact>
    Public Sub EveryFormOpensWithoutResourceError()
        Dim failed As New List(Of String)
        For Each t In GetType(MainFRM).Assembly.GetTypes()
            If Not GetType(Form).IsAssignableFrom(t) OrElse t.IsAbstract OrElse t.GetConstructor(Type.EmptyTypes) Is Nothing Then Continue For
            Dim f As Form = Nothing
            Try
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
