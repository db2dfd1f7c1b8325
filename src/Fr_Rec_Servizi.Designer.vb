<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Rec_Servizi
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Btn_Annulla As VelriTec.FxButton
    Friend WithEvents Btn_Ok As VelriTec.FxButton
    Friend WithEvents L_CampiObbligatori As System.Windows.Forms.Label
    Friend WithEvents Pan_HappyHour As VelriTec.FxPanel
    Friend WithEvents Pan_Tariffa As VelriTec.FxPanel
    Friend WithEvents L_Obb_Nome As System.Windows.Forms.Label
    Friend WithEvents L_NomeTariffa As System.Windows.Forms.Label
    Friend WithEvents T_NomeServizio As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents T_A3C_1 As System.Windows.Forms.TextBox
    Friend WithEvents T_A3C_2 As System.Windows.Forms.TextBox
    Friend WithEvents T_A3Bn_1 As System.Windows.Forms.TextBox
    Friend WithEvents T_A3Bn_2 As System.Windows.Forms.TextBox
    Friend WithEvents T_A4Bn_1 As System.Windows.Forms.TextBox
    Friend WithEvents T_A4Bn_2 As System.Windows.Forms.TextBox
    Friend WithEvents T_A4C_1 As System.Windows.Forms.TextBox
    Friend WithEvents T_A4C_2 As System.Windows.Forms.TextBox
    Friend WithEvents T_A5Bn_1 As System.Windows.Forms.TextBox
    Friend WithEvents T_A5Bn_2 As System.Windows.Forms.TextBox
    Friend WithEvents T_A5C_1 As System.Windows.Forms.TextBox
    Friend WithEvents T_A5C_2 As System.Windows.Forms.TextBox
    Friend WithEvents T_Ax_1 As System.Windows.Forms.TextBox
    Friend WithEvents T_Ax_2 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Pan_Tariffe As VelriTec.FxPanel
    Friend WithEvents Check_Tariffe As System.Windows.Forms.CheckedListBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Rec_Servizi))
        Me.Btn_Annulla = New VelriTec.FxButton(Me.components)
        Me.Btn_Ok = New VelriTec.FxButton(Me.components)
        Me.L_CampiObbligatori = New System.Windows.Forms.Label
        Me.Pan_HappyHour = New VelriTec.FxPanel
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.T_Ax_1 = New System.Windows.Forms.TextBox
        Me.T_Ax_2 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.T_A5Bn_1 = New System.Windows.Forms.TextBox
        Me.T_A5Bn_2 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.T_A5C_1 = New System.Windows.Forms.TextBox
        Me.T_A5C_2 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.T_A4Bn_1 = New System.Windows.Forms.TextBox
        Me.T_A4Bn_2 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.T_A4C_1 = New System.Windows.Forms.TextBox
        Me.T_A4C_2 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.T_A3Bn_1 = New System.Windows.Forms.TextBox
        Me.T_A3Bn_2 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.T_A3C_1 = New System.Windows.Forms.TextBox
        Me.T_A3C_2 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Pan_Tariffa = New VelriTec.FxPanel
        Me.L_Obb_Nome = New System.Windows.Forms.Label
        Me.L_NomeTariffa = New System.Windows.Forms.Label
        Me.T_NomeServizio = New System.Windows.Forms.TextBox
        Me.Pan_Tariffe = New VelriTec.FxPanel
        Me.Check_Tariffe = New System.Windows.Forms.CheckedListBox
        Me.Pan_HappyHour.SuspendLayout()
        Me.Pan_Tariffa.SuspendLayout()
        Me.Pan_Tariffe.SuspendLayout()
        Me.SuspendLayout()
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
        Me.Btn_Annulla.Location = New System.Drawing.Point(510, 285)
        Me.Btn_Annulla.Name = "Btn_Annulla"
        Me.Btn_Annulla.Size = New System.Drawing.Size(90, 20)
        Me.Btn_Annulla.TabIndex = 211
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
        Me.Btn_Ok.Location = New System.Drawing.Point(415, 285)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(90, 20)
        Me.Btn_Ok.TabIndex = 210
        Me.Btn_Ok.Text = "OK"
        '
        'L_CampiObbligatori
        '
        Me.L_CampiObbligatori.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_CampiObbligatori.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_CampiObbligatori.ForeColor = System.Drawing.Color.Red
        Me.L_CampiObbligatori.Location = New System.Drawing.Point(10, 285)
        Me.L_CampiObbligatori.Name = "L_CampiObbligatori"
        Me.L_CampiObbligatori.Size = New System.Drawing.Size(395, 20)
        Me.L_CampiObbligatori.TabIndex = 212
        Me.L_CampiObbligatori.Text = "* = campi obbligatori"
        Me.L_CampiObbligatori.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pan_HappyHour
        '
        Me.Pan_HappyHour.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_HappyHour.BorderSize = 1
        Me.Pan_HappyHour.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_HappyHour.Controls.Add(Me.Label28)
        Me.Pan_HappyHour.Controls.Add(Me.Label27)
        Me.Pan_HappyHour.Controls.Add(Me.Label26)
        Me.Pan_HappyHour.Controls.Add(Me.Label25)
        Me.Pan_HappyHour.Controls.Add(Me.Label24)
        Me.Pan_HappyHour.Controls.Add(Me.Label23)
        Me.Pan_HappyHour.Controls.Add(Me.Label22)
        Me.Pan_HappyHour.Controls.Add(Me.Label19)
        Me.Pan_HappyHour.Controls.Add(Me.T_Ax_1)
        Me.Pan_HappyHour.Controls.Add(Me.T_Ax_2)
        Me.Pan_HappyHour.Controls.Add(Me.Label20)
        Me.Pan_HappyHour.Controls.Add(Me.Label21)
        Me.Pan_HappyHour.Controls.Add(Me.Label13)
        Me.Pan_HappyHour.Controls.Add(Me.T_A5Bn_1)
        Me.Pan_HappyHour.Controls.Add(Me.T_A5Bn_2)
        Me.Pan_HappyHour.Controls.Add(Me.Label14)
        Me.Pan_HappyHour.Controls.Add(Me.Label15)
        Me.Pan_HappyHour.Controls.Add(Me.Label16)
        Me.Pan_HappyHour.Controls.Add(Me.T_A5C_1)
        Me.Pan_HappyHour.Controls.Add(Me.T_A5C_2)
        Me.Pan_HappyHour.Controls.Add(Me.Label17)
        Me.Pan_HappyHour.Controls.Add(Me.Label18)
        Me.Pan_HappyHour.Controls.Add(Me.Label7)
        Me.Pan_HappyHour.Controls.Add(Me.T_A4Bn_1)
        Me.Pan_HappyHour.Controls.Add(Me.T_A4Bn_2)
        Me.Pan_HappyHour.Controls.Add(Me.Label8)
        Me.Pan_HappyHour.Controls.Add(Me.Label9)
        Me.Pan_HappyHour.Controls.Add(Me.Label10)
        Me.Pan_HappyHour.Controls.Add(Me.T_A4C_1)
        Me.Pan_HappyHour.Controls.Add(Me.T_A4C_2)
        Me.Pan_HappyHour.Controls.Add(Me.Label11)
        Me.Pan_HappyHour.Controls.Add(Me.Label12)
        Me.Pan_HappyHour.Controls.Add(Me.Label2)
        Me.Pan_HappyHour.Controls.Add(Me.T_A3Bn_1)
        Me.Pan_HappyHour.Controls.Add(Me.T_A3Bn_2)
        Me.Pan_HappyHour.Controls.Add(Me.Label5)
        Me.Pan_HappyHour.Controls.Add(Me.Label6)
        Me.Pan_HappyHour.Controls.Add(Me.Label3)
        Me.Pan_HappyHour.Controls.Add(Me.T_A3C_1)
        Me.Pan_HappyHour.Controls.Add(Me.T_A3C_2)
        Me.Pan_HappyHour.Controls.Add(Me.Label4)
        Me.Pan_HappyHour.Controls.Add(Me.Label1)
        Me.Pan_HappyHour.Location = New System.Drawing.Point(10, 70)
        Me.Pan_HappyHour.Name = "Pan_HappyHour"
        Me.Pan_HappyHour.Size = New System.Drawing.Size(350, 205)
        Me.Pan_HappyHour.TabIndex = 10
        Me.Pan_HappyHour.Titolo = "Configurazioni Stampe (prezzi per pagina)"
        Me.Pan_HappyHour.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_HappyHour.Titolo_Height = "20"
        Me.Pan_HappyHour.Titolo_Shadow = True
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(250, 175)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(95, 22)
        Me.Label28.TabIndex = 171
        Me.Label28.Text = "(15 x 21 cm.)"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(250, 150)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(95, 22)
        Me.Label27.TabIndex = 170
        Me.Label27.Text = "(15 x 21 cm.)"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(250, 125)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(95, 22)
        Me.Label26.TabIndex = 169
        Me.Label26.Text = "(15 x 21 cm.)"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(250, 100)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(95, 22)
        Me.Label25.TabIndex = 168
        Me.Label25.Text = "(21 x 29,7 cm.)"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(250, 75)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(95, 22)
        Me.Label24.TabIndex = 167
        Me.Label24.Text = "(21 x 29,7 cm.)"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(250, 50)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(95, 22)
        Me.Label23.TabIndex = 166
        Me.Label23.Text = "(29,7 x 42 cm.)"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(250, 25)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(95, 22)
        Me.Label22.TabIndex = 165
        Me.Label22.Text = "(29,7 x 42 cm.)"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Red
        Me.Label19.Location = New System.Drawing.Point(230, 175)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(15, 22)
        Me.Label19.TabIndex = 164
        Me.Label19.Text = "*"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_Ax_1
        '
        Me.T_Ax_1.BackColor = System.Drawing.Color.White
        Me.T_Ax_1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Ax_1.Location = New System.Drawing.Point(130, 175)
        Me.T_Ax_1.MaxLength = 5
        Me.T_Ax_1.Name = "T_Ax_1"
        Me.T_Ax_1.Size = New System.Drawing.Size(50, 22)
        Me.T_Ax_1.TabIndex = 160
        Me.T_Ax_1.Text = "0"
        Me.T_Ax_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_Ax_2
        '
        Me.T_Ax_2.BackColor = System.Drawing.Color.White
        Me.T_Ax_2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Ax_2.Location = New System.Drawing.Point(195, 175)
        Me.T_Ax_2.MaxLength = 2
        Me.T_Ax_2.Name = "T_Ax_2"
        Me.T_Ax_2.Size = New System.Drawing.Size(30, 22)
        Me.T_Ax_2.TabIndex = 161
        Me.T_Ax_2.Text = "00"
        Me.T_Ax_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(180, 175)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(15, 22)
        Me.Label20.TabIndex = 163
        Me.Label20.Text = ","
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(5, 175)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(120, 22)
        Me.Label21.TabIndex = 162
        Me.Label21.Text = "Altri Formati:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(230, 150)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(15, 22)
        Me.Label13.TabIndex = 159
        Me.Label13.Text = "*"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_A5Bn_1
        '
        Me.T_A5Bn_1.BackColor = System.Drawing.Color.White
        Me.T_A5Bn_1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_A5Bn_1.Location = New System.Drawing.Point(130, 150)
        Me.T_A5Bn_1.MaxLength = 5
        Me.T_A5Bn_1.Name = "T_A5Bn_1"
        Me.T_A5Bn_1.Size = New System.Drawing.Size(50, 22)
        Me.T_A5Bn_1.TabIndex = 21
        Me.T_A5Bn_1.Text = "0"
        Me.T_A5Bn_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_A5Bn_2
        '
        Me.T_A5Bn_2.BackColor = System.Drawing.Color.White
        Me.T_A5Bn_2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_A5Bn_2.Location = New System.Drawing.Point(195, 150)
        Me.T_A5Bn_2.MaxLength = 2
        Me.T_A5Bn_2.Name = "T_A5Bn_2"
        Me.T_A5Bn_2.Size = New System.Drawing.Size(30, 22)
        Me.T_A5Bn_2.TabIndex = 22
        Me.T_A5Bn_2.Text = "00"
        Me.T_A5Bn_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(180, 150)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(15, 22)
        Me.Label14.TabIndex = 158
        Me.Label14.Text = ","
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(5, 150)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(120, 22)
        Me.Label15.TabIndex = 155
        Me.Label15.Text = "A5 Bianoc e Nero:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(230, 125)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(15, 22)
        Me.Label16.TabIndex = 154
        Me.Label16.Text = "*"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_A5C_1
        '
        Me.T_A5C_1.BackColor = System.Drawing.Color.White
        Me.T_A5C_1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_A5C_1.Location = New System.Drawing.Point(130, 125)
        Me.T_A5C_1.MaxLength = 5
        Me.T_A5C_1.Name = "T_A5C_1"
        Me.T_A5C_1.Size = New System.Drawing.Size(50, 22)
        Me.T_A5C_1.TabIndex = 19
        Me.T_A5C_1.Text = "0"
        Me.T_A5C_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_A5C_2
        '
        Me.T_A5C_2.BackColor = System.Drawing.Color.White
        Me.T_A5C_2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_A5C_2.Location = New System.Drawing.Point(195, 125)
        Me.T_A5C_2.MaxLength = 2
        Me.T_A5C_2.Name = "T_A5C_2"
        Me.T_A5C_2.Size = New System.Drawing.Size(30, 22)
        Me.T_A5C_2.TabIndex = 20
        Me.T_A5C_2.Text = "00"
        Me.T_A5C_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(180, 125)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(15, 22)
        Me.Label17.TabIndex = 153
        Me.Label17.Text = ","
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(5, 125)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(120, 22)
        Me.Label18.TabIndex = 150
        Me.Label18.Text = "A5 Colore:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(230, 100)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(15, 22)
        Me.Label7.TabIndex = 149
        Me.Label7.Text = "*"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_A4Bn_1
        '
        Me.T_A4Bn_1.BackColor = System.Drawing.Color.White
        Me.T_A4Bn_1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_A4Bn_1.Location = New System.Drawing.Point(130, 100)
        Me.T_A4Bn_1.MaxLength = 5
        Me.T_A4Bn_1.Name = "T_A4Bn_1"
        Me.T_A4Bn_1.Size = New System.Drawing.Size(50, 22)
        Me.T_A4Bn_1.TabIndex = 17
        Me.T_A4Bn_1.Text = "0"
        Me.T_A4Bn_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_A4Bn_2
        '
        Me.T_A4Bn_2.BackColor = System.Drawing.Color.White
        Me.T_A4Bn_2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_A4Bn_2.Location = New System.Drawing.Point(195, 100)
        Me.T_A4Bn_2.MaxLength = 2
        Me.T_A4Bn_2.Name = "T_A4Bn_2"
        Me.T_A4Bn_2.Size = New System.Drawing.Size(30, 22)
        Me.T_A4Bn_2.TabIndex = 18
        Me.T_A4Bn_2.Text = "00"
        Me.T_A4Bn_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(180, 100)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(15, 22)
        Me.Label8.TabIndex = 148
        Me.Label8.Text = ","
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(5, 100)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 22)
        Me.Label9.TabIndex = 145
        Me.Label9.Text = "A4 Bianoc e Nero:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(230, 75)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(15, 22)
        Me.Label10.TabIndex = 144
        Me.Label10.Text = "*"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_A4C_1
        '
        Me.T_A4C_1.BackColor = System.Drawing.Color.White
        Me.T_A4C_1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_A4C_1.Location = New System.Drawing.Point(130, 75)
        Me.T_A4C_1.MaxLength = 5
        Me.T_A4C_1.Name = "T_A4C_1"
        Me.T_A4C_1.Size = New System.Drawing.Size(50, 22)
        Me.T_A4C_1.TabIndex = 15
        Me.T_A4C_1.Text = "0"
        Me.T_A4C_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_A4C_2
        '
        Me.T_A4C_2.BackColor = System.Drawing.Color.White
        Me.T_A4C_2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_A4C_2.Location = New System.Drawing.Point(195, 75)
        Me.T_A4C_2.MaxLength = 2
        Me.T_A4C_2.Name = "T_A4C_2"
        Me.T_A4C_2.Size = New System.Drawing.Size(30, 22)
        Me.T_A4C_2.TabIndex = 16
        Me.T_A4C_2.Text = "00"
        Me.T_A4C_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(180, 75)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(15, 22)
        Me.Label11.TabIndex = 143
        Me.Label11.Text = ","
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(5, 75)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(120, 22)
        Me.Label12.TabIndex = 140
        Me.Label12.Text = "A4 Colore:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(230, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 22)
        Me.Label2.TabIndex = 139
        Me.Label2.Text = "*"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_A3Bn_1
        '
        Me.T_A3Bn_1.BackColor = System.Drawing.Color.White
        Me.T_A3Bn_1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_A3Bn_1.Location = New System.Drawing.Point(130, 50)
        Me.T_A3Bn_1.MaxLength = 5
        Me.T_A3Bn_1.Name = "T_A3Bn_1"
        Me.T_A3Bn_1.Size = New System.Drawing.Size(50, 22)
        Me.T_A3Bn_1.TabIndex = 13
        Me.T_A3Bn_1.Text = "0"
        Me.T_A3Bn_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_A3Bn_2
        '
        Me.T_A3Bn_2.BackColor = System.Drawing.Color.White
        Me.T_A3Bn_2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_A3Bn_2.Location = New System.Drawing.Point(195, 50)
        Me.T_A3Bn_2.MaxLength = 2
        Me.T_A3Bn_2.Name = "T_A3Bn_2"
        Me.T_A3Bn_2.Size = New System.Drawing.Size(30, 22)
        Me.T_A3Bn_2.TabIndex = 14
        Me.T_A3Bn_2.Text = "00"
        Me.T_A3Bn_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(180, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(15, 22)
        Me.Label5.TabIndex = 138
        Me.Label5.Text = ","
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(5, 50)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 22)
        Me.Label6.TabIndex = 135
        Me.Label6.Text = "A3 Bianco e Nero:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(230, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 22)
        Me.Label3.TabIndex = 134
        Me.Label3.Text = "*"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_A3C_1
        '
        Me.T_A3C_1.BackColor = System.Drawing.Color.White
        Me.T_A3C_1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_A3C_1.Location = New System.Drawing.Point(130, 25)
        Me.T_A3C_1.MaxLength = 5
        Me.T_A3C_1.Name = "T_A3C_1"
        Me.T_A3C_1.Size = New System.Drawing.Size(50, 22)
        Me.T_A3C_1.TabIndex = 11
        Me.T_A3C_1.Text = "0"
        Me.T_A3C_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_A3C_2
        '
        Me.T_A3C_2.BackColor = System.Drawing.Color.White
        Me.T_A3C_2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_A3C_2.Location = New System.Drawing.Point(195, 25)
        Me.T_A3C_2.MaxLength = 2
        Me.T_A3C_2.Name = "T_A3C_2"
        Me.T_A3C_2.Size = New System.Drawing.Size(30, 22)
        Me.T_A3C_2.TabIndex = 12
        Me.T_A3C_2.Text = "00"
        Me.T_A3C_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(180, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(15, 22)
        Me.Label4.TabIndex = 133
        Me.Label4.Text = ","
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(5, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 22)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "A3 Colore:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Pan_Tariffa
        '
        Me.Pan_Tariffa.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Tariffa.BorderSize = 1
        Me.Pan_Tariffa.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Tariffa.Controls.Add(Me.L_Obb_Nome)
        Me.Pan_Tariffa.Controls.Add(Me.L_NomeTariffa)
        Me.Pan_Tariffa.Controls.Add(Me.T_NomeServizio)
        Me.Pan_Tariffa.Location = New System.Drawing.Point(10, 10)
        Me.Pan_Tariffa.Name = "Pan_Tariffa"
        Me.Pan_Tariffa.Size = New System.Drawing.Size(350, 55)
        Me.Pan_Tariffa.TabIndex = 0
        Me.Pan_Tariffa.Titolo = "Principale"
        Me.Pan_Tariffa.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Tariffa.Titolo_Height = "20"
        Me.Pan_Tariffa.Titolo_Shadow = True
        '
        'L_Obb_Nome
        '
        Me.L_Obb_Nome.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Obb_Nome.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_Nome.Location = New System.Drawing.Point(330, 25)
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
        Me.L_NomeTariffa.Text = "Nome Servizio:"
        Me.L_NomeTariffa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_NomeServizio
        '
        Me.T_NomeServizio.BackColor = System.Drawing.Color.White
        Me.T_NomeServizio.Location = New System.Drawing.Point(130, 25)
        Me.T_NomeServizio.MaxLength = 50
        Me.T_NomeServizio.Name = "T_NomeServizio"
        Me.T_NomeServizio.Size = New System.Drawing.Size(195, 22)
        Me.T_NomeServizio.TabIndex = 1
        Me.T_NomeServizio.Text = ""
        '
        'Pan_Tariffe
        '
        Me.Pan_Tariffe.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Tariffe.BorderSize = 1
        Me.Pan_Tariffe.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Tariffe.Controls.Add(Me.Check_Tariffe)
        Me.Pan_Tariffe.Location = New System.Drawing.Point(370, 10)
        Me.Pan_Tariffe.Name = "Pan_Tariffe"
        Me.Pan_Tariffe.Size = New System.Drawing.Size(230, 265)
        Me.Pan_Tariffe.TabIndex = 213
        Me.Pan_Tariffe.Titolo = "Tariffe Associate"
        Me.Pan_Tariffe.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Tariffe.Titolo_Height = "20"
        Me.Pan_Tariffe.Titolo_Shadow = True
        '
        'Check_Tariffe
        '
        Me.Check_Tariffe.BackColor = System.Drawing.SystemColors.Control
        Me.Check_Tariffe.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Check_Tariffe.CheckOnClick = True
        Me.Check_Tariffe.Location = New System.Drawing.Point(5, 25)
        Me.Check_Tariffe.Name = "Check_Tariffe"
        Me.Check_Tariffe.Size = New System.Drawing.Size(220, 238)
        Me.Check_Tariffe.TabIndex = 1
        '
        'Fr_Rec_Servizi
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(612, 311)
        Me.Controls.Add(Me.Pan_Tariffe)
        Me.Controls.Add(Me.Btn_Annulla)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.L_CampiObbligatori)
        Me.Controls.Add(Me.Pan_HappyHour)
        Me.Controls.Add(Me.Pan_Tariffa)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Rec_Servizi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fr_Rec_Servizi"
        Me.Pan_HappyHour.ResumeLayout(False)
        Me.Pan_Tariffa.ResumeLayout(False)
        Me.Pan_Tariffe.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
