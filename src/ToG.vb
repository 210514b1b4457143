Imports System.Xml

''' <summary>
''' ChangeTarif without the date: the base form fills GrpList (Tag = group name) and checks the
''' choice; Me.Tag is the client's index or "-1" as there. CheckBox1 "Не пересчитывать баланс" is
''' read by the caller into NoRecalculateCash.
''' </summary>
Public Class ToG

    Private Sub ToG_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        On Error Resume Next
        CheckBox1.Checked = NoRecalculateCash
    End Sub

    ''' <summary>
    ''' Runs after ChangeTarif's own OK handler, which checks the choice by group name. The caller
    ''' writes the Tag to the server as the group id, so the chosen item's name is swapped for the
    ''' group's GUID from the server's group list, as AutorizeSettings fills GroupsGUID.
    ''' </summary>
    Private Sub ToG_Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        If DialogResult <> Windows.Forms.DialogResult.OK Then Exit Sub
        Dim Item As ListViewItem = GrpList.SelectedItems(0)
        If TI2 = False Then
            For Each gi As Object In Srv.ApiGetBillProp(2, "")
                If gi(0) = Item.Text Then Item.Tag = gi(1)
            Next
        Else
            Dim xmldoc As New XmlDocument()
            xmldoc.XmlResolver = Nothing
            xmldoc.LoadXml(Srv.GetList(2, Nothing, Nothing, 5))
            For Each ni As XmlNode In xmldoc.SelectNodes("/UserGroupList/UserGroupItem")
                If ni.Attributes.GetNamedItem("DisplayName").Value = Item.Text Then Item.Tag = ni.Attributes.GetNamedItem("GUID").Value
            Next
        End If
    End Sub
End Class
