' Handles the main form's buttons and menus, its two polling timers and its printing. Menu_Enable
' turns the logged-in user's permission tags and the license string into menu states, and the
' button handlers open child windows, keeping most of them as single instances in fields of this
' form. Timer_Ping_Tick and Timer_Scatto_Tick walk var.ArrPos, the list of stations: they send
' wake-up packets and closing-time commands on schedule, poll each station and advance its
' charging. Print jobs from stations are billed through Fattura_Stampe2. Receipts and page reports
' are drawn from form fields (mov_id, mov_tipo, report_*), which must be set before printing
' starts.
Imports System.Management
Imports System.IO
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.Win32
Imports System.Data.OleDb


Partial Public Class Fr_Home
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Permissions are tags inside one string, found by case-insensitive substring search. A full
    ''' tag such as "&lt;cli9&gt;" gates creating records, while a bare prefix such as "&lt;cli"
    ''' accepts any level of that tag.
    ''' </summary>
    Sub Menu_Enable()
        ' INIT
        If InStr(var.Login_Permessi, "<usr9>", CompareMethod.Text) > 0 Then Menu_New_User.Enabled = True Else Menu_New_User.Enabled = False

        If InStr(var.Login_Permessi, "<cli9>", CompareMethod.Text) > 0 Then Menu_New_Cliente.Enabled = True Else Menu_New_Cliente.Enabled = False
        If InStr(var.Login_Permessi, "<sic9>", CompareMethod.Text) > 0 Then Menu_New_Sicurezza.Enabled = True Else Menu_New_Sicurezza.Enabled = False
        If InStr(var.Login_Permessi, "<tar9>", CompareMethod.Text) > 0 Then Menu_New_Tariffa.Enabled = True Else Menu_New_Tariffa.Enabled = False
        If InStr(var.Login_Permessi, "<abb9>", CompareMethod.Text) > 0 Then Menu_New_Abbonamento.Enabled = True Else Menu_New_Abbonamento.Enabled = False
        If InStr(var.Login_Permessi, "<ser9>", CompareMethod.Text) > 0 Then Menu_New_Servizi.Enabled = True Else Menu_New_Servizi.Enabled = False

        If InStr(var.Login_Permessi, "<usr9>", CompareMethod.Text) > 0 Then Menu_Arc_User.Enabled = True Else Menu_Arc_User.Enabled = False
        If InStr(var.Login_Permessi, "<cli", CompareMethod.Text) > 0 Then Menu_Arc_Clienti.Enabled = True Else Menu_Arc_Clienti.Enabled = False
        If InStr(var.Login_Permessi, "<sic9>", CompareMethod.Text) > 0 Then Menu_Arc_Sicurezza.Enabled = True Else Menu_Arc_Sicurezza.Enabled = False
        If InStr(var.Login_Permessi, "<tar9>", CompareMethod.Text) > 0 Then Menu_Arc_Tariffe.Enabled = True Else Menu_Arc_Tariffe.Enabled = False
        If InStr(var.Login_Permessi, "<abb9>", CompareMethod.Text) > 0 Then Menu_Arc_Abbonamenti.Enabled = True Else Menu_Arc_Abbonamenti.Enabled = False
        If InStr(var.Login_Permessi, "<ser9>", CompareMethod.Text) > 0 Then Menu_Arc_Servizi.Enabled = True Else Menu_Arc_Servizi.Enabled = False

        ' Login_Id greater than zero means someone is logged in, so the disconnect item is shown
        ' and carries that user's name.
        If var.Login_Id > 0 Then
            Menu_File_Disconnetti.Visible = True
            Menu_File_Disconnetti.Text = "Disconnetti " & var.Login_Nome
        Else
            Menu_File_Disconnetti.Visible = False
        End If
        If InStr(var.Login_Permessi, "<reg", CompareMethod.Text) > 0 Then Menu_Strumenti_Registro.Enabled = True Else Menu_Strumenti_Registro.Enabled = False
        If InStr(var.Login_Permessi, "<cas", CompareMethod.Text) > 0 Then Menu_Strumenti_Cassa.Enabled = True Else Menu_Strumenti_Cassa.Enabled = False
        If InStr(var.Login_Permessi, "<asp9>", CompareMethod.Text) > 0 Then Menu_Strumenti_Postazione.Enabled = True Else Menu_Strumenti_Postazione.Enabled = False
        ' The PIN items depend on the license string in var.Licenza_ServOnLine, not on the user's
        ' permissions.
        If InStr(var.Licenza_ServOnLine, "<modpin>", CompareMethod.Text) > 0 Then Menu_Strumenti_Pin.Enabled = True Else Menu_Strumenti_Pin.Enabled = False
        If InStr(var.Licenza_ServOnLine, "<modpin>", CompareMethod.Text) > 0 Then Menu_Strumenti_Pin_Line.Enabled = True Else Menu_Strumenti_Pin_Line.Enabled = False
        If InStr(var.Login_Permessi, "<opz9>", CompareMethod.Text) > 0 Then Menu_Strumenti_Opzioni.Enabled = True Else Menu_Strumenti_Opzioni.Enabled = False
        ' These two items appear only when their file exists in the program's startup folder,
        ' whatever the user's rights.
        If File.Exists(Application.StartupPath & "\ftp.ini") Then Menu_Strumenti_FlashStart.Visible = True Else Menu_Strumenti_FlashStart.Visible = False

        If File.Exists(Application.StartupPath & "\interbiblio.dll") Then Menu_Arc_Statistiche.Visible = True Else Menu_Arc_Statistiche.Visible = False
        ' The user with Login_Id 1 always gets the user archive, even without the "<usr9>" tag, so
        ' that account can never lose access to user management.
        If Menu_Arc_User.Enabled = False And var.Login_Id = 1 Then Menu_Arc_User.Enabled = True
        If InStr(var.Login_Permessi, "<asp10>", CompareMethod.Text) > 0 Then
            menu_gest_wifi.Visible = True
        Else
            menu_gest_wifi.Visible = False
        End If
        ' Licenza_OnOff = 1 shows the license item and hides registration; any other value shows
        ' the registration item instead.
        If var.Licenza_OnOff = 1 Then
            Menu_Help_Registra.Visible = False
            Menu_Help_Licenza.Visible = True
        Else
            Menu_Help_Registra.Visible = True
            Menu_Help_Licenza.Visible = False
        End If

        menu_gest_wifi.Visible = True
    End Sub

    ''' <summary>
    ''' FrmArcCli holds the open client archive. While it is not Nothing, a click brings that window
    ''' forward instead of opening a second one, and the same pattern is used for the options, cash
    ''' and register windows below.
    ''' </summary>
    Private Sub Btn_Clienti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Clienti.Click
        If IsNothing(FrmArcCli) Then
            FrmArcCli = New Fr_Arc_Clienti()
            FrmArcCli.FrHome = Me
            FrmArcCli.Icon = Me.Icon
            FrmArcCli.Show()
        Else
            FrmArcCli.BringToFront()
        End If
    End Sub


    Private Sub Btn_Opzioni_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Opzioni.Click
        If IsNothing(FrmOpz) Then
            FrmOpz = New Fr_Option
            FrmOpz.FrHome = Me
            FrmOpz.Icon = Me.Icon
            FrmOpz.Show()
        Else
            FrmOpz.BringToFront()
        End If

    End Sub

    Private Sub Btn_Menu_Cassa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Menu_Cassa.Click
        If IsNothing(FrmArcCas) Then
            FrmArcCas = New Fr_Arc_Cassa()
            FrmArcCas.frhome = Me
            FrmArcCas.Icon = Me.Icon
            FrmArcCas.Show()
        Else
            FrmArcCas.BringToFront()
        End If
    End Sub

    Private Sub Btn_Menu_Registro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Menu_Registro.Click
        If IsNothing(FrmArcReg) Then
            FrmArcReg = New Fr_Arc_Registro()
            FrmArcReg.frhome = Me
            FrmArcReg.Icon = Me.Icon
            FrmArcReg.Show()
        Else
            FrmArcReg.BringToFront()
        End If


    End Sub

    ''' <summary>
    ''' The kiosk client is started from the startup folder, minimized with focus, and Shell does
    ''' not wait for it to exit. If the file is missing, the click does nothing.
    ''' </summary>
    Private Sub Btn_Kiosk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Kiosk.Click
        If File.Exists(Application.StartupPath & "/velritecclient.exe") Then
            Shell(Application.StartupPath & "/velritecclient.exe", AppWinStyle.MinimizedFocus, False)
        End If

    End Sub

    Private Sub Btn_New_Cliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_New_Cliente.Click
        Form_Clienti(Me, 0)


    End Sub

    ''' <summary>
    ''' Shared so that other forms can open the client record window for a given home form; idrec is
    ''' passed to the record form, and the new-client button passes 0.
    ''' </summary>
    Public Shared Sub Form_Clienti(ByVal FrHome As Fr_Home, ByVal idrec As Integer)
        If IsNothing(FrHome.FrmRecCli) Then

            FrHome.FrmRecCli = New Fr_Rec_Clienti
            FrHome.FrmRecCli.FrHome = FrHome
            FrHome.FrmRecCli.Icon = FrHome.Icon
            FrHome.FrmRecCli.idrec = idrec
            FrHome.FrmRecCli.Show()
        Else
            ' Only one record window is kept in FrmRecCli. Answering Yes closes the existing one
            ' and builds a fresh window with the new idrec, while No leaves the current window as
            ' it is.
            If MessageBox.Show("Il Form per la creazione di un nuovo cliente è già attiva, volete cancellarla per creare un nuovo cliente?", "Creazione Nuovo Cliente", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                FrHome.FrmRecCli.Close()
                FrHome.FrmRecCli = Nothing
                FrHome.FrmRecCli = New Fr_Rec_Clienti
                FrHome.FrmRecCli.FrHome = FrHome
                FrHome.FrmRecCli.Icon = FrHome.Icon
                FrHome.FrmRecCli.idrec = idrec
                FrHome.FrmRecCli.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Unlike the other windows, prepaid-card forms are not tracked in a field, so each click opens
    ''' another one.
    ''' </summary>
    Private Sub Btn_New_Prepagata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_New_Prepagata.Click
        Dim FrRecPre As New Fr_Rec_Prepagate
        FrRecPre.FrHome = Me
        FrRecPre.Icon = Me.Icon
        FrRecPre.Show()

    End Sub

    ''' <summary>
    ''' The dialog is modal, so the service strip below is built only after it closes, and only when
    ''' it reports a change through mody.
    ''' </summary>
    Private Sub Btn_New_Servizio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_New_Servizio.Click
        Dim frrec As New Fr_Rec_Telefonia
        frrec.frhome = Me
        frrec.ShowDialog()

        Dim UcSer As uc_servizio
        If frrec.mody = True Then
            UcSer = New uc_servizio
            ' The client id comes from the Tag of the first selected result, so the dialog must
            ' have a selection whenever mody is True.
            UcSer.Cliente_Id = CInt(frrec.Li_Result.SelectedItems(0).Tag)
            UcSer.FrHome = Me
            UcSer.Sessione_RecId = 0
            UcSer.Sessione_Inizio = Now
            UcSer.Sessione_Fine = CStr(Now)
            ' List positions map to service types: 0 and 4 both become Altro, 1 Fonia, 2 Wifi and
            ' 3 PostoAssegnato. Any other index leaves the strip's default type.
            Select Case frrec.Li_Servizio.SelectedIndex
                Case 0
                    UcSer.Sessione_Servizio = uc_servizio.TipoServizio_Enum.Altro
                Case 1
                    UcSer.Sessione_Servizio = uc_servizio.TipoServizio_Enum.Fonia
                Case 2
                    UcSer.Sessione_Servizio = uc_servizio.TipoServizio_Enum.Wifi
                Case 3
                    UcSer.Sessione_Servizio = uc_servizio.TipoServizio_Enum.PostoAssegnato
                Case 4
                    UcSer.Sessione_Servizio = uc_servizio.TipoServizio_Enum.Altro
            End Select
            UcSer.Sessione_Luogo = frrec.T_Dove.Text.Trim
            ' The strip must be in Pan_Servizi before Aggiorna_Servizi runs, because that method
            ' places every child of the panel and shows or hides the panel by count.
            Pan_Servizi.Controls.Add(UcSer)
            UcSer.Aggiorna_pagina()
            Aggiorna_Servizi()


        End If

    End Sub



    ''' <summary>
    ''' Draws the receipt for the movement chosen by mov_id and mov_tipo. Both fields are cleared at
    ''' the end, so each print needs them set again.
    ''' </summary>
    Private Sub Print_Ricevuta_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles Print_Ricevuta.PrintPage
        Const Pagina_Ritratto As Boolean = False
        Dim Pagina_Paesaggio As Boolean = True
        Pagina_Millimetri(e.Graphics)

        Dim MyPen As New Pen(Color.Black, 0.1)
        Dim MyHPen As New Pen(Color.Black, 0.3)
        Dim MyBrush As New SolidBrush(Color.FromArgb(220, 220, 220))
        Dim Font1I As Font = Font_Millimetri("Verdana", 10, FontStyle.Bold)
        Dim Font1N As Font = Font_Millimetri("Verdana", 10, FontStyle.Regular)
        Dim Font2I As Font = Font_Millimetri("Verdana", 8, FontStyle.Bold)
        Dim Font2N As Font = Font_Millimetri("Verdana", 8, FontStyle.Regular)

        Dim Orientamento As Boolean = e.PageSettings.Landscape

        ' Only portrait pages get content: Pagina_Ritratto is False, so the receipt is drawn when
        ' the page's Landscape setting is False.
        If Orientamento = Pagina_Ritratto Then  ' *** in pagina ritratto
            Dim Rec As New db_mov
            Dim extra As Integer

            Rec.Id = mov_id
            ' "l" loads the movement from the main database connection and "s" from the archive
            ' connection. Any other type leaves Rec with only its Id set.
            Select Case LCase(mov_tipo)
                Case "l"
                    Rec.Rec_Find(var.Db_Conn, Nothing)
                Case "s"
                    Rec.Rec_Find(var.Db_Arc_Conn, Nothing)
            End Select
            Select Case LCase(Rec.TipoMov)
                Case "nav"
                    e.Graphics.DrawString("RIC. NAVIGAZIONE", Font1I, Brushes.Black, 1, 1)
                Case "ver"
                    e.Graphics.DrawString("RIC. VERSAMENTO", Font1I, Brushes.Black, 1, 1)
                Case "pre"
                    e.Graphics.DrawString("RIC. PRELIEVO", Font1I, Brushes.Black, 1, 1)
                Case "sc_init"
                    e.Graphics.DrawString("RIC. CAPARRA SMARTCARD", Font1I, Brushes.Black, 1, 1)
                Case "ven_pre"
                    e.Graphics.DrawString("RIC. VENDITA PREPAGATE", Font1I, Brushes.Black, 1, 1)
                Case "bonus"
                    e.Graphics.DrawString("RIC. BONUS", Font1I, Brushes.Black, 1, 1)
                Case "phone"
                    e.Graphics.DrawString("RIC. TELEFONIA", Font1I, Brushes.Black, 1, 1)

            End Select

            e.Graphics.DrawString(StPan_Licenza.Text, Font2N, Brushes.Black, 1, 6)
            e.Graphics.DrawString(Format(Now, "dd MMMM yyyy HH:mm:ss"), Font2N, Brushes.Black, 1, 10)
            e.Graphics.DrawString("Cliente:", Font2N, Brushes.Black, 1, 15)
            e.Graphics.DrawString("Ora Inizio:", Font2N, Brushes.Black, 1, 19)
            e.Graphics.DrawString("Ora Fine:", Font2N, Brushes.Black, 1, 23)
            e.Graphics.DrawString("Durata:", Font2N, Brushes.Black, 1, 27)
            e.Graphics.DrawString("Importo:", Font2N, Brushes.Black, 1, 31)
            e.Graphics.DrawString("Extra:", Font2N, Brushes.Black, 1, 35)
            e.Graphics.DrawString("Totale:", Font2I, Brushes.Black, 1, 39)


            e.Graphics.DrawString(Rec.Login_Txt, Font2N, Brushes.Black, 20, 15)
            e.Graphics.DrawString(Trasforma_DataOre(Rec.DataOraInizio, "/", ":"), Font2N, Brushes.Black, 20, 19)
            e.Graphics.DrawString(Trasforma_DataOre(Rec.DataOraFine, "/", ":"), Font2N, Brushes.Black, 20, 23)
            e.Graphics.DrawString(Trasforma_Durata(Rec.Durata), Font2N, Brushes.Black, 20, 27)
            extra = Trasforma_Extra(Rec.Extra)

            ' Amounts are held in hundredths. With Valore 550 and extra 150, the lines read
            ' Importo 4.00, Extra 1.50 and Totale 5.50, so Importo is the total minus the extra.
            e.Graphics.DrawString(Trim(opz.Server_Valuta & " " & FormatNumber((Rec.Valore - extra) / 100, 2)), Font2N, Brushes.Black, 20, 31)
            e.Graphics.DrawString(Trim(opz.Server_Valuta & " " & FormatNumber(extra / 100, 2)), Font2N, Brushes.Black, 20, 35)
            e.Graphics.DrawString(Trim(opz.Server_Valuta & " " & FormatNumber(Rec.Valore / 100, 2)), Font2I, Brushes.Black, 20, 39)

            e.Graphics.DrawLine(MyHPen, 0, 45, 60, 45)

        ElseIf Orientamento = Pagina_Paesaggio Then  ' *** in pagina paesaggio

        End If

        e.HasMorePages = False
        ' Clearing the selection after each page means a later print without a new mov_id and
        ' mov_tipo finds no movement to load.
        mov_id = 0
        mov_tipo = ""


    End Sub

    ''' <summary>
    ''' First drops every strip whose kiuso flag is set, then stacks the remaining ones and hides
    ''' the panel when it is empty.
    ''' </summary>
    Public Sub Aggiorna_Servizi()
        Dim c As Integer
        ' Removal runs from the last index down, so removing a control does not shift the indices
        ' still to be visited.
        For c = Pan_Servizi.Controls.Count - 1 To 0 Step -1
            UcSerPop = Pan_Servizi.Controls.Item(c)
            If UcSerPop.kiuso = True Then Pan_Servizi.Controls.RemoveAt(c)
        Next

        Dim pt As Drawing.Point
        For c = 0 To Pan_Servizi.Controls.Count - 1
            Dim uc As Control = Pan_Servizi.Controls.Item(c)
            ' Strips are placed 90 units apart starting at 5. The strip at index 2, for example,
            ' lands at y = 5 + 2 × 90 = 185.
            pt = New Drawing.Point(5, 5 + (c * 90))
            uc.Location = pt
        Next
        If Pan_Servizi.Controls.Count > 0 Then
            Pan_Servizi.Visible = True
        Else
            Pan_Servizi.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Runs for every station on each tick. It compares the station's opening and closing hour and
    ''' minute with the current time, so any action tied to a time repeats on every tick within that
    ''' matching minute.
    ''' </summary>
    Private Sub Timer_Ping_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Ping.Tick
        Dim contaQuale As Integer
        Dim contaSpegni, contaSpegniMin, contaAccendi, contaAccendiMin As Boolean

        For contaQuale = 0 To var.ArrPos.Count - 1
            contaAccendi = False
            contaSpegni = False
            contaAccendiMin = False
            contaSpegniMin = False

            If DirectCast(var.ArrPos.Item(contaQuale), inav_postazione).Postazione_ora_apertura = Now.Hour Then contaAccendi = True
            If DirectCast(var.ArrPos.Item(contaQuale), inav_postazione).Postazione_min_apertura = Now.Minute Then contaAccendiMin = True
            If DirectCast(var.ArrPos.Item(contaQuale), inav_postazione).Postazione_ora_chiusura = Now.Hour Then contaSpegni = True
            If DirectCast(var.ArrPos.Item(contaQuale), inav_postazione).Postazione_min_chiusura = Now.Minute Then contaSpegniMin = True

            ' At closing time, command 352 goes to any station that is neither closing nor
            ' disconnected, or whose state is below 1.
            If contaSpegni And contaSpegniMin = True Then
                If (DirectCast(var.ArrPos.Item(contaQuale), inav_postazione).Stato_Connessione <> inav_postazione.StatoConn_Enum.Chiusura AndAlso _
                DirectCast(var.ArrPos.Item(contaQuale), inav_postazione).Stato_Connessione <> inav_postazione.StatoConn_Enum.Disconnesso) Or _
                DirectCast(var.ArrPos.Item(contaQuale), inav_postazione).Stato_Connessione < 1 Then _
                DirectCast(var.ArrPos.Item(contaQuale), inav_postazione).Invia_Dati(352, "")
            End If

            ' qui aggiorno le icone delle postazioni allacciate (quelle che possono ricevere comandi dal server).
            ' se la postazione è offline non ha canale CMD, quindi non mando nessun comando.  
            ' se non c'è il canale CMD vuol dire che il socket è disconnesso

            If contaAccendi And contaAccendiMin = True Then
                ' At opening time, a wake-on-LAN packet is sent to the station's MAC address
                ' through the shared wol object.
                wol.macAddress = DirectCast(var.ArrPos.Item(contaQuale), inav_postazione).Postazione_MacAdd
                wol.wakeIt()
            End If

            ' Regular polling is skipped during a station's closing minute, so the polling below
            ' never overlaps the closing command.
            If Not contaSpegni Or Not contaSpegniMin Then

                ' A browsing station whose name label is empty gets an extra pong check here,
                ' before the general one after the state switch.
                If DirectCast(var.ArrPos.Item(contaQuale), inav_postazione).Stato_Connessione = inav_postazione.StatoConn_Enum.Navigazione Then
                    If DirectCast(var.ArrPos.Item(contaQuale), inav_postazione).UcSch.L_Nome.Text = "" Then
                        DirectCast(var.ArrPos.Item(contaQuale), inav_postazione).Controlla_Pong()
                    End If
                End If

                Select Case DirectCast(var.ArrPos.Item(contaQuale), inav_postazione).Stato_Connessione
                    Case inav_postazione.StatoConn_Enum.NonRisponde, inav_postazione.StatoConn_Enum.Connesso, _
                    inav_postazione.StatoConn_Enum.Navigazione, inav_postazione.StatoConn_Enum.Manutenzione, _
                    inav_postazione.StatoConn_Enum.Errore

                        ' Stations in these states receive command 20, and time_rebbot2 records
                        ' the last moment any station was in one of these states.
                        DirectCast(var.ArrPos.Item(contaQuale), inav_postazione).Invia_Dati(20, "")
                        time_rebbot2 = Now()
                    Case Else
                        ' When time_rebbot1 is positive, it is a limit in minutes. For example,
                        ' with time_rebbot1 = 30 and the last reachable station seen at 10:00, a
                        ' tick at 10:31 gives 31 > 30, so the timer stops and the machine reboots.
                        ' A value of 0 or less turns this off.
                        If time_rebbot1 > 0 Then
                            If 0 + DateDiff(DateInterval.Minute, time_rebbot2, Now()) > (0 + time_rebbot1) Then
                                Timer_Ping.Enabled = False
                                WindowsController.ExitWindows(RestartOptions.Reboot, True)
                                Exit Sub
                            End If
                        End If
                End Select

                DirectCast(var.ArrPos.Item(contaQuale), inav_postazione).Controlla_Pong()

                ' Sessions are saved on each tick that falls in seconds 0–4 of a minute, so a
                ' short timer interval can save more than once in that window.
                Select Case Now.Second
                    Case 0, 1, 2, 3, 4
                        DirectCast(var.ArrPos.Item(contaQuale), inav_postazione).Salva_Sessione_Postazione()
                End Select

            End If


        Next


    End Sub

    ''' <summary>
    ''' Login_NextScatto is compared as a string with the current time in yyyyMMddHHmmss form.
    ''' Because both are fixed-width with the largest unit first, string order matches time order.
    ''' </summary>
    Private Sub Timer_Scatto_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Scatto.Tick

        Dim pippo As String
        Dim topolino As String = Format(Now, "yyyyMMddHHmmss")
        pippo = ""

        Dim contaQuale As Integer
        For contaQuale = 0 To var.ArrPos.Count - 1

            pippo = DirectCast(var.ArrPos.Item(contaQuale), inav_postazione).Login_NextScatto

            ' An empty Login_NextScatto means the station has no pending charge step and is
            ' skipped. Otherwise Tick runs once the step is due or overdue, and Secondi_Scatto
            ' runs while it is still ahead.
            If pippo > "" Then
                If pippo <= topolino Then
                    DirectCast(var.ArrPos.Item(contaQuale), inav_postazione).Tick()
                Else
                    DirectCast(var.ArrPos.Item(contaQuale), inav_postazione).Secondi_Scatto()

                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' The file picker opens in the startup folder, and an existing chosen file is passed with this
    ''' form to v1_2_7. Cancelling does nothing.
    ''' </summary>
    Private Sub Menu_Importa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Importa.Click
        OpenFileDialog1.InitialDirectory = Application.StartupPath
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If File.Exists(OpenFileDialog1.FileName) Then

                v1_2_7(Me, OpenFileDialog1.FileName)
                Exit Sub


            End If
        End If


        Exit Sub

    End Sub

    ''' <summary>
    ''' Finds the station that sent the print job, bills it and logs the job. The cost is prezzocad
    ''' × pages printed × copies, in hundredths: 10 per page, 3 pages and 2 copies give 60, logged
    ''' as 0.60.
    ''' </summary>
    Public Sub Fattura_Stampe2(ByVal nomeprint As String, ByVal prezzocad As Integer, ByVal job As PrinterQueueWatch.PrintJob, ByVal id As Integer)
        Dim conta As Integer
        Dim pos As inav_postazione = Nothing
        For conta = 0 To var.ArrPos.Count - 1
            pos = DirectCast(var.ArrPos.Item(conta), inav_postazione)
            ' The job's machine name is matched, lowercased, against the station's IP or OS
            ' computer name, with or without a leading "\\".
            Select Case LCase(job.MachineName)
                Case "\\" & pos.Postazione_Ip
                    Exit For
                Case pos.Postazione_Ip
                    Exit For
                Case "\\" & LCase(pos.Postazione_NomePcOs)
                    Exit For
                Case LCase(pos.Postazione_NomePcOs)
                    Exit For
            End Select
            ' pos is reset at the end of each pass that did not match, because Exit For skips this
            ' line. After the loop, pos is therefore either the matched station or Nothing.
            pos = Nothing
        Next

        If Not IsNothing(pos) Then
            ' Command 511 tells the matched station the cost in hundredths as text.
            pos.Invia_Dati(511, CStr(prezzocad * job.PagesPrinted * job.Copies))
            registro_stampa_add("0", nomeprint, job.MachineName, pos.Cliente_Cognome & " " & pos.Cliente_Nome, _
                          FormatNumber(((prezzocad * job.PagesPrinted * job.Copies) / 100), 2), _
                          CStr(job.PagesPrinted * job.Copies))
        Else
            ' A job from an unknown machine is still logged, with an empty client name, but is
            ' charged to no one.
            registro_stampa_add("0", nomeprint, job.MachineName, "", _
                          CStr(CDbl(FormatNumber((prezzocad * job.PagesPrinted * job.Copies))) / 100), _
                          CStr(job.PagesPrinted * job.Copies))
        End If
        If Not IsNothing(pos) Then
            pos.Login_ExtraTxt = ""
            ' The cost is added to the station's running extra total, which is kept in hundredths,
            ' and the extra description is cleared.
            pos.Login_ExtraVal += 0 + (prezzocad * job.PagesPrinted * job.Copies)
        End If

        rimuovi_stampa = True

        Exit Sub

    End Sub

    Public Sub Fattura_Stampe1(ByVal nomeprint As String, ByVal prezzocad As Integer, ByVal job As PrinterQueueWatch.PrintJob)

    End Sub

    Public Sub Fattura_Stampe3(ByVal nomeprint As String, ByVal prezzocad As Integer, ByVal numeroPagine As Integer, ByVal numeroCopie As Integer)
    End Sub

    ''' <summary>
    ''' Prints the page report straight to the named printer in portrait, without showing the
    ''' dialog. report_cliente, report_numeropagine and report_ora must be set first.
    ''' </summary>
    Public Sub Stampa_report(ByVal stampante As String)

        PrintDialog1.Document = Print_Pagina_Report
        PrintDialog1.Document.DefaultPageSettings.Landscape = False
        PrintDialog1.AllowPrintToFile = False
        PrintDialog1.PrinterSettings.PrinterName = stampante
        PrintDialog1.Document.Print()

    End Sub

    ''' <summary>
    ''' Draws the single-page report from the report_* fields.
    ''' </summary>
    Private Sub Print_Pagina_Report_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles Print_Pagina_Report.PrintPage
        Pagina_Millimetri(e.Graphics)

        Dim MyPen As New Pen(Color.Black, 0.1)
        Dim MyHPen As New Pen(Color.Black, 0.3)
        Dim MyBrush As New SolidBrush(Color.FromArgb(220, 220, 220))
        Dim Font1I As Font = Font_Millimetri("Verdana", 20, FontStyle.Bold)
        Dim Font1N As Font = Font_Millimetri("Verdana", 20, FontStyle.Regular)
        Dim Font2I As Font = Font_Millimetri("Verdana", 18, FontStyle.Bold)
        Dim Font2N As Font = Font_Millimetri("Verdana", 18, FontStyle.Regular)

        ' *** in pagina ritratto ***
        e.Graphics.DrawString("REPORT PAGINE STAMPATE", Font1N, Brushes.Black, 15 + ((180 - e.Graphics.MeasureString("REPORT PAGINE STAMPATE", Font1I).Width) / 2), 40)

        ' Each detail line sits 15 units below the previous one, starting at 55 under the title at
        ' 40.
        e.Graphics.DrawString("Cliente: " & report_cliente, Font1N, Brushes.Black, 10, 55)
        e.Graphics.DrawString("Pagine stampate: " & report_numeropagine, Font1N, Brushes.Black, 10, 70)
        e.Graphics.DrawString("Ora: " & report_ora, Font1N, Brushes.Black, 10, 85)

        e.HasMorePages = False


    End Sub

End Class
