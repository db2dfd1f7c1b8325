''' <summary>
''' Represents one four-column row of db_programmi as public fields and persists it through sub_db.
''' Construction resets the fields, then optionally loads a row by key or by filter. Rec_Add,
''' Rec_Mod, Rec_Find and Rec_FindFirst each hand sub_db the table name from dbNomeInt plus the bare
''' column names. Values are exchanged as positional arrays, so the field order seen by reflection
''' must line up with the column list.
''' </summary>
Public Class db_programmi
    Public Id As Integer
    Public Nome As String
    Public Descrizione As String
    Public OnOff As Integer
#Region "Costruttore"
    Public Sub New()
        'Inizializza valori
        dbInizializza()
    End Sub
    ''' <summary>
    ''' Id is set before Rec_Find because Rec_Find reads the key from the Id field, not from a
    ''' parameter.
    ''' </summary>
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
        Return "db_programmi"
    End Function
    Public Shared Function dbNome() As String
        Return "db_programmi"
    End Function
    Public Shared Function dbCampi(ByVal struttura As Boolean) As ArrayList
        Dim clDb As New db_programmi
        Return clDb.dbCampiInt(struttura)
    End Function
    Public Function dbCampiInt(ByVal struttura As Boolean) As ArrayList
        Dim Arr As New ArrayList
        Arr.Add("id      id")
        Arr.Add("nva 20  nome")
        ' The ntx prefix is padded like the others, so stripping eight characters still leaves
        ' "descrizione". Only the struttura True form shows the type code.
        Arr.Add("ntx     descrizione")
        Arr.Add("int     onoff")
        'Rimuove il tipo di dati
        If struttura = False Then
            For xx As Integer = 0 To Arr.Count - 1
                Arr(xx) = Mid(Arr(xx), 9)
            Next
        End If
        Return Arr
    End Function
    Public Function dbValori() As ArrayList
        Dim Arr As New ArrayList
        Dim fld As System.Reflection.FieldInfo
        For Each fld In GetType(db_programmi).GetFields()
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
            For Each fld In GetType(db_programmi).GetFields()
                If Not IsDBNull(Arr(xx)) Then fld.SetValue(Me, Arr(xx))
                xx += 1
            Next
        End If
    End Sub
    ''' <summary>
    ''' Sets each public field according to its CLR type name. Int16, Int32, Int64, Single and
    ''' Double fields get 0, and String fields get an empty string. Any other type only shows a
    ''' message box with its name and keeps its current value. Every field here is Integer or
    ''' String, so the message box case is not reached.
    ''' </summary>
    Private Sub dbInizializza()
        Dim Fld As System.Reflection.FieldInfo
        For Each Fld In GetType(db_programmi).GetFields()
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
    ''' <summary>
    ''' Writes every column, id included, for the row whose key equals the current Id. Call it after
    ''' a load or Rec_Add so Id is set.
    ''' </summary>
    Public Sub Rec_Mod(ByVal conn As String, ByVal ogg_ole As OleDb.OleDbConnection)
        'Modifica i dati preparando i campi e i valori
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
#End Region
End Class
