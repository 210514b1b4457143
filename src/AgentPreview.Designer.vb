<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AgentPreview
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
        Me.HideImg = New System.Windows.Forms.PictureBox
        Me.ConfigImg = New System.Windows.Forms.PictureBox
        Me.Play = New System.Windows.Forms.PictureBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BalText = New System.Windows.Forms.Label
        Me.SpdL = New System.Windows.Forms.Label
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ЗакрытьToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EscTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.HideImg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConfigImg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Play, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'HideImg
        '
        Me.HideImg.BackColor = System.Drawing.Color.Transparent
        Me.HideImg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HideImg.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HideImg.Location = New System.Drawing.Point(88, 28)
        Me.HideImg.Name = "HideImg"
        Me.HideImg.Size = New System.Drawing.Size(16, 16)
        Me.HideImg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HideImg.TabIndex = 7
        Me.HideImg.TabStop = False
        Me.ToolTip1.SetToolTip(Me.HideImg, "Закрыть")
        '
        'ConfigImg
        '
        Me.ConfigImg.BackColor = System.Drawing.Color.Transparent
        Me.ConfigImg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ConfigImg.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ConfigImg.Location = New System.Drawing.Point(50, 12)
        Me.ConfigImg.Name = "ConfigImg"
        Me.ConfigImg.Size = New System.Drawing.Size(32, 32)
        Me.ConfigImg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ConfigImg.TabIndex = 6
        Me.ConfigImg.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ConfigImg, "Настройки")
        '
        'Play
        '
        Me.Play.BackColor = System.Drawing.Color.Transparent
        Me.Play.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Play.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Play.Location = New System.Drawing.Point(12, 12)
        Me.Play.Name = "Play"
        Me.Play.Size = New System.Drawing.Size(32, 32)
        Me.Play.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Play.TabIndex = 5
        Me.Play.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Play, "Подключиься / отключиться")
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ShowAlways = True
        '
        'BalText
        '
        Me.BalText.AutoSize = True
        Me.BalText.BackColor = System.Drawing.Color.Transparent
        Me.BalText.Cursor = System.Windows.Forms.Cursors.Default
        Me.BalText.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.BalText.ForeColor = System.Drawing.Color.Gray
        Me.BalText.Location = New System.Drawing.Point(12, 56)
        Me.BalText.Name = "BalText"
        Me.BalText.Size = New System.Drawing.Size(20, 23)
        Me.BalText.TabIndex = 14
        Me.BalText.Text = "0"
        Me.BalText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.BalText, "Баланс клиента" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Нажмите правую кнопку мыши чтобы выбрать стиль")
        '
        'SpdL
        '
        Me.SpdL.AutoEllipsis = True
        Me.SpdL.BackColor = System.Drawing.Color.Transparent
        Me.SpdL.ContextMenuStrip = Me.ContextMenuStrip1
        Me.SpdL.Cursor = System.Windows.Forms.Cursors.Default
        Me.SpdL.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.SpdL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.SpdL.Location = New System.Drawing.Point(56, 63)
        Me.SpdL.Name = "SpdL"
        Me.SpdL.Size = New System.Drawing.Size(48, 14)
        Me.SpdL.TabIndex = 13
        Me.SpdL.Text = "↓0 ↑0 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.SpdL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.SpdL, "Отображение текущей скорости" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Используйте правую кнопку чтобы выбрать стиль")
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ЗакрытьToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(121, 26)
        '
        'ЗакрытьToolStripMenuItem
        '
        Me.ЗакрытьToolStripMenuItem.Name = "ЗакрытьToolStripMenuItem"
        Me.ЗакрытьToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.ЗакрытьToolStripMenuItem.Text = "Закрыть"
        '
        'EscTimer
        '
        Me.EscTimer.Interval = 10
        '
        'AgentPreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkRed
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(284, 262)
        Me.ControlBox = False
        Me.Controls.Add(Me.BalText)
        Me.Controls.Add(Me.SpdL)
        Me.Controls.Add(Me.HideImg)
        Me.Controls.Add(Me.ConfigImg)
        Me.Controls.Add(Me.Play)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AgentPreview"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DalvaVio Agent Preview"
        Me.TransparencyKey = System.Drawing.Color.Red
        CType(Me.HideImg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConfigImg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Play, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HideImg As System.Windows.Forms.PictureBox
    Friend WithEvents ConfigImg As System.Windows.Forms.PictureBox
    Friend WithEvents Play As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ЗакрытьToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BalText As System.Windows.Forms.Label
    Friend WithEvents SpdL As System.Windows.Forms.Label
    Friend WithEvents EscTimer As System.Windows.Forms.Timer
End Class
