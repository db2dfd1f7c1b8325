''' <summary>
''' Represents one row of the db_tempo_esteso table as public fields and saves, updates or loads it
''' through sub_db. Column names from dbCampiInt and field values from dbValori are handed over as
''' parallel lists, so a value reaches its column by position only. On load, dbAssegna writes a
''' returned list back the same way after dbInizializza has blanked every field. Constructors load a
''' row by positive id or non-empty filter, and Rec_Add keeps the returned key in Id for later
''' Rec_Mod and Rec_Find calls.
''' </summary>
Public Class db_tempo_esteso

    Public Id As Integer
    Public Anagrafica_Id As Integer
    Public Tempo As Integer
    Public DataAttivazione As String
    Public OnOff As Integer


    Public Sub New()
        dbInizializza()
    End Sub
    Public Sub New(ByVal conn As String, ByVal recid As Integer, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        '--- recid     identificatore del record                
        dbInizializza()
        ' Zero or a negative recid skips the lookup and leaves the blank object.
        If recid > 0 Then
            Me.Id = recid
            Rec_Find(conn, ogg_ole)
        End If
    End Sub
    Public Sub New(ByVal conn As String, ByVal filtro As String, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        '--- filtro     condizione per identificare record
        '----               es. "where nume_doc = 121 and serie = 'A' "
        '----                   'Cd_CEC = *fgd* '
        dbInizializza()
        ' An empty or Nothing filtro skips the lookup; otherwise the text goes to sub_db
        ' unchanged.
        If filtro > "" Then
            Rec_FindFirst(conn, filtro, ogg_ole)
        End If
    End Sub
    Public Function dbNomeInt() As String
        Return "db_tempo_esteso"
    End Function
    Public Shared Function dbNome() As String
        Return "db_tempo_esteso"
    End Function

    ''' <summary>
    ''' Builds a temporary instance only to reach dbCampiInt, so no record is needed.
    ''' </summary>
    Public Shared Function dbCampi(ByVal struttura As Boolean) As ArrayList
        Dim classe As New db_tempo_esteso

        Return classe.dbCampiInt(struttura)
    End Function
    Public Function dbCampiInt(ByVal struttura As Boolean) As ArrayList
        '--- restituisce un array con i campi definiti nella tabella.
        '--- struttura   se false restituisce solo i nomi dei campi
        Dim arr As New ArrayList

        ' Five entries in field order, Id first; position is all that pairs each name with its
        ' value.
        arr.Add("id      id")
        arr.Add("int     anagrafica_id")
        arr.Add("int     tempo")
        ' This fourth entry pairs with DataAttivazione by position, not by name.
        arr.Add("nva 14  dataativazione")
        arr.Add("int     onoff")


        '--- elimino il tipo
        If struttura = False Then
            Dim i As Integer
            For i = 0 To arr.Count - 1
                ' Mid is 1-based, so starting at 9 drops the 8-character prefix: "nva 14
                ' dataativazione" becomes "dataativazione".
                arr.Item(i) = Mid(arr.Item(i), 9)
            Next

        End If

        Return arr
    End Function

    Public Function dbValori() As ArrayList
        Dim arr As New ArrayList
        Dim obj As System.Reflection.FieldInfo
        '-----------------------------------------------------------------------------------------

        For Each obj In GetType(db_tempo_esteso).GetFields
            ' Reads every public field, Id included, giving five values for the five names.
            arr.Add(obj.GetValue(Me))
        Next

        Return arr
    End Function

    Private Sub dbAssegna(ByVal Arr As ArrayList)
        '-----------------------------------------------------------------------------------------
        Dim contatore As Integer
        Dim obj As System.Reflection.FieldInfo
        '-----------------------------------------------------------------------------------------

        dbInizializza()

        ' An empty list leaves every field blank, so Id is 0 after a lookup that found nothing.
        If Arr.Count > 0 Then
            contatore = 0
            For Each obj In GetType(db_tempo_esteso).GetFields
                ' DBNull values are skipped and keep the reset value; others are stored by
                ' SetValue, which throws if the type does not fit the field.
                If IsDBNull(Arr(contatore)) = False Then
                    obj.SetValue(Me, Arr(contatore))
                End If
                contatore = contatore + 1
            Next

        End If
    End Sub

    Private Sub dbInizializza()
        Dim obj As System.Reflection.FieldInfo
        Dim tipo_var As String
        '-----------------------------------------------------------------------------------------

        For Each obj In GetType(db_tempo_esteso).GetFields
            tipo_var = obj.FieldType.Name.ToLower()

            Select Case tipo_var
                ' The four Integer fields get 0 and DataAttivazione gets ""; no field here reaches
                ' the message box.
                Case "int16", "int32", "int64", "single", "double"
                    obj.SetValue(Me, 0)
                Case "string"
                    obj.SetValue(Me, "")
                Case Else
                    MsgBox(obj.FieldType.Name.ToLower)
            End Select
        Next obj
    End Sub

    Public Function Rec_Add(ByVal conn As String, ByVal risposta As Boolean, ByVal ogg_ole As System.Data.OleDb.OleDbConnection) As Integer
        ' Sends all field values with the column names; the returned key replaces Id.
        Me.Id = sub_db.Rec_Add(conn, dbCampiInt(False), dbValori, dbNomeInt, risposta, ogg_ole)

        Return Me.Id
    End Function
    Public Sub Rec_Mod(ByVal conn As String, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        ' Writes every field to the row keyed by Me.Id, so Id must already be set.
        sub_db.Rec_Mod(conn, dbCampiInt(False), dbValori, dbNomeInt, Me.Id, ogg_ole)
    End Sub
    Public Sub Rec_Find(ByVal conn As String, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        '--- recupera un record tramite il suo Id
        Dim arr As ArrayList

        ' Needs Me.Id set beforehand, as the id constructor does.
        arr = sub_db.Rec_Find(conn, dbCampiInt(False), dbNomeInt, Me.Id, ogg_ole)
        dbAssegna(arr)
    End Sub
    Public Sub Rec_FindFirst(ByVal conn As String, ByVal filtro As String, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        Dim arr As ArrayList

        arr = sub_db.Rec_FindFirst(conn, dbCampiInt(False), dbNomeInt, filtro, ogg_ole)
        dbAssegna(arr)
    End Sub
End Class
