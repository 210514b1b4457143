' Pushes per-user billing state changes to the server object Srv, always for the entry at UserIND
' in ConstMod.Users. Each routine branches on TI2: when it is false, it calls the APISetUserState
' and APISetAttr methods keyed by ClientName; when it is true, it builds a one-item UserList XML
' document keyed by GUID and sends it through Srv.UpdateList with list code 3. RecheckLimits
' restarts a user's billing period, StopAndSaveMoney pauses an active user whose balance has run
' out, and StartAndGoahead resumes a paused user whose balance is back above the credit limit.
' Every routine runs under On Error Resume Next, so a failing call does not stop the routine.
Option Strict Off
Option Explicit On

Imports System.Xml

Partial Public Class TIthread

    <STAThread()> _
    Public Sub RecheckLimits(ByVal UserIND As Integer, Optional ByVal IgnoreDate As Boolean = False)

        On Error Resume Next


        Dim DaysWork As TimeSpan

        ' Example: a StartDate 31 days before today gives TotalDays = 31, which passes the check
        ' below; a StartDate 10 days back gives 10, and nothing is done unless IgnoreDate is True.
        DaysWork = Today - ConstMod.Users(UserIND).StartDate ' - Сколько дней прошло с момента подключения

        ' A Date that was never assigned defaults to year 1, so any year before 1970 is treated as
        ' not set and the routine does nothing.
        If (ConstMod.Users(UserIND).StartDate.Year < 1970) Then Exit Sub ' - проверка инициализирована переменная или нет.

        ' A StartDate later than today gives a negative span and is skipped.
        If DaysWork.TotalDays < 0 Then Exit Sub

        If DaysWork.TotalDays > 30 Or IgnoreDate Then ' - если прошло более 30 дней


            If IsNothing(ConstMod.Users) Then Exit Sub
            If ConstMod.Users(UserIND).ClientName = "" Then Exit Sub

            ' Server changes are only sent while the connection is in the Ok state.
            If ConnectState <> ConnState.Ok Then Exit Sub

            If Not TI2 Then
                Dim GetAttrIND As Integer()
                Dim ReadAttrVal As String ' - Сохраняем счёт в рублях - коды 12 и 48
                Dim GetAttr As Object
                Dim SetAttrVal As Object()
                Dim SetAttrIND As Integer()

                GetAttrIND = New Integer() {12, 48}
                ' The returned values are used by position below: GetAttr(1) seeds the new session
                ' and GetAttr(0) is written back as attribute 12.
                GetAttr = Srv.APIGetAttr(3, Users(UserIND).ClientName, GetAttrIND)
                If IsNothing(GetAttr) Then Exit Sub

                ' The old session is cleared first with state 0, and only then is a new one
                ' started with state 2, so the two calls must keep this order.
                Srv.APISetUserState(Users(UserIND).ClientName, -1, 0, "Script", "Очищаем сессию")
                Srv.APISetUserState(Users(UserIND).ClientName, GetAttr(1), 2, "Script", "Запускаем сессию")

                SetAttrIND = New Integer() {11, 12}
                ' Today passes through a String and is parsed back by CDate, so both conversions
                ' use the current culture's date format.
                ReadAttrVal = Today
                SetAttrVal = New Object() {CDate(ReadAttrVal), GetAttr(0)}
                ' Sets attribute 11 to today, which restarts the 30-day count, and restores
                ' attribute 12 to the value read before the session reset.
                Srv.APISetAttr(3, Users(UserIND).ClientName, SetAttrIND, SetAttrVal, True)

            Else
                ' The state is captured before the reset so that the second update can restore it.
                Dim NeedState As Integer = Users(UserIND).State
                Dim StringForReq As New System.Text.StringBuilder("")

                Dim xwriter As XmlWriter = XmlWriter.Create(StringForReq)

                xwriter.WriteStartDocument()
                xwriter.WriteStartElement("UserList")

                xwriter.WriteStartElement("UserItem")

                xwriter.WriteStartAttribute("GUID")
                xwriter.WriteValue(Users(UserIND).GUID)
                xwriter.WriteEndAttribute()

                xwriter.WriteStartAttribute("BillState")
                xwriter.WriteValue(0)
                xwriter.WriteEndAttribute()

                xwriter.WriteStartAttribute("AdminNote")
                xwriter.WriteValue("TI speed Director. Сброс трафика.")
                xwriter.WriteEndAttribute()

                xwriter.WriteEndElement()

                xwriter.WriteEndElement()
                xwriter.WriteEndDocument()
                xwriter.Flush()

                ' The first document only drops BillState to 0; the second one restores NeedState
                ' and stamps Date1 with today.
                Srv.UpdateList(3, StringForReq.ToString())

                ' The first document has already been ended and sent, so a new builder and a new
                ' writer are needed for the second request.
                StringForReq = New System.Text.StringBuilder("")

                xwriter = XmlWriter.Create(StringForReq)

                xwriter.WriteStartDocument()
                xwriter.WriteStartElement("UserList")

                xwriter.WriteStartElement("UserItem")

                xwriter.WriteStartAttribute("GUID")
                xwriter.WriteValue(Users(UserIND).GUID)
                xwriter.WriteEndAttribute()

                xwriter.WriteStartAttribute("BillState")
                xwriter.WriteValue(NeedState)
                xwriter.WriteEndAttribute()

                xwriter.WriteStartAttribute("Date1")
                xwriter.WriteValue(Today)
                xwriter.WriteEndAttribute()

                xwriter.WriteStartAttribute("AdminNote")
                xwriter.WriteValue("TI speed Director.")
                xwriter.WriteEndAttribute()

                xwriter.WriteEndElement()

                xwriter.WriteEndElement()
                xwriter.WriteEndDocument()
                xwriter.Flush()

                Srv.UpdateList(3, StringForReq.ToString())

            End If

        End If

    End Sub

    ''' <summary>
    ''' Example: Cash -10 with CreditLimit -10 passes both conditions and is paused; Cash -5 with
    ''' CreditLimit -10 fails the first condition and stays active; Cash 0 with CreditLimit 100 is
    ''' paused.
    ''' </summary>
    <STAThread()> _
    Public Sub StopAndSaveMoney(ByVal UserIND As Integer)

        On Error Resume Next


        If ConstMod.Users(UserIND).State <> ConnState.Ok Then Exit Sub

        If ConstMod.Users(UserIND).Cash <= ConstMod.Users(UserIND).CreditLimit And ConstMod.Users(UserIND).Cash <= 0 Then

            If Not TI2 Then

                ' AllCash is passed together with UserState.NowBlocked; the same pause note is
                ' used as in the XML branch.
                Srv.APISetUserState(Users(UserIND).ClientName, Users(UserIND).AllCash, UserState.NowBlocked, "TI speed Director", "TI speed Director. Пользователь поставлен на паузу в связи с обнулением счёта.")

            Else
                Dim StringForReq As New System.Text.StringBuilder("")

                Dim xwriter As XmlWriter = XmlWriter.Create(StringForReq)

                xwriter.WriteStartDocument()
                xwriter.WriteStartElement("UserList")

                xwriter.WriteStartElement("UserItem")

                xwriter.WriteStartAttribute("GUID")
                xwriter.WriteValue(Users(UserIND).GUID)
                xwriter.WriteEndAttribute()

                xwriter.WriteStartAttribute("BillState")
                xwriter.WriteValue(UserState.NowBlocked)
                xwriter.WriteEndAttribute()

                xwriter.WriteStartAttribute("AdminNote")
                xwriter.WriteValue("TI speed Director. Пользователь поставлен на паузу в связи с обнулением счёта.")
                xwriter.WriteEndAttribute()

                xwriter.WriteEndElement()

                xwriter.WriteEndElement()
                xwriter.WriteEndDocument()
                xwriter.Flush()

                Srv.UpdateList(3, StringForReq.ToString())

            End If

        End If

    End Sub

    ''' <summary>
    ''' Only users in the NonActive state are considered. The comparison is strict: Cash 0 with
    ''' CreditLimit 0 stays paused, while Cash 1 resumes the user.
    ''' </summary>
    Public Sub StartAndGoahead(ByVal UserIND As Integer)

        On Error Resume Next


        If ConstMod.Users(UserIND).State <> ConnState.NonActive Then Exit Sub

        If ConstMod.Users(UserIND).Cash > ConstMod.Users(UserIND).CreditLimit Then


            If Not TI2 Then

                ' This branch passes ConnState.Ok as the state, while the XML branch writes
                ' UserState.Ok.
                Srv.APISetUserState(Users(UserIND).ClientName, Users(UserIND).AllCash, ConnState.Ok, "TI speed Director. Пользователь снят с паузы в связи с пополнением счёта.", "TI speed Director. Пользователь снят с паузы в связи с пополнением счёта.")

            Else
                Dim StringForReq As New System.Text.StringBuilder("")

                Dim xwriter As XmlWriter = XmlWriter.Create(StringForReq)

                xwriter.WriteStartDocument()
                xwriter.WriteStartElement("UserList")

                xwriter.WriteStartElement("UserItem")

                xwriter.WriteStartAttribute("GUID")
                xwriter.WriteValue(Users(UserIND).GUID)
                xwriter.WriteEndAttribute()

                xwriter.WriteStartAttribute("BillState")
                xwriter.WriteValue(UserState.Ok)
                xwriter.WriteEndAttribute()

                xwriter.WriteStartAttribute("AdminNote")
                xwriter.WriteValue("TI speed Director. Пользователь снят с паузы в связи с пополнением счёта.")
                xwriter.WriteEndAttribute()

                xwriter.WriteEndElement()

                xwriter.WriteEndElement()
                xwriter.WriteEndDocument()
                xwriter.Flush()

                Srv.UpdateList(3, StringForReq.ToString())


            End If


        End If

    End Sub

End Class
