''' <summary>
''' Refreshes one entry of the shared Users list from the server object Srv. The constructor stores
''' the user's GUID, list index and attribute request, and ReadUserFromGUID then fetches those
''' attributes, plus the user state when LoopRefresh is set. It derives current rates from counter
''' changes over the elapsed time. It also chooses displayed speeds by SpeedDetectMethod. All
''' updates happen while holding the lock on Users.
''' </summary>
Public Class ReadUser
    Private GUID As String = ""
    Private UI As Integer = -1
    Private ArAttr

#Region "Constructor"
    Public Sub New(ByVal UserGUID As String, ByVal IND As Integer, ByVal Attr As Object)
        On Error Resume Next
        GUID = UserGUID
        UI = IND
        ArAttr = Attr
    End Sub
#End Region

#Region "Subs"
    Public Sub ReadUserFromGUID()
        On Error Resume Next
        Dim tExp As Single, tExp1 As Single, tCurRx As Date, tCurTx As Date
        Dim OData As Object, ODataState As Object
        SyncLock Users
            OData = Srv.APIGetAttr(3, GUID, ArAttr)
            ' A failed fetch flags a reconnect and leaves this user's entry untouched.
            If Err.Description <> "" Then
                ReConnectStatus = True
                ConnectState = 0
                Exit Sub
            End If
            If LoopRefresh Then
                ODataState = Srv.APIGetUserState(Users(UI).GUID)
                Users(UI).Cash = ODataState(19)
                Users(UI).Traffic = ODataState(16)
                Users(UI).isConnected = ODataState(10)
                Users(UI).IP = ODataState(24)
                ' Dividing by 1048576 turns byte counts into mebibytes, rounded to two decimals.
                Users(UI).BytesIN = Math.Round(ODataState(20) / 1048576, 2)
                Users(UI).BytesOUT = Math.Round(ODataState(21) / 1048576, 2)
                Users(UI).BytesFromCash = Math.Round(ODataState(22) / 1048576, 2)
            End If
            Users(UI).WievRx = OData(0)
            Users(UI).WievTx = OData(1)
            tExp = (Date.Now - Users(UI).LastRefreshDate).TotalMilliseconds / 1000
            Users(UI).LastRefreshDate = Date.Now
            ' The rate is the counter change divided by elapsed seconds; for example, a rise of
            ' 5000 over 2 seconds gives 2500.
            Users(UI).CurRx = (OData(2) - Users(UI).RxBits) / tExp
            Users(UI).CurTx = (OData(3) - Users(UI).TxBits) / tExp
            ' Adding 1 to both sides keeps the ratio defined when a value is zero. In case 0, a
            ' ratio below LocalK makes the viewed value replace the computed rate.
            tExp = (Users(UI).WievRx + 1) / (Users(UI).CurRx + 1)
            tExp1 = (Users(UI).WievTx + 1) / (Users(UI).CurTx + 1)
            Users(UI).RxBits = OData(2)
            Users(UI).TxBits = OData(3)
            Select Case SpeedDetectMethod
                Case 0
                    If tExp < LocalK Then Users(UI).CurRx = Users(UI).WievRx
                    If tExp1 < LocalK Then Users(UI).CurTx = Users(UI).WievTx
                Case 1
                    Users(UI).CurRx = Users(UI).WievRx
                    Users(UI).CurTx = Users(UI).WievTx
            End Select
            If ViewMode Then
                Users(UI).SpeedWhenSetRx = Users(UI).CurRx
                Users(UI).SpeedWhenSetTx = Users(UI).CurTx
                Users(UI).PublicSetRx = OData(4)
                Users(UI).PublicSetTx = OData(5)
            End If
        End SyncLock
    End Sub
#End Region
End Class
