' Lists the records of db_sicurezza, filtered by name, showing for each its on/off image and how
' many active db_anagrafiche rows point to it. On load the form restores its saved position, size,
' splitter and column widths from FrHome.var and runs a search; on closing it writes them back and
' clears FrHome.FrmArcSic. A search starts a new thread, but Find immediately marshals itself onto
' the UI thread with Invoke, and the Find and DelFind buttons swap visibility while it runs.
' Editing and creating open Fr_Rec_Sicurezza with the record id in idrec, 0 for a new one.
' Deleting first moves dependent anagrafiche to setting 1 and then removes the record.
Imports System.Data.OleDb
Public Class Fr_Arc_Sicurezza

#Region " Dichiarazioni Variabili & Form "

    Inherits System.Windows.Forms.Form

    'Variabili Figlio
    Public FrHome As Fr_Home
    ''' <summary>
    ''' Holds the most recent search thread; close_Save aborts it if it is still set.
    ''' </summary>
    Public ThreadFind As System.Threading.Thread

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region

#Region " Operazioni Form "

    ''' <summary>
    ''' Geometry and column widths are applied before the first search fills the list, all under the
    ''' wait cursor.
    ''' </summary>
    Private Sub Fr_Arc_Sicurezza_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor = Cursors.WaitCursor
        load_Style()
        load_Colonne()
        load_Lingua()
        load_Liste()
        Rec_Find()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' close_Save must run first, because it still reads this form's sizes and FrHome.var.
    ''' </summary>
    Private Sub Fr_Arc_Sicurezza_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        close_Save()
        FrHome.FrmArcSic = Nothing
    End Sub

#End Region

#Region " Operazioni Caricamento "

    Private Sub load_Style()
        ' A saved value is applied only if it is positive, so zero keeps the designer default;
        ' index 4 is the left panel width.
        If FrHome.var.sic_frm(0) > 0 Then Left = FrHome.var.sic_frm(0)
        If FrHome.var.sic_frm(1) > 0 Then Top = FrHome.var.sic_frm(1)
        If FrHome.var.sic_frm(2) > 0 Then Width = FrHome.var.sic_frm(2)
        If FrHome.var.sic_frm(3) > 0 Then Height = FrHome.var.sic_frm(3)
        If FrHome.var.sic_frm(4) > 0 Then Pan_Left.Width = FrHome.var.sic_frm(4)
        Li_Sicurezza.SmallImageList = FrHome.Img_OnOff
    End Sub

    Private Sub load_Lingua()
        Me.Text = "Archivio Impostazioni di Sicurezza"
    End Sub

    Private Sub load_Colonne()
        Dim j As Integer
        For j = 0 To Li_Sicurezza.Columns.Count - 1
            ' sic_col is indexed by column position, so it needs at least as many entries as the
            ' list has columns.
            If FrHome.var.sic_col(j) > 0 Then Li_Sicurezza.Columns(j).Width = FrHome.var.sic_col(j)
        Next j
    End Sub

    Private Sub load_Liste()
    End Sub

    Private Sub close_Save()
        ' Stops a pending search so it cannot keep running against a closing form.
        If Not IsNothing(ThreadFind) Then ThreadFind.Abort() : ThreadFind = Nothing
        Dim j As Integer
        For j = 0 To Li_Sicurezza.Columns.Count - 1
            ' Only positive widths are stored, so a column collapsed to zero keeps its previously
            ' saved width.
            If Li_Sicurezza.Columns(j).Width > 0 Then FrHome.var.sic_col(j) = Li_Sicurezza.Columns(j).Width
        Next j
        FrHome.var.sic_frm(0) = Left
        FrHome.var.sic_frm(1) = Top
        FrHome.var.sic_frm(2) = Width
        FrHome.var.sic_frm(3) = Height
        FrHome.var.sic_frm(4) = Pan_Left.Width
    End Sub

#End Region

#Region " Find "

    Private Sub Btn_Find_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Find.Click
        Rec_Find()
    End Sub

    Private Sub T_xxx_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles T_Nome.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter : Rec_Find()
        End Select
    End Sub

    Public Sub Rec_Find()
        Btn_Find.Visible = False
        Btn_DelFind.Visible = True
        ' Each call creates a new thread, and Find invokes itself back onto the UI thread, so the
        ' query and list filling actually run on the UI thread.
        ThreadFind = New System.Threading.Thread(AddressOf Find)
        ThreadFind.Start()
    End Sub

    Private Sub Btn_DelFind_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_DelFind.Click
        ThreadFind.Abort()
        ThreadFind = Nothing
        Btn_Find.Visible = True
        Btn_DelFind.Visible = False
    End Sub

    Public Sub Find()
        If InvokeRequired Then
            Invoke(New MethodInvoker(AddressOf Find))
            Return
        End If
        Li_Sicurezza.Items.Clear()
        Dim StrSQLWhere As New System.Text.StringBuilder("", 100)
        ' Single quotes are doubled so that names containing apostrophes stay valid SQL.
        If T_Nome.Text.Trim > "" Then StrSQLWhere.Append(" AND nome LIKE '%" & Replace(T_Nome.Text.Trim, "'", "''") & "%'")
        ' Example: for "ro" the builder holds " AND nome LIKE '%ro%'"; Remove(1,4) drops "AND "
        ' and Insert adds "WHERE ", giving " WHERE nome LIKE '%ro%'". With an empty name only "
        ' ORDER BY nome" is appended.
        If StrSQLWhere.ToString.Trim > "" Then StrSQLWhere.Remove(1, 4) : StrSQLWhere.Insert(1, "WHERE ")
        StrSQLWhere.Append(" ORDER BY nome")

        Dim Ds As New DataSet
        sub_db.Ricerca(FrHome.var.Db_Conn, Ds, "SELECT * FROM db_sicurezza " & StrSQLWhere.ToString, Nothing)
        ' The bar's maximum is the row count, and its value is set to j+1 after each row, so it
        ' reaches the maximum on the last row.
        PBar.Minimum = 0
        PBar.Maximum = Ds.Tables(0).Rows.Count
        PBar.Value = 0

        Dim Item As ListViewItem
        Dim j As Integer
        For j = 0 To Ds.Tables(0).Rows.Count - 1
            Item = New ListViewItem
            Item.Tag = Ds.Tables(0).Rows(j).Item("id")
            Item.Text = Ds.Tables(0).Rows(j).Item("nome")
            ' onoff is used directly as an index into Img_OnOff, which load_Style assigns as the
            ' small image list.
            Item.ImageIndex = Ds.Tables(0).Rows(j).Item("onoff")
            Item.SubItems.Add("")
            ' The second column stays empty; the third holds a count of active anagrafiche using
            ' this id, which runs one extra query per row.
            Item.SubItems.Add(sub_db.Rec_Num(FrHome.var.Db_Conn, "db_anagrafiche", "WHERE sicurezza = " & Ds.Tables(0).Rows(j).Item("id") & " AND onoff > 0", Nothing))
            Li_Sicurezza.Items.Add(Item)
            PBar.Value = j + 1
        Next j

        Btn_Find.Visible = True
        Btn_DelFind.Visible = False
    End Sub

#End Region

#Region " Context Menu "

    Private Sub CMenu_Tariffe_Popup(ByVal sender As Object, ByVal e As EventArgs) Handles CMenu_Sicurezza.Popup
        If Li_Sicurezza.SelectedItems.Count > 0 Then
            ' Id 1 is the default setting: it can be edited but never deleted, and deletion
            ' reassigns clients to it.
            If Li_Sicurezza.SelectedItems(0).Tag = 1 Then
                Menu_Mod.Enabled = True
                Menu_Del.Enabled = False
            Else
                Menu_Mod.Enabled = True
                Menu_Del.Enabled = True
            End If
        Else
            Menu_Mod.Enabled = False
            Menu_Del.Enabled = False
        End If
    End Sub

#End Region

#Region " Menu "

    Private Sub Menu_Mod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Mod.Click
        If Li_Sicurezza.SelectedItems.Count > 0 Then
            Dim Fr_Sic As New Fr_Rec_Sicurezza
            Fr_Sic.FrHome = FrHome
            Fr_Sic.FrArc = Me
            Fr_Sic.Icon = Icon
            ' Tag holds the db_sicurezza id stored by Find; this form is passed as FrArc.
            Fr_Sic.idrec = Li_Sicurezza.SelectedItems(0).Tag
            Fr_Sic.Show()
            Fr_Sic = Nothing
        End If
    End Sub

    Private Sub Menu_Del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Del.Click
        If Li_Sicurezza.SelectedItems.Count > 0 Then

            ' Only ids above 1 can be deleted, and only after the user confirms.
            If Li_Sicurezza.SelectedItems(0).Tag > 1 Then
                If MessageBox.Show("Siete sicuri di voler eliminare questa impostazione di sicurezza?" & Chr(13) & Chr(10) & "A tutti i clienti con questa impostazione di sicurezza sarà associata quella di Default.", "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
                    ' One connection is shared by all reassignments and the delete, and the
                    ' Finally block closes it even if a step fails.
                    Dim cn As OleDbConnection = Funz_Db.Apri_Connessione(FrHome.var.Db_Conn)
                    Try
                    Dim Ds As New DataSet
                    sub_db.Ricerca(FrHome.var.Db_Conn, Ds, "SELECT * FROM db_anagrafiche WHERE sicurezza = " & Li_Sicurezza.SelectedItems(0).Tag, cn)
                    Dim A As db_anagrafiche
                    Dim j As Integer
                    For j = 0 To Ds.Tables(0).Rows.Count - 1
                        ' Each anagrafica is loaded by id, set to setting 1 and saved, so none
                        ' still refers to the id about to be deleted.
                        A = New db_anagrafiche(FrHome.var.Db_Conn, CInt(Ds.Tables(0).Rows(j).Item("id")), cn)
                        A.Sicurezza = 1
                        A.Rec_Mod(FrHome.var.Db_Conn, cn)
                    Next j
                    sub_db.Rec_Delete(FrHome.var.Db_Conn, "db_sicurezza", Li_Sicurezza.SelectedItems(0).Tag, cn)
                    Finally
                    If Not IsNothing(cn) Then cn.Close()
                    End Try
                End If
            End If

            ' The list is refreshed whether or not anything was deleted.
            Rec_Find()
        End If
    End Sub

#End Region

#Region " DoubleClick "

    Private Sub Li_Sicurezza_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles Li_Sicurezza.DoubleClick
        If Li_Sicurezza.SelectedItems.Count > 0 Then
            Dim Fr_Sic As New Fr_Rec_Sicurezza
            Fr_Sic.FrHome = FrHome
            Fr_Sic.FrArc = Me
            Fr_Sic.Icon = Icon
            Fr_Sic.idrec = Li_Sicurezza.SelectedItems(0).Tag
            Fr_Sic.Show()
            Fr_Sic = Nothing
        End If
    End Sub

#End Region

#Region " Bottoni "

    Private Sub Btn_New_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_New.Click
        Dim Fr_Sic As New Fr_Rec_Sicurezza
        Fr_Sic.FrHome = FrHome
        Fr_Sic.Icon = FrHome.Icon
        ' idrec 0 opens the record form for a new setting, and unlike the edit paths no FrArc is
        ' set.
        Fr_Sic.idrec = 0
        Fr_Sic.Show()
    End Sub

#End Region

End Class
