''' <summary>
''' Switches Windows accounts on or off with the net users command to match each dial-in user's
''' state in the shared Users array. It does nothing while Затык is set, the connection is not Ok or
''' SyncRASandTI is False.
''' </summary>
Public Class OnOffUsersThread
    Public Sub OnOffUsers()
        On Error Resume Next
        If Затык Then Exit Sub
        If ConnectState <> ConnState.Ok Then Exit Sub
        If SyncRASandTI = False Then Exit Sub
        If IsNothing(Users) Then Exit Sub
        For i As Integer = 0 To Users.Length - 1
            If IsNothing(Users(i).ClientName) Then Continue For 'Обходим возможные ошибки массива
            If Users(i).IsDialIn = False Then Continue For 'Проверяем пользователь это адсл или простой юзер

            Dim UserEnabled As Boolean
            ' Enabled only when State is 2, StopDate is at least a day after today and StartDate
            ' is not after today.
            If (Users(i).State <> 2) Or _
            ((Users(i).StopDate - Date.Today).TotalDays < 1) Or _
            ((Users(i).StartDate - Date.Today).TotalDays > 0) Then
                UserEnabled = False
            Else
                UserEnabled = True
            End If

            ' Names in NoOFFUsers are skipped whatever their case.
            For Each s In NoOFFUsers 'Проверяем, не искл. это пользователь
                If s.ToUpper = Users(i).ClientName.ToUpper Then GoTo NextUser
            Next

            ' -CInt(True)+1 gives 2 (enabled) and -CInt(False)+1 gives 1 (disabled), so a command
            ' runs only when the state changes.
            If Users(i).ChangedWinUSRState = -CInt(UserEnabled) + 1 Then Continue For 'Проверяем не изменён ли уже его статус
            Users(i).ChangedWinUSRState = -CInt(UserEnabled) + 1 'Говорим, что мы его уже изменили или блокировали
            ' Administrator names get their state recorded but are never switched.
            If (Users(i).ClientName.ToUpper = "АДМИНИСТРАТОР") Or (Users(i).ClientName.ToUpper = "ADMINISTRATOR") Then Continue For
            If Users(i).ChangedWinUSRState = 2 Then
                Shell("net users """ & Users(i).ClientName.Replace("""", "") & """ /ACTIVE:YES", AppWinStyle.Hide, True)
            End If
            If Users(i).ChangedWinUSRState = 1 Then
                Shell("net users """ & Users(i).ClientName.Replace("""", "") & """ /ACTIVE:NO", AppWinStyle.Hide, True)
            End If
NextUser:
        Next
    End Sub
End Class
