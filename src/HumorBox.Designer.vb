<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HumorBox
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
    Friend WithEvents TableLayoutPanel As TableLayoutPanel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HumorBox))
        Me.TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.HumorText = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.WebMoneyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.R410895523103ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Z251029539887ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ПерсональныйНомерToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.YandexДеньгиToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.СкороЗаведуToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.НЕТУToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.АктивироватьToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.УсовершеностватьЛицензиюToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel.SuspendLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel
        '
        Me.TableLayoutPanel.ColumnCount = 2
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 41.66667!))
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 58.33333!))
        Me.TableLayoutPanel.Controls.Add(Me.LogoPictureBox, 0, 0)
        Me.TableLayoutPanel.Controls.Add(Me.HumorText, 1, 1)
        Me.TableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel.Location = New System.Drawing.Point(9, 9)
        Me.TableLayoutPanel.Name = "TableLayoutPanel"
        Me.TableLayoutPanel.RowCount = 3
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.41463!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 76.42277!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel.Size = New System.Drawing.Size(396, 246)
        Me.TableLayoutPanel.TabIndex = 0
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LogoPictureBox.Image = CType(resources.GetObject("LogoPictureBox.Image"), System.Drawing.Image)
        Me.LogoPictureBox.Location = New System.Drawing.Point(3, 3)
        Me.LogoPictureBox.Name = "LogoPictureBox"
        Me.TableLayoutPanel.SetRowSpan(Me.LogoPictureBox, 3)
        Me.LogoPictureBox.Size = New System.Drawing.Size(159, 240)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LogoPictureBox.TabIndex = 0
        Me.LogoPictureBox.TabStop = False
        '
        'HumorText
        '
        Me.HumorText.BackColor = System.Drawing.SystemColors.ControlDark
        Me.HumorText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HumorText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HumorText.ForeColor = System.Drawing.Color.Black
        Me.HumorText.Location = New System.Drawing.Point(171, 36)
        Me.HumorText.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.HumorText.Multiline = True
        Me.HumorText.Name = "HumorText"
        Me.HumorText.ReadOnly = True
        Me.HumorText.Size = New System.Drawing.Size(222, 182)
        Me.HumorText.TabIndex = 0
        Me.HumorText.TabStop = False
        Me.HumorText.Text = resources.GetString("HumorText.Text")
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label1.Location = New System.Drawing.Point(177, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(222, 29)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Не нравится юмор?" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Отключите, сделав пожертвование!"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(178, 231)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(130, 21)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Как пожертвовать?"
        Me.ToolTip1.SetToolTip(Me.Button1, "Помочь проекту!")
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WebMoneyToolStripMenuItem, Me.YandexДеньгиToolStripMenuItem, Me.ToolStripMenuItem5, Me.АктивироватьToolStripMenuItem, Me.УсовершеностватьЛицензиюToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(197, 120)
        '
        'WebMoneyToolStripMenuItem
        '
        Me.WebMoneyToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.R410895523103ToolStripMenuItem, Me.Z251029539887ToolStripMenuItem, Me.ToolStripMenuItem1, Me.ПерсональныйНомерToolStripMenuItem, Me.ToolStripMenuItem4})
        Me.WebMoneyToolStripMenuItem.Name = "WebMoneyToolStripMenuItem"
        Me.WebMoneyToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.WebMoneyToolStripMenuItem.Text = "Web Money:"
        '
        'R410895523103ToolStripMenuItem
        '
        Me.R410895523103ToolStripMenuItem.Name = "R410895523103ToolStripMenuItem"
        Me.R410895523103ToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.R410895523103ToolStripMenuItem.Text = "R111122223333"
        Me.R410895523103ToolStripMenuItem.ToolTipText = "Кликните чтобы скопировать в буфер"
        '
        'Z251029539887ToolStripMenuItem
        '
        Me.Z251029539887ToolStripMenuItem.Name = "Z251029539887ToolStripMenuItem"
        Me.Z251029539887ToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.Z251029539887ToolStripMenuItem.Text = "Z111122223333"
        Me.Z251029539887ToolStripMenuItem.ToolTipText = "Кликните чтобы скопировать в буфер"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(172, 6)
        '
        'ПерсональныйНомерToolStripMenuItem
        '
        Me.ПерсональныйНомерToolStripMenuItem.Enabled = False
        Me.ПерсональныйНомерToolStripMenuItem.Name = "ПерсональныйНомерToolStripMenuItem"
        Me.ПерсональныйНомерToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.ПерсональныйНомерToolStripMenuItem.Text = "Номер активации:"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem4.Text = "НЕТУ_:("
        Me.ToolStripMenuItem4.ToolTipText = "Кликните чтобы скопировать в буфер"
        '
        'YandexДеньгиToolStripMenuItem
        '
        Me.YandexДеньгиToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.СкороЗаведуToolStripMenuItem, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.НЕТУToolStripMenuItem})
        Me.YandexДеньгиToolStripMenuItem.Name = "YandexДеньгиToolStripMenuItem"
        Me.YandexДеньгиToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.YandexДеньгиToolStripMenuItem.Text = "Yandex Деньги:"
        '
        'СкороЗаведуToolStripMenuItem
        '
        Me.СкороЗаведуToolStripMenuItem.Name = "СкороЗаведуToolStripMenuItem"
        Me.СкороЗаведуToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.СкороЗаведуToolStripMenuItem.Text = "41001111122223"
        Me.СкороЗаведуToolStripMenuItem.ToolTipText = "Кликните чтобы скопировать в буфер"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(172, 6)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Enabled = False
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem3.Text = "Номер активации:"
        '
        'НЕТУToolStripMenuItem
        '
        Me.НЕТУToolStripMenuItem.Name = "НЕТУToolStripMenuItem"
        Me.НЕТУToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.НЕТУToolStripMenuItem.Text = "НЕТУ_:("
        Me.НЕТУToolStripMenuItem.ToolTipText = "Кликните чтобы скопировать в буфер"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(193, 6)
        '
        'АктивироватьToolStripMenuItem
        '
        Me.АктивироватьToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.АктивироватьToolStripMenuItem.ForeColor = System.Drawing.Color.Red
        Me.АктивироватьToolStripMenuItem.Name = "АктивироватьToolStripMenuItem"
        Me.АктивироватьToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.АктивироватьToolStripMenuItem.Text = "Активировать"
        '
        'УсовершеностватьЛицензиюToolStripMenuItem
        '
        Me.УсовершеностватьЛицензиюToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.УсовершеностватьЛицензиюToolStripMenuItem.ForeColor = System.Drawing.Color.Red
        Me.УсовершеностватьЛицензиюToolStripMenuItem.Name = "УсовершеностватьЛицензиюToolStripMenuItem"
        Me.УсовершеностватьЛицензиюToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.УсовершеностватьЛицензиюToolStripMenuItem.Text = "Обновить лицензию"
        Me.УсовершеностватьЛицензиюToolStripMenuItem.Visible = False
        '
        'OKButton
        '
        Me.OKButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OKButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.Location = New System.Drawing.Point(328, 231)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 21)
        Me.OKButton.TabIndex = 3
        Me.OKButton.Text = "Закрыть"
        Me.ToolTip1.SetToolTip(Me.OKButton, "Закрыть меня :(")
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'HumorBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(414, 264)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "HumorBox"
        Me.Padding = New System.Windows.Forms.Padding(9)
        Me.Text = "Посмеёмся с TI speed Director?"
        Me.TopMost = True
        Me.TableLayoutPanel.ResumeLayout(False)
        Me.TableLayoutPanel.PerformLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents WebMoneyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YandexДеньгиToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Public WithEvents HumorText As System.Windows.Forms.TextBox
    Friend WithEvents R410895523103ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Z251029539887ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents СкороЗаведуToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ПерсональныйНомерToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents НЕТУToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents АктивироватьToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents УсовершеностватьЛицензиюToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
