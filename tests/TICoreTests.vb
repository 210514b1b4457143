' The program keeps its state in globals (ConstMod), so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class TICoreTests
    Public Sub New()
        TestEnv.Reset()
    End Sub

    Private Shared Function Client(name As String, group As String, rx As Double, tx As Double) As ConstMod.ClientInfo
        Dim c As New ConstMod.ClientInfo
        c.ClientName = name : c.ClientGroup = group : c.BytesIN = rx : c.BytesOUT = tx
        Return c
    End Function

    Private Shared Sub Seed()
        ConstMod.Users = {Client("Ivanov", "Office", 10.5, 1), New ConstMod.ClientInfo, Client("Petrov", "Home", 2, 3)}
        ConstMod.LinesName(0) = "Main" : ConstMod.LinesName(1) = "Backup"
        ConstMod.AllGroups = {"Office", "Home"}
        ' As Config.Save.vb fills it: row 0 the group, row 1 its line.
        ConstMod.MGroupsToLines = New String(,) {{"Office", "Home"}, {"Main", "Backup"}}
    End Sub

    <Fact>
    Public Sub LookUpsIgnoreCaseAndSkipEmptyEntries()
        Seed()
        Assert.Equal(2, TICore.FindUserIndex("PETROV"))
        Assert.Equal(-1, TICore.FindUserIndex("Sidorov"))
        Assert.Equal(1, TICore.FindGroupIndex("home"))
        Assert.Equal(-1, TICore.FindGroupIndex("Guests"))
        Assert.Equal(1, TICore.FindGroupIndexFromLine("BACKUP"))
        Assert.Equal(1, TICore.FindLineIndexFromGroup("Home"))
        Assert.Equal(-1, TICore.FindLineIndexFromGroup("Guests"))
    End Sub

    <Fact>
    Public Sub LookUpsWithoutDataAnswerMinusOne()
        ConstMod.Users = Nothing
        ConstMod.MGroupsToLines = Nothing
        Assert.Equal(-1, TICore.FindUserIndex("Ivanov"))
        Assert.Equal(-1, TICore.FindGroupIndex("Office"))
        Assert.Equal(-1, TICore.FindLineIndexFromGroup("Office"))
        Assert.Equal(0.0, TICore.CalculateTraffic().RxTrsffic)
    End Sub

    <Fact>
    Public Sub PrevZeroPadsOnlyShortValues()
        Assert.Equal("007", TICore.PrevZero("7", 3))
        Assert.Equal("1234", TICore.PrevZero("1234", 3))
        Assert.Equal("", TICore.PrevZero("", 3))
    End Sub

    <Fact>
    Public Sub CalculateTrafficSumsAllClients()
        Seed()
        Dim t = TICore.CalculateTraffic()
        Assert.Equal(12.5, t.RxTrsffic)
        Assert.Equal(4.0, t.TxTraffic)
    End Sub

    Private Shared Function Sorted(column As Integer, order As SortOrder, ParamArray cells() As String) As String
        Dim items = cells.Select(Function(c) New ListViewItem({"x", c})).ToList()
        items.Sort(Function(a, b) New ListViewItemComparer(column, order).Compare(a, b))
        Return String.Join(",", items.Select(Function(i) i.SubItems(1).Text))
    End Function

    <Fact>
    Public Sub ComparerSortsNumbersThenDatesThenText()
        Assert.Equal("2,10,100", Sorted(1, SortOrder.Ascending, "10", "100", "2"))
        Assert.Equal("100,10,2", Sorted(1, SortOrder.Descending, "10", "100", "2"))
        Assert.Equal("2021-1-5,2021-1-15,2021-10-1", Sorted(1, SortOrder.Ascending, "2021-1-15", "2021-10-1", "2021-1-5"))
        Assert.Equal("B2,b,a", Sorted(1, SortOrder.Descending, "a", "B2", "b"))
    End Sub
End Class
