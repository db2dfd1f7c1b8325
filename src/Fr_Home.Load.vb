' Starts and shuts down the main form, in either kiosk mode or server/standalone mode. Load picks
' the mode from files beside the program and shows the splash, which may close the form. It then
' runs a fixed chain of loaders that fill shared state in var, such as printer prices, the walled
' garden list, the betting list and the stations in var.ArrPos. These loaders also build the
' station panels, printer panel and menus. Closing asks for confirmation while any station is
' active, then stops the smart card reader, saves the session, stops the socket and saves the
' options. Printer prices are stored in hundredths and shown with two decimals.
Imports System.IO
Imports System.Data.OleDb
Imports System.Drawing.Printing

Partial Public Class Fr_Home
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both branches run mostly the same loaders in the same order, but kiosk mode keeps the form
    ''' hidden until the end and uses load_Kiosk, while server mode shows the form first and uses
    ''' load_Server. Each loader after the splash expects the database to be reachable, because the
    ''' splash check only stops the sequence when the form has been disposed.
    ''' </summary>
    Private Sub Fr_Home_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The wait cursor stays on through every loader and is reset at the end of Load; an early
        ' exit after the splash skips the reset, but by then the form is already disposed.
        Me.Cursor = Cursors.WaitCursor

        ' Test mode depends only on whether the marker file exists, not on its contents.
        isTest = File.Exists(Application.StartupPath & "\test.7")

        ' The presence of velritecclient.exe beside the program selects kiosk mode. Without it the
        ' program starts as server or standalone.
        If File.Exists(Application.StartupPath & "/velritecclient.exe") Then
            ' Kiosk
            isKiosk = True

            ' Load Splash
            load_Splash()
            ' Esci on the splash or Annulla in the wizard has closed the program.
            If Me.IsDisposed Then Exit Sub

            'processo di avvio di client postazione
            load_processo_avvio()

            'prezzi delle stampanti
            var.prezzo_stampanti = load_prezzo_printer()

            'wallet garden
            load_walletGarden()

            'scommesse
            load_Scommesse()

            ' Load Kiosk
            load_Kiosk()

            ' Impo_wifi
            load_Impo_wifi()

            ' Print and Find 
            load_stampa_report()

            'messaggio automatico da client
            load_messaggioAuto()

            'load_crs
            Me.opz.load_crs(Me)

            'carico gli stati delle postazioni da visualizzare
            load_flash_start()

            ' ESEGUO DIRETTAMENTE LA MAPPA SULLA BASE DELLE POSTAZIONI PRESENTI A DB SECONDO IL PARCO PC DELLA BIBLIOTECA, COSA CHE IL SERVER NON FA CHE DEVE ESSERE GIà ACCESO PER POI CREARE LE POSTAZIONI
            'controllo di lanciare la mappa di sede una sola volta
            Dim f_arc As New Fr_Arc_Stampe()

            ' The helper form is given this form before load_postazioni runs on it, then dropped.
            ' It is never shown here; only its loading step is used.
            f_arc.frhome = Me

            f_arc.load_postazioni()

            f_arc = Nothing

            ' Startup Minimized
            If var.ArrPos.Count <= 0 Then
                ' The form is shown in kiosk mode only when no stations were loaded. Otherwise it
                ' stays hidden, matching the deferred hide in load_Kiosk, which also checks
                ' var.ArrPos.Count.
                Me.ShowInTaskbar = True
                Me.Visible = True
            End If

            'carico le informazioni per riavviate le postazioni ogni tot giorni
            Dim file_rebbot As StreamReader
            Dim sTesto As String

            ' reboot.inav must contain only a number. For example, a file holding "7" sets
            ' time_rebbot1 to 7 and records the current time in time_rebbot2 as the starting
            ' point. A missing file or non-numeric text leaves both values untouched.
            If File.Exists(Application.StartupPath & "\reboot.inav") Then
                file_rebbot = File.OpenText(Application.StartupPath & "\reboot.inav")
                sTesto = file_rebbot.ReadToEnd()
                file_rebbot.Close()
                If IsNumeric(sTesto) Then
                    time_rebbot1 = CDbl(sTesto)
                    time_rebbot2 = Now()
                End If
            End If
        Else

            ' Server / Standalone
            isKiosk = False

            ' Startup Minimized
            Me.ShowInTaskbar = True
            ' Unlike kiosk mode, the server form is made visible before the splash appears.
            Me.Visible = True

            ' Load Splash
            load_Splash()
            ' Esci on the splash or Annulla in the wizard has closed the program.
            If Me.IsDisposed Then Exit Sub

            ' Load Server
            load_Server()

            'processo di avvio di client postazione
            load_processo_avvio()

            'prezzi delle stampanti
            var.prezzo_stampanti = load_prezzo_printer()

            'wallet garden
            load_walletGarden()

            'scommesse
            load_Scommesse()

            ' Impo_wifi
            load_Impo_wifi()

            ' Print and Find 
            load_stampa_report()

            'messaggio automatico da client
            load_messaggioAuto()

            'load_crs
            Me.opz.load_crs(Me)

            'carico gli stati delle postazioni da visualizzare
            load_flash_start()

            'messaggio_automatico da inviare prima della chiusura server
            Dim f_arc As New Fr_Arc_Stampe()

            f_arc.frhome = Me

            f_arc.load_postazioni()

            f_arc = Nothing

            ' Only the server branch loads the automatic message and then clears var.msg_inviato,
            ' so the message counts as not yet sent for this run.
            Dim f_msg As New Fr_Messaggio_Automatico

            f_msg.Fr_Home = Me

            f_msg.messaggio_load()

            f_msg = Nothing

            'variabile di controllo che mi dice se è stato inviato o meno
            var.msg_inviato = False

        End If

        Me.Cursor = Cursors.Default

        ' The About menu caption follows var.InterTitolo, which has been filled by the loaders
        ' above.
        Menu_Help_Info.Text = "Informazioni su " & var.InterTitolo

        ' The test menu appears only when dbg.dll sits beside the program.
        If File.Exists(Application.StartupPath & "\dbg.dll") Then
            Menu_Test.Visible = True
        Else
            Menu_Test.Visible = False
        End If

        If Directory.Exists(var.Db_Path & "\sessioni") Then
            Dim info_ As DirectoryInfo
            info_ = New DirectoryInfo(var.Db_Path & "\sessioni")
            ' Assigning Attributes replaces the folder's existing attribute flags with Hidden
            ' alone, rather than adding Hidden to them.
            info_.Attributes = FileAttributes.Hidden
        End If

    End Sub

    ' ------------------------------------------------
    ' Chiusura del Server 
    ' ------------------------------------------------
    Private Sub Fr_Home_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' Chiede conferma se ci sono dei Client Connessi
        Dim Ris As Integer
        Dim i As Integer
        ' The loop stops at the first station in an active state (connecting, connected, browsing
        ' or maintenance) and asks once. If the answer is not Yes, closing is cancelled and none
        ' of the shutdown steps below run.
        For i = 0 To var.ArrPos.Count - 1

            Select Case CType(var.ArrPos(i), inav_postazione).Stato_Connessione
                Case inav_postazione.StatoConn_Enum.InConnessione, inav_postazione.StatoConn_Enum.Connesso, inav_postazione.StatoConn_Enum.Navigazione, inav_postazione.StatoConn_Enum.Manutenzione

                    Dim msg, titolo As String
                    msg = "Attenzione ci sono delle postazioni collegate al server, la chiusura del programma comporterà l'interruzione del servizio."
                    msg = msg & Chr(13) & Chr(10) & "Volete Chiudere VelriTec?"
                    titolo = "VelriTec"
                    ' The presence of interbiblio.dll only changes the product name in the prompt
                    ' and its title; the warning itself is the same.
                    If File.Exists(Application.StartupPath & "\interbiblio.dll") Then
                        msg = "Attenzione ci sono delle postazioni collegate al server, la chiusura del programma comporterà l'interruzione del servizio."
                        msg = msg & Chr(13) & Chr(10) & "Volete Chiudere InterBiblio?"
                        titolo = "InterBiblio"
                    End If

                    Ris = MessageBox.Show(msg, titolo, MessageBoxButtons.YesNo, MessageBoxIcon.Warning)

                    ' Closing the message box counts as anything other than Yes, so it also
                    ' cancels the close.
                    If Not Ris = DialogResult.Yes Then
                        e.Cancel = True
                        Return
                    End If

                    Exit For

            End Select
        Next

        ' Shutdown always runs in this order: stop the smart card reader, save the session, stop
        ' the socket listener, then save options through sw_opz and funz_ini. It runs only when
        ' there were no active stations or the user confirmed.
        sc.Arresta()

        ' Salvo la Sessione
        Salva_Sessione()

        'stop to listen
        Me.SockLib.StopListening()

        ' Salvo le Opzione
        Call sw_opz.Salva(Me)
        Call funz_ini.Salva(Me)


    End Sub
    'controllo password per l'accesso al programma
    Private Function load_Splash() As Boolean
        ' Shows Fr_Splash modally with this form as its owner. If the splash sets chiudi, the home
        ' form closes itself, and Load then sees IsDisposed and stops. No value is assigned to the
        ' Boolean result.
        Dim fpass As New Fr_Splash
        fpass.FrHome = Me
        fpass.Icon = Me.Icon

        'faccio vedere immagine personalizzata per la schermata di pwd
        If File.Exists(Application.StartupPath & "\velritec.dll") Then
            Dim testo As StreamReader
            Dim sTesto As String, img As Image, img_str As MemoryStream
            ' velritec.dll is read as text with a fixed layout. Characters 1 to 50 go to pers_1,
            ' characters 51 to 550 go to pers_2, and everything from character 2001 on is Base64
            ' image data. Characters 551 to 2000 are not used here.
            testo = File.OpenText(Application.StartupPath & "\velritec.dll")
            sTesto = testo.ReadToEnd()
            testo.Close()
            pers_1 = Trim(Mid(sTesto, 1, 50))
            pers_2 = Trim(Mid(sTesto, 51, 500))

            ' converto la stringa che abbiamo preso da file di testo in immagine riconosciuta

            img_str = New MemoryStream(Convert.FromBase64String(Trim(Mid(sTesto, 2001))))

            ' The MemoryStream is left open because a Bitmap built from a stream needs that stream
            ' for as long as the image is in use.
            img = New Bitmap(img_str)
            fpass.BackgroundImage = img
        End If

        fpass.ShowDialog(Me)

        ' Closing from inside Load disposes the form. Every caller checks IsDisposed right after
        ' this returns.
        If fpass.chiudi Then
            Me.Close()
        Else
            fpass = Nothing
        End If

    End Function

    ' ------------------------------------------------
    ' Avvio del Server 
    ' ------------------------------------------------
    Private Sub load_Server()

        ' The server start order is: appearance record, cards, stations, card redraw, client
        ' states, printers, buttons, socket, login dialog, smart card. load_Login can rebuild the
        ' buttons after a successful login.
        Call load_Record()

        Call load_Schede()

        Call load_Postazioni()
        Scheda_Res()

        Call load_stato_client()

        ' Printer
        If opz.Server_Printer = "server" Or opz.Server_Printer = "postazioni" Or opz.Server_Printer = "Server - scalo saldo automatico" Then
            ' Printers are loaded in server mode only for these three exact Server_Printer values;
            ' any other value, such as an empty string, skips them.
            Call load_Printer()
        End If

        ' Avvio dei Bottoni
        Call load_Button()

        ' Avvio del Socket
        Call load_Socket()

        Call load_Login()

        sc.load_SmartCard()

    End Sub

    ' ------------------------------------------------
    ' Kiosk
    ' ------------------------------------------------
    Private Sub load_Kiosk()

        ' One connection serves both the user query and the login movement written below, and it
        ' is closed only after all the loaders have run.
        Dim Conn As New OleDbConnection(var.Db_Conn)
        Conn.Open()

        '8 Carico l'utente che ha fatto il login
        Dim DsUte As New DataSet
        ' The query only matches id = 1, so the loop runs once or not at all. Each match records
        ' one "srv_login" movement for position 0 named "server", with zero duration and the same
        ' start and end time.
        Call Ricerca(var.Db_Conn, DsUte, "SELECT * FROM db_user WHERE id = 1", Conn)
        Dim i As Integer
        For i = 0 To DsUte.Tables(0).Rows.Count - 1

            ' Scrivo il movimento di Login
            Dim RecMov As New db_mov
            RecMov.TipoMov = "srv_login"
            ' The format gives a 14-digit timestamp; for example, 9:05:07 on a day in March is
            ' written as year, 03, day, 090507.
            RecMov.DataOraInizio = Format(Now(), "yyyyMMddHHmmss")
            RecMov.DataOraFine = Format(Now(), "yyyyMMddHHmmss")
            RecMov.Durata = 0
            RecMov.Catena_Id = var.Licenza_Catena
            RecMov.Filiale_Id = var.Licenza_Filiale
            RecMov.Pos_Id = 0
            RecMov.Pos_Ip = var.srv_ip
            RecMov.Pos_Nome = "server"
            RecMov.User_Id = CType(DsUte.Tables(0).Rows(i).Item("id"), Integer)
            RecMov.Login_Tipo = 0
            RecMov.Login_Id = 0
            RecMov.Login_Txt = ""
            RecMov.Valore = 0
            RecMov.Tariffa = 0
            RecMov.Extra = ""
            RecMov.Pagato = 0
            RecMov.OnOff = 1

            var.Login_Id = DsUte.Tables(0).Rows(i).Item("id")
            var.Login_Nome = DsUte.Tables(0).Rows(i).Item("nome")
            StPan_User.Text = DsUte.Tables(0).Rows(i).Item("nome")

            Try
                ' If the stored key field cannot be decrypted, the user gets an empty permission
                ' string instead of an error.
                var.Login_Permessi = funz_txt.DecryptString128Bit(DsUte.Tables(0).Rows(i).Item("chiavi"), funz_txt.TipoCri.Pwd)
            Catch ex As Exception
                var.Login_Permessi = ""
            End Try


            ' The value returned by Rec_Add, with the connection kept open, becomes the login
            ' session id that later movements refer to.
            var.Login_Session = RecMov.Rec_Add(var.Db_Conn, True, Conn)

        Next

        Call load_Record()

        Call load_Schede()

        Call load_Postazioni()

        ' Printer
        If Not opz.Server_Printer = "No" And Not opz.Server_Printer = "no" Then
            ' Kiosk mode loads printers unless Server_Printer is "No" or "no", which is a
            ' different rule from the three-value check in load_Server.
            Call load_Printer()
        End If


        ' Avvio dei Bottoni
        Call load_Button()

        ' Avvio del Socket
        Call load_Socket()


        Scheda_Res()
        Lista_Res()

        Conn.Close()

        ' If a client process is running, the form is hidden after Load ends and the method
        ' returns early. In that case the form is not shown here and the smart card reader is not
        ' loaded; both happen only when no such process is found.
        For Each p As Process In Process.GetProcessesByName("VelriTecClient")
            Dim NomeProcesso As String = LCase(p.ProcessName)
            If NomeProcesso = "velritecclient" Then
                ' Under Mono the end of Load shows the form again, and a ShowInTaskbar change
                ' rebuilds its window (inside Load a hidden one breaks, later it comes back
                ' shown): so only hide it, once Load is over, unless Load showed it (no stations).
                Me.BeginInvoke(New MethodInvoker(Sub()
                                                     If var.ArrPos.Count > 0 Then Me.Visible = False
                                                 End Sub))
                Exit Sub
            End If
        Next


        Me.ShowInTaskbar = True
        Me.Visible = True

        sc.load_SmartCard()
    End Sub

    ''' <summary>
    ''' Shows the login dialog modally. Only a successful login rebuilds the buttons and enables the
    ''' menus, so after a failed login the menus stay as they were.
    ''' </summary>
    Public Sub load_Login()
        Dim fLog As New Fr_Login
        fLog.FrHome = Me
        fLog.ShowDialog()
        If fLog.login Then
            load_Button()
            Menu_Enable()
        End If
        ' Under Mono an undisposed dialog that owned a message box ends the program when collected.
        fLog.Dispose()
    End Sub

    Private Sub load_Record()
        ' Record 1 of db_aspetto becomes the shared appearance settings in var.Asp.
        var.Asp = New db_aspetto(var.Db_Conn, 1, Nothing)
    End Sub

    ''' <summary>
    ''' Creates one inav_postazione per database row, sorted by client_nome. Each one is added to
    ''' var.ArrPos and gets a list control and a card control. Entries are appended without clearing
    ''' var.ArrPos or the two panels first.
    ''' </summary>
    Public Sub load_Postazioni()

        Dim Conn As New OleDbConnection(var.Db_Conn)
        Conn.Open()

        Dim Ds_ As New DataSet
        Call Ricerca(var.Db_Conn, Ds_, "SELECT * FROM db_postazioni ORDER BY client_nome", Conn)
        Dim i As Integer
        For i = 0 To Ds_.Tables(0).Rows.Count - 1

            Dim up As New inav_postazione

            up.FrHome = Me
            up.Postazione_IsKiosk = False
            ' The id, name, IP, MAC, version and info columns are converted without a null check,
            ' so a null in any of them throws here.
            up.Postazione_IdRec = CType(Ds_.Tables(0).Rows(i).Item("id"), Integer)
            up.Postazione_NomePcPers = CType(Ds_.Tables(0).Rows(i).Item("client_nome"), String)
            up.Postazione_Ip = CType(Ds_.Tables(0).Rows(i).Item("pc_ip"), String)
            up.Postazione_MacAdd = CType(Ds_.Tables(0).Rows(i).Item("pc_macadd"), String)
            up.Postazione_VerClient = CType(Ds_.Tables(0).Rows(i).Item("pc_versione"), String)
            up.Postazione_Os = CType(Ds_.Tables(0).Rows(i).Item("pc_info"), String)

            Try
                ' ora_avvio and ora_fine are read as text in HHMM form; for example, "0830" gives
                ' hour 8 and minute 30. Any failure in this block, such as a null or short value,
                ' skips the remaining opening and closing fields without an error.
                up.Postazione_ora_apertura = Int(Mid(CType(Ds_.Tables(0).Rows(i).Item("ora_avvio"), String), 1, 2))
                up.Postazione_min_apertura = Int(Mid(CType(Ds_.Tables(0).Rows(i).Item("ora_avvio"), String), 3, 2))

                up.Postazione_ora_chiusura = Int(Mid(CType(Ds_.Tables(0).Rows(i).Item("ora_fine"), String), 1, 2))
                up.Postazione_min_chiusura = Int(Mid(CType(Ds_.Tables(0).Rows(i).Item("ora_fine"), String), 3, 2))
            Catch ex As Exception

            End Try

            ' Aggiungo all' ArrayList
            var.ArrPos.Add(up)

            ' Carico i dati della sessione cassa (via tastiera con i Piu e i Meno)
            up.Carica_Sessione_Cassa()

            ' aggiunta di una nuova cosa per ridimensionare il campo degli user in connessione
            Dim uclis As New uc_postazione_list
            ' The list control takes its column layout from Uc_Colonne1 and has it applied before
            ' being added to the panel.
            uclis.UcCol = Uc_Colonne1
            uclis.UcPos = up
            uclis.Colonne()
            ' Right after the first station is added the count is 1, so only the first list
            ' control gets the Move handler.
            If var.ArrPos.Count = 1 Then
                AddHandler uclis.Move, AddressOf UcPos_Move
            End If
            Pan_List.Controls.Add(uclis)

            ' Associa il controllo figlio alla Classe
            up.UcLis = uclis

            ' Aggiungo un nuovo Utente Schede
            Dim uSch As New uc_postazione_sch
            uSch.UcPos = up
            ' The card control is added to Pan_Sch and linked back to the station, the same way as
            ' the list control.
            Pan_Sch.Controls.Add(uSch)

            ' Associa il controllo figlio alla Classe
            up.UcSch = uSch

            ' Reimposto alcuni valori di default
            up.Login_Tipo_login = inav_postazione.TipoLoginEnum.No
            ' The login type and connection state are reset only after both controls are attached,
            ' so the station starts out disconnected.
            up.Stato_Connessione = inav_postazione.StatoConn_Enum.Disconnesso

        Next
        Ds_.Clear()

        ' Close
        Conn.Close()

    End Sub
    ''' <summary>
    ''' Builds a "name=price;" string for each installed printer that has a db_stampanti row. For
    ''' example, Importo 15 gives "P1=0.15;", using the current culture's decimal separator. Single
    ''' quotes in printer names are doubled for the SQL literal.
    ''' </summary>
    Public Function load_prezzo_printer() As String
        Dim err As Integer
        Dim tariffa As String
        Dim DefaultPrinter As String
        Dim db_mio As db_stampanti
        For Each DefaultPrinter In Printing.PrinterSettings.InstalledPrinters
            db_mio = New db_stampanti(var.Db_Conn, "WHERE nome = '" & Replace(DefaultPrinter, "'", "''") & "'", Nothing)
            If db_mio.Id > 0 Then
                ' VB treats an unassigned string as equal to "", so the first match takes this
                ' branch. If no printer matches, the function returns Nothing.
                If tariffa = "" Then
                    tariffa = db_mio.Nome & "=" & FormatNumber(db_mio.Importo / 100, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & ";"
                Else
                    tariffa = tariffa & db_mio.Nome & "=" & FormatNumber(db_mio.Importo / 100, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & ";"
                End If
            Else

            End If
        Next
        Return tariffa
    End Function
    ''' <summary>
    ''' Returns the raw stored amount in hundredths for one printer name, or 0 when there is no
    ''' matching row.
    ''' </summary>
    Public Function load_prezzo_print(ByVal nome As String) As Integer
        Dim err As Integer
        Dim val As Integer
        Dim db_mio As New db_stampanti(var.Db_Conn, "WHERE nome = '" & Replace(nome, "'", "''") & "'", Nothing)
        If db_mio.Id > 0 Then
            val = db_mio.Importo
        End If
        Return val
    End Function

    ''' <summary>
    ''' Rebuilds the printer panel and the print menu from the installed printers. Each menu caption
    ''' ends in " [ price / pag ]", and Menu_Print_Item_Click parses the name back from the text
    ''' before " [ ". Any exception is swallowed, which can leave the panel and menu only partly
    ''' built.
    ''' </summary>
    Private Sub load_Printer()
        ' Clear
        Pan_Printer_2.Controls.Clear()
        Menu_Print.MenuItems.Clear()

        Try
            Dim DefaultPrinter As String


            Dim u_p As uc_printer
            Dim m As MenuItem
            For Each DefaultPrinter In PrinterSettings.InstalledPrinters
                u_p = New uc_printer
                u_p.pPrinter.DeviceName = DefaultPrinter
                m = New MenuItem
                Dim db_mio As New db_stampanti(var.Db_Conn, "WHERE nome = '" & Replace(DefaultPrinter, "'", "''") & "'", Nothing)
                If db_mio.Id > 0 Then
                    u_p.importo_printer = db_mio.Importo
                    m.Text = DefaultPrinter & " [ " & FormatNumber(db_mio.Importo / 100, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & " / pag ]"
                Else
                    m.Text = DefaultPrinter & " [ 0,00 / pag ]"
                End If

                u_p.Pan.Titolo = DefaultPrinter

                u_p.FrHome = Me
                u_p.pPrinter.DeviceName = DefaultPrinter
                ' Every printer control is docked to the top at a height of 150, so the controls
                ' stack in the order they are added.
                u_p.Size = New Size(Pan_Printer.Width, 150)
                u_p.Dock = DockStyle.Top
                Pan_Printer_2.Controls.Add(u_p)
                Menu_Print.MenuItems.Add(m)
                AddHandler m.Click, AddressOf Menu_Print_Item_Click
            Next

            ' When var.pos_print is 1, the printer panel is shown with var.pos_print_width, or 200
            ' when that width is zero or less. Any other value hides the panel and its splitter.
            If var.pos_print = 1 Then
                Btn_Printer.Gradient_Color = Color.ForestGreen
                Btn_Printer.Gradient_OverColor = Color.LimeGreen
                If var.pos_print_width > 0 Then
                    Pan_Printer.Width = var.pos_print_width
                Else
                    Pan_Printer.Width = 200
                End If
                Pan_Printer.Visible = True
                Split_Printer.Visible = True
            Else
                Btn_Printer.Gradient_Color = Color.Black
                Btn_Printer.Gradient_OverColor = Color.Black
                Pan_Printer.Visible = False
                Split_Printer.Visible = False
            End If

        Catch ex As Exception

        End Try
    End Sub

    'carico gli indirizzi e gli id per vedere gli stati delle postazioni in sede
    Function load_flash_start()
        ' The connection string takes its server from opz.flash_ip and its credentials from the
        ' flash_utente and flash_password app settings. The group list is read only when apri
        ' reports success, and the connection is then closed.
        flash_start.Fr_Home = Me
        flash_start.connessione = (String.Format("server={0};user id={1}; password={2}; database=db_flashstart; pooling=false", opz.flash_ip, System.Configuration.ConfigurationManager.AppSettings("flash_utente"), System.Configuration.ConfigurationManager.AppSettings("flash_password")))
        If flash_start.apri() = True Then
            flash_start.elenco_gruppi(-1, "")
            flash_start.chiudi()
        End If
    End Function

    ''' <summary>
    ''' Edits the per-page price of the printer whose menu item was clicked, saves it to
    ''' db_stampanti, and refreshes both the matching printer control and the menu caption.
    ''' </summary>
    Private Sub Menu_Print_Item_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Data_ As uc_printer

        Dim Men As MenuItem = CType(sender, MenuItem)

        Dim mystr As String
        ' The printer name is the text before " [ "; for example, "Laser [ 0,10 / pag ]" gives
        ' "Laser".
        mystr = Mid(Men.Text, 1, (InStr(Men.Text, " [ ") - 1))

        ' Modifica l'importo

        Dim fImp As New Fr_Importo
        fImp.Icon = Icon
        fImp.Text = "Importo Stampa"

        Dim importo As Integer = 0
        Dim importop As String = "N"

        Dim db_mio As New db_stampanti(var.Db_Conn, "WHERE nome = '" & Replace(mystr, "'", "''") & "'", Nothing)
        If db_mio.Id > 0 Then
            importo = db_mio.Importo
            importop = db_mio.pausa
        End If

        If importo > 0 Then
            Dim euro As Integer, cent As Integer
            ' The stored amount is split into whole units and hundredths for the dialog; for
            ' example, 125 gives "1" and "25".
            euro = Int(importo / 100)
            cent = importo - (euro * 100)
            fImp.T_Importo_1.Text = euro
            fImp.T_Importo_2.Text = Format(cent, "00")
        Else
            fImp.T_Importo_1.Text = "0"
            fImp.T_Importo_2.Text = "00"
        End If

        ' The pause box is checked for any stored pausa value other than "" or "N".
        If importop = "" Or importop = "N" Then
            fImp.chk_Pausa.Checked = False
        Else
            fImp.chk_Pausa.Checked = True
        End If

        fImp.ShowDialog()

        If fImp.mody = True Then

            Dim val_importo As Integer

            ' Adding 0 forces the text to be read as a number. The whole part is multiplied by 100
            ' and the hundredths are added, or subtracted when the result is negative, so "-1" and
            ' "25" give -125 rather than -75.
            val_importo = 0 + fImp.T_Importo_1.Text * 100
            If val_importo < 0 Then
                val_importo = val_importo - (0 + fImp.T_Importo_2.Text)
            Else
                val_importo = val_importo + (0 + fImp.T_Importo_2.Text)
            End If

            If fImp.chk_Pausa.Checked = True Then
                db_mio.pausa = "S"
            Else
                db_mio.pausa = "N"
            End If

            ' An existing row is updated; otherwise a new row is inserted with the printer name
            ' and amount, together with the pause flag set above.
            If db_mio.Id > 0 Then
                db_mio.Importo = val_importo
                db_mio.Rec_Mod(var.Db_Conn, Nothing)
            Else
                db_mio.Nome = mystr
                db_mio.Importo = val_importo
                db_mio.Rec_Add(var.Db_Conn, True, Nothing)
            End If


            Dim x As Integer
            ' Each control in Pan_Printer_2 is cast to uc_printer, and only the first control
            ' whose device name matches gets the new price.
            For x = 0 To Pan_Printer_2.Controls.Count - 1
                Data_ = Pan_Printer_2.Controls(x)
                If Data_.pPrinter.DeviceName = mystr Then
                    ' Trovata

                    Data_.importo_printer = val_importo

                    Exit For

                End If
            Next

            ' The caption is rebuilt in the same " [ price / pag ]" form, so the name can be
            ' parsed again on the next click.
            If db_mio.Importo > 0 Then
                Men.Text = mystr & " [ " & FormatNumber(db_mio.Importo / 100, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & " / pag ]"
            Else
                Men.Text = mystr & " [ 0,00 / pag ]"
            End If

        End If

    End Sub

    ''' <summary>
    ''' Reads the first db_aspetto row with id 1 or higher. var.processo_client is changed only when
    ''' such a row exists.
    ''' </summary>
    Public Sub load_processo_avvio()
        Dim conne As New OleDbConnection(var.Db_Conn)
        conne.Open()
        Dim Dstempi As New db_aspetto
        Dstempi.Rec_FindFirst(var.Db_Conn, "WHERE id >=1 ", conne)
        If Dstempi.Id > 0 Then
            var.processo_client = Dstempi.Processo_Avvio

        End If
        conne.Close()
        Dstempi = Nothing
    End Sub

    Public Sub load_Impo_wifi()
    End Sub


    ''' <summary>
    ''' Joins every db_wallet_garden row into "description=address;" pairs in var.wallet_garden.
    ''' With no rows, the value is Nothing rather than "".
    ''' </summary>
    Public Sub load_walletGarden()

        Dim conn As New OleDbConnection(var.Db_Conn)
        conn.Open()
        Dim val_op As String

        Dim s_s1 As db_wallet_garden
        s_s1 = New db_wallet_garden

        Dim DsUte As New DataSet
        Call Ricerca(var.Db_Conn, DsUte, "SELECT * FROM db_wallet_garden", conn)
        Dim i As Integer
        For i = 0 To DsUte.Tables(0).Rows.Count - 1
            val_op = val_op & DsUte.Tables(0).Rows(i).Item("descrizione_web") & "=" & DsUte.Tables(0).Rows(i).Item("indirizzo_web") & ";"
        Next
        DsUte = Nothing
        conn.Close()
        conn = Nothing
        var.wallet_garden = val_op

    End Sub

    ''' <summary>
    ''' Resets the betting flag to "no" and sets it to "si" only when the 'scommesse' option's value
    ''' is "si" in any letter case. The db_scommesse rows are then joined into "name=url;" pairs; if
    ''' the table is empty, var.Scommesse_txt ends up as Nothing rather than "".
    ''' </summary>
    Public Sub load_Scommesse()
        var.Scommesse = "no"
        var.Scommesse_txt = ""
        Dim conn As New OleDbConnection(var.Db_Conn)
        conn.Open()

        Dim op As New db_option
        op.Rec_FindFirst(var.Db_Conn, "WHERE titolo = 'scommesse'", conn)
        If op.Id > 0 Then
            If op.Valore.ToLower = "si" Then
                var.Scommesse = "si"
            End If
        End If

        Dim val_txt As String

        Dim s_o As db_scommesse
        s_o = New db_scommesse

        Dim DsUte As New DataSet
        Call Ricerca(var.Db_Conn, DsUte, "SELECT * FROM db_scommesse", conn)
        Dim i As Integer
        For i = 0 To DsUte.Tables(0).Rows.Count - 1
            val_txt = val_txt & DsUte.Tables(0).Rows(i).Item("nome") & "=" & DsUte.Tables(0).Rows(i).Item("url") & ";"
        Next
        DsUte = Nothing
        conn.Close()
        conn = Nothing
        var.Scommesse_txt = val_txt

    End Sub

End Class
