Partial Class Fr_Arc_Clienti
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Pan_Check As FxPanel
    Friend WithEvents Pan_Left As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents L_Citta As System.Windows.Forms.Label
    Friend WithEvents T_Citta As System.Windows.Forms.TextBox
    Friend WithEvents L_Nome As System.Windows.Forms.Label
    Friend WithEvents L_Cognome As System.Windows.Forms.Label
    Friend WithEvents T_Nome As System.Windows.Forms.TextBox
    Friend WithEvents T_Cognome As System.Windows.Forms.TextBox
    Friend WithEvents L_Sicurezza As System.Windows.Forms.Label
    Friend WithEvents L_Tariffa As System.Windows.Forms.Label
    Friend WithEvents L_Abbonamenti As System.Windows.Forms.Label
    Friend WithEvents T_Credito2 As System.Windows.Forms.TextBox
    Friend WithEvents L_CreditoDa As System.Windows.Forms.Label
    Friend WithEvents L_CreditoA As System.Windows.Forms.Label
    Friend WithEvents T_Credito1 As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Find As FxButton
    Friend WithEvents PBar As FxProgressBar
    Friend WithEvents Co_Sicurezza As System.Windows.Forms.ComboBox
    Friend WithEvents Co_Tariffe As System.Windows.Forms.ComboBox
    Friend WithEvents Co_Abbonamenti As System.Windows.Forms.ComboBox
    Friend WithEvents Li_Clienti As System.Windows.Forms.ListView
    Friend WithEvents CMenu_Clienti As System.Windows.Forms.ContextMenu
    Friend WithEvents Menu_Mod As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Del As System.Windows.Forms.MenuItem
    Friend WithEvents Btn_DelFind As FxButton
    Friend WithEvents Btn_New_Cliente As FxButton
    Friend WithEvents Menu_Sch As System.Windows.Forms.MenuItem
    Friend WithEvents Btn_Esporta As FxButton
    Friend WithEvents Save_Esporta As System.Windows.Forms.SaveFileDialog
    Friend WithEvents L_UserId As System.Windows.Forms.Label
    Friend WithEvents T_Uid As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Arc_Clienti))
        Me.Pan_Check = New FxPanel()
        Me.L_UserId = New System.Windows.Forms.Label()
        Me.T_Uid = New System.Windows.Forms.TextBox()
        Me.T_Credito2 = New System.Windows.Forms.TextBox()
        Me.L_CreditoDa = New System.Windows.Forms.Label()
        Me.L_CreditoA = New System.Windows.Forms.Label()
        Me.T_Credito1 = New System.Windows.Forms.TextBox()
        Me.Co_Sicurezza = New System.Windows.Forms.ComboBox()
        Me.Co_Tariffe = New System.Windows.Forms.ComboBox()
        Me.L_Sicurezza = New System.Windows.Forms.Label()
        Me.L_Tariffa = New System.Windows.Forms.Label()
        Me.Co_Abbonamenti = New System.Windows.Forms.ComboBox()
        Me.L_Abbonamenti = New System.Windows.Forms.Label()
        Me.L_Citta = New System.Windows.Forms.Label()
        Me.T_Citta = New System.Windows.Forms.TextBox()
        Me.L_Nome = New System.Windows.Forms.Label()
        Me.L_Cognome = New System.Windows.Forms.Label()
        Me.T_Nome = New System.Windows.Forms.TextBox()
        Me.T_Cognome = New System.Windows.Forms.TextBox()
        Me.Pan_Left = New System.Windows.Forms.Panel()
        Me.Btn_Esporta = New FxButton(Me.components)
        Me.Btn_New_Cliente = New FxButton(Me.components)
        Me.PBar = New FxProgressBar()
        Me.Btn_Find = New FxButton(Me.components)
        Me.Btn_DelFind = New FxButton(Me.components)
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Li_Clienti = New System.Windows.Forms.ListView()
        Me.CMenu_Clienti = New System.Windows.Forms.ContextMenu()
        Me.Menu_Sch = New System.Windows.Forms.MenuItem()
        Me.Menu_Mod = New System.Windows.Forms.MenuItem()
        Me.Menu_Del = New System.Windows.Forms.MenuItem()
        Me.Save_Esporta = New System.Windows.Forms.SaveFileDialog()
        Me.Pan_Check.SuspendLayout()
        Me.Pan_Left.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pan_Check
        '
        Me.Pan_Check.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Check.BorderSize = 1
        Me.Pan_Check.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
        Me.Pan_Check.Controls.Add(Me.L_UserId)
        Me.Pan_Check.Controls.Add(Me.T_Uid)
        Me.Pan_Check.Controls.Add(Me.T_Credito2)
        Me.Pan_Check.Controls.Add(Me.L_CreditoDa)
        Me.Pan_Check.Controls.Add(Me.L_CreditoA)
        Me.Pan_Check.Controls.Add(Me.T_Credito1)
        Me.Pan_Check.Controls.Add(Me.Co_Sicurezza)
        Me.Pan_Check.Controls.Add(Me.Co_Tariffe)
        Me.Pan_Check.Controls.Add(Me.L_Sicurezza)
        Me.Pan_Check.Controls.Add(Me.L_Tariffa)
        Me.Pan_Check.Controls.Add(Me.Co_Abbonamenti)
        Me.Pan_Check.Controls.Add(Me.L_Abbonamenti)
        Me.Pan_Check.Controls.Add(Me.L_Citta)
        Me.Pan_Check.Controls.Add(Me.T_Citta)
        Me.Pan_Check.Controls.Add(Me.L_Nome)
        Me.Pan_Check.Controls.Add(Me.L_Cognome)
        Me.Pan_Check.Controls.Add(Me.T_Nome)
        Me.Pan_Check.Controls.Add(Me.T_Cognome)
        Me.Pan_Check.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_Check.Location = New System.Drawing.Point(0, 0)
        Me.Pan_Check.Name = "Pan_Check"
        Me.Pan_Check.Size = New System.Drawing.Size(200, 255)
        Me.Pan_Check.TabIndex = 10
        Me.Pan_Check.Titolo = "Filtro Ricerca"
        Me.Pan_Check.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Check.Titolo_Height = "20"
        Me.Pan_Check.Titolo_Shadow = True
        '
        'L_UserId
        '
        Me.L_UserId.Location = New System.Drawing.Point(5, 100)
        Me.L_UserId.Name = "L_UserId"
        Me.L_UserId.Size = New System.Drawing.Size(80, 21)
        Me.L_UserId.TabIndex = 53
        Me.L_UserId.Text = "UserId:"
        Me.L_UserId.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Uid
        '
        Me.T_Uid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Uid.Location = New System.Drawing.Point(90, 100)
        Me.T_Uid.Name = "T_Uid"
        Me.T_Uid.TabIndex = 14
        Me.T_Uid.Text = ""
        '
        'T_Credito2
        '
        Me.T_Credito2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Credito2.Location = New System.Drawing.Point(90, 225)
        Me.T_Credito2.Name = "T_Credito2"
        Me.T_Credito2.TabIndex = 19
        Me.T_Credito2.Text = ""
        '
        'L_CreditoDa
        '
        Me.L_CreditoDa.Location = New System.Drawing.Point(5, 200)
        Me.L_CreditoDa.Name = "L_CreditoDa"
        Me.L_CreditoDa.Size = New System.Drawing.Size(80, 22)
        Me.L_CreditoDa.TabIndex = 50
        Me.L_CreditoDa.Text = "Saldo Da:"
        Me.L_CreditoDa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_CreditoA
        '
        Me.L_CreditoA.Location = New System.Drawing.Point(5, 225)
        Me.L_CreditoA.Name = "L_CreditoA"
        Me.L_CreditoA.Size = New System.Drawing.Size(80, 22)
        Me.L_CreditoA.TabIndex = 51
        Me.L_CreditoA.Text = "Saldo A:"
        Me.L_CreditoA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Credito1
        '
        Me.T_Credito1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Credito1.Location = New System.Drawing.Point(90, 200)
        Me.T_Credito1.Name = "T_Credito1"
        Me.T_Credito1.TabIndex = 18
        Me.T_Credito1.Text = ""
        '
        'Co_Sicurezza
        '
        Me.Co_Sicurezza.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Co_Sicurezza.Location = New System.Drawing.Point(90, 175)
        Me.Co_Sicurezza.Name = "Co_Sicurezza"
        Me.Co_Sicurezza.Size = New System.Drawing.Size(100, 21)
        Me.Co_Sicurezza.TabIndex = 17
        Me.Co_Sicurezza.Text = "ComboBox1"
        '
        'Co_Tariffe
        '
        Me.Co_Tariffe.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Co_Tariffe.Location = New System.Drawing.Point(90, 125)
        Me.Co_Tariffe.Name = "Co_Tariffe"
        Me.Co_Tariffe.Size = New System.Drawing.Size(100, 21)
        Me.Co_Tariffe.TabIndex = 15
        Me.Co_Tariffe.Text = "ComboBox1"
        '
        'L_Sicurezza
        '
        Me.L_Sicurezza.Location = New System.Drawing.Point(5, 175)
        Me.L_Sicurezza.Name = "L_Sicurezza"
        Me.L_Sicurezza.Size = New System.Drawing.Size(80, 21)
        Me.L_Sicurezza.TabIndex = 48
        Me.L_Sicurezza.Text = "Sicurezza:"
        Me.L_Sicurezza.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Tariffa
        '
        Me.L_Tariffa.Location = New System.Drawing.Point(5, 125)
        Me.L_Tariffa.Name = "L_Tariffa"
        Me.L_Tariffa.Size = New System.Drawing.Size(80, 21)
        Me.L_Tariffa.TabIndex = 47
        Me.L_Tariffa.Text = "Tariffa:"
        Me.L_Tariffa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Co_Abbonamenti
        '
        Me.Co_Abbonamenti.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Co_Abbonamenti.Location = New System.Drawing.Point(90, 150)
        Me.Co_Abbonamenti.Name = "Co_Abbonamenti"
        Me.Co_Abbonamenti.Size = New System.Drawing.Size(100, 21)
        Me.Co_Abbonamenti.TabIndex = 16
        Me.Co_Abbonamenti.Text = "ComboBox1"
        '
        'L_Abbonamenti
        '
        Me.L_Abbonamenti.Location = New System.Drawing.Point(5, 150)
        Me.L_Abbonamenti.Name = "L_Abbonamenti"
        Me.L_Abbonamenti.Size = New System.Drawing.Size(80, 21)
        Me.L_Abbonamenti.TabIndex = 49
        Me.L_Abbonamenti.Text = "Abbonam.:"
        Me.L_Abbonamenti.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Citta
        '
        Me.L_Citta.Location = New System.Drawing.Point(5, 75)
        Me.L_Citta.Name = "L_Citta"
        Me.L_Citta.Size = New System.Drawing.Size(80, 21)
        Me.L_Citta.TabIndex = 32
        Me.L_Citta.Text = "Città:"
        Me.L_Citta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Citta
        '
        Me.T_Citta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Citta.Location = New System.Drawing.Point(90, 75)
        Me.T_Citta.Name = "T_Citta"
        Me.T_Citta.TabIndex = 13
        Me.T_Citta.Text = ""
        '
        'L_Nome
        '
        Me.L_Nome.Location = New System.Drawing.Point(5, 50)
        Me.L_Nome.Name = "L_Nome"
        Me.L_Nome.Size = New System.Drawing.Size(80, 21)
        Me.L_Nome.TabIndex = 30
        Me.L_Nome.Text = "Nome:"
        Me.L_Nome.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Cognome
        '
        Me.L_Cognome.Location = New System.Drawing.Point(5, 25)
        Me.L_Cognome.Name = "L_Cognome"
        Me.L_Cognome.Size = New System.Drawing.Size(80, 21)
        Me.L_Cognome.TabIndex = 27
        Me.L_Cognome.Text = "Cognome:"
        Me.L_Cognome.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Nome
        '
        Me.T_Nome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Nome.Location = New System.Drawing.Point(90, 50)
        Me.T_Nome.MaxLength = 50
        Me.T_Nome.Name = "T_Nome"
        Me.T_Nome.TabIndex = 12
        Me.T_Nome.Text = ""
        '
        'T_Cognome
        '
        Me.T_Cognome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Cognome.Location = New System.Drawing.Point(90, 25)
        Me.T_Cognome.MaxLength = 50
        Me.T_Cognome.Name = "T_Cognome"
        Me.T_Cognome.TabIndex = 11
        Me.T_Cognome.Text = ""
        '
        'Pan_Left
        '
        Me.Pan_Left.Controls.Add(Me.Btn_Esporta)
        Me.Pan_Left.Controls.Add(Me.Btn_New_Cliente)
        Me.Pan_Left.Controls.Add(Me.PBar)
        Me.Pan_Left.Controls.Add(Me.Pan_Check)
        Me.Pan_Left.Controls.Add(Me.Btn_Find)
        Me.Pan_Left.Controls.Add(Me.Btn_DelFind)
        Me.Pan_Left.Dock = System.Windows.Forms.DockStyle.Left
        Me.Pan_Left.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Left.Location = New System.Drawing.Point(0, 0)
        Me.Pan_Left.Name = "Pan_Left"
        Me.Pan_Left.Size = New System.Drawing.Size(200, 356)
        Me.Pan_Left.TabIndex = 12
        '
        'Btn_Esporta
        '
        Me.Btn_Esporta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Esporta.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Esporta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Esporta.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Esporta.ForeColor = System.Drawing.Color.Black
        Me.Btn_Esporta.Image = CType(resources.GetObject("Btn_Esporta.Image"), System.Drawing.Image)
        Me.Btn_Esporta.Image_Disable = Nothing
        Me.Btn_Esporta.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Esporta.Location = New System.Drawing.Point(10, 330)
        Me.Btn_Esporta.Name = "Btn_Esporta"
        Me.Btn_Esporta.Size = New System.Drawing.Size(180, 20)
        Me.Btn_Esporta.TabIndex = 44
        Me.Btn_Esporta.Text = "Esporta in Excel"
        '
        'Btn_New_Cliente
        '
        Me.Btn_New_Cliente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_New_Cliente.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_New_Cliente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_New_Cliente.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_New_Cliente.ForeColor = System.Drawing.Color.Black
        Me.Btn_New_Cliente.Image = CType(resources.GetObject("Btn_New_Cliente.Image"), System.Drawing.Image)
        Me.Btn_New_Cliente.Image_Disable = Nothing
        Me.Btn_New_Cliente.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_New_Cliente.Location = New System.Drawing.Point(10, 305)
        Me.Btn_New_Cliente.Name = "Btn_New_Cliente"
        Me.Btn_New_Cliente.Size = New System.Drawing.Size(180, 20)
        Me.Btn_New_Cliente.TabIndex = 43
        Me.Btn_New_Cliente.Text = " Nuovo Cliente"
        '
        'PBar
        '
        Me.PBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PBar.BorderShadow = FxProgressBar.ShadowEnum.No
        Me.PBar.Location = New System.Drawing.Point(10, 285)
        Me.PBar.Name = "PBar"
        Me.PBar.Size = New System.Drawing.Size(180, 13)
        Me.PBar.TabIndex = 22
        Me.PBar.Text = "ProgressBar1"
        '
        'Btn_Find
        '
        Me.Btn_Find.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Find.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Find.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Find.Image = CType(resources.GetObject("Btn_Find.Image"), System.Drawing.Image)
        Me.Btn_Find.Image_Disable = Nothing
        Me.Btn_Find.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Find.Location = New System.Drawing.Point(10, 260)
        Me.Btn_Find.Name = "Btn_Find"
        Me.Btn_Find.Size = New System.Drawing.Size(180, 20)
        Me.Btn_Find.TabIndex = 20
        Me.Btn_Find.Text = "Avvia Ricerca"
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
        Me.Btn_DelFind.Location = New System.Drawing.Point(10, 260)
        Me.Btn_DelFind.Name = "Btn_DelFind"
        Me.Btn_DelFind.Size = New System.Drawing.Size(180, 20)
        Me.Btn_DelFind.TabIndex = 21
        Me.Btn_DelFind.Text = "Annulla Ricerca"
        Me.Btn_DelFind.Visible = False
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Splitter1.Location = New System.Drawing.Point(200, 0)
        Me.Splitter1.MinSize = 200
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 356)
        Me.Splitter1.TabIndex = 13
        Me.Splitter1.TabStop = False
        '
        'Li_Clienti
        '
        Me.Li_Clienti.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Li_Clienti.ContextMenu = Me.CMenu_Clienti
        Me.Li_Clienti.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Li_Clienti.FullRowSelect = True
        Me.Li_Clienti.GridLines = True
        Me.Li_Clienti.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.Li_Clienti.Location = New System.Drawing.Point(203, 0)
        Me.Li_Clienti.MultiSelect = False
        Me.Li_Clienti.Name = "Li_Clienti"
        Me.Li_Clienti.Size = New System.Drawing.Size(414, 356)
        Me.Li_Clienti.TabIndex = 30
        Me.Li_Clienti.View = System.Windows.Forms.View.Details
        '
        'CMenu_Clienti
        '
        Me.CMenu_Clienti.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_Sch, Me.Menu_Mod, Me.Menu_Del})
        '
        'Menu_Sch
        '
        Me.Menu_Sch.Index = 0
        Me.Menu_Sch.Text = "Scheda Cliente"
        '
        'Menu_Mod
        '
        Me.Menu_Mod.Index = 1
        Me.Menu_Mod.Text = "Modifica Cliente"
        '
        'Menu_Del
        '
        Me.Menu_Del.Index = 2
        Me.Menu_Del.Text = "Elimina Cliente"
        Me.Menu_Del.Visible = False
        '
        'Save_Esporta
        '
        Me.Save_Esporta.Filter = "File Excel|*.xls|File di Testo|*.txt"
        '
        'Fr_Arc_Clienti
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(617, 356)
        Me.Controls.Add(Me.Li_Clienti)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Pan_Left)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(600, 340)
        Me.Name = "Fr_Arc_Clienti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "InterBiblio - Archivio Clienti"
        Me.Pan_Check.ResumeLayout(False)
        Me.Pan_Left.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
