Partial Public Class Fr_Home
    Inherits System.Windows.Forms.Form

#Region " Gestione Menu "
    ''' <summary>
    ''' The open window is kept in FrmArcCli. A new one is built and shown modeless only while that
    ''' field is Nothing; otherwise the click just brings the existing window forward. The archive
    ''' handlers below repeat this pattern, each with its own field.
    ''' </summary>
    Private Sub Menu_File_Arc_Clienti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Arc_Clienti.Click
        If IsNothing(FrmArcCli) Then
            FrmArcCli = New Fr_Arc_Clienti
            FrmArcCli.FrHome = Me
            FrmArcCli.Icon = Me.Icon
            FrmArcCli.Show()
        Else
            FrmArcCli.BringToFront()
        End If
    End Sub
    Private Sub Menu_File_Arc_Prepagate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_File_Arc_Prepagate.Click
        If IsNothing(FrmArcPre) Then
            FrmArcPre = New Fr_Arc_Prepagate
            FrmArcPre.FrHome = Me
            FrmArcPre.Icon = Me.Icon
            FrmArcPre.Show()
        Else
            FrmArcPre.BringToFront()
        End If
    End Sub
    Private Sub Menu_File_Arc_Sicurezza_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Arc_Sicurezza.Click
        If IsNothing(FrmArcSic) Then
            FrmArcSic = New Fr_Arc_Sicurezza
            FrmArcSic.FrHome = Me
            FrmArcSic.Icon = Me.Icon
            FrmArcSic.Show()
        Else
            FrmArcSic.BringToFront()
        End If
    End Sub
    ''' <summary>
    ''' Fr_Arc_Tariffe is opened with tipo 1 here and with tipo 3 from Menu_Arc_Abbonamenti. The two
    ''' are held in separate fields, FrmArcTar and FrmArcAbb, so both can be open at the same time.
    ''' </summary>
    Private Sub Menu_File_Arc_Tariffe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Arc_Tariffe.Click
        If IsNothing(FrmArcTar) Then
            FrmArcTar = New Fr_Arc_Tariffe
            ' tipo is set before Show, so the form already has it when its Load runs.
            FrmArcTar.tipo = 1
            FrmArcTar.FrHome = Me
            FrmArcTar.Icon = Me.Icon
            FrmArcTar.Show()
        Else
            FrmArcTar.BringToFront()
        End If
    End Sub
    Private Sub Menu_File_Arc_Abbonamenti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Arc_Abbonamenti.Click
        If IsNothing(FrmArcAbb) Then
            FrmArcAbb = New Fr_Arc_Tariffe
            FrmArcAbb.tipo = 3
            FrmArcAbb.FrHome = Me
            FrmArcAbb.Icon = Me.Icon
            FrmArcAbb.Show()
        Else
            FrmArcAbb.BringToFront()
        End If
    End Sub
    Private Sub Menu_Arc_HappyHour_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Arc_HappyHour.Click
        If IsNothing(FrmArcHH) Then
            FrmArcHH = New Fr_Arc_HappyHour
            FrmArcHH.FrHome = Me
            FrmArcHH.Icon = Me.Icon
            FrmArcHH.Show()
        Else
            FrmArcHH.BringToFront()
        End If
    End Sub
    Private Sub Menu_Arc_Servizi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Arc_Servizi.Click
        If IsNothing(FrmArcSer) Then
            FrmArcSer = New Fr_Arc_Servizi
            FrmArcSer.tipo = 3
            FrmArcSer.FrHome = Me
            FrmArcSer.Icon = Me.Icon
            FrmArcSer.Show()
        Else
            FrmArcSer.BringToFront()
        End If
    End Sub
    Private Sub Menu_Arc_Statistiche_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Arc_Statistiche.Click
        ' Fr_Statistiche is shown modal, with a new instance on each click, so no field tracks it
        ' and the home form waits until it closes.
        Dim FrSt As New Fr_Statistiche
        FrSt.Icon = Me.Icon
        FrSt.frhome = Me
        FrSt.ShowDialog()
    End Sub

    Private Sub Menu_Strumenti_Registro_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Strumenti_Registro.Click
        If IsNothing(FrmArcReg) Then
            FrmArcReg = New Fr_Arc_Registro
            FrmArcReg.frhome = Me
            FrmArcReg.Icon = Me.Icon
            FrmArcReg.Show()
        Else
            FrmArcReg.BringToFront()
        End If
    End Sub

    Private Sub Menu_Strumenti_Cassa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Strumenti_Cassa.Click
        If IsNothing(FrmArcCas) Then
            FrmArcCas = New Fr_Arc_Cassa
            FrmArcCas.frhome = Me
            FrmArcCas.Icon = Me.Icon
            FrmArcCas.Show()
        Else
            FrmArcCas.BringToFront()
        End If
    End Sub

    Private Sub Menu_Strumenti_Postazione_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Strumenti_Postazione.Click
        If IsNothing(FrmAsp) Then
            FrmAsp = New Fr_Rec_Aspetto
            FrmAsp.FrHome = Me
            FrmAsp.idrec = 1
            FrmAsp.Icon = Me.Icon
            FrmAsp.Show()
        Else
            FrmAsp.BringToFront()
        End If
    End Sub

    Private Sub Menu_Strumenti_Aggiorna_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Strumenti_Aggiorna.Click
        aggiorna_postazioni_opt()
    End Sub
    ''' <summary>
    ''' Asks once, then pushes the client executable embedded in this assembly to every workstation
    ''' in var.ArrPos whose Stato_Connessione is Connesso, using message code 302. Workstations in
    ''' any other state are skipped without notice. The wait cursor covers the whole loop.
    ''' </summary>
    Public Sub aggiorna_postazioni_opt()
        If MessageBox.Show("Volete aggiornare tutte le postazioni?", "Aggiornamento Postazioni", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Dim X As Integer
            Dim VelriTec_pos As inav_postazione
            For X = 0 To var.ArrPos.Count - 1
                VelriTec_pos = var.ArrPos(X)
                Select Case VelriTec_pos.Stato_Connessione
                    Case inav_postazione.StatoConn_Enum.Connesso
                        ' The resource name is the assembly name followed by
                        ' ".VelriTecClient.exe", so for an assembly named MyApp the stream looked
                        ' up is "MyApp.VelriTecClient.exe".
                        Dim Npos As String = Reflection.Assembly.GetExecutingAssembly.GetName.Name.ToString
                        ' The resource is opened and read again for each connected workstation
                        ' rather than once before the loop.
                        Dim stream As System.IO.Stream = Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(Npos & ".VelriTecClient.exe")
                        ' New Byte(Length - 1) gives exactly Length bytes, because the bound is
                        ' the last index: a 1000-byte stream yields indexes 0 to 999.
                        Dim Blocco_Bytes() As Byte = New Byte(stream.Length - 1) {}
                        stream.Read(Blocco_Bytes, 0, stream.Length)
                        VelriTec_pos.Invia_Byte(302, Blocco_Bytes)

                        ' The pause follows each send on the UI thread, so with ten connected
                        ' workstations the form is blocked for at least five seconds.
                        System.Threading.Thread.Sleep(500)
                End Select
            Next
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If

    End Sub

    Private Sub Menu_Strumenti_Formatta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Strumenti_Formatta.Click
        If MessageBox.Show("Sicuro di voler formattare la smart card?", "Formattazione Smart Card", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' var.Licenza_ServOnLine is filled from field 4 of the licence text in
            ' Menu_Help_AggiornaLicenza, so the value passed here is whatever the last licence
            ' parse left.
            funz_sc.Format(var.Licenza_ServOnLine)
        End If
    End Sub

    Private Sub Menu_Strumenti_Pin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Strumenti_Pin.Click

    End Sub
    Private Sub Menu_Strumenti_Opzioni_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Strumenti_Opzioni.Click
        If IsNothing(FrmOpz) Then
            FrmOpz = New Fr_Option
            FrmOpz.FrHome = Me
            FrmOpz.Icon = Me.Icon
            FrmOpz.Show()
        Else
            FrmOpz.BringToFront()
        End If
    End Sub

    Private Sub Menu_Strumenti_FlashStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Strumenti_FlashStart.Click
        Dim frm As New Fr_Rec_Gruppi_FlashSTart
        frm.Fr_Home = Me
        frm.Icon = Me.Icon
        frm.ShowDialog()
        frm.Dispose() ' under Mono an undisposed dialog's finalizer touches its owner and ends the program
    End Sub

    Private Sub Menu_Help_Registra_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Help_Registra.Click
        Dim Reg As New Fr_Registra
        Reg.FrHome = Me
        Reg.ShowDialog()
        ' Setting Reg to Nothing only drops the local reference after the modal dialog has closed.
        Reg = Nothing
    End Sub
    ''' <summary>
    ''' The licence is refreshed only when var.Licenza_Txt is non-empty, and a Nothing value counts
    ''' as empty here. The first tab field of the first licence line is sent to websrv1 when webok1
    ''' is set, otherwise to websrv2. When neither webok1 nor webok2 is set, the stored text is
    ''' accepted as it is.
    ''' </summary>
    Private Sub Menu_Help_AggiornaLicenza_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Help_AggiornaLicenza.Click
        If var.Licenza_Txt > "" Then
            Dim LicText, Dati As Array, risp As String, leg, fraz As Array, half As String
            Dim Bl As String = ""
            If var.webok1 Or var.webok2 Then
                If var.webok1 Then
                    Bl = var.websrv1
                Else
                    Bl = var.websrv2
                End If
                ' The text needs at least one line break. Text with none gives UBound 0, and the
                ' licence is marked blocked without asking the server.
                leg = Split(var.Licenza_Txt, vbNewLine)
                If UBound(leg) > 0 Then
                    fraz = Split(leg(0), vbTab)
                    risp = funz_html.Leggi(Bl & "licenza.asp?chek" & fraz(0))
                    ' The trimmed first two characters of the reply choose the case. "ok" replaces
                    ' the licence text with the rest of the reply and enables it, and "of"
                    ' replaces it and blocks it. An empty or all-space prefix keeps the old text
                    ' enabled. Any other prefix changes nothing, so Licenza_OnOff keeps its
                    ' earlier value.
                    half = Trim(Mid(risp, 1, 2))
                    If half = "ok" Then
                        ' The appended vbNewLine ensures the split below yields at least two
                        ' elements. For example, the reply "ok1<Tab>A" becomes "1<Tab>A" plus a
                        ' line break, which splits into that line and an empty string.
                        var.Licenza_Txt = Mid(risp, 3) & vbNewLine
                        var.Licenza_OnOff = 1
                    Else
                        If half = "" OrElse half = "  " Then
                            var.Licenza_OnOff = 1
                        Else
                            If half = "of" Then
                                var.Licenza_Txt = Mid(risp, 3) & vbNewLine
                                var.Licenza_OnOff = -1
                                StPan_Licenza.Text = "Licenza Bloccata"
                            End If
                        End If
                    End If
                Else
                    var.Licenza_OnOff = -1
                    StPan_Licenza.Text = "Licenza Bloccata"
                End If
            Else
                If var.Licenza_Txt > "" Then var.Licenza_OnOff = 1
            End If

            ' Only an enabled licence is parsed. After an "of" reply, the Catena, Filiale and
            ' ServOnLine values from an earlier parse stay in place.
            If var.Licenza_OnOff = 1 Then
                LicText = Split(var.Licenza_Txt, vbNewLine)
                If UBound(LicText) > 0 Then
                    ' The first line must carry at least seven tab-separated fields, because
                    ' indexes 1, 2, 4, 5 and 6 are read. Field 0 is the one sent to the server,
                    ' and field 3 is not used here.
                    Dati = Split(LicText(0), vbTab)
                    var.Licenza_Catena = Dati(1)
                    var.Licenza_Filiale = Dati(2)
                    var.Licenza_ServOnLine = Dati(4)

                    ' Numero_Licenze is called on the whole licence text, with 3 for the server
                    ' count and 2 for the client count.
                    var.Licenza_NumServer = funz_base.Numero_Licenze(var.Licenza_Txt, 3)
                    var.Licenza_NumClient = funz_base.Numero_Licenze(var.Licenza_Txt, 2)
                    var.Licenza_OnOff = 1

                    ' The status panel shows field 5, followed by a space and field 6 when field 6
                    ' is not empty.
                    If Dati(6) > "" Then
                        StPan_Licenza.Text = Dati(5) & " " & Dati(6)
                    Else
                        StPan_Licenza.Text = Dati(5)
                    End If
                End If
            End If

        End If
    End Sub
    Private Sub Menu_Help_Info_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Help_Info.Click
        Dim Inav As New Fr_VelriTec
        Inav.FrHome = Me
        Inav.ShowDialog()
    End Sub
    ''' <summary>
    ''' Fr_Img is modeless and not kept in a field, so each click opens another window.
    ''' </summary>
    Private Sub Menu_Test_Img_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Test_Img.Click
        Dim Inav As New Fr_Img
        Inav.FrHome = Me
        Inav.Show()
    End Sub

#End Region

#Region " Gestione Visualizzazione Pulsanti "
    ''' <summary>
    ''' Rebuilds the two button lists from var.Login_Permessi and lays them out. The six menu
    ''' buttons are hidden first because Button_Posizione only touches buttons that are in
    ''' ArrBtnMenu; without this step, a button whose permission was removed would stay visible.
    ''' </summary>
    Public Sub load_Button()
        Btn_Clienti.Visible = False
        Btn_Opzioni.Visible = False
        Btn_Stat.Visible = False
        Btn_Menu_Registro.Visible = False
        Btn_Menu_Cassa.Visible = False
        Btn_Kiosk.Visible = False

        ArrBtnMenu.Clear()
        ' These checks look case-insensitively for a prefix such as "<cli" without the closing
        ' bracket, so a permission string holding "<cli9>" also shows Btn_Clienti. The Add order
        ' sets the left-to-right order, with Cassa placed before Registro.
        If InStr(var.Login_Permessi, "<cli", CompareMethod.Text) > 0 Then ArrBtnMenu.Add(Btn_Clienti)
        If InStr(var.Login_Permessi, "<opz", CompareMethod.Text) > 0 Then ArrBtnMenu.Add(Btn_Opzioni)
        If InStr(var.Login_Permessi, "<sta", CompareMethod.Text) > 0 Then ArrBtnMenu.Add(Btn_Stat)
        If InStr(var.Login_Permessi, "<cas", CompareMethod.Text) > 0 Then ArrBtnMenu.Add(Btn_Menu_Cassa)
        If InStr(var.Login_Permessi, "<reg", CompareMethod.Text) > 0 Then ArrBtnMenu.Add(Btn_Menu_Registro)
        ' The kiosk button depends only on isKiosk, not on any permission token.
        If isKiosk Then ArrBtnMenu.Add(Btn_Kiosk)

        ArrBtnMenuNew.Clear()
        ' The new-item buttons need the full token, bracket included, so "<cli9>" shows
        ' Btn_New_Cliente but "<cli1>" does not.
        If InStr(var.Login_Permessi, "<cli9>", CompareMethod.Text) > 0 Then ArrBtnMenuNew.Add(Btn_New_Cliente)
        If InStr(var.Login_Permessi, "<pre1>", CompareMethod.Text) > 0 Then ArrBtnMenuNew.Add(Btn_New_Prepagata)
        If InStr(var.Login_Permessi, "<ser9>", CompareMethod.Text) > 0 Then ArrBtnMenuNew.Add(Btn_New_Servizio)

        ' When both lists are empty, the top panel is hidden and Button_Posizione is skipped, so
        ' the printer and view buttons keep their previous state.
        If ArrBtnMenu.Count + ArrBtnMenuNew.Count > 0 Then
            Pan_Top.Visible = True
            Button_Posizione()
        Else
            Pan_Top.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Lays out the menu buttons left to right in 95-pixel steps, skipping the first GoBtn of them.
    ''' It then places the new-item column and the Next arrow, and re-applies the printer and view
    ''' state. Each call redoes the whole layout from XPos 0.
    ''' </summary>
    Private Sub Button_Posizione()
        Dim XPos As Integer = 0
        Dim I As Integer
        Dim NxtBtn As Boolean
        ' While buttons are scrolled off, Btn_Back takes the first 25 pixels.
        If GoBtn > 0 Then
            XPos = 25
            Btn_Back.Visible = True
            Btn_Back.Location = New Point(0, 0)
        Else
            Btn_Back.Visible = False
        End If
        NxtBtn = False
        For I = 0 To ArrBtnMenu.Count - 1
            ' A button is placed only if 20 pixels stay free for Btn_Next. With a width of 400 and
            ' GoBtn 1, button 0 is hidden and buttons 1, 2 and 3 land at 25, 120 and 215. Button 4
            ' needs 310 + 115 = 425, which fails, so it is hidden and Next appears at 310.
            If XPos + 95 + 20 < Pan_Menu.Width Then
                If GoBtn <= I Then
                    ArrBtnMenu(I).Visible = True
                    ArrBtnMenu(I).Location = New Point(XPos, 0)
                    XPos = XPos + 95
                Else
                    ArrBtnMenu(I).Visible = False
                End If
            Else
                ' XPos stops growing once one button fails, so every later button fails the same
                ' test and is hidden.
                NxtBtn = True
                ArrBtnMenu(I).Visible = False
            End If
        Next
        ' The three new-item buttons share one column at XPos and are stacked 25 pixels apart in
        ' ArrBtnMenuNew order. The column width is taken from Btn_New_Cliente for all of them.
        Btn_New_Cliente.Left = XPos
        Btn_New_Prepagata.Left = XPos
        Btn_New_Servizio.Left = XPos

        Btn_New_Cliente.Visible = False
        Btn_New_Prepagata.Visible = False
        Btn_New_Servizio.Visible = False

        If ArrBtnMenuNew.Count > 0 Then
            ' The column is shown whole or not at all. When it does not fit, all its buttons are
            ' hidden and Next is shown instead.
            If XPos + Btn_New_Cliente.Width + 20 < Pan_Menu.Width Then
                For I = 0 To ArrBtnMenuNew.Count - 1
                    ArrBtnMenuNew(I).Location = New Point(XPos, I * 25)
                    ArrBtnMenuNew(I).Visible = True
                Next
                XPos = XPos + Btn_New_Cliente.Width
            Else
                For I = 0 To ArrBtnMenuNew.Count - 1
                    ArrBtnMenuNew(I).Visible = False
                Next
                NxtBtn = True
            End If
        End If


        If NxtBtn Then
            Btn_Next.Visible = True
            Btn_Next.Location = New Point(XPos, 0)
            XPos = XPos + 25
        Else
            Btn_Next.Visible = False
        End If

        ' Only these four exact Server_Printer strings show the printer button; any other value
        ' hides it together with nothing else changing.
        If opz.Server_Printer = "server" Or opz.Server_Printer = "postazioni" Or opz.Server_Printer = "Client - scalo saldo automatico" Or opz.Server_Printer = "Server - scalo saldo automatico" Then
            Btn_Printer.Visible = True
            ' Under Mono a right-anchored button first shown after its hidden form was resized
            ' keeps its designer spot, off the window: line it up with Btn_Schede above it.
            Btn_Printer.Left = Btn_Schede.Left
            If var.pos_print = 1 Then
                Btn_Printer.Gradient_Color = System.Drawing.Color.ForestGreen
                Btn_Printer.Gradient_OverColor = System.Drawing.Color.LimeGreen

                ' A stored width of 0 or less falls back to 200 pixels.
                If var.pos_print_width > 0 Then
                    Pan_Printer.Width = var.pos_print_width
                Else
                    Pan_Printer.Width = 200
                End If

                Pan_Printer.Visible = True
                Split_Printer.Visible = True
            Else
                Btn_Printer.Gradient_Color = System.Drawing.Color.Black
                Btn_Printer.Gradient_OverColor = System.Drawing.Color.Black
                Pan_Printer.Visible = False
                Split_Printer.Visible = False
            End If
        Else
            Btn_Printer.Visible = False
        End If

        ' A var.pos_scheda of 1 shows Pan_Sch and hides Uc_Colonne1 and Pan_List; any other value
        ' does the reverse. The green gradient marks whichever of Btn_Schede and Btn_Lista is
        ' active.
        If var.pos_scheda = 1 Then
            Btn_Schede.Gradient_Color = System.Drawing.Color.ForestGreen
            Btn_Schede.Gradient_OverColor = System.Drawing.Color.LimeGreen

            Btn_Lista.Gradient_Color = System.Drawing.Color.Black
            Btn_Lista.Gradient_OverColor = System.Drawing.Color.DarkGray

            Uc_Colonne1.Visible = False
            Pan_List.Visible = False

            Pan_Sch.Visible = True
        Else
            Btn_Schede.Gradient_Color = System.Drawing.Color.Black
            Btn_Schede.Gradient_OverColor = System.Drawing.Color.Black

            Btn_Lista.Gradient_Color = System.Drawing.Color.LimeGreen
            Btn_Lista.Gradient_OverColor = System.Drawing.Color.LimeGreen

            Uc_Colonne1.Visible = True
            Pan_List.Visible = True

            Pan_Sch.Visible = False
        End If

    End Sub
    Private Sub Btn_Back_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Back.Click
        ' GoBtn never goes below 0, so Back at the first button only redraws.
        GoBtn = GoBtn - 1
        If GoBtn < 0 Then GoBtn = 0
        Button_Posizione()
    End Sub
    Private Sub Btn_Next_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Next.Click
        ' The cap applies only once GoBtn passes ArrBtnMenu.Count. With five menu buttons, a click
        ' from 5 gives 6, which is cut back to 4.
        GoBtn = GoBtn + 1
        If GoBtn > ArrBtnMenu.Count Then GoBtn = ArrBtnMenu.Count - 1
        Button_Posizione()
    End Sub
    ''' <summary>
    ''' Resizing redoes the layout, so buttons that no longer fit move behind Next and those that
    ''' now fit reappear.
    ''' </summary>
    Private Sub Pan_Menu_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pan_Menu.Resize
        Button_Posizione()
    End Sub

#End Region


End Class
