''' <summary>
''' Defines and maintains the Jet database schema the program uses, and supplies a few record
''' helpers. Each table's name and field descriptors come from the db_* record classes through
''' parallel lists, and Struttura turns the descriptors into SQL column definitions. Each
''' Test_Tabelle_OleDb_* routine opens one connection, creates any table it cannot read, then adds
''' any column missing from it. The database file must already exist, which Test_Database_OleDb
''' ensures, before a connection string from ConnectionString_OleDb is opened. Storico builds a
''' tagged history string, and Record_Base seeds default rows into tables that already exist.
''' </summary>
Public Class Funz_Db

    Private ogg_sql As SqlClient.SqlConnection = Nothing

#Region "Database"
    'Function che restituisce Arraylist conensete numdi e elenco dei nomi delle tabelle
    Public Shared Function Elenco_Nomi() As ArrayList
        ' Order matters: position i here must name the table whose descriptors sit at position i
        ' in Elenco_Campi, because the Test_Tabelle routines pair the two lists by index. A table
        ' added to one list must be added at the same position in the other.
        Dim Arr As New ArrayList
        Arr.Add(db_abbonamenti.dbNome)
        Arr.Add(db_anagrafiche.dbNome)
        Arr.Add(db_aspetto.dbNome)
        Arr.Add(db_happyhour.dbNome)
        Arr.Add(db_img.dbNome)
        Arr.Add(db_messaggi.dbNome)
        Arr.Add(db_mov.dbNome)
        Arr.Add(db_option.dbNome)
        Arr.Add(db_postazioni.dbNome)
        Arr.Add(db_prepagate.dbNome)
        Arr.Add(db_prepagate_vendita.dbNome)
        Arr.Add(db_programmi.dbNome)
        Arr.Add(db_servizi.dbNome)
        Arr.Add(db_sicurezza.dbNome)
        Arr.Add(db_smartcard.dbNome)
        Arr.Add(db_stampanti.dbNome)
        Arr.Add(db_tariffe.dbNome)
        Arr.Add(db_tariffe_prepagate.dbNome)
        Arr.Add(db_user.dbNome)
        Arr.Add(db_wallet_garden.dbNome)
        Arr.Add(db_scommesse.dbNome)
        Arr.Add(db_postazioni_wifi.dbNome)
        Arr.Add(db_gruppi.dbNome)
        Arr.Add(db_stampe.dbNome)
        Arr.Add(db_postazioni_stampe.dbNome)
        Arr.Add(db_tempo_esteso.dbNome)
        Arr.Add(db_flash_gruppi.dbNome)
        Return Arr
    End Function

    'Function che restituisce arraylist con array di campi
    Public Shared Function Elenco_Campi() As ArrayList
        ' Each entry is one table's full descriptor list, with the type prefix kept by
        ' dbCampi(True), in the same order as Elenco_Nomi. Struttura needs the prefixes to choose
        ' SQL types.
        Dim Arr As New ArrayList
        Arr.Add(db_abbonamenti.dbCampi(True))
        Arr.Add(db_anagrafiche.dbCampi(True))
        Arr.Add(db_aspetto.dbCampi(True))
        Arr.Add(db_happyhour.dbCampi(True))
        Arr.Add(db_img.dbCampi(True))
        Arr.Add(db_messaggi.dbCampi(True))
        Arr.Add(db_mov.dbCampi(True))
        Arr.Add(db_option.dbCampi(True))
        Arr.Add(db_postazioni.dbCampi(True))
        Arr.Add(db_prepagate.dbCampi(True))
        Arr.Add(db_prepagate_vendita.dbCampi(True))
        Arr.Add(db_programmi.dbCampi(True))
        Arr.Add(db_servizi.dbCampi(True))
        Arr.Add(db_sicurezza.dbCampi(True))
        Arr.Add(db_smartcard.dbCampi(True))
        Arr.Add(db_stampanti.dbCampi(True))
        Arr.Add(db_tariffe.dbCampi(True))
        Arr.Add(db_tariffe_prepagate.dbCampi(True))
        Arr.Add(db_user.dbCampi(True))
        Arr.Add(db_wallet_garden.dbCampi(True))
        Arr.Add(db_scommesse.dbCampi(True))
        Arr.Add(db_postazioni_wifi.dbCampi(True))
        Arr.Add(db_gruppi.dbCampi(True))
        Arr.Add(db_stampe.dbCampi(True))
        Arr.Add(db_postazioni_stampe.dbCampi(True))
        Arr.Add(db_tempo_esteso.dbCampi(True))
        Arr.Add(db_flash_gruppi.dbCampi(True))
        Return Arr
    End Function


    ''' <summary>
    ''' These are single-table name and descriptor pairs for the secondary databases, used by
    ''' Test_Tabelle_OleDb_Archivio, _Hsp and _Stp. The two lists of each pair must stay the same
    ''' length and order.
    ''' </summary>
    Public Shared Function Elenco_Nomi_Arc() As ArrayList
        Dim Arr As New ArrayList
        Arr.Add(db_mov.dbNome)
        Return Arr
    End Function

    Public Shared Function Elenco_Campi_Arc() As ArrayList
        Dim Arr As New ArrayList
        Arr.Add(db_mov.dbCampi(True))
        Return Arr
    End Function


    Public Shared Function Elenco_Nomi_Hsp() As ArrayList
        Dim Arr As New ArrayList
        Arr.Add(db_registro.dbNome)
        Return Arr
    End Function

    Public Shared Function Elenco_Campi_Hsp() As ArrayList
        Dim Arr As New ArrayList
        Arr.Add(db_registro.dbCampi(True))
        Return Arr
    End Function

    ''' <summary>
    ''' db_stampe is also in the main list, so its table is created in whichever database either
    ''' Principale or Stp is run against.
    ''' </summary>
    Public Shared Function Elenco_Nomi_Stp() As ArrayList
        Dim Arr As New ArrayList
        Arr.Add(db_stampe.dbNome)
        Return Arr
    End Function

    Public Shared Function Elenco_Campi_Stp() As ArrayList
        Dim Arr As New ArrayList
        Arr.Add(db_stampe.dbCampi(True))
        Return Arr
    End Function

    ''' <summary>
    ''' Builds the column list for CREATE TABLE from descriptors laid out as a two-letter type code
    ''' in characters 1-2, a length in characters 5-7 and the column name from character 9 on. For
    ''' example, "nva 250 indirizzo_web" gives "indirizzo_web NVARCHAR(250) NULL" and "id      id"
    ''' gives "id INT IDENTITY(1, 1) NOT NULL". Definitions are joined with ", ", and
    ''' Tabella_Oledb_CheckCampi relies on that to cut one definition back out.
    ''' </summary>
    Public Shared Function Struttura(ByVal campi As ArrayList) As String
        Dim strst As New Text.StringBuilder("", 1000)
        Dim tpo As String
        For i As Integer = 0 To campi.Count - 1
            If i > 0 Then
                strst.Append(", ")
            End If
            ' Only the first two characters pick the SQL type, so "si" and "re" both map to REAL.
            tpo = Mid(campi(i), 1, 2)
            If tpo = "id" Then
                strst.Append(Mid(campi(i), 9) & " INT IDENTITY(1, 1) NOT NULL")
            ElseIf tpo = "in" Then
                strst.Append(Mid(campi(i), 9) & " INT NULL")
            ElseIf tpo = "fl" Then
                strst.Append(Mid(campi(i), 9) & " FLOAT NULL")
            ElseIf tpo = "si" Or tpo = "re" Then
                strst.Append(Mid(campi(i), 9) & " REAL NULL")
            ElseIf tpo = "nv" Then
                ' The length is read from characters 5-7 and converted with CDbl, so " 50" and
                ' "250" both work, but a non-numeric value there makes CDbl throw.
                strst.Append(Mid(campi(i), 9) & " NVARCHAR(" & 0 + CDbl(Mid(campi(i), 5, 3)) & ") NULL")
            ElseIf tpo = "nt" Then
                strst.Append(Mid(campi(i), 9) & " NTEXT NULL")
            End If
        Next
        Return strst.ToString
    End Function
#End Region

#Region "Connessione OleDb"
    ''' <summary>
    ''' An empty dbpath falls back to the application's startup folder. The password clause is added
    ''' only when pwd compares greater than the empty string, and VB string comparison treats
    ''' Nothing as empty too.
    ''' </summary>
    Public Shared Function ConnectionString_OleDb(ByVal dbpath As String, ByVal dbname As String, ByVal pwd As String) As String
        If dbpath = "" Then dbpath = Application.StartupPath

        If pwd > "" Then
            Return "Provider=Microsoft.Jet.OLEDB.4.0; Jet OLEDB:Database Password='" & pwd & "'; Data Source=" & dbpath & "\" & dbname
        Else
            Return "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & dbpath & "\" & dbname
        End If

    End Function

    Public Shared Function Test_Database_OleDb(ByVal path As String, ByVal nomedb As String, ByVal pwd As String) As Boolean
        ' Creates an empty database file with ADOX when none exists at path\nomedb, setting pwd as
        ' its password. Unlike ConnectionString_OleDb, it does not default an empty path. Both
        ' branches return True, so a failure surfaces only as an exception from Create.
        If System.IO.File.Exists(path & "\" & nomedb) = False Then
            Dim cat As ADOX.Catalog = New ADOX.CatalogClass
            cat.Create("Provider=Microsoft.Jet.OLEDB.4.0; Jet OLEDB:Database Password='" & pwd & "';Data Source=" & path & "\" & nomedb & ";Jet OLEDB:Engine Type=5")
            ' Releases the connection that Create left open on the new file.
            cat.ActiveConnection.Close()
            cat = Nothing
            Return True
        Else
            Return True
        End If
    End Function


    ''' <summary>
    ''' Brings the main database up to the schema from Elenco_Nomi and Elenco_Campi over one
    ''' connection, which Finally closes even when a create or alter throws. An exception from
    ''' Tabella_OleDb_Crea or Tabella_Oledb_CheckCampi ends the loop and propagates, so later tables
    ''' are left unchecked.
    ''' </summary>
    Public Shared Sub Test_Tabelle_OleDb_Principale(ByVal conn As String)
        Dim ogg_ole As System.Data.OleDb.OleDbConnection
        Dim Arr_nomi, arr As ArrayList
        Dim str_struttura As String
        Dim dataadapter As System.Data.OleDb.OleDbDataAdapter
        Dim dataset As System.Data.DataSet
        Dim commandbuilder As Data.OleDb.OleDbCommandBuilder

        Arr_nomi = Elenco_Nomi()
        arr = Elenco_Campi()

        ogg_ole = New OleDb.OleDbConnection(conn)
        ogg_ole.Open()
        Try
        'passo su tutte le tabelle
        For i As Integer = 0 To Arr_nomi.Count - 1
            str_struttura = Struttura(arr(i))
            Try
                'lo provo lo strumento...
                dataadapter = New OleDb.OleDbDataAdapter("SELECT * FROM " & Arr_nomi(i), ogg_ole)
                commandbuilder = New OleDb.OleDbCommandBuilder(dataadapter)
                dataset = New DataSet
                dataadapter.Fill(dataset)

                'se gli strumenti non sono nel database
                If dataset.Tables.Count = 0 Then
                    Tabella_OleDb_Crea(Arr_nomi(i), str_struttura, ogg_ole)
                End If
            Catch ex As Exception
                ' Any exception from the read, whatever its cause, is taken to mean the table is
                ' missing.
                Tabella_OleDb_Crea(Arr_nomi(i), str_struttura, ogg_ole)
            End Try

            ' This runs for every table after the create step. A freshly created table already has
            ' all its columns, while an older table gains any columns added to its descriptors
            ' since. It reads the table with SELECT *, so the table must exist by this point.
            Tabella_Oledb_CheckCampi(Arr_nomi(i), str_struttura, arr(i), ogg_ole)
        Next
        Finally
            ogg_ole.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as Test_Tabelle_OleDb_Principale, applied to the single table from
    ''' Elenco_Nomi_Arc and Elenco_Campi_Arc.
    ''' </summary>
    Public Shared Sub Test_Tabelle_OleDb_Archivio(ByVal conn As String)
        Dim ogg_ole As System.Data.OleDb.OleDbConnection
        Dim Arr_nomi, arr As ArrayList
        Dim str_struttura As String
        Dim dataadapter As System.Data.OleDb.OleDbDataAdapter
        Dim dataset As System.Data.DataSet
        Dim commandbuilder As Data.OleDb.OleDbCommandBuilder

        Arr_nomi = Elenco_Nomi_Arc()
        arr = Elenco_Campi_Arc()

        ogg_ole = New OleDb.OleDbConnection(conn)
        ogg_ole.Open()
        Try
        'passo su tutte le tabelle
        For i As Integer = 0 To Arr_nomi.Count - 1
            str_struttura = Struttura(arr(i))
            Try
                'lo provo lo strumento...
                dataadapter = New OleDb.OleDbDataAdapter("SELECT * FROM " & Arr_nomi(i), ogg_ole)
                commandbuilder = New OleDb.OleDbCommandBuilder(dataadapter)
                dataset = New DataSet
                dataadapter.Fill(dataset)

                'se gli strumenti non sono nel database
                If dataset.Tables.Count = 0 Then
                    Tabella_OleDb_Crea(Arr_nomi(i), str_struttura, ogg_ole)
                End If
            Catch ex As Exception
                Tabella_OleDb_Crea(Arr_nomi(i), str_struttura, ogg_ole)
            End Try

            Tabella_Oledb_CheckCampi(Arr_nomi(i), str_struttura, arr(i), ogg_ole)
        Next
        Finally
            ogg_ole.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as Test_Tabelle_OleDb_Principale, applied to the single table from
    ''' Elenco_Nomi_Hsp and Elenco_Campi_Hsp.
    ''' </summary>
    Public Shared Sub Test_Tabelle_OleDb_Hsp(ByVal conn As String)
        Dim ogg_ole As System.Data.OleDb.OleDbConnection
        Dim Arr_nomi, arr As ArrayList
        Dim str_struttura As String
        Dim dataadapter As System.Data.OleDb.OleDbDataAdapter
        Dim dataset As System.Data.DataSet
        Dim commandbuilder As Data.OleDb.OleDbCommandBuilder

        Arr_nomi = Elenco_Nomi_Hsp()
        arr = Elenco_Campi_Hsp()

        ogg_ole = New OleDb.OleDbConnection(conn)
        ogg_ole.Open()
        Try
        'passo su tutte le tabelle
        For i As Integer = 0 To Arr_nomi.Count - 1
            str_struttura = Struttura(arr(i))
            Try
                'lo provo lo strumento...
                dataadapter = New OleDb.OleDbDataAdapter("SELECT * FROM " & Arr_nomi(i), ogg_ole)
                commandbuilder = New OleDb.OleDbCommandBuilder(dataadapter)
                dataset = New DataSet
                dataadapter.Fill(dataset)

                'se gli strumenti non sono nel database
                If dataset.Tables.Count = 0 Then
                    Tabella_OleDb_Crea(Arr_nomi(i), str_struttura, ogg_ole)
                End If
            Catch ex As Exception
                Tabella_OleDb_Crea(Arr_nomi(i), str_struttura, ogg_ole)
            End Try

            Tabella_Oledb_CheckCampi(Arr_nomi(i), str_struttura, arr(i), ogg_ole)
        Next
        Finally
            ogg_ole.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as Test_Tabelle_OleDb_Principale, applied to the single table from
    ''' Elenco_Nomi_Stp and Elenco_Campi_Stp.
    ''' </summary>
    Public Shared Sub Test_Tabelle_OleDb_Stp(ByVal conn As String)
        Dim ogg_ole As System.Data.OleDb.OleDbConnection
        Dim Arr_nomi, arr As ArrayList
        Dim str_struttura As String
        Dim dataadapter As System.Data.OleDb.OleDbDataAdapter
        Dim dataset As System.Data.DataSet
        Dim commandbuilder As Data.OleDb.OleDbCommandBuilder

        Arr_nomi = Elenco_Nomi_Stp()
        arr = Elenco_Campi_Stp()

        ogg_ole = New OleDb.OleDbConnection(conn)
        ogg_ole.Open()
        Try
        'passo su tutte le tabelle
        For i As Integer = 0 To Arr_nomi.Count - 1
            str_struttura = Struttura(arr(i))
            Try
                'lo provo lo strumento...
                dataadapter = New OleDb.OleDbDataAdapter("SELECT * FROM " & Arr_nomi(i), ogg_ole)
                commandbuilder = New OleDb.OleDbCommandBuilder(dataadapter)
                dataset = New DataSet
                dataadapter.Fill(dataset)

                'se gli strumenti non sono nel database
                If dataset.Tables.Count = 0 Then
                    Tabella_OleDb_Crea(Arr_nomi(i), str_struttura, ogg_ole)
                End If
            Catch ex As Exception
                Tabella_OleDb_Crea(Arr_nomi(i), str_struttura, ogg_ole)
            End Try

            Tabella_Oledb_CheckCampi(Arr_nomi(i), str_struttura, arr(i), ogg_ole)
        Next
        Finally
            ogg_ole.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Creates the table, then adds a primary key named id_ plus the table name on column id, for
    ''' example id_db_wallet_garden. Every descriptor list therefore needs a column called id, and
    ''' calling this for a table that already exists throws at CREATE TABLE.
    ''' </summary>
    Private Shared Sub Tabella_OleDb_Crea(ByVal tabella As String, ByVal str_struttura As String, ByVal ogg_mdb As OleDb.OleDbConnection)
        Dim ogg_sql As OleDb.OleDbCommand
        'creo la tabella
        ogg_sql = New OleDb.OleDbCommand("CREATE TABLE " & tabella & " (" & str_struttura & ")", ogg_mdb)
        ogg_sql.ExecuteNonQuery()
        ogg_sql = New OleDb.OleDbCommand("ALTER TABLE " & tabella & " ADD CONSTRAINT id_" & tabella & " PRIMARY KEY (id)", ogg_mdb)
        ogg_sql.ExecuteNonQuery()
    End Sub


    ''' <summary>
    ''' Only adds columns that are named in the descriptors but absent from the table. Existing
    ''' columns are never altered or dropped, so a changed type or length in a descriptor is not
    ''' applied to an existing table.
    ''' </summary>
    Private Shared Sub Tabella_Oledb_CheckCampi(ByVal tabella As String, ByVal str_struttura As String, ByVal campi As ArrayList, ByVal ogg_mdb As OleDb.OleDbConnection)
        Dim ogg_sql As OleDb.OleDbCommand
        Dim variato As Boolean
        Dim campo As String

        Dim dataadapter As New OleDb.OleDbDataAdapter("SELECT * FROM " & tabella, ogg_mdb)
        Dim commandbuilder As Data.OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(dataadapter)
        Dim dataset As New DataSet
        ' Fill loads the table's rows as well as its schema, but only the column list of Tables(0)
        ' is used.
        dataadapter.Fill(dataset)

        'prosegue fino a che le query possono avere successo 
        For cont_c As Integer = 0 To campi.Count - 1
            variato = False
            'passa tutta le tabella fino a che trova campo
            For cont_f As Integer = 0 To dataset.Tables(0).Columns.Count - 1
                'confronta minuscolo
                If LCase(dataset.Tables(0).Columns(cont_f).Caption).ToString = LCase(Mid(campi(cont_c), 9)) Then
                    variato = True
                    Exit For
                End If
            Next
            'controlla
            'se campo non esiste lo crea...
            If variato = False Then
                ' Cuts the missing column's definition out of str_struttura, from where its name
                ' first appears (case-insensitive) up to the next comma, or to the end for the
                ' last definition. For a missing descrizione_web in the db_wallet_garden
                ' structure, this yields "descrizione_web NVARCHAR(250) NULL".
                campo = Mid(str_struttura, InStr(str_struttura, LCase(Mid(campi(cont_c), 9)), CompareMethod.Text))
                If InStr(campo, ",", CompareMethod.Text) > 0 Then campo = Mid(campo, 1, InStr(campo, ",", CompareMethod.Text) - 1)
                ogg_sql = New OleDb.OleDbCommand("ALTER TABLE " & tabella & " ADD " & campo, ogg_mdb)
                ogg_sql.ExecuteNonQuery()
            End If
        Next cont_c
    End Sub

#End Region

#Region "Gestione Record e Tabelle"


    ''' <summary>
    ''' Opens and returns an OleDbConnection typed as Object. The caller owns it and must close it,
    ''' and a failure to open throws from Open.
    ''' </summary>
    Public Shared Function Apri_Connessione(ByVal conn As String) As Object
        Dim ogg_ole As OleDb.OleDbConnection = Nothing
        ogg_ole = New OleDb.OleDbConnection(conn)
        ogg_ole.Open()
        Return ogg_ole
    End Function


#End Region

    ''' <summary>
    ''' Operation codes for Storico. Every value is a single digit, which the first-digit step in
    ''' Storico needs in order to leave it unchanged.
    ''' </summary>
    Enum EnumStorico
        Aggiungi = 1
        Modifica = 2
        Elimina = 3
        Importato = 4
    End Enum

    ''' <summary>
    ''' Prefixes txt with a 16-character header and truncates the result to 240 characters. The
    ''' header is an operation letter (A, M, D, I, or ? for anything else), the current time as
    ''' yyMMddHHmmss, and the user id padded to three digits. For example, Modifica with idutente 7
    ''' gives "M", twelve time digits, "007", then txt, so only the first 224 characters of txt
    ''' survive. Ids above 999 widen the header, because "000" only sets a minimum width.
    ''' </summary>
    Public Shared Function Storico(ByVal txt As String, ByVal codice As EnumStorico, ByVal idutente As Integer) As String
        ' Keeps only the first digit of the numeric code, so 1-4 pass through unchanged, while a
        ' value such as 12 would be read as 1 (Aggiungi).
        codice = Mid(CInt(codice), 1, 1)
        Dim sss As String
        Select Case codice
            Case EnumStorico.Aggiungi
                sss = "A"
            Case EnumStorico.Modifica
                sss = "M"
            Case EnumStorico.Elimina
                sss = "D"
            Case EnumStorico.Importato
                sss = "I"
            Case Else
                sss = "?"
        End Select
        sss &= Format(Now, "yyMMddHHmmss")
        sss &= Format(idutente, "000")
        txt = sss & txt
        If Len(txt) > 240 Then
            txt = Mid(txt, 1, 240)
        End If

        Return txt
    End Function

    ''' <summary>
    ''' Seeds default rows: an option row titled versione, and prepaid tariff rows with valore 300,
    ''' 500, 1000 and -1, each with Tariffa 1.0 and OnOff 1. Each insert runs only when
    ''' sub_db.Rec_Num returns 0 for its filter, so repeated calls add no duplicates. The db_option
    ''' and db_tariffe_prepagate tables must already exist.
    ''' </summary>
    Public Shared Sub Record_Base(ByVal conn As String)
        If sub_db.Rec_Num(conn, "db_option", "WHERE titolo = 'versione'", Nothing) = 0 Then
            Dim db_option As New db_option
            db_option.Titolo = "versione"
            db_option.Valore = "v2006.1"
            db_option.Rec_Add(conn, False, Nothing)
        End If
        If sub_db.Rec_Num(conn, "db_tariffe_prepagate", "WHERE valore = 300", Nothing) = 0 Then
            Dim db_tariffe_prepagate As New db_tariffe_prepagate
            db_tariffe_prepagate = New db_tariffe_prepagate
            db_tariffe_prepagate.Valore = 300
            db_tariffe_prepagate.Tariffa = 1.0
            db_tariffe_prepagate.OnOff = 1

            db_tariffe_prepagate.Rec_Add(conn, False, Nothing)
        End If
        If sub_db.Rec_Num(conn, "db_tariffe_prepagate", "WHERE valore = 500", Nothing) = 0 Then
            Dim db_tariffe_prepagate As New db_tariffe_prepagate
            db_tariffe_prepagate = New db_tariffe_prepagate
            db_tariffe_prepagate.Valore = 500
            db_tariffe_prepagate.Tariffa = 1.0
            db_tariffe_prepagate.OnOff = 1

            db_tariffe_prepagate.Rec_Add(conn, False, Nothing)
        End If
        If sub_db.Rec_Num(conn, "db_tariffe_prepagate", "WHERE valore = 1000", Nothing) = 0 Then
            Dim db_tariffe_prepagate As New db_tariffe_prepagate
            db_tariffe_prepagate = New db_tariffe_prepagate
            db_tariffe_prepagate.Valore = 1000
            db_tariffe_prepagate.Tariffa = 1.0
            db_tariffe_prepagate.OnOff = 1

            db_tariffe_prepagate.Rec_Add(conn, False, Nothing)
        End If
        If sub_db.Rec_Num(conn, "db_tariffe_prepagate", "WHERE valore = -1", Nothing) = 0 Then
            Dim db_tariffe_prepagate As New db_tariffe_prepagate
            db_tariffe_prepagate = New db_tariffe_prepagate
            db_tariffe_prepagate.Valore = -1
            db_tariffe_prepagate.Tariffa = 1.0
            db_tariffe_prepagate.OnOff = 1

            db_tariffe_prepagate.Rec_Add(conn, False, Nothing)
        End If
    End Sub

End Class
