' Shows rows of the db_gruppi table in a ListView, filtered by a name fragment typed into T_Nome,
' and lets the user open, create or delete a record. On load it restores the form position, size,
' left panel width and column widths from FrHome.var, then starts a search; on closing it writes
' the current values back into the same arrays. Each search starts a new thread whose Find method
' passes itself back to the UI thread through Invoke, where Find_Servizi runs the query and fills
' the list. Editing, deleting and the context menu all work from the row id kept in each item's
' Tag.
Imports System.Data.OleDb
Imports System.Threading

Public Class Fr_Arc_gruppi
    Inherits System.Windows.Forms.Form

    Public FrHome As Fr_Home 'Form Home
    ''' <summary>
    ''' Read only by load_Lingua, where 1 and 3 select the same title; the Load handler then sets
    ''' Me.Text again after calling it.
    ''' </summary>
    Public tipo As Integer = 0 'tipo=1 gruppi, =2 Apparecchi, =3 Postazioni
    '----------------------------------------------------------------------------------------------------------------------------------------------------
    Public ThreadFind As Threading.Thread ' Ricerca

#Region " Codice generato da Progettazione Windows Form "

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

    End Sub

#End Region

#Region " Load/Close "

    Private Sub Fr_Arc_Servizi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sizes and column widths are applied before Rec_Find, so the list is filled into its
        ' restored layout.
        Me.Cursor = Cursors.WaitCursor
        '---------------------------------------------------------------------------------------------------------------------------------------------------
        Call load_Style()
        Call load_Colonne()
        Call load_Lingua()
        Call load_Liste()
        '---------------------------------------------------------------------------------------------------------------------------------------------------
        Call Rec_Find()
        '---------------------------------------------------------------------------------------------------------------------------------------------------
        Me.Cursor = Cursors.Default
        Me.Text = "Gruppi "
    End Sub

    Private Sub Fr_Arc_Tariffe_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Call close_Save()
    End Sub

#End Region

#Region " Sub & Funzioni "

    Private Sub load_Style()
        'definisco altezza e larghezza form
        If FrHome.var.ser_frm(0) > 0 Then Me.Left = FrHome.var.ser_frm(0)
        If FrHome.var.ser_frm(1) > 0 Then Me.Top = FrHome.var.ser_frm(1)
        If FrHome.var.ser_frm(2) > 0 Then Me.Width = FrHome.var.ser_frm(2)
        If FrHome.var.ser_frm(3) > 0 Then Me.Height = FrHome.var.ser_frm(3)
        If FrHome.var.ser_frm(4) > 0 Then Pan_Left.Width = FrHome.var.ser_frm(4)
        '---------------------------------------------------------------------------------------------------------------------------------------------------
        Li_Servizi.SmallImageList = FrHome.Img_OnOff
    End Sub

    Private Sub load_Lingua()
        Select Case tipo
            Case 1
                Me.Text = "Archivio Gruppi Postazioni"
            Case 3
                Me.Text = "Archivio Gruppi Postazioni"
        End Select
    End Sub
    Private Sub load_Colonne()
        Dim i As Integer
        ' ser_col is indexed by column position, so it needs an element for every column of
        ' Li_Servizi.
        For i = 0 To Li_Servizi.Columns.Count - 1
            If FrHome.var.ser_col(i) > 0 Then Li_Servizi.Columns(i).Width = FrHome.var.ser_col(i)
        Next
    End Sub
    Private Sub load_Liste()

    End Sub

    Private Sub close_Save()
        ' Any search still running is aborted before the layout is saved.
        If Not IsNothing(ThreadFind) Then
            ThreadFind.Abort()
            ThreadFind = Nothing
        End If
        Dim i As Integer
        For i = 0 To Li_Servizi.Columns.Count - 1
            ' Only widths above zero are stored: with widths 120 and 0, ser_col(0) becomes 120 and
            ' ser_col(1) keeps its earlier value.
            If Li_Servizi.Columns(i).Width > 0 Then FrHome.var.ser_col(i) = Li_Servizi.Columns(i).Width
        Next
        '---------------------------------------------------------------------------------------------------------------------------------------------------
        FrHome.var.ser_frm(0) = Me.Left
        FrHome.var.ser_frm(1) = Me.Top
        FrHome.var.ser_frm(2) = Me.Width
        FrHome.var.ser_frm(3) = Me.Height
        FrHome.var.ser_frm(4) = Pan_Left.Width

    End Sub

    Private Sub Btn_Find_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Find.Click
        Call Rec_Find()
    End Sub

    Private Sub T_xxx_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T_Nome.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Call Rec_Find()
        End Select
    End Sub

    Public Sub Rec_Find()
        ' The buttons are swapped so Btn_DelFind acts as the stop button while the search runs,
        ' and Find swaps them back.
        Btn_Find.Visible = False
        Btn_DelFind.Visible = True
        If Not IsNothing(ThreadFind) Then
            ' Only the newest search thread is kept in ThreadFind.
            ThreadFind.Abort()
        End If
        ThreadFind = New System.Threading.Thread(AddressOf Find)
        ThreadFind.Start()
    End Sub
    Private Sub Btn_DelFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_DelFind.Click
        ' Aborts the search and puts the buttons back to their idle state.
        ThreadFind.Abort()
        ThreadFind = Nothing
        Btn_Find.Visible = True
        Btn_DelFind.Visible = False
    End Sub
    Public Sub Find()
        ' On the worker thread InvokeRequired is true, so Find reposts itself to the UI thread and
        ' waits; the second call runs there, which is where the query and the list update actually
        ' execute.
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf Find))
            Exit Sub
        End If
        Find_Servizi()
        Btn_Find.Visible = True
        Btn_DelFind.Visible = False
    End Sub

    Private Sub Find_Servizi()
        Dim dbs As New db_gruppi

        ' Old results are cleared first so a new search never mixes with the previous list.
        Li_Servizi.Items.Clear()
        '-------------------------------------------------------------------------------------------------------------------------------------------------------------
        Dim myQuery As New Text.StringBuilder("", 100)
        ' A filter is added only when the trimmed text is not blank; single quotes are doubled, so
        ' typing d'angelo yields WHERE nome LIKE '%d''angelo%'.
        If T_Nome.Text.Trim > "" Then
            myQuery.Append(" WHERE nome LIKE '%" & Replace(T_Nome.Text.Trim, "'", "''") & "%'")
        End If
        '----------------------------------------------------------------------------------------------------------------------------------------------------------------
        Dim rs As New DataSet

        ' With no filter the SQL is "SELECT * FROM db_gruppi  ORDER BY nome"; the code below reads
        ' the result from rs.Tables(0).
        Ricerca(FrHome.var.Db_Conn, rs, "SELECT * FROM db_gruppi " & myQuery.ToString & " ORDER BY nome", Nothing)
        '----------------------------------------------------------------------------------------------------------------------------------------------------------------
        PBar.Minimum = 0
        ' With no rows both Minimum and Maximum are 0 and the loop below does not run.
        PBar.Maximum = rs.Tables(0).Rows.Count
        PBar.Value = 0
        '----------------------------------------------------------------------------------------------------------------------------------------------------------------
        Dim i As Integer
        Dim Item As ListViewItem
        For i = 0 To rs.Tables(0).Rows.Count - 1
            Item = New ListViewItem
            ' The id in Tag is what the menu, the delete and the edit form use; nome is only
            ' shown.
            Item.Tag = rs.Tables(0).Rows(i).Item("id")
            Item.Text = rs.Tables(0).Rows(i).Item("nome")
            Li_Servizi.Items.Add(Item)
            ' After the last row the value equals Maximum, the row count.
            PBar.Value = i + 1
        Next
    End Sub
#End Region

#Region " Menu Contestuali "

    '------------------------------------------------------------------------------------------------------------------------------------------------------------
    ' POPUP della ListView    -   POPUP of ListView
    '------------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub CMenu_Servizi_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMenu_Servizi.Popup
        If Li_Servizi.SelectedItems.Count > 0 Then
            ' The row with id 1 can be edited but not deleted, matching the Tag > 1 check in
            ' Menu_Del_Click.
            If Li_Servizi.SelectedItems(0).Tag = 1 Then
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

    Private Sub Menu_Mod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Mod.Click
        If Li_Servizi.SelectedItems.Count > 0 Then
            Dim z As New Fr_Rec_Gruppi 'faccio comparire la form
            z.FrHome = FrHome
            z.Icon = Me.Icon
            ' Show is not modal, so this list is not refreshed when the edit form closes.
            z.idrec = Li_Servizi.SelectedItems(0).Tag
            z.Show()
            z = Nothing
        End If
    End Sub

    Private Sub Menu_Del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Del.Click
        If Li_Servizi.SelectedItems.Count > 0 Then
            ' Deletion is tried only for ids above 1; for id 1 nothing is deleted, but the list is
            ' still refreshed below.
            If Li_Servizi.SelectedItems(0).Tag > 1 Then
                If MessageBox.Show("Siete sicuri di voler eliminare questo gruppo?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
                    ' The connection is opened here, passed to Rec_Delete, and closed afterwards
                    ' only if it was returned.
                    Dim Conn As OleDbConnection = Apri_Connessione(FrHome.var.Db_Conn)
                    Call Rec_Delete(FrHome.var.Db_Conn, "db_gruppi", Li_Servizi.SelectedItems(0).Tag, Conn)
                    If Not IsNothing(Conn) Then Conn.Close()
                End If
            End If
            ' The list is refreshed even when the user answers No.
            Call Rec_Find()
        End If
    End Sub

    ''' <summary>
    ''' A double click opens the same edit form as Menu_Mod, for the first selected row.
    ''' </summary>
    Private Sub Li_Sicurezza_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Li_Servizi.DoubleClick
        If Li_Servizi.SelectedItems.Count > 0 Then
            Dim z As New Fr_Rec_Gruppi 'faccio comparire la form
            z.FrHome = FrHome
            z.Icon = Me.Icon
            z.idrec = Li_Servizi.SelectedItems(0).Tag
            z.Show()
            z = Nothing
        End If
    End Sub

    Private Sub Btn_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_New.Click
        Dim z As New Fr_Rec_Gruppi
        z.FrHome = FrHome
        ' The icon comes from FrHome here, while the edit paths copy this form's icon.
        z.Icon = FrHome.Icon 'fa comparire l'icona del programma sulla Form
        ' idrec is 0 here, whereas the edit paths pass the selected row's id.
        z.idrec = 0
        z.Show()
    End Sub



#End Region

End Class
