' Declares the designer half of the Config form, a Windows Forms Form subclass whose fields hold
' its tab pages, group boxes, panels, text boxes, check boxes, radio buttons, combo boxes, a list
' view, a context menu, dialogs and a timer. Every control field is Friend WithEvents, so handlers
' in the partial class can attach through Handles clauses, and code anywhere in the same assembly
' can read or set the controls directly. The Dispose override releases the components container
' before the base Form disposal runs. Each field stays Nothing until it is assigned, so code that
' reads the controls has to run after they are created.
Imports System.Threading
Imports System.ServiceProcess
Imports IxsaVik.errors_class
Imports IxsaVik.ConfigClass
Imports IxsaVik.UIClass

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Config
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even when components.Dispose throws, so the form's
        ' window handle and child controls are still released in that case.
        Try
            ' disposing is False when the call comes from the finalizer, and managed objects must
            ' not be touched then, so the container is released only on an explicit Dispose. The
            ' container can be Nothing when no component has been added to it, and the Nothing
            ' check avoids a NullReferenceException in that case.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposing the container releases the non-control components that were added to
                ' it, for example the tooltip and timer kinds of object, which do not belong to
                ' the Controls collection.
                components.Dispose()
            End If
        Finally
            ' Base Form disposal disposes every control in the Controls tree. It must stay last so
            ' that nothing above uses a control that is already gone.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because the field is declared WithEvents, assigning a new TextBox to it detaches the
    ''' Handles-bound handlers from the old instance and attaches them to the new one. Replacing a
    ''' control at run time therefore keeps its event wiring, but only when the replacement goes
    ''' through this field.
    ''' </summary>
    Friend WithEvents PassText As System.Windows.Forms.TextBox
    Friend WithEvents SrvText As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents RefreshTimeText As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ToolTip is a component rather than a control, so it is not in any Controls collection. It
    ''' shows text only for controls that have a tooltip string registered on it.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents HideStartCheck As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Only the selected TabPage of a TabControl is visible, but the controls on the other pages
    ''' still exist and keep their values, so they can be read even when their page is not shown.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents NoOFFUsersText As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Data is read from a ListView through its Items collection, with one SubItem for each
    ''' ColumnHeader. The column order of ColumnHeader2, ColumnHeader1, ColumnHeader3 and
    ''' ColumnHeader4 decides the SubItem index that each value appears at.
    ''' </summary>
    Friend WithEvents GroupsList As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents RxText As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents SleepGaneText As System.Windows.Forms.TextBox
    Friend WithEvents TxText As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents DeltaText As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    ''' <summary>
    ''' RadioButtons are mutually exclusive only among siblings in the same container. Moving one of
    ''' these into a different panel or group box changes which options clear each other when they
    ''' are checked.
    ''' </summary>
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents SpeedRequestText As System.Windows.Forms.TextBox
    Friend WithEvents SpeedLBL As System.Windows.Forms.Label
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' These three radio buttons form one exclusive set only while they share a parent, so checking
    ''' one of them clears the other two. Code that reads them has to treat the case where none is
    ''' checked, because that can happen before any of them has been set.
    ''' </summary>
    Friend WithEvents AdaptLineO3 As System.Windows.Forms.RadioButton
    Friend WithEvents AdaptLineO2 As System.Windows.Forms.RadioButton
    Friend WithEvents AdaptLineO1 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents MonitorLineRequest As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents CashReportBox As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ReportCashCheck As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox15 As System.Windows.Forms.CheckBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents LoopRefreshCheck As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox16 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox17 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox18 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox19 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' FontDialog and ColorDialog open modally through ShowDialog. Their Font and Color properties
    ''' are meaningful only when the result is DialogResult.OK.
    ''' </summary>
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents SrvLogin As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' The context menu opens only on controls whose ContextMenuStrip property refers to it. The
    ''' Click handlers of its items run on the UI thread.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' Identifiers written in Cyrillic are valid Visual Basic names and must be written exactly as
    ''' they stand in any Handles clause or other reference.
    ''' </summary>
    Friend WithEvents ВыбратьКаналToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' An ImageList supplies images by index or key. Changing the order of its images shifts which
    ''' picture each ListView item or tab shows when that item refers to an index.
    ''' </summary>
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents UsersOnChanel As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TabControl3 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents BalanceAndPausa As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents CheckBox20 As System.Windows.Forms.CheckBox
    Friend WithEvents TipsOnStart As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents CheckBox21 As System.Windows.Forms.CheckBox
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
    Friend WithEvents BalanceAndStart As System.Windows.Forms.CheckBox
    Friend WithEvents LocText As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A TrackBar's Value always stays between Minimum and Maximum. Setting Value outside that
    ''' range throws ArgumentOutOfRangeException, so any value loaded from settings has to be
    ''' clamped before it is assigned.
    ''' </summary>
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents CheckBox22 As System.Windows.Forms.CheckBox
    Friend WithEvents UpdateCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents LogsSizeText As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents УстановитьВесToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage12 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents LoginsChars As System.Windows.Forms.TextBox
    Friend WithEvents PasswordsChars As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents CheckBox23 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox24 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox25 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox26 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox27 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' When DropDownStyle is DropDownList, SelectedIndex is -1 until an item is chosen. Code that
    ''' indexes into the item list with it has to handle -1.
    ''' </summary>
    Friend WithEvents SPDMethodBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents HideDecimalDigits As System.Windows.Forms.CheckBox
    Friend WithEvents HideUnAutorized As System.Windows.Forms.CheckBox
    Friend WithEvents GroupsCheck As System.Windows.Forms.CheckBox
    Friend WithEvents HideNotActiveCheck As System.Windows.Forms.CheckBox
    Friend WithEvents HideStopped As System.Windows.Forms.CheckBox
    Friend WithEvents InetCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents WebCards As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage13 As System.Windows.Forms.TabPage
    Friend WithEvents MTUseSyncClients As System.Windows.Forms.CheckBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents MTSrvLogin As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents MTSrvText As System.Windows.Forms.TextBox
    Friend WithEvents MTSrvPass As System.Windows.Forms.TextBox
    Friend WithEvents MTControlSpeedCheck As System.Windows.Forms.CheckBox
    Friend WithEvents MTArea As System.Windows.Forms.GroupBox
    Friend WithEvents MTEnableCheck As System.Windows.Forms.CheckBox
    Friend WithEvents SyncArea As System.Windows.Forms.GroupBox
    Friend WithEvents SyncAlg As System.Windows.Forms.ComboBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents MTGroup As System.Windows.Forms.ComboBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents ActMT As System.Windows.Forms.Button
    ''' <summary>
    ''' A System.Windows.Forms.Timer raises Tick on the UI thread and only while Enabled is True.
    ''' Its handlers can touch the controls directly, but any slow work inside a handler freezes the
    ''' form.
    ''' </summary>
    Friend WithEvents QuickTimer As System.Windows.Forms.Timer
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents MTLicPanel As System.Windows.Forms.Panel
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents GetNewMTLicense As System.Windows.Forms.Button
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents TabPage14 As System.Windows.Forms.TabPage
    Friend WithEvents BackUP As System.Windows.Forms.CheckBox
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Aback As System.Windows.Forms.CheckBox
    Friend WithEvents MTSrvPort As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents CheckBox28 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox29 As System.Windows.Forms.CheckBox
    Friend WithEvents BalanceCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents SpdTol As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents TabControl4 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage15 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage16 As System.Windows.Forms.TabPage
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents DBPath As System.Windows.Forms.TextBox
    Friend WithEvents Button16 As System.Windows.Forms.Button
    ''' <summary>
    ''' This menu item belongs to the same ContextMenuStrip family as the other Cyrillic-named
    ''' items, and its Click handler is bound through this WithEvents field.
    ''' </summary>
    Friend WithEvents АбонПлатаToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
