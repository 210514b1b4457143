<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LogsForm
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
        Me.SpdList = New System.Windows.Forms.ListBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Log1 = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Log2 = New System.Windows.Forms.TextBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Log3 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(620, 390)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.SpdList)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(612, 364)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Замеры скорости канала"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'SpdList
        '
        Me.SpdList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SpdList.HorizontalScrollbar = True
        Me.SpdList.IntegralHeight = False
        Me.SpdList.Location = New System.Drawing.Point(0, 0)
        Me.SpdList.Name = "SpdList"
        Me.SpdList.Size = New System.Drawing.Size(612, 364)
        Me.SpdList.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Log1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(612, 364)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Изменения лимитов"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Log1
        '
        Me.Log1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Log1.Location = New System.Drawing.Point(0, 0)
        Me.Log1.Multiline = True
        Me.Log1.Name = "Log1"
        Me.Log1.ReadOnly = True
        Me.Log1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.Log1.Size = New System.Drawing.Size(612, 364)
        Me.Log1.TabIndex = 0
        Me.Log1.WordWrap = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Log2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(612, 364)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Лог программы"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Log2
        '
        Me.Log2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Log2.Location = New System.Drawing.Point(0, 0)
        Me.Log2.Multiline = True
        Me.Log2.Name = "Log2"
        Me.Log2.ReadOnly = True
        Me.Log2.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.Log2.Size = New System.Drawing.Size(612, 364)
        Me.Log2.TabIndex = 0
        Me.Log2.WordWrap = False
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Log3)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(612, 364)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Лог сервиса"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Log3
        '
        Me.Log3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Log3.Location = New System.Drawing.Point(0, 0)
        Me.Log3.Multiline = True
        Me.Log3.Name = "Log3"
        Me.Log3.ReadOnly = True
        Me.Log3.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.Log3.Size = New System.Drawing.Size(612, 364)
        Me.Log3.TabIndex = 0
        Me.Log3.WordWrap = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button1.Location = New System.Drawing.Point(538, 406)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 26)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Закрыть"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'LogsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.CancelButton = Me.Button1
        Me.ClientSize = New System.Drawing.Size(636, 440)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TabControl1)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(320, 240)
        Me.Name = "LogsForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Логи"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents SpdList As System.Windows.Forms.ListBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Log1 As System.Windows.Forms.TextBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Log2 As System.Windows.Forms.TextBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Log3 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
