''' <summary>
''' Holds one row of the db_tariffe table as public fields and saves, updates or loads it through
''' sub_db. Column names from dbCampiInt and field values from dbValori are handed over as two
''' parallel lists, so a value is tied to its column only by position. Loading runs the other way:
''' dbAssegna first has dbInizializza reset every field to 0 or an empty string, then copies the
''' returned list back by index. The id and filter constructors load a row at once, and Rec_Add
''' keeps the returned key in Id, which Rec_Mod and Rec_Find then use to address the row.
''' </summary>
Public Class db_tariffe
    Public Id As Integer
    Public Nome As String           'Nome utile a riconoscere la tariffa
    Public Tariffa_Tipo As Integer       '0=facile; 1=avanzata
    Public Tariffa_Prezzo As Integer    'Prezzo del singolo servizio
    Public Tariffa_Scatto As Integer    'Scatto iniziale
    Public Tariffa_Intervallo As Integer 'Intervallo con cui incrementare la tariffa
    Public Tariffa_Min As Integer       'expired
    Public Tariffa_Max As Integer       'Costo del servizio indipendentemente
    Public Tariffa_TimeMax As Integer
    Public Tariffa_Temporale As String  'Struttura che dice che ho quel determinato prezzo in quella fascia oraria
    Public HappyHour As String          'Giorni/o fasce orarie particolari
    Public Programmi As String          'Lista dei programmi da bloccare
    Public SitiWeb As String            'Lista dei siti da bloccare
    Public Servizi As String            'Lista dei servizi da bloccare
    Public Extra As String            'Lista degli extra da bloccare
    Public OnOff As Integer
    Public Ex_Monte As Integer
    Public Ex_Tempo As Integer

    Public Sub New()
        dbInizializza()
    End Sub
    ''' <summary>
    ''' Loads by key only when recid is positive; with 0 or a negative value every field stays at 0
    ''' or an empty string.
    ''' </summary>
    Public Sub New(ByVal conn As String, ByVal recid As Integer, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        '--- recid     identificatore del record                
        dbInizializza()
        If recid > 0 Then
            Me.Id = recid
            Rec_Find(conn, ogg_ole)
        End If
    End Sub
    ''' <summary>
    ''' An empty or Nothing filtro fails the &gt; "" test and leaves the object blank; any other
    ''' text goes to sub_db.Rec_FindFirst untouched.
    ''' </summary>
    Public Sub New(ByVal conn As String, ByVal filtro As String, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        '--- filtro     condizione per identificare record
        '----               es. "where nume_doc = 121 and serie = 'A' "
        '----                   'Cd_CEC = *fgd* '
        dbInizializza()
        If filtro > "" Then
            Rec_FindFirst(conn, filtro, ogg_ole)
        End If
    End Sub
    Public Function dbNomeInt() As String
        Return "db_tariffe"
    End Function
    ''' <summary>
    ''' Shared twin of dbNomeInt that gives the table name without an instance, so the two literals
    ''' have to stay equal.
    ''' </summary>
    Public Shared Function dbNome() As String
        Return "db_tariffe"
    End Function

    Public Shared Function dbCampi(ByVal struttura As Boolean) As ArrayList
        Dim classe As New db_tariffe

        Return classe.dbCampiInt(struttura)
    End Function
    Public Function dbCampiInt(ByVal struttura As Boolean) As ArrayList
        '--- restituisce un array con i campi definiti nella tabella.
        '--- struttura   se false restituisce solo i nomi dei campi
        Dim arr As New ArrayList

        ' Eighteen entries, one per public field and in the same order; a new field needs its
        ' entry at the matching position here, or every value after it lands under the wrong
        ' column.
        arr.Add("id      id")
        arr.Add("nva 20  nome")
        arr.Add("int     tariffa_tipo")
        arr.Add("int     tariffa_prezzo")
        arr.Add("int     tariffa_scatto")
        arr.Add("int     tariffa_intervallo")
        arr.Add("int     tariffa_min")
        arr.Add("int     tariffa_max")
        arr.Add("int     tariffa_timemax")
        ' tariffa_temporale is the only ntx column of this table; the other text columns carry a
        ' size after nva.
        arr.Add("ntx     tariffa_temporale")
        arr.Add("nva 250 happyhour")
        arr.Add("nva 250 programmi")
        arr.Add("nva 250 sitiweb")
        arr.Add("nva 250 servizi")
        arr.Add("nva 250 extra")
        arr.Add("int     onoff")
        arr.Add("int     ex_monte")
        arr.Add("int     ex_tempo")



        '--- elimino il tipo
        If struttura = False Then
            Dim i As Integer
            For i = 0 To arr.Count - 1
                ' Strips the first 8 characters: "nva 20  nome" becomes "nome" and "ntx
                ' tariffa_temporale" becomes "tariffa_temporale"; a prefix of any other width
                ' would cut into the name.
                arr.Item(i) = Mid(arr.Item(i), 9)
            Next

        End If

        Return arr
    End Function

    Public Function dbValori() As ArrayList
        Dim arr As New ArrayList
        Dim obj As System.Reflection.FieldInfo
        '-----------------------------------------------------------------------------------------

        For Each obj In GetType(db_tariffe).GetFields
            ' Collects all eighteen field values, Id included, to pair with the eighteen names
            ' from dbCampiInt.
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

        ' An empty list leaves the object fully reset, so Id reads 0 after a Rec_Find that
        ' returned nothing, even though the key was set before the call.
        If Arr.Count > 0 Then
            contatore = 0
            For Each obj In GetType(db_tariffe).GetFields
                ' NULL columns are skipped and the field keeps the 0 or "" set by the reset; other
                ' values go in through SetValue, which throws if the type does not fit the field.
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

        For Each obj In GetType(db_tariffe).GetFields
            tipo_var = obj.FieldType.Name.ToLower()

            Select Case tipo_var
                ' Every field here is Integer or String, so each takes one of these two branches;
                ' any other type would keep its default and only show its type name in a message
                ' box.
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
        ' The key returned by sub_db overwrites Id and is also handed back to the caller.
        Me.Id = sub_db.Rec_Add(conn, dbCampiInt(False), dbValori, dbNomeInt, risposta, ogg_ole)

        Return Me.Id
    End Function
    Public Sub Rec_Mod(ByVal conn As String, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        ' Rewrites the row identified by Me.Id with all current field values, so Id has to come
        ' from Rec_Add or a lookup first.
        sub_db.Rec_Mod(conn, dbCampiInt(False), dbValori, dbNomeInt, Me.Id, ogg_ole)
    End Sub
    Public Sub Rec_Find(ByVal conn As String, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        '--- recupera un record tramite il suo Id
        Dim arr As ArrayList

        ' Uses whatever Me.Id holds, so the key must be set before the call, as the id constructor
        ' does.
        arr = sub_db.Rec_Find(conn, dbCampiInt(False), dbNomeInt, Me.Id, ogg_ole)
        dbAssegna(arr)
    End Sub
    Public Sub Rec_FindFirst(ByVal conn As String, ByVal filtro As String, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        Dim arr As ArrayList

        arr = sub_db.Rec_FindFirst(conn, dbCampiInt(False), dbNomeInt, filtro, ogg_ole)
        dbAssegna(arr)
    End Sub
End Class
