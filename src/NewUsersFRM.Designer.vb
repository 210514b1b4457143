<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NewUsersFRM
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NewUsersFRM))
        Me.UsrList = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ЛимитыToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.УстановкиToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.БалансToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.СообщениеToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ПользовательToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.УчётныеДанныеToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.КопироватьДанныеToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.СброситьПарольToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ПримечаниеToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.КПримечаниямToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.HButton = New System.Windows.Forms.Button
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UsrList
        '
        Me.UsrList.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.UsrList.BackColor = System.Drawing.Color.White
        Me.UsrList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader3, Me.ColumnHeader8})
        Me.UsrList.ContextMenuStrip = Me.ContextMenuStrip1
        Me.UsrList.ForeColor = System.Drawing.Color.Black
        Me.UsrList.FullRowSelect = True
        Me.UsrList.GridLines = True
        Me.UsrList.HideSelection = False
        Me.UsrList.Location = New System.Drawing.Point(10, 12)
        Me.UsrList.Name = "UsrList"
        Me.UsrList.Size = New System.Drawing.Size(326, 186)
        Me.UsrList.SmallImageList = Me.ImageList1
        Me.UsrList.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.UsrList.TabIndex = 0
        Me.UsrList.TabStop = False
        Me.UsrList.UseCompatibleStateImageBehavior = False
        Me.UsrList.View = System.Windows.Forms.View.Details
        Me.UsrList.VirtualListSize = 15
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Имя"
        Me.ColumnHeader1.Width = 160
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Огр. Rx/Tx"
        Me.ColumnHeader3.Width = 97
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Вес"
        Me.ColumnHeader8.Width = 55
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ЛимитыToolStripMenuItem, Me.ToolStripMenuItem1, Me.УстановкиToolStripMenuItem, Me.БалансToolStripMenuItem, Me.СообщениеToolStripMenuItem, Me.ПользовательToolStripMenuItem, Me.ПримечаниеToolStripMenuItem, Me.КПримечаниямToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(204, 164)
        '
        'ЛимитыToolStripMenuItem
        '
        Me.ЛимитыToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ЛимитыToolStripMenuItem.Name = "ЛимитыToolStripMenuItem"
        Me.ЛимитыToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.ЛимитыToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.ЛимитыToolStripMenuItem.Text = "Лимиты"
        Me.ЛимитыToolStripMenuItem.ToolTipText = "Установка ограничений скорости клиенту"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(200, 6)
        '
        'УстановкиToolStripMenuItem
        '
        Me.УстановкиToolStripMenuItem.Name = "УстановкиToolStripMenuItem"
        Me.УстановкиToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.УстановкиToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.УстановкиToolStripMenuItem.Text = "Установки"
        Me.УстановкиToolStripMenuItem.ToolTipText = "Включение / отключение клиента, изменение баланса"
        '
        'БалансToolStripMenuItem
        '
        Me.БалансToolStripMenuItem.Name = "БалансToolStripMenuItem"
        Me.БалансToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.БалансToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.БалансToolStripMenuItem.Text = "Баланс"
        Me.БалансToolStripMenuItem.ToolTipText = "Пополнить баланс пользователя "
        '
        'СообщениеToolStripMenuItem
        '
        Me.СообщениеToolStripMenuItem.Name = "СообщениеToolStripMenuItem"
        Me.СообщениеToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.СообщениеToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.СообщениеToolStripMenuItem.Text = "Сообщение"
        Me.СообщениеToolStripMenuItem.ToolTipText = "Отправить текстовое сообщение клиенту" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(только для авторизованных чер" & _
            "ез агент)"
        '
        'ПользовательToolStripMenuItem
        '
        Me.ПользовательToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.УчётныеДанныеToolStripMenuItem, Me.ToolStripMenuItem4, Me.КопироватьДанныеToolStripMenuItem, Me.СброситьПарольToolStripMenuItem})
        Me.ПользовательToolStripMenuItem.Name = "ПользовательToolStripMenuItem"
        Me.ПользовательToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.ПользовательToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.ПользовательToolStripMenuItem.Text = "Авторизация"
        Me.ПользовательToolStripMenuItem.ToolTipText = "Настройки авторизации (логин, пароль, MAC и т.д.)"
        '
        'УчётныеДанныеToolStripMenuItem
        '
        Me.УчётныеДанныеToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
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
        Me.КопироватьДанныеToolStripMenuItem.Name = "КопироватьДанныеToolStripMenuItem"
        Me.КопироватьДанныеToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.K), System.Windows.Forms.Keys)
        Me.КопироватьДанныеToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.КопироватьДанныеToolStripMenuItem.Text = "Данные в буфер"
        Me.КопироватьДанныеToolStripMenuItem.ToolTipText = "Копирует Логин, пароль и все данные авторизации в буфер"
        '
        'СброситьПарольToolStripMenuItem
        '
        Me.СброситьПарольToolStripMenuItem.Name = "СброситьПарольToolStripMenuItem"
        Me.СброситьПарольToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.СброситьПарольToolStripMenuItem.Text = "Сбросить пароль"
        Me.СброситьПарольToolStripMenuItem.ToolTipText = "Устанавливает клиенту стандартый пароль ""123qwe"""
        '
        'ПримечаниеToolStripMenuItem
        '
        Me.ПримечаниеToolStripMenuItem.Name = "ПримечаниеToolStripMenuItem"
        Me.ПримечаниеToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.ПримечаниеToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.ПримечаниеToolStripMenuItem.Text = "Примечание"
        Me.ПримечаниеToolStripMenuItem.ToolTipText = "Написать примечание пользователю"
        '
        'КПримечаниямToolStripMenuItem
        '
        Me.КПримечаниямToolStripMenuItem.Name = "КПримечаниямToolStripMenuItem"
        Me.КПримечаниямToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.КПримечаниямToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.КПримечаниямToolStripMenuItem.Text = "К примечаниям"
        Me.КПримечаниямToolStripMenuItem.ToolTipText = "Показать примечания, написанные для выбранного пользователя"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "People.ico")
        Me.ImageList1.Images.SetKeyName(1, "PeopleBW.ico")
        Me.ImageList1.Images.SetKeyName(2, "PeopleStoped.ico")
        '
        'Button1
        '
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(147, 204)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(189, 33)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Очистить список и закрыть"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseCompatibleTextRendering = True
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(10, 204)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(131, 33)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "Создать клиента"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.UseCompatibleTextRendering = True
        Me.Button2.UseVisualStyleBackColor = True
        '
        'HButton
        '
        Me.HButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.HButton.Location = New System.Drawing.Point(-327, 142)
        Me.HButton.Name = "HButton"
        Me.HButton.Size = New System.Drawing.Size(9, 24)
        Me.HButton.TabIndex = 7
        Me.HButton.Text = "Button3"
        Me.HButton.UseVisualStyleBackColor = True
        '
        'NewUsersFRM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.CancelButton = Me.HButton
        Me.ClientSize = New System.Drawing.Size(344, 243)
        Me.Controls.Add(Me.HButton)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.UsrList)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(360, 240)
        Me.Name = "NewUsersFRM"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Новые пользователи"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UsrList As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ЛимитыToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents УстановкиToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents БалансToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents СообщениеToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ПользовательToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents УчётныеДанныеToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents КопироватьДанныеToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents СброситьПарольToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ПримечаниеToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents КПримечаниямToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents HButton As System.Windows.Forms.Button
End Class
