''' <summary>
''' Holds one row of the db_prepagate_vendita table in nine public fields and reads or writes it
''' through sub_db. The column list from dbCampiInt and the reflected values from dbValori travel to
''' sub_db together, paired by position. dbAssegna copies a returned row back in the same order.
''' Constructors either keep the defaults, load by Id, or load a row matching a filter.
''' </summary>
Public Class db_prepagate_vendita
	Public Id As Integer
	Public DataOra As String
	Public Serie As String
	Public Catena As Integer
	Public Filiale As Integer
	Public Anagrafica As Integer
	Public Valore As Integer
	Public tipo As Integer
	Public scadenza As String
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
	''' <summary>
	''' A filter of Nothing compares equal to an empty string in Visual Basic, so it also skips the
	''' lookup. The filter text goes to sub_db unchanged.
	''' </summary>
	Public Sub New(ByVal conn As String, ByVal filtro As String, ByVal ogg_ole As OleDb.OleDbConnection)
		'Inizializza Valori
		dbInizializza()
		'Se filtro <>vuoto cerca utilizzando il filtro
		If filtro > "" Then Rec_FindFirst(conn, filtro, ogg_ole)
	End Sub
	Public Function dbNomeInt() As String
		Return "db_prepagate_vendita"
	End Function
	Public Shared Function dbNome() As String
		Return "db_prepagate_vendita"
	End Function
	Public Shared Function dbCampi(ByVal struttura As Boolean) As ArrayList
		Dim clDb As New db_prepagate_vendita
		Return clDb.dbCampiInt(struttura)
	End Function
	Public Function dbCampiInt(ByVal struttura As Boolean) As ArrayList
		Dim Arr As New ArrayList
		Arr.Add("id      id")
		' dataora and scadenza are stored as 14-character text and kept in String fields; no date
		' conversion happens in this class.
		Arr.Add("nva 14  dataora")
		Arr.Add("nva 20  serie")
		Arr.Add("int     catena")
		Arr.Add("int     filiale")
		Arr.Add("int     anagrafica")
		Arr.Add("int     valore")
		Arr.Add("int     tipo")
		Arr.Add("nva 14  scadenza")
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
		For Each fld In GetType(db_prepagate_vendita).GetFields()
			Arr.Add(fld.GetValue(Me))
		Next
		Return Arr
	End Function
	''' <summary>
	''' Resets first, so a column returned as DBNull keeps 0 or an empty string instead of a value
	''' from an earlier load. An empty array leaves every field at its default. Otherwise Arr must
	''' hold at least one entry per field, and each value must fit its field's type, or SetValue
	''' throws.
	''' </summary>
	Private Sub dbAssegna(ByVal Arr As ArrayList)
		'Inizializza i valori nullo=blank|0
		dbInizializza()
		If Arr.Count > 0 Then
			'Assegna dati dell'array
			Dim xx As Integer = 0
			Dim fld As System.Reflection.FieldInfo
			For Each fld In GetType(db_prepagate_vendita).GetFields()
				If Not IsDBNull(Arr(xx)) Then fld.SetValue(Me, Arr(xx))
				xx += 1
			Next
		End If
	End Sub
	Private Sub dbInizializza()
		Dim Fld As System.Reflection.FieldInfo
		For Each Fld In GetType(db_prepagate_vendita).GetFields()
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
	''' <summary>
	''' Stores the number returned by sub_db.Rec_Add in Id, so a later Rec_Mod on this object uses
	''' that key.
	''' </summary>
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
