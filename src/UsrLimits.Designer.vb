<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UsrLimits
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UsrLimits))
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.RxText = New System.Windows.Forms.TextBox
        Me.TxText = New System.Windows.Forms.TextBox
        Me.PriorityText = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.MonthLimText = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.RxText2 = New System.Windows.Forms.TextBox
        Me.TxText2 = New System.Windows.Forms.TextBox
        Me.PriorityText2 = New System.Windows.Forms.TextBox
        Me.VIPcheck = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.ComfortTrigger = New System.Windows.Forms.CheckBox
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.MinRx = New System.Windows.Forms.TextBox
        Me.MinTx = New System.Windows.Forms.TextBox
        Me.MinPriority = New System.Windows.Forms.TextBox
        Me.TcpLimit = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button1.Image = My.Resources.Resources.stock_calc_accept
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(63, 314)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 26)
        Me.Button1.TabIndex = 16
        Me.Button1.Text = "Ок"
        Me.ToolTip1.SetToolTip(Me.Button1, "Закрыть и сохранить")
        Me.Button1.UseCompatibleTextRendering = True
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button2.Image = My.Resources.Resources.stock_calc_cancel
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(169, 314)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(90, 26)
        Me.Button2.TabIndex = 17
        Me.Button2.Text = "Отмена"
        Me.ToolTip1.SetToolTip(Me.Button2, "Закрыть без сохранения")
        Me.Button2.UseCompatibleTextRendering = True
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Вх / Исх:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.Location = New System.Drawing.Point(155, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = " / "
        '
        'RxText
        '
        Me.RxText.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.RxText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RxText.ForeColor = System.Drawing.Color.Black
        Me.RxText.Location = New System.Drawing.Point(84, 17)
        Me.RxText.Name = "RxText"
        Me.RxText.Size = New System.Drawing.Size(65, 22)
        Me.RxText.TabIndex = 0
        Me.RxText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.RxText, "Ограничение входящей скорости")
        '
        'TxText
        '
        Me.TxText.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxText.ForeColor = System.Drawing.Color.Black
        Me.TxText.Location = New System.Drawing.Point(182, 17)
        Me.TxText.Name = "TxText"
        Me.TxText.Size = New System.Drawing.Size(65, 22)
        Me.TxText.TabIndex = 1
        Me.TxText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TxText, "Ограничение исходящей скорости")
        '
        'PriorityText
        '
        Me.PriorityText.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.PriorityText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PriorityText.ForeColor = System.Drawing.Color.Black
        Me.PriorityText.Location = New System.Drawing.Point(182, 51)
        Me.PriorityText.MaxLength = 4
        Me.PriorityText.Name = "PriorityText"
        Me.PriorityText.Size = New System.Drawing.Size(65, 22)
        Me.PriorityText.TabIndex = 2
        Me.PriorityText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.PriorityText, "Приоритет трафика пользователя" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(чем выше приорите" & _
            "т, тем большую часть канала получает пользователь)")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(11, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Вес трафика:"
        '
        'MonthLimText
        '
        Me.MonthLimText.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MonthLimText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MonthLimText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.MonthLimText.ForeColor = System.Drawing.Color.Black
        Me.MonthLimText.Location = New System.Drawing.Point(137, 28)
        Me.MonthLimText.MaxLength = 8
        Me.MonthLimText.Name = "MonthLimText"
        Me.MonthLimText.Size = New System.Drawing.Size(54, 20)
        Me.MonthLimText.TabIndex = 10
        Me.MonthLimText.Text = "0"
        Me.MonthLimText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.MonthLimText, "Объём траффика, при достисении которого, ограничения скорости пользователя уменьш" & _
                "атся")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(125, 16)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Порог трафика:"
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'RxText2
        '
        Me.RxText2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.RxText2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RxText2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.RxText2.ForeColor = System.Drawing.Color.Black
        Me.RxText2.Location = New System.Drawing.Point(45, 77)
        Me.RxText2.Name = "RxText2"
        Me.RxText2.Size = New System.Drawing.Size(47, 20)
        Me.RxText2.TabIndex = 10
        Me.RxText2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.RxText2, resources.GetString("RxText2.ToolTip"))
        '
        'TxText2
        '
        Me.TxText2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TxText2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxText2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TxText2.ForeColor = System.Drawing.Color.Black
        Me.TxText2.Location = New System.Drawing.Point(45, 103)
        Me.TxText2.Name = "TxText2"
        Me.TxText2.Size = New System.Drawing.Size(47, 20)
        Me.TxText2.TabIndex = 11
        Me.TxText2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TxText2, resources.GetString("TxText2.ToolTip"))
        '
        'PriorityText2
        '
        Me.PriorityText2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.PriorityText2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PriorityText2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.PriorityText2.ForeColor = System.Drawing.Color.Black
        Me.PriorityText2.Location = New System.Drawing.Point(45, 129)
        Me.PriorityText2.Name = "PriorityText2"
        Me.PriorityText2.Size = New System.Drawing.Size(47, 20)
        Me.PriorityText2.TabIndex = 14
        Me.PriorityText2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.PriorityText2, "Шаг приоритета трафика")
        '
        'VIPcheck
        '
        Me.VIPcheck.Appearance = System.Windows.Forms.Appearance.Button
        Me.VIPcheck.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VIPcheck.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.VIPcheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.VIPcheck.ForeColor = System.Drawing.Color.Black
        Me.VIPcheck.Image = CType(resources.GetObject("VIPcheck.Image"), System.Drawing.Image)
        Me.VIPcheck.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.VIPcheck.Location = New System.Drawing.Point(14, 208)
        Me.VIPcheck.Name = "VIPcheck"
        Me.VIPcheck.Size = New System.Drawing.Size(233, 30)
        Me.VIPcheck.TabIndex = 6
        Me.VIPcheck.Text = "V.I.P. привилегии"
        Me.VIPcheck.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.VIPcheck, "VIP-пользователи делят между собой весь свободный канал")
        Me.VIPcheck.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.CheckBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CheckBox1.CausesValidation = False
        Me.CheckBox1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CheckBox1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox1.Image = My.Resources.Resources.table
        Me.CheckBox1.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.CheckBox1.Location = New System.Drawing.Point(14, 129)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(233, 30)
        Me.CheckBox1.TabIndex = 4
        Me.CheckBox1.Text = "Скорость по расписанию"
        Me.CheckBox1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.CheckBox1, resources.GetString("CheckBox1.ToolTip"))
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'CheckBox3
        '
        Me.CheckBox3.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox3.BackColor = System.Drawing.Color.Red
        Me.CheckBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CheckBox3.CausesValidation = False
        Me.CheckBox3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox3.Checked = True
        Me.CheckBox3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CheckBox3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CheckBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox3.ForeColor = System.Drawing.Color.White
        Me.CheckBox3.Image = CType(resources.GetObject("CheckBox3.Image"), System.Drawing.Image)
        Me.CheckBox3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckBox3.Location = New System.Drawing.Point(14, 13)
        Me.CheckBox3.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(233, 30)
        Me.CheckBox3.TabIndex = 8
        Me.CheckBox3.Text = "Суточные ограничения"
        Me.CheckBox3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.CheckBox3, resources.GetString("CheckBox3.ToolTip"))
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'ComfortTrigger
        '
        Me.ComfortTrigger.Appearance = System.Windows.Forms.Appearance.Button
        Me.ComfortTrigger.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ComfortTrigger.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ComfortTrigger.CausesValidation = False
        Me.ComfortTrigger.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ComfortTrigger.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ComfortTrigger.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ComfortTrigger.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComfortTrigger.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ComfortTrigger.ForeColor = System.Drawing.Color.Black
        Me.ComfortTrigger.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ComfortTrigger.ImageIndex = 2
        Me.ComfortTrigger.ImageList = Me.ImageList1
        Me.ComfortTrigger.Location = New System.Drawing.Point(14, 169)
        Me.ComfortTrigger.Margin = New System.Windows.Forms.Padding(0)
        Me.ComfortTrigger.Name = "ComfortTrigger"
        Me.ComfortTrigger.Size = New System.Drawing.Size(233, 30)
        Me.ComfortTrigger.TabIndex = 5
        Me.ComfortTrigger.Text = "Перс. комфорт. сёрфинг"
        Me.ComfortTrigger.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.ComfortTrigger, resources.GetString("ComfortTrigger.ToolTip"))
        Me.ComfortTrigger.UseVisualStyleBackColor = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.White
        Me.ImageList1.Images.SetKeyName(0, "diagram_32.png")
        Me.ImageList1.Images.SetKeyName(1, "internet-web-browser.png")
        Me.ImageList1.Images.SetKeyName(2, "navigator.png")
        '
        'MinRx
        '
        Me.MinRx.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MinRx.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MinRx.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.MinRx.ForeColor = System.Drawing.Color.Black
        Me.MinRx.Location = New System.Drawing.Point(174, 77)
        Me.MinRx.Name = "MinRx"
        Me.MinRx.Size = New System.Drawing.Size(47, 20)
        Me.MinRx.TabIndex = 12
        Me.MinRx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.MinRx, "Минимальное ограничение входящей скорости" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(ниже снижаться не будет )")
        '
        'MinTx
        '
        Me.MinTx.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MinTx.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MinTx.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.MinTx.ForeColor = System.Drawing.Color.Black
        Me.MinTx.Location = New System.Drawing.Point(174, 103)
        Me.MinTx.Name = "MinTx"
        Me.MinTx.Size = New System.Drawing.Size(47, 20)
        Me.MinTx.TabIndex = 13
        Me.MinTx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.MinTx, "Минимальное ограничение исходящей скорости" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(ниже снижаться не будет )")
        '
        'MinPriority
        '
        Me.MinPriority.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MinPriority.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MinPriority.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.MinPriority.ForeColor = System.Drawing.Color.Black
        Me.MinPriority.Location = New System.Drawing.Point(174, 129)
        Me.MinPriority.Name = "MinPriority"
        Me.MinPriority.Size = New System.Drawing.Size(47, 20)
        Me.MinPriority.TabIndex = 15
        Me.MinPriority.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.MinPriority, "Минимальный приоритет трафика" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(ниже снижаться не будет )")
        '
        'TcpLimit
        '
        Me.TcpLimit.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TcpLimit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TcpLimit.ForeColor = System.Drawing.Color.Black
        Me.TcpLimit.Location = New System.Drawing.Point(182, 88)
        Me.TcpLimit.MaxLength = 4
        Me.TcpLimit.Name = "TcpLimit"
        Me.TcpLimit.Size = New System.Drawing.Size(65, 22)
        Me.TcpLimit.TabIndex = 3
        Me.TcpLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TcpLimit, "Ограничение кол-ва сессий TCP (только ТИ2)")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label12.Location = New System.Drawing.Point(11, 90)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(133, 16)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "Огр. TCP-сессий:"
        Me.ToolTip1.SetToolTip(Me.Label12, "Ограничение кол-ва сессий TCP (только ТИ2)")
        '
        'CheckBox2
        '
        Me.CheckBox2.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox2.BackColor = System.Drawing.Color.Red
        Me.CheckBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CheckBox2.CausesValidation = False
        Me.CheckBox2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CheckBox2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CheckBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox2.ForeColor = System.Drawing.Color.White
        Me.CheckBox2.Image = CType(resources.GetObject("CheckBox2.Image"), System.Drawing.Image)
        Me.CheckBox2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckBox2.Location = New System.Drawing.Point(14, 54)
        Me.CheckBox2.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(233, 30)
        Me.CheckBox2.TabIndex = 9
        Me.CheckBox2.Text = "Месячные ограничения"
        Me.CheckBox2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.CheckBox2, resources.GetString("CheckBox2.ToolTip"))
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label10.Location = New System.Drawing.Point(179, 58)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 16)
        Me.Label10.TabIndex = 27
        Me.Label10.Text = "Мин."
        Me.ToolTip1.SetToolTip(Me.Label10, "Ниже колонкой идут зачения, которые" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "указыывают минимальные огра" & _
                "ничения" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(ниже которых программа не имеет пра" & _
                "ва" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "устанавливать вне зависимости от количества" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "наработанног трафика)")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label5.Location = New System.Drawing.Point(52, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 16)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Шаг"
        Me.ToolTip1.SetToolTip(Me.Label5, "Ниже колонкой идут зачения, которые" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "указыывают программе на сколько должны" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "снизится ограничения п" & _
                "ользователю при" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "достижении им порога трафика" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.MinPriority)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.MinRx)
        Me.GroupBox2.Controls.Add(Me.MinTx)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.PriorityText2)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.RxText2)
        Me.GroupBox2.Controls.Add(Me.TxText2)
        Me.GroupBox2.Controls.Add(Me.MonthLimText)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(14, 95)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(233, 165)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Месячные ограничения"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label9.Location = New System.Drawing.Point(134, 129)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 16)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "Вес"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label13.Location = New System.Drawing.Point(134, 103)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(34, 16)
        Me.Label13.TabIndex = 35
        Me.Label13.Text = "Исх"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label14.Location = New System.Drawing.Point(134, 77)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(25, 16)
        Me.Label14.TabIndex = 34
        Me.Label14.Text = "Вх"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label11.Location = New System.Drawing.Point(6, 129)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(35, 16)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "Вес"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label7.Location = New System.Drawing.Point(7, 103)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 16)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "Исх"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 77)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 16)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "Вх"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label8.Location = New System.Drawing.Point(197, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(33, 16)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Мб."
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Location = New System.Drawing.Point(12, -2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(256, 300)
        Me.Panel1.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(-4, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(275, 298)
        Me.TabControl1.TabIndex = 7
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.TabPage1.Controls.Add(Me.ComfortTrigger)
        Me.TabPage1.Controls.Add(Me.VIPcheck)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.TcpLimit)
        Me.TabPage1.Controls.Add(Me.CheckBox1)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.PriorityText)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.TxText)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.RxText)
        Me.TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(267, 272)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Скорость"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.ControlDark
        Me.TabPage2.Controls.Add(Me.CheckBox2)
        Me.TabPage2.Controls.Add(Me.CheckBox3)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(267, 272)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Лимиты трафика по времени   "
        '
        'UsrLimits
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(281, 353)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "UsrLimits"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ограничения"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RxText As System.Windows.Forms.TextBox
    Friend WithEvents TxText As System.Windows.Forms.TextBox
    Friend WithEvents PriorityText As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MonthLimText As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents RxText2 As System.Windows.Forms.TextBox
    Friend WithEvents TxText2 As System.Windows.Forms.TextBox
    Friend WithEvents PriorityText2 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents VIPcheck As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ComfortTrigger As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents MinRx As System.Windows.Forms.TextBox
    Friend WithEvents MinTx As System.Windows.Forms.TextBox
    Friend WithEvents MinPriority As System.Windows.Forms.TextBox
    Friend WithEvents TcpLimit As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
