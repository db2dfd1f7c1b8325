''' <summary>
''' Shows the records of the db_servizi table in a list, filtered by name, and opens Fr_Rec_Servizi
''' to edit or create them. On load it restores the window and column layout from the FrHome.var
''' arrays, and on closing it writes that layout back. A search starts on a worker thread that at
''' once hands Find back to the UI thread through Invoke, so the query and the list filling run on
''' the UI thread. Btn_Find and Btn_DelFind swap visibility while a search is pending. Deleting a
''' service first removes its «id» marker from every tariff that lists it, then deletes the row, all
''' over one shared connection.
''' </summary>
Public Class Fr_Arc_Servizi
    Inherits System.Windows.Forms.Form

#Region " Variabili "
    ''' <summary>
    ''' Must be set before the form loads, because Load and Closing read its settings and
    ''' references.
    ''' </summary>
    Public FrHome As Fr_Home
    ''' <summary>
    ''' Picks the title in load_Lingua: 1 and 3 set a title, and any other value keeps the designer
    ''' title.
    ''' </summary>
    Public tipo As Integer = 0
    Public ThreadFind As Threading.Thread
#End Region

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region " Form Stardard "
    ''' <summary>
    ''' Layout and columns are restored before the search starts. Invoke waits for the UI thread,
    ''' which is busy in Load, so the cursor is reset before the list is filled.
    ''' </summary>
    Private Sub Fr_Arc_Servizi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        load_Style()
        load_Colonne()
        load_Lingua()
        load_Liste()

        Rec_Find()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Saves the layout, then clears the home form's reference to this instance.
    ''' </summary>
    Private Sub Fr_Arc_Tariffe_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        close_Save()
        FrHome.FrmArcSer = Nothing
    End Sub

    ''' <summary>
    ''' Slots 0 to 4 hold left, top, width, height and left panel width. A stored value of zero or
    ''' less keeps the designer value, so ser_frm(2) = 0 leaves the width unchanged.
    ''' </summary>
    Private Sub load_Style()
        ' -------------------------------------------
        ' --- Style Form   --------------------------
        ' -------------------------------------------
        If FrHome.var.ser_frm(0) > 0 Then Me.Left = FrHome.var.ser_frm(0)
        If FrHome.var.ser_frm(1) > 0 Then Me.Top = FrHome.var.ser_frm(1)
        If FrHome.var.ser_frm(2) > 0 Then Me.Width = FrHome.var.ser_frm(2)
        If FrHome.var.ser_frm(3) > 0 Then Me.Height = FrHome.var.ser_frm(3)
        If FrHome.var.ser_frm(4) > 0 Then Pan_Left.Width = FrHome.var.ser_frm(4)

        Li_Servizi.SmallImageList = FrHome.Img_OnOff

    End Sub

    Private Sub load_Lingua()

        Select Case tipo
            Case 1 : Me.Text = "Archivio Tariffe"
            Case 3 : Me.Text = "Archivio Tariffe Abbonamento"
        End Select

    End Sub

    ''' <summary>
    ''' ser_col is indexed by column position, so it needs at least as many entries as the list has
    ''' columns.
    ''' </summary>
    Private Sub load_Colonne()
        Dim y As Integer
        With Li_Servizi
            For y = 0 To .Columns.Count - 1
                If FrHome.var.ser_col(y) > 0 Then .Columns(y).Width = FrHome.var.ser_col(y)
            Next
        End With
    End Sub

    Private Sub load_Liste()

    End Sub

    ''' <summary>
    ''' Stops any pending search before saving. Column widths are saved only when positive, while
    ''' the form values are saved as they are.
    ''' </summary>
    Private Sub close_Save()

        If Not IsNothing(ThreadFind) Then ThreadFind.Abort() : ThreadFind = Nothing

        Dim y As Integer
        For y = 0 To Li_Servizi.Columns.Count - 1
            If Li_Servizi.Columns(y).Width > 0 Then
                FrHome.var.ser_col(y) = Li_Servizi.Columns(y).Width
            End If
        Next

        FrHome.var.ser_frm(0) = Me.Left
        FrHome.var.ser_frm(1) = Me.Top
        FrHome.var.ser_frm(2) = Me.Width
        FrHome.var.ser_frm(3) = Me.Height
        FrHome.var.ser_frm(4) = Pan_Left.Width
    End Sub

#End Region

#Region " Ricerca Database "
    Private Sub Btn_Find_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Find.Click
        Rec_Find()
    End Sub
    Private Sub T_xxx_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T_Nome.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter : Rec_Find()
        End Select
    End Sub
    ''' <summary>
    ''' Aborts any running search before starting a new one, so only one search is pending at a
    ''' time.
    ''' </summary>
    Sub Rec_Find()
        Btn_Find.Visible = False
        Btn_DelFind.Visible = True

        If Not IsNothing(ThreadFind) Then ThreadFind.Abort()
        ThreadFind = New Threading.Thread(AddressOf Find)
        ThreadFind.Start()

    End Sub
    Private Sub Btn_DelFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_DelFind.Click
        ThreadFind.Abort()
        ThreadFind = Nothing
        Btn_Find.Visible = True
        Btn_DelFind.Visible = False
    End Sub

    ''' <summary>
    ''' On the worker thread InvokeRequired is true, so the call re-runs itself on the UI thread and
    ''' the worker returns. The second call does the work and restores the buttons.
    ''' </summary>
    Sub Find()
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf Find))
            Exit Sub
        End If
        Find_Servizi()
        Btn_Find.Visible = True
        Btn_DelFind.Visible = False
    End Sub

    ''' <summary>
    ''' Typing O'Neil gives WHERE nome LIKE '%O''Neil%' because quotes are doubled. An empty box
    ''' gives every row, sorted by nome.
    ''' </summary>
    Private Sub Find_Servizi()
        Dim mydbs As New db_anagrafiche()

        Li_Servizi.Items.Clear()

        Dim cond As New Text.StringBuilder("", 100)

        If Me.T_Nome.Text.Trim > "" Then
            cond.Append(" WHERE nome LIKE '%" & Replace(Me.T_Nome.Text.Trim, "'", "''") & "%'")
        End If

        Dim Dbc_Ds As New DataSet()
        sub_db.Ricerca(FrHome.var.Db_Conn, Dbc_Ds, "SELECT * FROM db_servizi " & cond.ToString & " ORDER BY nome", Nothing)

        PBar.Minimum = 0
        ' The maximum equals the row count, and Value = i + 1 reaches it on the last row. Zero
        ' rows leaves the bar at 0.
        PBar.Maximum = Dbc_Ds.Tables(0).Rows.Count
        PBar.Value = 0

        Dim i As Integer
        For i = 0 To Dbc_Ds.Tables(0).Rows.Count - 1
            Dim lstItem As New ListViewItem

            ' Tag carries the record id that the menus and the editor use, and onoff picks the
            ' image from Img_OnOff.
            lstItem.Tag = Dbc_Ds.Tables(0).Rows(i).Item("id")
            lstItem.ImageIndex = Dbc_Ds.Tables(0).Rows(i).Item("onoff")

            lstItem.Text = Dbc_Ds.Tables(0).Rows(i).Item("nome")
            Li_Servizi.Items.Add(lstItem)

            PBar.Value = i + 1

        Next

    End Sub
#End Region

#Region " ContextMenu "
    ''' <summary>
    ''' The record with id 1 can be edited but not deleted. Menu_Del_Click checks this again with
    ''' Tag &gt; 1.
    ''' </summary>
    Private Sub CMenu_Servizi_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMenu_Servizi.Popup
        If Li_Servizi.SelectedItems.Count > 0 Then
            If Li_Servizi.SelectedItems.Item(0).Tag = 1 Then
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

    Private Sub Menu_Mod_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Mod.Click
        If Li_Servizi.SelectedItems.Count > 0 Then

            Dim frm As New Fr_Rec_Servizi

            frm.FrHome = Me.FrHome
            frm.FrArc = Me
            frm.Icon = Me.Icon

            ' The editor loads the record by idrec and gets a reference back to this form through
            ' FrArc.
            frm.idrec = Li_Servizi.SelectedItems.Item(0).Tag
            frm.Show()
            frm = Nothing

        End If
    End Sub
    Private Sub Menu_Del_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Del.Click
        If Li_Servizi.SelectedItems.Count > 0 Then

            If Li_Servizi.SelectedItems.Item(0).Tag > 1 Then
                If MessageBox.Show("Siete sicuri di voler eliminare questo servizio?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then

                    Dim Conn As Data.OleDb.OleDbConnection
                    Conn = Funz_Db.Apri_Connessione(FrHome.var.Db_Conn)

                    Dim mydsT As New DataSet()
                    ' Tariffs list their services as «id» markers in Servizi, so id 7 matches
                    ' every tariff whose text contains «7».
                    sub_db.Ricerca(FrHome.var.Db_Conn, mydsT, "SELECT * FROM db_tariffe WHERE servizi LIKE '%«" & Replace(Li_Servizi.SelectedItems.Item(0).Tag, "'", "''") & "»%'", Conn)

                    Dim n As Integer
                    For n = 0 To mydsT.Tables(0).Rows.Count - 1
                        Dim mydbt As New db_tariffe(FrHome.var.Db_Conn, DirectCast(mydsT.Tables(0).Rows(n).Item("id"), Integer), Conn)

                        ' A count of -1 removes every occurrence, so "«3»«7»«9»" becomes "«3»«9»",
                        ' which Rec_Mod saves on the shared connection.
                        mydbt.Servizi = Replace(mydbt.Servizi, "«" & Li_Servizi.SelectedItems.Item(0).Tag & "»", "", 1, -1, CompareMethod.Text)
                        mydbt.Rec_Mod(FrHome.var.Db_Conn, Conn)

                    Next

                    ' The service row is deleted only after every tariff reference to it is
                    ' removed.
                    sub_db.Rec_Delete(FrHome.var.Db_Conn, "db_servizi", Li_Servizi.SelectedItems.Item(0).Tag, Conn)
                    If Not IsNothing(Conn) Then
                        Conn.Close()

                    End If
                End If
            End If
            ' The list is refreshed even when the user answered No or the id is 1.
            Rec_Find()
        End If

    End Sub

#End Region

#Region " Lista Tariffe "
    Private Sub Li_Sicurezza_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Li_Servizi.DoubleClick
        If Li_Servizi.SelectedItems.Count > 0 Then
            Dim frm As New Fr_Rec_Servizi

            frm.FrHome = Me.FrHome
            frm.FrArc = Me
            frm.Icon = Me.Icon

            frm.idrec = Li_Servizi.SelectedItems.Item(0).Tag
            frm.Show()
            frm = Nothing

        End If
    End Sub
#End Region

#Region " Cerca Tariffe "
    ''' <summary>
    ''' idrec = 0 opens the editor on a new record. FrArc is not set here, unlike when editing.
    ''' </summary>
    Private Sub Btn_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_New.Click
        Dim frm As New Fr_Rec_Servizi

        frm.FrHome = Me.FrHome
        frm.Icon = Me.FrHome.Icon
        frm.idrec = 0

        frm.Show()
    End Sub
#End Region


End Class
