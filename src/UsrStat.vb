Imports System.Xml

''' <summary>
''' The client card that UsersCFG.ShowUsrStat fills: TabControl1.Tag is the client's index in
''' Users, each attribute box's Tag the value loaded from the server, and under TI1 Me.Tag the
''' attribute definitions (APIGetListXML 17). Save writes back only the boxes that were edited.
''' </summary>
Public Class UsrStat

    ''' <summary>
    ''' Server names of the advanced attributes, in the order of Boxes; ShowUsrStat matches the
    ''' same names ignoring case.
    ''' </summary>
    Private ReadOnly AttrNames() As String = {"Ф.И.О.", "Организация", "Договор", "Почтовый адрес", "Паспортные данные", "Банковские реквизиты", "ICQ", "Подразделение", "Panda Gate Antivirus", "Kaspersky Gate Antivirus"}

    Private Function Boxes() As TextBox()
        Return New TextBox() {FIO, ORG, DOG, ADR, PAS, REK, ICQ, POD, PAN, KAS}
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Save()
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' TI1 writes each changed attribute by the id its definition carries in Me.Tag, and the note
    ''' as attribute 1. TI2 sends one UserList item by the client's GUID with the note and the
    ''' changed attributes.
    ''' </summary>
    Public Sub Save()
        On Error Resume Next
        Dim I As Integer = TabControl1.Tag
        Dim B() As TextBox = Boxes()
        If TI2 = False Then
            Dim Defs As New XmlDocument
            Defs.XmlResolver = Nothing
            Defs.LoadXml(Me.Tag)
            For n As Integer = 0 To B.Length - 1
                If B(n).Text <> B(n).Tag Then
                    For Each node As XmlNode In Defs.SelectNodes("//*[@DisplayName]")
                        If node.Attributes.GetNamedItem("DisplayName").Value.ToUpper = AttrNames(n).ToUpper Then
                            Srv.APISetAttr(3, Users(I).ClientName, CInt(node.Attributes.GetNamedItem("ID").Value), B(n).Text, True)
                        End If
                    Next
                End If
            Next
            If PrimText.Text <> Users(I).Prim Then Srv.APISetAttr(3, Users(I).ClientName, 1, PrimText.Text, True)
        Else
            Dim UserList As New System.Text.StringBuilder("")
            Dim writer As XmlWriter = XmlWriter.Create(UserList)
            writer.WriteStartDocument()
            writer.WriteStartElement("UserList")
            writer.WriteStartElement("UserItem")
            writer.WriteAttributeString("GUID", Users(I).GUID)
            If PrimText.Text <> Users(I).Prim Then writer.WriteAttributeString("Note", PrimText.Text)
            writer.WriteStartElement("AdvAttrList")
            For n As Integer = 0 To B.Length - 1
                If B(n).Text <> B(n).Tag Then
                    writer.WriteStartElement("UserAttrItem")
                    writer.WriteAttributeString("DisplayName", AttrNames(n))
                    writer.WriteString(B(n).Text)
                    writer.WriteEndElement()
                End If
            Next
            writer.WriteEndDocument()
            writer.Flush()
            Srv.UpdateList(3, UserList.ToString)
        End If
        Users(I).Prim = PrimText.Text
        For Each Box As TextBox In B
            Box.Tag = Box.Text
        Next
        Srv.APISaveUserConfig()
    End Sub

    ''' <summary>
    ''' The default instance is reused for the next client: ShowUsrStat fills only the attributes
    ''' the server returns and appends the client's name to the title, so both start clean.
    ''' </summary>
    Private Sub UsrStat_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        For Each Box As TextBox In Boxes()
            Box.Text = ""
            Box.Tag = Nothing
        Next
        Me.Text = "Статистика"
    End Sub
End Class
