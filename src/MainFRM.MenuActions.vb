' Handlers behind the main form's menus, context menus, status strip and toolbar that act on
' subscribers in the UsrList view. Most handlers are late-bound: they read the subscriber or group
' name from the clicked item's text or from its owner items' text, then pass an array of names to
' SetUsrLimits or SetUsrStates, or call Srv to read or write attributes. Selection handlers first
' clear the selection in UsrList and then select the target rows, so those helpers see only the
' intended subscribers. Many handlers use On Error Resume Next, so a failing step is skipped
' silently and the rest still runs.
Imports System.Data.SqlClient
Imports Microsoft.SqlServer.Server
Imports System.Resources

Partial Public Class MainFRM
    Inherits System.Windows.Forms.Form

#Region " Функции программы "
#Region "Авторизация"
    ''' <summary>
    ''' Builds a text block for the subscriber named two owner levels above the clicked item. The
    ''' five values from Srv.APIGetAttr are read by position 0 to 4, and each empty one is left out.
    ''' The result goes to the clipboard, and any exception is shown in a message box instead.
    ''' </summary>
    Public Sub STB(ByVal sender As Object, ByVal e As EventArgs)
        ' показываем данные авторизации пользователя
        Try
            Dim KeyConf() As Integer = New Integer(0 To 4) {5, 6, 2, 3, 4}
            Dim UserID As Object
            UserID = Srv.APIGetAttr(3, sender.owneritem.owneritem.Text, KeyConf)
            Dim o As String = "Данные авторизации пользователя '" & sender.owneritem.owneritem.text & "'" & vbNewLine

            If UserID(0).Length > 0 Then o &= "Логин:       " & UserID(0) & vbNewLine
            If UserID(1).Length > 0 Then o &= "Пароль:      " & UserID(1) & vbNewLine
            If UserID(2).Length > 0 Then o &= "IP-адрес:    " & UserID(2)
            If UserID(3).Length > 0 And UserID(3).ToString <> "0.0.0.0" Then
                o &= " - " & UserID(3) & vbNewLine
            Else
                o &= vbNewLine
            End If
            If UserID(4).Length > 0 Then o &= "MAC-адрес:   " & UserID(4) & vbNewLine

            Clipboard.SetText(o)
            MsgBox("Данные скопированы!", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
#End Region
#Region " СБРОС ПАРОЛЯ "
    Public Sub Dpass(ByVal sender As Object, ByVal e As EventArgs)
        'сбрасываем пароль
        Try
            ' Writes one value into one attribute of the subscriber named two owner levels up; the
            ' message repeats the same literal that is written.
            Dim KeyConf() As Integer = New Integer(0) {6}
            Dim ValConf() As String = New String(0) {"123qwe"}
            Srv.APISetAttr(3, sender.owneritem.owneritem.Text, KeyConf, ValConf, True)
            MsgBox("Пароль сброшен!" & vbNewLine & "Новый пароль: " & Chr(34) & "123qwe" & Chr(34), MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
#End Region
#Region " Выбор абонентов "
    ''' <summary>
    ''' Runs the search menu handler directly, passing the form as sender and no event arguments.
    ''' </summary>
    Public Sub FindUsrMenu()
        НайтиToolStripMenuItem_Click(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Selects every subscriber whose ClientGroup equals the parent item's text and passes their
    ''' names to SetUsrLimits. If nothing matches, the array stays {""}, so SetUsrLimits receives a
    ''' single empty name.
    ''' </summary>
    Public Sub SelALL(ByVal sender As Object, ByVal e As EventArgs)
        ' выделение всех абонентов
        On Error Resume Next
        Dim i As Integer
        For i = 0 To Users.Length - 1
            Me.UsrList.Items(i).Selected = False
        Next
        Dim Selected() As String = {""}
        Dim cnt As Integer = 0
        For i = 0 To Users.Length - 1
            If Users(i).ClientGroup = sender.owneritem.text Then
                Me.UsrList.Items(Users(i).ClientName).Selected = True
                ' The array grows by one per match: after two matches cnt has gone 0 then 1, and
                ' Selected holds two names.
                ReDim Preserve Selected(cnt)
                Selected(cnt) = Users(i).ClientName
                cnt += 1
            End If
        Next
        SetUsrLimits(Selected)
    End Sub

    ''' <summary>
    ''' Same as SelALL, except that the group name is the clicked item's own text rather than its
    ''' parent's text.
    ''' </summary>
    Public Sub SelALL2(ByVal sender As Object, ByVal e As EventArgs)
        ' выделение всех абонентов
        On Error Resume Next
        Dim i As Integer
        For i = 0 To Users.Length - 1
            Me.UsrList.Items(i).Selected = False
        Next
        Dim Selected() As String = {""}
        Dim cnt As Integer = 0
        For i = 0 To Users.Length - 1
            If Users(i).ClientGroup = sender.text Then
                Me.UsrList.Items(Users(i).ClientName).Selected = True
                ReDim Preserve Selected(cnt)
                Selected(cnt) = Users(i).ClientName
                cnt += 1
            End If
        Next
        SetUsrLimits(Selected)
    End Sub

    ''' <summary>
    ''' Does nothing when the menu closes.
    ''' </summary>
    Private Sub ContextMenuStrip3_Closed(ByVal sender As Object, ByVal e As ToolStripDropDownClosedEventArgs) Handles ContextMenuStrip3.Closed
        On Error Resume Next
        Exit Sub
    End Sub

    ''' <summary>
    ''' "Лимиты всем" treats every item except the last two as a subscriber name. It selects those
    ''' rows and sends the same names to SetUsrLimits.
    ''' </summary>
    Private Sub ContextMenuStrip3_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles ContextMenuStrip3.ItemClicked
        'выбор всех абонентов нажатием на пункт
        On Error Resume Next
        If e.ClickedItem.Text = "Лимиты всем" Then
            Dim i As Integer
            For i = 0 To Me.ContextMenuStrip3.Items.Count - 3
                Me.UsrList.Items(Me.ContextMenuStrip3.Items(i).Text).Selected = True
            Next
            Me.UsrList.Select()
            ' The VB upper bound Count-3 gives Count-2 slots. With 5 items, for example, indices 0
            ' to 2 hold three names.
            Dim m_Selected(Me.ContextMenuStrip3.Items.Count - 3) As String
            For i = 0 To Me.ContextMenuStrip3.Items.Count - 3
                m_Selected(i) = Me.ContextMenuStrip3.Items(i).Text
            Next
            SetUsrLimits(m_Selected)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' If the clicked text is not a known subscriber (FindUserIndex returns -1), the parent item's
    ''' text is used as the name and the list selection is left unchanged. Otherwise only that
    ''' subscriber's row is selected.
    ''' </summary>
    Public Sub EditUsrMenu(ByVal sender As Object, ByVal e As EventArgs)
        ' выделение нужного пункта в контекстном меню
        On Error Resume Next
        If FindUserIndex(sender.text) = -1 Then
            Dim m_Selected() As String = {sender.owneritem.text}
            SetUsrLimits(m_Selected)
        Else
            Dim i As Integer
            For i = 0 To UsrList.Items.Count - 1
                Me.UsrList.Items(i).Selected = False
            Next
            Me.UsrList.Items.Item(sender.text).Selected = True
            Dim m_Selected() As String = {sender.text}
            SetUsrLimits(m_Selected)
        End If
        Me.UsrList.Select()
    End Sub


    ''' <summary>
    ''' Creates a NetStat for the subscriber named by the parent item and runs showNetStat on a new
    ''' thread, so the form keeps responding. The thread is started but not awaited.
    ''' </summary>
    Private Sub ToolStripMenuItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        'SHOW USER NETSTAT
        On Error Resume Next
        Dim instanse As NetStat
        instanse = New NetStat(sender.owneritem.text, Nothing)
        Dim thdStart As Threading.ThreadStart = AddressOf instanse.showNetStat
        Dim thd As Threading.Thread = New Threading.Thread(thdStart)
        thd.Start()
    End Sub

    ''' <summary>
    ''' Scans the list, deselecting every row and keeping the index of the last row whose text
    ''' matches the parent item's name. A found row is selected, focused and scrolled into view.
    ''' </summary>
    Private Sub ToolStripMenuSelectUsr(ByVal sender As Object, ByVal e As System.EventArgs)
        'ВЫДЕЛЕНИЕ НУЖНОГО АБОНЕНТА В СПИСКЕ
        On Error Resume Next
        Dim gotUser As Integer = -1
        Dim i As Integer
        For i = 0 To UsrList.Items.Count - 1
            Me.UsrList.Items(i).Selected = False
            If Me.UsrList.Items.Item(i).Text = sender.owneritem.text Then gotUser = i
        Next
        If gotUser > -1 Then
            Me.UsrList.Items.Item(gotUser).Selected = True
            Me.UsrList.Items.Item(gotUser).Focused = True
            Me.UsrList.Items.Item(gotUser).EnsureVisible()
        Else
            ' When no row exists, a row is added from the Users entry. Its group is created first
            ' if needed, keyed and captioned by ClientGroup, and the new row is placed in it with
            ' image index 0.
            gotUser = FindUserIndex(sender.owneritem.text)
            If IsNothing(UsrList.Groups(Users(gotUser).ClientGroup)) Then
                UsrList.Groups.Add(Users(gotUser).ClientGroup, Users(gotUser).ClientGroup)
            End If
            Me.UsrList.Items.Add(Users(gotUser).ClientName, Users(gotUser).ClientName, 0)
            Dim UsrNum As Integer = UsrList.Items(Users(gotUser).ClientName).Index
            UsrList.Items(UsrNum).Group = UsrList.Groups(Users(gotUser).ClientGroup)
            UsrList.Items(UsrNum).Focused = True
            UsrList.Items(UsrNum).Selected = True
        End If
    End Sub
#End Region
#Region "Изменение настроек (лимиты, блокировка и т.д.)"
    ''' <summary>
    ''' Sends the parent item's text to SetUsrStates as a one-name array.
    ''' </summary>
    Private Sub ToolStripMenuUsrSettings(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error Resume Next
        Dim States() As String = {sender.owneritem.text}
        SetUsrStates(States)
    End Sub

    ''' <summary>
    ''' Variant of the handler above that uses the clicked item's own text.
    ''' </summary>
    Private Sub ToolStripMenuUsrSettings2(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error Resume Next
        Dim States() As String = {sender.text}
        SetUsrStates(States)
    End Sub

    ''' <summary>
    ''' While ConnectState is below ConnState.Ok, the whole menu is disabled and no item states
    ''' change. Otherwise the items depend on whether any subscriber row is selected.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opened(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenuStrip1.Opened
        ' управление доступностью пунктов меню в зависимости от выделенных объектов и настроек
        On Error Resume Next
        If ConnectState < ConnState.Ok Then Me.ContextMenuStrip1.Enabled = False : Exit Sub
        Me.ContextMenuStrip1.Enabled = True
        If UsrList.SelectedItems.Count = 0 Then
            Me.ЛимитыToolStripMenuItem.Enabled = False
            Me.СтатистикаToolStripMenuItem.Enabled = False
            Me.УстановкиToolStripMenuItem.Enabled = False
            Me.БалансToolStripMenuItem.Enabled = False
            Me.ПереместитьГруппуToolStripMenuItem.Enabled = False
            Me.СетАктивностьToolStripMenuItem.Enabled = False
            Me.ПереместитьГруппуToolStripMenuItem.Enabled = False
            Me.СообщениеToolStripMenuItem.Enabled = False
            Me.ПользовательToolStripMenuItem.Enabled = False
            Me.УдалитьToolStripMenuItem.Enabled = False
            Me.ДополнительноToolStripMenuItem.Enabled = False
        Else
            ЛимитыToolStripMenuItem.Enabled = True
            СетАктивностьToolStripMenuItem.Enabled = True
            УстановкиToolStripMenuItem.Enabled = True
            СтатистикаToolStripMenuItem.Enabled = True
            ПереместитьГруппуToolStripMenuItem.Enabled = True
            СообщениеToolStripMenuItem.Enabled = True
            ПользовательToolStripMenuItem.Enabled = True
            УчётныеДанныеToolStripMenuItem.Enabled = True
            НовыйКлиентToolStripMenuItem.Enabled = True
            КопироватьДанныеToolStripMenuItem.Enabled = True
            СброситьПарольToolStripMenuItem.Enabled = True
            ДополнительноToolStripMenuItem.Enabled = True
            БалансToolStripMenuItem.Enabled = True
            УдалитьToolStripMenuItem.Enabled = True
            ПереместитьГруппуToolStripMenuItem.Enabled = True
        End If
    End Sub

    Private Sub ToolStripDropDownButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton1.Click
        ToolStripDropDownButton1.ShowDropDown()
    End Sub

    Private Sub СкрыватьОстановленныхToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles СкрыватьОстановленныхToolStripMenuItem.Click
        ' Flips the flag and saves the configuration at once through SaveCFG(False).
        HideStopedUsers = Not HideStopedUsers
        SaveCFG(False)
    End Sub

    Private Sub ЛегендаToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ЛегендаToolStripMenuItem.Click
        ' отображение формы со сведениями о состояниях объектов
        On Error Resume Next
        ' Shown before positioning so that Width and Height are the form's real size. It is then
        ' centred in the working area with integer division: a width of 1920 and a form 400 wide
        ' give Left = 760.
        Legend.Show()
        Legend.Left = (My.Computer.Screen.WorkingArea.Width - Legend.Width) \ 2
        Legend.Top = (My.Computer.Screen.WorkingArea.Height - Legend.Height) \ 2
        Legend.Select()
    End Sub

    Private Sub УстановкиToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles УстановкиToolStripMenuItem.Click
        On Error Resume Next
        ' Does nothing without a selection; otherwise passes the names returned by
        ' Sys.GetSelectedUsers to SetUsrStates.
        If UsrList.SelectedItems.Count = 0 Then Exit Sub
        SetUsrStates(Sys.GetSelectedUsers(UsrList))
    End Sub
#End Region
#End Region
#Region " Mouse events "
    ''' <summary>
    ''' Shows a hand cursor over these status-strip items.
    ''' </summary>
    Private Sub Status2_2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Status2_2.MouseMove
        StatusStrip1.Cursor = Cursors.Hand
    End Sub
    Private Sub Status3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Status3.MouseMove
        StatusStrip1.Cursor = Cursors.Hand
    End Sub

    Private Sub Status4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Status4.MouseMove
        StatusStrip1.Cursor = Cursors.Hand
    End Sub
    ''' <summary>
    ''' Moving over the toolbar itself restores the default cursor, while the button handlers below
    ''' set the hand cursor.
    ''' </summary>
    Private Sub ToolStrip1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStrip1.MouseMove
        ToolStrip1.Cursor = Cursors.Default
    End Sub

    Private Sub ConnectButton_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ConnectButton.MouseMove
        ToolStrip1.Cursor = Cursors.Hand
    End Sub

    Private Sub ConfigButton_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ConfigButton.MouseMove
        ToolStrip1.Cursor = Cursors.Hand
    End Sub

    Private Sub NewUsersButton_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NewUsersButton.MouseDown
        ' A right-click opens ContextMenuStrip4 at the cursor's screen position; other buttons do
        ' nothing here.
        If e.Button = Windows.Forms.MouseButtons.Right Then ContextMenuStrip4.Show(Cursor.Position)
    End Sub

    Private Sub NewUsersButton_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NewUsersButton.MouseMove
        ToolStrip1.Cursor = Cursors.Hand
    End Sub

    Private Sub WarningButton_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles WarningButton.MouseMove
        ToolStrip1.Cursor = Cursors.Hand
    End Sub

    Private Sub DocsButton_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DocsButton.MouseMove
        ToolStrip1.Cursor = Cursors.Hand
    End Sub

#End Region
End Class
