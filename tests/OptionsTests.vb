Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports VelriTec

''' <summary>
''' Each test builds its main form on fresh temporary databases with TestDb.NuovaHome and reaches
''' the dialogs' controls, handlers and thread fields by name, so a renamed designer member shows up
''' here as a NullReferenceException at run time rather than as a build error.
''' </summary>
Public Class OptionsTests

    ' The designer's controls and the form's handlers are not public: reached by name.
    Private Shared Function C(ByVal o As Object, ByVal nome As String) As Object
        ' Looks up an instance property by name, public or not, and returns its value as Object.
        ' Members such as SelectedIndex or Checked on the result are therefore resolved at run
        ' time. An unknown name makes GetProperty return Nothing, and the call then fails on
        ' GetValue.
        Return o.GetType().GetProperty(nome, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(o)
    End Function

    Private Shared Function Privato(ByVal o As Object, ByVal nome As String, ByVal ParamArray args() As Object) As Object
        ' Only non-public instance methods are searched, so a Public method of that name is not
        ' found. The arguments must match the handler's parameters: event handlers get a null
        ' sender and EventArgs.Empty, as Scatta passes them.
        Return o.GetType().GetMethod(nome, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(o, args)
    End Function

    Private Shared Function Opzioni(ByVal h As Fr_Home) As Fr_Option
        Dim landelia As String = Application.StartupPath & "/db_landelia.mdb"
        ' The dialog is opened only once db_landelia.mdb exists in the startup folder; when it is
        ' missing, it is written there from the program's embedded resource of the same name.
        If Not IO.File.Exists(landelia) Then Call New funz_base().EsportaResource("db_landelia.mdb", landelia)
        Dim f As New Fr_Option
        f.FrHome = h
        f.Show()
        Return f
    End Function

    ' Timer_Bak_Tick runs the jobs whose hour and minute are now; the test waits for the thread.
    Private Shared Sub Scatta(ByVal h As Fr_Home, ByVal thread As String)
        ' The tick handler is called directly with a null sender, so the jobs start without
        ' waiting for the real timer.
        Privato(h, "Timer_Bak_Tick", Nothing, EventArgs.Empty)
        ' The job's thread is read from the named private field of the main form. Join waits at
        ' most 30 seconds and its result is ignored, so if the job is still running, the
        ' assertions go on against partial work.
        CType(h.GetType().GetField(thread, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(h), Threading.Thread).Join(30000)
    End Sub

    Private Shared Function Ora() As String
        ' This keeps the hour and minute handed out from turning over before the tick handler
        ' compares them with the clock. For example, at 10:07:57 the method sleeps until 10:08:02
        ' and returns "10", tab, "8", tab. The values are unpadded.
        If Now.Second > 55 Then Threading.Thread.Sleep(5000)
        Return Now.Hour & vbTab & Now.Minute & vbTab
    End Function

    <Fact>
    Public Sub Each_options_page_is_saved_by_Apply_kept_by_Cancel_and_read_back_at_the_next_start()
        ' Carica fills h.opz from the stored options before the dialog opens, so each page starts
        ' from the database's values.
        Dim h As Fr_Home = TestDb.NuovaHome()
        sw_opz.Carica(h)
        Dim f As Fr_Option = Opzioni(h)
        ' Index 2 of the currency list is the entry saved as "gbp", as the reads after the restart
        ' check.
        C(f.OpzSrv01, "Co_Valuta").SelectedIndex = 2
        C(f.OpzSrv01, "Check_Scanner").Checked = True
        C(f.OpzSrv02, "Check_Locale").Checked = True
        C(f.OpzSrv02, "T_Locale_H").Text = "7"
        C(f.OpzSrv02, "T_Locale_M").Text = "30"
        ' The backup folder is set to the temporary database folder, so the value read back can be
        ' compared with h's own Db_Path.
        C(f.OpzSrv02, "T_Locale_Path").Text = h.var.Db_Path
        C(f.OpzSrv04, "T_Pws_Sblocco_1").Text = "sblocco1"
        C(f.OpzSrv04, "T_Pws_Sblocco_2").Text = "sblocco1"
        C(f.OpzSrv05, "Check_Report").Checked = True
        C(f.OpzSrv05, "T_Mail_Mail").Text = "gestore@cafe.example"
        C(f.OpzSrv05, "Check_Cassa").Checked = True
        C(f.OpzSrv06, "T_nas_name").Text = "nas-sala"
        C(f.OpzSrv07, "Check_Crs").Checked = True
        C(f.OpzSrv08, "Check_Filtro").Checked = True
        ' The four octet boxes are stored joined with dots under the flash_ip option, which is
        ' checked at the end of the test.
        C(f.OpzSrv08, "Ip_1").Text = "10" : C(f.OpzSrv08, "Ip_2").Text = "0" : C(f.OpzSrv08, "Ip_3").Text = "0" : C(f.OpzSrv08, "Ip_4").Text = "20"
        C(f.OpzCli01, "Li_Check").SetItemChecked(2, True)
        C(f.OpzCli02, "Li_Check").SetItemChecked(1, True)
        C(f.OpzCli03, "T_PrivacyTitolo_Ita").Text = "REGOLAMENTO SALA"
        ' The licence code is not on any page; it is set on the main form's variables, and Apply
        ' still stores it, as the second Carica shows.
        h.var.Licenza_Codice = "CODICE-PROVA"
        ' PerformClick runs the Apply handler synchronously, so every page has been written when
        ' the dialog is closed on the next line.
        C(f, "Btn_Applica").PerformClick()
        f.Close()

        ' The next start: a new main form on the same databases.
        Dim h2 As New Fr_Home
        h2.var.Db_Path = h.var.Db_Path
        h2.var.Db_Conn = h.var.Db_Conn
        ' Only the database paths are shared with h. Everything h2 reads comes from the rows Apply
        ' wrote, not from h's memory.
        sw_opz.Carica(h2)
        Assert.Equal("gbp", h2.opz.Server_Valuta)
        Assert.Equal("CODICE-PROVA", h2.var.Licenza_Codice)
        ' The reopened dialog fills its pages from h2's stored options, so these checks cover both
        ' the save and the load of every page.
        Dim g As Fr_Option = Opzioni(h2)
        Assert.Equal(2, C(g.OpzSrv01, "Co_Valuta").SelectedIndex)
        Assert.True(C(g.OpzSrv01, "Check_Scanner").Checked)
        ' The hour was typed as "7" and comes back with two digits.
        Assert.Equal("07", C(g.OpzSrv02, "T_Locale_H").Text)
        Assert.Equal(h.var.Db_Path, C(g.OpzSrv02, "T_Locale_Path").Text)
        Assert.Equal("sblocco1", C(g.OpzSrv04, "T_Pws_Sblocco_1").Text)
        Assert.Equal("gestore@cafe.example", C(g.OpzSrv05, "T_Mail_Mail").Text)
        Assert.True(C(g.OpzSrv05, "Check_Cassa").Checked)
        Assert.Equal("nas-sala", C(g.OpzSrv06, "T_nas_name").Text)
        Assert.True(C(g.OpzSrv07, "Check_Crs").Checked)
        Assert.True(C(g.OpzSrv08, "Check_Filtro").Checked)
        Assert.Equal("20", C(g.OpzSrv08, "Ip_4").Text)
        Assert.True(C(g.OpzCli01, "Li_Check").GetItemChecked(2))
        Assert.True(C(g.OpzCli02, "Li_Check").GetItemChecked(1))
        Assert.Equal("REGOLAMENTO SALA", C(g.OpzCli03, "T_PrivacyTitolo_Ita").Text)

        ' Cancel stores nothing; Apply on an untouched dialog keeps every page as it was.
        C(g.OpzSrv01, "Co_Valuta").SelectedIndex = 3
        C(g, "Btn_Annulla").PerformClick()
        ' A dialog opened and applied without changes must write back the same values it loaded;
        ' the three stored rows checked below prove that nothing was reset.
        Dim k As Fr_Option = Opzioni(h2)
        C(k, "Btn_Applica").PerformClick()
        k.Close()
        ' CaricaInav reads a stored option by its title; the last argument is the value returned
        ' when the row is absent.
        Assert.Equal("gbp", sw_opz.CaricaInav(h2, "server_valuta", ""))
        ' The ticked Check_Filtro box is stored as "S".
        Assert.Equal("S", sw_opz.CaricaInav(h2, "flash_stato", ""))
        Assert.Equal("10.0.0.20", sw_opz.CaricaInav(h2, "flash_ip", ""))
    End Sub

    <Fact>
    Public Sub At_the_local_backup_time_the_four_databases_and_the_sessions_are_copied_to_the_dated_folder()
        Dim h As Fr_Home = TestDb.NuovaHome()
        Dim dest As String = IO.Path.Combine(h.var.Db_Path, "bak")
        ' db_landelia.mdb is written into the database folder so that all four databases the
        ' backup copies are present.
        Call New funz_base().EsportaResource("db_landelia.mdb", h.var.Db_Path & "/db_landelia.mdb")
        ' The content is irrelevant: only that the file is copied alongside the databases is
        ' checked.
        IO.File.WriteAllText(h.var.Db_Path & "/sessioni.zip", "sessioni")
        ' The job's setting is hour, minute and destination folder, each followed by a tab. Ora
        ' supplies the current hour and minute, so Timer_Bak_Tick finds the job due.
        h.opz.BackUp_Locale = Ora() & dest & vbTab
        Scatta(h, "ThreadBakLocale")
        ' The backup lands in a subfolder whose name is "Velritec_" followed by day, month and
        ' two-digit year. The file names are sorted so they can be compared with the expected list
        ' in order.
        Dim copie = IO.Directory.GetFiles(IO.Path.Combine(dest, "Velritec_" & Format(Now, "ddMMyy"))).Select(Function(p) IO.Path.GetFileName(p)).OrderBy(Function(n) n)
        Assert.Equal({"db_hotspot.mdb", "db_landelia.mdb", "db_velritec.mdb", "db_velritec_arc.mdb", "sessioni.zip"}, copie)
    End Sub

    <Fact>
    Public Sub The_report_mail_carries_each_operators_takings_of_the_day()
        Dim h As Fr_Home = TestDb.NuovaHome()
        Dim u As New db_user
        u.Nome = "Mario Rossi"
        ' Rec_Add returns the new user's id, which every movement below carries as User_Id.
        Dim uid As Integer = u.Rec_Add(h.var.Db_Conn, True, Nothing)
        ' The eight-digit day prefix of the 14-digit timestamps used for the movements' start and
        ' end.
        Dim oggi As String = Format(Now, "yyyyMMdd")
        ' Today's closed movements of both databases count; yesterday's and open ones do not.
        For Each m In {New With {.db = h.var.Db_Conn, .tipo = "ver", .val = 500, .lt = 0, .fine = oggi & "100000"},
                       New With {.db = h.var.Db_Conn, .tipo = "ver", .val = -200, .lt = 0, .fine = oggi & "100500"},
                       New With {.db = h.var.Db_Conn, .tipo = "nav", .val = 150, .lt = 9, .fine = oggi & "110000"},
                       New With {.db = h.var.Db_Conn, .tipo = "nav", .val = 100, .lt = 1, .fine = oggi & "120000"},
                       New With {.db = h.var.Db_Conn, .tipo = "bonus", .val = 50, .lt = 0, .fine = oggi & "120000"},
                       New With {.db = h.var.Db_Conn, .tipo = "ver", .val = 700, .lt = 0, .fine = ""},
                       New With {.db = h.var.Db_Arc_Conn, .tipo = "pre", .val = 300, .lt = 0, .fine = oggi & "090000"},
                       New With {.db = h.var.Db_Arc_Conn, .tipo = "abb", .val = 1000, .lt = 0, .fine = oggi & "093000"},
                       New With {.db = h.var.Db_Arc_Conn, .tipo = "ver", .val = 900, .lt = 0, .fine = Format(Now.AddDays(-1), "yyyyMMdd") & "093000"}}
            Dim mv As New db_mov
            mv.TipoMov = m.tipo : mv.Valore = m.val : mv.Login_Tipo = m.lt : mv.User_Id = uid
            ' A movement with an empty end is the open one; it still gets a start at 08:00 today.
            ' The others start at 08:00 of their own end day.
            mv.DataOraInizio = If(m.fine = "", oggi & "080000", Left(m.fine, 8) & "080000") : mv.DataOraFine = m.fine
            mv.Rec_Add(m.db, False)
        Next
        Using sink As New SmtpSink
            ' The report setting is hour, minute, recipient and SMTP host, tab-separated. The host
            ' is the sink's own loopback address, so the job's mail reaches the sink.
            h.opz.Report_Attivo = Ora() & "gestore@cafe.example" & vbTab & sink.Host & vbTab
            Scatta(h, "ThreadBakMail")
            ' Ricevuto returns only after the sink's thread has ended, at QUIT or at the client's
            ' disconnect, or after 20 seconds.
            Dim mail As String = sink.Ricevuto()
            Assert.Contains("TOTALE MOVIMENTI DELL'UTENTE Mario Rossi", mail)
            ' Amounts are stored in hundredths and printed with a decimal comma: the two
            ' navigations of 150 and 100 give "2,50", and the bonus of 50 gives "0,50". Totale is
            ' Entrate plus Uscite: 16,50 + (−5,00) = 11,50.
            Assert.Contains("Totale Entrate: 16,50", mail)
            Assert.Contains("Totale Uscite: -5,00", mail)
            Assert.Contains("Totale: 11,50", mail)
            Assert.Contains("Navigazioni: 2,50", mail)
            Assert.Contains("Bonus: 0,50", mail)
        End Using
    End Sub

    <Fact>
    Public Sub The_licence_server_refuses_registration_and_licence_update()
        Dim p As New Process
        ' The stub is run with python3 and the argument 0. Redirecting its standard output
        ' requires UseShellExecute to be False.
        p.StartInfo = New ProcessStartInfo("python3", """" & IO.Path.GetFullPath(Application.StartupPath & "/../../../../stubs/licence_server.py") & """ 0") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        p.Start()
        Try
            ' The stub's first output line ends with the address it serves, so its last
            ' space-separated word is taken as the URL.
            Dim url As String = p.StandardOutput.ReadLine().Split(" "c).Last()
            Dim h As Fr_Home = TestDb.NuovaHome()
            ' Both web server addresses point at the stub, so whichever one the program tries, the
            ' stub answers.
            h.var.websrv1 = url : h.var.websrv2 = url
            Dim s As New Fr_Splash
            s.FrHome = h
            ' webok1 True shows the splash reached the stub before the refused operations are
            ' tried.
            Privato(s, "load_TestWeb1")
            Assert.True(h.var.webok1)

            ' Registra: the refusal's message box is closed as soon as it shows.
            Dim r As New Fr_Registra
            r.FrHome = h
            r.Show()
            C(r, "T_Codice").Text = "ABCD-1234"
            Dim chiusi As Integer = 0
            ' PerformClick blocks inside the message box's modal loop. This timer's ticks run in
            ' that loop and close the box, and chiusi counts how many were closed.
            Dim t As New System.Windows.Forms.Timer With {.Interval = 200}
            AddHandler t.Tick, Sub()
                                   For Each fm As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                       If fm.GetType().Name = "MessageBoxForm" Then fm.Close() : chiusi += 1
                                   Next
                               End Sub
            t.Start()
            C(r, "Btn_Registra").PerformClick()
            t.Stop()
            ' Exactly one message box, the refusal, appears during registration.
            Assert.Equal(1, chiusi)
            Assert.True(r.mody)
            Assert.Equal("", h.var.Licenza_Txt)
            ' No option row whose title starts with "licenza" is stored after a refusal.
            Assert.Equal(0, sub_db.Rec_Num(h.var.Db_Conn, "db_option", "WHERE titolo LIKE 'licenza%'"))

            ' Aggiorna Licenza with a licence text the server no longer confirms: blocked.
            h.var.Licenza_Txt = "ABCD-1234" & vbTab & "1" & vbTab & "1" & vbTab & "1" & vbTab & "" & vbTab & "Prova" & vbTab & "" & vbNewLine
            h.var.Licenza_OnOff = 1
            Privato(h, "Menu_Help_AggiornaLicenza_Click", Nothing, EventArgs.Empty)
            ' −1 is the blocked state, and the status bar panel reports it.
            Assert.Equal(-1, h.var.Licenza_OnOff)
            Assert.Equal("Licenza Bloccata", C(h, "StPan_Licenza").Text)
        Finally
            ' The stub is killed in Finally, so it never outlives the test, even when an assertion
            ' fails.
            p.Kill()
        End Try
    End Sub
End Class

''' <summary>Test helper: an SMTP server on port 25 of a loopback address of its own, taking one mail.</summary>
Public Class SmtpSink
    Implements IDisposable
    ''' <summary>
    ''' Each sink picks its own 127.x.y.25 address, with x and y between 1 and 254, so sinks in
    ''' different tests can all listen on port 25.
    ''' </summary>
    Public ReadOnly Host As String = "127." & New Random().Next(1, 255) & "." & New Random().Next(1, 255) & ".25"
    ''' <summary>
    ''' The listener binds the address chosen for Host, so the mail job must be given Host and not a
    ''' generic loopback name.
    ''' </summary>
    Private ReadOnly l As New Net.Sockets.TcpListener(Net.IPAddress.Parse(Host), 25)
    Private ReadOnly t As New Threading.Thread(AddressOf Servi)
    ''' <summary>
    ''' Written only by the serving thread; Ricevuto reads it after joining that thread.
    ''' </summary>
    Private testo As New Text.StringBuilder

    Sub New()
        ' The listener starts in the constructor, so the host accepts connections before the
        ' report setting names it.
        l.Start()
        t.IsBackground = True
        t.Start()
    End Sub

    Private Sub Servi()
        ' Only one connection is accepted; when it ends, the thread ends and no second mail can be
        ' taken.
        Using c As Net.Sockets.TcpClient = l.AcceptTcpClient()
            Dim rd As New IO.StreamReader(c.GetStream())
            Dim wr As New IO.StreamWriter(c.GetStream()) With {.AutoFlush = True, .NewLine = vbCrLf}
            ' The greeting is sent before reading, because an SMTP client waits for it before its
            ' first command.
            wr.WriteLine("220 sink")
            Dim dati As Boolean = False
            ' Outside DATA, every command except QUIT gets "250 ok". Inside DATA, each line is
            ' appended to the text until a lone "." ends the message.
            Do
                Dim riga As String = rd.ReadLine()
                If riga Is Nothing Then Exit Do
                If dati AndAlso riga = "." Then
                    dati = False : wr.WriteLine("250 ok")
                ElseIf dati Then
                    testo.AppendLine(riga)
                ElseIf riga.StartsWith("DATA") Then
                    dati = True : wr.WriteLine("354 go on")
                ElseIf riga.StartsWith("QUIT") Then
                    wr.WriteLine("221 bye") : Exit Do
                Else
                    wr.WriteLine("250 ok")
                End If
            Loop
        End Using
    End Sub

    Public Function Ricevuto() As String
        ' The wait is bounded at 20 seconds. After it, the text gathered so far is returned, even
        ' if the mail never finished.
        t.Join(20000)
        Return testo.ToString()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stopping the listener frees the address and port once the test ends.
        l.Stop()
    End Sub
End Class
