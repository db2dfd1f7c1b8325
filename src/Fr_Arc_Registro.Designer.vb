<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Arc_Registro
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

    Friend WithEvents Pan_Left As System.Windows.Forms.Panel
    Friend WithEvents PBar As VelriTec.FxProgressBar
    Friend WithEvents Pan_Check As VelriTec.FxPanel
    Friend WithEvents Btn_DelFind As VelriTec.FxButton
    Friend WithEvents Btn_Find As VelriTec.FxButton
    Friend WithEvents CMenu_Registro As System.Windows.Forms.ContextMenu
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents L_Nome As System.Windows.Forms.Label
    Friend WithEvents L_Cognome As System.Windows.Forms.Label
    Friend WithEvents T_Nome As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents T_Pos_Nome As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Print As VelriTec.FxButton
    Friend WithEvents Co_TipoMov As System.Windows.Forms.ComboBox
    Friend WithEvents Co_Accesso As System.Windows.Forms.ComboBox
    Friend WithEvents Col_Data As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Ora As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_OraFine As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Durata As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Tipo As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Accesso As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Postazione_1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Postazione_2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Nome As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Nascita As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Residenza As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Documento As System.Windows.Forms.ColumnHeader
    Friend WithEvents Li_Registro As System.Windows.Forms.ListView
    Friend WithEvents Pan_Intervallo As VelriTec.FxPanel
    Friend WithEvents Data_2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Data_1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Pan_Tot As VelriTec.FxPanel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents L_Navigazione_Num As System.Windows.Forms.Label
    Friend WithEvents L_Navigazione_Time As System.Windows.Forms.Label
    Friend WithEvents L_Servizi_Time As System.Windows.Forms.Label
    Friend WithEvents L_Servizi_Num As System.Windows.Forms.Label
    Friend WithEvents L_Tot_Num As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents L_Tot_Time As System.Windows.Forms.Label
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents Print_Result As System.Drawing.Printing.PrintDocument
    Friend WithEvents Print_Registro As System.Drawing.Printing.PrintDocument
    Friend WithEvents Menu_Log As System.Windows.Forms.MenuItem
    Friend WithEvents Btn_Esporta As VelriTec.FxButton
    Friend WithEvents Save_Esporta As System.Windows.Forms.SaveFileDialog

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Arc_Registro))
        Me.CMenu_Registro = New System.Windows.Forms.ContextMenu
        Me.Menu_Log = New System.Windows.Forms.MenuItem
        Me.Pan_Left = New System.Windows.Forms.Panel
        Me.Btn_Esporta = New VelriTec.FxButton(Me.components)
        Me.Pan_Tot = New VelriTec.FxPanel
        Me.L_Tot_Num = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.L_Tot_Time = New System.Windows.Forms.Label
        Me.L_Servizi_Num = New System.Windows.Forms.Label
        Me.L_Navigazione_Num = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.L_Navigazione_Time = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.L_Servizi_Time = New System.Windows.Forms.Label
        Me.Pan_Intervallo = New VelriTec.FxPanel
        Me.Data_2 = New System.Windows.Forms.DateTimePicker
        Me.Data_1 = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Btn_Find = New VelriTec.FxButton(Me.components)
        Me.Btn_DelFind = New VelriTec.FxButton(Me.components)
        Me.Btn_Print = New VelriTec.FxButton(Me.components)
        Me.Pan_Check = New VelriTec.FxPanel
        Me.Label7 = New System.Windows.Forms.Label
        Me.L_Nome = New System.Windows.Forms.Label
        Me.L_Cognome = New System.Windows.Forms.Label
        Me.T_Nome = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.T_Pos_Nome = New System.Windows.Forms.TextBox
        Me.Co_TipoMov = New System.Windows.Forms.ComboBox
        Me.Co_Accesso = New System.Windows.Forms.ComboBox
        Me.PBar = New VelriTec.FxProgressBar
        Me.Col_Data = New System.Windows.Forms.ColumnHeader
        Me.Col_Ora = New System.Windows.Forms.ColumnHeader
        Me.Col_OraFine = New System.Windows.Forms.ColumnHeader
        Me.Col_Durata = New System.Windows.Forms.ColumnHeader
        Me.Col_Tipo = New System.Windows.Forms.ColumnHeader
        Me.Col_Accesso = New System.Windows.Forms.ColumnHeader
        Me.Col_Postazione_1 = New System.Windows.Forms.ColumnHeader
        Me.Col_Postazione_2 = New System.Windows.Forms.ColumnHeader
        Me.Col_Nome = New System.Windows.Forms.ColumnHeader
        Me.Col_Nascita = New System.Windows.Forms.ColumnHeader
        Me.Col_Residenza = New System.Windows.Forms.ColumnHeader
        Me.Col_Documento = New System.Windows.Forms.ColumnHeader
        Me.Li_Registro = New System.Windows.Forms.ListView
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.Print_Result = New System.Drawing.Printing.PrintDocument
        Me.Print_Registro = New System.Drawing.Printing.PrintDocument
        Me.Save_Esporta = New System.Windows.Forms.SaveFileDialog
        Me.Pan_Left.SuspendLayout()
        Me.Pan_Tot.SuspendLayout()
        Me.Pan_Intervallo.SuspendLayout()
        Me.Pan_Check.SuspendLayout()
        Me.SuspendLayout()
        '
        'CMenu_Registro
        '
        Me.CMenu_Registro.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_Log})
        '
        'Menu_Log
        '
        Me.Menu_Log.Index = 0
        Me.Menu_Log.Text = "Log Navigazione"
        '
        'Pan_Left
        '
        Me.Pan_Left.Controls.Add(Me.Btn_Esporta)
        Me.Pan_Left.Controls.Add(Me.Pan_Tot)
        Me.Pan_Left.Controls.Add(Me.Pan_Intervallo)
        Me.Pan_Left.Controls.Add(Me.Btn_Find)
        Me.Pan_Left.Controls.Add(Me.Btn_DelFind)
        Me.Pan_Left.Controls.Add(Me.Btn_Print)
        Me.Pan_Left.Controls.Add(Me.Pan_Check)
        Me.Pan_Left.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_Left.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Left.Location = New System.Drawing.Point(0, 0)
        Me.Pan_Left.Name = "Pan_Left"
        Me.Pan_Left.Size = New System.Drawing.Size(712, 140)
        Me.Pan_Left.TabIndex = 106
        '
        'Btn_Esporta
        '
        Me.Btn_Esporta.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Esporta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Esporta.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Esporta.ForeColor = System.Drawing.Color.Black
        Me.Btn_Esporta.Image = CType(resources.GetObject("Btn_Esporta.Image"), System.Drawing.Image)
        Me.Btn_Esporta.Image_Disable = Nothing
        Me.Btn_Esporta.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Esporta.Location = New System.Drawing.Point(430, 115)
        Me.Btn_Esporta.Name = "Btn_Esporta"
        Me.Btn_Esporta.Size = New System.Drawing.Size(100, 20)
        Me.Btn_Esporta.TabIndex = 46
        Me.Btn_Esporta.Text = "Esporta"
        '
        'Pan_Tot
        '
        Me.Pan_Tot.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Tot.BorderSize = 1
        Me.Pan_Tot.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Tot.Controls.Add(Me.L_Tot_Num)
        Me.Pan_Tot.Controls.Add(Me.Label8)
        Me.Pan_Tot.Controls.Add(Me.L_Tot_Time)
        Me.Pan_Tot.Controls.Add(Me.L_Servizi_Num)
        Me.Pan_Tot.Controls.Add(Me.L_Navigazione_Num)
        Me.Pan_Tot.Controls.Add(Me.Label6)
        Me.Pan_Tot.Controls.Add(Me.L_Navigazione_Time)
        Me.Pan_Tot.Controls.Add(Me.Label4)
        Me.Pan_Tot.Controls.Add(Me.L_Servizi_Time)
        Me.Pan_Tot.Location = New System.Drawing.Point(540, 5)
        Me.Pan_Tot.Name = "Pan_Tot"
        Me.Pan_Tot.Size = New System.Drawing.Size(160, 130)
        Me.Pan_Tot.TabIndex = 30
        Me.Pan_Tot.Titolo = "Totali"
        Me.Pan_Tot.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Tot.Titolo_Height = "20"
        Me.Pan_Tot.Titolo_Shadow = True
        '
        'L_Tot_Num
        '
        Me.L_Tot_Num.BackColor = System.Drawing.Color.Transparent
        Me.L_Tot_Num.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Tot_Num.ForeColor = System.Drawing.Color.Black
        Me.L_Tot_Num.Location = New System.Drawing.Point(5, 110)
        Me.L_Tot_Num.Name = "L_Tot_Num"
        Me.L_Tot_Num.Size = New System.Drawing.Size(55, 15)
        Me.L_Tot_Num.TabIndex = 10
        Me.L_Tot_Num.Text = "0"
        Me.L_Tot_Num.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(5, 95)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(150, 15)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Totale:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Tot_Time
        '
        Me.L_Tot_Time.BackColor = System.Drawing.Color.Transparent
        Me.L_Tot_Time.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Tot_Time.ForeColor = System.Drawing.Color.Black
        Me.L_Tot_Time.Location = New System.Drawing.Point(65, 110)
        Me.L_Tot_Time.Name = "L_Tot_Time"
        Me.L_Tot_Time.Size = New System.Drawing.Size(90, 15)
        Me.L_Tot_Time.TabIndex = 8
        Me.L_Tot_Time.Text = "0''"
        Me.L_Tot_Time.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Servizi_Num
        '
        Me.L_Servizi_Num.BackColor = System.Drawing.Color.Transparent
        Me.L_Servizi_Num.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Servizi_Num.ForeColor = System.Drawing.Color.DarkGreen
        Me.L_Servizi_Num.Location = New System.Drawing.Point(5, 75)
        Me.L_Servizi_Num.Name = "L_Servizi_Num"
        Me.L_Servizi_Num.Size = New System.Drawing.Size(55, 15)
        Me.L_Servizi_Num.TabIndex = 7
        Me.L_Servizi_Num.Text = "0"
        Me.L_Servizi_Num.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Navigazione_Num
        '
        Me.L_Navigazione_Num.BackColor = System.Drawing.Color.Transparent
        Me.L_Navigazione_Num.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Navigazione_Num.ForeColor = System.Drawing.Color.MidnightBlue
        Me.L_Navigazione_Num.Location = New System.Drawing.Point(5, 40)
        Me.L_Navigazione_Num.Name = "L_Navigazione_Num"
        Me.L_Navigazione_Num.Size = New System.Drawing.Size(55, 15)
        Me.L_Navigazione_Num.TabIndex = 0
        Me.L_Navigazione_Num.Text = "0"
        Me.L_Navigazione_Num.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label6.Location = New System.Drawing.Point(5, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(150, 15)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Navigazione:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Navigazione_Time
        '
        Me.L_Navigazione_Time.BackColor = System.Drawing.Color.Transparent
        Me.L_Navigazione_Time.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Navigazione_Time.ForeColor = System.Drawing.Color.MidnightBlue
        Me.L_Navigazione_Time.Location = New System.Drawing.Point(65, 40)
        Me.L_Navigazione_Time.Name = "L_Navigazione_Time"
        Me.L_Navigazione_Time.Size = New System.Drawing.Size(90, 15)
        Me.L_Navigazione_Time.TabIndex = 2
        Me.L_Navigazione_Time.Text = "0''"
        Me.L_Navigazione_Time.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label4.Location = New System.Drawing.Point(5, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(150, 15)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Servizi:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Servizi_Time
        '
        Me.L_Servizi_Time.BackColor = System.Drawing.Color.Transparent
        Me.L_Servizi_Time.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Servizi_Time.ForeColor = System.Drawing.Color.DarkGreen
        Me.L_Servizi_Time.Location = New System.Drawing.Point(65, 75)
        Me.L_Servizi_Time.Name = "L_Servizi_Time"
        Me.L_Servizi_Time.Size = New System.Drawing.Size(90, 15)
        Me.L_Servizi_Time.TabIndex = 1
        Me.L_Servizi_Time.Text = "0''"
        Me.L_Servizi_Time.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'Btn_Find
        '
        Me.Btn_Find.BorderShadow = VelriTec.FxButton.ShadowEnum.No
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
        Me.Btn_DelFind.BorderShadow = VelriTec.FxButton.ShadowEnum.No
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
        Me.Btn_Print.BorderShadow = VelriTec.FxButton.ShadowEnum.No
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
        'Pan_Check
        '
        Me.Pan_Check.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Check.BorderSize = 1
        Me.Pan_Check.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Check.Controls.Add(Me.Label7)
        Me.Pan_Check.Controls.Add(Me.L_Nome)
        Me.Pan_Check.Controls.Add(Me.L_Cognome)
        Me.Pan_Check.Controls.Add(Me.T_Nome)
        Me.Pan_Check.Controls.Add(Me.Label5)
        Me.Pan_Check.Controls.Add(Me.T_Pos_Nome)
        Me.Pan_Check.Controls.Add(Me.Co_TipoMov)
        Me.Pan_Check.Controls.Add(Me.Co_Accesso)
        Me.Pan_Check.Location = New System.Drawing.Point(10, 5)
        Me.Pan_Check.Name = "Pan_Check"
        Me.Pan_Check.Size = New System.Drawing.Size(300, 130)
        Me.Pan_Check.TabIndex = 0
        Me.Pan_Check.Titolo = "Filtro Ricerca"
        Me.Pan_Check.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Check.Titolo_Height = "20"
        Me.Pan_Check.Titolo_Shadow = True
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
        Me.L_Nome.Text = "Accesso:"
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
        Me.T_Nome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.T_Pos_Nome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Pos_Nome.Location = New System.Drawing.Point(90, 100)
        Me.T_Pos_Nome.MaxLength = 50
        Me.T_Pos_Nome.Name = "T_Pos_Nome"
        Me.T_Pos_Nome.Size = New System.Drawing.Size(200, 21)
        Me.T_Pos_Nome.TabIndex = 4
        Me.T_Pos_Nome.Text = ""
        '
        'Co_TipoMov
        '
        Me.Co_TipoMov.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Co_TipoMov.Location = New System.Drawing.Point(90, 75)
        Me.Co_TipoMov.Name = "Co_TipoMov"
        Me.Co_TipoMov.Size = New System.Drawing.Size(200, 21)
        Me.Co_TipoMov.TabIndex = 3
        Me.Co_TipoMov.Text = "ComboBox1"
        '
        'Co_Accesso
        '
        Me.Co_Accesso.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Co_Accesso.Location = New System.Drawing.Point(90, 50)
        Me.Co_Accesso.Name = "Co_Accesso"
        Me.Co_Accesso.Size = New System.Drawing.Size(200, 21)
        Me.Co_Accesso.TabIndex = 2
        Me.Co_Accesso.Text = "ComboBox1"
        '
        'PBar
        '
        Me.PBar.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.PBar.BorderCurvature = 0
        Me.PBar.BorderShadow = VelriTec.FxProgressBar.ShadowEnum.No
        Me.PBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.PBar.Location = New System.Drawing.Point(0, 140)
        Me.PBar.Name = "PBar"
        Me.PBar.Size = New System.Drawing.Size(712, 13)
        Me.PBar.TabIndex = 23
        Me.PBar.Text = "ProgressBar1"
        '
        'Col_Data
        '
        Me.Col_Data.Text = "Data"
        Me.Col_Data.Width = 100
        '
        'Col_Ora
        '
        Me.Col_Ora.Text = "Ora Inizio"
        Me.Col_Ora.Width = 80
        '
        'Col_OraFine
        '
        Me.Col_OraFine.Text = "Ora Fine"
        Me.Col_OraFine.Width = 80
        '
        'Col_Durata
        '
        Me.Col_Durata.Text = "Durata"
        Me.Col_Durata.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Col_Tipo
        '
        Me.Col_Tipo.Text = "Tipo Servizio"
        Me.Col_Tipo.Width = 100
        '
        'Col_Accesso
        '
        Me.Col_Accesso.Text = "Tipo Accesso"
        Me.Col_Accesso.Width = 100
        '
        'Col_Postazione_1
        '
        Me.Col_Postazione_1.Text = "Postazione Nome"
        Me.Col_Postazione_1.Width = 0
        '
        'Col_Postazione_2
        '
        Me.Col_Postazione_2.Text = "Postazione Nome IP"
        Me.Col_Postazione_2.Width = 0
        '
        'Col_Nome
        '
        Me.Col_Nome.Text = "Nome Utente"
        Me.Col_Nome.Width = 200
        '
        'Col_Nascita
        '
        Me.Col_Nascita.Text = "Data e Luogo di Nascita"
        Me.Col_Nascita.Width = 100
        '
        'Col_Residenza
        '
        Me.Col_Residenza.Text = "Residenza"
        Me.Col_Residenza.Width = 100
        '
        'Col_Documento
        '
        Me.Col_Documento.Text = "Tipo e Numero Documento"
        Me.Col_Documento.Width = 100
        '
        'Li_Registro
        '
        Me.Li_Registro.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Li_Registro.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Col_Data, Me.Col_Ora, Me.Col_OraFine, Me.Col_Durata, Me.Col_Tipo, Me.Col_Accesso, Me.Col_Postazione_1, Me.Col_Postazione_2, Me.Col_Nome, Me.Col_Nascita, Me.Col_Residenza, Me.Col_Documento})
        Me.Li_Registro.ContextMenu = Me.CMenu_Registro
        Me.Li_Registro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Li_Registro.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Li_Registro.FullRowSelect = True
        Me.Li_Registro.GridLines = True
        Me.Li_Registro.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.Li_Registro.Location = New System.Drawing.Point(0, 153)
        Me.Li_Registro.MultiSelect = False
        Me.Li_Registro.Name = "Li_Registro"
        Me.Li_Registro.Size = New System.Drawing.Size(712, 220)
        Me.Li_Registro.TabIndex = 31
        Me.Li_Registro.View = System.Windows.Forms.View.Details
        '
        'Save_Esporta
        '
        Me.Save_Esporta.Filter = "File Excel|*.xls|File di Testo|*.txt"
        '
        'Fr_Arc_Registro
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(712, 373)
        Me.Controls.Add(Me.Li_Registro)
        Me.Controls.Add(Me.PBar)
        Me.Controls.Add(Me.Pan_Left)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(720, 400)
        Me.Name = "Fr_Arc_Registro"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registro Identità"
        Me.Pan_Left.ResumeLayout(False)
        Me.Pan_Tot.ResumeLayout(False)
        Me.Pan_Intervallo.ResumeLayout(False)
        Me.Pan_Check.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
