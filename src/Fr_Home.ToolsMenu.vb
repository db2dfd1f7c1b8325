' Handles the main form's tools, file and archive menus, each of which opens another form with a
' back-reference to this one, plus a few jobs that work on the shared `var` state. Bak_Mail_Report
' totals each user's movements for today from the live and archive databases and mails the text to
' `mail_mail`. Timer_msg_Tick sends scheduled messages to the stations at their set hour and
' minute. load_stampa_report sets the print flags from appearance record 1. registro_stampa_add
' and pDoc_PrintPage log print jobs and print one image page.
Imports System.Web.Mail
Imports System.IO
Imports Microsoft.Win32
Imports System.Net.Sockets
Imports System.Data.OleDb
Imports System.Management

Partial Public Class Fr_Home
    Inherits System.Windows.Forms.Form

#Region " Codice generato da Progettazione Windows Form "

#End Region

#Region " Variabili "

#End Region

#Region " Invio Mail "

#End Region
#Region " Funzioni/Comandi "
    ''' <summary>
    ''' Builds one text block per db_user row, with amounts in cents. Archive rows are added first,
    ''' then live rows, into the same five counters, so a day split across both databases is
    ''' combined. The counters are reset for each user.
    ''' </summary>
    Private Sub Bak_Mail_Report()
        Dim testo As String = ""
        Dim ds, ds2 As DataSet
        Dim cnMDBten As OleDbConnection
        Dim i, n, n2 As Integer
        Dim cs, cf As String
        cnMDBten = New OleDbConnection(var.Db_Conn)
        cnMDBten.Open()
        Try
        Dim user As New db_user

        Dim Tot_ent, Tot_use, tot_nav, tot, tot_bonus As Integer


        ds = New DataSet
        sub_db.Ricerca(var.Db_Conn, ds, "SELECT * FROM db_user ", Nothing)
        ' The bounds are 14-character yyyyMMddHHmmss strings, so text comparison orders them like
        ' times. The 999999 suffix sits above any real time of day, so every row starting and
        ' ending today falls inside.
        cs = Format(Date.Now, "yyyyMMdd") & "000000"
        cf = Format(Date.Now, "yyyyMMdd") & "999999"
        For n = 0 To ds.Tables(0).Rows.Count - 1
            Tot_ent = 0
            Tot_use = 0
            tot = 0
            tot_nav = 0
            tot_bonus = 0
            ds2 = New DataSet
            ' Rows with an empty dataorafine fail the > '' test and are left out, so only
            ' movements that have ended are counted.
            sub_db.Ricerca(var.Db_Conn, ds2, "SELECT * FROM db_mov WHERE (dataorainizio >= '" & cs & "' AND dataorafine <= '" & cf & "' AND dataorafine > '') AND user_id=" & ds.Tables(0).Rows(n).Item("id"), Nothing)


            Dim ds3 As New DataSet
            ' Same filter on the archive database, whose rows follow the same per-type rules as
            ' the live loop below.
            sub_db.Ricerca(var.Db_Arc_Conn, ds3, "SELECT * FROM db_mov WHERE (dataorainizio >= '" & cs & "' AND dataorafine <= '" & cf & "' AND dataorafine > '') AND user_id=" & ds.Tables(0).Rows(n).Item("id"), Nothing)
            For n2 = 0 To ds3.Tables(0).Rows.Count - 1
                ' Amounts are in cents. Per type: nav always adds to Navigazioni but counts as
                ' income only when login_tipo is 9. ver splits by sign. pre, stored positive, is
                ' subtracted from Uscite and Totale. bonus affects only Bonus.
                Select Case ds3.Tables(0).Rows(n2).Item("tipomov")
                    Case "nav"
                        tot_nav = tot_nav + ds3.Tables(0).Rows(n2).Item("valore")
                        If ds3.Tables(0).Rows(n2).Item("login_tipo") = 9 Then
                            Tot_ent = Tot_ent + ds3.Tables(0).Rows(n2).Item("valore")
                            tot = tot + ds3.Tables(0).Rows(n2).Item("valore")
                        End If
                    Case "ver"
                        ' A negative ver goes to Uscite as a negative number and lowers Totale by
                        ' adding it. Example: ver +500, ver -200 and pre 300 give Entrate 5.00,
                        ' Uscite -5.00 and Totale 0.00.
                        If ds3.Tables(0).Rows(n2).Item("valore") >= 0 Then
                            Tot_ent = Tot_ent + ds3.Tables(0).Rows(n2).Item("valore")
                            tot = tot + ds3.Tables(0).Rows(n2).Item("valore")
                        Else
                            Tot_use = Tot_use + ds3.Tables(0).Rows(n2).Item("valore")
                            tot = tot + ds3.Tables(0).Rows(n2).Item("valore")
                        End If
                    Case "pre"
                        Tot_use = Tot_use - ds3.Tables(0).Rows(n2).Item("valore")
                        tot = tot - ds3.Tables(0).Rows(n2).Item("valore")
                    ' sc_init, ven_pre, phone, print and abb are all handled the same way: the
                    ' amount is added to both Entrate and Totale.
                    Case "sc_init"
                        Tot_ent = Tot_ent + ds3.Tables(0).Rows(n2).Item("valore")
                        tot = tot + ds3.Tables(0).Rows(n2).Item("valore")
                    Case "ven_pre"
                        Tot_ent = Tot_ent + ds3.Tables(0).Rows(n2).Item("valore")
                        tot = tot + ds3.Tables(0).Rows(n2).Item("valore")
                    Case "bonus"
                        tot_bonus = tot_bonus + ds3.Tables(0).Rows(n2).Item("valore")
                    Case "phone"
                        Tot_ent = Tot_ent + ds3.Tables(0).Rows(n2).Item("valore")
                        tot = tot + ds3.Tables(0).Rows(n2).Item("valore")

                    Case "print"
                        Tot_ent = Tot_ent + ds3.Tables(0).Rows(n2).Item("valore")
                        tot = tot + ds3.Tables(0).Rows(n2).Item("valore")
                    Case "abb"
                        Tot_ent = Tot_ent + ds3.Tables(0).Rows(n2).Item("valore")
                        tot = tot + ds3.Tables(0).Rows(n2).Item("valore")
                End Select
            Next
            ' This loop must stay identical to the archive loop above, or the two sources would be
            ' totalled differently. Unknown tipomov values fall into Case Else and are ignored.
            For i = 0 To ds2.Tables(0).Rows.Count - 1
                Select Case ds2.Tables(0).Rows(i).Item("tipomov")
                    Case "nav"
                        tot_nav = tot_nav + ds2.Tables(0).Rows(i).Item("valore")
                        If ds2.Tables(0).Rows(i).Item("login_tipo") = 9 Then
                            Tot_ent = Tot_ent + ds2.Tables(0).Rows(i).Item("valore")
                            tot = tot + ds2.Tables(0).Rows(i).Item("valore")
                        End If
                    Case "ver"
                        If ds2.Tables(0).Rows(i).Item("valore") >= 0 Then
                            Tot_ent = Tot_ent + ds2.Tables(0).Rows(i).Item("valore")
                            tot = tot + ds2.Tables(0).Rows(i).Item("valore")
                        Else
                            Tot_use = Tot_use + ds2.Tables(0).Rows(i).Item("valore")
                            tot = tot + ds2.Tables(0).Rows(i).Item("valore")
                        End If
                    Case "pre"
                        Tot_use = Tot_use - ds2.Tables(0).Rows(i).Item("valore")
                        tot = tot - ds2.Tables(0).Rows(i).Item("valore")
                    Case "sc_init"
                        Tot_ent = Tot_ent + ds2.Tables(0).Rows(i).Item("valore")
                        tot = tot + ds2.Tables(0).Rows(i).Item("valore")
                    Case "ven_pre"
                        Tot_ent = Tot_ent + ds2.Tables(0).Rows(i).Item("valore")
                        tot = tot + ds2.Tables(0).Rows(i).Item("valore")
                    Case "bonus"
                        tot_bonus = tot_bonus + ds2.Tables(0).Rows(i).Item("valore")
                    Case "phone"
                        Tot_ent = Tot_ent + ds2.Tables(0).Rows(i).Item("valore")
                        tot = tot + ds2.Tables(0).Rows(i).Item("valore")

                    Case "print"
                        Tot_ent = Tot_ent + ds2.Tables(0).Rows(i).Item("valore")
                        tot = tot + ds2.Tables(0).Rows(i).Item("valore")
                    Case "abb"
                        Tot_ent = Tot_ent + ds2.Tables(0).Rows(i).Item("valore")
                        tot = tot + ds2.Tables(0).Rows(i).Item("valore")
                    Case Else
                End Select
            Next
            ' The title is written only before the first user. If db_user has no rows, the loop
            ' never runs and the mail goes out with an empty body.
            If testo = "" Then
                testo = "REPORT GIORNALIERO INCASSI" & Chr(10) & Chr(13)
            End If
            ' Lines end with Chr(10) followed by Chr(13), in that order, throughout the body.
            testo = testo & Chr(10) & Chr(13)
            testo = testo & "TOTALE MOVIMENTI DELL'UTENTE " & ds.Tables(0).Rows(n).Item("Nome") & Chr(10) & Chr(13)
            testo = testo & Chr(10) & Chr(13)
            ' Cents become currency units here: a Tot_ent of 1250 prints as 12.50, with the
            ' decimal sign taken from the regional settings.
            testo = testo & "Totale Entrate: " & FormatNumber(Tot_ent / 100, 2) & Chr(10) & Chr(13)
            testo = testo & "Totale Uscite: " & FormatNumber(Tot_use / 100, 2) & Chr(10) & Chr(13)
            testo = testo & "Totale: " & FormatNumber(tot / 100, 2) & Chr(10) & Chr(13)
            testo = testo & "Navigazioni: " & FormatNumber(tot_nav / 100, 2) & Chr(10) & Chr(13)
            testo = testo & "Bonus: " & FormatNumber(tot_bonus / 100, 2) & Chr(10) & Chr(13)
        Next
        Finally
            ' The connection is closed even if a query throws. In that case the exception leaves
            ' the method, and no mail is sent.
            cnMDBten.Close()
        End Try
        Dim msg As New MailMessage()

        ' Sender and recipient are the same address, so the report goes back to the configured
        ' mailbox.
        msg.From = mail_mail
        msg.To = mail_mail
        msg.Subject = "Report del " & Date.Now
        msg.Body = testo
        msg.Cc = ""

        ' Any non-empty mail_smtp compares greater than "". An empty setting falls back to the
        ' local machine.
        If mail_smtp > "" Then
            SmtpMail.SmtpServer = mail_smtp.Trim
        Else
            SmtpMail.SmtpServer = "127.0.0.1"
        End If


        ' A failed send is swallowed, so the report for that run is lost without any notice.
        Try
            SmtpMail.Send(msg)
        Catch exc As Exception

        End Try

    End Sub
#End Region

    Private Sub Menu_File_Arc_Disassocia_lPrepagate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menu_File_Arc_Disassocia_lPrepagate.Click
        Dim Rec_Prepagata As New Fr_Rec_Prepagate_Del
        Rec_Prepagata.FrHome = Me
        Rec_Prepagata.Icon = Me.Icon
        Rec_Prepagata.Show()
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only if attached with AddHandler. Unlike
    ''' menu_nas_wifi_Click, it does not set hsp.f.
    ''' </summary>
    Private Sub MenuItem11_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim hsp As New Fr_Opt_hsp
        hsp.Icon = Me.Icon
        hsp.Show()
    End Sub

    Private Sub Pan_Servizi_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Pan_Servizi.Paint

    End Sub

    Private Sub menu_nas_wifi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menu_nas_wifi.Click
        Dim hsp As New Fr_Opt_hsp
        hsp.f = Me
        hsp.Icon = Me.Icon
        hsp.Show()
    End Sub


    ''' <summary>
    ''' load_nas runs before var.wifi is tested. When the flag is not "S", the click does nothing
    ''' visible.
    ''' </summary>
    Private Sub menu_prepagata_wifi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menu_prepagata_wifi.Click
        Dim cls As New sw_opz
        cls.load_nas(Me)

        If var.wifi = "S" Then
            Dim pre As New Fr_Opt_hsp_01
            pre.FrHome = Me
            pre.Icon = Me.Icon
            pre.Show()
        End If
    End Sub

    ''' <summary>
    ''' Same gate as menu_prepagata_wifi_Click, but it opens the archive form.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem5.Click
        Dim cls As New sw_opz
        cls.load_nas(Me)

        If var.wifi = "S" Then
            Dim arc As New Fr_Arc_prepagate_hsp
            arc.FrHome = Me
            arc.Icon = Me.Icon
            arc.Show()
        End If

    End Sub
    ''' <summary>
    ''' Appends one row to Li_Printer, tagged with id and stamped with the time of the call. The
    ''' sub-item order must match the list's columns. tot_stampa is in cents as text: "150" shows as
    ''' 1.50, and a non-numeric value makes CDbl throw.
    ''' </summary>
    Public Sub registro_stampa_add(ByVal id As String, ByVal nome_stampante As String, ByVal nome_pc As String, ByVal nome_cliente As String, ByVal tot_stampa As String, ByVal pag As String)
        Dim it As New ListViewItem
        it.Tag = id
        it.Text = Format(Now, "dd/MM/yyyy HH:mm:ss")
        it.SubItems.Add(nome_stampante)
        it.SubItems.Add(nome_pc)
        it.SubItems.Add(nome_cliente)
        it.SubItems.Add(FormatNumber(CDbl(tot_stampa) / 100, 2))
        it.SubItems.Add(pag)
        Li_Printer.Items.Add(it)
    End Sub
    Private Sub Pan_Sch_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Pan_Sch.Paint

    End Sub


    Private Sub MenuItem11_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem11.Click
        Dim Rec_Prepagata As New Fr_Rec_prepagate_assegnate()

        Rec_Prepagata.FrHome = Me
        Rec_Prepagata.Icon = Me.Icon
        Rec_Prepagata.ShowDialog()
        Rec_Prepagata.Dispose() ' under Mono an undisposed dialog's finalizer touches its owner and ends the program
        Rec_Prepagata = Nothing
    End Sub

    ''' <summary>
    ''' Shown modally like Fr_Rec_prepagate_assegnate, but this form is only released, not disposed.
    ''' </summary>
    Private Sub Menu_strumenti_walletgardern_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menu_strumenti_walletgardern.Click
        Dim Rec_wallet As New Fr_Rec_Aspetto_web()

        Rec_wallet.fr_home = Me
        Rec_wallet.Icon = Me.Icon
        Rec_wallet.ShowDialog()
        Rec_wallet = Nothing
    End Sub

    Private Sub Pan_Top_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Pan_Top.Paint

    End Sub

    ''' <summary>
    ''' Keeps one betting form: while FrmBet holds an instance, a click brings it forward instead of
    ''' creating another.
    ''' </summary>
    Private Sub Menu_Strumenti_Scommesse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menu_Strumenti_Scommesse.Click

        If IsNothing(FrmBet) Then
            FrmBet = New Fr_Rec_Scommesse
            FrmBet.frhome = Me
            FrmBet.Icon = Me.Icon
            FrmBet.Show()
        Else
            FrmBet.BringToFront()
        End If


    End Sub

    Private Sub Menu_Strumenti_MsgAutp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menu_Strumenti_MsgAutp.Click
        Dim Rec_wallet As New Fr_Messaggio_Automatico()

        Rec_wallet.Fr_Home = Me
        Rec_wallet.Icon = Me.Icon
        Rec_wallet.ShowDialog()

    End Sub
    ''' <summary>
    ''' Walks four parallel lists indexed by i, with the text list setting the count, so all four
    ''' must have the same length. A message fires when the current hour and minute match and its
    ''' flag is "ko". Marking it "ok" keeps later ticks in the same minute from sending it again.
    ''' For example, a 14:30 message with a 10-second timer is sent once, on the first tick at
    ''' 14:30. Nothing here sets a flag back to "ko".
    ''' </summary>
    Private Sub Timer_msg_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer_msg.Tick
        Dim i, y As Integer
        Try

            For i = 0 To var.ar_messaggio_testo.Count - 1
                ' The shared var.msg_* fields are overwritten on every pass, so after the tick
                ' they hold the last message in the list.
                var.msg_ora_ora = var.ar_messaggio_ora.Item(i)
                var.msg_ora_min = var.ar_messaggio_minuto.Item(i)
                var.msg_testo = var.ar_messaggio_testo.Item(i)

                If var.msg_ora_ora = DateTime.Now.Hour And var.msg_ora_min = DateTime.Now.Minute Then
                    If var.ar_messaggio_inviato.Item(i) = "ko" Then
                        For y = 0 To var.ArrPos.Count - 1
                            ' Every ArrPos item must be an inav_postazione. Any exception, here or
                            ' above, jumps to the empty Catch and skips the remaining messages for
                            ' this tick.
                            DirectCast(var.ArrPos(y), inav_postazione).Invia_Dati(401, var.msg_testo)
                        Next
                    End If
                    var.ar_messaggio_inviato.Item(i) = "ok"
                End If

            Next

        Catch ex As Exception
        End Try

    End Sub

    Private Sub Print_Pagina_Report_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Print_Pagina_Report.BeginPrint

    End Sub

    Private Sub Menu_Strumenti_ImpoPostazioni_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menu_Strumenti_ImpoPostazioni.Click
        Dim Rec_Postazioni_Impo As New Fr_Postazioni_Impo()

        Rec_Postazioni_Impo.Fr_Home = Me
        Rec_Postazioni_Impo.Icon = Me.Icon
        Rec_Postazioni_Impo.ShowDialog()
    End Sub

    Private Sub Menu_Wifi_Postazioni_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menu_Wifi_Postazioni.Click
        ' FrmPosWif is reused, not created here, so it must already hold an instance before this
        ' menu is used.
        FrmPosWif.Fr_Home = Me
        FrmPosWif.Icon = Me.Icon
        FrmPosWif.Show()
    End Sub

    Private Sub Menu_File_New_Gruppi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menu_File_New_Gruppi.Click
        Dim Rec_Postazioni As New Fr_Rec_Gruppi()

        Rec_Postazioni.FrHome = Me
        Rec_Postazioni.Icon = Me.Icon
        ' The child's taskbar setting is copied only when it starts True. The new form appears in
        ' the taskbar only if both forms allow it.
        If (Rec_Postazioni.ShowInTaskbar = True) Then Rec_Postazioni.ShowInTaskbar = Me.ShowInTaskbar
        Rec_Postazioni.idrec = 0
        Rec_Postazioni.Show()
    End Sub



    Private Sub Menu_Arc_Gruppi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menu_Arc_Gruppi.Click
        Dim Rec_Postazioni As New Fr_Arc_gruppi()

        Rec_Postazioni.FrHome = Me
        Rec_Postazioni.Icon = Me.Icon
        If (Rec_Postazioni.ShowInTaskbar = True) Then Rec_Postazioni.ShowInTaskbar = Me.ShowInTaskbar
        Rec_Postazioni.Show()
    End Sub

    ''' <summary>
    ''' Reads appearance record 1 and scans its Accesso text for tags, ignoring case. For example,
    ''' Accesso "&lt;PR&gt;" sets stampa_report True and stampa_saldo False. InStr returns 0 when a
    ''' tag is missing, so an empty Accesso turns both flags off.
    ''' </summary>
    Public Sub load_stampa_report()
        Dim stampa_aspetto As New db_aspetto
        stampa_aspetto.Id = 1
        stampa_aspetto.Rec_Find(var.Db_Conn, Nothing)
        If InStr(stampa_aspetto.Accesso, "<pr>", CompareMethod.Text) > 0 Then
            var.stampa_report = True
        Else
            var.stampa_report = False
        End If
        If InStr(stampa_aspetto.Accesso, "<pc>", CompareMethod.Text) > 0 Then
            var.stampa_saldo = True
        Else
            var.stampa_saldo = False
        End If
        stampa_aspetto = Nothing
    End Sub

    Private Sub Menu_Arc_Messaggi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menu_Arc_Messaggi.Click
        Dim Rec_Postazioni_Impo As New Fr_Messaggio_Automatico_Arc()

        Rec_Postazioni_Impo.Fr_Home = Me
        Rec_Postazioni_Impo.Icon = Me.Icon
        Rec_Postazioni_Impo.Show()
    End Sub

    Private Sub Menu_File_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menu_File.Click

    End Sub

    ''' <summary>
    ''' The splash form is created but not shown; only registrazione_ok is called on it, with this
    ''' form as its FrHome.
    ''' </summary>
    Private Sub MenuItem14_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem14.Click
        Dim fsplash As New Fr_Splash
        fsplash.FrHome = Me
        fsplash.registrazione_ok()
    End Sub

    Private Sub Menu_Arc_Stampe_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menu_Arc_Stampe.Click
        Dim Rec_Postazioni_Impo As New Fr_Arc_Stampe()

        Rec_Postazioni_Impo.frhome = Me
        Rec_Postazioni_Impo.Icon = Me.Icon
        Rec_Postazioni_Impo.Show()
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem16.Click
        Dim crs As New class_crs
        crs.pin("00000")
    End Sub

    Private Sub Btn_Stat_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Stat.Click

    End Sub

    Private Sub SockLib_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles SockLib.Enter

    End Sub

    ''' <summary>
    ''' The loop runs 500,001 times, and each &amp; copies the whole string, so the time grows with
    ''' the square of the length. The box shows "end:500001".
    ''' </summary>
    Private Sub MenuItem17_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem17.Click

        Dim a As String = ""
        For i As Integer = 0 To 500000
            a = a & "1"
        Next
        MsgBox("end:" & Len(a))


    End Sub

    Private Sub MenuItem18_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem18.Click
        Dim stat As New Fr_Statistiche
        stat.frhome = Me
        stat.ShowDialog()
    End Sub

    Private Sub pDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pDoc.PrintPage
        Dim orizzontale As Boolean = True
        ' With millimetres as the unit, the 210 by 297 rectangle below is A4 portrait size. The
        ' Select Case on Landscape has no effect on the output.
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        Select Case e.PageSettings.Landscape
            Case False

            Case orizzontale

        End Select

        ' var.stampa_testo_new must hold valid Base64, or FromBase64String throws. A Bitmap built
        ' from a stream needs that stream open while the image is alive, which is why the image is
        ' disposed before the stream.
        Dim mStream As New System.IO.MemoryStream(Convert.FromBase64String(var.stampa_testo_new))
        Dim objImage As Image = New Bitmap(mStream)
        e.Graphics.DrawImage(objImage, 0, 0, 210, 297)
        objImage.Dispose()
        mStream.Dispose()

        ' Every print job from this document is exactly one page.
        e.HasMorePages = False

    End Sub

    Private Sub Menu_Strumenti_ImpoStampanti_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menu_Strumenti_ImpoStampanti.Click
        Dim Rec_Postazioni_Impo As New Fr_Rec_Stampanti_gruppo()

        Rec_Postazioni_Impo.Fr_Home = Me
        Rec_Postazioni_Impo.Icon = Me.Icon
        Rec_Postazioni_Impo.ShowDialog()
    End Sub


End Class
