''' <summary>
''' Models one row of db_scommesse: an ordering number, a name, a url, a free-text list of domains,
''' and login and logout settings stored as text. Values move to and from the database only through
''' sub_db. dbCampiInt names the columns, and reflection over the public fields supplies or receives
''' the values in the same order. Callers construct an instance to get defaults or a loaded row,
''' edit the fields, then call Rec_Add for a new row or Rec_Mod to update the row keyed by Id.
''' </summary>
Public Class db_scommesse
    Public Id As Integer
    Public Ordine As Integer
    Public Nome As String
    Public Url As String
    Public Domini As String
    Public Login_Frame As String
    Public Login_Azione As String
    Public Login_Uid As String
    Public Login_Pwd As String
    Public Login_Btn_Tipo As String
    Public Login_Btn_Nome As String
    Public Logout_Frame As String
    Public Logout_Azione As String
    Public Logout_Btn_Tipo As String
    Public Logout_Btn_Nome As String
#Region "Costruttore"
    Public Sub New()
        'Inizializza valori
        dbInizializza()
    End Sub
    ''' <summary>
    ''' Only a positive recid triggers a lookup, and the Id assigned here is the key Rec_Find uses.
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
        Return "db_scommesse"
    End Function
    Public Shared Function dbNome() As String
        Return "db_scommesse"
    End Function
    Public Shared Function dbCampi(ByVal struttura As Boolean) As ArrayList
        Dim clDb As New db_scommesse
        Return clDb.dbCampiInt(struttura)
    End Function
    Public Function dbCampiInt(ByVal struttura As Boolean) As ArrayList
        Dim Arr As New ArrayList
        Arr.Add("id      id")
        ' ordine carries a size digit even though it is int. Its prefix is still eight characters,
        ' so it strips to "ordine" like every other entry.
        Arr.Add("int 0   ordine")
        Arr.Add("nva 50  nome")
        Arr.Add("nva 100 url")
        Arr.Add("ntx     domini")
        Arr.Add("nva 100 login_frame")
        Arr.Add("nva 100 login_azione")
        Arr.Add("nva 100 login_uid")
        Arr.Add("nva 100 login_pwd")
        Arr.Add("nva 100 login_btn_tipo")
        Arr.Add("nva 100 login_btn_nome")
        Arr.Add("nva 100 logout_frame")
        Arr.Add("nva 100 logout_azione")
        Arr.Add("nva 100 logout_btn_tipo")
        Arr.Add("nva 100 logout_btn_nome")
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
        For Each fld In GetType(db_scommesse).GetFields()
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
            For Each fld In GetType(db_scommesse).GetFields()
                If Not IsDBNull(Arr(xx)) Then fld.SetValue(Me, Arr(xx))
                xx += 1
            Next
        End If
    End Sub
    ''' <summary>
    ''' Matches on the field's runtime type name in lower case, so Integer fields hit "int32" and
    ''' String fields hit "string". All fifteen fields here fall into those two cases.
    ''' </summary>
    Private Sub dbInizializza()
        Dim Fld As System.Reflection.FieldInfo
        For Each Fld In GetType(db_scommesse).GetFields()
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
    ''' Sends all fifteen columns, including id with its current value, and passes risposta on
    ''' unchanged. Whatever key sub_db returns replaces Id and is also returned.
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
    ''' <summary>
    ''' The key comes from the Id field, so set Id before calling. With Id 0 it still queries
    ''' sub_db.
    ''' </summary>
    Public Sub Rec_Find(ByVal conn As String, ByVal ogg_ole As OleDb.OleDbConnection)
        Dim Arr As ArrayList = sub_db.Rec_Find(conn, dbCampiInt(False), dbNomeInt(), Id, ogg_ole)
        dbAssegna(Arr)
    End Sub
    ''' <summary>
    ''' Passes filtro unchanged to sub_db.Rec_FindFirst and copies the returned values into the
    ''' fields, keeping the defaults wherever an entry is DBNull.
    ''' </summary>
    Public Sub Rec_FindFirst(ByVal conn As String, ByVal filtro As String, ByVal ogg_ole As OleDb.OleDbConnection)
        Dim Arr As ArrayList = sub_db.Rec_FindFirst(conn, dbCampiInt(False), dbNomeInt(), filtro, ogg_ole)
        dbAssegna(Arr)
    End Sub
#End Region
End Class
