' Lists cash movements (rows of db_mov) from two databases, the one at frhome.var.Db_Conn and the
' one at frhome.var.Db_Arc_Conn, filtered by movement type, customer text, access type, date range
' and station. Amounts are stored as integers in hundredths and are shown divided by 100, with
' running totals for income, outgoings, balance, navigation and bonus. Load restores the layout
' from frhome.var and runs Find directly; later searches go through Rec_Find, which starts Find on
' a thread that immediately hands the work back to the UI thread. Each list item's Tag is "S"
' (archive database) or "L" (Db_Conn) followed by the row id, and the context menu, receipt,
' ticket and delete handlers parse that Tag to pick the database. The list can also be printed in
' pages, exported as tab-separated text, or written out as a ticket file, and Closing saves the
' layout back to frhome.var.
Imports System.IO
Imports System.Data.OleDb
Imports System.Threading
Imports System.Text
''' <summary>
''' Load, Closing, Find and the menu handlers all dereference frhome, so the creator must assign it
''' before the form is shown.
''' </summary>
Public Class Fr_Arc_Cassa

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent()

    End Sub

    ''' <summary>
    ''' Owning form that holds the shared settings (var, opz), the print dialog and receipt
    ''' document; Closing sets its FrmArcCas back to Nothing.
    ''' </summary>
    Public frhome As Fr_Home
    ''' <summary>
    ''' The search thread started by Rec_Find, or Nothing; close_Save and Btn_DelFind_Click abort it
    ''' and set it to Nothing.
    ''' </summary>
    Public ThreadFind As Thread
    ''' <summary>
    ''' Filled by CMenu_Cassa_Popup from the selected item's Tag; 0 means no selection, and
    ''' Menu_Pagato and Menu_Del do nothing unless it is positive.
    ''' </summary>
    Dim selid As Integer
    ''' <summary>
    ''' Tag prefix of the selected row: "S" for the archive database, "L" for Db_Conn, "" when
    ''' nothing is selected; handlers compare it lower-cased.
    ''' </summary>
    Dim seltipo As String
    ''' <summary>
    ''' Order matters: bounds and column widths are restored before the combos are filled, and the
    ''' combos and both dates must be set before Find reads them through Find_Filtro. Find is called
    ''' directly here, not through Rec_Find, so the first search finishes on the UI thread before
    ''' the form appears, under the wait cursor. Both date pickers default to today, so the first
    ''' list covers today's movements only.
    ''' </summary>
    Private Sub Fr_Arc_Cassa_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        load_Style()
        load_Colonne()
        load_Lingua()
        Load_Liste()
        Data_1.Value = Now
        Data_2.Value = Now
        Find()
        Me.Cursor = Cursors.Default
        ' Runs after load_Lingua, so this title replaces the one set there.
        Me.Text = "Cassa"
        ' The ticket menu item is shown only when frhome.opz.Cassa is a non-empty string, because
        ' any non-empty string compares greater than "".
        If frhome.opz.Cassa > "" Then
            Menu_Scontrino.Visible = True
        Else
            Menu_Scontrino.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' close_Save runs first so the search thread is stopped and the layout is stored while frhome
    ''' is still reachable.
    ''' </summary>
    Private Sub Fr_Arc_Cassa_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        close_Save()
        frhome.FrmArcCas = Nothing
    End Sub
#Region "Routine Private"
    '******************************************************************************************
    '***                                                                                    ***
    '***        Routine Private                                                             ***
    '***                                                                                    ***
    '******************************************************************************************
    Private Sub load_Style()
        ' Slots 0 to 3 hold Left, Top, Width and Height as written by close_Save; a slot of 0 or
        ' less keeps the designer value, so a form that was never saved opens at its design size.
        If frhome.var.cas_frm(0) > 0 Then Me.Left = frhome.var.cas_frm(0)
        If frhome.var.cas_frm(1) > 0 Then Me.Top = frhome.var.cas_frm(1)
        If frhome.var.cas_frm(2) > 0 Then Me.Width = frhome.var.cas_frm(2)
        If frhome.var.cas_frm(3) > 0 Then Me.Height = frhome.var.cas_frm(3)
    End Sub
    Private Sub load_Lingua()
        Me.Text = "VelriTec - Archivio Cassa"
    End Sub
    ''' <summary>
    ''' cas_col is indexed by column position and must have at least as many slots as Li_Cassa has
    ''' columns; zero or negative slots keep the designer width.
    ''' </summary>
    Private Sub load_Colonne()     '*** Routine Privata ***
        Dim nr As Integer
        For nr = 0 To Li_Cassa.Columns.Count - 1
            If frhome.var.cas_col(nr) > 0 Then Li_Cassa.Columns(nr).Width = frhome.var.cas_col(nr)
        Next
    End Sub
    ''' <summary>
    ''' The position of each item is significant: Find_Filtro maps SelectedIndex straight to SQL
    ''' values, so inserting or reordering items here changes which rows each choice selects.
    ''' </summary>
    Private Sub Load_Liste()
        Co_Accesso.Items.Clear()
        Co_Accesso.Items.Add("")
        Co_Accesso.Items.Add("Smart Card")
        Co_Accesso.Items.Add("Prepagata")
        Co_Accesso.Items.Add("UserId e Password")
        Co_Accesso.Items.Add("Sblocco Manuale")
        ' Index 0 is the blank entry, which adds no access-type condition in Find_Filtro.
        Co_Accesso.SelectedIndex = 0

        Co_TipoMov.Items.Clear()
        Co_TipoMov.Items.Add("")
        Co_TipoMov.Items.Add("Navigazione")
        Co_TipoMov.Items.Add("Versamenti")
        Co_TipoMov.Items.Add("Vendita Prepagata")
        Co_TipoMov.Items.Add("Caparre SmartCard")
        Co_TipoMov.Items.Add("Bonus")
        Co_TipoMov.Items.Add("Telefonia")
        Co_TipoMov.Items.Add("Stampa")
        Co_TipoMov.Items.Add("Abbonamenti")
        ' Index 0 falls into Find_Filtro's Case Else, which still limits the rows to the nine type
        ' codes listed there.
        Co_TipoMov.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' The thread is aborted before anything else so that no search keeps writing to the list while
    ''' the form closes; slot 4 records the left panel width alongside the form bounds.
    ''' </summary>
    Private Sub close_Save() '*** Routine Privata ***
        Dim nr As Integer
        If Not IsNothing(ThreadFind) Then ThreadFind.Abort() : ThreadFind = Nothing
        For nr = 0 To Li_Cassa.Columns.Count - 1
            ' A column shrunk to zero width does not overwrite its saved width.
            If Li_Cassa.Columns(nr).Width > 0 Then frhome.var.cas_col(nr) = Li_Cassa.Columns(nr).Width
        Next
        frhome.var.cas_frm(0) = Me.Left
        frhome.var.cas_frm(1) = Me.Top
        frhome.var.cas_frm(2) = Me.Width
        frhome.var.cas_frm(3) = Me.Height
        frhome.var.cas_frm(4) = Pan_Left.Width
    End Sub
#End Region
    Private Sub Btn_Find_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Find.Click
        Rec_Find()
    End Sub
    Private Sub MonthCalendar1_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs)

    End Sub
    Private Sub MonthCalendar1_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs)
        Rec_Find()
    End Sub
    ''' <summary>
    ''' Enter in either text filter starts the same search as the Find button.
    ''' </summary>
    Private Sub T_xxx_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T_Nome.KeyDown, T_Pos_Nome.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Rec_Find()
        End Select
    End Sub
    ''' <summary>
    ''' Enter in either combo box starts a search with the current selection.
    ''' </summary>
    Private Sub Co_xxx_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Co_Accesso.KeyDown, Co_TipoMov.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Rec_Find()
        End Select
    End Sub
    ''' <summary>
    ''' Hides Find and shows the cancel button; Find shows Find again when it completes, and
    ''' Btn_DelFind_Click does so when the user cancels.
    ''' </summary>
    Public Sub Rec_Find()
        Btn_Find.Visible = False
        Btn_DelFind.Visible = True
        ' Aborts any earlier search thread before the reference is replaced, so only the latest
        ' thread is kept.
        If Not IsNothing(ThreadFind) Then ThreadFind.Abort()
        ThreadFind = New Thread(AddressOf Find)
        ThreadFind.Start()
    End Sub
    ''' <summary>
    ''' ThreadFind is dereferenced without a check; this button is visible only between Rec_Find and
    ''' the end of Find, and ThreadFind is set for that whole span.
    ''' </summary>
    Private Sub Btn_DelFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_DelFind.Click
        ThreadFind.Abort()
        ThreadFind = Nothing
        Btn_Find.Visible = True
        Btn_DelFind.Visible = False
    End Sub
    Public Function Find_Filtro() As String
        Dim SqlStr As New StringBuilder("", 100)
        'Tipo Movimenti
        Select Case Co_TipoMov.SelectedIndex
            ' Combo indexes 1 to 8 map to type codes; index 2 (Versamenti) takes both 'ver' and
            ' 'pre', so deposits and withdrawals come up together.
            Case 1 ' Navigazione
                SqlStr.Append("AND tipomov = 'nav' ")
            Case 2 'Versamenti
                SqlStr.Append("AND (tipomov = 'ver' OR tipomov = 'pre')")
            Case 3 'Vendita prepagata
                SqlStr.Append("AND tipomov = 'ven_pre' ")
            Case 4
                SqlStr.Append("AND tipomov = 'sc_init' ")
            Case 5
                SqlStr.Append("AND tipomov = 'bonus' ")
            Case 6
                SqlStr.Append("AND tipomov = 'phone' ")
            Case 7
                SqlStr.Append("AND tipomov = 'print' ")
            Case 8
                SqlStr.Append("AND tipomov = 'abb' ")
            Case Else
                ' Reached for index 0 or no selection; it lists all nine codes, so rows with any
                ' other tipomov never reach the list.
                SqlStr.Append("AND (tipomov = 'nav' OR tipomov = 'ver' OR tipomov = 'pre' OR tipomov = 'sc_init' OR tipomov = 'bonus' OR tipomov = 'phone' OR tipomov = 'ven_pre' OR tipomov='print' OR tipomov='abb') ")
        End Select
        'Nome Cliente
        If T_Nome.Text <> "" Then SqlStr.Append("AND login_txt LIKE '%" & Replace(T_Nome.Text, "'", "''") & "%'")

        'Tipo Accesso'
        Select Case Co_Accesso.SelectedIndex
            Case 1
                SqlStr.Append("AND login_tipo = 1 ")
            Case 2
                SqlStr.Append("AND login_tipo = 4 ")
            Case 3
                SqlStr.Append("AND login_tipo = 2 ")
            Case 4
                SqlStr.Append("AND login_tipo = 9 ")
        End Select

        Dim tmpData1 As String
        Dim tmpData2 As String
        ' Both bounds are 14-character yyyyMMddHHmmss strings, so the comparison is textual; the
        ' end bound uses 999999 as its time, which sorts after every real HHmmss, so the whole of
        ' the last day is included.
        tmpData1 = Format(Data_1.Value, "yyyyMMdd") & "000000"
        tmpData2 = Format(Data_2.Value, "yyyyMMdd") & "999999"
        ' A row must start at or after the first bound and end at or before the second, so a
        ' movement that runs past the end of the range is left out, as is any row whose end stamp
        ' is empty.
        SqlStr.Append(" AND (dataorainizio >= '" & tmpData1 & "' AND dataorafine <= '" & tmpData2 & "' AND dataorafine > '')")
        ' The station text matches either the station name or its IP address, with quotes doubled
        ' as for the customer name.
        If T_Pos_Nome.Text <> "" Then SqlStr.Append(" AND (pos_nome LIKE '%" & Replace(T_Pos_Nome.Text, "'", "''") & "%' OR pos_ip LIKE '%" & Replace(T_Pos_Nome.Text, "'", "''") & "%')")

        'Oltre a quelli impostati nella form...
        SqlStr.Append("AND onoff >= 1 ")

        ' The Trim test always passes because the type fragment is always present; Remove(0, 4)
        ' relies on the text beginning with exactly "AND ".
        If SqlStr.ToString.Trim <> "" Then SqlStr.Remove(0, 4) : SqlStr.Insert(0, "WHERE ")
        SqlStr.Append(" ORDER BY dataorainizio")

        ' Debug.WriteLine is compiled only into debug builds, so the SQL is traced only there.
        Debug.WriteLine(SqlStr.ToString)
        Return SqlStr.ToString
    End Function
#Region "Routine Private"
    '******************************************************************************************
    '***                                                                                    ***
    '***        Routine Private                                                             ***
    '***                                                                                    ***
    '******************************************************************************************
    Public Sub Find()  '*** Routine Privata ***
        ' Started on its own thread by Rec_Find; the list and the totals belong to the form's.
        If InvokeRequired Then
            ' Invoke runs Find again on the UI thread and blocks the worker until it returns; the
            ' Return that follows stops the worker's own call, so the body below always runs on
            ' the UI thread. When Load calls Find directly, InvokeRequired is false and the body
            ' runs straight away.
            Invoke(New MethodInvoker(AddressOf Find))
            Return
        End If
        ' This one connection serves the Db_Conn query and every user lookup, and is closed at the
        ' end; the archive query passes Nothing for its connection instead.
        Dim tmpMovDBConn As New OleDbConnection(frhome.var.Db_Conn)
        'ricerca movimenti nel Db attivo
        tmpMovDBConn.Open()
        Dim tmpActDataSet, tmpMovDataSet As DataSet
        Dim tmpMov As New db_anagrafiche
        Dim tmpPrepag As New db_prepagate
        Dim tmpPre_ve As New db_prepagate_vendita
        ' All five totals are in hundredths and are divided by 100 only for display; they start at
        ' zero on each call, so repeated searches do not add up.
        Dim entrate As Integer, uscite As Integer, Tot As Integer, nav As Integer, bonus As Integer
        Dim tmpUser As New db_user
        entrate = 0
        uscite = 0
        Tot = 0
        nav = 0
        bonus = 0

        tmpMovDataSet = New DataSet
        ' The Db_Conn rows become the items tagged "L" and the Db_Arc_Conn rows those tagged "S";
        ' both queries use the same filter string.
        Ricerca(frhome.var.Db_Conn, tmpMovDataSet, "SELECT * FROM db_mov " & Find_Filtro, tmpMovDBConn)
        tmpActDataSet = New DataSet
        Ricerca(frhome.var.Db_Arc_Conn, tmpActDataSet, "SELECT * FROM db_mov " & Find_Filtro, Nothing)


        PBar.Minimum = 0
        PBar.Maximum = tmpMovDataSet.Tables(0).Rows.Count + tmpActDataSet.Tables(0).Rows.Count + 1
        PBar.Value = 0
        ' The list is rebuilt from scratch on each search.
        Li_Cassa.Items.Clear()
        Dim nr1 As Integer
        Dim nr2 As Integer
        ' Archive rows are listed first, followed by the Db_Conn rows; each set is ordered by
        ' dataorainizio within itself only, so the list is not one merged time order.
        For nr1 = 0 To tmpActDataSet.Tables(0).Rows.Count - 1
            Dim tmpItem As New ListViewItem
            ' The one-letter prefix is read back with Mid(Tag, 1, 1) and the id with Mid(Tag, 2)
            ' by the menu handlers.
            tmpItem.Tag = "S" & tmpActDataSet.Tables(0).Rows(nr1).Item("id")
            ' dataorainizio is treated as a yyyyMMddHHmmss string and cut with 1-based Mid:
            ' characters 7-8, 5-6 and 1-4 give day, month and year, and 9-14 give the time. For
            ' example "12345678901234" becomes "78/56/1234 - 90:12:34".
            tmpItem.Text = Mid(tmpActDataSet.Tables(0).Rows(nr1).Item("dataorainizio"), 7, 2) & "/" & Mid(tmpActDataSet.Tables(0).Rows(nr1).Item("dataorainizio"), 5, 2) & "/" & Mid(tmpActDataSet.Tables(0).Rows(nr1).Item("dataorainizio"), 1, 4) & " - " & Mid(tmpActDataSet.Tables(0).Rows(nr1).Item("dataorainizio"), 9, 2) & ":" & Mid(tmpActDataSet.Tables(0).Rows(nr1).Item("dataorainizio"), 11, 2) & ":" & Mid(tmpActDataSet.Tables(0).Rows(nr1).Item("dataorainizio"), 13, 2)
            ' Every branch adds exactly three subitems (type, Entrate, Uscite), so the customer,
            ' station and user columns that follow, and the SubItems indexes the print routine
            ' reads, always line up.
            Select Case tmpActDataSet.Tables(0).Rows(nr1).Item("tipomov")
                Case "nav"
                    tmpItem.SubItems.Add("Navigazione")
                    tmpItem.SubItems.Add(FormatNumber(tmpActDataSet.Tables(0).Rows(nr1).Item("valore") / 100, 2))
                    tmpItem.SubItems.Add("")
                    ' Every navigation row adds to the navigation total, but only rows with
                    ' login_tipo 9 also count as income and enter the balance.
                    nav = nav + tmpActDataSet.Tables(0).Rows(nr1).Item("valore")
                    If tmpActDataSet.Tables(0).Rows(nr1).Item("login_tipo") = 9 Then
                        entrate = entrate + tmpActDataSet.Tables(0).Rows(nr1).Item("valore")
                        Tot = Tot + tmpActDataSet.Tables(0).Rows(nr1).Item("valore")
                    End If
                Case "ver"
                    ' The sign decides the column: a non-negative amount is a deposit under
                    ' Entrate, and a negative one is a withdrawal under Uscite, keeping its minus
                    ' sign. Both are added as they stand, so a value of -500 lowers uscite and Tot
                    ' by 500 and shows as 5 with two decimals and a minus sign.
                    If tmpActDataSet.Tables(0).Rows(nr1).Item("valore") >= 0 Then
                        tmpItem.SubItems.Add("Versamento")
                        tmpItem.SubItems.Add(FormatNumber(tmpActDataSet.Tables(0).Rows(nr1).Item("valore") / 100, 2))
                        tmpItem.SubItems.Add("")
                        entrate = entrate + tmpActDataSet.Tables(0).Rows(nr1).Item("valore")
                        Tot = Tot + tmpActDataSet.Tables(0).Rows(nr1).Item("valore")
                    Else
                        tmpItem.SubItems.Add("Prelievo")
                        tmpItem.SubItems.Add("")
                        tmpItem.SubItems.Add(FormatNumber(tmpActDataSet.Tables(0).Rows(nr1).Item("valore") / 100, 2))
                        uscite = uscite + tmpActDataSet.Tables(0).Rows(nr1).Item("valore")
                        Tot = Tot + tmpActDataSet.Tables(0).Rows(nr1).Item("valore")
                    End If
                ' "pre" amounts are read as positive. They are shown with a leading "-" and
                ' subtracted from uscite and Tot, so uscite sums the Uscita column as shown.
                Case "pre"
                    tmpItem.SubItems.Add("Prelievo")
                    tmpItem.SubItems.Add("")
                    tmpItem.SubItems.Add("-" & FormatNumber(tmpActDataSet.Tables(0).Rows(nr1).Item("valore") / 100, 2))
                    uscite = uscite - tmpActDataSet.Tables(0).Rows(nr1).Item("valore")
                    Tot = Tot - tmpActDataSet.Tables(0).Rows(nr1).Item("valore")
                Case "sc_init"
                    tmpItem.SubItems.Add("Caparra SmartCard")
                    tmpItem.SubItems.Add(FormatNumber(tmpActDataSet.Tables(0).Rows(nr1).Item("valore") / 100, 2))
                    tmpItem.SubItems.Add("")
                    entrate = entrate + tmpActDataSet.Tables(0).Rows(nr1).Item("valore")
                    Tot = Tot + tmpActDataSet.Tables(0).Rows(nr1).Item("valore")
                Case "ven_pre"
                    tmpItem.SubItems.Add("Vendita Prepagata")
                    tmpItem.SubItems.Add(FormatNumber(tmpActDataSet.Tables(0).Rows(nr1).Item("valore") / 100, 2))
                    tmpItem.SubItems.Add("")
                    entrate = entrate + tmpActDataSet.Tables(0).Rows(nr1).Item("valore")
                    Tot = Tot + tmpActDataSet.Tables(0).Rows(nr1).Item("valore")
                ' The sign picks the column as for deposits, but bonus rows feed only the bonus
                ' total, never income, outgoings or the balance.
                Case "bonus"
                    tmpItem.SubItems.Add("Bonus")
                    If tmpActDataSet.Tables(0).Rows(nr1).Item("valore") >= 0 Then
                        tmpItem.SubItems.Add(FormatNumber(tmpActDataSet.Tables(0).Rows(nr1).Item("valore") / 100, 2))
                        tmpItem.SubItems.Add("")
                    Else
                        tmpItem.SubItems.Add("")
                        tmpItem.SubItems.Add(FormatNumber(tmpActDataSet.Tables(0).Rows(nr1).Item("valore") / 100, 2))
                    End If
                    ' Bonus amounts are summed with their sign, so negative bonuses reduce the
                    ' bonus total.
                    bonus = bonus + tmpActDataSet.Tables(0).Rows(nr1).Item("valore")
                Case "phone"
                    tmpItem.SubItems.Add("Telefonia")
                    tmpItem.SubItems.Add(FormatNumber(tmpActDataSet.Tables(0).Rows(nr1).Item("valore") / 100, 2))
                    tmpItem.SubItems.Add("")
                    entrate = entrate + tmpActDataSet.Tables(0).Rows(nr1).Item("valore")
                    Tot = Tot + tmpActDataSet.Tables(0).Rows(nr1).Item("valore")
                ' Print rows are shown under Entrate but not added to any total.
                Case "print"
                    tmpItem.SubItems.Add("Stampa")
                    tmpItem.SubItems.Add(FormatNumber(tmpActDataSet.Tables(0).Rows(nr1).Item("valore") / 100, 2))
                    tmpItem.SubItems.Add("")
                Case "abb"
                    tmpItem.SubItems.Add("Abbonamento")
                    tmpItem.SubItems.Add(FormatNumber(tmpActDataSet.Tables(0).Rows(nr1).Item("valore") / 100, 2))
                    tmpItem.SubItems.Add("")
                    entrate = entrate + tmpActDataSet.Tables(0).Rows(nr1).Item("valore")
                    Tot = Tot + tmpActDataSet.Tables(0).Rows(nr1).Item("valore")
                ' Three blank subitems keep the later columns aligned for a type without a branch;
                ' these rows have an empty type column, which is what enables Menu_Pagato.
                Case Else
                    tmpItem.SubItems.Add("")
                    tmpItem.SubItems.Add("")
                    tmpItem.SubItems.Add("")
            End Select

            ' Customer text first, then station name and IP joined by " - ", giving columns 4 and
            ' 5.
            tmpItem.SubItems.Add(tmpActDataSet.Tables(0).Rows(nr1).Item("login_txt"))
            tmpItem.SubItems.Add(tmpActDataSet.Tables(0).Rows(nr1).Item("pos_nome") & " - " & tmpActDataSet.Tables(0).Rows(nr1).Item("pos_ip"))

            ' The user record is fetched only when user_id differs from the previous row's, so
            ' consecutive rows for the same user reuse one lookup; the lookup always goes to
            ' Db_Conn, even for archive rows.
            If tmpUser.Id <> tmpActDataSet.Tables(0).Rows(nr1).Item("user_id") Then
                tmpUser.Id = tmpActDataSet.Tables(0).Rows(nr1).Item("user_id")
                tmpUser.Rec_Find(frhome.var.Db_Conn, tmpMovDBConn)
            End If
            tmpItem.SubItems.Add(tmpUser.Nome)
            Li_Cassa.Items.Add(tmpItem)
            ' The labels are refreshed after every row, so the totals grow while the list fills.
            L_Tot_in.Text = FormatNumber(entrate / 100, 2)
            L_Tot_out.Text = FormatNumber(uscite / 100, 2)
            L_Tot.Text = FormatNumber(Tot / 100, 2)
            L_Nav.Text = FormatNumber(nav / 100, 2)
            L_Bonus.Text = FormatNumber(bonus / 100, 2)
            PBar.Value = nr1 + 1
        Next

        ' The same per-row logic as the archive loop, applied to the Db_Conn rows, which are
        ' tagged "L".
        For nr2 = 0 To tmpMovDataSet.Tables(0).Rows.Count - 1
            Dim tmpItem As New ListViewItem
            tmpItem.Tag = "L" & tmpMovDataSet.Tables(0).Rows(nr2).Item("id")
            tmpItem.Text = Mid(tmpMovDataSet.Tables(0).Rows(nr2).Item("dataorainizio"), 7, 2) & "/" & Mid(tmpMovDataSet.Tables(0).Rows(nr2).Item("dataorainizio"), 5, 2) & "/" & Mid(tmpMovDataSet.Tables(0).Rows(nr2).Item("dataorainizio"), 1, 4) & " - " & Mid(tmpMovDataSet.Tables(0).Rows(nr2).Item("dataorainizio"), 9, 2) & ":" & Mid(tmpMovDataSet.Tables(0).Rows(nr2).Item("dataorainizio"), 11, 2) & ":" & Mid(tmpMovDataSet.Tables(0).Rows(nr2).Item("dataorainizio"), 13, 2)
            Select Case tmpMovDataSet.Tables(0).Rows(nr2).Item("tipomov")
                Case "nav"
                    tmpItem.SubItems.Add("Navigazione")
                    tmpItem.SubItems.Add(FormatNumber(tmpMovDataSet.Tables(0).Rows(nr2).Item("valore") / 100, 2))
                    tmpItem.SubItems.Add("")
                    nav = nav + tmpMovDataSet.Tables(0).Rows(nr2).Item("valore")
                    If tmpMovDataSet.Tables(0).Rows(nr2).Item("login_tipo") = 9 Then
                        entrate = entrate + tmpMovDataSet.Tables(0).Rows(nr2).Item("valore")
                        Tot = Tot + tmpMovDataSet.Tables(0).Rows(nr2).Item("valore")
                    End If
                Case "ver"
                    If tmpMovDataSet.Tables(0).Rows(nr2).Item("valore") >= 0 Then
                        tmpItem.SubItems.Add("Versamento")
                        tmpItem.SubItems.Add(FormatNumber(tmpMovDataSet.Tables(0).Rows(nr2).Item("valore") / 100, 2))
                        tmpItem.SubItems.Add("")
                        entrate = entrate + tmpMovDataSet.Tables(0).Rows(nr2).Item("valore")
                        Tot = Tot + tmpMovDataSet.Tables(0).Rows(nr2).Item("valore")
                    Else
                        tmpItem.SubItems.Add("Prelievo")
                        tmpItem.SubItems.Add("")
                        tmpItem.SubItems.Add(FormatNumber(tmpMovDataSet.Tables(0).Rows(nr2).Item("valore") / 100, 2))
                        uscite = uscite + tmpMovDataSet.Tables(0).Rows(nr2).Item("valore")
                        Tot = Tot + tmpMovDataSet.Tables(0).Rows(nr2).Item("valore")
                    End If

                Case "pre"
                    tmpItem.SubItems.Add("Prelievo")
                    tmpItem.SubItems.Add("")
                    tmpItem.SubItems.Add("-" & FormatNumber(tmpMovDataSet.Tables(0).Rows(nr2).Item("valore") / 100, 2))
                    uscite = uscite - tmpMovDataSet.Tables(0).Rows(nr2).Item("valore")
                    Tot = Tot - tmpMovDataSet.Tables(0).Rows(nr2).Item("valore")
                Case "sc_init"
                    tmpItem.SubItems.Add("Caparra SmartCard")
                    tmpItem.SubItems.Add(FormatNumber(tmpMovDataSet.Tables(0).Rows(nr2).Item("valore") / 100, 2))
                    tmpItem.SubItems.Add("")
                    entrate = entrate + tmpMovDataSet.Tables(0).Rows(nr2).Item("valore")
                    Tot = Tot + tmpMovDataSet.Tables(0).Rows(nr2).Item("valore")
                Case "ven_pre"
                    tmpItem.SubItems.Add("Vendita Prepagata")
                    tmpItem.SubItems.Add(FormatNumber(tmpMovDataSet.Tables(0).Rows(nr2).Item("valore") / 100, 2))
                    tmpItem.SubItems.Add("")
                    entrate = entrate + tmpMovDataSet.Tables(0).Rows(nr2).Item("valore")
                    Tot = Tot + tmpMovDataSet.Tables(0).Rows(nr2).Item("valore")
                Case "bonus"
                    tmpItem.SubItems.Add("Bonus")
                    If tmpMovDataSet.Tables(0).Rows(nr2).Item("valore") >= 0 Then
                        tmpItem.SubItems.Add(FormatNumber(tmpMovDataSet.Tables(0).Rows(nr2).Item("valore") / 100, 2))
                        tmpItem.SubItems.Add("")
                    Else
                        tmpItem.SubItems.Add("")
                        tmpItem.SubItems.Add(FormatNumber(tmpMovDataSet.Tables(0).Rows(nr2).Item("valore") / 100, 2))
                    End If
                    bonus = bonus + tmpMovDataSet.Tables(0).Rows(nr2).Item("valore")
                Case "phone"

                    tmpItem.SubItems.Add("Telefonia")
                    tmpItem.SubItems.Add(FormatNumber(tmpMovDataSet.Tables(0).Rows(nr2).Item("valore") / 100, 2))
                    tmpItem.SubItems.Add("")
                    entrate = entrate + tmpMovDataSet.Tables(0).Rows(nr2).Item("valore")
                    Tot = Tot + tmpMovDataSet.Tables(0).Rows(nr2).Item("valore")
                Case "print"

                    tmpItem.SubItems.Add("Stampa")
                    tmpItem.SubItems.Add(FormatNumber(tmpMovDataSet.Tables(0).Rows(nr2).Item("valore") / 100, 2))
                    tmpItem.SubItems.Add("")
                Case "abb"

                    tmpItem.SubItems.Add("Abbonamento")
                    tmpItem.SubItems.Add(FormatNumber(tmpMovDataSet.Tables(0).Rows(nr2).Item("valore") / 100, 2))
                    tmpItem.SubItems.Add("")
                    entrate = entrate + tmpMovDataSet.Tables(0).Rows(nr2).Item("valore")
                    Tot = Tot + tmpMovDataSet.Tables(0).Rows(nr2).Item("valore")
                Case Else
                    tmpItem.SubItems.Add("")
                    tmpItem.SubItems.Add("")
                    tmpItem.SubItems.Add("")
            End Select

            tmpItem.SubItems.Add(tmpMovDataSet.Tables(0).Rows(nr2).Item("login_txt"))
            tmpItem.SubItems.Add(tmpMovDataSet.Tables(0).Rows(nr2).Item("pos_nome") & " - " & tmpMovDataSet.Tables(0).Rows(nr2).Item("pos_ip"))

            If tmpUser.Id <> tmpMovDataSet.Tables(0).Rows(nr2).Item("user_id") Then
                tmpUser.Id = tmpMovDataSet.Tables(0).Rows(nr2).Item("user_id")
                tmpUser.Rec_Find(frhome.var.Db_Conn, tmpMovDBConn)
            End If
            tmpItem.SubItems.Add(tmpUser.Nome)
            Li_Cassa.Items.Add(tmpItem)
            L_Tot_in.Text = FormatNumber(entrate / 100, 2)
            L_Tot_out.Text = FormatNumber(uscite / 100, 2)
            L_Tot.Text = FormatNumber(Tot / 100, 2)
            L_Nav.Text = FormatNumber(nav / 100, 2)
            L_Bonus.Text = FormatNumber(bonus / 100, 2)
            PBar.Value = nr2 + 1
        Next
        ' The final totals are written again and the Find button is restored, which Rec_Find
        ' relies on after a search completes normally.
        PBar.Value = PBar.Maximum
        L_Tot_in.Text = FormatNumber(entrate / 100, 2)
        L_Tot_out.Text = FormatNumber(uscite / 100, 2)
        L_Tot.Text = FormatNumber(Tot / 100, 2)
        L_Nav.Text = FormatNumber(nav / 100, 2)
        L_Bonus.Text = FormatNumber(bonus / 100, 2)
        Btn_Find.Visible = True
        Btn_DelFind.Visible = False
        ' The connection is closed only when the whole routine completes.
        tmpMovDBConn.Close()
    End Sub
#End Region
#Region "Riga Cassa"
    ''' <summary>
    ''' Records the selection for the menu actions; "Pagato" is enabled only when the type column is
    ''' blank, which Find produces only for rows whose tipomov has no display branch.
    ''' </summary>
    Private Sub CMenu_Cassa_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMenu_Cassa.Popup
        If Li_Cassa.SelectedItems.Count > 0 Then
            ' A Tag such as "L123" gives selid 123 and seltipo "L".
            selid = CInt(Mid(Li_Cassa.SelectedItems.Item(0).Tag, 2))
            seltipo = Mid(Li_Cassa.SelectedItems.Item(0).Tag, 1, 1)
            If Li_Cassa.SelectedItems(0).SubItems(1).Text = "" Then
                Menu_Pagato.Enabled = True
            Else
                Menu_Pagato.Enabled = False
            End If
        Else
            selid = 0
            seltipo = ""
            Menu_Pagato.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Loads the movement by id from the database named by the Tag prefix, sets Pagato to 1, saves
    ''' it with Rec_Mod and starts a new search so the list shows the change.
    ''' </summary>
    Private Sub Menu_Pagato_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Pagato.Click
        If selid > 0 Then
            ' This Db_Conn connection is opened and closed on every call; only the "l" branch uses
            ' it, and the "s" branch passes Nothing.
            Dim tmpDBConn As New OleDbConnection(frhome.var.Db_Conn)
            tmpDBConn.Open()
            Select Case LCase(seltipo)
                Case "l"
                    Dim tmpRec As New db_mov(frhome.var.Db_Conn, selid, tmpDBConn)
                    tmpRec.Pagato = 1
                    tmpRec.Rec_Mod(frhome.var.Db_Conn, tmpDBConn)
                    ' The new search runs on its own connection, so starting it before this
                    ' connection closes does not conflict with it.
                    Rec_Find()
                Case "s"
                    Dim tmpRec As New db_mov(frhome.var.Db_Arc_Conn, selid, Nothing)
                    tmpRec.Pagato = 1
                    tmpRec.Rec_Mod(frhome.var.Db_Arc_Conn, Nothing)
                    Rec_Find()
            End Select
            tmpDBConn.Close()
        End If
    End Sub
    ''' <summary>
    ''' Deletion needs the "&lt;cas9&gt;" marker in Login_Permessi, matched case-insensitively by
    ''' CompareMethod.Text, and a Yes to the confirmation; the row is then removed from db_mov in
    ''' the database named by the Tag prefix and the list is reloaded.
    ''' </summary>
    Private Sub Menu_Del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Del.Click
        If selid > 0 Then
            If InStr(frhome.var.Login_Permessi, "<cas9>", CompareMethod.Text) > 0 Then
                If MessageBox.Show("Sei sicuro di voler aliminare questa riga cassa?", "Eliminazione Riga", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Select Case LCase(seltipo)
                        Case "l"
                            Dim tmpDBConn As New OleDbConnection(frhome.var.Db_Conn)
                            tmpDBConn.Open()
                            Rec_Delete(frhome.var.Db_Conn, "db_mov", selid, tmpDBConn)
                            Rec_Find()
                            tmpDBConn.Close()
                        Case "s"
                            Dim tmpDBConn As New OleDbConnection(frhome.var.Db_Arc_Conn)
                            tmpDBConn.Open()
                            Rec_Delete(frhome.var.Db_Arc_Conn, "db_mov", selid, tmpDBConn)
                            Rec_Find()
                            tmpDBConn.Close()
                    End Select
                End If
            Else
                MessageBox.Show("Non siete autorizzati ad eliminare le informazioni di cassa", "Autorizzazioni", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Passes the selected row's prefix and id to frhome.mov_tipo and frhome.mov_id before
    ''' frhome.Print_Ricevuta is printed, in portrait and without print-to-file; any exception from
    ''' printing is caught and ignored.
    ''' </summary>
    Private Sub Menu_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Print.Click
        If Li_Cassa.SelectedItems.Count > 0 Then
            frhome.mov_tipo = Mid(Li_Cassa.SelectedItems(0).Tag, 1, 1)
            frhome.mov_id = CInt(Mid(Li_Cassa.SelectedItems(0).Tag, 2))

            frhome.PrintDialog1.Document = frhome.Print_Ricevuta
            frhome.PrintDialog1.Document.DefaultPageSettings.Landscape = False
            frhome.PrintDialog1.AllowPrintToFile = False
            If frhome.PrintDialog1.ShowDialog() = DialogResult.OK Then
                Try
                    frhome.PrintDialog1.Document.Print()
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes the list as tab-separated text: a header line of column titles, then one line per
    ''' item with SubItems in column order, each field followed by a tab and each line by CRLF. Each
    ''' item must have at least as many subitems as there are columns; Find gives every item seven.
    ''' </summary>
    Private Sub Btn_Esporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Esporta.Click
        Save_Esporta.ShowDialog()
        ' The dialog result is not checked; FileName is cleared after each export, so cancelling
        ' leaves it empty and nothing is written.
        If Save_Esporta.FileName <> "" Then
            Dim outStr As New StringBuilder("")
            Dim nrc As Integer
            For nrc = 0 To Li_Cassa.Columns.Count - 1
                outStr.Append(Li_Cassa.Columns.Item(nrc).Text & vbTab)
            Next
            outStr.Append(vbCrLf)
            'RICOSTRUISCO LE RIGHE DELLA LISTA
            Dim nrR As Integer
            Dim nrC2 As Integer
            For nrR = 0 To Li_Cassa.Items.Count - 1
                For nrC2 = 0 To Li_Cassa.Columns.Count - 1
                    outStr.Append(Li_Cassa.Items.Item(nrR).SubItems(nrC2).Text & vbTab)
                Next
                outStr.Append(vbCrLf)
            Next
            'SALVO IL FILE
            Dim FileCSV As New StreamWriter(Save_Esporta.FileName)
            FileCSV.Write(outStr.ToString)
            FileCSV.Close()
            Save_Esporta.FileName = ""
        End If
    End Sub
#Region "Stampa"


    ''' <summary>
    ''' Print layout state shared by the PrintPage handler and the header routine: doc_00 to doc_06
    ''' are the x positions of the column borders and doc_end is the right edge, all in the units
    ''' set by Pagina_Millimetri.
    ''' </summary>
    Dim doc_00 As Single
    Dim doc_01 As Single
    Dim doc_02 As Single
    Dim doc_03 As Single
    Dim doc_04 As Single
    Dim doc_05 As Single
    Dim doc_06 As Single
    Dim doc_07 As Single
    Dim doc_08 As Single
    Dim doc_09 As Single
    Dim doc_10 As Single
    Dim doc_11 As Single
    ''' <summary>
    ''' Right edge of the table and end of every horizontal line.
    ''' </summary>
    Dim doc_end As Single
    Dim doc_xx As Single
    Dim doc_yy As Single
    ''' <summary>
    ''' Bottom of the table frame, drawn this low on every page whether or not the rows fill it.
    ''' </summary>
    Dim doc_yymax As Single
    ''' <summary>
    ''' Top of the table; rows and the header band are placed relative to it.
    ''' </summary>
    Dim doc_yy0 As Single
    ''' <summary>
    ''' Zero-based index of the page being printed; Btn_Print_Click resets it and each full page
    ''' advances it.
    ''' </summary>
    Dim doc_pag As Integer
    ''' <summary>
    ''' Rows per page: 55 in portrait, 40 in landscape.
    ''' </summary>
    Dim doc_rig As Integer
    ''' <summary>
    ''' Resets the page index so a new print starts at the first item; nothing is printed when the
    ''' list is empty.
    ''' </summary>
    Private Sub Btn_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Print.Click
        If Li_Cassa.Items.Count > 0 Then
            doc_pag = 0
            frhome.PrintDialog1.Document = Print_Cassa
            frhome.PrintDialog1.Document.DefaultPageSettings.Landscape = False
            frhome.PrintDialog1.AllowPrintToFile = False
            If frhome.PrintDialog1.ShowDialog() = DialogResult.OK Then
                Try
                    frhome.PrintDialog1.Document.Print()
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fires once per page: recomputes the layout for the page's orientation, draws the header,
    ''' then draws up to doc_rig items starting at doc_pag * doc_rig, and sets HasMorePages when the
    ''' page fills.
    ''' </summary>
    Private Sub Print_Registro_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles Print_Cassa.PrintPage
        Pagina_Millimetri(e.Graphics)
        Dim pntGrigioChiaro As New Drawing.Pen(Color.Black, 0.1)
        Dim pntGrigioScuro As New Drawing.Pen(Color.Black, 0.3)
        Dim powBlueBox As New System.Drawing.SolidBrush(Color.FromArgb(220, 220, 220))
        Dim rig As Integer
        Dim LastPageReached As Boolean
        Select Case e.PageSettings.Landscape
            Case False
                ' Margins.Left is in hundredths of an inch. For example, a margin of 100 gives
                ' CInt(5 - 2.5) = 2 (CInt rounds halves to even), so doc_01 = 37, doc_06 = 167 and
                ' doc_end = 197.5.
                Dim tmpLeft As Integer = CInt(5 - e.PageSettings.Margins.Left / 40)
                doc_00 = tmpLeft
                doc_01 = tmpLeft + 35
                doc_02 = tmpLeft + 65
                doc_03 = tmpLeft + 80
                doc_04 = tmpLeft + 95
                doc_05 = tmpLeft + 125
                doc_06 = tmpLeft + 165
                doc_end = 200 - e.PageSettings.Margins.Left / 40
                doc_yy0 = 16
                doc_rig = 55
                ' The bottom of the frame leaves room for doc_rig rows of 4.5 each: 21 + 4.5 * 55
                ' = 268.5 in portrait and 21 + 4.5 * 40 = 201 in landscape.
                doc_yymax = 21 + (4.5 * doc_rig)
            Case True
                Dim tmpLeft As Integer = CInt(5 - e.PageSettings.Margins.Left / 40)
                doc_00 = tmpLeft
                doc_01 = tmpLeft + 35
                doc_02 = tmpLeft + 70
                doc_03 = tmpLeft + 85
                doc_04 = tmpLeft + 100
                doc_05 = tmpLeft + 175
                doc_06 = tmpLeft + 225
                doc_end = 275 - e.PageSettings.Margins.Left / 40
                doc_yy0 = 16
                doc_rig = 40
                doc_yymax = 21 + (4.5 * doc_rig)
        End Select
        LastPageReached = False
        Dim fntRegularBold As Drawing.Font = Font_Millimetri("Verdana", 7, FontStyle.Bold)
        Dim fntRegular As Drawing.Font = Font_Millimetri("Verdana", 7, FontStyle.Regular)
        Doc_Intestazione_Registro(e)
        '****************************************************
        '*** stampa righe
        rig = 0
        Dim EndPage As Boolean = False
        Dim nr As Integer
        Dim tmpy As Single
        ' The first item on a page is doc_pag * doc_rig; for example page index 1 in portrait
        ' starts at item 55.
        For nr = (doc_pag * doc_rig) To Li_Cassa.Items.Count - 1
            ' Text sits 6 below the top of the table plus 4.5 per row, which clears the 5-high
            ' header band; the separator below it is drawn 4 lower.
            tmpy = CSng(doc_yy0 + (6 + (rig * 4.5)))
            'Data e Ora
            e.Graphics.DrawString(ClipText(Li_Cassa.Items.Item(nr).SubItems(0).Text, fntRegular, e, CInt(doc_01 - doc_00 - 1)), fntRegular, Drawing.Brushes.Black, doc_00 + 1, tmpy)
            'Tipologia
            e.Graphics.DrawString(ClipText(Li_Cassa.Items.Item(nr).SubItems(1).Text, fntRegular, e, CInt(doc_02 - doc_01 - 1)), fntRegular, Drawing.Brushes.Black, doc_01 + 1, tmpy)
            'Entrate
            e.Graphics.DrawString(Li_Cassa.Items.Item(nr).SubItems(2).Text, fntRegular, Drawing.Brushes.Black, CSng(doc_03 - 1) - e.Graphics.MeasureString(Li_Cassa.Items.Item(nr).SubItems(2).Text, fntRegular).Width, tmpy)
            'Uscite
            e.Graphics.DrawString(Li_Cassa.Items.Item(nr).SubItems(3).Text, fntRegular, Drawing.Brushes.Black, CSng(doc_04 - 1) - e.Graphics.MeasureString(Li_Cassa.Items.Item(nr).SubItems(3).Text, fntRegular).Width, tmpy)
            'Cliente
            e.Graphics.DrawString(ClipText(Li_Cassa.Items.Item(nr).SubItems(4).Text, fntRegular, e, CInt(doc_05 - doc_04 - 1)), fntRegular, Drawing.Brushes.Black, doc_04 + 1, tmpy)
            'Postazione
            e.Graphics.DrawString(ClipText(Li_Cassa.Items.Item(nr).SubItems(5).Text, fntRegular, e, CInt(doc_06 - doc_05 - 1)), fntRegular, Drawing.Brushes.Black, doc_05 + 1, tmpy)
            'Utente Server
            e.Graphics.DrawString(ClipText(Li_Cassa.Items.Item(nr).SubItems(6).Text, fntRegular, e, CInt(doc_end - doc_06 - 1)), fntRegular, Drawing.Brushes.Black, doc_06 + 1, tmpy)
            tmpy = CSng(doc_yy0 + (10 + (rig * 4.5)))
            e.Graphics.DrawLine(pntGrigioChiaro, doc_00, tmpy, doc_end, tmpy)
            rig = rig + 1
            ' Only on the page holding the last item, the income and outgoing totals are drawn in
            ' bold just below its separator, right-aligned like the amounts.
            If nr + 1 = Li_Cassa.Items.Count Then
                e.Graphics.DrawString(L_Tot_in.Text, fntRegularBold, Drawing.Brushes.Black, CSng(doc_03 - 1) - e.Graphics.MeasureString(L_Tot_in.Text, fntRegularBold).Width, tmpy + 1)
                e.Graphics.DrawString(L_Tot_out.Text, fntRegularBold, Drawing.Brushes.Black, CSng(doc_04 - 1) - e.Graphics.MeasureString(L_Tot_out.Text, fntRegularBold).Width, tmpy + 1)
            End If
            ' When the page is full the loop stops, the page index moves on and another page is
            ' requested; otherwise printing ends.
            If rig >= doc_rig Then
                EndPage = True
                Exit For
            End If
        Next
        If EndPage Then
            doc_pag = doc_pag + 1
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
        '*** fine stampa
        '****************************************************
    End Sub
    ''' <summary>
    ''' Draws the page title, a page counter with the print time aligned to the right edge, the grey
    ''' header band, the outer frame down to doc_yymax, the column borders and the column titles. It
    ''' reads the doc_ layout fields, so it must run after they are set for the page.
    ''' </summary>
    Private Sub Doc_Intestazione_Registro(ByVal e As Drawing.Printing.PrintPageEventArgs)
        Dim pntGrigio As New Drawing.Pen(Color.Black)
        pntGrigio.Color = Color.Black
        pntGrigio.Width = 0.2
        Dim powTitolo As New System.Drawing.SolidBrush(Color.FromArgb(220, 220, 220))
        Dim fnt1Bold314 As Drawing.Font = Font_Millimetri("Verdana", 14, FontStyle.Bold)
        Dim fnt1Regular314 As Drawing.Font = Font_Millimetri("Verdana", 14, FontStyle.Regular)
        Dim fnt14001 As Drawing.Font = Font_Millimetri("Verdana", 8, FontStyle.Bold)
        Dim fnt1R As Drawing.Font = Font_Millimetri("Verdana", 8, FontStyle.Regular)

        e.Graphics.DrawString("ARCHIVIO CASSA", fnt1Bold314, Drawing.Brushes.Black, doc_00 + 1, 5)

        Dim sss As String
        ' Example: 100 items at 40 rows a page gives Int((100 + 39) / 40) = 3.
        sss = "pag " & (doc_pag + 1) & "/" & Int((Li_Cassa.Items.Count + doc_rig - 1) / doc_rig) & " - stampato il " & Format(Now(), "dd/MM/yyyy") & " alle " & Format(Now(), "HH:mm:ss")
        e.Graphics.DrawString(sss, fnt1R, Drawing.Brushes.Black, doc_end - e.Graphics.MeasureString(sss, fnt1R).Width, doc_yy0 - 5)

        ''******************************************************
        ''***  Intestazione principale
        pntGrigio.DashStyle = Drawing.Drawing2D.DashStyle.Solid
        e.Graphics.FillRectangle(powTitolo, doc_00, doc_yy0, doc_end - doc_00, 5)
        e.Graphics.DrawRectangle(pntGrigio, doc_00, doc_yy0, doc_end - doc_00, doc_yymax - doc_yy0)
        e.Graphics.DrawLine(pntGrigio, doc_00, doc_yy0 + 5, doc_end, doc_yy0 + 5)
        e.Graphics.DrawLine(pntGrigio, doc_01, doc_yy0, doc_01, doc_yymax)
        e.Graphics.DrawLine(pntGrigio, doc_02, doc_yy0, doc_02, doc_yymax)
        e.Graphics.DrawLine(pntGrigio, doc_03, doc_yy0, doc_03, doc_yymax)
        e.Graphics.DrawLine(pntGrigio, doc_04, doc_yy0, doc_04, doc_yymax)
        e.Graphics.DrawLine(pntGrigio, doc_05, doc_yy0, doc_05, doc_yymax)
        e.Graphics.DrawLine(pntGrigio, doc_06, doc_yy0, doc_06, doc_yymax)
        '*** fine intestazione principale
        ''******************************************************
        ''***  Intestazione
        e.Graphics.DrawString("Data e Ora", fnt14001, Drawing.Brushes.Black, doc_00 + 1, doc_yy0 + 1)
        e.Graphics.DrawString("Tipologia", fnt14001, Drawing.Brushes.Black, doc_01 + 1, doc_yy0 + 1)
        e.Graphics.DrawString("Entrate", fnt14001, Drawing.Brushes.Black, doc_02 + 1, doc_yy0 + 1)
        e.Graphics.DrawString("Uscite", fnt14001, Drawing.Brushes.Black, doc_03 + 1, doc_yy0 + 1)
        e.Graphics.DrawString("Cliente", fnt14001, Drawing.Brushes.Black, doc_04 + 1, doc_yy0 + 1)
        e.Graphics.DrawString("Postazione", fnt14001, Drawing.Brushes.Black, doc_05 + 1, doc_yy0 + 1)
        e.Graphics.DrawString("Utente Server", fnt14001, Drawing.Brushes.Black, doc_06 + 1, doc_yy0 + 1)
        ''******************************************************
        '*** fine intestazione
    End Sub
    ''' <summary>
    ''' Fits text into ToWidth by cutting characters from the end and adding "..." until
    ''' MeasureString fits. For example, if "Navigazione" is too wide it tries "Navigazion...", then
    ''' "Navigazio..." and so on. If even "..." alone is too wide, the loop ends without a Return
    ''' and the function yields Nothing.
    ''' </summary>
    Protected Function ClipText(ByVal [text] As String, _
                            ByVal f As Font, _
                            ByVal e As System.Drawing.Printing.PrintPageEventArgs, _
                                  ByVal ToWidth As Integer) As String

        'This method shortens the string, adding an ellipsis, when it is too large 
        'for the area it is to be written.

        If e.Graphics.MeasureString(text, f).Width <= ToWidth Then
            Return [text]
        End If

        'Loop down the string until its length is small enough to satisfy our width rule.
        For index As Integer = text.Length - 1 To 0 Step -1
            'Take our substring and add the elipse to see if we have a germane cutoff.
            Dim Elipse As String = text.Substring(0, index) + "..."
            ' Each candidate is measured separately, so a string of n characters can take up to n
            ' measurements.
            If e.Graphics.MeasureString(Elipse, f).Width <= ToWidth Then
                'Once we find one that meets our size, then we'll use it.
                Return Elipse
            End If
        Next

    End Function
#End Region


    Private Sub Li_Cassa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Li_Cassa.SelectedIndexChanged

    End Sub

    Private Sub Pan_Left_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Pan_Left.Paint

    End Sub

    ''' <summary>
    ''' Reads the stored amount of the selected movement from the database named by its Tag prefix,
    ''' then writes the four lines CLEAR, CHIAVE REG, VEND REP=1,PREZZO=&lt;amount&gt; and CHIUS T=1
    ''' to scontrino.txt in the startup folder. The amount is the stored integer in hundredths, not
    ''' divided by 100. An item must be selected, and if seltipo is neither "l" nor "s" the file is
    ''' still written, with PREZZO=0.
    ''' </summary>
    Private Sub Menu_Scontrino_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Scontrino.Click
        Dim outFile As class_debug
        Dim tmpMov As New db_mov
        Dim Valore As Integer
        Select Case LCase(seltipo)
            Case "l"
                Dim tmpDBConn As New OleDbConnection(frhome.var.Db_Conn)
                tmpDBConn.Open()
                tmpMov.Id = CInt(Mid(Li_Cassa.SelectedItems.Item(0).Tag, 2))
                tmpMov.Rec_Find(frhome.var.Db_Conn, tmpDBConn)
                Valore = tmpMov.Valore
                tmpDBConn.Close()
            Case "s"
                Dim tmpDBConn As New OleDbConnection(frhome.var.Db_Arc_Conn)
                tmpDBConn.Open()
                tmpMov.Id = CInt(Mid(Li_Cassa.SelectedItems.Item(0).Tag, 2))
                tmpMov.Rec_Find(frhome.var.Db_Arc_Conn, tmpDBConn)
                Valore = tmpMov.Valore
                tmpDBConn.Close()
        End Select
        outFile = New class_debug
        ' killa is called on the file path before any line is written, and every line then goes to
        ' that same path through scrivi.
        outFile.killa(Application.StartupPath & "\scontrino.txt")
        outFile.testo = "CLEAR"
        outFile.scrivi(Application.StartupPath & "\scontrino.txt")
        outFile.testo = "CHIAVE REG"
        outFile.scrivi(Application.StartupPath & "\scontrino.txt")
        outFile.testo = "VEND REP=1,PREZZO=" & Valore
        outFile.scrivi(Application.StartupPath & "\scontrino.txt")
        outFile.testo = "CHIUS T=1"
        outFile.scrivi(Application.StartupPath & "\scontrino.txt")
    End Sub
End Class
