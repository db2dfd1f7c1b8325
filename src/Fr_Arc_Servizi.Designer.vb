Partial Class Fr_Arc_Servizi
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Pan_Left As System.Windows.Forms.Panel
    Friend WithEvents Btn_New As FxButton
    Friend WithEvents PBar As FxProgressBar
    Friend WithEvents Pan_Check As VelriTec.FxPanel
    Friend WithEvents L_Cognome As System.Windows.Forms.Label
    Friend WithEvents T_Nome As System.Windows.Forms.TextBox
    Friend WithEvents Btn_DelFind As FxButton
    Friend WithEvents Btn_Find As FxButton
    Friend WithEvents Col_Nome As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Sicurezza As System.Windows.Forms.ColumnHeader
    Friend WithEvents Menu_Mod As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Del As System.Windows.Forms.MenuItem
    Friend WithEvents Li_Servizi As System.Windows.Forms.ListView
    Friend WithEvents CMenu_Servizi As System.Windows.Forms.ContextMenu
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata utilizzando Progettazione Windows Form. 
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Arc_Servizi))
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.Pan_Left = New System.Windows.Forms.Panel
        Me.Btn_New = New FxButton(Me.components)
        Me.PBar = New FxProgressBar
        Me.Pan_Check = New FxPanel
        Me.L_Cognome = New System.Windows.Forms.Label
        Me.T_Nome = New System.Windows.Forms.TextBox
        Me.Btn_DelFind = New FxButton(Me.components)
        Me.Btn_Find = New FxButton(Me.components)
        Me.Li_Servizi = New System.Windows.Forms.ListView
        Me.Col_Nome = New System.Windows.Forms.ColumnHeader
        Me.Col_Sicurezza = New System.Windows.Forms.ColumnHeader
        Me.CMenu_Servizi = New System.Windows.Forms.ContextMenu
        Me.Menu_Mod = New System.Windows.Forms.MenuItem
        Me.Menu_Del = New System.Windows.Forms.MenuItem
        Me.Pan_Left.SuspendLayout()
        Me.Pan_Check.SuspendLayout()
        Me.SuspendLayout()
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Splitter1.Location = New System.Drawing.Point(200, 0)
        Me.Splitter1.MinSize = 200
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 266)
        Me.Splitter1.TabIndex = 110
        Me.Splitter1.TabStop = False
        '
        'Pan_Left
        '
        Me.Pan_Left.Controls.Add(Me.Btn_New)
        Me.Pan_Left.Controls.Add(Me.PBar)
        Me.Pan_Left.Controls.Add(Me.Pan_Check)
        Me.Pan_Left.Controls.Add(Me.Btn_DelFind)
        Me.Pan_Left.Controls.Add(Me.Btn_Find)
        Me.Pan_Left.Dock = System.Windows.Forms.DockStyle.Left
        Me.Pan_Left.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Left.Location = New System.Drawing.Point(0, 0)
        Me.Pan_Left.Name = "Pan_Left"
        Me.Pan_Left.Size = New System.Drawing.Size(200, 266)
        Me.Pan_Left.TabIndex = 109
        '
        'Btn_New
        '
        Me.Btn_New.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_New.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_New.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_New.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_New.ForeColor = System.Drawing.Color.Black
        Me.Btn_New.Image = CType(resources.GetObject("Btn_New.Image"), System.Drawing.Image)
        Me.Btn_New.Image_Disable = Nothing
        Me.Btn_New.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_New.Location = New System.Drawing.Point(10, 105)
        Me.Btn_New.Name = "Btn_New"
        Me.Btn_New.Size = New System.Drawing.Size(180, 20)
        Me.Btn_New.TabIndex = 44
        Me.Btn_New.Text = " Nuovo Servizio"
        '
        'PBar
        '
        Me.PBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.Pan_Check.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Check.Controls.Add(Me.L_Cognome)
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
        'L_Cognome
        '
        Me.L_Cognome.Location = New System.Drawing.Point(5, 25)
        Me.L_Cognome.Name = "L_Cognome"
        Me.L_Cognome.Size = New System.Drawing.Size(80, 21)
        Me.L_Cognome.TabIndex = 27
        Me.L_Cognome.Text = "Nome:"
        Me.L_Cognome.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Nome
        '
        Me.T_Nome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Nome.Location = New System.Drawing.Point(90, 25)
        Me.T_Nome.MaxLength = 50
        Me.T_Nome.Name = "T_Nome"
        Me.T_Nome.TabIndex = 11
        Me.T_Nome.Text = ""
        '
        'Btn_DelFind
        '
        Me.Btn_DelFind.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.Btn_Find.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        'Li_Servizi
        '
        Me.Li_Servizi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Li_Servizi.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Col_Nome, Me.Col_Sicurezza})
        Me.Li_Servizi.ContextMenu = Me.CMenu_Servizi
        Me.Li_Servizi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Li_Servizi.FullRowSelect = True
        Me.Li_Servizi.GridLines = True
        Me.Li_Servizi.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.Li_Servizi.Location = New System.Drawing.Point(203, 0)
        Me.Li_Servizi.MultiSelect = False
        Me.Li_Servizi.Name = "Li_Servizi"
        Me.Li_Servizi.Size = New System.Drawing.Size(534, 266)
        Me.Li_Servizi.TabIndex = 108
        Me.Li_Servizi.View = System.Windows.Forms.View.Details
        '
        'Col_Nome
        '
        Me.Col_Nome.Text = "Nome"
        Me.Col_Nome.Width = 120
        '
        'Col_Sicurezza
        '
        Me.Col_Sicurezza.Text = "Configurazione"
        Me.Col_Sicurezza.Width = 300
        '
        'CMenu_Servizi
        '
        Me.CMenu_Servizi.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_Mod, Me.Menu_Del})
        '
        'Menu_Mod
        '
        Me.Menu_Mod.Index = 0
        Me.Menu_Mod.Text = "Modifica Tariffa"
        '
        'Menu_Del
        '
        Me.Menu_Del.Index = 1
        Me.Menu_Del.Text = "Elimina Tariffa"
        '
        'Fr_Arc_Servizi
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(737, 266)
        Me.Controls.Add(Me.Li_Servizi)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Pan_Left)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Fr_Arc_Servizi"
        Me.Text = "Fr_Arc_Servizi"
        Me.Pan_Left.ResumeLayout(False)
        Me.Pan_Check.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
