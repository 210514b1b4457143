' Backs a dialog for creating or editing one client account, keeping the user's name in the form's
' Tag from opening until it closes. Each time the form is shown, it loads the group combo box and
' a parallel GUID array from the server, either as an attribute array or as XML depending on TI2,
' and in create mode clears the fields. GetInfo fills the fields from server attributes or from
' the cached Users list and turns placeholder values back into blanks. The OK button writes the
' fields back with placeholders restored, optionally adds a local Windows account with dial-in
' rights, moves the user to the selected group if it changed, saves the configuration and
' refreshes the user list. There is also an ARP lookup that fills the MAC field from the first IP,
' and a button that copies the account details to the clipboard.
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Xml

Public Class AutorizeSettings
    ''' <summary>
    ''' Sends an ARP request for DestIP and fills pMacAddr with the hardware address; on return
    ''' PhyAddrLen holds the number of bytes written.
    ''' </summary>
    <DllImport("iphlpapi.dll")> _
   Public Shared Function SendARP(ByVal DestIP As Integer, _
         ByVal SrcIP As Integer, _
         <Out()> ByVal pMacAddr() As Byte, _
         ByRef PhyAddrLen As Integer) As Integer
    End Function

    ''' <summary>
    ''' Turns a dotted IPv4 string into the integer form that SendARP takes as DestIP.
    ''' </summary>
    <DllImport("Ws2_32.dll")> _
                Public Shared Function inet_addr(ByVal ipAddress As String) As Integer
    End Function


    ''' <summary>
    ''' Runs parallel to GroupsBox.Items: the group at combo index i has its GUID at GroupsGUID(i).
    ''' It is rebuilt every time the form becomes visible, so both must be refilled together.
    ''' </summary>
    Private GroupsGUID() As String
    ''' <summary>
    ''' Closes with a Cancel result and sends nothing to the server.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = vbCancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves in several phases. The first Try creates the user (create mode only) and writes all
    ''' attributes; any exception there shows the message and closes the form, skipping the group
    ''' move, the config save and the refresh. The later phases swallow their own errors.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            If Me.Text.ToUpper.Contains("СОЗД") Then   'Создание нового пользователя
                ' Only IP1 is checked for clashes, and only when it is longer than 5 characters;
                ' it is compared after trimming spaces against every cached user's IP.
                If IP1Text.Text.Length > 5 Then
                    If Not IsNothing(Users) Then
                        For Each ClientInfo As ClientInfo In Users
                            If Not IsNothing(ClientInfo.IP) Then
                                If ClientInfo.IP = IP1Text.Text.Trim(" ") Then
                                    MsgBox("IP-адрес: " & ClientInfo.IP & " занят клиентом " & ClientInfo.ClientName, MsgBoxStyle.Exclamation)
                                    Exit Sub
                                End If
                            End If
                        Next
                    End If
                End If
                ' FindStringExact returns -1 when the typed group text matches no item, so
                ' GroupsGUID(-1) throws and the Catch below closes the form.
                Dim PosIndex As Integer = Me.GroupsBox.FindStringExact(Me.GroupsBox.Text)
                Dim GrGUID As String = Me.GroupsGUID(PosIndex)
                Dim GrName As String = Me.GroupsBox.Text
                ' With TI2 False the user is created from name and group alone, and the other
                ' attributes are filled by the shared update step further down. Otherwise a
                ' complete UserItem is inserted as XML.
                If TI2 = False Then
                    Srv.APIAddUser("", Me.NameText.Text, GrGUID)
                Else
                    Dim sb As New Text.StringBuilder("")
                    Dim xmlwriter As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(sb)
                    xmlwriter.WriteStartDocument()
                    xmlwriter.WriteStartElement("UserList")
                    xmlwriter.WriteStartElement("UserItem")
                    xmlwriter.WriteStartAttribute("DisplayName")
                    xmlwriter.WriteValue(Me.NameText.Text)
                    xmlwriter.WriteEndAttribute()
                    ' Short or blank fields are replaced with placeholders: a MAC under 12
                    ' characters becomes twelve zeros, and an IP under 4 characters becomes
                    ' 0.0.0.0. GetInfo turns these back into blanks when loading.
                    If Me.MacText.Text.Length < 12 Then Me.MacText.Text = "000000000000"
                    If Me.IP1Text.Text.Length < 4 Then Me.IP1Text.Text = "0.0.0.0"
                    If Me.IP2Text.Text.Length < 4 Then Me.IP2Text.Text = "0.0.0.0"
                    GrGUID = Me.GroupsGUID(PosIndex)
                    GrName = Me.GroupsBox.Text

                    xmlwriter.WriteStartAttribute("LogonName")
                    xmlwriter.WriteValue(Me.LoginText.Text)
                    xmlwriter.WriteEndAttribute()

                    xmlwriter.WriteStartAttribute("Password")
                    xmlwriter.WriteValue(Me.PassText.Text)
                    xmlwriter.WriteEndAttribute()

                    xmlwriter.WriteStartAttribute("Group")
                    xmlwriter.WriteValue(GrGUID)
                    xmlwriter.WriteEndAttribute()

                    xmlwriter.WriteStartAttribute("UserIPAddr")
                    xmlwriter.WriteValue(Me.IP1Text.Text)
                    xmlwriter.WriteEndAttribute()

                    xmlwriter.WriteStartAttribute("UserIPAddr2")
                    xmlwriter.WriteValue(Me.IP2Text.Text)
                    xmlwriter.WriteEndAttribute()

                    xmlwriter.WriteStartAttribute("UserMAC")
                    xmlwriter.WriteValue(Me.MacText.Text)
                    xmlwriter.WriteEndAttribute()

                    xmlwriter.WriteStartAttribute("DialInClient")
                    ' In VB, CType of a Boolean to Integer gives -1 for True and 0 for False, so
                    ' DialInClient is written as "-1" or "0".
                    xmlwriter.WriteValue(CType(Me.DialInCheck.Checked, Integer))
                    xmlwriter.WriteEndAttribute()

                    xmlwriter.WriteEndElement()
                    xmlwriter.WriteEndElement()
                    xmlwriter.WriteEndDocument()
                    xmlwriter.Flush()
                    Srv.APIInsertListXML(3, sb.ToString)

                End If
                ' Tag takes the new name so that the update and group steps below address the
                ' just-created user. In edit mode this line is skipped, so Tag must already hold
                ' the user's name.
                Me.Tag = Me.NameText.Text
                ' Adds a local Windows account only if dial-in is checked, Затык is False and a
                ' RAS password was entered. Double quotes are stripped from the name and password
                ' so that they cannot end the quoted command arguments early.
                If DialInCheck.Checked = True AndAlso Затык = False AndAlso RasPassText.Text.Length > 0 Then
                    Dim UserArg As String = Replace(CStr(Tag), """", "")
                    Dim PassArg As String = Replace(RasPassText.Text, """", "")
                    Shell("NET USER /ADD " & """" & UserArg & """" & " " & """" & PassArg & """", AppWinStyle.Hide)
                    ' Grants dial-in permission to the same account name with no callback policy.
                    Shell("netsh ras set user name =" & """" & UserArg & """" & " dialin = permit cbpolicy = none", AppWinStyle.Hide)
                End If
                BG_Worker.WriteAction(Me.NameText.Text, "Пользователь создан и помещён в группу " & GrName)
            End If
            ' Runs in both modes. In create mode with TI2 False, it fills the attributes of the
            ' user just added. With TI2 True, it sends an update for the record whose GUID is
            ' looked up from the name in Tag.
            If TI2 = False Then
                ' PropID and PropName line up by position: 5 is login, 6 password, 2 IP1, 3 IP2, 4
                ' MAC, 75 the dial-in flag and 0 the display name. GetInfo reads the same IDs,
                ' with 0 and 75 in the opposite order.
                Dim PropID() As Integer = {5, 6, 2, 3, 4, 75, 0}
                Dim PropName() As Object
                If Me.MacText.Text.Length < 12 Then
                    Me.MacText.Text = "000000000000"
                End If
                If Me.IP1Text.Text.Length < 4 Then
                    Me.IP1Text.Text = "0.0.0.0"
                End If
                If Me.IP2Text.Text.Length < 4 Then
                    Me.IP2Text.Text = "0.0.0.0"
                End If

                PropName = New Object() {Me.LoginText.Text, Me.PassText.Text, Me.IP1Text.Text, Me.IP2Text.Text, Me.MacText.Text, Me.DialInCheck.Checked, Me.NameText.Text}
                Srv.APISetAttr(3, Me.Tag, PropID, PropName, True)
                ' Sets user state 2, the same value the XML branch writes as BillState.
                Srv.APISetUserState(Me.Tag, Nothing, 2, "", "")
            Else
                Dim sb As New Text.StringBuilder("")
                Dim xmlwriter As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(sb)
                xmlwriter.WriteStartDocument()
                xmlwriter.WriteStartElement("UserList")
                xmlwriter.WriteStartElement("UserItem")
                xmlwriter.WriteStartAttribute("DisplayName")
                xmlwriter.WriteValue(Me.NameText.Text)
                xmlwriter.WriteEndAttribute()
                xmlwriter.WriteStartAttribute("GUID")
                ' The record is found by the name in Tag. In edit mode NameText is read-only, so
                ' the DisplayName written here matches that name.
                xmlwriter.WriteValue(Srv.ItemGUIDByName(3, Me.Tag))
                xmlwriter.WriteEndAttribute()

                If Me.MacText.Text.Length < 12 Then
                    Me.MacText.Text = "000000000000"
                End If
                If Me.IP1Text.Text.Length < 4 Then
                    Me.IP1Text.Text = "0.0.0.0"
                End If
                If Me.IP2Text.Text.Length < 4 Then
                    Me.IP2Text.Text = "0.0.0.0"
                End If

                ' The group is looked up again because the create branch's variables exist only
                ' inside that branch; the -1 case throws here in the same way.
                Dim PosIndex As Integer = Me.GroupsBox.FindStringExact(Me.GroupsBox.Text)
                Dim GrGUID As String = Me.GroupsGUID(PosIndex)
                Dim GrName As String = Me.GroupsBox.Text

                xmlwriter.WriteStartAttribute("LogonName")
                xmlwriter.WriteValue(Me.LoginText.Text)
                xmlwriter.WriteEndAttribute()

                xmlwriter.WriteStartAttribute("Password")
                xmlwriter.WriteValue(Me.PassText.Text)
                xmlwriter.WriteEndAttribute()

                xmlwriter.WriteStartAttribute("Group")
                xmlwriter.WriteValue(GrGUID)
                xmlwriter.WriteEndAttribute()

                xmlwriter.WriteStartAttribute("UserIPAddr")
                xmlwriter.WriteValue(Me.IP1Text.Text)
                xmlwriter.WriteEndAttribute()

                xmlwriter.WriteStartAttribute("UserIPAddr2")
                xmlwriter.WriteValue(Me.IP2Text.Text)
                xmlwriter.WriteEndAttribute()

                xmlwriter.WriteStartAttribute("UserMAC")
                xmlwriter.WriteValue(Me.MacText.Text)
                xmlwriter.WriteEndAttribute()

                xmlwriter.WriteStartAttribute("DialInClient")
                xmlwriter.WriteValue(CType(Me.DialInCheck.Checked, Integer))
                xmlwriter.WriteEndAttribute()

                xmlwriter.WriteStartAttribute("BillState")
                xmlwriter.WriteValue(2)
                xmlwriter.WriteEndAttribute()

                xmlwriter.WriteEndElement()
                xmlwriter.WriteEndElement()
                xmlwriter.WriteEndDocument()
                xmlwriter.Flush()
                Srv.APIUpdateListXML(3, sb.ToString)
            End If
            If Me.Text.ToUpper.Contains("СОЗД") Then
                MsgBox("Пользователь успешно создан!", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Me.Close()
            Exit Sub
        End Try
        Try
            ' Compares the cached user's group name with the combo text and, if they differ,
            ' writes the selected group's GUID as attribute 7. Any failure, including a -1 group
            ' index, is ignored.
            Dim ui As Integer = FindUserIndex(Me.Tag)
            If ui > -1 Then
                If Users(ui).ClientGroup <> Me.GroupsBox.Text Then
                    Dim GroupGUID As String = GroupsGUID(Me.GroupsBox.FindStringExact(Me.GroupsBox.Text))

                    Srv.APISetAttr(3, Users(ui).ClientName, 7, GroupGUID, True)
                End If
            End If
        Catch ex As Exception
        End Try
        Try
            ' Persists the server's user configuration; errors are ignored so that the dialog
            ' still closes.
            Srv.APISaveUserConfig()
        Catch ex As Exception

        End Try

        Try
            ' Closing raises FormClosing, which clears Tag, so nothing after this point reads Tag.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception

        End Try
        ' Refreshes the Users cache after the dialog has closed, so that other code sees the saved
        ' changes.
        BG_Worker.GetUsers()
    End Sub

    ''' <summary>
    ''' Builds a 7-byte buffer (VB arrays run to the given upper bound) and lets SendARP shrink
    ''' macLen to the bytes it wrote. The return code of SendARP is not checked.
    ''' </summary>
    Public Function GetMac(ByVal ipAddress As String) As String
        Try
            Dim macAddr(6) As Byte
            Dim macLen As Integer = macAddr.Length
            SendARP(inet_addr(ipAddress), 0, macAddr, macLen)
            'Синтаксис: BitConverter.ToString(массив, начиная с элемента №0 ,количество элементов)
            Dim MacString As String = BitConverter.ToString(macAddr, 0, macLen)
            Return MacString
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Return ""
        End Try
    End Function

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        If IP1Text.Text.Length > 8 Then
            MacText.Text = GetMac(IP1Text.Text)
        Else
            MsgBox("Введите IP-адрес", MsgBoxStyle.Exclamation)
            IP1Text.Select()
            IP1Text.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Copies the account details as multi-line text to the clipboard. Each line is added only when
    ''' its field is non-empty; a non-empty name is required.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error Resume Next
        If Me.NameText.Text.Length > 0 Then
            Dim str As String = "Учётные данные пользователя - " & """" & Me.NameText.Text & """" & vbNewLine
            If Me.LoginText.Text.Length > 0 Then str += "Логин:     " & Me.LoginText.Text & vbNewLine
            If Me.PassText.Text.Length > 0 Then str += "Пароль:    " & Me.PassText.Text & vbNewLine
            If GroupsBox.Text.Length > 0 Then str += "Тариф:    " & Me.GroupsBox.Text & vbNewLine
            If Me.RasPassText.Text.Length > 0 Then str += "Пароль VPN:    " & Me.RasPassText.Text & vbNewLine
            If Me.IP1Text.Text.Length > 0 Then str += "IP-адрес:  " & Me.IP1Text.Text
            ' IP2 is shown as the end of a range after IP1, separated by " - ".
            If Me.IP2Text.Text.Length > 0 Then
                str += " - " & Me.IP2Text.Text & vbNewLine
            ElseIf Mid(str, str.Length - 2, 2) = vbNewLine Then
                str += vbNewLine
            End If
            If Me.MacText.Text.Length > 0 Then str += "MAC-адрес: " & Me.MacText.Text
            Clipboard.Clear()
            Clipboard.SetText(str)
        End If
    End Sub

    ''' <summary>
    ''' Clearing Tag means whoever reopens the form must set the user name in Tag again before
    ''' showing it.
    ''' </summary>
    Private Sub AutorizeSettings_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        Me.Tag = ""
    End Sub

    ''' <summary>
    ''' VisibleChanged also fires on hiding, so the method returns at once unless the form is now
    ''' visible.
    ''' </summary>
    Private Sub AutorizeSettings_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        On Error Resume Next
        ' Filled once each time the window is shown; a resize keeps what was entered.
        If Not Me.Visible Then Exit Sub
        ' With Aero on and NoDWM False, the form background is set to black and the labels, panel
        ' and buttons take the main form's color before MakeWindowGlass is applied.
        If Sys.IsWindowsAeroEnabled And Sys.NoDWM = False Then
            Dim c As Color = MainFRM.BackColor
            Me.BackColor = Color.Black
            Label7.BackColor = c
            Label6.BackColor = c
            Label1.BackColor = c
            Panel1.BackColor = c
            Label2.BackColor = c
            Label8.BackColor = c
            Label3.BackColor = c
            Label4.BackColor = c
            Label5.BackColor = c
            HidePassCheck.BackColor = c
            DialInCheck.BackColor = c
            Button4.BackColor = c
            MakeWindowGlass(Me.Handle, 0, 0, 0, 44)
        End If
        ' Applies the stored HidePass setting and calls the click handler directly, because
        ' setting Checked in code does not raise Click.
        Me.HidePassCheck.Checked = HidePass
        Me.HidePassCheck_Click(Me, Nothing)
        ' Keeps the previous combo text so that create mode can fall back to the last-used group.
        Dim sTmp As String = Me.GroupsBox.Text
        Dim i As Integer = 0
        Me.GroupsBox.Items.Clear()
        If TI2 = False Then
            ' Each item of the returned array is read with index 0 as the display name and index 1
            ' as the GUID. UBound gives the last index, so GroupsGUID is sized exactly to the
            ' list.
            Dim gl As Object = Srv.ApiGetBillProp(2, "")
            ReDim GroupsGUID(UBound(gl))
            For Each gi As Object In gl
                Me.GroupsBox.Items.Add(gi(0))
                GroupsGUID(i) = gi(1)
                i += 1
            Next
        Else
            Dim sXML As String = Srv.GetList(2, Nothing, Nothing, 5)
            Dim xmldoc As New XmlDocument()
            ' With no resolver, LoadXml fetches no external DTDs or entities while parsing the
            ' group list.
            xmldoc.XmlResolver = Nothing
            xmldoc.LoadXml(sXML)
            Dim ui As XmlNodeList = xmldoc.SelectNodes("/UserGroupList/UserGroupItem")
            ReDim GroupsGUID(ui.Count - 1)
            For Each ni As Object In ui
                Me.GroupsBox.Items.Add(ni.Attributes.GetNamedItem("DisplayName").Value)
                GroupsGUID(i) = ni.Attributes.GetNamedItem("GUID").Value
                i += 1
            Next
        End If
        If Me.Text.ToUpper.Contains("СОЗД") Then   'Создание нового пользователя
            NameText.ReadOnly = False
            ' Because of On Error Resume Next, an empty group list makes Items(0) fail silently,
            ' and the field clearing below still runs.
            If sTmp.Length > 0 Then Me.GroupsBox.Text = sTmp Else Me.GroupsBox.Text = Me.GroupsBox.Items(0).ToString
            Me.NameText.Text = ""
            Me.GroupsBox.SelectedIndex = 0
            Me.LoginText.Text = ""
            Me.PassText.Text = ""
            Me.RasPassText.Text = ""
            Me.IP1Text.Text = ""
            Me.IP2Text.Text = ""
            Me.MacText.Text = ""
            Me.DialInCheck.Checked = False
        Else
            NameText.ReadOnly = True
            ' Only the group is chosen here; the other fields are left to GetInfo. If the user's
            ' group name is not in the list, Items(-1) fails and is skipped under On Error Resume
            ' Next.
            Dim i2 As Integer = FindUserIndex(Me.Tag)
            If i2 > -1 Then
                If IsNothing(Users(i2).ClientGroup) = False Then
                    Me.GroupsBox.Text = Me.GroupsBox.Items(Me.GroupsBox.FindStringExact(Users(i2).ClientGroup)).ToString
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both branches build a 7-element array in the same order (login, password, IP1, IP2, MAC,
    ''' name, dial-in), so the assignments below serve either source.
    ''' </summary>
    Public Sub GetInfo() 'Запрос данных
        Try
            Dim Info As Object, PropID() As Integer, i As Integer
            If TI2 = False Then
                PropID = New Integer() {5, 6, 2, 3, 4, 0, 75}
                Info = Srv.APIGetAttr(3, Tag, PropID)  'Выделяем данные по пользователю
            Else
                ReDim Info(6)
                ' If the name in Tag is not cached, the index is -1, and Users(-1) throws into the
                ' Catch, which closes the form.
                i = TICore.FindUserIndex(Tag)
                Info(0) = Users(i).LogonName
                Info(1) = Users(i).Password
                Info(2) = Users(i).IP1
                Info(3) = Users(i).IP2
                Info(4) = Users(i).Mac
                Info(5) = Users(i).ClientName
                Info(6) = Users(i).IsDialIn
            End If
            LoginText.Text = Info(0)
            PassText.Text = Info(1)
            IP1Text.Text = Info(2)
            IP2Text.Text = Info(3)
            MacText.Text = Info(4)
            NameText.Text = Info(5)
            DialInCheck.Checked = Info(6)
            If MacText.Text = "000000000000" Then MacText.Text = ""
            If IP1Text.Text = "0.0.0.0" Then IP1Text.Text = ""
            If IP2Text.Text = "0.0.0.0" Then IP2Text.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Me.Close()
        End Try
    End Sub

    Private Sub AutorizeSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub HidePassCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HidePassCheck.CheckedChanged

    End Sub

    ''' <summary>
    ''' Stores the choice in the shared HidePass setting. "*" masks both password boxes, while
    ''' vbNullChar shows their text in plain.
    ''' </summary>
    Private Sub HidePassCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HidePassCheck.Click
        On Error Resume Next
        HidePass = Me.HidePassCheck.Checked
        If HidePass Then
            PassText.PasswordChar = "*"
            RasPassText.PasswordChar = "*"
        Else
            PassText.PasswordChar = vbNullChar
            RasPassText.PasswordChar = vbNullChar
        End If
    End Sub

    Private Sub DialInCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DialInCheck.CheckedChanged

    End Sub

    ''' <summary>
    ''' Any non-empty RAS password is wiped whenever Затычка("", False) returns True. The Windows
    ''' account step at save needs a non-empty RasPassText, so that step then does not run.
    ''' </summary>
    Private Sub RasPassText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RasPassText.TextChanged
        If RasPassText.Text <> "" Then
            If Затычка("", False) Then RasPassText.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Requires at least 8 characters in IP1, and treats a result of 10 characters or fewer as a
    ''' failed lookup. A normal six-byte result is 17 characters long.
    ''' </summary>
    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error Resume Next
        If IP1Text.Text.Length > 7 Then
            Dim sTmp As String = ""
            sTmp = GetMac(IP1Text.Text)
            If sTmp.Length > 10 Then
                MacText.Text = sTmp
            Else : MsgBox("Не удалось определить MAC адрес", MsgBoxStyle.Exclamation)
            End If
        Else
            MsgBox("Введите правильный IP-адрес", MsgBoxStyle.Exclamation)
            IP1Text.Select()
        End If
    End Sub

    Private Sub NameText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NameText.TextChanged

    End Sub

    ''' <summary>
    ''' Both IP boxes pass themselves to CheckIP on every text change.
    ''' </summary>
    Private Sub IP1Text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IP1Text.TextChanged
        CheckIP(sender)
    End Sub

    Private Sub IP2Text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IP2Text.TextChanged
        CheckIP(sender)
    End Sub

    ''' <summary>
    ''' Each MAC edit is passed to CheckMAC with the text box as sender.
    ''' </summary>
    Private Sub MacText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MacText.TextChanged
        CheckMAC(sender)
    End Sub
End Class
