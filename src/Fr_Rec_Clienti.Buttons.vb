' Implements the client form's button, link and list handlers: subscription renewal, smart card
' issue, edit and withdrawal, activation flags, the image gallery, regional service card (CRS)
' import and password generation. Most handlers first validate with Record_Check, save with
' Record_Save (often only when the login permissions contain "<cli9>"), open a dialog, and call
' Load_Record when the dialog reports a change through its agg or mody flag. Every handler reads
' and writes the client row keyed by idrec, through FrHome.var.Db_Conn. Images are stored as a
' db_img row plus a PNG file under Application.StartupPath\immagini, named by the row id padded to
' six digits.
Imports System.Drawing
Imports System.IO
Imports System.Data.OleDb
Partial Public Class Fr_Rec_Clienti
    Inherits System.Windows.Forms.Form

    Private Sub Btn_Abbonamento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Abbonamento.Click
        ' Index 0 of Co_Abbonamenti means no subscription. Every higher index maps to a
        ' subscription id through ArrAbb.
        If Co_Abbonamenti.SelectedIndex > 0 Then
            If Record_Check() = True Then
                ' InStr with CompareMethod.Text ignores case, so a "<CLI9>" token also allows the
                ' save. Without the token the dialog still opens, working on the client row as
                ' last stored.
                If InStr(FrHome.var.Login_Permessi, "<cli9>", CompareMethod.Text) > 0 Then
                    Record_Save()
                End If
                Dim FAbb As New Fr_Rec_Abbonamenti_Rinnova
                FAbb.FrHome = FrHome
                FAbb.FrCli = Me
                FAbb.idRec = 0
                FAbb.idAna = idrec
                If Co_Abbonamenti.SelectedIndex > 0 Then
                    FAbb.idAbb = ArrAbb(Co_Abbonamenti.SelectedIndex)
                Else
                    FAbb.idAbb = 0
                End If
                FAbb.ShowDialog()
                ' The renewal dialog sets agg only when it changed data, so the form reloads only
                ' then.
                If FAbb.agg = True Then
                    Load_Record()
                End If
            End If
        Else
            MessageBox.Show("Nessun Abbonamento Associato per questo cliente", "VelriTec 2006", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub Btn_SmartCart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SmartCart.Click
        ' Cards are issued only when both the chain and branch licence ids are positive. The same
        ' values are packed into the card record below.
        If FrHome.var.Licenza_Filiale > 0 And FrHome.var.Licenza_Catena > 0 Then
            If Record_Check() = True Then
                Record_Save()
                System.Threading.Thread.Sleep(500)
                If funz_sc.Pin(FrHome.var.Licenza_ServOnLine) = True Then
                    Dim FSC As New Fr_Rec_SmartCard
                    FSC.idsc = 0
                    FSC.ShowDialog(FrHome)
                    ' mody stays False when the card dialog is cancelled, and nothing is written
                    ' to the database.
                    If FSC.mody = False Then
                        MsgBox("La smart card non è stata inizializzata!", MsgBoxStyle.Information, vbNullString)
                        Exit Sub
                    End If
                    Dim DBSC As New db_smartcard
                    DBSC.User_Tipo = 1
                    DBSC.User_Id = idrec
                    ' Dates are stored as yyyyMMdd text. An empty DataScadenza is stored when the
                    ' expiry checkbox is unchecked.
                    DBSC.DataAttivazione = Format(Now, "yyyyMMdd")
                    If FSC.T_Data.Checked = True Then
                        DBSC.DataScadenza = Format(FSC.T_Data.Value, "yyyyMMdd")
                    Else
                        DBSC.DataScadenza = ""
                    End If
                    DBSC.Caparra = 0 + FSC.caparra
                    ' With a blank password, Sc_Pwd keeps whatever value the new db_smartcard
                    ' object starts with.
                    If FSC.T_Password.Text.Trim > "" Then
                        DBSC.Sc_Pwd = FSC.T_Password.Text.Trim
                    End If
                    DBSC.OnOff = 1
                    ' Rec_Add returns the new card id. It is linked to the client row, logged in
                    ' the movement, and written into the card record.
                    Dim id As Integer = DBSC.Rec_Add(FrHome.var.Db_Conn, True)

                    Dim DBAna As New db_anagrafiche
                    DBAna.Id = idrec
                    ' The full client row is loaded before SmartCard is set, so Rec_Mod writes
                    ' back the other fields unchanged.
                    DBAna.Rec_Find(FrHome.var.Db_Conn)
                    DBAna.SmartCard = id
                    DBAna.Rec_Mod(FrHome.var.Db_Conn)

                    Dim DBMov As New db_mov
                    DBMov.Id = 0
                    DBMov.TipoMov = "sc_init"
                    DBMov.DataOraInizio = Format(Now, "yyyyMMddHHmmss")
                    DBMov.DataOraFine = Format(Now, "yyyyMMddHHmmss")
                    DBMov.Durata = 0
                    DBMov.Catena_Id = 0
                    DBMov.Filiale_Id = 0
                    DBMov.Pos_Id = 0
                    DBMov.Pos_Ip = FrHome.var.srv_ip
                    DBMov.Pos_Nome = "server"
                    DBMov.User_Id = FrHome.var.Login_Id
                    ' The card id is stored negated, so card 7 is logged as Login_Tipo -7.
                    DBMov.Login_Tipo = -1 * id
                    DBMov.Login_Id = idrec
                    ' The client's name is cut to 50 characters before trimming, e.g. a
                    ' 60-character "Cognome Nome" keeps its first 50.
                    DBMov.Login_Txt = Trim(Mid(DBAna.Cognome & " " & DBAna.Nome, 1, 50))
                    DBMov.Valore = DBSC.Caparra
                    DBMov.Tariffa = DBAna.Tariffa
                    DBMov.Extra = ""
                    DBMov.Pagato = 1
                    DBMov.OnOff = 1
                    ' The movement goes to the archive connection (Db_Arc_Conn), not the main
                    ' database.
                    DBMov.Rec_Add(FrHome.var.Db_Arc_Conn, False)

                    DBAna = Nothing

                    'generazione record per ServerOnLine
                    Dim Msg As String = "v001"
                    If FrHome.var.Licenza_Catena > 0 Then
                        ' The record has fixed-width fields: "v001" (4), chain (10), branch (10),
                        ' client id (8), card id (8), and the password padded with spaces to 30.
                        ' That makes 70 characters for a password of up to 30. A non-positive
                        ' licence is written as ten zeros, so a negative value never takes a sign
                        ' into the field.
                        Msg += Format(FrHome.var.Licenza_Catena, "0000000000")
                    Else
                        Msg += "0000000000"
                    End If
                    If FrHome.var.Licenza_Filiale > 0 Then
                        Msg += Format(FrHome.var.Licenza_Filiale, "0000000000")
                    Else
                        Msg += "0000000000"
                    End If

                    ' Client 42 becomes "00000042", and card 7 becomes "00000007".
                    Msg += Format(idrec, "00000000")
                    Msg += Format(id, "00000000")
                    Msg += DBSC.Sc_Pwd
                    Msg += Space(30 - Len(DBSC.Sc_Pwd))
                    ' The packed record goes to the card only after Pin succeeded for the
                    ' ServOnLine licence.
                    funz_sc.Write(Msg, FrHome.var.Licenza_ServOnLine)
                    Load_Record()
                Else
                    MessageBox.Show("La Smart Card è Inutilizzabile.")
                End If
            End If
        End If
    End Sub

    Private Sub Btn_SmartCardDismetti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SmartCardDismetti.Click
        If MessageBox.Show("Siete sicuri di voler dismettere la smart card?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            ' The db_anagrafiche constructor loads the client by idrec, so TbAna.SmartCard holds
            ' the linked card id before it is deleted.
            Dim TbAna As New db_anagrafiche(FrHome.var.Db_Conn, idrec)
            Rec_Delete(FrHome.var.Db_Conn, "db_smartcard", TbAna.SmartCard)
            ' Setting SmartCard to 0 unlinks the client, after the card row itself has been
            ' removed.
            TbAna.SmartCard = 0
            TbAna.Rec_Mod(FrHome.var.Db_Conn)
            Load_Record()
        End If
    End Sub

    Private Sub Btn_SmartCardModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SmartCardModifica.Click
        Dim TbAna As New db_anagrafiche
        TbAna.Id = idrec
        TbAna.Rec_Find(FrHome.var.Db_Conn)
        Dim FSC As New Fr_Rec_SmartCard
        FSC.FrHome = FrHome
        ' FSC.idsc carries the linked card id into the dialog, which loads that card. On return,
        ' idsc names the row to update.
        FSC.idsc = TbAna.SmartCard
        FSC.ShowDialog(FrHome)
        If FSC.mody = True Then
            Dim DBSC As New db_smartcard
            DBSC.Id = FSC.idsc
            DBSC.Rec_Find(FrHome.var.Db_Conn)
            If FSC.T_Data.Checked = True Then
                DBSC.DataScadenza = Format(FSC.T_Data.Value, "yyyyMMdd")
            Else
                DBSC.DataScadenza = ""
            End If
            DBSC.Caparra = 0 + FSC.caparra
            ' Unlike card issue, the password is always overwritten here, with an empty string if
            ' the field is blank.
            DBSC.Sc_Pwd = FSC.T_Password.Text.Trim
            DBSC.OnOff = 1
            DBSC.Rec_Mod(FrHome.var.Db_Conn)

            System.Threading.Thread.Sleep(500)
            ' The card is rewritten only if Pin succeeds. The database changes above are kept
            ' either way.
            If funz_sc.Pin(FrHome.var.Licenza_ServOnLine) = True Then
                'generazione record per ServerOnLine
                Dim Msg As String = "v001"
                If FrHome.var.Licenza_Catena > 0 Then
                    Msg += Format(FrHome.var.Licenza_Catena, "0000000000")
                Else
                    Msg += "0000000000"
                End If
                If FrHome.var.Licenza_Filiale > 0 Then
                    Msg += Format(FrHome.var.Licenza_Filiale, "0000000000")
                Else
                    Msg += "0000000000"
                End If

                Msg += Format(idrec, "00000000")
                ' The existing card id is packed, in the same 70-character layout used when a card
                ' is issued.
                Msg += Format(DBSC.Id, "00000000")
                Msg += DBSC.Sc_Pwd
                Msg += Space(30 - Len(DBSC.Sc_Pwd))
                funz_sc.Write(Msg, FrHome.var.Licenza_ServOnLine)
                Load_Record()
            End If
            Load_Record()
        End If
    End Sub

    Private Sub Co_Abbonamenti_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Co_Abbonamenti.SelectedIndexChanged
        ' Runs only for a stored client (idrec > 0) and a real subscription (index > 0). Otherwise
        ' the status label is cleared.
        If Co_Abbonamenti.SelectedIndex > 0 And idrec > 0 Then
            Dim DBAbb As New db_abbonamenti
            ' yyyyMMdd strings sort the same way as the dates they hold, so Validita1 <= today <=
            ' Validita2 selects a subscription valid today.
            DBAbb.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE anagrafica_id = " & idrec & " AND abbonamento_id = " & ArrAbb(Co_Abbonamenti.SelectedIndex) & " AND Validita1 <= '" & Format(Now, "yyyyMMdd") & "' AND Validita2 >= '" & Format(Now, "yyyyMMdd") & "'")
            ' Id stays 0 when no row is found, which shows the expired state.
            If DBAbb.Id > 0 Then
                L_Abbonamento.ForeColor = Color.Green
                ' Characters 7-8, 5-6 and 1-4 of Validita2 are the day, month and year, shown as
                ' dd/MM/yyyy.
                L_Abbonamento.Text = "Scade il:" & vbCrLf & Mid(DBAbb.Validita2, 7, 2) & "/" & Mid(DBAbb.Validita2, 5, 2) & "/" & Mid(DBAbb.Validita2, 1, 4)
            Else
                L_Abbonamento.ForeColor = Color.Red
                L_Abbonamento.Text = "Abbonamento Scaduto"
            End If
        Else
            L_Abbonamento.Text = ""
        End If
    End Sub

    Private Sub Btn_Attiva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Attiva.Click
        If idrec > 0 Then
            Dim DBAna As New db_anagrafiche
            DBAna.Id = idrec
            ' The row is reloaded before OnOff changes, so Rec_Mod does not overwrite other fields
            ' with the form's unsaved values.
            DBAna.Rec_Find(FrHome.var.Db_Conn)
            DBAna.OnOff = 1
            DBAna.Rec_Mod(FrHome.var.Db_Conn)
            Load_Record()
        End If
    End Sub

    Private Sub Btn_Disattiva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Disattiva.Click
        If idrec > 0 Then
            Dim DBAna As New db_anagrafiche
            DBAna.Id = idrec
            DBAna.Rec_Find(FrHome.var.Db_Conn)
            ' OnOff 0 marks the client inactive, the opposite of Btn_Attiva.
            DBAna.OnOff = 0
            DBAna.Rec_Mod(FrHome.var.Db_Conn)
            Load_Record()
        End If
    End Sub

    Private Sub T_xxx_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles T_Pwd.KeyPress, T_Uid.KeyPress
        ' The password and user id boxes share one handler, which passes each key to
        ' Text_AlfaNumeric.
        Text_AlfaNumeric(CType(sender, TextBox), e)
    End Sub

    Private Sub load_Immagini()
        Dim DBImc As OleDbConnection = New OleDbConnection(FrHome.var.Db_Conn)
        DBImc.Open()
        ' CommandBehavior.CloseConnection closes DBImc when DBImr is closed.
        Dim DBImm As OleDbCommand = New OleDbCommand("SELECT * FROM db_img WHERE tabella_nome = 'cli' AND tabella_id = " & idrec & " ORDER BY id", DBImc)
        Dim DBImr As OleDbDataReader = DBImm.ExecuteReader(CommandBehavior.CloseConnection)
        Dim Px As Integer = 0
        ' The old controls are copied out before Clear, so each thumbnail and its bitmap can be
        ' disposed. Clear alone would leave them undisposed.
        Dim oldCtrls(Pan_Galleria.Controls.Count - 1) As Control
        Pan_Galleria.Controls.CopyTo(oldCtrls, 0)
        Pan_Galleria.Controls.Clear()
        For Each c As Control In oldCtrls
            If TypeOf c Is PictureBox AndAlso CType(c, PictureBox).Image IsNot Nothing Then CType(c, PictureBox).Image.Dispose()
            c.Dispose()
        Next
        Do While DBImr.Read()
            ' Rows whose PNG file is missing are skipped, so the gallery can show fewer images
            ' than db_img holds.
            If System.IO.File.Exists(Application.StartupPath & "\immagini\" & Format(DBImr("id"), "000000") & ".png") = True Then
                Dim Imx As New Bitmap(Application.StartupPath & "/immagini/" & Format(DBImr("id"), "000000") & ".png")
                Dim pbox As New PictureBox()
                ' Thumbnails are scaled to a height of 65 pixels, keeping the aspect ratio. A
                ' 1300x650 image gives Zx = 10 and a 130x65 thumbnail.
                Dim Zx As Double = Imx.Height / 65
                Dim Img As Image = Imx.GetThumbnailImage(Int(Imx.Width / Zx), Int(Imx.Height / Zx), Nothing, System.IntPtr.Zero)
                ' Disposing the full-size bitmap releases the file, which ModificaImmagine_Click
                ' may later overwrite or delete.
                Imx.Dispose()

                pbox.Name = "img_" & DBImr("id")
                ' Tag holds the db_img id, which ModificaImmagine_Click uses to find the file and
                ' the row.
                pbox.Tag = DBImr("id")
                pbox.Size = New Size(Int(Img.Width), Int(Img.Height))
                pbox.Location = New Point(Px, 0)
                pbox.Image = Img
                pbox.Cursor = Cursors.Hand
                Pan_Galleria.Controls.Add(pbox)
                AddHandler pbox.Click, AddressOf ModificaImmagine_Click
                ' Thumbnails are laid out left to right with a 5-pixel gap. Widths 130 and 90 put
                ' the third image at x = 230.
                Px = Px + (Img.Width + 5)
            End If
        Loop
        DBImr.Close()
        DBImc.Close()
    End Sub

    Private Sub ModificaImmagine_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' sender.tag is the db_img id set in load_Immagini, so id 42 opens 000042.png.
        If idrec > 0 And System.IO.File.Exists(Application.StartupPath & "\immagini\" & Format(sender.tag, "000000") & ".png") = True Then
            Dim img As Image = New Bitmap(Application.StartupPath & "/immagini/" & Format(sender.tag, "000000") & ".png")

            Dim Fimg As New Fr_Img
            Fimg.FrHome = FrHome
            ' The image is passed to Fr_Img as a base64 text in L_Img, and the edited image comes
            ' back the same way.
            Fimg.L_Img.Text = funz_img.ImageToString(img)
            Fimg.ShowDialog()
            If Fimg.mody = True Then
                ' The source bitmap keeps its file open, so it is disposed before the file is
                ' overwritten or deleted.
                img.Dispose()
                ' A non-empty result replaces the PNG under the same id. An empty result means the
                ' image was removed, so both the db_img row and the file are deleted.
                If Fimg.L_Img.Text > "" Then
                    Dim Buffer() As Byte = System.Convert.FromBase64String(Fimg.L_Img.Text)
                    Dim ms As New MemoryStream(Buffer)
                    Dim bm As New Bitmap(ms)
                    If Not Directory.Exists(Application.StartupPath & "\immagini\") Then
                        Directory.CreateDirectory(Application.StartupPath & "\immagini\")
                    End If
                    bm.Save(Application.StartupPath & "/immagini/" & Format(sender.tag, "000000") & ".png", System.Drawing.Imaging.ImageFormat.Png)
                Else
                    Rec_Delete(FrHome.var.Db_Conn, "db_img", sender.tag)
                    System.IO.File.Delete(Application.StartupPath & "\immagini\" & Format(sender.tag, "000000") & ".png")
                End If
                ' The gallery is rebuilt from the database so it shows the change.
                load_Immagini()
            Else
                img.Dispose()
            End If
        End If
    End Sub

    Private Sub Link_Image_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Link_Image.LinkClicked
        ' The client is validated and saved first, so the new db_img row points at the client's
        ' current idrec.
        If Record_Check() = True Then
            Record_Save()
            Dim FFoto As New Fr_Img
            FFoto.FrHome = FrHome
            FFoto.L_Img.Text = ""
            FFoto.ShowDialog()
            If FFoto.mody = True Then
                'salvataggio allegati
                If FFoto.L_Img.Text = "" Then Exit Sub
                Dim TbImg As New db_img
                TbImg.Tabella_Nome = "cli"
                TbImg.Tabella_Id = idrec
                ' The new db_img id returned by Rec_Add names the PNG file, which ties the file to
                ' its row.
                Dim Id As Integer = TbImg.Rec_Add(FrHome.var.Db_Conn, True)

                Dim Buffer() As Byte = System.Convert.FromBase64String(FFoto.L_Img.Text)
                Dim ms As New MemoryStream(Buffer)
                Dim bm As New Bitmap(ms)
                If Not Directory.Exists(Application.StartupPath & "\immagini\") Then
                    Directory.CreateDirectory(Application.StartupPath & "\immagini\")
                End If
                bm.Save(Application.StartupPath & "/immagini/" & Format(Id, "000000") & ".png", System.Drawing.Imaging.ImageFormat.Png)

                load_Immagini()
            End If
        End If
    End Sub

    Private Sub Btn_Crs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Crs.Click
        Dim wC As New class_crs
        Dim db As New db_landelia

        ' recupera_dati returns False when the card cannot be read, which shows the read error and
        ' leaves the form as it was.
        If (wC.recupera_dati()) Then
            T_Cognome.Text = wC.cognome
            T_Nome.Text = wC.nome

            If (wC.sesso = "M") Then
                Radio_Sesso_M.Select()
            Else
                Radio_Sesso_F.Select()
            End If

            ' Card dates come as DDMMYYYY text and are rearranged into a DD/MM/YYYY string for the
            ' date pickers.
            T_Doc_Rilasc_il.Value = Mid(wC.dataEmissione, 1, 2) & "/" & Mid(wC.dataEmissione, 3, 2) & "/" & Mid(wC.dataEmissione, 5, 4)
            T_Doc_Scadenza.Value = Mid(wC.dataScadenza, 1, 2) & "/" & Mid(wC.dataScadenza, 3, 2) & "/" & Mid(wC.dataScadenza, 5, 4)
            T_DataNascita.Value = Mid(wC.dataDiNascita, 1, 2) & "/" & Mid(wC.dataDiNascita, 3, 2) & "/" & Mid(wC.dataDiNascita, 5, 4)

            ' The pickers are checked so the imported dates count as set.
            T_Doc_Rilasc_il.Checked = True
            T_Doc_Scadenza.Checked = True
            T_DataNascita.Checked = True

            Try

                db.connessione_Apri()
                db.sql = "SELECT scomune,sprovincia FROM db_codLandeLia_01 WHERE sCodLandelia='" & Replace(wC.codLandeliaNasc, "'", "''") & "'"
                db.esegui_lettura(2)
                ' A Count of -1 is treated as "code not found". The lookup then falls back to the
                ' second Landelia table, then to db_estero.
                If (db.elenco_campi.Count = -1) Then
                    db.sql = "SELECT scomune,sprovincia FROM db_codLandeLia_02 WHERE sCodLandelia='" & Replace(wC.codLandeliaNasc, "'", "''") & "'"
                    db.esegui_lettura(2)
                    If (db.elenco_campi.Count = -1) Then
                        db.sql = "SELECT campo3,campo4 FROM db_estero WHERE campo2='" & Replace(wC.codLandeliaNasc, "'", "''") & "'"
                        db.esegui_lettura(2)
                    End If
                End If
                ' Item 0 is the municipality (or campo3 from db_estero), which becomes the
                ' birthplace. Any exception in the lookup blanks the field.
                If (db.elenco_campi.Count >= 0) Then
                    T_LuogoNascita.Text = db.elenco_campi.Item(0)
                Else
                    T_LuogoNascita.Text = ""
                End If

            Catch ex As Exception
                T_LuogoNascita.Text = ""
            End Try

            Try

                ' Residence uses the same fallback chain over the three tables as the birthplace.
                ' Item 0 fills the city and item 1 the province.
                db.sql = "SELECT scomune,sprovincia FROM db_codLandeLia_01 WHERE sCodLandelia='" & Replace(wC.codLandeliaRes, "'", "''") & "'"
                db.esegui_lettura(2)
                If (db.elenco_campi.Count = -1) Then
                    db.sql = "SELECT scomune,sprovincia FROM db_codLandeLia_02 WHERE sCodLandelia='" & Replace(wC.codLandeliaRes, "'", "''") & "'"
                    db.esegui_lettura(2)
                    If (db.elenco_campi.Count = -1) Then
                        db.sql = "SELECT campo3,campo4 FROM db_estero WHERE campo2='" & Replace(wC.codLandeliaRes, "'", "''") & "'"
                        db.esegui_lettura(2)
                    End If
                End If
                If (db.elenco_campi.Count >= 0) Then
                    T_Citta.Text = db.elenco_campi.Item(0)
                    T_Prov.Text = db.elenco_campi.Item(1)
                Else
                    T_Citta.Text = ""
                    T_Prov.Text = ""
                End If

            Catch ex As Exception
                T_Citta.Text = ""
                T_Prov.Text = ""
            End Try

            T_Doc_Numero.Text = wC.codFiscale
            ' The identity document fields are fixed to CRS values, with the tax code from the
            ' card as the document number.
            Co_Doc_Tipo.Text = "CRS"
            T_Doc_Rilasc_da.Text = "Regione Lombardia"
            tipologia = "CRS"

            db.connessione_Chiudi()

            comodo_id_carta = wC.recupera_id_carta()

            Dim tigres1 As New db_option

            ' The crs_impo_2 option must be "S" for the card's subscription, rate and security
            ' values to preselect the lists.
            tigres1 = New db_option(FrHome.var.Db_Conn, "WHERE titolo = 'crs_impo_2'")
            If tigres1.Valore = "S" Then
                Dim abbonamento As String = wC.abbonamento_associata(False, FrHome)
                Dim tariffa As String = wC.tariffa_associata(False, FrHome)
                Dim sicurezza As String = wC.sicurezza_associata(False, FrHome)

                Dim i As Integer
                Dim j As Integer
                Dim k As Integer

                If abbonamento > "" Then
                    ' Items are matched by their displayed text. If several match, the last one
                    ' stays selected.
                    For i = 0 To Me.Co_Abbonamenti.Items.Count - 1
                        If Me.Co_Abbonamenti.Items(i) = abbonamento Then
                            Me.Co_Abbonamenti.SelectedIndex = i
                        End If
                    Next
                End If


                If tariffa > "" Then
                    For j = 0 To Me.Co_Tariffe.Items.Count - 1
                        If Me.Co_Tariffe.Items(j) = tariffa Then
                            Me.Co_Tariffe.SelectedIndex = j
                        End If
                    Next
                End If

                If sicurezza > "" Then
                    For k = 0 To Me.Co_Sicurezza.Items.Count - 1
                        If Me.Co_Sicurezza.Items(k) = sicurezza Then
                            Me.Co_Sicurezza.SelectedIndex = k
                        End If
                    Next
                End If

            End If


            ' GG is the client's age in days, and gruppo_nome turns it into the filter group name.
            Dim GG As Integer = DateDiff(DateInterval.Day, T_DataNascita.Value, Now)
            Co_Filtri.Text = gruppo_nome(GG)

            If Record_Check() = True Then
                If InStr(FrHome.var.Login_Permessi, "<cli9>", CompareMethod.Text) > 0 Then
                    Record_Save()
                End If
            End If
            ' When a subscription is selected, it is renewed without showing a dialog:
            ' Carica_Record and then Registra run on a dialog that is never displayed. Then the
            ' privacy text is shown for the card holder's name.
            If Co_Abbonamenti.SelectedIndex > 0 Then
                If Record_Check() = True Then
                    If InStr(FrHome.var.Login_Permessi, "<cli9>", CompareMethod.Text) > 0 Then
                        Record_Save()
                    End If
                    Dim FAbb As New Fr_Rec_Abbonamenti_Rinnova
                    FAbb.FrHome = FrHome
                    FAbb.FrCli = Me
                    FAbb.idRec = 0
                    FAbb.idAna = idrec
                    If Co_Abbonamenti.SelectedIndex > 0 Then
                        FAbb.idAbb = ArrAbb(Co_Abbonamenti.SelectedIndex)
                    Else
                        FAbb.idAbb = 0
                    End If
                    FAbb.Carica_Record()
                    FAbb.Registra()
                    Load_Record()
                End If
                Dim testo As New Fr_Testo_Privacy
                testo.nome = wC.nome
                testo.cognome = wC.cognome
                testo.ShowDialog()
                testo = Nothing
            End If
        Else
            MsgBox("Errore nella lettura della carta", MsgBoxStyle.Critical, vbNullString)
        End If
        wC = Nothing
        db = Nothing
    End Sub


    Private Sub Btn_Genera_pwd_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Genera_pwd.Click
        If T_Cognome.Text = "" Then
            Exit Sub
        End If
        If T_Nome.Text = "" Then
            Exit Sub
        End If

        ' Each byte is accepted only below 234 (9 x 26), so Mod 26 gives each letter A-Z the same
        ' chance. A byte of 234 or more is drawn again.
        Dim Generatore As New System.Security.Cryptography.RNGCryptoServiceProvider
        Dim Casuale(0) As Byte
        Dim Lettera As Char
        Dim NumRand As Integer
        Dim strPwdRand As String
        ' The loop runs for I = 0 to 8, giving a 9-letter uppercase password. Concatenating onto
        ' the unassigned string starts from empty.
        For I As Byte = 0 To 8
            Do
                Generatore.GetBytes(Casuale)
            Loop While Casuale(0) >= 234
            NumRand = Casuale(0) Mod 26
            Lettera = Chr(NumRand + 65)
            strPwdRand = strPwdRand & Lettera
        Next
        T_Pwd.Text = strPwdRand
        ' After the password is set, the user id is checked for use by another client (any id
        ' other than idrec). If taken, a warning is shown and focus goes to T_Uid.
        If Rec_Num(FrHome.var.Db_Conn, "db_anagrafiche", "WHERE Login_Uid = '" & Replace(T_Uid.Text.Trim, "'", "''") & "' AND id <> " & idrec) > 0 Then
            System.Windows.Forms.MessageBox.Show("Il campo " & UCase(L_Log_UserId.Text.Trim) & " è già in uso per un'altro cliente", "errore salvataggio cliente", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            T_Uid.Focus()
            Exit Sub
        End If
    End Sub


    Private Sub CMenu_Privacy_Popup(sender As Object, e As System.EventArgs) Handles CMenu_Privacy.Popup

    End Sub

    Private Sub B_Tempo_Esteso_Click(sender As System.Object, e As System.EventArgs) Handles B_Tempo_Esteso.Click
        If Record_Check() = True Then
            If InStr(FrHome.var.Login_Permessi, "<cli9>", CompareMethod.Text) > 0 Then
                Record_Save()
            End If
            Dim fte As New Fr_Rec_Tempo_Esteso
            fte.FrHome = FrHome
            fte.Icon = FrHome.Icon
            ' fte.idrec is set to 0, while idAna carries this client. The chain and branch come
            ' from the licence values.
            fte.idrec = 0
            fte.idCat = FrHome.var.Licenza_Catena
            fte.idFil = FrHome.var.Licenza_Filiale
            fte.idAna = idrec
            fte.ShowDialog()
            ' The client is reloaded only when the dialog reports a change through agg.
            If fte.agg = True Then
                Load_Record()
            End If
            fte = Nothing
        End If
    End Sub

End Class
