Public Class InfoForm

    ' A folded box shows only its caption; 50 is the line MainFRM tells folded from open by.
    Private Const FoldHeight As Integer = 18
    Private Const Box1Height As Integer = 60
    Private Const Box2Height As Integer = 80

    Private Sub InfoForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        If RefreshTime > 0 Then RefTimer.Interval = RefreshTime
        Arrange()
        RefTimer_Tick(Me, Nothing)
    End Sub

    Private Sub InfoForm_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        RefTimer.Enabled = Me.Visible
    End Sub

    ''' <summary>
    ''' Folds or unfolds the traffic box; InfoStateShow(0) keeps True for an open box.
    ''' </summary>
    Public Sub GroupBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox1.DoubleClick, RxLbl.DoubleClick, TxLbl.DoubleClick
        On Error Resume Next
        InfoStateShow(0) = Fold(GroupBox1, Box1Height)
        Arrange()
    End Sub

    ''' <summary>
    ''' Folds or unfolds the line-load box; InfoStateShow(1) keeps True for an open box.
    ''' </summary>
    Public Sub GroupBox2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox2.DoubleClick, LinesLbl.DoubleClick
        On Error Resume Next
        InfoStateShow(1) = Fold(GroupBox2, Box2Height)
        Arrange()
    End Sub

    Private Function Fold(ByVal Box As GroupBox, ByVal OpenHeight As Integer) As Boolean
        If Box.Height < 50 Then Box.Height = OpenHeight Else Box.Height = FoldHeight
        Return Box.Height > 50
    End Function

    ' The line-load box follows the traffic box, and the window shrinks to fit them.
    Private Sub Arrange()
        On Error Resume Next
        GroupBox2.Top = GroupBox1.Bottom + 4
        Me.ClientSize = New Size(Me.ClientSize.Width, GroupBox2.Bottom + 4)
        GoToPosition()
    End Sub

    ''' <summary>
    ''' Places the window in the corner of the working area, just above the tray.
    ''' </summary>
    Public Sub GoToPosition()
        On Error Resume Next
        Dim WA As Rectangle = Screen.PrimaryScreen.WorkingArea
        Me.Location = New Point(WA.Right - Me.Width - 4, WA.Bottom - Me.Height - 4)
    End Sub

    Private Sub RefTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefTimer.Tick
        On Error Resume Next
        Dim T As UserTraffic = TICore.CalculateTraffic()
        RxLbl.Text = "Вх:  " & Math.Round(T.RxTrsffic, 2)
        TxLbl.Text = "Исх: " & Math.Round(T.TxTraffic, 2)
        Dim s As String = ""
        For i = 0 To LinesNum - 1
            s &= LinesName(i) & ":  Вх " & LineBonusRx(i) & "%  Исх " & LineBonusTx(i) & "%" & vbNewLine
        Next
        LinesLbl.Text = s.TrimEnd(vbCr, vbLf)
    End Sub
End Class
