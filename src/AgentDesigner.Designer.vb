<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AgentDesigner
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
        Me.BackImg = New System.Windows.Forms.PictureBox()
        Me.HideImg = New System.Windows.Forms.PictureBox()
        Me.ConfigImg = New System.Windows.Forms.PictureBox()
        Me.Play = New System.Windows.Forms.PictureBox()
        Me.StopImg = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.BackImg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HideImg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConfigImg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Play, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StopImg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BackImg
        '
        Me.BackImg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BackImg.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BackImg.Location = New System.Drawing.Point(12, 28)
        Me.BackImg.Name = "BackImg"
        Me.BackImg.Size = New System.Drawing.Size(120, 100)
        Me.BackImg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.BackImg.TabIndex = 0
        Me.BackImg.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BackImg, "Фоновый рисунок агента: щёлкните, чтобы выбрать рисунок")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Фон"
        '
        'HideImg
        '
        Me.HideImg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HideImg.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HideImg.Location = New System.Drawing.Point(140, 28)
        Me.HideImg.Name = "HideImg"
        Me.HideImg.Size = New System.Drawing.Size(48, 48)
        Me.HideImg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.HideImg.TabIndex = 1
        Me.HideImg.TabStop = False
        Me.ToolTip1.SetToolTip(Me.HideImg, "Кнопка «Скрыть»: щёлкните, чтобы выбрать рисунок")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(140, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Скрыть"
        '
        'ConfigImg
        '
        Me.ConfigImg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ConfigImg.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ConfigImg.Location = New System.Drawing.Point(196, 28)
        Me.ConfigImg.Name = "ConfigImg"
        Me.ConfigImg.Size = New System.Drawing.Size(48, 48)
        Me.ConfigImg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ConfigImg.TabIndex = 2
        Me.ConfigImg.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ConfigImg, "Кнопка «Настройки»: щёлкните, чтобы выбрать рисунок")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(196, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Настройки"
        '
        'Play
        '
        Me.Play.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Play.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Play.Location = New System.Drawing.Point(252, 28)
        Me.Play.Name = "Play"
        Me.Play.Size = New System.Drawing.Size(48, 48)
        Me.Play.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Play.TabIndex = 3
        Me.Play.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Play, "Кнопка «Пуск»: щёлкните, чтобы выбрать рисунок")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(252, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Пуск"
        '
        'StopImg
        '
        Me.StopImg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StopImg.Cursor = System.Windows.Forms.Cursors.Hand
        Me.StopImg.Location = New System.Drawing.Point(308, 28)
        Me.StopImg.Name = "StopImg"
        Me.StopImg.Size = New System.Drawing.Size(48, 48)
        Me.StopImg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.StopImg.TabIndex = 4
        Me.StopImg.TabStop = False
        Me.ToolTip1.SetToolTip(Me.StopImg, "Кнопка «Стоп»: щёлкните, чтобы выбрать рисунок")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(308, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Стоп"
        '
        'Button1
        '
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button1.Location = New System.Drawing.Point(12, 140)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(110, 26)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Просмотр"
        Me.ToolTip1.SetToolTip(Me.Button1, "Показать агента с выбранными рисунками")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button2.Location = New System.Drawing.Point(128, 140)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(140, 26)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "Настройки агента"
        Me.ToolTip1.SetToolTip(Me.Button2, "Настройки агента по умолчанию")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button3.Location = New System.Drawing.Point(274, 140)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(110, 26)
        Me.Button3.TabIndex = 8
        Me.Button3.Text = "Закрыть"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'AgentDesigner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.CancelButton = Me.Button3
        Me.ClientSize = New System.Drawing.Size(396, 178)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.StopImg)
        Me.Controls.Add(Me.Play)
        Me.Controls.Add(Me.ConfigImg)
        Me.Controls.Add(Me.HideImg)
        Me.Controls.Add(Me.BackImg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AgentDesigner"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Дизайн агента"
        CType(Me.BackImg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HideImg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConfigImg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Play, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StopImg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BackImg As System.Windows.Forms.PictureBox
    Friend WithEvents HideImg As System.Windows.Forms.PictureBox
    Friend WithEvents ConfigImg As System.Windows.Forms.PictureBox
    Friend WithEvents Play As System.Windows.Forms.PictureBox
    Friend WithEvents StopImg As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
