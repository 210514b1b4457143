Public Class SysTests

    Public Sub New()
        TestEnv.Reset()
    End Sub

    <Fact>
    Public Sub SaveThenReadKeepsLinesGroupsAndClients()
        Dim d = ConfPath
        ConstMod.SrvIp = "127.0.0.1"
        ConstMod.LinesName(1) = "Backup" : ConstMod.LinesNum = 2
        ConstMod.UseTimeRules(1) = True : ConstMod.Line24h(1, 0, 23) = "640"
        ConstMod.MonitorGroups = {"Office", "Home"}
        ConstMod.MGroupsToLines = New String(,) {{"Office", "Home"}, {"Main", "Backup"}}
        ConstMod.GroupsCash = New List(Of GroupsMoney) From {New GroupsMoney("Home", "150")}
        ConstMod.CashReportText = "Зачислено #1" & vbNewLine & "Баланс #2"
        Dim c As New ConstMod.ClientInfo
        c.ClientName = "Ivanov" : c.TopRx = 512 : c.Priority2_24h = New Single(23) {} : c.Priority2_24h(7) = 2.5
        ConstMod.LoadClientsData = {c}
        Sys.SaveCFG()
        Assert.True(File.Exists(Path.Combine(d, "Conf.Time")))

        ConstMod.LinesName(1) = "" : ConstMod.UseTimeRules(1) = False : ConstMod.Line24h(1, 0, 23) = ""
        ConstMod.MonitorGroups = Nothing : ConstMod.MGroupsToLines = Nothing : ConstMod.GroupsCash.Clear()
        ConstMod.CashReportText = "" : ConstMod.LoadClientsData = Nothing
        Assert.True(Sys.ReadCFG())
        Assert.Equal("Backup", ConstMod.LinesName(1))
        Assert.True(ConstMod.UseTimeRules(1))
        Assert.Equal("640", ConstMod.Line24h(1, 0, 23))
        Assert.Equal({"Office", "Home"}, ConstMod.MonitorGroups)
        Assert.Equal("Backup", ConstMod.MGroupsToLines(1, 1))
        Assert.Equal("150", ConstMod.GroupsCash(Sys.FindGroupINDinMoney("HOME")).Cost)
        Assert.Equal("Зачислено #1" & vbNewLine & "Баланс #2", ConstMod.CashReportText)
        Dim r = Assert.Single(ConstMod.LoadClientsData)
        Assert.Equal("Ivanov", r.ClientName)
        Assert.Equal(512, r.TopRx)
        Assert.Equal(1.0F, r.Priority) ' a priority of 0 is read as 1
        Assert.Equal(2.5F, r.Priority2_24h(7))
    End Sub

    <Fact>
    Public Sub ReadAnswersFalseWithoutAFile()
        Assert.False(Sys.ReadCFG())
    End Sub

    <Fact>
    Public Sub ReadAnswersFalseForAShortServerName()
        ConstMod.SrvIp = "ab"
        Sys.SaveCFG()
        ConstMod.SrvIp = "127.0.0.1"
        Assert.False(Sys.ReadCFG())
        Assert.Equal("ab", ConstMod.SrvIp)
    End Sub

    ' The old SpdDirect.conf as the Windows program wrote it, in code page 1251.
    <Fact>
    Public Sub OldConfIsReadAndSavedAsXml()
        Dim d = ConfPath
        Dim f(123) As String
        For i = 0 To 123 : f(i) = "0" : Next
        f(4) = "127.0.0.1" : f(9) = "100" : f(93) = "" : f(97) = "" : f(119) = "Arial" : f(120) = "9" : f(123) = "admin"
        File.WriteAllText(Path.Combine(d, "SpdDirect.conf"), "b=15" & vbNewLine & Join(f, "||") & vbNewLine &
                          "Офис||Гости" & vbNewLine & "Petrov||256||128||0||0||0||0||0||0||0||0" & vbNewLine, Text.Encoding.GetEncoding(1251))
        ConstMod.SrvIp = "" : ConstMod.LoadClientsData = Nothing
        Assert.True(Sys.ReadCFG())
        Assert.True(File.Exists(Path.Combine(d, "SpdDirect.xml")))

        ConstMod.SrvIp = "" : ConstMod.APILogin = "" : ConstMod.LoadClientsData = Nothing
        File.Delete(Path.Combine(d, "SpdDirect.conf"))
        Assert.True(Sys.ReadCFG())
        Assert.Equal("127.0.0.1", ConstMod.SrvIp)
        Assert.Equal("admin", ConstMod.APILogin)
        Assert.Equal(500, ConstMod.RefreshTime) ' clamped
        Assert.Equal(256, ConstMod.LoadClientsData.Single.TopRx)
        Assert.Equal({"Офис", "Гости"}, ConstMod.MonitorGroups)
    End Sub

    <Fact>
    Public Sub BetaTesterCopyWritesNothing()
        Dim d = ConfPath
        ConstMod.BetaTester = True
        Sys.SaveCFG()
        Assert.False(File.Exists(Path.Combine(d, "SpdDirect.xml")))
    End Sub

    <Fact>
    Public Sub LicenceGateRefusesWhileUnlicensed()
        Assert.True(ConstMod.Затык)
        Assert.True(Sys.Затычка("", False))
    End Sub
End Class
