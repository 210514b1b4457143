' Fetches one user's network-activity list as XML from Srv, by login or, when TI2 is set, by the
' user's GUID. Each /NetStatList/NetStat node becomes a peer address, Rx/Tx byte counts, a
' last-active time and Rx/Tx costs. showNetStat fills the USRLog list and shows it modally,
' GetNetStat sends the same fields as pipe-delimited text over TCP_Thread, and Resolve turns _p1
' into a host name. The meaning of _p1 depends on the method: a login, a session index into Users,
' or a host.
Imports System.Windows.Forms
Imports System.Text

Public Class NetStat
    Private _p1 As Object
    Private TCP_Thread
    ''' <summary>
    ''' TCP_ThreadNum is used only by GetNetStat, which calls SendToTCPStream on it.
    ''' </summary>
    Public Sub New(ByVal p1 As Object, Optional ByVal TCP_ThreadNum As Object = Nothing)
        TCP_Thread = TCP_ThreadNum
        _p1 = p1
    End Sub

    <STAThread()> Public Sub showNetStat()
        ' With On Error Resume Next, a failing step, such as a missing attribute, is skipped and
        ' execution goes on with the next line.
        On Error Resume Next
        Dim _login As String
        Dim xml As String
        Dim i As Integer
        Dim nodes As Xml.XmlNodeList
        Dim x As Xml.XmlDocument
        Dim str() As String

        _login = _p1
        ' The index is looked up before the login is checked, and it is used only on the TI2
        ' branch.
        Dim Userindex As Integer = FindUserIndex(_login)
        If IsNothing(_login) Then
            Exit Sub
        ElseIf _login = "" Then
            Exit Sub
        End If

        USRLog.Text = "Сетевая активность - " & _login

        ' Отрисовываем Net STAT
        If Not TI2 Then
            xml = Srv.APIGetNetStat(3, _login)
        Else
            xml = Srv.getnetstat(3, Users(Userindex).GUID, Nothing, Nothing, Nothing)
        End If

        i = 0
        x = New Xml.XmlDocument
        x.LoadXml(xml)
        nodes = x.SelectNodes("/NetStatList/NetStat")
        ' The array is sized to the node count so that AddRange gets one item per node. With zero
        ' nodes this gives an empty array.
        Dim item(nodes.Count - 1) As ListViewItem
        Dim ent As Object
        For Each ent In nodes
            str = New String() {"", "", "", ""}

            Dim ip As String
            Dim port As String
            Dim lA As Date
            Dim rx As String
            Dim tx As String

            ip = ent.Attributes("PeerIP").Value
            port = ""
            ' PeerPort is optional: with port 80 the text becomes "IP:80", and without it the text
            ' is the IP alone.
            If Not IsNothing(ent.Attributes("PeerPort")) Then
                port = ":" & ent.Attributes("PeerPort").Value
            End If
            ip = ip & port

            item(i) = New ListViewItem(ip)
            item(i).Name = ip

            rx = ent.Attributes("RxBytes").Value
            tx = ent.Attributes("TxBytes").Value
            str(1) = rx & " / " & tx
            lA = ent.Attributes("LastActive").Value
            str(2) = lA

            Dim str_tmp_rx As String = ""
            If Not IsNothing(ent.Attributes("RxCost")) Then
                str_tmp_rx = ent.Attributes("RxCost").Value
            End If

            Dim str_tmp_tx As String = ""
            If Not IsNothing(ent.Attributes("TxCost")) Then
                str_tmp_tx = ent.Attributes("TxCost").Value
            End If

            str(3) = str_tmp_rx & " / " & str_tmp_tx

            ' Adding four subitems after the item's own text gives the columns address, blank,
            ' bytes, time and cost.
            item(i).SubItems.AddRange(str)
            i = i + 1
            ' Yielding every 100 rows keeps the UI responsive while long lists are built.
            If i Mod 100 = 0 Then Application.DoEvents()
        Next
        USRLog.UsrStat.Items.AddRange(item)
        USRLog.UsrStat.EndUpdate()
        USRLog.Timer1.Enabled = True

        USRLog.ShowDialog()
    End Sub

    Public Sub GetNetStat()
        On Error Resume Next
        Dim _login As String
        Dim xml As String
        Dim nodes As Xml.XmlNodeList
        Dim x As Xml.XmlDocument
        Dim sArr(,) As String
        Dim sStr As StringBuilder

        ' In this method, _p1 holds a session index into Users.
        Dim TCPSession As Integer = CInt(_p1)

        _login = Users(TCPSession).ClientName

        ' Отрисовываем Net STAT
        If Not TI2 Then
            xml = Srv.APIGetNetStat(3, _login)
        Else
            xml = Srv.getnetstat(3, Users(TCPSession).GUID, Nothing, Nothing, Nothing)
        End If

        x = New Xml.XmlDocument
        x.LoadXml(xml)
        nodes = x.SelectNodes("/NetStatList/NetStat")
        ReDim sArr(3, nodes.Count - 1)
        sStr = New StringBuilder

        For Each ent In nodes
            Dim ip As String
            Dim port As String
            Dim lA As Date
            Dim rx As String
            Dim tx As String

            ip = ent.Attributes("PeerIP").Value
            port = ent.Attributes("PeerPort").Value
            ip = ip & ":" & port
            ' Each field goes on its own line ending in "|", so one peer takes four lines.
            sStr.AppendLine(ip & "|")
            rx = ent.Attributes("RxBytes").Value
            tx = ent.Attributes("TxBytes").Value
            ' CInt parses the counts, so "1500" and "20" become "1500 / 20|".
            sStr.AppendLine(CInt(rx) & " / " & CInt(tx) & "|")
            lA = ent.Attributes("LastActive").Value
            sStr.AppendLine(lA & "|")

            Dim strTmprx As String = ent.Attributes("RxCost").Value
            Dim strTmptx As String = ent.Attributes("TxCost").Value

            sStr.AppendLine(CInt(strTmprx) & " / " & CInt(strTmptx) & "|")
            ' The check comes after the append, so the peer that crosses 8000 characters is kept.
            If sStr.Length > 8000 Then Exit For
            Application.DoEvents()
        Next

        ' The text is framed as "NET_STAT=...//" and sent to the session's IP.
        TCP_Thread.SendToTCPStream(True, Users(TCPSession).IP, "NET_STAT=" & sStr.ToString & "//")

    End Sub

    <STAThread()> Public Sub Resolve()
        On Error Resume Next
        Dim HostInfo As Net.IPHostEntry
        ' If resolution fails, the error is skipped and HostResolved keeps its previous value.
        If TI2 Then
            HostInfo = Net.Dns.Resolve(_p1)
            HostResolved = HostInfo.HostName
        Else
            HostResolved = Srv.APIDNSResolve(_p1)
        End If
    End Sub
End Class
