''' <summary>
''' The key to the user list: the icons and colours that Layout.SetColor and the list filling give.
''' </summary>
Public Class Legend

    Private Sub Legend_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        LegendList.SmallImageList = MainFRM.UsrList.SmallImageList
        LegendList.BackColor = MainFRM.UsrList.BackColor
        LegendList.Items.Clear()
        Add("Подключён", 0, Color.Black, LegendList.BackColor)
        Add("Подключён, работает TI speed Agent", 5, Color.Black, LegendList.BackColor)
        Add("Не подключён", 1, Color.Black, LegendList.BackColor)
        Add("Остановлен, на паузе, заблокирован или вне срока", 4, Color.Gray, LegendList.BackColor)
        Add("Активный (скорость выше порога сна)", -1, Color.Green, CLR(0))
        Add("Активный VIP-пользователь", -1, Color.OrangeRed, CLR(0))
        Add("Слабо активный", -1, Color.Black, CLR(1))
        Add("Спящий", -1, Color.Black, LegendList.BackColor)
        Add("VIP-пользователь", -1, Color.OrangeRed, Color.FromArgb(255, 255, 155))
        Add("Без ограничений (лимит 0)", -1, Color.Teal, LegendList.BackColor)
        Add("Не удалось установить лимит", -1, Color.Red, CLR(2))
        Add("Нет связи с сервером", 1, Color.Gray, LegendList.BackColor)
    End Sub

    Private Sub Add(ByVal Txt As String, ByVal Img As Integer, ByVal Fore As Color, ByVal Back As Color)
        Dim LVI As ListViewItem = LegendList.Items.Add(Txt, Img)
        LVI.ForeColor = Fore
        LVI.BackColor = Back
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
