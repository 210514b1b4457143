' ReadSQL runs one SQL statement against a Jet database file at BasePath, first writing the
' embedded Cards resource to that path when the file is missing. Text starting with SELECT returns
' a string grid indexed (column, row), other statements run as non-queries and return a 1x1 grid
' holding an empty string, and any error returns Nothing. On error, ReadSQL calls UpdateDB, which
' makes sure the Cards table has a LinkedTo column and adds it through ReadSQL itself. The
' UpdatingDB flag stops that nested call from recursing. WriteList and WriteVirtualList put such
' grids into list controls.
Imports System.Data.OleDb

Module SQL
    ''' <summary>
    ''' Assigned only after a successful non-query, so a failed statement leaves the previous value
    ''' in place.
    ''' </summary>
    Public SQL_Status As String = ""
    Private UpdatingDB As Boolean = False

    ''' <summary>
    ''' Values are bound in the order given to the "?" placeholders, because OLE DB matches
    ''' parameters by position and not by name.
    ''' </summary>
    Public Function ReadSQL(ByVal SQLtext As String, ByVal ParamArray Values() As Object) As String(,)
        Dim result(,) As String
        Try
            'экземпляр указывают новый файл
            If Not IO.File.Exists(BasePath) Then
                FileOpen(4, BasePath, OpenMode.Binary)
                FilePut(4, My.Resources.Cards)
                FileClose(4)
            End If

            Dim connectStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source='" & BasePath & "'"
            ' Only text whose first seven characters after leading spaces are "SELECT " in any
            ' case takes the query path; "  select * from Cards" matches, but text starting with a
            ' tab or a line break runs as a non-query.
            If Mid(SQLtext.ToUpper.TrimStart(" "c), 1, 7) = "SELECT " Then
                Using Connect As OleDbConnection = New OleDbConnection
                    Connect.ConnectionString = connectStr
                    Connect.Open()
                    ' The adapter is built with no command text, so it gets an empty SelectCommand
                    ' on Connect; the text and parameters are set afterwards.
                    Dim ADAP As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter( _
                        Nothing, Connect)
                    ADAP.SelectCommand.CommandText = SQLtext
                    For Each V As Object In Values : ADAP.SelectCommand.Parameters.AddWithValue("?", V) : Next
                    Dim DSet As DataSet = New DataSet  ' датасэт сейчас пустой
                    ADAP.Fill(DSet, "*")
                    Dim row As Data.DataRow

                    ' Upper bounds are columns-1 and rows-1, so 3 columns and 5 rows give
                    ' tmp(2,4); with no rows the second dimension is empty and the grid is
                    ' replaced by Nothing below.
                    Dim tmp(DSet.Tables("*").Columns.Count - 1, DSet.Tables("*").Rows.Count - 1) As String

                    Dim index As Integer = 0
                    For Each row In DSet.Tables("*").Rows
                        For i As Integer = 0 To DSet.Tables("*").Columns.Count - 1
                            ' DBNull fields become empty strings through ToString.
                            tmp(i, index) = row(i).ToString()
                        Next i
                        index += 1
                        ' Other UI events run between rows while the read is still going on.
                        Application.DoEvents()
                    Next row
                    Connect.Close()
                    If DSet.Tables("*").Rows.Count = 0 Then tmp = Nothing
                    result = tmp
                End Using
            Else
                ' The command gets its own connection, which the Finally closes even when
                ' ExecuteNonQuery throws; the exception still reaches the outer Catch.
                Dim objCommand As OleDbCommand
                objCommand = New OleDbCommand(SQLtext)
                For Each V As Object In Values : objCommand.Parameters.AddWithValue("?", V) : Next
                objCommand.Connection = New OleDbConnection(connectStr)
                objCommand.Connection.Open()
                Try
                    objCommand.ExecuteNonQuery()
                Finally
                    objCommand.Connection.Close()
                End Try
                SQL_Status = "ОК"
                ' A non-Nothing 1x1 grid is how callers such as UpdateDB tell success from
                ' failure.
                Dim tmp(0, 0) As String
                tmp(0, 0) = ""
                result = tmp
            End If

        Catch ex As Exception
            CardsFRM.Status.Text = "Ошибка: " & ex.Message
            ' Every failure outside a schema update triggers a schema check, and the original error is
            ' logged only when UpdateDB returns False.
            If UpdatingDB Then
                BG_Worker.ErrToLog(ex, "Ошибка:")
            Else
                UpdatingDB = True
                Try
                    If Not UpdateDB() Then BG_Worker.ErrToLog(ex, "Ошибка:")
                Finally
                    UpdatingDB = False
                End Try
            End If
            ' The failed statement is not retried, even after UpdateDB has added the column.
            result = Nothing
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Returns True when LinkedTo already exists, and also after an attempt to add it, even if that
    ''' attempt failed and was reported; it returns False only when reading Cards throws.
    ''' </summary>
    Public Function UpdateDB() As Boolean
        Try
            'Обновляем базу...
            Dim connectStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source='" & BasePath & "'"
            Using Connect As OleDbConnection = New OleDbConnection
                Connect.ConnectionString = connectStr
                Connect.Open()
                Dim ADAP As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter( _
                    Nothing, Connect)
                ' All rows are loaded only so the column list can be inspected.
                ADAP.SelectCommand.CommandText = "SELECT * FROM Cards"
                Dim DSet As DataSet = New DataSet  ' датасэт сейчас пустой
                ADAP.Fill(DSet, "*")

                For i As Integer = 0 To DSet.Tables("*").Columns.Count - 1
                    If DSet.Tables("*").Columns(i).Caption = "LinkedTo" Then
                        Connect.Close()
                        Return True
                    End If
                Next i
                ' The connection is closed before the ALTER because ReadSQL opens its own
                ' connection to the same file.
                Connect.Close()

                ' When called from ReadSQL's handler, UpdatingDB is True here, so a failing ALTER
                ' is logged directly instead of starting another update.
                If IsNothing(ReadSQL("ALTER TABLE Cards ADD LinkedTo STRING")) Then
                    MsgBox("Ошибка обновления БД карт полаты!", MsgBoxStyle.Critical)
                    BG_Worker.WriteToLog("Ошибка обновления БД карт оплаты", False)
                Else
                    BG_Worker.WriteToLog("БД карт оплаты успешно обновлена", False)
                End If
                Connect.Close()
                Return True
            End Using
        Catch ex As Exception
            CardsFRM.Status.Text = "Ошибка обновления БД карт оплаты: " & ex.Message
            BG_Worker.ErrToLog(ex, "Ошибка обновления БД карт оплаты: ")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Column 0 becomes the item text and the other columns become subitems, so a (3,2) grid gives
    ''' 2 items with 2 subitems each; ListObject is late-bound.
    ''' </summary>
    Public Sub WriteList(ByVal ArrayDATA(,) As String, ByVal ListObject As Object)
        ' Nothing, from an empty result or an error, just empties the list.
        If IsNothing(ArrayDATA) Then
            ListObject.Items.Clear()
        Else
            Try
                ListObject.beginupdate()
                ListObject.Items.Clear()
                Dim fieldsitems As System.Windows.Forms.ListViewItem
                Dim Vallitems As System.Windows.Forms.ListViewItem.ListViewSubItem
                Dim RCount As Integer
                For RCount = 0 To ArrayDATA.GetLength(1) - 1
                    fieldsitems = New System.Windows.Forms.ListViewItem(ArrayDATA(0, RCount))
                    Dim CCount As Integer
                    For CCount = 1 To ArrayDATA.GetLength(0) - 1
                        Vallitems = New System.Windows.Forms.ListViewItem.ListViewSubItem(fieldsitems, ArrayDATA(CCount, RCount))
                        fieldsitems.SubItems.Add(Vallitems)
                    Next
                    ListObject.Items.Add(fieldsitems)
                    ' The count shown comes from CardsFRM.CardsList and not from ListObject.
                    CardsFRM.ToolStripStatusLabel1.Text = "Записей: " & CardsFRM.CardsList.Items.Count
                    Application.DoEvents()
                Next
                ListObject.sort()
                ListObject.endupdate()
            Catch
            End Try
        End If
        ' The cursor is reset on both branches.
        CardsFRM.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' In virtual mode only the size is set from the row count in the second dimension, and the
    ''' control then requests items itself.
    ''' </summary>
    Public Sub WriteVirtualList(ByVal ArrayDATA(,) As String, ByVal ListObject As Object)

        On Error Resume Next
        If Not IsNothing(ArrayDATA) Then
            ListObject.virtuallistsize = ArrayDATA.GetLength(1)
        Else
            ListObject.virtuallistsize = 0
        End If
    End Sub


End Module
