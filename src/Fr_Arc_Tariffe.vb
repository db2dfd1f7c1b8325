' Shows the rows of db_tariffe in one of two modes picked by tipo: 1 for agency tariffs and 3 for
' subscription tariffs. Load restores the saved layout from FrHome.var and starts a search right
' away. Each search starts a thread that at once hands Find back to the UI thread through Invoke,
' and Find fills Li_Tariffe with name, price and a figure taken from db_anagrafiche. The context
' menu and a double click open an editor form for the id stored in each item's Tag. Delete first
' rewrites the linked db_anagrafiche rows and then removes the tariff. On closing, the layout is
' written back to FrHome.var and the form clears its own reference in FrHome.
Imports System.Data.OleDb
Imports System.ComponentModel
Imports System.Text

Public Class Fr_Arc_Tariffe
    ''' <summary>
    ''' Must be set before the form is shown, because Load reads FrHome.var and FrHome.Img_OnOff
    ''' right away.
    ''' </summary>
    Public FrHome As Fr_Home
    ''' <summary>
    ''' Set to 1 or 3 before Show. With any other value no query runs, the title keeps its designer
    ''' text and the new buttons keep their designer visibility.
    ''' </summary>
    Public tipo As Integer = 0
    ''' <summary>
    ''' Holds the thread of the latest search. Rec_Find replaces it, and both Btn_DelFind and
    ''' close_Save abort it.
    ''' </summary>
    Public ThreadFind As Threading.Thread

    Private Sub Fr_Arc_Tariffe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        load_Style()
        load_Colonne()
        load_Lingua()
        load_Liste()
        ' Runs after the layout and columns are restored, so the first fill uses the saved column
        ' widths.
        Rec_Find() 'Lancio subito una ricerca

        ' Abilito o disabilito i bottoni di nuovo in base alla tariffa
        Select Case tipo
            Case 1 ' tariffe agenzia
                Btn_New_Tar.Visible = True
                Btn_New_Abb.Visible = False
            Case 3
                Btn_New_Tar.Visible = False
                Btn_New_Abb.Visible = True
        End Select

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' close_Save stops any pending search before the layout is saved. The matching FrHome field is
    ''' then set to Nothing so it no longer points at this closed form.
    ''' </summary>
    Private Sub Fr_Arc_Tariffe_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        close_Save()
        Select Case tipo
            Case 1 ' tariffe agenzia
                FrHome.FrmArcTar = Nothing
            Case 3
                FrHome.FrmArcAbb = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' tar_frm holds left, top, width, height and panel width at indices 0 to 4. A value of zero or
    ''' less keeps the designer default, so tar_frm(2) = 0 leaves the width unchanged.
    ''' </summary>
    Private Sub load_Style()
        If FrHome.var.tar_frm(0) > 0 Then Me.Left = FrHome.var.tar_frm(0)
        If FrHome.var.tar_frm(1) > 0 Then Me.Top = FrHome.var.tar_frm(1)
        If FrHome.var.tar_frm(2) > 0 Then Me.Width = FrHome.var.tar_frm(2)
        If FrHome.var.tar_frm(3) > 0 Then Me.Height = FrHome.var.tar_frm(3)
        If FrHome.var.tar_frm(4) > 0 Then Pan_Left.Width = FrHome.var.tar_frm(4)

        Li_Tariffe.SmallImageList = FrHome.Img_OnOff
    End Sub

    Private Sub load_Lingua()
        Select Case tipo
            Case 1
                Me.Text = "Archivio Tariffe"
            Case 3
                Me.Text = "Archivio Tariffe Abbonamento"
        End Select

    End Sub

    ''' <summary>
    ''' tar_col is read by column position, so it must have at least as many entries as Li_Tariffe
    ''' has columns.
    ''' </summary>
    Private Sub load_Colonne()
        Dim Aind As Integer
        For Aind = 0 To Li_Tariffe.Columns.Count - 1
            If FrHome.var.tar_col(Aind) > 0 Then
                Li_Tariffe.Columns(Aind).Width = FrHome.var.tar_col(Aind)
            End If
        Next
    End Sub

    Private Sub load_Liste()
    End Sub

    ''' <summary>
    ''' The abort comes first so that no search is still filling the list while it is being
    ''' measured.
    ''' </summary>
    Private Sub close_Save()
        If Not IsNothing(ThreadFind) Then
            ThreadFind.Abort()
            ThreadFind = Nothing
        End If

        Dim Aind As Integer
        ' Only widths above zero are stored. A column dragged to zero width keeps the width saved
        ' last time.
        For Aind = 0 To Li_Tariffe.Columns.Count - 1
            If Li_Tariffe.Columns(Aind).Width > 0 Then FrHome.var.tar_col(Aind) = Li_Tariffe.Columns(Aind).Width
        Next
        FrHome.var.tar_frm(0) = Me.Left
        FrHome.var.tar_frm(1) = Me.Top
        FrHome.var.tar_frm(2) = Me.Width
        FrHome.var.tar_frm(3) = Me.Height
        FrHome.var.tar_frm(4) = Pan_Left.Width
    End Sub

    Private Sub Btn_Find_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Find.Click
        Rec_Find()
    End Sub

    ''' <summary>
    ''' Pressing Enter in T_Nome runs the same search as Btn_Find.
    ''' </summary>
    Private Sub T_xxx_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T_Nome.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Rec_Find()
        End Select
    End Sub

    ''' <summary>
    ''' Swaps Find for Btn_DelFind while the search is pending. Find puts the buttons back when it
    ''' finishes.
    ''' </summary>
    Public Sub Rec_Find()
        Btn_Find.Visible = False
        Btn_DelFind.Visible = True
        If Not IsNothing(ThreadFind) Then ThreadFind.Abort()
        ThreadFind = New Threading.Thread(New Threading.ThreadStart(AddressOf Find))
        ThreadFind.Start()
    End Sub

    ''' <summary>
    ''' Assumes a search thread exists. The button is only visible between Rec_Find and the end of
    ''' Find.
    ''' </summary>
    Private Sub Btn_DelFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_DelFind.Click
        ThreadFind.Abort()
        ThreadFind = Nothing

        Btn_Find.Visible = True
        Btn_DelFind.Visible = False
    End Sub

    ''' <summary>
    ''' When called on the worker thread, Invoke runs the whole query and list fill on the UI
    ''' thread. The worker stays blocked until that finishes, and Exit Sub stops it from running the
    ''' body a second time.
    ''' </summary>
    Public Sub Find()
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf Find))
            Exit Sub
        End If
        Select Case tipo
            Case 1 '  Tariffe
                Find_Tariffa()
            Case 3
                Find_Abbonamento()
        End Select

        Btn_Find.Visible = True
        Btn_DelFind.Visible = False

    End Sub

    ''' <summary>
    ''' Builds the WHERE clause for Tariffa_Tipo = 1. The name filter is added only when the trimmed
    ''' text is not empty. Single quotes are doubled, so O'Neil becomes O''Neil inside the LIKE
    ''' literal.
    ''' </summary>
    Private Sub Find_Tariffa()
        Li_Tariffe.Items.Clear()
        Dim StrMySqlCom As New StringBuilder("WHERE Tariffa_Tipo = 1 ", 100)
        If T_Nome.Text.Trim > "" Then StrMySqlCom.Append(" AND nome LIKE '%" & Replace(T_Nome.Text.Trim, "'", "''") & "%'")

        Dim Ds_Ric As New DataSet
        sub_db.Ricerca(FrHome.var.Db_Conn, Ds_Ric, "SELECT * FROM db_tariffe " & StrMySqlCom.ToString & " ORDER BY nome", Nothing)
        ' The bar maximum is the row count. With zero rows the range is 0 to 0 and the loop never
        ' runs.
        PBar.Minimum = 0
        PBar.Maximum = Ds_Ric.Tables(0).Rows.Count
        PBar.Value = 0

        Dim P_List As ListViewItem
        Dim Aind As Integer
        For Aind = 0 To Ds_Ric.Tables(0).Rows.Count - 1
            P_List = New ListViewItem
            P_List.Tag = Ds_Ric.Tables(0).Rows(Aind).Item("id")
            ' The onoff value picks the icon from FrHome.Img_OnOff, so it must be a valid index
            ' into that list.
            P_List.ImageIndex = Ds_Ric.Tables(0).Rows(Aind).Item("onoff")
            P_List.Text = Ds_Ric.Tables(0).Rows(Aind).Item("nome")

            ' Tariffa_Prezzo is divided by 100 and shown with two decimals. A stored 1250 is shown
            ' as 12.50. Each -2 means TriState.UseDefault.
            P_List.SubItems.Add(FormatNumber(Ds_Ric.Tables(0).Rows(Aind).Item("Tariffa_Prezzo") / 100, 2, -2, -2, -2))
            ' The third column is the result of Rec_Num over db_anagrafiche rows whose tariffa is
            ' this id and whose onoff is above zero.
            P_List.SubItems.Add(sub_db.Rec_Num(FrHome.var.Db_Conn, "db_anagrafiche", "WHERE tariffa = " & Ds_Ric.Tables(0).Rows(Aind).Item("id") & " AND onoff > 0", Nothing))
            Li_Tariffe.Items.Add(P_List)

            PBar.Value = Aind + 1
        Next

    End Sub

    ''' <summary>
    ''' Works the same way as Find_Tariffa but for Tariffa_Tipo = 3. Its third column uses the
    ''' abbonamento field instead of tariffa.
    ''' </summary>
    Private Sub Find_Abbonamento()
        Li_Tariffe.Items.Clear()
        Dim StrMySqlCom As New StringBuilder("WHERE Tariffa_Tipo = 3 ", 100)
        If T_Nome.Text.Trim > "" Then StrMySqlCom.Append(" AND nome LIKE '%" & Replace(T_Nome.Text.Trim, "'", "''") & "%'")

        Dim Ds_Ric As New DataSet
        sub_db.Ricerca(FrHome.var.Db_Conn, Ds_Ric, "SELECT * FROM db_tariffe " & StrMySqlCom.ToString & " ORDER BY nome", Nothing)
        PBar.Minimum = 0
        PBar.Maximum = Ds_Ric.Tables(0).Rows.Count
        PBar.Value = 0

        Dim P_List As ListViewItem
        Dim Aind As Integer
        For Aind = 0 To Ds_Ric.Tables(0).Rows.Count - 1
            P_List = New ListViewItem
            P_List.Tag = Ds_Ric.Tables(0).Rows(Aind).Item("id")
            P_List.ImageIndex = Ds_Ric.Tables(0).Rows(Aind).Item("onoff")
            P_List.Text = Ds_Ric.Tables(0).Rows(Aind).Item("nome")

            P_List.SubItems.Add(FormatNumber(Ds_Ric.Tables(0).Rows(Aind).Item("Tariffa_Prezzo") / 100, 2, -2, -2, -2))
            P_List.SubItems.Add(sub_db.Rec_Num(FrHome.var.Db_Conn, "db_anagrafiche", "WHERE abbonamento = " & Ds_Ric.Tables(0).Rows(Aind).Item("id") & " AND onoff > 0", Nothing))
            Li_Tariffe.Items.Add(P_List)

            PBar.Value = Aind + 1
        Next

    End Sub


    ''' <summary>
    ''' When the selected item has Tag = 1, modify stays enabled and delete is disabled. With no
    ''' selection both items are disabled.
    ''' </summary>
    Private Sub CMenu_Tariffe_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMenu_Tariffe.Popup
        If Li_Tariffe.SelectedItems.Count > 0 Then
            If Li_Tariffe.SelectedItems(0).Tag = 1 Then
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

    ''' <summary>
    ''' Opens the editor that matches tipo for the selected id. FrArc hands this list to the editor.
    ''' Setting the local variable to Nothing only drops that reference, and the shown form stays
    ''' open.
    ''' </summary>
    Private Sub Menu_Mod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Mod.Click
        If Li_Tariffe.SelectedItems.Count > 0 Then
            Select Case tipo
                Case 1 ' tariffe agenzia
                    Dim NewTar As New Fr_Rec_Tariffe
                    NewTar.FrHome = FrHome
                    NewTar.FrArc = Me
                    NewTar.Icon = Me.Icon
                    NewTar.idrec = Li_Tariffe.SelectedItems(0).Tag
                    NewTar.Show()
                    NewTar = Nothing
                Case 3
                    Dim NewAbb As New Fr_Rec_Abbonamento
                    NewAbb.FrHome = FrHome
                    NewAbb.FrArc = Me
                    NewAbb.Icon = Me.Icon
                    NewAbb.idrec = Li_Tariffe.SelectedItems(0).Tag
                    NewAbb.Show()
                    NewAbb = Nothing
            End Select

        End If
    End Sub

    Private Sub Menu_Del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Del.Click
        If Li_Tariffe.SelectedItems.Count > 0 Then
            Select Case tipo
                Case 1 ' tariffe agenzia
                    ' For agency tariffs, id 1 is the tariff that clients are moved to, so only
                    ' higher ids can be deleted.
                    If Li_Tariffe.SelectedItems(0).Tag > 1 Then
                        If MessageBox.Show("Siete sicuri di voler eliminare questa tariffa?" & Chr(13) & Chr(10) & "A tutti i clienti con questa tariffa sarà associata la tariffa di Default.", "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                            ' The reads, every client update and the final delete all share one
                            ' connection, which is closed at the end.
                            Dim DbConnCanc As OleDbConnection = CType(Apri_Connessione(FrHome.var.Db_Conn), OleDbConnection)
                            Dim Ds_Mod As New DataSet
                            sub_db.Ricerca(FrHome.var.Db_Conn, Ds_Mod, "SELECT * FROM db_anagrafiche WHERE tariffa = " & Li_Tariffe.SelectedItems(0).Tag, DbConnCanc)
                            Dim Aind As Integer
                            Dim ClienteItem As db_anagrafiche
                            ' Each linked client is loaded, set to tariffa 1 and saved. This
                            ' happens before the tariff row is deleted, so no client is left
                            ' holding the removed id.
                            For Aind = 0 To Ds_Mod.Tables(0).Rows.Count - 1
                                ClienteItem = New db_anagrafiche(FrHome.var.Db_Conn, CInt(Ds_Mod.Tables(0).Rows(Aind).Item("id")), DbConnCanc)
                                ClienteItem.Tariffa = 1
                                ClienteItem.Rec_Mod(FrHome.var.Db_Conn, DbConnCanc)
                            Next
                            sub_db.Rec_Delete(FrHome.var.Db_Conn, "db_tariffe", CType(Li_Tariffe.SelectedItems(0).Tag, Integer), DbConnCanc)
                            If Not IsNothing(DbConnCanc) Then DbConnCanc.Close()
                        End If
                    End If
                ' For subscriptions, linked clients get Abbonamento = 0 and then the tariff row is
                ' deleted. No check on the Tag is made here.
                Case 3
                    If MessageBox.Show("Siete sicuri di voler eliminare questa tariffa di abbonamento?" & Chr(13) & Chr(10) & "Tutti i clienti con questa tariffa di abbonamento non avranno più un abbonamento attivo.", "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                        Dim DbConnCanc As OleDbConnection = CType(Apri_Connessione(FrHome.var.Db_Conn), OleDbConnection)
                        Dim Ds_Mod As New DataSet
                        sub_db.Ricerca(FrHome.var.Db_Conn, Ds_Mod, "SELECT * FROM db_anagrafiche WHERE Abbonamento = " & Li_Tariffe.SelectedItems(0).Tag, DbConnCanc)
                        Dim Aind As Integer
                        Dim ClienteItem As db_anagrafiche
                        For Aind = 0 To Ds_Mod.Tables(0).Rows.Count - 1
                            ClienteItem = New db_anagrafiche(FrHome.var.Db_Conn, CInt(Ds_Mod.Tables(0).Rows(Aind).Item("id")), DbConnCanc)
                            ClienteItem.Abbonamento = 0
                            ClienteItem.Rec_Mod(FrHome.var.Db_Conn, DbConnCanc)
                        Next
                        sub_db.Rec_Delete(FrHome.var.Db_Conn, "db_tariffe", CType(Li_Tariffe.SelectedItems(0).Tag, Integer), DbConnCanc)
                        If Not IsNothing(DbConnCanc) Then DbConnCanc.Close()
                    End If
            End Select
            ' Refreshes the list after the menu action, whether or not the deletion was confirmed.
            Rec_Find()

        End If
    End Sub
    ''' <summary>
    ''' Opens the same editor as Menu_Mod for the selected item.
    ''' </summary>
    Private Sub Li_Tariffe_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Li_Tariffe.DoubleClick
        If Li_Tariffe.SelectedItems.Count > 0 Then
            Select Case tipo
                Case 1 ' tariffe agenzia
                    Dim NewTar As New Fr_Rec_Tariffe
                    NewTar.FrHome = FrHome
                    NewTar.FrArc = Me
                    NewTar.Icon = Me.Icon
                    NewTar.idrec = Li_Tariffe.SelectedItems(0).Tag
                    NewTar.Show()
                    NewTar = Nothing
                Case 3
                    Dim NewAbb As New Fr_Rec_Abbonamento
                    NewAbb.FrHome = FrHome
                    NewAbb.FrArc = Me
                    NewAbb.Icon = Me.Icon
                    NewAbb.idrec = Li_Tariffe.SelectedItems(0).Tag
                    NewAbb.Show()
                    NewAbb = Nothing
            End Select

        End If
    End Sub

    ''' <summary>
    ''' idrec = 0 opens the editor for a new record. Unlike the edit path, FrArc is not set and the
    ''' icon comes from FrHome.
    ''' </summary>
    Private Sub Btn_New_Tar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_New_Tar.Click
        Dim NewTar As New Fr_Rec_Tariffe
        NewTar.FrHome = FrHome
        NewTar.Icon = FrHome.Icon
        NewTar.idrec = 0
        NewTar.Show()
    End Sub

    ''' <summary>
    ''' Opens the subscription editor for a new record, again with idrec = 0 and without FrArc.
    ''' </summary>
    Private Sub Btn_New_Abb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_New_Abb.Click
        Dim NewAbb As New Fr_Rec_Abbonamento
        NewAbb.FrHome = FrHome
        NewAbb.Icon = FrHome.Icon
        NewAbb.idrec = 0
        NewAbb.Show()
    End Sub

End Class
