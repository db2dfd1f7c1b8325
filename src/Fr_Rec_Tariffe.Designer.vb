<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Rec_Tariffe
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

    Friend WithEvents T_NomeTariffa As System.Windows.Forms.TextBox
    Friend WithEvents L_NomeTariffa As System.Windows.Forms.Label
    Friend WithEvents Pan_Tariffa As FxPanel
    Friend WithEvents L_Obb_Nome As System.Windows.Forms.Label
    Friend WithEvents L_Ora_Um_TempoMax As System.Windows.Forms.Label
    Friend WithEvents L_Ora_Um_Scalo As System.Windows.Forms.Label
    Friend WithEvents L_Ora_TempoMax As System.Windows.Forms.Label
    Friend WithEvents L_Ora_ScaloCredito As System.Windows.Forms.Label
    Friend WithEvents L_Ora_Scatto As System.Windows.Forms.Label
    Friend WithEvents L_Ora_Prezzo As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents T_Extra_Eta As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents L_Titolo As System.Windows.Forms.Label
    Friend WithEvents Btn_Annulla As FxButton
    Friend WithEvents Btn_Ok As FxButton
    Friend WithEvents L_CampiObbligatori As System.Windows.Forms.Label
    Friend WithEvents Panel5 As FxPanel
    Friend WithEvents Check_HappyHour As System.Windows.Forms.CheckedListBox
    Friend WithEvents Pan_HappyHour As FxPanel
    Friend WithEvents Pan_Programmi As FxPanel
    Friend WithEvents Check_Programmi As System.Windows.Forms.CheckedListBox
    Friend WithEvents Check_Prepagate As System.Windows.Forms.CheckedListBox
    Friend WithEvents Co_TempoMax As System.Windows.Forms.ComboBox
    Friend WithEvents Co_Intervallo As System.Windows.Forms.ComboBox
    Friend WithEvents Pan_Extra As FxPanel
    Friend WithEvents Check_Debito As System.Windows.Forms.CheckBox
    Friend WithEvents Co_Servizi As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents L_Debito_B As System.Windows.Forms.Label
    Friend WithEvents L_Debito_A As System.Windows.Forms.Label
    Friend WithEvents T_Debito As System.Windows.Forms.TextBox
    Friend WithEvents T_Scatto As System.Windows.Forms.TextBox
    Friend WithEvents T_Prezzo As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.T_NomeTariffa = New System.Windows.Forms.TextBox
        Me.L_NomeTariffa = New System.Windows.Forms.Label
        Me.Pan_Tariffa = New FxPanel
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.T_Scatto = New System.Windows.Forms.TextBox
        Me.T_Prezzo = New System.Windows.Forms.TextBox
        Me.Co_TempoMax = New System.Windows.Forms.ComboBox
        Me.Co_Intervallo = New System.Windows.Forms.ComboBox
        Me.L_Ora_Um_TempoMax = New System.Windows.Forms.Label
        Me.L_Ora_Um_Scalo = New System.Windows.Forms.Label
        Me.L_Ora_TempoMax = New System.Windows.Forms.Label
        Me.L_Ora_ScaloCredito = New System.Windows.Forms.Label
        Me.L_Ora_Scatto = New System.Windows.Forms.Label
        Me.L_Ora_Prezzo = New System.Windows.Forms.Label
        Me.L_Obb_Nome = New System.Windows.Forms.Label
        Me.Pan_Extra = New FxPanel
        Me.T_Debito = New System.Windows.Forms.TextBox
        Me.L_Debito_B = New System.Windows.Forms.Label
        Me.L_Debito_A = New System.Windows.Forms.Label
        Me.Co_Servizi = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Check_Debito = New System.Windows.Forms.CheckBox
        Me.T_Extra_Eta = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.L_Titolo = New System.Windows.Forms.Label
        Me.Pan_HappyHour = New FxPanel
        Me.Check_HappyHour = New System.Windows.Forms.CheckedListBox
        Me.Btn_Annulla = New FxButton(Me.components)
        Me.Btn_Ok = New FxButton(Me.components)
        Me.L_CampiObbligatori = New System.Windows.Forms.Label
        Me.Pan_Programmi = New FxPanel
        Me.Check_Programmi = New System.Windows.Forms.CheckedListBox
        Me.Panel5 = New FxPanel
        Me.Check_Prepagate = New System.Windows.Forms.CheckedListBox
        Me.Pan_Tariffa.SuspendLayout()
        Me.Pan_Extra.SuspendLayout()
        Me.Pan_HappyHour.SuspendLayout()
        Me.Pan_Programmi.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'T_NomeTariffa
        '
        Me.T_NomeTariffa.BackColor = System.Drawing.Color.White
        Me.T_NomeTariffa.Location = New System.Drawing.Point(125, 25)
        Me.T_NomeTariffa.MaxLength = 50
        Me.T_NomeTariffa.Name = "T_NomeTariffa"
        Me.T_NomeTariffa.Size = New System.Drawing.Size(190, 22)
        Me.T_NomeTariffa.TabIndex = 11
        Me.T_NomeTariffa.Text = ""
        '
        'L_NomeTariffa
        '
        Me.L_NomeTariffa.Location = New System.Drawing.Point(5, 25)
        Me.L_NomeTariffa.Name = "L_NomeTariffa"
        Me.L_NomeTariffa.Size = New System.Drawing.Size(115, 22)
        Me.L_NomeTariffa.TabIndex = 43
        Me.L_NomeTariffa.Text = "Nome Tariffa:"
        Me.L_NomeTariffa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Pan_Tariffa
        '
        Me.Pan_Tariffa.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Tariffa.BorderSize = 1
        Me.Pan_Tariffa.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Tariffa.Controls.Add(Me.Label6)
        Me.Pan_Tariffa.Controls.Add(Me.Label5)
        Me.Pan_Tariffa.Controls.Add(Me.Label3)
        Me.Pan_Tariffa.Controls.Add(Me.Label2)
        Me.Pan_Tariffa.Controls.Add(Me.T_Scatto)
        Me.Pan_Tariffa.Controls.Add(Me.T_Prezzo)
        Me.Pan_Tariffa.Controls.Add(Me.Co_TempoMax)
        Me.Pan_Tariffa.Controls.Add(Me.Co_Intervallo)
        Me.Pan_Tariffa.Controls.Add(Me.L_Ora_Um_TempoMax)
        Me.Pan_Tariffa.Controls.Add(Me.L_Ora_Um_Scalo)
        Me.Pan_Tariffa.Controls.Add(Me.L_Ora_TempoMax)
        Me.Pan_Tariffa.Controls.Add(Me.L_Ora_ScaloCredito)
        Me.Pan_Tariffa.Controls.Add(Me.L_Ora_Scatto)
        Me.Pan_Tariffa.Controls.Add(Me.L_Ora_Prezzo)
        Me.Pan_Tariffa.Controls.Add(Me.L_Obb_Nome)
        Me.Pan_Tariffa.Controls.Add(Me.L_NomeTariffa)
        Me.Pan_Tariffa.Controls.Add(Me.T_NomeTariffa)
        Me.Pan_Tariffa.Location = New System.Drawing.Point(10, 10)
        Me.Pan_Tariffa.Name = "Pan_Tariffa"
        Me.Pan_Tariffa.Size = New System.Drawing.Size(340, 155)
        Me.Pan_Tariffa.TabIndex = 10
        Me.Pan_Tariffa.Titolo = "Impostazioni Tariffa Oraria"
        Me.Pan_Tariffa.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Tariffa.Titolo_Height = "20"
        Me.Pan_Tariffa.Titolo_Shadow = True
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(200, 125)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(15, 22)
        Me.Label6.TabIndex = 132
        Me.Label6.Text = "*"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(200, 100)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(15, 22)
        Me.Label5.TabIndex = 131
        Me.Label5.Text = "*"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(200, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 22)
        Me.Label3.TabIndex = 130
        Me.Label3.Text = "*"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(200, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 22)
        Me.Label2.TabIndex = 129
        Me.Label2.Text = "tempo incluso"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_Scatto
        '
        Me.T_Scatto.BackColor = System.Drawing.Color.White
        Me.T_Scatto.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Scatto.Location = New System.Drawing.Point(125, 75)
        Me.T_Scatto.MaxLength = 8
        Me.T_Scatto.Name = "T_Scatto"
        Me.T_Scatto.Size = New System.Drawing.Size(70, 22)
        Me.T_Scatto.TabIndex = 14
        Me.T_Scatto.Text = "0"
        Me.T_Scatto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_Prezzo
        '
        Me.T_Prezzo.BackColor = System.Drawing.Color.White
        Me.T_Prezzo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Prezzo.Location = New System.Drawing.Point(125, 50)
        Me.T_Prezzo.MaxLength = 8
        Me.T_Prezzo.Name = "T_Prezzo"
        Me.T_Prezzo.Size = New System.Drawing.Size(70, 22)
        Me.T_Prezzo.TabIndex = 12
        Me.T_Prezzo.Text = "0"
        Me.T_Prezzo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Co_TempoMax
        '
        Me.Co_TempoMax.BackColor = System.Drawing.Color.White
        Me.Co_TempoMax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_TempoMax.Items.AddRange(New Object() {""})
        Me.Co_TempoMax.Location = New System.Drawing.Point(125, 125)
        Me.Co_TempoMax.Name = "Co_TempoMax"
        Me.Co_TempoMax.Size = New System.Drawing.Size(70, 22)
        Me.Co_TempoMax.TabIndex = 17
        '
        'Co_Intervallo
        '
        Me.Co_Intervallo.BackColor = System.Drawing.Color.White
        Me.Co_Intervallo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_Intervallo.Items.AddRange(New Object() {""})
        Me.Co_Intervallo.Location = New System.Drawing.Point(125, 100)
        Me.Co_Intervallo.Name = "Co_Intervallo"
        Me.Co_Intervallo.Size = New System.Drawing.Size(70, 22)
        Me.Co_Intervallo.TabIndex = 16
        '
        'L_Ora_Um_TempoMax
        '
        Me.L_Ora_Um_TempoMax.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Ora_Um_TempoMax.Location = New System.Drawing.Point(215, 125)
        Me.L_Ora_Um_TempoMax.Name = "L_Ora_Um_TempoMax"
        Me.L_Ora_Um_TempoMax.Size = New System.Drawing.Size(35, 20)
        Me.L_Ora_Um_TempoMax.TabIndex = 126
        Me.L_Ora_Um_TempoMax.Text = "min."
        Me.L_Ora_Um_TempoMax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Ora_Um_Scalo
        '
        Me.L_Ora_Um_Scalo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Ora_Um_Scalo.Location = New System.Drawing.Point(215, 100)
        Me.L_Ora_Um_Scalo.Name = "L_Ora_Um_Scalo"
        Me.L_Ora_Um_Scalo.Size = New System.Drawing.Size(35, 20)
        Me.L_Ora_Um_Scalo.TabIndex = 125
        Me.L_Ora_Um_Scalo.Text = "min."
        Me.L_Ora_Um_Scalo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Ora_TempoMax
        '
        Me.L_Ora_TempoMax.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Ora_TempoMax.Location = New System.Drawing.Point(5, 125)
        Me.L_Ora_TempoMax.Name = "L_Ora_TempoMax"
        Me.L_Ora_TempoMax.Size = New System.Drawing.Size(115, 22)
        Me.L_Ora_TempoMax.TabIndex = 124
        Me.L_Ora_TempoMax.Text = "Tempo Massimo:"
        Me.L_Ora_TempoMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Ora_ScaloCredito
        '
        Me.L_Ora_ScaloCredito.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Ora_ScaloCredito.Location = New System.Drawing.Point(5, 100)
        Me.L_Ora_ScaloCredito.Name = "L_Ora_ScaloCredito"
        Me.L_Ora_ScaloCredito.Size = New System.Drawing.Size(115, 22)
        Me.L_Ora_ScaloCredito.TabIndex = 123
        Me.L_Ora_ScaloCredito.Text = "Scalo Saldo:"
        Me.L_Ora_ScaloCredito.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Ora_Scatto
        '
        Me.L_Ora_Scatto.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Ora_Scatto.Location = New System.Drawing.Point(5, 75)
        Me.L_Ora_Scatto.Name = "L_Ora_Scatto"
        Me.L_Ora_Scatto.Size = New System.Drawing.Size(115, 22)
        Me.L_Ora_Scatto.TabIndex = 122
        Me.L_Ora_Scatto.Text = "Scatto:"
        Me.L_Ora_Scatto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Ora_Prezzo
        '
        Me.L_Ora_Prezzo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Ora_Prezzo.Location = New System.Drawing.Point(5, 50)
        Me.L_Ora_Prezzo.Name = "L_Ora_Prezzo"
        Me.L_Ora_Prezzo.Size = New System.Drawing.Size(115, 22)
        Me.L_Ora_Prezzo.TabIndex = 121
        Me.L_Ora_Prezzo.Text = "Prezzo Orario:"
        Me.L_Ora_Prezzo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Obb_Nome
        '
        Me.L_Obb_Nome.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Obb_Nome.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_Nome.Location = New System.Drawing.Point(320, 25)
        Me.L_Obb_Nome.Name = "L_Obb_Nome"
        Me.L_Obb_Nome.Size = New System.Drawing.Size(15, 22)
        Me.L_Obb_Nome.TabIndex = 114
        Me.L_Obb_Nome.Text = "*"
        Me.L_Obb_Nome.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pan_Extra
        '
        Me.Pan_Extra.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Extra.BorderSize = 1
        Me.Pan_Extra.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Extra.Controls.Add(Me.T_Debito)
        Me.Pan_Extra.Controls.Add(Me.L_Debito_B)
        Me.Pan_Extra.Controls.Add(Me.L_Debito_A)
        Me.Pan_Extra.Controls.Add(Me.Co_Servizi)
        Me.Pan_Extra.Controls.Add(Me.Label8)
        Me.Pan_Extra.Controls.Add(Me.Check_Debito)
        Me.Pan_Extra.Controls.Add(Me.T_Extra_Eta)
        Me.Pan_Extra.Controls.Add(Me.Label7)
        Me.Pan_Extra.Controls.Add(Me.L_Titolo)
        Me.Pan_Extra.Location = New System.Drawing.Point(360, 10)
        Me.Pan_Extra.Name = "Pan_Extra"
        Me.Pan_Extra.Size = New System.Drawing.Size(300, 155)
        Me.Pan_Extra.TabIndex = 20
        Me.Pan_Extra.Titolo = "Extra"
        Me.Pan_Extra.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Extra.Titolo_Height = "20"
        Me.Pan_Extra.Titolo_Shadow = True
        '
        'T_Debito
        '
        Me.T_Debito.Location = New System.Drawing.Point(130, 70)
        Me.T_Debito.MaxLength = 4
        Me.T_Debito.Name = "T_Debito"
        Me.T_Debito.Size = New System.Drawing.Size(35, 22)
        Me.T_Debito.TabIndex = 128
        Me.T_Debito.Text = "0"
        Me.T_Debito.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.T_Debito.Visible = False
        '
        'L_Debito_B
        '
        Me.L_Debito_B.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Debito_B.Location = New System.Drawing.Point(170, 70)
        Me.L_Debito_B.Name = "L_Debito_B"
        Me.L_Debito_B.Size = New System.Drawing.Size(125, 22)
        Me.L_Debito_B.TabIndex = 127
        Me.L_Debito_B.Text = "0 = nessun limite"
        Me.L_Debito_B.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.L_Debito_B.Visible = False
        '
        'L_Debito_A
        '
        Me.L_Debito_A.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Debito_A.Location = New System.Drawing.Point(5, 70)
        Me.L_Debito_A.Name = "L_Debito_A"
        Me.L_Debito_A.Size = New System.Drawing.Size(125, 22)
        Me.L_Debito_A.TabIndex = 126
        Me.L_Debito_A.Text = "Limite Importo: -"
        Me.L_Debito_A.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.L_Debito_A.Visible = False
        '
        'Co_Servizi
        '
        Me.Co_Servizi.BackColor = System.Drawing.Color.White
        Me.Co_Servizi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_Servizi.Items.AddRange(New Object() {""})
        Me.Co_Servizi.Location = New System.Drawing.Point(130, 120)
        Me.Co_Servizi.Name = "Co_Servizi"
        Me.Co_Servizi.Size = New System.Drawing.Size(160, 22)
        Me.Co_Servizi.TabIndex = 23
        Me.Co_Servizi.Visible = False
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(5, 120)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 22)
        Me.Label8.TabIndex = 125
        Me.Label8.Text = "Servizio:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Visible = False
        '
        'Check_Debito
        '
        Me.Check_Debito.Location = New System.Drawing.Point(10, 50)
        Me.Check_Debito.Name = "Check_Debito"
        Me.Check_Debito.Size = New System.Drawing.Size(285, 20)
        Me.Check_Debito.TabIndex = 22
        Me.Check_Debito.Text = "Consenti Navigazione a Debito"
        '
        'T_Extra_Eta
        '
        Me.T_Extra_Eta.Location = New System.Drawing.Point(130, 25)
        Me.T_Extra_Eta.MaxLength = 2
        Me.T_Extra_Eta.Name = "T_Extra_Eta"
        Me.T_Extra_Eta.Size = New System.Drawing.Size(35, 22)
        Me.T_Extra_Eta.TabIndex = 21
        Me.T_Extra_Eta.Text = "0"
        Me.T_Extra_Eta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(170, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(125, 22)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "0 = nessun limite"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Titolo
        '
        Me.L_Titolo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Titolo.Location = New System.Drawing.Point(5, 25)
        Me.L_Titolo.Name = "L_Titolo"
        Me.L_Titolo.Size = New System.Drawing.Size(120, 22)
        Me.L_Titolo.TabIndex = 3
        Me.L_Titolo.Text = "Limite età utilizzo:"
        Me.L_Titolo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Pan_HappyHour
        '
        Me.Pan_HappyHour.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_HappyHour.BorderSize = 1
        Me.Pan_HappyHour.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_HappyHour.Controls.Add(Me.Check_HappyHour)
        Me.Pan_HappyHour.Location = New System.Drawing.Point(10, 170)
        Me.Pan_HappyHour.Name = "Pan_HappyHour"
        Me.Pan_HappyHour.Size = New System.Drawing.Size(155, 150)
        Me.Pan_HappyHour.TabIndex = 30
        Me.Pan_HappyHour.Titolo = "Happy Hour"
        Me.Pan_HappyHour.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_HappyHour.Titolo_Height = "20"
        Me.Pan_HappyHour.Titolo_Shadow = True
        '
        'Check_HappyHour
        '
        Me.Check_HappyHour.BackColor = System.Drawing.SystemColors.Control
        Me.Check_HappyHour.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Check_HappyHour.CheckOnClick = True
        Me.Check_HappyHour.Location = New System.Drawing.Point(5, 25)
        Me.Check_HappyHour.Name = "Check_HappyHour"
        Me.Check_HappyHour.Size = New System.Drawing.Size(145, 119)
        Me.Check_HappyHour.TabIndex = 31
        '
        'Btn_Annulla
        '
        Me.Btn_Annulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Annulla.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Annulla.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Annulla.Image_BackColor = System.Drawing.Color.Maroon
        Me.Btn_Annulla.Image_Disable = Nothing
        Me.Btn_Annulla.Image_OverColor = System.Drawing.Color.Red
        Me.Btn_Annulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Annulla.Location = New System.Drawing.Point(570, 325)
        Me.Btn_Annulla.Name = "Btn_Annulla"
        Me.Btn_Annulla.Size = New System.Drawing.Size(90, 20)
        Me.Btn_Annulla.TabIndex = 101
        Me.Btn_Annulla.Text = "Annulla"
        '
        'Btn_Ok
        '
        Me.Btn_Ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Ok.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Ok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Ok.Image_Disable = Nothing
        Me.Btn_Ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ok.Location = New System.Drawing.Point(475, 325)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(90, 20)
        Me.Btn_Ok.TabIndex = 100
        Me.Btn_Ok.Text = "OK"
        '
        'L_CampiObbligatori
        '
        Me.L_CampiObbligatori.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_CampiObbligatori.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_CampiObbligatori.ForeColor = System.Drawing.Color.Red
        Me.L_CampiObbligatori.Location = New System.Drawing.Point(10, 325)
        Me.L_CampiObbligatori.Name = "L_CampiObbligatori"
        Me.L_CampiObbligatori.Size = New System.Drawing.Size(455, 20)
        Me.L_CampiObbligatori.TabIndex = 202
        Me.L_CampiObbligatori.Text = "* = campi obbligatori"
        Me.L_CampiObbligatori.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pan_Programmi
        '
        Me.Pan_Programmi.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Programmi.BorderSize = 1
        Me.Pan_Programmi.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Programmi.Controls.Add(Me.Check_Programmi)
        Me.Pan_Programmi.Location = New System.Drawing.Point(175, 170)
        Me.Pan_Programmi.Name = "Pan_Programmi"
        Me.Pan_Programmi.Size = New System.Drawing.Size(155, 150)
        Me.Pan_Programmi.TabIndex = 40
        Me.Pan_Programmi.Titolo = "Programmi"
        Me.Pan_Programmi.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Programmi.Titolo_Height = "20"
        Me.Pan_Programmi.Titolo_Shadow = True
        Me.Pan_Programmi.Visible = False
        '
        'Check_Programmi
        '
        Me.Check_Programmi.BackColor = System.Drawing.SystemColors.Control
        Me.Check_Programmi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Check_Programmi.CheckOnClick = True
        Me.Check_Programmi.Location = New System.Drawing.Point(5, 25)
        Me.Check_Programmi.Name = "Check_Programmi"
        Me.Check_Programmi.Size = New System.Drawing.Size(145, 119)
        Me.Check_Programmi.TabIndex = 41
        '
        'Panel5
        '
        Me.Panel5.BorderColor = System.Drawing.Color.DimGray
        Me.Panel5.BorderSize = 1
        Me.Panel5.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.Controls.Add(Me.Check_Prepagate)
        Me.Panel5.Location = New System.Drawing.Point(175, 170)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(485, 150)
        Me.Panel5.TabIndex = 60
        Me.Panel5.Titolo = "Prepagate e Smart Card"
        Me.Panel5.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel5.Titolo_Height = "20"
        Me.Panel5.Titolo_Shadow = True
        '
        'Check_Prepagate
        '
        Me.Check_Prepagate.BackColor = System.Drawing.SystemColors.Control
        Me.Check_Prepagate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Check_Prepagate.CheckOnClick = True
        Me.Check_Prepagate.Location = New System.Drawing.Point(5, 25)
        Me.Check_Prepagate.Name = "Check_Prepagate"
        Me.Check_Prepagate.Size = New System.Drawing.Size(475, 119)
        Me.Check_Prepagate.TabIndex = 61
        '
        'Fr_Rec_Tariffe
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(669, 353)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Pan_Programmi)
        Me.Controls.Add(Me.Btn_Annulla)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.L_CampiObbligatori)
        Me.Controls.Add(Me.Pan_HappyHour)
        Me.Controls.Add(Me.Pan_Extra)
        Me.Controls.Add(Me.Pan_Tariffa)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Fr_Rec_Tariffe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Pan_Tariffa.ResumeLayout(False)
        Me.Pan_Extra.ResumeLayout(False)
        Me.Pan_HappyHour.ResumeLayout(False)
        Me.Pan_Programmi.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
