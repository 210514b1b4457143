<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LicenseDialog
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LicenseText = New System.Windows.Forms.TextBox()
        Me.YesButton = New System.Windows.Forms.Button()
        Me.NoButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(318, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Прочтите лицензионное соглашение"
        '
        'LicenseText
        '
        Me.LicenseText.Location = New System.Drawing.Point(12, 36)
        Me.LicenseText.Multiline = True
        Me.LicenseText.Name = "LicenseText"
        Me.LicenseText.ReadOnly = True
        Me.LicenseText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.LicenseText.Size = New System.Drawing.Size(472, 268)
        Me.LicenseText.TabIndex = 2
        Me.LicenseText.TabStop = False
        Me.LicenseText.Text = "Лицензионное соглашение с конечным пользователем" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "1. Программа TI speed Director предоставляется на условиях данного соглашения. Устанавливая или используя программу, вы принимаете эти условия." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "2. Без активации программа работает в ограниченном режиме. Полная версия работает с тем числом пользователей, на которое выдан ключ активации, и только на том компьютере, для которого он выдан." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "3. Запрещается изменять, декомпилировать программу, обходить ограничения лицензии и передавать ключи активации третьим лицам." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "4. Программа предоставляется ""как есть"". Автор не отвечает за убытки, возникшие при её использовании, в том числе за перерывы в работе сети." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "5. Если вы не согласны с условиями, нажмите ""Не принимаю"": программа будет закрыта."
        '
        'YesButton
        '
        Me.YesButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.YesButton.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.YesButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.YesButton.Location = New System.Drawing.Point(268, 318)
        Me.YesButton.Name = "YesButton"
        Me.YesButton.Size = New System.Drawing.Size(105, 26)
        Me.YesButton.TabIndex = 0
        Me.YesButton.Text = "Принимаю"
        Me.YesButton.UseVisualStyleBackColor = True
        '
        'NoButton
        '
        Me.NoButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NoButton.DialogResult = System.Windows.Forms.DialogResult.No
        Me.NoButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.NoButton.Location = New System.Drawing.Point(379, 318)
        Me.NoButton.Name = "NoButton"
        Me.NoButton.Size = New System.Drawing.Size(105, 26)
        Me.NoButton.TabIndex = 1
        Me.NoButton.Text = "Не принимаю"
        Me.NoButton.UseVisualStyleBackColor = True
        '
        'LicenseDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.CancelButton = Me.NoButton
        Me.ClientSize = New System.Drawing.Size(496, 355)
        Me.Controls.Add(Me.NoButton)
        Me.Controls.Add(Me.YesButton)
        Me.Controls.Add(Me.LicenseText)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LicenseDialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Лицензионное соглашение"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LicenseText As System.Windows.Forms.TextBox
    Friend WithEvents YesButton As System.Windows.Forms.Button
    Friend WithEvents NoButton As System.Windows.Forms.Button
End Class
