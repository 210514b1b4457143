Option Strict Off
Option Explicit On

Partial Public Class MainFRM
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainFRM))
        Me.PrevIMG = New System.Windows.Forms.PictureBox
        Me.UsrList = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ЛимитыToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.УстановкиToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.БалансToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.СообщениеToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.НайтиToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.УдалитьToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ПользовательToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.УчётныеДанныеToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.НовыйКлиентToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.КопироватьДанныеToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.СброситьПарольToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator
        Me.ВерсияАгентаToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ДополнительноToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem
        Me.КПримечаниямToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.СтатистикаToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ПереместитьГруппуToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem
        Me.МесяцРабтыToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator
        Me.СетАктивностьToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.RefTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ConnectButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ConfigButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.DocsButton = New System.Windows.Forms.ToolStripButton
        Me.NewUsersButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.WarningButton = New System.Windows.Forms.ToolStripButton
        Me.SpeedLBL0 = New System.Windows.Forms.ToolStripLabel
        Me.SpeedLBL1 = New System.Windows.Forms.ToolStripLabel
        Me.SpeedLBL2 = New System.Windows.Forms.ToolStripLabel
        Me.SpeedLBL3 = New System.Windows.Forms.ToolStripLabel
        Me.SpeedLBL4 = New System.Windows.Forms.ToolStripLabel
        Me.SpeedLBL5 = New System.Windows.Forms.ToolStripLabel
        Me.SpeedLBL6 = New System.Windows.Forms.ToolStripLabel
        Me.SpeedLBL7 = New System.Windows.Forms.ToolStripLabel
        Me.SpeedLBL8 = New System.Windows.Forms.ToolStripLabel
        Me.SpeedLBL9 = New System.Windows.Forms.ToolStripLabel
        Me.SpeedLBL10 = New System.Windows.Forms.ToolStripLabel
        Me.SpeedLBL11 = New System.Windows.Forms.ToolStripLabel
        Me.SpeedLBL12 = New System.Windows.Forms.ToolStripLabel
        Me.SpeedLBL13 = New System.Windows.Forms.ToolStripLabel
        Me.SpeedLBL14 = New System.Windows.Forms.ToolStripLabel
        Me.SpeedLBL15 = New System.Windows.Forms.ToolStripLabel
        Me.SpeedLBL16 = New System.Windows.Forms.ToolStripLabel
        Me.SpeedLBL17 = New System.Windows.Forms.ToolStripLabel
        Me.SpeedLBL18 = New System.Windows.Forms.ToolStripLabel
        Me.SpeedLBL19 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ActivateProgramBTN = New System.Windows.Forms.ToolStripButton
        Me.ReConnectTimer = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ПоказатьToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.ИнформерToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ПомощьToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ВыходToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripDropDownButton3 = New System.Windows.Forms.ToolStripDropDownButton
        Me.AutorizedStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.Status1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.Status2_2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.Status2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.Status3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.Status4 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton
        Me.СообщениеВсемToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ДобавитьДниВсемToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ДобавитьМесяцВсемToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.СкрыватьОстановленныхToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.СкрыватьНеавторизToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.СкрыватьнеактивныхToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.ВидСпискаToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ПодробныйToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.КраткийToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.КраткийМелкийToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.КраткийМелкий2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ЛегендаToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.КомпактныйРежимToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ParamsTimer = New System.Windows.Forms.Timer(Me.components)
        Me.QuickTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip4 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ДобавитьДниВсемКлиентамToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SlowTimer = New System.Windows.Forms.Timer(Me.components)
        Me.HelpLbl = New System.Windows.Forms.Label
        Me.MTNotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.MT_ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.НастройкиToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ВсплывающиеПодсказкиToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator
        Me.ОтключитьСинхронизациюToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.СообщениеОшибкиToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ВыходИзIxsaVikToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Dim ToolTip1 As System.Windows.Forms.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.PrevIMG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.ContextMenuStrip4.SuspendLayout()
        Me.MT_ContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        ToolTip1.ShowAlways = True
        '
        'PrevIMG
        '
        Me.PrevIMG.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrevIMG.Image = CType(resources.GetObject("PrevIMG.Image"), System.Drawing.Image)
        Me.PrevIMG.Location = New System.Drawing.Point(869, 333)
        Me.PrevIMG.Name = "PrevIMG"
        Me.PrevIMG.Size = New System.Drawing.Size(17, 17)
        Me.PrevIMG.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PrevIMG.TabIndex = 55
        Me.PrevIMG.TabStop = False
        ToolTip1.SetToolTip(Me.PrevIMG, "Левый клик - показать счётчики пользователей" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Правый клик - вызов параметров списка")
        Me.PrevIMG.Visible = False
        '
        'UsrList
        '
        Me.UsrList.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.UsrList.Alignment = System.Windows.Forms.ListViewAlignment.[Default]
        Me.UsrList.AllowColumnReorder = True
        Me.UsrList.AutoArrange = False
        Me.UsrList.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.UsrList.CausesValidation = False
        Me.UsrList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader6, Me.ColumnHeader2, Me.ColumnHeader5, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14})
        Me.UsrList.ContextMenuStrip = Me.ContextMenuStrip1
        Me.UsrList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.UsrList.ForeColor = System.Drawing.Color.Black
        Me.UsrList.FullRowSelect = True
        Me.UsrList.GridLines = True
        Me.UsrList.HideSelection = False
        Me.UsrList.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.UsrList.LabelWrap = False
        Me.UsrList.LargeImageList = Me.ImageList2
        Me.UsrList.Location = New System.Drawing.Point(12, 70)
        Me.UsrList.Name = "UsrList"
        Me.UsrList.ShowGroups = False
        Me.UsrList.Size = New System.Drawing.Size(813, 186)
        Me.UsrList.SmallImageList = Me.ImageList1
        Me.UsrList.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.UsrList.TabIndex = 2
        Me.UsrList.UseCompatibleStateImageBehavior = False
        Me.UsrList.View = System.Windows.Forms.View.Details
        Me.UsrList.VirtualListSize = 1
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Имя"
        Me.ColumnHeader1.Width = 77
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Группа"
        Me.ColumnHeader6.Width = 120
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Трафик, Мб."
        Me.ColumnHeader2.Width = 120
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Баланс"
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Огр. Вх/Исх"
        Me.ColumnHeader3.Width = 85
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Скор. Вх/Исх"
        Me.ColumnHeader4.Width = 85
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Дни"
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Вес"
        Me.ColumnHeader8.Width = 40
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "IP-адрес"
        Me.ColumnHeader9.Width = 95
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Загрузка, %"
        Me.ColumnHeader10.Width = 75
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Вх./Исх. траф., Мб."
        Me.ColumnHeader11.Width = 110
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Из кэша, Мб."
        Me.ColumnHeader12.Width = 75
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "ФИО"
        Me.ColumnHeader13.Width = 100
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Примечания"
        Me.ColumnHeader14.Width = 100
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ЛимитыToolStripMenuItem, Me.ToolStripMenuItem1, Me.УстановкиToolStripMenuItem, Me.БалансToolStripMenuItem, Me.СообщениеToolStripMenuItem, Me.НайтиToolStripMenuItem, Me.УдалитьToolStripMenuItem, Me.ПользовательToolStripMenuItem, Me.ДополнительноToolStripMenuItem, Me.ToolStripMenuItem8, Me.СетАктивностьToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(201, 214)
        '
        'ЛимитыToolStripMenuItem
        '
        Me.ЛимитыToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ЛимитыToolStripMenuItem.Image = My.Resources.Resources.old_go_top
        Me.ЛимитыToolStripMenuItem.Name = "ЛимитыToolStripMenuItem"
        Me.ЛимитыToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.ЛимитыToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ЛимитыToolStripMenuItem.Text = "Лимиты"
        Me.ЛимитыToolStripMenuItem.ToolTipText = "Установка ограничений скорости клиенту"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(197, 6)
        '
        'УстановкиToolStripMenuItem
        '
        Me.УстановкиToolStripMenuItem.Image = My.Resources.Resources.gnome_settings_default_applications
        Me.УстановкиToolStripMenuItem.Name = "УстановкиToolStripMenuItem"
        Me.УстановкиToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.УстановкиToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.УстановкиToolStripMenuItem.Text = "Установки"
        Me.УстановкиToolStripMenuItem.ToolTipText = "Включение / отключение клиента, изменение баланса"
        '
        'БалансToolStripMenuItem
        '
        Me.БалансToolStripMenuItem.Image = My.Resources.Resources.emblem_money
        Me.БалансToolStripMenuItem.Name = "БалансToolStripMenuItem"
        Me.БалансToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.БалансToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.БалансToolStripMenuItem.Text = "Баланс"
        Me.БалансToolStripMenuItem.ToolTipText = "Пополнить баланс пользователя "
        '
        'СообщениеToolStripMenuItem
        '
        Me.СообщениеToolStripMenuItem.Image = My.Resources.Resources.messageBW
        Me.СообщениеToolStripMenuItem.Name = "СообщениеToolStripMenuItem"
        Me.СообщениеToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.СообщениеToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.СообщениеToolStripMenuItem.Text = "Сообщение"
        Me.СообщениеToolStripMenuItem.ToolTipText = "Отправить текстовое сообщение клиенту" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(только для авторизова" & _
            "нных через агент)"
        '
        'НайтиToolStripMenuItem
        '
        Me.НайтиToolStripMenuItem.Image = My.Resources.Resources.edit_find
        Me.НайтиToolStripMenuItem.Name = "НайтиToolStripMenuItem"
        Me.НайтиToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.НайтиToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.НайтиToolStripMenuItem.Text = "Найти"
        Me.НайтиToolStripMenuItem.ToolTipText = "Найти клиента"
        '
        'УдалитьToolStripMenuItem
        '
        Me.УдалитьToolStripMenuItem.Image = My.Resources.Resources.edit_remove
        Me.УдалитьToolStripMenuItem.Name = "УдалитьToolStripMenuItem"
        Me.УдалитьToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.УдалитьToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.УдалитьToolStripMenuItem.Text = "Удалить"
        '
        'ПользовательToolStripMenuItem
        '
        Me.ПользовательToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.УчётныеДанныеToolStripMenuItem, Me.ToolStripMenuItem4, Me.НовыйКлиентToolStripMenuItem, Me.КопироватьДанныеToolStripMenuItem, Me.СброситьПарольToolStripMenuItem, Me.ToolStripMenuItem11, Me.ВерсияАгентаToolStripMenuItem})
        Me.ПользовательToolStripMenuItem.Name = "ПользовательToolStripMenuItem"
        Me.ПользовательToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.ПользовательToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ПользовательToolStripMenuItem.Text = "Авторизация"
        Me.ПользовательToolStripMenuItem.ToolTipText = "Настройки авторизации (логин, пароль, MAC и т.д.)"
        '
        'УчётныеДанныеToolStripMenuItem
        '
        Me.УчётныеДанныеToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.УчётныеДанныеToolStripMenuItem.Image = My.Resources.Resources.password
        Me.УчётныеДанныеToolStripMenuItem.Name = "УчётныеДанныеToolStripMenuItem"
        Me.УчётныеДанныеToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.УчётныеДанныеToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.УчётныеДанныеToolStripMenuItem.Text = "Авторизация"
        Me.УчётныеДанныеToolStripMenuItem.ToolTipText = "Изменение логина, пароля, IP и MAC адресов"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(208, 6)
        '
        'НовыйКлиентToolStripMenuItem
        '
        Me.НовыйКлиентToolStripMenuItem.Image = My.Resources.Resources.edit_add1
        Me.НовыйКлиентToolStripMenuItem.Name = "НовыйКлиентToolStripMenuItem"
        Me.НовыйКлиентToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.НовыйКлиентToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.НовыйКлиентToolStripMenuItem.Text = "Создать клиента"
        '
        'КопироватьДанныеToolStripMenuItem
        '
        Me.КопироватьДанныеToolStripMenuItem.Image = My.Resources.Resources.editpaste
        Me.КопироватьДанныеToolStripMenuItem.Name = "КопироватьДанныеToolStripMenuItem"
        Me.КопироватьДанныеToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.K), System.Windows.Forms.Keys)
        Me.КопироватьДанныеToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.КопироватьДанныеToolStripMenuItem.Text = "Данные в буфер"
        Me.КопироватьДанныеToolStripMenuItem.ToolTipText = "Копирует Логин, пароль и все данные авторизации в буфер"
        '
        'СброситьПарольToolStripMenuItem
        '
        Me.СброситьПарольToolStripMenuItem.Image = My.Resources.Resources.undo
        Me.СброситьПарольToolStripMenuItem.Name = "СброситьПарольToolStripMenuItem"
        Me.СброситьПарольToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.СброситьПарольToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.СброситьПарольToolStripMenuItem.Text = "Сбросить пароль"
        Me.СброситьПарольToolStripMenuItem.ToolTipText = "Устанавливает клиенту стандартый пароль ""123qwe"""
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(208, 6)
        '
        'ВерсияАгентаToolStripMenuItem
        '
        Me.ВерсияАгентаToolStripMenuItem.Image = My.Resources.Resources.Agent
        Me.ВерсияАгентаToolStripMenuItem.Name = "ВерсияАгентаToolStripMenuItem"
        Me.ВерсияАгентаToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.ВерсияАгентаToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.ВерсияАгентаToolStripMenuItem.Text = "Версия агента"
        '
        'ДополнительноToolStripMenuItem
        '
        Me.ДополнительноToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem9, Me.КПримечаниямToolStripMenuItem, Me.СтатистикаToolStripMenuItem, Me.ПереместитьГруппуToolStripMenuItem, Me.ToolStripSeparator6, Me.ToolStripMenuItem10, Me.МесяцРабтыToolStripMenuItem})
        Me.ДополнительноToolStripMenuItem.Name = "ДополнительноToolStripMenuItem"
        Me.ДополнительноToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ДополнительноToolStripMenuItem.Text = "Дополнительно"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Image = My.Resources.Resources.gnome_sticky_notes_applet
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(224, 22)
        Me.ToolStripMenuItem9.Text = "Примечание"
        Me.ToolStripMenuItem9.ToolTipText = "Написать примечание пользователю"
        '
        'КПримечаниямToolStripMenuItem
        '
        Me.КПримечаниямToolStripMenuItem.Image = My.Resources.Resources.sticky_notes
        Me.КПримечаниямToolStripMenuItem.Name = "КПримечаниямToolStripMenuItem"
        Me.КПримечаниямToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.КПримечаниямToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.КПримечаниямToolStripMenuItem.Text = "К примечаниям"
        Me.КПримечаниямToolStripMenuItem.ToolTipText = "Показать примечания, написанные для выбранного пользователя"
        '
        'СтатистикаToolStripMenuItem
        '
        Me.СтатистикаToolStripMenuItem.Image = My.Resources.Resources.gnome_status
        Me.СтатистикаToolStripMenuItem.Name = "СтатистикаToolStripMenuItem"
        Me.СтатистикаToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.СтатистикаToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.СтатистикаToolStripMenuItem.Text = "Статистика / Атриб."
        '
        'ПереместитьГруппуToolStripMenuItem
        '
        Me.ПереместитьГруппуToolStripMenuItem.Image = My.Resources.Resources.stock_enter_group
        Me.ПереместитьГруппуToolStripMenuItem.Name = "ПереместитьГруппуToolStripMenuItem"
        Me.ПереместитьГруппуToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.ПереместитьГруппуToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.ПереместитьГруппуToolStripMenuItem.Text = "В группу"
        Me.ПереместитьГруппуToolStripMenuItem.ToolTipText = "Переместить клиента в другую группу"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(221, 6)
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Image = My.Resources.Resources.hourglass
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.ShortcutKeys = CType(((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Alt) _
                    Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(224, 22)
        Me.ToolStripMenuItem10.Text = "+ Дни"
        Me.ToolStripMenuItem10.ToolTipText = "Добавить месяц работы выбранному пользователю(ям)"
        '
        'МесяцРабтыToolStripMenuItem
        '
        Me.МесяцРабтыToolStripMenuItem.Image = My.Resources.Resources.month
        Me.МесяцРабтыToolStripMenuItem.Name = "МесяцРабтыToolStripMenuItem"
        Me.МесяцРабтыToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.МесяцРабтыToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.МесяцРабтыToolStripMenuItem.Text = "+ Месяц"
        Me.МесяцРабтыToolStripMenuItem.ToolTipText = "Добавить месяц работы выбранному пользователю(ям)"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(197, 6)
        '
        'СетАктивностьToolStripMenuItem
        '
        Me.СетАктивностьToolStripMenuItem.Image = My.Resources.Resources.network_local
        Me.СетАктивностьToolStripMenuItem.Name = "СетАктивностьToolStripMenuItem"
        Me.СетАктивностьToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.СетАктивностьToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.СетАктивностьToolStripMenuItem.Text = "Сет. активность"
        Me.СетАктивностьToolStripMenuItem.ToolTipText = "Показать текущую сетевую активность клиента"
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "People.ico")
        Me.ImageList2.Images.SetKeyName(1, "PeopleBW.ico")
        Me.ImageList2.Images.SetKeyName(2, "ManyPeoples.ico")
        Me.ImageList2.Images.SetKeyName(3, "loopa1.png")
        Me.ImageList2.Images.SetKeyName(4, "PeopleStoped.ico")
        Me.ImageList2.Images.SetKeyName(5, "PeopleA.ico")
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "People.ico")
        Me.ImageList1.Images.SetKeyName(1, "PeopleBW.ico")
        Me.ImageList1.Images.SetKeyName(2, "ManyPeoples.ico")
        Me.ImageList1.Images.SetKeyName(3, "loopa1.png")
        Me.ImageList1.Images.SetKeyName(4, "PeopleStoped.ico")
        Me.ImageList1.Images.SetKeyName(5, "PeopleA.ico")
        '
        'RefTimer
        '
        Me.RefTimer.Enabled = True
        Me.RefTimer.Interval = 2500
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ToolStrip1.ImeMode = System.Windows.Forms.ImeMode.Katakana
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConnectButton, Me.ToolStripSeparator1, Me.ConfigButton, Me.ToolStripSeparator2, Me.DocsButton, Me.NewUsersButton, Me.ToolStripSeparator3, Me.ToolStripButton1, Me.ToolStripSeparator4, Me.ToolStripButton2, Me.ToolStripSeparator7, Me.WarningButton, Me.SpeedLBL0, Me.SpeedLBL1, Me.SpeedLBL2, Me.SpeedLBL3, Me.SpeedLBL4, Me.SpeedLBL5, Me.SpeedLBL6, Me.SpeedLBL7, Me.SpeedLBL8, Me.SpeedLBL9, Me.SpeedLBL10, Me.SpeedLBL11, Me.SpeedLBL12, Me.SpeedLBL13, Me.SpeedLBL14, Me.SpeedLBL15, Me.SpeedLBL16, Me.SpeedLBL17, Me.SpeedLBL18, Me.SpeedLBL19, Me.ToolStripSeparator5, Me.ActivateProgramBTN})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.MinimumSize = New System.Drawing.Size(32, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(842, 61)
        Me.ToolStrip1.TabIndex = 5
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ConnectButton
        '
        Me.ConnectButton.AutoSize = False
        Me.ConnectButton.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ConnectButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ConnectButton.ForeColor = System.Drawing.Color.Black
        Me.ConnectButton.Image = CType(resources.GetObject("ConnectButton.Image"), System.Drawing.Image)
        Me.ConnectButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ConnectButton.Name = "ConnectButton"
        Me.ConnectButton.Size = New System.Drawing.Size(104, 58)
        Me.ConnectButton.Tag = ""
        Me.ConnectButton.Text = "Подключиться"
        Me.ConnectButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ConnectButton.ToolTipText = "Подключиться / отключиться"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 61)
        '
        'ConfigButton
        '
        Me.ConfigButton.AutoSize = False
        Me.ConfigButton.Image = CType(resources.GetObject("ConfigButton.Image"), System.Drawing.Image)
        Me.ConfigButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ConfigButton.Name = "ConfigButton"
        Me.ConfigButton.Size = New System.Drawing.Size(65, 58)
        Me.ConfigButton.Text = "Настройки"
        Me.ConfigButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 61)
        '
        'DocsButton
        '
        Me.DocsButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.DocsButton.Image = CType(resources.GetObject("DocsButton.Image"), System.Drawing.Image)
        Me.DocsButton.ImageTransparentColor = System.Drawing.Color.White
        Me.DocsButton.Name = "DocsButton"
        Me.DocsButton.Size = New System.Drawing.Size(44, 58)
        Me.DocsButton.Text = "Автор"
        Me.DocsButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.DocsButton.ToolTipText = "О программе"
        '
        'NewUsersButton
        '
        Me.NewUsersButton.AutoSize = False
        Me.NewUsersButton.Image = CType(resources.GetObject("NewUsersButton.Image"), System.Drawing.Image)
        Me.NewUsersButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewUsersButton.Name = "NewUsersButton"
        Me.NewUsersButton.Size = New System.Drawing.Size(65, 58)
        Me.NewUsersButton.Text = "Клиенты"
        Me.NewUsersButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.NewUsersButton.ToolTipText = "Добавить клиента"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 61)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.AutoSize = False
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(65, 58)
        Me.ToolStripButton1.Text = "Заметки"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton1.ToolTipText = "Примечания о клиентах"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 61)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.AutoSize = False
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(65, 58)
        Me.ToolStripButton2.Text = "Карточки"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton2.ToolTipText = "Менеджер карт оплаты"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 61)
        Me.ToolStripSeparator7.Visible = False
        '
        'WarningButton
        '
        Me.WarningButton.Image = CType(resources.GetObject("WarningButton.Image"), System.Drawing.Image)
        Me.WarningButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.WarningButton.Name = "WarningButton"
        Me.WarningButton.Size = New System.Drawing.Size(75, 58)
        Me.WarningButton.Text = "Замечания!"
        Me.WarningButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.WarningButton.ToolTipText = "Имеются замечания по настройке"
        Me.WarningButton.Visible = False
        '
        'SpeedLBL0
        '
        Me.SpeedLBL0.AutoSize = False
        Me.SpeedLBL0.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.SpeedLBL0.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SpeedLBL0.Name = "SpeedLBL0"
        Me.SpeedLBL0.Size = New System.Drawing.Size(1, 58)
        Me.SpeedLBL0.Visible = False
        '
        'SpeedLBL1
        '
        Me.SpeedLBL1.AutoSize = False
        Me.SpeedLBL1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.SpeedLBL1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SpeedLBL1.Name = "SpeedLBL1"
        Me.SpeedLBL1.Size = New System.Drawing.Size(1, 58)
        Me.SpeedLBL1.Visible = False
        '
        'SpeedLBL2
        '
        Me.SpeedLBL2.AutoSize = False
        Me.SpeedLBL2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.SpeedLBL2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SpeedLBL2.Name = "SpeedLBL2"
        Me.SpeedLBL2.Size = New System.Drawing.Size(1, 58)
        Me.SpeedLBL2.Visible = False
        '
        'SpeedLBL3
        '
        Me.SpeedLBL3.AutoSize = False
        Me.SpeedLBL3.Name = "SpeedLBL3"
        Me.SpeedLBL3.Size = New System.Drawing.Size(1, 58)
        Me.SpeedLBL3.Visible = False
        '
        'SpeedLBL4
        '
        Me.SpeedLBL4.AutoSize = False
        Me.SpeedLBL4.Name = "SpeedLBL4"
        Me.SpeedLBL4.Size = New System.Drawing.Size(1, 58)
        Me.SpeedLBL4.Visible = False
        '
        'SpeedLBL5
        '
        Me.SpeedLBL5.AutoSize = False
        Me.SpeedLBL5.Name = "SpeedLBL5"
        Me.SpeedLBL5.Size = New System.Drawing.Size(1, 58)
        Me.SpeedLBL5.Visible = False
        '
        'SpeedLBL6
        '
        Me.SpeedLBL6.AutoSize = False
        Me.SpeedLBL6.Name = "SpeedLBL6"
        Me.SpeedLBL6.Size = New System.Drawing.Size(1, 58)
        Me.SpeedLBL6.Visible = False
        '
        'SpeedLBL7
        '
        Me.SpeedLBL7.AutoSize = False
        Me.SpeedLBL7.Name = "SpeedLBL7"
        Me.SpeedLBL7.Size = New System.Drawing.Size(1, 58)
        Me.SpeedLBL7.Visible = False
        '
        'SpeedLBL8
        '
        Me.SpeedLBL8.AutoSize = False
        Me.SpeedLBL8.Name = "SpeedLBL8"
        Me.SpeedLBL8.Size = New System.Drawing.Size(1, 58)
        Me.SpeedLBL8.Visible = False
        '
        'SpeedLBL9
        '
        Me.SpeedLBL9.AutoSize = False
        Me.SpeedLBL9.Name = "SpeedLBL9"
        Me.SpeedLBL9.Size = New System.Drawing.Size(1, 58)
        Me.SpeedLBL9.Visible = False
        '
        'SpeedLBL10
        '
        Me.SpeedLBL10.AutoSize = False
        Me.SpeedLBL10.Name = "SpeedLBL10"
        Me.SpeedLBL10.Size = New System.Drawing.Size(1, 58)
        Me.SpeedLBL10.Visible = False
        '
        'SpeedLBL11
        '
        Me.SpeedLBL11.AutoSize = False
        Me.SpeedLBL11.Name = "SpeedLBL11"
        Me.SpeedLBL11.Size = New System.Drawing.Size(1, 58)
        Me.SpeedLBL11.Visible = False
        '
        'SpeedLBL12
        '
        Me.SpeedLBL12.AutoSize = False
        Me.SpeedLBL12.Name = "SpeedLBL12"
        Me.SpeedLBL12.Size = New System.Drawing.Size(1, 58)
        Me.SpeedLBL12.Visible = False
        '
        'SpeedLBL13
        '
        Me.SpeedLBL13.AutoSize = False
        Me.SpeedLBL13.Name = "SpeedLBL13"
        Me.SpeedLBL13.Size = New System.Drawing.Size(1, 58)
        Me.SpeedLBL13.Visible = False
        '
        'SpeedLBL14
        '
        Me.SpeedLBL14.AutoSize = False
        Me.SpeedLBL14.Name = "SpeedLBL14"
        Me.SpeedLBL14.Size = New System.Drawing.Size(1, 58)
        Me.SpeedLBL14.Visible = False
        '
        'SpeedLBL15
        '
        Me.SpeedLBL15.AutoSize = False
        Me.SpeedLBL15.Name = "SpeedLBL15"
        Me.SpeedLBL15.Size = New System.Drawing.Size(1, 58)
        Me.SpeedLBL15.Visible = False
        '
        'SpeedLBL16
        '
        Me.SpeedLBL16.AutoSize = False
        Me.SpeedLBL16.Name = "SpeedLBL16"
        Me.SpeedLBL16.Size = New System.Drawing.Size(1, 58)
        Me.SpeedLBL16.Visible = False
        '
        'SpeedLBL17
        '
        Me.SpeedLBL17.AutoSize = False
        Me.SpeedLBL17.Name = "SpeedLBL17"
        Me.SpeedLBL17.Size = New System.Drawing.Size(1, 58)
        Me.SpeedLBL17.Visible = False
        '
        'SpeedLBL18
        '
        Me.SpeedLBL18.AutoSize = False
        Me.SpeedLBL18.Name = "SpeedLBL18"
        Me.SpeedLBL18.Size = New System.Drawing.Size(1, 58)
        Me.SpeedLBL18.Visible = False
        '
        'SpeedLBL19
        '
        Me.SpeedLBL19.AutoSize = False
        Me.SpeedLBL19.Name = "SpeedLBL19"
        Me.SpeedLBL19.Size = New System.Drawing.Size(1, 58)
        Me.SpeedLBL19.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 61)
        '
        'ActivateProgramBTN
        '
        Me.ActivateProgramBTN.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ActivateProgramBTN.Image = CType(resources.GetObject("ActivateProgramBTN.Image"), System.Drawing.Image)
        Me.ActivateProgramBTN.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ActivateProgramBTN.Name = "ActivateProgramBTN"
        Me.ActivateProgramBTN.Size = New System.Drawing.Size(87, 58)
        Me.ActivateProgramBTN.Text = "Активировать"
        Me.ActivateProgramBTN.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.ActivateProgramBTN.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ActivateProgramBTN.ToolTipText = "Активировать программу"
        Me.ActivateProgramBTN.Visible = False
        '
        'ReConnectTimer
        '
        Me.ReConnectTimer.Interval = 59000
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.NotifyIcon1.BalloonTipTitle = "TI speed Director"
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip2
        Me.NotifyIcon1.Text = "TI speed Director"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ПоказатьToolStripMenuItem, Me.ToolStripMenuItem2, Me.ИнформерToolStripMenuItem, Me.ПомощьToolStripMenuItem, Me.ВыходToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(160, 98)
        '
        'ПоказатьToolStripMenuItem
        '
        Me.ПоказатьToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ПоказатьToolStripMenuItem.Image = CType(resources.GetObject("ПоказатьToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ПоказатьToolStripMenuItem.Name = "ПоказатьToolStripMenuItem"
        Me.ПоказатьToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.ПоказатьToolStripMenuItem.Text = "Показать"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(156, 6)
        '
        'ИнформерToolStripMenuItem
        '
        Me.ИнформерToolStripMenuItem.Image = CType(resources.GetObject("ИнформерToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ИнформерToolStripMenuItem.Name = "ИнформерToolStripMenuItem"
        Me.ИнформерToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.ИнформерToolStripMenuItem.Text = "Вкл. информер"
        '
        'ПомощьToolStripMenuItem
        '
        Me.ПомощьToolStripMenuItem.Image = CType(resources.GetObject("ПомощьToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ПомощьToolStripMenuItem.Name = "ПомощьToolStripMenuItem"
        Me.ПомощьToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.ПомощьToolStripMenuItem.Text = "Помощь"
        '
        'ВыходToolStripMenuItem
        '
        Me.ВыходToolStripMenuItem.Image = CType(resources.GetObject("ВыходToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ВыходToolStripMenuItem.Name = "ВыходToolStripMenuItem"
        Me.ВыходToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.ВыходToolStripMenuItem.Text = "Выход"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.StatusStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton3, Me.AutorizedStatus, Me.Status1, Me.Status2_2, Me.Status2, Me.Status3, Me.Status4, Me.ToolStripDropDownButton2, Me.ToolStripDropDownButton1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 331)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.ShowItemToolTips = True
        Me.StatusStrip1.Size = New System.Drawing.Size(842, 22)
        Me.StatusStrip1.TabIndex = 6
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripDropDownButton3
        '
        Me.ToolStripDropDownButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton3.Image = CType(resources.GetObject("ToolStripDropDownButton3.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton3.Name = "ToolStripDropDownButton3"
        Me.ToolStripDropDownButton3.ShowDropDownArrow = False
        Me.ToolStripDropDownButton3.Size = New System.Drawing.Size(20, 20)
        Me.ToolStripDropDownButton3.Text = "ToolStripDropDownButton3"
        Me.ToolStripDropDownButton3.ToolTipText = "Скрыть счётчики пользователей"
        '
        'AutorizedStatus
        '
        Me.AutorizedStatus.AutoSize = False
        Me.AutorizedStatus.BackColor = System.Drawing.Color.SkyBlue
        Me.AutorizedStatus.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom
        Me.AutorizedStatus.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedInner
        Me.AutorizedStatus.Margin = New System.Windows.Forms.Padding(5, 3, 0, 2)
        Me.AutorizedStatus.Name = "AutorizedStatus"
        Me.AutorizedStatus.Size = New System.Drawing.Size(85, 17)
        Me.AutorizedStatus.Text = "Авториз.: 0"
        Me.AutorizedStatus.ToolTipText = "Нажмите для раскрытия спска"
        '
        'Status1
        '
        Me.Status1.AutoSize = False
        Me.Status1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Status1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom
        Me.Status1.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedInner
        Me.Status1.Margin = New System.Windows.Forms.Padding(12, 3, 0, 2)
        Me.Status1.Name = "Status1"
        Me.Status1.Size = New System.Drawing.Size(85, 17)
        Me.Status1.Text = "Активных: 0"
        Me.Status1.ToolTipText = "Нажмите для раскрытия спска"
        '
        'Status2_2
        '
        Me.Status2_2.AutoSize = False
        Me.Status2_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.Status2_2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom
        Me.Status2_2.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedInner
        Me.Status2_2.Margin = New System.Windows.Forms.Padding(15, 3, 0, 2)
        Me.Status2_2.Name = "Status2_2"
        Me.Status2_2.Size = New System.Drawing.Size(85, 17)
        Me.Status2_2.Text = "Слабо акт.: 0"
        Me.Status2_2.ToolTipText = "Нажмите для раскрытия спска"
        '
        'Status2
        '
        Me.Status2.AutoSize = False
        Me.Status2.BackColor = System.Drawing.Color.LightGray
        Me.Status2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom
        Me.Status2.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedInner
        Me.Status2.Margin = New System.Windows.Forms.Padding(15, 3, 0, 2)
        Me.Status2.Name = "Status2"
        Me.Status2.Size = New System.Drawing.Size(85, 17)
        Me.Status2.Text = "Спящих: 0"
        Me.Status2.ToolTipText = "Нажмите для раскрытия спска"
        '
        'Status3
        '
        Me.Status3.AutoSize = False
        Me.Status3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Status3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom
        Me.Status3.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedInner
        Me.Status3.Margin = New System.Windows.Forms.Padding(15, 3, 0, 2)
        Me.Status3.Name = "Status3"
        Me.Status3.Size = New System.Drawing.Size(85, 17)
        Me.Status3.Text = "VIP: 0"
        Me.Status3.ToolTipText = "Нажмите для раскрытия спска"
        '
        'Status4
        '
        Me.Status4.AutoSize = False
        Me.Status4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Status4.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom
        Me.Status4.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedInner
        Me.Status4.Margin = New System.Windows.Forms.Padding(15, 3, 0, 2)
        Me.Status4.Name = "Status4"
        Me.Status4.Size = New System.Drawing.Size(85, 17)
        Me.Status4.Text = "Всего: 0"
        Me.Status4.ToolTipText = "Нажмите для раскрытия спска"
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripDropDownButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.СообщениеВсемToolStripMenuItem, Me.ДобавитьДниВсемToolStripMenuItem, Me.ДобавитьМесяцВсемToolStripMenuItem})
        Me.ToolStripDropDownButton2.Image = CType(resources.GetObject("ToolStripDropDownButton2.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton2.Margin = New System.Windows.Forms.Padding(10, 2, 0, 0)
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(29, 20)
        Me.ToolStripDropDownButton2.ToolTipText = "Быстрое управление"
        '
        'СообщениеВсемToolStripMenuItem
        '
        Me.СообщениеВсемToolStripMenuItem.Image = My.Resources.Resources.message
        Me.СообщениеВсемToolStripMenuItem.Name = "СообщениеВсемToolStripMenuItem"
        Me.СообщениеВсемToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.СообщениеВсемToolStripMenuItem.Size = New System.Drawing.Size(243, 22)
        Me.СообщениеВсемToolStripMenuItem.Text = "Сообщение всем"
        '
        'ДобавитьДниВсемToolStripMenuItem
        '
        Me.ДобавитьДниВсемToolStripMenuItem.Image = My.Resources.Resources.edit_add
        Me.ДобавитьДниВсемToolStripMenuItem.Name = "ДобавитьДниВсемToolStripMenuItem"
        Me.ДобавитьДниВсемToolStripMenuItem.Size = New System.Drawing.Size(243, 22)
        Me.ДобавитьДниВсемToolStripMenuItem.Text = "Добавить дни всем"
        '
        'ДобавитьМесяцВсемToolStripMenuItem
        '
        Me.ДобавитьМесяцВсемToolStripMenuItem.Image = My.Resources.Resources.add
        Me.ДобавитьМесяцВсемToolStripMenuItem.Name = "ДобавитьМесяцВсемToolStripMenuItem"
        Me.ДобавитьМесяцВсемToolStripMenuItem.Size = New System.Drawing.Size(243, 22)
        Me.ДобавитьМесяцВсемToolStripMenuItem.Text = "Добавить месяц всем"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.СкрыватьОстановленныхToolStripMenuItem, Me.СкрыватьНеавторизToolStripMenuItem, Me.СкрыватьнеактивныхToolStripMenuItem, Me.ToolStripMenuItem5, Me.ВидСпискаToolStripMenuItem, Me.ЛегендаToolStripMenuItem, Me.КомпактныйРежимToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Margin = New System.Windows.Forms.Padding(15, 2, 0, 0)
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(29, 20)
        Me.ToolStripDropDownButton1.Text = "Параметры списка"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolStripMenuItem3.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(270, 22)
        Me.ToolStripMenuItem3.Text = "Скрывать группы"
        '
        'СкрыватьОстановленныхToolStripMenuItem
        '
        Me.СкрыватьОстановленныхToolStripMenuItem.Name = "СкрыватьОстановленныхToolStripMenuItem"
        Me.СкрыватьОстановленныхToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.СкрыватьОстановленныхToolStripMenuItem.Size = New System.Drawing.Size(270, 22)
        Me.СкрыватьОстановленныхToolStripMenuItem.Text = "Скрывать остановленных"
        '
        'СкрыватьНеавторизToolStripMenuItem
        '
        Me.СкрыватьНеавторизToolStripMenuItem.Name = "СкрыватьНеавторизToolStripMenuItem"
        Me.СкрыватьНеавторизToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.СкрыватьНеавторизToolStripMenuItem.Size = New System.Drawing.Size(270, 22)
        Me.СкрыватьНеавторизToolStripMenuItem.Text = "Скрывать неавторизованных"
        '
        'СкрыватьнеактивныхToolStripMenuItem
        '
        Me.СкрыватьнеактивныхToolStripMenuItem.Name = "СкрыватьнеактивныхToolStripMenuItem"
        Me.СкрыватьнеактивныхToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.СкрыватьнеактивныхToolStripMenuItem.Size = New System.Drawing.Size(270, 22)
        Me.СкрыватьнеактивныхToolStripMenuItem.Text = "Скрывать неактивных"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(267, 6)
        '
        'ВидСпискаToolStripMenuItem
        '
        Me.ВидСпискаToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ПодробныйToolStripMenuItem, Me.КраткийToolStripMenuItem, Me.КраткийМелкийToolStripMenuItem, Me.КраткийМелкий2ToolStripMenuItem})
        Me.ВидСпискаToolStripMenuItem.Image = CType(resources.GetObject("ВидСпискаToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ВидСпискаToolStripMenuItem.Name = "ВидСпискаToolStripMenuItem"
        Me.ВидСпискаToolStripMenuItem.Size = New System.Drawing.Size(270, 22)
        Me.ВидСпискаToolStripMenuItem.Text = "Вид списка"
        '
        'ПодробныйToolStripMenuItem
        '
        Me.ПодробныйToolStripMenuItem.Name = "ПодробныйToolStripMenuItem"
        Me.ПодробныйToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.ПодробныйToolStripMenuItem.Text = "Подробный"
        '
        'КраткийToolStripMenuItem
        '
        Me.КраткийToolStripMenuItem.Name = "КраткийToolStripMenuItem"
        Me.КраткийToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.КраткийToolStripMenuItem.Text = "Краткий крупный"
        '
        'КраткийМелкийToolStripMenuItem
        '
        Me.КраткийМелкийToolStripMenuItem.Name = "КраткийМелкийToolStripMenuItem"
        Me.КраткийМелкийToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.КраткийМелкийToolStripMenuItem.Text = "Краткий мелкий"
        '
        'КраткийМелкий2ToolStripMenuItem
        '
        Me.КраткийМелкий2ToolStripMenuItem.Name = "КраткийМелкий2ToolStripMenuItem"
        Me.КраткийМелкий2ToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.КраткийМелкий2ToolStripMenuItem.Text = "Краткий мелкий столбцом"
        '
        'ЛегендаToolStripMenuItem
        '
        Me.ЛегендаToolStripMenuItem.Image = CType(resources.GetObject("ЛегендаToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ЛегендаToolStripMenuItem.Name = "ЛегендаToolStripMenuItem"
        Me.ЛегендаToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.ЛегендаToolStripMenuItem.Size = New System.Drawing.Size(270, 22)
        Me.ЛегендаToolStripMenuItem.Text = "Легенда"
        '
        'КомпактныйРежимToolStripMenuItem
        '
        Me.КомпактныйРежимToolStripMenuItem.Name = "КомпактныйРежимToolStripMenuItem"
        Me.КомпактныйРежимToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.КомпактныйРежимToolStripMenuItem.Size = New System.Drawing.Size(270, 22)
        Me.КомпактныйРежимToolStripMenuItem.Text = "Компактный режим"
        '
        'ParamsTimer
        '
        Me.ParamsTimer.Enabled = True
        Me.ParamsTimer.Interval = 2500
        '
        'QuickTimer
        '
        Me.QuickTimer.Enabled = True
        Me.QuickTimer.Interval = 500
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem6})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(125, 26)
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem7})
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(124, 22)
        Me.ToolStripMenuItem6.Text = "Снаружи"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(113, 22)
        Me.ToolStripMenuItem7.Text = "Внутри"
        '
        'ContextMenuStrip4
        '
        Me.ContextMenuStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ДобавитьДниВсемКлиентамToolStripMenuItem})
        Me.ContextMenuStrip4.Name = "ContextMenuStrip4"
        Me.ContextMenuStrip4.Size = New System.Drawing.Size(236, 26)
        '
        'ДобавитьДниВсемКлиентамToolStripMenuItem
        '
        Me.ДобавитьДниВсемКлиентамToolStripMenuItem.Image = My.Resources.Resources.edit_add
        Me.ДобавитьДниВсемКлиентамToolStripMenuItem.Name = "ДобавитьДниВсемКлиентамToolStripMenuItem"
        Me.ДобавитьДниВсемКлиентамToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.ДобавитьДниВсемКлиентамToolStripMenuItem.Text = "Добавить дни всем клиентам"
        Me.ДобавитьДниВсемКлиентамToolStripMenuItem.ToolTipText = "Добавляет время всем включеным пользователям" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PS: Поставленные на" & _
            " паузу, остановленные или не работающие из-за окончания времени пользователи - и" & _
            "гнорируются"
        '
        'ListTimer
        '
        Me.ListTimer.Enabled = True
        Me.ListTimer.Interval = 999
        '
        'SlowTimer
        '
        Me.SlowTimer.Enabled = True
        Me.SlowTimer.Interval = 59000
        '
        'HelpLbl
        '
        Me.HelpLbl.AutoSize = True
        Me.HelpLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.HelpLbl.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.HelpLbl.Location = New System.Drawing.Point(355, 315)
        Me.HelpLbl.Name = "HelpLbl"
        Me.HelpLbl.Size = New System.Drawing.Size(197, 13)
        Me.HelpLbl.TabIndex = 54
        Me.HelpLbl.Text = "Нажмите F1, чтобы получить справку"
        '
        'MTNotifyIcon
        '
        Me.MTNotifyIcon.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.MTNotifyIcon.BalloonTipTitle = "MikroTik  +  Trafic Inspector"
        Me.MTNotifyIcon.ContextMenuStrip = Me.MT_ContextMenu
        Me.MTNotifyIcon.Text = "Управление MikroTik активно"
        '
        'MT_ContextMenu
        '
        Me.MT_ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.НастройкиToolStripMenuItem, Me.ВсплывающиеПодсказкиToolStripMenuItem, Me.ToolStripMenuItem12, Me.ОтключитьСинхронизациюToolStripMenuItem, Me.СообщениеОшибкиToolStripMenuItem, Me.ВыходИзIxsaVikToolStripMenuItem})
        Me.MT_ContextMenu.Name = "MT_ContextMenu"
        Me.MT_ContextMenu.Size = New System.Drawing.Size(260, 120)
        '
        'НастройкиToolStripMenuItem
        '
        Me.НастройкиToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.НастройкиToolStripMenuItem.Image = CType(resources.GetObject("НастройкиToolStripMenuItem.Image"), System.Drawing.Image)
        Me.НастройкиToolStripMenuItem.Name = "НастройкиToolStripMenuItem"
        Me.НастройкиToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.НастройкиToolStripMenuItem.Text = "Настройки"
        '
        'ВсплывающиеПодсказкиToolStripMenuItem
        '
        Me.ВсплывающиеПодсказкиToolStripMenuItem.Checked = True
        Me.ВсплывающиеПодсказкиToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ВсплывающиеПодсказкиToolStripMenuItem.Name = "ВсплывающиеПодсказкиToolStripMenuItem"
        Me.ВсплывающиеПодсказкиToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.ВсплывающиеПодсказкиToolStripMenuItem.Text = "Всплывающие подсказки"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(256, 6)
        '
        'ОтключитьСинхронизациюToolStripMenuItem
        '
        Me.ОтключитьСинхронизациюToolStripMenuItem.Image = CType(resources.GetObject("ОтключитьСинхронизациюToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ОтключитьСинхронизациюToolStripMenuItem.Name = "ОтключитьСинхронизациюToolStripMenuItem"
        Me.ОтключитьСинхронизациюToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.ОтключитьСинхронизациюToolStripMenuItem.Text = "Отключить синхрониз. с MikroTik"
        '
        'СообщениеОшибкиToolStripMenuItem
        '
        Me.СообщениеОшибкиToolStripMenuItem.Name = "СообщениеОшибкиToolStripMenuItem"
        Me.СообщениеОшибкиToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.СообщениеОшибкиToolStripMenuItem.Text = "Сообщение ошибки"
        '
        'ВыходИзIxsaVikToolStripMenuItem
        '
        Me.ВыходИзIxsaVikToolStripMenuItem.Image = CType(resources.GetObject("ВыходИзIxsaVikToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ВыходИзIxsaVikToolStripMenuItem.Name = "ВыходИзIxsaVikToolStripMenuItem"
        Me.ВыходИзIxsaVikToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.ВыходИзIxsaVikToolStripMenuItem.Text = "Выход из TI speed Director"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(23, 23)
        '
        'MainFRM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(842, 353)
        Me.Controls.Add(Me.PrevIMG)
        Me.Controls.Add(Me.HelpLbl)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.UsrList)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(-1777, 0)
        Me.MinimumSize = New System.Drawing.Size(720, 380)
        Me.Name = "MainFRM"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "TI speed Director"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        CType(Me.PrevIMG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.ContextMenuStrip4.ResumeLayout(False)
        Me.MT_ContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
