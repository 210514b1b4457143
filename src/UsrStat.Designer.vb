<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UsrStat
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.PrimText = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.FIO = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ORG = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.DOG = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.ADR = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.PAS = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.REK = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.ICQ = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.POD = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.PAN = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.KAS = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(362, 290)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.Label27)
        Me.TabPage1.Controls.Add(Me.PrimText)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(354, 264)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Общие"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.FIO)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.ORG)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.DOG)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.ADR)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.PAS)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.REK)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.ICQ)
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Controls.Add(Me.POD)
        Me.TabPage2.Controls.Add(Me.Label25)
        Me.TabPage2.Controls.Add(Me.PAN)
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.KAS)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(354, 264)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Данные клиента"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Клиент:"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label8.Location = New System.Drawing.Point(164, 12)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(180, 16)
        Me.Label8.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(150, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Группа:"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label9.Location = New System.Drawing.Point(164, 34)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(180, 16)
        Me.Label9.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Трафик, МБ:"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label10.Location = New System.Drawing.Point(164, 56)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(180, 16)
        Me.Label10.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(150, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Баланс:"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label11.Location = New System.Drawing.Point(164, 78)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(180, 16)
        Me.Label11.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 100)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(150, 16)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Дней до отключения:"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label12.Location = New System.Drawing.Point(164, 100)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(180, 16)
        Me.Label12.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 122)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(150, 16)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Скорость Rx/Tx, КБ/с:"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label13.Location = New System.Drawing.Point(164, 122)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(180, 16)
        Me.Label13.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 144)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(150, 16)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Лимиты Rx/Tx:"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label14.Location = New System.Drawing.Point(164, 144)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(180, 16)
        Me.Label14.TabIndex = 13
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 166)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(150, 16)
        Me.Label16.TabIndex = 14
        Me.Label16.Text = "IP-адрес:"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label15.Location = New System.Drawing.Point(164, 166)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(180, 16)
        Me.Label15.TabIndex = 15
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(8, 188)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(150, 16)
        Me.Label27.TabIndex = 16
        Me.Label27.Text = "Примечание:"
        '
        'PrimText
        '
        Me.PrimText.BackColor = System.Drawing.SystemColors.ControlLight
        Me.PrimText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PrimText.ForeColor = System.Drawing.Color.Black
        Me.PrimText.Location = New System.Drawing.Point(8, 206)
        Me.PrimText.Multiline = True
        Me.PrimText.Name = "PrimText"
        Me.PrimText.Size = New System.Drawing.Size(336, 56)
        Me.PrimText.TabIndex = 17
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 14)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(150, 16)
        Me.Label17.TabIndex = 18
        Me.Label17.Text = "Ф.И.О.:"
        '
        'FIO
        '
        Me.FIO.BackColor = System.Drawing.SystemColors.ControlLight
        Me.FIO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FIO.ForeColor = System.Drawing.Color.Black
        Me.FIO.Location = New System.Drawing.Point(164, 12)
        Me.FIO.Name = "FIO"
        Me.FIO.Size = New System.Drawing.Size(180, 20)
        Me.FIO.TabIndex = 19
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 38)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(150, 16)
        Me.Label18.TabIndex = 20
        Me.Label18.Text = "Организация:"
        '
        'ORG
        '
        Me.ORG.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ORG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ORG.ForeColor = System.Drawing.Color.Black
        Me.ORG.Location = New System.Drawing.Point(164, 36)
        Me.ORG.Name = "ORG"
        Me.ORG.Size = New System.Drawing.Size(180, 20)
        Me.ORG.TabIndex = 21
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(8, 62)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(150, 16)
        Me.Label19.TabIndex = 22
        Me.Label19.Text = "Договор:"
        '
        'DOG
        '
        Me.DOG.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DOG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DOG.ForeColor = System.Drawing.Color.Black
        Me.DOG.Location = New System.Drawing.Point(164, 60)
        Me.DOG.Name = "DOG"
        Me.DOG.Size = New System.Drawing.Size(180, 20)
        Me.DOG.TabIndex = 23
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(8, 86)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(150, 16)
        Me.Label20.TabIndex = 24
        Me.Label20.Text = "Почтовый адрес:"
        '
        'ADR
        '
        Me.ADR.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ADR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ADR.ForeColor = System.Drawing.Color.Black
        Me.ADR.Location = New System.Drawing.Point(164, 84)
        Me.ADR.Name = "ADR"
        Me.ADR.Size = New System.Drawing.Size(180, 20)
        Me.ADR.TabIndex = 25
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 110)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(150, 16)
        Me.Label21.TabIndex = 26
        Me.Label21.Text = "Паспортные данные:"
        '
        'PAS
        '
        Me.PAS.BackColor = System.Drawing.SystemColors.ControlLight
        Me.PAS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PAS.ForeColor = System.Drawing.Color.Black
        Me.PAS.Location = New System.Drawing.Point(164, 108)
        Me.PAS.Name = "PAS"
        Me.PAS.Size = New System.Drawing.Size(180, 20)
        Me.PAS.TabIndex = 27
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(8, 134)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(150, 16)
        Me.Label22.TabIndex = 28
        Me.Label22.Text = "Банковские реквизиты:"
        '
        'REK
        '
        Me.REK.BackColor = System.Drawing.SystemColors.ControlLight
        Me.REK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.REK.ForeColor = System.Drawing.Color.Black
        Me.REK.Location = New System.Drawing.Point(164, 132)
        Me.REK.Name = "REK"
        Me.REK.Size = New System.Drawing.Size(180, 20)
        Me.REK.TabIndex = 29
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 158)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(150, 16)
        Me.Label23.TabIndex = 30
        Me.Label23.Text = "ICQ:"
        '
        'ICQ
        '
        Me.ICQ.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ICQ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ICQ.ForeColor = System.Drawing.Color.Black
        Me.ICQ.Location = New System.Drawing.Point(164, 156)
        Me.ICQ.Name = "ICQ"
        Me.ICQ.Size = New System.Drawing.Size(180, 20)
        Me.ICQ.TabIndex = 31
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(8, 182)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(150, 16)
        Me.Label24.TabIndex = 32
        Me.Label24.Text = "Подразделение:"
        '
        'POD
        '
        Me.POD.BackColor = System.Drawing.SystemColors.ControlLight
        Me.POD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.POD.ForeColor = System.Drawing.Color.Black
        Me.POD.Location = New System.Drawing.Point(164, 180)
        Me.POD.Name = "POD"
        Me.POD.Size = New System.Drawing.Size(180, 20)
        Me.POD.TabIndex = 33
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(8, 206)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(150, 16)
        Me.Label25.TabIndex = 34
        Me.Label25.Text = "Panda Gate Antivirus:"
        '
        'PAN
        '
        Me.PAN.BackColor = System.Drawing.SystemColors.ControlLight
        Me.PAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PAN.ForeColor = System.Drawing.Color.Black
        Me.PAN.Location = New System.Drawing.Point(164, 204)
        Me.PAN.Name = "PAN"
        Me.PAN.Size = New System.Drawing.Size(180, 20)
        Me.PAN.TabIndex = 35
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(8, 230)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(150, 16)
        Me.Label26.TabIndex = 36
        Me.Label26.Text = "Kaspersky Gate Antivirus:"
        '
        'KAS
        '
        Me.KAS.BackColor = System.Drawing.SystemColors.ControlLight
        Me.KAS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KAS.ForeColor = System.Drawing.Color.Black
        Me.KAS.Location = New System.Drawing.Point(164, 228)
        Me.KAS.Name = "KAS"
        Me.KAS.Size = New System.Drawing.Size(180, 20)
        Me.KAS.TabIndex = 37
        '
        'Button1
        '
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(184, 306)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 26)
        Me.Button1.TabIndex = 38
        Me.Button1.Text = "Сохранить"
        Me.Button1.UseCompatibleTextRendering = True
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(280, 306)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(90, 26)
        Me.Button2.TabIndex = 39
        Me.Button2.Text = "Закрыть"
        Me.Button2.UseCompatibleTextRendering = True
        Me.Button2.UseVisualStyleBackColor = True
        '
        'UsrStat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(378, 342)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "UsrStat"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Статистика"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents PrimText As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents FIO As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ORG As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents DOG As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ADR As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents PAS As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents REK As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents ICQ As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents POD As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents PAN As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents KAS As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
