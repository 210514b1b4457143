<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DayPrior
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DayPrior))
        Me.OKButton = New System.Windows.Forms.Button
        Me.CancelButton = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.ResetTimeText = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TrText = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.DvText = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.MpText = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.SpdCorr = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OKButton
        '
        Me.OKButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.OKButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.OKButton.Image = CType(resources.GetObject("OKButton.Image"), System.Drawing.Image)
        Me.OKButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.OKButton.Location = New System.Drawing.Point(12, 204)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(90, 27)
        Me.OKButton.TabIndex = 4
        Me.OKButton.Text = "ОK"
        Me.OKButton.UseCompatibleTextRendering = True
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CancelButton.Image = My.Resources.Resources.stock_calc_cancel
        Me.CancelButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CancelButton.Location = New System.Drawing.Point(120, 204)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(90, 27)
        Me.CancelButton.TabIndex = 5
        Me.CancelButton.Text = "Отмена"
        Me.CancelButton.UseCompatibleTextRendering = True
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(114, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Время сброса:"
        Me.ToolTip1.SetToolTip(Me.Label1, "Введите время, когда приоритет будет сбрасываться к начальному значению, например" & _
                " - 00:00")
        '
        'ResetTimeText
        '
        Me.ResetTimeText.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ResetTimeText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ResetTimeText.ForeColor = System.Drawing.Color.Black
        Me.ResetTimeText.Location = New System.Drawing.Point(156, 22)
        Me.ResetTimeText.Name = "ResetTimeText"
        Me.ResetTimeText.Size = New System.Drawing.Size(56, 20)
        Me.ResetTimeText.TabIndex = 0
        Me.ResetTimeText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.ResetTimeText, "Введите время, когда приоритет будет сбрасываться к начальному значению, например" & _
                " - 00:00")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(125, 16)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Порог трафика:"
        Me.ToolTip1.SetToolTip(Me.Label2, "Введите размер трафика при наработке которого приоритет клиента будет снижен на ш" & _
                "аг, например - 1024")
        '
        'TrText
        '
        Me.TrText.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TrText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TrText.ForeColor = System.Drawing.Color.Black
        Me.TrText.Location = New System.Drawing.Point(156, 54)
        Me.TrText.Name = "TrText"
        Me.TrText.Size = New System.Drawing.Size(56, 20)
        Me.TrText.TabIndex = 1
        Me.TrText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TrText, "Введите размер трафика при наработке которого приоритет клиента будет снижен на ш" & _
                "аг, например - 1024")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(15, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(132, 16)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Шаг приоритета:"
        Me.ToolTip1.SetToolTip(Me.Label3, "Введите значение шага, на которое будет уменьшаться приоритет, например - 0,05")
        '
        'DvText
        '
        Me.DvText.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.DvText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DvText.ForeColor = System.Drawing.Color.Black
        Me.DvText.Location = New System.Drawing.Point(156, 89)
        Me.DvText.Name = "DvText"
        Me.DvText.Size = New System.Drawing.Size(56, 20)
        Me.DvText.TabIndex = 2
        Me.DvText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.DvText, "Введите значение шага, на которое будет уменьшаться приоритет, например - 0,05")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.Location = New System.Drawing.Point(15, 124)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(129, 16)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Мин. приоритет:"
        Me.ToolTip1.SetToolTip(Me.Label4, "Введите значение, ниже которого приоритет не сможет опуститься, например - 0,3")
        '
        'MpText
        '
        Me.MpText.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MpText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MpText.ForeColor = System.Drawing.Color.Black
        Me.MpText.Location = New System.Drawing.Point(156, 124)
        Me.MpText.Name = "MpText"
        Me.MpText.Size = New System.Drawing.Size(56, 20)
        Me.MpText.TabIndex = 3
        Me.MpText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.MpText, "Введите значение, ниже которого приоритет не сможет опуститься, например - 0,3")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.SpdCorr)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.MpText)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.DvText)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.TrText)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.ResetTimeText)
        Me.Panel1.Location = New System.Drawing.Point(-3, -3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(229, 201)
        Me.Panel1.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label7.Location = New System.Drawing.Point(191, 157)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(21, 16)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "%"
        Me.ToolTip1.SetToolTip(Me.Label7, resources.GetString("Label7.ToolTip"))
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label6.Location = New System.Drawing.Point(15, 157)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(138, 39)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Коэф. коррекции" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "огр. скорости:"
        Me.ToolTip1.SetToolTip(Me.Label6, resources.GetString("Label6.ToolTip"))
        '
        'SpdCorr
        '
        Me.SpdCorr.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.SpdCorr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SpdCorr.ForeColor = System.Drawing.Color.Black
        Me.SpdCorr.Location = New System.Drawing.Point(156, 157)
        Me.SpdCorr.Name = "SpdCorr"
        Me.SpdCorr.Size = New System.Drawing.Size(29, 20)
        Me.SpdCorr.TabIndex = 15
        Me.SpdCorr.Text = "0"
        Me.SpdCorr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.SpdCorr, resources.GetString("SpdCorr.ToolTip"))
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'DayPrior
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(221, 238)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.CancelButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "DayPrior"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Суточный приоритет"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ResetTimeText As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TrText As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DvText As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MpText As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents SpdCorr As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
