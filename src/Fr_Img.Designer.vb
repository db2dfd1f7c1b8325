Partial Class Fr_Img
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
    Friend WithEvents Pic_Foto As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Check_Proporzioni As System.Windows.Forms.CheckBox
    Friend WithEvents T_Height As System.Windows.Forms.TextBox
    Friend WithEvents T_Width As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Btn_Img As FxButton
    Friend WithEvents Btn_Scanner As FxButton
    Friend WithEvents Btn_Annulla As FxButton
    Friend WithEvents Btn_Ok As FxButton
    Friend WithEvents CMenu_Scanner As System.Windows.Forms.ContextMenu
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Pan_Img As FxPanel
    Friend WithEvents Pan_Mod As FxPanel
    Friend WithEvents Btn_Img_Del As FxButton
    Friend WithEvents Btn_ModImg As FxButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents L_Originale As System.Windows.Forms.Label
    Friend WithEvents L_Img As System.Windows.Forms.Label
    Friend WithEvents Panel_WebCam As FxPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Li_WebCam As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_WebCam As FxButton
    Friend WithEvents Btn_WebCam_Annulla As FxButton
    Friend WithEvents Pic_WebCam As System.Windows.Forms.PictureBox
    Friend WithEvents Btn_WebCam_Go As FxButton
    Friend WithEvents Btn_WebCam_Stop As FxButton
    Friend WithEvents Btn_WebCam_Cattura As FxButton
    Friend WithEvents Btn_Print As FxButton
    Friend WithEvents Print_Cassa As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Img))
        Me.Pan_Img = New FxPanel
        Me.Btn_WebCam = New FxButton(Me.components)
        Me.CMenu_Scanner = New System.Windows.Forms.ContextMenu
        Me.Btn_Img_Del = New FxButton(Me.components)
        Me.Pic_Foto = New System.Windows.Forms.PictureBox
        Me.Btn_Img = New FxButton(Me.components)
        Me.Btn_Scanner = New FxButton(Me.components)
        Me.L_Img = New System.Windows.Forms.Label
        Me.Pan_Mod = New FxPanel
        Me.L_Originale = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Btn_ModImg = New FxButton(Me.components)
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.T_Height = New System.Windows.Forms.TextBox
        Me.T_Width = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Check_Proporzioni = New System.Windows.Forms.CheckBox
        Me.Btn_Annulla = New FxButton(Me.components)
        Me.Btn_Ok = New FxButton(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Panel_WebCam = New FxPanel
        Me.Btn_WebCam_Cattura = New FxButton(Me.components)
        Me.Btn_WebCam_Annulla = New FxButton(Me.components)
        Me.Li_WebCam = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Pic_WebCam = New System.Windows.Forms.PictureBox
        Me.Btn_WebCam_Go = New FxButton(Me.components)
        Me.Btn_WebCam_Stop = New FxButton(Me.components)
        Me.Btn_Print = New FxButton(Me.components)
        Me.Print_Cassa = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.Pan_Img.SuspendLayout()
        Me.Pan_Mod.SuspendLayout()
        Me.Panel_WebCam.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pan_Img
        '
        Me.Pan_Img.BackColor = System.Drawing.Color.White
        Me.Pan_Img.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Img.BorderSize = 1
        Me.Pan_Img.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
        Me.Pan_Img.Controls.Add(Me.Btn_WebCam)
        Me.Pan_Img.Controls.Add(Me.Btn_Img_Del)
        Me.Pan_Img.Controls.Add(Me.Pic_Foto)
        Me.Pan_Img.Controls.Add(Me.Btn_Img)
        Me.Pan_Img.Controls.Add(Me.Btn_Scanner)
        Me.Pan_Img.Location = New System.Drawing.Point(10, 10)
        Me.Pan_Img.Name = "Pan_Img"
        Me.Pan_Img.Size = New System.Drawing.Size(350, 325)
        Me.Pan_Img.TabIndex = 12
        Me.Pan_Img.Titolo = "Anteprima"
        Me.Pan_Img.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Img.Titolo_Height = "20"
        Me.Pan_Img.Titolo_Shadow = True
        '
        'Btn_WebCam
        '
        Me.Btn_WebCam.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_WebCam.ContextMenu = Me.CMenu_Scanner
        Me.Btn_WebCam.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_WebCam.Image = CType(resources.GetObject("Btn_WebCam.Image"), System.Drawing.Image)
        Me.Btn_WebCam.Image_Disable = Nothing
        Me.Btn_WebCam.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_WebCam.Location = New System.Drawing.Point(210, 300)
        Me.Btn_WebCam.Name = "Btn_WebCam"
        Me.Btn_WebCam.Size = New System.Drawing.Size(90, 20)
        Me.Btn_WebCam.TabIndex = 290
        Me.Btn_WebCam.Text = "WebCam"
        Me.Btn_WebCam.Visible = False
        '
        'Btn_Img_Del
        '
        Me.Btn_Img_Del.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Img_Del.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Img_Del.Image = CType(resources.GetObject("Btn_Img_Del.Image"), System.Drawing.Image)
        Me.Btn_Img_Del.Image_BackColor = System.Drawing.Color.Maroon
        Me.Btn_Img_Del.Image_Disable = Nothing
        Me.Btn_Img_Del.Image_OverColor = System.Drawing.Color.Red
        Me.Btn_Img_Del.Image_Width = 30
        Me.Btn_Img_Del.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Img_Del.Location = New System.Drawing.Point(310, 300)
        Me.Btn_Img_Del.Name = "Btn_Img_Del"
        Me.Btn_Img_Del.Size = New System.Drawing.Size(30, 20)
        Me.Btn_Img_Del.TabIndex = 289
        Me.Btn_Img_Del.Visible = False
        '
        'Pic_Foto
        '
        Me.Pic_Foto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Pic_Foto.Location = New System.Drawing.Point(30, 30)
        Me.Pic_Foto.Name = "Pic_Foto"
        Me.Pic_Foto.Size = New System.Drawing.Size(250, 85)
        Me.Pic_Foto.TabIndex = 288
        Me.Pic_Foto.TabStop = False
        '
        'Btn_Img
        '
        Me.Btn_Img.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Img.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Img.Image = CType(resources.GetObject("Btn_Img.Image"), System.Drawing.Image)
        Me.Btn_Img.Image_Disable = Nothing
        Me.Btn_Img.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Img.Location = New System.Drawing.Point(10, 300)
        Me.Btn_Img.Name = "Btn_Img"
        Me.Btn_Img.Size = New System.Drawing.Size(90, 20)
        Me.Btn_Img.TabIndex = 15
        Me.Btn_Img.Text = "Sfoglia..."
        '
        'Btn_Scanner
        '
        Me.Btn_Scanner.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Scanner.ContextMenu = Me.CMenu_Scanner
        Me.Btn_Scanner.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Scanner.Image = CType(resources.GetObject("Btn_Scanner.Image"), System.Drawing.Image)
        Me.Btn_Scanner.Image_Disable = Nothing
        Me.Btn_Scanner.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Scanner.Location = New System.Drawing.Point(110, 300)
        Me.Btn_Scanner.Name = "Btn_Scanner"
        Me.Btn_Scanner.Size = New System.Drawing.Size(90, 20)
        Me.Btn_Scanner.TabIndex = 16
        Me.Btn_Scanner.Text = "Scanner"
        '
        'L_Img
        '
        Me.L_Img.BackColor = System.Drawing.Color.White
        Me.L_Img.Location = New System.Drawing.Point(395, 180)
        Me.L_Img.Name = "L_Img"
        Me.L_Img.Size = New System.Drawing.Size(210, 15)
        Me.L_Img.TabIndex = 318
        Me.L_Img.Visible = False
        '
        'Pan_Mod
        '
        Me.Pan_Mod.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Mod.BorderSize = 1
        Me.Pan_Mod.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
        Me.Pan_Mod.Controls.Add(Me.L_Originale)
        Me.Pan_Mod.Controls.Add(Me.Label1)
        Me.Pan_Mod.Controls.Add(Me.Btn_ModImg)
        Me.Pan_Mod.Controls.Add(Me.Label6)
        Me.Pan_Mod.Controls.Add(Me.Label7)
        Me.Pan_Mod.Controls.Add(Me.T_Height)
        Me.Pan_Mod.Controls.Add(Me.T_Width)
        Me.Pan_Mod.Controls.Add(Me.Label5)
        Me.Pan_Mod.Controls.Add(Me.Label4)
        Me.Pan_Mod.Controls.Add(Me.Check_Proporzioni)
        Me.Pan_Mod.Enabled = False
        Me.Pan_Mod.Location = New System.Drawing.Point(370, 10)
        Me.Pan_Mod.Name = "Pan_Mod"
        Me.Pan_Mod.Size = New System.Drawing.Size(260, 160)
        Me.Pan_Mod.TabIndex = 14
        Me.Pan_Mod.Titolo = "Modifica Dimensioni"
        Me.Pan_Mod.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Mod.Titolo_Height = "20"
        Me.Pan_Mod.Titolo_Shadow = True
        '
        'L_Originale
        '
        Me.L_Originale.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Originale.Location = New System.Drawing.Point(125, 30)
        Me.L_Originale.Name = "L_Originale"
        Me.L_Originale.Size = New System.Drawing.Size(120, 22)
        Me.L_Originale.TabIndex = 324
        Me.L_Originale.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(115, 22)
        Me.Label1.TabIndex = 323
        Me.Label1.Text = "Dim. Originale:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_ModImg
        '
        Me.Btn_ModImg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_ModImg.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_ModImg.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_ModImg.Image = CType(resources.GetObject("Btn_ModImg.Image"), System.Drawing.Image)
        Me.Btn_ModImg.Image_Disable = CType(resources.GetObject("Btn_ModImg.Image_Disable"), System.Drawing.Image)
        Me.Btn_ModImg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_ModImg.Location = New System.Drawing.Point(40, 130)
        Me.Btn_ModImg.Name = "Btn_ModImg"
        Me.Btn_ModImg.Size = New System.Drawing.Size(170, 20)
        Me.Btn_ModImg.TabIndex = 322
        Me.Btn_ModImg.Text = "Modifica Immagine"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(200, 100)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 20)
        Me.Label6.TabIndex = 321
        Me.Label6.Text = "pixel"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(200, 75)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 20)
        Me.Label7.TabIndex = 320
        Me.Label7.Text = "pixel"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_Height
        '
        Me.T_Height.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Height.Location = New System.Drawing.Point(125, 100)
        Me.T_Height.Name = "T_Height"
        Me.T_Height.Size = New System.Drawing.Size(70, 22)
        Me.T_Height.TabIndex = 316
        Me.T_Height.Text = ""
        '
        'T_Width
        '
        Me.T_Width.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Width.Location = New System.Drawing.Point(125, 75)
        Me.T_Width.Name = "T_Width"
        Me.T_Width.Size = New System.Drawing.Size(70, 22)
        Me.T_Width.TabIndex = 315
        Me.T_Width.Text = ""
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(10, 100)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(115, 22)
        Me.Label5.TabIndex = 318
        Me.Label5.Text = "Altezza:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(10, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(115, 22)
        Me.Label4.TabIndex = 317
        Me.Label4.Text = "Larghezza:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Check_Proporzioni
        '
        Me.Check_Proporzioni.Checked = True
        Me.Check_Proporzioni.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check_Proporzioni.Location = New System.Drawing.Point(10, 55)
        Me.Check_Proporzioni.Name = "Check_Proporzioni"
        Me.Check_Proporzioni.Size = New System.Drawing.Size(245, 20)
        Me.Check_Proporzioni.TabIndex = 319
        Me.Check_Proporzioni.Text = "Mantieni Proporzioni"
        '
        'Btn_Annulla
        '
        Me.Btn_Annulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Annulla.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Annulla.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Annulla.Image = CType(resources.GetObject("Btn_Annulla.Image"), System.Drawing.Image)
        Me.Btn_Annulla.Image_BackColor = System.Drawing.Color.Maroon
        Me.Btn_Annulla.Image_Disable = Nothing
        Me.Btn_Annulla.Image_OverColor = System.Drawing.Color.Red
        Me.Btn_Annulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Annulla.Location = New System.Drawing.Point(530, 310)
        Me.Btn_Annulla.Name = "Btn_Annulla"
        Me.Btn_Annulla.Size = New System.Drawing.Size(100, 20)
        Me.Btn_Annulla.TabIndex = 205
        Me.Btn_Annulla.Text = "Annulla"
        '
        'Btn_Ok
        '
        Me.Btn_Ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Ok.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Ok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Ok.Image = CType(resources.GetObject("Btn_Ok.Image"), System.Drawing.Image)
        Me.Btn_Ok.Image_Disable = Nothing
        Me.Btn_Ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ok.Location = New System.Drawing.Point(420, 310)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(100, 20)
        Me.Btn_Ok.TabIndex = 204
        Me.Btn_Ok.Text = "OK"
        '
        'Panel_WebCam
        '
        Me.Panel_WebCam.BackColor = System.Drawing.Color.White
        Me.Panel_WebCam.BorderColor = System.Drawing.Color.DimGray
        Me.Panel_WebCam.BorderSize = 1
        Me.Panel_WebCam.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
        Me.Panel_WebCam.Controls.Add(Me.Btn_WebCam_Cattura)
        Me.Panel_WebCam.Controls.Add(Me.Btn_WebCam_Annulla)
        Me.Panel_WebCam.Controls.Add(Me.Li_WebCam)
        Me.Panel_WebCam.Controls.Add(Me.Label2)
        Me.Panel_WebCam.Controls.Add(Me.Pic_WebCam)
        Me.Panel_WebCam.Controls.Add(Me.Btn_WebCam_Go)
        Me.Panel_WebCam.Controls.Add(Me.Btn_WebCam_Stop)
        Me.Panel_WebCam.Location = New System.Drawing.Point(10, 10)
        Me.Panel_WebCam.Name = "Panel_WebCam"
        Me.Panel_WebCam.Size = New System.Drawing.Size(350, 325)
        Me.Panel_WebCam.TabIndex = 319
        Me.Panel_WebCam.Titolo = "Web Cam"
        Me.Panel_WebCam.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_WebCam.Titolo_Height = "20"
        Me.Panel_WebCam.Titolo_Shadow = True
        '
        'Btn_WebCam_Cattura
        '
        Me.Btn_WebCam_Cattura.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_WebCam_Cattura.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_WebCam_Cattura.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_WebCam_Cattura.Image = CType(resources.GetObject("Btn_WebCam_Cattura.Image"), System.Drawing.Image)
        Me.Btn_WebCam_Cattura.Image_Disable = Nothing
        Me.Btn_WebCam_Cattura.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_WebCam_Cattura.Location = New System.Drawing.Point(120, 300)
        Me.Btn_WebCam_Cattura.Name = "Btn_WebCam_Cattura"
        Me.Btn_WebCam_Cattura.Size = New System.Drawing.Size(110, 20)
        Me.Btn_WebCam_Cattura.TabIndex = 295
        Me.Btn_WebCam_Cattura.Text = "Cattura"
        Me.Btn_WebCam_Cattura.Visible = False
        '
        'Btn_WebCam_Annulla
        '
        Me.Btn_WebCam_Annulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_WebCam_Annulla.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_WebCam_Annulla.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_WebCam_Annulla.Image = CType(resources.GetObject("Btn_WebCam_Annulla.Image"), System.Drawing.Image)
        Me.Btn_WebCam_Annulla.Image_BackColor = System.Drawing.Color.Maroon
        Me.Btn_WebCam_Annulla.Image_Disable = Nothing
        Me.Btn_WebCam_Annulla.Image_OverColor = System.Drawing.Color.Red
        Me.Btn_WebCam_Annulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_WebCam_Annulla.Location = New System.Drawing.Point(240, 300)
        Me.Btn_WebCam_Annulla.Name = "Btn_WebCam_Annulla"
        Me.Btn_WebCam_Annulla.Size = New System.Drawing.Size(100, 20)
        Me.Btn_WebCam_Annulla.TabIndex = 292
        Me.Btn_WebCam_Annulla.Text = "Annulla"
        Me.Btn_WebCam_Annulla.Visible = False
        '
        'Li_WebCam
        '
        Me.Li_WebCam.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Li_WebCam.Location = New System.Drawing.Point(115, 25)
        Me.Li_WebCam.Name = "Li_WebCam"
        Me.Li_WebCam.Size = New System.Drawing.Size(225, 22)
        Me.Li_WebCam.TabIndex = 290
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(5, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 22)
        Me.Label2.TabIndex = 291
        Me.Label2.Text = "Device:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Pic_WebCam
        '
        Me.Pic_WebCam.Location = New System.Drawing.Point(15, 55)
        Me.Pic_WebCam.Name = "Pic_WebCam"
        Me.Pic_WebCam.Size = New System.Drawing.Size(320, 240)
        Me.Pic_WebCam.TabIndex = 288
        Me.Pic_WebCam.TabStop = False
        '
        'Btn_WebCam_Go
        '
        Me.Btn_WebCam_Go.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_WebCam_Go.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_WebCam_Go.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_WebCam_Go.Image = CType(resources.GetObject("Btn_WebCam_Go.Image"), System.Drawing.Image)
        Me.Btn_WebCam_Go.Image_Disable = Nothing
        Me.Btn_WebCam_Go.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_WebCam_Go.Location = New System.Drawing.Point(10, 300)
        Me.Btn_WebCam_Go.Name = "Btn_WebCam_Go"
        Me.Btn_WebCam_Go.Size = New System.Drawing.Size(100, 20)
        Me.Btn_WebCam_Go.TabIndex = 293
        Me.Btn_WebCam_Go.Text = "Avvia"
        '
        'Btn_WebCam_Stop
        '
        Me.Btn_WebCam_Stop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_WebCam_Stop.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_WebCam_Stop.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_WebCam_Stop.Image = CType(resources.GetObject("Btn_WebCam_Stop.Image"), System.Drawing.Image)
        Me.Btn_WebCam_Stop.Image_Disable = Nothing
        Me.Btn_WebCam_Stop.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_WebCam_Stop.Location = New System.Drawing.Point(10, 300)
        Me.Btn_WebCam_Stop.Name = "Btn_WebCam_Stop"
        Me.Btn_WebCam_Stop.Size = New System.Drawing.Size(100, 20)
        Me.Btn_WebCam_Stop.TabIndex = 294
        Me.Btn_WebCam_Stop.Text = "Ferma"
        Me.Btn_WebCam_Stop.Visible = False
        '
        'Btn_Print
        '
        Me.Btn_Print.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Print.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Print.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Print.Image = CType(resources.GetObject("Btn_Print.Image"), System.Drawing.Image)
        Me.Btn_Print.Image_Disable = Nothing
        Me.Btn_Print.Image_OverColor = System.Drawing.Color.Gray
        Me.Btn_Print.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Print.Location = New System.Drawing.Point(395, 180)
        Me.Btn_Print.Name = "Btn_Print"
        Me.Btn_Print.Size = New System.Drawing.Size(195, 20)
        Me.Btn_Print.TabIndex = 331
        Me.Btn_Print.Text = "Stampa Immagine"
        '
        'Print_Cassa
        '
        '
        'Fr_Img
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(642, 341)
        Me.Controls.Add(Me.Btn_Print)
        Me.Controls.Add(Me.Btn_Annulla)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.Pan_Mod)
        Me.Controls.Add(Me.L_Img)
        Me.Controls.Add(Me.Pan_Img)
        Me.Controls.Add(Me.Panel_WebCam)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Fr_Img"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Nuova Immagine"
        Me.Pan_Img.ResumeLayout(False)
        Me.Pan_Mod.ResumeLayout(False)
        Me.Panel_WebCam.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
