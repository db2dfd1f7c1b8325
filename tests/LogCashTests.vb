Imports Xunit
Imports VelriTec
Imports System.Windows.Forms
Imports System.Reflection
Imports System.Drawing.Printing

''' <summary>Registro, Cassa, Statistiche and the printed documents, over movements in both files.</summary>
Public Class LogCashTests

    ''' <summary>
    ''' Public and non-public instance members, to reach designer controls and private handlers.
    ''' </summary>
    Private Const Tutto As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance

    ' A designer field (a Friend property) or a private field of a form, by name.
    Private Shared Function F(o As Object, nome As String) As Object
        Dim p As PropertyInfo = o.GetType().GetProperty(nome, Tutto)
        ' The property is tried first; a name that is neither property nor field makes GetField
        ' return Nothing and the next call fail.
        If p IsNot Nothing Then Return p.GetValue(o)
        Return o.GetType().GetField(nome, Tutto).GetValue(o)
    End Function

    ' What a click does: the form's private handler.
    Private Shared Sub Clic(o As Object, gestore As String)
        ' The handler gets a Nothing sender and EventArgs.Empty; an exception inside it arrives
        ' wrapped in a TargetInvocationException.
        o.GetType().GetMethod(gestore, Tutto).Invoke(o, {Nothing, EventArgs.Empty})
    End Sub

    ' Answers the next modal dialog (message box or file dialog) as the user would.
    Private Shared Sub Rispondi(risposta As DialogResult)
        ' Must be called before the click that opens the dialog: that click blocks in the dialog's
        ' own loop, which still delivers the timer's ticks on this thread, and the first tick
        ' finding a modal form sets its result and stops the timer. If no modal form opens, the
        ' timer keeps ticking.
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each fr As Form In Application.OpenForms
                                   If fr.Modal Then t.Stop() : fr.DialogResult = risposta : Exit For
                               Next
                           End Sub
        t.Start()
    End Sub

    Private Shared Function Mov(conn As String, tipo As String, inizio As Date, durata As Integer, pos As String, tipoLogin As Integer, cliente As String, valore As Integer) As Integer
        Dim m As New db_mov With {.TipoMov = tipo, .DataOraInizio = Format(inizio, "yyyyMMddHHmmss"),
            .DataOraFine = Format(inizio.AddSeconds(durata), "yyyyMMddHHmmss"), .Durata = durata, .Pos_Nome = pos,
            .Pos_Ip = "127.0.0." & Right(pos, 1), .Login_Tipo = tipoLogin, .Login_Txt = cliente, .Valore = valore, .OnOff = 1, .User_Id = 1}
        Return m.Rec_Add(conn, True)
    End Function

    Private Shared Function Testi(lista As ListView) As List(Of String)
        ' Each row as its tag and second column, e.g. "S1 10:00:00": S marks an archive row, L a
        ' main-file row, followed by the id.
        Return lista.Items.Cast(Of ListViewItem).Select(Function(i) CStr(i.Tag) & " " & i.SubItems(1).Text).ToList()
    End Function

    Private Shared Function Seleziona(lista As ListView, tag As String) As ListViewItem
        ' First throws when no row has the tag; rows already selected stay selected.
        Dim it As ListViewItem = lista.Items.Cast(Of ListViewItem).First(Function(i) i.Tag = tag)
        it.Selected = True
        Return it
    End Function

    ' Lets a search thread end, the form's events being handled meanwhile: Find runs on the form's
    ' thread. Any control touched from another thread throws.
    Private Shared Sub Attendi(t As Threading.Thread)
        ' DoEvents keeps the form's messages flowing while the thread runs; the check is set back
        ' off once it ends, so other tests are unaffected.
        Control.CheckForIllegalCrossThreadCalls = True
        While t.IsAlive
            Application.DoEvents()
        End While
        Control.CheckForIllegalCrossThreadCalls = False
    End Sub

    <Fact>
    Public Sub Registro_finds_and_totals_sessions_of_both_files_by_dates_station_and_customer()
        Dim h As Fr_Home = TestDb.NuovaHome()
        ' Today at 10:00: the archive gets sessions at 10:00, 11:00 and three days back, the main
        ' file sessions at 12:00 and 13:00 and a 'ver' deposit at 10:00.
        Dim oggi As Date = Today.AddHours(10)
        Mov(h.var.Db_Arc_Conn, "nav", oggi, 1800, "PC1", 2, "Bianchi Anna", 100)
        Mov(h.var.Db_Arc_Conn, "phone", oggi.AddHours(1), 600, "PC1", 2, "Bianchi Anna", 100)
        Mov(h.var.Db_Arc_Conn, "nav", oggi.AddDays(-3), 60, "PC1", 2, "Bianchi Anna", 100)
        Mov(h.var.Db_Conn, "nav", oggi.AddHours(2), 3600, "PC2", 2, "Rossi Mario", 300)
        Mov(h.var.Db_Conn, "ver", oggi, 0, "PC2", 2, "Rossi Mario", 1000)
        Mov(h.var.Db_Conn, "wifi", oggi.AddHours(3), 600, "PC3", 2, "Verdi Luca", 100)
        Dim r As New Fr_Arc_Registro With {.frhome = h}
        r.Show()
        ' Load finds today's sessions: the archive's first, then the main file's.
        Assert.Equal({"S1 10:00:00", "S2 11:00:00", "L1 12:00:00", "L3 13:00:00"}, Testi(F(r, "Li_Registro")))
        Assert.Equal("Wi Fi", F(r, "Li_Registro").Items(3).SubItems(4).Text)
        Assert.Equal("2", F(r, "L_Navigazione_Num").Text)
        ' Navigation: 1800 s at 10:00 plus 3600 s at 12:00 is 5400 s, 1h 30'.
        Assert.Equal("1h 30' 00''", F(r, "L_Navigazione_Time").Text)
        ' Services: the phone and wifi sessions.
        Assert.Equal("2", F(r, "L_Servizi_Num").Text)
        ' Total 1800 + 600 + 3600 + 600 = 6600 s, 1h 50'.
        Assert.Equal("1h 50' 00''", F(r, "L_Tot_Time").Text)
        F(r, "T_Pos_Nome").Text = "pc2"
        ' Rec_Find searches on ThreadFind, so the list is read only after that thread ends;
        ' lower-case pc2 matches PC2.
        r.Rec_Find()
        Attendi(r.ThreadFind)
        ' Only the 12:00 session; the deposit on the same station is not listed.
        Assert.Equal({"L1 12:00:00"}, Testi(F(r, "Li_Registro")))
        F(r, "T_Pos_Nome").Text = ""
        F(r, "T_Nome").Text = "bianchi"
        ' Five days back brings the older archive session in, listed before today's two.
        F(r, "Data_1").Value = Today.AddDays(-5)
        ' Find runs on this thread, so no wait is needed.
        r.Find()
        Assert.Equal({"S3 10:00:00", "S1 10:00:00", "S2 11:00:00"}, Testi(F(r, "Li_Registro")))
        Assert.Equal("3", F(r, "L_Tot_Num").Text)
        r.Close()
        ' Closing the form clears the home's reference to it.
        Assert.Null(h.FrmArcReg)
    End Sub

    <Fact>
    Public Sub Registro_log_reads_the_weblog_of_the_session_from_either_file()
        Dim h As Fr_Home = TestDb.NuovaHome()
        Dim inizio As Date = Today.AddHours(9)
        ' Sessions at 9:00 in the archive and 10:00 in the main file, on the same station.
        Dim idArc As Integer = Mov(h.var.Db_Arc_Conn, "nav", inizio, 60, "PC3", 2, "Rossi Mario", 10)
        Dim idMain As Integer = Mov(h.var.Db_Conn, "nav", inizio.AddHours(1), 60, "PC3", 2, "Rossi Mario", 10)
        Dim cartella As String = IO.Path.Combine(h.var.Db_Path, "sessioni", Format(inizio, "yy MM dd"))
        IO.Directory.CreateDirectory(cartella)
        ' Only the 9:00 session gets a weblog, named by its start time, a dash and the station's
        ' address.
        IO.File.WriteAllText(IO.Path.Combine(cartella, Format(inizio, "yyyyMMddHHmmss") & "-127.0.0.3.weblog"), "09:00:05 http://www.esempio.it/")
        ' dbtipo picks the file the id is read from: S with the archive session shows the log
        ' text, L with the main one finds no file and shows the empty-log message.
        For Each caso In {Tuple.Create("S", idArc, "09:00:05 http://www.esempio.it/"), Tuple.Create("L", idMain, "Nessun Log presente")}
            Dim l As New Fr_Arc_Log With {.FrHome = h, .dbtipo = caso.Item1, .idmov = caso.Item2}
            l.Show()
            Assert.Equal(caso.Item3, F(l, "T_Log").Text)
            l.Dispose()
        Next
    End Sub

    ' Cassa over both files: archive ver 10,00, pre 3,00, bonus 2,00, manual-unlock nav 2,50; main
    ' nav 1,50, prepaid sale 5,00, print 1,00, withdrawal as a negative ver -2,00.
    Private Shared Function CassaConMovimenti(ByRef h As Fr_Home) As Fr_Arc_Cassa
        ' ByRef hands the new home back to the test, which needs its connection strings.
        h = TestDb.NuovaHome()
        Dim t As Date = Today.AddHours(8)
        Mov(h.var.Db_Arc_Conn, "ver", t, 0, "PC1", 2, "Rossi Mario", 1000)
        Mov(h.var.Db_Arc_Conn, "pre", t.AddMinutes(1), 0, "PC1", 2, "Rossi Mario", 300)
        Mov(h.var.Db_Arc_Conn, "bonus", t.AddMinutes(2), 0, "PC1", 2, "Rossi Mario", 200)
        ' Login type 9 is the manual unlock; Co_Accesso index 4 later keeps only this row.
        Mov(h.var.Db_Arc_Conn, "nav", t.AddMinutes(3), 900, "PC1", 9, "Bianchi Anna", 250)
        Mov(h.var.Db_Conn, "nav", t.AddMinutes(4), 600, "PC2", 2, "Rossi Mario", 150)
        Mov(h.var.Db_Conn, "ven_pre", t.AddMinutes(5), 0, "PC2", 0, "", 500)
        Mov(h.var.Db_Conn, "print", t.AddMinutes(6), 0, "PC2", 2, "Rossi Mario", 100)
        Mov(h.var.Db_Conn, "ver", t.AddMinutes(7), 0, "PC2", 2, "Rossi Mario", -200)
        ' A server login of zero value, which the cash list leaves out.
        Mov(h.var.Db_Conn, "srv_login", t.AddMinutes(8), 60, "PC2", 0, "", 0)
        Dim c As New Fr_Arc_Cassa With {.frhome = h}
        c.Show()
        Return c
    End Function

    <Fact>
    Public Sub Cassa_totals_and_filters_cover_both_files()
        Dim h As Fr_Home = Nothing
        Dim c As Fr_Arc_Cassa = CassaConMovimenti(h)
        ' Eight rows: every movement but the server login, archive first.
        Assert.Equal({"S1 Versamento", "S2 Prelievo", "S3 Bonus", "S4 Navigazione", "L1 Navigazione", "L2 Vendita Prepagata", "L3 Stampa", "L4 Prelievo"}, Testi(F(c, "Li_Cassa")))
        Assert.Equal(FormatNumber(17.5, 2), F(c, "L_Tot_in").Text)   ' 10,00 + 2,50 + 5,00
        Assert.Equal(FormatNumber(-5, 2), F(c, "L_Tot_out").Text)    ' -3,00 - 2,00, as the column shows them
        Assert.Equal(FormatNumber(12.5, 2), F(c, "L_Tot").Text)
        ' Navigation 2,50 + 1,50.
        Assert.Equal(FormatNumber(4, 2), F(c, "L_Nav").Text)
        Assert.Equal(FormatNumber(2, 2), F(c, "L_Bonus").Text)
        ' Index 1 of Co_TipoMov keeps the navigations, one per file.
        F(c, "Co_TipoMov").SelectedIndex = 1
        c.Find()
        Assert.Equal({"S4 Navigazione", "L1 Navigazione"}, Testi(F(c, "Li_Cassa")))
        F(c, "Co_Accesso").SelectedIndex = 4
        c.Find()
        Assert.Equal({"S4 Navigazione"}, Testi(F(c, "Li_Cassa")))
        F(c, "Co_TipoMov").SelectedIndex = 0
        F(c, "Co_Accesso").SelectedIndex = 0
        ' A station and a day with no movements: an empty list and a zero total.
        F(c, "T_Pos_Nome").Text = "PC2"
        F(c, "Data_1").Value = Today.AddDays(1)
        F(c, "Data_2").Value = Today.AddDays(1)
        c.Find()
        Assert.Empty(Testi(F(c, "Li_Cassa")))
        Assert.Equal(FormatNumber(0, 2), F(c, "L_Tot").Text)
        c.Close()
    End Sub

    <Fact>
    Public Sub Cassa_marks_paid_in_the_row_s_own_file_and_deletes_only_with_cas9()
        Dim h As Fr_Home = Nothing
        Dim c As Fr_Arc_Cassa = CassaConMovimenti(h)
        Dim lista As ListView = F(c, "Li_Cassa")
        ' S1 and L1 share id 1: marking the archive row paid leaves the main file's row alone.
        Seleziona(lista, "S1")
        Clic(c, "CMenu_Cassa_Popup")
        Assert.False(F(c, "Menu_Pagato").Enabled)
        Clic(c, "Menu_Pagato_Click")
        Attendi(c.ThreadFind)
        Assert.Equal(1, New db_mov(h.var.Db_Arc_Conn, 1, Nothing).Pagato)
        ' The row is updated in the file its tag names, by id.
        Assert.Equal(0, New db_mov(h.var.Db_Conn, 1, Nothing).Pagato)

        Seleziona(lista, "L2")
        Clic(c, "CMenu_Cassa_Popup")
        ' Without cas9 the delete does not happen; OK answers the dialog it shows.
        h.var.Login_Permessi = "<cas1><reg1>"
        Rispondi(DialogResult.OK)
        Clic(c, "Menu_Del_Click")
        Assert.Equal(1, sub_db.Rec_Num(h.var.Db_Conn, "db_mov", "WHERE id = 2"))
        ' Upper-case CAS9 is accepted; No to the confirmation keeps the row, Yes removes it and
        ' the list is refilled on ThreadFind.
        h.var.Login_Permessi = "<CAS9>"
        Rispondi(DialogResult.No)
        Clic(c, "Menu_Del_Click")
        Assert.Equal(1, sub_db.Rec_Num(h.var.Db_Conn, "db_mov", "WHERE id = 2"))
        Rispondi(DialogResult.Yes)
        Clic(c, "Menu_Del_Click")
        Attendi(c.ThreadFind)
        Assert.Equal(0, sub_db.Rec_Num(h.var.Db_Conn, "db_mov", "WHERE id = 2"))
        Assert.DoesNotContain("L2 Vendita Prepagata", Testi(lista))
        ' Entries drop from 17,50 to 12,50 without the 5,00 sale.
        Assert.Equal(FormatNumber(12.5, 2), F(c, "L_Tot_in").Text)
        c.Close()
    End Sub

    <Fact>
    Public Sub Cassa_export_writes_a_header_and_one_tab_separated_line_per_row()
        Dim h As Fr_Home = Nothing
        Dim c As Fr_Arc_Cassa = CassaConMovimenti(h)
        ' Customer 'rossi' on PC1 leaves the archive's deposit, withdrawal and bonus, one minute
        ' apart.
        F(c, "T_Nome").Text = "rossi"
        F(c, "T_Pos_Nome").Text = "PC1"
        c.Find()
        Dim file As String = IO.Path.Combine(h.var.Db_Path, "cassa.txt")
        CType(F(c, "Save_Esporta"), SaveFileDialog).FileName = file
        ' The dialog already holds the file name, so OK saves there.
        Rispondi(DialogResult.OK)
        Clic(c, "Btn_Esporta_Click")
        ' Rows are one minute apart, so replacing ":00:" in the 08:00:00 time gives the next row's
        ' 08:01:00.
        Dim t As String = Format(Today.AddHours(8), "dd/MM/yyyy - HH:mm:ss")
        ' Seven header columns, each followed by a tab; amounts go under Entrata or, with a minus,
        ' under Uscita; the station shows name and address, and the server user stays empty.
        Assert.Equal("Data" & vbTab & "Tipologia" & vbTab & "Entrata" & vbTab & "Uscita" & vbTab & "Cliente" & vbTab & "Postazione" & vbTab & "Utente Server" & vbTab & vbCrLf &
                     t & vbTab & "Versamento" & vbTab & FormatNumber(10, 2) & vbTab & vbTab & "Rossi Mario" & vbTab & "PC1 - 127.0.0.1" & vbTab & vbTab & vbCrLf &
                     Replace(t, ":00:", ":01:") & vbTab & "Prelievo" & vbTab & vbTab & "-" & FormatNumber(3, 2) & vbTab & "Rossi Mario" & vbTab & "PC1 - 127.0.0.1" & vbTab & vbTab & vbCrLf &
                     Replace(t, ":00:", ":02:") & vbTab & "Bonus" & vbTab & FormatNumber(2, 2) & vbTab & vbTab & "Rossi Mario" & vbTab & "PC1 - 127.0.0.1" & vbTab & vbTab & vbCrLf,
                     IO.File.ReadAllText(file))
        c.Close()
    End Sub

    <Fact>
    Public Sub Cassa_till_receipt_writes_the_four_commands_with_the_row_s_amount()
        Dim h As Fr_Home = Nothing
        Dim c As Fr_Arc_Cassa = CassaConMovimenti(h)
        Dim scontrino As String = IO.Path.Combine(Application.StartupPath, "scontrino.txt")
        ' The old content must be replaced, not extended.
        IO.File.WriteAllText(scontrino, "VECCHIO" & vbLf)
        Seleziona(F(c, "Li_Cassa"), "S4")
        Clic(c, "CMenu_Cassa_Popup")
        Clic(c, "Menu_Scontrino_Click")
        ' S4's amount of 250 is written as the price.
        Assert.Equal({"CLEAR", "CHIAVE REG", "VEND REP=1,PREZZO=250", "CHIUS T=1"}, IO.File.ReadAllLines(scontrino))
        IO.File.Delete(scontrino)
        c.Close()
    End Sub

    ' Renders the document's pages on A4 bitmaps, as a print preview does; returns how many pages it
    ' printed. Mono's page settings answer only for a printer CUPS lists; where CUPS lists none,
    ' the name "PDF" is added to Mono's list of printers for the document (nothing is printed).
    Private Shared Function Pagine(doc As PrintDocument) As Integer
        Dim stampanti As Type = GetType(PageSettings).Assembly.GetType("System.Drawing.Printing.PrintingServicesUnix")
        ' The list of printers is read from a private static field of the printing library's Unix
        ' services.
        Dim lista As Hashtable = CType(stampanti.GetField("installed_printers", Tutto Or BindingFlags.Static).GetValue(Nothing), Hashtable)
        If lista.Count = 0 Then lista("PDF") = "PDF"
        ' The printer is named PDF only when that entry is a String, as the one added above is.
        If TypeOf lista("PDF") Is String Then GetType(PrinterSettings).GetField("printer_name", Tutto).SetValue(doc.PrinterSettings, "PDF")
        Dim n As Integer = 0
        Dim pagina As PrintPageEventArgs
        Do
            ' 827 x 1169 pixels is A4 at 100 dpi (8.27 x 11.69 inches); 100 pixels of margin leave
            ' 627 x 969 for content.
            Dim g As Drawing.Graphics = Drawing.Graphics.FromImage(New Drawing.Bitmap(827, 1169))
            pagina = New PrintPageEventArgs(g, New Drawing.Rectangle(100, 100, 627, 969), New Drawing.Rectangle(0, 0, 827, 1169), doc.DefaultPageSettings)
            ' Only OnPrintPage runs, on a fresh bitmap each page, until the handler clears
            ' HasMorePages; no begin or end print event is raised.
            GetType(PrintDocument).GetMethod("OnPrintPage", Tutto).Invoke(doc, {pagina})
            n += 1
        Loop While pagina.HasMorePages
        Return n
    End Function

    <Fact>
    Public Sub The_printed_documents_render_their_pages()
        Dim h As Fr_Home = TestDb.NuovaHome()
        ' Options are loaded before the print handlers run.
        sw_opz.Carica(h)
        For i As Integer = 0 To 24
            Mov(h.var.Db_Conn, "nav", Today.AddMinutes(i), 60, "PC1", 2, "Rossi Mario", 100)
        Next
        ' 25 sessions: 20 rows a page in the register, 55 in the cash list.
        Dim r As New Fr_Arc_Registro With {.frhome = h}
        r.Show()
        Dim reg As PrintDocument = F(r, "Print_Registro")
        ' Landscape is set first, as the register's page count is asserted for that layout.
        reg.DefaultPageSettings.Landscape = True
        ' 25 rows at 20 a page: two pages.
        Assert.Equal(2, Pagine(reg))
        Dim c As New Fr_Arc_Cassa With {.frhome = h}
        c.Show()
        ' 25 rows fit the cash list's 55 a page.
        Assert.Equal(1, Pagine(F(c, "Print_Cassa")))
        h.mov_tipo = "L" : h.mov_id = 3
        ' A receipt for main-file movement 3; printing it resets mov_id to 0.
        Assert.Equal(1, Pagine(F(h, "Print_Ricevuta")))
        Assert.Equal(0, h.mov_id)
        Dim cli As New Fr_Rec_Clienti With {.FrHome = h}
        Assert.Equal(1, Pagine(F(cli, "Print_Privacy")))
        Assert.Equal(1, Pagine(F(cli, "Print_SmartCard")))
        Dim png As New IO.MemoryStream
        Dim foto As New Drawing.Bitmap(40, 30)
        foto.Save(png, Drawing.Imaging.ImageFormat.Png)
        ' A 40 x 30 image passed as Base64 PNG, the form img_str holds.
        Dim zoom As New Fr_Zoom_img With {.FrHome = h, .img_str = Convert.ToBase64String(png.ToArray())}
        zoom.Show()
        Assert.Equal(1, Pagine(F(zoom, "Print_Doc")))
        zoom.Close() : c.Close() : r.Close()
    End Sub

    <Fact>
    Public Sub Statistiche_counts_registrations_and_sessions_of_adults_and_minors()
        Dim h As Fr_Home = TestDb.NuovaHome()
        ' Birth dates 40 and 12 years back give one adult and one minor.
        Dim adulto As New db_anagrafiche With {.Nome = "Mario", .Cognome = "Rossi", .Nato_Data = Format(Today.AddYears(-40), "yyyyMMdd")}
        Dim minore As New db_anagrafiche With {.Nome = "Luca", .Cognome = "Verdi", .Nato_Data = Format(Today.AddYears(-12), "yyyyMMdd")}
        Dim idA As Integer = adulto.Rec_Add(h.var.Db_Conn, True, Nothing)
        Dim idM As Integer = minore.Rec_Add(h.var.Db_Conn, True, Nothing)
        ' Each tuple is file, type, customer id and seconds: two registrations, adult sessions of
        ' 3600 and 600 s in different files, a minor's of 1200 s.
        For Each m In {Tuple.Create(h.var.Db_Arc_Conn, "cli_new", idA, 0), Tuple.Create(h.var.Db_Conn, "cli_new", idM, 0),
                       Tuple.Create(h.var.Db_Arc_Conn, "nav", idA, 3600), Tuple.Create(h.var.Db_Conn, "nav", idA, 600), Tuple.Create(h.var.Db_Conn, "nav", idM, 1200)}
            Dim mv As New db_mov With {.TipoMov = m.Item2, .DataOraInizio = Format(Now, "yyyyMMddHHmmss"), .DataOraFine = Format(Now, "yyyyMMddHHmmss"), .Login_Id = m.Item3, .Durata = m.Item4, .OnOff = 1}
            mv.Rec_Add(m.Item1, False)
        Next
        Dim s As New Fr_Statistiche With {.frhome = h}
        s.Show()
        Dim risultati As New List(Of String)
        For Each b In {"Btn_Totale_Iscritti_Click", "Btn_Navigazioni_Adulti_Click", "Btn_Navigazioni_Minori_Click", "Btn_Navigazioni_All_Click"}
            Clic(s, b)
            ' Each result is the label text, a space and the list's row count.
            risultati.Add(F(s, "L_Risultato").Text & " " & CType(F(s, "ListView1"), ListView).Items.Count)
        Next
        ' Adults 3600 + 600 = 4200 s, 01:10:00; minor 1200 s, 00:20:00; all three 5400 s,
        ' 01:30:00.
        Assert.Equal({"Utenti trovati: 2 2",
                      "Trovate 2 navigazioni per un totale di 01:10:00. 2",
                      "Trovate 1 navigazioni per un totale di 00:20:00. 1",
                      "Trovate 3 navigazioni per un totale di 01:30:00. 3"}, risultati)
        s.Close()
    End Sub
End Class
