''' <summary>
''' Holds one row of the table db_anagrafiche in public fields and moves it to and from the database
''' through sub_db. dbCampiInt names 41 columns and the class declares 41 public fields, matched one
''' to one by position, so adding or moving a field needs the same change in the column list.
''' Loading goes through sub_db.Rec_Find or Rec_FindFirst and then dbAssegna. Saving passes dbValori
''' to sub_db.Rec_Add, Rec_Mod or Rec_Mod_funz_html, with Id as the key for updates.
''' </summary>
Public Class db_anagrafiche
    Public Id As Integer
    Public IdRif As Integer
    Public TxtRif As String
    Public Nome As String
    Public Cognome As String
    ''' <summary>
    ''' The matching column is one character wide (nva 1), so only a single-letter code fits.
    ''' </summary>
    Public Sesso As String  ''Maschio o Femnmina
    Public Nato_Citta As String
    Public Nato_Data As String
    Public Nazionalita As String
    Public Res_Indirizzo As String
    Public Res_Cap As String
    Public Res_Citta As String
    Public Res_Prov As String
    Public Res_Nazione As String
    Public Res_Tel As String
    Public Res_Mail As String
    Public Doc_Desc As String
    Public Doc_Num As String
    Public Doc_Rilasc_il As String
    Public Doc_Rilasc_Da As String
    Public Doc_Scadenza As String
    Public Login_Uid As String
    Public Login_Pwd As String
    Public Login_Scadenza As String
    Public Tariffa As Integer
    Public Abbonamento As Integer
    Public Sicurezza As Integer
    Public Extra As String
    Public Annotazioni As String
    Public Saldo As Integer
    Public SmartCard As Integer
    Public LastAgg As String    ''La data dell'ultima attivita'
    Public OnOff As Integer
    ''Velritec Voyager
    Public Tipologia As String
    Public Id_nas As Integer
    Public pwd_change As Integer
    Public Annotazioni_2 As String
    Public Crs_numero As String
    Public Gruppo As Integer
    Public Filtro As Integer
    Public Filtro_flash As String
    ''Costruttori di OOP
    Sub New()
        dbInizializza()
    End Sub
    ''' <summary>
    ''' ogg_ole is optional here and is passed on unchanged to Rec_Find, even when it is Nothing.
    ''' </summary>
    Sub New(ByVal conn As String, ByVal recid As Integer, Optional ByVal ogg_ole As OleDb.OleDbConnection = Nothing)
        dbInizializza()
        If recid > 0 Then
            Me.Id = recid
            Rec_Find(conn, ogg_ole)
        End If
    End Sub
    Sub New(ByVal conn As String, ByVal filtro As String, ByVal ogg_ole As OleDb.OleDbConnection)
        dbInizializza()
        ' Here filtro is the String parameter, which shadows the Integer field Filtro because VB
        ' names ignore case; any non-empty text runs Rec_FindFirst.
        If filtro > "" Then
            Me.Rec_FindFirst(conn, filtro, ogg_ole)
        End If
    End Sub
#Region "FUNZIONALITA' DATA BASE ************************************************"
    ''Restituisce il nome dela Tabella
    Function dbNomeInt() As String
        Return "db_anagrafiche"
    End Function
    Shared Function dbNome() As String
        Return "db_anagrafiche"
    End Function
    ''' <summary>
    ''' This is the entry point for callers that have no instance: it builds a throwaway record,
    ''' whose constructor only resets defaults, just to reach dbCampiInt.
    ''' </summary>
    Shared Function dbCampi(ByVal struttura As Boolean) As ArrayList
        Dim oOgg As New db_anagrafiche
        Return oOgg.dbCampiInt(struttura)
    End Function
    ''' <summary>
    ''' With struttura True each entry keeps its 8-character type prefix, for example "ntx
    ''' annotazioni" or "nva 100 login_pwd". With False only the name from position 9 on is
    ''' returned, for example "login_pwd".
    ''' </summary>
    Function dbCampiInt(ByVal struttura As Boolean) As ArrayList
        Dim Arr As Collections.ArrayList = New Collections.ArrayList()
        Arr.Add("id      id")
        Arr.Add("int     idrif")
        Arr.Add("nva 10  txtrif")
        Arr.Add("nva 50  nome")
        Arr.Add("nva 50  cognome")
        Arr.Add("nva 1   sesso")
        Arr.Add("nva 100 nato_citta")
        Arr.Add("nva 8   nato_data")
        Arr.Add("nva 50  nazionalita")
        Arr.Add("nva 50  res_indirizzo")
        Arr.Add("nva 5   res_cap")
        Arr.Add("nva 100 res_citta")
        Arr.Add("nva 3   res_prov")
        Arr.Add("nva 50  res_nazione")
        Arr.Add("nva 50  res_tel")
        Arr.Add("nva 100 res_mail")
        Arr.Add("nva 30  doc_desc")
        Arr.Add("nva 20  doc_num")
        Arr.Add("nva 8   doc_rilasc_il")
        Arr.Add("nva 30  doc_rilasc_da")
        Arr.Add("nva 8   doc_scadenza")
        Arr.Add("nva 50  login_uid")
        Arr.Add("nva 100 login_pwd")
        Arr.Add("nva 10  login_scadenza")
        Arr.Add("int     tariffa")
        Arr.Add("int     abbonamento")
        Arr.Add("int     sicurezza")
        Arr.Add("nva 200 extra")
        Arr.Add("ntx     annotazioni")
        Arr.Add("int     saldo")
        Arr.Add("int     smartcard")
        Arr.Add("nva 16  lastagg")
        Arr.Add("int     onoff")
        Arr.Add("nva 3   Tipologia")
        Arr.Add("int     Id_nas")
        Arr.Add("int     pwd_change")
        Arr.Add("nva 50  annotazioni_2")
        Arr.Add("nva 50  Crs_numero")
        Arr.Add("int     Gruppo")
        Arr.Add("int     Filtro")
        Arr.Add("nva 50  Filtro_Flash")
        'gruppo e filtro sono del database vecchio velritec
        If struttura = False Then
            For i As Integer = 0 To Arr.Count - 1
                Arr.Item(i) = Mid(Arr.Item(i), 9)
            Next
        End If
        Return Arr
    End Function
    Function dbValori() As ArrayList
        Dim Arr As Collections.ArrayList = New Collections.ArrayList()
        ' Returns one value per public field in the order GetFields reports them, and the column
        ' list must follow that same order.
        For Each info As Reflection.FieldInfo In GetType(db_anagrafiche).GetFields
            Arr.Add(info.GetValue(Me))
        Next
        Return Arr
    End Function
    Private Sub dbAssegna(ByVal Arr As ArrayList)
        dbInizializza()
        If Arr.Count > 0 Then
            Dim i As Integer = 0
            For Each info As Reflection.FieldInfo In GetType(db_anagrafiche).GetFields
                ' A DBNull column keeps the empty-string or zero default just set, and an empty
                ' result leaves every field at its default, so after a failed search Id reads 0.
                If Not IsDBNull(Arr(i)) Then
                    info.SetValue(Me, Arr(i))
                End If
                i = i + 1
            Next
        End If
    End Sub
    Private Sub dbInizializza()
        For Each info As Reflection.FieldInfo In GetType(db_anagrafiche).GetFields
            Select Case info.FieldType.Name.ToLower
                Case "int16", "int32", "int64", "single", "double"
                    info.SetValue(Me, 0)
                Case "string"
                    info.SetValue(Me, "")
                Case Else
                    MsgBox(info.FieldType.Name.ToLower)
            End Select
        Next
    End Sub

    Function Rec_Add(ByVal conn As String, ByVal risposta As Boolean, ByVal ogg_ole As OleDb.OleDbConnection) As Integer
        ' Argument values are built before the assignment, so the Id sent among the values is the
        ' current one; the result of sub_db.Rec_Add then replaces Id and is returned.
        Id = sub_db.Rec_Add(conn, dbCampiInt(False), dbValori, dbNomeInt, risposta, ogg_ole)
        Return Id
    End Function

    Sub Rec_Mod(ByVal conn As String, Optional ByVal ogg_ole As OleDb.OleDbConnection = Nothing)
        ' Writes every column, Id included, using the current Id to select the row; ogg_ole may be
        ' omitted.
        sub_db.Rec_Mod(conn, dbCampiInt(False), dbValori, dbNomeInt, Id, ogg_ole)
    End Sub

    Sub Rec_Mod2(ByVal conn As String, ByVal ogg_ole As OleDb.OleDbConnection, ByVal query As String)
        ' Sends the same column and value lists as Rec_Mod, plus the caller's query text, to
        ' sub_db.Rec_Mod_funz_html.
        sub_db.Rec_Mod_funz_html(conn, dbCampiInt(False), dbValori, dbNomeInt, Id, ogg_ole, query)
    End Sub

    Sub Rec_Find(ByVal conn As String, Optional ByVal ogg_ole As OleDb.OleDbConnection = Nothing)
        Dim rit As Collections.ArrayList
        rit = sub_db.Rec_Find(conn, dbCampiInt(False), dbNomeInt, Id, ogg_ole)
        dbAssegna(rit)
    End Sub

    Sub Rec_FindFirst(ByVal conn As String, ByVal filtro As String, ByVal ogg_ole As OleDb.OleDbConnection)
        Dim rit As Collections.ArrayList
        rit = sub_db.Rec_FindFirst(conn, dbCampiInt(False), dbNomeInt, filtro, ogg_ole)
        dbAssegna(rit)
    End Sub
#End Region
End Class
