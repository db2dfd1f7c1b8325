Partial Class Fr_Arc_User
    Inherits System.Windows.Forms.Form

#Region " Codice generato da Progettazione Windows Form "

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    Friend WithEvents CMenu_Clienti As System.Windows.Forms.ContextMenu
    Friend WithEvents Menu_Mod As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Del As System.Windows.Forms.MenuItem
    Friend WithEvents Pan_Left As System.Windows.Forms.Panel
    Friend WithEvents PBar As FxProgressBar
    Friend WithEvents Pan_Check As FxPanel
    Friend WithEvents L_Nome As System.Windows.Forms.Label
    Friend WithEvents T_Nome As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Find As FxButton
    Friend WithEvents Btn_DelFind As FxButton
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Li_User As System.Windows.Forms.ListView
    Friend WithEvents Col_Nome As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Autorizzazioni As System.Windows.Forms.ColumnHeader
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Arc_User))
        Me.CMenu_Clienti = New System.Windows.Forms.ContextMenu()
        Me.Menu_Mod = New System.Windows.Forms.MenuItem()
        Me.Menu_Del = New System.Windows.Forms.MenuItem()
        Me.Pan_Left = New System.Windows.Forms.Panel()
        Me.PBar = New FxProgressBar()
        Me.Pan_Check = New FxPanel()
        Me.L_Nome = New System.Windows.Forms.Label()
        Me.T_Nome = New System.Windows.Forms.TextBox()
        Me.Btn_DelFind = New FxButton(Me.components)
        Me.Btn_Find = New FxButton(Me.components)
        Me.Li_User = New System.Windows.Forms.ListView()
        Me.Col_Nome = New System.Windows.Forms.ColumnHeader()
        Me.Col_Autorizzazioni = New System.Windows.Forms.ColumnHeader()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Pan_Left.SuspendLayout()
        Me.Pan_Check.SuspendLayout()
        Me.SuspendLayout()
        '
        'CMenu_Clienti
        '
        Me.CMenu_Clienti.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_Mod, Me.Menu_Del})
        '
        'Menu_Mod
        '
        Me.Menu_Mod.Index = 0
        Me.Menu_Mod.Text = "Modifica Utente Server"
        '
        'Menu_Del
        '
        Me.Menu_Del.Index = 1
        Me.Menu_Del.Text = "Elimina Utente Server"
        '
        'Pan_Left
        '
        Me.Pan_Left.Controls.Add(Me.PBar)
        Me.Pan_Left.Controls.Add(Me.Pan_Check)
        Me.Pan_Left.Controls.Add(Me.Btn_DelFind)
        Me.Pan_Left.Controls.Add(Me.Btn_Find)
        Me.Pan_Left.Dock = System.Windows.Forms.DockStyle.Left
        Me.Pan_Left.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Left.Location = New System.Drawing.Point(0, 0)
        Me.Pan_Left.Name = "Pan_Left"
        Me.Pan_Left.Size = New System.Drawing.Size(200, 218)
        Me.Pan_Left.TabIndex = 103
        '
        'PBar
        '
        Me.PBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PBar.BorderShadow = FxProgressBar.ShadowEnum.No
        Me.PBar.Location = New System.Drawing.Point(10, 85)
        Me.PBar.Name = "PBar"
        Me.PBar.Size = New System.Drawing.Size(180, 13)
        Me.PBar.TabIndex = 23
        Me.PBar.Text = "ProgressBar1"
        '
        'Pan_Check
        '
        Me.Pan_Check.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Check.BorderSize = 1
        Me.Pan_Check.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Check.Controls.Add(Me.L_Nome)
        Me.Pan_Check.Controls.Add(Me.T_Nome)
        Me.Pan_Check.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_Check.Location = New System.Drawing.Point(0, 0)
        Me.Pan_Check.Name = "Pan_Check"
        Me.Pan_Check.Size = New System.Drawing.Size(200, 55)
        Me.Pan_Check.TabIndex = 10
        Me.Pan_Check.Titolo = "Filtro Ricerca"
        Me.Pan_Check.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Check.Titolo_Height = "20"
        Me.Pan_Check.Titolo_Shadow = True
        '
        'L_Nome
        '
        Me.L_Nome.Location = New System.Drawing.Point(5, 25)
        Me.L_Nome.Name = "L_Nome"
        Me.L_Nome.Size = New System.Drawing.Size(80, 21)
        Me.L_Nome.TabIndex = 30
        Me.L_Nome.Text = "Nome:"
        Me.L_Nome.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Nome
        '
        Me.T_Nome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Nome.Location = New System.Drawing.Point(90, 25)
        Me.T_Nome.MaxLength = 50
        Me.T_Nome.Name = "T_Nome"
        Me.T_Nome.TabIndex = 11
        Me.T_Nome.Text = ""
        '
        'Btn_DelFind
        '
        Me.Btn_DelFind.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_DelFind.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_DelFind.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_DelFind.Image = CType(resources.GetObject("Btn_DelFind.Image"), System.Drawing.Image)
        Me.Btn_DelFind.Image_BackColor = System.Drawing.Color.Maroon
        Me.Btn_DelFind.Image_Disable = Nothing
        Me.Btn_DelFind.Image_OverColor = System.Drawing.Color.Red
        Me.Btn_DelFind.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_DelFind.Location = New System.Drawing.Point(10, 60)
        Me.Btn_DelFind.Name = "Btn_DelFind"
        Me.Btn_DelFind.Size = New System.Drawing.Size(180, 20)
        Me.Btn_DelFind.TabIndex = 22
        Me.Btn_DelFind.Text = "Annulla Ricerca"
        Me.Btn_DelFind.Visible = False
        '
        'Btn_Find
        '
        Me.Btn_Find.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Find.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Find.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Find.Image = CType(resources.GetObject("Btn_Find.Image"), System.Drawing.Image)
        Me.Btn_Find.Image_Disable = Nothing
        Me.Btn_Find.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Find.Location = New System.Drawing.Point(10, 60)
        Me.Btn_Find.Name = "Btn_Find"
        Me.Btn_Find.Size = New System.Drawing.Size(180, 20)
        Me.Btn_Find.TabIndex = 21
        Me.Btn_Find.Text = "Avvia Ricerca"
        '
        'Li_User
        '
        Me.Li_User.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Li_User.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Col_Nome, Me.Col_Autorizzazioni})
        Me.Li_User.ContextMenu = Me.CMenu_Clienti
        Me.Li_User.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Li_User.FullRowSelect = True
        Me.Li_User.GridLines = True
        Me.Li_User.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.Li_User.Location = New System.Drawing.Point(203, 0)
        Me.Li_User.MultiSelect = False
        Me.Li_User.Name = "Li_User"
        Me.Li_User.Size = New System.Drawing.Size(391, 218)
        Me.Li_User.TabIndex = 30
        Me.Li_User.View = System.Windows.Forms.View.Details
        '
        'Col_Nome
        '
        Me.Col_Nome.Text = "Nome Utente"
        Me.Col_Nome.Width = 120
        '
        'Col_Autorizzazioni
        '
        Me.Col_Autorizzazioni.Text = "Autorizzazioni"
        Me.Col_Autorizzazioni.Width = 240
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Splitter1.Location = New System.Drawing.Point(200, 0)
        Me.Splitter1.MinSize = 200
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 218)
        Me.Splitter1.TabIndex = 104
        Me.Splitter1.TabStop = False
        '
        'Fr_Arc_User
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(594, 218)
        Me.Controls.Add(Me.Li_User)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Pan_Left)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Arc_User"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Archivio Utenti Server"
        Me.Pan_Left.ResumeLayout(False)
        Me.Pan_Check.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
