Imports System.IO
Imports System.Windows.Forms
Imports Xunit
Imports VelriTec

''' <summary>The database jobs of the start, the records, the options backup, compaction and the
''' import of an old database, on the Jet stand-in in a temporary folder.</summary>
Public Class DatabaseTests

    ''' <summary>
    ''' Calls an instance method by name, public or not, so tests can reach a form's private start
    ''' steps and click handlers. An unknown name makes GetMethod return Nothing and the call fail
    ''' with a NullReferenceException; an exception inside the method arrives wrapped in a
    ''' TargetInvocationException.
    ''' </summary>
    Private Shared Function Chiama(ByVal o As Object, ByVal nome As String, ParamArray args() As Object) As Object
        Return o.GetType().GetMethod(nome, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(o, args)
    End Function

    ''' <summary>
    ''' The splash form is only built, never shown, so each test calls just the start jobs it checks
    ''' and then reads their results through this home's connection strings.
    ''' </summary>
    Private Shared Function Splash(ByVal h As Fr_Home) As Fr_Splash
        Dim s As New Fr_Splash
        s.FrHome = h
        Return s
    End Function

    ''' <summary>Every table's CREATE statement and row count, to compare two states of a file.</summary>
    Private Shared Function Schema(ByVal conn As String) As String
        ' sqlite_master lists every table and index with the statement that made it; ordering by
        ' name makes two snapshots of an unchanged file equal.
        Dim ds As New DataSet
        sub_db.Ricerca(conn, ds, "SELECT name, sql FROM sqlite_master ORDER BY name", Nothing)
        Dim s As String = ""
        For Each r As DataRow In ds.Tables(0).Rows
            ' Only names matching db_* get a row count after the semicolon, e.g. the CREATE
            ' statement, ';' and 4 for db_tariffe_prepagate; other entries end with an empty
            ' count.
            s &= r("sql") & ";" & If(r("name") Like "db_*", sub_db.Rec_Num(conn, r("name"), ""), "") & vbLf
        Next
        Return s
    End Function

    ''' <summary>Runs statements through sub_db.Ricerca, as the forms send their DELETE * FROM.</summary>
    Private Shared Sub Esegui(ByVal conn As String, ByVal ParamArray sql() As String)
        ' Each statement runs on its own throw-away DataSet, in the order given, so a DROP can
        ' come before the CREATE and INSERT that rebuild a table.
        For Each s As String In sql
            sub_db.Ricerca(conn, New DataSet, s, Nothing)
        Next
    End Sub

    <Fact>
    Public Sub Start_check_creates_the_four_files_with_all_tables_once()
        ' A fresh folder named by a GUID, so the start check finds no files and must create all
        ' four.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "velritec-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim h As New Fr_Home
        h.var.Db_Path = dir
        h.var.Db_Conn = Funz_Db.ConnectionString_OleDb(dir, "db_velritec.mdb", "")
        h.var.Db_Arc_Conn = Funz_Db.ConnectionString_OleDb(dir, "db_velritec_arc.mdb", "")
        h.var.Db_hotSpot = Funz_Db.ConnectionString_OleDb(dir, "db_hotspot.mdb", "")
        h.var.Db_Stampe = Funz_Db.ConnectionString_OleDb(dir, "db_stampe.mdb", "")
        Dim s As Fr_Splash = Splash(h)
        ' Tables are checked before base records are written; the four rates asserted below rest
        ' on the second call.
        Chiama(s, "load_Db_Test")
        Chiama(s, "load_Db_RecordBase")

        ' The lists run in parallel: campi(i) is the field list of table nomi(i).
        Dim nomi As ArrayList = Funz_Db.Elenco_Nomi(), campi As ArrayList = Funz_Db.Elenco_Campi()
        For i As Integer = 0 To nomi.Count - 1
            Dim ds As New DataSet
            sub_db.Ricerca(h.var.Db_Conn, ds, "SELECT * FROM " & nomi(i), Nothing)
            For Each c As String In campi(i)
                ' Each field entry starts with an eight-character type column, so Mid(c, 9) leaves
                ' the name: "int     n" gives "n".
                Assert.True(ds.Tables(0).Columns.Contains(Mid(c, 9)), nomi(i) & "." & Mid(c, 9))
            Next
        Next
        Assert.Equal(4, sub_db.Rec_Num(h.var.Db_Conn, "db_tariffe_prepagate", ""))
        ' One snapshot per file in the order main, archive, hotspot, prints; indexes 1 to 3 of
        ' prima are checked for the table each file must hold.
        Dim conns() As String = {h.var.Db_Conn, h.var.Db_Arc_Conn, h.var.Db_hotSpot, h.var.Db_Stampe}
        Dim prima() As String = Array.ConvertAll(conns, AddressOf Schema)
        Assert.Contains("CREATE TABLE db_mov (id INTEGER PRIMARY KEY", prima(1))
        Assert.Contains("CREATE TABLE db_registro", prima(2))
        Assert.Contains("CREATE TABLE db_stampe", prima(3))

        ' A second start leaves the four files as they are.
        Chiama(s, "load_Db_Test")
        Chiama(s, "load_Db_RecordBase")
        ' Whole snapshots are compared, so a table or column created twice, or base rows inserted
        ' again, would change a CREATE line or a count.
        Assert.Equal(prima, Array.ConvertAll(conns, AddressOf Schema))

        ' A table of an older version gets its missing columns, and keeps its rows.
        Esegui(h.var.Db_Conn, "DROP TABLE db_option", "CREATE TABLE db_option (id INT IDENTITY(1, 1) NOT NULL, titolo NVARCHAR(50) NULL)",
               "INSERT INTO db_option (titolo) VALUES ('vecchia')")
        Chiama(s, "load_Db_Test")
        ' The old table had no valore column, so its row reads NULL there: finding it by valore
        ' proves the column was added, and the title proves the row survived.
        Assert.Equal("vecchia", New db_option(h.var.Db_Conn, "WHERE valore IS NULL").Titolo)
    End Sub

    <Fact>
    Public Sub Start_moves_the_movements_to_the_archive()
        Dim h As Fr_Home = TestDb.NuovaHome()
        Dim ids As New List(Of Integer)
        ' Different addresses let each movement be found by pos_ip once archived.
        For Each ip As String In {"127.0.0.2", "127.0.0.3"}
            Dim m As New db_mov
            m.TipoMov = "web" : m.DataOraInizio = "202401011000" : m.Pos_Ip = ip : m.Valore = 150 : m.OnOff = 1
            ids.Add(m.Rec_Add(h.var.Db_Conn, True, Nothing))
        Next
        Chiama(Splash(h), "load_Db_Aggiorna")
        ' After the update step the main file holds no movements and the archive holds both.
        Assert.Equal(0, sub_db.Rec_Num(h.var.Db_Conn, "db_mov", ""))
        Assert.Equal(2, sub_db.Rec_Num(h.var.Db_Arc_Conn, "db_mov", ""))
        Dim a As New db_mov(h.var.Db_Arc_Conn, "WHERE pos_ip = '127.0.0.3'", Nothing)
        ' IdOld keeps the id the row had in the main file, here the second id Rec_Add returned.
        Assert.Equal(ids(1), a.IdOld)
        ' Fields are compared as strings so one array assertion covers text and number columns.
        Assert.Equal({"web", "202401011000", "150", "1"}, {a.TipoMov, a.DataOraInizio, CStr(a.Valore), CStr(a.OnOff)})
    End Sub

    <Fact>
    Public Sub Records_add_find_change_count_search_and_delete()
        Dim h As Fr_Home = TestDb.NuovaHome()
        Dim cn As String = h.var.Db_Conn
        Dim t As New db_tariffe_prepagate
        t.Valore = 250 : t.Tariffa = 3 : t.OnOff = 1
        ' The id comes back through SELECT @@IDENTITY, after the four base rates.
        Dim id As Integer = t.Rec_Add(cn, True, Nothing)
        ' The four base rates take ids 1 to 4, so the first added rate gets 5.
        Assert.Equal(5, id)
        ' Rec_Find sets the Integer fields by reflection, which needs Int32 values.
        t = New db_tariffe_prepagate(cn, id, Nothing)
        Assert.Equal({250, 3, 1}, {t.Valore, t.Tariffa, t.OnOff})
        t.Tariffa = 4
        t.Rec_Mod(cn, Nothing)
        Assert.Equal(4, New db_tariffe_prepagate(cn, "WHERE valore = 250", Nothing).Tariffa)
        ' Five rows have onoff = 1: the four base rates and the new one.
        Assert.Equal(5, sub_db.Rec_Num(cn, "db_tariffe_prepagate", "WHERE onoff = 1"))
        sub_db.Rec_Delete(cn, "db_tariffe_prepagate", id)
        ' Loading a deleted id finds no row and leaves Id at 0.
        Assert.Equal(0, New db_tariffe_prepagate(cn, id, Nothing).Id)

        ' Text compares and sorts without case, as in Jet.
        For Each titolo As String In {"beta", "Alfa", "GAMMA"}
            Dim o As New db_option
            o.Titolo = titolo
            o.Rec_Add(cn, False, Nothing)
        Next
        Assert.Equal(1, sub_db.Rec_Num(cn, "db_option", "WHERE titolo = 'ALFA'"))
        Dim ds As New DataSet
        ' The 'versione' row is left out so only the three titles added above are sorted.
        sub_db.Ricerca(cn, ds, "SELECT * FROM db_option WHERE titolo <> 'versione' ORDER BY titolo", Nothing)
        ' A binary order would give Alfa, GAMMA, beta, capitals sorting before lower case;
        ' case-free order puts beta second.
        Assert.Equal({"Alfa", "beta", "GAMMA"}, ds.Tables(0).Select().Select(Function(x) CStr(x("titolo"))))

        ' A reader left open does not lock another connection's writes.
        Dim conn As Object = Funz_Db.Apri_Connessione(cn)
        ' The command type is taken from the assembly of the connection's own type and created
        ' late-bound, since Apri_Connessione returns a plain Object.
        Dim cmd As Object = Activator.CreateInstance(conn.GetType().Assembly.GetType("System.Data.OleDb.OleDbCommand"), "SELECT * FROM db_option ORDER BY id", conn)
        Dim r As Object = cmd.ExecuteReader()
        ' The reader now stands on the first row and stays open through the writes below.
        Assert.True(r.Read())
        Esegui(cn, "DELETE * FROM db_option WHERE titolo = 'beta'", "UPDATE db_option SET valore = 'x'")
        ' 'gamma' finds the row stored as 'GAMMA', already carrying valore 'x'; adding it again
        ' makes a second row with the next identity, GAMMA being the last row inserted.
        Dim g As New db_option(cn, "WHERE titolo = 'gamma'")
        Assert.Equal(g.Id + 1, g.Rec_Add(cn, True, Nothing))
        ' The open reader still moves to its second row after another connection wrote.
        Assert.True(r.Read())
        r.Close()
        conn.Close()
        ' Four rows carry 'x': the 'versione' row, Alfa and GAMMA left after beta's delete, plus
        ' the copy of GAMMA added with 'x' already set.
        Assert.Equal(4, sub_db.Rec_Num(cn, "db_option", "WHERE valore = 'x'"))
        Assert.Equal(2, sub_db.Rec_Num(cn, "db_option", "WHERE titolo = 'gamma'"))
    End Sub

    <Fact>
    Public Sub Parameters_bind_by_position()
        Dim h As Fr_Home = TestDb.NuovaHome()
        For Each nc() As String In {New String() {"Mario", "Rossi"}, New String() {"Rossella", "Bianchi"}, New String() {"Marta", "Rossini"}}
            Dim a As New db_anagrafiche
            a.Nome = nc(0) : a.Cognome = nc(1) : a.OnOff = 1
            a.Rec_Add(h.var.Db_Conn, False, Nothing)
        Next
        Dim f As New Fr_Rec_Prepagate
        f.FrHome = h
        ' The filter texts differ in case from the stored names and are only their first letters.
        f.Controls.Find("T_Cognome", True)(0).Text = "ROSS"
        f.Controls.Find("T_Nome", True)(0).Text = "mar"
        f.Find_Filtro()
        f.Find_Popola()
        Dim li As ListView = f.Controls.Find("Li_Result", True)(0)
        ' The second entry matches neither field, but its first name begins with the surname text,
        ' so it would appear only if the two values reached each other's parameters.
        Assert.Equal({"Rossi Mario", "Rossini Marta"}, li.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
    End Sub

    <Fact>
    Public Sub Options_are_saved_to_the_shipped_db_landelia_and_restored_at_start()
        Dim file As String = Application.StartupPath & "/db_landelia.mdb"
        ' Removed first so load_Db_Landelia has to create the file, and again in Finally so no
        ' later run finds it.
        If IO.File.Exists(file) Then IO.File.Delete(file)
        Try
            Dim h As Fr_Home = TestDb.NuovaHome()
            Splash(h).load_Db_Landelia()
            ' The lookups of Fr_Rec_Clienti read these columns.
            Dim db As New db_landelia
            db.connessione_Apri()
            For Each sql As String In {"SELECT scomune,sprovincia FROM db_codLandeLia_01 WHERE sCodLandelia='h501'",
                                       "SELECT scomune,sprovincia FROM db_codLandeLia_02 WHERE sCodLandelia='x'",
                                       "SELECT campo3,campo4 FROM db_estero WHERE campo2='Z110'"}
                db.sql = sql
                ' Each lookup reads two columns and is expected to find a row.
                Assert.True(db.esegui_lettura(2))
            Next
            db.connessione_Chiudi()
            ' elenco_campi holds the values of the last lookup only, the two db_estero columns.
            Assert.Equal({"FRANCIA", "EE"}, db.elenco_campi.ToArray)

            sw_opz.SalvaInav(h, "printer", "Stampante d'ingresso")
            sw_opz.SalvaInav(h, "clienti_col", "1;2;3")
            Dim fo As New Fr_Option
            fo.FrHome = h
            fo.save_toFile()
            fo.save_toFile()

            Dim h2 As Fr_Home = TestDb.NuovaHome()
            ' A new home restores the options from the saved file into its own main file.
            Splash(h2).load_DB_option(0)
            Assert.Equal("Stampante d'ingresso", sw_opz.CaricaInav(h2, "printer", ""))
            Assert.Equal("1;2;3", sw_opz.CaricaInav(h2, "clienti_col", ""))
            ' Only saved options come back: 'scanner' was never saved, so no row for it appears.
            Assert.Equal(0, sub_db.Rec_Num(h2.var.Db_Conn, "db_option", "WHERE titolo = 'scanner'"))
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub Options_database_page_compacts_both_files_and_keeps_the_data()
        Dim h As Fr_Home = TestDb.NuovaHome()
        Dim m As New db_mov
        m.TipoMov = "web"
        m.Rec_Add(h.var.Db_Arc_Conn, False, Nothing)
        Dim fo As New Fr_Option
        fo.FrHome = h
        fo.OpzSrv03.FrOpz = fo
        ' Both handlers run with no sender, one per database file.
        Chiama(fo.OpzSrv03, "Btn_Db1_Click", Nothing, EventArgs.Empty)
        Chiama(fo.OpzSrv03, "Btn_Db2_Click", Nothing, EventArgs.Empty)
        ' The main file's four base rates and the archive's row id 1 must survive compaction.
        Assert.Equal(4, sub_db.Rec_Num(h.var.Db_Conn, "db_tariffe_prepagate", ""))
        Assert.Equal("web", New db_mov(h.var.Db_Arc_Conn, "WHERE id = 1", Nothing).TipoMov)
        ' No file matching *.bak* may be left in the data folder.
        Assert.Empty(IO.Directory.GetFiles(h.var.Db_Path, "*.bak*"))
        Assert.StartsWith("Dimensione: ", fo.OpzSrv03.Controls.Find("L_Db2_Dimensione", True)(0).Text)
    End Sub

    <Fact>
    Public Sub Import_of_an_old_database_copies_its_tables_once()
        Dim h As Fr_Home = TestDb.NuovaHome()
        Dim old As String = Path.Combine(h.var.Db_Path, "old")
        Directory.CreateDirectory(old)
        ' The old files, with the tables and columns funz_aggiorna_db.v1_2_7 reads.
        Dim int As String = Funz_Db.ConnectionString_OleDb(old, "velritec.mdb", "")
        Dim arc As String = Funz_Db.ConnectionString_OleDb(old, "velritecstat.mdb", "")
        Funz_Db.Test_Database_OleDb(old, "velritec.mdb", "")
        Funz_Db.Test_Database_OleDb(old, "velritecstat.mdb", "")
        For Each t As String In {"abbonamenti", "anagrafiche", "aspetto", "happyhour", "img", "prepagate", "prepagate_vendita",
                                 "programmi", "servizi", "sicurezza", "smartcard", "tariffe", "tariffe_prepagate"}
            Esegui(int, "CREATE TABLE db_" & t & " (id INT IDENTITY(1, 1) NOT NULL)")
        Next
        ' The old users have ids 1 and 3, leaving a gap at 2 the import must keep.
        Esegui(int, "CREATE TABLE db_user (id INT, nome NVARCHAR(50), uid NVARCHAR(50), pwd NVARCHAR(50), chiavi NTEXT, logo NTEXT, onoff INT)",
               "INSERT INTO db_user VALUES (1, 'Admin', 'admin', 'x', '', NULL, 1)", "INSERT INTO db_user VALUES (3, 'Mario', 'mario', 'y', '', NULL, 1)",
               "CREATE TABLE db_option (id INT, titolo NVARCHAR(50), valore NTEXT)",
               "INSERT INTO db_option VALUES (1, 'versione', 'v1.2.7')", "INSERT INTO db_option VALUES (2, 'server_porta', '9000')")
        ' One archived movement with point_id 5, valore 200 and tariffa 300, checked below under
        ' its new field names.
        Esegui(arc, "CREATE TABLE db_mov (id INT, tipomov NVARCHAR(10), dataorainizio NVARCHAR(16), dataorafine NVARCHAR(16), durata INT, catena_id INT, point_id INT, pos_id INT, " &
                    "pos_ip NVARCHAR(32), pos_nome NVARCHAR(50), user_id INT, login_tipo INT, login_id INT, login_txt NVARCHAR(50), valore INT, tariffa INT, extra NTEXT, pagato INT, onoff INT)",
               "INSERT INTO db_mov VALUES (7, 'web', '200803151020', '200803151100', 40, 0, 5, 2, '10.0.0.2', 'PC2', 3, 1, 3, 'mario', 200, 300, '', 1, 1)",
               "CREATE TABLE db_sessione (id INT, history NTEXT)",
               "INSERT INTO db_sessione VALUES (1, '" & funz_txt.EncryptString128Bit("http://a.it" & vbTab & "(15/03/2008 10:20:30)" & vbCrLf, funz_txt.TipoCri.Reg_File) & "')")

        funz_aggiorna_db.v1_2_7(h, Path.Combine(old, "velritec.mdb"))
        ' Again from the other file: matches are overwritten, nothing is added twice.
        funz_aggiorna_db.v1_2_7(h, Path.Combine(old, "velritecstat.mdb"))

        ' The old ids are kept: a filler row takes id 2 and is deleted.
        Assert.Equal("Admin", New db_user(h.var.Db_Conn, 1, Nothing).Nome)
        Assert.Equal("mario", New db_user(h.var.Db_Conn, 3, Nothing).UId)
        ' Two users: the filler at id 2 is gone, and the second import added none.
        Assert.Equal(2, sub_db.Rec_Num(h.var.Db_Conn, "db_user", ""))
        Assert.Equal("v1.2.7", sw_opz.CaricaInav(h, "versione", ""))
        Assert.Equal("9000", sw_opz.CaricaInav(h, "server_porta", ""))
        ' One movement after two imports, so the archive row was not copied twice.
        Assert.Equal(1, sub_db.Rec_Num(h.var.Db_Arc_Conn, "db_mov", ""))
        Dim m As New db_mov(h.var.Db_Arc_Conn, "WHERE pos_ip = '10.0.0.2'", Nothing)
        Assert.Equal({5, 200, 300}, {m.Filiale_Id, m.Valore, m.Tariffa})
        ' The history entry becomes a line of session id, time without parentheses and address, in
        ' a folder named by the day and a file named by the start time to the second, a dash and
        ' nothing after it.
        Assert.Equal("1" & vbTab & "15/03/2008 10:20:30" & vbTab & "http://a.it" & vbCrLf,
                     IO.File.ReadAllText(Path.Combine(h.var.Db_Path, "sessioni/08 03 15/20080315102030-.weblog")))
    End Sub
End Class
