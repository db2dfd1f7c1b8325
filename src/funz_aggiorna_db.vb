''' <summary>
''' Copies the data of an older pair of Access databases, one of them picked by the user, into the
''' application's current internal and archive databases. The single shared method first derives the
''' companion file of the picked one and opens four OLE DB connections: the two current databases as
''' targets and the two old files as sources. It then walks a fixed sequence of tables, closing and
''' reopening all four connections before each one. The configuration tables are copied row by row
''' by id, with gaps in the old ids reproduced by adding and deleting blank records. Movements and
''' options are matched on their content instead, and session histories are decrypted and written
''' out as text files.
''' </summary>
Public Class funz_aggiorna_db

    ''' <summary>
    ''' mdb is the full path of either file of the old pair. FrHome supplies, through FrHome.var,
    ''' the connection strings of the current databases (Db_Conn for internal data, Db_Arc_Conn for
    ''' the archive) and the folder Db_Path under which session files are written. The sections run
    ''' in a fixed order. An unrecognised or incomplete pair is reported to the user and nothing is
    ''' copied.
    ''' </summary>
    Public Shared Sub v1_2_7(ByVal FrHome As Fr_Home, ByVal mdb As String)

        Dim mio_db As db_abbonamenti
        Dim mio_db_an As db_anagrafiche
        Dim mio_db_aspetto As db_aspetto
        Dim mio_db_happy As db_happyhour
        Dim mio_db_img As db_img
        Dim mio_db_prepagate As db_prepagate
        Dim mio_db_prepagate_vend As db_prepagate_vendita
        Dim mio_db_programmi As db_programmi
        Dim mio_db_smartcard As db_smartcard
        Dim mio_db_servizi As db_servizi
        Dim mio_db_sicurezza As db_sicurezza
        Dim mio_db_tariffe As db_tariffe
        Dim mio_db_tariffe_pre As db_tariffe_prepagate
        Dim mio_db_user As db_user

        ' conn_mdb_int and conn_mdb_arc reach the current internal and archive databases, and
        ' every write goes through them. The _old pair reaches the files derived from mdb and is
        ' only read from. All four variables are given new connection objects before each section.
        Dim conn_mdb_int, conn_mdb_arc As OleDb.OleDbConnection
        Dim conn_mdb_int_old, conn_mdb_arc_old As OleDb.OleDbConnection
        ' Each section fills its own DataSet from one SELECT on an old file and reads only
        ' Tables(0), the result of that query.
        Dim dt_vst, dt_mio, dt_old, dt_anag, dt_asp, dt_happy, dt_img, dt_prep, dt_prep_vend, dt_pog,
            dt_servizi, dt_sic, dt_smar, dt_stamp, dt_tari, dt_tari_pre, dt_user, dt_mov, dt_option As Data.DataSet
        Dim PathDatabaseOld_Int, PathDatabaseOld_Arc As String
        Dim riga, N_Ris As Integer
        ' Within each id-based section, id_vst_last is the highest id in the target table before
        ' copying starts, and id_vst is the highest id in the old table. id_vst_new is the id
        ' expected for the next copied row, always one more than the id of the row last written.
        Dim id_vst, id_vst_last, id_vst_new As Integer
        ' Declared at method level so that the timestamp of the first kept history line outlives
        ' the inner loop of the sessions section and can name the session file once that loop
        ' ends.
        Dim phase_vali_d_old As DateTime

        Dim path_mdb_int As String = ""
        Dim path_mdb_arc As String = ""

        ' Starting values for the first section. The later id-based sections reset id_vst_new to 1
        ' themselves and overwrite id_vst_last and id_vst before using them.
        id_vst_last = 0
        id_vst = 0
        id_vst_new = 1

        ' The name match is case-insensitive, so a path ending in Velritec.MDB gives one ending in
        ' velritecstat.mdb. The name velritecstat.mdb does not contain velritec.mdb, so at most
        ' one of the two branches applies.
        If InStr(mdb, "velritec.mdb", CompareMethod.Text) > 0 Then
            ' The user picked the internal file. The archive path is built by substituting the
            ' file name and is blanked when no such file exists, which stops the copy further
            ' down.
            path_mdb_int = mdb
            path_mdb_arc = Replace(path_mdb_int, "velritec.mdb", "velritecstat.mdb", , , CompareMethod.Text)
            If Not System.IO.File.Exists(path_mdb_arc) Then path_mdb_arc = ""
        End If

        ' The user picked the archive file. The internal path is derived the other way round and
        ' checked for existence in the same way.
        If InStr(mdb, "velritecstat.mdb", CompareMethod.Text) > 0 Then
            path_mdb_arc = mdb
            path_mdb_int = Replace(path_mdb_arc, "velritecstat.mdb", "velritec.mdb", , , CompareMethod.Text)
            If Not System.IO.File.Exists(path_mdb_int) Then path_mdb_int = ""
        End If

        ' Both files are required. If mdb names neither file, or the companion is missing, one
        ' path is still empty, and the method returns here before any connection is opened or any
        ' data is touched.
        If path_mdb_int = "" Or path_mdb_arc = "" Then
            MessageBox.Show("Non è stato selezionato un database Velritec Valido")
            Return
        End If

        ' Jet 4.0 OLE DB connection strings for the old pair. They are used both to open the old
        ' connections and as the first argument of the Rec_FindFirst and Ricerca calls below.
        PathDatabaseOld_Int = "Provider=Microsoft.Jet.OLEDB.4.0; Jet OLEDB:Database Password='YOUR_DB_PASSWORD'; Data Source=" & path_mdb_int
        PathDatabaseOld_Arc = "Provider=Microsoft.Jet.OLEDB.4.0; Jet OLEDB:Database Password=''; Data Source=" & path_mdb_arc

        ' Connections to the current databases, built from the strings the application already
        ' holds. These are the targets of every Rec_Add, Rec_Mod and Rec_Delete in the method.
        conn_mdb_int = Funz_Db.Apri_Connessione(FrHome.var.Db_Conn)
        conn_mdb_arc = Funz_Db.Apri_Connessione(FrHome.var.Db_Arc_Conn)

        ' Connections to the two old files. They appear only in Ricerca calls, so the old data is
        ' read and never changed.
        conn_mdb_int_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Int)
        conn_mdb_arc_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Arc)

        ' Everything up to the options section runs inside this Try, and its Finally closes the
        ' four connections held at that moment. An exception not caught by an inner Try skips all
        ' remaining sections and reaches the caller after that.
        Try
        'ABBONAMENTI
        mio_db = New db_abbonamenti
        ' Because the lookup is given a descending id order, the record it finds first is the one
        ' with the highest id, taken through conn_mdb_int. id_vst_last therefore marks the
        ' boundary above which old ids are reproduced by filling gaps.
        mio_db.Rec_FindFirst(PathDatabaseOld_Int, "ORDER BY id DESC", conn_mdb_int)
        id_vst_last = mio_db.Id

        dt_vst = New Data.DataSet
        ' All old abbonamenti rows in ascending id order. The ascending order is what lets
        ' id_vst_new follow the next expected id from one row to the next.
        sub_db.Ricerca(PathDatabaseOld_Int, dt_vst, "SELECT * FROM db_abbonamenti ORDER BY id", conn_mdb_int_old)
        ' id_vst takes the id of the last, hence highest, old row, or 0 for an empty old table.
        ' With no rows, the loop below does not run and this table is left unchanged.
        If dt_vst.Tables(0).Rows.Count > 0 Then id_vst = dt_vst.Tables(0).Rows(dt_vst.Tables(0).Rows.Count - 1)("id") Else id_vst = 0

        For N_Ris = 0 To dt_vst.Tables(0).Rows.Count - 1
            ' In this first section id_vst_new holds its initial 1, the same start as the later
            ' sections.
            If dt_vst.Tables(0).Rows(N_Ris)("id") > id_vst_new Then
                'SE ESISTE L'ULTIMO ID INSERITO DA VELRITEC TENGO I RECORD MA AUMENTO DEI NUMERI DI ID
                'SE NON ESISTE DEVO CANCELLARE I RECORD CHE NON ESISTONO PIù
                If id_vst_last < dt_vst.Tables(0).Rows(N_Ris)("id") Then

                    ' Gap filling, worked through: old ids 1, 2 and 5, with id_vst_last below 5.
                    ' Rows 1 and 2 are written and leave id_vst_new at 3. Row 5 is greater than 3
                    ' and greater than id_vst_last, so riga takes the values 3 and 4. Two blank
                    ' records are then added and deleted, using up those two ids in the target
                    ' before row 5 is written.
                    For riga = id_vst_new To dt_vst.Tables(0).Rows(N_Ris)("id") - 1
                        mio_db = New db_abbonamenti
                        ' The blank record is deleted right away by the Id it received, so only
                        ' its id is consumed and no empty abbonamenti row remains in the target.
                        mio_db.Rec_Add(FrHome.var.Db_Conn, True, conn_mdb_int)
                        sub_db.Rec_Delete(FrHome.var.Db_Conn, "db_abbonamenti", mio_db.Id, conn_mdb_int)
                    Next

                End If
            End If

            ' A new object is made for each row, so values from the previous row cannot carry over
            ' into this one. The lookup by the old id then decides below between an update and an
            ' insert.
            mio_db = New db_abbonamenti
            mio_db.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE id = " & dt_vst.Tables(0).Rows(N_Ris)("id"), conn_mdb_int)
            ' A null column in the old row leaves the property as it is. That means the value
            ' already stored when the record exists, or the object's default for a new one. These
            ' assignments convert from Object to each property's type at run time, and a value
            ' that cannot be converted throws.
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("anagrafica_id")) Then mio_db.Anagrafica_Id = dt_vst.Tables(0).Rows(N_Ris)("anagrafica_id")
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("abbonamento_id")) Then mio_db.Abbonamento_Id = dt_vst.Tables(0).Rows(N_Ris)("abbonamento_id")
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("valore")) Then mio_db.Valore = dt_vst.Tables(0).Rows(N_Ris)("valore")
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("dataattivazione")) Then mio_db.DataAttivazione = dt_vst.Tables(0).Rows(N_Ris)("dataattivazione")
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("validita1")) Then mio_db.Validita1 = dt_vst.Tables(0).Rows(N_Ris)("validita1")
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("validita2")) Then mio_db.Validita2 = dt_vst.Tables(0).Rows(N_Ris)("validita2")
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("onoff")) Then mio_db.OnOff = dt_vst.Tables(0).Rows(N_Ris)("onoff")

            ' An Id of 0 after the lookup is taken to mean that no current record has this id. The
            ' new record gets whatever id Rec_Add assigns, which matches the old id when the gaps
            ' before it were filled.
            If mio_db.Id = 0 Then
                mio_db.Rec_Add(FrHome.var.Db_Conn, True, conn_mdb_int)
            Else
                mio_db.Rec_Mod(FrHome.var.Db_Conn, conn_mdb_int)
            End If
            ' The next expected id follows the id actually written, not the old one. Example: if
            ' this row ends up with id 7, gap filling for the next old row only starts if that
            ' row's id is above 8.
            id_vst_new = mio_db.Id + 1
        Next

        dt_vst = Nothing

        ' Each section ends by closing all four connections and opening them again from the same
        ' strings, so every table starts on new connection objects. The archive pair is used only
        ' in the movements and sessions sections.
        conn_mdb_int.Close()
        conn_mdb_arc.Close()
        conn_mdb_int_old.Close()
        conn_mdb_arc_old.Close()

        conn_mdb_int = Funz_Db.Apri_Connessione(FrHome.var.Db_Conn)
        conn_mdb_arc = Funz_Db.Apri_Connessione(FrHome.var.Db_Arc_Conn)

        conn_mdb_int_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Int)
        conn_mdb_arc_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Arc)

        'ANAGRAFICHE
        mio_db_an = New db_anagrafiche
        ' The same id-reproducing scheme is applied to db_anagrafiche, starting with the highest
        ' id already present in the current table.
        mio_db_an.Rec_FindFirst(PathDatabaseOld_Int, "ORDER BY id DESC", conn_mdb_int)
        id_vst_last = mio_db_an.Id

        dt_vst = New Data.DataSet
        sub_db.Ricerca(PathDatabaseOld_Int, dt_vst, "SELECT * FROM db_anagrafiche ORDER BY id", conn_mdb_int_old)
        If dt_vst.Tables(0).Rows.Count > 0 Then id_vst = dt_vst.Tables(0).Rows(dt_vst.Tables(0).Rows.Count - 1)("id") Else id_vst = 0

        ' Reset so that the gap test for this table starts from id 1, independent of where the
        ' previous table ended.
        id_vst_new = 1
        For N_Ris = 0 To dt_vst.Tables(0).Rows.Count - 1

            If dt_vst.Tables(0).Rows(N_Ris)("id") > id_vst_new Then
                'SE ESISTE L'ULTIMO ID INSERITO DA VELRITEC TENGO I RECORD MA AUMENTO DEI NUMERI DI ID
                'SE NON ESISTE DEVO CANCELLARE I RECORD CHE NON ESISTONO PIù
                If id_vst_last < dt_vst.Tables(0).Rows(N_Ris)("id") Then

                    ' Worked example with an existing target: the current table holds ids up to
                    ' 40, so id_vst_last is 40, and an old row 35 follows row 30. Because 35 is
                    ' not above 40, no gap is filled. Row 35 is looked up and updated if found.
                    ' Otherwise it is added with the next id Rec_Add gives, say 41, and id_vst_new
                    ' becomes 42.
                    For riga = id_vst_new To dt_vst.Tables(0).Rows(N_Ris)("id") - 1
                        mio_db_an = New db_anagrafiche
                        mio_db_an.Rec_Add(FrHome.var.Db_Conn, True, conn_mdb_int)
                        sub_db.Rec_Delete(FrHome.var.Db_Conn, "db_anagrafiche", mio_db_an.Id, conn_mdb_int)
                    Next

                End If
            End If

            mio_db_an = New db_anagrafiche
            mio_db_an.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE id = " & dt_vst.Tables(0).Rows(N_Ris)("id"), conn_mdb_int)
            ' idrif and txtrif are read inside their own Try. If the old table lacks either
            ' column, the DataRow indexer throws and the Catch skips whatever of this pair is not
            ' yet assigned. If only txtrif is missing, IdRif has already been set by then.
            Try
                If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("idrif")) Then mio_db_an.IdRif = dt_vst.Tables(0).Rows(N_Ris)("idrif")
                If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("txtrif")) Then mio_db_an.TxtRif = dt_vst.Tables(0).Rows(N_Ris)("txtrif")
            Catch ex As Exception
            End Try
            ' The remaining columns are read without that protection. If any one of them is absent
            ' from the old table, the exception ends this section and every later one through the
            ' outer Try.
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("nome")) Then mio_db_an.Nome = dt_vst.Tables(0).Rows(N_Ris)("nome")
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("cognome")) Then mio_db_an.Cognome = dt_vst.Tables(0).Rows(N_Ris)("cognome")
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("sesso")) Then mio_db_an.Sesso = dt_vst.Tables(0).Rows(N_Ris)("sesso")
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("nato_citta")) Then mio_db_an.Nato_Citta = dt_vst.Tables(0).Rows(N_Ris)("nato_citta")
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("nato_data")) Then mio_db_an.Nato_Data = dt_vst.Tables(0).Rows(N_Ris)("nato_data")
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("nazionalita")) Then mio_db_an.Nazionalita = dt_vst.Tables(0).Rows(N_Ris)("nazionalita")
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("res_indirizzo")) Then mio_db_an.Res_Indirizzo = dt_vst.Tables(0).Rows(N_Ris)("res_indirizzo")
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("res_cap")) Then mio_db_an.Res_Cap = dt_vst.Tables(0).Rows(N_Ris)("res_cap")
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("res_citta")) Then mio_db_an.Res_Citta = dt_vst.Tables(0).Rows(N_Ris)("res_citta")
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("res_prov")) Then mio_db_an.Res_Prov = dt_vst.Tables(0).Rows(N_Ris)("res_prov")
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("res_nazione")) Then mio_db_an.Res_Nazione = dt_vst.Tables(0).Rows(N_Ris)("res_nazione")
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("res_tel")) Then mio_db_an.Res_Tel = dt_vst.Tables(0).Rows(N_Ris)("res_tel")
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("res_mail")) Then mio_db_an.Res_Mail = dt_vst.Tables(0).Rows(N_Ris)("res_mail")
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("doc_desc")) Then mio_db_an.Doc_Desc = dt_vst.Tables(0).Rows(N_Ris)("doc_desc")
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("doc_num")) Then mio_db_an.Doc_Num = dt_vst.Tables(0).Rows(N_Ris)("doc_num")
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("doc_rilasc_il")) Then mio_db_an.Doc_Rilasc_il = dt_vst.Tables(0).Rows(N_Ris)("doc_rilasc_il")
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("doc_rilasc_da")) Then mio_db_an.Doc_Rilasc_Da = dt_vst.Tables(0).Rows(N_Ris)("doc_rilasc_da")
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("doc_scadenza")) Then mio_db_an.Doc_Scadenza = dt_vst.Tables(0).Rows(N_Ris)("doc_scadenza")
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("login_uid")) Then mio_db_an.Login_Uid = dt_vst.Tables(0).Rows(N_Ris)("login_uid")
            ' Login and password fields are copied exactly as stored in the old row, with no
            ' conversion in this method.
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("login_pwd")) Then mio_db_an.Login_Pwd = dt_vst.Tables(0).Rows(N_Ris)("login_pwd")
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("login_scadenza")) Then mio_db_an.Login_Scadenza = dt_vst.Tables(0).Rows(N_Ris)("login_scadenza")
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("tariffa")) Then mio_db_an.Tariffa = dt_vst.Tables(0).Rows(N_Ris)("tariffa")
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("abbonamento")) Then mio_db_an.Abbonamento = dt_vst.Tables(0).Rows(N_Ris)("abbonamento")
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("sicurezza")) Then mio_db_an.Sicurezza = dt_vst.Tables(0).Rows(N_Ris)("sicurezza")
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("extra")) Then mio_db_an.Extra = dt_vst.Tables(0).Rows(N_Ris)("extra")
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("annotazioni")) Then mio_db_an.Annotazioni = dt_vst.Tables(0).Rows(N_Ris)("annotazioni")
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("saldo")) Then mio_db_an.Saldo = dt_vst.Tables(0).Rows(N_Ris)("saldo")
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("smartcard")) Then mio_db_an.SmartCard = dt_vst.Tables(0).Rows(N_Ris)("smartcard")
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("lastagg")) Then mio_db_an.LastAgg = dt_vst.Tables(0).Rows(N_Ris)("lastagg")
            If Not IsDBNull(dt_vst.Tables(0).Rows(N_Ris)("onoff")) Then mio_db_an.OnOff = dt_vst.Tables(0).Rows(N_Ris)("onoff")

            ' An existing record keeps its current value for every column that was null in the old
            ' row, because only non-null columns were assigned above.
            If mio_db_an.Id = 0 Then
                mio_db_an.Rec_Add(FrHome.var.Db_Conn, True, conn_mdb_int)
            Else
                mio_db_an.Rec_Mod(FrHome.var.Db_Conn, conn_mdb_int)
            End If
            ' The next expected id for db_anagrafiche follows the id Rec_Add or the lookup left on
            ' the object.
            id_vst_new = mio_db_an.Id + 1
        Next

        dt_vst = Nothing

        conn_mdb_int.Close()
        conn_mdb_arc.Close()
        conn_mdb_int_old.Close()
        conn_mdb_arc_old.Close()

        conn_mdb_int = Funz_Db.Apri_Connessione(FrHome.var.Db_Conn)
        conn_mdb_arc = Funz_Db.Apri_Connessione(FrHome.var.Db_Arc_Conn)

        conn_mdb_int_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Int)
        conn_mdb_arc_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Arc)

        'ASPETTO
        mio_db_aspetto = New db_aspetto
        ' The highest current db_aspetto id is read before any row of this section is written, so
        ' records added below do not move the boundary.
        mio_db_aspetto.Rec_FindFirst(PathDatabaseOld_Int, "ORDER BY id DESC", conn_mdb_int)
        id_vst_last = mio_db_aspetto.Id

        dt_asp = New Data.DataSet
        ' Rows of db_aspetto from the old internal file, ascending by id, in their own DataSet.
        sub_db.Ricerca(PathDatabaseOld_Int, dt_asp, "SELECT * FROM db_aspetto ORDER BY id", conn_mdb_int_old)
        If dt_asp.Tables(0).Rows.Count > 0 Then id_vst = dt_asp.Tables(0).Rows(dt_asp.Tables(0).Rows.Count - 1)("id") Else id_vst = 0

        id_vst_new = 1
        For N_Ris = 0 To dt_asp.Tables(0).Rows.Count - 1
            ' A row whose id is not above id_vst_new gets no gap filling. That includes an id
            ' lower than expected when the old ids and the target are out of step; such a row is
            ' simply looked up, then updated or added.
            If dt_asp.Tables(0).Rows(N_Ris)("id") > id_vst_new Then
                'SE ESISTE L'ULTIMO ID INSERITO DA VELRITEC TENGO I RECORD MA AUMENTO DEI NUMERI DI ID
                'SE NON ESISTE DEVO CANCELLARE I RECORD CHE NON ESISTONO PIù
                If id_vst_last < dt_asp.Tables(0).Rows(N_Ris)("id") Then

                    For riga = id_vst_new To dt_asp.Tables(0).Rows(N_Ris)("id") - 1
                        mio_db_aspetto = New db_aspetto
                        mio_db_aspetto.Rec_Add(FrHome.var.Db_Conn, True, conn_mdb_int)
                        sub_db.Rec_Delete(FrHome.var.Db_Conn, "db_aspetto", mio_db_aspetto.Id, conn_mdb_int)
                    Next

                End If
            End If

            mio_db_aspetto = New db_aspetto
            mio_db_aspetto.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE id = " & dt_asp.Tables(0).Rows(N_Ris)("id"), conn_mdb_int)
            ' The logo, background and desktop columns are assigned like any other column, after
            ' the same null check.
            If Not IsDBNull(dt_asp.Tables(0).Rows(N_Ris)("nome")) Then mio_db_aspetto.Nome = dt_asp.Tables(0).Rows(N_Ris)("nome")
            If Not IsDBNull(dt_asp.Tables(0).Rows(N_Ris)("accesso")) Then mio_db_aspetto.Accesso = dt_asp.Tables(0).Rows(N_Ris)("accesso")
            If Not IsDBNull(dt_asp.Tables(0).Rows(N_Ris)("aspetto")) Then mio_db_aspetto.Aspetto = dt_asp.Tables(0).Rows(N_Ris)("aspetto")
            If Not IsDBNull(dt_asp.Tables(0).Rows(N_Ris)("descrizioni")) Then mio_db_aspetto.Descrizioni = dt_asp.Tables(0).Rows(N_Ris)("descrizioni")
            If Not IsDBNull(dt_asp.Tables(0).Rows(N_Ris)("walletgarden")) Then mio_db_aspetto.WalletGarden = dt_asp.Tables(0).Rows(N_Ris)("walletgarden")
            If Not IsDBNull(dt_asp.Tables(0).Rows(N_Ris)("img_logo")) Then mio_db_aspetto.Img_Logo = dt_asp.Tables(0).Rows(N_Ris)("img_logo")
            If Not IsDBNull(dt_asp.Tables(0).Rows(N_Ris)("img_sfondo")) Then mio_db_aspetto.Img_Sfondo = dt_asp.Tables(0).Rows(N_Ris)("img_sfondo")
            If Not IsDBNull(dt_asp.Tables(0).Rows(N_Ris)("img_desktop")) Then mio_db_aspetto.Img_Desktop = dt_asp.Tables(0).Rows(N_Ris)("img_desktop")
            If Not IsDBNull(dt_asp.Tables(0).Rows(N_Ris)("onoff")) Then mio_db_aspetto.OnOff = dt_asp.Tables(0).Rows(N_Ris)("onoff")

            ' An update through Rec_Mod writes the merged object, so columns not present in this
            ' list keep the values the lookup loaded.
            If mio_db_aspetto.Id = 0 Then
                mio_db_aspetto.Rec_Add(FrHome.var.Db_Conn, True, conn_mdb_int)
            Else
                mio_db_aspetto.Rec_Mod(FrHome.var.Db_Conn, conn_mdb_int)
            End If
            id_vst_new = mio_db_aspetto.Id + 1
        Next

        dt_asp = Nothing

        conn_mdb_int.Close()
        conn_mdb_arc.Close()
        conn_mdb_int_old.Close()
        conn_mdb_arc_old.Close()

        conn_mdb_int = Funz_Db.Apri_Connessione(FrHome.var.Db_Conn)
        conn_mdb_arc = Funz_Db.Apri_Connessione(FrHome.var.Db_Arc_Conn)

        conn_mdb_int_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Int)
        conn_mdb_arc_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Arc)

        'HAPPYHOUR
        mio_db_happy = New db_happyhour
        ' Boundary id for db_happyhour, taken from the current table through conn_mdb_int.
        mio_db_happy.Rec_FindFirst(PathDatabaseOld_Int, "ORDER BY id DESC", conn_mdb_int)
        id_vst_last = mio_db_happy.Id

        dt_happy = New Data.DataSet
        sub_db.Ricerca(PathDatabaseOld_Int, dt_happy, "SELECT * FROM db_happyhour ORDER BY id", conn_mdb_int_old)
        If dt_happy.Tables(0).Rows.Count > 0 Then id_vst = dt_happy.Tables(0).Rows(dt_happy.Tables(0).Rows.Count - 1)("id") Else id_vst = 0

        id_vst_new = 1
        For N_Ris = 0 To dt_happy.Tables(0).Rows.Count - 1
            If dt_happy.Tables(0).Rows(N_Ris)("id") > id_vst_new Then
                'SE ESISTE L'ULTIMO ID INSERITO DA VELRITEC TENGO I RECORD MA AUMENTO DEI NUMERI DI ID
                'SE NON ESISTE DEVO CANCELLARE I RECORD CHE NON ESISTONO PIù
                If id_vst_last < dt_happy.Tables(0).Rows(N_Ris)("id") Then

                    ' Same add-and-delete loop. It runs once for each missing id between the
                    ' expected id and the old row's id, and not at all when they are adjacent.
                    For riga = id_vst_new To dt_happy.Tables(0).Rows(N_Ris)("id") - 1
                        mio_db_happy = New db_happyhour
                        mio_db_happy.Rec_Add(FrHome.var.Db_Conn, True, conn_mdb_int)
                        sub_db.Rec_Delete(FrHome.var.Db_Conn, "db_happyhour", mio_db_happy.Id, conn_mdb_int)
                    Next

                End If
            End If

            mio_db_happy = New db_happyhour
            mio_db_happy.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE id = " & dt_happy.Tables(0).Rows(N_Ris)("id"), conn_mdb_int)
            ' Only nome, descrizione and onoff are carried over for each happy hour record. Other
            ' columns of the target keep their current or default values.
            If Not IsDBNull(dt_happy.Tables(0).Rows(N_Ris)("nome")) Then mio_db_happy.Nome = dt_happy.Tables(0).Rows(N_Ris)("nome")
            If Not IsDBNull(dt_happy.Tables(0).Rows(N_Ris)("descrizione")) Then mio_db_happy.Descrizione = dt_happy.Tables(0).Rows(N_Ris)("descrizione")
            If Not IsDBNull(dt_happy.Tables(0).Rows(N_Ris)("onoff")) Then mio_db_happy.OnOff = dt_happy.Tables(0).Rows(N_Ris)("onoff")

            If mio_db_happy.Id = 0 Then
                mio_db_happy.Rec_Add(FrHome.var.Db_Conn, True, conn_mdb_int)
            Else
                mio_db_happy.Rec_Mod(FrHome.var.Db_Conn, conn_mdb_int)
            End If
            ' A failure in Rec_Add or Rec_Mod here is not caught locally, so it ends the copy
            ' through the outer Try.
            id_vst_new = mio_db_happy.Id + 1
        Next

        dt_happy = Nothing

        conn_mdb_int.Close()
        conn_mdb_arc.Close()
        conn_mdb_int_old.Close()
        conn_mdb_arc_old.Close()

        conn_mdb_int = Funz_Db.Apri_Connessione(FrHome.var.Db_Conn)
        conn_mdb_arc = Funz_Db.Apri_Connessione(FrHome.var.Db_Arc_Conn)

        conn_mdb_int_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Int)
        conn_mdb_arc_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Arc)

        'IMG
        mio_db_img = New db_img
        ' Boundary id for db_img before copying.
        mio_db_img.Rec_FindFirst(PathDatabaseOld_Int, "ORDER BY id DESC", conn_mdb_int)
        id_vst_last = mio_db_img.Id

        dt_img = New Data.DataSet
        sub_db.Ricerca(PathDatabaseOld_Int, dt_img, "SELECT * FROM db_img ORDER BY id", conn_mdb_int_old)
        If dt_img.Tables(0).Rows.Count > 0 Then id_vst = dt_img.Tables(0).Rows(dt_img.Tables(0).Rows.Count - 1)("id") Else id_vst = 0

        id_vst_new = 1
        For N_Ris = 0 To dt_img.Tables(0).Rows.Count - 1
            If dt_img.Tables(0).Rows(N_Ris)("id") > id_vst_new Then
                'SE ESISTE L'ULTIMO ID INSERITO DA VELRITEC TENGO I RECORD MA AUMENTO DEI NUMERI DI ID
                'SE NON ESISTE DEVO CANCELLARE I RECORD CHE NON ESISTONO PIù
                If id_vst_last < dt_img.Tables(0).Rows(N_Ris)("id") Then

                    ' For example, old img ids 4 and 9 with 5 expected after row 4: riga runs from
                    ' 5 to 8, four add-and-delete pairs.
                    For riga = id_vst_new To dt_img.Tables(0).Rows(N_Ris)("id") - 1
                        mio_db_img = New db_img
                        mio_db_img.Rec_Add(FrHome.var.Db_Conn, True, conn_mdb_int)
                        sub_db.Rec_Delete(FrHome.var.Db_Conn, "db_img", mio_db_img.Id, conn_mdb_int)
                    Next

                End If
            End If

            mio_db_img = New db_img
            mio_db_img.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE id = " & dt_img.Tables(0).Rows(N_Ris)("id"), conn_mdb_int)
            ' Only the table name, table id and onoff columns are copied. Values are copied
            ' verbatim, so a column holding another table's id points to the right row only if
            ' that table's ids were reproduced.
            If Not IsDBNull(dt_img.Tables(0).Rows(N_Ris)("tabella_nome")) Then mio_db_img.Tabella_Nome = dt_img.Tables(0).Rows(N_Ris)("tabella_nome")
            If Not IsDBNull(dt_img.Tables(0).Rows(N_Ris)("tabella_id")) Then mio_db_img.Tabella_Id = dt_img.Tables(0).Rows(N_Ris)("tabella_id")
            If Not IsDBNull(dt_img.Tables(0).Rows(N_Ris)("onoff")) Then mio_db_img.OnOff = dt_img.Tables(0).Rows(N_Ris)("onoff")

            If mio_db_img.Id = 0 Then
                mio_db_img.Rec_Add(FrHome.var.Db_Conn, True, conn_mdb_int)
            Else
                mio_db_img.Rec_Mod(FrHome.var.Db_Conn, conn_mdb_int)
            End If
            id_vst_new = mio_db_img.Id + 1
        Next

        dt_img = Nothing

        conn_mdb_int.Close()
        conn_mdb_arc.Close()
        conn_mdb_int_old.Close()
        conn_mdb_arc_old.Close()

        conn_mdb_int = Funz_Db.Apri_Connessione(FrHome.var.Db_Conn)
        conn_mdb_arc = Funz_Db.Apri_Connessione(FrHome.var.Db_Arc_Conn)

        conn_mdb_int_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Int)
        conn_mdb_arc_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Arc)

        'PREPAGATE
        mio_db_prepagate = New db_prepagate
        ' Boundary id for db_prepagate, read from the current internal database.
        mio_db_prepagate.Rec_FindFirst(PathDatabaseOld_Int, "ORDER BY id DESC", conn_mdb_int)
        id_vst_last = mio_db_prepagate.Id

        dt_prep = New Data.DataSet
        sub_db.Ricerca(PathDatabaseOld_Int, dt_prep, "SELECT * FROM db_prepagate ORDER BY id", conn_mdb_int_old)
        If dt_prep.Tables(0).Rows.Count > 0 Then id_vst = dt_prep.Tables(0).Rows(dt_prep.Tables(0).Rows.Count - 1)("id") Else id_vst = 0

        id_vst_new = 1
        For N_Ris = 0 To dt_prep.Tables(0).Rows.Count - 1
            If dt_prep.Tables(0).Rows(N_Ris)("id") > id_vst_new Then
                'SE ESISTE L'ULTIMO ID INSERITO DA VELRITEC TENGO I RECORD MA AUMENTO DEI NUMERI DI ID
                'SE NON ESISTE DEVO CANCELLARE I RECORD CHE NON ESISTONO PIù
                If id_vst_last < dt_prep.Tables(0).Rows(N_Ris)("id") Then

                    ' Missing old ids are consumed one blank record at a time. A large gap costs
                    ' one insert and one delete per missing id.
                    For riga = id_vst_new To dt_prep.Tables(0).Rows(N_Ris)("id") - 1
                        mio_db_prepagate = New db_prepagate
                        mio_db_prepagate.Rec_Add(FrHome.var.Db_Conn, True, conn_mdb_int)
                        sub_db.Rec_Delete(FrHome.var.Db_Conn, "db_prepagate", mio_db_prepagate.Id, conn_mdb_int)
                    Next

                End If
            End If

            mio_db_prepagate = New db_prepagate
            mio_db_prepagate.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE id = " & dt_prep.Tables(0).Rows(N_Ris)("id"), conn_mdb_int)
            ' Code, series, value, activation date, tariff and balance columns are copied one by
            ' one. Each assignment is skipped when its old column is null.
            If Not IsDBNull(dt_prep.Tables(0).Rows(N_Ris)("codice")) Then mio_db_prepagate.Codice = dt_prep.Tables(0).Rows(N_Ris)("codice")
            If Not IsDBNull(dt_prep.Tables(0).Rows(N_Ris)("serie")) Then mio_db_prepagate.Serie = dt_prep.Tables(0).Rows(N_Ris)("serie")
            If Not IsDBNull(dt_prep.Tables(0).Rows(N_Ris)("valore")) Then mio_db_prepagate.Valore = dt_prep.Tables(0).Rows(N_Ris)("valore")
            If Not IsDBNull(dt_prep.Tables(0).Rows(N_Ris)("dataatt")) Then mio_db_prepagate.DataAtt = dt_prep.Tables(0).Rows(N_Ris)("dataatt")
            If Not IsDBNull(dt_prep.Tables(0).Rows(N_Ris)("tariffa")) Then mio_db_prepagate.Tariffa = dt_prep.Tables(0).Rows(N_Ris)("tariffa")
            If Not IsDBNull(dt_prep.Tables(0).Rows(N_Ris)("abbonamento")) Then mio_db_prepagate.Abbonamento = dt_prep.Tables(0).Rows(N_Ris)("abbonamento")
            If Not IsDBNull(dt_prep.Tables(0).Rows(N_Ris)("sicurezza")) Then mio_db_prepagate.Sicurezza = dt_prep.Tables(0).Rows(N_Ris)("sicurezza")
            If Not IsDBNull(dt_prep.Tables(0).Rows(N_Ris)("extra")) Then mio_db_prepagate.Extra = dt_prep.Tables(0).Rows(N_Ris)("extra")
            If Not IsDBNull(dt_prep.Tables(0).Rows(N_Ris)("saldo")) Then mio_db_prepagate.Saldo = dt_prep.Tables(0).Rows(N_Ris)("saldo")
            If Not IsDBNull(dt_prep.Tables(0).Rows(N_Ris)("onoff")) Then mio_db_prepagate.OnOff = dt_prep.Tables(0).Rows(N_Ris)("onoff")

            ' Insert when no record has this id, otherwise update in place.
            If mio_db_prepagate.Id = 0 Then
                mio_db_prepagate.Rec_Add(FrHome.var.Db_Conn, True, conn_mdb_int)
            Else
                mio_db_prepagate.Rec_Mod(FrHome.var.Db_Conn, conn_mdb_int)
            End If
            id_vst_new = mio_db_prepagate.Id + 1
        Next

        dt_prep = Nothing

        conn_mdb_int.Close()
        conn_mdb_arc.Close()
        conn_mdb_int_old.Close()
        conn_mdb_arc_old.Close()

        conn_mdb_int = Funz_Db.Apri_Connessione(FrHome.var.Db_Conn)
        conn_mdb_arc = Funz_Db.Apri_Connessione(FrHome.var.Db_Arc_Conn)

        conn_mdb_int_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Int)
        conn_mdb_arc_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Arc)

        'PREPAGATE VENDITE
        mio_db_prepagate_vend = New db_prepagate_vendita
        ' Boundary id for db_prepagate_vendita.
        mio_db_prepagate_vend.Rec_FindFirst(PathDatabaseOld_Int, "ORDER BY id DESC", conn_mdb_int)
        id_vst_last = mio_db_prepagate_vend.Id

        dt_prep_vend = New Data.DataSet
        sub_db.Ricerca(PathDatabaseOld_Int, dt_prep_vend, "SELECT * FROM db_prepagate_vendita ORDER BY id", conn_mdb_int_old)
        If dt_prep_vend.Tables(0).Rows.Count > 0 Then id_vst = dt_prep_vend.Tables(0).Rows(dt_prep_vend.Tables(0).Rows.Count - 1)("id") Else id_vst = 0

        id_vst_new = 1
        For N_Ris = 0 To dt_prep_vend.Tables(0).Rows.Count - 1
            If dt_prep_vend.Tables(0).Rows(N_Ris)("id") > id_vst_new Then
                'SE ESISTE L'ULTIMO ID INSERITO DA VELRITEC TENGO I RECORD MA AUMENTO DEI NUMERI DI ID
                'SE NON ESISTE DEVO CANCELLARE I RECORD CHE NON ESISTONO PIù
                If id_vst_last < dt_prep_vend.Tables(0).Rows(N_Ris)("id") Then

                    ' Gap filling runs only for ids above the boundary, as in the other tables.
                    For riga = id_vst_new To dt_prep_vend.Tables(0).Rows(N_Ris)("id") - 1
                        mio_db_prepagate_vend = New db_prepagate_vendita
                        mio_db_prepagate_vend.Rec_Add(FrHome.var.Db_Conn, True, conn_mdb_int)
                        sub_db.Rec_Delete(FrHome.var.Db_Conn, "db_prepagate_vendita", mio_db_prepagate_vend.Id, conn_mdb_int)
                    Next

                End If
            End If

            mio_db_prepagate_vend = New db_prepagate_vendita
            mio_db_prepagate_vend.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE id = " & dt_prep_vend.Tables(0).Rows(N_Ris)("id"), conn_mdb_int)
            ' catena, filiale and anagrafica are copied as plain values, with no translation of
            ' ids between the two databases.
            If Not IsDBNull(dt_prep_vend.Tables(0).Rows(N_Ris)("dataora")) Then mio_db_prepagate_vend.DataOra = dt_prep_vend.Tables(0).Rows(N_Ris)("dataora")
            If Not IsDBNull(dt_prep_vend.Tables(0).Rows(N_Ris)("serie")) Then mio_db_prepagate_vend.Serie = dt_prep_vend.Tables(0).Rows(N_Ris)("serie")
            If Not IsDBNull(dt_prep_vend.Tables(0).Rows(N_Ris)("catena")) Then mio_db_prepagate_vend.Catena = dt_prep_vend.Tables(0).Rows(N_Ris)("catena")
            If Not IsDBNull(dt_prep_vend.Tables(0).Rows(N_Ris)("filiale")) Then mio_db_prepagate_vend.Filiale = dt_prep_vend.Tables(0).Rows(N_Ris)("filiale")
            If Not IsDBNull(dt_prep_vend.Tables(0).Rows(N_Ris)("anagrafica")) Then mio_db_prepagate_vend.Anagrafica = dt_prep_vend.Tables(0).Rows(N_Ris)("anagrafica")
            If Not IsDBNull(dt_prep_vend.Tables(0).Rows(N_Ris)("valore")) Then mio_db_prepagate_vend.Valore = dt_prep_vend.Tables(0).Rows(N_Ris)("valore")

            If mio_db_prepagate_vend.Id = 0 Then
                mio_db_prepagate_vend.Rec_Add(FrHome.var.Db_Conn, True, conn_mdb_int)
            Else
                mio_db_prepagate_vend.Rec_Mod(FrHome.var.Db_Conn, conn_mdb_int)
            End If
            ' The next expected id follows the record just written.
            id_vst_new = mio_db_prepagate_vend.Id + 1
        Next

        dt_prep_vend = Nothing

        conn_mdb_int.Close()
        conn_mdb_arc.Close()
        conn_mdb_int_old.Close()
        conn_mdb_arc_old.Close()

        conn_mdb_int = Funz_Db.Apri_Connessione(FrHome.var.Db_Conn)
        conn_mdb_arc = Funz_Db.Apri_Connessione(FrHome.var.Db_Arc_Conn)

        conn_mdb_int_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Int)
        conn_mdb_arc_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Arc)

        'PROGRAMMI
        mio_db_programmi = New db_programmi
        ' Boundary id for db_programmi.
        mio_db_programmi.Rec_FindFirst(PathDatabaseOld_Int, "ORDER BY id DESC", conn_mdb_int)
        id_vst_last = mio_db_programmi.Id

        dt_pog = New Data.DataSet
        sub_db.Ricerca(PathDatabaseOld_Int, dt_pog, "SELECT * FROM db_programmi ORDER BY id", conn_mdb_int_old)
        If dt_pog.Tables(0).Rows.Count > 0 Then id_vst = dt_pog.Tables(0).Rows(dt_pog.Tables(0).Rows.Count - 1)("id") Else id_vst = 0

        id_vst_new = 1
        For N_Ris = 0 To dt_pog.Tables(0).Rows.Count - 1
            If dt_pog.Tables(0).Rows(N_Ris)("id") > id_vst_new Then
                'SE ESISTE L'ULTIMO ID INSERITO DA VELRITEC TENGO I RECORD MA AUMENTO DEI NUMERI DI ID
                'SE NON ESISTE DEVO CANCELLARE I RECORD CHE NON ESISTONO PIù
                If id_vst_last < dt_pog.Tables(0).Rows(N_Ris)("id") Then

                    ' One add-and-delete pair per missing id below the old row's id.
                    For riga = id_vst_new To dt_pog.Tables(0).Rows(N_Ris)("id") - 1
                        mio_db_programmi = New db_programmi
                        mio_db_programmi.Rec_Add(FrHome.var.Db_Conn, True, conn_mdb_int)
                        sub_db.Rec_Delete(FrHome.var.Db_Conn, "db_programmi", mio_db_programmi.Id, conn_mdb_int)
                    Next

                End If
            End If

            mio_db_programmi = New db_programmi
            mio_db_programmi.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE id = " & dt_pog.Tables(0).Rows(N_Ris)("id"), conn_mdb_int)
            ' Only nome, descrizione and onoff are carried over for db_programmi.
            If Not IsDBNull(dt_pog.Tables(0).Rows(N_Ris)("nome")) Then mio_db_programmi.Nome = dt_pog.Tables(0).Rows(N_Ris)("nome")
            If Not IsDBNull(dt_pog.Tables(0).Rows(N_Ris)("descrizione")) Then mio_db_programmi.Descrizione = dt_pog.Tables(0).Rows(N_Ris)("descrizione")
            If Not IsDBNull(dt_pog.Tables(0).Rows(N_Ris)("onoff")) Then mio_db_programmi.OnOff = dt_pog.Tables(0).Rows(N_Ris)("onoff")

            If mio_db_programmi.Id = 0 Then
                mio_db_programmi.Rec_Add(FrHome.var.Db_Conn, True, conn_mdb_int)
            Else
                mio_db_programmi.Rec_Mod(FrHome.var.Db_Conn, conn_mdb_int)
            End If
            ' Keeps the gap test of the next row tied to what this row received.
            id_vst_new = mio_db_programmi.Id + 1
        Next

        dt_pog = Nothing

        conn_mdb_int.Close()
        conn_mdb_arc.Close()
        conn_mdb_int_old.Close()
        conn_mdb_arc_old.Close()

        conn_mdb_int = Funz_Db.Apri_Connessione(FrHome.var.Db_Conn)
        conn_mdb_arc = Funz_Db.Apri_Connessione(FrHome.var.Db_Arc_Conn)

        conn_mdb_int_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Int)
        conn_mdb_arc_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Arc)

        'SERVIZI
        mio_db_servizi = New db_servizi
        ' Boundary id for db_servizi.
        mio_db_servizi.Rec_FindFirst(PathDatabaseOld_Int, "ORDER BY id DESC", conn_mdb_int)
        id_vst_last = mio_db_servizi.Id

        dt_servizi = New Data.DataSet
        sub_db.Ricerca(PathDatabaseOld_Int, dt_servizi, "SELECT * FROM db_servizi ORDER BY id", conn_mdb_int_old)
        If dt_servizi.Tables(0).Rows.Count > 0 Then id_vst = dt_servizi.Tables(0).Rows(dt_servizi.Tables(0).Rows.Count - 1)("id") Else id_vst = 0

        id_vst_new = 1
        For N_Ris = 0 To dt_servizi.Tables(0).Rows.Count - 1
            If dt_servizi.Tables(0).Rows(N_Ris)("id") > id_vst_new Then
                'SE ESISTE L'ULTIMO ID INSERITO DA VELRITEC TENGO I RECORD MA AUMENTO DEI NUMERI DI ID
                'SE NON ESISTE DEVO CANCELLARE I RECORD CHE NON ESISTONO PIù
                If id_vst_last < dt_servizi.Tables(0).Rows(N_Ris)("id") Then

                    ' Same gap-consuming loop, here on db_servizi.
                    For riga = id_vst_new To dt_servizi.Tables(0).Rows(N_Ris)("id") - 1
                        mio_db_servizi = New db_servizi
                        mio_db_servizi.Rec_Add(FrHome.var.Db_Conn, True, conn_mdb_int)
                        sub_db.Rec_Delete(FrHome.var.Db_Conn, "db_servizi", mio_db_servizi.Id, conn_mdb_int)
                    Next

                End If
            End If

            mio_db_servizi = New db_servizi
            mio_db_servizi.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE id = " & dt_servizi.Tables(0).Rows(N_Ris)("id"), conn_mdb_int)
            ' Only nome, descrizione and onoff are copied for db_servizi.
            If Not IsDBNull(dt_servizi.Tables(0).Rows(N_Ris)("nome")) Then mio_db_servizi.Nome = dt_servizi.Tables(0).Rows(N_Ris)("nome")
            If Not IsDBNull(dt_servizi.Tables(0).Rows(N_Ris)("descrizione")) Then mio_db_servizi.Descrizione = dt_servizi.Tables(0).Rows(N_Ris)("descrizione")
            If Not IsDBNull(dt_servizi.Tables(0).Rows(N_Ris)("onoff")) Then mio_db_servizi.OnOff = dt_servizi.Tables(0).Rows(N_Ris)("onoff")

            If mio_db_servizi.Id = 0 Then
                mio_db_servizi.Rec_Add(FrHome.var.Db_Conn, True, conn_mdb_int)
            Else
                mio_db_servizi.Rec_Mod(FrHome.var.Db_Conn, conn_mdb_int)
            End If
            ' Next expected id for db_servizi.
            id_vst_new = mio_db_servizi.Id + 1
        Next

        dt_servizi = Nothing

        conn_mdb_int.Close()
        conn_mdb_arc.Close()
        conn_mdb_int_old.Close()
        conn_mdb_arc_old.Close()

        conn_mdb_int = Funz_Db.Apri_Connessione(FrHome.var.Db_Conn)
        conn_mdb_arc = Funz_Db.Apri_Connessione(FrHome.var.Db_Arc_Conn)

        conn_mdb_int_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Int)
        conn_mdb_arc_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Arc)

        'SICUREZZA
        mio_db_sicurezza = New db_sicurezza
        ' Boundary id for db_sicurezza.
        mio_db_sicurezza.Rec_FindFirst(PathDatabaseOld_Int, "ORDER BY id DESC", conn_mdb_int)
        id_vst_last = mio_db_sicurezza.Id

        dt_sic = New Data.DataSet
        sub_db.Ricerca(PathDatabaseOld_Int, dt_sic, "SELECT * FROM db_sicurezza ORDER BY id", conn_mdb_int_old)
        If dt_sic.Tables(0).Rows.Count > 0 Then id_vst = dt_sic.Tables(0).Rows(dt_sic.Tables(0).Rows.Count - 1)("id") Else id_vst = 0

        id_vst_new = 1
        For N_Ris = 0 To dt_sic.Tables(0).Rows.Count - 1
            If dt_sic.Tables(0).Rows(N_Ris)("id") > id_vst_new Then
                'SE ESISTE L'ULTIMO ID INSERITO DA VELRITEC TENGO I RECORD MA AUMENTO DEI NUMERI DI ID
                'SE NON ESISTE DEVO CANCELLARE I RECORD CHE NON ESISTONO PIù
                If id_vst_last < dt_sic.Tables(0).Rows(N_Ris)("id") Then

                    ' Blank db_sicurezza records are added and removed at once, so only their ids
                    ' remain consumed.
                    For riga = id_vst_new To dt_sic.Tables(0).Rows(N_Ris)("id") - 1
                        mio_db_sicurezza = New db_sicurezza
                        mio_db_sicurezza.Rec_Add(FrHome.var.Db_Conn, True, conn_mdb_int)
                        sub_db.Rec_Delete(FrHome.var.Db_Conn, "db_sicurezza", mio_db_sicurezza.Id, conn_mdb_int)
                    Next

                End If
            End If

            mio_db_sicurezza = New db_sicurezza
            mio_db_sicurezza.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE id = " & dt_sic.Tables(0).Rows(N_Ris)("id"), conn_mdb_int)
            ' The columns attivi, software and perc are copied verbatim alongside nome and onoff.
            If Not IsDBNull(dt_sic.Tables(0).Rows(N_Ris)("nome")) Then mio_db_sicurezza.Nome = dt_sic.Tables(0).Rows(N_Ris)("nome")
            If Not IsDBNull(dt_sic.Tables(0).Rows(N_Ris)("attivi")) Then mio_db_sicurezza.Attivi = dt_sic.Tables(0).Rows(N_Ris)("attivi")
            If Not IsDBNull(dt_sic.Tables(0).Rows(N_Ris)("software")) Then mio_db_sicurezza.Software = dt_sic.Tables(0).Rows(N_Ris)("software")
            If Not IsDBNull(dt_sic.Tables(0).Rows(N_Ris)("perc")) Then mio_db_sicurezza.Perc = dt_sic.Tables(0).Rows(N_Ris)("perc")
            If Not IsDBNull(dt_sic.Tables(0).Rows(N_Ris)("onoff")) Then mio_db_sicurezza.OnOff = dt_sic.Tables(0).Rows(N_Ris)("onoff")

            If mio_db_sicurezza.Id = 0 Then
                mio_db_sicurezza.Rec_Add(FrHome.var.Db_Conn, True, conn_mdb_int)
            Else
                mio_db_sicurezza.Rec_Mod(FrHome.var.Db_Conn, conn_mdb_int)
            End If
            ' Next expected id for db_sicurezza.
            id_vst_new = mio_db_sicurezza.Id + 1
        Next

        dt_sic = Nothing

        conn_mdb_int.Close()
        conn_mdb_arc.Close()
        conn_mdb_int_old.Close()
        conn_mdb_arc_old.Close()

        conn_mdb_int = Funz_Db.Apri_Connessione(FrHome.var.Db_Conn)
        conn_mdb_arc = Funz_Db.Apri_Connessione(FrHome.var.Db_Arc_Conn)

        conn_mdb_int_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Int)
        conn_mdb_arc_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Arc)

        'SMARTCARD
        mio_db_smartcard = New db_smartcard
        ' Boundary id for db_smartcard.
        mio_db_smartcard.Rec_FindFirst(PathDatabaseOld_Int, "ORDER BY id DESC", conn_mdb_int)
        id_vst_last = mio_db_smartcard.Id

        dt_smar = New Data.DataSet
        sub_db.Ricerca(PathDatabaseOld_Int, dt_smar, "SELECT * FROM db_smartcard ORDER BY id", conn_mdb_int_old)
        If dt_smar.Tables(0).Rows.Count > 0 Then id_vst = dt_smar.Tables(0).Rows(dt_smar.Tables(0).Rows.Count - 1)("id") Else id_vst = 0

        id_vst_new = 1
        For N_Ris = 0 To dt_smar.Tables(0).Rows.Count - 1
            If dt_smar.Tables(0).Rows(N_Ris)("id") > id_vst_new Then
                'SE ESISTE L'ULTIMO ID INSERITO DA VELRITEC TENGO I RECORD MA AUMENTO DEI NUMERI DI ID
                'SE NON ESISTE DEVO CANCELLARE I RECORD CHE NON ESISTONO PIù
                If id_vst_last < dt_smar.Tables(0).Rows(N_Ris)("id") Then

                    ' Gap filling for smart card ids above the boundary.
                    For riga = id_vst_new To dt_smar.Tables(0).Rows(N_Ris)("id") - 1
                        mio_db_smartcard = New db_smartcard
                        mio_db_smartcard.Rec_Add(FrHome.var.Db_Conn, True, conn_mdb_int)
                        sub_db.Rec_Delete(FrHome.var.Db_Conn, "db_smartcard", mio_db_smartcard.Id, conn_mdb_int)
                    Next

                End If
            End If

            mio_db_smartcard = New db_smartcard
            mio_db_smartcard.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE id = " & dt_smar.Tables(0).Rows(N_Ris)("id"), conn_mdb_int)
            ' The user reference, deposit, activation and expiry dates and the card password
            ' column are copied as stored in the old row.
            If Not IsDBNull(dt_smar.Tables(0).Rows(N_Ris)("user_tipo")) Then mio_db_smartcard.User_Tipo = dt_smar.Tables(0).Rows(N_Ris)("user_tipo")
            If Not IsDBNull(dt_smar.Tables(0).Rows(N_Ris)("user_id")) Then mio_db_smartcard.User_Id = dt_smar.Tables(0).Rows(N_Ris)("user_id")
            If Not IsDBNull(dt_smar.Tables(0).Rows(N_Ris)("caparra")) Then mio_db_smartcard.Caparra = dt_smar.Tables(0).Rows(N_Ris)("caparra")
            If Not IsDBNull(dt_smar.Tables(0).Rows(N_Ris)("dataattivazione")) Then mio_db_smartcard.DataAttivazione = dt_smar.Tables(0).Rows(N_Ris)("dataattivazione")
            If Not IsDBNull(dt_smar.Tables(0).Rows(N_Ris)("datascadenza")) Then mio_db_smartcard.DataScadenza = dt_smar.Tables(0).Rows(N_Ris)("datascadenza")
            If Not IsDBNull(dt_smar.Tables(0).Rows(N_Ris)("sc_pwd")) Then mio_db_smartcard.Sc_Pwd = dt_smar.Tables(0).Rows(N_Ris)("sc_pwd")
            If Not IsDBNull(dt_smar.Tables(0).Rows(N_Ris)("onoff")) Then mio_db_smartcard.OnOff = dt_smar.Tables(0).Rows(N_Ris)("onoff")

            If mio_db_smartcard.Id = 0 Then
                mio_db_smartcard.Rec_Add(FrHome.var.Db_Conn, True, conn_mdb_int)
            Else
                mio_db_smartcard.Rec_Mod(FrHome.var.Db_Conn, conn_mdb_int)
            End If
            ' Next expected id for db_smartcard.
            id_vst_new = mio_db_smartcard.Id + 1
        Next

        dt_smar = Nothing

        conn_mdb_int.Close()
        conn_mdb_arc.Close()
        conn_mdb_int_old.Close()
        conn_mdb_arc_old.Close()

        conn_mdb_int = Funz_Db.Apri_Connessione(FrHome.var.Db_Conn)
        conn_mdb_arc = Funz_Db.Apri_Connessione(FrHome.var.Db_Arc_Conn)

        conn_mdb_int_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Int)
        conn_mdb_arc_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Arc)

        ' Unlike the sections before it, the printers section has its own Try with an empty Catch.
        ' Any exception here, including a missing db_stampanti table in the old file, ends only
        ' this section, and the copy goes on with the tariffs.
        Try
            'STAMPANTE
            Dim mio_db_stamp As New db_stampanti
            ' The db_stampanti object is declared inside this Try, so it exists only for this
            ' section.
            mio_db_stamp.Rec_FindFirst(PathDatabaseOld_Int, "ORDER BY id DESC", conn_mdb_int)
            id_vst_last = mio_db_stamp.Id

            dt_stamp = New Data.DataSet
            sub_db.Ricerca(PathDatabaseOld_Int, dt_stamp, "SELECT * FROM db_stampanti ORDER BY id", conn_mdb_int_old)
            If dt_stamp.Tables(0).Rows.Count > 0 Then id_vst = dt_stamp.Tables(0).Rows(dt_stamp.Tables(0).Rows.Count - 1)("id") Else id_vst = 0

            id_vst_new = 1
            For N_Ris = 0 To dt_stamp.Tables(0).Rows.Count - 1
                If dt_stamp.Tables(0).Rows(N_Ris)("id") > id_vst_new Then
                    'SE ESISTE L'ULTIMO ID INSERITO DA VELRITEC TENGO I RECORD MA AUMENTO DEI NUMERI DI ID
                    'SE NON ESISTE DEVO CANCELLARE I RECORD CHE NON ESISTONO PIù
                    If id_vst_last < dt_stamp.Tables(0).Rows(N_Ris)("id") Then

                        ' Gap filling for printer ids, as in the earlier tables.
                        For riga = id_vst_new To dt_stamp.Tables(0).Rows(N_Ris)("id") - 1
                            mio_db_stamp = New db_stampanti
                            mio_db_stamp.Rec_Add(FrHome.var.Db_Conn, True, conn_mdb_int)
                            sub_db.Rec_Delete(FrHome.var.Db_Conn, "db_stampanti", mio_db_stamp.Id, conn_mdb_int)
                        Next

                    End If
                End If

                mio_db_stamp = New db_stampanti
                mio_db_stamp.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE id = " & dt_stamp.Tables(0).Rows(N_Ris)("id"), conn_mdb_int)
                ' Only nome, importo and onoff are copied for each printer.
                If Not IsDBNull(dt_stamp.Tables(0).Rows(N_Ris)("nome")) Then mio_db_stamp.Nome = dt_stamp.Tables(0).Rows(N_Ris)("nome")
                If Not IsDBNull(dt_stamp.Tables(0).Rows(N_Ris)("importo")) Then mio_db_stamp.Importo = dt_stamp.Tables(0).Rows(N_Ris)("importo")
                If Not IsDBNull(dt_stamp.Tables(0).Rows(N_Ris)("onoff")) Then mio_db_stamp.OnOff = dt_stamp.Tables(0).Rows(N_Ris)("onoff")

                If mio_db_stamp.Id = 0 Then
                    mio_db_stamp.Rec_Add(FrHome.var.Db_Conn, True, conn_mdb_int)
                Else
                    mio_db_stamp.Rec_Mod(FrHome.var.Db_Conn, conn_mdb_int)
                End If
                ' Next expected printer id. After an exception this is skipped along with the rest
                ' of the section.
                id_vst_new = mio_db_stamp.Id + 1
            Next

            dt_stamp = Nothing
        Catch ex As Exception

        End Try

        ' These closes run after the inner Try whether or not the printers section failed.
        conn_mdb_int.Close()
        conn_mdb_arc.Close()
        conn_mdb_int_old.Close()
        conn_mdb_arc_old.Close()

        conn_mdb_int = Funz_Db.Apri_Connessione(FrHome.var.Db_Conn)
        conn_mdb_arc = Funz_Db.Apri_Connessione(FrHome.var.Db_Arc_Conn)

        conn_mdb_int_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Int)
        conn_mdb_arc_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Arc)

        'TARIFFA
        mio_db_tariffe = New db_tariffe
        ' Boundary id for db_tariffe.
        mio_db_tariffe.Rec_FindFirst(PathDatabaseOld_Int, "ORDER BY id DESC", conn_mdb_int)
        id_vst_last = mio_db_tariffe.Id

        dt_tari = New Data.DataSet
        sub_db.Ricerca(PathDatabaseOld_Int, dt_tari, "SELECT * FROM db_tariffe ORDER BY id", conn_mdb_int_old)
        If dt_tari.Tables(0).Rows.Count > 0 Then id_vst = dt_tari.Tables(0).Rows(dt_tari.Tables(0).Rows.Count - 1)("id") Else id_vst = 0

        id_vst_new = 1
        For N_Ris = 0 To dt_tari.Tables(0).Rows.Count - 1
            If dt_tari.Tables(0).Rows(N_Ris)("id") > id_vst_new Then
                'SE ESISTE L'ULTIMO ID INSERITO DA VELRITEC TENGO I RECORD MA AUMENTO DEI NUMERI DI ID
                'SE NON ESISTE DEVO CANCELLARE I RECORD CHE NON ESISTONO PIù
                If id_vst_last < dt_tari.Tables(0).Rows(N_Ris)("id") Then

                    ' Gap filling for tariff ids above the boundary.
                    For riga = id_vst_new To dt_tari.Tables(0).Rows(N_Ris)("id") - 1
                        mio_db_tariffe = New db_tariffe
                        mio_db_tariffe.Rec_Add(FrHome.var.Db_Conn, True, conn_mdb_int)
                        sub_db.Rec_Delete(FrHome.var.Db_Conn, "db_tariffe", mio_db_tariffe.Id, conn_mdb_int)
                    Next

                End If
            End If

            mio_db_tariffe = New db_tariffe
            mio_db_tariffe.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE id = " & dt_tari.Tables(0).Rows(N_Ris)("id"), conn_mdb_int)
            ' Every pricing column is copied verbatim: type, price, step, interval, minimum,
            ' maximum, maximum time and time-based flag. Each is skipped when its old value is
            ' null.
            If Not IsDBNull(dt_tari.Tables(0).Rows(N_Ris)("nome")) Then mio_db_tariffe.Nome = dt_tari.Tables(0).Rows(N_Ris)("nome")
            If Not IsDBNull(dt_tari.Tables(0).Rows(N_Ris)("tariffa_tipo")) Then mio_db_tariffe.Tariffa_Tipo = dt_tari.Tables(0).Rows(N_Ris)("tariffa_tipo")
            If Not IsDBNull(dt_tari.Tables(0).Rows(N_Ris)("tariffa_prezzo")) Then mio_db_tariffe.Tariffa_Prezzo = dt_tari.Tables(0).Rows(N_Ris)("tariffa_prezzo")
            If Not IsDBNull(dt_tari.Tables(0).Rows(N_Ris)("tariffa_scatto")) Then mio_db_tariffe.Tariffa_Scatto = dt_tari.Tables(0).Rows(N_Ris)("tariffa_scatto")
            If Not IsDBNull(dt_tari.Tables(0).Rows(N_Ris)("tariffa_intervallo")) Then mio_db_tariffe.Tariffa_Intervallo = dt_tari.Tables(0).Rows(N_Ris)("tariffa_intervallo")
            If Not IsDBNull(dt_tari.Tables(0).Rows(N_Ris)("tariffa_min")) Then mio_db_tariffe.Tariffa_Min = dt_tari.Tables(0).Rows(N_Ris)("tariffa_min")
            If Not IsDBNull(dt_tari.Tables(0).Rows(N_Ris)("tariffa_max")) Then mio_db_tariffe.Tariffa_Max = dt_tari.Tables(0).Rows(N_Ris)("tariffa_max")
            If Not IsDBNull(dt_tari.Tables(0).Rows(N_Ris)("tariffa_timemax")) Then mio_db_tariffe.Tariffa_TimeMax = dt_tari.Tables(0).Rows(N_Ris)("tariffa_timemax")
            If Not IsDBNull(dt_tari.Tables(0).Rows(N_Ris)("tariffa_temporale")) Then mio_db_tariffe.Tariffa_Temporale = dt_tari.Tables(0).Rows(N_Ris)("tariffa_temporale")
            ' happyhour, programmi, sitiweb and servizi are copied as stored. If they hold ids of
            ' the tables copied earlier, they stay valid only where those ids were reproduced.
            If Not IsDBNull(dt_tari.Tables(0).Rows(N_Ris)("happyhour")) Then mio_db_tariffe.HappyHour = dt_tari.Tables(0).Rows(N_Ris)("happyhour")
            If Not IsDBNull(dt_tari.Tables(0).Rows(N_Ris)("programmi")) Then mio_db_tariffe.Programmi = dt_tari.Tables(0).Rows(N_Ris)("programmi")
            If Not IsDBNull(dt_tari.Tables(0).Rows(N_Ris)("sitiweb")) Then mio_db_tariffe.SitiWeb = dt_tari.Tables(0).Rows(N_Ris)("sitiweb")
            If Not IsDBNull(dt_tari.Tables(0).Rows(N_Ris)("servizi")) Then mio_db_tariffe.Servizi = dt_tari.Tables(0).Rows(N_Ris)("servizi")
            If Not IsDBNull(dt_tari.Tables(0).Rows(N_Ris)("extra")) Then mio_db_tariffe.Extra = dt_tari.Tables(0).Rows(N_Ris)("extra")
            If Not IsDBNull(dt_tari.Tables(0).Rows(N_Ris)("onoff")) Then mio_db_tariffe.OnOff = dt_tari.Tables(0).Rows(N_Ris)("onoff")

            If mio_db_tariffe.Id = 0 Then
                mio_db_tariffe.Rec_Add(FrHome.var.Db_Conn, True, conn_mdb_int)
            Else
                mio_db_tariffe.Rec_Mod(FrHome.var.Db_Conn, conn_mdb_int)
            End If
            ' Next expected tariff id.
            id_vst_new = mio_db_tariffe.Id + 1
        Next

        dt_tari = Nothing

        conn_mdb_int.Close()
        conn_mdb_arc.Close()
        conn_mdb_int_old.Close()
        conn_mdb_arc_old.Close()

        conn_mdb_int = Funz_Db.Apri_Connessione(FrHome.var.Db_Conn)
        conn_mdb_arc = Funz_Db.Apri_Connessione(FrHome.var.Db_Arc_Conn)

        conn_mdb_int_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Int)
        conn_mdb_arc_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Arc)

        'TARIFFA PREPAGATE
        mio_db_tariffe_pre = New db_tariffe_prepagate
        ' Boundary id for db_tariffe_prepagate.
        mio_db_tariffe_pre.Rec_FindFirst(PathDatabaseOld_Int, "ORDER BY id DESC", conn_mdb_int)
        id_vst_last = mio_db_tariffe_pre.Id

        dt_tari_pre = New Data.DataSet
        sub_db.Ricerca(PathDatabaseOld_Int, dt_tari_pre, "SELECT * FROM db_tariffe_prepagate ORDER BY id", conn_mdb_int_old)
        If dt_tari_pre.Tables(0).Rows.Count > 0 Then id_vst = dt_tari_pre.Tables(0).Rows(dt_tari_pre.Tables(0).Rows.Count - 1)("id") Else id_vst = 0

        id_vst_new = 1
        For N_Ris = 0 To dt_tari_pre.Tables(0).Rows.Count - 1
            If dt_tari_pre.Tables(0).Rows(N_Ris)("id") > id_vst_new Then
                'SE ESISTE L'ULTIMO ID INSERITO DA VELRITEC TENGO I RECORD MA AUMENTO DEI NUMERI DI ID
                'SE NON ESISTE DEVO CANCELLARE I RECORD CHE NON ESISTONO PIù
                If id_vst_last < dt_tari_pre.Tables(0).Rows(N_Ris)("id") Then

                    ' Gap filling for prepaid tariff ids.
                    For riga = id_vst_new To dt_tari_pre.Tables(0).Rows(N_Ris)("id") - 1
                        mio_db_tariffe_pre = New db_tariffe_prepagate
                        mio_db_tariffe_pre.Rec_Add(FrHome.var.Db_Conn, True, conn_mdb_int)
                        sub_db.Rec_Delete(FrHome.var.Db_Conn, "db_tariffe_prepagate", mio_db_tariffe_pre.Id, conn_mdb_int)
                    Next

                End If
            End If

            mio_db_tariffe_pre = New db_tariffe_prepagate
            mio_db_tariffe_pre.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE id = " & dt_tari_pre.Tables(0).Rows(N_Ris)("id"), conn_mdb_int)
            ' Only valore, tariffa and onoff are copied for each prepaid tariff.
            If Not IsDBNull(dt_tari_pre.Tables(0).Rows(N_Ris)("valore")) Then mio_db_tariffe_pre.Valore = dt_tari_pre.Tables(0).Rows(N_Ris)("valore")
            If Not IsDBNull(dt_tari_pre.Tables(0).Rows(N_Ris)("tariffa")) Then mio_db_tariffe_pre.Tariffa = dt_tari_pre.Tables(0).Rows(N_Ris)("tariffa")
            If Not IsDBNull(dt_tari_pre.Tables(0).Rows(N_Ris)("onoff")) Then mio_db_tariffe_pre.OnOff = dt_tari_pre.Tables(0).Rows(N_Ris)("onoff")

            If mio_db_tariffe_pre.Id = 0 Then
                mio_db_tariffe_pre.Rec_Add(FrHome.var.Db_Conn, True, conn_mdb_int)
            Else
                mio_db_tariffe_pre.Rec_Mod(FrHome.var.Db_Conn, conn_mdb_int)
            End If
            ' Next expected prepaid tariff id.
            id_vst_new = mio_db_tariffe_pre.Id + 1
        Next

        dt_tari_pre = Nothing

        conn_mdb_int.Close()
        conn_mdb_arc.Close()
        conn_mdb_int_old.Close()
        conn_mdb_arc_old.Close()

        conn_mdb_int = Funz_Db.Apri_Connessione(FrHome.var.Db_Conn)
        conn_mdb_arc = Funz_Db.Apri_Connessione(FrHome.var.Db_Arc_Conn)

        conn_mdb_int_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Int)
        conn_mdb_arc_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Arc)

        'USER
        mio_db_user = New db_user
        ' Boundary id for db_user.
        mio_db_user.Rec_FindFirst(PathDatabaseOld_Int, "ORDER BY id DESC", conn_mdb_int)
        id_vst_last = mio_db_user.Id

        dt_user = New Data.DataSet
        sub_db.Ricerca(PathDatabaseOld_Int, dt_user, "SELECT * FROM db_user ORDER BY id", conn_mdb_int_old)
        If dt_user.Tables(0).Rows.Count > 0 Then id_vst = dt_user.Tables(0).Rows(dt_user.Tables(0).Rows.Count - 1)("id") Else id_vst = 0

        id_vst_new = 1
        For N_Ris = 0 To dt_user.Tables(0).Rows.Count - 1
            If dt_user.Tables(0).Rows(N_Ris)("id") > id_vst_new Then
                'SE ESISTE L'ULTIMO ID INSERITO DA VELRITEC TENGO I RECORD MA AUMENTO DEI NUMERI DI ID
                'SE NON ESISTE DEVO CANCELLARE I RECORD CHE NON ESISTONO PIù
                If id_vst_last < dt_user.Tables(0).Rows(N_Ris)("id") Then

                    ' Gap filling for user ids above the boundary.
                    For riga = id_vst_new To dt_user.Tables(0).Rows(N_Ris)("id") - 1
                        mio_db_user = New db_user
                        mio_db_user.Rec_Add(FrHome.var.Db_Conn, True, conn_mdb_int)
                        sub_db.Rec_Delete(FrHome.var.Db_Conn, "db_user", mio_db_user.Id, conn_mdb_int)
                    Next

                End If
            End If

            mio_db_user = New db_user
            mio_db_user.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE id = " & dt_user.Tables(0).Rows(N_Ris)("id"), conn_mdb_int)
            ' uid and pwd are copied as stored in the old row. chiavi and logo are copied the same
            ' way.
            If Not IsDBNull(dt_user.Tables(0).Rows(N_Ris)("nome")) Then mio_db_user.Nome = dt_user.Tables(0).Rows(N_Ris)("nome")
            If Not IsDBNull(dt_user.Tables(0).Rows(N_Ris)("uid")) Then mio_db_user.UId = dt_user.Tables(0).Rows(N_Ris)("uid")
            If Not IsDBNull(dt_user.Tables(0).Rows(N_Ris)("pwd")) Then mio_db_user.Pwd = dt_user.Tables(0).Rows(N_Ris)("pwd")
            If Not IsDBNull(dt_user.Tables(0).Rows(N_Ris)("chiavi")) Then mio_db_user.Chiavi = dt_user.Tables(0).Rows(N_Ris)("chiavi")
            If Not IsDBNull(dt_user.Tables(0).Rows(N_Ris)("logo")) Then mio_db_user.Logo = dt_user.Tables(0).Rows(N_Ris)("logo")
            If Not IsDBNull(dt_user.Tables(0).Rows(N_Ris)("onoff")) Then mio_db_user.OnOff = dt_user.Tables(0).Rows(N_Ris)("onoff")

            If mio_db_user.Id = 0 Then
                mio_db_user.Rec_Add(FrHome.var.Db_Conn, True, conn_mdb_int)
            Else
                mio_db_user.Rec_Mod(FrHome.var.Db_Conn, conn_mdb_int)
            End If
            ' Next expected user id. This is the last table copied with the id scheme.
            id_vst_new = mio_db_user.Id + 1
        Next

        dt_user = Nothing

        conn_mdb_int.Close()
        conn_mdb_arc.Close()
        conn_mdb_int_old.Close()
        conn_mdb_arc_old.Close()

        conn_mdb_int = Funz_Db.Apri_Connessione(FrHome.var.Db_Conn)
        conn_mdb_arc = Funz_Db.Apri_Connessione(FrHome.var.Db_Arc_Conn)

        conn_mdb_int_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Int)
        conn_mdb_arc_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Arc)

        'MOVIMENTI
        dt_mov = New Data.DataSet
        ' Movements come from the old archive file through conn_mdb_arc_old and go to the current
        ' archive. They are not matched by id, so no gap filling takes place here.
        sub_db.Ricerca(PathDatabaseOld_Arc, dt_mov, "SELECT * FROM db_mov ORDER BY id", conn_mdb_arc_old)
        For N_Ris = 0 To dt_mov.Tables(0).Rows.Count - 1

            Dim mio_db_mov As New db_mov
            ' A movement counts as already present when type, start, end and POS address all
            ' match. Each value is joined with "" so that a DBNull becomes empty text, and single
            ' quotes are doubled so the value can sit inside a quoted SQL literal. The dates are
            ' compared in the text form produced by their string conversion.
            mio_db_mov.Rec_FindFirst(FrHome.var.Db_Arc_Conn, "WHERE tipomov = '" & Replace(dt_mov.Tables(0).Rows(N_Ris)("tipomov") & "", "'", "''") & "' " &
                                     "AND dataorainizio = '" & Replace(dt_mov.Tables(0).Rows(N_Ris)("dataorainizio") & "", "'", "''") & "' " &
                                     "AND dataorafine = '" & Replace(dt_mov.Tables(0).Rows(N_Ris)("dataorafine") & "", "'", "''") & "' " &
                                     "AND pos_ip = '" & Replace(dt_mov.Tables(0).Rows(N_Ris)("pos_ip") & "", "'", "''") & "' ", conn_mdb_arc)

            ' Null columns are skipped as elsewhere. The old point_id column is stored into
            ' Filiale_Id, while the other columns go to properties of matching names.
            If Not IsDBNull(dt_mov.Tables(0).Rows(N_Ris)("tipomov")) Then mio_db_mov.TipoMov = dt_mov.Tables(0).Rows(N_Ris)("tipomov")
            If Not IsDBNull(dt_mov.Tables(0).Rows(N_Ris)("dataorainizio")) Then mio_db_mov.DataOraInizio = dt_mov.Tables(0).Rows(N_Ris)("dataorainizio")
            If Not IsDBNull(dt_mov.Tables(0).Rows(N_Ris)("dataorafine")) Then mio_db_mov.DataOraFine = dt_mov.Tables(0).Rows(N_Ris)("dataorafine")
            If Not IsDBNull(dt_mov.Tables(0).Rows(N_Ris)("durata")) Then mio_db_mov.Durata = dt_mov.Tables(0).Rows(N_Ris)("durata")
            If Not IsDBNull(dt_mov.Tables(0).Rows(N_Ris)("catena_id")) Then mio_db_mov.Catena_Id = dt_mov.Tables(0).Rows(N_Ris)("catena_id")
            If Not IsDBNull(dt_mov.Tables(0).Rows(N_Ris)("point_id")) Then mio_db_mov.Filiale_Id = dt_mov.Tables(0).Rows(N_Ris)("point_id")
            If Not IsDBNull(dt_mov.Tables(0).Rows(N_Ris)("pos_id")) Then mio_db_mov.Pos_Id = dt_mov.Tables(0).Rows(N_Ris)("pos_id")
            If Not IsDBNull(dt_mov.Tables(0).Rows(N_Ris)("pos_ip")) Then mio_db_mov.Pos_Ip = dt_mov.Tables(0).Rows(N_Ris)("pos_ip")
            If Not IsDBNull(dt_mov.Tables(0).Rows(N_Ris)("pos_nome")) Then mio_db_mov.Pos_Nome = dt_mov.Tables(0).Rows(N_Ris)("pos_nome")
            If Not IsDBNull(dt_mov.Tables(0).Rows(N_Ris)("user_id")) Then mio_db_mov.User_Id = dt_mov.Tables(0).Rows(N_Ris)("user_id")
            If Not IsDBNull(dt_mov.Tables(0).Rows(N_Ris)("login_tipo")) Then mio_db_mov.Login_Tipo = dt_mov.Tables(0).Rows(N_Ris)("login_tipo")
            If Not IsDBNull(dt_mov.Tables(0).Rows(N_Ris)("login_id")) Then mio_db_mov.Login_Id = dt_mov.Tables(0).Rows(N_Ris)("login_id")
            If Not IsDBNull(dt_mov.Tables(0).Rows(N_Ris)("login_txt")) Then mio_db_mov.Login_Txt = dt_mov.Tables(0).Rows(N_Ris)("login_txt")
            If Not IsDBNull(dt_mov.Tables(0).Rows(N_Ris)("valore")) Then mio_db_mov.Valore = dt_mov.Tables(0).Rows(N_Ris)("valore")
            If Not IsDBNull(dt_mov.Tables(0).Rows(N_Ris)("tariffa")) Then mio_db_mov.Tariffa = dt_mov.Tables(0).Rows(N_Ris)("tariffa")
            If Not IsDBNull(dt_mov.Tables(0).Rows(N_Ris)("extra")) Then mio_db_mov.Extra = dt_mov.Tables(0).Rows(N_Ris)("extra")
            If Not IsDBNull(dt_mov.Tables(0).Rows(N_Ris)("pagato")) Then mio_db_mov.Pagato = dt_mov.Tables(0).Rows(N_Ris)("pagato")
            If Not IsDBNull(dt_mov.Tables(0).Rows(N_Ris)("onoff")) Then mio_db_mov.OnOff = dt_mov.Tables(0).Rows(N_Ris)("onoff")

            ' A matching movement is overwritten with the old values; otherwise a new archive
            ' record is added. Running the method again therefore updates such rows instead of
            ' duplicating them, as long as the four matching fields are unchanged.
            If mio_db_mov.Id = 0 Then
                mio_db_mov.Rec_Add(FrHome.var.Db_Arc_Conn, True, conn_mdb_arc)
            Else
                mio_db_mov.Rec_Mod(FrHome.var.Db_Arc_Conn, conn_mdb_arc)
            End If
            id_vst_new = mio_db_mov.Id + 1
        Next

        dt_mov = Nothing

        conn_mdb_int.Close()
        conn_mdb_arc.Close()
        conn_mdb_int_old.Close()
        conn_mdb_arc_old.Close()

        conn_mdb_int = Funz_Db.Apri_Connessione(FrHome.var.Db_Conn)
        conn_mdb_arc = Funz_Db.Apri_Connessione(FrHome.var.Db_Arc_Conn)

        conn_mdb_int_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Int)
        conn_mdb_arc_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Arc)

        ' The sessions section has its own Try with an empty Catch. A failure anywhere in it, from
        ' decryption to writing a file, skips the remaining sessions, and the options section
        ' still runs.
        Try
            'SESSIONI
            dt_old = New Data.DataSet
            ' Session rows are read from the old archive file. This section writes nothing to any
            ' database, only text files under Db_Path.
            sub_db.Ricerca(PathDatabaseOld_Arc, dt_old, "SELECT * FROM db_sessione ORDER BY id", conn_mdb_arc_old)
            For N_Ris = 0 To dt_old.Tables(0).Rows.Count - 1
                ' Rows with a null history produce no file.
                If Not IsDBNull(dt_old.Tables(0).Rows(N_Ris)("history")) Then
                    Dim str_str As String = dt_old.Tables(0).Rows(N_Ris)("history")

                    ' The stored history is decrypted with the Reg_File mode of funz_txt. An empty
                    ' result produces no file for this row.
                    str_str = funz_txt.DecryptString128Bit(str_str, funz_txt.TipoCri.Reg_File)

                    If Len(str_str) > 0 Then
                        ' The history is split into lines on CR LF. The loop bound of UBound minus
                        ' one leaves out the last piece, which is the empty text after the final
                        ' line break when the history ends with one.
                        Dim str_spl() As String = Split(str_str, vbCrLf)

                        Dim phase_1 As String = ""
                        Dim phase_vali() As String
                        Dim phase_vali_d As DateTime
                        ' phase_1 is declared with an initial value inside this block, so it
                        ' starts empty again for every session row. That is why the first-line
                        ' test below works once per file.
                        For riga = 0 To UBound(str_spl) - 1
                            ' Each line needs at least two tab-separated fields. A line without a
                            ' tab is left out of the file.
                            phase_vali = Split(str_spl(riga), vbTab)
                            ' Field 1, with its first character dropped and every closing
                            ' parenthesis removed, must parse as a date. A field made of an
                            ' opening parenthesis, a date and a closing parenthesis is reduced to
                            ' the bare date. AndAlso keeps lines with fewer than two fields from
                            ' being indexed, and IsDate uses the current culture.
                            If UBound(phase_vali) >= 1 AndAlso IsDate(Replace(Mid(phase_vali(1), 2), ")", "")) Then
                                ' The cleaned text is converted to DateTime at run time. IsDate
                                ' has already accepted it on the line above.
                                phase_vali_d = Replace(Mid(phase_vali(1), 2), ")", "")

                                ' Only the first line kept in the file sets the file's timestamp.
                                If phase_1 = "" Then phase_vali_d_old = phase_vali_d

                                ' Each kept line becomes three tab-separated fields: the constant
                                ' 1, the cleaned date text and field 0 of the old line. Any fields
                                ' after the second are dropped. Example: A, tab, (T), tab, Z
                                ' becomes 1, tab, T, tab, A.
                                phase_1 &= "1" & vbTab & Replace(Mid(phase_vali(1), 2), ")", "") & vbTab & phase_vali(0) & vbCrLf

                            End If
                        Next
                        ' A file is written only when at least one line of this session was kept.
                        If phase_1 > "" Then
                            ' The sessioni folder under Db_Path is created on first use.
                            If Not IO.Directory.Exists(FrHome.var.Db_Path & "\sessioni") Then IO.Directory.CreateDirectory(FrHome.var.Db_Path & "\sessioni")
                            ' Session files are grouped in one folder per day. The folder is named
                            ' from the first kept timestamp with the pattern yy MM dd: two-digit
                            ' year, month and day separated by spaces.
                            If Not IO.Directory.Exists(FrHome.var.Db_Path & "\sessioni\" & Format(phase_vali_d_old, "yy MM dd")) Then IO.Directory.CreateDirectory(FrHome.var.Db_Path & "\sessioni\" & Format(phase_vali_d_old, "yy MM dd"))

                            ' The file name is the same timestamp to the second, as
                            ' yyyyMMddHHmmss, followed by -.weblog. This StreamWriter constructor
                            ' replaces an existing file, so two sessions whose first kept lines
                            ' share a second end with the later session's text.
                            Dim FS_log As New IO.StreamWriter(FrHome.var.Db_Path & "\sessioni\" & Format(phase_vali_d_old, "yy MM dd") & "\" & Format(phase_vali_d_old, "yyyyMMddHHmmss") & "-.weblog")
                            FS_log.Write(phase_1)
                            ' Closing flushes the text and releases the file before the next
                            ' session row is handled.
                            FS_log.Close()
                        End If
                    End If

                End If
            Next

            dt_old = Nothing
        Catch ex As Exception

        End Try

        ' These closes run after the sessions Try whether or not it failed.
        conn_mdb_int.Close()
        conn_mdb_arc.Close()
        conn_mdb_int_old.Close()
        conn_mdb_arc_old.Close()

        conn_mdb_int = Funz_Db.Apri_Connessione(FrHome.var.Db_Conn)
        conn_mdb_arc = Funz_Db.Apri_Connessione(FrHome.var.Db_Arc_Conn)

        conn_mdb_int_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Int)
        conn_mdb_arc_old = Funz_Db.Apri_Connessione(PathDatabaseOld_Arc)

        'OPZIONI
        dt_option = New Data.DataSet
        ' Options are read from the old internal file and matched by titolo rather than by id, so
        ' their ids in the target are whatever Rec_Add assigns.
        sub_db.Ricerca(PathDatabaseOld_Int, dt_option, "SELECT * FROM db_option ORDER BY id", conn_mdb_int_old)
        For N_Ris = 0 To dt_option.Tables(0).Rows.Count - 1

            Dim mio_db_opt As New db_option
            ' titolo is joined with "" and has its quotes doubled, the same way the movements
            ' lookup builds its condition.
            mio_db_opt.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE titolo = '" & Replace(dt_option.Tables(0).Rows(N_Ris)("titolo") & "", "'", "''") & "'", conn_mdb_int)
            If Not IsDBNull(dt_option.Tables(0).Rows(N_Ris)("titolo")) Then mio_db_opt.Titolo = dt_option.Tables(0).Rows(N_Ris)("titolo")
            If Not IsDBNull(dt_option.Tables(0).Rows(N_Ris)("valore")) Then mio_db_opt.Valore = dt_option.Tables(0).Rows(N_Ris)("valore")

            ' A titolo not yet present in the target is added. An existing one has its valore
            ' replaced when the old value is not null.
            If mio_db_opt.Id = 0 Then
                mio_db_opt.Rec_Add(FrHome.var.Db_Conn, True, conn_mdb_int)
            Else
                mio_db_opt.Rec_Mod(FrHome.var.Db_Conn, conn_mdb_int)
            End If
            id_vst_new = mio_db_opt.Id + 1
        Next

        dt_option = Nothing

        Finally
            ' Closes whichever connections the variables hold at this point. On a normal run that
            ' is the set opened for the options section; after an uncaught exception it is the set
            ' of the section that failed.
            conn_mdb_int.Close()
            conn_mdb_arc.Close()
            conn_mdb_int_old.Close()
            conn_mdb_arc_old.Close()
        End Try

    End Sub

End Class
