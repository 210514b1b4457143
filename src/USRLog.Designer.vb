<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class USRLog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(USRLog))
        Me.UsrStat = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.WhoIsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NetGEOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HideButton = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.AutoGetHostsNamesCK = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UsrStat
        '
        Me.UsrStat.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.UsrStat.AllowColumnReorder = True
        Me.UsrStat.BackColor = System.Drawing.Color.White
        Me.UsrStat.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader4, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader5})
        Me.UsrStat.ContextMenuStrip = Me.ContextMenuStrip1
        Me.UsrStat.FullRowSelect = True
        Me.UsrStat.GridLines = True
        Me.UsrStat.HideSelection = False
        Me.UsrStat.Location = New System.Drawing.Point(12, 12)
        Me.UsrStat.MultiSelect = False
        Me.UsrStat.Name = "UsrStat"
        Me.UsrStat.Size = New System.Drawing.Size(707, 186)
        Me.UsrStat.Sorting = System.Windows.Forms.SortOrder.Descending
        Me.UsrStat.TabIndex = 3
        Me.UsrStat.TabStop = False
        Me.ToolTip1.SetToolTip(Me.UsrStat, "Используйте двойной клик по эллементу, или нажмите" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "клавишу Enter, чтобы отправить за" & _
                "прос на сервер ""Who is""")
        Me.UsrStat.UseCompatibleStateImageBehavior = False
        Me.UsrStat.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "IP-адрес"
        Me.ColumnHeader1.Width = 133
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Хост"
        Me.ColumnHeader4.Width = 203
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Трафик Вх/Исх"
        Me.ColumnHeader2.Width = 117
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Время"
        Me.ColumnHeader3.Width = 128
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Цена Вх/Исх"
        Me.ColumnHeader5.Width = 89
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WhoIsToolStripMenuItem, Me.NetGEOToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(153, 70)
        '
        'WhoIsToolStripMenuItem
        '
        Me.WhoIsToolStripMenuItem.Name = "WhoIsToolStripMenuItem"
        Me.WhoIsToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.WhoIsToolStripMenuItem.Text = "Who is?"
        '
        'NetGEOToolStripMenuItem
        '
        Me.NetGEOToolStripMenuItem.Name = "NetGEOToolStripMenuItem"
        Me.NetGEOToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.NetGEOToolStripMenuItem.Text = "Net GEO"
        Me.NetGEOToolStripMenuItem.Visible = False
        '
        'HideButton
        '
        Me.HideButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.HideButton.Location = New System.Drawing.Point(516, -37)
        Me.HideButton.Name = "HideButton"
        Me.HideButton.Size = New System.Drawing.Size(35, 20)
        Me.HideButton.TabIndex = 4
        Me.HideButton.Text = "Button1"
        Me.HideButton.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'AutoGetHostsNamesCK
        '
        Me.AutoGetHostsNamesCK.AutoSize = True
        Me.AutoGetHostsNamesCK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AutoGetHostsNamesCK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.AutoGetHostsNamesCK.Location = New System.Drawing.Point(482, 458)
        Me.AutoGetHostsNamesCK.Name = "AutoGetHostsNamesCK"
        Me.AutoGetHostsNamesCK.Size = New System.Drawing.Size(237, 20)
        Me.AutoGetHostsNamesCK.TabIndex = 53
        Me.AutoGetHostsNamesCK.Text = "Распознавать имена хостов"
        Me.ToolTip1.SetToolTip(Me.AutoGetHostsNamesCK, "Включение этого режима предписывает программе " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "преобразовывать IP-адреса в назван" & _
                "ия доменов")
        Me.AutoGetHostsNamesCK.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 459)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(163, 16)
        Me.Label6.TabIndex = 44
        Me.Label6.Text = "Сетевая активность:"
        '
        'USRLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.CancelButton = Me.HideButton
        Me.ClientSize = New System.Drawing.Size(731, 484)
        Me.Controls.Add(Me.AutoGetHostsNamesCK)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.HideButton)
        Me.Controls.Add(Me.UsrStat)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(480, 250)
        Me.Name = "USRLog"
        Me.Text = "Сетевая активность"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UsrStat As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents HideButton As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents WhoIsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents AutoGetHostsNamesCK As System.Windows.Forms.CheckBox
    Friend WithEvents NetGEOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
