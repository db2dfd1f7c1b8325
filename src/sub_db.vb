Imports System.Data.OleDb

Public Class sub_db


    ''' <summary>
    ''' Builds an INSERT from the parallel lists Campi and Valori, taking both from index 1 upward,
    ''' so element 0 of each list is never written. Each value is sent as a quoted text literal.
    ''' When risposta is True, it returns the identity generated by the insert; otherwise it returns
    ''' 0. If any error reaches the outer handler, the function falls through to the Integer
    ''' default, 0.
    ''' </summary>
    Public Shared Function Rec_Add(ByVal conn As String, ByVal Campi As ArrayList, ByVal Valori As ArrayList, ByVal tabella As String, ByVal risposta As Boolean, ByVal ogg_ole As oleDb.oleDbConnection) As Integer
        Try
            Dim i As Integer = 0
            ' Set only when this method opens its own connection, so a connection passed in by the
            ' caller is left open for the caller to close.
            Dim subito_chiudi As Boolean = False
            '----------------------------------------------------------
            ' Salvataggio dati
            ' --------------------------------------------------------- 
            Dim stringa_sql As New System.Text.StringBuilder
            ' With Campi = {"x", "Nome", "Citta"}, this loop yields "Insert into t (nome , citta",
            ' because field names are lower-cased and the comma goes before every name after the
            ' first.
            stringa_sql.Append("Insert into " & tabella & " (")
            For x As Integer = 1 To Campi.Count - 1
                If x > 1 Then
                    stringa_sql.Append(" , " & LCase(Campi(x)))
                Else
                    stringa_sql.Append(LCase(Campi(x)))
                End If
            Next
            stringa_sql.Append(") VALUES (")
            For x As Integer = 1 To Campi.Count - 1
                If x > 1 Then
                    ' Doubling each single quote keeps a value such as O'Neil inside its literal
                    ' as 'O''Neil'.
                    stringa_sql.Append(" , '" & Replace(Valori.Item(x), "'", "''") & "'")
                Else
                    stringa_sql.Append("'" & Replace(Valori.Item(x), "'", "''") & "'")
                End If
            Next
            stringa_sql.Append(");")
            ' This open-if-missing pattern recurs in every method here: a caller can share one
            ' open connection across several calls, or pass Nothing to get a connection that lives
            ' only for this call.
            If (IsNothing(ogg_ole)) Then
                ogg_ole = New oleDb.oleDbConnection(conn)
                ogg_ole.Open()
                subito_chiudi = True
            End If
            Debug.WriteLine(stringa_sql.ToString)
            Dim command = New OleDbCommand(stringa_sql.ToString, ogg_ole)
            Try
                '----------------------------------------------------------
                ' Esecuzione
                ' --------------------------------------------------------- 
                command.ExecuteNonQuery()
                If risposta = True Then
                    ' @@IDENTITY is read on the same connection right after the insert, so it
                    ' reports the identity value that this insert generated.
                    Dim sql As New OleDbCommand("SELECT @@IDENTITY", ogg_ole)
                    i = sql.ExecuteScalar
                End If
            Catch ex As Exception
                ' An insert failure is shown to the user and not rethrown, so the method returns 0
                ' exactly as when no identity was requested.
                MsgBox(ex.Message, MsgBoxStyle.OkOnly)
            Finally
                If subito_chiudi = True Then
                    ogg_ole.Close()
                End If
            End Try
            Return i
        Catch ex As Exception
            MsgBox("Errore - RecAdd, premere ok, segnalare anomalie", MsgBoxStyle.OkOnly)
        End Try
    End Function

    ''' <summary>
    ''' Runs an UPDATE whose SET clause is the query text, inserted verbatim, on the row whose id
    ''' matches. Campi and Valori take no part in the statement.
    ''' </summary>
    Public Shared Sub Rec_Mod_funz_html(ByVal conn As String, ByVal Campi As ArrayList, ByVal Valori As ArrayList, ByVal tabella As String, ByVal id As Integer, ByVal ogg_ole As oleDb.oleDbConnection, ByVal query As String)
        Try

            '----------------------------------------------------------
            ' Salvataggio dati
            ' --------------------------------------------------------- 
            Dim subito_chiudi As Boolean = False
            If (IsNothing(ogg_ole)) Then
                ogg_ole = New oleDb.oleDbConnection(conn)
                ogg_ole.Open()
                subito_chiudi = True
            End If
            Dim stringa_sql As New System.Text.StringBuilder
            stringa_sql.Append("UPDATE " & tabella & " SET ")

            stringa_sql.Append(query)

            ' The id is an Integer, so it is concatenated as an unquoted number.
            stringa_sql.Append(" WHERE id = " & id)
            Dim command = New OleDbCommand(stringa_sql.ToString, ogg_ole)

            '----------------------------------------------------------
            ' Esecuzione
            ' --------------------------------------------------------- 
            Try
                ' If this fails, the Finally block closes a connection that was opened here before
                ' the outer handler shows the message.
                command.ExecuteNonQuery()
            Finally
                If subito_chiudi = True Then
                    ogg_ole.Close()
                End If
            End Try
        Catch ex As Exception
            MsgBox("Errore - Rec_Mod_funz_html, premere ok, segnalare anomalie", MsgBoxStyle.OkOnly)
        End Try
    End Sub

    ''' <summary>
    ''' Updates the row with the given id. Table db_aspetto goes through a DataSet and a command
    ''' builder; every other table gets an UPDATE built as text.
    ''' </summary>
    Public Shared Sub Rec_Mod(ByVal conn As String, ByVal Campi As ArrayList, ByVal Valori As ArrayList, ByVal tabella As String, ByVal id As Integer, ByVal ogg_ole As oleDb.oleDbConnection)
        Try

            '----------------------------------------------------------
            ' Salvataggio dati
            ' --------------------------------------------------------- 
            Dim subito_chiudi As Boolean = False
            If (IsNothing(ogg_ole)) Then
                ogg_ole = New oleDb.oleDbConnection(conn)
                ogg_ole.Open()
                subito_chiudi = True
            End If

            ' For db_aspetto, the lists are applied from index 0, not from 1 as in the text
            ' branch, and each value keeps its own type rather than being quoted as text.
            If tabella = "db_aspetto" Then
                '----------------------------------------------------------
                ' Aspetto
                '----------------------------------------------------------
                Dim ds As New DataSet
                Dim adapter As New OleDb.OleDbDataAdapter("SELECT * FROM " & tabella & " WHERE id = " & id, ogg_ole)
                ' The command builder supplies the UPDATE that adapter.Update runs for the changed
                ' row, working from the SELECT above.
                Dim custCB As OleDbCommandBuilder = New OleDbCommandBuilder(adapter)
                adapter.Fill(ds, tabella)
                ' If no row has this id, nothing is changed and no message is shown.
                If ds.Tables(0).Rows.Count > 0 Then
                    For x As Integer = 0 To Campi.Count - 1
                        ds.Tables(0).Rows(0).Item(LCase(Campi(x))) = Valori(x)
                    Next
                    Try
                        adapter.Update(ds, tabella)
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.OkOnly)
                    End Try

                End If
            Else
                '----------------------------------------------------------
                ' Il Resto
                '----------------------------------------------------------
                Dim stringa_sql As New System.Text.StringBuilder
                stringa_sql.Append("UPDATE " & tabella & " SET ")
                For x As Integer = 1 To Campi.Count - 1
                    If x > 1 Then
                        stringa_sql.Append(" , ")
                    End If
                    ' Produces pairs such as "nome = 'Rossi' , citta = 'Roma'"; as in Rec_Add,
                    ' index 0 of both lists is skipped.
                    stringa_sql.Append(LCase(Campi(x)) & " = '" & Replace(Valori.Item(x), "'", "''") & "'")
                Next
                stringa_sql.Append(" WHERE id = " & id)
                Dim command = New OleDbCommand(stringa_sql.ToString, ogg_ole)

                '----------------------------------------------------------
                ' Esecuzione
                ' --------------------------------------------------------- 
                command.ExecuteNonQuery()
            End If
            ' This close is reached only when no exception was thrown above it.
            If subito_chiudi = True Then
                ogg_ole.Close()
            End If
        Catch ex As Exception
            MsgBox("Errore - Rec_Mod, premere ok, segnalare anomalie", MsgBoxStyle.OkOnly)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the values of the named columns from the row with this id, in the same order as
    ''' Campi. It returns an empty list when no row matches and Nothing when an error is caught.
    ''' </summary>
    Public Shared Function Rec_Find(ByVal conn As String, ByVal Campi As ArrayList, ByVal tabella As String, ByVal id As Integer, ByVal ogg_ole As oleDb.oleDbConnection) As ArrayList
        Try
            Dim risultato As New ArrayList
            Dim subito_chiudi As Boolean = False
            If (IsNothing(ogg_ole)) Then
                ogg_ole = New oleDb.oleDbConnection(conn)
                ogg_ole.Open()
                subito_chiudi = True
            End If
            Dim reader As OleDbDataReader = Nothing
            Try
                Dim command = New OleDbCommand("SELECT * FROM " & tabella & " WHERE id = " & id, ogg_ole)
                ' Only the first row is read, which is enough because the lookup is by id.
                reader = command.ExecuteReader(CommandBehavior.SingleResult)
                If reader.Read Then
                    For x As Integer = 0 To Campi.Count - 1
                        risultato.Add(reader.Item(LCase(Campi(x))))
                    Next
                End If
            Finally
                ' The reader is closed before the connection, and in the Finally block, so that
                ' both happen even if reading a column fails.
                If Not IsNothing(reader) Then reader.Close()
                If subito_chiudi = True Then
                    ogg_ole.Close()
                End If
            End Try
            Rec_Find = risultato
        Catch ex As Exception
            MsgBox("Rec Find, premere ok, segnalare anomalie", MsgBoxStyle.OkOnly)
        End Try
    End Function

    ''' <summary>
    ''' Works like Rec_Find, but filtro is appended after the table name verbatim. It must therefore
    ''' carry its own WHERE or ORDER BY keywords, and only the first row returned is used.
    ''' </summary>
    Public Shared Function Rec_FindFirst(ByVal conn As String, ByVal Campi As ArrayList, ByVal tabella As String, ByVal filtro As String, ByVal ogg_ole As oleDb.oleDbConnection) As ArrayList
        Try
            Dim risultato As New ArrayList
            Dim subito_chiudi As Boolean = False
            If (IsNothing(ogg_ole)) Then
                ogg_ole = New oleDb.oleDbConnection(conn)
                ogg_ole.Open()
                subito_chiudi = True
            End If
            Dim reader As OleDbDataReader = Nothing
            Try
                Dim command = New OleDbCommand("SELECT * FROM " & tabella & " " & filtro, ogg_ole)
                reader = command.ExecuteReader(CommandBehavior.SingleResult)
                If reader.Read Then
                    For x As Integer = 0 To Campi.Count - 1
                        risultato.Add(reader.Item(LCase(Campi(x))))
                    Next
                End If
            Finally
                If Not IsNothing(reader) Then reader.Close()
                If subito_chiudi = True Then
                    ogg_ole.Close()
                End If
            End Try
            Rec_FindFirst = risultato
        Catch ex As Exception
            MsgBox("Rec FindFirst, premere ok, segnalare anomalie", MsgBoxStyle.OkOnly)
        End Try
    End Function

    ''' <summary>
    ''' Deletes the row with this id. When no row matches, it does nothing.
    ''' </summary>
    Public Shared Sub Rec_Delete(ByVal conn As String, ByVal tabella As String, ByVal id As Integer, Optional ByVal ogg_ole As oleDb.oleDbConnection = Nothing)
        Try
            Dim subito_chiudi As Boolean = False
            If (IsNothing(ogg_ole)) Then
                ogg_ole = New oleDb.oleDbConnection(conn)
                ogg_ole.Open()
                subito_chiudi = True
            End If
            Dim ds As New DataSet
            Dim adapter As New OleDb.OleDbDataAdapter("SELECT * FROM " & tabella & " WHERE id = " & id, ogg_ole)
            Dim custCB As OleDbCommandBuilder = New OleDbCommandBuilder(adapter)
            adapter.Fill(ds)
            If ds.Tables(0).Rows.Count > 0 Then
                ' Delete only marks the row. Update then sends a DELETE that the command builder
                ' generates from the SELECT.
                ds.Tables(0).Rows(0).Delete()
                adapter.Update(ds)
            End If
            If subito_chiudi = True Then
                ogg_ole.Close()
            End If
        Catch ex As Exception
            MsgBox("Rec Delete, premere ok, segnalare anomalie", MsgBoxStyle.OkOnly)
        End Try
    End Sub

    ''' <summary>
    ''' Counts the rows that match filtro by loading every one of them into a DataSet and reading
    ''' the row count. With an empty filtro, it counts the whole table.
    ''' </summary>
    Public Shared Function Rec_Num(ByVal conn As String, ByVal tabella As String, ByVal filtro As String, Optional ByVal ogg_ole As oleDb.oleDbConnection = Nothing) As Integer
        Try
            Dim numero As Integer = 0
            Dim subito_chiudi As Boolean = False
            If (IsNothing(ogg_ole)) Then
                ogg_ole = New oleDb.oleDbConnection(conn)
                ogg_ole.Open()
                subito_chiudi = True
            End If
            Dim ds As New DataSet
            Dim adapter As New OleDb.OleDbDataAdapter("SELECT * FROM " & tabella & " " & filtro, ogg_ole)
            Dim custCB As OleDbCommandBuilder = New OleDbCommandBuilder(adapter)
            adapter.Fill(ds)
            numero = ds.Tables(0).Rows.Count
            If subito_chiudi = True Then
                ogg_ole.Close()
            End If
            ' On error the message is shown and the function returns the Integer default, 0.
            Rec_Num = numero
        Catch ex As Exception
            MsgBox("Rec Num, premere ok, segnalare anomalie", MsgBoxStyle.OkOnly)
        End Try
    End Function

    ''' <summary>
    ''' Returns the id of each row that matches Filtro as strings, in reader order.
    ''' </summary>
    Public Shared Function Rec_Array(ByVal conn As String, ByVal tabella As String, ByVal Filtro As String, ByVal ogg_ole As oleDb.oleDbConnection) As Array
        Try
            Dim Argomento As String = ""
            Dim subito_chiudi As Boolean = False
            If (IsNothing(ogg_ole)) Then
                ogg_ole = New oleDb.oleDbConnection(conn)
                ogg_ole.Open()
                subito_chiudi = True
            End If
            Dim command = New OleDbCommand("SELECT * FROM " & tabella & " " & Filtro, ogg_ole)
            Dim reader As OleDbDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
            Do While reader.Read()
                ' Each id is followed by the marker "[*]", so ids 3 and 7 build "3[*]7[*]".
                Argomento = Argomento & (reader.Item("id") & "[*]")
            Loop
            reader.Close()
            If subito_chiudi = True Then
                ogg_ole.Close()
            End If
            ' Because of the trailing marker, Split gives {"3", "7", ""}, with one empty last
            ' element. When no row matches, the result is a single empty string. Callers that
            ' count ids must allow for that extra element.
            Rec_Array = Split(Argomento, "[*]")
        Catch ex As Exception
            MsgBox("Rec array, premere ok, segnalare anomalie", MsgBoxStyle.OkOnly)
        End Try
    End Function

    ''' <summary>
    ''' Fills ds with the result of a full SELECT statement passed in the where parameter. Unlike
    ''' the other methods, it has no catch, so database errors reach the caller after the Finally
    ''' block closes any connection opened here.
    ''' </summary>
    Public Shared Sub Ricerca(ByVal conn As String, ByVal ds As DataSet, ByVal where As String, ByVal ogg_ole As oleDb.oleDbConnection)
        Dim subito_chiudi As Boolean = False
        If (IsNothing(ogg_ole)) Then
            ogg_ole = New oleDb.oleDbConnection(conn)
            ogg_ole.Open()
            subito_chiudi = True
        End If
        Try
            Dim myOleDbDataAdapter As New OleDb.OleDbDataAdapter(where, ogg_ole)
            ' Fill adds rows to whatever ds already holds, so reusing a DataSet across calls
            ' builds up tables or rows instead of replacing them.
            myOleDbDataAdapter.Fill(ds)
        Finally
            If subito_chiudi = True Then
                ogg_ole.Close()
            End If
        End Try
    End Sub

End Class
