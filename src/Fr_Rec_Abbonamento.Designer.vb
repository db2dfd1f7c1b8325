<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Rec_Abbonamento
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

    Friend WithEvents Pan_Tariffa As VelriTec.FxPanel
    Friend WithEvents L_Obb_Nome As System.Windows.Forms.Label
    Friend WithEvents L_NomeTariffa As System.Windows.Forms.Label
    Friend WithEvents L_Abb_Durata As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents T_Extra_Eta As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents L_Titolo As System.Windows.Forms.Label
    Friend WithEvents Pan_Extra As VelriTec.FxPanel
    Friend WithEvents Btn_Annulla As VelriTec.FxButton
    Friend WithEvents Btn_Ok As VelriTec.FxButton
    Friend WithEvents L_CampiObbligatori As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents L_Ora_Prezzo As System.Windows.Forms.Label
    Friend WithEvents Co_TempoMax As System.Windows.Forms.ComboBox
    Friend WithEvents T_NomeAbbonamento As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As VelriTec.FxPanel
    Friend WithEvents Pan_Orari As System.Windows.Forms.Panel
    Friend WithEvents Check_Lun As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Check_Mar As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Mer As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Gio As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Ven As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Sab As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Dom As System.Windows.Forms.CheckBox
    Friend WithEvents Co_Periodo As System.Windows.Forms.ComboBox
    Friend WithEvents FxPanel1 As FxPanel
    Friend WithEvents T_Prezzo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents T_Extra_Ore As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Co_Periodo2 As System.Windows.Forms.ComboBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Rec_Abbonamento))
        Me.Pan_Tariffa = New VelriTec.FxPanel
        Me.L_Obb_Nome = New System.Windows.Forms.Label
        Me.L_NomeTariffa = New System.Windows.Forms.Label
        Me.T_NomeAbbonamento = New System.Windows.Forms.TextBox
        Me.T_Prezzo = New System.Windows.Forms.TextBox
        Me.Label84 = New System.Windows.Forms.Label
        Me.L_Ora_Prezzo = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Co_TempoMax = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.L_Abb_Durata = New System.Windows.Forms.Label
        Me.Co_Periodo = New System.Windows.Forms.ComboBox
        Me.Pan_Extra = New VelriTec.FxPanel
        Me.T_Extra_Eta = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.L_Titolo = New System.Windows.Forms.Label
        Me.Btn_Annulla = New VelriTec.FxButton(Me.components)
        Me.Btn_Ok = New VelriTec.FxButton(Me.components)
        Me.L_CampiObbligatori = New System.Windows.Forms.Label
        Me.Panel4 = New VelriTec.FxPanel
        Me.Check_Dom = New System.Windows.Forms.CheckBox
        Me.Check_Sab = New System.Windows.Forms.CheckBox
        Me.Check_Ven = New System.Windows.Forms.CheckBox
        Me.Check_Gio = New System.Windows.Forms.CheckBox
        Me.Check_Mer = New System.Windows.Forms.CheckBox
        Me.Check_Mar = New System.Windows.Forms.CheckBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Check_Lun = New System.Windows.Forms.CheckBox
        Me.Pan_Orari = New System.Windows.Forms.Panel
        Me.FxPanel1 = New VelriTec.FxPanel
        Me.Label3 = New System.Windows.Forms.Label
        Me.T_Extra_Ore = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Co_Periodo2 = New System.Windows.Forms.ComboBox
        Me.Pan_Tariffa.SuspendLayout()
        Me.Pan_Extra.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.FxPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pan_Tariffa
        '
        Me.Pan_Tariffa.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Tariffa.BorderSize = 1
        Me.Pan_Tariffa.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Tariffa.Controls.Add(Me.L_Obb_Nome)
        Me.Pan_Tariffa.Controls.Add(Me.L_NomeTariffa)
        Me.Pan_Tariffa.Controls.Add(Me.T_NomeAbbonamento)
        Me.Pan_Tariffa.Location = New System.Drawing.Point(10, 10)
        Me.Pan_Tariffa.Name = "Pan_Tariffa"
        Me.Pan_Tariffa.Size = New System.Drawing.Size(340, 55)
        Me.Pan_Tariffa.TabIndex = 10
        Me.Pan_Tariffa.Titolo = "Impostazioni Abbonamento"
        Me.Pan_Tariffa.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Tariffa.Titolo_Height = "20"
        Me.Pan_Tariffa.Titolo_Shadow = True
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
        'L_NomeTariffa
        '
        Me.L_NomeTariffa.Location = New System.Drawing.Point(5, 25)
        Me.L_NomeTariffa.Name = "L_NomeTariffa"
        Me.L_NomeTariffa.Size = New System.Drawing.Size(120, 22)
        Me.L_NomeTariffa.TabIndex = 43
        Me.L_NomeTariffa.Text = "Nome Abbonam.:"
        Me.L_NomeTariffa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_NomeAbbonamento
        '
        Me.T_NomeAbbonamento.BackColor = System.Drawing.Color.White
        Me.T_NomeAbbonamento.Location = New System.Drawing.Point(125, 25)
        Me.T_NomeAbbonamento.MaxLength = 50
        Me.T_NomeAbbonamento.Name = "T_NomeAbbonamento"
        Me.T_NomeAbbonamento.Size = New System.Drawing.Size(190, 22)
        Me.T_NomeAbbonamento.TabIndex = 11
        Me.T_NomeAbbonamento.Text = ""
        '
        'T_Prezzo
        '
        Me.T_Prezzo.BackColor = System.Drawing.Color.White
        Me.T_Prezzo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Prezzo.Location = New System.Drawing.Point(125, 50)
        Me.T_Prezzo.MaxLength = 5
        Me.T_Prezzo.Name = "T_Prezzo"
        Me.T_Prezzo.Size = New System.Drawing.Size(90, 22)
        Me.T_Prezzo.TabIndex = 13
        Me.T_Prezzo.Text = "0"
        Me.T_Prezzo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label84
        '
        Me.Label84.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = System.Drawing.Color.Red
        Me.Label84.Location = New System.Drawing.Point(225, 50)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(15, 22)
        Me.Label84.TabIndex = 1038
        Me.Label84.Text = "*"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Ora_Prezzo
        '
        Me.L_Ora_Prezzo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Ora_Prezzo.Location = New System.Drawing.Point(5, 50)
        Me.L_Ora_Prezzo.Name = "L_Ora_Prezzo"
        Me.L_Ora_Prezzo.Size = New System.Drawing.Size(120, 22)
        Me.L_Ora_Prezzo.TabIndex = 1036
        Me.L_Ora_Prezzo.Text = "Prezzo Periodo:"
        Me.L_Ora_Prezzo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(320, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 22)
        Me.Label2.TabIndex = 1033
        Me.Label2.Text = "*"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(5, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 22)
        Me.Label5.TabIndex = 1032
        Me.Label5.Text = "Tempo Massimo:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Co_TempoMax
        '
        Me.Co_TempoMax.BackColor = System.Drawing.Color.White
        Me.Co_TempoMax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_TempoMax.Items.AddRange(New Object() {""})
        Me.Co_TempoMax.Location = New System.Drawing.Point(125, 75)
        Me.Co_TempoMax.Name = "Co_TempoMax"
        Me.Co_TempoMax.Size = New System.Drawing.Size(190, 22)
        Me.Co_TempoMax.TabIndex = 15
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(320, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 22)
        Me.Label1.TabIndex = 1030
        Me.Label1.Text = "*"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Abb_Durata
        '
        Me.L_Abb_Durata.Location = New System.Drawing.Point(5, 25)
        Me.L_Abb_Durata.Name = "L_Abb_Durata"
        Me.L_Abb_Durata.Size = New System.Drawing.Size(120, 22)
        Me.L_Abb_Durata.TabIndex = 1029
        Me.L_Abb_Durata.Text = "Periodo:"
        Me.L_Abb_Durata.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Co_Periodo
        '
        Me.Co_Periodo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_Periodo.Location = New System.Drawing.Point(125, 25)
        Me.Co_Periodo.Name = "Co_Periodo"
        Me.Co_Periodo.Size = New System.Drawing.Size(190, 22)
        Me.Co_Periodo.TabIndex = 12
        '
        'Pan_Extra
        '
        Me.Pan_Extra.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Extra.BorderSize = 1
        Me.Pan_Extra.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Extra.Controls.Add(Me.Co_Periodo2)
        Me.Pan_Extra.Controls.Add(Me.Label4)
        Me.Pan_Extra.Controls.Add(Me.T_Extra_Ore)
        Me.Pan_Extra.Controls.Add(Me.Label3)
        Me.Pan_Extra.Controls.Add(Me.T_Extra_Eta)
        Me.Pan_Extra.Controls.Add(Me.Label7)
        Me.Pan_Extra.Controls.Add(Me.L_Titolo)
        Me.Pan_Extra.Location = New System.Drawing.Point(10, 180)
        Me.Pan_Extra.Name = "Pan_Extra"
        Me.Pan_Extra.Size = New System.Drawing.Size(340, 140)
        Me.Pan_Extra.TabIndex = 20
        Me.Pan_Extra.Titolo = "Extra"
        Me.Pan_Extra.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Extra.Titolo_Height = "20"
        Me.Pan_Extra.Titolo_Shadow = True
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
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(170, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(155, 22)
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
        Me.L_Titolo.Text = "Limite età:"
        Me.L_Titolo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.Btn_Annulla.Location = New System.Drawing.Point(644, 330)
        Me.Btn_Annulla.Name = "Btn_Annulla"
        Me.Btn_Annulla.Size = New System.Drawing.Size(90, 20)
        Me.Btn_Annulla.TabIndex = 201
        Me.Btn_Annulla.Text = "Annulla"
        '
        'Btn_Ok
        '
        Me.Btn_Ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Ok.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Ok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Ok.Image = CType(resources.GetObject("Btn_Ok.Image"), System.Drawing.Image)
        Me.Btn_Ok.Image_Disable = Nothing
        Me.Btn_Ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ok.Location = New System.Drawing.Point(549, 330)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(90, 20)
        Me.Btn_Ok.TabIndex = 200
        Me.Btn_Ok.Text = "OK"
        '
        'L_CampiObbligatori
        '
        Me.L_CampiObbligatori.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_CampiObbligatori.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_CampiObbligatori.ForeColor = System.Drawing.Color.Red
        Me.L_CampiObbligatori.Location = New System.Drawing.Point(9, 330)
        Me.L_CampiObbligatori.Name = "L_CampiObbligatori"
        Me.L_CampiObbligatori.Size = New System.Drawing.Size(530, 20)
        Me.L_CampiObbligatori.TabIndex = 205
        Me.L_CampiObbligatori.Text = "* = campi obbligatori"
        Me.L_CampiObbligatori.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel4
        '
        Me.Panel4.BorderColor = System.Drawing.Color.DimGray
        Me.Panel4.BorderSize = 1
        Me.Panel4.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.Controls.Add(Me.Check_Dom)
        Me.Panel4.Controls.Add(Me.Check_Sab)
        Me.Panel4.Controls.Add(Me.Check_Ven)
        Me.Panel4.Controls.Add(Me.Check_Gio)
        Me.Panel4.Controls.Add(Me.Check_Mer)
        Me.Panel4.Controls.Add(Me.Check_Mar)
        Me.Panel4.Controls.Add(Me.Panel1)
        Me.Panel4.Controls.Add(Me.Check_Lun)
        Me.Panel4.Controls.Add(Me.Pan_Orari)
        Me.Panel4.Location = New System.Drawing.Point(360, 10)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(375, 310)
        Me.Panel4.TabIndex = 206
        Me.Panel4.Titolo = "Validità"
        Me.Panel4.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel4.Titolo_Height = "20"
        Me.Panel4.Titolo_Shadow = True
        '
        'Check_Dom
        '
        Me.Check_Dom.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Check_Dom.Location = New System.Drawing.Point(315, 25)
        Me.Check_Dom.Name = "Check_Dom"
        Me.Check_Dom.Size = New System.Drawing.Size(35, 35)
        Me.Check_Dom.TabIndex = 8
        Me.Check_Dom.Text = "Dom"
        Me.Check_Dom.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Check_Sab
        '
        Me.Check_Sab.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Check_Sab.Location = New System.Drawing.Point(280, 25)
        Me.Check_Sab.Name = "Check_Sab"
        Me.Check_Sab.Size = New System.Drawing.Size(35, 35)
        Me.Check_Sab.TabIndex = 7
        Me.Check_Sab.Text = "Sab"
        Me.Check_Sab.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Check_Ven
        '
        Me.Check_Ven.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Check_Ven.Location = New System.Drawing.Point(245, 25)
        Me.Check_Ven.Name = "Check_Ven"
        Me.Check_Ven.Size = New System.Drawing.Size(35, 35)
        Me.Check_Ven.TabIndex = 6
        Me.Check_Ven.Text = "Ven"
        Me.Check_Ven.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Check_Gio
        '
        Me.Check_Gio.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Check_Gio.Location = New System.Drawing.Point(210, 25)
        Me.Check_Gio.Name = "Check_Gio"
        Me.Check_Gio.Size = New System.Drawing.Size(35, 35)
        Me.Check_Gio.TabIndex = 5
        Me.Check_Gio.Text = "Gio"
        Me.Check_Gio.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Check_Mer
        '
        Me.Check_Mer.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Check_Mer.Location = New System.Drawing.Point(175, 25)
        Me.Check_Mer.Name = "Check_Mer"
        Me.Check_Mer.Size = New System.Drawing.Size(35, 35)
        Me.Check_Mer.TabIndex = 4
        Me.Check_Mer.Text = "Mer"
        Me.Check_Mer.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Check_Mar
        '
        Me.Check_Mar.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Check_Mar.Location = New System.Drawing.Point(140, 25)
        Me.Check_Mar.Name = "Check_Mar"
        Me.Check_Mar.Size = New System.Drawing.Size(35, 35)
        Me.Check_Mar.TabIndex = 3
        Me.Check_Mar.Text = "Mar"
        Me.Check_Mar.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Panel1.Location = New System.Drawing.Point(0, 65)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(375, 1)
        Me.Panel1.TabIndex = 2
        '
        'Check_Lun
        '
        Me.Check_Lun.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Check_Lun.Location = New System.Drawing.Point(105, 25)
        Me.Check_Lun.Name = "Check_Lun"
        Me.Check_Lun.Size = New System.Drawing.Size(35, 35)
        Me.Check_Lun.TabIndex = 1
        Me.Check_Lun.Text = "Lun"
        Me.Check_Lun.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Pan_Orari
        '
        Me.Pan_Orari.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Pan_Orari.AutoScroll = True
        Me.Pan_Orari.BackColor = System.Drawing.Color.Transparent
        Me.Pan_Orari.Location = New System.Drawing.Point(0, 65)
        Me.Pan_Orari.Name = "Pan_Orari"
        Me.Pan_Orari.Size = New System.Drawing.Size(375, 245)
        Me.Pan_Orari.TabIndex = 0
        '
        'FxPanel1
        '
        Me.FxPanel1.BorderColor = System.Drawing.Color.DimGray
        Me.FxPanel1.BorderSize = 1
        Me.FxPanel1.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FxPanel1.Controls.Add(Me.Co_TempoMax)
        Me.FxPanel1.Controls.Add(Me.Label1)
        Me.FxPanel1.Controls.Add(Me.L_Abb_Durata)
        Me.FxPanel1.Controls.Add(Me.Co_Periodo)
        Me.FxPanel1.Controls.Add(Me.T_Prezzo)
        Me.FxPanel1.Controls.Add(Me.Label84)
        Me.FxPanel1.Controls.Add(Me.L_Ora_Prezzo)
        Me.FxPanel1.Controls.Add(Me.Label2)
        Me.FxPanel1.Controls.Add(Me.Label5)
        Me.FxPanel1.Location = New System.Drawing.Point(10, 70)
        Me.FxPanel1.Name = "FxPanel1"
        Me.FxPanel1.Size = New System.Drawing.Size(340, 105)
        Me.FxPanel1.TabIndex = 207
        Me.FxPanel1.Titolo = "Fatturazione Rinnovo Abbonamento"
        Me.FxPanel1.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FxPanel1.Titolo_Height = "20"
        Me.FxPanel1.Titolo_Shadow = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 22)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Monte Ore:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Extra_Ore
        '
        Me.T_Extra_Ore.Location = New System.Drawing.Point(130, 55)
        Me.T_Extra_Ore.MaxLength = 2
        Me.T_Extra_Ore.Name = "T_Extra_Ore"
        Me.T_Extra_Ore.Size = New System.Drawing.Size(35, 22)
        Me.T_Extra_Ore.TabIndex = 23
        Me.T_Extra_Ore.Text = "0"
        Me.T_Extra_Ore.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(170, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(9, 17)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "-"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Co_Periodo2
        '
        Me.Co_Periodo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_Periodo2.Location = New System.Drawing.Point(190, 55)
        Me.Co_Periodo2.Name = "Co_Periodo2"
        Me.Co_Periodo2.Size = New System.Drawing.Size(140, 22)
        Me.Co_Periodo2.TabIndex = 25
        '
        'Fr_Rec_Abbonamento
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(744, 358)
        Me.Controls.Add(Me.FxPanel1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Pan_Tariffa)
        Me.Controls.Add(Me.Btn_Annulla)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.L_CampiObbligatori)
        Me.Controls.Add(Me.Pan_Extra)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Rec_Abbonamento"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fr_Rec_Abbonamento"
        Me.Pan_Tariffa.ResumeLayout(False)
        Me.Pan_Extra.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.FxPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
