<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Rec_Prepagate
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

	Friend WithEvents L_Nascita_Luogo As System.Windows.Forms.Label
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents Btn_Find As VelriTec.FxButton
	Friend WithEvents T_Cognome As System.Windows.Forms.TextBox
	Friend WithEvents L_Cognome As System.Windows.Forms.Label
	Friend WithEvents T_Nome As System.Windows.Forms.TextBox
	Friend WithEvents L_Nome As System.Windows.Forms.Label
	Friend WithEvents Btn_Ok As VelriTec.FxButton
	Friend WithEvents Btn_Annulla As VelriTec.FxButton
    Friend WithEvents T_Prepagata As System.Windows.Forms.TextBox
    Friend WithEvents Li_Valore As System.Windows.Forms.ComboBox
    Friend WithEvents L_Obb_Nome As System.Windows.Forms.Label
    Friend WithEvents Pan_Prepagata As VelriTec.FxPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Pan_Cliente_Find As VelriTec.FxPanel
    Friend WithEvents Li_Result As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Btn_New_Cliente As VelriTec.FxButton
    Friend WithEvents Li_Valore2 As System.Windows.Forms.TextBox
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Rec_Prepagate))
        Me.Li_Valore = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.T_Prepagata = New System.Windows.Forms.TextBox
        Me.L_Nascita_Luogo = New System.Windows.Forms.Label
        Me.Btn_New_Cliente = New VelriTec.FxButton(Me.components)
        Me.Btn_Find = New VelriTec.FxButton(Me.components)
        Me.T_Cognome = New System.Windows.Forms.TextBox
        Me.L_Cognome = New System.Windows.Forms.Label
        Me.T_Nome = New System.Windows.Forms.TextBox
        Me.L_Nome = New System.Windows.Forms.Label
        Me.Btn_Ok = New VelriTec.FxButton(Me.components)
        Me.Btn_Annulla = New VelriTec.FxButton(Me.components)
        Me.Pan_Prepagata = New VelriTec.FxPanel
        Me.Li_Valore2 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.L_Obb_Nome = New System.Windows.Forms.Label
        Me.Pan_Cliente_Find = New VelriTec.FxPanel
        Me.Li_Result = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.Pan_Prepagata.SuspendLayout()
        Me.Pan_Cliente_Find.SuspendLayout()
        Me.SuspendLayout()
        '
        'Li_Valore
        '
        Me.Li_Valore.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Li_Valore.Location = New System.Drawing.Point(325, 35)
        Me.Li_Valore.Name = "Li_Valore"
        Me.Li_Valore.Size = New System.Drawing.Size(130, 22)
        Me.Li_Valore.TabIndex = 2
        Me.Li_Valore.Visible = False
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(5, 55)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 22)
        Me.Label8.TabIndex = 71
        Me.Label8.Text = "Valore:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Prepagata
        '
        Me.T_Prepagata.Location = New System.Drawing.Point(110, 30)
        Me.T_Prepagata.MaxLength = 8
        Me.T_Prepagata.Name = "T_Prepagata"
        Me.T_Prepagata.Size = New System.Drawing.Size(130, 22)
        Me.T_Prepagata.TabIndex = 1
        Me.T_Prepagata.Text = ""
        '
        'L_Nascita_Luogo
        '
        Me.L_Nascita_Luogo.Location = New System.Drawing.Point(5, 30)
        Me.L_Nascita_Luogo.Name = "L_Nascita_Luogo"
        Me.L_Nascita_Luogo.Size = New System.Drawing.Size(100, 22)
        Me.L_Nascita_Luogo.TabIndex = 6
        Me.L_Nascita_Luogo.Text = "Codice Serie:"
        Me.L_Nascita_Luogo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Btn_New_Cliente
        '
        Me.Btn_New_Cliente.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Btn_New_Cliente.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_New_Cliente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_New_Cliente.Image = CType(resources.GetObject("Btn_New_Cliente.Image"), System.Drawing.Image)
        Me.Btn_New_Cliente.Image_Disable = Nothing
        Me.Btn_New_Cliente.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_New_Cliente.Location = New System.Drawing.Point(10, 290)
        Me.Btn_New_Cliente.Name = "Btn_New_Cliente"
        Me.Btn_New_Cliente.Size = New System.Drawing.Size(170, 20)
        Me.Btn_New_Cliente.TabIndex = 20
        Me.Btn_New_Cliente.Text = "Crea Nuovo Cliente"
        '
        'Btn_Find
        '
        Me.Btn_Find.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Find.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Find.Image = CType(resources.GetObject("Btn_Find.Image"), System.Drawing.Image)
        Me.Btn_Find.Image_Disable = Nothing
        Me.Btn_Find.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Find.Location = New System.Drawing.Point(325, 55)
        Me.Btn_Find.Name = "Btn_Find"
        Me.Btn_Find.Size = New System.Drawing.Size(150, 22)
        Me.Btn_Find.TabIndex = 13
        Me.Btn_Find.Text = "Cerca Cliente"
        '
        'T_Cognome
        '
        Me.T_Cognome.Location = New System.Drawing.Point(110, 55)
        Me.T_Cognome.MaxLength = 50
        Me.T_Cognome.Name = "T_Cognome"
        Me.T_Cognome.Size = New System.Drawing.Size(210, 22)
        Me.T_Cognome.TabIndex = 12
        Me.T_Cognome.Text = ""
        '
        'L_Cognome
        '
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
        Me.T_Nome.Size = New System.Drawing.Size(210, 22)
        Me.T_Nome.TabIndex = 11
        Me.T_Nome.Text = ""
        '
        'L_Nome
        '
        Me.L_Nome.Location = New System.Drawing.Point(5, 30)
        Me.L_Nome.Name = "L_Nome"
        Me.L_Nome.Size = New System.Drawing.Size(100, 22)
        Me.L_Nome.TabIndex = 0
        Me.L_Nome.Text = "Nome:"
        Me.L_Nome.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Btn_Ok
        '
        Me.Btn_Ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Ok.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Ok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Ok.Image = CType(resources.GetObject("Btn_Ok.Image"), System.Drawing.Image)
        Me.Btn_Ok.Image_Disable = Nothing
        Me.Btn_Ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ok.Location = New System.Drawing.Point(262, 290)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(110, 20)
        Me.Btn_Ok.TabIndex = 101
        Me.Btn_Ok.Text = "OK"
        '
        'Btn_Annulla
        '
        Me.Btn_Annulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Annulla.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Annulla.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Annulla.Image = CType(resources.GetObject("Btn_Annulla.Image"), System.Drawing.Image)
        Me.Btn_Annulla.Image_BackColor = System.Drawing.Color.Maroon
        Me.Btn_Annulla.Image_Disable = Nothing
        Me.Btn_Annulla.Image_OverColor = System.Drawing.Color.Red
        Me.Btn_Annulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Annulla.Location = New System.Drawing.Point(382, 290)
        Me.Btn_Annulla.Name = "Btn_Annulla"
        Me.Btn_Annulla.Size = New System.Drawing.Size(110, 20)
        Me.Btn_Annulla.TabIndex = 102
        Me.Btn_Annulla.Text = "Annulla"
        '
        'Pan_Prepagata
        '
        Me.Pan_Prepagata.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Prepagata.BorderSize = 1
        Me.Pan_Prepagata.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Prepagata.Controls.Add(Me.Li_Valore2)
        Me.Pan_Prepagata.Controls.Add(Me.Label1)
        Me.Pan_Prepagata.Controls.Add(Me.L_Nascita_Luogo)
        Me.Pan_Prepagata.Controls.Add(Me.T_Prepagata)
        Me.Pan_Prepagata.Controls.Add(Me.Li_Valore)
        Me.Pan_Prepagata.Controls.Add(Me.Label8)
        Me.Pan_Prepagata.Controls.Add(Me.L_Obb_Nome)
        Me.Pan_Prepagata.Location = New System.Drawing.Point(10, 10)
        Me.Pan_Prepagata.Name = "Pan_Prepagata"
        Me.Pan_Prepagata.Size = New System.Drawing.Size(485, 85)
        Me.Pan_Prepagata.TabIndex = 0
        Me.Pan_Prepagata.Titolo = "Informazioni Prepagata"
        Me.Pan_Prepagata.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Prepagata.Titolo_Height = "20"
        Me.Pan_Prepagata.Titolo_Shadow = True
        '
        'Li_Valore2
        '
        Me.Li_Valore2.Location = New System.Drawing.Point(110, 55)
        Me.Li_Valore2.MaxLength = 8
        Me.Li_Valore2.Name = "Li_Valore2"
        Me.Li_Valore2.Size = New System.Drawing.Size(130, 22)
        Me.Li_Valore2.TabIndex = 2
        Me.Li_Valore2.Text = ""
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(245, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 22)
        Me.Label1.TabIndex = 142
        Me.Label1.Text = "*"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Obb_Nome
        '
        Me.L_Obb_Nome.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Obb_Nome.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_Nome.Location = New System.Drawing.Point(245, 30)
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
        Me.Pan_Cliente_Find.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Cliente_Find.Controls.Add(Me.Li_Result)
        Me.Pan_Cliente_Find.Controls.Add(Me.Btn_Find)
        Me.Pan_Cliente_Find.Controls.Add(Me.L_Nome)
        Me.Pan_Cliente_Find.Controls.Add(Me.T_Cognome)
        Me.Pan_Cliente_Find.Controls.Add(Me.L_Cognome)
        Me.Pan_Cliente_Find.Controls.Add(Me.T_Nome)
        Me.Pan_Cliente_Find.Location = New System.Drawing.Point(10, 100)
        Me.Pan_Cliente_Find.Name = "Pan_Cliente_Find"
        Me.Pan_Cliente_Find.Size = New System.Drawing.Size(485, 185)
        Me.Pan_Cliente_Find.TabIndex = 10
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
        Me.Li_Result.FullRowSelect = True
        Me.Li_Result.GridLines = True
        Me.Li_Result.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.Li_Result.Location = New System.Drawing.Point(0, 85)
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
        'Fr_Rec_Prepagate
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(504, 318)
        Me.Controls.Add(Me.Pan_Cliente_Find)
        Me.Controls.Add(Me.Pan_Prepagata)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.Btn_Annulla)
        Me.Controls.Add(Me.Btn_New_Cliente)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Rec_Prepagate"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Vendita Prepagata"
        Me.Pan_Prepagata.ResumeLayout(False)
        Me.Pan_Cliente_Find.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
