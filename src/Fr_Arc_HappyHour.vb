' Lists the records of the db_happyhour table, filtered by name, and lets the user add, edit or
' delete them. On load the form restores its bounds, splitter and column widths from the
' FrHome.var arrays, and on closing it writes them back. Each search runs Find on a new thread,
' but Find immediately re-invokes itself on the UI thread, so the query and the list filling run
' there. Edit and new open Fr_Rec_HappyHour. Delete first strips the record's id from every tariff
' that references it, then deletes the record and searches again.
Imports System.Data.OleDb

Partial Public Class Fr_Arc_HappyHour

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent
    End Sub

#Region " Dichiarazioni Generali Form "

    ''' <summary>
    ''' Owner form; it must be assigned before Load, because every load and save step reads or
    ''' writes FrHome.var.
    ''' </summary>
    Public FrHome As Fr_Home
    ''' <summary>
    ''' Current search thread; it is Nothing when no search was started or after one was cancelled.
    ''' </summary>
    Public ThreadFind As System.Threading.Thread

#End Region

    ''' <summary>
    ''' Layout is restored before the first search, so the list is filled with its saved column
    ''' widths already in place.
    ''' </summary>
    Private Sub Fr_Arc_HappyHour_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor

        load_Style()
        load_Colonne()
        load_Lingua()
        load_Liste()

        Rec_Find()

        Me.Cursor = Cursors.Default

        ' Overrides the title set earlier by load_Lingua.
        Me.Text = "HappyHour"
    End Sub
    Private Sub Fr_Arc_HappyHour_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        close_Save()

        ' Drops FrHome's reference to this form once the layout is saved.
        FrHome.FrmArcHH = Nothing
    End Sub

#Region " Gestione Fattura "

    ''' <summary>
    ''' Only positive stored values are applied, so a zero entry keeps the designer's size or
    ''' position.
    ''' </summary>
    Private Sub load_Style()
        'New Style Sheet
        If FrHome.var.hh_frm(0) > 0 Then
            Me.Left = FrHome.var.hh_frm(0)
        End If
        If FrHome.var.hh_frm(1) > 0 Then
            Me.Top = FrHome.var.hh_frm(1)
        End If
        If FrHome.var.hh_frm(2) > 0 Then
            Me.Width = FrHome.var.hh_frm(2)
        End If
        If FrHome.var.hh_frm(3) > 0 Then
            Me.Height = FrHome.var.hh_frm(3)
        End If
        If FrHome.var.hh_frm(4) > 0 Then
            Me.Pan_Left.Width = FrHome.var.hh_frm(4)
        End If
        Me.Li_HappyHour.SmallImageList = FrHome.Img_OnOff
    End Sub
    Private Sub load_Lingua()
        Me.Text = "Archivio HappyHour"
    End Sub
    ''' <summary>
    ''' hh_col is read by column position and must have an entry for every list column.
    ''' </summary>
    Private Sub load_Colonne()
        Dim j As Integer
        For j = 0 To Li_HappyHour.Columns.Count - 1
            If FrHome.var.hh_col(j) > 0 Then Li_HappyHour.Columns.Item(j).Width = FrHome.var.hh_col(j)
        Next
    End Sub
    Private Sub load_Liste()
    End Sub
    ''' <summary>
    ''' Stops any running search, then stores column widths and form bounds in the same slots that
    ''' load_Style and load_Colonne read.
    ''' </summary>
    Private Sub close_Save()
        If Not IsNothing(ThreadFind) Then
            ThreadFind.Abort()
            ThreadFind = Nothing
        End If

        Dim i As Integer
        For i = 0 To Li_HappyHour.Columns.Count - 1
            If Li_HappyHour.Columns(i).Width > 0 Then FrHome.var.hh_col(i) = Li_HappyHour.Columns(i).Width
        Next

        'New Style Sheet
        FrHome.var.hh_frm(0) = Me.Left
        FrHome.var.hh_frm(1) = Me.Top
        FrHome.var.hh_frm(2) = Me.Width
        FrHome.var.hh_frm(3) = Me.Height
        FrHome.var.hh_frm(4) = Me.Pan_Left.Width
    End Sub

#End Region

#Region " Funzioni Ricerca "

    Private Sub Btn_Find_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Find.Click
        Rec_Find()
    End Sub
    ''' <summary>
    ''' Pressing Enter in the name box starts the same search as the Find button.
    ''' </summary>
    Private Sub T_xxx_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T_Nome.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Rec_Find()
        End Select
    End Sub
    ''' <summary>
    ''' Swaps Find for the cancel button until Find finishes, and aborts any earlier search before
    ''' starting a new one.
    ''' </summary>
    Public Sub Rec_Find()
        Me.Btn_Find.Visible = False
        Me.Btn_DelFind.Visible = True

        If Not IsNothing(ThreadFind) Then ThreadFind.Abort()
        ThreadFind = New System.Threading.Thread(AddressOf Me.Find)
        ThreadFind.Start()
    End Sub
    ''' <summary>
    ''' Reverses the button swap made in Rec_Find.
    ''' </summary>
    Private Sub Btn_DelFind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_DelFind.Click
        ThreadFind.Abort()
        ThreadFind = Nothing

        Me.Btn_Find.Visible = True
        Me.Btn_DelFind.Visible = False
    End Sub
    Public Sub Find()
        ' When called on the search thread, the whole body is re-run on the UI thread through
        ' Invoke, because it touches controls.
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf Find))
            Exit Sub
        End If
        Me.Li_HappyHour.Items.Clear()

        Dim str_where As New System.Text.StringBuilder("", 100)
        If T_Nome.Text.Trim > "" Then
            str_where.Append(" AND nome LIKE '%" & Replace(T_Nome.Text.Trim, "'", "''") & "%'")
        End If
        ' Replaces the leading "AND" with "WHERE": " AND nome LIKE '%ab%'" has "AND " removed at
        ' index 1, giving " nome LIKE…", and then becomes " WHERE nome LIKE '%ab%'".
        If str_where.ToString.Trim > "" Then
            str_where.Remove(1, 4)
            str_where.Insert(1, "WHERE ")
        End If
        str_where.Append(" ORDER BY nome")

        Dim ds_ricerca As New DataSet
        sub_db.Ricerca(FrHome.var.Db_Conn, ds_ricerca, "SELECT * FROM db_happyhour " & str_where.ToString, Nothing)

        'inizializzo progress bar
        Me.PBar.Minimum = 0
        ' With no rows, Maximum and Value are both 0 and the loop does not run.
        Me.PBar.Maximum = ds_ricerca.Tables(0).Rows.Count
        Me.PBar.Value = 0

        Dim k As Integer
        Dim item_app As ListViewItem
        For k = 0 To ds_ricerca.Tables(0).Rows.Count - 1
            item_app = New ListViewItem

            ' The record id kept in Tag is what the edit and delete handlers read back.
            item_app.Tag = ds_ricerca.Tables(0).Rows(k).Item("id")
            item_app.Text = ds_ricerca.Tables(0).Rows(k).Item("nome")
            ' onoff selects the image from FrHome.Img_OnOff, set as the list's image list in
            ' load_Style.
            item_app.ImageIndex = ds_ricerca.Tables(0).Rows(k).Item("onoff")
            item_app.SubItems.Add("")

            Li_HappyHour.Items.Add(item_app)

            PBar.Value = k + 1
        Next

        Me.Btn_Find.Visible = True
        Me.Btn_DelFind.Visible = False
    End Sub

#End Region

#Region " Collegamenti ContextMenu "

    ''' <summary>
    ''' Edit and delete are enabled only while a row is selected.
    ''' </summary>
    Private Sub CMenu_HappyHour_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMenu_HappyHour.Popup
        If Li_HappyHour.SelectedItems.Count > 0 Then
            Me.Menu_Mod.Enabled = True
            Me.Menu_Del.Enabled = True
        Else
            Me.Menu_Mod.Enabled = False
            Me.Menu_Del.Enabled = False
        End If
    End Sub

#End Region

    Private Sub Menu_Mod_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menu_Mod.Click
        If Li_HappyHour.SelectedItems.Count > 0 Then
            Dim rec_form As New Fr_Rec_HappyHour
            rec_form.frhome = FrHome
            rec_form.FrArc = Me
            rec_form.Icon = Me.Icon

            ' The editor receives the id of the first selected row.
            rec_form.idrec = Li_HappyHour.SelectedItems(0).Tag

            rec_form.Show()
            ' Only clears the local variable; the shown form stays open.
            rec_form = Nothing
        End If
    End Sub
    Private Sub Menu_Del_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menu_Del.Click
        If Li_HappyHour.SelectedItems.Count > 0 Then
            Dim i_dialog As Integer
            i_dialog = MessageBox.Show("Siete sicuri di voler eliminare questo HappyHour?" & _
                                        vbCrLf & "A tutti i clienti con questa impostazione di sicurezza sarà associata quella di Default.", _
                                          "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)

            If i_dialog = DialogResult.Yes Then
                Dim Cn As OleDbConnection = Funz_Db.Apri_Connessione(FrHome.var.Db_Conn)

                Dim ds_tariffe As New DataSet
                ' Tariffs store happy-hour ids wrapped in « and », so id 7 matches HappyHour LIKE
                ' '%«7»%'.
                sub_db.Ricerca(FrHome.var.Db_Conn, ds_tariffe, "SELECT * FROM db_tariffe WHERE HappyHour LIKE '%«" & Replace(CStr(Li_HappyHour.SelectedItems(0).Tag), "'", "''") & "»%'", Cn)

                Dim k As Integer
                Dim record As db_tariffe
                For k = 0 To ds_tariffe.Tables(0).Rows.Count - 1
                    record = New db_tariffe(FrHome.var.Db_Conn, CInt(ds_tariffe.Tables(0).Rows(k).Item("id")), Cn)
                    ' Count -1 removes every «id» occurrence, compared as text, before the tariff
                    ' is saved on the shared connection.
                    record.HappyHour = Replace(record.HappyHour, "«" & Li_HappyHour.SelectedItems(0).Tag & "»", "", 1, -1, CompareMethod.Text)
                    record.Rec_Mod(FrHome.var.Db_Conn, Cn)
                Next

                'Cancello record
                sub_db.Rec_Delete(FrHome.var.Db_Conn, "db_happyhour", CInt(Li_HappyHour.SelectedItems(0).Tag), Cn)

                If Not IsNothing(Cn) Then Cn.Close()

                ' Re-runs the search so the deleted row disappears from the list.
                Rec_Find()
            End If

        End If
    End Sub
    Private Sub Li_HappyHour_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Li_HappyHour.DoubleClick
        If Li_HappyHour.SelectedItems.Count > 0 Then
            Dim rec_form As New Fr_Rec_HappyHour
            rec_form.frhome = FrHome
            rec_form.FrArc = Me
            rec_form.Icon = Me.Icon

            rec_form.idrec = Li_HappyHour.SelectedItems(0).Tag

            rec_form.Show()
            rec_form = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Unlike edit, idrec is 0, FrArc is not assigned and the icon comes from FrHome.
    ''' </summary>
    Private Sub Btn_New_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_New.Click
        Dim rec_form As New Fr_Rec_HappyHour
        rec_form.frhome = FrHome

        rec_form.Icon = FrHome.Icon

        rec_form.idrec = 0
        rec_form.Show()
    End Sub

    Private Sub Li_HappyHour_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Li_HappyHour.SelectedIndexChanged

    End Sub
End Class
