<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SearchForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SearchForm))
        Me.HideButton = New System.Windows.Forms.Button
        Me.UsrList = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ЛимитыToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.УстановкиToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.БалансToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.СообщениеToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.УдалитьToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ПользовательToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.УчётныеДанныеToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.КопироватьДанныеToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.СброситьПарольToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.ВерсияАгентаToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ДополнительноToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ПримечаниеToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.КПримечаниямToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.СтатистикаToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ПереместитьГруппуToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.МесяцРабтыToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator
        Me.СетАктивностьToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label14 = New System.Windows.Forms.Label
        Me.SearchText = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'HideButton
        '
        Me.HideButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.HideButton.Location = New System.Drawing.Point(114, 46)
        Me.HideButton.Name = "HideButton"
        Me.HideButton.Size = New System.Drawing.Size(8, 30)
        Me.HideButton.TabIndex = 0
        Me.HideButton.TabStop = False
        Me.HideButton.UseVisualStyleBackColor = True
        '
        'UsrList
        '
        Me.UsrList.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.UsrList.BackColor = System.Drawing.Color.White
        Me.UsrList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.UsrList.ContextMenuStrip = Me.ContextMenuStrip1
        Me.UsrList.ForeColor = System.Drawing.Color.Black
        Me.UsrList.FullRowSelect = True
        Me.UsrList.GridLines = True
        Me.UsrList.HideSelection = False
        Me.UsrList.Location = New System.Drawing.Point(12, 46)
        Me.UsrList.Name = "UsrList"
        Me.UsrList.ShowGroups = False
        Me.UsrList.ShowItemToolTips = True
        Me.UsrList.Size = New System.Drawing.Size(556, 261)
        Me.UsrList.SmallImageList = Me.ImageList1
        Me.UsrList.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.UsrList.TabIndex = 25
        Me.UsrList.UseCompatibleStateImageBehavior = False
        Me.UsrList.View = System.Windows.Forms.View.Details
        Me.UsrList.VirtualListSize = 15
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Пользователь"
        Me.ColumnHeader1.Width = 145
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Группа"
        Me.ColumnHeader2.Width = 145
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "ФИО"
        Me.ColumnHeader3.Width = 120
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Примечания"
        Me.ColumnHeader4.Width = 120
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ЛимитыToolStripMenuItem, Me.ToolStripMenuItem1, Me.УстановкиToolStripMenuItem, Me.БалансToolStripMenuItem, Me.СообщениеToolStripMenuItem, Me.УдалитьToolStripMenuItem, Me.ПользовательToolStripMenuItem, Me.ДополнительноToolStripMenuItem, Me.ToolStripMenuItem8, Me.СетАктивностьToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(209, 214)
        '
        'ЛимитыToolStripMenuItem
        '
        Me.ЛимитыToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ЛимитыToolStripMenuItem.Image = My.Resources.Resources.old_go_top
        Me.ЛимитыToolStripMenuItem.Name = "ЛимитыToolStripMenuItem"
        Me.ЛимитыToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.ЛимитыToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.ЛимитыToolStripMenuItem.Text = "Лимиты"
        Me.ЛимитыToolStripMenuItem.ToolTipText = "Установка ограничений скорости для пользователя"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(205, 6)
        '
        'УстановкиToolStripMenuItem
        '
        Me.УстановкиToolStripMenuItem.Image = My.Resources.Resources.gnome_settings_default_applications
        Me.УстановкиToolStripMenuItem.Name = "УстановкиToolStripMenuItem"
        Me.УстановкиToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.УстановкиToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.УстановкиToolStripMenuItem.Text = "Установки"
        Me.УстановкиToolStripMenuItem.ToolTipText = "Включить / отключить пользователя, изменить даты работы"
        '
        'БалансToolStripMenuItem
        '
        Me.БалансToolStripMenuItem.Image = My.Resources.Resources.emblem_money
        Me.БалансToolStripMenuItem.Name = "БалансToolStripMenuItem"
        Me.БалансToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.БалансToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.БалансToolStripMenuItem.Text = "Баланс"
        Me.БалансToolStripMenuItem.ToolTipText = "Пополнить баланс пользователя"
        '
        'СообщениеToolStripMenuItem
        '
        Me.СообщениеToolStripMenuItem.Image = My.Resources.Resources.messageBW
        Me.СообщениеToolStripMenuItem.Name = "СообщениеToolStripMenuItem"
        Me.СообщениеToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.СообщениеToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.СообщениеToolStripMenuItem.Text = "Сообщение"
        Me.СообщениеToolStripMenuItem.ToolTipText = "Отправить сообщение клиенту" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(только для ав" & _
            "торизованных через агент)"
        '
        'УдалитьToolStripMenuItem
        '
        Me.УдалитьToolStripMenuItem.Image = My.Resources.Resources.edit_remove
        Me.УдалитьToolStripMenuItem.Name = "УдалитьToolStripMenuItem"
        Me.УдалитьToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.УдалитьToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.УдалитьToolStripMenuItem.Text = "Удалить"
        '
        'ПользовательToolStripMenuItem
        '
        Me.ПользовательToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.УчётныеДанныеToolStripMenuItem, Me.ToolStripMenuItem4, Me.КопироватьДанныеToolStripMenuItem, Me.СброситьПарольToolStripMenuItem, Me.ToolStripMenuItem5, Me.ВерсияАгентаToolStripMenuItem})
        Me.ПользовательToolStripMenuItem.Name = "ПользовательToolStripMenuItem"
        Me.ПользовательToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.ПользовательToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.ПользовательToolStripMenuItem.Text = "Авторизация"
        Me.ПользовательToolStripMenuItem.ToolTipText = "Настройки авторизации (логин, пароль, MAC и т.д.)"
        '
        'УчётныеДанныеToolStripMenuItem
        '
        Me.УчётныеДанныеToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.УчётныеДанныеToolStripMenuItem.Image = My.Resources.Resources.password
        Me.УчётныеДанныеToolStripMenuItem.Name = "УчётныеДанныеToolStripMenuItem"
        Me.УчётныеДанныеToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.УчётныеДанныеToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.УчётныеДанныеToolStripMenuItem.Text = "Авторизация"
        Me.УчётныеДанныеToolStripMenuItem.ToolTipText = "Изменение логина, пароля, IP и MAC адресов"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(202, 6)
        '
        'КопироватьДанныеToolStripMenuItem
        '
        Me.КопироватьДанныеToolStripMenuItem.Image = My.Resources.Resources.editpaste
        Me.КопироватьДанныеToolStripMenuItem.Name = "КопироватьДанныеToolStripMenuItem"
        Me.КопироватьДанныеToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.K), System.Windows.Forms.Keys)
        Me.КопироватьДанныеToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.КопироватьДанныеToolStripMenuItem.Text = "Данные в буфер"
        Me.КопироватьДанныеToolStripMenuItem.ToolTipText = "Копирует Логин, пароль и все данные авторизации в буфер"
        '
        'СброситьПарольToolStripMenuItem
        '
        Me.СброситьПарольToolStripMenuItem.Image = My.Resources.Resources.undo
        Me.СброситьПарольToolStripMenuItem.Name = "СброситьПарольToolStripMenuItem"
        Me.СброситьПарольToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.СброситьПарольToolStripMenuItem.Text = "Сбросить пароль"
        Me.СброситьПарольToolStripMenuItem.ToolTipText = "Устанавливает стандартый пароль ""qwe"""
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(202, 6)
        '
        'ВерсияАгентаToolStripMenuItem
        '
        Me.ВерсияАгентаToolStripMenuItem.Image = My.Resources.Resources.Agent
        Me.ВерсияАгентаToolStripMenuItem.Name = "ВерсияАгентаToolStripMenuItem"
        Me.ВерсияАгентаToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.ВерсияАгентаToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.ВерсияАгентаToolStripMenuItem.Text = "Версия агента"
        '
        'ДополнительноToolStripMenuItem
        '
        Me.ДополнительноToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ПримечаниеToolStripMenuItem, Me.КПримечаниямToolStripMenuItem, Me.СтатистикаToolStripMenuItem, Me.ПереместитьГруппуToolStripMenuItem, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.МесяцРабтыToolStripMenuItem})
        Me.ДополнительноToolStripMenuItem.Name = "ДополнительноToolStripMenuItem"
        Me.ДополнительноToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.ДополнительноToolStripMenuItem.Text = "Дополнительно"
        '
        'ПримечаниеToolStripMenuItem
        '
        Me.ПримечаниеToolStripMenuItem.Image = My.Resources.Resources.gnome_sticky_notes_applet
        Me.ПримечаниеToolStripMenuItem.Name = "ПримечаниеToolStripMenuItem"
        Me.ПримечаниеToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.ПримечаниеToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.ПримечаниеToolStripMenuItem.Text = "Примечание"
        Me.ПримечаниеToolStripMenuItem.ToolTipText = "Написать примечание пользователю"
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
        Me.СтатистикаToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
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
        Me.ПереместитьГруппуToolStripMenuItem.ToolTipText = "Переместить выбранных пользователей в группу"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(221, 6)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Image = My.Resources.Resources.hourglass
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.ShortcutKeys = CType(((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(224, 22)
        Me.ToolStripMenuItem3.Text = "+ Дни"
        Me.ToolStripMenuItem3.ToolTipText = "Добавить месяц работы выбранному пользователю(ям)"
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
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(205, 6)
        '
        'СетАктивностьToolStripMenuItem
        '
        Me.СетАктивностьToolStripMenuItem.Image = My.Resources.Resources.network_local
        Me.СетАктивностьToolStripMenuItem.Name = "СетАктивностьToolStripMenuItem"
        Me.СетАктивностьToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.СетАктивностьToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.СетАктивностьToolStripMenuItem.Text = "Сет. активность"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "People.ico")
        Me.ImageList1.Images.SetKeyName(1, "PeopleBW.ico")
        Me.ImageList1.Images.SetKeyName(2, "ManyPeoples.ico")
        Me.ImageList1.Images.SetKeyName(3, "PeopleStoped.ico")
        Me.ImageList1.Images.SetKeyName(4, "PeopleA.ico")
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label14.Location = New System.Drawing.Point(0, 10)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(48, 20)
        Me.Label14.TabIndex = 26
        Me.Label14.Text = "Поиск:"
        Me.Label14.UseCompatibleTextRendering = True
        '
        'SearchText
        '
        Me.SearchText.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.SearchText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SearchText.ForeColor = System.Drawing.Color.Black
        Me.SearchText.Location = New System.Drawing.Point(84, 15)
        Me.SearchText.Name = "SearchText"
        Me.SearchText.Size = New System.Drawing.Size(484, 20)
        Me.SearchText.TabIndex = 27
        Me.SearchText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.SearchText, resources.GetString("SearchText.ToolTip"))
        Me.ToolTip1.IsBalloon = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Location = New System.Drawing.Point(12, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(556, 256)
        Me.Panel1.TabIndex = 46
        '
        'SearchForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.CancelButton = Me.HideButton
        Me.ClientSize = New System.Drawing.Size(580, 319)
        Me.Controls.Add(Me.SearchText)
        Me.Controls.Add(Me.UsrList)
        Me.Controls.Add(Me.HideButton)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SearchForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Поиск"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HideButton As System.Windows.Forms.Button
    Friend WithEvents UsrList As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents SearchText As System.Windows.Forms.TextBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ЛимитыToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents УстановкиToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents СообщениеToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ПользовательToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents УчётныеДанныеToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents КопироватьДанныеToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents СброситьПарольToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents СетАктивностьToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents БалансToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents УдалитьToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ДополнительноToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ПримечаниеToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents КПримечаниямToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents МесяцРабтыToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents СтатистикаToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ПереместитьГруппуToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ВерсияАгентаToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
End Class
