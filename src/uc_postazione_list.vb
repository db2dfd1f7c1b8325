''' <summary>
''' Shows one workstation as a row of labels in a list, lined up under a shared column header
''' (UcCol) and filled from the workstation object (UcPos). Colonne places the labels from the
''' header's column widths. Aggiorna_Stato colours the row and sets the status text from the
''' connection state, then calls Aggiorna_Credito to fill the time and money columns by login type.
''' Aggiorna_Info fills the machine details. When the context menu pops up, its items are enabled or
''' shown for the current state, and its handlers send commands through UcPos, open dialogs, or
''' remove the workstation from the home form's lists. UcCol and UcPos must both be set before any
''' of these run, since every method uses them without a check.
''' </summary>
Public Class uc_postazione_list

    ''' <summary>
    ''' Header control whose Columns(0) to Columns(12) widths drive Colonne, so it must hold at
    ''' least 13 columns.
    ''' </summary>
    Public UcCol As Uc_Colonne
    ''' <summary>
    ''' Workstation shown by this row; its FrHome is the home form whose settings, lists and panels
    ''' several handlers read and change.
    ''' </summary>
    Public UcPos As inav_postazione

    Private Sub uc_postazione_list_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Each label takes its column's width minus one, and the running offset Lft then grows by that
    ''' width plus one. Lft therefore equals the sum of the column widths so far, with a one-pixel
    ''' gap after each label. Example: column widths 20 and 60 give L_Icona at x=0 with width 19
    ''' (Lft becomes 20), then L_PosStato at x=20 with width 59 (Lft becomes 80).
    ''' </summary>
    Public Sub Colonne()
        Dim Lft As Integer = 0
        L_Icona.Location = New Point(Lft, 1) : L_Icona.Size = New Size(UcCol.Columns(0).Width - 1, Me.Height - 1)
        Lft += (L_Icona.Width + 1)
        L_PosStato.Location = New Point(Lft, 1) : L_PosStato.Size = New Size(UcCol.Columns(1).Width - 1, Me.Height - 1)
        Lft += (L_PosStato.Width + 1)
        L_Postazione_Nome.Location = New Point(Lft, 1) : L_Postazione_Nome.Size = New Size(UcCol.Columns(2).Width - 1, Me.Height - 1)
        Lft += (L_Postazione_Nome.Width + 1)
        L_Postazione_Ip.Location = New Point(Lft, 1) : L_Postazione_Ip.Size = New Size(UcCol.Columns(3).Width - 1, Me.Height - 1)
        Lft += (L_Postazione_Ip.Width + 1)
        L_NomeUtente.Location = New Point(Lft, 1) : L_NomeUtente.Size = New Size(UcCol.Columns(4).Width - 1, Me.Height - 1)
        Lft += (L_NomeUtente.Width + 1)
        L_Inizio.Location = New Point(Lft, 1) : L_Inizio.Size = New Size(UcCol.Columns(5).Width - 1, Me.Height - 1)
        Lft += (L_Inizio.Width + 1)
        L_Durata.Location = New Point(Lft, 1) : L_Durata.Size = New Size(UcCol.Columns(6).Width - 1, Me.Height - 1)
        Lft += (L_Durata.Width + 1)
        L_Fine.Location = New Point(Lft, 1) : L_Fine.Size = New Size(UcCol.Columns(7).Width - 1, Me.Height - 1)
        Lft += (L_Fine.Width + 1)
        L_Introito.Location = New Point(Lft, 1) : L_Introito.Size = New Size(UcCol.Columns(8).Width - 1, Me.Height - 1)
        Lft += (L_Introito.Width + 1)
        L_Saldo.Location = New Point(Lft, 1) : L_Saldo.Size = New Size(UcCol.Columns(9).Width - 1, Me.Height - 1)
        Lft += (L_Saldo.Width + 1)
        L_Extra.Location = New Point(Lft, 1) : L_Extra.Size = New Size(UcCol.Columns(10).Width - 1, Me.Height - 1)
        Lft += (L_Extra.Width + 1)
        L_Postazione_Ver.Location = New Point(Lft, 1) : L_Postazione_Ver.Size = New Size(UcCol.Columns(11).Width - 1, Me.Height - 1)
        Lft += (L_Postazione_Ver.Width + 1)
        L_Postazione_Os.Location = New Point(Lft, 1) : L_Postazione_Os.Size = New Size(UcCol.Columns(12).Width - 1, Me.Height - 1)
        Lft += (L_Postazione_Os.Width + 1)
        ' L_End fills whatever width is left after the last column. Example: a control 500 wide
        ' with Lft at 480 gives L_End at x=480 with width 20. When the columns reach or pass the
        ' right edge, L_End is hidden rather than given a zero or negative width.
        If Me.Width - Lft > 0 Then
            L_End.Location = New Point(Lft, 1) : L_End.Size = New Size(Me.Width - Lft, Me.Height - 1)
            L_End.Visible = True
        Else
            L_End.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Each state case sets the icon background, a row background, a foreground and the status
    ''' text, and several cases clear the name column. The shared block after the Select then paints
    ''' every other label with those two colours. When both the workstation and the home form are in
    ''' kiosk mode, each case also returns a maximized or minimized FrHome to Normal, and some cases
    ''' also move it off-screen and drop it from the taskbar.
    ''' </summary>
    Public Sub Aggiorna_Stato()
        Dim ColoreSfondoSt As System.Drawing.Color
        Dim ColoreSfondo As System.Drawing.Color
        Dim ColoreForeground As System.Drawing.Color
        Dim TipoLogin As inav_postazione.TipoLoginEnum

        ' A state with no matching case leaves ColoreSfondo and ColoreForeground at their default
        ' empty Color, and these are still applied to the labels below.
        Select Case UcPos.Stato_Connessione
            Case inav_postazione.StatoConn_Enum.Disconnesso, inav_postazione.StatoConn_Enum.Disconnesso

                ' New Color is Color.Empty. A Label with an empty BackColor takes its parent's
                ' background, so a switched-off workstation blends into the list.
                L_Icona.BackColor = New Color

                ColoreSfondoSt = New Color
                ColoreSfondo = ColoreSfondoSt
                ColoreForeground = System.Drawing.SystemColors.ControlDark
                L_PosStato.Text = "Spento"
                L_NomeUtente.Text = ""

                ' VB's And does not short-circuit, so FrHome.isKiosk is read even when
                ' Postazione_IsKiosk is False; FrHome must therefore be set in every state.
                If UcPos.Postazione_IsKiosk And UcPos.FrHome.isKiosk Then
                    ' Only the Maximized and Minimized states are changed; a form that is already
                    ' Normal is left where it is.
                    Select Case UcPos.FrHome.WindowState
                        Case FormWindowState.Maximized
                            UcPos.FrHome.WindowState = FormWindowState.Normal
                        Case FormWindowState.Minimized
                            UcPos.FrHome.WindowState = FormWindowState.Normal
                        Case FormWindowState.Normal
                    End Select
                End If

            Case inav_postazione.StatoConn_Enum.NonRisponde
                L_Icona.BackColor = System.Drawing.Color.Orange
                ColoreSfondo = System.Drawing.Color.Orange
                ColoreForeground = System.Drawing.Color.Black
                L_PosStato.Text = "No Ping"
                L_NomeUtente.Text = ""

                If UcPos.Postazione_IsKiosk And UcPos.FrHome.isKiosk Then
                    Select Case UcPos.FrHome.WindowState
                        Case FormWindowState.Maximized
                            UcPos.FrHome.WindowState = FormWindowState.Normal
                        Case FormWindowState.Minimized
                            UcPos.FrHome.WindowState = FormWindowState.Normal
                        Case FormWindowState.Normal
                    End Select
                    ' ShowInTaskbar is written only when it is True, so the property is not
                    ' reassigned on every refresh.
                    If UcPos.FrHome.ShowInTaskbar Then UcPos.FrHome.ShowInTaskbar = False
                End If

            Case inav_postazione.StatoConn_Enum.InConnessione
                L_Icona.BackColor = System.Drawing.Color.LightGreen
                ColoreSfondo = System.Drawing.Color.LightGreen
                ColoreForeground = System.Drawing.Color.Black
                L_PosStato.Text = "In Connessione"
                L_NomeUtente.Text = ""

                If UcPos.Postazione_IsKiosk And UcPos.FrHome.isKiosk Then
                    Select Case UcPos.FrHome.WindowState
                        Case FormWindowState.Maximized
                            UcPos.FrHome.WindowState = FormWindowState.Normal
                        Case FormWindowState.Minimized
                            UcPos.FrHome.WindowState = FormWindowState.Normal
                        Case FormWindowState.Normal
                    End Select
                    ' Puts the home form's left edge 2000 pixels left of the screen origin, which
                    ' takes it out of the visible area without closing or hiding it.
                    UcPos.FrHome.Left = -2000
                    If UcPos.FrHome.ShowInTaskbar Then UcPos.FrHome.ShowInTaskbar = False
                End If

            Case inav_postazione.StatoConn_Enum.Connesso
                L_Icona.BackColor = System.Drawing.Color.White
                ColoreSfondo = System.Drawing.Color.White
                ColoreForeground = System.Drawing.Color.Black
                L_PosStato.Text = "Libero"
                L_NomeUtente.Text = ""

                If UcPos.Postazione_IsKiosk And UcPos.FrHome.isKiosk Then
                    Select Case UcPos.FrHome.WindowState
                        Case FormWindowState.Maximized
                            UcPos.FrHome.WindowState = FormWindowState.Normal
                        Case FormWindowState.Minimized
                            UcPos.FrHome.WindowState = FormWindowState.Normal
                        Case FormWindowState.Normal
                    End Select
                    UcPos.FrHome.Left = -2000
                    If UcPos.FrHome.ShowInTaskbar Then UcPos.FrHome.ShowInTaskbar = False
                End If

            ' Navigating is the only state that shows the customer's surname and first name, cut
            ' to 50 characters and trimmed. The name is shown in red when Login_Anagrafica_Id is
            ' 0.
            Case inav_postazione.StatoConn_Enum.Navigazione
                L_Icona.BackColor = System.Drawing.Color.Green
                ColoreSfondo = System.Drawing.Color.PaleGreen
                ColoreForeground = System.Drawing.Color.Black
                L_PosStato.Text = "Navigazione"
                'Start Code
                If UcPos.Login_Anagrafica_Id = 0 Then
                    L_NomeUtente.ForeColor = Color.Red
                Else
                    L_NomeUtente.ForeColor = Color.Black
                End If
                'End Code
                L_NomeUtente.Text = Trim(Mid(UcPos.Cliente_Cognome & " " & UcPos.Cliente_Nome, 1, 50))
                'Start Code
                TipoLogin = UcPos.Login_Tipo_login
                ' Replaces the generic "Navigazione" text with the kind of login. Any login type
                ' not listed keeps the generic text through Case Else.
                Select Case TipoLogin
                    Case inav_postazione.TipoLoginEnum.No
                        L_PosStato.Text = "Navigazione"
                    Case inav_postazione.TipoLoginEnum.SmartCard
                        L_PosStato.Text = "Smart Card"
                    Case inav_postazione.TipoLoginEnum.Password
                        L_PosStato.Text = "UserId"
                    ' All three prepaid variants share one label, so the row does not tell them
                    ' apart.
                    Case inav_postazione.TipoLoginEnum.PrepagataOld, inav_postazione.TipoLoginEnum.PrepagataNew, inav_postazione.TipoLoginEnum.PrepagataWifi
                        L_PosStato.Text = "Prepagata"
                    Case inav_postazione.TipoLoginEnum.SbloccoManualeSaldo, inav_postazione.TipoLoginEnum.SbloccoManualeScalare
                        L_PosStato.Text = "Sblocco"
                    Case Else
                        L_PosStato.Text = "Navigazione"
                End Select
                'End Code
                If UcPos.Postazione_IsKiosk And UcPos.FrHome.isKiosk Then
                    Select Case UcPos.FrHome.WindowState
                        Case FormWindowState.Maximized
                            UcPos.FrHome.WindowState = FormWindowState.Normal
                        Case FormWindowState.Minimized
                            UcPos.FrHome.WindowState = FormWindowState.Normal
                        Case FormWindowState.Normal
                    End Select
                    UcPos.FrHome.Left = -2000
                    If UcPos.FrHome.ShowInTaskbar Then UcPos.FrHome.ShowInTaskbar = False
                End If

            Case inav_postazione.StatoConn_Enum.Manutenzione
                L_Icona.BackColor = Color.Orange
                ColoreSfondo = System.Drawing.Color.White
                ColoreForeground = System.Drawing.Color.Red
                L_PosStato.Text = "Manutenzione"
                L_NomeUtente.Text = ""

                If UcPos.Postazione_IsKiosk And UcPos.FrHome.isKiosk Then
                    Select Case UcPos.FrHome.WindowState
                        Case FormWindowState.Maximized
                            UcPos.FrHome.WindowState = FormWindowState.Normal
                        Case FormWindowState.Minimized
                            UcPos.FrHome.WindowState = FormWindowState.Normal
                        Case FormWindowState.Normal
                    End Select
                End If

            Case inav_postazione.StatoConn_Enum.Riavvia
                L_Icona.BackColor = System.Drawing.Color.Red
                ColoreSfondo = System.Drawing.Color.White
                ColoreForeground = System.Drawing.Color.Red
                L_NomeUtente.Text = ""
                L_PosStato.Text = "Riavvio"

                If UcPos.Postazione_IsKiosk And UcPos.FrHome.isKiosk Then
                    Select Case UcPos.FrHome.WindowState
                        Case FormWindowState.Maximized
                            UcPos.FrHome.WindowState = FormWindowState.Normal
                        Case FormWindowState.Minimized
                            UcPos.FrHome.WindowState = FormWindowState.Normal
                        Case FormWindowState.Normal
                    End Select
                End If

            Case inav_postazione.StatoConn_Enum.Chiusura
                L_Icona.BackColor = System.Drawing.Color.Red
                ColoreSfondo = System.Drawing.Color.White
                ColoreForeground = System.Drawing.Color.Red
                L_NomeUtente.Text = ""
                L_PosStato.Text = "Chiusura"

                If UcPos.Postazione_IsKiosk And UcPos.FrHome.isKiosk Then
                    Select Case UcPos.FrHome.WindowState
                        Case FormWindowState.Maximized
                            UcPos.FrHome.WindowState = FormWindowState.Normal
                        Case FormWindowState.Minimized
                            UcPos.FrHome.WindowState = FormWindowState.Normal
                        Case FormWindowState.Normal
                    End Select
                    UcPos.FrHome.Left = -2000
                    ' Unlike the other kiosk branches, this one sets ShowInTaskbar without first
                    ' checking its current value.
                    UcPos.FrHome.ShowInTaskbar = False
                End If

            Case inav_postazione.StatoConn_Enum.Rifiutato
                L_Icona.BackColor = System.Drawing.Color.Red
                ColoreSfondo = System.Drawing.Color.White
                ColoreForeground = System.Drawing.Color.Red
                ' A refused workstation shows the licence message in the name column instead of a
                ' customer.
                L_NomeUtente.Text = "LICENZE CLIENT INSUFFICIENTE"
                L_PosStato.Text = "Rifiutato"

                If UcPos.Postazione_IsKiosk And UcPos.FrHome.isKiosk Then
                    Select Case UcPos.FrHome.WindowState
                        Case FormWindowState.Maximized
                            UcPos.FrHome.WindowState = FormWindowState.Normal
                        Case FormWindowState.Minimized
                            UcPos.FrHome.WindowState = FormWindowState.Normal
                        Case FormWindowState.Normal
                    End Select
                End If
        End Select
        ' L_Icona is left out of this block because each case already gave it its own background,
        ' which can differ from the row colour (for example orange icon on a white row under
        ' Manutenzione).
        L_PosStato.BackColor = ColoreSfondo
        L_Postazione_Nome.BackColor = ColoreSfondo
        L_Postazione_Ip.BackColor = ColoreSfondo
        L_NomeUtente.BackColor = ColoreSfondo
        L_Inizio.BackColor = ColoreSfondo
        L_Durata.BackColor = ColoreSfondo
        L_Fine.BackColor = ColoreSfondo
        L_Introito.BackColor = ColoreSfondo
        L_Saldo.BackColor = ColoreSfondo
        L_Extra.BackColor = ColoreSfondo
        L_Postazione_Ver.BackColor = ColoreSfondo
        L_Postazione_Os.BackColor = ColoreSfondo
        L_End.BackColor = ColoreSfondo

        L_Icona.ForeColor = ColoreForeground
        L_PosStato.ForeColor = ColoreForeground
        L_Postazione_Nome.ForeColor = ColoreForeground
        L_Postazione_Ip.ForeColor = ColoreForeground
        L_NomeUtente.ForeColor = ColoreForeground
        L_Inizio.ForeColor = ColoreForeground
        L_Durata.ForeColor = ColoreForeground
        L_Fine.ForeColor = ColoreForeground
        L_Introito.ForeColor = ColoreForeground
        L_Saldo.ForeColor = ColoreForeground
        L_Extra.ForeColor = ColoreForeground
        ' When the client version is flagged as not up to date, the version column stays red
        ' whatever the state foreground is.
        If Not UcPos.Postazione_VerOk Then
            L_Postazione_Ver.ForeColor = Color.Red
        Else
            L_Postazione_Ver.ForeColor = ColoreForeground
        End If
        L_Postazione_Os.ForeColor = ColoreForeground
        L_End.ForeColor = ColoreForeground
        ' Runs last, so the time and money columns follow the login data whenever the state is
        ' repainted.
        Aggiorna_Credito()
    End Sub
    ''' <summary>
    ''' Fills Inizio, Durata, Fine, Introito, Saldo and Extra based on the login type. Type No
    ''' clears them all. The timed and prepaid types show the start time, the planned duration and
    ''' end, the amount spent, the balance and any extra. SbloccoManualeScalare shows "a scalare" in
    ''' place of an end time. Types not listed, such as PrepagataWifi, match no case and leave the
    ''' labels as they were.
    ''' </summary>
    Public Sub Aggiorna_Credito()
        Dim inizio As Date
        Dim fine As Date
        Dim extra As Integer
        Dim TipoLogin As inav_postazione.TipoLoginEnum

        ' A negative or zero extra value is held as 0.
        If UcPos.Login_ExtraVal > 0 Then
            extra = UcPos.Login_ExtraVal
        Else
            extra = 0
        End If

        'Start Code
        TipoLogin = UcPos.Login_Tipo_login
        Select Case TipoLogin
            Case inav_postazione.TipoLoginEnum.No
                L_Inizio.Text = ""
                L_Durata.Text = ""
                L_Fine.Text = ""
                L_Introito.Text = ""
                L_Saldo.Text = ""
                L_Extra.Text = ""
            Case inav_postazione.TipoLoginEnum.SmartCard, inav_postazione.TipoLoginEnum.Password, inav_postazione.TipoLoginEnum.PrepagataOld, inav_postazione.TipoLoginEnum.PrepagataNew, inav_postazione.TipoLoginEnum.SbloccoManualeSaldo
                ' Login_Inizio is sliced at characters 9–10, 11–12 and 13–14 to form hh:mm:ss,
                ' matching a yyyyMMddHHmmss layout. Example: "xxxxxxxx093015" becomes "09:30:15".
                ' A shorter string yields partial or empty pieces because Mid does not throw.
                If UcPos.Login_Inizio > "" Then
                    L_Inizio.Text = Mid(UcPos.Login_Inizio, 9, 2) & ":" & Mid(UcPos.Login_Inizio, 11, 2) & ":" & Mid(UcPos.Login_Inizio, 13, 2)
                Else
                    L_Inizio.Text = ""
                End If
                'fine salvo il tempo di navigazione/sessione prevista
                inizio = CDate("1/1/2000") : fine = DateAdd(DateInterval.Second, UcPos.Login_Durata, inizio)
                ' Login_Durata is taken as seconds and added to a fixed midnight so that Hour and
                ' minutes can be read off. Example: 5400 gives 01:30 and "1h 30'". Only the hour
                ' of the day is shown, so 90000 seconds (25 hours) reads "1h 00'".
                L_Durata.Text = fine.Hour.ToString & "h " & Format(fine, "mm") & "'"
                'rettifica del tempo di fine navigazione con l'eventuale tempo extra presente
                If UcPos.Login_FinePrevista > "" Then
                    ' The end time uses the same character positions as the start time.
                    L_Fine.Text = Mid(UcPos.Login_FinePrevista, 9, 2) & ":" & Mid(UcPos.Login_FinePrevista, 11, 2) & ":" & Mid(UcPos.Login_FinePrevista, 13, 2)
                Else
                    L_Fine.Text = ""
                End If
                ' Money values are held in hundredths and divided by 100 with two decimals in the
                ' current culture. Example: Cliente_Speso 1250 shows "12.50", or "12,50" under a
                ' comma culture.
                L_Introito.Text = FormatNumber(UcPos.Cliente_Speso / 100, 2)
                L_Saldo.Text = FormatNumber(UcPos.Cliente_SaldoAtt / 100, 2)
                ' The extra amount is shown only when it is positive; otherwise the column is
                ' blank rather than "0.00".
                If UcPos.Login_ExtraVal > 0 Then
                    L_Extra.Text = FormatNumber(extra / 100, 2)
                Else
                    L_Extra.Text = ""
                End If
            ' Same fields as the timed logins, but with no fixed end, since the time is drawn down
            ' from the balance.
            Case inav_postazione.TipoLoginEnum.SbloccoManualeScalare
                If UcPos.Login_Inizio > "" Then
                    L_Inizio.Text = Mid(UcPos.Login_Inizio, 9, 2) & ":" & Mid(UcPos.Login_Inizio, 11, 2) & ":" & Mid(UcPos.Login_Inizio, 13, 2)
                Else
                    L_Inizio.Text = ""
                End If
                'fine salvo il tempo di navigazione/sessione prevista
                inizio = CDate("1/1/2000") : fine = DateAdd(DateInterval.Second, UcPos.Login_Durata, inizio)
                L_Durata.Text = fine.Hour.ToString & "h " & Format(fine, "mm") & "'"
                'rettifica del tempo di fine navigazione con l'eventuale tempo extra presente
                L_Fine.Text = "a scalare"
                L_Introito.Text = FormatNumber(UcPos.Cliente_Speso / 100, 2)
                L_Saldo.Text = FormatNumber(UcPos.Cliente_SaldoAtt / 100, 2)
                If UcPos.Login_ExtraVal > 0 Then
                    L_Extra.Text = FormatNumber(extra / 100, 2)
                Else
                    L_Extra.Text = ""
                End If
        End Select
        'End Code
    End Sub
    ''' <summary>
    ''' Fills the columns that describe the machine rather than the session. An outdated client gets
    ''' a suffix on its version text and is shown in red.
    ''' </summary>
    Public Sub Aggiorna_Info()
        L_Postazione_Nome.Text = UcPos.Postazione_NomePcPers
        L_Postazione_Ip.Text = UcPos.Postazione_Ip
        If UcPos.Postazione_VerOk Then
            L_Postazione_Ver.Text = UcPos.Postazione_VerClient
            L_Postazione_Ver.ForeColor = Color.Black
        Else
            L_Postazione_Ver.Text = UcPos.Postazione_VerClient & " (ver. da aggiornare)"
            L_Postazione_Ver.ForeColor = Color.Red
        End If
        L_Postazione_Os.Text = UcPos.Postazione_Os
    End Sub

    ''' <summary>
    ''' Runs just before the menu opens and sets, for each connection state, which items are
    ''' enabled, visible or checked. Sblocca is enabled only when Connesso. Blocca is visible only
    ''' while navigating. Elimina is enabled only for Disconnesso and for the states that fall into
    ''' Case Else. Menu_Sblocca1, Menu_Sblocca2, Menu_Cassa and Menu_Avvia are not touched here.
    ''' </summary>
    Private Sub CMenu_Postazione_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMenu_Postazione.Popup
        Dim TipoLogin As inav_postazione.TipoLoginEnum

        'Start Code
        Select Case UcPos.Stato_Connessione
            Case inav_postazione.StatoConn_Enum.Disconnesso
                Menu_Sblocca.Enabled = False : Menu_Sblocca.Visible = True
                Menu_Blocca.Enabled = False : Menu_Blocca.Visible = False
                Menu_Scheda_Cliente.Enabled = False : Menu_Scheda_Cliente.Visible = True
                Menu_Scheda_Ricarica.Enabled = False : Menu_Scheda_Ricarica.Visible = True
                Menu_Manutenzione.Enabled = False : Menu_Manutenzione.Checked = False
                Menu_Processi.Enabled = False
                Menu_Messaggio.Enabled = False
                Menu_Chiudi.Enabled = False
                Menu_Reboot.Enabled = False
                Menu_Arresta.Enabled = False : Menu_Aggiorna.Enabled = False : Menu_Elimina.Enabled = True
                Menu_Scheda_Cliente_Esteso.Enabled = False
            Case inav_postazione.StatoConn_Enum.Riavvia
                Menu_Sblocca.Enabled = False : Menu_Sblocca.Visible = True
                Menu_Blocca.Enabled = False : Menu_Blocca.Visible = False
                Menu_Scheda_Cliente.Enabled = False : Menu_Scheda_Cliente.Visible = True
                Menu_Scheda_Ricarica.Enabled = False : Menu_Scheda_Ricarica.Visible = True
                Menu_Manutenzione.Enabled = False : Menu_Manutenzione.Checked = False
                Menu_Processi.Enabled = False
                Menu_Messaggio.Enabled = False
                Menu_Chiudi.Enabled = False
                Menu_Reboot.Enabled = False
                Menu_Arresta.Enabled = False : Menu_Aggiorna.Enabled = False : Menu_Elimina.Enabled = False
                Menu_Scheda_Cliente_Esteso.Enabled = False
            Case inav_postazione.StatoConn_Enum.Connesso
                Menu_Sblocca.Enabled = True : Menu_Sblocca.Visible = True
                Menu_Blocca.Enabled = False : Menu_Blocca.Visible = False
                Menu_Scheda_Cliente.Enabled = False : Menu_Scheda_Cliente.Visible = True
                Menu_Scheda_Ricarica.Enabled = False : Menu_Scheda_Ricarica.Visible = True
                Menu_Manutenzione.Enabled = True : Menu_Manutenzione.Checked = False
                Menu_Processi.Enabled = True
                Menu_Messaggio.Enabled = False
                Menu_Chiudi.Enabled = True
                Menu_Reboot.Enabled = True
                Menu_Arresta.Enabled = True : Menu_Aggiorna.Enabled = True : Menu_Elimina.Enabled = False
                Menu_Scheda_Cliente_Esteso.Enabled = False
            Case inav_postazione.StatoConn_Enum.Navigazione
                Menu_Sblocca.Enabled = False : Menu_Sblocca.Visible = False
                Menu_Blocca.Enabled = True : Menu_Blocca.Visible = True
                ' While navigating, Scheda_Cliente stays hidden unless the login type below makes
                ' it visible again.
                Menu_Scheda_Cliente.Enabled = True : Menu_Scheda_Cliente.Visible = False
                Menu_Scheda_Ricarica.Visible = True : Menu_Scheda_Ricarica.Enabled = False
                'Start Code
                TipoLogin = UcPos.Login_Tipo_login
                Select Case TipoLogin
                    Case inav_postazione.TipoLoginEnum.SmartCard, inav_postazione.TipoLoginEnum.Password, inav_postazione.TipoLoginEnum.SbloccoManualeSaldo
                        ' Recharge is allowed only when the login's branch matches the licensed
                        ' branch, or when the licensed branch is 0, which lets every login
                        ' through.
                        If UcPos.Login_Filiale_Id = UcPos.FrHome.var.Licenza_Filiale Or UcPos.FrHome.var.Licenza_Filiale = 0 Then
                            Menu_Scheda_Ricarica.Enabled = True
                        End If
                        Menu_Scheda_Cliente.Visible = True
                End Select
                'End Code
                Menu_Manutenzione.Enabled = False : Menu_Manutenzione.Checked = False
                Menu_Processi.Enabled = True
                Menu_Messaggio.Enabled = True
                Menu_Chiudi.Enabled = False
                Menu_Reboot.Enabled = False
                Menu_Arresta.Enabled = False : Menu_Aggiorna.Enabled = False : Menu_Elimina.Enabled = False
                ' The extended customer card is enabled only in this state.
                Menu_Scheda_Cliente_Esteso.Enabled = True
            Case inav_postazione.StatoConn_Enum.Manutenzione
                Menu_Sblocca.Enabled = False : Menu_Sblocca.Visible = True
                Menu_Blocca.Enabled = False : Menu_Blocca.Visible = False
                Menu_Scheda_Cliente.Enabled = False : Menu_Scheda_Cliente.Visible = True
                Menu_Scheda_Ricarica.Enabled = False : Menu_Scheda_Ricarica.Visible = True
                Menu_Manutenzione.Enabled = True : Menu_Manutenzione.Checked = True
                Menu_Processi.Enabled = True
                Menu_Messaggio.Enabled = True
                Menu_Chiudi.Enabled = True
                Menu_Reboot.Enabled = True
                Menu_Arresta.Enabled = True : Menu_Aggiorna.Enabled = False : Menu_Elimina.Enabled = False
                Menu_Scheda_Cliente_Esteso.Enabled = False
            ' Covers NonRisponde, InConnessione, Chiusura, Rifiutato and any other state: every
            ' action is disabled except removing the workstation.
            Case Else : Menu_Sblocca.Enabled = False : Menu_Sblocca.Visible = True
                Menu_Blocca.Enabled = False : Menu_Blocca.Visible = False
                Menu_Scheda_Cliente.Enabled = False : Menu_Scheda_Cliente.Visible = True
                Menu_Scheda_Ricarica.Enabled = False : Menu_Scheda_Ricarica.Visible = True
                Menu_Manutenzione.Enabled = False : Menu_Manutenzione.Checked = False
                Menu_Processi.Enabled = False
                Menu_Messaggio.Enabled = False
                Menu_Chiudi.Enabled = False
                Menu_Reboot.Enabled = False
                Menu_Arresta.Enabled = False : Menu_Aggiorna.Enabled = False : Menu_Elimina.Enabled = True
                Menu_Scheda_Cliente_Esteso.Enabled = False
        End Select
    End Sub
    ''' <summary>
    ''' The state is checked again at click time, so the lock command goes out only while a session
    ''' is navigating.
    ''' </summary>
    Private Sub Menu_Blocca_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Blocca.Click
        If UcPos.Stato_Connessione = inav_postazione.StatoConn_Enum.Navigazione Then
            '1/10/07
            UcPos.Invia_Dati(inav_comunicazione.IcpCommType.icpBlocca, "")
        End If
    End Sub
    ''' <summary>
    ''' Applies the same state check and branch rule as the popup before opening the customer form
    ''' for the logged-in customer.
    ''' </summary>
    Private Sub Menu_Scheda_Cliente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Scheda_Cliente.Click
        If UcPos.Stato_Connessione <> inav_postazione.StatoConn_Enum.Navigazione Then Exit Sub
        If UcPos.Login_Filiale_Id <> UcPos.FrHome.var.Licenza_Filiale And UcPos.FrHome.var.Licenza_Filiale <> 0 Then Exit Sub
        '18/11/08.
        Fr_Home.Form_Clienti(UcPos.FrHome, UcPos.Login_Anagrafica_Id)
    End Sub
    ''' <summary>
    ''' Opens the recharge dialog modally for the logged-in customer when the login's chain matches
    ''' the licensed chain or the licensed chain is 0. When the dialog reports a change, the entered
    ''' amount is added to the cached balance and the session end is recalculated.
    ''' </summary>
    Private Sub Menu_Scheda_Ricarica_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Scheda_Ricarica.Click
        If UcPos.Stato_Connessione = inav_postazione.StatoConn_Enum.Navigazione Then
            If UcPos.Login_Catena_Id = UcPos.FrHome.var.Licenza_Catena Or UcPos.FrHome.var.Licenza_Catena = 0 Then
                Dim vers As New Fr_Rec_Versa
                vers.FrHome = UcPos.FrHome

                vers.idrec = 0 : vers.idCat = UcPos.Login_Catena_Id : vers.idFil = UcPos.Login_Filiale_Id : vers.idAna = UcPos.Login_Anagrafica_Id
                vers.ShowDialog()
                If vers.agg Then
                    ' T_Valuta1 is scaled by 100 into hundredths, while T_Valuta2 is added as it
                    ' is. Example: "10" and "50" give 1000 plus 50, which is 1050; "-10" and "50"
                    ' give -1000 minus 50, which is -1050. CDbl parses with the current culture's
                    ' decimal separator.
                    Dim imp As Integer = CInt(0.0 + (CDbl(vers.T_Valuta1.Text) * 100))
                    '1/10/07
                    If imp < 0 Or InStr(vers.T_Valuta1.Text.Trim, "-", CompareMethod.Text) > 0 Then
                        imp = CInt(imp - (0.0 + CDbl(vers.T_Valuta2.Text)))
                    Else
                        imp = CInt(imp + (0.0 + CDbl(vers.T_Valuta2.Text)))
                    End If
                    ' Only the balance held on UcPos changes here. Calcolo_Fine must follow so
                    ' that the planned end reflects the new balance.
                    UcPos.Cliente_SaldoAtt += imp
                    UcPos.Calcolo_Fine()
                End If
                vers = Nothing
            End If
        End If
    End Sub
    Private Sub Menu_Sblocca_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Sblocca.Click
    End Sub
    ''' <summary>
    ''' Opens the unlock dialog modally, and only for a connected workstation with no session.
    ''' </summary>
    Private Sub Menu_Sblocca1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Sblocca1.Click
        Select Case UcPos.Stato_Connessione
            Case inav_postazione.StatoConn_Enum.Connesso
                Dim sblocco As New Fr_Sblocca
                sblocco.UcPos = UcPos
                sblocco.FrHome = UcPos.FrHome
                sblocco.ShowDialog()
        End Select
    End Sub
    Private Sub Menu_Sblocca2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Sblocca2.Click
        Select Case UcPos.Stato_Connessione
            Case inav_postazione.StatoConn_Enum.Connesso
                ' Only from the connected state; starts the debit login directly, with no dialog.
                UcPos.login_Cliente_A_Debito(0, False, 0)
        End Select
    End Sub
    ''' <summary>
    ''' The user's permission string must contain the "&lt;asp9&gt;" tag, matched without regard to
    ''' case. Otherwise a warning is shown and nothing is sent.
    ''' </summary>
    Private Sub Menu_Manutenzione_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Manutenzione.Click
        'taccuino 12/9/08
        If InStr(UcPos.FrHome.var.Login_Permessi, "<asp9>", CompareMethod.Text) > 0 Then
            ' Toggles maintenance: a connected workstation is switched on and one in maintenance
            ' is switched off. Any other state does nothing.
            Select Case UcPos.Stato_Connessione
                Case inav_postazione.StatoConn_Enum.Connesso
                    '1/10/07
                    UcPos.Invia_Dati(inav_comunicazione.IcpCommType.icpManut_On, "")
                Case inav_postazione.StatoConn_Enum.Manutenzione
                    '1/10/07
                    UcPos.Invia_Dati(inav_comunicazione.IcpCommType.icpManut_Off, "")
            End Select
        Else
            MsgBox("Non sei abilitato per questa operazione", vbExclamation)
        End If
    End Sub
    Private Sub Menu_Processi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Processi.Click
        Select Case UcPos.Stato_Connessione
            ' The process list can be requested in any state where the client is running and
            ' reachable: connected, navigating or in maintenance.
            Case inav_postazione.StatoConn_Enum.Connesso, inav_postazione.StatoConn_Enum.Navigazione, inav_postazione.StatoConn_Enum.Manutenzione
                '1/10/07
                UcPos.Invia_Dati(inav_comunicazione.IcpCommType.icpProcessLstReq, "")
        End Select
    End Sub
    ''' <summary>
    ''' No state check is made here; the popup's enabled flags are the only gate. The message form
    ''' opens modeless and is addressed by IP.
    ''' </summary>
    Private Sub Menu_Messaggio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Messaggio.Click
        Dim mess As New Fr_Messaggio
        mess.FrHome = UcPos.FrHome
        mess.IpPos = UcPos.Postazione_Ip
        mess.Show()
    End Sub
    ''' <summary>
    ''' Close, reboot and shutdown are each sent only from the connected state, with no session
    ''' open.
    ''' </summary>
    Private Sub Menu_Chiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Chiudi.Click
        Select Case UcPos.Stato_Connessione
            Case inav_postazione.StatoConn_Enum.Connesso
                UcPos.Invia_Dati(inav_comunicazione.IcpCommType.icpClose, "")
        End Select
    End Sub
    Private Sub Menu_Reboot_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Reboot.Click
        Select Case UcPos.Stato_Connessione
            Case inav_postazione.StatoConn_Enum.Connesso
                UcPos.Invia_Dati(inav_comunicazione.IcpCommType.icpReboot, "")
        End Select
    End Sub
    Private Sub Menu_Arresta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Arresta.Click
        Select Case UcPos.Stato_Connessione
            Case inav_postazione.StatoConn_Enum.Connesso
                UcPos.Invia_Dati(inav_comunicazione.IcpCommType.icpShutdown, "")
        End Select
    End Sub
    ''' <summary>
    ''' Opens the cash form modeless, sharing the workstation's cash arrays. It is placed just right
    ''' of the icon column and 5 pixels lower, in screen coordinates, as worked out by
    ''' PointToScreen.
    ''' </summary>
    Private Sub Menu_Cassa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Cassa.Click
        Dim arc_cassa As Fr_Arc_PosCassa
        Dim Pos_scrn As Point

        arc_cassa = New Fr_Arc_PosCassa
        arc_cassa.UcPos = UcPos
        arc_cassa.Arr_Cassa = UcPos.Arr_Cassa
        arc_cassa.Arr_CassaDb = UcPos.Arr_CassaDb

        Pos_scrn = Me.PointToScreen(L_Icona.Location)

        arc_cassa.Location = New Point(Pos_scrn.X + L_Icona.Width, Pos_scrn.Y + 5)
        arc_cassa.Show()
    End Sub
    ''' <summary>
    ''' Reads the client executable embedded in this assembly and pushes its bytes to the connected
    ''' workstation as an update. GetManifestResourceStream returns Nothing when no resource has
    ''' that name, so the read would then throw.
    ''' </summary>
    Private Sub Menu_Aggiorna_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Aggiorna.Click
        Select Case UcPos.Stato_Connessione
            Case inav_postazione.StatoConn_Enum.Connesso
                Dim nome As String = System.Reflection.Assembly.GetExecutingAssembly.GetName.Name.ToString
                ' The client executable must be embedded as a manifest resource named "<assembly
                ' name>.VelriTecClient.exe".
                Dim stream As System.IO.Stream = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(nome & ".VelriTecClient.exe")
                ' The upper bound is Length - 1, so the array holds exactly Length bytes.
                Dim bytedata(CInt(stream.Length) - 1) As Byte
                stream.Read(bytedata, 0, CInt(stream.Length))
                '1/10/07
                UcPos.Invia_Byte(inav_comunicazione.IcpCommType.icpUpdate, bytedata)
        End Select
    End Sub
    ''' <summary>
    ''' After confirmation, deletes the database record and then finds this workstation in ArrPos by
    ''' reference. It removes that index from ArrPos and from both panels, so the panels' controls
    ''' must be in the same order as ArrPos. Scheda_Res and Lista_Res then lay out the remaining
    ''' entries again.
    ''' </summary>
    Private Sub Menu_Elimina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Elimina.Click
        If MessageBox.Show("Siete sicuri di voler eliminare questa postazione?", "Conferma Eliminazione", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            sub_db.Rec_Delete(UcPos.FrHome.var.Db_Conn, "db_postazioni", UcPos.Postazione_IdRec, Nothing)
            'fine aggiorni l'arraypostazioni
            Dim i As Integer
            ' The loop bound is computed once at the start, so Exit For after the removal is what
            ' stops the loop from indexing past the shortened list.
            For i = 0 To UcPos.FrHome.var.ArrPos.Count - 1
                If UcPos.FrHome.var.ArrPos(i) Is UcPos Then
                    UcPos.FrHome.var.ArrPos.RemoveAt(i)
                    '27/7/07
                    UcPos.FrHome.Pan_List.Controls.RemoveAt(i) : UcPos.FrHome.Pan_Sch.Controls.RemoveAt(i)
                    '13/10/07
                    UcPos.FrHome.Scheda_Res()
                    UcPos.FrHome.Lista_Res()
                    Exit For
                End If
            Next i
        End If
    End Sub
    ''' <summary>
    ''' While navigating, and under the same chain rule as recharge, opens the extended-time dialog.
    ''' The minutes it reports are added to Abbonamento_Max.
    ''' </summary>
    Private Sub Menu_Scheda_Cliente_Esteso_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Scheda_Cliente_Esteso.Click
        If UcPos.Stato_Connessione <> inav_postazione.StatoConn_Enum.Navigazione Then Exit Sub
        If UcPos.Login_Catena_Id = UcPos.FrHome.var.Licenza_Catena Or UcPos.FrHome.var.Licenza_Catena = 0 Then
            Dim frm_tempo As New Fr_Rec_Tempo_Esteso
            frm_tempo.FrHome = UcPos.FrHome
            frm_tempo.idCat = UcPos.Login_Catena_Id : frm_tempo.idFil = UcPos.Login_Filiale_Id : frm_tempo.idAna = UcPos.Login_Anagrafica_Id
            frm_tempo.ShowDialog()
            If frm_tempo.agg Then UcPos.Abbonamento_Max += frm_tempo.minuti_add
        End If
    End Sub
    ''' <summary>
    ''' Only a disconnected workstation is started: its MAC address is handed to clsWOL, and wakeIt
    ''' is called.
    ''' </summary>
    Private Sub Menu_Avvia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Avvia.Click
        Select Case UcPos.Stato_Connessione
            Case inav_postazione.StatoConn_Enum.Disconnesso
                '25/01/09
                Dim wol As New clsWOL
                wol.macAddress = UcPos.Postazione_MacAdd
                wol.wakeIt()
        End Select
    End Sub
End Class
