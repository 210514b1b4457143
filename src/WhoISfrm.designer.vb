<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WhoISfrm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WhoISfrm))
        Me.WhoIsText = New System.Windows.Forms.TextBox()
        Me.HideButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'WhoIsText
        '
        Me.WhoIsText.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.WhoIsText.Location = New System.Drawing.Point(9, 12)
        Me.WhoIsText.Multiline = True
        Me.WhoIsText.Name = "WhoIsText"
        Me.WhoIsText.ReadOnly = True
        Me.WhoIsText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.WhoIsText.Size = New System.Drawing.Size(613, 334)
        Me.WhoIsText.TabIndex = 0
        '
        'HideButton
        '
        Me.HideButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.HideButton.Location = New System.Drawing.Point(282, -202)
        Me.HideButton.Name = "HideButton"
        Me.HideButton.Size = New System.Drawing.Size(43, 34)
        Me.HideButton.TabIndex = 1
        Me.HideButton.Text = "Button1"
        Me.HideButton.UseVisualStyleBackColor = True
        '
        'WhoISfrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.CancelButton = Me.HideButton
        Me.ClientSize = New System.Drawing.Size(634, 358)
        Me.Controls.Add(Me.HideButton)
        Me.Controls.Add(Me.WhoIsText)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "WhoISfrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Who Is"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WhoIsText As System.Windows.Forms.TextBox
    Friend WithEvents HideButton As System.Windows.Forms.Button
End Class
