' Shows the client archive: a filter panel, a list of matching clients, and actions to open, edit,
' delete or export them. On load it checks the user's permission tags and restores the saved
' window layout and column widths from FrHome.var. It then builds the list columns from the flag
' string Opz.Clienti_Col and fills three filter combos, whose ids sit in parallel ArrayLists. A
' search runs Find on ThreadFind: Find turns the filters into a WHERE clause, loads the rows,
' looks up the related names and fills the list. On closing, the layout is written back to
' FrHome.var and FrHome.FrmArcCli is released.
Imports System.Threading

Public Class Fr_Arc_Clienti

    ''' <summary>
    ''' Must be set by whoever creates the form before it loads, because Load and every later step
    ''' read var and Opz through it.
    ''' </summary>
    Public FrHome As Fr_Home

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Parallel to Co_Tariffe.Items: the combo entry at index i has its record id at index i here,
    ''' and index 0 holds 0 for the blank entry.
    ''' </summary>
    Dim ArrTar As New ArrayList
    ''' <summary>
    ''' Same index mapping as ArrTar, for Co_Abbonamenti.
    ''' </summary>
    Dim ArrAbb As New ArrayList
    ''' <summary>
    ''' Same index mapping as ArrTar, for Co_Sicurezza.
    ''' </summary>
    Dim ArrSic As New ArrayList

    ''' <summary>
    ''' The search thread started by Rec_Find, or Nothing when none has been started.
    ''' Btn_DelFind_Click and close_Save abort it.
    ''' </summary>
    Public ThreadFind As Thread

#Region "Load_Form"
    Private Sub Fr_Arc_Clienti_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor

        ' Without any "<cli" tag the form closes at once. load_Colonne still runs first so that
        ' close_Save, called from Closing, finds column 0 in Li_Clienti.
        If InStr(FrHome.var.Login_Permessi, "<cli", CompareMethod.Text) = 0 Then
            load_Colonne()
            Me.Close()
            Exit Sub
        End If

        ' "<cli9>" shows the new-client button and the edit and delete menu items. Otherwise only
        ' the read-only card menu is shown. Deleting also needs "<cli3>", checked in
        ' Menu_Del_Click.
        If InStr(FrHome.var.Login_Permessi, "<cli9>", CompareMethod.Text) > 0 Then
            Btn_New_Cliente.Visible = True
            Menu_Sch.Visible = False
            Menu_Mod.Visible = True
            Menu_Del.Visible = True
        Else
            Btn_New_Cliente.Visible = False
            Menu_Sch.Visible = True
            Menu_Mod.Visible = False
            Menu_Del.Visible = False

        End If

        ' Columns must exist before any search fills them. Load_Liste must fill the combos and
        ' ArrTar/ArrAbb/ArrSic before Find reads them. The title set after these calls is the one
        ' that remains.
        load_Style()
        load_Colonne()
        load_Lingua()
        Load_Liste()

        Me.Cursor = Cursors.Default
        Me.Text = "Archivio Clienti "
    End Sub

    ''' <summary>
    ''' Saves the layout while the controls still exist, then clears FrHome's reference to this
    ''' form.
    ''' </summary>
    Private Sub Fr_Arc_Clienti_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        close_Save()
        FrHome.FrmArcCli = Nothing
    End Sub


#End Region

    ''' <summary>
    ''' cli_frm holds left, top, width, height and left-panel width in that order. A value of zero
    ''' or less keeps the designer value, so cli_frm(2) = 0 leaves the designed width.
    ''' </summary>
    Private Sub load_Style()
        If FrHome.var.cli_frm(0) > 0 Then Me.Left = FrHome.var.cli_frm(0)
        If FrHome.var.cli_frm(1) > 0 Then Me.Top = FrHome.var.cli_frm(1)
        If FrHome.var.cli_frm(2) > 0 Then Me.Width = FrHome.var.cli_frm(2)
        If FrHome.var.cli_frm(3) > 0 Then Me.Height = FrHome.var.cli_frm(3)
        If FrHome.var.cli_frm(4) > 0 Then Pan_Left.Width = FrHome.var.cli_frm(4)

        ' Row icons come from the shared Img_OnOff list; Find picks each row's icon from its onoff
        ' field.
        Li_Clienti.SmallImageList = FrHome.Img_OnOff
    End Sub

    Private Sub load_Lingua()
        Me.Text = "InterBiblio - Archivio Clienti"
    End Sub

    ''' <summary>
    ''' Any width of zero or less in cli_col(0..21) becomes a default: 60 for saldo at index 1 and
    ''' 100 for the rest. Column 0 is always added. Optional column k is added only when character k
    ''' of Clienti_Col is "1", with width cli_col(k). Mid past the end of the string returns
    ''' nothing, so missing positions count as off. Example: "101" gives Cognome Nome, Saldo,
    ''' Abbonamento.
    ''' </summary>
    Private Sub load_Colonne()
        If FrHome.var.cli_col(0) <= 0 Then FrHome.var.cli_col(0) = 100
        If FrHome.var.cli_col(1) <= 0 Then FrHome.var.cli_col(1) = 60
        If FrHome.var.cli_col(2) <= 0 Then FrHome.var.cli_col(2) = 100
        If FrHome.var.cli_col(3) <= 0 Then FrHome.var.cli_col(3) = 100
        If FrHome.var.cli_col(4) <= 0 Then FrHome.var.cli_col(4) = 100
        If FrHome.var.cli_col(5) <= 0 Then FrHome.var.cli_col(5) = 100
        If FrHome.var.cli_col(6) <= 0 Then FrHome.var.cli_col(6) = 100
        If FrHome.var.cli_col(7) <= 0 Then FrHome.var.cli_col(7) = 100
        If FrHome.var.cli_col(8) <= 0 Then FrHome.var.cli_col(8) = 100
        If FrHome.var.cli_col(9) <= 0 Then FrHome.var.cli_col(9) = 100
        If FrHome.var.cli_col(10) <= 0 Then FrHome.var.cli_col(10) = 100
        If FrHome.var.cli_col(11) <= 0 Then FrHome.var.cli_col(11) = 100
        If FrHome.var.cli_col(12) <= 0 Then FrHome.var.cli_col(12) = 100
        If FrHome.var.cli_col(13) <= 0 Then FrHome.var.cli_col(13) = 100
        If FrHome.var.cli_col(14) <= 0 Then FrHome.var.cli_col(14) = 100
        If FrHome.var.cli_col(15) <= 0 Then FrHome.var.cli_col(15) = 100
        If FrHome.var.cli_col(16) <= 0 Then FrHome.var.cli_col(16) = 100
        If FrHome.var.cli_col(17) <= 0 Then FrHome.var.cli_col(17) = 100
        If FrHome.var.cli_col(18) <= 0 Then FrHome.var.cli_col(18) = 100
        If FrHome.var.cli_col(19) <= 0 Then FrHome.var.cli_col(19) = 100
        If FrHome.var.cli_col(20) <= 0 Then FrHome.var.cli_col(20) = 100
        If FrHome.var.cli_col(21) <= 0 Then FrHome.var.cli_col(21) = 100

        ' Clearing first lets the method rebuild the columns without duplicating them.
        Li_Clienti.Columns.Clear()
        Li_Clienti.Columns.Add("Cognome Nome", FrHome.var.cli_col(0), HorizontalAlignment.Left)

        If "1" = Mid(FrHome.Opz.Clienti_Col, 1, 1) Then
            Li_Clienti.Columns.Add("Saldo", FrHome.var.cli_col(1), HorizontalAlignment.Right)
        End If
        If "1" = Mid(FrHome.Opz.Clienti_Col, 2, 1) Then
            Li_Clienti.Columns.Add("Tariffa", FrHome.var.cli_col(2), HorizontalAlignment.Left)
        End If
        If "1" = Mid(FrHome.Opz.Clienti_Col, 3, 1) Then
            Li_Clienti.Columns.Add("Abbonamento", FrHome.var.cli_col(3), HorizontalAlignment.Left)
        End If
        If "1" = Mid(FrHome.Opz.Clienti_Col, 4, 1) Then
            Li_Clienti.Columns.Add("Impos. di Sicurezza", FrHome.var.cli_col(4), HorizontalAlignment.Left)
        End If
        If "1" = Mid(FrHome.Opz.Clienti_Col, 5, 1) Then
            Li_Clienti.Columns.Add("Data di Nascita", FrHome.var.cli_col(5), HorizontalAlignment.Left)
        End If
        If "1" = Mid(FrHome.Opz.Clienti_Col, 6, 1) Then
            Li_Clienti.Columns.Add("Luogo di Nascita", FrHome.var.cli_col(6), HorizontalAlignment.Left)
        End If
        If "1" = Mid(FrHome.Opz.Clienti_Col, 7, 1) Then
            Li_Clienti.Columns.Add("Nazionalità", FrHome.var.cli_col(7), HorizontalAlignment.Left)
        End If
        If "1" = Mid(FrHome.Opz.Clienti_Col, 8, 1) Then
            Li_Clienti.Columns.Add("Sesso", FrHome.var.cli_col(8), HorizontalAlignment.Left)
        End If
        If "1" = Mid(FrHome.Opz.Clienti_Col, 9, 1) Then
            Li_Clienti.Columns.Add("Indirizzo", FrHome.var.cli_col(9), HorizontalAlignment.Left)
        End If
        If "1" = Mid(FrHome.Opz.Clienti_Col, 10, 1) Then
            Li_Clienti.Columns.Add("Cap", FrHome.var.cli_col(10), HorizontalAlignment.Left)
        End If
        If "1" = Mid(FrHome.Opz.Clienti_Col, 11, 1) Then
            Li_Clienti.Columns.Add("Località", FrHome.var.cli_col(11), HorizontalAlignment.Left)
        End If
        If "1" = Mid(FrHome.Opz.Clienti_Col, 12, 1) Then
            Li_Clienti.Columns.Add("Prov", FrHome.var.cli_col(12), HorizontalAlignment.Left)
        End If
        If "1" = Mid(FrHome.Opz.Clienti_Col, 13, 1) Then
            Li_Clienti.Columns.Add("Nazione", FrHome.var.cli_col(13), HorizontalAlignment.Left)
        End If
        If "1" = Mid(FrHome.Opz.Clienti_Col, 14, 1) Then
            Li_Clienti.Columns.Add("Telefono", FrHome.var.cli_col(14), HorizontalAlignment.Left)
        End If
        If "1" = Mid(FrHome.Opz.Clienti_Col, 15, 1) Then
            Li_Clienti.Columns.Add("E-Mail", FrHome.var.cli_col(15), HorizontalAlignment.Left)
        End If
        If "1" = Mid(FrHome.Opz.Clienti_Col, 16, 1) Then
            Li_Clienti.Columns.Add("Doc. Tipologia", FrHome.var.cli_col(16), HorizontalAlignment.Left)
        End If
        If "1" = Mid(FrHome.Opz.Clienti_Col, 17, 1) Then
            Li_Clienti.Columns.Add("Doc. Numero", FrHome.var.cli_col(17), HorizontalAlignment.Left)
        End If
        If "1" = Mid(FrHome.Opz.Clienti_Col, 18, 1) Then
            Li_Clienti.Columns.Add("Doc. Rilasciato da", FrHome.var.cli_col(18), HorizontalAlignment.Left)
        End If
        If "1" = Mid(FrHome.Opz.Clienti_Col, 19, 1) Then
            Li_Clienti.Columns.Add("Doc. Rilasciato il", FrHome.var.cli_col(19), HorizontalAlignment.Left)
        End If
        If "1" = Mid(FrHome.Opz.Clienti_Col, 20, 1) Then
            Li_Clienti.Columns.Add("Doc Scadenza", FrHome.var.cli_col(20), HorizontalAlignment.Left)
        End If
        If "1" = Mid(FrHome.Opz.Clienti_Col, 21, 1) Then
            Li_Clienti.Columns.Add("Smart Card", FrHome.var.cli_col(21), HorizontalAlignment.Left)
        End If
    End Sub

#Region "Cerca_Nei_Campi"
    ''' <summary>
    ''' Fills the three filter combos. One connection is used, and each reader is closed before the
    ''' next command runs on it.
    ''' </summary>
    Private Sub Load_Liste()
        Dim cmd As OleDb.OleDbCommand
        Dim rd As OleDb.OleDbDataReader
        Dim Tmp_Conn As OleDb.OleDbConnection = New OleDb.OleDbConnection(FrHome.var.Db_Conn)
        Tmp_Conn.Open()

        ' tariffa_tipo = 3 separates subscriptions (next query) from the other tariffs. Both
        ' queries keep only rows with onoff = 1, sorted by name.
        cmd = New OleDb.OleDbCommand("SELECT * FROM db_tariffe WHERE tariffa_tipo <> 3 AND onoff = 1 ORDER BY nome", Tmp_Conn)
        rd = cmd.ExecuteReader(CommandBehavior.SingleResult)

        Co_Tariffe.Items.Clear()
        ' The blank first entry, paired with id 0, means no filter: Find adds a condition only
        ' when SelectedIndex > 0.
        Co_Tariffe.Items.Add("")
        ArrTar.Clear()
        ArrTar.Add(0)
        Do While rd.Read
            ArrTar.Add(rd("id"))
            Co_Tariffe.Items.Add(rd("nome"))
        Loop
        Co_Tariffe.SelectedIndex = 0
        rd.Close()

        cmd = New OleDb.OleDbCommand("SELECT * FROM db_tariffe WHERE tariffa_tipo = 3 AND onoff = 1 ORDER BY nome", Tmp_Conn)
        rd = cmd.ExecuteReader(CommandBehavior.SingleResult)

        Co_Abbonamenti.Items.Clear()
        Co_Abbonamenti.Items.Add("")
        ArrAbb.Clear()
        ArrAbb.Add(0)
        Do While rd.Read
            ArrAbb.Add(rd("id"))
            Co_Abbonamenti.Items.Add(rd("nome"))
        Loop
        Co_Abbonamenti.SelectedIndex = 0
        rd.Close()

        cmd = New OleDb.OleDbCommand("SELECT * FROM db_sicurezza WHERE onoff = 1 ORDER BY nome", Tmp_Conn)
        rd = cmd.ExecuteReader(CommandBehavior.SingleResult)

        Co_Sicurezza.Items.Clear()
        Co_Sicurezza.Items.Add("")
        ArrSic.Clear()
        ArrSic.Add(0)
        Do While rd.Read
            ArrSic.Add(rd("id"))
            Co_Sicurezza.Items.Add(rd("nome"))
        Loop
        Co_Sicurezza.SelectedIndex = 0
        rd.Close()

        Tmp_Conn.Close()
    End Sub

#End Region

    ''' <summary>
    ''' Aborts any search still running, then records the column widths and window geometry into
    ''' FrHome.var for the next load_Style/load_Colonne.
    ''' </summary>
    Private Sub close_Save()
        If Not IsNothing(ThreadFind) Then
            ThreadFind.Abort()
            ThreadFind = Nothing
        End If

        FrHome.var.cli_col(0) = Li_Clienti.Columns(0).Width
        Dim Ctr As Integer
        ' Col counts only the optional columns that are visible, so it follows the order in which
        ' load_Colonne added them. Example: with "0110", flag 2 maps to Columns(1) and flag 3 to
        ' Columns(2). cli_col entries whose flag is off keep their old value.
        Dim Col As Integer = 1
        For Ctr = 1 To Len(FrHome.Opz.Clienti_Col)
            If "1" = Mid(FrHome.Opz.Clienti_Col, Ctr, 1) Then
                ' Skips flags that have no matching column, for instance if Clienti_Col changed
                ' after the columns were built.
                If Col < Li_Clienti.Columns.Count Then
                    If Li_Clienti.Columns(Col).Width > 0 Then
                        FrHome.var.cli_col(Ctr) = Li_Clienti.Columns(Col).Width
                    Else
                        FrHome.var.cli_col(Ctr) = 0
                    End If
                End If
                Col += 1
            End If
        Next

        FrHome.var.cli_frm(0) = Me.Left
        FrHome.var.cli_frm(1) = Me.Top
        FrHome.var.cli_frm(2) = Me.Width
        FrHome.var.cli_frm(3) = Me.Height
        FrHome.var.cli_frm(4) = Pan_Left.Width
    End Sub

#Region "Btn_Find"
    Private Sub Btn_Find_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Find.Click
        Rec_Find()
    End Sub

    ''' <summary>
    ''' Pressing Enter in any of these text filters starts a search, just like the Find button.
    ''' </summary>
    Private Sub T_xxx_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T_Cognome.KeyDown, T_Nome.KeyDown, T_Citta.KeyDown, T_Credito1.KeyDown, T_Credito2.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Rec_Find()
        End Select
    End Sub
    Private Sub Co_xxx_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Co_Tariffe.KeyDown, Co_Sicurezza.KeyDown, Co_Abbonamenti.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Rec_Find()
        End Select
    End Sub

    ''' <summary>
    ''' Swaps Find for the cancel button, then runs Find on a new thread. Find swaps the buttons
    ''' back when it ends normally.
    ''' </summary>
    Sub Rec_Find()
        ' A search still running is stopped, so only one search fills the list.
        If Not IsNothing(ThreadFind) Then ThreadFind.Abort()
        Btn_Find.Visible = False
        Btn_DelFind.Visible = True
        ThreadFind = New Thread(AddressOf Find)
        ThreadFind.Start()
    End Sub

#End Region

    ''' <summary>
    ''' Cancelling aborts the thread before Find reaches its own button reset, so the buttons are
    ''' restored here.
    ''' </summary>
    Private Sub Btn_DelFind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_DelFind.Click
        ThreadFind.Abort()
        ThreadFind = Nothing
        Btn_Find.Visible = True
        Btn_DelFind.Visible = False
    End Sub

    ''' <summary>
    ''' Clears the list, builds the filter SQL, and adds one list item per client, with subitems in
    ''' the same flag order as the columns.
    ''' </summary>
    Private Sub Find()
        Dim db_clienti As New db_anagrafiche
        Dim db_Tariffe_Imp As db_tariffe
        Dim db_Tariffe_Abb As db_tariffe
        Dim db_Sicurezza As db_sicurezza
        ' Every condition is appended with a leading " AND ", and the first one is turned into
        ' WHERE further down.
        Dim WhereC As New System.Text.StringBuilder("", 100)

        Li_Clienti.Items.Clear()

        '--- COGNOME + NOME
        If T_Cognome.Text > "" Then
            ' Doubling single quotes keeps a surname such as O'Neil inside the SQL literal. The %
            ' on both sides matches the text anywhere in the field.
            WhereC.Append(" AND cognome LIKE '%" & Replace(T_Cognome.Text, "'", "''") & "%'")
        End If
        If T_Nome.Text > "" Then
            WhereC.Append(" AND nome LIKE '%" & Replace(T_Nome.Text, "'", "''") & "%'")
        End If
        '--- CITTA
        If T_Citta.Text > "" Then
            WhereC.Append(" AND res_citta LIKE '%" & Replace(T_Citta.Text, "'", "''") & "%' ")
        End If
        '--- UID
        If T_Uid.Text > "" Then
            WhereC.Append(" AND login_uid LIKE '%" & Replace(T_Uid.Text, "'", "''") & "%' ")
        End If
        '--- TARIFFE
        If Co_Tariffe.SelectedIndex > 0 Then
            ' The selected combo index is turned into a record id through the parallel list, so
            ' entry 3 filters on ArrTar(3).
            WhereC.Append(" AND tariffa = " & ArrTar((Co_Tariffe.SelectedIndex)) & " ")
        End If

        '--- ABBONAMENTI
        If Co_Abbonamenti.SelectedIndex > 0 Then
            WhereC.Append(" AND abbonamento = " & ArrAbb(Co_Abbonamenti.SelectedIndex) & " ")
        End If

        '--- SICUREZZA
        If Co_Sicurezza.SelectedIndex > 0 Then
            WhereC.Append(" AND sicurezza = " & ArrSic(Co_Sicurezza.SelectedIndex) & " ")
        End If

        '--- SALDO
        If IsNumeric(T_Credito1.Text) Then
            ' Adding to 0 turns the text into a number, which is scaled to hundredths like saldo
            ' before it goes into the SQL. Empty or non-numeric fields add no bound.
            WhereC.Append(" AND saldo >= " & CLng((0 + T_Credito1.Text) * 100) & " ")
        End If
        If IsNumeric(T_Credito2.Text) Then
            WhereC.Append(" AND saldo <= " & CLng((0 + T_Credito2.Text) * 100) & " ")
        End If


        ' " AND cognome ..." has "AND " at index 1 to 4. Removing it and inserting "WHERE " gives
        ' " WHERE cognome ...". With no filters the SQL becomes just " ORDER BY cognome, nome".
        If WhereC.ToString.Trim > "" Then
            WhereC.Remove(1, 4)
            WhereC.Insert(1, "WHERE ")
        End If
        WhereC.Append(" ORDER BY cognome, nome")


        ' This connection serves both the main query and the name lookups below. The Finally
        ' closes it even when the loop ends early or the thread is aborted.
        Dim Tmp_Conn As OleDb.OleDbConnection = New OleDb.OleDbConnection(FrHome.var.Db_Conn)
        Tmp_Conn.Open()
        Try


        Dim Dataset1 As New DataSet
        sub_db.Ricerca(FrHome.var.Db_Conn, Dataset1, "SELECT * FROM db_anagrafiche " & WhereC.ToString, Tmp_Conn)

        ' The bar runs from 0 to the row count and moves to n + 1 after each row, so it reaches
        ' Maximum on the last row.
        PBar.Minimum = 0
        PBar.Maximum = Dataset1.Tables(0).Rows.Count
        PBar.Value = 0

        ' Each lookup object keeps the last Id it loaded, and Rec_Find runs only when a row's id
        ' differs from that. Example: tariff ids 5, 5, 7, 5 cause three lookups.
        db_Tariffe_Imp = New db_tariffe
        db_Tariffe_Abb = New db_tariffe
        db_Sicurezza = New db_sicurezza

        For n As Integer = 0 To Dataset1.Tables(0).Rows.Count - 1
            Dim lsitem As New ListViewItem()

            ' The record id travels in Tag. The menu handlers, the double-click and the delete
            ' read it back from the selected item.
            lsitem.Tag = Dataset1.Tables(0).Rows(n)("id")
            ' onoff is used directly as the index into Img_OnOff.
            lsitem.ImageIndex = Dataset1.Tables(0).Rows(n)("onoff")

            lsitem.Text = Dataset1.Tables(0).Rows(n)("cognome") & " " & Dataset1.Tables(0).Rows(n)("nome")

            If "1" = Mid(FrHome.Opz.Clienti_Col, 1, 1) Then
                ' saldo is stored in hundredths, so 1250 is shown as 12.50, with separators from
                ' the current culture.
                lsitem.SubItems.Add(FormatNumber(Dataset1.Tables(0).Rows(n)("saldo") / 100, 2))
            End If
            If "1" = Mid(FrHome.Opz.Clienti_Col, 2, 1) Then
                ' An id of zero or less means no tariff, so the cell is left blank. The cell is
                ' still added so that later subitems stay under the right headers.
                If Dataset1.Tables(0).Rows(n)("tariffa") > 0 Then
                    If Not db_Tariffe_Imp.Id = Dataset1.Tables(0).Rows(n)("tariffa") Then
                        db_Tariffe_Imp.Id = Dataset1.Tables(0).Rows(n)("tariffa")
                        db_Tariffe_Imp.Rec_Find(FrHome.var.Db_Conn, Tmp_Conn)
                    End If
                    lsitem.SubItems.Add(db_Tariffe_Imp.Nome)
                Else
                    lsitem.SubItems.Add("")
                End If
            End If
            If "1" = Mid(FrHome.Opz.Clienti_Col, 3, 1) Then
                If Dataset1.Tables(0).Rows(n)("abbonamento") > 0 Then
                    If Not db_Tariffe_Abb.Id = Dataset1.Tables(0).Rows(n)("abbonamento") Then
                        db_Tariffe_Abb.Id = Dataset1.Tables(0).Rows(n)("abbonamento")
                        db_Tariffe_Abb.Rec_Find(FrHome.var.Db_Conn, Tmp_Conn)
                    End If
                    lsitem.SubItems.Add(db_Tariffe_Abb.Nome)
                Else
                    lsitem.SubItems.Add("")
                End If
            End If
            If "1" = Mid(FrHome.Opz.Clienti_Col, 4, 1) Then
                If Dataset1.Tables(0).Rows(n)("sicurezza") > 0 Then
                    If Not db_Sicurezza.Id = Dataset1.Tables(0).Rows(n)("sicurezza") Then
                        db_Sicurezza.Id = Dataset1.Tables(0).Rows(n)("sicurezza")
                        db_Sicurezza.Rec_Find(FrHome.var.Db_Conn, Tmp_Conn)
                    End If
                    lsitem.SubItems.Add(db_Sicurezza.Nome)
                Else
                    lsitem.SubItems.Add("")
                End If
            End If
            If "1" = Mid(FrHome.Opz.Clienti_Col, 5, 1) Then
                ' Date fields go through Trasforma_Data with "/" as the separator; the same
                ' applies to the two document dates below.
                lsitem.SubItems.Add(Trasforma_Data(Dataset1.Tables(0).Rows(n)("nato_data"), "/"))
            End If
            If "1" = Mid(FrHome.Opz.Clienti_Col, 6, 1) Then
                lsitem.SubItems.Add(Dataset1.Tables(0).Rows(n)("nato_citta"))
            End If
            If "1" = Mid(FrHome.Opz.Clienti_Col, 7, 1) Then
                lsitem.SubItems.Add(Dataset1.Tables(0).Rows(n)("nazionalita"))
            End If
            If "1" = Mid(FrHome.Opz.Clienti_Col, 8, 1) Then
                lsitem.SubItems.Add(Dataset1.Tables(0).Rows(n)("sesso"))
            End If
            If "1" = Mid(FrHome.Opz.Clienti_Col, 9, 1) Then
                lsitem.SubItems.Add(Dataset1.Tables(0).Rows(n)("res_indirizzo"))
            End If
            If "1" = Mid(FrHome.Opz.Clienti_Col, 10, 1) Then
                lsitem.SubItems.Add(Dataset1.Tables(0).Rows(n)("res_cap"))
            End If
            If "1" = Mid(FrHome.Opz.Clienti_Col, 11, 1) Then
                lsitem.SubItems.Add(Dataset1.Tables(0).Rows(n)("res_citta"))
            End If
            If "1" = Mid(FrHome.Opz.Clienti_Col, 12, 1) Then
                lsitem.SubItems.Add(Dataset1.Tables(0).Rows(n)("res_prov"))
            End If
            If "1" = Mid(FrHome.Opz.Clienti_Col, 13, 1) Then
                lsitem.SubItems.Add(Dataset1.Tables(0).Rows(n)("res_nazione"))
            End If
            If "1" = Mid(FrHome.Opz.Clienti_Col, 14, 1) Then
                lsitem.SubItems.Add(Dataset1.Tables(0).Rows(n)("res_tel"))
            End If
            If "1" = Mid(FrHome.Opz.Clienti_Col, 15, 1) Then
                lsitem.SubItems.Add(Dataset1.Tables(0).Rows(n)("res_mail"))
            End If
            If "1" = Mid(FrHome.Opz.Clienti_Col, 16, 1) Then
                lsitem.SubItems.Add(Dataset1.Tables(0).Rows(n)("doc_desc"))
            End If
            If "1" = Mid(FrHome.Opz.Clienti_Col, 17, 1) Then
                lsitem.SubItems.Add(Dataset1.Tables(0).Rows(n)("doc_num"))
            End If
            If "1" = Mid(FrHome.Opz.Clienti_Col, 18, 1) Then
                lsitem.SubItems.Add(Dataset1.Tables(0).Rows(n)("doc_rilasc_da"))
            End If
            If "1" = Mid(FrHome.Opz.Clienti_Col, 19, 1) Then
                lsitem.SubItems.Add(Trasforma_Data(Dataset1.Tables(0).Rows(n)("doc_rilasc_il"), "/"))

            End If
            If "1" = Mid(FrHome.Opz.Clienti_Col, 20, 1) Then
                lsitem.SubItems.Add(Trasforma_Data(Dataset1.Tables(0).Rows(n)("doc_scadenza"), "/"))
            End If
            If "1" = Mid(FrHome.Opz.Clienti_Col, 21, 1) Then
                ' A positive smartcard value is shown as SI, anything else as NO.
                If Dataset1.Tables(0).Rows(n)("smartcard") > 0 Then
                    lsitem.SubItems.Add("SI")
                Else
                    lsitem.SubItems.Add("NO")
                End If
            End If

            Li_Clienti.Items.Add(lsitem)

            PBar.Value = n + 1
        Next
        Finally
            Tmp_Conn.Close()
        End Try

        ' Restores the Find button after a search that completed without being cancelled.
        Btn_Find.Visible = True
        Btn_DelFind.Visible = False
    End Sub

    Private Sub Btn_New_Cliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_New_Cliente.Click
        ' An id of 0 asks Form_Clienti for a new client; the edit paths pass the selected Tag
        ' instead.
        Fr_Home.Form_Clienti(Me.FrHome, 0)
    End Sub

    ''' <summary>
    ''' The menu items are enabled only while a row is selected, so the click handlers can read the
    ''' first selected item.
    ''' </summary>
    Private Sub CMenu_Clienti_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMenu_Clienti.Popup
        If Li_Clienti.SelectedItems.Count > 0 Then
            Menu_Sch.Enabled = True
            Menu_Mod.Enabled = True
            Menu_Del.Enabled = True
        Else
            Menu_Del.Enabled = False
            Menu_Sch.Enabled = False
            Menu_Mod.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the read-only client card without blocking this form. Clearing the local variable does
    ''' not close the card.
    ''' </summary>
    Private Sub Menu_Sch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Sch.Click
        If Li_Clienti.SelectedItems.Count > 0 Then
            Dim ClienteFrm As New Fr_Rec_Clienti
            ClienteFrm.FrHome = Me.FrHome
            ClienteFrm.FrArc = Me
            ClienteFrm.Icon = Me.Icon
            ClienteFrm.idrec = Li_Clienti.SelectedItems(0).Tag
            ClienteFrm.Show()
            ClienteFrm = Nothing
        End If
    End Sub

    Private Sub Menu_Mod_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Mod.Click
        If Li_Clienti.SelectedItems.Count > 0 Then
            Fr_Home.Form_Clienti(Me.FrHome, Li_Clienti.SelectedItems(0).Tag)
        End If
    End Sub

    ''' <summary>
    ''' Deleting needs "&lt;cli3&gt;", a positive id and a Yes answer, and it acts only on the first
    ''' selected row. Rec_Find then reruns the current search whatever the answer, refreshing the
    ''' list.
    ''' </summary>
    Private Sub Menu_Del_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Del.Click
        Dim Tot As Integer = 0
        Dim Num As Integer = 0

        If Li_Clienti.SelectedItems.Count > 0 Then
            If InStr(FrHome.var.Login_Permessi, "<cli3>", CompareMethod.Text) > 0 Then
                If Li_Clienti.SelectedItems(0).Tag > 0 Then
                    If MessageBox.Show("Siete sicuri di voler eliminare questo cliente?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
                        sub_db.Rec_Delete(FrHome.var.Db_Conn, "db_anagrafiche", Li_Clienti.SelectedItems(0).Tag, Nothing)
                    End If
                End If
                Rec_Find()
            End If
        End If
    End Sub

    Private Sub Li_Clienti_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Li_Clienti.DoubleClick
        If Li_Clienti.SelectedItems.Count > 0 Then
            Fr_Home.Form_Clienti(Me.FrHome, Li_Clienti.SelectedItems(0).Tag)
        End If
    End Sub

    Private Sub Li_Clienti_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Li_Clienti.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Writes the list as tab-separated text: a header row of column titles, then one row per item.
    ''' A tab follows every cell, including the last, and each row ends with CR LF.
    ''' </summary>
    Private Sub Btn_Esporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Esporta.Click
        Save_Esporta.ShowDialog()
        If Not Save_Esporta.FileName = "" Then

            Dim str As New System.Text.StringBuilder("")
            For x1 As Integer = 0 To Li_Clienti.Columns.Count - 1
                str.Append(Li_Clienti.Columns(x1).Text & vbTab)
            Next
            str.Append(Chr(13) & Chr(10))

            For x1 As Integer = 0 To Li_Clienti.Items.Count - 1
                For x2 As Integer = 0 To Li_Clienti.Columns.Count - 1
                    ' Subitem 0 is the item text, and Find adds one subitem per visible column, so
                    ' x2 lines up with the headers.
                    str.Append(Li_Clienti.Items(x1).SubItems(x2).Text & vbTab)
                Next
                str.Append(Chr(13) & Chr(10))
            Next

            Dim TextWrite As New System.IO.StreamWriter(Save_Esporta.FileName())
            TextWrite.Write(str.ToString)
            TextWrite.Close()
            ' Clearing the name stops a later cancelled dialog from writing to this same file
            ' again.
            Save_Esporta.FileName = ""
        End If
    End Sub

    Private Sub T_Cognome_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T_Cognome.TextChanged

    End Sub
End Class
