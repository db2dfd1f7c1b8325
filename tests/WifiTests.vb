Imports Xunit
Imports VelriTec
Imports MySql.Data.MySqlClient
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' The Wi-Fi hotspot jobs against the RADIUS database (MariaDB, loaded from stubs/radius.sql). One
''' server serves every run on the machine: each test names its nas, cards and stations afresh.
''' </summary>
Public Class WifiTests

    ' Five random letters: the nas name (its first three letters select the start's import).
    Private Shared Function Nuovo() As String
        ' Seeding each Random from a fresh Guid's hash keeps two calls made in the same instant
        ' from drawing the same letters.
        Dim r As New Random(Guid.NewGuid().GetHashCode())
        ' Each of the five characters is a lowercase letter from a to z, so there are 26^5
        ' possible names; a name that is unique per run is what keeps rows from different runs
        ' apart on the shared server.
        Return New String(Enumerable.Range(0, 5).Select(Function(i) ChrW(AscW("a"c) + r.Next(26))).ToArray())
    End Function

    ' Wi-Fi on with a nas name, as Options > 06 stores them; load_nas builds the RADIUS connection.
    Private Shared Function HomeWifi(nas As String) As Fr_Home
        ' Starts from a home whose four databases are newly created, so the two options are the
        ' only ones saved; load_nas runs last so that it finds both of them.
        Dim h As Fr_Home = TestDb.NuovaHome()
        sw_opz.SalvaInav(h, "wifi_attivo", "S")
        sw_opz.SalvaInav(h, "nas", nas)
        h.opz.load_nas(h)
        Return h
    End Function

    Private Shared Function Sql(h As Fr_Home, testo As String, ParamArray valori() As Object) As Object
        Using c As New MySqlConnection(h.var.Db_mysql)
            c.Open()
            Dim cmd As New MySqlCommand(testo, c)
            For i As Integer = 0 To valori.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valori(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Private Shared Function Ctl(f As Form, nome As String) As Control
        ' Searches child controls at any depth and takes the first match; a missing name throws
        ' rather than returning Nothing.
        Return f.Controls.Find(nome, True)(0)
    End Function

    Private Shared Sub Chiama(o As Object, metodo As String)
        ' Runs a private event handler the way a click or tick would, with a null sender and empty
        ' event args; a misspelt name makes GetMethod return Nothing and the Invoke fail.
        o.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(o, {Nothing, EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub Vendita_prepagata_activates_the_card_on_radius_and_records_the_sale()
        ' The cards carry the nas name, so the WHERE clauses below only ever match this run's
        ' rows.
        Dim nas As String = Nuovo(), card1 As String = nas & "-1", card2 As String = nas & "-2"
        Dim h As Fr_Home = HomeWifi(nas)
        Assert.Equal("S", h.var.wifi)
        Sql(h, "INSERT INTO gestionale.societa (nas_shortname) VALUES (@p0)", nas)
        ' This id is the value the sale must later write into sold_by_id.
        Dim idNas As Integer = CInt(Sql(h, "SELECT id_societa FROM gestionale.societa WHERE nas_shortname=@p0", nas))
        ' Links the nas to the chain "c" & nas, the same name the cards carry as roaming, which is
        ' why each sold card must end up in two RADIUS groups.
        Sql(h, "INSERT INTO gestionale.catene_nas (cnas_id, ccat_id) VALUES (@p0, @p1)", nas, "c" & nas)
        ' card1 is in state A and comes with its own 3600 allowance and expiry date; card2 is in
        ' state S and has neither.
        Sql(h, "INSERT INTO prepagate (id, codice, stato, gruppo, roaming, minuti_tot, scadenza, data_scadenza) VALUES (@p0, 'pw1', 'A', @p1, @p2, 3600, 30, '31/12/2030')", card1, nas, "c" & nas)
        Sql(h, "INSERT INTO prepagate (id, codice, stato, gruppo, roaming) VALUES (@p0, 'pw2', 'S', @p1, @p2)", card2, nas, "c" & nas)
        Dim cliente As New db_anagrafiche
        cliente.Cognome = "Rossi" : cliente.Nome = "Mario" : cliente.OnOff = 1
        ' The single customer that the surname search on T_Cognome has to find.
        cliente.Rec_Add(h.var.Db_Conn, True, Nothing)

        ' Both cards go through the same steps; the only difference is chk_attiva, which is ticked
        ' for card2 alone.
        For Each card As String In {card1, card2}
            Dim f As New Fr_Opt_hsp_01
            f.FrHome = h
            f.n_nas = h.var.nome_nas ' as its Load does (not shown: Load reads the program folder's database)
            Ctl(f, "T_Cognome").Text = "Rossi"
            f.Find_Filtro()
            f.Find_Popola()
            Dim clienti As ListView = CType(Ctl(f, "Li_Result"), ListView)
            ' Reading Handle creates the ListView's window, and without that window setting
            ' Selected has no effect.
            Assert.NotEqual(IntPtr.Zero, clienti.Handle) ' a selection needs the list's window
            clienti.Items(0).Selected = True
            Ctl(f, "cbmPrepagate").Text = card
            Ctl(f, "T_Valore").Text = "5,00"
            Ctl(f, "T_durata").Text = "30"
            Ctl(f, "T_validita").Text = "7"
            CType(Ctl(f, "chk_attiva"), CheckBox).Checked = (card = card2)
            ' What OK does once the customer is chosen (its message boxes aside).
            Assert.True(f.assegna_prepagate(0))
            ' Rec_Save is private and takes no arguments, so it is called through reflection.
            GetType(Fr_Opt_hsp_01).GetMethod("Rec_Save", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Nothing)
            Assert.Equal("U", Sql(h, "SELECT stato FROM prepagate WHERE id=@p0", card))
            Assert.Equal(idNas, CInt(Sql(h, "SELECT sold_by_id FROM prepagate WHERE id=@p0", card)))
            ' COUNT(*) comes back from MySQL as a 64-bit integer, so the expected 2 is a Long for
            ' the boxed values to compare equal.
            Assert.Equal(2L, Sql(h, "SELECT COUNT(*) FROM usergroup WHERE UserName=@p0 AND GroupName IN (@p1, @p2)", card, nas, "c" & nas))
            ' The assertion expects the typed "5,00" to be stored as 500.
            Assert.Equal(1, sub_db.Rec_Num(h.var.Db_Conn, "db_prepagate_vendita", "WHERE serie='" & card & "' AND tipo=1 AND valore=500 AND anagrafica=" & cliente.Id))
            Assert.Equal(1, sub_db.Rec_Num(h.var.Db_Arc_Conn, "db_mov", "WHERE tipomov='ven_pre' AND extra='" & card & "' AND valore=500"))
        Next
        ' OK with a value the sale can't read: the card is already active, and the message names
        ' the error rather than the customer's selection.
        Dim card3 As String = nas & "-3"
        Sql(h, "INSERT INTO prepagate (id, codice, stato, gruppo, roaming) VALUES (@p0, 'pw3', 'S', @p1, @p2)", card3, nas, "c" & nas)
        Dim f3 As New Fr_Opt_hsp_01 With {.FrHome = h, .n_nas = h.var.nome_nas}
        Ctl(f3, "T_Cognome").Text = "Rossi"
        f3.Find_Filtro()
        f3.Find_Popola()
        Dim li As ListView = CType(Ctl(f3, "Li_Result"), ListView)
        Assert.NotEqual(IntPtr.Zero, li.Handle)
        li.Items(0).Selected = True
        Ctl(f3, "cbmPrepagate").Text = card3
        ' "5 euro" cannot be read as an amount.
        Ctl(f3, "T_Valore").Text = "5 euro"
        Dim avviso As String = Nothing
        ' A Windows Forms timer ticks through the message loop that the modal message box runs, so
        ' it can read the box's text and close it while Btn_Ok_Click_1 is still waiting on that
        ' box. The timer stops before the close so it handles only one box.
        Dim chiudi As New Timer With {.Interval = 100}
        AddHandler chiudi.Tick, Sub()
                                    For Each fm As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                        If fm.GetType().Name = "MessageBoxForm" Then
                                            chiudi.Stop()
                                            avviso = CStr(fm.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(fm))
                                            fm.Close()
                                        End If
                                    Next
                                End Sub
        chiudi.Start()
        Chiama(f3, "Btn_Ok_Click_1")
        Assert.Equal("U", Sql(h, "SELECT stato FROM prepagate WHERE id=@p0", card3))
        ' The error text includes the value that could not be read.
        Assert.Contains("5 euro", avviso)
        Const Q As String = "SELECT Value FROM radcheck WHERE UserName=@p0 AND Attribute=@p1"
        Assert.Equal("pw1", Sql(h, Q, card1, "User-Password"))
        ' card1 keeps the 3600 from its own minuti_tot row and does not take the typed duration.
        Assert.Equal("3600", Sql(h, Q, card1, "Max-All-Session"))
        ' A card in state S takes the duration (minutes) and validity (days) typed at the sale.
        Assert.Equal("1800", Sql(h, Q, card2, "Max-All-Session"))
        Const R As String = "SELECT Value FROM radreply WHERE UserName=@p0 AND Attribute='WISPr-Session-Terminate-Time'"
        ' card1's stored date 31/12/2030 turns into the last second of that day, written in ISO
        ' form.
        Assert.Equal("2030-12-31T23:59:59", Sql(h, R, card1))
        ' Only the date part is compared: seven days of validity counted from now.
        Assert.StartsWith(Now.AddDays(7).ToString("yyyy-MM-dd"), CStr(Sql(h, R, card2)))

        ' Utenti nel db lists both cards sold as it opens.
        Dim lista As New Fr_Rec_prepagate_assegnate
        lista.FrHome = h
        ' Show runs the form's Load, which is where the list gets filled.
        lista.Show()
        ' Two rows are expected even though card3 also ended up in state U.
        Assert.Equal(2, CType(Ctl(lista, "lstTessera"), ListView).Items.Count)
        lista.Close()
    End Sub

    <Fact>
    Public Sub Access_log_import_copies_radacct_rows_into_db_registro_and_closes_open_ones()
        Dim nas As String = Nuovo(), card As String = nas & "-1"
        Dim h As Fr_Home = HomeWifi(nas)
        ' crs_numero holds the nas name and is used here only to find this row again.
        Sql(h, "INSERT INTO gestionale.anagrafica_sms (nome, cognome, doc_desc, doc_num, doc_rilasc_il, crs_numero) VALUES ('Rossi', 'Mario', 'CI', 'AB1', '20200102', @p0)", nas)
        Dim ana As Integer = CInt(Sql(h, "SELECT id FROM gestionale.anagrafica_sms WHERE crs_numero=@p0", nas))
        Sql(h, "INSERT INTO prepagate (id, gruppo, stato, anagrafica_sms) VALUES (@p0, @p1, 'U', @p2)", card, nas, ana)
        ' The nas_mac stored here matches the CalledStationId of both radacct rows.
        Sql(h, "INSERT INTO gestionale.societa (nas_shortname, nas_mac) VALUES (@p0, @p1)", nas, "mac-" & nas)
        ' The trailing space lets a time be appended directly.
        Dim oggi As String = Now.ToString("yyyy-MM-dd ")
        Const INS As String = "INSERT INTO radacct (UserName, AcctStartTime, AcctStopTime, AcctSessionTime, FramedIPAddress, CalledStationId) VALUES (@p0, @p1, @p2, @p3, '10.0.0.5', @p4)"
        Sql(h, INS, card, oggi & "00:00:01", oggi & "00:30:01", 1800, "mac-" & nas)
        ' A zero stop time marks a session that is still open.
        Sql(h, INS, card, oggi & "00:40:00", "0000-00-00 00:00:00", 60, "mac-" & nas)

        ' The start's import: the closed session as it is, the open one marked "c".
        Dim splash As New Fr_Splash
        splash.FrHome = h
        splash.load_aggiornamento_registro_hsp2(True)
        Assert.Equal(2, sub_db.Rec_Num(h.var.Db_hotSpot, "db_registro", "WHERE UserName='" & card & "' AND nas_shortname='" & nas & "'"))
        Dim r As New db_registro(h.var.Db_hotSpot, "WHERE UserName='" & card & "' AND AcctStopTime<>'c'", Nothing)
        ' The stop time is stored as yyyyMMddHHmmss.
        Assert.Equal(Now.ToString("yyyyMMdd") & "003001", r.AcctStopTime)
        ' The 1800 seconds come out as 00:30:00.
        Assert.Equal("00:30:00", r.AcctSessionTime)
        Assert.Equal("Mario Rossi", r.Nome)
        ' The date 20200102 is shown as 02/01/2020; the issuer column was not set, which leaves
        ' two spaces after "da".
        Assert.Equal("CI num.AB1 - rilasciato da  il 02/01/2020", r.Documento)
        Assert.Equal(1, sub_db.Rec_Num(h.var.Db_hotSpot, "db_registro", "WHERE UserName='" & card & "' AND AcctStopTime='c'"))

        ' Archivio accessi, Aggiorna: the open session has ended; then the search lists both.
        Sql(h, "UPDATE radacct SET AcctStopTime=@p0, AcctSessionTime=600 WHERE UserName=@p1 AND AcctSessionTime=60", oggi & "00:50:00", card)
        Dim arc As New Fr_Arc_prepagate_hsp
        arc.FrHome = h
        arc.Show()
        ' Yes to the question, OK to any message.
        Dim si As New Timer With {.Interval = 100}
        ' Setting DialogResult on a modal form closes it, so every question gets Yes and every
        ' message is dismissed.
        AddHandler si.Tick, Sub()
                                For Each fm As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                    If fm.Modal Then fm.DialogResult = DialogResult.Yes
                                Next
                            End Sub
        si.Start()
        ' The download and the search run on their own thread and show on the form's.
        Control.CheckForIllegalCrossThreadCalls = True
        ' After the click, messages are pumped until ThreadFind finishes, so the updates the
        ' worker hands to the form's thread actually run.
        Dim aggiorna As Action = Sub()
                                     Chiama(arc, "Btn_aggiorna_Click")
                                     While arc.ThreadFind.IsAlive
                                         Application.DoEvents()
                                     End While
                                 End Sub
        aggiorna()
        Assert.True(arc.Enabled)
        Dim lst As ListView = CType(Ctl(arc, "lstRegistro"), ListView)
        Assert.Equal(2, lst.Items.Count)
        ' The second row is the session that was just closed: it ends at 00:50, and its 600
        ' seconds show as 00:10:00.
        Assert.Equal(Now.ToString("dd/MM/yyyy") & " - 00:50:00", lst.Items(1).SubItems(1).Text)
        Assert.Equal("00:10:00", lst.Items(1).SubItems(2).Text)
        ' With the RADIUS server unreachable the download stops, and the form is given back.
        h.var.Db_mysql = "server=127.0.0.1;port=1;user id=remoteuser;pooling=false"
        aggiorna()
        ' And evaluates both sides, so both checks are always made.
        Assert.True(arc.Enabled And lst.Visible)
        ' The list keeps the rows from the earlier search.
        Assert.Equal(2, lst.Items.Count)
        Control.CheckForIllegalCrossThreadCalls = False
        si.Stop()
        arc.Close()
    End Sub

    <Fact>
    Public Sub Mac_table_poll_shows_the_card_open_on_each_workstation()
        Dim tag As String = Nuovo(), card As String = tag & "-1", mac1 As String = tag & "-m1"
        Dim h As Fr_Home = HomeWifi(tag)
        Sql(h, "INSERT INTO gestionale.anagrafica_sms (nome, cognome, crs_numero) VALUES ('Anna', 'Bianchi', @p0)", tag)
        Sql(h, "INSERT INTO prepagate (id, anagrafica_sms) SELECT @p0, id FROM gestionale.anagrafica_sms WHERE crs_numero=@p1", card, tag)
        ' Gives the card an allowance of 3600 seconds.
        Sql(h, "INSERT INTO radcheck (UserName, Attribute, op, Value) VALUES (@p0, 'Max-All-Session', ':=', '3600')", card)
        ' A session on mac1 that has ended, 600 seconds long.
        Sql(h, "INSERT INTO radacct (UserName, AcctStopTime, AcctSessionTime, CallingStationId) VALUES (@p0, NOW(), 600, @p1)", card, mac1)
        ' A session on mac1 with no stop time, 60 seconds so far.
        Sql(h, "INSERT INTO radacct (UserName, AcctSessionTime, CallingStationId) VALUES (@p0, 60, @p1)", card, mac1)
        ' A card sold to no customer, open on a third station.
        Sql(h, "INSERT INTO prepagate (id) VALUES (@p0)", tag & "-2")
        Sql(h, "INSERT INTO radacct (UserName, AcctSessionTime, CallingStationId) VALUES (@p0, 120, @p1)", tag & "-2", tag & "-m3")

        Dim f As New Fr_Rec_Client_Mac_Address
        f.Fr_Home = h
        f.Show()
        ' Three stations: m1 has the sold card open, m2 has no sessions, and m3 has the unsold
        ' card open.
        For Each pc As String() In {({mac1, "PC uno"}), ({tag & "-m2", "PC due"}), ({tag & "-m3", "PC tre"})}
            Dim aggiungi As New Fr_Rec_PosWifi ' Aggiungi: one dialog per workstation
            aggiungi.Fr_MC = f
            Ctl(aggiungi, "T_1").Text = pc(0)
            Ctl(aggiungi, "T_Desc").Text = pc(1)
            Chiama(aggiungi, "B_Salva_Click")
        Next
        ' The poll: the open session on the first station gives its card's customer and time left
        ' (3600 - 660); the second station is free.
        Chiama(f, "Tim_Find_Tick")
        Chiama(f, "Tim_Find_Tick")
        Dim lista As ListView = CType(Ctl(f, "Lista"), ListView)
        Assert.Equal(3, lista.Items.Count)
        ' 2940 is the allowance minus both sessions on the card: 3600 - (600 + 60).
        Assert.Equal({"PC uno", "Bianchi Anna", "2940"}, {lista.Items(0).Text, lista.Items(0).SubItems(1).Text, lista.Items(0).SubItems(3).Text})
        Assert.Equal({"PC due", ""}, {lista.Items(1).Text, lista.Items(1).SubItems(1).Text})
        ' With no customer the name column stays empty, and the time column shows the 120 seconds
        ' of the open session.
        Assert.Equal({"PC tre", "", "120"}, {lista.Items(2).Text, lista.Items(2).SubItems(1).Text, lista.Items(2).SubItems(3).Text})
        f.Close()
    End Sub
End Class
