''' <summary>
''' Maps one row of the db_prepagate table onto public fields and moves it to and from the database
''' through the shared sub_db routines. dbCampiInt supplies the column names, dbValori reads the
''' field values by reflection, and dbAssegna writes a fetched row back. All three pair columns and
''' fields purely by position. Struttura describes the same eleven columns as SQL column
''' definitions. Every load first resets the fields to 0 or an empty string, so a null column keeps
''' those defaults.
''' </summary>
Public Class db_prepagate
	Public Id As Integer
	Public Codice As String
	Public Serie As String
	Public Valore As Integer
	Public DataAtt As String
    Public Tariffa As Integer
    Public Abbonamento As Integer
    Public Sicurezza As Integer
    Public Extra As String
    Public Saldo As Integer
	Public OnOff As Integer
	''' <summary>
	''' Returns the column definitions as one comma-separated SQL fragment, in the same order as
	''' dbCampiInt. The last entry carries no comma, so a new column must go before onoff or bring
	''' its own comma.
	''' </summary>
	Public Shared Function Struttura() As String
		Dim Str As String = ""
		Str &= "id INT NULL PRIMARY KEY, "
		Str &= "codice NVARCHAR(20) NULL, "
		Str &= "serie NVARCHAR(20) NULL, "
		Str &= "valore INT NULL, "
		Str &= "dataatt NVARCHAR(20) NULL, "
        Str &= "tariffa INT NULL, "
        Str &= "abbonamento INT NULL, "
        Str &= "sicurezza INT NULL, "
        Str &= "extra NVARCHAR(200) NULL, "
        Str &= "saldo INT NULL, "
        Str &= "onoff INT NULL "
		Return Str
    End Function
#Region "Costruttore"
	Public Sub New()
		'Inizializza valori
		dbInizializza()
	End Sub
	''' <summary>
	''' Loads by key. A recid of zero or less leaves every field at its default and never reaches
	''' the database.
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
		Return "db_prepagate"
	End Function
	Public Shared Function dbNome() As String
		Return "db_prepagate"
	End Function
	''' <summary>
	''' Builds a temporary instance only to reach dbCampiInt, so callers get the column list without
	''' loading a record.
	''' </summary>
	Public Shared Function dbCampi(ByVal struttura As Boolean) As ArrayList
		Dim clDb As New db_prepagate
		Return clDb.dbCampiInt(struttura)
	End Function
	''' <summary>
	''' Each entry is an eight-character type prefix followed by the column name. With struttura
	''' False, Mid(...,9) keeps from the ninth character, so "nva 20  codice" becomes "codice". A
	''' new entry must keep its prefix padded to exactly eight characters.
	''' </summary>
	Public Function dbCampiInt(ByVal struttura As Boolean) As ArrayList
		Dim Arr As New ArrayList
		Arr.Add("id      id")
		Arr.Add("nva 20  codice")
		Arr.Add("nva 20  serie")
		Arr.Add("int     valore")
		Arr.Add("nva 20  dataatt")
        Arr.Add("int     tariffa")
        Arr.Add("int     abbonamento")
        Arr.Add("int     sicurezza")
        Arr.Add("nva 200 extra")
        Arr.Add("int     saldo")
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
		' Values come out in the order GetFields returns the public fields, and that order must
		' match dbCampiInt entry for entry. A new field must therefore be declared at the matching
		' position.
		For Each fld In GetType(db_prepagate).GetFields()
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
			For Each fld In GetType(db_prepagate).GetFields()
				If Not IsDBNull(Arr(xx)) Then fld.SetValue(Me, Arr(xx))
				xx += 1
			Next
		End If
	End Sub
	Private Sub dbInizializza()
		Dim Fld As System.Reflection.FieldInfo
		For Each Fld In GetType(db_prepagate).GetFields()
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
