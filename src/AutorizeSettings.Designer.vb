<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AutorizeSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AutorizeSettings))
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LoginText = New System.Windows.Forms.TextBox()
        Me.PassText = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.IP1Text = New System.Windows.Forms.TextBox()
        Me.IP2Text = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.MacText = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.DialInCheck = New System.Windows.Forms.CheckBox()
        Me.NameText = New System.Windows.Forms.TextBox()
        Me.RasPassText = New System.Windows.Forms.TextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.HidePassCheck = New System.Windows.Forms.CheckBox()
        Me.GroupsBox = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Image = My.Resources.Resources.stock_calc_cancel
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(204, 227)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(90, 26)
        Me.Button2.TabIndex = 10
        Me.Button2.Text = "Отмена"
        Me.ToolTip1.SetToolTip(Me.Button2, "Закрыть без сохранения")
        Me.Button2.UseCompatibleTextRendering = True
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(109, 227)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 26)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Ок"
        Me.ToolTip1.SetToolTip(Me.Button1, "Закрыть и сохранить")
        Me.Button1.UseCompatibleTextRendering = True
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(16, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 20)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "Логин:"
        Me.Label1.UseCompatibleTextRendering = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(16, 91)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 20)
        Me.Label2.TabIndex = 47
        Me.Label2.Text = "Пароль:"
        Me.Label2.UseCompatibleTextRendering = True
        '
        'LoginText
        '
        Me.LoginText.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LoginText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LoginText.ForeColor = System.Drawing.Color.Black
        Me.LoginText.Location = New System.Drawing.Point(106, 62)
        Me.LoginText.Name = "LoginText"
        Me.LoginText.Size = New System.Drawing.Size(189, 20)
        Me.LoginText.TabIndex = 2
        Me.LoginText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.LoginText, "Логин пользователя (используется при авторизации агентом)")
        '
        'PassText
        '
        Me.PassText.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.PassText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PassText.ForeColor = System.Drawing.Color.Black
        Me.PassText.Location = New System.Drawing.Point(105, 88)
        Me.PassText.Name = "PassText"
        Me.PassText.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PassText.Size = New System.Drawing.Size(105, 20)
        Me.PassText.TabIndex = 3
        Me.PassText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.PassText, "Пароль пользователя (используется при авторизации агентом)")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(15, 143)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 20)
        Me.Label3.TabIndex = 49
        Me.Label3.Text = "IP-адрес:"
        Me.Label3.UseCompatibleTextRendering = True
        '
        'IP1Text
        '
        Me.IP1Text.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.IP1Text.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IP1Text.ForeColor = System.Drawing.Color.Black
        Me.IP1Text.Location = New System.Drawing.Point(106, 140)
        Me.IP1Text.Name = "IP1Text"
        Me.IP1Text.Size = New System.Drawing.Size(85, 20)
        Me.IP1Text.TabIndex = 5
        Me.IP1Text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.IP1Text, "Сетевой адрес пользователя")
        '
        'IP2Text
        '
        Me.IP2Text.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.IP2Text.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IP2Text.ForeColor = System.Drawing.Color.Black
        Me.IP2Text.Location = New System.Drawing.Point(210, 140)
        Me.IP2Text.Name = "IP2Text"
        Me.IP2Text.Size = New System.Drawing.Size(85, 20)
        Me.IP2Text.TabIndex = 6
        Me.IP2Text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.IP2Text, "Сетевой адрес пользователя (конечная граница диапазона)")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.Location = New System.Drawing.Point(195, 142)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 16)
        Me.Label4.TabIndex = 51
        Me.Label4.Text = "-"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(15, 169)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 20)
        Me.Label5.TabIndex = 53
        Me.Label5.Text = "MAC-адрес:"
        Me.Label5.UseCompatibleTextRendering = True
        '
        'MacText
        '
        Me.MacText.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MacText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MacText.ForeColor = System.Drawing.Color.Black
        Me.MacText.Location = New System.Drawing.Point(106, 166)
        Me.MacText.Name = "MacText"
        Me.MacText.Size = New System.Drawing.Size(160, 20)
        Me.MacText.TabIndex = 7
        Me.MacText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.MacText, "Заводской номер сетевой карты пользователя")
        '
        'Button3
        '
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button3.Location = New System.Drawing.Point(12, 227)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(90, 26)
        Me.Button3.TabIndex = 11
        Me.Button3.Text = "В буфер"
        Me.ToolTip1.SetToolTip(Me.Button3, "Копировать учётные данные пользователя в буфер обмена")
        Me.Button3.UseCompatibleTextRendering = True
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'DialInCheck
        '
        Me.DialInCheck.AutoSize = True
        Me.DialInCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.DialInCheck.ForeColor = System.Drawing.Color.Black
        Me.DialInCheck.Location = New System.Drawing.Point(106, 192)
        Me.DialInCheck.Name = "DialInCheck"
        Me.DialInCheck.Size = New System.Drawing.Size(124, 21)
        Me.DialInCheck.TabIndex = 8
        Me.DialInCheck.Text = "Клиент ""Dial In"""
        Me.ToolTip1.SetToolTip(Me.DialInCheck, "Пользователь получает доступ через RAS Dial In" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Е" & _
                "сли включена опция ""Синхрониз. состояния клиентов RAS и TI""," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "то вместе с клиентом TI будет" & _
                " создан и RAS клиент")
        Me.DialInCheck.UseCompatibleTextRendering = True
        Me.DialInCheck.UseVisualStyleBackColor = True
        '
        'NameText
        '
        Me.NameText.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.NameText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NameText.ForeColor = System.Drawing.Color.Black
        Me.NameText.Location = New System.Drawing.Point(105, 9)
        Me.NameText.Name = "NameText"
        Me.NameText.Size = New System.Drawing.Size(189, 20)
        Me.NameText.TabIndex = 0
        Me.NameText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NameText, "Отображаемое имя пользователя")
        '
        'RasPassText
        '
        Me.RasPassText.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.RasPassText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RasPassText.ForeColor = System.Drawing.Color.Black
        Me.RasPassText.Location = New System.Drawing.Point(106, 114)
        Me.RasPassText.Name = "RasPassText"
        Me.RasPassText.Size = New System.Drawing.Size(105, 20)
        Me.RasPassText.TabIndex = 4
        Me.RasPassText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.RasPassText, "Пароль при авторизации через VPN-сервер RRAS")
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button4.ForeColor = System.Drawing.Color.White
        Me.Button4.ImageIndex = 0
        Me.Button4.ImageList = Me.ImageList1
        Me.Button4.Location = New System.Drawing.Point(275, 168)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(23, 22)
        Me.Button4.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.Button4, "Получить MAC-адрес" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(если удалённый компьютер включен)")
        Me.Button4.UseCompatibleTextRendering = True
        Me.Button4.UseVisualStyleBackColor = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "refresh.png")
        '
        'HidePassCheck
        '
        Me.HidePassCheck.AutoSize = True
        Me.HidePassCheck.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HidePassCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.HidePassCheck.Location = New System.Drawing.Point(216, 104)
        Me.HidePassCheck.Name = "HidePassCheck"
        Me.HidePassCheck.Size = New System.Drawing.Size(75, 18)
        Me.HidePassCheck.TabIndex = 55
        Me.HidePassCheck.Text = "Скрывать"
        Me.ToolTip1.SetToolTip(Me.HidePassCheck, "Маскировать пароль символами '*'")
        Me.HidePassCheck.UseCompatibleTextRendering = True
        Me.HidePassCheck.UseVisualStyleBackColor = True
        '
        'GroupsBox
        '
        Me.GroupsBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GroupsBox.ForeColor = System.Drawing.Color.Black
        Me.GroupsBox.FormattingEnabled = True
        Me.GroupsBox.Location = New System.Drawing.Point(105, 35)
        Me.GroupsBox.Name = "GroupsBox"
        Me.GroupsBox.Size = New System.Drawing.Size(190, 21)
        Me.GroupsBox.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.GroupsBox, "Группа, в которую входит пользователь")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(16, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 20)
        Me.Label6.TabIndex = 71
        Me.Label6.Text = "Имя:"
        Me.Label6.UseCompatibleTextRendering = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(16, 39)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(54, 20)
        Me.Label7.TabIndex = 73
        Me.Label7.Text = "Группа:"
        Me.Label7.UseCompatibleTextRendering = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(15, 117)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(82, 19)
        Me.Label8.TabIndex = 75
        Me.Label8.Text = "Пароль RAS:"
        Me.Label8.UseCompatibleTextRendering = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Location = New System.Drawing.Point(-3, -3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(312, 220)
        Me.Panel1.TabIndex = 76
        '
        'AutorizeSettings
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(304, 260)
        Me.Controls.Add(Me.RasPassText)
        Me.Controls.Add(Me.GroupsBox)
        Me.Controls.Add(Me.NameText)
        Me.Controls.Add(Me.DialInCheck)
        Me.Controls.Add(Me.HidePassCheck)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.MacText)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.IP2Text)
        Me.Controls.Add(Me.IP1Text)
        Me.Controls.Add(Me.LoginText)
        Me.Controls.Add(Me.PassText)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AutorizeSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Авторизация - "
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LoginText As System.Windows.Forms.TextBox
    Friend WithEvents PassText As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents IP1Text As System.Windows.Forms.TextBox
    Friend WithEvents IP2Text As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents MacText As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents HidePassCheck As System.Windows.Forms.CheckBox
    Friend WithEvents DialInCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents NameText As System.Windows.Forms.TextBox
    Friend WithEvents GroupsBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents RasPassText As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button4 As System.Windows.Forms.Button
End Class
