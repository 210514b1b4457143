Imports System.Drawing

' The windows, driven through their own code (run under xvfb).
Public Class WindowsTests

    Public Sub New()
        TestEnv.Reset()
    End Sub

    <Fact>
    Public Sub LogsFormShowsTheLinesOfEachLogFile()
        Dim P As String = ConfPath
        File.WriteAllLines(Path.Combine(P, "SpdLine.log"), {"10:00 12000/3000"})
        File.WriteAllLines(Path.Combine(P, "Debug.log"), {"lim1", "lim2"})
        File.WriteAllLines(Path.Combine(P, "SpdDirect.log"), {"prog"})
        File.WriteAllLines(Path.Combine(P, "SpdDirectSVC.log"), {"svc1", "", "svc2"})
        Dim F As New LogsForm
        F.Show()
        Assert.Equal({"10:00 12000/3000"}, F.SpdList.Items.Cast(Of String).ToArray)
        Assert.Equal({"lim1", "lim2"}, F.Log1.Lines)
        Assert.Equal({"prog"}, F.Log2.Lines)
        Assert.Equal({"svc1", "", "svc2"}, F.Log3.Lines)
        F.Close()
    End Sub

    <Fact>
    Public Sub InformerFoldStateIsWhatInfoStateShowKeeps()
        Dim F As New InfoForm
        F.Show()
        Dim WasOpen As Boolean = F.GroupBox2.Height > 50
        F.GroupBox2_DoubleClick(F, Nothing)
        Assert.Equal(Not WasOpen, ConstMod.InfoStateShow(1))
        Assert.Equal(ConstMod.InfoStateShow(1), F.GroupBox2.Height > 50)
        F.GroupBox2_DoubleClick(F, Nothing)
        Assert.Equal(WasOpen, ConstMod.InfoStateShow(1))
        Assert.Equal(WasOpen, F.GroupBox2.Height > 50)
        F.Close()
    End Sub

    <Fact>
    Public Sub WizardValuesReachTheSavedSettings()
        Dim W As New Wiz
        W.Show()
        W.SrvText.Text = "127.0.0.1"
        W.SrvLogin.Text = "apiuser"
        W.PassText.Text = "secret"
        W.Button1.PerformClick()
        Assert.Equal(DialogResult.OK, W.DialogResult)
        ConstMod.SrvIp = "" : ConstMod.APILogin = "" : ConstMod.APIPass = ""
        Assert.True(Sys.ReadCFG())
        Assert.Equal("127.0.0.1", ConstMod.SrvIp)
        Assert.Equal("apiuser", ConstMod.APILogin)
        Assert.Equal("secret", ConstMod.APIPass)
    End Sub

    ' The agent's defaults ("Настройки агента" in the agent designer) keep what was typed through a
    ' resize and are stored on OK.
    <Fact>
    Public Sub AgentDefaultsTypedAreStored()
        Dim D As AgentDesigner = Global.IxsaVik.My.MyProject.Forms.AgentDesigner
        D.Show()
        Answer(Sub(f)
                   Dim C As AgentConf = CType(f, AgentConf)
                   C.IP_TI.Text = "10.0.0.5" : C.DisableUSRConf.Checked = True
                   C.PerformLayout()
                   C.Button1.PerformClick()
               End Sub)
        D.Button2.PerformClick()
        Assert.Equal("10.0.0.5", ConstMod.DefAgentSrvIP)
        Assert.True(ConstMod.DisableAgentUSRConf)
    End Sub

    <Fact>
    Public Sub CheckImageLoadsAnExistingPictureAndLeavesTheBoxEmptyForAMissingFile()
        Dim P As String = ConfPath
        Dim Pic As String = Path.Combine(P, "CardImg.dat")
        Using B As New Bitmap(7, 5)
            B.Save(Pic, Imaging.ImageFormat.Png)
        End Using
        Dim Box As New PictureBox, D As New AgentDesigner
        D.CheckImage(Pic, Box, False)
        Assert.Equal(New Size(7, 5), Box.Image.Size)
        Box.Image = Nothing
        D.CheckImage(Path.Combine(P, "none.dat"), Box, False)
        Assert.Null(Box.Image)
    End Sub

    ' Notes as AddNote writes them (PrintLine), one edited twice and then deleted in the notes
    ' window: the other client's note and the edited text keep their Cyrillic in Notes.log.
    <Fact>
    Public Sub NotesKeepTheirCyrillicThroughEditAndDelete()
        Dim Log As String = Path.Combine(ConfPath, "Notes.log")
        Layout.AddNote({"Ivanov"}, "Звонить после 18")
        Layout.AddNote({"Petrova"}, "Долг 200 руб.")
        Dim F As Prim = Global.IxsaVik.My.MyProject.Forms.Prim
        F.Show()
        F.Log1.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(1).Text = "Ivanov").Selected = True
        For Each Text As String In {"Звонить после 19", "Звонить после 20"}
            Answer(Sub(b)
                       b.Controls.OfType(Of TextBox).Single.Text = Text
                       b.Controls.OfType(Of Button).First(Function(x) x.Text = "OK").PerformClick()
                   End Sub)
            F.ИзменитьToolStripMenuItem.PerformClick()
        Next
        Dim Lines() As String = File.ReadAllLines(Log)
        Assert.Contains("||(изм. ", Lines(0))
        Assert.EndsWith(")   Звонить после 20", Lines(0))
        Assert.EndsWith("||Долг 200 руб.", Lines(1))
        Answer(Sub(m) m.DialogResult = DialogResult.Yes)
        F.УдалитьToolStripMenuItem.PerformClick()
        Assert.Equal({"", Lines(1)}, File.ReadAllLines(Log))
        F.Close()
    End Sub
End Class
