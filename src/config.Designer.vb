Partial Class Config
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Config))
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Ячейка №1")
        Me.PassText = New System.Windows.Forms.TextBox()
        Me.SrvText = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.RefreshTimeText = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CheckBox13 = New System.Windows.Forms.CheckBox()
        Me.NoOFFUsersText = New System.Windows.Forms.TextBox()
        Me.GroupsList = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ВыбратьКаналToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.УстановитьВесToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.AdaptLineO1 = New System.Windows.Forms.RadioButton()
        Me.AdaptLineO2 = New System.Windows.Forms.RadioButton()
        Me.AdaptLineO3 = New System.Windows.Forms.RadioButton()
        Me.SpeedRequestText = New System.Windows.Forms.TextBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.DeltaText = New System.Windows.Forms.TextBox()
        Me.TxText = New System.Windows.Forms.TextBox()
        Me.SleepGaneText = New System.Windows.Forms.TextBox()
        Me.RxText = New System.Windows.Forms.TextBox()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.UsersOnChanel = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.MonitorLineRequest = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.LoopRefreshCheck = New System.Windows.Forms.CheckBox()
        Me.CheckBox17 = New System.Windows.Forms.CheckBox()
        Me.SrvLogin = New System.Windows.Forms.TextBox()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.BalanceAndPausa = New System.Windows.Forms.CheckBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.HideStartCheck = New System.Windows.Forms.CheckBox()
        Me.CheckBox14 = New System.Windows.Forms.CheckBox()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.CheckBox18 = New System.Windows.Forms.CheckBox()
        Me.CheckBox19 = New System.Windows.Forms.CheckBox()
        Me.CheckBox16 = New System.Windows.Forms.CheckBox()
        Me.CheckBox15 = New System.Windows.Forms.CheckBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.ReportCashCheck = New System.Windows.Forms.CheckBox()
        Me.CashReportBox = New System.Windows.Forms.TextBox()
        Me.CheckBox20 = New System.Windows.Forms.CheckBox()
        Me.TipsOnStart = New System.Windows.Forms.CheckBox()
        Me.CheckBox21 = New System.Windows.Forms.CheckBox()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.BalanceAndStart = New System.Windows.Forms.CheckBox()
        Me.LocText = New System.Windows.Forms.TextBox()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.CheckBox22 = New System.Windows.Forms.CheckBox()
        Me.UpdateCheck = New System.Windows.Forms.CheckBox()
        Me.LogsSizeText = New System.Windows.Forms.TextBox()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.LoginsChars = New System.Windows.Forms.TextBox()
        Me.PasswordsChars = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.CheckBox23 = New System.Windows.Forms.CheckBox()
        Me.CheckBox24 = New System.Windows.Forms.CheckBox()
        Me.CheckBox25 = New System.Windows.Forms.CheckBox()
        Me.CheckBox26 = New System.Windows.Forms.CheckBox()
        Me.CheckBox27 = New System.Windows.Forms.CheckBox()
        Me.HideStopped = New System.Windows.Forms.CheckBox()
        Me.HideNotActiveCheck = New System.Windows.Forms.CheckBox()
        Me.GroupsCheck = New System.Windows.Forms.CheckBox()
        Me.HideUnAutorized = New System.Windows.Forms.CheckBox()
        Me.HideDecimalDigits = New System.Windows.Forms.CheckBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.InetCheckBox = New System.Windows.Forms.CheckBox()
        Me.WebCards = New System.Windows.Forms.CheckBox()
        Me.MTSrvText = New System.Windows.Forms.TextBox()
        Me.MTSrvPass = New System.Windows.Forms.TextBox()
        Me.MTSrvLogin = New System.Windows.Forms.TextBox()
        Me.MTUseSyncClients = New System.Windows.Forms.CheckBox()
        Me.MTControlSpeedCheck = New System.Windows.Forms.CheckBox()
        Me.MTEnableCheck = New System.Windows.Forms.CheckBox()
        Me.SyncAlg = New System.Windows.Forms.ComboBox()
        Me.MTGroup = New System.Windows.Forms.ComboBox()
        Me.CheckBox12 = New System.Windows.Forms.CheckBox()
        Me.GetNewMTLicense = New System.Windows.Forms.Button()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.BackUP = New System.Windows.Forms.CheckBox()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.MTSrvPort = New System.Windows.Forms.TextBox()
        Me.CheckBox28 = New System.Windows.Forms.CheckBox()
        Me.CheckBox29 = New System.Windows.Forms.CheckBox()
        Me.BalanceCheck = New System.Windows.Forms.CheckBox()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.SpdTol = New System.Windows.Forms.TextBox()
        Me.DBPath = New System.Windows.Forms.TextBox()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.SPDMethodBox = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.TabPage14 = New System.Windows.Forms.TabPage()
        Me.Aback = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.SpeedLBL = New System.Windows.Forms.Label()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TabPage12 = New System.Windows.Forms.TabPage()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.TabControl4 = New System.Windows.Forms.TabControl()
        Me.TabPage15 = New System.Windows.Forms.TabPage()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TabPage16 = New System.Windows.Forms.TabPage()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TabPage13 = New System.Windows.Forms.TabPage()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.MTArea = New System.Windows.Forms.GroupBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.MTLicPanel = New System.Windows.Forms.Panel()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.ActMT = New System.Windows.Forms.Button()
        Me.SyncArea = New System.Windows.Forms.GroupBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.QuickTimer = New System.Windows.Forms.Timer(Me.components)
        Me.АбонПлатаToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.TabPage14.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.TabControl4.SuspendLayout()
        Me.TabPage15.SuspendLayout()
        Me.TabPage16.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.TabPage13.SuspendLayout()
        Me.MTArea.SuspendLayout()
        Me.MTLicPanel.SuspendLayout()
        Me.SyncArea.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PassText
        '
        Me.PassText.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.PassText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PassText.ForeColor = System.Drawing.Color.Black
        Me.PassText.Location = New System.Drawing.Point(122, 79)
        Me.PassText.Name = "PassText"
        Me.PassText.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PassText.Size = New System.Drawing.Size(257, 20)
        Me.PassText.TabIndex = 1
        Me.PassText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.PassText, "API - пароль" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                "Настраивается в разделе администрирования консоли Трафик Инспектора")
        '
        'SrvText
        '
        Me.SrvText.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.SrvText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SrvText.ForeColor = System.Drawing.Color.Black
        Me.SrvText.Location = New System.Drawing.Point(122, 26)
        Me.SrvText.Name = "SrvText"
        Me.SrvText.Size = New System.Drawing.Size(257, 20)
        Me.SrvText.TabIndex = 0
        Me.SrvText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.SrvText, "IP сервера или его доменное имя, где установлена служба Traffic Inspector")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 79)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 16)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Пароль:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Сервер:"
        '
        'Button2
        '
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Image = My.Resources.Resources.stock_calc_cancel
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(326, 556)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(90, 26)
        Me.Button2.TabIndex = 41
        Me.Button2.Text = "Отмена"
        Me.ToolTip1.SetToolTip(Me.Button2, "Закрыть не сохраняя")
        Me.Button2.UseCompatibleTextRendering = True
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(227, 556)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 26)
        Me.Button1.TabIndex = 40
        Me.Button1.Text = "Ок"
        Me.ToolTip1.SetToolTip(Me.Button1, "Закрыть и сохранить")
        Me.Button1.UseCompatibleTextRendering = True
        Me.Button1.UseVisualStyleBackColor = True
        '
        'RefreshTimeText
        '
        Me.RefreshTimeText.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.RefreshTimeText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RefreshTimeText.ForeColor = System.Drawing.Color.Black
        Me.RefreshTimeText.Location = New System.Drawing.Point(122, 105)
        Me.RefreshTimeText.MaxLength = 4
        Me.RefreshTimeText.Name = "RefreshTimeText"
        Me.RefreshTimeText.Size = New System.Drawing.Size(221, 20)
        Me.RefreshTimeText.TabIndex = 5
        Me.RefreshTimeText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.RefreshTimeText, "Скорость обновления данных" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(число в " & _
                "интервале от 500 до 9999)")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 105)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 16)
        Me.Label6.TabIndex = 43
        Me.Label6.Text = "Обновление:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label8.Location = New System.Drawing.Point(349, 105)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 16)
        Me.Label8.TabIndex = 45
        Me.Label8.Text = "мс."
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 15000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'CheckBox13
        '
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox13.Location = New System.Drawing.Point(21, 25)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(332, 20)
        Me.CheckBox13.TabIndex = 22
        Me.CheckBox13.Text = "Синхрониз. состояние клиентов RAS и TI"
        Me.ToolTip1.SetToolTip(Me.CheckBox13, resources.GetString("CheckBox13.ToolTip"))
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'NoOFFUsersText
        '
        Me.NoOFFUsersText.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.NoOFFUsersText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NoOFFUsersText.ForeColor = System.Drawing.Color.Black
        Me.NoOFFUsersText.Location = New System.Drawing.Point(21, 71)
        Me.NoOFFUsersText.MaxLength = 32700
        Me.NoOFFUsersText.Name = "NoOFFUsersText"
        Me.NoOFFUsersText.Size = New System.Drawing.Size(345, 20)
        Me.NoOFFUsersText.TabIndex = 23
        Me.NoOFFUsersText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NoOFFUsersText, "Укажите имена пользователей через запятую," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "которых запрещено отключать" & _
                " программе")
        '
        'GroupsList
        '
        Me.GroupsList.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GroupsList.BackColor = System.Drawing.Color.White
        Me.GroupsList.CheckBoxes = True
        Me.GroupsList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader1, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.GroupsList.ContextMenuStrip = Me.ContextMenuStrip1
        Me.GroupsList.ForeColor = System.Drawing.Color.Black
        Me.GroupsList.FullRowSelect = True
        Me.GroupsList.GridLines = True
        Me.GroupsList.HideSelection = False
        ListViewItem1.StateImageIndex = 0
        Me.GroupsList.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1})
        Me.GroupsList.LabelWrap = False
        Me.GroupsList.Location = New System.Drawing.Point(12, 45)
        Me.GroupsList.MultiSelect = False
        Me.GroupsList.Name = "GroupsList"
        Me.GroupsList.ShowGroups = False
        Me.GroupsList.Size = New System.Drawing.Size(360, 270)
        Me.GroupsList.SmallImageList = Me.ImageList1
        Me.GroupsList.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.GroupsList.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.GroupsList, "В списке клиентов будут показаны только клиенты из отмеченных групп" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Для привязки канала" & _
                " к группе - правый клик")
        Me.GroupsList.UseCompatibleStateImageBehavior = False
        Me.GroupsList.View = System.Windows.Forms.View.Details
        Me.GroupsList.VirtualListSize = 15
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Группа"
        Me.ColumnHeader2.Width = 135
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Канал"
        Me.ColumnHeader1.Width = 97
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Кол-во"
        Me.ColumnHeader3.Width = 57
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Вес"
        Me.ColumnHeader4.Width = 40
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ВыбратьКаналToolStripMenuItem, Me.УстановитьВесToolStripMenuItem, Me.АбонПлатаToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(166, 92)
        '
        'ВыбратьКаналToolStripMenuItem
        '
        Me.ВыбратьКаналToolStripMenuItem.Name = "ВыбратьКаналToolStripMenuItem"
        Me.ВыбратьКаналToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.ВыбратьКаналToolStripMenuItem.Text = "Выбрать канал"
        '
        'УстановитьВесToolStripMenuItem
        '
        Me.УстановитьВесToolStripMenuItem.Name = "УстановитьВесToolStripMenuItem"
        Me.УстановитьВесToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.УстановитьВесToolStripMenuItem.Text = "Установить вес"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "ManyPeoples.ico")
        '
        'AdaptLineO1
        '
        Me.AdaptLineO1.AutoSize = True
        Me.AdaptLineO1.Checked = True
        Me.AdaptLineO1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AdaptLineO1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.AdaptLineO1.Location = New System.Drawing.Point(13, 15)
        Me.AdaptLineO1.Name = "AdaptLineO1"
        Me.AdaptLineO1.Size = New System.Drawing.Size(47, 17)
        Me.AdaptLineO1.TabIndex = 0
        Me.AdaptLineO1.TabStop = True
        Me.AdaptLineO1.Text = "Нет"
        Me.ToolTip1.SetToolTip(Me.AdaptLineO1, "Не замерять пропускную способность - канал фиксированный")
        Me.AdaptLineO1.UseVisualStyleBackColor = True
        '
        'AdaptLineO2
        '
        Me.AdaptLineO2.AutoSize = True
        Me.AdaptLineO2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AdaptLineO2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.AdaptLineO2.Location = New System.Drawing.Point(65, 15)
        Me.AdaptLineO2.Name = "AdaptLineO2"
        Me.AdaptLineO2.Size = New System.Drawing.Size(124, 17)
        Me.AdaptLineO2.TabIndex = 1
        Me.AdaptLineO2.Text = "По пик.нагрузке"
        Me.ToolTip1.SetToolTip(Me.AdaptLineO2, "Скорость канала = макс. загрузка канала + 15%")
        Me.AdaptLineO2.UseVisualStyleBackColor = True
        '
        'AdaptLineO3
        '
        Me.AdaptLineO3.AutoSize = True
        Me.AdaptLineO3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AdaptLineO3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.AdaptLineO3.Location = New System.Drawing.Point(190, 15)
        Me.AdaptLineO3.Name = "AdaptLineO3"
        Me.AdaptLineO3.Size = New System.Drawing.Size(104, 17)
        Me.AdaptLineO3.TabIndex = 2
        Me.AdaptLineO3.Text = "Speedtest.net"
        Me.ToolTip1.SetToolTip(Me.AdaptLineO3, "Запрос на сервер speedtest.net (раз в час)")
        Me.AdaptLineO3.UseVisualStyleBackColor = True
        '
        'SpeedRequestText
        '
        Me.SpeedRequestText.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.SpeedRequestText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SpeedRequestText.Enabled = False
        Me.SpeedRequestText.ForeColor = System.Drawing.Color.Black
        Me.SpeedRequestText.Location = New System.Drawing.Point(70, 10)
        Me.SpeedRequestText.Name = "SpeedRequestText"
        Me.SpeedRequestText.Size = New System.Drawing.Size(239, 20)
        Me.SpeedRequestText.TabIndex = 14
        Me.SpeedRequestText.Text = "http://st.netbynet.ru/speedtest/random1000x1000.jpg?x=1258646684614-1"
        Me.SpeedRequestText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.SpeedRequestText, "Адрес запроса теста скорости. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "НАСТОЯТЕЛЬНО рекомендуется ввести ссылк" & _
                "у для своего региона" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(по умолчанию выбран г. Москва)")
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.RadioButton1.Location = New System.Drawing.Point(22, 20)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(97, 20)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Стандарт"
        Me.ToolTip1.SetToolTip(Me.RadioButton1, "Стандартный режим распределения пропускной способности канала" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Всем поровну с учётом веса трафик" & _
                "а и максимальных ограничений)")
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RadioButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.RadioButton2.Location = New System.Drawing.Point(22, 42)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(99, 20)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Экономия"
        Me.ToolTip1.SetToolTip(Me.RadioButton2, resources.GetString("RadioButton2.ToolTip"))
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'DeltaText
        '
        Me.DeltaText.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.DeltaText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DeltaText.ForeColor = System.Drawing.Color.Black
        Me.DeltaText.Location = New System.Drawing.Point(273, 44)
        Me.DeltaText.MaxLength = 3
        Me.DeltaText.Name = "DeltaText"
        Me.DeltaText.Size = New System.Drawing.Size(36, 20)
        Me.DeltaText.TabIndex = 2
        Me.DeltaText.Text = "60"
        Me.DeltaText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.DeltaText, resources.GetString("DeltaText.ToolTip"))
        '
        'TxText
        '
        Me.TxText.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxText.ForeColor = System.Drawing.Color.Black
        Me.TxText.Location = New System.Drawing.Point(216, 15)
        Me.TxText.Name = "TxText"
        Me.TxText.Size = New System.Drawing.Size(60, 20)
        Me.TxText.TabIndex = 3
        Me.TxText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TxText, "Ширина исходящего канала")
        '
        'SleepGaneText
        '
        Me.SleepGaneText.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.SleepGaneText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SleepGaneText.ForeColor = System.Drawing.Color.Black
        Me.SleepGaneText.Location = New System.Drawing.Point(125, 46)
        Me.SleepGaneText.Name = "SleepGaneText"
        Me.SleepGaneText.Size = New System.Drawing.Size(59, 20)
        Me.SleepGaneText.TabIndex = 4
        Me.SleepGaneText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.SleepGaneText, "Скорость, ниже которой клиент считается спящим")
        '
        'RxText
        '
        Me.RxText.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.RxText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RxText.ForeColor = System.Drawing.Color.Black
        Me.RxText.Location = New System.Drawing.Point(125, 15)
        Me.RxText.Name = "RxText"
        Me.RxText.Size = New System.Drawing.Size(60, 20)
        Me.RxText.TabIndex = 2
        Me.RxText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.RxText, "Ширина входящего канала")
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.SystemColors.ControlDark
        Me.TabPage7.Controls.Add(Me.Label24)
        Me.TabPage7.Controls.Add(Me.UsersOnChanel)
        Me.TabPage7.Controls.Add(Me.Label23)
        Me.TabPage7.Controls.Add(Me.RxText)
        Me.TabPage7.Controls.Add(Me.Label3)
        Me.TabPage7.Controls.Add(Me.Label7)
        Me.TabPage7.Controls.Add(Me.Label4)
        Me.TabPage7.Controls.Add(Me.Label5)
        Me.TabPage7.Controls.Add(Me.SleepGaneText)
        Me.TabPage7.Controls.Add(Me.TxText)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(337, 116)
        Me.TabPage7.TabIndex = 2
        Me.TabPage7.Text = "Ширина"
        Me.ToolTip1.SetToolTip(Me.TabPage7, "Данная вкладка отображает текущую ширину канала. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Если у вас включено ""Измененять ширину " & _
                "канала по расписанию""," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "то ширину канала нужно изменять на вкладке ""Замер""")
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label24.Location = New System.Drawing.Point(190, 77)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(97, 16)
        Me.Label24.TabIndex = 49
        Me.Label24.Text = "клиента(ов)"
        '
        'UsersOnChanel
        '
        Me.UsersOnChanel.BackColor = System.Drawing.SystemColors.ControlDark
        Me.UsersOnChanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsersOnChanel.ForeColor = System.Drawing.Color.Maroon
        Me.UsersOnChanel.Location = New System.Drawing.Point(125, 77)
        Me.UsersOnChanel.Name = "UsersOnChanel"
        Me.UsersOnChanel.ReadOnly = True
        Me.UsersOnChanel.Size = New System.Drawing.Size(59, 20)
        Me.UsersOnChanel.TabIndex = 5
        Me.UsersOnChanel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.UsersOnChanel, "Количество клиентов, обслуживаемых выбранным каналом")
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label23.Location = New System.Drawing.Point(6, 77)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(83, 16)
        Me.Label23.TabIndex = 47
        Me.Label23.Text = "Нагрузка:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(117, 16)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Канал Вх / Исх:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label7.Location = New System.Drawing.Point(191, 46)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 16)
        Me.Label7.TabIndex = 44
        Me.Label7.Text = "Кбит/сек."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 16)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Порог сна:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label5.Location = New System.Drawing.Point(191, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(21, 16)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = " / "
        '
        'MonitorLineRequest
        '
        Me.MonitorLineRequest.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MonitorLineRequest.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MonitorLineRequest.ForeColor = System.Drawing.Color.Black
        Me.MonitorLineRequest.Location = New System.Drawing.Point(89, 3)
        Me.MonitorLineRequest.Name = "MonitorLineRequest"
        Me.MonitorLineRequest.Size = New System.Drawing.Size(235, 20)
        Me.MonitorLineRequest.TabIndex = 16
        Me.MonitorLineRequest.Text = "http://st.netbynet.ru/speedtest/random1000x1000.jpg?x=1258646684614-1"
        Me.MonitorLineRequest.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.MonitorLineRequest, "Адрес запроса теста скорости." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "НАСТОЯТЕЛЬНО рекомендуется ввести ссылку для своего" & _
                " региона" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(по умолчанию выбран г. Москва)")
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox2.ForeColor = System.Drawing.Color.Black
        Me.TextBox2.Location = New System.Drawing.Point(89, 37)
        Me.TextBox2.MaxLength = 4
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(65, 20)
        Me.TextBox2.TabIndex = 18
        Me.TextBox2.Text = "60"
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TextBox2, "Промежуток времени через который сервер будет" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "замерять пропускную способнос" & _
                "ть каналов")
        '
        'LoopRefreshCheck
        '
        Me.LoopRefreshCheck.AutoSize = True
        Me.LoopRefreshCheck.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LoopRefreshCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LoopRefreshCheck.Location = New System.Drawing.Point(15, 131)
        Me.LoopRefreshCheck.Name = "LoopRefreshCheck"
        Me.LoopRefreshCheck.Size = New System.Drawing.Size(202, 20)
        Me.LoopRefreshCheck.TabIndex = 52
        Me.LoopRefreshCheck.Text = "Обновлять непрерывно"
        Me.ToolTip1.SetToolTip(Me.LoopRefreshCheck, "Включение этого режима предписывает программе обновлять траффик и баланс клиентов" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "в реальном времени. Это мо" & _
                "жет негативно сказаться на быстродействии." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(работат только в ТИ1)")
        Me.LoopRefreshCheck.UseVisualStyleBackColor = True
        '
        'CheckBox17
        '
        Me.CheckBox17.AutoSize = True
        Me.CheckBox17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox17.Location = New System.Drawing.Point(12, 434)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Size = New System.Drawing.Size(209, 20)
        Me.CheckBox17.TabIndex = 52
        Me.CheckBox17.Text = "Брать лимиты из группы"
        Me.ToolTip1.SetToolTip(Me.CheckBox17, resources.GetString("CheckBox17.ToolTip"))
        Me.CheckBox17.UseVisualStyleBackColor = True
        '
        'SrvLogin
        '
        Me.SrvLogin.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.SrvLogin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SrvLogin.ForeColor = System.Drawing.Color.DimGray
        Me.SrvLogin.Location = New System.Drawing.Point(122, 53)
        Me.SrvLogin.Name = "SrvLogin"
        Me.SrvLogin.Size = New System.Drawing.Size(257, 20)
        Me.SrvLogin.TabIndex = 1
        Me.SrvLogin.Text = "Только для ТИ v.2.0.0"
        Me.SrvLogin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.SrvLogin, "Для авторизации в Traffic Inspector v.2.0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Если у вас установлена первая версия " & _
                "- оставьте поле пустым")
        '
        'Button11
        '
        Me.Button11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button11.Image = CType(resources.GetObject("Button11.Image"), System.Drawing.Image)
        Me.Button11.Location = New System.Drawing.Point(15, 18)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(22, 21)
        Me.Button11.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.Button11, "Удалить выбранный канал")
        Me.Button11.UseVisualStyleBackColor = True
        '
        'BalanceAndPausa
        '
        Me.BalanceAndPausa.AutoSize = True
        Me.BalanceAndPausa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BalanceAndPausa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.BalanceAndPausa.Location = New System.Drawing.Point(13, 6)
        Me.BalanceAndPausa.Name = "BalanceAndPausa"
        Me.BalanceAndPausa.Size = New System.Drawing.Size(287, 20)
        Me.BalanceAndPausa.TabIndex = 52
        Me.BalanceAndPausa.Text = "При обнулении баланса - на паузу"
        Me.ToolTip1.SetToolTip(Me.BalanceAndPausa, "При обнулении баланса ставить клиента на паузу" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "для прекращения снятия абонен" & _
                "тской платы" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(для ТИ1 учитывается размер кредита)")
        Me.BalanceAndPausa.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(43, 18)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(325, 21)
        Me.ComboBox1.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.ComboBox1, "Название канала" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Введите новое имя и нажмите Enter чтобы добавить новый канал")
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(13, 6)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(256, 20)
        Me.CheckBox1.TabIndex = 48
        Me.CheckBox1.Text = "Запускаться вместе с Windows"
        Me.ToolTip1.SetToolTip(Me.CheckBox1, "TI speed Director будет запускаться при старте с Windows")
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'HideStartCheck
        '
        Me.HideStartCheck.AutoSize = True
        Me.HideStartCheck.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HideStartCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.HideStartCheck.Location = New System.Drawing.Point(13, 32)
        Me.HideStartCheck.Name = "HideStartCheck"
        Me.HideStartCheck.Size = New System.Drawing.Size(206, 20)
        Me.HideStartCheck.TabIndex = 49
        Me.HideStartCheck.Text = "Запускаться свёрнутым"
        Me.ToolTip1.SetToolTip(Me.HideStartCheck, "При запуске приложение автоматически будет сворачиваться в трей")
        Me.HideStartCheck.UseVisualStyleBackColor = True
        '
        'CheckBox14
        '
        Me.CheckBox14.AutoSize = True
        Me.CheckBox14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox14.Location = New System.Drawing.Point(13, 32)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(206, 20)
        Me.CheckBox14.TabIndex = 51
        Me.CheckBox14.Text = "Запускаться как сервис"
        Me.ToolTip1.SetToolTip(Me.CheckBox14, "TI speed Director будет запускаться как сервис" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Сервисы стартуют в фоне вместе" & _
                " с операционной " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "системой, даже если администратор не совершил " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "вход в свою учётную запись)")
        Me.CheckBox14.UseVisualStyleBackColor = True
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox11.Location = New System.Drawing.Point(13, 6)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(284, 20)
        Me.CheckBox11.TabIndex = 50
        Me.CheckBox11.Text = "Показывать информер возле трея"
        Me.ToolTip1.SetToolTip(Me.CheckBox11, "Возле трея будет ""висеть"" маленький информер, отображающий " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "общую ско" & _
                "рость, количество активных клиентов и т.д.")
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'CheckBox18
        '
        Me.CheckBox18.AutoSize = True
        Me.CheckBox18.Checked = True
        Me.CheckBox18.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox18.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox18.Location = New System.Drawing.Point(199, 104)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.Size = New System.Drawing.Size(68, 16)
        Me.CheckBox18.TabIndex = 57
        Me.CheckBox18.Text = "Из кэша"
        Me.ToolTip1.SetToolTip(Me.CheckBox18, "Трафик наработанный клиентом из кеша")
        Me.CheckBox18.UseVisualStyleBackColor = True
        '
        'CheckBox19
        '
        Me.CheckBox19.AutoSize = True
        Me.CheckBox19.Checked = True
        Me.CheckBox19.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox19.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox19.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox19.Location = New System.Drawing.Point(199, 78)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.Size = New System.Drawing.Size(95, 16)
        Me.CheckBox19.TabIndex = 56
        Me.CheckBox19.Text = "Вх./Исх.траф"
        Me.ToolTip1.SetToolTip(Me.CheckBox19, "Наработанный входящий / исходящий трафик")
        Me.CheckBox19.UseVisualStyleBackColor = True
        '
        'CheckBox16
        '
        Me.CheckBox16.AutoSize = True
        Me.CheckBox16.Checked = True
        Me.CheckBox16.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox16.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox16.Location = New System.Drawing.Point(199, 52)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(62, 16)
        Me.CheckBox16.TabIndex = 55
        Me.CheckBox16.Text = "% загр."
        Me.ToolTip1.SetToolTip(Me.CheckBox16, "% загрузки пользователем выделенного ему канала")
        Me.CheckBox16.UseVisualStyleBackColor = True
        '
        'CheckBox15
        '
        Me.CheckBox15.AutoSize = True
        Me.CheckBox15.Checked = True
        Me.CheckBox15.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox15.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox15.Location = New System.Drawing.Point(199, 26)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(69, 16)
        Me.CheckBox15.TabIndex = 54
        Me.CheckBox15.Text = "IP-адрес"
        Me.ToolTip1.SetToolTip(Me.CheckBox15, "IP-адрес с которого клиент был авторизован")
        Me.CheckBox15.UseVisualStyleBackColor = True
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox10.Location = New System.Drawing.Point(23, 52)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(60, 16)
        Me.CheckBox10.TabIndex = 53
        Me.CheckBox10.Text = "Группа"
        Me.ToolTip1.SetToolTip(Me.CheckBox10, "Название группы")
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Checked = True
        Me.CheckBox6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox6.Location = New System.Drawing.Point(93, 52)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(91, 16)
        Me.CheckBox6.TabIndex = 50
        Me.CheckBox6.Text = "Скор.Вх/Исх"
        Me.ToolTip1.SetToolTip(Me.CheckBox6, "Текущая входящая / исходящая скорость")
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Checked = True
        Me.CheckBox7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox7.Location = New System.Drawing.Point(93, 78)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(44, 16)
        Me.CheckBox7.TabIndex = 51
        Me.CheckBox7.Text = "Дни"
        Me.ToolTip1.SetToolTip(Me.CheckBox7, "Дни, оставшиеся до отключения клиента по датам")
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Checked = True
        Me.CheckBox8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox8.Location = New System.Drawing.Point(93, 104)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(43, 16)
        Me.CheckBox8.TabIndex = 52
        Me.CheckBox8.Text = "Вес"
        Me.ToolTip1.SetToolTip(Me.CheckBox8, "Вес (приоритет) трафика клиента")
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox2.Location = New System.Drawing.Point(23, 26)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(45, 16)
        Me.CheckBox2.TabIndex = 6
        Me.CheckBox2.Text = "Имя"
        Me.ToolTip1.SetToolTip(Me.CheckBox2, "Имя клиента")
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Checked = True
        Me.CheckBox3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox3.Location = New System.Drawing.Point(23, 78)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(63, 16)
        Me.CheckBox3.TabIndex = 46
        Me.CheckBox3.Text = "Трафик"
        Me.ToolTip1.SetToolTip(Me.CheckBox3, "Наработанный клиентом трафик")
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox4.Location = New System.Drawing.Point(23, 104)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(62, 16)
        Me.CheckBox4.TabIndex = 48
        Me.CheckBox4.Text = "Баланс"
        Me.ToolTip1.SetToolTip(Me.CheckBox4, "Текущий баланс")
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Checked = True
        Me.CheckBox5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox5.Location = New System.Drawing.Point(93, 26)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(86, 16)
        Me.CheckBox5.TabIndex = 49
        Me.CheckBox5.Text = "Огр. Вх/Исх"
        Me.ToolTip1.SetToolTip(Me.CheckBox5, "Ограничение входящей / исходящей скорости")
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button3.Location = New System.Drawing.Point(262, 343)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(111, 26)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "Снять отметки"
        Me.ToolTip1.SetToolTip(Me.Button3, "Снять отметки со всех групп")
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button4.Location = New System.Drawing.Point(145, 343)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(111, 26)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "Отметить всё"
        Me.ToolTip1.SetToolTip(Me.Button4, "Отметить все группы")
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button8.Location = New System.Drawing.Point(19, 77)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(347, 27)
        Me.Button8.TabIndex = 1
        Me.Button8.Text = "Изменения ограничений клиентам"
        Me.ToolTip1.SetToolTip(Me.Button8, "Когда TI speed Director меняет ограничения пользователям," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "они попадают в лог-фай" & _
                "л, который можно посмотреть здесь")
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button7.Location = New System.Drawing.Point(19, 143)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(347, 27)
        Me.Button7.TabIndex = 3
        Me.Button7.Text = "Лог работы сервиса"
        Me.ToolTip1.SetToolTip(Me.Button7, "Просмотр событий работы сервиса")
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button6.Location = New System.Drawing.Point(19, 110)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(347, 27)
        Me.Button6.TabIndex = 2
        Me.Button6.Text = "Лог работы программы"
        Me.ToolTip1.SetToolTip(Me.Button6, "Просмотр событий работы программы")
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button5.Location = New System.Drawing.Point(19, 45)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(347, 26)
        Me.Button5.TabIndex = 0
        Me.Button5.Text = "Замеры скорости канала"
        Me.ToolTip1.SetToolTip(Me.Button5, "Просмотр результатов замеров пропускной способности каналов")
        Me.Button5.UseVisualStyleBackColor = False
        '
        'ReportCashCheck
        '
        Me.ReportCashCheck.AutoSize = True
        Me.ReportCashCheck.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ReportCashCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ReportCashCheck.Location = New System.Drawing.Point(19, 25)
        Me.ReportCashCheck.Name = "ReportCashCheck"
        Me.ReportCashCheck.Size = New System.Drawing.Size(337, 20)
        Me.ReportCashCheck.TabIndex = 53
        Me.ReportCashCheck.Text = "Сообщать клиенту о пополнении баланса"
        Me.ToolTip1.SetToolTip(Me.ReportCashCheck, "При пополнении баланса через TI speed Director" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "клиент будет получать сообщение" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(работает, если клиент а" & _
                "вторизуется через агента) ")
        Me.ReportCashCheck.UseVisualStyleBackColor = True
        '
        'CashReportBox
        '
        Me.CashReportBox.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.CashReportBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CashReportBox.ForeColor = System.Drawing.Color.Black
        Me.CashReportBox.Location = New System.Drawing.Point(64, 3)
        Me.CashReportBox.MaxLength = 255
        Me.CashReportBox.Multiline = True
        Me.CashReportBox.Name = "CashReportBox"
        Me.CashReportBox.Size = New System.Drawing.Size(293, 45)
        Me.CashReportBox.TabIndex = 16
        Me.CashReportBox.Text = "1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4"
        Me.ToolTip1.SetToolTip(Me.CashReportBox, "Текст сообщения, которое получит пользователь")
        '
        'CheckBox20
        '
        Me.CheckBox20.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox20.BackColor = System.Drawing.SystemColors.ControlDark
        Me.CheckBox20.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CheckBox20.CausesValidation = False
        Me.CheckBox20.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox20.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox20.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CheckBox20.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CheckBox20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox20.Image = CType(resources.GetObject("CheckBox20.Image"), System.Drawing.Image)
        Me.CheckBox20.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckBox20.Location = New System.Drawing.Point(11, 68)
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.Size = New System.Drawing.Size(332, 30)
        Me.CheckBox20.TabIndex = 48
        Me.CheckBox20.Text = "Комфортный сёрфинг"
        Me.CheckBox20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.CheckBox20, resources.GetString("CheckBox20.ToolTip"))
        Me.CheckBox20.UseVisualStyleBackColor = False
        '
        'TipsOnStart
        '
        Me.TipsOnStart.AutoSize = True
        Me.TipsOnStart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TipsOnStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TipsOnStart.Location = New System.Drawing.Point(13, 56)
        Me.TipsOnStart.Name = "TipsOnStart"
        Me.TipsOnStart.Size = New System.Drawing.Size(260, 20)
        Me.TipsOnStart.TabIndex = 51
        Me.TipsOnStart.Text = "Показывать советы при старте"
        Me.ToolTip1.SetToolTip(Me.TipsOnStart, "При запуске программы показывать форму " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "с советами по настройке TI speed Di" & _
                "rector")
        Me.TipsOnStart.UseVisualStyleBackColor = True
        '
        'CheckBox21
        '
        Me.CheckBox21.AutoSize = True
        Me.CheckBox21.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox21.Location = New System.Drawing.Point(13, 6)
        Me.CheckBox21.Name = "CheckBox21"
        Me.CheckBox21.Size = New System.Drawing.Size(170, 20)
        Me.CheckBox21.TabIndex = 52
        Me.CheckBox21.Text = "Режим наблюдения"
        Me.ToolTip1.SetToolTip(Me.CheckBox21, resources.GetString("CheckBox21.ToolTip"))
        Me.CheckBox21.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button12.Location = New System.Drawing.Point(283, 6)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(82, 44)
        Me.Button12.TabIndex = 53
        Me.Button12.Text = "Пересоздать ярлыки"
        Me.ToolTip1.SetToolTip(Me.Button12, "При нажатии кнопки будут созданы ярлыки " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "для сервиса, програм" & _
                "мы и режима наблюдения," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "и помещены в папку с программой и на рабочий стол")
        Me.Button12.UseVisualStyleBackColor = False
        '
        'BalanceAndStart
        '
        Me.BalanceAndStart.AutoSize = True
        Me.BalanceAndStart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BalanceAndStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.BalanceAndStart.Location = New System.Drawing.Point(13, 32)
        Me.BalanceAndStart.Name = "BalanceAndStart"
        Me.BalanceAndStart.Size = New System.Drawing.Size(281, 20)
        Me.BalanceAndStart.TabIndex = 53
        Me.BalanceAndStart.Text = "При пополнении баланса - запуск"
        Me.ToolTip1.SetToolTip(Me.BalanceAndStart, "При выходе клиента из минуса снимать его " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "с паузы и возобновлять его ра" & _
                "боту" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(для ТИ1 учитывается размер кредита)")
        Me.BalanceAndStart.UseVisualStyleBackColor = True
        '
        'LocText
        '
        Me.LocText.BackColor = System.Drawing.SystemColors.ControlDark
        Me.LocText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LocText.ForeColor = System.Drawing.Color.Maroon
        Me.LocText.Location = New System.Drawing.Point(223, 25)
        Me.LocText.Name = "LocText"
        Me.LocText.ReadOnly = True
        Me.LocText.Size = New System.Drawing.Size(27, 20)
        Me.LocText.TabIndex = 55
        Me.LocText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.LocText, "Коэффициэнт локального трафика." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Если вы считаете, что TI speed Director неп" & _
                "равильно определяет" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "бесплатный трафик, попробуйте подвигать эт" & _
                "от ползунок.")
        '
        'TrackBar1
        '
        Me.TrackBar1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TrackBar1.LargeChange = 1
        Me.TrackBar1.Location = New System.Drawing.Point(58, 25)
        Me.TrackBar1.Maximum = 20
        Me.TrackBar1.Minimum = 1
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(162, 40)
        Me.TrackBar1.TabIndex = 54
        Me.ToolTip1.SetToolTip(Me.TrackBar1, "Коэффициэнт локального трафика." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Если вы считаете, что TI speed Director неп" & _
                "равильно определяет" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "бесплатный трафик, попробуйте подвигать эт" & _
                "от ползунок.")
        Me.TrackBar1.Value = 7
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label29.Location = New System.Drawing.Point(-30, 25)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(89, 16)
        Me.Label29.TabIndex = 56
        Me.Label29.Text = "Коэф. лок.:"
        Me.ToolTip1.SetToolTip(Me.Label29, "Коэффициэнт локального трафика." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Если вы считаете, что TI speed Director неп" & _
                "равильно определяет" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "бесплатный трафик, попробуйте подвигать эт" & _
                "от ползунок.")
        '
        'CheckBox22
        '
        Me.CheckBox22.AutoSize = True
        Me.CheckBox22.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox22.Location = New System.Drawing.Point(13, 56)
        Me.CheckBox22.Name = "CheckBox22"
        Me.CheckBox22.Size = New System.Drawing.Size(283, 20)
        Me.CheckBox22.TabIndex = 52
        Me.CheckBox22.Text = "Учитывать трафик слабоактивных"
        Me.ToolTip1.SetToolTip(Me.CheckBox22, "Во время распределения канала резервировать для" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "спящих пользователей ширину канала " & _
                "= порогу сна ")
        Me.CheckBox22.UseVisualStyleBackColor = True
        '
        'UpdateCheck
        '
        Me.UpdateCheck.AutoSize = True
        Me.UpdateCheck.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UpdateCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.UpdateCheck.Location = New System.Drawing.Point(13, 30)
        Me.UpdateCheck.Name = "UpdateCheck"
        Me.UpdateCheck.Size = New System.Drawing.Size(261, 20)
        Me.UpdateCheck.TabIndex = 57
        Me.UpdateCheck.Text = "Сообщать о новой версии 1 раз"
        Me.ToolTip1.SetToolTip(Me.UpdateCheck, "Если опция включена программа будет только один раз" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "предлагать загрузить новую версию TI" & _
                " speed Director")
        Me.UpdateCheck.UseVisualStyleBackColor = True
        '
        'LogsSizeText
        '
        Me.LogsSizeText.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LogsSizeText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LogsSizeText.ForeColor = System.Drawing.Color.Black
        Me.LogsSizeText.Location = New System.Drawing.Point(183, 176)
        Me.LogsSizeText.MaxLength = 32700
        Me.LogsSizeText.Name = "LogsSizeText"
        Me.LogsSizeText.Size = New System.Drawing.Size(78, 20)
        Me.LogsSizeText.TabIndex = 26
        Me.LogsSizeText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.LogsSizeText, "Укажите максимальный размер лог-файлов")
        '
        'Button13
        '
        Me.Button13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button13.Location = New System.Drawing.Point(49, 61)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(280, 41)
        Me.Button13.TabIndex = 8
        Me.Button13.Text = "Создать дизайн"
        Me.ToolTip1.SetToolTip(Me.Button13, "Открыть дизайнер")
        Me.Button13.UseVisualStyleBackColor = False
        '
        'LoginsChars
        '
        Me.LoginsChars.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LoginsChars.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LoginsChars.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LoginsChars.ForeColor = System.Drawing.Color.Black
        Me.LoginsChars.Location = New System.Drawing.Point(9, 22)
        Me.LoginsChars.Name = "LoginsChars"
        Me.LoginsChars.Size = New System.Drawing.Size(329, 20)
        Me.LoginsChars.TabIndex = 8
        Me.LoginsChars.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.LoginsChars, "Использовать этот набор символов для создания логинов карт оплаты" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Введите символы без пробелов")
        '
        'PasswordsChars
        '
        Me.PasswordsChars.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.PasswordsChars.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PasswordsChars.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.PasswordsChars.ForeColor = System.Drawing.Color.Black
        Me.PasswordsChars.Location = New System.Drawing.Point(9, 64)
        Me.PasswordsChars.Name = "PasswordsChars"
        Me.PasswordsChars.Size = New System.Drawing.Size(329, 20)
        Me.PasswordsChars.TabIndex = 10
        Me.PasswordsChars.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.PasswordsChars, "Использовать этот набор символов для создания паролей карт оплаты" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Введите символы без пробелов")
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.SystemColors.ControlDark
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox3.ForeColor = System.Drawing.Color.Black
        Me.TextBox3.Location = New System.Drawing.Point(135, 28)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(66, 20)
        Me.TextBox3.TabIndex = 8
        Me.TextBox3.Text = "2477"
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TextBox3, "TCP порт через который осуществляется обмен данными" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "между TI speed Director  и  TI" & _
                " speed Agent")
        '
        'CheckBox23
        '
        Me.CheckBox23.AutoSize = True
        Me.CheckBox23.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox23.Location = New System.Drawing.Point(24, 111)
        Me.CheckBox23.Name = "CheckBox23"
        Me.CheckBox23.Size = New System.Drawing.Size(266, 20)
        Me.CheckBox23.TabIndex = 49
        Me.CheckBox23.Text = "Не отсылать скорость клиентам"
        Me.ToolTip1.SetToolTip(Me.CheckBox23, "При включении у клиентов в TI speed Agent перестанет отображаться их текущая скорость," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "но это позвол" & _
                "итт существенно снизить нагрузку на CPU на сервере")
        Me.CheckBox23.UseVisualStyleBackColor = True
        '
        'CheckBox24
        '
        Me.CheckBox24.AutoSize = True
        Me.CheckBox24.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox24.Location = New System.Drawing.Point(6, 16)
        Me.CheckBox24.Name = "CheckBox24"
        Me.CheckBox24.Size = New System.Drawing.Size(320, 20)
        Me.CheckBox24.TabIndex = 50
        Me.CheckBox24.Text = "Разрешить отрицательное пополнение"
        Me.ToolTip1.SetToolTip(Me.CheckBox24, "Разрешить пользователям пополнять баланс со знаком минус: т.е. деньги с лицевого " & _
                "счёта переводить на карту")
        Me.CheckBox24.UseVisualStyleBackColor = True
        '
        'CheckBox25
        '
        Me.CheckBox25.AutoSize = True
        Me.CheckBox25.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox25.Location = New System.Drawing.Point(13, 58)
        Me.CheckBox25.Name = "CheckBox25"
        Me.CheckBox25.Size = New System.Drawing.Size(339, 20)
        Me.CheckBox25.TabIndex = 54
        Me.CheckBox25.Text = "Отключать ""скорость по умолчанию"" в ТИ"
        Me.ToolTip1.SetToolTip(Me.CheckBox25, resources.GetString("CheckBox25.ToolTip"))
        Me.CheckBox25.UseVisualStyleBackColor = True
        '
        'CheckBox26
        '
        Me.CheckBox26.AutoSize = True
        Me.CheckBox26.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox26.Location = New System.Drawing.Point(6, 42)
        Me.CheckBox26.Name = "CheckBox26"
        Me.CheckBox26.Size = New System.Drawing.Size(332, 20)
        Me.CheckBox26.TabIndex = 51
        Me.CheckBox26.Text = "Всегда перечислять весь номинал карты"
        Me.ToolTip1.SetToolTip(Me.CheckBox26, "Сразу переводить на счёт пользователя весь номинал карты" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(не выводить запрос суммы пополн" & _
                "ения)")
        Me.CheckBox26.UseVisualStyleBackColor = True
        '
        'CheckBox27
        '
        Me.CheckBox27.AutoSize = True
        Me.CheckBox27.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox27.Location = New System.Drawing.Point(21, 19)
        Me.CheckBox27.Name = "CheckBox27"
        Me.CheckBox27.Size = New System.Drawing.Size(154, 20)
        Me.CheckBox27.TabIndex = 50
        Me.CheckBox27.Text = "Записывать логи"
        Me.ToolTip1.SetToolTip(Me.CheckBox27, "Записывать события в лог файлы")
        Me.CheckBox27.UseVisualStyleBackColor = True
        '
        'HideStopped
        '
        Me.HideStopped.AutoSize = True
        Me.HideStopped.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HideStopped.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.HideStopped.Location = New System.Drawing.Point(23, 52)
        Me.HideStopped.Name = "HideStopped"
        Me.HideStopped.Size = New System.Drawing.Size(216, 20)
        Me.HideStopped.TabIndex = 46
        Me.HideStopped.Text = "Скрывать остановленных"
        Me.ToolTip1.SetToolTip(Me.HideStopped, "Скрывать клиентов, которые остановлены, поставлены на паузу, или заблокированны " & _
                "по датам")
        Me.HideStopped.UseVisualStyleBackColor = True
        '
        'HideNotActiveCheck
        '
        Me.HideNotActiveCheck.AutoSize = True
        Me.HideNotActiveCheck.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HideNotActiveCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.HideNotActiveCheck.Location = New System.Drawing.Point(23, 78)
        Me.HideNotActiveCheck.Name = "HideNotActiveCheck"
        Me.HideNotActiveCheck.Size = New System.Drawing.Size(189, 20)
        Me.HideNotActiveCheck.TabIndex = 50
        Me.HideNotActiveCheck.Text = "Скрывать неактивных"
        Me.ToolTip1.SetToolTip(Me.HideNotActiveCheck, "Скрывать клиентов с теущей скоростью <= 2 Кбит/сек.")
        Me.HideNotActiveCheck.UseVisualStyleBackColor = True
        '
        'GroupsCheck
        '
        Me.GroupsCheck.AutoSize = True
        Me.GroupsCheck.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GroupsCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupsCheck.Location = New System.Drawing.Point(23, 26)
        Me.GroupsCheck.Name = "GroupsCheck"
        Me.GroupsCheck.Size = New System.Drawing.Size(155, 20)
        Me.GroupsCheck.TabIndex = 6
        Me.GroupsCheck.Text = "Скрывать группы"
        Me.ToolTip1.SetToolTip(Me.GroupsCheck, "Скрывать группы в списке клиентов")
        Me.GroupsCheck.UseVisualStyleBackColor = True
        '
        'HideUnAutorized
        '
        Me.HideUnAutorized.AutoSize = True
        Me.HideUnAutorized.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HideUnAutorized.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.HideUnAutorized.Location = New System.Drawing.Point(23, 104)
        Me.HideUnAutorized.Name = "HideUnAutorized"
        Me.HideUnAutorized.Size = New System.Drawing.Size(244, 20)
        Me.HideUnAutorized.TabIndex = 51
        Me.HideUnAutorized.Text = "Скрывать неавторизованных"
        Me.ToolTip1.SetToolTip(Me.HideUnAutorized, "Скрывать клиентов, которые не авторизованы на сервере")
        Me.HideUnAutorized.UseVisualStyleBackColor = True
        '
        'HideDecimalDigits
        '
        Me.HideDecimalDigits.AutoSize = True
        Me.HideDecimalDigits.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HideDecimalDigits.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.HideDecimalDigits.Location = New System.Drawing.Point(23, 130)
        Me.HideDecimalDigits.Name = "HideDecimalDigits"
        Me.HideDecimalDigits.Size = New System.Drawing.Size(213, 20)
        Me.HideDecimalDigits.TabIndex = 52
        Me.HideDecimalDigits.Text = "Скрывать дробную часть"
        Me.ToolTip1.SetToolTip(Me.HideDecimalDigits, "Скрывать дробную часть в столбцах ""Баланс"", ""Трафик"" и т.д.")
        Me.HideDecimalDigits.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button9.Location = New System.Drawing.Point(22, 156)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(140, 26)
        Me.Button9.TabIndex = 53
        Me.Button9.Text = "Шрифт списка клиентов"
        Me.ToolTip1.SetToolTip(Me.Button9, "Нажав на эту кнопку, вы сможете установить размер и стиль шрифта списка клиентов")
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button10.Location = New System.Drawing.Point(224, 156)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(140, 26)
        Me.Button10.TabIndex = 54
        Me.Button10.Text = "Цвет фона списка"
        Me.ToolTip1.SetToolTip(Me.Button10, "Нажав на эту кнопку, вы сможете установить цвет фона списка клиентов")
        Me.Button10.UseVisualStyleBackColor = False
        '
        'InetCheckBox
        '
        Me.InetCheckBox.AutoSize = True
        Me.InetCheckBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.InetCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.InetCheckBox.Location = New System.Drawing.Point(12, 82)
        Me.InetCheckBox.Name = "InetCheckBox"
        Me.InetCheckBox.Size = New System.Drawing.Size(281, 20)
        Me.InetCheckBox.TabIndex = 47
        Me.InetCheckBox.Text = "Проверять доступность Интернет"
        Me.ToolTip1.SetToolTip(Me.InetCheckBox, resources.GetString("InetCheckBox.ToolTip"))
        Me.InetCheckBox.UseVisualStyleBackColor = True
        '
        'WebCards
        '
        Me.WebCards.AutoSize = True
        Me.WebCards.Cursor = System.Windows.Forms.Cursors.Hand
        Me.WebCards.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.WebCards.Location = New System.Drawing.Point(5, 67)
        Me.WebCards.Name = "WebCards"
        Me.WebCards.Size = New System.Drawing.Size(316, 20)
        Me.WebCards.TabIndex = 52
        Me.WebCards.Text = "Включить WEB-сервер активации карт"
        Me.ToolTip1.SetToolTip(Me.WebCards, resources.GetString("WebCards.ToolTip"))
        Me.WebCards.UseVisualStyleBackColor = True
        '
        'MTSrvText
        '
        Me.MTSrvText.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MTSrvText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MTSrvText.ForeColor = System.Drawing.Color.Black
        Me.MTSrvText.Location = New System.Drawing.Point(117, 28)
        Me.MTSrvText.Name = "MTSrvText"
        Me.MTSrvText.Size = New System.Drawing.Size(124, 20)
        Me.MTSrvText.TabIndex = 0
        Me.MTSrvText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.MTSrvText, "IP сервера или его доменное имя, где установлен MikroTik")
        '
        'MTSrvPass
        '
        Me.MTSrvPass.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MTSrvPass.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MTSrvPass.ForeColor = System.Drawing.Color.Black
        Me.MTSrvPass.Location = New System.Drawing.Point(117, 81)
        Me.MTSrvPass.Name = "MTSrvPass"
        Me.MTSrvPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.MTSrvPass.Size = New System.Drawing.Size(251, 20)
        Me.MTSrvPass.TabIndex = 2
        Me.MTSrvPass.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.MTSrvPass, "Пароль входа в MikroTik")
        '
        'MTSrvLogin
        '
        Me.MTSrvLogin.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MTSrvLogin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MTSrvLogin.ForeColor = System.Drawing.Color.Black
        Me.MTSrvLogin.Location = New System.Drawing.Point(117, 55)
        Me.MTSrvLogin.Name = "MTSrvLogin"
        Me.MTSrvLogin.Size = New System.Drawing.Size(251, 20)
        Me.MTSrvLogin.TabIndex = 1
        Me.MTSrvLogin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.MTSrvLogin, "Логин для входа в MikroTik")
        '
        'MTUseSyncClients
        '
        Me.MTUseSyncClients.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MTUseSyncClients.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.MTUseSyncClients.Location = New System.Drawing.Point(18, 107)
        Me.MTUseSyncClients.Name = "MTUseSyncClients"
        Me.MTUseSyncClients.Size = New System.Drawing.Size(350, 40)
        Me.MTUseSyncClients.TabIndex = 3
        Me.MTUseSyncClients.Text = "Синхронизировать список клиентов Mikrotik со списком клиентов Трафик Инспектора"
        Me.ToolTip1.SetToolTip(Me.MTUseSyncClients, "Включает синхронизацию клиентов Трафик Инспектор и MikroTik" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Клиенты созданные в MikroTik будут авт" & _
                "оматичеки добавляться в Трафик Инспектор)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PS: Клиентами считаются пользователи VPN-сервера (" & _
                "PPTP)")
        Me.MTUseSyncClients.UseVisualStyleBackColor = True
        '
        'MTControlSpeedCheck
        '
        Me.MTControlSpeedCheck.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MTControlSpeedCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.MTControlSpeedCheck.Location = New System.Drawing.Point(13, 102)
        Me.MTControlSpeedCheck.Name = "MTControlSpeedCheck"
        Me.MTControlSpeedCheck.Size = New System.Drawing.Size(331, 37)
        Me.MTControlSpeedCheck.TabIndex = 6
        Me.MTControlSpeedCheck.Text = "Делить скорость между клиентами MikroTik и назначать им ограничения"
        Me.ToolTip1.SetToolTip(Me.MTControlSpeedCheck, "Назначать ограничения скорости клиентам MikroTik" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Может работать медленно с большим" & _
                " количеством клиентов)")
        Me.MTControlSpeedCheck.UseVisualStyleBackColor = True
        '
        'MTEnableCheck
        '
        Me.MTEnableCheck.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MTEnableCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.MTEnableCheck.Location = New System.Drawing.Point(8, 13)
        Me.MTEnableCheck.Name = "MTEnableCheck"
        Me.MTEnableCheck.Size = New System.Drawing.Size(385, 75)
        Me.MTEnableCheck.TabIndex = 0
        Me.MTEnableCheck.Text = "Я использую в качестве шейпера MikroTik, а Трафик Инспектор работает как билинг " & _
            "и подключен в режиме прослушки сети"
        Me.ToolTip1.SetToolTip(Me.MTEnableCheck, "Включить синхронизацию с MikroTik")
        Me.MTEnableCheck.UseVisualStyleBackColor = True
        '
        'SyncAlg
        '
        Me.SyncAlg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SyncAlg.ForeColor = System.Drawing.Color.Black
        Me.SyncAlg.FormattingEnabled = True
        Me.SyncAlg.Items.AddRange(New Object() {"Добавлять клиентов", "Добавлять и удалять клиентов"})
        Me.SyncAlg.Location = New System.Drawing.Point(99, 28)
        Me.SyncAlg.Name = "SyncAlg"
        Me.SyncAlg.Size = New System.Drawing.Size(245, 21)
        Me.SyncAlg.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.SyncAlg, resources.GetString("SyncAlg.ToolTip"))
        '
        'MTGroup
        '
        Me.MTGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MTGroup.ForeColor = System.Drawing.Color.Black
        Me.MTGroup.FormattingEnabled = True
        Me.MTGroup.Items.AddRange(New Object() {"Добавлять клиентов", "Добавлять и удалять клиентов"})
        Me.MTGroup.Location = New System.Drawing.Point(237, 75)
        Me.MTGroup.Name = "MTGroup"
        Me.MTGroup.Size = New System.Drawing.Size(107, 21)
        Me.MTGroup.TabIndex = 61
        Me.ToolTip1.SetToolTip(Me.MTGroup, resources.GetString("MTGroup.ToolTip"))
        '
        'CheckBox12
        '
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox12.Location = New System.Drawing.Point(9, 15)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(321, 19)
        Me.CheckBox12.TabIndex = 23
        Me.CheckBox12.Text = "Замерять пропускную способность каналов"
        Me.ToolTip1.SetToolTip(Me.CheckBox12, "Замерять пропускную способность каналов и сохранять данный в лог")
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'GetNewMTLicense
        '
        Me.GetNewMTLicense.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GetNewMTLicense.Image = CType(resources.GetObject("GetNewMTLicense.Image"), System.Drawing.Image)
        Me.GetNewMTLicense.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetNewMTLicense.Location = New System.Drawing.Point(237, 4)
        Me.GetNewMTLicense.Name = "GetNewMTLicense"
        Me.GetNewMTLicense.Size = New System.Drawing.Size(113, 39)
        Me.GetNewMTLicense.TabIndex = 64
        Me.GetNewMTLicense.Text = "    Обновить"
        Me.ToolTip1.SetToolTip(Me.GetNewMTLicense, "Обновить лицензию на модуль Трафик Инспектор + MikroTik")
        Me.GetNewMTLicense.UseVisualStyleBackColor = False
        '
        'Label43
        '
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label43.Location = New System.Drawing.Point(10, 56)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(334, 40)
        Me.Label43.TabIndex = 62
        Me.Label43.Text = "Создавать и удалять клиентов из MikroTik в группе Трафик Инспектора:"
        Me.ToolTip1.SetToolTip(Me.Label43, resources.GetString("Label43.ToolTip"))
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label41.Location = New System.Drawing.Point(10, 29)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(83, 16)
        Me.Label41.TabIndex = 60
        Me.Label41.Text = "Алгоритм:"
        Me.ToolTip1.SetToolTip(Me.Label41, resources.GetString("Label41.ToolTip"))
        '
        'BackUP
        '
        Me.BackUP.AutoSize = True
        Me.BackUP.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BackUP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.BackUP.Location = New System.Drawing.Point(13, 6)
        Me.BackUP.Name = "BackUP"
        Me.BackUP.Size = New System.Drawing.Size(363, 20)
        Me.BackUP.TabIndex = 49
        Me.BackUP.Text = "Создавать ежедневный бэкап конфигурации"
        Me.ToolTip1.SetToolTip(Me.BackUP, "Бэкап будет храниться по адресу %allusersprofile%\TI speed Director\Backup\")
        Me.BackUP.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button14.Location = New System.Drawing.Point(27, 53)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(305, 29)
        Me.Button14.TabIndex = 50
        Me.Button14.Text = "Восстановить конфигурацию из бэкапа"
        Me.ToolTip1.SetToolTip(Me.Button14, "Запускает механизм восстановления, в котором вы сможете выбрать дату," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "до состояние ко" & _
                "торой будет восстановлена конфигурация")
        Me.Button14.UseVisualStyleBackColor = False
        '
        'MTSrvPort
        '
        Me.MTSrvPort.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MTSrvPort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MTSrvPort.ForeColor = System.Drawing.Color.Black
        Me.MTSrvPort.Location = New System.Drawing.Point(302, 28)
        Me.MTSrvPort.MaxLength = 5
        Me.MTSrvPort.Name = "MTSrvPort"
        Me.MTSrvPort.Size = New System.Drawing.Size(66, 20)
        Me.MTSrvPort.TabIndex = 1
        Me.MTSrvPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.MTSrvPort, "Порт подключения (по умолчанию - 8728)")
        '
        'CheckBox28
        '
        Me.CheckBox28.AutoSize = True
        Me.CheckBox28.Checked = True
        Me.CheckBox28.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox28.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox28.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox28.Location = New System.Drawing.Point(296, 52)
        Me.CheckBox28.Name = "CheckBox28"
        Me.CheckBox28.Size = New System.Drawing.Size(87, 16)
        Me.CheckBox28.TabIndex = 59
        Me.CheckBox28.Text = "Примечание"
        Me.ToolTip1.SetToolTip(Me.CheckBox28, "Примечание клиента (задаётся через атрибуты)")
        Me.CheckBox28.UseVisualStyleBackColor = True
        '
        'CheckBox29
        '
        Me.CheckBox29.AutoSize = True
        Me.CheckBox29.Checked = True
        Me.CheckBox29.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox29.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox29.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox29.Location = New System.Drawing.Point(296, 26)
        Me.CheckBox29.Name = "CheckBox29"
        Me.CheckBox29.Size = New System.Drawing.Size(50, 16)
        Me.CheckBox29.TabIndex = 58
        Me.CheckBox29.Text = "ФИО"
        Me.ToolTip1.SetToolTip(Me.CheckBox29, "ФИО клиента (задаётся через атрибуты)")
        Me.CheckBox29.UseVisualStyleBackColor = True
        '
        'BalanceCheck
        '
        Me.BalanceCheck.Appearance = System.Windows.Forms.Appearance.Button
        Me.BalanceCheck.BackColor = System.Drawing.SystemColors.ControlDark
        Me.BalanceCheck.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.BalanceCheck.CausesValidation = False
        Me.BalanceCheck.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BalanceCheck.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BalanceCheck.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BalanceCheck.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BalanceCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.BalanceCheck.Image = CType(resources.GetObject("BalanceCheck.Image"), System.Drawing.Image)
        Me.BalanceCheck.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BalanceCheck.Location = New System.Drawing.Point(12, 389)
        Me.BalanceCheck.Name = "BalanceCheck"
        Me.BalanceCheck.Size = New System.Drawing.Size(360, 30)
        Me.BalanceCheck.TabIndex = 54
        Me.BalanceCheck.Text = "Балансировка нагрузки"
        Me.BalanceCheck.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.BalanceCheck, resources.GetString("BalanceCheck.ToolTip"))
        Me.BalanceCheck.UseVisualStyleBackColor = False
        '
        'Button15
        '
        Me.Button15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button15.Location = New System.Drawing.Point(30, 93)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(280, 41)
        Me.Button15.TabIndex = 53
        Me.Button15.Text = "Фон карточки оплаты"
        Me.ToolTip1.SetToolTip(Me.Button15, "Выбрать фоновый рисунок карточи оплаты")
        Me.Button15.UseVisualStyleBackColor = False
        '
        'SpdTol
        '
        Me.SpdTol.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.SpdTol.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SpdTol.ForeColor = System.Drawing.Color.Black
        Me.SpdTol.Location = New System.Drawing.Point(273, 22)
        Me.SpdTol.MaxLength = 5
        Me.SpdTol.Name = "SpdTol"
        Me.SpdTol.Size = New System.Drawing.Size(36, 20)
        Me.SpdTol.TabIndex = 49
        Me.SpdTol.Text = "1"
        Me.SpdTol.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.SpdTol, resources.GetString("SpdTol.ToolTip"))
        '
        'DBPath
        '
        Me.DBPath.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.DBPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DBPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.DBPath.ForeColor = System.Drawing.Color.Black
        Me.DBPath.Location = New System.Drawing.Point(6, 109)
        Me.DBPath.Name = "DBPath"
        Me.DBPath.Size = New System.Drawing.Size(304, 18)
        Me.DBPath.TabIndex = 54
        Me.DBPath.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.DBPath, "Использовать этот набор символов для создания логинов карт оплаты" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Введите символы без пробелов")
        '
        'Button16
        '
        Me.Button16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button16.Location = New System.Drawing.Point(316, 109)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(22, 20)
        Me.Button16.TabIndex = 55
        Me.Button16.Text = "..."
        Me.ToolTip1.SetToolTip(Me.Button16, "Выбрать папку для хранения БД карт оплаты." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Это может быть полезно " & _
                "когда с картами работают" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "несколько копий программы")
        Me.Button16.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.SrvLogin)
        Me.GroupBox1.Controls.Add(Me.LoopRefreshCheck)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.SrvText)
        Me.GroupBox1.Controls.Add(Me.PassText)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.RefreshTimeText)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(385, 160)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Сеть"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label20.Location = New System.Drawing.Point(12, 53)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(56, 16)
        Me.Label20.TabIndex = 54
        Me.Label20.Text = "Логин:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Panel6)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(10, 15)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(385, 133)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Программа"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.TabControl3)
        Me.Panel6.Location = New System.Drawing.Point(11, 19)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(368, 107)
        Me.Panel6.TabIndex = 53
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabPage8)
        Me.TabControl3.Controls.Add(Me.TabPage9)
        Me.TabControl3.Controls.Add(Me.TabPage11)
        Me.TabControl3.Controls.Add(Me.TabPage10)
        Me.TabControl3.Controls.Add(Me.TabPage14)
        Me.TabControl3.Location = New System.Drawing.Point(-4, 3)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(389, 108)
        Me.TabControl3.TabIndex = 52
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.SystemColors.ControlDark
        Me.TabPage8.Controls.Add(Me.CheckBox22)
        Me.TabPage8.Controls.Add(Me.CheckBox1)
        Me.TabPage8.Controls.Add(Me.CheckBox14)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(381, 82)
        Me.TabPage8.TabIndex = 0
        Me.TabPage8.Text = "Настройки"
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.SystemColors.ControlDark
        Me.TabPage9.Controls.Add(Me.TipsOnStart)
        Me.TabPage9.Controls.Add(Me.CheckBox11)
        Me.TabPage9.Controls.Add(Me.HideStartCheck)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(381, 82)
        Me.TabPage9.TabIndex = 1
        Me.TabPage9.Text = "Вид"
        '
        'TabPage11
        '
        Me.TabPage11.BackColor = System.Drawing.SystemColors.ControlDark
        Me.TabPage11.Controls.Add(Me.CheckBox25)
        Me.TabPage11.Controls.Add(Me.BalanceAndStart)
        Me.TabPage11.Controls.Add(Me.BalanceAndPausa)
        Me.TabPage11.Location = New System.Drawing.Point(4, 22)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Size = New System.Drawing.Size(381, 82)
        Me.TabPage11.TabIndex = 3
        Me.TabPage11.Text = "Состояния клиентов"
        '
        'TabPage10
        '
        Me.TabPage10.BackColor = System.Drawing.SystemColors.ControlDark
        Me.TabPage10.Controls.Add(Me.SPDMethodBox)
        Me.TabPage10.Controls.Add(Me.Label37)
        Me.TabPage10.Controls.Add(Me.Panel7)
        Me.TabPage10.Controls.Add(Me.UpdateCheck)
        Me.TabPage10.Controls.Add(Me.Button12)
        Me.TabPage10.Controls.Add(Me.CheckBox21)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(381, 82)
        Me.TabPage10.TabIndex = 2
        Me.TabPage10.Text = "Дополнительно"
        '
        'SPDMethodBox
        '
        Me.SPDMethodBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SPDMethodBox.FormattingEnabled = True
        Me.SPDMethodBox.Items.AddRange(New Object() {"Интеллектуальный алгоритм", "Определяется сервером ТИ", "По начисленному трафику"})
        Me.SPDMethodBox.Location = New System.Drawing.Point(192, 54)
        Me.SPDMethodBox.Name = "SPDMethodBox"
        Me.SPDMethodBox.Size = New System.Drawing.Size(173, 21)
        Me.SPDMethodBox.TabIndex = 59
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label37.Location = New System.Drawing.Point(10, 54)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(185, 16)
        Me.Label37.TabIndex = 58
        Me.Label37.Text = "Определение скорости:"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Label29)
        Me.Panel7.Controls.Add(Me.TrackBar1)
        Me.Panel7.Controls.Add(Me.LocText)
        Me.Panel7.Location = New System.Drawing.Point(271, 80)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(41, 77)
        Me.Panel7.TabIndex = 55
        '
        'TabPage14
        '
        Me.TabPage14.BackColor = System.Drawing.SystemColors.ControlDark
        Me.TabPage14.Controls.Add(Me.Aback)
        Me.TabPage14.Controls.Add(Me.Button14)
        Me.TabPage14.Controls.Add(Me.BackUP)
        Me.TabPage14.Location = New System.Drawing.Point(4, 22)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Size = New System.Drawing.Size(381, 82)
        Me.TabPage14.TabIndex = 4
        Me.TabPage14.Text = "Бэкап"
        '
        'Aback
        '
        Me.Aback.AutoSize = True
        Me.Aback.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Aback.Enabled = False
        Me.Aback.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Aback.Location = New System.Drawing.Point(13, 32)
        Me.Aback.Name = "Aback"
        Me.Aback.Size = New System.Drawing.Size(326, 20)
        Me.Aback.TabIndex = 51
        Me.Aback.Text = "Архивировать бэкап при помощи WinRar"
        Me.Aback.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage12)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage13)
        Me.TabControl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(-4, 7)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(11, 3)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(455, 557)
        Me.TabControl1.TabIndex = 42
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(447, 531)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Сеть"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label26.Location = New System.Drawing.Point(70, 487)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(249, 13)
        Me.Label26.TabIndex = 53
        Me.Label26.Text = "Наведите на элемент чтобы увидеть подсказку"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button11)
        Me.GroupBox2.Controls.Add(Me.ComboBox1)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.GroupBox6)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(10, 176)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(385, 311)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Канал"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Panel4)
        Me.GroupBox4.Location = New System.Drawing.Point(15, 50)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(353, 145)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.TabControl2)
        Me.Panel4.Location = New System.Drawing.Point(10, 10)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(337, 130)
        Me.Panel4.TabIndex = 50
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage7)
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Location = New System.Drawing.Point(-4, 3)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(345, 142)
        Me.TabControl2.TabIndex = 49
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.SystemColors.ControlDark
        Me.TabPage5.Controls.Add(Me.InetCheckBox)
        Me.TabPage5.Controls.Add(Me.AdaptLineO3)
        Me.TabPage5.Controls.Add(Me.AdaptLineO2)
        Me.TabPage5.Controls.Add(Me.Panel2)
        Me.TabPage5.Controls.Add(Me.AdaptLineO1)
        Me.TabPage5.Controls.Add(Me.CheckBox9)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(337, 116)
        Me.TabPage5.TabIndex = 0
        Me.TabPage5.Text = "Замер"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.SpeedRequestText)
        Me.Panel2.Controls.Add(Me.SpeedLBL)
        Me.Panel2.Location = New System.Drawing.Point(9, 39)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(321, 37)
        Me.Panel2.TabIndex = 46
        '
        'SpeedLBL
        '
        Me.SpeedLBL.AutoSize = True
        Me.SpeedLBL.Enabled = False
        Me.SpeedLBL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.SpeedLBL.Location = New System.Drawing.Point(-2, 10)
        Me.SpeedLBL.Name = "SpeedLBL"
        Me.SpeedLBL.Size = New System.Drawing.Size(66, 16)
        Me.SpeedLBL.TabIndex = 15
        Me.SpeedLBL.Text = "Запрос:"
        '
        'CheckBox9
        '
        Me.CheckBox9.AllowDrop = True
        Me.CheckBox9.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox9.CausesValidation = False
        Me.CheckBox9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CheckBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox9.Image = My.Resources.Resources.table
        Me.CheckBox9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckBox9.Location = New System.Drawing.Point(9, 45)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(321, 30)
        Me.CheckBox9.TabIndex = 3
        Me.CheckBox9.Text = "Изменять канал по расписанию "
        Me.CheckBox9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.SystemColors.ControlDark
        Me.TabPage6.Controls.Add(Me.Panel3)
        Me.TabPage6.Controls.Add(Me.CheckBox12)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(337, 116)
        Me.TabPage6.TabIndex = 1
        Me.TabPage6.Text = "Мониторинг"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.MonitorLineRequest)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.TextBox2)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Enabled = False
        Me.Panel3.Location = New System.Drawing.Point(3, 41)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(327, 64)
        Me.Panel3.TabIndex = 22
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label13.Location = New System.Drawing.Point(157, 37)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(131, 16)
        Me.Label13.TabIndex = 20
        Me.Label13.Text = "мин. = 1 часа(ов)"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label11.Location = New System.Drawing.Point(4, 7)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(66, 16)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "Запрос:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label12.Location = New System.Drawing.Point(4, 37)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(85, 16)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "Интервал:"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.SpdTol)
        Me.GroupBox6.Controls.Add(Me.Label50)
        Me.GroupBox6.Controls.Add(Me.Label51)
        Me.GroupBox6.Controls.Add(Me.CheckBox20)
        Me.GroupBox6.Controls.Add(Me.DeltaText)
        Me.GroupBox6.Controls.Add(Me.Label9)
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Controls.Add(Me.RadioButton2)
        Me.GroupBox6.Controls.Add(Me.RadioButton1)
        Me.GroupBox6.Location = New System.Drawing.Point(12, 201)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(356, 104)
        Me.GroupBox6.TabIndex = 3
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Алгоритм распределения"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label50.Location = New System.Drawing.Point(158, 22)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(112, 16)
        Me.Label50.TabIndex = 50
        Me.Label50.Text = "Шаг скорости:"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label51.Location = New System.Drawing.Point(314, 22)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(21, 16)
        Me.Label51.TabIndex = 51
        Me.Label51.Text = "%"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label9.Location = New System.Drawing.Point(158, 44)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 16)
        Me.Label9.TabIndex = 46
        Me.Label9.Text = "Дельта:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label10.Location = New System.Drawing.Point(314, 44)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(21, 16)
        Me.Label10.TabIndex = 47
        Me.Label10.Text = "%"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label21.Location = New System.Drawing.Point(90, 39)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(217, 13)
        Me.Label21.TabIndex = 14
        Me.Label21.Text = "Введите и нажмите Enter чтобы добавить"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.ControlDark
        Me.TabPage2.Controls.Add(Me.Label25)
        Me.TabPage2.Controls.Add(Me.GroupBox8)
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(447, 531)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Программа"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label25.Location = New System.Drawing.Point(70, 487)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(249, 13)
        Me.Label25.TabIndex = 52
        Me.Label25.Text = "Наведите на элемент чтобы увидеть подсказку"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Button10)
        Me.GroupBox8.Controls.Add(Me.Button9)
        Me.GroupBox8.Controls.Add(Me.HideDecimalDigits)
        Me.GroupBox8.Controls.Add(Me.HideUnAutorized)
        Me.GroupBox8.Controls.Add(Me.GroupsCheck)
        Me.GroupBox8.Controls.Add(Me.HideNotActiveCheck)
        Me.GroupBox8.Controls.Add(Me.HideStopped)
        Me.GroupBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox8.Location = New System.Drawing.Point(11, 154)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(384, 195)
        Me.GroupBox8.TabIndex = 51
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Список клиентов"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.CheckBox28)
        Me.GroupBox5.Controls.Add(Me.CheckBox29)
        Me.GroupBox5.Controls.Add(Me.CheckBox18)
        Me.GroupBox5.Controls.Add(Me.CheckBox19)
        Me.GroupBox5.Controls.Add(Me.CheckBox16)
        Me.GroupBox5.Controls.Add(Me.CheckBox15)
        Me.GroupBox5.Controls.Add(Me.CheckBox10)
        Me.GroupBox5.Controls.Add(Me.CheckBox6)
        Me.GroupBox5.Controls.Add(Me.CheckBox7)
        Me.GroupBox5.Controls.Add(Me.CheckBox8)
        Me.GroupBox5.Controls.Add(Me.CheckBox2)
        Me.GroupBox5.Controls.Add(Me.CheckBox3)
        Me.GroupBox5.Controls.Add(Me.CheckBox4)
        Me.GroupBox5.Controls.Add(Me.CheckBox5)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(10, 355)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(385, 132)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Столбцы списка клиентов"
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.ControlDark
        Me.TabPage4.Controls.Add(Me.Label27)
        Me.TabPage4.Controls.Add(Me.GroupBox11)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(447, 531)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Группы"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label27.Location = New System.Drawing.Point(70, 487)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(249, 13)
        Me.Label27.TabIndex = 53
        Me.Label27.Text = "Наведите на элемент чтобы увидеть подсказку"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.BalanceCheck)
        Me.GroupBox11.Controls.Add(Me.CheckBox17)
        Me.GroupBox11.Controls.Add(Me.Label16)
        Me.GroupBox11.Controls.Add(Me.Button3)
        Me.GroupBox11.Controls.Add(Me.Button4)
        Me.GroupBox11.Controls.Add(Me.GroupsList)
        Me.GroupBox11.Controls.Add(Me.Label22)
        Me.GroupBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox11.Location = New System.Drawing.Point(10, 15)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(385, 472)
        Me.GroupBox11.TabIndex = 0
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Группы"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label16.Location = New System.Drawing.Point(9, 26)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(273, 16)
        Me.Label16.TabIndex = 24
        Me.Label16.Text = "Работать только с этими группами:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label22.Location = New System.Drawing.Point(62, 318)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(238, 13)
        Me.Label22.TabIndex = 53
        Me.Label22.Text = "Для привязки канала к группе - правый клик"
        '
        'TabPage12
        '
        Me.TabPage12.BackColor = System.Drawing.SystemColors.ControlDark
        Me.TabPage12.Controls.Add(Me.Label44)
        Me.TabPage12.Controls.Add(Me.GroupBox14)
        Me.TabPage12.Controls.Add(Me.GroupBox13)
        Me.TabPage12.Controls.Add(Me.GroupBox7)
        Me.TabPage12.Location = New System.Drawing.Point(4, 22)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Size = New System.Drawing.Size(447, 531)
        Me.TabPage12.TabIndex = 4
        Me.TabPage12.Text = "Агент"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label44.Location = New System.Drawing.Point(70, 495)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(249, 13)
        Me.Label44.TabIndex = 54
        Me.Label44.Text = "Наведите на элемент чтобы увидеть подсказку"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.CheckBox23)
        Me.GroupBox14.Controls.Add(Me.Label35)
        Me.GroupBox14.Controls.Add(Me.TextBox3)
        Me.GroupBox14.Controls.Add(Me.Label36)
        Me.GroupBox14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox14.Location = New System.Drawing.Point(10, 354)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(385, 138)
        Me.GroupBox14.TabIndex = 2
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Настроки агента"
        '
        'Label35
        '
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label35.Location = New System.Drawing.Point(21, 51)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(358, 67)
        Me.Label35.TabIndex = 9
        Me.Label35.Text = "Вы не можете изменить порт агента. Через него " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "осуществляется связь " & _
            "TI speed Director и TI speed Agent." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Пожалуйста добавьте на сервере указанный " & _
            "порт " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "в исключения фаервола."
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label36.Location = New System.Drawing.Point(21, 28)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(104, 16)
        Me.Label36.TabIndex = 7
        Me.Label36.Text = "Порт агента:"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.TabControl4)
        Me.GroupBox13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox13.Location = New System.Drawing.Point(10, 142)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(385, 199)
        Me.GroupBox13.TabIndex = 1
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Карточки оплаты"
        '
        'TabControl4
        '
        Me.TabControl4.Controls.Add(Me.TabPage15)
        Me.TabControl4.Controls.Add(Me.TabPage16)
        Me.TabControl4.Location = New System.Drawing.Point(15, 27)
        Me.TabControl4.Name = "TabControl4"
        Me.TabControl4.SelectedIndex = 0
        Me.TabControl4.Size = New System.Drawing.Size(352, 166)
        Me.TabControl4.TabIndex = 54
        '
        'TabPage15
        '
        Me.TabPage15.BackColor = System.Drawing.SystemColors.ControlDark
        Me.TabPage15.Controls.Add(Me.Button15)
        Me.TabPage15.Controls.Add(Me.Label33)
        Me.TabPage15.Controls.Add(Me.LoginsChars)
        Me.TabPage15.Controls.Add(Me.Label34)
        Me.TabPage15.Controls.Add(Me.PasswordsChars)
        Me.TabPage15.Location = New System.Drawing.Point(4, 22)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage15.Size = New System.Drawing.Size(344, 140)
        Me.TabPage15.TabIndex = 0
        Me.TabPage15.Text = "1"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label33.Location = New System.Drawing.Point(6, 3)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(134, 16)
        Me.Label33.TabIndex = 7
        Me.Label33.Text = "Символы логина:"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label34.Location = New System.Drawing.Point(6, 45)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(135, 16)
        Me.Label34.TabIndex = 9
        Me.Label34.Text = "Символы пароля:"
        '
        'TabPage16
        '
        Me.TabPage16.BackColor = System.Drawing.SystemColors.ControlDark
        Me.TabPage16.Controls.Add(Me.Button16)
        Me.TabPage16.Controls.Add(Me.Label52)
        Me.TabPage16.Controls.Add(Me.DBPath)
        Me.TabPage16.Controls.Add(Me.CheckBox24)
        Me.TabPage16.Controls.Add(Me.WebCards)
        Me.TabPage16.Controls.Add(Me.CheckBox26)
        Me.TabPage16.Location = New System.Drawing.Point(4, 22)
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage16.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage16.Size = New System.Drawing.Size(344, 140)
        Me.TabPage16.TabIndex = 1
        Me.TabPage16.Text = "2"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label52.Location = New System.Drawing.Point(3, 90)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(122, 16)
        Me.Label52.TabIndex = 53
        Me.Label52.Text = "Путь к БД карт:"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Button13)
        Me.GroupBox7.Controls.Add(Me.Label32)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(10, 15)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(385, 117)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Дизайн агента"
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label32.Location = New System.Drawing.Point(21, 26)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(346, 32)
        Me.Label32.TabIndex = 7
        Me.Label32.Text = "Вы можете создать агента используя свой" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "неповторимый дизайн"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.ControlDark
        Me.TabPage3.Controls.Add(Me.Label28)
        Me.TabPage3.Controls.Add(Me.GroupBox12)
        Me.TabPage3.Controls.Add(Me.GroupBox10)
        Me.TabPage3.Controls.Add(Me.GroupBox9)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(447, 531)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Дополн."
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label28.Location = New System.Drawing.Point(70, 487)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(249, 13)
        Me.Label28.TabIndex = 53
        Me.Label28.Text = "Наведите на элемент чтобы увидеть подсказку"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.CheckBox27)
        Me.GroupBox12.Controls.Add(Me.Label31)
        Me.GroupBox12.Controls.Add(Me.LogsSizeText)
        Me.GroupBox12.Controls.Add(Me.Label30)
        Me.GroupBox12.Controls.Add(Me.Button8)
        Me.GroupBox12.Controls.Add(Me.Button7)
        Me.GroupBox12.Controls.Add(Me.Button6)
        Me.GroupBox12.Controls.Add(Me.Button5)
        Me.GroupBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox12.Location = New System.Drawing.Point(10, 284)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(385, 200)
        Me.GroupBox12.TabIndex = 2
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Лог-файлы"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label31.Location = New System.Drawing.Point(267, 180)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(55, 16)
        Me.Label31.TabIndex = 27
        Me.Label31.Text = "Мбайт"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label30.Location = New System.Drawing.Point(18, 177)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(159, 16)
        Me.Label30.TabIndex = 25
        Me.Label30.Text = "Макс. размер логов:"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.NoOFFUsersText)
        Me.GroupBox10.Controls.Add(Me.Label15)
        Me.GroupBox10.Controls.Add(Me.CheckBox13)
        Me.GroupBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox10.Location = New System.Drawing.Point(10, 174)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(385, 104)
        Me.GroupBox10.TabIndex = 1
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Routing And Remote Access"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(18, 52)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(234, 16)
        Me.Label15.TabIndex = 24
        Me.Label15.Text = "Не отключать пользователей:"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.ReportCashCheck)
        Me.GroupBox9.Controls.Add(Me.Panel5)
        Me.GroupBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(10, 15)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(385, 153)
        Me.GroupBox9.TabIndex = 0
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Сообщение об изменении баланса"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Label19)
        Me.Panel5.Controls.Add(Me.Label18)
        Me.Panel5.Controls.Add(Me.Label17)
        Me.Panel5.Controls.Add(Me.CashReportBox)
        Me.Panel5.Controls.Add(Me.Label14)
        Me.Panel5.Location = New System.Drawing.Point(9, 48)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(370, 100)
        Me.Panel5.TabIndex = 20
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Enabled = False
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label19.Location = New System.Drawing.Point(61, 81)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(248, 15)
        Me.Label19.TabIndex = 20
        Me.Label19.Text = "#3 - будет заменено на название валюты"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Enabled = False
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label18.Location = New System.Drawing.Point(61, 66)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(236, 15)
        Me.Label18.TabIndex = 19
        Me.Label18.Text = "#2 - будет заменено на текущий баланс"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Enabled = False
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label17.Location = New System.Drawing.Point(61, 51)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(232, 15)
        Me.Label17.TabIndex = 18
        Me.Label17.Text = "#1 - будет заменено на сумму платежа"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Enabled = False
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label14.Location = New System.Drawing.Point(7, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(55, 16)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "Текст:"
        '
        'TabPage13
        '
        Me.TabPage13.BackColor = System.Drawing.SystemColors.ControlDark
        Me.TabPage13.Controls.Add(Me.Label45)
        Me.TabPage13.Controls.Add(Me.MTEnableCheck)
        Me.TabPage13.Controls.Add(Me.MTArea)
        Me.TabPage13.Location = New System.Drawing.Point(4, 22)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Size = New System.Drawing.Size(447, 531)
        Me.TabPage13.TabIndex = 5
        Me.TabPage13.Text = "MikroTik"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label45.Location = New System.Drawing.Point(70, 498)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(249, 13)
        Me.Label45.TabIndex = 54
        Me.Label45.Text = "Наведите на элемент чтобы увидеть подсказку"
        '
        'MTArea
        '
        Me.MTArea.Controls.Add(Me.MTSrvPort)
        Me.MTArea.Controls.Add(Me.Label49)
        Me.MTArea.Controls.Add(Me.MTLicPanel)
        Me.MTArea.Controls.Add(Me.ActMT)
        Me.MTArea.Controls.Add(Me.SyncArea)
        Me.MTArea.Controls.Add(Me.Label38)
        Me.MTArea.Controls.Add(Me.Label42)
        Me.MTArea.Controls.Add(Me.MTSrvPass)
        Me.MTArea.Controls.Add(Me.MTSrvText)
        Me.MTArea.Controls.Add(Me.MTUseSyncClients)
        Me.MTArea.Controls.Add(Me.Label39)
        Me.MTArea.Controls.Add(Me.Label40)
        Me.MTArea.Controls.Add(Me.MTSrvLogin)
        Me.MTArea.Enabled = False
        Me.MTArea.Location = New System.Drawing.Point(10, 94)
        Me.MTArea.Name = "MTArea"
        Me.MTArea.Size = New System.Drawing.Size(385, 403)
        Me.MTArea.TabIndex = 1
        Me.MTArea.TabStop = False
        Me.MTArea.Text = "Насторйки синхронизации с MikroTik"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label49.Location = New System.Drawing.Point(247, 28)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(49, 16)
        Me.Label49.TabIndex = 17
        Me.Label49.Text = "Порт:"
        '
        'MTLicPanel
        '
        Me.MTLicPanel.Controls.Add(Me.GetNewMTLicense)
        Me.MTLicPanel.Controls.Add(Me.Label48)
        Me.MTLicPanel.Controls.Add(Me.Label47)
        Me.MTLicPanel.Controls.Add(Me.Label46)
        Me.MTLicPanel.Location = New System.Drawing.Point(18, 350)
        Me.MTLicPanel.Name = "MTLicPanel"
        Me.MTLicPanel.Size = New System.Drawing.Size(350, 46)
        Me.MTLicPanel.TabIndex = 16
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label48.Location = New System.Drawing.Point(113, 16)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(56, 16)
        Me.Label48.TabIndex = 63
        Me.Label48.Text = "польз."
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Green
        Me.Label47.Location = New System.Drawing.Point(91, 16)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(16, 16)
        Me.Label47.TabIndex = 62
        Me.Label47.Text = "0"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label46.Location = New System.Drawing.Point(10, 16)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(84, 16)
        Me.Label46.TabIndex = 61
        Me.Label46.Text = "Лицензия:"
        '
        'ActMT
        '
        Me.ActMT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ActMT.Image = CType(resources.GetObject("ActMT.Image"), System.Drawing.Image)
        Me.ActMT.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ActMT.Location = New System.Drawing.Point(18, 355)
        Me.ActMT.Name = "ActMT"
        Me.ActMT.Size = New System.Drawing.Size(350, 39)
        Me.ActMT.TabIndex = 15
        Me.ActMT.Text = "Активировать"
        Me.ActMT.UseVisualStyleBackColor = True
        '
        'SyncArea
        '
        Me.SyncArea.Controls.Add(Me.MTGroup)
        Me.SyncArea.Controls.Add(Me.Label43)
        Me.SyncArea.Controls.Add(Me.SyncAlg)
        Me.SyncArea.Controls.Add(Me.MTControlSpeedCheck)
        Me.SyncArea.Controls.Add(Me.Label41)
        Me.SyncArea.Enabled = False
        Me.SyncArea.Location = New System.Drawing.Point(18, 153)
        Me.SyncArea.Name = "SyncArea"
        Me.SyncArea.Size = New System.Drawing.Size(350, 147)
        Me.SyncArea.TabIndex = 4
        Me.SyncArea.TabStop = False
        Me.SyncArea.Text = "Синхронизация"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label38.Location = New System.Drawing.Point(15, 28)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(67, 16)
        Me.Label38.TabIndex = 11
        Me.Label38.Text = "Сервер:"
        '
        'Label42
        '
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(15, 303)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(353, 49)
        Me.Label42.TabIndex = 12
        Me.Label42.Text = "Для включения доступа к MikroTik откройте WinBox, выберите New Terminal, введите" & _
            " в открывшемся окне:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "/ip service enable api"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label39.Location = New System.Drawing.Point(15, 81)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(67, 16)
        Me.Label39.TabIndex = 12
        Me.Label39.Text = "Пароль:"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label40.Location = New System.Drawing.Point(15, 55)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(56, 16)
        Me.Label40.TabIndex = 14
        Me.Label40.Text = "Логин:"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Location = New System.Drawing.Point(7, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(409, 545)
        Me.Panel1.TabIndex = 43
        '
        'QuickTimer
        '
        Me.QuickTimer.Enabled = True
        Me.QuickTimer.Interval = 500
        '
        'АбонПлатаToolStripMenuItem
        '
        Me.АбонПлатаToolStripMenuItem.Name = "АбонПлатаToolStripMenuItem"
        Me.АбонПлатаToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.АбонПлатаToolStripMenuItem.Text = "Абон. плата"
        '
        'Config
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(423, 581)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(5, 0)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Config"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Настройки"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        Me.TabPage11.ResumeLayout(False)
        Me.TabPage11.PerformLayout()
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage10.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.TabPage14.ResumeLayout(False)
        Me.TabPage14.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.TabPage12.ResumeLayout(False)
        Me.TabPage12.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.TabControl4.ResumeLayout(False)
        Me.TabPage15.ResumeLayout(False)
        Me.TabPage15.PerformLayout()
        Me.TabPage16.ResumeLayout(False)
        Me.TabPage16.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.TabPage13.ResumeLayout(False)
        Me.TabPage13.PerformLayout()
        Me.MTArea.ResumeLayout(False)
        Me.MTArea.PerformLayout()
        Me.MTLicPanel.ResumeLayout(False)
        Me.MTLicPanel.PerformLayout()
        Me.SyncArea.ResumeLayout(False)
        Me.SyncArea.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
