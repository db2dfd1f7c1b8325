''' <summary>
''' Shows the server users stored in the db_user table, searched by name, and opens them for editing
''' or deletes them. On load the form restores its position, size, side panel width and column
''' widths from the FrHome.var arrays. On closing it stops any running search, writes those values
''' back and clears FrHome.FrmArcUsr. Rec_Find starts a thread running Find, which passes the work
''' to the UI thread, queries the database and fills the list. The context menu and a double-click
''' open Fr_Rec_User for the selected user's id, and deletion is refused for id 1.
''' </summary>
Public Class Fr_Arc_User

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Must be set before the form is shown, because Load and Closing both read FrHome.var.
    ''' </summary>
    Public FrHome As Fr_Home
    ''' <summary>
    ''' Holds the current search thread; Rec_Find replaces it, and close_Save and Btn_DelFind abort
    ''' it and clear it.
    ''' </summary>
    Public ThreadFind As Threading.Thread

#Region "Evento LOAD - CLOSING"

    Private Sub Fr_Arc_User_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        load_Style()
        load_Colonne()
        load_Lingua()
        Load_Liste()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Fr_Arc_User_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Runs before FrHome.FrmArcUsr is cleared, since close_Save writes its values into
        ' FrHome.var.
        close_Save()
        FrHome.FrmArcUsr = Nothing
    End Sub

    Private Sub load_Style()
        ' usr_frm holds left, top, width, height and panel width at indexes 0 to 4; a value of
        ' zero or less keeps the designer default.
        If FrHome.var.usr_frm(0) > 0 Then
            Me.Left = FrHome.var.usr_frm(0)
        End If
        If FrHome.var.usr_frm(1) > 0 Then
            Me.Top = FrHome.var.usr_frm(1)
        End If
        If FrHome.var.usr_frm(2) > 0 Then
            Me.Width = FrHome.var.usr_frm(2)
        End If
        If FrHome.var.usr_frm(3) > 0 Then
            Me.Height = FrHome.var.usr_frm(3)
        End If
        If FrHome.var.usr_frm(4) > 0 Then
            Me.Pan_Left.Width = FrHome.var.usr_frm(4)
        End If
        ' Row images are picked by the onoff value that Find puts into ImageIndex.
        Me.Li_User.SmallImageList = FrHome.Img_OnOff
    End Sub

    Private Sub load_Lingua()
        Me.Text = "Archivio Utenti Server"
    End Sub

    Private Sub load_Colonne()
        For i As Integer = 0 To Me.Li_User.Columns.Count - 1
            ' usr_col is indexed by column position, so it needs at least as many entries as
            ' Li_User has columns.
            If FrHome.var.usr_col(i) > 0 Then
                Me.Li_User.Columns(i).Width = FrHome.var.usr_col(i)
            End If
        Next
    End Sub

    Private Sub Load_Liste()
    End Sub

    Private Sub close_Save()
        ' The search is stopped before the layout is saved.
        If IsNothing(Me.ThreadFind) = False Then
            Me.ThreadFind.Abort()
            Me.ThreadFind = Nothing
        End If
        For i As Integer = 0 To Me.Li_User.Columns.Count - 1
            If Me.Li_User.Columns(i).Width > 0 Then
                FrHome.var.usr_col(i) = Me.Li_User.Columns(i).Width
            End If
        Next
        FrHome.var.usr_frm(0) = Me.Left
        FrHome.var.usr_frm(1) = Me.Top
        FrHome.var.usr_frm(2) = Me.Width
        FrHome.var.usr_frm(3) = Me.Height
        FrHome.var.usr_frm(4) = Me.Pan_Left.Width
    End Sub

#End Region

#Region "Ricerca"

    Private Sub Btn_Find_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Find.Click
        Rec_Find()
    End Sub

    Private Sub T_xxx_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T_Nome.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Rec_Find()
        End Select
    End Sub

    Public Sub Rec_Find()
        ' Btn_DelFind replaces Btn_Find while a search runs; Find swaps them back when it
        ' finishes.
        Me.Btn_Find.Visible = False
        Me.Btn_DelFind.Visible = True
        ' Any earlier search thread is aborted first, so only one thread is tracked.
        If IsNothing(Me.ThreadFind) = False Then
            Me.ThreadFind.Abort()
        End If
        Me.ThreadFind = New Threading.Thread(AddressOf Find)
        Me.ThreadFind.Start()
    End Sub

    Private Sub Btn_DelFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_DelFind.Click
        Me.ThreadFind.Abort()
        Me.ThreadFind = Nothing
        Me.Btn_Find.Visible = True
        Me.Btn_DelFind.Visible = False
    End Sub

    Private Sub Find()
        ' On the worker thread, Find calls itself through Invoke and returns, so the query and the
        ' list filling run on the UI thread while the worker waits.
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf Find))
            Exit Sub
        End If
        Dim dba As New db_anagrafiche
        ' Svuoto lista
        Me.Li_User.Items.Clear()
        ' Imposto stringa di ricerca
        Dim sSql As New Text.StringBuilder("", 100)
        ' Nome
        If Me.T_Nome.Text > "" Then
            ' Quotes are doubled, so the name O'Brien gives " AND nome LIKE '%O''Brien%'".
            sSql.Append(" AND nome LIKE '%" & Replace(Me.T_Nome.Text, "'", "''") & "%'")
        End If
        ' Elimino la prima AND con WHERE
        If sSql.ToString.Trim > "" Then
            ' From " AND nome...", removing 4 characters at index 1 drops "AND ", and inserting
            ' "WHERE " gives " WHERE nome...".
            sSql.Remove(1, 4)
            sSql.Insert(1, "WHERE ")
        End If
        ' With an empty name no WHERE is added, and every user is listed in name order.
        sSql.Append(" ORDER BY nome")
        ' Eseguo la ricerca su db_user
        Dim ds As New DataSet
        sub_db.Ricerca(FrHome.var.Db_Conn, ds, "SELECT * FROM db_user " & sSql.ToString, Nothing)
        ' Progress Bar
        Me.PBar.Minimum = 0
        ' The bar's maximum is the row count and it advances one step per row; with zero rows it
        ' stays at 0.
        Me.PBar.Maximum = ds.Tables(0).Rows.Count
        Me.PBar.Value = 0
        ' Carico Risultato
        Dim w As System.Windows.Forms.ListViewItem
        For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
            w = New ListViewItem
            ' The id kept in Tag is what the menu, the delete and the editor use.
            w.Tag = ds.Tables(0).Rows(i).Item("id")
            w.ImageIndex = ds.Tables(0).Rows(i).Item("onoff")
            w.Text = ds.Tables(0).Rows(i).Item("nome")
            w.SubItems.Add("")
            Me.Li_User.Items.Add(w)
            Me.PBar.Value = i + 1
        Next
        Me.Btn_Find.Visible = True
        Me.Btn_DelFind.Visible = False
    End Sub

#End Region

#Region "Menu"

    Private Sub CMenu_Clienti_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMenu_Clienti.Popup
        If Me.Li_User.SelectedItems.Count > 0 Then
            ' Tag 1 is the administrator, according to the message in Menu_Del: it can be edited
            ' but not deleted.
            If Me.Li_User.SelectedItems(0).Tag = 1 Then
                Me.Menu_Mod.Enabled = True
                Me.Menu_Del.Enabled = False
            Else
                Me.Menu_Mod.Enabled = True
                Me.Menu_Del.Enabled = True
            End If
        Else
            Me.Menu_Mod.Enabled = False
            Me.Menu_Del.Enabled = False
        End If
    End Sub

    Private Sub Menu_Mod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Mod.Click
        If Me.Li_User.SelectedItems.Count > 0 Then
            Dim F As New Fr_Rec_User
            F.frhome = FrHome
            F.FrArc = Me
            F.Icon = Me.Icon
            ' The editor also gets FrArc = Me, and Show opens it without blocking this form.
            F.idrec = Me.Li_User.SelectedItems(0).Tag
            F.Show()
            F = Nothing
        End If
    End Sub

    Private Sub Menu_Del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Del.Click
        If Me.Li_User.SelectedItems.Count > 0 Then
            ' Only ids greater than 1 can be deleted.
            If Me.Li_User.SelectedItems(0).Tag > 1 Then
                If MessageBox.Show("Siete sicuri di voler eliminare questo utente server?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
                    sub_db.Rec_Delete(FrHome.var.Db_Conn, "db_user", Me.Li_User.SelectedItems(0).Tag, Nothing)
                End If
            Else
                MessageBox.Show("Impossibile eliminare Utente Amministratore")
            End If
            ' The list is reloaded in both branches, whether or not anything was deleted.
            Rec_Find()
        End If
    End Sub

    Private Sub Li_User_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Li_User.DoubleClick
        ' A double-click opens the same editor as Menu_Mod.
        If Me.Li_User.SelectedItems.Count > 0 Then
            Dim F As New Fr_Rec_User
            F.frhome = FrHome
            F.FrArc = Me
            F.Icon = Me.Icon
            F.idrec = Me.Li_User.SelectedItems(0).Tag
            F.Show()
            F = Nothing
        End If
    End Sub

#End Region

End Class
