<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Prim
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Prim))
        Me.Log1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ИзменитьToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ККлиентуToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.УдалитьToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Date2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Date1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Period = New System.Windows.Forms.ComboBox()
        Me.SearchText = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Log2 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.КопироватьToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.УдалитьToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Log1
        '
        Me.Log1.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Log1.AutoArrange = False
        Me.Log1.BackColor = System.Drawing.Color.White
        Me.Log1.CausesValidation = False
        Me.Log1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader6, Me.ColumnHeader4})
        Me.Log1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Log1.ForeColor = System.Drawing.Color.Black
        Me.Log1.FullRowSelect = True
        Me.Log1.GridLines = True
        Me.Log1.HideSelection = False
        Me.Log1.LabelWrap = False
        Me.Log1.Location = New System.Drawing.Point(0, 0)
        Me.Log1.MultiSelect = False
        Me.Log1.Name = "Log1"
        Me.Log1.ShowGroups = False
        Me.Log1.Size = New System.Drawing.Size(617, 340)
        Me.Log1.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.Log1.TabIndex = 5
        Me.Log1.UseCompatibleStateImageBehavior = False
        Me.Log1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Время"
        Me.ColumnHeader2.Width = 120
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Клиент"
        Me.ColumnHeader6.Width = 128
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Текст заметки"
        Me.ColumnHeader4.Width = 342
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ИзменитьToolStripMenuItem, Me.ККлиентуToolStripMenuItem, Me.ToolStripMenuItem1, Me.УдалитьToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(162, 76)
        '
        'ИзменитьToolStripMenuItem
        '
        Me.ИзменитьToolStripMenuItem.Name = "ИзменитьToolStripMenuItem"
        Me.ИзменитьToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.ИзменитьToolStripMenuItem.Text = "Изменить"
        '
        'ККлиентуToolStripMenuItem
        '
        Me.ККлиентуToolStripMenuItem.Name = "ККлиентуToolStripMenuItem"
        Me.ККлиентуToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.ККлиентуToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.ККлиентуToolStripMenuItem.Text = "Выбрать"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(158, 6)
        '
        'УдалитьToolStripMenuItem
        '
        Me.УдалитьToolStripMenuItem.Name = "УдалитьToolStripMenuItem"
        Me.УдалитьToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.УдалитьToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.УдалитьToolStripMenuItem.Text = "Удалить"
        '
        'Button1
        '
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Image = My.Resources.Resources.stock_calc_cancel
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(476, 434)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(147, 26)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Закрыть"
        Me.ToolTip1.SetToolTip(Me.Button1, "Закрыть окно")
        Me.Button1.UseCompatibleTextRendering = True
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(411, 21)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(23, 22)
        Me.Button4.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.Button4, "Установить дату фильтрации заметок №2")
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(184, 21)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(23, 22)
        Me.Button3.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.Button3, "Установить дату фильтрации заметок №1")
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Date2
        '
        Me.Date2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Date2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Date2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Date2.ForeColor = System.Drawing.Color.Black
        Me.Date2.Location = New System.Drawing.Point(323, 21)
        Me.Date2.Name = "Date2"
        Me.Date2.Size = New System.Drawing.Size(86, 22)
        Me.Date2.TabIndex = 2
        Me.Date2.Text = "12.12.2009"
        Me.Date2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Date2, "Дата фильтрации заметок №2")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.Location = New System.Drawing.Point(242, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 16)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "Дата №2:"
        '
        'Date1
        '
        Me.Date1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Date1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Date1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Date1.ForeColor = System.Drawing.Color.Black
        Me.Date1.Location = New System.Drawing.Point(96, 21)
        Me.Date1.Name = "Date1"
        Me.Date1.Size = New System.Drawing.Size(86, 22)
        Me.Date1.TabIndex = 0
        Me.Date1.Text = "12.12.2009"
        Me.Date1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Date1, "Дата фильтрации заметок №1")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 16)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "Дата №1:"
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'Period
        '
        Me.Period.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Period.FormattingEnabled = True
        Me.Period.Items.AddRange(New Object() {"За месяц", "За неделю", "За сутки"})
        Me.Period.Location = New System.Drawing.Point(547, 21)
        Me.Period.Name = "Period"
        Me.Period.Size = New System.Drawing.Size(84, 21)
        Me.Period.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.Period, "Отрезок времени за который будут показаны заметки")
        '
        'SearchText
        '
        Me.SearchText.BackColor = System.Drawing.SystemColors.ControlLight
        Me.SearchText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SearchText.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.SearchText.ForeColor = System.Drawing.Color.Black
        Me.SearchText.Location = New System.Drawing.Point(96, 437)
        Me.SearchText.Name = "SearchText"
        Me.SearchText.Size = New System.Drawing.Size(338, 22)
        Me.SearchText.TabIndex = 6
        Me.SearchText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.SearchText, "Введите любую строку для фильтрации заметок" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Вы можете исп" & _
                "ользовать *  вместо группы символов" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                             " & _
                "        или ?  вместо одного символа")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(473, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 16)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "Период:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.Location = New System.Drawing.Point(15, 440)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 16)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "Фильтр:"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(11, 49)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(622, 366)
        Me.TabControl1.TabIndex = 40
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.TabPage1.Controls.Add(Me.Log1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(614, 340)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Заметки"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.ControlDark
        Me.TabPage2.Controls.Add(Me.Log2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(614, 340)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Действия"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Log2
        '
        Me.Log2.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Log2.AutoArrange = False
        Me.Log2.BackColor = System.Drawing.Color.White
        Me.Log2.CausesValidation = False
        Me.Log2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader3, Me.ColumnHeader5})
        Me.Log2.ContextMenuStrip = Me.ContextMenuStrip2
        Me.Log2.ForeColor = System.Drawing.Color.Black
        Me.Log2.FullRowSelect = True
        Me.Log2.GridLines = True
        Me.Log2.HideSelection = False
        Me.Log2.LabelWrap = False
        Me.Log2.Location = New System.Drawing.Point(0, 0)
        Me.Log2.MultiSelect = False
        Me.Log2.Name = "Log2"
        Me.Log2.ShowGroups = False
        Me.Log2.Size = New System.Drawing.Size(617, 340)
        Me.Log2.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.Log2.TabIndex = 4
        Me.Log2.UseCompatibleStateImageBehavior = False
        Me.Log2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Время"
        Me.ColumnHeader1.Width = 120
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Клиент"
        Me.ColumnHeader3.Width = 128
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Текст действия"
        Me.ColumnHeader5.Width = 342
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.КопироватьToolStripMenuItem, Me.ToolStripMenuItem2, Me.УдалитьToolStripMenuItem1})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(182, 76)
        '
        'КопироватьToolStripMenuItem
        '
        Me.КопироватьToolStripMenuItem.Name = "КопироватьToolStripMenuItem"
        Me.КопироватьToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.КопироватьToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.КопироватьToolStripMenuItem.Text = "Копировать"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(178, 6)
        '
        'УдалитьToolStripMenuItem1
        '
        Me.УдалитьToolStripMenuItem1.Name = "УдалитьToolStripMenuItem1"
        Me.УдалитьToolStripMenuItem1.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.УдалитьToolStripMenuItem1.Size = New System.Drawing.Size(181, 22)
        Me.УдалитьToolStripMenuItem1.Text = "Удалить"
        '
        'Prim
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.CancelButton = Me.Button1
        Me.ClientSize = New System.Drawing.Size(645, 472)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.SearchText)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Date1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Period)
        Me.Controls.Add(Me.Date2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Prim"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Заметки"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Log1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Date2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Date1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ИзменитьToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents УдалитьToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Period As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ККлиентуToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchText As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Log2 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents КопироватьToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents УдалитьToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
End Class
