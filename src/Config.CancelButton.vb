' Closes the Config form when Button2 is clicked, after setting NeedMTReconnect to False.
Imports System.IO.Ports
Partial Public Class Config
    Inherits System.Windows.Forms.Form

#Region "Events"
#Region "Button Events"

    'Close Form
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Set before Close, so the flag already reads False while the form closes.
        Me.NeedMTReconnect = False
        Me.Close()
    End Sub

#End Region

#End Region
End Class
