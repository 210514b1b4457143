<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainFRM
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

    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents RefTimer As System.Windows.Forms.Timer
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ConfigButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DocsButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SpeedLBL0 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ReConnectTimer As System.Windows.Forms.Timer
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ЛимитыToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents СетАктивностьToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ПоказатьToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ВыходToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents Status1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Status2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Status3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Status4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents NewUsersButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Status2_2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ИнформерToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WarningButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents СкрыватьнеактивныхToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParamsTimer As System.Windows.Forms.Timer
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents СкрыватьОстановленныхToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ЛегендаToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents УстановкиToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents НайтиToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents СкрыватьНеавторизToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents СообщениеToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents AutorizedStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ПользовательToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents УчётныеДанныеToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents КопироватьДанныеToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents СброситьПарольToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents БалансToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SpeedLBL1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents SpeedLBL2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents SpeedLBL3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents SpeedLBL4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents SpeedLBL5 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents SpeedLBL6 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents SpeedLBL7 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents SpeedLBL8 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents УдалитьToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents QuickTimer As System.Windows.Forms.Timer
    Friend WithEvents ContextMenuStrip4 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ДобавитьДниВсемКлиентамToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ДополнительноToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents КПримечаниямToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents СтатистикаToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents МесяцРабтыToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ПереместитьГруппуToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ВидСпискаToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ПодробныйToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents КраткийToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents КраткийМелкийToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents КраткийМелкий2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActivateProgramBTN As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDropDownButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents СообщениеВсемToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ДобавитьДниВсемToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ДобавитьМесяцВсемToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListTimer As System.Windows.Forms.Timer
    Friend WithEvents ВерсияАгентаToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents НовыйКлиентToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SlowTimer As System.Windows.Forms.Timer
    Friend WithEvents HelpLbl As System.Windows.Forms.Label
    Friend WithEvents ПомощьToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MTNotifyIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents MT_ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents НастройкиToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ОтключитьСинхронизациюToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents СообщениеОшибкиToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ВыходИзIxsaVikToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ВсплывающиеПодсказкиToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SpeedLBL9 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents SpeedLBL10 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents SpeedLBL11 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents SpeedLBL12 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents SpeedLBL13 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents SpeedLBL14 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents SpeedLBL15 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents SpeedLBL16 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents SpeedLBL17 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents SpeedLBL18 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents SpeedLBL19 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents КомпактныйРежимToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripDropDownButton3 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents PrevIMG As System.Windows.Forms.PictureBox

    Private BallonHelpLifetime As DateTime
    Private Dbclick As Boolean
    Private CtrlDown As Boolean

End Class
