' Lets the user edit one workstation appearance record (db_aspetto) in a form, then save it and
' push it to the workstations. On load, the combo boxes are filled and, when idrec is above zero,
' the stored record is decoded into the controls. Appearance, description and wallet fields are
' tab-separated token strings, and access options are a run of "<xx>" tags. Record_Base encodes
' the controls back into those same formats, and Load_Record reads them. Image fields hold base64
' text in labels, and each label's TextChanged handler redraws a scaled preview.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing
Imports System.IO

''' <summary>
''' Form opened by the host form, which must set FrHome and idrec before it is shown, since Load
''' reads both.
''' </summary>
Public Class Fr_Rec_Aspetto
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Host form; its var member supplies the database connection, the station list and the print
    ''' flags that this form reads and writes.
    ''' </summary>
    Public FrHome As Fr_Home
    ''' <summary>
    ''' Set to True after a successful save and to False on cancel, so the opener can tell whether
    ''' anything was stored.
    ''' </summary>
    Public mody As Boolean = False
    ''' <summary>
    ''' Zero means a new record. After an insert it holds the id returned by Rec_Add, and
    ''' Record_Check uses it to exclude the record itself from the name-uniqueness test.
    ''' </summary>
    Public idrec As Integer = 0
    ''' <summary>
    ''' Minute values that line up index by index with the Co_ServerDown items.
    ''' Co_ServerDown.SelectedIndex picks the value written as "&lt;srvN&gt;", so the two lists must
    ''' stay the same length and order.
    ''' </summary>
    Public ArrDwn As New ArrayList


#Region "Caricamento Form"

    Private Sub Fr_Rec_Aspetto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The presence of interbiblio.dll next to the executable switches the help texts between
        ' the InterBiblioClient and VelriTecClient names.
        If System.IO.File.Exists(Application.StartupPath & "\interbiblio.dll") Then
            Label9.Text = "Inserire il processo da non chiudere all'avvio di InterBiblioClient, indicare il nome del processo descritto nel TaskManger"
            Label2.Text = "Inserire (1 per riga) l'elenco dei processi da chiudere all'avvio di InterBiblioClient, indicare il nome del processo descritto nel TaskManager"
        Else
            Label2.Text = "Inserire (1 per riga) l'elenco dei processi da chiudere all'avvio di VelriTecClient, indicare il nome del processo descritto nel TaskManager"
            Label9.Text = "Inserire il processo da non chiudere all'avvio di VelriTecClient, indicare il nome del processo descritto nel TaskManger"
        End If

        ' The order matters: the combo lists must be filled before Load_Record sets their
        ' SelectedIndex values from the stored tokens.
        Me.Cursor = Cursors.WaitCursor

        load_Lingua()
        Load_Liste()

        Load_Record()

        T_NomeAspetto.Focus()

        Me.Cursor = Cursors.Default

        Me.Text = "Personalizza aspetto postazioni"

    End Sub
    ''' <summary>
    ''' Clearing the three image labels fires their TextChanged handlers, which dispose the preview
    ''' images; the host's reference to this form is then released.
    ''' </summary>
    Private Sub Fr_Rec_Aspetto_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        L_Logo.Text = ""
        L_Sfondo.Text = ""
        L_Desktop.Text = ""
        FrHome.FrmAsp = Nothing
    End Sub

    Private Sub load_Lingua()

    End Sub
    ''' <summary>
    ''' Each combo is set to index 0 here, so any field that Load_Record does not match keeps this
    ''' default.
    ''' </summary>
    Private Sub Load_Liste()

        Co_Tipologia.Items.Clear()
        Co_Tipologia.Items.Add("Immagine di Sfondo")
        Co_Tipologia.Items.Add("Wallet Garden")
        Co_Tipologia.SelectedIndex = 0

        Co_Colore.Items.Clear()
        Co_Colore.Items.Add("Blu")
        Co_Colore.Items.Add("Verde")
        Co_Colore.Items.Add("Rosso")
        Co_Colore.SelectedIndex = 0

        Co_Posizione.Items.Clear()
        Co_Posizione.Items.Add("Sinistra")
        Co_Posizione.Items.Add("Destra")
        Co_Posizione.SelectedIndex = 0

        Co_Navigatore.Items.Clear()
        Co_Navigatore.Items.Add("Alto")
        Co_Navigatore.Items.Add("Basso")
        Co_Navigatore.SelectedIndex = 0

        ArrDwn.Clear()
        ArrDwn.Add("0")
        ArrDwn.Add("0.1")
        ArrDwn.Add("1")
        ArrDwn.Add("5")
        ArrDwn.Add("10")
        ArrDwn.Add("30")
        ArrDwn.Add("60")

        Co_ServerDown.Items.Clear()
        Co_ServerDown.Items.Add("Continuare a far navigare i clienti")
        Co_ServerDown.Items.Add("Disconnettersi Subito")
        Co_ServerDown.Items.Add("Disconnettersi dopo 1 minuto")
        Co_ServerDown.Items.Add("Disconnettersi dopo 5 minuti")
        Co_ServerDown.Items.Add("Disconnettersi dopo 10 minuti")
        Co_ServerDown.Items.Add("Disconnettersi dopo 30 minuti")
        Co_ServerDown.Items.Add("Disconnettersi dopo 1 ora")
        Co_ServerDown.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' Decodes a stored record into the controls, or resets the controls for a new one. Every
    ''' unknown or missing token falls back to index 0, the same default Record_Base writes for
    ''' unexpected indexes.
    ''' </summary>
    Private Sub Load_Record()

        If idrec > 0 Then
            Me.Text = "Aspetto Postazioni"

            Dim Asp As New db_aspetto
            Asp.Id = idrec
            Asp.Rec_Find(FrHome.var.Db_Conn, Nothing)

            T_NomeAspetto.Text = Asp.Nome

            Dim arr As Array
            Dim i As Integer
            ' Ten empty tab-separated fields are appended before splitting, so arr(0) to arr(3)
            ' exist even if Aspetto is empty or short. For example, an empty Aspetto gives eleven
            ' empty fields, and every Select falls to Case Else.
            arr = Split(Asp.Aspetto & ("" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & ""), vbTab)

            Select Case (arr(0))
                Case "img"
                    Co_Tipologia.SelectedIndex = 0
                Case "wg"
                    Co_Tipologia.SelectedIndex = 1
                Case Else
                    Co_Tipologia.SelectedIndex = 0
            End Select
            Select Case (arr(1))
                Case "blu"
                    Co_Colore.SelectedIndex = 0
                Case "verde"
                    Co_Colore.SelectedIndex = 1
                Case "rosso"
                    Co_Colore.SelectedIndex = 2
                Case Else
                    Co_Colore.SelectedIndex = 0
            End Select
            Select Case (arr(2))
                Case "sx"
                    Co_Posizione.SelectedIndex = 0
                Case "dx"
                    Co_Posizione.SelectedIndex = 1
                Case Else
                    Co_Posizione.SelectedIndex = 0
            End Select
            Select Case (arr(3))
                Case "top"
                    Co_Navigatore.SelectedIndex = 0
                Case "bottom"
                    Co_Navigatore.SelectedIndex = 1
                Case Else
                    Co_Navigatore.SelectedIndex = 0
            End Select
            ' The same padding applies to Descrizioni, which Record_Base writes as
            ' "line1<TAB>line2<TAB>".
            arr = Split(Asp.Descrizioni & ("" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & ""), vbTab)

            T_Riga1.Text = Trim(arr(0))
            T_Riga2.Text = Trim(arr(1))

            ' Accessi alla postazione
            If InStr(Asp.Accesso, "<sc>", CompareMethod.Text) > 0 Then
                Check_SmartCard.Checked = True
            Else
                Check_SmartCard.Checked = False
            End If
            If InStr(Asp.Accesso, "<up>", CompareMethod.Text) > 0 Then
                Check_UidPwd.Checked = True
            Else
                Check_UidPwd.Checked = False
            End If
            If InStr(Asp.Accesso, "<lc>", CompareMethod.Text) > 0 Then
                Check_Prepagate.Checked = True
            Else
                Check_Prepagate.Checked = False
            End If
            If InStr(Asp.Accesso, "<ri>", CompareMethod.Text) > 0 Then
                Check_Ricarica.Checked = True
            Else
                Check_Ricarica.Checked = False
            End If
            If InStr(Asp.Accesso, "<an>", CompareMethod.Text) > 0 Then
                Check_PreAnonime.Checked = True
            Else
                Check_PreAnonime.Checked = False
            End If
            If InStr(Asp.Accesso, "<lo>", CompareMethod.Text) > 0 Then
                Check_LogOut.Checked = True
            Else
                Check_LogOut.Checked = False
            End If
            If InStr(Asp.Accesso, "<rb>", CompareMethod.Text) > 0 Then
                Check_Riavvio.Checked = True
            Else
                Check_Riavvio.Checked = False
            End If
            If InStr(Asp.Accesso, "<lk>", CompareMethod.Text) > 0 Then
                Check_Blocca.Checked = True
            Else
                Check_Blocca.Checked = False
            End If

            If InStr(Asp.Accesso, "<pl>", CompareMethod.Text) > 0 Then
                Check_Password.Checked = True
            Else
                Check_Password.Checked = False
            End If
            If InStr(Asp.Accesso, "<pr>", CompareMethod.Text) > 0 Then
                Check_Report.Checked = True
            Else
                Check_Report.Checked = False
            End If
            If InStr(Asp.Accesso, "<ps>", CompareMethod.Text) > 0 Then
                Check_Stampa_Avanzata.Checked = True
            Else
                Check_Stampa_Avanzata.Checked = False
            End If
            If InStr(Asp.Accesso, "<pc>", CompareMethod.Text) > 0 Then
                Check_Stampa_UsaSaldo.Checked = True
            Else
                Check_Stampa_UsaSaldo.Checked = False
            End If
            If InStr(Asp.Accesso, "<mx>", CompareMethod.Text) > 0 Then
                Check_Messaggio.Checked = True
            Else
                Check_Messaggio.Checked = False
            End If

            ' The closing ">" keeps the values apart: "<srv0>" does not match inside "<srv0.1>".
            ' If several tags are present, the last match in ArrDwn order wins; if none is
            ' present, the index stays at 0.
            For i = 0 To ArrDwn.Count - 1
                If InStr(Asp.Accesso, "<srv" & ArrDwn(i) & ">", CompareMethod.Text) > 0 Then
                    Co_ServerDown.SelectedIndex = i
                End If
            Next i

            ' Assigning the image text fires each label's TextChanged handler, which decodes and
            ' shows the preview.
            L_Logo.Text = Asp.Img_Logo
            L_Sfondo.Text = Asp.Img_Sfondo
            L_Desktop.Text = Asp.Img_Desktop

            ' WalletGarden uses the same tab format, with two values followed by a trailing tab.
            arr = Split(Asp.WalletGarden & ("" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & ""), vbTab)
            T_Wallet_1.Text = arr(0)
            T_Wallet_2.Text = arr(1)
            T_Processi.Text = Asp.Processi

            T_processo_avvio.Text = Asp.Processo_Avvio
            T_Host.Text = Asp.Ip_ping
            ' In the new-record branch, Co_Navigatore, Check_Password, Check_Report, the print
            ' checks and Check_Messaggio are not reset, so they keep their designer or Load_Liste
            ' defaults.
            Asp = Nothing
        Else
            Me.Text = "Aspetto Postazioni"
            T_NomeAspetto.Text = ""

            Co_Tipologia.SelectedIndex = 0
            Co_Colore.SelectedIndex = 0
            Co_Posizione.SelectedIndex = 0
            T_Riga1.Text = ""
            T_Riga1.Text = ""

            Check_SmartCard.Checked = False
            Check_UidPwd.Checked = False
            Check_Prepagate.Checked = False
            Check_Ricarica.Checked = False
            Check_PreAnonime.Checked = False
            Check_LogOut.Checked = False
            Check_Riavvio.Checked = False
            Check_Blocca.Checked = False
            Co_ServerDown.SelectedIndex = 0

            L_Sfondo.Text = ""
            L_Desktop.Text = ""


            T_Wallet_1.Text = ""
            T_Wallet_1.Text = ""
            T_processo_avvio.Text = ""
            T_Host.Text = ""
        End If

    End Sub
    ''' <summary>
    ''' Opens the logout-message editor modally. The client flag is True from B_Mex_Client and False
    ''' from B_Mex_Server. The dialog is disposed once it closes.
    ''' </summary>
    Public Sub load_Mex_Logout(ByVal client As Boolean)
        Dim Fr As New Fr_Rec_AspettoMex
        Fr.Fr_Home = FrHome
        Fr.Icon = FrHome.Icon
        Fr.client = client
        Fr.ShowDialog()
        Fr.Dispose()
        Fr = Nothing
    End Sub
#End Region

#Region "Click Bottoni"

    Private Sub Btn_Aggiorna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' The report and balance print flags are copied to the host and load_Scommesse runs before
    ''' validation, so these take effect even when Record_Check fails and the form stays open.
    ''' </summary>
    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click

        If Check_Report.Checked Then
            FrHome.var.stampa_report = True
        Else
            FrHome.var.stampa_report = False
        End If

        If Check_Stampa_UsaSaldo.Checked Then
            FrHome.var.stampa_saldo = True
        Else
            FrHome.var.stampa_saldo = False
        End If

        FrHome.load_Scommesse()

        If Record_Check() Then
            Record_Save()
            ' processo_client is updated only after the record has been saved.
            FrHome.var.processo_client = T_processo_avvio.Text
            Me.Close()
        End If

    End Sub
    Private Sub Btn_Annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Annulla.Click
        mody = False
        Me.Close()
    End Sub

#End Region

#Region "Gestione Record"

    ''' <summary>
    ''' Validation runs in a fixed order and stops at the first failure, moving focus to the
    ''' offending control.
    ''' </summary>
    Private Function Record_Check() As Boolean

        If Trim(T_NomeAspetto.Text) = "" Then
            MessageBox.Show("Il campo NOME ASPETTO POSTAZIONE è obbligatorio", "Errore Inserimento", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            T_NomeAspetto.Focus()
            Return False
        End If

        ' Counts other records with the same trimmed name, with apostrophes doubled for the SQL
        ' literal. For a new record idrec is 0, so the "id <> 0" clause compares against every
        ' stored id.
        If sub_db.Rec_Num(FrHome.var.Db_Conn, "db_aspetto", "WHERE id <> " & idrec & " AND nome = '" & Replace(T_NomeAspetto.Text.Trim, "'", "''") & "'", Nothing) > 0 Then
            MessageBox.Show("Il NOME ASPETTO POSTAZIONE inserito è già in uso per un'altro aspetto.", "Errore Inserimento", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            T_NomeAspetto.Focus()
            Return False
        End If

        ' At least one unlock method is required: prepaid, smart card or user/password. Recharge
        ' and anonymous prepaid do not count toward this.
        If Check_Prepagate.Checked = False And Check_SmartCard.Checked = False And Check_UidPwd.Checked = False Then
            MessageBox.Show("Non avete selezionato nessun tipo di sblocco postazione.", "Errore Inserimento", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Check_SmartCard.Focus()
            Return False
        End If

        Return True

    End Function
    ''' <summary>
    ''' For an edit, the stored record is reloaded and overwritten. For an insert, a new one is
    ''' added and idrec takes the new id. In both cases the saved object becomes FrHome.var.Asp.
    ''' </summary>
    Private Sub Record_Save()

        Dim Asp As New db_aspetto
        Dim i As Integer
        Dim pos As inav_postazione
        If idrec > 0 Then
            ' modifica

            Asp = New db_aspetto
            Asp.Id = idrec
            Asp.Rec_Find(FrHome.var.Db_Conn, Nothing)
            Record_Base(Asp)
            Asp.Rec_Mod(FrHome.var.Db_Conn, Nothing)
            FrHome.var.Asp = Asp
            ' For each station in ArrPos in the Connesso, Navigazione or Manutenzione state,
            ' Invia_Dati is called with code 150. Stations in any other state are skipped.
            For i = 0 To FrHome.var.ArrPos.Count - 1
                pos = FrHome.var.ArrPos(i)
                If FrHome.var.Asp.Id = Asp.Id Then
                    Select Case pos.Stato_Connessione
                        Case inav_postazione.StatoConn_Enum.Connesso, inav_postazione.StatoConn_Enum.Navigazione, inav_postazione.StatoConn_Enum.Manutenzione
                            pos.Invia_Dati(150, "")
                    End Select

                End If
            Next
        Else
            ' inserimento

            Asp = New db_aspetto
            Record_Base(Asp)
            idrec = Asp.Rec_Add(FrHome.var.Db_Conn, True, Nothing)
            FrHome.var.Asp = Asp
        End If
        mody = True

    End Sub
    ''' <summary>
    ''' Rebuilds every encoded field from the controls, in the formats Load_Record parses. Accesso
    ''' is rebuilt from empty, so unchecked options leave no tag.
    ''' </summary>
    Private Sub Record_Base(ByVal Asp As db_aspetto)

        Asp.Nome = T_NomeAspetto.Text.Trim
        Asp.Accesso = ""
        ' Accessi alla postazione
        If Check_SmartCard.Checked = True Then Asp.Accesso += "<sc>"
        If Check_UidPwd.Checked = True Then Asp.Accesso += "<up>"
        If Check_Prepagate.Checked = True Then Asp.Accesso += "<lc>"
        If Check_Ricarica.Checked = True Then Asp.Accesso += "<ri>"
        If Check_PreAnonime.Checked = True Then Asp.Accesso += "<an>"
        If Check_LogOut.Checked = True Then Asp.Accesso += "<lo>"
        If Check_Riavvio.Checked = True Then Asp.Accesso += "<rb>"
        If Check_Blocca.Checked = True Then Asp.Accesso += "<lk>"


        If Check_Password.Checked = True Then Asp.Accesso += "<pl>"
        If Check_Report.Checked Then Asp.Accesso += "<pr>"
        If Check_Stampa_Avanzata.Checked Then Asp.Accesso += "<ps>"
        If Check_Stampa_UsaSaldo.Checked Then Asp.Accesso += "<pc>"
        If Check_Messaggio.Checked Then Asp.Accesso += "<mx>"
        ' azione se la postazione perde la connessione col server
        Asp.Accesso += "<srv" & ArrDwn(Co_ServerDown.SelectedIndex) & ">"
        ' Each appearance token is followed by a tab, so Aspetto holds four tab-terminated fields:
        ' type, colour, position and navigator, in that order.
        Asp.Aspetto = ""
        ' Simbolo immagine
        Select Case Co_Tipologia.SelectedIndex
            Case 0
                Asp.Aspetto += "img" & vbTab
            Case 1
                Asp.Aspetto += "wg" & vbTab
            Case 2
                ' Load_Record has no case for "sco", so a record saved with it reloads as index 0.
                Asp.Aspetto += "sco" & vbTab
            Case Else
                Asp.Aspetto += "img" & vbTab
        End Select
        ' Simbolo Colore
        Select Case Co_Colore.SelectedIndex
            Case 0
                Asp.Aspetto += "blu" & vbTab
            Case 1
                Asp.Aspetto += "verde" & vbTab
            Case 2
                Asp.Aspetto += "rosso" & vbTab
            Case Else
                Asp.Aspetto += "blu" & vbTab
        End Select
        ' Posizione Aspetto
        Select Case Co_Posizione.SelectedIndex
            Case 0
                Asp.Aspetto += "sx" & vbTab
            Case 1
                Asp.Aspetto += "dx" & vbTab
            Case Else
                Asp.Aspetto += "sx" & vbTab
        End Select
        ' Posizione Navigatore
        Select Case Co_Navigatore.SelectedIndex
            Case 0
                Asp.Aspetto += "top" & vbTab
            Case 1
                Asp.Aspetto += "bottom" & vbTab
            Case Else
                Asp.Aspetto += "top" & vbTab
        End Select
        ' Both description lines are trimmed and tab-terminated to match the split in Load_Record.
        Asp.Descrizioni = T_Riga1.Text.Trim & vbTab & T_Riga2.Text.Trim & vbTab
        Asp.Img_Logo = L_Logo.Text.Trim
        Asp.Img_Sfondo = L_Sfondo.Text.Trim
        Asp.Img_Desktop = L_Desktop.Text.Trim
        Asp.WalletGarden = T_Wallet_1.Text.Trim & vbTab & T_Wallet_2.Text.Trim & vbTab

        Asp.Processi = T_Processi.Text.Trim
        Asp.Processo_Avvio = T_processo_avvio.Text
        ' OnOff is set to 1 on every save, for both inserts and edits.
        Asp.OnOff = 1
        Asp.Ip_ping = T_Host.Text
    End Sub
#End Region

#Region "Selezione Popup"

    ''' <summary>
    ''' Enables the panel that matches the chosen type and greys out the other, using a darker title
    ''' colour for the active panel.
    ''' </summary>
    Private Sub Co_Tipologia_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Co_Tipologia.SelectedIndexChanged
        Select Case Co_Tipologia.SelectedIndex
            Case 0
                Pan_Sfondo.Enabled = True
                Pan_Sfondo.Titolo_BackColor = Drawing.SystemColors.ControlDarkDark
                Pan_Wallet.Enabled = False
                Pan_Wallet.Titolo_BackColor = Drawing.SystemColors.ControlDark
            Case 1
                Pan_Sfondo.Enabled = False
                Pan_Sfondo.Titolo_BackColor = Drawing.SystemColors.ControlDark
                Pan_Wallet.Enabled = True
                Pan_Wallet.Titolo_BackColor = Drawing.SystemColors.ControlDarkDark
            Case 2
                Pan_Sfondo.Enabled = True
                Pan_Sfondo.Titolo_BackColor = Drawing.SystemColors.ControlDarkDark
                Pan_Wallet.Enabled = True
                Pan_Wallet.Titolo_BackColor = Drawing.SystemColors.ControlDarkDark
            Case Else
                Pan_Sfondo.Enabled = True
                Pan_Sfondo.Titolo_BackColor = Drawing.SystemColors.ControlDarkDark
                Pan_Wallet.Enabled = False
                Pan_Wallet.Titolo_BackColor = Drawing.SystemColors.ControlDark
        End Select
    End Sub

#End Region

#Region "RealTime"

    ''' <summary>
    ''' The three image buttons pass the current base64 text to Fr_Img and copy it back only if that
    ''' dialog reports a change through mody.
    ''' </summary>
    Private Sub Btn_Logo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Logo.Click
        Dim frm As New Fr_Img
        frm.FrHome = FrHome
        frm.L_Img.Text = L_Logo.Text
        frm.ShowDialog()
        If frm.mody = True Then L_Logo.Text = frm.L_Img.Text
        frm.Dispose()
    End Sub
    Private Sub Btn_Sfondo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Sfondo.Click
        Dim frm As New Fr_Img
        frm.FrHome = FrHome
        frm.L_Img.Text = L_Sfondo.Text
        frm.ShowDialog()
        If frm.mody = True Then L_Sfondo.Text = frm.L_Img.Text
        frm.Dispose()
    End Sub
    Private Sub Btn_Desktop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Desktop.Click
        Dim frm As New Fr_Img
        frm.FrHome = FrHome
        frm.L_Img.Text = L_Desktop.Text
        frm.ShowDialog()
        If frm.mody = True Then L_Desktop.Text = frm.L_Img.Text
        frm.Dispose()
    End Sub

    Private Sub L_Logo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L_Logo.Click

    End Sub
    ''' <summary>
    ''' Decodes the base64 logo and fits it inside Pan_Logo, leaving 10 pixels of width and 55 of
    ''' height for margins and the title. The string comparison is true for any non-empty text.
    ''' </summary>
    Private Sub L_Logo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles L_Logo.TextChanged
        If L_Logo.Text > "" Then

            Dim bmp As Drawing.Image
            Dim streamOut1 As Stream = New MemoryStream(System.Convert.FromBase64String(L_Logo.Text))
            bmp = New Bitmap(streamOut1)


            Dim percX, percY, perc As Double
            ' The scale divisor is the larger of the two ratios, so both sides fit. For example,
            ' an 800x300 image in a 210x155 panel gives percX 4 and percY 3, so perc is 4 and the
            ' thumbnail is 200x75.
            percX = bmp.Width / (Pan_Logo.Width - 10)
            percY = bmp.Height / (Pan_Logo.Height - 55)
            If percX > percY Then perc = percX Else perc = percY

            ' Clamping to 1 means small images are shown at their own size, never enlarged.
            If perc < 1 Then perc = 1

            ' Ridimensiona la foto corrente

            Dim img As Image

            ' GetThumbnailImage returns a separate image, which is why the source bitmap and its
            ' stream can be disposed straight away.
            img = bmp.GetThumbnailImage(Int(bmp.Width / perc), Int(bmp.Height / perc), Nothing, System.IntPtr.Zero)
            bmp.Dispose()
            streamOut1.Dispose()

            Pic_Logo.Size = New System.Drawing.Size(Int(img.Width), Int(img.Height))
            ' The preview is centred horizontally inside the margins. With the 200-pixel example
            ' in a 210-pixel panel, x = 5 + Int(0 / 2) = 5, and y is fixed at 25, below the title.
            Pic_Logo.Location = New Point((5 + Int((Pan_Logo.Width - img.Width - 10) / 2)), 25)

            ' The previous preview is disposed before it is replaced, so each change does not
            ' leave an undisposed image behind.
            If Pic_Logo.Image IsNot Nothing Then Pic_Logo.Image.Dispose()
            Pic_Logo.Image = img
            Pic_Logo.Visible = True

        Else
            If Pic_Logo.Image IsNot Nothing Then Pic_Logo.Image.Dispose()
            Pic_Logo.Image = Nothing
            Pic_Logo.Visible = False
        End If
    End Sub

    Private Sub L_Sfondo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L_Sfondo.Click


    End Sub
    ''' <summary>
    ''' Same decode, scale and centre steps as the logo handler, applied to Pan_Sfondo and
    ''' Pic_Sfondo.
    ''' </summary>
    Private Sub L_Sfondo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles L_Sfondo.TextChanged
        If L_Sfondo.Text > "" Then

            Dim vettore() As Byte = System.Convert.FromBase64String(L_Sfondo.Text)
            Dim bmp As Drawing.Image
            Dim streamOut1 As Stream = New MemoryStream(vettore)
            bmp = New Bitmap(streamOut1)


            Dim percX, percY, perc As Double
            percX = bmp.Width / (Pan_Sfondo.Width - 10)
            percY = bmp.Height / (Pan_Sfondo.Height - 55)
            If percX > percY Then perc = percX Else perc = percY

            If perc < 1 Then perc = 1

            ' Ridimensiona la foto corrente

            Dim img As Image

            img = bmp.GetThumbnailImage(Int(bmp.Width / perc), Int(bmp.Height / perc), Nothing, System.IntPtr.Zero)
            bmp.Dispose()
            streamOut1.Dispose()

            Pic_Sfondo.Size = New System.Drawing.Size(Int(img.Width), Int(img.Height))
            Pic_Sfondo.Location = New Point((5 + Int((Pan_Sfondo.Width - img.Width - 10) / 2)), 25)

            If Pic_Sfondo.Image IsNot Nothing Then Pic_Sfondo.Image.Dispose()
            Pic_Sfondo.Image = img
            Pic_Sfondo.Visible = True

        Else
            If Pic_Sfondo.Image IsNot Nothing Then Pic_Sfondo.Image.Dispose()
            Pic_Sfondo.Image = Nothing
            Pic_Sfondo.Visible = False
        End If
    End Sub

    Private Sub L_Desktop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L_Desktop.Click


    End Sub
    ''' <summary>
    ''' Same decode, scale and centre steps as the logo handler, applied to Pan_Desktop and
    ''' Pic_Desktop.
    ''' </summary>
    Private Sub L_Desktop_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles L_Desktop.TextChanged
        If L_Desktop.Text > "" Then

            Dim bmp As Drawing.Image
            Dim streamOut1 As Stream = New MemoryStream(System.Convert.FromBase64String(L_Desktop.Text))
            bmp = New Bitmap(streamOut1)


            Dim percX, percY, perc As Double
            percX = bmp.Width / (Pan_Desktop.Width - 10)
            percY = bmp.Height / (Pan_Desktop.Height - 55)
            If percX > percY Then perc = percX Else perc = percY

            If perc < 1 Then perc = 1

            ' Ridimensiona la foto corrente

            Dim img As Image

            img = bmp.GetThumbnailImage(Int(bmp.Width / perc), Int(bmp.Height / perc), Nothing, System.IntPtr.Zero)
            bmp.Dispose()
            streamOut1.Dispose()

            Pic_Desktop.Size = New System.Drawing.Size(Int(img.Width), Int(img.Height))
            Pic_Desktop.Location = New Point((5 + Int((Pan_Desktop.Width - img.Width - 10) / 2)), 25)

            If Pic_Desktop.Image IsNot Nothing Then Pic_Desktop.Image.Dispose()
            Pic_Desktop.Image = img
            Pic_Desktop.Visible = True

        Else
            If Pic_Desktop.Image IsNot Nothing Then Pic_Desktop.Image.Dispose()
            Pic_Desktop.Image = Nothing
            Pic_Desktop.Visible = False
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Opens the web or wallet-garden settings dialog modally. Nothing is read back into this form
    ''' afterwards.
    ''' </summary>
    Private Sub Btn_wallet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_wallet.Click

        Dim Fr As New Fr_Rec_Aspetto_web
        Fr.fr_home = FrHome
        Fr.Icon = Me.Icon
        Fr.ShowDialog()
        Fr = Nothing

    End Sub

    Private Sub B_Mex_Client_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_Mex_Client.Click
        load_Mex_Logout(True)
    End Sub
    Private Sub B_Mex_Server_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_Mex_Server.Click
        load_Mex_Logout(False)

    End Sub


End Class
