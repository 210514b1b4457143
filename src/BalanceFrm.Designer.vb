<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BalanceFRM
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
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Ячейка №1")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BalanceFRM))
        Me.Label16 = New System.Windows.Forms.Label
        Me.GroupsList = New System.Windows.Forms.ListView
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ВыбратьГруппуToolStripMenuItem = CType(New System.Windows.Forms.ToolStripMenuItem, System.Windows.Forms.ToolStripMenuItem)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label16.Location = New System.Drawing.Point(9, 13)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(426, 16)
        Me.Label16.TabIndex = 26
        Me.Label16.Text = "Выравнивать сетевую нагрузку между этими группами:"
        '
        'GroupsList
        '
        Me.GroupsList.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GroupsList.BackColor = System.Drawing.Color.White
        Me.GroupsList.CheckBoxes = True
        Me.GroupsList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader1, Me.ColumnHeader3})
        Me.GroupsList.ContextMenuStrip = Me.ContextMenuStrip1
        Me.GroupsList.ForeColor = System.Drawing.Color.Black
        Me.GroupsList.FullRowSelect = True
        Me.GroupsList.GridLines = True
        Me.GroupsList.HideSelection = False
        ListViewItem1.StateImageIndex = 0
        Me.GroupsList.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1})
        Me.GroupsList.LabelWrap = False
        Me.GroupsList.Location = New System.Drawing.Point(12, 32)
        Me.GroupsList.MultiSelect = False
        Me.GroupsList.Name = "GroupsList"
        Me.GroupsList.Size = New System.Drawing.Size(456, 270)
        Me.GroupsList.SmallImageList = Me.ImageList1
        Me.GroupsList.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.GroupsList.TabIndex = 25
        Me.GroupsList.UseCompatibleStateImageBehavior = False
        Me.GroupsList.View = System.Windows.Forms.View.Details
        Me.GroupsList.VirtualListSize = 15
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Группа"
        Me.ColumnHeader2.Width = 225
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Канал"
        Me.ColumnHeader1.Width = 155
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Кол-во"
        Me.ColumnHeader3.Width = 47
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ВыбратьГруппуToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(163, 48)
        '
        'ВыбратьГруппуToolStripMenuItem
        '
        Me.ВыбратьГруппуToolStripMenuItem.Image = My.Resources.Resources.stock_enter_group
        Me.ВыбратьГруппуToolStripMenuItem.Name = "ВыбратьГруппуToolStripMenuItem"
        Me.ВыбратьГруппуToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.ВыбратьГруппуToolStripMenuItem.Text = "Выбрать группу"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "ManyPeoples.ico")
        '
        'Button3
        '
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button3.Location = New System.Drawing.Point(357, 308)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(111, 26)
        Me.Button3.TabIndex = 28
        Me.Button3.Text = "Снять отметки"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button4.Location = New System.Drawing.Point(240, 308)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(111, 26)
        Me.Button4.TabIndex = 27
        Me.Button4.Text = "Отметить всё"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Image = My.Resources.Resources.stock_calc_cancel
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(108, 308)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(90, 26)
        Me.Button2.TabIndex = 43
        Me.Button2.Text = "Отмена"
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
        Me.Button1.Location = New System.Drawing.Point(12, 308)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 26)
        Me.Button1.TabIndex = 42
        Me.Button1.Text = "Ок"
        Me.Button1.UseCompatibleTextRendering = True
        Me.Button1.UseVisualStyleBackColor = True
        '
        'BalanceFRM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(480, 338)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.GroupsList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BalanceFRM"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Балансировка нагрузки"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GroupsList As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ВыбратьГруппуToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
