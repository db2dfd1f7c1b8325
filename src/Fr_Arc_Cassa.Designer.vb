Partial Class Fr_Arc_Cassa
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

    Friend WithEvents Pan_Left As System.Windows.Forms.Panel
    Friend WithEvents Btn_Print As FxButton
    Friend WithEvents Btn_Find As FxButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents L_Nome As System.Windows.Forms.Label
    Friend WithEvents L_Cognome As System.Windows.Forms.Label
    Friend WithEvents T_Nome As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents T_Pos_Nome As System.Windows.Forms.TextBox
    Friend WithEvents Co_TipoMov As System.Windows.Forms.ComboBox
    Friend WithEvents Co_Accesso As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_DelFind As FxButton
    Friend WithEvents PBar As FxProgressBar
    Friend WithEvents Li_Cassa As System.Windows.Forms.ListView
    Friend WithEvents Col_Data As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Tipo As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Entrata As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Uscita As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Cliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Postazione As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Utente As System.Windows.Forms.ColumnHeader
    Friend WithEvents L_Tot_in As System.Windows.Forms.Label
    Friend WithEvents L_Tot_out As System.Windows.Forms.Label
    Friend WithEvents L_Tot As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Data_1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Pan_Intervallo As FxPanel
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents Data_2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents L_Bonus As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents L_Nav As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Pan_Filtri As FxPanel
    Friend WithEvents Pan_Tot As FxPanel
    Friend WithEvents CMenu_Cassa As System.Windows.Forms.ContextMenu
    Friend WithEvents Menu_Pagato As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Scontrino As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Print As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Print_Cassa As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents Save_Esporta As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Menu_Del As System.Windows.Forms.MenuItem
    Friend WithEvents Btn_Esporta As FxButton
    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Arc_Cassa))
        Me.Pan_Left = New System.Windows.Forms.Panel
        Me.Btn_Esporta = New FxButton(Me.components)
        Me.Pan_Tot = New FxPanel
        Me.L_Nav = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.L_Tot_in = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.L_Tot = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.L_Tot_out = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.L_Bonus = New System.Windows.Forms.Label
        Me.Pan_Intervallo = New FxPanel
        Me.Data_2 = New System.Windows.Forms.DateTimePicker
        Me.Data_1 = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Pan_Filtri = New FxPanel
        Me.Label7 = New System.Windows.Forms.Label
        Me.L_Nome = New System.Windows.Forms.Label
        Me.L_Cognome = New System.Windows.Forms.Label
        Me.T_Nome = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.T_Pos_Nome = New System.Windows.Forms.TextBox
        Me.Co_TipoMov = New System.Windows.Forms.ComboBox
        Me.Co_Accesso = New System.Windows.Forms.ComboBox
        Me.Btn_Find = New FxButton(Me.components)
        Me.Btn_DelFind = New FxButton(Me.components)
        Me.Btn_Print = New FxButton(Me.components)
        Me.PBar = New FxProgressBar
        Me.Li_Cassa = New System.Windows.Forms.ListView
        Me.Col_Data = New System.Windows.Forms.ColumnHeader
        Me.Col_Tipo = New System.Windows.Forms.ColumnHeader
        Me.Col_Entrata = New System.Windows.Forms.ColumnHeader
        Me.Col_Uscita = New System.Windows.Forms.ColumnHeader
        Me.Col_Cliente = New System.Windows.Forms.ColumnHeader
        Me.Col_Postazione = New System.Windows.Forms.ColumnHeader
        Me.Col_Utente = New System.Windows.Forms.ColumnHeader
        Me.CMenu_Cassa = New System.Windows.Forms.ContextMenu
        Me.Menu_Pagato = New System.Windows.Forms.MenuItem
        Me.Menu_Del = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.Menu_Print = New System.Windows.Forms.MenuItem
        Me.Menu_Scontrino = New System.Windows.Forms.MenuItem
        Me.Save_Esporta = New System.Windows.Forms.SaveFileDialog
        Me.Print_Cassa = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Pan_Left.SuspendLayout()
        Me.Pan_Tot.SuspendLayout()
        Me.Pan_Intervallo.SuspendLayout()
        Me.Pan_Filtri.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pan_Left
        '
        Me.Pan_Left.Controls.Add(Me.Btn_Esporta)
        Me.Pan_Left.Controls.Add(Me.Pan_Tot)
        Me.Pan_Left.Controls.Add(Me.Pan_Intervallo)
        Me.Pan_Left.Controls.Add(Me.Pan_Filtri)
        Me.Pan_Left.Controls.Add(Me.Btn_Find)
        Me.Pan_Left.Controls.Add(Me.Btn_DelFind)
        Me.Pan_Left.Controls.Add(Me.Btn_Print)
        Me.Pan_Left.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_Left.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Left.Location = New System.Drawing.Point(0, 0)
        Me.Pan_Left.Name = "Pan_Left"
        Me.Pan_Left.Size = New System.Drawing.Size(712, 140)
        Me.Pan_Left.TabIndex = 107
        '
        'Btn_Esporta
        '
        Me.Btn_Esporta.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Esporta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Esporta.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Esporta.ForeColor = System.Drawing.Color.Black
        Me.Btn_Esporta.Image = CType(resources.GetObject("Btn_Esporta.Image"), System.Drawing.Image)
        Me.Btn_Esporta.Image_Disable = Nothing
        Me.Btn_Esporta.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Esporta.Location = New System.Drawing.Point(430, 115)
        Me.Btn_Esporta.Name = "Btn_Esporta"
        Me.Btn_Esporta.Size = New System.Drawing.Size(100, 20)
        Me.Btn_Esporta.TabIndex = 45
        Me.Btn_Esporta.Text = "Esporta"
        '
        'Pan_Tot
        '
        Me.Pan_Tot.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Tot.BorderSize = 1
        Me.Pan_Tot.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Tot.Controls.Add(Me.L_Nav)
        Me.Pan_Tot.Controls.Add(Me.Label1)
        Me.Pan_Tot.Controls.Add(Me.L_Tot_in)
        Me.Pan_Tot.Controls.Add(Me.Label8)
        Me.Pan_Tot.Controls.Add(Me.Label6)
        Me.Pan_Tot.Controls.Add(Me.L_Tot)
        Me.Pan_Tot.Controls.Add(Me.Label4)
        Me.Pan_Tot.Controls.Add(Me.L_Tot_out)
        Me.Pan_Tot.Controls.Add(Me.Label9)
        Me.Pan_Tot.Controls.Add(Me.L_Bonus)
        Me.Pan_Tot.Location = New System.Drawing.Point(540, 5)
        Me.Pan_Tot.Name = "Pan_Tot"
        Me.Pan_Tot.Size = New System.Drawing.Size(160, 130)
        Me.Pan_Tot.TabIndex = 23
        Me.Pan_Tot.Titolo = "Totali"
        Me.Pan_Tot.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Tot.Titolo_Height = "20"
        Me.Pan_Tot.Titolo_Shadow = True
        '
        'L_Nav
        '
        Me.L_Nav.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Nav.ForeColor = System.Drawing.Color.MidnightBlue
        Me.L_Nav.Location = New System.Drawing.Point(85, 85)
        Me.L_Nav.Name = "L_Nav"
        Me.L_Nav.Size = New System.Drawing.Size(70, 20)
        Me.L_Nav.TabIndex = 6
        Me.L_Nav.Text = "0,00"
        Me.L_Nav.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.ForestGreen
        Me.Label1.Location = New System.Drawing.Point(5, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 20)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Entrate:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Tot_in
        '
        Me.L_Tot_in.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Tot_in.ForeColor = System.Drawing.Color.ForestGreen
        Me.L_Tot_in.Location = New System.Drawing.Point(85, 25)
        Me.L_Tot_in.Name = "L_Tot_in"
        Me.L_Tot_in.Size = New System.Drawing.Size(70, 20)
        Me.L_Tot_in.TabIndex = 0
        Me.L_Tot_in.Text = "0,00"
        Me.L_Tot_in.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label8.Location = New System.Drawing.Point(5, 85)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 20)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Navigazione:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(5, 65)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 20)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Guadagno:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Tot
        '
        Me.L_Tot.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Tot.Location = New System.Drawing.Point(85, 65)
        Me.L_Tot.Name = "L_Tot"
        Me.L_Tot.Size = New System.Drawing.Size(70, 20)
        Me.L_Tot.TabIndex = 2
        Me.L_Tot.Text = "0,00"
        Me.L_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(5, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 20)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Uscite:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Tot_out
        '
        Me.L_Tot_out.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Tot_out.ForeColor = System.Drawing.Color.Red
        Me.L_Tot_out.Location = New System.Drawing.Point(85, 45)
        Me.L_Tot_out.Name = "L_Tot_out"
        Me.L_Tot_out.Size = New System.Drawing.Size(70, 20)
        Me.L_Tot_out.TabIndex = 1
        Me.L_Tot_out.Text = "0,00"
        Me.L_Tot_out.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label9.Location = New System.Drawing.Point(5, 105)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 20)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Bonus:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Bonus
        '
        Me.L_Bonus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Bonus.ForeColor = System.Drawing.Color.MidnightBlue
        Me.L_Bonus.Location = New System.Drawing.Point(85, 105)
        Me.L_Bonus.Name = "L_Bonus"
        Me.L_Bonus.Size = New System.Drawing.Size(70, 20)
        Me.L_Bonus.TabIndex = 8
        Me.L_Bonus.Text = "0,00"
        Me.L_Bonus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Pan_Intervallo
        '
        Me.Pan_Intervallo.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Intervallo.BorderSize = 1
        Me.Pan_Intervallo.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Intervallo.Controls.Add(Me.Data_2)
        Me.Pan_Intervallo.Controls.Add(Me.Data_1)
        Me.Pan_Intervallo.Controls.Add(Me.Label2)
        Me.Pan_Intervallo.Controls.Add(Me.Label3)
        Me.Pan_Intervallo.Location = New System.Drawing.Point(320, 5)
        Me.Pan_Intervallo.Name = "Pan_Intervallo"
        Me.Pan_Intervallo.Size = New System.Drawing.Size(210, 80)
        Me.Pan_Intervallo.TabIndex = 10
        Me.Pan_Intervallo.Titolo = "Intervallo Date"
        Me.Pan_Intervallo.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Intervallo.Titolo_Height = "20"
        Me.Pan_Intervallo.Titolo_Shadow = True
        '
        'Data_2
        '
        Me.Data_2.Checked = False
        Me.Data_2.CustomFormat = "dd MMM yyyy"
        Me.Data_2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Data_2.Location = New System.Drawing.Point(95, 50)
        Me.Data_2.Name = "Data_2"
        Me.Data_2.Size = New System.Drawing.Size(105, 21)
        Me.Data_2.TabIndex = 12
        '
        'Data_1
        '
        Me.Data_1.Checked = False
        Me.Data_1.CustomFormat = "dd MMM yyyy"
        Me.Data_1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Data_1.Location = New System.Drawing.Point(95, 25)
        Me.Data_1.Name = "Data_1"
        Me.Data_1.Size = New System.Drawing.Size(105, 21)
        Me.Data_1.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(5, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 22)
        Me.Label2.TabIndex = 66
        Me.Label2.Text = "Alla Data:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(5, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 22)
        Me.Label3.TabIndex = 63
        Me.Label3.Text = "Dalla Data:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Pan_Filtri
        '
        Me.Pan_Filtri.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Filtri.BorderSize = 1
        Me.Pan_Filtri.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Filtri.Controls.Add(Me.Label7)
        Me.Pan_Filtri.Controls.Add(Me.L_Nome)
        Me.Pan_Filtri.Controls.Add(Me.L_Cognome)
        Me.Pan_Filtri.Controls.Add(Me.T_Nome)
        Me.Pan_Filtri.Controls.Add(Me.Label5)
        Me.Pan_Filtri.Controls.Add(Me.T_Pos_Nome)
        Me.Pan_Filtri.Controls.Add(Me.Co_TipoMov)
        Me.Pan_Filtri.Controls.Add(Me.Co_Accesso)
        Me.Pan_Filtri.Location = New System.Drawing.Point(10, 5)
        Me.Pan_Filtri.Name = "Pan_Filtri"
        Me.Pan_Filtri.Size = New System.Drawing.Size(300, 130)
        Me.Pan_Filtri.TabIndex = 0
        Me.Pan_Filtri.Titolo = "Filtro Ricerca"
        Me.Pan_Filtri.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Filtri.Titolo_Height = "20"
        Me.Pan_Filtri.Titolo_Shadow = True
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(5, 75)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 22)
        Me.Label7.TabIndex = 72
        Me.Label7.Text = "Tipo Movim.:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Nome
        '
        Me.L_Nome.Location = New System.Drawing.Point(5, 50)
        Me.L_Nome.Name = "L_Nome"
        Me.L_Nome.Size = New System.Drawing.Size(80, 22)
        Me.L_Nome.TabIndex = 66
        Me.L_Nome.Text = "Tipologia:"
        Me.L_Nome.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Cognome
        '
        Me.L_Cognome.Location = New System.Drawing.Point(5, 25)
        Me.L_Cognome.Name = "L_Cognome"
        Me.L_Cognome.Size = New System.Drawing.Size(80, 22)
        Me.L_Cognome.TabIndex = 63
        Me.L_Cognome.Text = "Cliente:"
        Me.L_Cognome.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Nome
        '
        Me.T_Nome.Location = New System.Drawing.Point(90, 25)
        Me.T_Nome.MaxLength = 50
        Me.T_Nome.Name = "T_Nome"
        Me.T_Nome.Size = New System.Drawing.Size(200, 21)
        Me.T_Nome.TabIndex = 1
        Me.T_Nome.Text = ""
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(5, 100)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 22)
        Me.Label5.TabIndex = 70
        Me.Label5.Text = "Postazione:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Pos_Nome
        '
        Me.T_Pos_Nome.Location = New System.Drawing.Point(90, 100)
        Me.T_Pos_Nome.MaxLength = 50
        Me.T_Pos_Nome.Name = "T_Pos_Nome"
        Me.T_Pos_Nome.Size = New System.Drawing.Size(200, 21)
        Me.T_Pos_Nome.TabIndex = 4
        Me.T_Pos_Nome.Text = ""
        '
        'Co_TipoMov
        '
        Me.Co_TipoMov.Location = New System.Drawing.Point(90, 75)
        Me.Co_TipoMov.Name = "Co_TipoMov"
        Me.Co_TipoMov.Size = New System.Drawing.Size(200, 21)
        Me.Co_TipoMov.TabIndex = 3
        Me.Co_TipoMov.Text = "ComboBox1"
        '
        'Co_Accesso
        '
        Me.Co_Accesso.Location = New System.Drawing.Point(90, 50)
        Me.Co_Accesso.Name = "Co_Accesso"
        Me.Co_Accesso.Size = New System.Drawing.Size(200, 21)
        Me.Co_Accesso.TabIndex = 2
        Me.Co_Accesso.Text = "ComboBox1"
        '
        'Btn_Find
        '
        Me.Btn_Find.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Find.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Find.Image = CType(resources.GetObject("Btn_Find.Image"), System.Drawing.Image)
        Me.Btn_Find.Image_Disable = Nothing
        Me.Btn_Find.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Find.Location = New System.Drawing.Point(320, 90)
        Me.Btn_Find.Name = "Btn_Find"
        Me.Btn_Find.Size = New System.Drawing.Size(210, 20)
        Me.Btn_Find.TabIndex = 20
        Me.Btn_Find.Text = "Avvia Ricerca"
        '
        'Btn_DelFind
        '
        Me.Btn_DelFind.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_DelFind.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_DelFind.Image = CType(resources.GetObject("Btn_DelFind.Image"), System.Drawing.Image)
        Me.Btn_DelFind.Image_BackColor = System.Drawing.Color.Maroon
        Me.Btn_DelFind.Image_Disable = Nothing
        Me.Btn_DelFind.Image_OverColor = System.Drawing.Color.Red
        Me.Btn_DelFind.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_DelFind.Location = New System.Drawing.Point(320, 90)
        Me.Btn_DelFind.Name = "Btn_DelFind"
        Me.Btn_DelFind.Size = New System.Drawing.Size(210, 20)
        Me.Btn_DelFind.TabIndex = 22
        Me.Btn_DelFind.Text = "Annulla Ricerca"
        Me.Btn_DelFind.Visible = False
        '
        'Btn_Print
        '
        Me.Btn_Print.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Print.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Print.Image = CType(resources.GetObject("Btn_Print.Image"), System.Drawing.Image)
        Me.Btn_Print.Image_Disable = Nothing
        Me.Btn_Print.Image_OverColor = System.Drawing.Color.Gray
        Me.Btn_Print.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Print.Location = New System.Drawing.Point(320, 115)
        Me.Btn_Print.Name = "Btn_Print"
        Me.Btn_Print.Size = New System.Drawing.Size(105, 20)
        Me.Btn_Print.TabIndex = 21
        Me.Btn_Print.Text = "Stampa"
        '
        'PBar
        '
        Me.PBar.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.PBar.BorderCurvature = 0
        Me.PBar.BorderShadow = FxProgressBar.ShadowEnum.No
        Me.PBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.PBar.Location = New System.Drawing.Point(0, 140)
        Me.PBar.Name = "PBar"
        Me.PBar.Size = New System.Drawing.Size(712, 13)
        Me.PBar.TabIndex = 108
        Me.PBar.Text = "ProgressBar1"
        '
        'Li_Cassa
        '
        Me.Li_Cassa.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Li_Cassa.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Col_Data, Me.Col_Tipo, Me.Col_Entrata, Me.Col_Uscita, Me.Col_Cliente, Me.Col_Postazione, Me.Col_Utente})
        Me.Li_Cassa.ContextMenu = Me.CMenu_Cassa
        Me.Li_Cassa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Li_Cassa.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Li_Cassa.FullRowSelect = True
        Me.Li_Cassa.GridLines = True
        Me.Li_Cassa.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.Li_Cassa.Location = New System.Drawing.Point(0, 153)
        Me.Li_Cassa.MultiSelect = False
        Me.Li_Cassa.Name = "Li_Cassa"
        Me.Li_Cassa.Size = New System.Drawing.Size(712, 220)
        Me.Li_Cassa.TabIndex = 30
        Me.Li_Cassa.View = System.Windows.Forms.View.Details
        '
        'Col_Data
        '
        Me.Col_Data.Text = "Data"
        Me.Col_Data.Width = 140
        '
        'Col_Tipo
        '
        Me.Col_Tipo.Text = "Tipologia"
        Me.Col_Tipo.Width = 100
        '
        'Col_Entrata
        '
        Me.Col_Entrata.Text = "Entrata"
        Me.Col_Entrata.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Col_Entrata.Width = 70
        '
        'Col_Uscita
        '
        Me.Col_Uscita.Text = "Uscita"
        Me.Col_Uscita.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Col_Uscita.Width = 70
        '
        'Col_Cliente
        '
        Me.Col_Cliente.Text = "Cliente"
        Me.Col_Cliente.Width = 110
        '
        'Col_Postazione
        '
        Me.Col_Postazione.Text = "Postazione"
        Me.Col_Postazione.Width = 110
        '
        'Col_Utente
        '
        Me.Col_Utente.Text = "Utente Server"
        Me.Col_Utente.Width = 110
        '
        'CMenu_Cassa
        '
        Me.CMenu_Cassa.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_Pagato, Me.Menu_Del, Me.MenuItem1, Me.Menu_Print, Me.Menu_Scontrino})
        '
        'Menu_Pagato
        '
        Me.Menu_Pagato.Index = 0
        Me.Menu_Pagato.Text = "Segna come Pagato"
        '
        'Menu_Del
        '
        Me.Menu_Del.Index = 1
        Me.Menu_Del.Text = "Elimina Riga"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 2
        Me.MenuItem1.Text = "-"
        '
        'Menu_Print
        '
        Me.Menu_Print.Index = 3
        Me.Menu_Print.Text = "Stampa Ricevuta"
        '
        'Menu_Scontrino
        '
        Me.Menu_Scontrino.Index = 4
        Me.Menu_Scontrino.Text = "Stampa Scontrino"
        '
        'Save_Esporta
        '
        Me.Save_Esporta.Filter = "File Excel|*.xls|File di Testo|*.txt"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "File Excel|*.xls|File di Testo|*.txt"
        '
        'Fr_Arc_Cassa
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(712, 373)
        Me.Controls.Add(Me.Li_Cassa)
        Me.Controls.Add(Me.PBar)
        Me.Controls.Add(Me.Pan_Left)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(720, 400)
        Me.Name = "Fr_Arc_Cassa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cassa"
        Me.Pan_Left.ResumeLayout(False)
        Me.Pan_Tot.ResumeLayout(False)
        Me.Pan_Intervallo.ResumeLayout(False)
        Me.Pan_Filtri.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
