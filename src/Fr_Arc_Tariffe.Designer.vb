<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
 Partial Class Fr_Arc_Tariffe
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
    Friend WithEvents Pan_Left As System.Windows.Forms.Panel
    Friend WithEvents Btn_Find As VelriTec.FxButton
    Friend WithEvents PBar As VelriTec.FxProgressBar
    Friend WithEvents Pan_Check As VelriTec.FxPanel
    Friend WithEvents L_Cognome As System.Windows.Forms.Label
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Col_Nome As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Prezzo As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Utenti As System.Windows.Forms.ColumnHeader
    Friend WithEvents Li_Tariffe As System.Windows.Forms.ListView
    Friend WithEvents T_Nome As System.Windows.Forms.TextBox
    Friend WithEvents CMenu_Tariffe As System.Windows.Forms.ContextMenu
    Friend WithEvents Menu_Mod As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Del As System.Windows.Forms.MenuItem
    Friend WithEvents Btn_DelFind As VelriTec.FxButton
    Friend WithEvents Btn_New_Tar As VelriTec.FxButton
    Friend WithEvents Btn_New_Abb As VelriTec.FxButton
    'Necessario per la Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Arc_Tariffe))
        Me.Li_Tariffe = New System.Windows.Forms.ListView
        Me.Col_Nome = New System.Windows.Forms.ColumnHeader
        Me.Col_Prezzo = New System.Windows.Forms.ColumnHeader
        Me.Col_Utenti = New System.Windows.Forms.ColumnHeader
        Me.CMenu_Tariffe = New System.Windows.Forms.ContextMenu
        Me.Menu_Mod = New System.Windows.Forms.MenuItem
        Me.Menu_Del = New System.Windows.Forms.MenuItem
        Me.Pan_Left = New System.Windows.Forms.Panel
        Me.PBar = New VelriTec.FxProgressBar
        Me.Pan_Check = New VelriTec.FxPanel
        Me.L_Cognome = New System.Windows.Forms.Label
        Me.T_Nome = New System.Windows.Forms.TextBox
        Me.Btn_DelFind = New VelriTec.FxButton(Me.components)
        Me.Btn_Find = New VelriTec.FxButton(Me.components)
        Me.Btn_New_Abb = New VelriTec.FxButton(Me.components)
        Me.Btn_New_Tar = New VelriTec.FxButton(Me.components)
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.Pan_Left.SuspendLayout()
        Me.Pan_Check.SuspendLayout()
        Me.SuspendLayout()
        '
        'Li_Tariffe
        '
        Me.Li_Tariffe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Li_Tariffe.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Col_Nome, Me.Col_Prezzo, Me.Col_Utenti})
        Me.Li_Tariffe.ContextMenu = Me.CMenu_Tariffe
        Me.Li_Tariffe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Li_Tariffe.FullRowSelect = True
        Me.Li_Tariffe.GridLines = True
        Me.Li_Tariffe.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.Li_Tariffe.Location = New System.Drawing.Point(203, 0)
        Me.Li_Tariffe.MultiSelect = False
        Me.Li_Tariffe.Name = "Li_Tariffe"
        Me.Li_Tariffe.Size = New System.Drawing.Size(336, 218)
        Me.Li_Tariffe.TabIndex = 30
        Me.Li_Tariffe.View = System.Windows.Forms.View.Details
        '
        'Col_Nome
        '
        Me.Col_Nome.Text = "Nome"
        Me.Col_Nome.Width = 120
        '
        'Col_Prezzo
        '
        Me.Col_Prezzo.Text = "Prezzo"
        Me.Col_Prezzo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Col_Prezzo.Width = 90
        '
        'Col_Utenti
        '
        Me.Col_Utenti.Text = "Utenti"
        Me.Col_Utenti.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Col_Utenti.Width = 90
        '
        'CMenu_Tariffe
        '
        Me.CMenu_Tariffe.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_Mod, Me.Menu_Del})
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
        'Pan_Left
        '
        Me.Pan_Left.Controls.Add(Me.PBar)
        Me.Pan_Left.Controls.Add(Me.Pan_Check)
        Me.Pan_Left.Controls.Add(Me.Btn_DelFind)
        Me.Pan_Left.Controls.Add(Me.Btn_Find)
        Me.Pan_Left.Controls.Add(Me.Btn_New_Abb)
        Me.Pan_Left.Controls.Add(Me.Btn_New_Tar)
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
        Me.PBar.BorderShadow = VelriTec.FxProgressBar.ShadowEnum.No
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
        Me.Btn_DelFind.BorderShadow = VelriTec.FxButton.ShadowEnum.No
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
        Me.Btn_Find.BorderShadow = VelriTec.FxButton.ShadowEnum.No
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
        'Btn_New_Abb
        '
        Me.Btn_New_Abb.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_New_Abb.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_New_Abb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_New_Abb.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_New_Abb.ForeColor = System.Drawing.Color.Black
        Me.Btn_New_Abb.Image = CType(resources.GetObject("Btn_New_Abb.Image"), System.Drawing.Image)
        Me.Btn_New_Abb.Image_Disable = Nothing
        Me.Btn_New_Abb.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_New_Abb.Location = New System.Drawing.Point(10, 105)
        Me.Btn_New_Abb.Name = "Btn_New_Abb"
        Me.Btn_New_Abb.Size = New System.Drawing.Size(180, 20)
        Me.Btn_New_Abb.TabIndex = 45
        Me.Btn_New_Abb.Text = " Nuovo Abbonamento"
        '
        'Btn_New_Tar
        '
        Me.Btn_New_Tar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_New_Tar.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_New_Tar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_New_Tar.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_New_Tar.ForeColor = System.Drawing.Color.Black
        Me.Btn_New_Tar.Image = CType(resources.GetObject("Btn_New_Tar.Image"), System.Drawing.Image)
        Me.Btn_New_Tar.Image_Disable = Nothing
        Me.Btn_New_Tar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_New_Tar.Location = New System.Drawing.Point(10, 105)
        Me.Btn_New_Tar.Name = "Btn_New_Tar"
        Me.Btn_New_Tar.Size = New System.Drawing.Size(180, 20)
        Me.Btn_New_Tar.TabIndex = 44
        Me.Btn_New_Tar.Text = " Nuova Tariffa"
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
        'Fr_Arc_Tariffe
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(539, 218)
        Me.Controls.Add(Me.Li_Tariffe)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Pan_Left)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Arc_Tariffe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fr_Arc_Tariffe"
        Me.Pan_Left.ResumeLayout(False)
        Me.Pan_Check.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
