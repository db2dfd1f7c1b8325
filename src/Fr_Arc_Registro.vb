' Searches session records in both the archive and the current database, lists them with customer
' identity details, totals them by movement type, and lets the user print them, export them or
' open the log of a row. Load restores the saved layout, fills the filter combos and runs Find
' once. Later searches go through Rec_Find, which starts a thread whose Find call is marshalled
' back onto the UI thread; there Find builds the SQL filter from the controls, fills Li_Registro
' and updates the total labels. Printing shares state in the doc_ fields: PrintPage sets the
' column and table positions, Doc_Intestazione_Registro draws the page frame from them, and
' doc_pag carries the page number from one PrintPage call to the next. The context menu reads the
' selected row's Tag to open Fr_Arc_Log, export writes the list as tab-separated text, and closing
' stores form and column sizes back into frhome.Var.
Imports System
Imports System.IO
Imports System.Text
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Windows.Forms

''' <summary>
''' Load reaches frhome.Var through load_Style before anything else, so the caller must assign
''' frhome before the form is shown. On closing, the form writes its layout back into frhome.Var and
''' clears frhome.FrmArcReg.
''' </summary>
Public Class Fr_Arc_Registro
    Inherits System.Windows.Forms.Form

    Public frhome As Fr_Home
    ''' <summary>
    ''' Rec_Find aborts and replaces this worker on every new search, and Btn_DelFind and close_Save
    ''' abort it and set it back to Nothing.
    ''' </summary>
    Public ThreadFind As System.Threading.Thread


    'Print
    Private doc_00, doc_01, doc_02, doc_03, doc_04, doc_05, doc_06, doc_07, doc_08, doc_09, doc_10, doc_11, doc_end, doc_xx, doc_yy, doc_yymax, doc_yy0 As Single
    ''' <summary>
    ''' doc_pag is the zero-based page being printed: Btn_Print_Click resets it, PrintPage starts at
    ''' row doc_pag * 20 and advances it when rows remain, and the header shows doc_pag + 1. The
    ''' Single doc_ fields above are written by PrintPage before it calls Doc_Intestazione_Registro,
    ''' which reads the x positions doc_00 to doc_05, the right edge doc_end, and the table top and
    ''' bottom doc_yy0 and doc_yymax.
    ''' </summary>
    Private doc_pag, doc_rig As Integer

    '-dblclick identita
    Private selid As Integer
    ''' <summary>
    ''' CMenu_Registro_Popup writes these from the selected row's Tag and Menu_Log_Click reads them:
    ''' seltipo is the Tag's first letter and selid is the number after it.
    ''' </summary>
    Private seltipo As String

    ''' <summary>
    ''' Layout is restored before the combos are filled, and both date pickers are set to today. The
    ''' first Find, called here directly on the UI thread, therefore lists today's sessions with no
    ''' type or access filter. The title set by load_Lingua is replaced by the one assigned after
    ''' the search.
    ''' </summary>
    Private Sub Fr_Arc_Registro_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        load_Style()
        load_Colonne()
        load_Lingua()
        Load_Liste()
        Data_1.Value = Now
        Data_2.Value = Now

        Find()

        Me.Cursor = Cursors.Default
        Me.Text = "Registro identità"

    End Sub

    ''' <summary>
    ''' close_Save runs first, stopping any search thread and storing the layout, and only then is
    ''' the home form's reference to this window cleared.
    ''' </summary>
    Private Sub Fr_Arc_Registro_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        close_Save()
        frhome.FrmArcReg = Nothing
    End Sub

    ''' <summary>
    ''' A reg_frm slot is applied only when it is positive, so a zero keeps the designer's position
    ''' and size. Slots 0 to 4 hold left, top, width, height and the left panel width, the same
    ''' order close_Save writes them in.
    ''' </summary>
    Private Sub load_Style()
        If frhome.Var.reg_frm(0) > 0 Then Me.Left = frhome.Var.reg_frm(0)
        If frhome.Var.reg_frm(1) > 0 Then Me.Top = frhome.Var.reg_frm(1)
        If frhome.Var.reg_frm(2) > 0 Then Me.Width = frhome.Var.reg_frm(2)
        If frhome.Var.reg_frm(3) > 0 Then Me.Height = frhome.Var.reg_frm(3)
        If frhome.Var.reg_frm(4) > 0 Then Pan_Left.Width = frhome.Var.reg_frm(4)
    End Sub

    Private Sub load_Lingua()
        Me.Text = "VelriTec - Registro Identità"
    End Sub

    ''' <summary>
    ''' Column widths come from reg_col by column index, and zero entries are skipped. reg_col needs
    ''' at least as many slots as Li_Registro has columns, and close_Save fills it in the same
    ''' order.
    ''' </summary>
    Private Sub load_Colonne()
        Dim i As Integer

        'colonne
        For i = 0 To Li_Registro.Columns.Count - 1
            If frhome.Var.reg_col(i) > 0 Then Li_Registro.Columns.Item(i).Width = frhome.Var.reg_col(i)
        Next
    End Sub

    ''' <summary>
    ''' Find turns SelectedIndex into SQL, not the item text, so the order of items here is part of
    ''' the query. For example, Co_Accesso index 2 (Prepagata) filters login_tipo = 4 and index 3
    ''' filters login_tipo = 2. Reordering or adding items needs the matching Select Case in Find
    ''' changed too. Index 0, the empty item, means no access filter, and for Co_TipoMov it means
    ''' any of the five movement types.
    ''' </summary>
    Private Sub Load_Liste()
        With Co_Accesso
            .Items.Clear()
            .Items.Add("")
            .Items.Add("Smart Card")
            .Items.Add("Prepagata")
            .Items.Add("UserId e Password")
            .Items.Add("Sblocco Manuale")
            .SelectedIndex = 0
        End With

        With Co_TipoMov
            .Items.Clear()
            .Items.Add("")
            .Items.Add("Navigazione")
            .Items.Add("Telefonia")
            .Items.Add("Wi Fi")
            .Items.Add("Posto Assegnato")
            .Items.Add("Altro")
            .SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' The search thread is aborted before the list is read, so it is not filling Li_Registro while
    ''' widths are saved. Columns with zero width are not saved, so their earlier stored width
    ''' survives.
    ''' </summary>
    Private Sub close_Save()
        Dim i As Integer

        If Not IsNothing(ThreadFind) Then
            ThreadFind.Abort()
            ThreadFind = Nothing
        End If

        'colonne
        For i = 0 To Li_Registro.Columns.Count - 1
            If Li_Registro.Columns.Item(i).Width > 0 Then frhome.Var.reg_col(i) = Li_Registro.Columns.Item(i).Width
        Next
        'form
        frhome.Var.reg_frm(0) = Me.Left
        frhome.Var.reg_frm(1) = Me.Top
        frhome.Var.reg_frm(2) = Me.Width
        frhome.Var.reg_frm(3) = Me.Height
        frhome.Var.reg_frm(4) = Pan_Left.Width
    End Sub

    ''' <summary>
    ''' Rec_Find swaps the Find button for the stop button and starts the search thread.
    ''' </summary>
    Private Sub Btn_Find_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Find.Click
        Rec_Find()
    End Sub

    Private Sub MonthCalendar1_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs)

    End Sub

    Private Sub MonthCalendar1_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs)
        Rec_Find()
    End Sub

    '-----------------------------------------------------------------------------------------------------
    Private Sub T_xxx_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T_Nome.KeyDown, T_Pos_Nome.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Rec_Find()
        End Select
    End Sub

    ''' <summary>
    ''' Pressing Enter in either combo also starts a new search, so a changed selection is applied
    ''' without pressing Find.
    ''' </summary>
    Private Sub Co_xxx_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Co_TipoMov.KeyDown, Co_Accesso.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Rec_Find()
        End Select
    End Sub

    ''' <summary>
    ''' Any running search is aborted before a new thread is started on Find, so ThreadFind holds at
    ''' most one worker. The button swap made here is undone at the end of Find or by
    ''' Btn_DelFind_Click.
    ''' </summary>
    Public Sub Rec_Find()
        Btn_Find.Visible = False
        Btn_DelFind.Visible = True

        If Not IsNothing(ThreadFind) Then ThreadFind.Abort()
        ThreadFind = New System.Threading.Thread(AddressOf Find)
        ThreadFind.Start()
    End Sub

    ''' <summary>
    ''' Stops the search thread, forgets it and shows the Find button again.
    ''' </summary>
    Private Sub Btn_DelFind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_DelFind.Click
        ThreadFind.Abort()
        ThreadFind = Nothing

        Btn_Find.Visible = True
        Btn_DelFind.Visible = False
    End Sub

    ''' <summary>
    ''' Builds one WHERE clause and runs it against the archive connection and then the current
    ''' connection. Li_Registro is filled with archive rows first and current rows after, each block
    ''' ordered by dataorainizio. Every row gets twelve cells in column order, and PrintPage and the
    ''' export read them by index. Counts and durations are summed per movement type for the total
    ''' labels.
    ''' </summary>
    Public Sub Find()
        ' Started on its own thread by Rec_Find; the list and the totals belong to the form's.
        If InvokeRequired Then
            ' Invoke runs Find again on the UI thread and blocks the calling thread until it
            ' returns, so all the work below, queries included, happens on the UI thread.
            Invoke(New MethodInvoker(AddressOf Find))
            Return
        End If
        Dim q As Integer

        Dim avvio, fine As String
        Dim qobj As StringBuilder
        Dim ds_vendita As DataSet
        Dim db_ogg_vendita As db_prepagate_vendita
        Dim db_anagrafica As db_anagrafiche
        ' A single OleDb connection to the current database is passed to every lookup in both
        ' loops and is closed at the end of the method.
        Dim ogg_ole As System.Data.OleDb.OleDbConnection = Funz_Db.Apri_Connessione(frhome.Var.Db_Conn)
        Dim ds_arc As DataSet
        ' Holds the last prepaid card loaded. Both loops share it and reload it only when a row's
        ' Login_Id differs from its Id, so consecutive rows for the same card reuse it.
        Dim db_prep As New db_prepagate
        Dim nav_num, nav_tm, serv_num, serv_tm As Integer
        Dim item As ListViewItem

        nav_num = 0
        nav_tm = 0
        serv_num = 0
        serv_tm = 0

        ' Every filter fragment below starts with AND. Once all are added, the first AND is
        ' replaced by WHERE.
        qobj = New StringBuilder("", 100)

        'tipomovimento
        'login_tipo    1:smartcard     2:userid e password     3:prepagata     4:userid e password     8:Sblocco Manuale Carta Scaduta    9:Sblocco Manuale Esaurimento Ultimo Consumo senza UnBlock
        With Co_TipoMov
            ' Index 0, and any index not listed, adds the clause for all five types, so the type
            ' clause is always the first fragment; the WHERE rewrite further down depends on that.
            Select Case .SelectedIndex
                Case 1
                    qobj.Append("AND tipomov = 'nav' ")
                Case 2
                    qobj.Append("AND tipomov = 'phone' ")
                Case 3
                    qobj.Append("AND tipomov = 'wifi' ")
                Case 4
                    qobj.Append("AND tipomov = 'posto' ")
                Case 5
                    qobj.Append("AND tipomov = 'altro' ")
                Case Else
                    qobj.Append("AND (tipomov = 'nav' OR tipomov = 'phone' OR tipomov = 'wifi' OR tipomov = 'posto' OR tipomov = 'altro') ")
            End Select
        End With

        'nome utente
        If T_Nome.Text > "" Then
            qobj.Append("AND login_txt LIKE '%" & Replace(T_Nome.Text, "'", "''") & "%'")
        End If

        'tipo accesso
        'login_tipo    1:smartcard     2:userid e password     3:prepagata     4:userid e password     8:Sblocco Manuale Carta Scaduta    9:Sblocco Manuale Esaurimento Ultimo Consumo senza UnBlock
        With Co_Accesso
            ' Maps the combo position to login_tipo in the order the items were added in
            ' Load_Liste. Index 0 adds nothing, so every access type matches.
            Select Case .SelectedIndex
                Case 1
                    qobj.Append("AND login_tipo = 1 ")
                Case 2
                    qobj.Append("AND login_tipo = 4 ")
                Case 3
                    qobj.Append("AND login_tipo = 2 ")
                Case 4
                    qobj.Append("AND login_tipo = 9 ")
            End Select
        End With

        '-------------------------------------------------------------------------------------------
        avvio = Format(Data_1.Value, "yyyyMMdd") & "000000"
        fine = Format(Data_2.Value, "yyyyMMdd") & "999999"

        'date
        qobj.Append(" AND (dataorainizio >= '" & avvio & "' AND dataorafine <= '" & fine & "' AND dataorafine > '')")

        'filtro postazione
        If T_Pos_Nome.Text > "" Then
            ' The same text is matched against the station name or its IP address, with single
            ' quotes doubled as in the user name filter.
            qobj.Append(" AND (pos_nome LIKE '%" & Replace(T_Pos_Nome.Text, "'", "''") & "%' OR pos_ip LIKE '%" & Replace(T_Pos_Nome.Text, "'", "''") & "%')")
        End If

        'riordina qobj
        If qobj.ToString.Trim > "" Then
            ' Removes the four characters of the leading "AND " and puts WHERE in their place.
            ' This relies on the type clause coming first with exactly "AND " at its start. The
            ' date clause begins with a space, so it cannot be the first fragment.
            qobj.Remove(0, 4)
            qobj.Insert(0, "WHERE ")
        End If
        qobj.Append(" ORDER BY dataorainizio")

        'dsvendita
        ds_vendita = New DataSet
        ' The same WHERE and ORDER BY text is sent to both databases; only the current one reuses
        ' ogg_ole.
        sub_db.Ricerca(frhome.Var.Db_Conn, ds_vendita, "SELECT * FROM db_mov " & qobj.ToString, ogg_ole)

        'archivio
        ds_arc = New DataSet
        sub_db.Ricerca(frhome.Var.Db_Arc_Conn, ds_arc, "SELECT * FROM db_mov " & qobj.ToString, Nothing)

        'configura pbar
        PBar.Minimum = 0
        ' The bar spans the rows of both result sets plus one. It is set to Maximum at the end, so
        ' it also shows full when both sets are empty.
        PBar.Maximum = ds_vendita.Tables(0).Rows.Count + ds_arc.Tables(0).Rows.Count + 1
        PBar.Value = 0

        '----------------------------------- Archivio
        Li_Registro.Items.Clear()
        ' Archive rows are tagged with S followed by their id and current rows with L. The popup
        ' menu splits the tag and hands the letter and the id to Fr_Arc_Log.
        For q = 0 To ds_arc.Tables(0).Rows.Count - 1

            item = New ListViewItem
            item.Tag = "S" & ds_arc.Tables(0).Rows(q).Item("id")

            'colonne
            '-Data
            item.Text = Mid(ds_arc.Tables(0).Rows(q).Item("dataorainizio"), 7, 2) & "/" & Mid(ds_arc.Tables(0).Rows(q).Item("dataorainizio"), 5, 2) & "/" & Mid(ds_arc.Tables(0).Rows(q).Item("dataorainizio"), 1, 4)

            '-OraInizio
            item.SubItems.Add(Mid(ds_arc.Tables(0).Rows(q).Item("dataorainizio"), 9, 2) & ":" & Mid(ds_arc.Tables(0).Rows(q).Item("dataorainizio"), 11, 2) & ":" & Mid(ds_arc.Tables(0).Rows(q).Item("dataorainizio"), 13, 2))

            '-OraFine
            If ds_arc.Tables(0).Rows(q).Item("dataorafine") > "" Then
                ' Characters 9-10, 11-12 and 13-14 of a stored timestamp become HH:mm:ss, just as
                ' characters 7-8, 5-6 and 1-4 became day, month and year in the date cell. An
                ' empty end time still adds an empty cell, so later cells keep their positions.
                item.SubItems.Add(Mid(ds_arc.Tables(0).Rows(q).Item("dataorafine"), 9, 2) & ":" & Mid(ds_arc.Tables(0).Rows(q).Item("dataorafine"), 11, 2) & ":" & Mid(ds_arc.Tables(0).Rows(q).Item("dataorafine"), 13, 2))
            Else
                item.SubItems.Add("")
            End If

            '-Durata
            If ds_arc.Tables(0).Rows(q).Item("durata") > 0 Then
                ' A duration of zero or less shows as an empty cell, but the value is still added
                ' to the totals below.
                item.SubItems.Add(ds_arc.Tables(0).Rows(q).Item("durata"))
            Else
                item.SubItems.Add("")
            End If

            '-Tipo
            Select Case ds_arc.Tables(0).Rows(q).Item("tipomov")
                ' nav rows count toward Navigazione, while phone, wifi, posto and altro all count
                ' toward Servizi. Any other code gets an empty label and no count. durata is
                ' summed as seconds, the unit Tras_in_Time expects.
                Case "nav"
                    item.SubItems.Add("Navigazione")
                    nav_num = nav_num + 1
                    nav_tm = nav_tm + ds_arc.Tables(0).Rows(q).Item("durata")
                Case "phone"
                    item.SubItems.Add("Telefonia")
                    serv_num = serv_num + 1
                    serv_tm = serv_tm + ds_arc.Tables(0).Rows(q).Item("durata")
                Case "wifi"
                    item.SubItems.Add("Wi Fi")
                    serv_num = serv_num + 1
                    serv_tm = serv_tm + ds_arc.Tables(0).Rows(q).Item("durata")
                Case "posto"
                    item.SubItems.Add("Posto Ass.")
                    serv_num = serv_num + 1
                    serv_tm = serv_tm + ds_arc.Tables(0).Rows(q).Item("durata")
                Case "altro"
                    item.SubItems.Add("Altro")
                    serv_num = serv_num + 1
                    serv_tm = serv_tm + ds_arc.Tables(0).Rows(q).Item("durata")
                Case Else
                    item.SubItems.Add("")
            End Select

            '-TipoAccesso   1:smartcard, 2:userid e password, 3:Prepagata
            'login_tipo    1:smartcard     2:userid e password     3:prepagata     4:userid e password     8:Sblocco Manuale Carta Scaduta    9:Sblocco Manuale Esaurimento Ultimo Consumo senza UnBlock
            With ds_arc.Tables(0).Rows(q)
                ' Codes 3, 4 and 10 all display Prepagata, and 8 and 9 are the two manual unlocks.
                ' Any other code, 0 included, leaves the cell empty while keeping it in place.
                Select Case .Item("login_tipo")
                    Case 1
                        item.SubItems.Add("SmartCard")
                    Case 2
                        item.SubItems.Add("UserId")
                    Case 3
                        item.SubItems.Add("Prepagata")
                    Case 4
                        item.SubItems.Add("Prepagata")
                    Case 8
                        item.SubItems.Add("Sblocco Saldo")
                    Case 9
                        item.SubItems.Add("Sblocco a Consumo")
                    Case 10
                        item.SubItems.Add("Prepagata")
                    Case Else
                        item.SubItems.Add("")
                End Select
            End With

            '-POS nome
            item.SubItems.Add(ds_arc.Tables(0).Rows(q).Item("pos_nome"))

            '-POS ip
            item.SubItems.Add(ds_arc.Tables(0).Rows(q).Item("pos_ip"))


            '-Utente/Acconto
            With ds_arc.Tables(0).Rows(q)
                ' Every branch appends exactly four cells (customer, birth, residence, document),
                ' which keeps each row at twelve cells. Trasforma_Cliente follows the same rule.
                Select Case .Item("login_tipo")
                    Case 0, 8, 9
                        Trasforma_Cliente(ds_arc.Tables(0).Rows(q).Item("catena_Id"), ds_arc.Tables(0).Rows(q).Item("filiale_id"), ds_arc.Tables(0).Rows(q).Item("login_Id"), ds_arc.Tables(0).Rows(q).Item("login_txt"), item, ogg_ole)

                    Case 1, 2
                        Trasforma_Cliente(ds_arc.Tables(0).Rows(q).Item("catena_Id"), ds_arc.Tables(0).Rows(q).Item("filiale_id"), ds_arc.Tables(0).Rows(q).Item("login_Id"), ds_arc.Tables(0).Rows(q).Item("login_txt"), item, ogg_ole)

                    Case 3 'prepagata
                        ' A prepaid session with a card id looks up the card, then the sale of
                        ' that card's series in the archive database, then that sale's customer,
                        ' also from the archive. If there is no sale, the series is shown. If
                        ' there is no card id, the login text is shown.
                        If ds_arc.Tables(0).Rows(q).Item("Login_Id") > 0 Then
                            If db_prep.Id <> ds_arc.Tables(0).Rows(q).Item("Login_Id") Then
                                db_prep = New db_prepagate(frhome.Var.Db_Conn, CInt(ds_arc.Tables(0).Rows(q).Item("Login_Id")), ogg_ole)
                            End If

                            '-Cliente
                            db_ogg_vendita = New db_prepagate_vendita(frhome.Var.Db_Arc_Conn, "WHERE serie = '" & Replace(db_prep.Serie, "'", "''") & "'", ogg_ole)
                            If db_ogg_vendita.Id > 0 Then
                                db_anagrafica = New db_anagrafiche(frhome.Var.Db_Arc_Conn, db_ogg_vendita.Anagrafica, ogg_ole)

                                item.SubItems.Add(db_anagrafica.Cognome & " " & db_anagrafica.Nome)

                                '-Data e Luogo di nascita
                                If db_anagrafica.Nato_Data > "" Then
                                    item.SubItems.Add(Mid(db_anagrafica.Nato_Data, 7, 2) & "/" & Mid(db_anagrafica.Nato_Data, 5, 2) & "/" & Mid(db_anagrafica.Nato_Data, 1, 4) & " " & db_anagrafica.Nato_Citta)
                                Else
                                    item.SubItems.Add(db_anagrafica.Nato_Citta)
                                End If

                                '-Residenza
                                item.SubItems.Add(db_anagrafica.Res_Indirizzo & " - " & db_anagrafica.Res_Cap & " " & db_anagrafica.Res_Citta & " " & db_anagrafica.Res_Prov & " - " & db_anagrafica.Res_Nazione)

                                '-Documento
                                item.SubItems.Add(db_anagrafica.Doc_Desc & " num. " & db_anagrafica.Doc_Num & " - rilasciato da " & db_anagrafica.Doc_Rilasc_Da & " il " & Mid(db_anagrafica.Doc_Rilasc_il, 7, 2) & "/" & Mid(db_anagrafica.Doc_Rilasc_il, 5, 2) & "/" & Mid(db_anagrafica.Doc_Rilasc_il, 1, 4))
                            Else
                                item.SubItems.Add(db_prep.Serie)
                                item.SubItems.Add("")
                                item.SubItems.Add("")
                                item.SubItems.Add("")
                            End If
                        Else
                            '-Nome Utente
                            item.SubItems.Add(ds_arc.Tables(0).Rows(q).Item("Login_txt"))
                            item.SubItems.Add("")
                            item.SubItems.Add("")
                            item.SubItems.Add("")
                        End If

                    Case 4
                        Trasforma_Cliente(ds_arc.Tables(0).Rows(q).Item("catena_Id"), ds_arc.Tables(0).Rows(q).Item("filiale_id"), ds_arc.Tables(0).Rows(q).Item("login_Id"), ds_arc.Tables(0).Rows(q).Item("login_txt"), item, ogg_ole)

                    Case 5 'buco
                        item.SubItems.Add("")
                        item.SubItems.Add("")
                        item.SubItems.Add("")
                        item.SubItems.Add("")

                    Case 10
                        Trasforma_Cliente(ds_arc.Tables(0).Rows(q).Item("catena_Id"), ds_arc.Tables(0).Rows(q).Item("filiale_id"), ds_arc.Tables(0).Rows(q).Item("login_Id"), ds_arc.Tables(0).Rows(q).Item("login_txt"), item, ogg_ole)

                    Case Else
                        item.SubItems.Add("")
                        item.SubItems.Add("")
                        item.SubItems.Add("")
                        item.SubItems.Add("")
                End Select
            End With

            ' The total labels are rewritten after every row from the running sums.
            Li_Registro.Items.Add(item)

            'aggiorna label
            L_Navigazione_Num.Text = nav_num
            L_Navigazione_Time.Text = Tras_in_Time(nav_tm)
            L_Servizi_Num.Text = serv_num
            L_Servizi_Time.Text = Tras_in_Time(serv_tm)
            L_Tot_Num.Text = nav_num + serv_num
            L_Tot_Time.Text = Tras_in_Time(nav_tm + serv_tm)

            'progressbar
            PBar.Value = q + 1
        Next

        '--------------------------------------- Vendita
        For q = 0 To ds_vendita.Tables(0).Rows.Count - 1

            item = New ListViewItem
            ' Current rows are built the same way as archive rows above. Only the source table,
            ' the L tag and the way the prepaid card is loaded differ.
            item.Tag = "L" & ds_vendita.Tables(0).Rows(q).Item("id")

            'colonne
            '-Data
            item.Text = Mid(ds_vendita.Tables(0).Rows(q).Item("dataorainizio"), 7, 2) & "/" & Mid(ds_vendita.Tables(0).Rows(q).Item("dataorainizio"), 5, 2) & "/" & Mid(ds_vendita.Tables(0).Rows(q).Item("dataorainizio"), 1, 4)

            '-OraInizio
            item.SubItems.Add(Mid(ds_vendita.Tables(0).Rows(q).Item("dataorainizio"), 9, 2) & ":" & Mid(ds_vendita.Tables(0).Rows(q).Item("dataorainizio"), 11, 2) & ":" & Mid(ds_vendita.Tables(0).Rows(q).Item("dataorainizio"), 13, 2))

            '-OraFine
            If ds_vendita.Tables(0).Rows(q).Item("dataorafine") > "" Then
                item.SubItems.Add(Mid(ds_vendita.Tables(0).Rows(q).Item("dataorafine"), 9, 2) & ":" & Mid(ds_vendita.Tables(0).Rows(q).Item("dataorafine"), 11, 2) & ":" & Mid(ds_vendita.Tables(0).Rows(q).Item("dataorafine"), 13, 2))
            Else
                item.SubItems.Add("")
            End If

            '-Durata
            If ds_vendita.Tables(0).Rows(q).Item("durata") > 0 Then
                item.SubItems.Add(ds_vendita.Tables(0).Rows(q).Item("durata"))
            Else
                item.SubItems.Add("")
            End If

            '-Tipo
            Select Case ds_vendita.Tables(0).Rows(q).Item("tipomov")
                ' Labelled and counted as in the archive block above.
                Case "nav"
                    item.SubItems.Add("Navigazione")
                    nav_num = nav_num + 1
                    nav_tm = nav_tm + ds_vendita.Tables(0).Rows(q).Item("durata")
                Case "phone"
                    item.SubItems.Add("Telefonia")
                    serv_num = serv_num + 1
                    serv_tm = serv_tm + ds_vendita.Tables(0).Rows(q).Item("durata")
                Case "wifi"
                    item.SubItems.Add("Wi Fi")
                    serv_num = serv_num + 1
                    serv_tm = serv_tm + ds_vendita.Tables(0).Rows(q).Item("durata")
                Case "posto"
                    item.SubItems.Add("Posto Ass.")
                    serv_num = serv_num + 1
                    serv_tm = serv_tm + ds_vendita.Tables(0).Rows(q).Item("durata")
                Case "altro"
                    item.SubItems.Add("Altro")
                    serv_num = serv_num + 1
                    serv_tm = serv_tm + ds_vendita.Tables(0).Rows(q).Item("durata")
                Case Else
                    item.SubItems.Add("")
            End Select

            '-TipoAccesso   1:smartcard, 2:userid e password, 3:Prepagata
            'login_tipo    1:smartcard     2:userid e password     3:prepagata     4:userid e password     8:Sblocco Manuale Carta Scaduta    9:Sblocco Manuale Esaurimento Ultimo Consumo senza UnBlock
            With ds_vendita.Tables(0).Rows(q)
                Select Case .Item("login_tipo")
                    Case 1
                        item.SubItems.Add("SmartCard")
                    Case 2
                        item.SubItems.Add("UserId")
                    Case 3
                        item.SubItems.Add("Prepagata")
                    Case 4
                        item.SubItems.Add("Prepagata")
                    Case 8
                        item.SubItems.Add("Sblocco Saldo")
                    Case 9
                        item.SubItems.Add("Sblocco a Consumo")
                    Case 10
                        item.SubItems.Add("Prepagata")
                    Case Else
                        item.SubItems.Add("")
                End Select
            End With

            '-POS nome
            item.SubItems.Add(ds_vendita.Tables(0).Rows(q).Item("pos_nome"))

            '-POS ip
            item.SubItems.Add(ds_vendita.Tables(0).Rows(q).Item("pos_ip"))


            '-Utente/Acconto
            With ds_vendita.Tables(0).Rows(q)
                Select Case .Item("login_tipo")
                    Case 0, 8, 9
                        Trasforma_Cliente(ds_vendita.Tables(0).Rows(q).Item("catena_Id"), ds_vendita.Tables(0).Rows(q).Item("filiale_id"), ds_vendita.Tables(0).Rows(q).Item("login_Id"), ds_vendita.Tables(0).Rows(q).Item("login_txt"), item, ogg_ole)

                    Case 1, 2
                        Trasforma_Cliente(ds_vendita.Tables(0).Rows(q).Item("catena_Id"), ds_vendita.Tables(0).Rows(q).Item("filiale_id"), ds_vendita.Tables(0).Rows(q).Item("login_Id"), ds_vendita.Tables(0).Rows(q).Item("login_txt"), item, ogg_ole)

                    Case 3 'prepagata
                        If ds_vendita.Tables(0).Rows(q).Item("Login_Id") > 0 Then
                            If db_prep.Id <> ds_vendita.Tables(0).Rows(q).Item("Login_Id") Then
                                ' Here the card is loaded by setting Id and calling Rec_Find with
                                ' the connection string alone, not through the constructor used
                                ' for archive rows. The sale and customer still come from the
                                ' archive database.
                                db_prep = New db_prepagate
                                db_prep.Id = ds_vendita.Tables(0).Rows(q).Item("Login_Id")
                                db_prep.Rec_Find(frhome.Var.Db_Conn, Nothing)
                            End If

                            '-Cliente
                            db_ogg_vendita = New db_prepagate_vendita(frhome.Var.Db_Arc_Conn, "WHERE serie = '" & Replace(db_prep.Serie, "'", "''") & "'", ogg_ole)
                            If db_ogg_vendita.Id > 0 Then
                                db_anagrafica = New db_anagrafiche(frhome.Var.Db_Arc_Conn, db_ogg_vendita.Anagrafica, ogg_ole)

                                item.SubItems.Add(db_anagrafica.Cognome & " " & db_anagrafica.Nome)

                                '-Data e Luogo di nascita
                                If db_anagrafica.Nato_Data > "" Then
                                    item.SubItems.Add(Mid(db_anagrafica.Nato_Data, 7, 2) & "/" & Mid(db_anagrafica.Nato_Data, 5, 2) & "/" & Mid(db_anagrafica.Nato_Data, 1, 4) & " " & db_anagrafica.Nato_Citta)
                                Else
                                    item.SubItems.Add(db_anagrafica.Nato_Citta)
                                End If

                                '-Residenza
                                item.SubItems.Add(db_anagrafica.Res_Indirizzo & " - " & db_anagrafica.Res_Cap & " " & db_anagrafica.Res_Citta & " " & db_anagrafica.Res_Prov & " - " & db_anagrafica.Res_Nazione)

                                '-Documento
                                item.SubItems.Add(db_anagrafica.Doc_Desc & " num. " & db_anagrafica.Doc_Num & " - rilasciato da " & db_anagrafica.Doc_Rilasc_Da & " il " & Mid(db_anagrafica.Doc_Rilasc_il, 7, 2) & "/" & Mid(db_anagrafica.Doc_Rilasc_il, 5, 2) & "/" & Mid(db_anagrafica.Doc_Rilasc_il, 1, 4))
                            Else
                                item.SubItems.Add(db_prep.Serie)
                                item.SubItems.Add("")
                                item.SubItems.Add("")
                                item.SubItems.Add("")
                            End If
                        Else
                            '-Nome Utente
                            item.SubItems.Add(ds_vendita.Tables(0).Rows(q).Item("Login_txt"))
                            item.SubItems.Add("")
                            item.SubItems.Add("")
                            item.SubItems.Add("")
                        End If

                    Case 4
                        Trasforma_Cliente(ds_vendita.Tables(0).Rows(q).Item("catena_Id"), ds_vendita.Tables(0).Rows(q).Item("filiale_id"), ds_vendita.Tables(0).Rows(q).Item("login_Id"), ds_vendita.Tables(0).Rows(q).Item("login_txt"), item, ogg_ole)

                    Case 5 'buco
                        item.SubItems.Add("")
                        item.SubItems.Add("")
                        item.SubItems.Add("")
                        item.SubItems.Add("")

                    Case 10
                        Trasforma_Cliente(ds_vendita.Tables(0).Rows(q).Item("catena_Id"), ds_vendita.Tables(0).Rows(q).Item("filiale_id"), ds_vendita.Tables(0).Rows(q).Item("login_Id"), ds_vendita.Tables(0).Rows(q).Item("login_txt"), item, ogg_ole)

                    Case Else
                        item.SubItems.Add("")
                        item.SubItems.Add("")
                        item.SubItems.Add("")
                        item.SubItems.Add("")
                End Select
            End With

            Li_Registro.Items.Add(item)

            'aggiorna label
            L_Navigazione_Num.Text = nav_num
            L_Navigazione_Time.Text = Tras_in_Time(nav_tm)
            L_Servizi_Num.Text = serv_num
            L_Servizi_Time.Text = Tras_in_Time(serv_tm)
            L_Tot_Num.Text = nav_num + serv_num
            L_Tot_Time.Text = Tras_in_Time(nav_tm + serv_tm)

            'progressbar
            PBar.Value = q + 1
        Next

        ' This final refresh also covers empty results: when neither loop runs, the labels become
        ' 0 and 0h 00' 00''.
        PBar.Value = PBar.Maximum
        L_Navigazione_Num.Text = nav_num
        L_Navigazione_Time.Text = Tras_in_Time(nav_tm)
        L_Servizi_Num.Text = serv_num
        L_Servizi_Time.Text = Tras_in_Time(serv_tm)
        L_Tot_Num.Text = nav_num + serv_num
        L_Tot_Time.Text = Tras_in_Time(nav_tm + serv_tm)
        Btn_Find.Visible = True
        Btn_DelFind.Visible = False

        If Not IsNothing(ogg_ole) Then ogg_ole.Close()
    End Sub

    ''' <summary>
    ''' Fills the four customer cells of a row. The customer is looked up in the current database
    ''' only when the row's chain and branch match the licence (or are 0) and the customer id is
    ''' positive. A found record gives name, birth, residence and document; a missing one gives the
    ''' login text and "(cliente eliminato)". Otherwise the cells get the login text and three
    ''' blanks, or four blanks when the chain belongs to another licence. For example, chain 0,
    ''' branch 0 and customer 0 give the login text and three blanks.
    ''' </summary>
    Private Sub Trasforma_Cliente(ByVal idcat As Integer, ByVal idfil As Integer, ByVal idcli As Integer, ByVal txcli As String, ByVal item As ListViewItem, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        If idcat = frhome.Var.Licenza_Catena Or idcat = 0 Then
            If idfil = frhome.Var.Licenza_Filiale Or idfil = 0 Then
                If idcli > 0 Then
                    Dim db_anagrafica As New db_anagrafiche(frhome.Var.Db_Conn, idcli, ogg_ole)

                    If db_anagrafica.Id > 0 Then
                        '-Cliente
                        item.SubItems.Add(db_anagrafica.Cognome & " " & db_anagrafica.Nome)

                        '-Data e Luogo di nascita
                        If db_anagrafica.Nato_Data > "" Then
                            ' Nato_Data is reshaped from yyyyMMdd to dd/MM/yyyy and followed by
                            ' the city. An empty date shows the city alone.
                            item.SubItems.Add(Mid(db_anagrafica.Nato_Data, 7, 2) & "/" & Mid(db_anagrafica.Nato_Data, 5, 2) & "/" & Mid(db_anagrafica.Nato_Data, 1, 4) & " " & db_anagrafica.Nato_Citta)
                        Else
                            item.SubItems.Add(db_anagrafica.Nato_Citta)
                        End If

                        '-Residenza
                        item.SubItems.Add(db_anagrafica.Res_Indirizzo & " - " & db_anagrafica.Res_Cap & " " & db_anagrafica.Res_Citta & " " & db_anagrafica.Res_Prov & " - " & db_anagrafica.Res_Nazione)

                        '-Documento
                        item.SubItems.Add(db_anagrafica.Doc_Desc & " num. " & db_anagrafica.Doc_Num & " - rilasciato da " & db_anagrafica.Doc_Rilasc_Da & " il " & Mid(db_anagrafica.Doc_Rilasc_il, 7, 2) & "/" & Mid(db_anagrafica.Doc_Rilasc_il, 5, 2) & "/" & Mid(db_anagrafica.Doc_Rilasc_il, 1, 4))
                    Else
                        item.SubItems.Add(txcli)
                        item.SubItems.Add("(cliente eliminato)")
                        item.SubItems.Add("")
                        item.SubItems.Add("")
                    End If
                Else
                    '-Nome Utente
                    item.SubItems.Add(txcli)
                    item.SubItems.Add("")
                    item.SubItems.Add("")
                    item.SubItems.Add("")
                End If
            Else
                '-Nome Utente
                item.SubItems.Add(txcli)
                item.SubItems.Add("")
                item.SubItems.Add("")
                item.SubItems.Add("")
            End If
        Else
            '-Nome Utente
            item.SubItems.Add("")
            item.SubItems.Add("")
            item.SubItems.Add("")
            item.SubItems.Add("")
        End If
    End Sub

    ''' <summary>
    ''' Int floors each division and the remainder carries on to the next unit. For example, 90061
    ''' gives 1 day, leaving 3661, which gives 1 hour, leaving 61, which gives 1 minute and 1
    ''' second: 1g 1h 01' 01''. Below one day the day part is left out, so 3725 prints 1h 02' 05''.
    ''' </summary>
    Private Function Tras_in_Time(ByVal sec As Integer) As String
        Dim g, h, m As Integer

        g = Int(sec / 86400)
        sec = sec - (86400 * g)
        h = Int(sec / 3600)
        sec = sec - (3600 * h)
        m = Int(sec / 60)
        sec = sec - (60 * m)

        If g > 0 Then
            Return g & "g " & h & "h " & Format(m, "00") & "' " & Format(sec, "00") & "''"
        Else
            Return h & "h " & Format(m, "00") & "' " & Format(sec, "00") & "''"
        End If
    End Function

    ''' <summary>
    ''' Printing starts only when the list has rows. doc_pag is reset so the first PrintPage call
    ''' begins at row 0, and landscape is preset on the document's default page settings.
    ''' </summary>
    Private Sub Btn_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Print.Click
        If Li_Registro.Items.Count > 0 Then
            doc_pag = 0

            PrintDialog1.Document = Print_Registro
            PrintDialog1.Document.DefaultPageSettings.Landscape = True
            PrintDialog1.AllowPrintToFile = False

            '- print
            If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Try
                    ' Print raises PrintPage once per page until a call leaves HasMorePages False.
                    PrintDialog1.Document.Print()
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' All doc_ positions, pen widths and offsets in this method are millimetres, because the world
    ''' transform is set to millimetres first.
    ''' </summary>
    Private Sub Print_Registro_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles Print_Registro.PrintPage
        Dim Font_Title As Font
        Dim Pen_Square_00 As Pen = New Pen(Color.Black, 0.1)
        Dim Pen_Square_01 As Pen = New Pen(Color.Black, 0.3)
        Dim Shadow_Color As SolidBrush = New SolidBrush(Color.FromArgb(220, 220, 220))
        Dim i, margin As Integer
        Dim more As Boolean

        '- seleziona unita di misura (millimetri)
        Pagina_Millimetri(e.Graphics)

        '- margini
        If Not e.PageSettings.Landscape Then
            '- portrait
            'doc_00=margine 0.0 sinistra
            margin = (5 - e.PageSettings.Margins.Left / 40)
            ' Portrait differs from landscape only in doc_05 (margin + 120), a right edge based on
            ' 200 and doc_rig 27.
            doc_00 = margin
            doc_01 = margin + 20
            doc_02 = margin + 35
            doc_03 = margin + 55
            doc_04 = margin + 85
            doc_05 = margin + 120

            doc_end = 200 - e.PageSettings.Margins.Left / 40

            '- tabella
            doc_yy0 = 16
            doc_rig = 27
            ' doc_yymax is the bottom of the framed table, 21 + 9 * doc_rig: 264 in portrait and
            ' 201 in landscape. The row loop below places up to 20 rows per page in both
            ' orientations.
            doc_yymax = 21 + (9 * doc_rig)

        Else
            '- landscape
            'doc_00=margine 0.0 sinistra
            margin = (5 - e.PageSettings.Margins.Left / 40)
            ' Margins.Left is in hundredths of an inch. With a left margin of 100, 5 - 2.5 = 2.5
            ' is stored in the Integer margin and rounds to 2, which puts the landscape columns at
            ' 2, 22, 37, 57, 87 and 142 and doc_end at 272.5.
            doc_00 = margin
            doc_01 = margin + 20
            doc_02 = margin + 35
            doc_03 = margin + 55
            doc_04 = margin + 85
            doc_05 = margin + 140

            doc_end = 275 - e.PageSettings.Margins.Left / 40

            '- tabella
            doc_yy0 = 16
            doc_rig = 20
            doc_yymax = 21 + (9 * doc_rig)
        End If

        more = False

        '- font
        Font_Title = Font_Millimetri("Verdana", 7, FontStyle.Bold)
        Dim Font_Small_Normal As Font = Font_Millimetri("Verdana", 7, FontStyle.Regular)

        '- intestazione
        Doc_Intestazione_Registro(e)

        '-------------------------------------------------------------------------------------------------------------------------------- inizio pagina
        Dim yy As Single
        Dim indice As Integer
        indice = 0
        more = False

        For i = doc_pag * 20 To Li_Registro.Items.Count - 1
            ' The first row is drawn at doc_yy0 + 6 = 22. A row whose date cell reads ------- ends
            ' the loop without setting more, so printing stops there.
            yy = doc_yy0 + 6 + (indice * 9)

            'NewGruppo
            If Li_Registro.Items.Item(i).SubItems(0).Text = "-------" Then Exit For

            'Data
            e.Graphics.DrawString(ClipText(Li_Registro.Items.Item(i).SubItems(0).Text, Font_Small_Normal, e, doc_01 - doc_00 - 1), Font_Small_Normal, Brushes.Black, doc_00 + 1, yy)

            'Ora
            e.Graphics.DrawString(ClipText(Li_Registro.Items.Item(i).SubItems(1).Text, Font_Small_Normal, e, doc_02 - doc_01 - 1), Font_Small_Normal, Brushes.Black, doc_01 + 1, yy)
            e.Graphics.DrawString(ClipText(Li_Registro.Items.Item(i).SubItems(2).Text, Font_Small_Normal, e, doc_02 - doc_01 - 1), Font_Small_Normal, Brushes.Black, doc_01 + 1, yy + (4.5))

            'Tipo
            e.Graphics.DrawString(ClipText(Li_Registro.Items.Item(i).SubItems(4).Text, Font_Small_Normal, e, doc_03 - doc_02 - 1), Font_Small_Normal, Brushes.Black, doc_02 + 1, yy)
            e.Graphics.DrawString(ClipText(Li_Registro.Items.Item(i).SubItems(5).Text, Font_Small_Normal, e, doc_03 - doc_02 - 1), Font_Small_Normal, Brushes.Black, doc_02 + 1, yy + 4.5)

            'Postazione
            e.Graphics.DrawString(ClipText(Li_Registro.Items.Item(i).SubItems(6).Text, Font_Small_Normal, e, doc_04 - doc_03 - 1), Font_Small_Normal, Brushes.Black, doc_03 + 1, yy)
            e.Graphics.DrawString(ClipText(Li_Registro.Items.Item(i).SubItems(7).Text, Font_Small_Normal, e, doc_04 - doc_03 - 1), Font_Small_Normal, Brushes.Black, doc_03 + 1, yy + 4.5)

            'Cliente
            e.Graphics.DrawString(ClipText(Li_Registro.Items.Item(i).SubItems(8).Text, Font_Small_Normal, e, doc_05 - doc_04 - 1), Font_Small_Normal, Brushes.Black, doc_04 + 1, yy)
            e.Graphics.DrawString(ClipText(Li_Registro.Items.Item(i).SubItems(9).Text, Font_Small_Normal, e, doc_05 - doc_04 - 1), Font_Small_Normal, Brushes.Black, doc_04 + 1, yy + 4.5)

            'Residenza
            e.Graphics.DrawString(ClipText(Li_Registro.Items.Item(i).SubItems(10).Text, Font_Small_Normal, e, doc_end - doc_05 - 1), Font_Small_Normal, Brushes.Black, doc_05 + 1, yy)
            e.Graphics.DrawString(ClipText(Li_Registro.Items.Item(i).SubItems(11).Text, Font_Small_Normal, e, doc_end - doc_05 - 1), Font_Small_Normal, Brushes.Black, doc_05 + 1, yy + 4.5)


            'linea
            yy = doc_yy0 + 10 + (indice * 9)
            e.Graphics.DrawLine(Pen_Square_00, doc_01, yy, doc_end, yy)

            yy = doc_yy0 + 10 + (indice * 9) + 4.5
            e.Graphics.DrawLine(Pen_Square_01, doc_00, yy, doc_end, yy)

            'next
            indice += 1

            ' After 20 rows, more is set and the loop is left, so the next PrintPage call, with
            ' doc_pag advanced, continues at the following row.
            If indice >= 20 Then
                more = True
                Exit For
            End If
        Next


        '-------------------------------------------------------------------------------------------------------------------------------- fine pagina
        If more Then
            doc_pag += 1
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
    End Sub

    ''' <summary>
    ''' Draws what every page shares: title, page counter with print time, the grey heading band 5
    ''' mm tall at doc_yy0, the outer frame down to doc_yymax, the column dividers at doc_01 to
    ''' doc_05, and the column titles. It reads the doc_ fields, so PrintPage must set them before
    ''' calling it.
    ''' </summary>
    Private Sub Doc_Intestazione_Registro(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim frame As Pen = New Pen(Color.Black)
        frame.Color = Color.Black
        frame.Width = 0.2
        Dim Shadow_Color As SolidBrush = New SolidBrush(Color.FromArgb(220, 220, 220))

        '- font
        Dim Font_Title_Bold As Font = Font_Millimetri("Verdana", 14, FontStyle.Bold)
        Dim Font_Title_Normal As Font = Font_Millimetri("Verdana", 14, FontStyle.Regular)
        Dim Font_Small_Bold As Font = Font_Millimetri("Verdana", 8, FontStyle.Bold)
        Dim Font_Small_Normal As Font = Font_Millimetri("Verdana", 8, FontStyle.Regular)
        Dim pagina As String

        '-titolo
        e.Graphics.DrawString("REGISTRO IDENTITA'", Font_Title_Bold, Brushes.Black, doc_00 + 1, 5)

        '-pagina
        pagina = "pag " & doc_pag + 1 & "/" & Int((Li_Registro.Items.Count + 19) / 20) & " - stampato il " & Format(Now, "dd/MM/yyyy") & " alle " & Format(Now, "HH:mm:ss")
        ' The page total is the row count rounded up to whole pages of 20, so 41 rows give Int(60
        ' / 20) = 3. The counter is right-aligned by subtracting its measured width from doc_end.
        e.Graphics.DrawString(pagina, Font_Small_Normal, Brushes.Black, doc_end - e.Graphics.MeasureString(pagina, Font_Small_Normal).Width, doc_yy0 - 5)

        '- shadow
        frame.DashStyle = Drawing2D.DashStyle.Solid
        e.Graphics.FillRectangle(Shadow_Color, doc_00, doc_yy0, doc_end - doc_00, 5)

        '- frame
        e.Graphics.DrawRectangle(frame, doc_00, doc_yy0, doc_end - doc_00, doc_yymax - doc_yy0)

        '- linee
        e.Graphics.DrawLine(frame, doc_00, doc_yy0 + 5, doc_end, doc_yy0 + 5)
        e.Graphics.DrawLine(frame, doc_01, doc_yy0, doc_01, doc_yymax)
        e.Graphics.DrawLine(frame, doc_02, doc_yy0, doc_02, doc_yymax)
        e.Graphics.DrawLine(frame, doc_03, doc_yy0, doc_03, doc_yymax)
        e.Graphics.DrawLine(frame, doc_04, doc_yy0, doc_04, doc_yymax)
        e.Graphics.DrawLine(frame, doc_05, doc_yy0, doc_05, doc_yymax)


        '- testi
        e.Graphics.DrawString("Data", Font_Small_Bold, Brushes.Black, doc_00 + 1, doc_yy0 + 1)
        e.Graphics.DrawString("Ora I/F", Font_Small_Bold, Brushes.Black, doc_01 + 1, doc_yy0 + 1)
        e.Graphics.DrawString("Tipo", Font_Small_Bold, Brushes.Black, doc_02 + 1, doc_yy0 + 1)
        e.Graphics.DrawString("Postazione.", Font_Small_Bold, Brushes.Black, doc_03 + 1, doc_yy0 + 1)
        e.Graphics.DrawString("Cliente/Data Luogo Nascita", Font_Small_Bold, Brushes.Black, doc_04 + 1, doc_yy0 + 1)
        e.Graphics.DrawString("Residenza/Documento", Font_Small_Bold, Brushes.Black, doc_05 + 1, doc_yy0 + 1)
    End Sub

    'Clipping a text
    Protected Function ClipText(ByVal text As String, ByVal f As Font, ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal ToWidth As Integer) As String
        ' The width is in the world units of the Graphics object, which PrintPage sets to
        ' millimetres. Characters are dropped from the end and "..." is added until the text fits;
        ' the date column, for example, allows doc_01 - doc_00 - 1 = 19 mm.
        If e.Graphics.MeasureString(text, f).Width <= ToWidth Then Return text

        ' ToWidth is an Integer, so the Single widths passed in are rounded; the landscape
        ' residence width doc_end - doc_05 - 1 = 129.5 arrives as 130.
        Dim clipped As String
        For i As Integer = text.Length - 1 To 0 Step -1
            clipped = text.Substring(0, i) & "..."
            If e.Graphics.MeasureString(clipped, f).Width <= ToWidth Then Return clipped
        Next
        ' The loop tries ever shorter prefixes, ending with "..." alone at i = 0. Nothing is
        ' returned when even that is too wide.
        Return Nothing
    End Function

    '-----------------------------------------------------------------------------------------------------
    '-CMENU Menu
    '-----------------------------------------------------------------------------------------------------
    Private Sub CMenu_Registro_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMenu_Registro.Popup
        ' A Tag of S57 gives seltipo S and selid 57, the digits from Mid being converted to
        ' Integer. With no selection the log entry is disabled, so Menu_Log_Click receives values
        ' from a selected row.
        If Li_Registro.SelectedItems.Count > 0 Then
            selid = Mid(Li_Registro.SelectedItems.Item(0).Tag, 2)
            seltipo = Mid(Li_Registro.SelectedItems.Item(0).Tag, 1, 1)

            Menu_Log.Enabled = True
        Else
            Menu_Log.Enabled = False
        End If
    End Sub

    Private Sub Menu_Log_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Log.Click
        ' Opens a non-modal log window at the mouse position, passing the home form plus the id
        ' and letter captured when the menu opened.
        Dim q As New Fr_Arc_Log

        q.FrHome = frhome
        q.idmov = selid
        q.dbtipo = seltipo
        q.Icon = frhome.Icon
        q.Location = New Point(System.Windows.Forms.Cursor.Position.X, System.Windows.Forms.Cursor.Position.Y)
        q.Show()
    End Sub

    '-----------------------------------------------------------------------------------------------------
    '- Esporta
    '-----------------------------------------------------------------------------------------------------
    Private Sub Btn_Esporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Esporta.Click
        ' Writing depends only on FileName. It is cleared after each export, so cancelling the
        ' next dialog leaves it empty and nothing is written.
        Save_Esporta.ShowDialog()

        If Save_Esporta.FileName > "" Then
            Dim testo_complessivo As New StringBuilder("")
            Dim r, c As Integer

            '-intestazione
            For c = 0 To Li_Registro.Columns.Count - 1
                ' The output is one tab-separated line per row with CRLF endings and the column
                ' titles as the first line; every field, the last one included, is followed by a
                ' tab. Cells are read by column index, so each row needs at least as many cells as
                ' the list has columns.
                testo_complessivo.Append(Li_Registro.Columns.Item(c).Text & Chr(9))
            Next
            testo_complessivo.Append(Chr(13) & Chr(10))

            '-righe
            For r = 0 To Li_Registro.Items.Count - 1
                For c = 0 To Li_Registro.Columns.Count - 1
                    testo_complessivo.Append(Li_Registro.Items.Item(r).SubItems(c).Text & Chr(9))
                Next
                testo_complessivo.Append(Chr(13) & Chr(10))
            Next

            '-scrittura file
            Dim fo As New StreamWriter(Save_Esporta.FileName)
            fo.Write(testo_complessivo.ToString)
            fo.Close()
            Save_Esporta.FileName = ""

        End If
    End Sub

    Private Sub Li_Registro_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Li_Registro.SelectedIndexChanged

    End Sub
End Class
