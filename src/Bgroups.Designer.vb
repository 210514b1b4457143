<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Bgroups
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Bgroups))
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Ячейка №1", "stock_enter-group.png")
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupsList = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ДобавитьГруппуToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.УдалитьГруппуToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Image = My.Resources.Resources.stock_calc_cancel
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(108, 224)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(90, 26)
        Me.Button2.TabIndex = 2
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
        Me.Button1.Location = New System.Drawing.Point(12, 224)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 26)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Ок"
        Me.Button1.UseCompatibleTextRendering = True
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupsList
        '
        Me.GroupsList.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GroupsList.AutoArrange = False
        Me.GroupsList.BackColor = System.Drawing.Color.White
        Me.GroupsList.CausesValidation = False
        Me.GroupsList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.GroupsList.ContextMenuStrip = Me.ContextMenuStrip1
        Me.GroupsList.ForeColor = System.Drawing.Color.Black
        Me.GroupsList.FullRowSelect = True
        Me.GroupsList.GridLines = True
        Me.GroupsList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.GroupsList.HideSelection = False
        ListViewItem1.StateImageIndex = 0
        Me.GroupsList.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1})
        Me.GroupsList.LabelWrap = False
        Me.GroupsList.Location = New System.Drawing.Point(12, 12)
        Me.GroupsList.MultiSelect = False
        Me.GroupsList.Name = "GroupsList"
        Me.GroupsList.ShowGroups = False
        Me.GroupsList.Size = New System.Drawing.Size(260, 206)
        Me.GroupsList.SmallImageList = Me.ImageList1
        Me.GroupsList.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.GroupsList.TabIndex = 0
        Me.GroupsList.UseCompatibleStateImageBehavior = False
        Me.GroupsList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Название группы"
        Me.ColumnHeader1.Width = 240
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ДобавитьГруппуToolStripMenuItem, Me.УдалитьГруппуToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(168, 48)
        '
        'ДобавитьГруппуToolStripMenuItem
        '
        Me.ДобавитьГруппуToolStripMenuItem.Image = My.Resources.Resources.edit_add1
        Me.ДобавитьГруппуToolStripMenuItem.Name = "ДобавитьГруппуToolStripMenuItem"
        Me.ДобавитьГруппуToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.ДобавитьГруппуToolStripMenuItem.Text = "Добавить группу"
        '
        'УдалитьГруппуToolStripMenuItem
        '
        Me.УдалитьГруппуToolStripMenuItem.Image = My.Resources.Resources.edit_remove
        Me.УдалитьГруппуToolStripMenuItem.Name = "УдалитьГруппуToolStripMenuItem"
        Me.УдалитьГруппуToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.УдалитьГруппуToolStripMenuItem.Text = "Удалить группу"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "stock_enter-group.png")
        '
        'Bgroups
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(284, 262)
        Me.Controls.Add(Me.GroupsList)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Bgroups"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Выбор группы балансировки"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ДобавитьГруппуToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents УдалитьГруппуToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupsList As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
End Class
