<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Opt_hsp_01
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

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Pan_Prepagata As FxPanel
    Friend WithEvents L_Nascita_Luogo As System.Windows.Forms.Label
    Friend WithEvents L_Obb_Nome As System.Windows.Forms.Label
    Friend WithEvents Pan_Cliente_Find As FxPanel
    Friend WithEvents Li_Result As System.Windows.Forms.ListView
    Friend WithEvents Btn_Find As FxButton
    Friend WithEvents L_Nome As System.Windows.Forms.Label
    Friend WithEvents T_Cognome As System.Windows.Forms.TextBox
    Friend WithEvents L_Cognome As System.Windows.Forms.Label
    Friend WithEvents T_Nome As System.Windows.Forms.TextBox
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Li_Valore As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Btn_Ok As FxButton
    Friend WithEvents Btn_Annulla As FxButton
    Friend WithEvents Btn_New_Cliente As FxButton
    Friend WithEvents cbmPrepagate2 As System.Windows.Forms.ComboBox
    Friend WithEvents cbmPrepagate As System.Windows.Forms.TextBox
    Friend WithEvents T_Valore As System.Windows.Forms.TextBox
    Friend WithEvents T_durata As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents T_validita As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chk_attiva As System.Windows.Forms.CheckBox
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata nella finestra di progettazione.
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Opt_hsp_01))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Pan_Prepagata = New FxPanel()
        Me.chk_attiva = New System.Windows.Forms.CheckBox()
        Me.T_validita = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.T_durata = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.T_Valore = New System.Windows.Forms.TextBox()
        Me.cbmPrepagate = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Li_Valore = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cbmPrepagate2 = New System.Windows.Forms.ComboBox()
        Me.L_Nascita_Luogo = New System.Windows.Forms.Label()
        Me.L_Obb_Nome = New System.Windows.Forms.Label()
        Me.Pan_Cliente_Find = New FxPanel()
        Me.Li_Result = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Btn_Find = New FxButton(Me.components)
        Me.L_Nome = New System.Windows.Forms.Label()
        Me.T_Cognome = New System.Windows.Forms.TextBox()
        Me.L_Cognome = New System.Windows.Forms.Label()
        Me.T_Nome = New System.Windows.Forms.TextBox()
        Me.Btn_Ok = New FxButton(Me.components)
        Me.Btn_Annulla = New FxButton(Me.components)
        Me.Btn_New_Cliente = New FxButton(Me.components)
        Me.Pan_Prepagata.SuspendLayout()
        Me.Pan_Cliente_Find.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(40, 424)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(528, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "lblInfo"
        '
        'Pan_Prepagata
        '
        Me.Pan_Prepagata.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Prepagata.BorderSize = 1
        Me.Pan_Prepagata.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
        Me.Pan_Prepagata.Controls.Add(Me.chk_attiva)
        Me.Pan_Prepagata.Controls.Add(Me.T_validita)
        Me.Pan_Prepagata.Controls.Add(Me.Label6)
        Me.Pan_Prepagata.Controls.Add(Me.T_durata)
        Me.Pan_Prepagata.Controls.Add(Me.Label4)
        Me.Pan_Prepagata.Controls.Add(Me.T_Valore)
        Me.Pan_Prepagata.Controls.Add(Me.cbmPrepagate)
        Me.Pan_Prepagata.Controls.Add(Me.Label2)
        Me.Pan_Prepagata.Controls.Add(Me.Li_Valore)
        Me.Pan_Prepagata.Controls.Add(Me.Label8)
        Me.Pan_Prepagata.Controls.Add(Me.cbmPrepagate2)
        Me.Pan_Prepagata.Controls.Add(Me.L_Nascita_Luogo)
        Me.Pan_Prepagata.Controls.Add(Me.L_Obb_Nome)
        Me.Pan_Prepagata.Location = New System.Drawing.Point(8, 8)
        Me.Pan_Prepagata.Name = "Pan_Prepagata"
        Me.Pan_Prepagata.Size = New System.Drawing.Size(480, 152)
        Me.Pan_Prepagata.TabIndex = 3
        Me.Pan_Prepagata.Titolo = "Informazioni Prepagata"
        Me.Pan_Prepagata.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Prepagata.Titolo_Height = "20"
        Me.Pan_Prepagata.Titolo_Shadow = True
        '
        'chk_attiva
        '
        Me.chk_attiva.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.chk_attiva.Location = New System.Drawing.Point(256, 104)
        Me.chk_attiva.Name = "chk_attiva"
        Me.chk_attiva.Size = New System.Drawing.Size(208, 32)
        Me.chk_attiva.TabIndex = 155
        Me.chk_attiva.Text = "La tesserà scadrà automaticamente oggi+validità"
        '
        'T_validita
        '
        Me.T_validita.BackColor = System.Drawing.Color.White
        Me.T_validita.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.T_validita.Location = New System.Drawing.Point(112, 104)
        Me.T_validita.MaxLength = 50
        Me.T_validita.Name = "T_validita"
        Me.T_validita.Size = New System.Drawing.Size(128, 21)
        Me.T_validita.TabIndex = 154
        Me.T_validita.Text = ""
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 104)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 22)
        Me.Label6.TabIndex = 152
        Me.Label6.Text = "Validità (gg):"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_durata
        '
        Me.T_durata.BackColor = System.Drawing.Color.White
        Me.T_durata.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.T_durata.Location = New System.Drawing.Point(112, 80)
        Me.T_durata.MaxLength = 50
        Me.T_durata.Name = "T_durata"
        Me.T_durata.Size = New System.Drawing.Size(128, 21)
        Me.T_durata.TabIndex = 151
        Me.T_durata.Text = ""
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 22)
        Me.Label4.TabIndex = 149
        Me.Label4.Text = "Durata (min):"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Valore
        '
        Me.T_Valore.BackColor = System.Drawing.Color.White
        Me.T_Valore.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.T_Valore.Location = New System.Drawing.Point(112, 56)
        Me.T_Valore.MaxLength = 50
        Me.T_Valore.Name = "T_Valore"
        Me.T_Valore.Size = New System.Drawing.Size(128, 21)
        Me.T_Valore.TabIndex = 148
        Me.T_Valore.Text = ""
        '
        'cbmPrepagate
        '
        Me.cbmPrepagate.BackColor = System.Drawing.Color.White
        Me.cbmPrepagate.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.cbmPrepagate.Location = New System.Drawing.Point(112, 32)
        Me.cbmPrepagate.MaxLength = 50
        Me.cbmPrepagate.Name = "cbmPrepagate"
        Me.cbmPrepagate.Size = New System.Drawing.Size(128, 21)
        Me.cbmPrepagate.TabIndex = 147
        Me.cbmPrepagate.Text = ""
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(248, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 22)
        Me.Label2.TabIndex = 146
        Me.Label2.Text = "*"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Visible = False
        '
        'Li_Valore
        '
        Me.Li_Valore.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Li_Valore.Location = New System.Drawing.Point(320, 64)
        Me.Li_Valore.Name = "Li_Valore"
        Me.Li_Valore.Size = New System.Drawing.Size(130, 21)
        Me.Li_Valore.TabIndex = 144
        Me.Li_Valore.Visible = False
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 22)
        Me.Label8.TabIndex = 145
        Me.Label8.Text = "Valore:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbmPrepagate2
        '
        Me.cbmPrepagate2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbmPrepagate2.ItemHeight = 13
        Me.cbmPrepagate2.Location = New System.Drawing.Point(320, 40)
        Me.cbmPrepagate2.Name = "cbmPrepagate2"
        Me.cbmPrepagate2.Size = New System.Drawing.Size(130, 21)
        Me.cbmPrepagate2.TabIndex = 143
        Me.cbmPrepagate2.Visible = False
        '
        'L_Nascita_Luogo
        '
        Me.L_Nascita_Luogo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Nascita_Luogo.Location = New System.Drawing.Point(8, 32)
        Me.L_Nascita_Luogo.Name = "L_Nascita_Luogo"
        Me.L_Nascita_Luogo.Size = New System.Drawing.Size(100, 22)
        Me.L_Nascita_Luogo.TabIndex = 6
        Me.L_Nascita_Luogo.Text = "Codice Serie:"
        Me.L_Nascita_Luogo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Obb_Nome
        '
        Me.L_Obb_Nome.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Obb_Nome.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_Nome.Location = New System.Drawing.Point(248, 30)
        Me.L_Obb_Nome.Name = "L_Obb_Nome"
        Me.L_Obb_Nome.Size = New System.Drawing.Size(15, 22)
        Me.L_Obb_Nome.TabIndex = 141
        Me.L_Obb_Nome.Text = "*"
        Me.L_Obb_Nome.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pan_Cliente_Find
        '
        Me.Pan_Cliente_Find.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Cliente_Find.BorderSize = 1
        Me.Pan_Cliente_Find.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
        Me.Pan_Cliente_Find.Controls.Add(Me.Li_Result)
        Me.Pan_Cliente_Find.Controls.Add(Me.Btn_Find)
        Me.Pan_Cliente_Find.Controls.Add(Me.L_Nome)
        Me.Pan_Cliente_Find.Controls.Add(Me.T_Cognome)
        Me.Pan_Cliente_Find.Controls.Add(Me.L_Cognome)
        Me.Pan_Cliente_Find.Controls.Add(Me.T_Nome)
        Me.Pan_Cliente_Find.Location = New System.Drawing.Point(8, 168)
        Me.Pan_Cliente_Find.Name = "Pan_Cliente_Find"
        Me.Pan_Cliente_Find.Size = New System.Drawing.Size(485, 184)
        Me.Pan_Cliente_Find.TabIndex = 11
        Me.Pan_Cliente_Find.Titolo = "Ricerca Cliente"
        Me.Pan_Cliente_Find.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Cliente_Find.Titolo_Height = "20"
        Me.Pan_Cliente_Find.Titolo_Shadow = True
        '
        'Li_Result
        '
        Me.Li_Result.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Li_Result.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.Li_Result.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Li_Result.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Li_Result.FullRowSelect = True
        Me.Li_Result.GridLines = True
        Me.Li_Result.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.Li_Result.Location = New System.Drawing.Point(0, 84)
        Me.Li_Result.MultiSelect = False
        Me.Li_Result.Name = "Li_Result"
        Me.Li_Result.Size = New System.Drawing.Size(485, 100)
        Me.Li_Result.TabIndex = 14
        Me.Li_Result.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Cognome Nome"
        Me.ColumnHeader1.Width = 197
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Indirizzo"
        Me.ColumnHeader2.Width = 175
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Saldo"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader3.Width = 80
        '
        'Btn_Find
        '
        Me.Btn_Find.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Find.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Find.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Find.Image = CType(resources.GetObject("Btn_Find.Image"), System.Drawing.Image)
        Me.Btn_Find.Image_Disable = Nothing
        Me.Btn_Find.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Find.Location = New System.Drawing.Point(325, 55)
        Me.Btn_Find.Name = "Btn_Find"
        Me.Btn_Find.Size = New System.Drawing.Size(150, 22)
        Me.Btn_Find.TabIndex = 13
        Me.Btn_Find.Text = "Cerca Cliente"
        '
        'L_Nome
        '
        Me.L_Nome.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Nome.Location = New System.Drawing.Point(5, 30)
        Me.L_Nome.Name = "L_Nome"
        Me.L_Nome.Size = New System.Drawing.Size(100, 22)
        Me.L_Nome.TabIndex = 0
        Me.L_Nome.Text = "Nome:"
        Me.L_Nome.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Cognome
        '
        Me.T_Cognome.Location = New System.Drawing.Point(110, 55)
        Me.T_Cognome.MaxLength = 50
        Me.T_Cognome.Name = "T_Cognome"
        Me.T_Cognome.Size = New System.Drawing.Size(210, 20)
        Me.T_Cognome.TabIndex = 12
        Me.T_Cognome.Text = ""
        '
        'L_Cognome
        '
        Me.L_Cognome.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Cognome.Location = New System.Drawing.Point(5, 55)
        Me.L_Cognome.Name = "L_Cognome"
        Me.L_Cognome.Size = New System.Drawing.Size(100, 22)
        Me.L_Cognome.TabIndex = 2
        Me.L_Cognome.Text = "Cognome:"
        Me.L_Cognome.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Nome
        '
        Me.T_Nome.BackColor = System.Drawing.Color.White
        Me.T_Nome.Location = New System.Drawing.Point(110, 30)
        Me.T_Nome.MaxLength = 50
        Me.T_Nome.Name = "T_Nome"
        Me.T_Nome.Size = New System.Drawing.Size(210, 20)
        Me.T_Nome.TabIndex = 11
        Me.T_Nome.Text = ""
        '
        'Btn_Ok
        '
        Me.Btn_Ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Ok.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Ok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Ok.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Ok.Image = CType(resources.GetObject("Btn_Ok.Image"), System.Drawing.Image)
        Me.Btn_Ok.Image_Disable = Nothing
        Me.Btn_Ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ok.Location = New System.Drawing.Point(264, 359)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(110, 20)
        Me.Btn_Ok.TabIndex = 104
        Me.Btn_Ok.Text = "OK"
        '
        'Btn_Annulla
        '
        Me.Btn_Annulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Annulla.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Annulla.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Annulla.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Annulla.Image = CType(resources.GetObject("Btn_Annulla.Image"), System.Drawing.Image)
        Me.Btn_Annulla.Image_BackColor = System.Drawing.Color.Maroon
        Me.Btn_Annulla.Image_Disable = Nothing
        Me.Btn_Annulla.Image_OverColor = System.Drawing.Color.Red
        Me.Btn_Annulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Annulla.Location = New System.Drawing.Point(384, 359)
        Me.Btn_Annulla.Name = "Btn_Annulla"
        Me.Btn_Annulla.Size = New System.Drawing.Size(110, 20)
        Me.Btn_Annulla.TabIndex = 105
        Me.Btn_Annulla.Text = "Annulla"
        '
        'Btn_New_Cliente
        '
        Me.Btn_New_Cliente.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Btn_New_Cliente.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_New_Cliente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_New_Cliente.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_New_Cliente.Image = CType(resources.GetObject("Btn_New_Cliente.Image"), System.Drawing.Image)
        Me.Btn_New_Cliente.Image_Disable = Nothing
        Me.Btn_New_Cliente.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_New_Cliente.Location = New System.Drawing.Point(8, 361)
        Me.Btn_New_Cliente.Name = "Btn_New_Cliente"
        Me.Btn_New_Cliente.Size = New System.Drawing.Size(170, 20)
        Me.Btn_New_Cliente.TabIndex = 103
        Me.Btn_New_Cliente.Text = "Crea Nuovo Cliente"
        '
        'Fr_Opt_hsp_01
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(498, 391)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.Btn_Annulla)
        Me.Controls.Add(Me.Btn_New_Cliente)
        Me.Controls.Add(Me.Pan_Cliente_Find)
        Me.Controls.Add(Me.Pan_Prepagata)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Opt_hsp_01"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Elenco prepagate hotspot"
        Me.Pan_Prepagata.ResumeLayout(False)
        Me.Pan_Cliente_Find.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
