''' <summary>
''' Maps one row of table db_wallet_garden onto the public fields Id, indirizzo_web and
''' descrizione_web, and hands persistence to sub_db. Values travel by position: dbValori reads the
''' fields in reflection order, and dbAssegna writes them back the same way, matched against the
''' descriptor list from dbCampiInt. Field declaration order must therefore match descriptor order.
''' Every constructor first resets all fields, then optionally loads by id or by the first row
''' matching a filter.
''' </summary>
Public Class db_wallet_garden
    Public Id As Integer
    Public indirizzo_web As String
    Public descrizione_web As String

    Sub New()
        dbInizializza()
    End Sub

    ''' <summary>
    ''' A recid of zero or less, or an empty filtro in the next constructor, leaves a blank object
    ''' without querying.
    ''' </summary>
    Sub New(ByVal conn As String, ByVal recid As Integer, ByVal ogg_ole As OleDb.OleDbConnection)
        dbInizializza()
        If recid > 0 Then
            Id = recid
            Rec_Find(conn, ogg_ole)
        End If
    End Sub

    Sub New(ByVal conn As String, ByVal filtro As String, ByVal ogg_ole As OleDb.OleDbConnection)
        dbInizializza()
        If filtro > "" Then
            Rec_FindFirst(conn, filtro, ogg_ole)
        End If
    End Sub

    Public Function dbNomeInt() As String
        Return "db_wallet_garden"
    End Function

    Public Shared Function dbNome() As String
        Return "db_wallet_garden"
    End Function

    Public Shared Function dbCampi(ByVal struttura As Boolean) As ArrayList
        Dim obj_db As New db_wallet_garden
        Return obj_db.dbCampiInt(struttura)
    End Function

    Public Function dbCampiInt(ByVal struttura As Boolean) As ArrayList
        Dim Arr As New ArrayList
        Arr.Add("id      id")
        Arr.Add("nva 250 indirizzo_web")
        Arr.Add("nva 250 descrizione_web")
        If struttura = False Then
            For i As Integer = 0 To Arr.Count - 1
                ' With struttura False, the 8-character type prefix is dropped, so "nva 250
                ' indirizzo_web" becomes "indirizzo_web". sub_db receives these bare names, while
                ' Struttura needs the prefixed form.
                Arr(i) = Mid(Arr(i), 9)
            Next
        End If
        Return Arr
    End Function

    Public Function dbValori() As ArrayList
        Dim Arr As New ArrayList
        For Each fld As System.Reflection.FieldInfo In GetType(db_wallet_garden).GetFields
            Arr.Add(fld.GetValue(Me))
        Next
        Return Arr
    End Function

    'assegna i valori del record ai parametri di database
    Private Sub dbAssegna(ByVal Arr As ArrayList)
        dbInizializza()
        ' An empty list, as when no row was found, leaves the defaults set by dbInizializza, and a
        ' DBNull value also keeps its default.
        If Arr.Count > 0 Then
            Dim cnt As Integer = 0
            For Each fld As System.Reflection.FieldInfo In GetType(db_wallet_garden).GetFields
                If Not IsDBNull(Arr(cnt)) Then
                    fld.SetValue(Me, Arr(cnt))
                End If
                cnt += 1
            Next
        End If
    End Sub

    'inizializzo i valori di db
    Private Sub dbInizializza()
        Dim tpo As String

        For Each fld As System.Reflection.FieldInfo In GetType(db_wallet_garden).GetFields
            tpo = fld.FieldType.Name.ToLower
            ' Only numeric and string fields get defaults; any other field type shows a message
            ' box naming the type and keeps its value.
            Select Case tpo
                Case "int16", "int32", "int64", "single", "double"
                    fld.SetValue(Me, 0)
                Case "string"
                    fld.SetValue(Me, "")

                Case Else
                    MsgBox(fld.FieldType.Name.ToLower)
            End Select
        Next
    End Sub

    Public Function Rec_Add(ByVal conn As String, ByVal risposta As Boolean, ByVal ogg_ole As OleDb.OleDbConnection) As Integer
        ' The id returned by sub_db becomes this object's Id, so a later Rec_Mod updates the same
        ' row.
        Me.Id = sub_db.Rec_Add(conn, dbCampiInt(False), dbValori(), dbNomeInt(), risposta, ogg_ole)
        Return Me.Id
    End Function

    Public Sub Rec_Mod(ByVal conn As String, ByVal ogg_ole As OleDb.OleDbConnection)
        sub_db.Rec_Mod(conn, dbCampiInt(False), dbValori(), dbNomeInt(), Id, ogg_ole)
    End Sub

    Public Sub Rec_Find(ByVal conn As String, ByVal ogg_ole As OleDb.OleDbConnection)
        Dim Arr As ArrayList = sub_db.Rec_Find(conn, dbCampiInt(False), dbNomeInt(), Id, ogg_ole)
        dbAssegna(Arr)
    End Sub

    Public Sub Rec_FindFirst(ByVal conn As String, ByVal filtro As String, ByVal ogg_ole As OleDb.OleDbConnection)
        Dim Arr As ArrayList = sub_db.Rec_FindFirst(conn, dbCampiInt(False), dbNomeInt(), filtro, ogg_ole)
        dbAssegna(Arr)
    End Sub

End Class
