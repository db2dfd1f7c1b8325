Imports MySql.Data.MySqlClient

Public Class cl_mysql
    Public conn As String = String.Format("server={0};user id={1}; password={2}; database=radius; pooling=false", "203.0.113.10", "remoteuser", "<password>")
    ''' <summary>
    ''' Single connection shared by every method. apri and cond_apri each set its connection string
    ''' before opening it, so the open one must be closed with chiudi or cond_chiudi before the
    ''' other is called.
    ''' </summary>
    Dim cn As MySqlConnection = New MySqlConnection
    ''' <summary>
    ''' One command is reused by all queries. Each method sets Connection and CommandText again
    ''' before running it, and login_pwd clears Parameters both before and after its own lookups.
    ''' </summary>
    Dim mycm As MySqlCommand = New MySqlCommand
    Dim myrd As MySqlDataReader
    Public sql As String

    Public Fr_home As Fr_Home
    Public last_id As Integer

    Public nome As String
    Public cognome As String
    Public res_indirizzo As String
    Public res_cap As String
    Public res_citta As String
    Public res_prov As String
    Public res_nazione As String
    Public doc_desc As String
    Public doc_num As String
    Public doc_rilasc_il As String
    Public doc_rilasc_da As String
    Public doc_scadenza As String
    Public res_tel As String
    Public nato_citta As String
    Public nato_data As String
    Public documento As String
    Public indirizzo As String
    Public id As Integer

    ''' <summary>
    ''' Opens cn with Fr_home.var.Db_mysql. Any exception is swallowed and only False is returned,
    ''' including one from an unassigned Fr_home or from a connection that is already open.
    ''' </summary>
    Public Function apri() As Boolean
        Try
            cn.ConnectionString = Fr_home.var.Db_mysql
            cn.Open()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function chiudi() As Boolean
        Try
            cn.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function esegui_comando() As Boolean
        If sql = "" Then
            Return False
        Else
            Try
                mycm.Connection = cn
                mycm.CommandText = sql
                mycm.ExecuteNonQuery()
                Me.mycm.CommandText = "SELECT @@IDENTITY AS 'Identity'"
                Me.last_id = CInt(Me.mycm.ExecuteScalar)
                Return True
            Catch ex As Exception
                Debug.WriteLine(sql)
                Return False
            End Try
        End If
    End Function

    ''' <summary>
    ''' Returns the first column of the last row produced by sql, untyped, or Nothing when there are
    ''' no rows. There is no error handling, so a failing query throws to the caller.
    ''' </summary>
    Public Function dettagli_tessera(ByVal sql As String)
        Dim valore
        mycm.Connection = cn
        mycm.CommandText = sql
        mycm.ExecuteNonQuery()
        myrd = mycm.ExecuteReader()
        While myrd.Read
            valore = myrd.Item(0)
        End While
        myrd.Close()
        Return valore
    End Function

    ''' <summary>
    ''' Same read pattern, typed as UInteger. DirectCast succeeds only when the column arrives boxed
    ''' exactly as UInteger and throws otherwise. With no rows the result is 0.
    ''' </summary>
    Public Function leggi_unico(ByVal sql As String) As UInteger
        Dim valore As UInteger
        mycm.Connection = cn
        mycm.CommandText = sql
        myrd = mycm.ExecuteReader()
        While myrd.Read
            valore = DirectCast(myrd.Item(0), UInteger)
        End While
        myrd.Close()
        Return valore
    End Function

    ''' <summary>
    ''' Copies every row of sql into the OleDb database at Fr_home.var.Db_Conn as a db_anagrafiche
    ''' record with Tipologia CRS. Columns 0 to 17 and 24 to 28 are copied and the login fields are
    ''' blanked. The tariff, subscription and security values come from class_crs. A nonzero
    ''' subscription is then registered through a Fr_Rec_Abbonamenti_Rinnova form that is never
    ''' displayed. Returns True once at least one row is handled.
    ''' </summary>
    Public Function anagrafica_find(ByVal sql As String) As Boolean
        Dim cl_crs As New class_crs
        Dim tariffa As Integer
        Dim abbonamento As Integer
        Dim sicurezza As Integer
        Dim idAna As Integer
        anagrafica_find = False
        mycm.Connection = cn
        mycm.CommandText = sql
        myrd = mycm.ExecuteReader()
        While myrd.Read
            Dim c As New System.Data.OleDb.OleDbConnection(Me.Fr_home.var.Db_Conn)
            c.Open()
            Dim DB_anagrafiche As New db_anagrafiche
            abbonamento = cl_crs.abbonamento_associata(True, Me.Fr_home)
            tariffa = cl_crs.tariffa_associata(True, Me.Fr_home)
            sicurezza = cl_crs.sicurezza_associata(True, Me.Fr_home)
            DB_anagrafiche.Nome = myrd.Item(0)
            DB_anagrafiche.Cognome = myrd.Item(1)
            DB_anagrafiche.Sesso = myrd.Item(2)
            DB_anagrafiche.Nato_Citta = myrd.Item(3)
            DB_anagrafiche.Nato_Data = myrd.Item(4)
            DB_anagrafiche.Nazionalita = myrd.Item(5)
            DB_anagrafiche.Res_Indirizzo = myrd.Item(6)
            DB_anagrafiche.Res_Cap = myrd.Item(7)
            DB_anagrafiche.Res_Citta = myrd.Item(8)
            DB_anagrafiche.Res_Prov = myrd.Item(9)
            DB_anagrafiche.Res_Nazione = myrd.Item(10)
            DB_anagrafiche.Res_Tel = myrd.Item(11)
            DB_anagrafiche.Res_Mail = myrd.Item(12)
            DB_anagrafiche.Doc_Desc = myrd.Item(13)
            DB_anagrafiche.Doc_Num = myrd.Item(14)
            DB_anagrafiche.Doc_Rilasc_il = myrd.Item(15)
            DB_anagrafiche.Doc_Rilasc_Da = myrd.Item(16)
            DB_anagrafiche.Doc_Scadenza = myrd.Item(17)
            DB_anagrafiche.Login_Uid = ""
            DB_anagrafiche.Login_Pwd = ""
            DB_anagrafiche.Login_Scadenza = ""
            DB_anagrafiche.Tariffa = tariffa
            DB_anagrafiche.Abbonamento = abbonamento
            DB_anagrafiche.Sicurezza = sicurezza
            DB_anagrafiche.Extra = myrd.Item(24)
            DB_anagrafiche.Annotazioni = myrd.Item(25)
            DB_anagrafiche.LastAgg = myrd.Item(26)
            DB_anagrafiche.Tipologia = "CRS"
            DB_anagrafiche.OnOff = CInt(myrd.Item(27))
            DB_anagrafiche.Crs_numero = myrd.Item(28)
            DB_anagrafiche.Rec_Add(Me.Fr_home.var.Db_Conn, False, c)
            ' The Id used for the renewal comes from this lookup by card number, with single
            ' quotes doubled. If several records share that number, the first one Rec_FindFirst
            ' returns is used.
            DB_anagrafiche.Rec_FindFirst(Me.Fr_home.var.Db_Conn, "WHERE Crs_numero='" & Replace(CStr(myrd.Item(28)), "'", "''") & "'", c)
            idAna = DB_anagrafiche.Id
            c.Close()
            If abbonamento <> 0 Then
                Dim fr_abbrinnova As New Fr_Rec_Abbonamenti_Rinnova
                fr_abbrinnova.FrHome = Me.Fr_home
                fr_abbrinnova.idRec = 0
                fr_abbrinnova.idAna = idAna
                fr_abbrinnova.idAbb = abbonamento
                fr_abbrinnova.Carica_Record()
                fr_abbrinnova.Registra()
            End If
            anagrafica_find = True
        End While
        myrd.Close()
        Return anagrafica_find
    End Function

    ''' <summary>
    ''' Fills the public person fields from the rows of sql, keeping the last row: column 0 is the
    ''' surname and column 1 the first name. cognome is not emptied beforehand, so with no rows it
    ''' keeps its earlier value.
    ''' </summary>
    Public Function anagrafica(ByVal sql As String)
        Dim valore
        mycm.Connection = cn
        mycm.CommandText = sql
        myrd = mycm.ExecuteReader()
        Me.res_tel = ""
        Me.nato_citta = ""
        Me.nato_data = ""
        Me.nome = ""
        Me.documento = ""
        While myrd.Read
            res_tel = myrd.Item(12)
            nato_citta = myrd.Item(13)
            nato_data = myrd.Item(14)
            nome = myrd.Item(1)
            cognome = myrd.Item(0)
            ' Column 9 is read as a date string in year, month, day order. Characters 7–8, 5–6 and
            ' 1–4 give day/month/year, so 20190315 becomes 15/03/2019. When it is empty, documento
            ' becomes an SMS activation note containing the phone.
            If Len(myrd.Item(9)) >= 1 Then
                documento = myrd.Item(7) & " num." & myrd.Item(8) & " - rilasciato da " & myrd.Item(10) & " il " & Mid$(myrd.Item(9), 7, 2) & "/" & Mid$(myrd.Item(9), 5, 2) & "/" & Mid$(myrd.Item(9), 1, 4)
            Else
                documento = "Attivazione sms " & res_tel
            End If
        End While
        myrd.Close()
        Return valore
    End Function

    ''' <summary>
    ''' Reads ccat_id for the NAS in Fr_home.var.nome_nas, then the password of that cat_id in
    ''' gestionale.catene, and compares it with pwd by plain string equality. A missing ccat_id row
    ''' leaves cat_id Nothing, which VB treats as equal to "", so False is returned. Any exception
    ''' also yields False.
    ''' </summary>
    Public Function login_pwd(ByVal pwd As String) As Boolean
        Try
            Dim cat_id As String
            Dim cat_pwd As String
            sql = "SELECT ccat_id FROM gestionale.catene_nas WHERE cnas_id=?cnas_id;"
            mycm.Connection = cn
            mycm.CommandText = sql
            mycm.Parameters.Clear()
            mycm.Parameters.Add(New MySqlParameter("?cnas_id", Me.Fr_home.var.nome_nas))
            mycm.ExecuteNonQuery()
            myrd = mycm.ExecuteReader()
            While myrd.Read
                cat_id = myrd.Item(0)
            End While
            myrd.Close()
            mycm.Parameters.Clear()
            If cat_id = "" Then
                Return False
            End If
            sql = "SELECT password FROM gestionale.catene WHERE cat_id=?cat_id;"
            mycm.Connection = cn
            mycm.CommandText = sql
            mycm.Parameters.Add(New MySqlParameter("?cat_id", cat_id))
            mycm.ExecuteNonQuery()
            myrd = mycm.ExecuteReader()
            While myrd.Read
                cat_pwd = myrd.Item(0)
            End While
            myrd.Close()
            mycm.Parameters.Clear()
            If cat_pwd = pwd Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    'variabili conduttura
    Public cond_host As String = "192.168.1.100"

    Public cond_conn_string As String = ""

    ''' <summary>
    ''' Opens the same shared cn as apri, but from cond_conn_string, which must be set first. Unlike
    ''' apri, it shows the exception message in a message box before returning False.
    ''' </summary>
    Public Function cond_apri() As Boolean
        Try
            cn.ConnectionString = Me.cond_conn_string
            cn.Open()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
            Return False
        End Try
    End Function

    Public Function cond_chiudi() As Boolean
        Try
            cn.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
