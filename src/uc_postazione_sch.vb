''' <summary>
''' Shows one networked station as a card and lets the operator act on it, always through the
''' inav_postazione object held in UcPos. Aggiorna_Stato repaints colours, the title panel, the
''' login icons and the button gradients from the connection state and login type. It then calls
''' Aggiorna_Credito to fill the time and money labels and asks UcPos to run its cash check, while
''' Aggiorna_Info fills the name and one selectable info line. Each button opens a context menu
''' whose Popup handler enables items for the current state, and each item handler checks the state
''' again before sending a numeric command through UcPos or opening a dialog. UcPos must be assigned
''' before any of these run, and amounts are handled as whole hundredths that are divided by 100 for
''' display.
''' </summary>
Public Class uc_postazione_sch

    ''' <summary>
    ''' The station this card reflects and commands; every method and handler dereferences it
    ''' without a Nothing check, so it must be set before the control is refreshed or clicked.
    ''' </summary>
    Public UcPos As inav_postazione
    ''' <summary>
    ''' Within this control it is only reset to 0, by Aggiorna_Credito when no login is active; it
    ''' is Public so other code can read or set it.
    ''' </summary>
    Public Cliente_extra_stampa As Integer

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Refreshes the whole card in four independent passes over UcPos, ending with the credit
    ''' labels and the cash check, so one call is enough after any change of state or login.
    ''' </summary>
    Public Sub Aggiorna_Stato()

        ' Disconnesso, Chiusura and Riavvia grey the card; every other state shows it as active
        ' with light label backgrounds.
        Select Case UcPos.Stato_Connessione
            Case inav_postazione.StatoConn_Enum.Disconnesso, inav_postazione.StatoConn_Enum.Chiusura, inav_postazione.StatoConn_Enum.Riavvia
                Me.BackColor = SystemColors.Control
                ' A new Color is Color.Empty, which lets each label take its background from the
                ' control again instead of keeping the ControlLight colour set by the active
                ' branch.
                L_Inizio.BackColor = New System.Drawing.Color
                L_Durata.BackColor = New System.Drawing.Color
                L_Next.BackColor = New System.Drawing.Color
                L_Fine.BackColor = New System.Drawing.Color
                L_Introito.BackColor = New System.Drawing.Color
                L_Saldo.BackColor = New System.Drawing.Color
                L_Extra.BackColor = New System.Drawing.Color

            Case Else
                Me.BackColor = System.Drawing.Color.White
                L_Inizio.BackColor = System.Drawing.SystemColors.ControlLight
                L_Durata.BackColor = System.Drawing.SystemColors.ControlLight
                L_Next.BackColor = System.Drawing.SystemColors.ControlLight
                L_Fine.BackColor = System.Drawing.SystemColors.ControlLight
                L_Introito.BackColor = System.Drawing.SystemColors.ControlLight
                L_Saldo.BackColor = System.Drawing.SystemColors.ControlLight
                L_Extra.BackColor = System.Drawing.SystemColors.ControlLight

        End Select

        ' The title banner text and colour follow the connection state; a state not listed here
        ' leaves the banner as it was on the previous refresh.
        Select Case UcPos.Stato_Connessione
            Case inav_postazione.StatoConn_Enum.Disconnesso, inav_postazione.StatoConn_Enum.Disconnesso
                Pan.Titolo_BackColor = SystemColors.ControlDark
                Pan.Titolo_ForeColor = Color.White
                Pan.Titolo = "Postazione Spenta"

            Case inav_postazione.StatoConn_Enum.NonRisponde
                Pan.Titolo_BackColor = Color.Orange
                Pan.Titolo_ForeColor = Color.White
                Pan.Titolo = "Non risponse al Ping"

            Case inav_postazione.StatoConn_Enum.InConnessione
                Pan.Titolo_BackColor = Color.LightGreen
                Pan.Titolo_ForeColor = Color.White
                Pan.Titolo = "Postazione in Connessione"

            Case inav_postazione.StatoConn_Enum.Connesso
                Pan.Titolo_BackColor = Color.Black
                Pan.Titolo_ForeColor = Color.White
                Pan.Titolo = "Postazione Libera"

            Case inav_postazione.StatoConn_Enum.Navigazione
                Pan.Titolo_BackColor = Color.Green
                Pan.Titolo_ForeColor = Color.White
                If UcPos.Login_Tipo_login <> inav_postazione.TipoLoginEnum.PrepagataWifi Then
                    ' The name is built as surname, space, first name, cut to 50 characters and
                    ' trimmed, so an empty first name leaves no trailing space and two empty names
                    ' give an empty title.
                    Pan.Titolo = Trim(Mid(UcPos.Cliente_Cognome & " " & UcPos.Cliente_Nome, 1, 50))
                    Pan.Titolo_ForeColor = Color.White
                Else
                    Pan.Titolo = "Tessera Wifi"
                    Pan.Titolo_ForeColor = Color.White
                End If

            Case inav_postazione.StatoConn_Enum.Manutenzione
                Pan.Titolo_BackColor = Color.Orange
                Pan.Titolo_ForeColor = Color.White
                Pan.Titolo = "Postazione in Manutenzione"

            Case inav_postazione.StatoConn_Enum.Riavvia
                Pan.Titolo_BackColor = Color.Red
                Pan.Titolo_ForeColor = Color.White
                Pan.Titolo = "Riavvio Postazione"

            Case inav_postazione.StatoConn_Enum.Chiusura
                Pan.Titolo_BackColor = Color.Red
                Pan.Titolo_ForeColor = Color.White
                Pan.Titolo = "Chiusura Postazione"

            Case inav_postazione.StatoConn_Enum.Rifiutato
                Pan.Titolo_BackColor = Color.Red
                Pan.Titolo_ForeColor = Color.White
                Pan.Titolo = "Licenze Client Insufficienti"
        End Select


        ' ImgList_Login holds the icons in off/on pairs (0/1 prepaid, 2/3 smart card, 4/5 user id,
        ' 6/7 manual unlock); each login type lights only its own picture with the odd index,
        ' while No and unlisted types light none.
        Select Case UcPos.Login_Tipo_login
            Case inav_postazione.TipoLoginEnum.No
                Pic_Prepagate.Image = ImgList_Login.Images(0)
                Pic_SmartCard.Image = ImgList_Login.Images(2)
                Pic_Uid.Image = ImgList_Login.Images(4)
                Pic_Sblocco.Image = ImgList_Login.Images(6)
            Case inav_postazione.TipoLoginEnum.SmartCard
                Pic_Prepagate.Image = ImgList_Login.Images(0)
                Pic_SmartCard.Image = ImgList_Login.Images(3)
                Pic_Uid.Image = ImgList_Login.Images(4)
                Pic_Sblocco.Image = ImgList_Login.Images(6)
            Case inav_postazione.TipoLoginEnum.Password
                Pic_Prepagate.Image = ImgList_Login.Images(0)
                Pic_SmartCard.Image = ImgList_Login.Images(2)
                Pic_Uid.Image = ImgList_Login.Images(5)
                Pic_Sblocco.Image = ImgList_Login.Images(6)
            Case inav_postazione.TipoLoginEnum.PrepagataOld, inav_postazione.TipoLoginEnum.PrepagataNew, inav_postazione.TipoLoginEnum.PrepagataWifi
                Pic_Prepagate.Image = ImgList_Login.Images(1)
                Pic_SmartCard.Image = ImgList_Login.Images(2)
                Pic_Uid.Image = ImgList_Login.Images(4)
                Pic_Sblocco.Image = ImgList_Login.Images(6)
            Case inav_postazione.TipoLoginEnum.SbloccoManualeSaldo, inav_postazione.TipoLoginEnum.SbloccoManualeScalare
                Pic_Prepagate.Image = ImgList_Login.Images(0)
                Pic_SmartCard.Image = ImgList_Login.Images(2)
                Pic_Uid.Image = ImgList_Login.Images(4)
                Pic_Sblocco.Image = ImgList_Login.Images(7)
            Case Else
                Pic_Prepagate.Image = ImgList_Login.Images(0)
                Pic_SmartCard.Image = ImgList_Login.Images(2)
                Pic_Uid.Image = ImgList_Login.Images(4)
                Pic_Sblocco.Image = ImgList_Login.Images(6)
        End Select

        ' Each highlighted state only recolours its own button; the Case Else branch is the only
        ' place both buttons are set back to black.
        Select Case UcPos.Stato_Connessione
            Case inav_postazione.StatoConn_Enum.Navigazione
                Btn_Sblocca.Gradient_Color = Color.Olive
                Btn_Sblocca.Gradient_OverColor = Color.Gold
            Case inav_postazione.StatoConn_Enum.Manutenzione
                Btn_Manutenzione.Gradient_Color = Color.Olive
                Btn_Manutenzione.Gradient_OverColor = Color.Gold
            Case Else
                Btn_Sblocca.Gradient_Color = Color.Black
                Btn_Sblocca.Gradient_OverColor = Color.DimGray

                Btn_Manutenzione.Gradient_Color = Color.Black
                Btn_Manutenzione.Gradient_OverColor = Color.DimGray

        End Select

        ' Aggiorna_Credito runs after the state passes so the label texts match the colours just
        ' applied.
        Aggiorna_Credito()
        UcPos.Controllo_Cassa()

    End Sub
    ''' <summary>
    ''' Fills the start, duration, end, takings, balance and extra labels from UcPos according to
    ''' the login type; login types not listed, such as PrepagataWifi, leave the labels as they
    ''' were.
    ''' </summary>
    Public Sub Aggiorna_Credito()

        Dim extra As Integer
        ' A negative or zero extra value is clamped to 0, although the label below only uses it
        ' when positive.
        If UcPos.Login_ExtraVal > 0 Then
            extra = UcPos.Login_ExtraVal
        Else
            extra = 0
        End If

        Dim t_dur As Date
        Dim t_fine As Date

        ' No login clears every label; the scalare manual unlock is handled apart because it has
        ' no planned end and always shows an amount.
        Select Case UcPos.Login_Tipo_login
            Case inav_postazione.TipoLoginEnum.No
                L_Inizio.Text = ""
                L_Durata.Text = ""
                L_Next.Text = ""
                L_Fine.Text = ""
                L_Introito.Text = ""
                L_Saldo.Text = ""
                L_Extra.Text = ""
                Cliente_extra_stampa = 0

            Case inav_postazione.TipoLoginEnum.SmartCard, inav_postazione.TipoLoginEnum.Password, inav_postazione.TipoLoginEnum.PrepagataOld, inav_postazione.TipoLoginEnum.PrepagataNew, inav_postazione.TipoLoginEnum.SbloccoManualeSaldo
                If UcPos.Login_Inizio > "" Then
                    ' Characters 9 to 14 of the stored timestamp are taken as hhmmss, so a value
                    ' whose characters 9 to 14 are "143005" shows "14:30:05"; the string is
                    ' compared with "" first so an empty value shows nothing.
                    L_Inizio.Text = Mid(UcPos.Login_Inizio, 9, 2) & ":" & Mid(UcPos.Login_Inizio, 11, 2) & ":" & Mid(UcPos.Login_Inizio, 13, 2)
                Else
                    L_Inizio.Text = ""
                End If

                t_dur = CDate("1/1/2000")
                ' The duration in seconds, plus one, is added to midnight of a fixed day and read
                ' back as a time: 3725 seconds becomes 1:02:06 and shows "1h 02'".
                t_dur = DateAdd(DateInterval.Second, UcPos.Login_Durata + 1, t_dur)
                ' Only the hour and minute of the shifted time are shown, so 90000 seconds (25
                ' hours) displays as "1h 00'".
                L_Durata.Text = t_dur.Hour.ToString & "h " & Format(t_dur, "mm") & "'"

                If UcPos.Login_FinePrevista > "" Then
                    L_Fine.Text = Mid(UcPos.Login_FinePrevista, 9, 2) & ":" & Mid(UcPos.Login_FinePrevista, 11, 2) & ":" & Mid(UcPos.Login_FinePrevista, 13, 2)
                Else
                    L_Fine.Text = ""
                End If

                ' An active subscription replaces the takings amount with a label, since
                ' Abbonamento_Attivo = 1 means the time is not charged per use here.
                If UcPos.Abbonamento_Attivo = 1 Then
                    L_Introito.Text = "Abbonamento"
                Else
                    ' The integer division by 1 makes the value whole before it is scaled, so 1250
                    ' hundredths shows as 12.50 with the current culture's separators.
                    L_Introito.Text = FormatNumber((UcPos.Cliente_Speso \ 1) / 100, 2)
                End If

                ' The current balance is shown the same way in hundredths, so a negative balance
                ' shows with a minus sign.
                L_Saldo.Text = FormatNumber((UcPos.Cliente_SaldoAtt \ 1) / 100, 2)

                If UcPos.Login_ExtraVal > 0 Then
                    L_Extra.Text = FormatNumber((extra \ 1) / 100, 2)
                Else
                    L_Extra.Text = ""
                End If

            ' Scalare unlock shows time used without the extra second, no planned end, and always
            ' the amount spent, even with a subscription.
            Case inav_postazione.TipoLoginEnum.SbloccoManualeScalare
                If UcPos.Login_Inizio > "" Then
                    L_Inizio.Text = Mid(UcPos.Login_Inizio, 9, 2) & ":" & Mid(UcPos.Login_Inizio, 11, 2) & ":" & Mid(UcPos.Login_Inizio, 13, 2)
                Else
                    L_Inizio.Text = ""
                End If

                t_dur = CDate("1/1/2000")
                t_dur = DateAdd(DateInterval.Second, UcPos.Login_Durata, t_dur)
                L_Durata.Text = t_dur.Hour.ToString & "h " & Format(t_dur, "mm") & "'"

                ' There is no end time to show because this mode charges as time is used.
                L_Fine.Text = "a consumo"

                L_Introito.Text = FormatNumber((UcPos.Cliente_Speso \ 1) / 100, 2)
                L_Saldo.Text = FormatNumber((UcPos.Cliente_SaldoAtt \ 1) / 100, 2)
                If UcPos.Login_ExtraVal > 0 Then
                    L_Extra.Text = FormatNumber((extra \ 1) / 100, 2)
                Else
                    L_Extra.Text = ""
                End If

        End Select

    End Sub
    ''' <summary>
    ''' Shows the station name and one info line; FrHome.var.InfoId picks IP (0), operating system
    ''' (1) or client version (2), and any other value leaves L_Info unchanged.
    ''' </summary>
    Public Sub Aggiorna_Info()
        L_Nome.Text = UcPos.Postazione_NomePcPers
        ' Version 2 text turns red when UcPos reports the client version as not current, so
        ' outdated stations stand out in the list.
        Select Case UcPos.FrHome.var.InfoId
            Case 0
                L_Info.Text = UcPos.Postazione_Ip
                L_Info.ForeColor = Color.Black
            Case 1
                L_Info.Text = UcPos.Postazione_Os
                L_Info.ForeColor = Color.Black
            Case 2
                If UcPos.Postazione_VerOk = True Then
                    L_Info.Text = "VelriTecClient ver.: " & UcPos.Postazione_VerClient
                    L_Info.ForeColor = Color.Black
                Else
                    L_Info.Text = "VelriTecClient ver.: " & UcPos.Postazione_VerClient & " (ver. da aggiornare)"
                    L_Info.ForeColor = Color.Red
                End If
        End Select

    End Sub
    Private Sub Btn_Sblocca_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Sblocca.Click
        ' The menu opens just inside the button's top-right corner, relative to the button that
        ' raised the click.
        Btn_Sblocca.ContextMenu.Show(sender, New Point(sender.width - 5, 5))
    End Sub

    ''' <summary>
    ''' Runs each time the unlock menu opens, so the enabled items always match the state at that
    ''' moment rather than at the last refresh.
    ''' </summary>
    Private Sub CMenu_Sblocco_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMenu_Sblocco.Popup
        Select Case UcPos.Stato_Connessione
            Case inav_postazione.StatoConn_Enum.Connesso
                Menu_Sblocco_Cliente.Enabled = True
                Menu_Sblocco_Admin.Enabled = True
                Menu_Sblocco_Blocca.Enabled = False
                Menu_Sblocco_Scheda.Enabled = False
                Menu_Sblocco_Scheda.Enabled = False
                Menu_Sblocco_Ricarica.Enabled = False
                Menu_Sblocco_NewCli.Enabled = True
                Menu_Sblocco_Sicurezza_Off.Enabled = False
                Menu_Sblocco_Sicurezza_On.Enabled = False
                Menu_Sblocco_Tempo_Esteso.Enabled = False

            Case inav_postazione.StatoConn_Enum.Navigazione
                Menu_Sblocco_Cliente.Enabled = False
                Menu_Sblocco_Admin.Enabled = False
                Menu_Sblocco_Blocca.Enabled = True
                Menu_Sblocco_Scheda.Enabled = True
                Menu_Sblocco_Scheda.Enabled = False
                Menu_Sblocco_Ricarica.Enabled = False
                Menu_Sblocco_NewCli.Enabled = False
                Menu_Sblocco_Tempo_Esteso.Enabled = True

                Select Case UcPos.Login_Tipo_login

                    Case inav_postazione.TipoLoginEnum.SmartCard, inav_postazione.TipoLoginEnum.Password, inav_postazione.TipoLoginEnum.SbloccoManualeSaldo, inav_postazione.TipoLoginEnum.SbloccoManualeScalare
                        ' A licence branch of 0 lets the card be opened for any branch; otherwise
                        ' the login's branch must equal the licence branch.
                        If UcPos.Login_Filiale_Id = UcPos.FrHome.var.Licenza_Filiale Or UcPos.FrHome.var.Licenza_Filiale = 0 Then
                            Menu_Sblocco_Scheda.Enabled = True
                        End If
                        Menu_Sblocco_Ricarica.Enabled = True

                End Select

                ' Exactly one of the two security items is enabled: Off when the stored flag is
                ' the text "on", On otherwise.
                If UcPos.Login_Sicurezza_OnOff = "on" Then
                    Menu_Sblocco_Sicurezza_Off.Enabled = True
                Else
                    Menu_Sblocco_Sicurezza_Off.Enabled = False
                End If
                If UcPos.Login_Sicurezza_OnOff = "on" Then
                    Menu_Sblocco_Sicurezza_On.Enabled = False
                Else
                    Menu_Sblocco_Sicurezza_On.Enabled = True
                End If
            Case Else
                Menu_Sblocco_Cliente.Enabled = False
                Menu_Sblocco_Admin.Enabled = False
                Menu_Sblocco_Blocca.Enabled = False
                Menu_Sblocco_Scheda.Enabled = False
                Menu_Sblocco_Scheda.Enabled = False
                Menu_Sblocco_Ricarica.Enabled = False
                Menu_Sblocco_NewCli.Enabled = False
                Menu_Sblocco_Sicurezza_Off.Enabled = False
                Menu_Sblocco_Sicurezza_On.Enabled = False
                Menu_Sblocco_Tempo_Esteso.Enabled = False

        End Select
    End Sub

    ''' <summary>
    ''' The state is tested again at click time, so the unlock dialog opens only if the station is
    ''' still Connesso when the item is chosen.
    ''' </summary>
    Private Sub Menu_Sblocco1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Sblocco_Cliente.Click
        Select Case UcPos.Stato_Connessione
            Case inav_postazione.StatoConn_Enum.Connesso
                Dim fr As New Fr_Sblocca
                fr.UcPos = UcPos
                fr.FrHome = UcPos.FrHome
                fr.ShowDialog()
        End Select

    End Sub

    ''' <summary>
    ''' Starts an operator-side login on the station, again only while it is Connesso.
    ''' </summary>
    Private Sub Menu_Sblocco2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Sblocco_Admin.Click
        Select Case UcPos.Stato_Connessione
            Case inav_postazione.StatoConn_Enum.Connesso
                UcPos.login_Cliente_A_Debito(0, False, 0)
        End Select

    End Sub

    ''' <summary>
    ''' Sends command 207 only while a session is running; in any other state the click does
    ''' nothing.
    ''' </summary>
    Private Sub Menu_Sblocco_Blocca_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Sblocco_Blocca.Click
        If UcPos.Stato_Connessione = inav_postazione.StatoConn_Enum.Navigazione Then
            UcPos.Invia_Dati(207, "")
        End If

    End Sub

    Private Sub Menu_Sblocco_Scheda_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Sblocco_Scheda.Click
        If UcPos.Stato_Connessione = inav_postazione.StatoConn_Enum.Navigazione Then
            ' Repeats the branch check done in the popup, so the customer form opens only for the
            ' session's own branch or an unrestricted licence.
            If UcPos.Login_Filiale_Id = UcPos.FrHome.var.Licenza_Filiale Or UcPos.FrHome.var.Licenza_Filiale = 0 Then
                Fr_Home.Form_Clienti(UcPos.FrHome, UcPos.Login_Anagrafica_Id)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens the recharge dialog modally and, if it reports a change, adds the entered amount and
    ''' bonus to the session balance in hundredths.
    ''' </summary>
    Private Sub Menu_Sblocco_Ricarica_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Sblocco_Ricarica.Click
        If UcPos.Stato_Connessione = inav_postazione.StatoConn_Enum.Navigazione Then
            ' The recharge is limited by chain, not branch: the login's chain must equal the
            ' licence chain, or the licence chain must be 0.
            If UcPos.Login_Catena_Id = UcPos.FrHome.var.Licenza_Catena Or UcPos.FrHome.var.Licenza_Catena = 0 Then
                Dim fr As New Fr_Rec_Versa
                Dim szt As Integer
                Dim szt_bonus As Integer
                fr.FrHome = UcPos.FrHome
                fr.idrec = 0
                fr.idCat = UcPos.Login_Catena_Id
                fr.idFil = UcPos.Login_Filiale_Id
                fr.idAna = UcPos.Login_Anagrafica_Id
                fr.ShowDialog()

                If fr.agg Then

                    ' The first field holds the whole part and the second the hundredths: "5" and
                    ' "30" give 500 + 30 = 530.
                    szt = Math.Round((0 + (CDbl(fr.T_Valuta1.Text) * 100)), 0)
                    ' The text test catches a negative entry whose whole part rounds to 0, so "-0"
                    ' with "30" gives 0 - 30 = -30 instead of +30.
                    If szt < 0 Or InStr(fr.T_Valuta1.Text.Trim, "-", CompareMethod.Text) > 0 Then
                        szt = CInt(szt - (0 + CDbl(fr.T_Valuta2.Text)))
                    Else
                        szt = CInt(szt + (0 + CDbl(fr.T_Valuta2.Text)))
                    End If

                    ' The bonus is built the same way from its two fields, deciding the sign only
                    ' from the rounded number.
                    szt_bonus = Math.Round((0 + (CDbl(fr.T_Bonus1.Text) * 100)), 0)
                    If szt_bonus < 0 Then
                        szt_bonus = CInt(szt_bonus - (0 + CDbl(fr.T_Bonus2.Text)))
                    Else
                        szt_bonus = CInt(szt_bonus + (0 + CDbl(fr.T_Bonus2.Text)))
                    End If

                    ' The balance is updated before Calcolo_Fine so the recalculation sees the
                    ' recharged amount.
                    UcPos.Cliente_SaldoAtt += szt + szt_bonus
                    UcPos.Calcolo_Fine()

                End If
                ' The dialog is released whether or not a change was made; the block runs only
                ' after ShowDialog returns.
                fr = Nothing
            End If
        End If


    End Sub

    Private Sub Menu_Sblocco_Sicurezza_Off_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Sblocco_Sicurezza_Off.Click
        If UcPos.Stato_Connessione = inav_postazione.StatoConn_Enum.Navigazione Then
            UcPos.Login_Sicurezza_OnOff = "off"
            UcPos.Invia_Dati(325, "")
        End If

    End Sub

    Private Sub Menu_Sblocco_Sicurezza_On_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Sblocco_Sicurezza_On.Click
        If UcPos.Stato_Connessione = inav_postazione.StatoConn_Enum.Navigazione Then
            UcPos.Login_Sicurezza_OnOff = "on"
            UcPos.Invia_Dati(326, "")
        End If

    End Sub

    Private Sub Menu_Sblocco_NewCli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Sblocco_NewCli.Click
        If UcPos.Stato_Connessione = inav_postazione.StatoConn_Enum.Connesso Then
        End If

    End Sub

    Private Sub Btn_Chiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Chiudi.Click
        ' Same placement as the unlock menu: just inside the top-right corner of the clicked
        ' button.
        Btn_Chiudi.ContextMenu.Show(sender, New Point(sender.width - 5, 5))
    End Sub

    ''' <summary>
    ''' Close, reboot and shut down are offered only for an idle connected station, never during a
    ''' session or maintenance.
    ''' </summary>
    Private Sub CMenu_Chiudi_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMenu_Chiudi.Popup
        Select Case UcPos.Stato_Connessione
            Case inav_postazione.StatoConn_Enum.Connesso
                Menu_Chiudi_Chiudi.Enabled = True
                Menu_Chiudi_Reboot.Enabled = True
                Menu_Chiudi_Spegni.Enabled = True
            Case Else
                Menu_Chiudi_Chiudi.Enabled = False
                Menu_Chiudi_Reboot.Enabled = False
                Menu_Chiudi_Spegni.Enabled = False

        End Select
    End Sub

    ''' <summary>
    ''' Each close-menu handler rechecks Connesso and sends its own command code; clicks in any
    ''' other state are ignored.
    ''' </summary>
    Private Sub Menu_Chiudi_Chiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Chiudi_Chiudi.Click
        Select Case UcPos.Stato_Connessione
            Case inav_postazione.StatoConn_Enum.Connesso
                UcPos.Invia_Dati(301, "")
        End Select
    End Sub

    Private Sub Menu_Chiudi_Spegni_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Chiudi_Spegni.Click
        Select Case UcPos.Stato_Connessione
            Case inav_postazione.StatoConn_Enum.Connesso
                UcPos.Invia_Dati(352, "")
        End Select
    End Sub

    Private Sub Menu_Chiudi_Reboot_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Chiudi_Reboot.Click
        Select Case UcPos.Stato_Connessione
            Case inav_postazione.StatoConn_Enum.Connesso
                UcPos.Invia_Dati(351, "")
        End Select
    End Sub

    ''' <summary>
    ''' Opens the cash archive without blocking, passing the station and both cash arrays held by
    ''' UcPos.
    ''' </summary>
    Private Sub Btn_Cassa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Cassa.Click
        Dim fr As New Fr_Arc_PosCassa
        fr.UcPos = Me.UcPos
        fr.Arr_Cassa = UcPos.Arr_Cassa
        fr.Arr_CassaDb = UcPos.Arr_CassaDb
        Dim pnt As Point
        ' The button location is relative to this control, so it is converted to screen
        ' coordinates to place the form beside the button, 5 pixels down.
        pnt = Me.PointToScreen((sender.location))
        fr.Location = New Point(pnt.X + sender.width, pnt.Y + 5)
        fr.Show()
    End Sub

    Private Sub Btn_Manutenzione_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Manutenzione.Click
        Btn_Manutenzione.ContextMenu.Show(sender, New Point(sender.width - 5, 5))
    End Sub

    ''' <summary>
    ''' Opens the message form for this station's IP without blocking; the popup enables it only in
    ''' some states.
    ''' </summary>
    Private Sub Menu_Manutenzione_Messaggio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Manutenzione_Messaggio.Click
        Dim fr As New Fr_Messaggio
        fr.FrHome = UcPos.FrHome
        fr.IpPos = UcPos.Postazione_Ip
        fr.Show()

    End Sub

    ''' <summary>
    ''' The main maintenance item toggles: in Manutenzione it offers to leave, in every other state
    ''' it offers to enter but is enabled only when Connesso.
    ''' </summary>
    Private Sub CMenu_Manutenzione_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMenu_Manutenzione.Popup
        Select Case UcPos.Stato_Connessione
            Case inav_postazione.StatoConn_Enum.Disconnesso
                Menu_Manutenzione_Manutenzione.Text = "Metti in Manutenzione"
                Menu_Manutenzione_Manutenzione.Enabled = False
                Menu_Manutenzione_Messaggio.Enabled = False
                Menu_Manutenzione_Processi.Enabled = False
                Menu_Manutenzione_Aggiorna.Enabled = False
                Menu_Manutenzione_Elimina.Enabled = True
            Case inav_postazione.StatoConn_Enum.Riavvia
                Menu_Manutenzione_Manutenzione.Text = "Metti in Manutenzione"
                Menu_Manutenzione_Manutenzione.Enabled = False
                Menu_Manutenzione_Messaggio.Enabled = False
                Menu_Manutenzione_Processi.Enabled = False
                Menu_Manutenzione_Aggiorna.Enabled = False
                Menu_Manutenzione_Elimina.Enabled = False

            Case inav_postazione.StatoConn_Enum.Connesso
                Menu_Manutenzione_Manutenzione.Text = "Metti in Manutenzione"
                Menu_Manutenzione_Manutenzione.Enabled = True
                Menu_Manutenzione_Messaggio.Enabled = False
                Menu_Manutenzione_Processi.Enabled = True
                Menu_Manutenzione_Aggiorna.Enabled = True
                Menu_Manutenzione_Elimina.Enabled = False
            Case inav_postazione.StatoConn_Enum.Navigazione
                Menu_Manutenzione_Manutenzione.Text = "Metti in Manutenzione"
                Menu_Manutenzione_Manutenzione.Enabled = False
                Menu_Manutenzione_Messaggio.Enabled = True
                Menu_Manutenzione_Processi.Enabled = True
                Menu_Manutenzione_Aggiorna.Enabled = False
                Menu_Manutenzione_Elimina.Enabled = False
            Case inav_postazione.StatoConn_Enum.Manutenzione
                Menu_Manutenzione_Manutenzione.Text = "Esci dalla Manutenzione"
                Menu_Manutenzione_Manutenzione.Enabled = True
                Menu_Manutenzione_Messaggio.Enabled = True
                Menu_Manutenzione_Processi.Enabled = True
                Menu_Manutenzione_Aggiorna.Enabled = False
                Menu_Manutenzione_Elimina.Enabled = False
            ' States not listed above, such as NonRisponde or Rifiutato, still allow a message and
            ' deleting the station.
            Case Else
                Menu_Manutenzione_Manutenzione.Text = "Metti in Manutenzione"
                Menu_Manutenzione_Manutenzione.Enabled = False
                Menu_Manutenzione_Messaggio.Enabled = True
                Menu_Manutenzione_Processi.Enabled = False
                Menu_Manutenzione_Aggiorna.Enabled = False
                Menu_Manutenzione_Elimina.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' The command needs the "&lt;asp9&gt;" token in the operator's permissions, matched
    ''' case-insensitively; without it a warning is shown and nothing is sent.
    ''' </summary>
    Private Sub Menu_Manutenzione_Manutenzione_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Manutenzione_Manutenzione.Click
        ' Code 252 is sent from Connesso and 253 from Manutenzione, so one item both enters and
        ' leaves maintenance; other states send nothing.
        If InStr(UcPos.FrHome.var.Login_Permessi, "<asp9>", CompareMethod.Text) > 0 Then
            Select Case UcPos.Stato_Connessione
                Case inav_postazione.StatoConn_Enum.Connesso
                    UcPos.Invia_Dati(252, "")
                Case inav_postazione.StatoConn_Enum.Manutenzione
                    UcPos.Invia_Dati(253, "")
            End Select
        Else
            MsgBox("Non sei abilitato per questa operazione", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Sends command 260 in any of the three states where the station is answering.
    ''' </summary>
    Private Sub Menu_Manutenzione_Processi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Manutenzione_Processi.Click
        Select Case UcPos.Stato_Connessione
            Case inav_postazione.StatoConn_Enum.Connesso, inav_postazione.StatoConn_Enum.Navigazione, inav_postazione.StatoConn_Enum.Manutenzione
                UcPos.Invia_Dati(260, "")
        End Select

    End Sub

    ''' <summary>
    ''' Sends an executable embedded in this program's resources to the station as one byte block
    ''' under code 302, only while Connesso.
    ''' </summary>
    Private Sub Menu_Manutenzione_Aggiorna_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Manutenzione_Aggiorna.Click
        Dim nome_ass As String
        Dim st_file As System.IO.Stream
        Select Case UcPos.Stato_Connessione
            Case inav_postazione.StatoConn_Enum.Connesso
                Dim buf() As Byte
                nome_ass = System.Reflection.Assembly.GetExecutingAssembly.GetName.Name.ToString
                ' The resource name is the assembly name followed by ".VelriTecClient.exe".
                ' GetManifestResourceStream returns Nothing when no resource has that name.
                st_file = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(nome_ass & ".VelriTecClient.exe")
                ' The buffer is sized to the stream length and filled with one Read call before
                ' being passed to Invia_Byte.
                ReDim buf(st_file.Length - 1)
                st_file.Read(buf, 0, st_file.Length)
                UcPos.Invia_Byte(302, buf)
        End Select


    End Sub

    ''' <summary>
    ''' After confirmation removes the station record from db_postazioni and then the station from
    ''' the in-memory list and both panels.
    ''' </summary>
    Private Sub Menu_Manutenzione_Elimina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Manutenzione_Elimina.Click
        Dim r As Object
        Dim i As Integer
        r = MessageBox.Show("Siete sicuri di voler eliminare questa postazione?", "Conferma Eliminazione", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
        ' MessageBox returns a DialogResult, whose Yes value equals vbYes, so the comparison
        ' matches the Yes button.
        If r = vbYes Then
            ' The database record is deleted first, using the station's record id, before the
            ' in-memory removal.
            Rec_Delete(UcPos.FrHome.var.Db_Conn, "db_postazioni", UcPos.Postazione_IdRec, Nothing)
            ' ArrPos, Pan_List.Controls and Pan_Sch.Controls must stay in the same order, because
            ' the index found in ArrPos is used to remove the matching control from both panels.
            For i = 0 To UcPos.FrHome.var.ArrPos.Count - 1
                If UcPos.FrHome.var.ArrPos(i) Is UcPos Then
                    UcPos.FrHome.var.ArrPos.RemoveAt(i)
                    UcPos.FrHome.Pan_List.Controls.RemoveAt(i)
                    UcPos.FrHome.Pan_Sch.Controls.RemoveAt(i)
                    UcPos.FrHome.Scheda_Res()
                    UcPos.FrHome.Lista_Res()
                    ' The loop stops after the one match because the collections have just shrunk
                    ' while the loop bound was fixed at the old count.
                    Exit For
                End If
            Next
        End If
    End Sub

    Private Sub L_Info_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L_Info.Click

    End Sub


    Private Sub uc_postazione_sch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub L_Extra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L_Extra.Click

    End Sub

    ''' <summary>
    ''' Opens the extended-time dialog modally under the same chain rule as recharge and, if it
    ''' reports a change, raises the subscription maximum by the minutes returned.
    ''' </summary>
    Private Sub Menu_Sblocco_Tempo_Esteso_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Sblocco_Tempo_Esteso.Click
        If UcPos.Stato_Connessione = inav_postazione.StatoConn_Enum.Navigazione Then
            If UcPos.Login_Catena_Id = UcPos.FrHome.var.Licenza_Catena Or UcPos.FrHome.var.Licenza_Catena = 0 Then
                Dim fr As New Fr_Rec_Tempo_Esteso

                fr.FrHome = UcPos.FrHome
                fr.idCat = UcPos.Login_Catena_Id
                fr.idFil = UcPos.Login_Filiale_Id
                fr.idAna = UcPos.Login_Anagrafica_Id
                fr.ShowDialog()

                ' Only a confirmed dialog changes Abbonamento_Max; cancelling leaves it untouched.
                If fr.agg Then
                    UcPos.Abbonamento_Max += fr.minuti_add
                End If
                fr = Nothing
            End If
        End If

    End Sub

    ''' <summary>
    ''' Start is attempted only for a Disconnesso station, calling wakeIt with the MAC address
    ''' stored for it.
    ''' </summary>
    Private Sub Menu_Avvia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Avvia.Click
        Select Case UcPos.Stato_Connessione
            Case inav_postazione.StatoConn_Enum.Disconnesso
                Dim wake As New clsWOL
                wake.macAddress = UcPos.Postazione_MacAdd
                wake.wakeIt()
        End Select
    End Sub
End Class
