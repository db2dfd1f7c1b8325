' Prints two documents for the client record being edited and opens a linked dialog. The privacy
' PrintPage handler builds a declaration from the form fields, and for a minor also from the
' guardian's stored record. It appends the configured privacy body for indice_privacy and hands
' the text to Stampa_Righe, which word-wraps it onto the page. The smart-card menu handler prints
' Print_SmartCard, whose PrintPage handler draws a card layout and fits the record's first stored
' photo through Crop. Both handlers rely on idrec and on the options and connection string held by
' FrHome, and Btn_Versa validates and optionally saves the record before opening Fr_Rec_Versa.
Imports System.Data.OleDb


Partial Public Class Fr_Rec_Clienti
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Draws one page, since HasMorePages keeps its default; only portrait pages get content, and
    ''' the wording depends on Clienti_Tessera, T_DataNascita.Checked and indice_privacy.
    ''' </summary>
    Private Sub Print_Privacy_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles Print_Privacy.PrintPage
        Dim forma As Boolean = True


        ' Must run before any drawing so that the fixed coordinates below, such as the 190-wide
        ' text column and the caption at y 260, are read in the units Pagina_Millimetri sets on
        ' this Graphics.
        Pagina_Millimetri(e.Graphics)


        'Parametri modalitàpassword, stampa in automatico anche la password.
        Dim StampaPwd As Boolean = True


        Dim Pen1 As New Pen(Color.Black, 1.0F)

        ' Fonts come from Font_Millimetri so their sizes agree with the page units set above.
        Dim FontTitolo As Font = Font_Millimetri("Verdana", 12, FontStyle.Bold)
        Dim FontCorpo As Font = Font_Millimetri("Verdana", 12, FontStyle.Regular)
        Dim FontFisso As Font = Font_Millimetri("Verdana", 9, FontStyle.Bold)
        Dim Font As Font = Font_Millimetri("Verdana", 9, FontStyle.Regular)


        ' Collects the whole text as paragraphs separated by vbCrLf, which is the separator
        ' Stampa_Righe splits on.
        Dim Testo As New System.Text.StringBuilder("")

        Dim Landscape As Boolean = e.PageSettings.Landscape
        If Not Landscape Then
            ' Centres the title in a 180-wide band starting at x 15: a title measuring 60 wide
            ' starts at 15 + (180 - 60) / 2 = 75.
            e.Graphics.DrawString(FrHome.opz.Clienti_Privacy_Titolo(indice_privacy), FontTitolo, Brushes.Black, 15 + (180 - e.Graphics.MeasureString(FrHome.opz.Clienti_Privacy_Titolo(indice_privacy), FontTitolo).Width) / 2, 10)
            e.Graphics.DrawString(Format(Now, "dd/MM/yyyy"), FontFisso, Brushes.Black, 10, 25)

            Dim Biblio As Boolean = True

            ' "S" selects the card-holder wording, which adds card numbers and the
            ' username/password footer; any other value gives the plain declaration with a
            ' signature caption.
            If FrHome.opz.Clienti_Tessera = "S" Then
                Biblio = True
            Else
                Biblio = False
            End If

            If Not Biblio Then
                ' The birth date is written only when its picker is checked; the two sentences are
                ' otherwise identical.
                If T_DataNascita.Checked Then
                    Testo.Append("Il sottoscritto " _
                    & UCase$(T_Cognome.Text.Trim) & " " _
                    & UCase$(T_Nome.Text.Trim) & " nato a " _
                    & UCase$(T_LuogoNascita.Text.Trim) & " il " _
                    & Format(T_DataNascita.Value, "dd/MM/yyyy") & " e residente a " _
                    & UCase$(T_Citta.Text.Trim) _
                    & " identificato mediante " _
                    & UCase$(Co_Doc_Tipo.Text.Trim) & " nr. " _
                    & UCase$(T_Doc_Numero.Text.Trim) & " rilasciata il " _
                    & Format(T_Doc_Rilasc_il.Value, "dd/MM/yyyy") & " da " _
                    & UCase$(T_Doc_Rilasc_da.Text.Trim) _
                    & vbCrLf)
                Else
                    Testo.Append("Il sottoscritto " _
                    & UCase$(T_Cognome.Text.Trim) & " " _
                    & UCase$(T_Nome.Text.Trim) & " nato a " _
                    & UCase$(T_LuogoNascita.Text.Trim) & " e residente a " _
                    & UCase$(T_Citta.Text.Trim) _
                    & " identificato mediante " _
                    & UCase$(Co_Doc_Tipo.Text.Trim) & " nr. " _
                    & UCase$(T_Doc_Numero.Text.Trim) & " rilasciata il " _
                    & Format(T_Doc_Rilasc_il.Value, "dd/MM/yyyy") & " da " _
                    & UCase$(T_Doc_Rilasc_da.Text.Trim) _
                    & vbCrLf)
                End If

                Testo.Append(vbCrLf)
                Testo.Append(FrHome.opz.Clienti_Privacy_Corpo(indice_privacy))
                ' Wraps the text 190 wide from x 10, starting at y 30 with 4 units per line; the
                ' returned end position is ignored, so the caption below sits at a fixed height
                ' whatever the text length.
                Stampa_Righe(Testo.ToString, Font, 10, 190, 30, 4, e)
                e.Graphics.DrawString("IL SOTTOSCRITTO", FontFisso, Brushes.Black, 130, 260)
            Else

                If T_DataNascita.Checked Then
                    '1,2
                    If indice_privacy <> 2 Then
                        Testo.Append("Il sottoscritto " _
                        & UCase$(T_Cognome.Text.Trim) & " " _
                        & UCase$(T_Nome.Text.Trim) & " nato a " _
                        & UCase$(T_LuogoNascita.Text.Trim) & " il " _
                        & Format(T_DataNascita.Value, "dd/MM/yyyy") & " e residente (vedi dati iscrizione Servizio Bibliotecario Provinciale Tessera n. " & T_Uid.Text & ") identificato mediante: documento d'identità in corso di validità di cui allego copia - " _
                        & UCase$(Co_Doc_Tipo.Text.Trim) & " nr. " _
                        & UCase$(T_Doc_Numero.Text.Trim) & " rilasciata il " _
                        & Format(T_Doc_Rilasc_il.Value, "dd/MM/yyyy") & " da " _
                        & UCase$(T_Doc_Rilasc_da.Text.Trim) _
                        & vbCrLf)
                        Testo.Append("valendomi della facoltà concessa dall’art. 47 del D.P.R. 445/2000 ed a conoscenza che in caso di dichiarazioni mendaci saranno applicate nei miei confronti le pene stabilite dal Codice Penale e dalle leggi speciali in materia (art. 76 D.P.R. 445/2000) e in caso di dichiarazioni non veritiere, è prevista la decadenza dal beneficio eventualmente conseguito (art. 75 D.P.R. 445/2000),")
                    Else
                        '3
                        Dim c_cli As New db_anagrafiche

                        Dim dbconn As New OleDbConnection(FrHome.var.Db_Conn)
                        dbconn.Open()
                        ' Finds the guardian by the login id typed in T_Note_2; single quotes are
                        ' doubled so the value stays inside the SQL string literal.
                        c_cli.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE Login_Uid='" & T_Note_2.Text.Replace("'", "''") & "'", dbconn)

                        Dim ut_Cognome As String = c_cli.Cognome
                        Dim ut_Nome As String = c_cli.Nome
                        Dim ut_Nato_Citta As String = c_cli.Nato_Citta
                        ' Stored dates are read as yyyyMMdd strings and rearranged by position, so
                        ' "20050317" becomes "17/03/2005".
                        Dim ut_Nato_Data As String = Mid$(c_cli.Nato_Data, 7, 2) & "/" & Mid$(c_cli.Nato_Data, 5, 2) & "/" & Mid$(c_cli.Nato_Data, 1, 4)
                        Dim ut_Res_Indirizzo As String = c_cli.Res_Indirizzo
                        Dim ut_Doc_Num As String = c_cli.Doc_Num
                        Dim ut_Doc_Desc As String = c_cli.Doc_Desc
                        Dim ut_Doc_Num_1 As String = c_cli.Doc_Num
                        Dim ut_Doc_Rilasc_Da As String = c_cli.Doc_Rilasc_Da
                        Dim ut_Note As String = c_cli.Annotazioni
                        Dim ut_Doc_Rilasc_il As String = Mid$(c_cli.Doc_Rilasc_il, 7, 2) & "/" & Mid$(c_cli.Doc_Rilasc_il, 5, 2) & "/" & Mid$(c_cli.Doc_Rilasc_il, 1, 4)
                        dbconn.Close()

                        Testo.Append("Il sottoscritto " _
                        & UCase$(ut_Cognome) & " " _
                        & UCase$(ut_Nome) & " nato a " _
                        & UCase$(ut_Nato_Citta) & " il " _
                        & UCase$(ut_Nato_Data) & " e residente (vedi dati iscrizione Servizio Bibliotecario Tessera nr. " & T_Note_2.Text & ")")

                        Testo.Append(" identificato mediante: documento d'idendità in corso di validità di cui allego copia - " _
                        & ut_Doc_Desc & " nr. " _
                        & ut_Doc_Num_1 & " rilasciata il " _
                        & ut_Doc_Rilasc_il & " da " _
                        & ut_Doc_Rilasc_Da & ", in qualità di ")

                        Testo.Append("genitore/tutore iscrive il minore " _
                        & UCase$(T_Cognome.Text.Trim) & " " _
                        & UCase$(T_Nome.Text.Trim) & " nato a " _
                        & UCase$(T_LuogoNascita.Text.Trim) & " il " _
                        & CStr(T_DataNascita.Value) & " e residente (vedi dati iscrizione Servizio Bibliotecario Tessera nr. " & UCase$(T_Uid.Text) & ") identificato mediante: FOTOGRAFIA o DOCUMENTO DI IDENTITA' in corso di validità di cui allego copia - " _
                        & UCase$(Co_Doc_Tipo.Text.Trim) & " nr. " _
                        & UCase$(T_Doc_Numero.Text.Trim) & " rilasciata il " _
                        & Format(T_Doc_Rilasc_il.Value, "dd/MM/yyyy") & " da " _
                        & UCase$(T_Doc_Rilasc_da.Text.Trim) _
                        & vbCrLf)

                        Testo.Append("Io genitore/tutore, valendomi della facoltà concessa dall’art. 47 del D.P.R. 445/2000 ed a conoscenza che in caso di dichiarazioni mendaci saranno applicate nei miei confronti le pene stabilite dal Codice Penale e dalle leggi speciali in materia (art. 76 D.P.R. 445/2000) e in caso di dichiarazioni non veritiere, è prevista la decadenza dal beneficio eventualmente conseguito (art. 75 D.P.R. 445/2000),")
                    End If
                Else
                    ' Without a birth date this shorter sentence is used for every index, and no
                    ' guardian lookup happens.
                    Testo.Append("Il sottoscritto " _
                    & UCase$(T_Cognome.Text.Trim) & " " _
                    & UCase$(T_Nome.Text.Trim) & " nato a " _
                    & UCase$(T_LuogoNascita.Text.Trim) & " e residente a " _
                    & UCase$(T_Citta.Text.Trim) _
                    & " identificato mediante " _
                    & UCase$(Co_Doc_Tipo.Text.Trim) & " nr. " _
                    & UCase$(T_Doc_Numero.Text.Trim) & " rilasciata il " _
                    & Format(T_Doc_Rilasc_il.Value, "dd/MM/yyyy") & " da " _
                    & UCase$(T_Doc_Rilasc_da.Text.Trim))
                End If

                ' Reloads the saved record by idrec only to read pwd_change: a value of 1
                ' suppresses the credentials footer, any other value prints it.
                Dim c_cli_1 = New db_anagrafiche
                Dim dbConn_1 = New OleDbConnection(FrHome.var.Db_Conn)

                dbConn_1.Open()

                c_cli_1.Id = idrec
                c_cli_1.Rec_Find(FrHome.var.Db_Conn, dbConn_1)
                If c_cli_1.pwd_change = 1 Then StampaPwd = False Else StampaPwd = True

                dbConn_1.Close()


                ' Four blank lines separate declaration from body, because Stampa_Righe advances
                ' one line step for each empty paragraph.
                Testo.Append(vbCrLf)
                Testo.Append(vbCrLf)
                Testo.Append(vbCrLf)
                Testo.Append(vbCrLf)



                Testo.Append(FrHome.opz.Clienti_Privacy_Corpo(indice_privacy))
                Testo.Append(vbCrLf)
                Testo.Append(vbCrLf)


                'testo Privacy
                Stampa_Righe(Testo.ToString, Font, 10, 190, 35, 4, e)


                ' righe_pwd is the vertical position of the credentials footer; when empty it is
                ' set to 280, and Val turns the stored value into the drawing row.
                If FrHome.opz.righe_pwd = "" Then FrHome.opz.righe_pwd = 280
                Dim riga As Integer
                riga = Val(FrHome.opz.righe_pwd)

                ' Credentials print only when a username exists and StampaPwd is still True; the
                ' dashed rule starts at x 0 and the text sits 5 units below it.
                If T_Uid.Text <> "" Then
                    If StampaPwd = True Then
                        e.Graphics.DrawString("-------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------", FontFisso, Brushes.Black, 0, riga)
                        e.Graphics.DrawString("Dati per utilizzare le postazioni:  Username: " & T_Uid.Text & "   Password: " & T_Pwd.Text, FontFisso, Brushes.Black, 10, riga + 5)
                    End If
                End If

            End If
        Else
            If Landscape = forma Then
            End If

        End If
    End Sub

    ''' <summary>
    ''' Draws txt word-wrapped to width ww from (xx, yy), moving down hh per line, and returns the y
    ''' just below the last paragraph.
    ''' </summary>
    Private Function Stampa_Righe(ByVal txt As String, ByVal txtfont As Font, ByVal xx As Integer, ByVal ww As Integer, ByVal yy As Integer, ByVal hh As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Integer
        Dim mm() As String
        ' The appended vbCrLf makes the last split element always empty, which is why the loop
        ' stops at UBound - 1; "A" & vbCrLf & vbCrLf & "B" splits into A, empty, B, empty.
        mm = Split(txt & vbCrLf, vbCrLf, , vbBinaryCompare)
        Dim i As Integer
        For i = 0 To UBound(mm) - 1
            ' Empty paragraphs draw nothing but still advance yy below, so consecutive vbCrLf
            ' produce blank lines.
            If mm(i) > "" Then
                Dim rr() As String
                ' Same trailing-separator trick: the final empty element after the last space is
                ' skipped by the inner loop bound.
                rr = Split(mm(i) & " ", " ")
                Dim tmp As String = ""
                Dim out As String = ""
                Dim j As Integer
                For j = 0 To UBound(rr) - 1
                    tmp = tmp & rr(j) & " "
                    ' tmp is the candidate line including the current word; once it is wider than
                    ' ww, the words already in out are drawn and the current word starts the next
                    ' line.
                    If e.Graphics.MeasureString(tmp, txtfont).Width > ww Then
                        e.Graphics.DrawString(out, txtfont, Brushes.Black, xx, yy)
                        yy = yy + hh
                        tmp = rr(j) & " "
                        out = ""
                    End If
                    out = out & rr(j) & " "
                Next

                'se ci sono ancora parole non stampate le stamperò qui
                e.Graphics.DrawString(out, txtfont, Brushes.Black, xx, yy)

                ' doc_rig counts drawn paragraphs, not wrapped lines.
                doc_rig = doc_rig + 1

            End If
            ' For the example above, starting at y 30 with step 4: A prints at 30, the empty
            ' paragraph moves to 38, B prints at 38 and the function returns 42.
            yy = yy + hh
        Next

        Stampa_Righe = yy
    End Function

    Private Sub Menu_SmartCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_SmartCard.Click

        ' The card is printed only for a saved record, since the photo query keys on idrec.
        If idrec <= 0 Then Exit Sub

        PrintDialog1.Document = Print_SmartCard

        ' Landscape is set on the document's default page settings before the dialog opens, so
        ' each printed page inherits it.
        PrintDialog1.Document.DefaultPageSettings.Landscape = True
        PrintDialog1.AllowPrintToFile = False
        If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PrintDialog1.Document.Print()
        End If

    End Sub
    Private Sub Print_SmartCard_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles Print_SmartCard.PrintPage

        Pagina_Millimetri(e.Graphics)


        Dim penNeroO0 As New Pen(Color.Black, 1.0F)

        Dim fontinitesto As Font = Font_Millimetri("Verdana", 7, FontStyle.Regular)
        Dim fontEmail As Font = Font_Millimetri("Verdana", 7, FontStyle.Bold)
        Dim fontSpiegazione As Font = Font_Millimetri("Verdana", 5, FontStyle.Bold)

        Dim fontTitolo As Font = Font_Millimetri("Verdana", 13, FontStyle.Bold)

        Dim coloresfondoNAV As Color = Color.FromArgb(5, 40, 40)
        Dim coloresfondogiallo As Color = Color.FromArgb(245, 231, 44)
        Dim coloreverde As Color = Color.FromArgb(0, 0, 255)
        Dim colorenero As Color = Color.FromArgb(0, 0, 0)


        ' Dark bands across the top (y 0 to 7) and bottom (y 48 to 55) of an 85-wide layout, with
        ' a yellow strip down the left side.
        e.Graphics.FillRectangle(New SolidBrush(coloresfondoNAV), 0, 0, 85, 7)
        e.Graphics.FillRectangle(New SolidBrush(coloresfondoNAV), 0, 48, 85, 7)
        e.Graphics.FillRectangle(New SolidBrush(coloresfondogiallo), 0, 8, 21, 39)

        Dim cmd01 As OleDbCommand
        Dim rec01 As OleDbDataReader
        Dim conn As OleDbConnection

        conn = New OleDbConnection(FrHome.var.Db_Conn)
        conn.Open()

        ' Only the first row is read, so with several images the one with the lowest id is used.
        cmd01 = New OleDbCommand("SELECT * FROM db_img WHERE tabella_nome = 'cli' AND tabella_id = " & idrec & " ORDER BY id", conn)
        rec01 = cmd01.ExecuteReader(CommandBehavior.SingleResult)
        If rec01.Read Then

            ' Image files live under the startup folder named by six-digit zero-padded id, so id
            ' 42 maps to 000042.png; a missing file leaves the photo frame empty.
            If System.IO.File.Exists(Application.StartupPath + "\immagini\" & Format(rec01("id"), "000000") & ".png") Then


                Dim FotoFoto As New PictureBox
                Dim eloadImg As Image

                Dim PictureImg As New Bitmap(Application.StartupPath + "/immagini/" & Format(rec01("id"), "000000") & ".png")

                Dim coeff As Double = 0

                ' Picks a crop size with the 26:33 ratio of the photo box that keeps the shorter
                ' side: a 400x300 image gives coeff 300 / 33, base 236 and altezza 300; a 260x400
                ' image gives coeff 10, base 260 and altezza 330.
                If PictureImg.Width > PictureImg.Height Then
                    coeff = PictureImg.Height / 33
                Else
                    coeff = PictureImg.Width / 26
                End If

                Dim base As Integer = Int(26 * coeff)
                Dim altezza As Integer = Int(33 * coeff)

                ' Crop scales and centres the picture into that size, and DrawImage then shrinks
                ' it into the 26 by 33 box.
                eloadImg = Crop(PictureImg, base, altezza)
                e.Graphics.DrawImage(eloadImg, New Rectangle(56, 11, 26, 33))

            End If


        End If

        ' The reader and connection close only after the image has been loaded from disk.
        rec01.Close()
        conn.Close()

        ' Two nested frames surround the photo, one unit apart, the inner one matching the image
        ' rectangle.
        e.Graphics.DrawRectangle(New Pen(coloresfondoNAV, 0.3), 55, 10, 28, 35) 'box foto
        e.Graphics.DrawRectangle(New Pen(coloresfondoNAV, 0.3), 56, 11, 26, 33) 'box foto

        ' Each field row gets an underline from x 22 to 52 and a 3-unit tick at its left end;
        ' labels sit at y 10 + 5k, values two units lower and the underline at y 15 + 5k.
        e.Graphics.DrawLine(New Pen(coloreverde, 0.2), 22, 15, 52, 15)
        e.Graphics.DrawLine(New Pen(coloreverde, 0.2), 22, 15, 22, 12)
        e.Graphics.DrawLine(New Pen(coloreverde, 0.2), 22, 20, 52, 20)
        e.Graphics.DrawLine(New Pen(coloreverde, 0.2), 22, 20, 22, 17)
        e.Graphics.DrawLine(New Pen(coloreverde, 0.2), 22, 25, 52, 25)
        e.Graphics.DrawLine(New Pen(coloreverde, 0.2), 22, 25, 22, 22)
        e.Graphics.DrawLine(New Pen(coloreverde, 0.2), 22, 30, 52, 30)
        e.Graphics.DrawLine(New Pen(coloreverde, 0.2), 22, 30, 22, 27)
        e.Graphics.DrawLine(New Pen(coloreverde, 0.2), 22, 35, 52, 35)
        e.Graphics.DrawLine(New Pen(coloreverde, 0.2), 22, 35, 22, 32)
        e.Graphics.DrawLine(New Pen(coloreverde, 0.2), 22, 40, 52, 40)
        e.Graphics.DrawLine(New Pen(coloreverde, 0.2), 22, 40, 22, 37)
        e.Graphics.DrawLine(New Pen(coloreverde, 0.2), 22, 45, 52, 45)
        e.Graphics.DrawLine(New Pen(coloreverde, 0.2), 22, 45, 22, 42)

        'titolo
        e.Graphics.DrawString("PERSONAL CARD", fontTitolo, New SolidBrush(Color.White), (85 - e.Graphics.MeasureString("PERSONAL CAR", fontTitolo).Width) / 2, 1)

        ' Centres the footer across the full 85 width inside the bottom band.
        e.Graphics.DrawString("LA CARD E' PERSONALE E NON CEDIBILE A TERZI", fontEmail, New SolidBrush(Color.White), (85 - e.Graphics.MeasureString("LA CARD E' PERSONALE E NON CEDIBILE A TERZI", fontEmail).Width) / 2, 50)

        'etichette descrizioni
        e.Graphics.DrawString("codice cliente", fontSpiegazione, New SolidBrush(coloresfondoNAV), 21.5, 10)
        e.Graphics.DrawString("cognome", fontSpiegazione, New SolidBrush(coloresfondoNAV), 21.5, 15)
        e.Graphics.DrawString("nome", fontSpiegazione, New SolidBrush(coloresfondoNAV), 21.5, 20)
        e.Graphics.DrawString("nato a", fontSpiegazione, New SolidBrush(coloresfondoNAV), 21.5, 25)
        e.Graphics.DrawString("il", fontSpiegazione, New SolidBrush(coloresfondoNAV), 21.5, 30)
        e.Graphics.DrawString("tipo documento", fontSpiegazione, New SolidBrush(coloresfondoNAV), 21.5, 35)
        e.Graphics.DrawString("numero - scadenza doc.", fontSpiegazione, New SolidBrush(coloresfondoNAV), 21.5, 40)


        'corpo
        e.Graphics.DrawString(T_EMail.Text.Trim, fontinitesto, New SolidBrush(colorenero), 23, 12)
        ' Values are printed as typed, trimmed but not upper-cased, unlike the privacy text.
        e.Graphics.DrawString(T_Cognome.Text.Trim, fontinitesto, New SolidBrush(colorenero), 23, 17)
        e.Graphics.DrawString(T_Nome.Text.Trim, fontinitesto, New SolidBrush(colorenero), 23, 22)
        e.Graphics.DrawString(T_LuogoNascita.Text.Trim, fontinitesto, New SolidBrush(colorenero), 23, 27)
        ' An unchecked birth date leaves its row blank.
        If T_DataNascita.Checked Then e.Graphics.DrawString(Format(T_DataNascita.Value, "dd/MM/yyyy"), fontinitesto, New SolidBrush(colorenero), 23, 32)
        e.Graphics.DrawString(Co_Doc_Tipo.Text.Trim, fontinitesto, New SolidBrush(colorenero), 23, 37)

        ' The expiry is appended with a two-digit year only when its picker is checked.
        If T_Doc_Scadenza.Checked Then
            e.Graphics.DrawString(T_Doc_Numero.Text.Trim & " - " & Format(T_Doc_Scadenza.Value, "dd/MM/yy"), fontinitesto, New SolidBrush(colorenero), 23, 42)
        Else
            e.Graphics.DrawString(T_Doc_Numero.Text.Trim, fontinitesto, New SolidBrush(colorenero), 23, 42)
        End If

        ' The card always fits on a single page.
        e.HasMorePages = False

    End Sub

    ''' <summary>
    ''' Scales imgPhoto to fill a Width by Height bitmap completely, keeping its aspect ratio and
    ''' cutting equal amounts from both sides of the overflowing dimension.
    ''' </summary>
    Public Shared Function Crop(ByVal imgPhoto As Image, ByVal Width As Integer, ByVal Height As Integer) As Image


        'Get the image current width

        Dim sourceWidth = imgPhoto.Width



        'Get the image current height

        Dim sourceHeight = imgPhoto.Height

        Dim sourceX = 0

        Dim sourceY = 0

        Dim destX As Integer = 0

        Dim destY As Integer = 0

        Dim destWidth As Integer = 0

        Dim destHeight As Integer = 0

        Dim nPercent As Single = 0

        Dim nPercentW As Single = 0

        Dim nPercentH As Single = 0

        ' Each ratio is the scale that would make that dimension fit exactly.
        nPercentW = CSng(Width) / CSng(sourceWidth)
        nPercentH = CSng(Height) / CSng(sourceHeight)

        ' The larger ratio is chosen so both dimensions cover the target: for a 400x300 source and
        ' 236x300 target, nPercentW is 0.59 and nPercentH is 1.0, so nPercent is 1.0 and destX is
        ' (236 - 400) / 2 = -82.
        If (nPercentH < nPercentW) Then

            nPercent = nPercentW

            destY = CInt((Height - (sourceHeight * nPercent)) / 2)

        Else

            nPercent = nPercentH

            destX = CInt((Width - (sourceWidth * nPercent)) / 2)

        End If



        ' With the example above the scaled image is 400x300 drawn from x -82, so 82 pixels fall
        ' off each side.
        destWidth = CInt(sourceWidth * nPercent)

        destHeight = CInt(sourceHeight * nPercent)

        ' The output is exactly Width by Height; anything drawn at negative offsets or past the
        ' edges is clipped, which produces the centred crop.
        Dim bmPhoto = New Bitmap(Width, Height, Imaging.PixelFormat.Format24bppRgb)

        ' Copying the source resolution keeps the bitmap's physical size consistent with the pixel
        ' dimensions chosen.
        bmPhoto.SetResolution(imgPhoto.HorizontalResolution, imgPhoto.VerticalResolution)

        Dim grPhoto = Graphics.FromImage(bmPhoto)

        grPhoto.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic

        grPhoto.DrawImage(imgPhoto, New Rectangle(destX, destY, destWidth, destHeight), New Rectangle(sourceX, sourceY, sourceWidth, sourceHeight), GraphicsUnit.Pixel)

        ' Only the drawing surface is released here; the returned bitmap belongs to the caller.
        grPhoto.Dispose()


        Return bmPhoto

    End Function

    ''' <summary>
    ''' Opens the payment form for the current client, reloading this form afterwards if the dialog
    ''' reports a change.
    ''' </summary>
    Private Sub Btn_Versa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Versa.Click
        ' A failed validation stops here, so the dialog never opens on invalid data.
        If Record_Check() = False Then Exit Sub

        ' Only users whose permission string contains "<cli9>", matched case-insensitively, save
        ' the record before the dialog opens.
        If InStr(FrHome.var.Login_Permessi, "<cli9>", vbTextCompare) > 0 Then
            Record_Save()
        End If

        Dim myVersa As Fr_Rec_Versa

        myVersa = New Fr_Rec_Versa

        myVersa.FrHome = FrHome
        ' idrec 0 opens the dialog for a new entry, while idAna links it to this client.
        myVersa.idrec = 0
        myVersa.idCat = FrHome.var.Licenza_Catena
        myVersa.idFil = FrHome.var.Licenza_Filiale
        myVersa.idAna = idrec

        myVersa.ShowDialog()

        ' agg set by the dialog triggers Load_Record so the form reflects any change it made.
        If myVersa.agg Then
            Load_Record()
        End If
        myVersa = Nothing

    End Sub

End Class
