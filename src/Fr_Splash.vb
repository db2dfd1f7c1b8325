Imports Microsoft.Win32
Imports System.Threading

''' <summary>
''' Splash form that runs the startup sequence: Load picks the branding and starts Timer_Load, the
''' timer's second tick runs load_Attivita, and the outcome is left in chiudi and in whether FrHome
''' is visible when this form closes.
''' </summary>
Public Class Fr_Splash
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Must be assigned by whoever creates the splash before it is shown, because Load already
    ''' dereferences FrHome.var; every load_ step reads and writes settings, connection strings and
    ''' status panels through it.
    ''' </summary>
    Public FrHome As Fr_Home
    ''' <summary>
    ''' Left True by the exit button and by the update path; otherwise overwritten with the result
    ''' of load_Wizard whenever the splash closes itself.
    ''' </summary>
    Public chiudi As Boolean = True
    ''' <summary>
    ''' Counts Timer_Load ticks; tick 0 does no work, so the splash gets one full timer interval to
    ''' paint before the blocking startup sequence begins. L_Build_DoubleClick puts it back to 0 to
    ''' rerun the sequence.
    ''' </summary>
    Dim tik As Integer = 0
    ''' <summary>
    ''' Kept as fields so load_TestWeb can abort the probe threads after its timeout; each is set to
    ''' Nothing once aborted.
    ''' </summary>
    Public Thread_Web1 As Threading.Thread
    Public Thread_Web2 As Threading.Thread

#Region " Codice generato da Progettazione Windows Form "

    ''' <summary>
    ''' Designer-style constructor; all controls exist only after InitializeComponent, so no control
    ''' may be touched before it.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
    End Sub

#End Region

    ''' <summary>
    ''' Runs before the form is first shown: chooses one of two brandings, writes the window title
    ''' into FrHome, hides FrHome and arms Timer_Load so the real work happens on a later tick.
    ''' </summary>
    Private Sub Fr_Spash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The mere presence of this DLL in the startup folder selects the first branding (its
        ' picture, its build label and its title prefix); without it the second branding is used.
        ' Exactly one picture and one build label end up visible.
        If System.IO.File.Exists(Application.StartupPath & "\interbiblio.dll") = True Then
            Pic_Biblio.Visible = True
            Pic_Inav.Visible = False
            ' The title is the brand prefix plus Major.Minor.Build of the executing assembly; the
            ' revision number is left out here, unlike in the registry and licence calls further
            ' down.
            FrHome.var.InterTitolo = "Interbiblio - " & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Major & "." & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Minor & "." & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Build

            L_Build_Biblio.Visible = True
            L_Build_Inav.Visible = False
            L_Build_Biblio.Text = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Major & "." & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Minor & "." & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Build
        Else
            Pic_Biblio.Visible = False
            Pic_Inav.Visible = True
            FrHome.var.InterTitolo = "VelriTec - " & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Major & "." & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Minor & "." & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Build

            L_Build_Biblio.Visible = False
            L_Build_Inav.Visible = True
            L_Build_Inav.Text = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Major & "." & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Minor & "." & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Build
        End If

        ' The wait cursor only covers the quick setup in this handler; the long work runs later in
        ' Timer_Load_Tick, which sets its own cursor.
        Me.Cursor = Cursors.WaitCursor

        FrHome.Text = FrHome.var.InterTitolo
        ' L_Attivita doubles as the progress caption: each load_ step overwrites it with its own
        ' activity text, and load_End finally clears it or turns it into a trial or licence
        ' message.
        L_Attivita.Text = "Benvenuti in " & FrHome.var.InterTitolo
        Me.Refresh()

        ' FrHome stays hidden for as long as the splash is active; only the paths that close the
        ' splash (load_Attivita, Btn_Entra, Btn_Registra) decide whether it becomes visible again,
        ' and the kiosk path leaves it hidden.
        FrHome.Visible = False
        Me.Size = New Size(400, 300)
        ' Arming the timer is the last step, so nothing heavy runs inside Load and the splash is
        ' displayed before startup blocks the UI thread.
        Timer_Load.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Fires on the UI thread; the first tick (tik = 0) only advances the counter, and the second
    ''' starts the whole sequence.
    ''' </summary>
    Private Sub Timer_Load_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_Load.Tick
        Select Case tik
            ' Matches every tick from the second onward; the Enabled test plus the immediate
            ' disable make the sequence run once per arming of the timer.
            Case Is >= 1
                If Timer_Load.Enabled = True Then
                    Me.Cursor = Cursors.WaitCursor
                    ' The timer is switched off before load_Attivita so no later tick can start
                    ' the sequence again; only L_Build_DoubleClick turns it back on.
                    Timer_Load.Enabled = False
                    load_Attivita()
                    Me.Cursor = Cursors.Default
                End If
        End Select

        ' Incremented on every tick, including the skipped first one, so after one run tik is at
        ' least 2 until it is reset.
        tik = tik + 1
    End Sub

    ''' <summary>
    ''' Startup sequence with eleven progress steps; the order matters because later steps read what
    ''' earlier ones put into FrHome.var (web flags, connection strings, Db_Path, licence state).
    ''' </summary>
    Private Sub load_Attivita()
        PBar.Minimum = 0
        ' Maximum 11 matches the last PBar.Value assigned below; every step raises Value by one,
        ' so the bar goes from 0 to full.
        PBar.Maximum = 11

        ' Must run first: registrazione_ok, reached through load_Licenza, reads the webok1/webok2
        ' flags set by these probes to decide whether it can check the licence online.
        load_TestWeb()
        PBar.Value = 1
        PBar.Refresh()

        ' The update check is skipped in kiosk mode; load_Aggiornamenti returns False on every
        ' call, so the early close with FrHome shown is not taken.
        If FrHome.isKiosk = False Then
            If load_Aggiornamenti() = True Then
                chiudi = True
                FrHome.Visible = True
                Me.Close()
                Exit Sub
            End If
        End If
        PBar.Value = 2
        PBar.Refresh()

        ' load_Db_Test sets Db_Path and all four connection strings, so it has to precede every
        ' step below that opens a database or builds a path from Db_Path.
        load_Db_Test()
        PBar.Value = 3
        PBar.Refresh()
        load_Db_Landelia()
        PBar.Value = 4
        PBar.Refresh()
        load_Db_RecordBase()
        PBar.Value = 5
        PBar.Refresh()
        ' load_Dir builds its folders under Db_Path, which is only valid once load_Db_Test has
        ' run.
        load_Dir()
        load_Db_Aggiorna()
        PBar.Value = 6
        PBar.Refresh()
        ' The integer argument has no effect on what load_DB_option does.
        load_DB_option(0)
        PBar.Value = 7
        PBar.Refresh()
        load_RegEdit()
        PBar.Value = 8
        PBar.Refresh()
        load_OpzIni()
        PBar.Value = 9
        PBar.Refresh()
        ' load_Licenza leaves Licenza_OnOff at 1, 0 or -1; that value drives both load_End and the
        ' final close decision at the end of this method.
        load_Licenza()
        FrHome.opz.load_nas(FrHome)
        ' The HotSpot register import only does work when the wifi setting equals "S"; any other
        ' value makes load_aggiornamento_registro_hsp2 return at once.
        load_aggiornamento_registro_hsp2(FrHome.var.wifi = "S")
        ' Only when ftp.ini exists: write a marker file, re-extract the FTP helper executable from
        ' the embedded resources and start it with the marker file name as its argument.
        If System.IO.File.Exists(Application.StartupPath & "\ftp.ini") = True Then
            Try
                ' The name is the date and time parts run together without zero padding, so for
                ' example minute 5 and second 7 add "57" rather than "0507"; the millisecond part
                ' keeps names from repeating across runs.
                Dim dat As String = "PURGEOFF_" & DateTime.Now.Year & DateTime.Now.Month & DateTime.Now.Day & DateTime.Now.Hour & DateTime.Now.Minute & DateTime.Now.Second & DateTime.Now.Millisecond & ".txt"
                Dim des As String = Application.StartupPath & "\" & dat

                Dim riga As String = ""
                riga = "PURGEOFF"


                Dim objFilestream As New System.IO.FileStream(des, System.IO.FileMode.Append, System.IO.FileAccess.Write)
                Dim objStreamWriter As New System.IO.StreamWriter(objFilestream)
                ' The file is opened in Append mode and the stream is positioned at its end, so if
                ' a file with this name already exists the marker line is added after its contents
                ' rather than replacing them.
                objStreamWriter.BaseStream.Seek(0, System.IO.SeekOrigin.End)

                objStreamWriter.WriteLine(riga)

                objStreamWriter.Close()

                ' The helper is deleted and written again from the resource on every startup, so
                ' the executable on disk always matches the one embedded in this build.
                If System.IO.File.Exists(Application.StartupPath & "\Ftp_InterBiblio.exe") Then
                    System.IO.File.Delete(Application.StartupPath & "\Ftp_InterBiblio.exe")
                End If

                Dim Funzioni As New funz_base
                Funzioni.EsportaResource("Ftp_InterBiblio.exe", Application.StartupPath & "\Ftp_InterBiblio.exe")
                Funzioni = Nothing

                Dim proc As New Process
                ' Only the bare marker file name is passed, not the full path; any failure in this
                ' whole block is swallowed and startup continues.
                Process.Start(Application.StartupPath & "\ftp_interbiblio.exe", dat)
            Catch ex As Exception
            End Try
        End If

        ' With True, the print monitor process is started only if none is already running.
        load_Controllo_stampe(True)

        PBar.Value = 10
        PBar.Refresh()
        load_End()
        PBar.Value = 11
        PBar.Refresh()

        ' Outside kiosk mode the splash closes by itself only with a valid licence (Licenza_OnOff
        ' = 1); with a trial (0) or blocked licence (-1) it stays open and the user continues
        ' through the buttons set up by load_End.
        If FrHome.isKiosk = False Then
            If FrHome.var.Licenza_OnOff = 1 Then
                chiudi = load_Wizard()
                FrHome.Visible = True
                Me.Close()
            End If
        Else
            ' In kiosk mode the splash closes for a trial as well as for a valid licence, and
            ' FrHome is left hidden; only a blocked licence (-1) keeps the splash open.
            If FrHome.var.Licenza_OnOff <> -1 Then
                chiudi = load_Wizard()
                FrHome.Visible = False
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Probes both web servers in parallel on two threads and waits on the UI thread, polling once
    ''' a second, until either one answers or ten seconds have passed.
    ''' </summary>
    Private Sub load_TestWeb()
        FrHome.var.webok1 = False
        Thread_Web1 = New System.Threading.Thread(AddressOf load_TestWeb1)
        Thread_Web1.Start()

        Thread_Web2 = New System.Threading.Thread(AddressOf load_TestWeb2)
        Thread_Web2.Start()


        Dim cont As Integer = 0
        ' Stops as soon as either flag is True; for example, if the second server answers after
        ' three seconds the loop exits on its fourth check without waiting for the first.
        Do Until FrHome.var.webok1 = True Or FrHome.var.webok2 = True
            System.Threading.Thread.Sleep(1000)
            cont = cont + 1
            ' After ten one-second sleeps both probe threads are aborted and cleared, and the
            ' method returns early.
            If cont = 10 Then
                If IsNothing(Thread_Web1) = False Then
                    Thread_Web1.Abort()
                    Thread_Web1 = Nothing
                End If
                If IsNothing(Thread_Web2) = False Then
                    Thread_Web2.Abort()
                    Thread_Web2 = Nothing
                End If
                ' On timeout the method leaves without writing StPan_Internet, so the Internet
                ' panel keeps whatever text it had before.
                Exit Sub
            End If
        Loop

        ' Reached only after the loop saw a True flag, so in practice this always writes the
        ' active text.
        If FrHome.var.webok1 = True Or FrHome.var.webok2 = True Then
            FrHome.StPan_Internet.Text = " Internet Attivo "
        Else
            FrHome.StPan_Internet.Text = " Errore Internet "
        End If
    End Sub

    ''' <summary>
    ''' Runs on Thread_Web1; it only writes FrHome.var.webok1, which the waiting loop in
    ''' load_TestWeb reads.
    ''' </summary>
    Private Sub load_TestWeb1()
        Dim txt As String = funz_html.Leggi(FrHome.var.websrv1 & "velriteclive.asp")

        ' String comparison: any non-empty reply counts as the server being reachable, and an
        ' empty reply counts as unreachable.
        If txt > "" Then
            FrHome.var.webok1 = True
        Else
            FrHome.var.webok1 = False
        End If
    End Sub

    ''' <summary>
    ''' Same probe as load_TestWeb1 against the second server, writing FrHome.var.webok2 from
    ''' Thread_Web2.
    ''' </summary>
    Private Sub load_TestWeb2()
        Dim txt As String = funz_html.Leggi(FrHome.var.websrv2 & "velriteclive.asp")

        If txt > "" Then
            FrHome.var.webok2 = True
        Else
            FrHome.var.webok2 = False
        End If
    End Sub

    ''' <summary>
    ''' Reads the database folder from the path file beside the executable, builds the four Jet
    ''' connection strings from it, and then has Funz_Db check each database file and its tables.
    ''' </summary>
    Private Sub load_Db_Test()
        L_Attivita.Text = "Test Database..."
        Me.Refresh()
        Const prop_file_name As String = "pathdb.inav"
        Dim sr As System.IO.StreamReader
        Dim browse_path As String = ""

        'cerco il file di testo del percorso database
        If System.IO.File.Exists(Application.StartupPath & "\" & prop_file_name) = True Then
            sr = System.IO.File.OpenText(Application.StartupPath & "\" & prop_file_name)
            browse_path = sr.ReadLine()
            sr.Close()
            ' A path that does not point to an existing directory is discarded, which leaves the
            ' previous values of Db_Path and the connection strings in FrHome.var untouched.
            If System.IO.Directory.Exists(browse_path) = False Then browse_path = ""
        End If

        'imposto il percorso database trovato
        If browse_path > "" Then
            FrHome.var.Db_Path = browse_path
            FrHome.var.Db_Conn = "Provider=Microsoft.Jet.OLEDB.4.0; Jet OLEDB:Database Password='<DB_PASSWORD>'; Data Source=" & browse_path & "\db_velritec.mdb"
            FrHome.var.Db_Arc_Conn = "Provider=Microsoft.Jet.OLEDB.4.0; Jet OLEDB:Database Password='<DB_PASSWORD>'; Data Source=" & browse_path & "\db_velritec_arc.mdb"

            FrHome.var.Db_hotSpot = "Provider=Microsoft.Jet.OLEDB.4.0; Jet OLEDB:Database Password='<DB_PASSWORD>'; Data Source=" & browse_path & "\db_hotspot.mdb"
            FrHome.var.Db_Stampe = "Provider=Microsoft.Jet.OLEDB.4.0; Jet OLEDB:Database Password='<DB_PASSWORD>'; Data Source=" & browse_path & "\db_stampe.mdb"
        End If


        'controllo dell'esistenza dei database
        Funz_Db.Test_Database_OleDb(FrHome.var.Db_Path, "db_velritec.mdb", "<DB_PASSWORD>")
        ' Each database is first checked as a file under Db_Path and then checked for its tables
        ' through its own connection string; the four pairs run in this fixed order.
        Funz_Db.Test_Tabelle_OleDb_Principale(FrHome.var.Db_Conn)
        Funz_Db.Test_Database_OleDb(FrHome.var.Db_Path, "db_velritec_arc.mdb", "<DB_PASSWORD>")
        Funz_Db.Test_Tabelle_OleDb_Archivio(FrHome.var.Db_Arc_Conn)
        Funz_Db.Test_Database_OleDb(FrHome.var.Db_Path, "db_hotspot.mdb", "<DB_PASSWORD>")
        Funz_Db.Test_Tabelle_OleDb_Hsp(FrHome.var.Db_hotSpot)
        Funz_Db.Test_Database_OleDb(FrHome.var.Db_Path, "db_stampe.mdb", "<DB_PASSWORD>")
        Funz_Db.Test_Tabelle_OleDb_Stp(FrHome.var.Db_Stampe)
    End Sub

    ''' <summary>
    ''' Delegates the whole Record_Base check to Funz_Db on the main database connection string.
    ''' </summary>
    Private Sub load_Db_RecordBase()
        'controllo dell'esistenza dell'opzione Record_Base
        Funz_Db.Record_Base(FrHome.var.Db_Conn)
    End Sub

    ''' <summary>
    ''' Imports the legacy databases when they are present, then moves every row of db_mov from the
    ''' main database into the archive database and deletes it from db_mov.
    ''' </summary>
    Private Sub load_Db_Aggiorna()
        L_Attivita.Text = "Aggiornamento Database..."
        Me.Refresh()
        'importazione di velritec 1.x
        If System.IO.File.Exists(Application.StartupPath & "\velritec.mdb") = True And _
           System.IO.File.Exists(Application.StartupPath & "\velritecstat.mdb") = True Then

            ' The legacy import runs only when both old database files sit in the startup folder;
            ' the user is warned first because it blocks the UI until it finishes.
            MsgBox("Ha inizio l'aggiornmento dalla versione 1.2.7 alla versione 1.3.0, questo aggiornamento potrebbe richiedere qualche minuto, non chiudete la schermata fino alla fine dell'importazione.")
            funz_aggiorna_db.v1_2_7(FrHome, Application.StartupPath & "\velritec.mdb")
            ' Renaming both old files to the .127 extension makes the existence test above fail on
            ' later startups, so the import happens once.
            System.IO.File.Move(Application.StartupPath & "\velritec.mdb", Application.StartupPath & "\velritec.127")
            System.IO.File.Move(Application.StartupPath & "\velritecstat.mdb", Application.StartupPath & "\velritecstat.127")

            MsgBox("Importazione completata")
        End If


        Dim versione As String = sw_opz.CaricaInav(FrHome, "versione", "")

        Select Case versione
            Case "v2006.1", "v2005.5"
            Case "v2006.2"
        End Select

        'acorpora velritec
        Dim conn_inav As New System.Data.OleDb.OleDbConnection(FrHome.var.Db_Conn)
        ' Both connections stay open for the whole move: conn_inav feeds the adapter and conn_arc
        ' is handed to every Rec_Add into the archive.
        conn_inav.Open()
        Dim conn_arc As New System.Data.OleDb.OleDbConnection(FrHome.var.Db_Arc_Conn)
        conn_arc.Open()

        Dim dBdataSet As New System.Data.DataSet
        ' The command builder lets dBdataAdapter.Update issue DELETE statements for the rows
        ' marked as deleted in the loop; ORDER BY id moves rows in ascending id order.
        Dim dBdataAdapter As New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM db_mov ORDER BY id", conn_inav)
        Dim dBcommandBuilder As New System.Data.OleDb.OleDbCommandBuilder(dBdataAdapter)
        Dim i As Integer, cont As Integer
        Try
            dBdataAdapter.Fill(dBdataSet, "db_mov")
            For i = 0 To dBdataSet.Tables(0).Rows.Count - 1
                ' cont keeps the index of the row being processed so the error handler can report
                ' where the move stopped.
                cont = i
                ' A fresh db_mov is built for every row; IdOld keeps the row's id from db_mov, and
                ' every column that is DBNull is simply not assigned.
                Dim reg_wrk As New db_mov

                'carico il campo nell'oggetto utente
                If IsDBNull(dBdataSet.Tables(0).Rows(i).Item("id")) = False Then reg_wrk.IdOld = dBdataSet.Tables(0).Rows(i).Item("id")
                If IsDBNull(dBdataSet.Tables(0).Rows(i).Item("tipomov")) = False Then reg_wrk.TipoMov = dBdataSet.Tables(0).Rows(i).Item("tipomov")
                If IsDBNull(dBdataSet.Tables(0).Rows(i).Item("dataorainizio")) = False Then reg_wrk.DataOraInizio = dBdataSet.Tables(0).Rows(i).Item("dataorainizio")
                If IsDBNull(dBdataSet.Tables(0).Rows(i).Item("dataorafine")) = False Then reg_wrk.DataOraFine = dBdataSet.Tables(0).Rows(i).Item("dataorafine")
                If IsDBNull(dBdataSet.Tables(0).Rows(i).Item("durata")) = False Then reg_wrk.Durata = dBdataSet.Tables(0).Rows(i).Item("durata")
                If IsDBNull(dBdataSet.Tables(0).Rows(i).Item("catena_id")) = False Then reg_wrk.Catena_Id = dBdataSet.Tables(0).Rows(i).Item("catena_id")
                If IsDBNull(dBdataSet.Tables(0).Rows(i).Item("filiale_id")) = False Then reg_wrk.Filiale_Id = dBdataSet.Tables(0).Rows(i).Item("filiale_id")
                If IsDBNull(dBdataSet.Tables(0).Rows(i).Item("pos_id")) = False Then reg_wrk.Pos_Id = dBdataSet.Tables(0).Rows(i).Item("pos_id")
                If IsDBNull(dBdataSet.Tables(0).Rows(i).Item("pos_ip")) = False Then reg_wrk.Pos_Ip = dBdataSet.Tables(0).Rows(i).Item("pos_ip")
                If IsDBNull(dBdataSet.Tables(0).Rows(i).Item("pos_nome")) = False Then reg_wrk.Pos_Nome = dBdataSet.Tables(0).Rows(i).Item("pos_nome")
                If IsDBNull(dBdataSet.Tables(0).Rows(i).Item("user_id")) = False Then reg_wrk.User_Id = dBdataSet.Tables(0).Rows(i).Item("user_id")
                If IsDBNull(dBdataSet.Tables(0).Rows(i).Item("login_tipo")) = False Then reg_wrk.Login_Tipo = dBdataSet.Tables(0).Rows(i).Item("login_tipo")
                If IsDBNull(dBdataSet.Tables(0).Rows(i).Item("login_id")) = False Then reg_wrk.Login_Id = dBdataSet.Tables(0).Rows(i).Item("login_id")
                If IsDBNull(dBdataSet.Tables(0).Rows(i).Item("login_txt")) = False Then reg_wrk.Login_Txt = dBdataSet.Tables(0).Rows(i).Item("login_txt")
                If IsDBNull(dBdataSet.Tables(0).Rows(i).Item("valore")) = False Then reg_wrk.Valore = dBdataSet.Tables(0).Rows(i).Item("valore")
                If IsDBNull(dBdataSet.Tables(0).Rows(i).Item("tariffa")) = False Then reg_wrk.Tariffa = dBdataSet.Tables(0).Rows(i).Item("tariffa")
                If IsDBNull(dBdataSet.Tables(0).Rows(i).Item("extra")) = False Then reg_wrk.Extra = dBdataSet.Tables(0).Rows(i).Item("extra")
                If IsDBNull(dBdataSet.Tables(0).Rows(i).Item("pagato")) = False Then reg_wrk.Pagato = dBdataSet.Tables(0).Rows(i).Item("pagato")
                If IsDBNull(dBdataSet.Tables(0).Rows(i).Item("onoff")) = False Then reg_wrk.OnOff = dBdataSet.Tables(0).Rows(i).Item("onoff")

                'aggiungo il record in archivio
                reg_wrk.Rec_Add(FrHome.var.Db_Arc_Conn, False, conn_arc)

                'cancello il record dalla tabella originale
                dBdataSet.Tables(0).Rows(i).Delete()
            Next
        Catch ex As Exception
            ' On failure the loop stops; the failing index and then the error text are shown in
            ' two message boxes.
            MsgBox(cont)
            MsgBox(ex.Message)
        End Try

        ' Update runs whether or not the loop failed, and it deletes only rows already marked
        ' deleted; if row 4 fails, rows 0 to 3 leave db_mov while row 4 onward stays there and is
        ' processed again at the next startup.
        dBdataAdapter.Update(dBdataSet, "db_mov")
        conn_inav.Close()
        conn_arc.Close()
    End Sub

    ''' <summary>
    ''' Writes the embedded db_landelia.mdb resource into the startup folder only when the file is
    ''' missing, so an existing file is never overwritten.
    ''' </summary>
    Public Sub load_Db_Landelia()
        Dim Funzioni As New funz_base
        If System.IO.File.Exists(Application.StartupPath & "\db_landelia.mdb") = False Then
            Funzioni.EsportaResource("db_landelia.mdb", Application.StartupPath & "\db_landelia.mdb")
            Funzioni = Nothing
        End If


    End Sub

    ''' <summary>
    ''' Copies fourteen option values from the db_landelia store into the db_option table of the
    ''' main database, inserting or updating one record per title.
    ''' </summary>
    Public Sub load_DB_option(ByVal inf As Integer)
        If inf = 0 Then
        End If

        Dim db_b As New db_landelia
        'lista postazioni con sblocca
        Dim opt_wrk As New db_option
        ' The db_landelia connection is opened once here and closed only after the last option, so
        ' every leggi_campo call below runs on it.
        db_b.connessione_Apri()

        ' Each block follows the same pattern: look up the option by title, read the value of the
        ' same name from db_landelia, and if that value is non-empty either update the existing
        ' record (Id > 0) or add a new one.
        opt_wrk = New db_option(FrHome.var.Db_Conn, "WHERE titolo = 'postazioni_sblocco'", Nothing)
        ' Titolo is assigned after the lookup so that a record created in the Rec_Add branch is
        ' stored under this title.
        opt_wrk.Titolo = "postazioni_sblocco"
        Dim riga As String = ""
        riga = db_b.leggi_campo(opt_wrk.Titolo)
        ' An empty value read from db_landelia leaves the db_option record as it was; nothing is
        ' ever cleared by this method.
        If riga <> "" Then
            opt_wrk.Valore = riga
            If opt_wrk.Id > 0 Then
                opt_wrk.Rec_Mod(FrHome.var.Db_Conn, Nothing)
            Else
                opt_wrk.Rec_Add(FrHome.var.Db_Conn, False, Nothing)
            End If
        End If

        'backup_locale 
        opt_wrk = New db_option(FrHome.var.Db_Conn, "WHERE titolo = 'backup_locale'", Nothing)
        opt_wrk.Titolo = "backup_locale"
        riga = ""
        riga = db_b.leggi_campo(opt_wrk.Titolo)
        If riga <> "" Then
            opt_wrk.Valore = riga
            If opt_wrk.Id > 0 Then
                opt_wrk.Rec_Mod(FrHome.var.Db_Conn, Nothing)
            Else
                opt_wrk.Rec_Add(FrHome.var.Db_Conn, False, Nothing)
            End If
        End If

        'backup_email 
        opt_wrk = New db_option(FrHome.var.Db_Conn, "WHERE titolo = 'backup_email'", Nothing)
        opt_wrk.Titolo = "backup_email"
        riga = ""
        riga = db_b.leggi_campo(opt_wrk.Titolo)
        If riga <> "" Then
            opt_wrk.Valore = riga
            If opt_wrk.Id > 0 Then
                opt_wrk.Rec_Mod(FrHome.var.Db_Conn, Nothing)
            Else
                opt_wrk.Rec_Add(FrHome.var.Db_Conn, False, Nothing)
            End If
        End If

        'clienti_pry
        opt_wrk = New db_option(FrHome.var.Db_Conn, "WHERE titolo = 'clienti_pry'", Nothing)
        opt_wrk.Titolo = "clienti_pry"
        riga = ""
        riga = db_b.leggi_campo(opt_wrk.Titolo)
        If riga <> "" Then
            opt_wrk.Valore = riga
            If opt_wrk.Id > 0 Then
                opt_wrk.Rec_Mod(FrHome.var.Db_Conn, Nothing)
            Else
                opt_wrk.Rec_Add(FrHome.var.Db_Conn, False, Nothing)
            End If
        End If

        'clienti_pry_eng
        opt_wrk = New db_option(FrHome.var.Db_Conn, "WHERE titolo = 'clienti_pry_eng'", Nothing)
        opt_wrk.Titolo = "clienti_pry_eng"
        riga = ""
        riga = db_b.leggi_campo(opt_wrk.Titolo)
        If riga <> "" Then
            opt_wrk.Valore = riga
            If opt_wrk.Id > 0 Then
                opt_wrk.Rec_Mod(FrHome.var.Db_Conn, Nothing)
            Else
                opt_wrk.Rec_Add(FrHome.var.Db_Conn, False, Nothing)
            End If
        End If

        'clienti_pry_ger
        opt_wrk = New db_option(FrHome.var.Db_Conn, "WHERE titolo = 'clienti_pry_ger'", Nothing)
        opt_wrk.Titolo = "clienti_pry_ger"
        riga = ""
        riga = db_b.leggi_campo(opt_wrk.Titolo)
        If riga <> "" Then
            opt_wrk.Valore = riga
            If opt_wrk.Id > 0 Then
                opt_wrk.Rec_Mod(FrHome.var.Db_Conn, Nothing)
            Else
                opt_wrk.Rec_Add(FrHome.var.Db_Conn, False, Nothing)
            End If
        End If

        'clienti_prytit 
        opt_wrk = New db_option(FrHome.var.Db_Conn, "WHERE titolo = 'clienti_prytit'", Nothing)
        opt_wrk.Titolo = "clienti_prytit"
        riga = ""
        riga = db_b.leggi_campo(opt_wrk.Titolo)
        If riga <> "" Then
            opt_wrk.Valore = riga
            If opt_wrk.Id > 0 Then
                opt_wrk.Rec_Mod(FrHome.var.Db_Conn, Nothing)
            Else
                opt_wrk.Rec_Add(FrHome.var.Db_Conn, False, Nothing)
            End If
        End If

        'clienti_prytit_eng 
        opt_wrk = New db_option(FrHome.var.Db_Conn, "WHERE titolo = 'clienti_prytit_eng'", Nothing)
        opt_wrk.Titolo = "clienti_prytit_eng"
        riga = ""
        riga = db_b.leggi_campo(opt_wrk.Titolo)
        If riga <> "" Then
            opt_wrk.Valore = riga
            If opt_wrk.Id > 0 Then
                opt_wrk.Rec_Mod(FrHome.var.Db_Conn, Nothing)
            Else
                opt_wrk.Rec_Add(FrHome.var.Db_Conn, False, Nothing)
            End If
        End If

        'clienti_prytit_ger 
        opt_wrk = New db_option(FrHome.var.Db_Conn, "WHERE titolo = 'clienti_prytit_ger'", Nothing)
        opt_wrk.Titolo = "clienti_prytit_ger"
        riga = ""
        riga = db_b.leggi_campo(opt_wrk.Titolo)
        If riga <> "" Then
            opt_wrk.Valore = riga
            If opt_wrk.Id > 0 Then
                opt_wrk.Rec_Mod(FrHome.var.Db_Conn, Nothing)
            Else
                opt_wrk.Rec_Add(FrHome.var.Db_Conn, False, Nothing)
            End If
        End If

        'printer 
        opt_wrk = New db_option(FrHome.var.Db_Conn, "WHERE titolo = 'printer'", Nothing)
        opt_wrk.Titolo = "printer"
        riga = ""
        riga = db_b.leggi_campo(opt_wrk.Titolo)
        If riga <> "" Then
            opt_wrk.Valore = riga
            If opt_wrk.Id > 0 Then
                opt_wrk.Rec_Mod(FrHome.var.Db_Conn, Nothing)
            Else
                opt_wrk.Rec_Add(FrHome.var.Db_Conn, False, Nothing)
            End If
        End If


        'scanner 
        opt_wrk = New db_option(FrHome.var.Db_Conn, "WHERE titolo = 'scanner'", Nothing)
        opt_wrk.Titolo = "scanner"
        riga = ""
        riga = db_b.leggi_campo(opt_wrk.Titolo)
        If riga <> "" Then
            opt_wrk.Valore = riga
            If opt_wrk.Id > 0 Then
                opt_wrk.Rec_Mod(FrHome.var.Db_Conn, Nothing)
            Else
                opt_wrk.Rec_Add(FrHome.var.Db_Conn, False, Nothing)
            End If
        End If
        'smartcard 
        opt_wrk = New db_option(FrHome.var.Db_Conn, "WHERE titolo = 'smartcard'", Nothing)
        opt_wrk.Titolo = "smartcard"
        riga = ""
        riga = db_b.leggi_campo(opt_wrk.Titolo)
        If riga <> "" Then
            opt_wrk.Valore = riga
            If opt_wrk.Id > 0 Then
                opt_wrk.Rec_Mod(FrHome.var.Db_Conn, Nothing)
            Else
                opt_wrk.Rec_Add(FrHome.var.Db_Conn, False, Nothing)
            End If
        End If

        'clienti_obb 
        opt_wrk = New db_option(FrHome.var.Db_Conn, "WHERE titolo = 'clienti_obb'", Nothing)
        opt_wrk.Titolo = "clienti_obb"
        riga = ""
        riga = db_b.leggi_campo(opt_wrk.Titolo)
        If riga <> "" Then
            opt_wrk.Valore = riga
            If opt_wrk.Id > 0 Then
                opt_wrk.Rec_Mod(FrHome.var.Db_Conn, Nothing)
            Else
                opt_wrk.Rec_Add(FrHome.var.Db_Conn, False, Nothing)
            End If
        End If

        'clienti_col
        opt_wrk = New db_option(FrHome.var.Db_Conn, "WHERE titolo = 'clienti_col'", Nothing)
        opt_wrk.Titolo = "clienti_col"
        riga = ""
        riga = db_b.leggi_campo(opt_wrk.Titolo)
        If riga <> "" Then
            opt_wrk.Valore = riga
            If opt_wrk.Id > 0 Then
                opt_wrk.Rec_Mod(FrHome.var.Db_Conn, Nothing)
            Else
                opt_wrk.Rec_Add(FrHome.var.Db_Conn, False, Nothing)
            End If
        End If


        ' After the fourteenth option the db_landelia connection is closed; adding another option
        ' means adding its block before this point.
        opt_wrk = Nothing
        db_b.connessione_Chiudi()

    End Sub

    ''' <summary>
    ''' With avvia False every running print monitor process is killed; with True the executable is
    ''' extracted from the resources and started, but only when no process with that name is
    ''' running.
    ''' </summary>
    Public Sub load_Controllo_stampe(ByVal avvia As Boolean)
        Dim proc As New Process
        Dim proc_list As Process()


        ' By name: under Mono, ProcessName of a process that ends meanwhile throws (the by-name
        ' list skips it).
        proc_list = Process.GetProcessesByName("Monitor_Stampe")


        If avvia = False Then
            For i As Integer = 0 To proc_list.Length - 1
                If proc_list(i).ProcessName = "Monitor_Stampe" Then
                    ' Every matching process is killed, so more than one running copy is handled.
                    proc_list(i).Kill()
                End If
            Next
        Else
            Dim ok As Integer = 0
            For i As Integer = 0 To proc_list.Length - 1
                If proc_list(i).ProcessName = "Monitor_Stampe" Then
                    ' Any match sets ok to -1, which suppresses the start below; ok stays 0 only
                    ' when no process with that name was found.
                    ok = -1
                End If
            Next

            If ok = 0 Then
                Dim Funzioni As New funz_base
                ' The executable is written from the embedded resource just before it is started,
                ' so the copy on disk matches this build.
                Funzioni.EsportaResource("Monitor_Stampe.exe", Application.StartupPath & "\Monitor_Stampe.exe")
                Funzioni = Nothing

                Process.Start(Application.StartupPath & "\Monitor_Stampe.exe")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Chooses between the licensed path, when licence text is present, and the trial path, and
    ''' leaves Licenza_OnOff, NumServer and NumClient set for load_End and load_Attivita.
    ''' </summary>
    Public Sub load_Licenza()
        L_Attivita.Text = "Controllo Registrazione"
        Me.Refresh()

        ' String comparison: any non-empty licence text counts as registered and goes through the
        ' online or offline check in registrazione_ok.
        If FrHome.var.Licenza_Txt > "" Then
            'registrazione verificata
            registrazione_ok()
            load_ServiziOnLine()

            ' If registrazione_ok did not produce a client count, the count saved earlier in the
            ' NumClient option is used, with one server; if no such option exists the count stays
            ' 0.
            If FrHome.var.Licenza_NumClient = 0 Then
                Dim opt_wrk As New db_option
                opt_wrk = New db_option(FrHome.var.Db_Conn, "WHERE titolo = 'NumClient'", Nothing)
                If opt_wrk.Id > 0 Then
                    FrHome.var.Licenza_NumServer = 1
                    ' Int truncates the stored value, so a stored 10.7 becomes 10.
                    FrHome.var.Licenza_NumClient = Int(opt_wrk.Valore)
                End If
            End If
        Else
            ' Trial mode: Licenza_OnOff 0 plus the day count computed by registrazione_prova, with
            ' fixed limits of one server and ten clients.
            FrHome.var.Licenza_OnOff = 0
            registrazione_prova()
            FrHome.var.Licenza_NumServer = 1
            FrHome.var.Licenza_NumClient = 10
        End If
    End Sub

    ''' <summary>
    ''' Checks the licence with whichever web server answered, sets Licenza_OnOff from the reply,
    ''' and when the licence is valid unpacks its fields into FrHome.var and saves the client count.
    ''' </summary>
    Public Sub registrazione_ok()
        Dim txt As String = ""
        ' The first server is preferred when both answered the probe.
        If FrHome.var.webok1 = True Or FrHome.var.webok2 = True Then
            If FrHome.var.webok1 = True Then
                txt = FrHome.var.websrv1
            Else
                txt = FrHome.var.websrv2
            End If

            ' The licence text is split into lines; UBound greater than 0 means there is at least
            ' one line break, so text without a trailing newline counts as malformed and the
            ' licence is blocked.
            Dim licenze1 As Array = Split(FrHome.var.Licenza_Txt, vbNewLine)
            If UBound(licenze1) > 0 Then
                ' Fields on the first line are tab separated; field 0 is sent to the server, and
                ' fields 1, 2, 4, 5 and 6 are read once the licence is valid.
                Dim licenza As Array = Split(licenze1(0), vbTab)

                ' The query string carries licence field 0, the full four-part assembly version
                ' and the MAC address returned by funz_api.MacAddress, separated by dashes.
                Dim ris As String = funz_html.Leggi(txt & "licenza.asp?chek" & licenza(0) & "-" & Reflection.Assembly.GetExecutingAssembly().GetName().Version.Major & "." & Reflection.Assembly.GetExecutingAssembly().GetName().Version.Minor & "." & Reflection.Assembly.GetExecutingAssembly().GetName().Version.Build & "." & Reflection.Assembly.GetExecutingAssembly().GetName().Version.Revision & "-" & funz_api.MacAddress())
                ' Debug.WriteLine is compiled in only for debug builds, so release builds do not
                ' emit this trace.
                Debug.WriteLine("licenza.asp?chek" & licenza(0) & "-" & Reflection.Assembly.GetExecutingAssembly().GetName().Version.Major & "." & Reflection.Assembly.GetExecutingAssembly().GetName().Version.Minor & "." & Reflection.Assembly.GetExecutingAssembly().GetName().Version.Build & "." & Reflection.Assembly.GetExecutingAssembly().GetName().Version.Revision & "-" & funz_api.MacAddress())
                Dim ok1 As Boolean = False
                Dim ok2 As Boolean = True
                Dim i As Integer
                ' The reply is accepted only if it contains "3:" somewhere; the first match ends
                ' the scan.
                For i = 1 To Len(ris)
                    If Mid(ris, i, 2) = "3:" Then
                        ok1 = True
                        Exit For
                    End If
                Next

                ok2 = True

                If ok1 = True And ok2 = True Then
                    ' The status is the first two characters of the reply with surrounding blanks
                    ' trimmed.
                    Dim test As String = Trim(Mid(ris, 1, 2))
                    Select Case test
                        Case "ok"
                            ' "ok": the rest of the reply from character 3 becomes the new licence
                            ' text with a newline added, so it passes the line-count test below.
                            FrHome.var.Licenza_Txt = Mid(ris, 3) & vbNewLine
                            FrHome.var.Licenza_OnOff = 1
                        ' Blank status: the licence is marked valid and the stored licence text is
                        ' kept unchanged.
                        Case "", "  "
                            FrHome.var.Licenza_OnOff = 1
                        ' "of": the rest of the reply still replaces the licence text, but the
                        ' licence is marked blocked; any other two-character status leaves
                        ' Licenza_OnOff as it was.
                        Case "of"
                            FrHome.var.Licenza_Txt = Mid(ris, 3) & vbNewLine
                            FrHome.var.Licenza_OnOff = -1
                            FrHome.StPan_Licenza.Text = "Licenza Bloccata"
                    End Select
                Else
                    ' A reply without "3:", an empty one included, blocks the licence.
                    FrHome.var.Licenza_OnOff = -1
                    FrHome.StPan_Licenza.Text = "Licenza Bloccata"
                End If
            Else
                ' Malformed licence text, with no line break, is blocked without contacting the
                ' server.
                FrHome.var.Licenza_OnOff = -1
                FrHome.StPan_Licenza.Text = "Licenza Bloccata"
            End If
        Else
            ' With neither server reachable, any non-empty licence text is accepted as valid
            ' offline.
            If FrHome.var.Licenza_Txt > "" Then
                FrHome.var.Licenza_OnOff = 1
            End If
        End If

        ' Runs for every path that ended with Licenza_OnOff = 1, the offline one included.
        If FrHome.var.Licenza_OnOff = 1 Then
            Dim licenze1 As Array = Split(FrHome.var.Licenza_Txt, vbNewLine)
            If UBound(licenze1) > 0 Then
                Dim licenza As Array = Split(licenze1(0), vbTab)
                ' Indexes 1 to 6 are read directly, so the first licence line must carry at least
                ' seven tab-separated fields.
                FrHome.var.Licenza_Catena = licenza(1)
                FrHome.var.Licenza_Filiale = licenza(2)
                FrHome.var.Licenza_ServOnLine = licenza(4)
                ' Server and client counts come from funz_base.Numero_Licenze on the whole licence
                ' text, with 3 selecting the server count and 2 the client count.
                FrHome.var.Licenza_NumServer = funz_base.Numero_Licenze(FrHome.var.Licenza_Txt, 3)
                FrHome.var.Licenza_NumClient = funz_base.Numero_Licenze(FrHome.var.Licenza_Txt, 2)
                FrHome.var.Licenza_OnOff = 1
                ' The licence panel shows field 5, followed by field 6 when field 6 is not empty.
                If licenza(6) > "" Then
                    FrHome.StPan_Licenza.Text = licenza(5) & " " & licenza(6)
                Else
                    FrHome.StPan_Licenza.Text = licenza(5)
                End If

                ' Saving the client count in the NumClient option is what gives load_Licenza its
                ' fallback value on later runs.
                Dim opt_wrk As New db_option
                opt_wrk = New db_option(FrHome.var.Db_Conn, "WHERE titolo = 'NumClient'", Nothing)
                If opt_wrk.Id > 0 Then
                    opt_wrk.Valore = FrHome.var.Licenza_NumClient
                    opt_wrk.Rec_Mod(FrHome.var.Db_Conn, Nothing)
                Else
                    opt_wrk.Titolo = "NumClient"
                    opt_wrk.Valore = FrHome.var.Licenza_NumClient
                    opt_wrk.Rec_Add(FrHome.var.Db_Conn, False, Nothing)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works out the trial day count from two timestamps kept in three places (registry values, a
    ''' file in the system directory, and two db_option records) and then writes the current pair
    ''' back to all three.
    ''' </summary>
    Private Sub registrazione_prova()
        Dim Reg_Test1 As String
        Dim Reg_Test2 As String

        'creo la chiave
        Dim Key As RegistryKey
        Dim SoftKey As RegistryKey
        ' The vendor key under SOFTWARE is created when missing so that the writes at the end of
        ' this method can open it.
        Key = Registry.LocalMachine.OpenSubKey("SOFTWARE\", True)

        SoftKey = Key.OpenSubKey("Obleza")

        If IsNothing(SoftKey) = True Then
            SoftKey = Key.CreateSubKey("Obleza")
        End If
        SoftKey.Close()
        Key.Close()

        ' Slot 0 holds the registry copy, slot 1 the file copy and slot 2 the database copy;
        ' Key_Test holds the first timestamp and Key_Test_File the second. Slot 3 is never filled.
        Dim Key_Test(3) As String
        Dim Key_Test_File(3) As String
        Dim Key_Inav As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Obleza\", True)
        Dim SoftKey_Inav1 As RegistryKey = Key_Inav.OpenSubKey("VelriTec 1.x")
        ' When the versioned subkey is missing, both registry slots stay Nothing, which the > ""
        ' tests below treat as empty.
        If IsNothing(SoftKey_Inav1) = False Then
            Key_Test(0) = Trim(SoftKey_Inav1.GetValue("Reg_Test2"))
            Key_Test_File(0) = Trim(SoftKey_Inav1.GetValue("Reg_Test3"))

            ' Only non-empty values are decrypted; the registry copy uses the Reg_Ini_Pubblico key
            ' type.
            If Key_Test(0) > "" Then Key_Test(0) = funz_txt.DecryptString128Bit(Key_Test(0), funz_txt.TipoCri.Reg_Ini_Pubblico)
            If Key_Test_File(0) > "" Then Key_Test_File(0) = funz_txt.DecryptString128Bit(Key_Test_File(0), funz_txt.TipoCri.Reg_Ini_Pubblico)

            SoftKey_Inav1.Close()
            Key_Inav.Close()
        End If

        If System.IO.File.Exists(funz_api.System_Directory() & "/dintmek.dll") Then
            Dim file As System.IO.StreamReader
            Dim new_txt As String
            file = System.IO.File.OpenText(funz_api.System_Directory() & "/dintmek.dll")
            new_txt = file.ReadToEnd
            file.Close()
            new_txt = funz_txt.DecryptString128Bit(new_txt, funz_txt.TipoCri.Reg_File)
            ' The decrypted file holds two lines, the first timestamp and then the second, in the
            ' same layout written further down.
            Dim licenza As Array = Split(new_txt, vbNewLine)
            Key_Test(1) = licenza(0)
            Key_Test_File(1) = licenza(1)
        End If

        Dim opt_wrk As db_option
        ' The database copies are the evalue_data1 and evalue_data2 options, encrypted with the
        ' Reg_Db key type.
        opt_wrk = New db_option(FrHome.var.Db_Conn, "WHERE titolo = 'evalue_data1'", Nothing)
        If opt_wrk.Id > 0 Then Key_Test(2) = opt_wrk.Valore
        opt_wrk = New db_option(FrHome.var.Db_Conn, "WHERE titolo = 'evalue_data2'", Nothing)
        If opt_wrk.Id > 0 Then Key_Test_File(2) = opt_wrk.Valore

        opt_wrk = Nothing

        If Key_Test(2) > "" Then Key_Test(2) = funz_txt.DecryptString128Bit(Key_Test(2), funz_txt.TipoCri.Reg_Db)
        If Key_Test_File(2) > "" Then Key_Test_File(2) = funz_txt.DecryptString128Bit(Key_Test_File(2), funz_txt.TipoCri.Reg_Db)


        Reg_Test1 = ""
        ' The earliest timestamp found in any of the three stores wins, so deleting one or two
        ' copies does not restart the trial.
        If Key_Test(0) > "" Or Key_Test(1) > "" Or Key_Test(2) > "" Then
            'se trovo almeno una data la uso come paletto
            If Key_Test(0) > "" Then Reg_Test1 = Key_Test(0) Else Reg_Test1 = "99999999999999"
            ' The timestamps are fixed-width yyyyMMddHHmmss digit strings, so plain string
            ' comparison orders them by time.
            If Key_Test(1) > "" AndAlso Key_Test(1) < Reg_Test1 Then Reg_Test1 = Key_Test(1)
            If Key_Test(2) > "" AndAlso Key_Test(2) < Reg_Test1 Then Reg_Test1 = Key_Test(2)
        Else
            'nel caso di primo utilizzo pulito uso la data corrente
            Reg_Test1 = Format(Now, "yyyyMMddHHmmss")
        End If

        Dim giorno_corrente_date As Date
        Dim giorno_corrente_day As Integer
        Dim giorno_inserito_date1 As Date

        ' Characters 1-4 are the year, 5-6 the month, 7-8 the day, and 9-10, 11-12 and 13-14 the
        ' time; they are reassembled day-first, so CDate relies on the current culture reading
        ' day/month/year.
        giorno_inserito_date1 = CDate(Mid(Reg_Test1, 7, 2) & "/" & Mid(Reg_Test1, 5, 2) & "/" & Mid(Reg_Test1, 1, 4) & " " & Mid(Reg_Test1, 9, 2) & ":" & Mid(Reg_Test1, 11, 2) & ":" & Mid(Reg_Test1, 13, 2))
        giorno_corrente_date = Now()
        ' Evalue_Day is the number of day boundaries between the first timestamp and now; load_End
        ' compares it with 30.
        giorno_corrente_day = DateDiff(DateInterval.Day, giorno_inserito_date1, giorno_corrente_date)
        FrHome.var.Evalue_Day = giorno_corrente_day

        Reg_Test2 = ""
        If Key_Test_File(0) > "" Or Key_Test_File(1) > "" Or Key_Test_File(2) > "" Then
            'se trovo almeno una data la uso come paletto
            If Key_Test_File(0) > "" Then Reg_Test2 = Key_Test_File(0) Else Reg_Test2 = "99999999999999"
            If Key_Test_File(1) > "" AndAlso Key_Test_File(1) < Reg_Test2 Then Reg_Test2 = Key_Test_File(1)
            If Key_Test_File(2) > "" AndAlso Key_Test_File(2) < Reg_Test2 Then Reg_Test2 = Key_Test_File(2)
        Else
            'nel caso di primo utilizzo pulito uso la data corrente
            Reg_Test2 = Format(Now, "yyyyMMddHHmmss")
        End If

        Dim giorno_inserito_date2 As Date

        giorno_inserito_date2 = CDate(Mid(Reg_Test2, 7, 2) & "/" & Mid(Reg_Test2, 5, 2) & "/" & Mid(Reg_Test2, 1, 4) & " " & Mid(Reg_Test2, 9, 2) & ":" & Mid(Reg_Test2, 11, 2) & ":" & Mid(Reg_Test2, 13, 2))

        ' The threshold is -1*3*4 = -12 hours: if the stored second timestamp is at most 12 hours
        ' ahead of the clock it is refreshed to now; for example, with it 20 hours ahead DateDiff
        ' gives -20, which is below -12.
        If DateDiff(DateInterval.Hour, giorno_inserito_date2, Now()) >= -1 * 3 * 4 Then
            Reg_Test2 = Format(Now, "yyyyMMddHHmmss")
        Else
            ' A stored second timestamp more than 12 hours in the future sets Evalue_Day to -1,
            ' which load_End shows as an expired trial.
            FrHome.var.Evalue_Day = -1
        End If


        Dim Key_Inav1 As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Obleza\", True)
        Dim SoftKey1 As RegistryKey = Key_Inav1.OpenSubKey("VelriTec 1.x")

        ' CreateSubKey opens the subkey when it exists and creates it otherwise, so the writes
        ' succeed either way.
        SoftKey1 = Key_Inav1.CreateSubKey("VelriTec 1.x")
        SoftKey1.SetValue("Reg_Test2", funz_txt.EncryptString128Bit(Reg_Test1, funz_txt.TipoCri.Reg_Ini_Pubblico))
        SoftKey1.SetValue("Reg_Test3", funz_txt.EncryptString128Bit(Reg_Test2, funz_txt.TipoCri.Reg_Ini_Pubblico))
        SoftKey1.Close()
        Key_Inav1.Close()

        Dim riga As String = ""
        ' Same two-line layout that is read back from the file above.
        riga = Reg_Test1 & vbNewLine & Reg_Test2 & vbNewLine


        ' The file is overwritten with the encrypted text each time.
        Dim file_w As New System.IO.StreamWriter(funz_api.System_Directory() & "/dintmek.dll")
        file_w.Write(funz_txt.EncryptString128Bit(riga, funz_txt.TipoCri.Reg_File))
        file_w.Close()

        ' Both database copies are updated when they exist and added otherwise, so all three
        ' stores end up holding the same pair.
        opt_wrk = New db_option(FrHome.var.Db_Conn, "WHERE titolo = 'evalue_data1'", Nothing)
        If opt_wrk.Id > 0 Then
            opt_wrk.Valore = funz_txt.EncryptString128Bit(Reg_Test1, funz_txt.TipoCri.Reg_Db)
            opt_wrk.Rec_Mod(FrHome.var.Db_Conn, Nothing)
        Else
            opt_wrk = New db_option()
            opt_wrk.Titolo = "evalue_data1"
            opt_wrk.Valore = funz_txt.EncryptString128Bit(Reg_Test1, funz_txt.TipoCri.Reg_Db)
            opt_wrk.Rec_Add(FrHome.var.Db_Conn, False, Nothing)
        End If

        opt_wrk = New db_option(FrHome.var.Db_Conn, "WHERE titolo = 'evalue_data2'", Nothing)
        If opt_wrk.Id > 0 Then
            opt_wrk.Valore = funz_txt.EncryptString128Bit(Reg_Test2, funz_txt.TipoCri.Reg_Db)
            opt_wrk.Rec_Mod(FrHome.var.Db_Conn, Nothing)
        Else
            opt_wrk = New db_option()
            opt_wrk.Titolo = "evalue_data2"
            opt_wrk.Valore = funz_txt.EncryptString128Bit(Reg_Test2, funz_txt.TipoCri.Reg_Db)
            opt_wrk.Rec_Add(FrHome.var.Db_Conn, False, Nothing)
        End If

        opt_wrk = Nothing
    End Sub

    ''' <summary>
    ''' Runs the online services enabled in the licence: customer records when the services field
    ''' contains "&lt;scd&gt;", statistics when it contains "&lt;sta&gt;".
    ''' </summary>
    Private Sub load_ServiziOnLine()

        ' InStr with CompareMethod.Text ignores case, so "<SCD>" matches as well.
        If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 Then
            L_Attivita.Text = "Aggiornamento Clienti"
            L_Attivita.Refresh()
            funz_html.Aggiorna_Anagrafiche_All(FrHome, FrHome.var.Licenza_Catena, FrHome.var.Licenza_Filiale, " WHERE onoff = 1 ")
        End If
        If InStr(FrHome.var.Licenza_ServOnLine, "<sta>", CompareMethod.Text) > 0 Then
            L_Attivita.Text = "Aggiornamento Registro"
            L_Attivita.Refresh()
            ' Statistics are limited to active rows whose start is later than one month before
            ' now, compared as yyyyMMddHHmmss strings.
            funz_html.Aggiorna_Statistiche(FrHome, FrHome.var.Licenza_Catena, FrHome.var.Licenza_Filiale, " WHERE onoff = 1 AND dataorainizio > '" & Format(DateAdd(DateInterval.Month, -1, Now), "yyyyMMddHHmmss") & "'")
        End If
    End Sub

    ''' <summary>
    ''' Reads the nas option through the Db_Conn of a newly created Fr_Home instead of the FrHome
    ''' field.
    ''' </summary>
    Public Function load_nome_nas() As String
        Dim opt_wrk As New db_option
        Dim fhome As New Fr_Home
        opt_wrk = New db_option(fhome.var.Db_Conn, "WHERE titolo = 'nas'", Nothing)
        Dim nome_nas As String = opt_wrk.Valore
        Return nome_nas
    End Function

    ''' <summary>
    ''' Shortens every list to its first n items and leaves shorter ones alone; for example, with n
    ''' = 5 a list of 7 loses items 5 and 6, one of 4 is untouched.
    ''' </summary>
    Private Sub taglia_liste(ByVal n As Integer, ByVal ParamArray liste() As ArrayList)
        For Each l As ArrayList In liste
            If l.Count > n Then l.RemoveRange(n, l.Count - n)
        Next
    End Sub

    ''' <summary>
    ''' Imports new RADIUS accounting sessions from MySQL into db_registro for the nas named in
    ''' options, filling in customer data, and then completes sessions whose stop time was still
    ''' open; the form fr is updated only through Invoke.
    ''' </summary>
    Public Sub load_aggiornamento_registro_hsp(ByVal inf As Boolean, ByVal fr As Fr_Arc_prepagate_hsp)
        Dim Ri_AcctStartTime As ArrayList
        Dim Ri_AcctStopTime As ArrayList
        Dim Ri_AcctSessionTime As ArrayList
        Dim Ri_UserName As ArrayList
        Dim Ri_FramedIPAddress As ArrayList
        Dim Ri_nas_shortname As ArrayList
        Dim Ri_RadAcctId As ArrayList

        Dim Ri_Id As ArrayList

        ' Called with False it does nothing at all.
        If inf = True Then
            Dim Opt_wrk As New db_option
            Dim funz As New funz_base

            Ri_AcctStartTime = New ArrayList
            Dim AcctStartTime As DateTime

            'recupero il nome del nas
            Opt_wrk = New db_option(FrHome.var.Db_Conn, "WHERE titolo = 'nas'", Nothing)
            ' The nas name doubles as the group filter of the query and, by its first three
            ' characters, as the choice of customer table.
            Dim nome_nas As String = Opt_wrk.Valore
            FrHome.var.nome_nas = nome_nas
            ' With no nas configured the method returns right away, leaving fr disabled and its
            ' list hidden.
            If nome_nas = "" Then
                L_Attivita.Text = ""
                L_Attivita.Refresh()
                Exit Sub
            End If


            L_Attivita.Text = "Aggiornamento Registro HotSpot"
            L_Attivita.Refresh()


            'recupero l'ultimo numero valido nel campo radacctid
            Dim Reg_wrk As New db_registro
            Dim conn_hsp As New OleDb.OleDbConnection(FrHome.var.Db_hotSpot)
            Dim nt_RadAcctId As Long

            conn_hsp.Open()
            ' The highest RadAcctId already stored locally is the import watermark: only
            ' accounting rows with a larger id are fetched.
            Reg_wrk.Rec_FindFirst(FrHome.var.Db_Conn, "ORDER BY RadAcctId desc;", conn_hsp)
            nt_RadAcctId = Reg_wrk.RadAcctId
            conn_hsp.Close()

            Dim AcctStartTimeFind_ini_inav, AcctStartTimeFind_end_inav As String
            Dim AcctStartTimeFind_ini_sql, AcctStartTimeFind_end_sql As String

            Dim data_inizio As Date = CDate("01/01/2006")
            ' funz.data_db turns the fixed start date and today into the window strings; the query
            ' uses the start with True as lower bound and today with False as upper bound.
            AcctStartTimeFind_ini_sql = funz.data_db(data_inizio, True)
            AcctStartTimeFind_end_sql = funz.data_db(data_inizio, False)
            AcctStartTimeFind_ini_inav = funz.data_db(Date.Now, True)
            AcctStartTimeFind_end_inav = funz.data_db(Date.Now, False)


            'ricerco per gruppo
            Dim tp As Object
            ' Exact match on the group; single quotes in the nas name are doubled so it stays a
            ' valid SQL literal.
            tp = " gruppo= '" & Replace(nome_nas, "'", "''") & "'"

            ' Column order matters: the reader below reads by index 0 to 6, and index 5 is the nas
            ' short name.
            Dim mysql_query_select As String = "SELECT AcctStartTime,AcctStopTime,AcctSessionTime,UserName,FramedIPAddress, nas_shortname AS Nas, RadAcctId FROM(radacct) LEFT JOIN prepagate ON id = UserName LEFT JOIN gestionale.societa ON societa.nas_mac = CalledStationId "
            mysql_query_select = mysql_query_select & " WHERE ((AcctStartTime between '" & AcctStartTimeFind_ini_sql & "' and '" & AcctStartTimeFind_end_inav & "') or (AcctStopTime between '" & AcctStartTimeFind_ini_sql & "' and '" & AcctStartTimeFind_end_inav & "'))"

            mysql_query_select = mysql_query_select & "AND (" & tp & ") "
            ' Ordering by RadAcctId keeps ids ascending, so the largest imported id becomes the
            ' next watermark.
            mysql_query_select = mysql_query_select & "AND (RadAcctId>" & CStr(nt_RadAcctId) & ") " & " ORDER BY RadAcctId"

            'connessione al database
            Dim conn_MySqlConnectionString As String = FrHome.var.Db_mysql
            Dim conn_mysq As New MySql.Data.MySqlClient.MySqlConnection(conn_MySqlConnectionString)
            conn_mysq.Open()

            Dim mysql_command As New MySql.Data.MySqlClient.MySqlCommand(mysql_query_select, conn_mysq)
            Dim mysqlDataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
            ' The Finally below closes the reader and the MySQL connection however the three
            ' passes end.
            Try
            mysqlDataReader = mysql_command.ExecuteReader()

            Ri_AcctStartTime = New ArrayList
            Ri_AcctStopTime = New ArrayList
            Ri_AcctSessionTime = New ArrayList
            Ri_UserName = New ArrayList
            Ri_FramedIPAddress = New ArrayList
            Ri_nas_shortname = New ArrayList
            Ri_RadAcctId = New ArrayList
            Ri_Id = New ArrayList

            ' The bar starts with a maximum of FieldCount, seven here, and is grown row by row
            ' below.
            fr.Invoke(New MethodInvoker(Sub() fr.PBar.Maximum = mysqlDataReader.FieldCount))
            fr.Invoke(New MethodInvoker(Sub() fr.PBar.Value = 1))

            Do While mysqlDataReader.Read()
                ' Ri_RadAcctId is the last list filled per row, so its count before the row starts
                ' is the length every list must return to if the row fails.
                Dim n_riga As Integer = Ri_RadAcctId.Count
                Try
                    ' Placeholders keep the seven lists aligned: "Errore" for a missing value and
                    ' "0" for a missing stop time.
                    If mysqlDataReader.IsDBNull(0) = True Then
                        Ri_AcctStartTime.Add("Errore")
                    Else
                        AcctStartTime = mysqlDataReader(0)
                        Ri_AcctStartTime.Add(Format(AcctStartTime, "yyyyMMddHHmmss"))
                    End If

                    If mysqlDataReader.IsDBNull(1) = True Then
                        Ri_AcctStopTime.Add("0")
                    Else
                        AcctStartTime = mysqlDataReader(1)
                        Ri_AcctStopTime.Add(Format(AcctStartTime, "yyyyMMddHHmmss"))
                    End If

                    If mysqlDataReader.IsDBNull(2) = True Then
                        Ri_AcctSessionTime.Add("Errore")
                    Else
                        ' Session length is handed to funz.ora_secondi as Single seconds.
                        Ri_AcctSessionTime.Add(funz.ora_secondi(CSng(mysqlDataReader(2))))
                    End If

                    If mysqlDataReader.IsDBNull(3) = True Then
                        Ri_UserName.Add("Errore")
                    Else
                        Ri_UserName.Add(mysqlDataReader(3))
                    End If

                    If mysqlDataReader.IsDBNull(4) = True Then
                        Ri_FramedIPAddress.Add("Errore")
                    Else
                        Ri_FramedIPAddress.Add(mysqlDataReader(4))
                    End If

                    If mysqlDataReader.IsDBNull(5) = True Then
                        Ri_nas_shortname.Add("Errore nas")
                    Else
                        Ri_nas_shortname.Add(mysqlDataReader(5))
                    End If
                    ' RadAcctId has no null check; a failure here lands in the Catch like any
                    ' other.
                    Ri_RadAcctId.Add(mysqlDataReader(6))


                    fr.Invoke(New MethodInvoker(Sub()
                                                    ' The bar's maximum is raised before it would be
                                                    ' exceeded; with maximum 7 and value 7 it becomes 8
                                                    ' and then the value becomes 8.
                                                    If fr.PBar.Value >= fr.PBar.Maximum Then fr.PBar.Maximum = fr.PBar.Value + 1
                                                    fr.PBar.Value = fr.PBar.Value + 1
                                                End Sub))

                Catch ex As Exception
                    ' A failed row is rolled back to n_riga in every list and then added again,
                    ' with "c" as stop time marking it as still open.
                    taglia_liste(n_riga, Ri_AcctStartTime, Ri_AcctStopTime, Ri_AcctSessionTime, Ri_UserName, Ri_FramedIPAddress, Ri_nas_shortname, Ri_RadAcctId)
                    ' Rows stored with "c" are picked up by the third pass below, which fills in
                    ' the real stop time once RADIUS has one.
                    Ri_AcctStopTime.Add("c")
                    If mysqlDataReader.IsDBNull(0) = True Then
                        Ri_AcctStartTime.Add("Errore")
                    Else
                        AcctStartTime = mysqlDataReader(0)
                        Ri_AcctStartTime.Add(Format(AcctStartTime, "yyyyMMddHHmmss"))
                    End If

                    If mysqlDataReader.IsDBNull(2) = True Then
                        Ri_AcctSessionTime.Add("Errore")
                    Else
                        Ri_AcctSessionTime.Add(funz.ora_secondi(CSng(mysqlDataReader(2))))
                    End If

                    If mysqlDataReader.IsDBNull(3) = True Then
                        Ri_UserName.Add("Errore")
                    Else
                        Ri_UserName.Add(mysqlDataReader(3))
                    End If

                    If mysqlDataReader.IsDBNull(4) = True Then
                        Ri_FramedIPAddress.Add("Errore")
                    Else
                        Ri_FramedIPAddress.Add(mysqlDataReader(4))
                    End If

                    If mysqlDataReader.IsDBNull(5) = True Then
                        Ri_nas_shortname.Add("Errore nas")
                    Else
                        Ri_nas_shortname.Add(mysqlDataReader(5))
                    End If
                    Ri_RadAcctId.Add(mysqlDataReader(6))


                    fr.Invoke(New MethodInvoker(Sub()
                                                    If fr.PBar.Value >= fr.PBar.Maximum Then fr.PBar.Maximum = fr.PBar.Value + 1
                                                    fr.PBar.Value = fr.PBar.Value + 1
                                                End Sub))

                End Try
            Loop

            ' The connection is closed and reopened because the command is reused for new readers
            ' in the second pass.
            mysqlDataReader.Close()
            conn_mysq.Close()

            conn_mysq.Open()

            Dim documento, indirizzo, nominativo As String
            Dim tel As String
            Dim luogonascita, datanascita As String

            ' Second pass, one step per username; the bar is reset to this count.
            fr.Invoke(New MethodInvoker(Sub() fr.PBar.Maximum = Ri_UserName.Count + 1))
            fr.Invoke(New MethodInvoker(Sub() fr.PBar.Value = 1))
            For j As Integer = 0 To Ri_UserName.Count - 1
                Dim an As Integer = -1
                ' Looks up the customer id linked to the prepaid username; if several rows match,
                ' the last one read wins, and -1 means none.
                mysql_query_select = "SELECT anagrafica_sms FROM radius.prepagate WHERE id='" & Replace(Ri_UserName(j), "'", "''") & "'"

                mysql_command.CommandText = mysql_query_select
                mysql_command.Connection = conn_mysq

                mysqlDataReader = mysql_command.ExecuteReader()

                Do While mysqlDataReader.Read()
                    an = mysqlDataReader(0)
                Loop
                mysqlDataReader.Close()

                Dim ok As Boolean

                If an <> -1 Then
                    ' A nas name starting with "bib" reads customers from db_interbiblio, any
                    ' other from anagrafica_sms; both queries return the same fifteen columns in
                    ' the same order.
                    If Mid(nome_nas, 1, 3) = "bib" Then
                        mysql_query_select = "SELECT nome,cognome,res_indirizzo,res_cap,res_citta,res_prov,res_nazione,doc_desc,doc_num,doc_rilasc_il, doc_rilasc_da ,doc_scadenza, res_tel,nato_citta, nato_data " & _
                                         " FROM gestionale.db_interbiblio WHERE id=" & an & ";"
                    Else

                        mysql_query_select = "SELECT nome,cognome,res_indirizzo,res_cap,res_citta,res_prov,res_nazione,doc_desc,doc_num,doc_rilasc_il, doc_rilasc_da ,doc_scadenza, res_tel,nato_citta, nato_data " & _
                                        " FROM gestionale.anagrafica_sms WHERE id=" & an & ";"
                    End If
                    mysql_command.CommandText = mysql_query_select
                    mysql_command.Connection = conn_mysq

                    mysqlDataReader = mysql_command.ExecuteReader()

                    ok = False
                    Do While mysqlDataReader.Read()
                        ok = True
                        ' Columns are read by index: 12 phone, 13 birthplace, 14 birth date, 0 and
                        ' 1 first and last name, 2 to 6 address, 7 to 10 document.
                        tel = mysqlDataReader(12)
                        luogonascita = mysqlDataReader(13)
                        datanascita = mysqlDataReader(14)
                        nominativo = mysqlDataReader(1) & " " & mysqlDataReader(0)
                        indirizzo = mysqlDataReader(2) & " - " & mysqlDataReader(3) & " " & mysqlDataReader(4) & " " & mysqlDataReader(5) & " - " & mysqlDataReader(6)
                        ' The issue date is taken as yyyyMMdd at the start of the value and shown
                        ' day/month/year; with no issue date the document text becomes the SMS
                        ' activation line with the phone.
                        If Len(mysqlDataReader(9)) >= 1 Then
                            documento = mysqlDataReader(7) & " num." & mysqlDataReader(8) & " - rilasciato da " & mysqlDataReader(10) & " il " & Mid(mysqlDataReader(9), 7, 2) & "/" & Mid(mysqlDataReader(9), 5, 2) & "/" & Mid(mysqlDataReader(9), 1, 4)
                        Else
                            documento = "Attivazione sms " & tel
                        End If
                    Loop

                    mysqlDataReader.Close()

                    ' With no customer row in MySQL, the data comes from the local prepaid sale
                    ' whose serie equals the username and from its customer record.
                    If ok = False Then
                        Dim conn_inav As New System.Data.OleDb.OleDbConnection(FrHome.var.Db_Conn)
                        conn_inav.Open()
                        Dim prep_wrk As New db_prepagate_vendita
                        prep_wrk.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE serie='" & Replace(Ri_UserName(j), "'", "''") & "'", conn_inav)

                        Dim clie_wrk As New db_anagrafiche
                        clie_wrk.Id = prep_wrk.Anagrafica
                        clie_wrk.Rec_Find(FrHome.var.Db_Conn, conn_inav)

                        tel = clie_wrk.Res_Tel
                        luogonascita = clie_wrk.Nato_Citta
                        datanascita = clie_wrk.Nato_Data
                        nominativo = clie_wrk.Nome & " " & clie_wrk.Cognome
                        indirizzo = clie_wrk.Res_Indirizzo & " - " & clie_wrk.Res_Cap & " " & clie_wrk.Res_Prov
                        documento = clie_wrk.Doc_Desc & " num." & clie_wrk.Doc_Num & " - rilasciato da " & clie_wrk.Doc_Rilasc_Da & " il " & Mid(clie_wrk.Doc_Rilasc_il, 7, 2) & "/" & Mid(clie_wrk.Doc_Rilasc_il, 5, 2) & "/" & Mid(clie_wrk.Doc_Rilasc_il, 1, 4)
                        prep_wrk = Nothing
                        conn_inav.Close()
                    End If


                End If


                ' A new OleDb connection is opened and closed for each inserted record.
                Dim conn_hsp1 As New OleDb.OleDbConnection(FrHome.var.Db_hotSpot)
                conn_hsp1.Open()
                Reg_wrk.AcctStartTime = Ri_AcctStartTime(j)
                Reg_wrk.AcctStopTime = Ri_AcctStopTime(j)
                Reg_wrk.AcctSessionTime = Ri_AcctSessionTime(j)
                Reg_wrk.UserName = Ri_UserName(j)
                Reg_wrk.FramedIPAddress = Ri_FramedIPAddress(j)
                Reg_wrk.nas_shortname = Ri_nas_shortname(j)
                Reg_wrk.RadAcctId = Ri_RadAcctId(j)

                Reg_wrk.Nome = nominativo
                Reg_wrk.Indirizzo = indirizzo
                Reg_wrk.Documento = documento
                Reg_wrk.Cellulare = tel
                Reg_wrk.Nascita = luogonascita & " " & datanascita
                Reg_wrk.OnOff = 0
                ' The person fields are cleared after each insert so a record without a customer
                ' does not take over the previous record's data.
                nominativo = "" : indirizzo = "" : documento = "" : tel = "" : luogonascita = "" : datanascita = ""

                Dim ri_add As Integer = Reg_wrk.Rec_Add(FrHome.var.Db_hotSpot, True, conn_hsp1)
                conn_hsp1.Close()

                fr.Invoke(New MethodInvoker(Sub() fr.PBar.Value = fr.PBar.Value + 1))

            Next


            conn_mysq.Close()


            'adesso provvedo ad aggiornare la data di fine scadenza impostando a "c" quei record che non prevedino data fine
            Dim conn_hsp_agg As New OleDb.OleDbConnection(FrHome.var.Db_hotSpot)
            conn_hsp_agg.Open()

            Dim dBdataSet As New DataSet
            ' Third pass: every record still marked "c" is checked again against radacct by its
            ' RadAcctId.
            sub_db.Ricerca(FrHome.var.Db_hotSpot, dBdataSet, "SELECT id,RadAcctId FROM db_registro WHERE AcctStopTime='c'", conn_hsp_agg)
            ' Ri_RadAcctId is reused and Ri_Id is filled in parallel, so index j pairs an
            ' accounting id with its local record id.
            Ri_RadAcctId.Clear()
            Dim i As Integer
            For i = 0 To dBdataSet.Tables(0).Rows.Count - 1
                Ri_RadAcctId.Add(dBdataSet.Tables(0).Rows(i).Item("RadAcctId"))
                Ri_Id.Add(dBdataSet.Tables(0).Rows(i).Item("id"))
            Next
            conn_mysq.Open()

            fr.Invoke(New MethodInvoker(Sub() fr.PBar.Maximum = Ri_RadAcctId.Count + 1))
            fr.Invoke(New MethodInvoker(Sub() fr.PBar.Value = 1))
            For j As Integer = 0 To Ri_RadAcctId.Count - 1

                mysql_query_select = "SELECT AcctStopTime,AcctSessionTime FROM radacct WHERE RadAcctId=" & Ri_RadAcctId(j) & ";"
                mysql_command.CommandText = mysql_query_select
                mysql_command.Connection = conn_mysq

                mysqlDataReader = mysql_command.ExecuteReader()

                Do While mysqlDataReader.Read()
                    Reg_wrk.Id = Ri_Id(j)
                    Reg_wrk.Rec_Find(FrHome.var.Db_hotSpot, conn_hsp_agg)
                    ' If the stop time is still null the cast fails, the record keeps "c", and the
                    ' next import tries again.
                    Try
                        AcctStartTime = mysqlDataReader(0)
                        Reg_wrk.AcctStopTime = Format(AcctStartTime, "yyyyMMddHHmmss")
                        Reg_wrk.AcctSessionTime = funz.ora_secondi(CSng(mysqlDataReader(1)))
                        Reg_wrk.Rec_Mod(FrHome.var.Db_hotSpot, conn_hsp_agg)

                    Catch ex As Exception
                    End Try

                Loop

                mysqlDataReader.Close()

                fr.Invoke(New MethodInvoker(Sub() fr.PBar.Value = fr.PBar.Value + 1))
            Next

            conn_mysq.Close()
            conn_hsp_agg.Close()
            Finally
                ' Closes the reader only when it was created and is still open, then closes the
                ' connection in every case.
                If mysqlDataReader IsNot Nothing AndAlso Not mysqlDataReader.IsClosed Then mysqlDataReader.Close()
                conn_mysq.Close()
            End Try


            ' This runs on the form's download thread (find2), so the form is updated on its own.
            fr.Invoke(New MethodInvoker(Sub()
                                            ' Once the import is done the form is shown as usable
                                            ' again: picture hidden, list shown, form enabled.
                                            fr.pic.Visible = False
                                            fr.lstRegistro.Visible = True
                                            fr.Enabled = True
                                        End Sub))
        End If
    End Sub

    ''' <summary>
    ''' Startup variant of the HotSpot import: it processes each accounting row as it is read
    ''' instead of collecting lists, has no progress form, and any error ends it silently through
    ''' the outer Try.
    ''' </summary>
    Public Sub load_aggiornamento_registro_hsp2(ByVal inf As Boolean)
        Dim Ri_AcctStartTime As ArrayList

        If inf = True Then
            Dim AcctStartTime As DateTime

            Try
                ' Seconds since midnight, used only for the elapsed time written to the debug
                ' file.
                Dim temp As Double = DateAndTime.Timer
                Dim Opt_wrk As New db_option
                Dim funz As New funz_base

                Ri_AcctStartTime = New ArrayList
                'recupero il nome del nas
                Opt_wrk = New db_option(FrHome.var.Db_Conn, "WHERE titolo = 'nas'", Nothing)
                Dim nome_nas As String = Opt_wrk.Valore
                FrHome.var.nome_nas = nome_nas
                If nome_nas = "" Then
                    L_Attivita.Text = ""
                    L_Attivita.Refresh()
                    Exit Sub
                End If


                L_Attivita.Text = "Aggiornamento Registro HotSpot"
                L_Attivita.Refresh()


                'recupero l'ultimo numero valido nel campo radacctid
                Dim Reg_wrk As New db_registro
                Dim conn_hsp As New OleDb.OleDbConnection(FrHome.var.Db_hotSpot)
                Dim nt_RadAcctId As Long

                conn_hsp.Open()
                ' Same watermark as in load_aggiornamento_registro_hsp: the highest RadAcctId
                ' already stored locally.
                Reg_wrk.Rec_FindFirst(FrHome.var.Db_Conn, "ORDER BY RadAcctId desc;", conn_hsp)
                nt_RadAcctId = Reg_wrk.RadAcctId
                conn_hsp.Close()

                Dim AcctStartTimeFind_ini_inav, AcctStartTimeFind_end_inav As String
                Dim AcctStartTimeFind_ini_sql, AcctStartTimeFind_end_sql As String

                Dim data_inizio As Date = CDate("01/01/2006")
                AcctStartTimeFind_ini_sql = funz.data_db(data_inizio, True)
                AcctStartTimeFind_end_sql = funz.data_db(data_inizio, False)
                AcctStartTimeFind_ini_inav = funz.data_db(Date.Now, True)
                AcctStartTimeFind_end_inav = funz.data_db(Date.Now, False)


                'ricerco per gruppo
                Dim tp As Object
                ' Matches any group containing the first three characters of the nas name; for
                ' example, a nas named abc01 also matches the groups abc02 and xabc.
                tp = " gruppo LIKE '%" & Replace(Mid(nome_nas, 1, 3), "'", "''") & "%'"

                Dim mysql_query_select As String = "SELECT AcctStartTime,AcctStopTime,AcctSessionTime,UserName,FramedIPAddress, nas_shortname AS Nas, RadAcctId FROM(radacct) LEFT JOIN prepagate ON id = UserName LEFT JOIN gestionale.societa ON societa.nas_mac = CalledStationId "

                mysql_query_select = mysql_query_select & " WHERE ((AcctStartTime between '" & AcctStartTimeFind_ini_sql & "' and '" & AcctStartTimeFind_end_inav & "') or (AcctStopTime between '" & AcctStartTimeFind_ini_sql & "' and '" & AcctStartTimeFind_end_inav & "'))"

                mysql_query_select = mysql_query_select & "AND (" & tp & ") "
                mysql_query_select = mysql_query_select & "AND (RadAcctId>" & CStr(nt_RadAcctId) & ") " & " ORDER BY RadAcctId"

                'connessione al database
                Dim conn_MySqlConnectionString As String = FrHome.var.Db_mysql
                Dim conn_mysq As New MySql.Data.MySqlClient.MySqlConnection(conn_MySqlConnectionString)
                ' Three connections on the same string: the main reader keeps conn_mysq busy, so
                ' the customer lookups use conn_mysq1 and the third pass uses conn_mysq2.
                Dim conn_mysq1 As New MySql.Data.MySqlClient.MySqlConnection(conn_MySqlConnectionString)
                Dim conn_mysq2 As New MySql.Data.MySqlClient.MySqlConnection(conn_MySqlConnectionString)

                conn_mysq.Open()

                Dim mysql_command As New MySql.Data.MySqlClient.MySqlCommand(mysql_query_select, conn_mysq)
                Dim mysql_command1 As New MySql.Data.MySqlClient.MySqlCommand
                Dim mysql_command2 As New MySql.Data.MySqlClient.MySqlCommand
                Dim mysqlDataReader As MySql.Data.MySqlClient.MySqlDataReader
                Dim mysqlDataReader1 As MySql.Data.MySqlClient.MySqlDataReader
                Dim mysqlDataReader2 As MySql.Data.MySqlClient.MySqlDataReader

                Dim conn_ok As Boolean


                Dim documento, indirizzo, nominativo As String
                Dim tel As String
                Dim luogonascita, datanascita As String
                Dim ri_ins As Integer
                Dim ri_del As Integer

                mysqlDataReader = mysql_command.ExecuteReader()
                conn_ok = True

                ' Reg_wrk is one object filled again for each row and inserted right away.
                Do While mysqlDataReader.Read()
                    Try
                        'Lavorazione
                        If mysqlDataReader.IsDBNull(0) = True Then
                            ' Placeholders follow the same rules as the list version: "Errore",
                            ' "0" for a missing stop time, and "Errore nas".
                            Reg_wrk.AcctStartTime = "Errore"
                        Else
                            AcctStartTime = mysqlDataReader(0)
                            Reg_wrk.AcctStartTime = Format(AcctStartTime, "yyyyMMddHHmmss")
                        End If

                        If mysqlDataReader.IsDBNull(1) = True Then
                            Reg_wrk.AcctStopTime = "0"
                        Else
                            AcctStartTime = mysqlDataReader(1)
                            Reg_wrk.AcctStopTime = Format(AcctStartTime, "yyyyMMddHHmmss")
                        End If

                        If mysqlDataReader.IsDBNull(2) = True Then
                            Reg_wrk.AcctSessionTime = "Errore"
                        Else
                            Reg_wrk.AcctSessionTime = funz.ora_secondi(CSng(mysqlDataReader(2)))
                        End If

                        If mysqlDataReader.IsDBNull(3) = True Then
                            Reg_wrk.UserName = "Errore"
                        Else
                            Reg_wrk.UserName = mysqlDataReader(3)
                        End If

                        If mysqlDataReader.IsDBNull(4) = True Then
                            Reg_wrk.FramedIPAddress = "Errore"
                        Else
                            Reg_wrk.FramedIPAddress = mysqlDataReader(4)
                        End If

                        If mysqlDataReader.IsDBNull(5) = True Then
                            Reg_wrk.nas_shortname = "Errore nas"
                        Else
                            Reg_wrk.nas_shortname = mysqlDataReader(5)
                        End If

                        Reg_wrk.RadAcctId = mysqlDataReader(6)
                        Reg_wrk.OnOff = 0
                        conn_ok = True
                    Catch ex As Exception
                        ' A row that fails is stored as still open with "c"; its start time is not
                        ' set again here.
                        Reg_wrk.AcctStopTime = "c"
                        If mysqlDataReader.IsDBNull(2) = True Then
                            Reg_wrk.AcctSessionTime = "Errore"
                        Else
                            Reg_wrk.AcctSessionTime = funz.ora_secondi(CSng(mysqlDataReader(2)))
                        End If

                        If mysqlDataReader.IsDBNull(3) = True Then
                            Reg_wrk.UserName = "Errore"
                        Else
                            Reg_wrk.UserName = mysqlDataReader(3)
                        End If

                        If mysqlDataReader.IsDBNull(4) = True Then
                            Reg_wrk.FramedIPAddress = "Errore"
                        Else
                            Reg_wrk.FramedIPAddress = mysqlDataReader(4)
                        End If

                        If mysqlDataReader.IsDBNull(5) = True Then
                            Reg_wrk.nas_shortname = "Errore nas"
                        Else
                            Reg_wrk.nas_shortname = mysqlDataReader(5)
                        End If
                        Reg_wrk.RadAcctId = mysqlDataReader(6)
                        Reg_wrk.OnOff = 0
                        conn_ok = True
                    End Try


                    If conn_ok = True Then
                        'ricerco il nominativo
                        conn_mysq1.Open()
                        ' A second connection is needed because the main reader is still open on
                        ' conn_mysq.
                        mysql_command1.Connection = conn_mysq1

                        ' The lookup takes the username from column 3 of the current accounting
                        ' row.
                        mysql_command1.CommandText = "SELECT anagrafica_sms FROM radius.prepagate WHERE id='" & Replace(mysqlDataReader(3), "'", "''") & "'"

                        mysqlDataReader1 = mysql_command1.ExecuteReader()

                        Dim PrepaAna As Integer = -1

                        Do While mysqlDataReader1.Read()
                            PrepaAna = mysqlDataReader1(0)
                        Loop
                        mysqlDataReader1.Close()


                        ' Unlike the other import this variant always reads anagrafica_sms and has
                        ' no local fallback, so a user without a customer record is stored with
                        ' empty person fields.
                        If PrepaAna <> -1 Then
                            mysql_command1 = Nothing
                            mysqlDataReader1 = Nothing
                            mysql_command1 = New MySql.Data.MySqlClient.MySqlCommand("SELECT nome,cognome,res_indirizzo,res_cap,res_citta,res_prov,res_nazione,doc_desc,doc_num,doc_rilasc_il, doc_rilasc_da ,doc_scadenza, res_tel,nato_citta, nato_data " & _
                                               " FROM gestionale.anagrafica_sms WHERE id=" & PrepaAna & ";", conn_mysq1)

                            mysqlDataReader1 = mysql_command1.ExecuteReader()

                            Do While mysqlDataReader1.Read()
                                tel = mysqlDataReader1(12)
                                luogonascita = mysqlDataReader1(13)
                                datanascita = mysqlDataReader1(14)
                                nominativo = mysqlDataReader1(1) & " " & mysqlDataReader1(0)
                                indirizzo = mysqlDataReader1(2) & " - " & mysqlDataReader1(3) & " " & mysqlDataReader1(4) & " " & mysqlDataReader1(5) & " - " & mysqlDataReader1(6)
                                If Len(mysqlDataReader1(9)) >= 1 Then
                                    documento = mysqlDataReader1(7) & " num." & mysqlDataReader1(8) & " - rilasciato da " & mysqlDataReader1(10) & " il " & Mid(mysqlDataReader1(9), 7, 2) & "/" & Mid(mysqlDataReader1(9), 5, 2) & "/" & Mid(mysqlDataReader1(9), 1, 4)
                                Else
                                    documento = "Attivazione sms " & tel
                                End If
                            Loop
                            mysqlDataReader1.Close()
                        End If
                        ' conn_mysq1 is opened and closed once per accounting row.
                        conn_mysq1.Close()


                        Dim conn_hsp1 As New OleDb.OleDbConnection(FrHome.var.Db_hotSpot)
                        conn_hsp1.Open()




                        Reg_wrk.Nome = nominativo
                        Reg_wrk.Indirizzo = indirizzo
                        Reg_wrk.Documento = documento
                        Reg_wrk.Cellulare = tel
                        Reg_wrk.Nascita = luogonascita & " " & datanascita
                        ' Cleared after each row so the next row starts with empty person data.
                        nominativo = "" : indirizzo = "" : documento = "" : tel = "" : luogonascita = "" : datanascita = ""

                        ri_ins = Reg_wrk.Rec_Add(FrHome.var.Db_hotSpot, True, conn_hsp1)
                        conn_hsp1.Close()
                        ' ri_del counts inserted rows for the debug report.
                        ri_del += 1

                    End If


                Loop

                mysqlDataReader.Close()

                conn_mysq.Close()

                'adesso provvedo ad aggiornare la data di fine scadenza impostando a "c" quei record che non prevedino data fine
                conn_mysq2.Open()
                ' Same completion pass for the "c" records as in the other import, on its own
                ' connection.
                Dim conn_hsp_agg As New OleDb.OleDbConnection(FrHome.var.Db_hotSpot)
                conn_hsp_agg.Open()

                Dim dBdataSet As New DataSet
                sub_db.Ricerca(FrHome.var.Db_hotSpot, dBdataSet, "SELECT id,RadAcctId FROM db_registro WHERE AcctStopTime='c'", conn_hsp_agg)
                For j As Integer = 0 To dBdataSet.Tables(0).Rows.Count - 1
                    mysql_command2 = Nothing
                    mysqlDataReader2 = Nothing
                    ' One query per open record, looked up by its RadAcctId.
                    mysql_command2 = New MySql.Data.MySqlClient.MySqlCommand("SELECT AcctStopTime,AcctSessionTime FROM radacct WHERE RadAcctId=" & dBdataSet.Tables(0).Rows(j).Item("RadAcctId") & ";", conn_mysq2)

                    mysqlDataReader2 = mysql_command2.ExecuteReader()

                    Do While mysqlDataReader2.Read()
                        ' A stop time that is still null makes the cast fail and the record keeps
                        ' "c" for the next run.
                        Try
                            Reg_wrk.Id = dBdataSet.Tables(0).Rows(j).Item("id")
                            Reg_wrk.Rec_Find(FrHome.var.Db_hotSpot, conn_hsp_agg)

                            AcctStartTime = mysqlDataReader2(0)
                            Reg_wrk.AcctStopTime = Format(AcctStartTime, "yyyyMMddHHmmss")
                            Reg_wrk.AcctSessionTime = funz.ora_secondi(CSng(mysqlDataReader2(1)))
                            Reg_wrk.Rec_Mod(FrHome.var.Db_hotSpot, conn_hsp_agg)

                        Catch ex As Exception
                        End Try

                    Loop

                    mysqlDataReader2.Close()

                Next
                conn_hsp_agg.Close()
                Reg_wrk = Nothing
                conn_mysq2.Close()

                Dim dg As New class_debug
                ' The debug file receives the elapsed seconds with five decimals and the number of
                ' imported rows.
                dg.testo = "tempo: " & FormatNumber(DateAndTime.Timer - temp, 5) & vbNewLine & "righe importate: " & CStr(ri_del)
                dg.scrivi(Application.StartupPath & "\debug_wif.txt")
                dg = Nothing
            Catch ex As Exception

            End Try

        End If
    End Sub

    ''' <summary>
    ''' Shows the update-check caption and returns False on every call.
    ''' </summary>
    Public Function load_Aggiornamenti() As Boolean
        L_Attivita.Text = "Conrollo Aggiornamento Software"
        L_Attivita.Refresh()

        Return False

    End Function

    ''' <summary>
    ''' Makes sure the vendor key and its versioned subkey exist and records there the four-part
    ''' version, the startup folder and the executable name.
    ''' </summary>
    Public Sub load_RegEdit()
        Dim Key As RegistryKey
        Dim SoftKey As RegistryKey

        Key = Registry.LocalMachine.OpenSubKey("SOFTWARE\", True)
        'creo Obleza e VelriTec 1.x
        SoftKey = Key.OpenSubKey("Obleza")
        If IsNothing(SoftKey) = True Then
            SoftKey = Key.CreateSubKey("Obleza")
        End If
        SoftKey.Close()
        Key.Close()

        'creo e imposto i valori della versione dell'Eseguibile,del percorso
        Dim Key_Inav As RegistryKey
        Dim SoftKey_Inav As RegistryKey


        Key_Inav = Registry.LocalMachine.OpenSubKey("SOFTWARE\Obleza\", True)
        SoftKey_Inav = Key_Inav.OpenSubKey("VelriTec 1.x")

        SoftKey_Inav = Key_Inav.CreateSubKey("VelriTec 1.x")
        ' Version with all four parts, Major.Minor.Build.Revision.
        SoftKey_Inav.SetValue("Versione", System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Major & "." & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Minor & "." & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Build & "." & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Revision)
        SoftKey_Inav.SetValue("Percorso", Application.StartupPath)
        SoftKey_Inav.SetValue("Eseguibile", FrHome.var.VelriTecExe)
        SoftKey_Inav.Close()
        Key_Inav.Close()
    End Sub

    ''' <summary>
    ''' Options are loaded from the database first and from the ini file second.
    ''' </summary>
    Public Sub load_OpzIni()
        sw_opz.Carica(FrHome)
        funz_ini.Carica(FrHome)
    End Sub

    ''' <summary>
    ''' Creates the session folder under Db_Path, today's subfolder and a one-time readme; existing
    ''' folders and an existing readme are left alone.
    ''' </summary>
    Public Sub load_Dir()
        If System.IO.Directory.Exists(FrHome.var.Db_Path & "\sessioni") = False Then
            System.IO.Directory.CreateDirectory(FrHome.var.Db_Path & "\sessioni")
        End If

        ' One subfolder per day, named with two-digit year, month and day separated by spaces.
        If System.IO.Directory.Exists(FrHome.var.Db_Path & "\sessioni\" & Format(Now, "yy MM dd")) = False Then
            System.IO.Directory.CreateDirectory(FrHome.var.Db_Path & "\sessioni\" & Format(Now, "yy MM dd"))
        End If

        ' The readme is written only when missing, so edits to it survive later startups.
        If System.IO.File.Exists(FrHome.var.Db_Path & "\sessioni\LEGGIMI.TXT") = False Then
            Dim fs As New System.IO.StreamWriter(FrHome.var.Db_Path & "\sessioni\LEGGIMI.TXT")
            fs.WriteLine("CARETLLA SESSIONE")
            fs.WriteLine("")
            fs.WriteLine("Questa cartella contiene, suddivisi per giorni, i log di navigazione delle postazione gestite tramite VelriTec.")
            fs.WriteLine("")
            fs.WriteLine("Attenzione: NON MODIFICATE O CANCELLATE I CONTENUTI DEI FILE SALVATI.")
            fs.Close()
        End If



    End Sub

    ''' <summary>
    ''' Shows the setup wizard only when db_option holds no Wizard record, and returns True only if
    ''' the wizard was shown and not left through its exit.
    ''' </summary>
    Private Function load_Wizard() As Boolean
        Dim opt_wrk As New db_option
        'apro le option per vedere se e' stata effettuate una registrazione
        If sub_db.Rec_Num(FrHome.var.Db_Conn, "db_option", "WHERE titolo = 'Wizard'", Nothing) = 0 Then
            ' FrHome is passed in and _exit is reset before the modal dialog, so the result is
            ' read from this run of the wizard.
            Dim Fr_Wizard As New Fr_Wizard
            Fr_Wizard.FrHome = FrHome
            Fr_Wizard._exit = False
            Fr_Wizard.ShowDialog()

            ' Options and ini values are reloaded after the dialog so FrHome.var reflects anything
            ' saved while it was open.
            sw_opz.Carica(FrHome)
            funz_ini.Carica(FrHome)
            ' _exit True means the user left the wizard, so False is returned and the caller
            ' stores it in chiudi.
            If Fr_Wizard._exit = True Then
                Return False
            Else
                Return True
            End If
        Else
            ' Wizard already done: returns False without showing anything.
            Return False
        End If
    End Function

    ''' <summary>
    ''' Clears the caption and, depending on Licenza_OnOff, sets the trial or blocked message and
    ''' which buttons are enabled; with a valid licence (1) or any other value nothing changes.
    ''' </summary>
    Private Sub load_End()
        L_Attivita.Text = ""
        L_Attivita.Refresh()
        Select Case FrHome.var.Licenza_OnOff
            Case 1
            Case 0
                Btn_Entra.Text = "Versione di Prova"
                Dim i As Integer = FrHome.var.Evalue_Day
                Select Case i
                    ' A negative day count, the -1 from registrazione_prova included, shows the
                    ' trial as expired and disables Entra.
                    Case Is < 0
                        L_Attivita.Text = "Versione di Prova Scaduta"
                        L_Attivita.ForeColor = Color.Red

                        Btn_Entra.Enabled = False
                        Btn_Registra.Enabled = True
                        Btn_Esci.Enabled = True
                    ' Shows the days left as 30 minus Evalue_Day; for example, day 12 gives 18.
                    Case Is < 30
                        L_Attivita.Text = "Versione di Prova - mancano " & CStr(30 - FrHome.var.Evalue_Day) & " giorni"
                        L_Attivita.ForeColor = Color.Red

                        Btn_Entra.Enabled = True
                        Btn_Registra.Enabled = True
                        Btn_Esci.Enabled = True
                    ' Day 30 is still allowed in, flagged as the last day.
                    Case Is = 30
                        L_Attivita.Text = "Versione di Prova- Ultimo Giorno"
                        L_Attivita.ForeColor = Color.Red

                        Btn_Entra.Enabled = True
                        Btn_Registra.Enabled = True
                        Btn_Esci.Enabled = True
                    ' From day 31 on the trial is expired and Entra is disabled.
                    Case Is > 30
                        L_Attivita.Text = "Versione di Prova è Scaduta"
                        L_Attivita.ForeColor = Color.Red

                        Btn_Entra.Enabled = False
                        Btn_Registra.Enabled = True
                        Btn_Esci.Enabled = True
                End Select

            ' A blocked licence disables Entra but keeps Registra so a new licence can be entered.
            Case -1
                L_Attivita.Text = "la licenza inserita è stata bloccata"
                L_Attivita.ForeColor = Color.Red

                Btn_Entra.Enabled = False
                Btn_Registra.Enabled = True
                Btn_Esci.Enabled = True
        End Select

    End Sub

    ''' <summary>
    ''' Continues into the program: runs the wizard check, stores its result in chiudi, shows FrHome
    ''' and closes the splash.
    ''' </summary>
    Private Sub Btn_Entra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Entra.Click
        chiudi = load_Wizard()
        FrHome.Visible = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' After a modified registration, reruns only the licence check and load_End on a three-step
    ''' bar; the splash closes by itself only when the licence is now valid.
    ''' </summary>
    Private Sub Btn_Registra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Registra.Click
        Dim FrRegistra As New Fr_Registra
        FrRegistra.FrHome = FrHome
        FrRegistra.ShowDialog()
        If FrRegistra.mody = True Then
            PBar.Minimum = 0
            PBar.Maximum = 3
            PBar.Value = 1
            PBar.Refresh()
            load_Licenza()
            PBar.Value = 2
            PBar.Refresh()
            load_End()
            PBar.Value = 3
            PBar.Refresh()
            If FrHome.var.Licenza_OnOff = 1 Then
                chiudi = load_Wizard()
                FrHome.Visible = True
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Exit path: chiudi is set True and FrHome is not shown.
    ''' </summary>
    Private Sub Btn_Esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Esci.Click
        chiudi = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears every stored trial timestamp (both registry values, the system-directory file and the
    ''' two db_option records) and rearms the timer, so the full startup sequence runs again as on a
    ''' first use.
    ''' </summary>
    Private Sub L_Build_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Key_Inav As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Obleza\", True)
        Dim SoftKey_Inav1 As RegistryKey = Key_Inav.OpenSubKey("VelriTec 1.x")
        SoftKey_Inav1 = Key_Inav.CreateSubKey("VelriTec 1.x")
        SoftKey_Inav1.SetValue("Reg_Test2", "")
        SoftKey_Inav1.SetValue("Reg_Test3", "")
        SoftKey_Inav1.Close()
        Key_Inav.Close()

        If System.IO.File.Exists(funz_api.System_Directory() & "/dintmek.dll") Then System.IO.File.Delete(funz_api.System_Directory() & "/dintmek.dll")

        Dim opt_wrk As db_option

        opt_wrk = New db_option(FrHome.var.Db_Conn, "WHERE titolo = 'evalue_data1'", Nothing)
        If opt_wrk.Id > 0 Then sub_db.Rec_Delete(FrHome.var.Db_Conn, "db_option", opt_wrk.Id, Nothing)
        opt_wrk = New db_option(FrHome.var.Db_Conn, "WHERE titolo = 'evalue_data2'", Nothing)
        If opt_wrk.Id > 0 Then sub_db.Rec_Delete(FrHome.var.Db_Conn, "db_option", opt_wrk.Id, Nothing)

        opt_wrk = Nothing

        ' tik goes back to 0 so the rerun again skips one tick before load_Attivita starts.
        tik = 0
        Timer_Load.Enabled = True

    End Sub

    ''' <summary>
    ''' Runs the legacy database import on a file chosen by the user, starting in the program
    ''' folder; unlike the automatic import, the chosen file is not renamed.
    ''' </summary>
    Private Sub L_Importa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles L_Importa.Click
        FrHome.OpenFileDialog1.InitialDirectory = Application.StartupPath

        If FrHome.OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            If System.IO.File.Exists(FrHome.OpenFileDialog1.FileName) Then funz_aggiorna_db.v1_2_7(FrHome, FrHome.OpenFileDialog1.FileName)
        End If
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub L_Attivita_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L_Attivita.Click

    End Sub
End Class
