<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ToG
    Inherits ChangeTarif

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
        Me.SuspendLayout()
        '
        'GrpList
        '
        Me.ToolTip1.SetToolTip(Me.GrpList, "Выберите группу, в которую будет перемещён клиент" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Жирным выделена группа в которой сейчас находится клиент")
        '
        'Label2
        '
        Me.Label2.Visible = False
        '
        'MonthCalendar1
        '
        Me.MonthCalendar1.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(14, 266)
        Me.ToolTip1.SetToolTip(Me.CheckBox1, "Баланс клиента после перемещения останется прежним")
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(108, 291)
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(204, 291)
        '
        'ToG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 329)
        Me.Name = "ToG"
        Me.Text = "В группу"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
