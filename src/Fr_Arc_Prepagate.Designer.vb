<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Arc_Prepagate
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Li_Prepagate As System.Windows.Forms.ListView
    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Pan_Left As System.Windows.Forms.Panel
    Friend WithEvents PBar As FxProgressBar
    Friend WithEvents Pan_Check As FxPanel
    Friend WithEvents L_Citta As System.Windows.Forms.Label
    Friend WithEvents T_Serie As System.Windows.Forms.TextBox
    Friend WithEvents L_Nome As System.Windows.Forms.Label
    Friend WithEvents L_Cognome As System.Windows.Forms.Label
    Friend WithEvents T_Nome As System.Windows.Forms.TextBox
    Friend WithEvents T_Cognome As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Find As FxButton
    Friend WithEvents Btn_DelFind As FxButton
    Friend WithEvents Col_Serie As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Valore As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Residuo As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Cliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Attivazione As System.Windows.Forms.ColumnHeader
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Arc_Prepagate))
        Me.Li_Prepagate = New System.Windows.Forms.ListView
        Me.Col_Serie = New System.Windows.Forms.ColumnHeader
        Me.Col_Valore = New System.Windows.Forms.ColumnHeader
        Me.Col_Residuo = New System.Windows.Forms.ColumnHeader
        Me.Col_Attivazione = New System.Windows.Forms.ColumnHeader
        Me.Col_Cliente = New System.Windows.Forms.ColumnHeader
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.Pan_Left = New System.Windows.Forms.Panel
        Me.PBar = New VelriTec.FxProgressBar
        Me.Pan_Check = New VelriTec.FxPanel
        Me.L_Citta = New System.Windows.Forms.Label
        Me.T_Serie = New System.Windows.Forms.TextBox
        Me.L_Nome = New System.Windows.Forms.Label
        Me.L_Cognome = New System.Windows.Forms.Label
        Me.T_Nome = New System.Windows.Forms.TextBox
        Me.T_Cognome = New System.Windows.Forms.TextBox
        Me.Btn_Find = New VelriTec.FxButton(Me.components)
        Me.Btn_DelFind = New VelriTec.FxButton(Me.components)
        Me.Pan_Left.SuspendLayout()
        Me.Pan_Check.SuspendLayout()
        Me.SuspendLayout()
        '
        'Li_Prepagate
        '
        Me.Li_Prepagate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Li_Prepagate.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Col_Serie, Me.Col_Valore, Me.Col_Residuo, Me.Col_Attivazione, Me.Col_Cliente})
        Me.Li_Prepagate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Li_Prepagate.FullRowSelect = True
        Me.Li_Prepagate.GridLines = True
        Me.Li_Prepagate.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.Li_Prepagate.Location = New System.Drawing.Point(203, 0)
        Me.Li_Prepagate.MultiSelect = False
        Me.Li_Prepagate.Name = "Li_Prepagate"
        Me.Li_Prepagate.Size = New System.Drawing.Size(589, 401)
        Me.Li_Prepagate.TabIndex = 33
        Me.Li_Prepagate.View = System.Windows.Forms.View.Details
        '
        'Col_Serie
        '
        Me.Col_Serie.Text = "Serie"
        Me.Col_Serie.Width = 90
        '
        'Col_Valore
        '
        Me.Col_Valore.Text = "Valore"
        Me.Col_Valore.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Col_Valore.Width = 70
        '
        'Col_Residuo
        '
        Me.Col_Residuo.Text = "Residuo"
        Me.Col_Residuo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Col_Residuo.Width = 70
        '
        'Col_Attivazione
        '
        Me.Col_Attivazione.Text = "Data Attivazione"
        Me.Col_Attivazione.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Col_Attivazione.Width = 120
        '
        'Col_Cliente
        '
        Me.Col_Cliente.Text = "Cliente Associato"
        Me.Col_Cliente.Width = 200
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Splitter1.Location = New System.Drawing.Point(200, 0)
        Me.Splitter1.MinSize = 200
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 401)
        Me.Splitter1.TabIndex = 32
        Me.Splitter1.TabStop = False
        '
        'Pan_Left
        '
        Me.Pan_Left.Controls.Add(Me.PBar)
        Me.Pan_Left.Controls.Add(Me.Pan_Check)
        Me.Pan_Left.Controls.Add(Me.Btn_Find)
        Me.Pan_Left.Controls.Add(Me.Btn_DelFind)
        Me.Pan_Left.Dock = System.Windows.Forms.DockStyle.Left
        Me.Pan_Left.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Left.Location = New System.Drawing.Point(0, 0)
        Me.Pan_Left.Name = "Pan_Left"
        Me.Pan_Left.Size = New System.Drawing.Size(200, 401)
        Me.Pan_Left.TabIndex = 31
        '
        'PBar
        '
        Me.PBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PBar.BorderShadow = VelriTec.FxProgressBar.ShadowEnum.No
        Me.PBar.Location = New System.Drawing.Point(10, 140)
        Me.PBar.Name = "PBar"
        Me.PBar.Size = New System.Drawing.Size(180, 13)
        Me.PBar.TabIndex = 22
        Me.PBar.Text = "ProgressBar1"
        '
        'Pan_Check
        '
        Me.Pan_Check.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Check.BorderSize = 1
        Me.Pan_Check.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Check.Controls.Add(Me.L_Citta)
        Me.Pan_Check.Controls.Add(Me.T_Serie)
        Me.Pan_Check.Controls.Add(Me.L_Nome)
        Me.Pan_Check.Controls.Add(Me.L_Cognome)
        Me.Pan_Check.Controls.Add(Me.T_Nome)
        Me.Pan_Check.Controls.Add(Me.T_Cognome)
        Me.Pan_Check.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_Check.Location = New System.Drawing.Point(0, 0)
        Me.Pan_Check.Name = "Pan_Check"
        Me.Pan_Check.Size = New System.Drawing.Size(200, 110)
        Me.Pan_Check.TabIndex = 10
        Me.Pan_Check.Titolo = "Filtro Ricerca"
        Me.Pan_Check.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Check.Titolo_Height = "20"
        Me.Pan_Check.Titolo_Shadow = True
        '
        'L_Citta
        '
        Me.L_Citta.Location = New System.Drawing.Point(5, 30)
        Me.L_Citta.Name = "L_Citta"
        Me.L_Citta.Size = New System.Drawing.Size(80, 21)
        Me.L_Citta.TabIndex = 32
        Me.L_Citta.Text = "Serie:"
        Me.L_Citta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Serie
        '
        Me.T_Serie.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Serie.Location = New System.Drawing.Point(90, 30)
        Me.T_Serie.Name = "T_Serie"
        Me.T_Serie.TabIndex = 13
        Me.T_Serie.Text = ""
        '
        'L_Nome
        '
        Me.L_Nome.Location = New System.Drawing.Point(5, 80)
        Me.L_Nome.Name = "L_Nome"
        Me.L_Nome.Size = New System.Drawing.Size(80, 21)
        Me.L_Nome.TabIndex = 30
        Me.L_Nome.Text = "Nome:"
        Me.L_Nome.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Cognome
        '
        Me.L_Cognome.Location = New System.Drawing.Point(5, 55)
        Me.L_Cognome.Name = "L_Cognome"
        Me.L_Cognome.Size = New System.Drawing.Size(80, 21)
        Me.L_Cognome.TabIndex = 27
        Me.L_Cognome.Text = "Cognome:"
        Me.L_Cognome.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Nome
        '
        Me.T_Nome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Nome.Location = New System.Drawing.Point(90, 80)
        Me.T_Nome.MaxLength = 50
        Me.T_Nome.Name = "T_Nome"
        Me.T_Nome.TabIndex = 12
        Me.T_Nome.Text = ""
        '
        'T_Cognome
        '
        Me.T_Cognome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Cognome.Location = New System.Drawing.Point(90, 55)
        Me.T_Cognome.MaxLength = 50
        Me.T_Cognome.Name = "T_Cognome"
        Me.T_Cognome.TabIndex = 11
        Me.T_Cognome.Text = ""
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
        Me.Btn_Find.Location = New System.Drawing.Point(10, 115)
        Me.Btn_Find.Name = "Btn_Find"
        Me.Btn_Find.Size = New System.Drawing.Size(180, 20)
        Me.Btn_Find.TabIndex = 20
        Me.Btn_Find.Text = "Avvia Ricerca"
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
        Me.Btn_DelFind.Location = New System.Drawing.Point(10, 115)
        Me.Btn_DelFind.Name = "Btn_DelFind"
        Me.Btn_DelFind.Size = New System.Drawing.Size(180, 20)
        Me.Btn_DelFind.TabIndex = 21
        Me.Btn_DelFind.Text = "Annulla Ricerca"
        Me.Btn_DelFind.Visible = False
        '
        'Fr_Arc_Prepagate
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(792, 401)
        Me.Controls.Add(Me.Li_Prepagate)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Pan_Left)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Arc_Prepagate"
        Me.Text = "Archivio Prepagate"
        Me.Pan_Left.ResumeLayout(False)
        Me.Pan_Check.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
