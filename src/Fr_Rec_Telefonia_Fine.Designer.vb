<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Rec_Telefonia_Fine
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Rec_Telefonia_Fine))
        Me.Btn_Ok = New FxButton(Me.components)
        Me.Btn_Annulla = New FxButton(Me.components)
        Me.L_Durata = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.T_Dove = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Li_Pagamento = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.T_Fine_M = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.T_Fine_H = New System.Windows.Forms.TextBox
        Me.T_Fine_S = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.T_Importo_2 = New System.Windows.Forms.TextBox
        Me.T_Importo_1 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.L_Saldo = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.L_Luogo = New System.Windows.Forms.Label
        Me.L_Servizio = New System.Windows.Forms.Label
        Me.L_Cliente = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.L_Tariffe = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.T_Inizio_M = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.T_Inizio_H = New System.Windows.Forms.TextBox
        Me.T_Inizio_S = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Pan_Logo = New FxPanel
        Me.FxPanel1 = New FxPanel
        Me.Pan_Logo.SuspendLayout()
        Me.FxPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Btn_Ok
        '
        Me.Btn_Ok.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Ok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Ok.Image = CType(resources.GetObject("Btn_Ok.Image"), System.Drawing.Image)
        Me.Btn_Ok.Image_Disable = Nothing
        Me.Btn_Ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ok.Location = New System.Drawing.Point(155, 330)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(110, 20)
        Me.Btn_Ok.TabIndex = 24
        Me.Btn_Ok.Text = "OK"
        '
        'Btn_Annulla
        '
        Me.Btn_Annulla.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Annulla.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Annulla.Image = CType(resources.GetObject("Btn_Annulla.Image"), System.Drawing.Image)
        Me.Btn_Annulla.Image_BackColor = System.Drawing.Color.Maroon
        Me.Btn_Annulla.Image_Disable = Nothing
        Me.Btn_Annulla.Image_OverColor = System.Drawing.Color.Red
        Me.Btn_Annulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Annulla.Location = New System.Drawing.Point(275, 330)
        Me.Btn_Annulla.Name = "Btn_Annulla"
        Me.Btn_Annulla.Size = New System.Drawing.Size(170, 20)
        Me.Btn_Annulla.TabIndex = 25
        Me.Btn_Annulla.Text = "Cancella Servizio"
        '
        'L_Durata
        '
        Me.L_Durata.Location = New System.Drawing.Point(130, 50)
        Me.L_Durata.Name = "L_Durata"
        Me.L_Durata.Size = New System.Drawing.Size(295, 22)
        Me.L_Durata.TabIndex = 88
        Me.L_Durata.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(5, 50)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(120, 22)
        Me.Label16.TabIndex = 87
        Me.Label16.Text = "Durata:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Dove
        '
        Me.T_Dove.Location = New System.Drawing.Point(130, 75)
        Me.T_Dove.MaxLength = 50
        Me.T_Dove.Name = "T_Dove"
        Me.T_Dove.Size = New System.Drawing.Size(290, 22)
        Me.T_Dove.TabIndex = 14
        Me.T_Dove.Text = ""
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 22)
        Me.Label4.TabIndex = 63
        Me.Label4.Text = "Desc. Luogo:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Li_Pagamento
        '
        Me.Li_Pagamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Li_Pagamento.Location = New System.Drawing.Point(130, 125)
        Me.Li_Pagamento.Name = "Li_Pagamento"
        Me.Li_Pagamento.Size = New System.Drawing.Size(290, 22)
        Me.Li_Pagamento.TabIndex = 17
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(5, 125)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 22)
        Me.Label5.TabIndex = 62
        Me.Label5.Text = "Pagamento:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(255, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(105, 22)
        Me.Label7.TabIndex = 83
        Me.Label7.Text = "hh:mm:ss"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(5, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(120, 22)
        Me.Label11.TabIndex = 81
        Me.Label11.Text = "Ora Fine:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Fine_M
        '
        Me.T_Fine_M.Location = New System.Drawing.Point(175, 25)
        Me.T_Fine_M.MaxLength = 2
        Me.T_Fine_M.Name = "T_Fine_M"
        Me.T_Fine_M.Size = New System.Drawing.Size(30, 22)
        Me.T_Fine_M.TabIndex = 12
        Me.T_Fine_M.Text = ""
        Me.T_Fine_M.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(205, 25)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(15, 22)
        Me.Label12.TabIndex = 80
        Me.Label12.Text = ":"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'T_Fine_H
        '
        Me.T_Fine_H.Location = New System.Drawing.Point(130, 25)
        Me.T_Fine_H.MaxLength = 2
        Me.T_Fine_H.Name = "T_Fine_H"
        Me.T_Fine_H.Size = New System.Drawing.Size(30, 22)
        Me.T_Fine_H.TabIndex = 11
        Me.T_Fine_H.Text = ""
        Me.T_Fine_H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'T_Fine_S
        '
        Me.T_Fine_S.Location = New System.Drawing.Point(220, 25)
        Me.T_Fine_S.MaxLength = 2
        Me.T_Fine_S.Name = "T_Fine_S"
        Me.T_Fine_S.Size = New System.Drawing.Size(30, 22)
        Me.T_Fine_S.TabIndex = 13
        Me.T_Fine_S.Text = ""
        Me.T_Fine_S.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(160, 25)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(15, 22)
        Me.Label13.TabIndex = 79
        Me.Label13.Text = ":"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(5, 100)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 22)
        Me.Label8.TabIndex = 85
        Me.Label8.Text = "Importo Speso:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Importo_2
        '
        Me.T_Importo_2.Location = New System.Drawing.Point(220, 100)
        Me.T_Importo_2.MaxLength = 2
        Me.T_Importo_2.Name = "T_Importo_2"
        Me.T_Importo_2.Size = New System.Drawing.Size(30, 22)
        Me.T_Importo_2.TabIndex = 16
        Me.T_Importo_2.Text = "00"
        Me.T_Importo_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'T_Importo_1
        '
        Me.T_Importo_1.Location = New System.Drawing.Point(130, 100)
        Me.T_Importo_1.MaxLength = 4
        Me.T_Importo_1.Name = "T_Importo_1"
        Me.T_Importo_1.Size = New System.Drawing.Size(75, 22)
        Me.T_Importo_1.TabIndex = 15
        Me.T_Importo_1.Text = "0"
        Me.T_Importo_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(200, 100)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(15, 22)
        Me.Label9.TabIndex = 84
        Me.Label9.Text = ","
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L_Saldo
        '
        Me.L_Saldo.Location = New System.Drawing.Point(130, 50)
        Me.L_Saldo.Name = "L_Saldo"
        Me.L_Saldo.Size = New System.Drawing.Size(295, 22)
        Me.L_Saldo.TabIndex = 84
        Me.L_Saldo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(10, 50)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(120, 22)
        Me.Label17.TabIndex = 83
        Me.Label17.Text = "Saldo:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Luogo
        '
        Me.L_Luogo.Location = New System.Drawing.Point(135, 125)
        Me.L_Luogo.Name = "L_Luogo"
        Me.L_Luogo.Size = New System.Drawing.Size(295, 22)
        Me.L_Luogo.TabIndex = 69
        Me.L_Luogo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Servizio
        '
        Me.L_Servizio.Location = New System.Drawing.Point(135, 100)
        Me.L_Servizio.Name = "L_Servizio"
        Me.L_Servizio.Size = New System.Drawing.Size(295, 22)
        Me.L_Servizio.TabIndex = 68
        Me.L_Servizio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Cliente
        '
        Me.L_Cliente.Location = New System.Drawing.Point(135, 25)
        Me.L_Cliente.Name = "L_Cliente"
        Me.L_Cliente.Size = New System.Drawing.Size(295, 22)
        Me.L_Cliente.TabIndex = 66
        Me.L_Cliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(10, 125)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 22)
        Me.Label3.TabIndex = 65
        Me.Label3.Text = "Desc.Luogo:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(10, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 22)
        Me.Label2.TabIndex = 64
        Me.Label2.Text = "Servizio:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 75)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 22)
        Me.Label1.TabIndex = 63
        Me.Label1.Text = "Ora Inizio:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Tariffe
        '
        Me.L_Tariffe.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Tariffe.Location = New System.Drawing.Point(10, 25)
        Me.L_Tariffe.Name = "L_Tariffe"
        Me.L_Tariffe.Size = New System.Drawing.Size(120, 22)
        Me.L_Tariffe.TabIndex = 62
        Me.L_Tariffe.Text = "Cliente:"
        Me.L_Tariffe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(260, 75)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(105, 22)
        Me.Label10.TabIndex = 82
        Me.Label10.Text = "hh:mm:ss"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_Inizio_M
        '
        Me.T_Inizio_M.Location = New System.Drawing.Point(180, 75)
        Me.T_Inizio_M.MaxLength = 2
        Me.T_Inizio_M.Name = "T_Inizio_M"
        Me.T_Inizio_M.Size = New System.Drawing.Size(30, 22)
        Me.T_Inizio_M.TabIndex = 2
        Me.T_Inizio_M.Text = ""
        Me.T_Inizio_M.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(210, 75)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(15, 22)
        Me.Label14.TabIndex = 78
        Me.Label14.Text = ":"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'T_Inizio_H
        '
        Me.T_Inizio_H.Location = New System.Drawing.Point(135, 75)
        Me.T_Inizio_H.MaxLength = 2
        Me.T_Inizio_H.Name = "T_Inizio_H"
        Me.T_Inizio_H.Size = New System.Drawing.Size(30, 22)
        Me.T_Inizio_H.TabIndex = 1
        Me.T_Inizio_H.Text = ""
        Me.T_Inizio_H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'T_Inizio_S
        '
        Me.T_Inizio_S.Location = New System.Drawing.Point(225, 75)
        Me.T_Inizio_S.MaxLength = 2
        Me.T_Inizio_S.Name = "T_Inizio_S"
        Me.T_Inizio_S.Size = New System.Drawing.Size(30, 22)
        Me.T_Inizio_S.TabIndex = 3
        Me.T_Inizio_S.Text = ""
        Me.T_Inizio_S.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(165, 75)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(15, 22)
        Me.Label15.TabIndex = 77
        Me.Label15.Text = ":"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pan_Logo
        '
        Me.Pan_Logo.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Logo.BorderSize = 1
        Me.Pan_Logo.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Logo.Controls.Add(Me.Label14)
        Me.Pan_Logo.Controls.Add(Me.Label10)
        Me.Pan_Logo.Controls.Add(Me.Label1)
        Me.Pan_Logo.Controls.Add(Me.T_Inizio_H)
        Me.Pan_Logo.Controls.Add(Me.L_Saldo)
        Me.Pan_Logo.Controls.Add(Me.L_Servizio)
        Me.Pan_Logo.Controls.Add(Me.Label17)
        Me.Pan_Logo.Controls.Add(Me.Label15)
        Me.Pan_Logo.Controls.Add(Me.L_Luogo)
        Me.Pan_Logo.Controls.Add(Me.L_Tariffe)
        Me.Pan_Logo.Controls.Add(Me.T_Inizio_S)
        Me.Pan_Logo.Controls.Add(Me.T_Inizio_M)
        Me.Pan_Logo.Controls.Add(Me.L_Cliente)
        Me.Pan_Logo.Controls.Add(Me.Label2)
        Me.Pan_Logo.Controls.Add(Me.Label3)
        Me.Pan_Logo.Location = New System.Drawing.Point(10, 10)
        Me.Pan_Logo.Name = "Pan_Logo"
        Me.Pan_Logo.Size = New System.Drawing.Size(435, 155)
        Me.Pan_Logo.TabIndex = 51
        Me.Pan_Logo.Titolo = "Riepilogo"
        Me.Pan_Logo.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Logo.Titolo_Height = "20"
        Me.Pan_Logo.Titolo_Shadow = True
        '
        'FxPanel1
        '
        Me.FxPanel1.BorderColor = System.Drawing.Color.DimGray
        Me.FxPanel1.BorderSize = 1
        Me.FxPanel1.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FxPanel1.Controls.Add(Me.Label16)
        Me.FxPanel1.Controls.Add(Me.T_Dove)
        Me.FxPanel1.Controls.Add(Me.Label4)
        Me.FxPanel1.Controls.Add(Me.Li_Pagamento)
        Me.FxPanel1.Controls.Add(Me.Label5)
        Me.FxPanel1.Controls.Add(Me.Label7)
        Me.FxPanel1.Controls.Add(Me.Label11)
        Me.FxPanel1.Controls.Add(Me.T_Fine_M)
        Me.FxPanel1.Controls.Add(Me.Label12)
        Me.FxPanel1.Controls.Add(Me.T_Fine_H)
        Me.FxPanel1.Controls.Add(Me.T_Fine_S)
        Me.FxPanel1.Controls.Add(Me.Label13)
        Me.FxPanel1.Controls.Add(Me.Label8)
        Me.FxPanel1.Controls.Add(Me.T_Importo_2)
        Me.FxPanel1.Controls.Add(Me.T_Importo_1)
        Me.FxPanel1.Controls.Add(Me.Label9)
        Me.FxPanel1.Controls.Add(Me.L_Durata)
        Me.FxPanel1.Location = New System.Drawing.Point(10, 170)
        Me.FxPanel1.Name = "FxPanel1"
        Me.FxPanel1.Size = New System.Drawing.Size(435, 155)
        Me.FxPanel1.TabIndex = 52
        Me.FxPanel1.Titolo = "Tipo Servizio da Avviare e Descrizione Luogo del Servizio"
        Me.FxPanel1.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FxPanel1.Titolo_Height = "20"
        Me.FxPanel1.Titolo_Shadow = True
        '
        'Fr_Rec_Telefonia_Fine
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(454, 358)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.Btn_Annulla)
        Me.Controls.Add(Me.Pan_Logo)
        Me.Controls.Add(Me.FxPanel1)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Rec_Telefonia_Fine"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fr_Rec_Servizi_Fine"
        Me.Pan_Logo.ResumeLayout(False)
        Me.FxPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Btn_Ok As FxButton
    Friend WithEvents Btn_Annulla As FxButton
    Friend WithEvents L_Durata As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents T_Dove As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Li_Pagamento As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents T_Fine_M As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents T_Fine_H As System.Windows.Forms.TextBox
    Friend WithEvents T_Fine_S As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents T_Importo_2 As System.Windows.Forms.TextBox
    Friend WithEvents T_Importo_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents L_Saldo As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents L_Luogo As System.Windows.Forms.Label
    Friend WithEvents L_Servizio As System.Windows.Forms.Label
    Friend WithEvents L_Cliente As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents L_Tariffe As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents T_Inizio_M As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents T_Inizio_H As System.Windows.Forms.TextBox
    Friend WithEvents T_Inizio_S As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Pan_Logo As FxPanel
    Friend WithEvents FxPanel1 As FxPanel
End Class
