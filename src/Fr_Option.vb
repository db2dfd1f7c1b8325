' Provides an options dialog in which a tree on the left picks which of eleven settings panels
' fills the area on the right. On load, the tree is built with Tag strings, and each panel object
' gets this form as FrOpz. Each panel is then added hidden to the form, and each object loads its
' current values. Selecting a node hides every panel and shows the one whose tag matches. Save
' runs the panels' checks in a fixed order and stops at the first failure. If all pass, it saves
' every panel, calls sw_opz.Salva with the home form, and copies selected db_option rows into
' db_option_bck.
Partial Public Class Fr_Option
    ''' <summary>
    ''' The caller must set this before the form is shown, because Closed and the OK button both
    ''' dereference it.
    ''' </summary>
    Public FrHome As Fr_Home

    ''' <summary>
    ''' Becomes True after any successful Save from OK or Apply and is never set back to False
    ''' within this form.
    ''' </summary>
    Public mody As Boolean = False 'se non modificati, all'OK non si esegue il Flash_To_Start del Fr_Home
    ''' <summary>
    ''' Each panel object is created with the form, so its Pan exists before Load_Panel adds it.
    ''' Tags srv_01 to srv_08 and cli_01 to cli_03 map one to one onto these fields.
    ''' </summary>
    Public OpzSrv01 As New Opz_Srv_01
    Public OpzSrv02 As New Opz_Srv_02
    Public OpzSrv03 As New Opz_Srv_03
    Public OpzSrv04 As New Opz_Srv_04
    Public OpzSrv05 As New Opz_Srv_05
    Public OpzSrv06 As New Opz_Srv_06
    Public OpzSrv07 As New Opz_Srv_07
    Public OpzSrv08 As New Opz_Srv_08
    Public OpzCli01 As New Opz_Cli_01
    Public OpzCli02 As New Opz_Cli_02
    Public OpzCli03 As New Opz_Cli_03


    ''' <summary>
    ''' Load_Panel gives each object its FrOpz reference and places its panel before carica_valori
    ''' calls Opzioni_Load on it. The wait cursor covers all three steps.
    ''' </summary>
    Private Sub Fr_Option_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        Load_Albero()
        Load_Panel()
        carica_valori()
        Me.Cursor = Cursors.Default
        Me.Text = "Opzioni"
    End Sub

    ''' <summary>
    ''' Drops the home form's reference to this dialog on every close, whether from OK, Annulla or
    ''' the window's own close box.
    ''' </summary>
    Private Sub Fr_Option_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FrHome.FrmOpz = Nothing
    End Sub


#Region "Load Panels"
    ''' <summary>
    ''' The Tag of each node is the key that Tree_Opz_AfterSelect matches, so a Tag changed here
    ''' must be changed in that Select Case too. The root nodes also carry tags, srv_00 and cli_00.
    ''' </summary>
    Private Sub Load_Albero()
        Dim Nodo_padre, Nodo_figlio As New TreeNode
        ' Clearing first keeps a repeated call from duplicating the nodes.
        Tree_Opz.Nodes.Clear()

        Nodo_padre = New TreeNode
        Nodo_padre.Text = "Server"
        Nodo_padre.Tag = "srv_00"
        Tree_Opz.Nodes.Add(Nodo_padre)

        Nodo_figlio = New TreeNode
        Nodo_figlio.Text = "Impostazioni Generali"
        Nodo_figlio.Tag = "srv_01"
        Nodo_padre.Nodes.Add(Nodo_figlio)
        ' Setting the variable to Nothing only drops the local reference; the node stays in the
        ' tree.
        Nodo_figlio = Nothing

        Nodo_figlio = New TreeNode
        Nodo_figlio.Text = "Backup Database"
        Nodo_figlio.Tag = "srv_02"
        Nodo_padre.Nodes.Add(Nodo_figlio)
        Nodo_figlio = Nothing

        Nodo_figlio = New TreeNode
        Nodo_figlio.Text = "Compatta e Ripristina Database"
        Nodo_figlio.Tag = "srv_03"
        Nodo_padre.Nodes.Add(Nodo_figlio)
        Nodo_figlio = Nothing

        Nodo_figlio = New TreeNode
        Nodo_figlio.Text = "Gestione Postazioni"
        Nodo_figlio.Tag = "srv_04"
        Nodo_padre.Nodes.Add(Nodo_figlio)
        Nodo_figlio = Nothing

        Nodo_figlio = New TreeNode
        Nodo_figlio.Text = "Report"
        Nodo_figlio.Tag = "srv_05"
        Nodo_padre.Nodes.Add(Nodo_figlio)
        Nodo_figlio = Nothing

        Nodo_figlio = New TreeNode
        Nodo_figlio.Text = "Impostazioni WIFI"
        Nodo_figlio.Tag = "srv_06"
        Nodo_padre.Nodes.Add(Nodo_figlio)
        Nodo_figlio = Nothing

        Nodo_figlio = New TreeNode
        Nodo_figlio.Text = "Impostazioni CNS CRS"
        Nodo_figlio.Tag = "srv_07"
        Nodo_padre.Nodes.Add(Nodo_figlio)
        Nodo_figlio = Nothing

        Nodo_figlio = New TreeNode
        Nodo_figlio.Text = "Filtri FlashStart"
        Nodo_figlio.Tag = "srv_08"
        Nodo_padre.Nodes.Add(Nodo_figlio)
        Nodo_figlio = Nothing

        Nodo_padre = Nothing

        ' The same variable is reused for the second root, whose children go under Clienti.
        Nodo_padre = New TreeNode
        Nodo_padre.Text = "Clienti"
        Nodo_padre.Tag = "cli_00"
        Tree_Opz.Nodes.Add(Nodo_padre)

        Nodo_figlio = New TreeNode
        Nodo_figlio.Text = "Campi Obbligatori"
        Nodo_figlio.Tag = "cli_01"
        Nodo_padre.Nodes.Add(Nodo_figlio)
        Nodo_figlio = Nothing

        Nodo_figlio = New TreeNode
        Nodo_figlio.Text = "Colonne Ricerca"
        Nodo_figlio.Tag = "cli_02"
        Nodo_padre.Nodes.Add(Nodo_figlio)
        Nodo_figlio = Nothing

        Nodo_figlio = New TreeNode
        Nodo_figlio.Text = "Testo Privacy"
        Nodo_figlio.Tag = "cli_03"
        Nodo_padre.Nodes.Add(Nodo_figlio)
        Nodo_figlio = Nothing

        Nodo_padre = Nothing

        ' Expanding all nodes shows every child without the user opening the roots.
        Tree_Opz.ExpandAll()
    End Sub

    Private Sub Load_Panel()

        OpzSrv01.FrOpz = Me
        OpzSrv02.FrOpz = Me
        OpzSrv03.FrOpz = Me
        OpzSrv04.FrOpz = Me
        OpzSrv05.FrOpz = Me
        OpzSrv06.FrOpz = Me
        OpzSrv07.FrOpz = Me
        OpzSrv08.FrOpz = Me
        OpzCli01.FrOpz = Me
        OpzCli02.FrOpz = Me
        OpzCli03.FrOpz = Me

        ' Panels start hidden, so the right side stays empty until a node is selected or Save
        ' reveals a failing panel.
        Load_Panel_Add(OpzSrv01.Pan)
        Load_Panel_Add(OpzSrv02.Pan)
        Load_Panel_Add(OpzSrv03.Pan)
        Load_Panel_Add(OpzSrv04.Pan)
        Load_Panel_Add(OpzSrv05.Pan)
        Load_Panel_Add(OpzSrv06.Pan)
        Load_Panel_Add(OpzSrv07.Pan)

        Load_Panel_Add(OpzSrv08.Pan)

        Load_Panel_Add(OpzCli01.Pan)
        Load_Panel_Add(OpzCli02.Pan)
        Load_Panel_Add(OpzCli03.Pan)

    End Sub


    ''' <summary>
    ''' Every panel gets the same location and size, 430 by 305 at point (240, 10). They overlap
    ''' exactly, so visibility alone decides which one is seen.
    ''' </summary>
    Private Sub Load_Panel_Add(ByVal pan As FxPanel)
        pan.Location = New Point(240, 10)
        pan.Size = New Size(430, 305)
        pan.Visible = False
        Me.Controls.Add(pan)
    End Sub

    ''' <summary>
    ''' Every panel must be listed here. One left out would stay visible underneath the next panel
    ''' shown.
    ''' </summary>
    Private Sub Nascondi_Tutto()
        OpzSrv01.Pan.Visible = False
        OpzSrv02.Pan.Visible = False
        OpzSrv03.Pan.Visible = False
        OpzSrv04.Pan.Visible = False
        OpzSrv05.Pan.Visible = False
        OpzSrv06.Pan.Visible = False
        OpzSrv07.Pan.Visible = False
        OpzSrv08.Pan.Visible = False

        OpzCli01.Pan.Visible = False
        OpzCli02.Pan.Visible = False
        OpzCli03.Pan.Visible = False
    End Sub

    ''' <summary>
    ''' The Tag is an Object compared against strings. Selecting the Server root (srv_00) shows the
    ''' same panel as Impostazioni Generali. The Clienti root (cli_00) matches no case, so after
    ''' Nascondi_Tutto the area is left empty.
    ''' </summary>
    Private Sub Tree_Opz_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree_Opz.AfterSelect
        Nascondi_Tutto()
        Select Case Tree_Opz.SelectedNode.Tag
            Case "srv_00"
                OpzSrv01.Pan.Visible = True
            Case "srv_01"
                OpzSrv01.Pan.Visible = True
            Case "srv_02"
                OpzSrv02.Pan.Visible = True
            Case "srv_03"
                OpzSrv03.Pan.Visible = True
            Case "srv_04"
                OpzSrv04.Pan.Visible = True
            Case "srv_05"
                OpzSrv05.Pan.Visible = True
            Case "srv_06"
                OpzSrv06.Pan.Visible = True
            Case "srv_07"
                OpzSrv07.Pan.Visible = True
            Case "srv_08"
                OpzSrv08.Pan.Visible = True

            Case "cli_01"
                OpzCli01.Pan.Visible = True
            Case "cli_02"
                OpzCli02.Pan.Visible = True
            Case "cli_03"
                OpzCli03.Pan.Visible = True
        End Select
    End Sub
#End Region

#Region "Carica Opzioni "
    ''' <summary>
    ''' Each panel object fills its own controls from stored values; this runs once, during Load.
    ''' </summary>
    Private Sub carica_valori()
        OpzSrv01.Opzioni_Load()
        OpzSrv02.Opzioni_Load()
        OpzSrv03.Opzioni_Load()
        OpzSrv04.Opzioni_Load()
        OpzSrv05.Opzioni_Load()
        OpzSrv06.Opzioni_Load()
        OpzSrv07.Opzioni_Load()
        OpzSrv08.Opzioni_Load()

        OpzCli01.Opzioni_Load()
        OpzCli02.Opzioni_Load()
        OpzCli03.Opzioni_Load()
    End Sub

#End Region

#Region "Bottoni"
    ''' <summary>
    ''' Only after a successful Save does OK ask the home form to reload through load_flash_start
    ''' and then close. On failure the dialog stays open on the failing panel.
    ''' </summary>
    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        If Save() = True Then
            mody = True
            FrHome.load_flash_start()
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Apply saves and keeps the dialog open, without calling load_flash_start.
    ''' </summary>
    Private Sub Btn_Applica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Applica.Click
        If Save() = True Then mody = True
    End Sub
    ''' <summary>
    ''' Cancelling closes without saving, but anything already written by Apply stays stored.
    ''' </summary>
    Private Sub Btn_Annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Annulla.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks run in this order: Srv01 to Srv05, Srv08, Cli01 to Cli03, then Srv06. The first check
    ''' returning False hides all panels, shows that panel and returns False before any Opzioni_Save
    ''' runs. So a failing check leaves stored options untouched. For example, if Cli02 fails, the
    ''' server checks have passed but nothing is saved and the Colonne Ricerca panel is shown.
    ''' </summary>
    Private Function Save() As Boolean
        If OpzSrv01.Opzioni_Check() = False Then ' OPZIONI GENERALI
            Nascondi_Tutto()
            OpzSrv01.Pan.Visible = True
            Return False
        End If

        If OpzSrv02.Opzioni_Check() = False Then ' BACKUP
            Nascondi_Tutto()
            OpzSrv02.Pan.Visible = True
            Return False
        End If

        If OpzSrv03.Opzioni_Check() = False Then
            Nascondi_Tutto()
            OpzSrv03.Pan.Visible = True
            Return False
        End If

        If OpzSrv04.Opzioni_Check() = False Then
            Nascondi_Tutto()
            OpzSrv04.Pan.Visible = True
            Return False
        End If

        If OpzSrv05.Opzioni_Check() = False Then
            Nascondi_Tutto()
            OpzSrv05.Pan.Visible = True
            Return False
        End If

        If OpzSrv08.Opzioni_Check() = False Then
            Nascondi_Tutto()
            OpzSrv08.Pan.Visible = True
            Return False
        End If

        If OpzCli01.Opzioni_Check() = False Then
            Nascondi_Tutto()
            OpzCli01.Pan.Visible = True
            Return False
        End If

        If OpzCli02.Opzioni_Check() = False Then
            Nascondi_Tutto()
            OpzCli02.Pan.Visible = True
            Return False
        End If

        If OpzCli03.Opzioni_Check() = False Then
            Nascondi_Tutto()
            OpzCli03.Pan.Visible = True
            Return False
        End If

        ' Srv06 is checked last and is the only check here that also raises a critical message
        ' box, naming the HotSpot server configuration or credentials.
        If OpzSrv06.Opzioni_Check() = False Then
            Nascondi_Tutto()
            OpzSrv06.Pan.Visible = True
            MsgBox("Errore - Server HotSpot non configurato o credenziali errate, impossibile continuare", MsgBoxStyle.Critical)
            Return False
        End If

        ' Saves run only after every check above has passed.
        OpzSrv01.Opzioni_Save()
        OpzSrv02.Opzioni_Save()
        OpzSrv04.Opzioni_Save()
        OpzSrv05.Opzioni_Save()
        OpzSrv06.Opzioni_Save()
        OpzSrv07.Opzioni_Save()
        OpzSrv08.Opzioni_Save()

        OpzCli01.Opzioni_Save()
        OpzCli02.Opzioni_Save()
        OpzCli03.Opzioni_Save()

        sw_opz.Salva(FrHome)

        ' save_toFile runs last, so the db_option rows it reads are those present after the
        ' Opzioni_Save calls and sw_opz.Salva.
        save_toFile()

        Return True
    End Function

    ''' <summary>
    ''' Opens its own db_landelia connection and finds the id of the db_option_bck row. It creates
    ''' that row when id_option returns -1. For fourteen option titles, it then reads the db_option
    ''' Valore and writes it to the db_option_bck column of the same name. Adding an option here
    ''' therefore needs a matching column in that table.
    ''' </summary>
    Public Function save_toFile()
        Dim ar As New ArrayList
        Dim db As db_landelia
        Dim id_opt As Integer
        Dim conn As OleDb.OleDbConnection
        Dim db_opt As New db_option

        db = New db_landelia
        db.connessione_Apri()

        db.sql = "SELECT id FROM db_option_bck"
        ' Only a positive id leads to the updates below. A -1 causes an insert followed by a
        ' second read of the id.
        id_opt = db.id_option()

        If id_opt = -2 Then
        End If
        If id_opt = -1 Then
            ' The empty clienti_pry only serves to create the row; the clienti_pry update below
            ' overwrites it.
            db.sql = "INSERT INTO db_option_bck (clienti_pry) VALUES ('')"
            If db.esegui_query_ADD_MOD_DEL() Then
                db.sql = "SELECT id FROM db_option_bck"
                id_opt = db.id_option()
            End If
        End If

        ' If no positive id was obtained, nothing is copied and the connection is just closed.
        If id_opt > 0 Then
            ' Each db_option is built from a WHERE clause on titolo through the home form's
            ' Db_Conn, not through the db connection used for the updates.
            db_opt = New db_option(Me.FrHome.var.Db_Conn, "WHERE titolo = 'postazioni_sblocco'", Nothing)
            ' Doubling single quotes keeps a value such as L'Aquila, written as L''Aquila, from
            ' ending the SQL string literal early. Each value below gets the same treatment.
            db_opt.Valore = Replace(db_opt.Valore, "'", "''")
            ' The id is concatenated as a number, so the statement updates only the row found or
            ' created above.
            db.sql = "UPDATE db_option_bck SET postazioni_sblocco='" & db_opt.Valore & "' WHERE id=" & id_opt & ";"
            db.esegui_query_ADD_MOD_DEL()

            db_opt = New db_option(Me.FrHome.var.Db_Conn, "WHERE titolo = 'backup_locale'", Nothing)
            db_opt.Valore = Replace(db_opt.Valore, "'", "''")
            db.sql = "UPDATE db_option_bck SET backup_locale='" & db_opt.Valore & "' WHERE id=" & id_opt & ";"
            db.esegui_query_ADD_MOD_DEL()

            db_opt = New db_option(Me.FrHome.var.Db_Conn, "WHERE titolo = 'backup_email'", Nothing)
            db_opt.Valore = Replace(db_opt.Valore, "'", "''")
            db.sql = "UPDATE db_option_bck SET backup_email='" & db_opt.Valore & "' WHERE id=" & id_opt & ";"
            db.esegui_query_ADD_MOD_DEL()

            db_opt = New db_option(Me.FrHome.var.Db_Conn, "WHERE titolo = 'clienti_pry'", Nothing)
            db_opt.Valore = Replace(db_opt.Valore, "'", "''")
            db.sql = "UPDATE db_option_bck SET clienti_pry='" & db_opt.Valore & "' WHERE id=" & id_opt & ";"
            db.esegui_query_ADD_MOD_DEL()

            db_opt = New db_option(Me.FrHome.var.Db_Conn, "WHERE titolo = 'clienti_pry_eng'", Nothing)
            db_opt.Valore = Replace(db_opt.Valore, "'", "''")
            db.sql = "UPDATE db_option_bck SET clienti_pry_eng='" & db_opt.Valore & "' WHERE id=" & id_opt & ";"
            db.esegui_query_ADD_MOD_DEL()

            db_opt = New db_option(Me.FrHome.var.Db_Conn, "WHERE titolo = 'clienti_pry_ger'", Nothing)
            db_opt.Valore = Replace(db_opt.Valore, "'", "''")
            db.sql = "UPDATE db_option_bck SET clienti_pry_ger='" & db_opt.Valore & "' WHERE id=" & id_opt & ";"
            db.esegui_query_ADD_MOD_DEL()

            db_opt = New db_option(Me.FrHome.var.Db_Conn, "WHERE titolo = 'clienti_prytit'", Nothing)
            db_opt.Valore = Replace(db_opt.Valore, "'", "''")
            db.sql = "UPDATE db_option_bck SET clienti_prytit='" & db_opt.Valore & "' WHERE id=" & id_opt & ";"
            db.esegui_query_ADD_MOD_DEL()

            db_opt = New db_option(Me.FrHome.var.Db_Conn, "WHERE titolo = 'clienti_prytit_eng'", Nothing)
            db_opt.Valore = Replace(db_opt.Valore, "'", "''")
            db.sql = "UPDATE db_option_bck SET clienti_prytit_eng='" & db_opt.Valore & "' WHERE id=" & id_opt & ";"
            db.esegui_query_ADD_MOD_DEL()

            db_opt = New db_option(Me.FrHome.var.Db_Conn, "WHERE titolo = 'clienti_prytit_ger'", Nothing)
            db_opt.Valore = Replace(db_opt.Valore, "'", "''")
            db.sql = "UPDATE db_option_bck SET clienti_prytit_ger='" & db_opt.Valore & "' WHERE id=" & id_opt & ";"
            db.esegui_query_ADD_MOD_DEL()

            db_opt = New db_option(Me.FrHome.var.Db_Conn, "WHERE titolo = 'printer'", Nothing)
            db_opt.Valore = Replace(db_opt.Valore, "'", "''")
            db.sql = "UPDATE db_option_bck SET printer='" & db_opt.Valore & "' WHERE id=" & id_opt & ";"
            db.esegui_query_ADD_MOD_DEL()

            db_opt = New db_option(Me.FrHome.var.Db_Conn, "WHERE titolo = 'scanner'", Nothing)
            db_opt.Valore = Replace(db_opt.Valore, "'", "''")
            db.sql = "UPDATE db_option_bck SET scanner='" & db_opt.Valore & "' WHERE id=" & id_opt & ";"
            db.esegui_query_ADD_MOD_DEL()

            db_opt = New db_option(Me.FrHome.var.Db_Conn, "WHERE titolo = 'smartcard'", Nothing)
            db_opt.Valore = Replace(db_opt.Valore, "'", "''")
            db.sql = "UPDATE db_option_bck SET smartcard='" & db_opt.Valore & "' WHERE id=" & id_opt & ";"
            db.esegui_query_ADD_MOD_DEL()

            db_opt = New db_option(Me.FrHome.var.Db_Conn, "WHERE titolo = 'clienti_obb'", Nothing)
            db_opt.Valore = Replace(db_opt.Valore, "'", "''")
            db.sql = "UPDATE db_option_bck SET clienti_obb='" & db_opt.Valore & "' WHERE id=" & id_opt & ";"
            db.esegui_query_ADD_MOD_DEL()

            db_opt = New db_option(Me.FrHome.var.Db_Conn, "WHERE titolo = 'clienti_col'", Nothing)
            db_opt.Valore = Replace(db_opt.Valore, "'", "''")
            db.sql = "UPDATE db_option_bck SET clienti_col='" & db_opt.Valore & "' WHERE id=" & id_opt & ";"
            db.esegui_query_ADD_MOD_DEL()

        End If

        ' Reached whether or not any update ran, so the connection opened at the start is always
        ' closed here.
        db.connessione_Chiudi()

    End Function
#End Region

End Class
