''' <summary>
''' Holds one db_option row in three public fields (Id, Titolo, Valore) and loads or saves it
''' through sub_db. Reflection pairs each declared field, by position, with the matching entry of
''' dbCampiInt, so field order and the column list must stay aligned. The constructors either leave
''' defaults or load the row by Id or by filter. Rec_Add writes the row and keeps the returned Id
''' for Rec_Find and Rec_Mod.
''' </summary>
Public Class db_option
    Public Id As Int32
    Public Titolo As String
    Public Valore As String

    Sub New()
        dbInizializza()
    End Sub

    Sub New(ByVal conn As String, ByVal recid As Int32, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        dbInizializza()
        If recid > 0 Then
            Id = recid
            Rec_Find(conn, ogg_ole)
        End If
    End Sub

    ''' <summary>
    ''' This is the only filter overload that lets the connection object be omitted; a non-empty
    ''' filter loads the first matching row.
    ''' </summary>
    Sub New(ByVal conn As String, ByVal filtro As String, Optional ByVal ogg_ole As System.Data.OleDb.OleDbConnection = Nothing)
        dbInizializza()
        If filtro > "" Then
            Rec_FindFirst(conn, filtro, ogg_ole)
        End If
    End Sub

    Public Function dbNomeInt() As String
        Return "db_option"
    End Function

    Public Shared Function dbNome() As String
        Return "db_option"
    End Function

    Public Shared Function dbCampi(ByVal struttura As Boolean) As ArrayList
        Dim tmp As db_option = New db_option
        Return tmp.dbCampiInt(struttura)
    End Function

    ''' <summary>
    ''' There are three entries, one per field. When struttura is False, Mid(..., 9) cuts the first
    ''' eight characters, turning "ntx     valore" into "valore".
    ''' </summary>
    Public Function dbCampiInt(ByVal struttura As Boolean) As ArrayList
        Dim ris As ArrayList = New ArrayList()

        ris.Add("id      id")
        ris.Add("nva 50  titolo")
        ris.Add("ntx     valore")

        If Not struttura Then
            For i As Int32 = 0 To ris.Count - 1
                ris.Item(i) = Mid(ris.Item(i), 9)
            Next
        End If

        Return ris
    End Function

    Public Function dbValori() As ArrayList
        Dim Arr As ArrayList = New ArrayList()
        For Each campo As Reflection.FieldInfo In GetType(db_option).GetFields()
            Arr.Add(campo.GetValue(Me))
        Next
        Return Arr
    End Function

    ''' <summary>
    ''' After a full reset, value Ind goes to field Ind. An empty list or a DBNull slot leaves 0 or
    ''' an empty string, so a lookup that returns nothing also clears Id.
    ''' </summary>
    Private Sub dbAssegna(ByVal Arr As ArrayList)
        dbInizializza()
        If Arr.Count > 0 Then
            Dim Ind As Int32 = 0
            For Each campo As Reflection.FieldInfo In GetType(db_option).GetFields()
                If Not IsDBNull(Arr.Item(Ind)) Then
                    campo.SetValue(Me, Arr.Item(Ind))
                End If
                Ind = Ind + 1
            Next
        End If
    End Sub

    ''' <summary>
    ''' Int32 fields start at 0 and String fields at an empty string; the MsgBox branch is not
    ''' reached by the three fields declared here.
    ''' </summary>
    Private Sub dbInizializza()
        For Each campo As Reflection.FieldInfo In GetType(db_option).GetFields()
            Dim campoType As String = campo.FieldType.Name.ToLower()
            If campoType = "int16" OrElse campoType = "int32" OrElse campoType = "int64" OrElse campoType = "single" OrElse campoType = "double" Then
                campo.SetValue(Me, 0)
            ElseIf campoType = "string" Then
                campo.SetValue(Me, "")
            Else
                MsgBox(campo.FieldType.Name.ToLower())
            End If
        Next
    End Sub

    Public Function Rec_Add(ByVal conn As String, ByVal risposta As Boolean, ByVal ogg_ole As System.Data.OleDb.OleDbConnection) As Int32
        ' ha aggiunto...
        Id = sub_db.Rec_Add(conn, Me.dbCampiInt(False), Me.dbValori(), Me.dbNomeInt(), risposta, ogg_ole)
        ' ritorna i codice...
        Return Id
    End Function

    Public Sub Rec_Mod(ByVal conn As String, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        sub_db.Rec_Mod(conn, Me.dbCampiInt(False), Me.dbValori(), Me.dbNomeInt(), Id, ogg_ole)
    End Sub

    Public Sub Rec_Find(ByVal conn As String, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        dbAssegna(sub_db.Rec_Find(conn, Me.dbCampiInt(False), Me.dbNomeInt(), Id, ogg_ole))
    End Sub

    Public Sub Rec_FindFirst(ByVal conn As String, ByVal filtro As String, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        dbAssegna(sub_db.Rec_FindFirst(conn, Me.dbCampiInt(False), Me.dbNomeInt(), filtro, ogg_ole))
    End Sub

End Class
