''' <summary>
''' Carries one fourteen-column row of the db_registro table, mixing session accounting data with
''' personal details. Every field is a string except Id, RadAcctId and OnOff. Like the other table
''' classes, it leaves the database work to sub_db and supplies only the table name, the column list
''' and the field values in matching positional order. A load resets the fields and then overlays
''' the non-null values returned, so missing values show as empty strings or 0.
''' </summary>
Public Class db_registro
    Public Id As Integer
    Public AcctStartTime As String
    Public AcctStopTime As String
    Public AcctSessionTime As String
    Public UserName As String
    Public FramedIPAddress As String
    Public nas_shortname As String
    Public RadAcctId As Integer
    Public OnOff As Integer
    Public Nome As String
    Public Documento As String
    Public Indirizzo As String
    Public Cellulare As String
    Public Nascita As String
#Region "Costruttore"
    Public Sub New()
        'Inizializza valori
        dbInizializza()
    End Sub
    Public Sub New(ByVal conn As String, ByVal recid As Integer, ByVal ogg_ole As OleDb.OleDbConnection)
        'Inizializza Valori
        dbInizializza()
        'Se recid>0 cerca il record
        If recid > 0 Then Id = recid : Rec_Find(conn, ogg_ole)
    End Sub
    Public Sub New(ByVal conn As String, ByVal filtro As String, ByVal ogg_ole As OleDb.OleDbConnection)
        'Inizializza Valori
        dbInizializza()
        'Se filtro <>vuoto cerca utilizzando il filtro
        If filtro > "" Then Rec_FindFirst(conn, filtro, ogg_ole)
    End Sub
    Public Function dbNomeInt() As String
        Return "db_registro"
    End Function
    Public Shared Function dbNome() As String
        Return "db_registro"
    End Function
    Public Shared Function dbCampi(ByVal struttura As Boolean) As ArrayList
        Dim clDb As New db_registro
        Return clDb.dbCampiInt(struttura)
    End Function
    ''' <summary>
    ''' Column names keep their mixed case here, such as AcctStartTime, where the other tables use
    ''' lower case. With struttura False the list runs "id", "AcctStartTime" and so on through
    ''' "Nascita": 14 names for 14 fields.
    ''' </summary>
    Public Function dbCampiInt(ByVal struttura As Boolean) As ArrayList
        Dim Arr As New ArrayList
        Arr.Add("id      id")
        Arr.Add("nva 100 AcctStartTime")
        Arr.Add("nva 100 AcctStopTime")
        Arr.Add("nva 100 AcctSessionTime")
        Arr.Add("nva 100 UserName")
        Arr.Add("nva 100 FramedIPAddress")
        Arr.Add("nva 100 nas_shortname")
        ' RadAcctId and OnOff are the only int columns after id. The start, stop and session time
        ' values are text of up to 100 characters and reach their String fields unconverted.
        Arr.Add("int     RadAcctId")
        Arr.Add("int     OnOff")
        Arr.Add("nva 100 Nome")
        Arr.Add("nva 255 Documento")
        Arr.Add("nva 255 Indirizzo")
        Arr.Add("nva 255 Cellulare")
        Arr.Add("nva 255 Nascita")
        'Rimuove il tipo di dati
        If struttura = False Then
            For xx As Integer = 0 To Arr.Count - 1
                Arr(xx) = Mid(Arr(xx), 9)
            Next
        End If
        Return Arr
    End Function
    ''' <summary>
    ''' Returns a new list on each call, holding the current field values in field order. For a
    ''' freshly built object the list is 0, six empty strings, 0, 0 and five empty strings, matching
    ''' the 14 columns.
    ''' </summary>
    Public Function dbValori() As ArrayList
        Dim Arr As New ArrayList
        Dim fld As System.Reflection.FieldInfo
        For Each fld In GetType(db_registro).GetFields()
            Arr.Add(fld.GetValue(Me))
        Next
        Return Arr
    End Function
    Private Sub dbAssegna(ByVal Arr As ArrayList)
        'Inizializza i valori nullo=blank|0
        dbInizializza()
        If Arr.Count > 0 Then
            'Assegna dati dell'array
            Dim xx As Integer = 0
            Dim fld As System.Reflection.FieldInfo
            For Each fld In GetType(db_registro).GetFields()
                ' xx also advances past DBNull values, which keeps the array index aligned with
                ' the field position.
                If Not IsDBNull(Arr(xx)) Then fld.SetValue(Me, Arr(xx))
                xx += 1
            Next
        End If
    End Sub
    Private Sub dbInizializza()
        Dim Fld As System.Reflection.FieldInfo
        For Each Fld In GetType(db_registro).GetFields()
            Select Case (Fld.FieldType.Name).ToLower
                Case "int16", "int32", "int64"
                    Fld.SetValue(Me, 0)
                Case "single", "double"
                    Fld.SetValue(Me, 0)
                Case "string"
                    Fld.SetValue(Me, "")
                Case Else
                    MsgBox(Fld.FieldType.Name.ToLower)
            End Select
        Next
    End Sub
#End Region
#Region "lettura"
    Public Function Rec_Add(ByVal conn As String, ByVal risposta As Boolean, ByVal ogg_ole As OleDb.OleDbConnection) As Integer
        'Aggiunge i dati preparando i campi e i valori
        Id = sub_db.Rec_Add(conn, dbCampiInt(False), dbValori(), dbNomeInt(), risposta, ogg_ole)
        Return Id
    End Function
    Public Sub Rec_Mod(ByVal conn As String, ByVal ogg_ole As OleDb.OleDbConnection)
        'Modifica i dati preparando i campi e i valori
        sub_db.Rec_Mod(conn, dbCampiInt(False), dbValori(), dbNomeInt(), Id, ogg_ole)
    End Sub
    ''' <summary>
    ''' Overwrites every field, including edits not yet saved with Rec_Mod, because dbAssegna resets
    ''' before copying.
    ''' </summary>
    Public Sub Rec_Find(ByVal conn As String, ByVal ogg_ole As OleDb.OleDbConnection)
        Dim Arr As ArrayList = sub_db.Rec_Find(conn, dbCampiInt(False), dbNomeInt(), Id, ogg_ole)
        dbAssegna(Arr)
    End Sub
    Public Sub Rec_FindFirst(ByVal conn As String, ByVal filtro As String, ByVal ogg_ole As OleDb.OleDbConnection)
        Dim Arr As ArrayList = sub_db.Rec_FindFirst(conn, dbCampiInt(False), dbNomeInt(), filtro, ogg_ole)
        dbAssegna(Arr)
    End Sub
#End Region
End Class
