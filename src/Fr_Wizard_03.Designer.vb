<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Wizard_03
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

    Friend WithEvents Pan As System.Windows.Forms.Panel
    Friend WithEvents Btn_Cancel As VelriTec.FxButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Btn_Next As VelriTec.FxButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Btn_Back As VelriTec.FxButton
    Friend WithEvents T_Riga2 As System.Windows.Forms.TextBox
    Friend WithEvents T_Riga1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Pic_Foto As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents L_Img As System.Windows.Forms.Label
    Friend WithEvents Pan_Img As System.Windows.Forms.Panel
    Friend WithEvents Btn_Logo As VelriTec.FxButton
    Friend WithEvents T_PiePagina As System.Windows.Forms.TextBox
    Friend WithEvents L_Titolo As System.Windows.Forms.Label
    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Wizard_03))
        Me.Pan = New System.Windows.Forms.Panel
        Me.L_Img = New System.Windows.Forms.Label
        Me.Pan_Img = New System.Windows.Forms.Panel
        Me.Pic_Foto = New System.Windows.Forms.PictureBox
        Me.T_PiePagina = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.T_Riga2 = New System.Windows.Forms.TextBox
        Me.T_Riga1 = New System.Windows.Forms.TextBox
        Me.Btn_Back = New VelriTec.FxButton(Me.components)
        Me.Btn_Cancel = New VelriTec.FxButton(Me.components)
        Me.Label4 = New System.Windows.Forms.Label
        Me.Btn_Next = New VelriTec.FxButton(Me.components)
        Me.L_Titolo = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Btn_Logo = New VelriTec.FxButton(Me.components)
        Me.Pan.SuspendLayout()
        Me.Pan_Img.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pan
        '
        Me.Pan.BackColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(108, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.Pan.BackgroundImage = CType(resources.GetObject("Pan.BackgroundImage"), System.Drawing.Image)
        Me.Pan.Controls.Add(Me.L_Img)
        Me.Pan.Controls.Add(Me.Pan_Img)
        Me.Pan.Controls.Add(Me.T_PiePagina)
        Me.Pan.Controls.Add(Me.Label6)
        Me.Pan.Controls.Add(Me.Label5)
        Me.Pan.Controls.Add(Me.T_Riga2)
        Me.Pan.Controls.Add(Me.T_Riga1)
        Me.Pan.Controls.Add(Me.Btn_Back)
        Me.Pan.Controls.Add(Me.Btn_Cancel)
        Me.Pan.Controls.Add(Me.Label4)
        Me.Pan.Controls.Add(Me.Btn_Next)
        Me.Pan.Controls.Add(Me.L_Titolo)
        Me.Pan.Controls.Add(Me.Label2)
        Me.Pan.Controls.Add(Me.Label1)
        Me.Pan.Controls.Add(Me.Btn_Logo)
        Me.Pan.Location = New System.Drawing.Point(5, 5)
        Me.Pan.Name = "Pan"
        Me.Pan.Size = New System.Drawing.Size(550, 400)
        Me.Pan.TabIndex = 2
        '
        'L_Img
        '
        Me.L_Img.BackColor = System.Drawing.Color.White
        Me.L_Img.Location = New System.Drawing.Point(165, 170)
        Me.L_Img.Name = "L_Img"
        Me.L_Img.Size = New System.Drawing.Size(30, 15)
        Me.L_Img.TabIndex = 290
        Me.L_Img.Visible = False
        '
        'Pan_Img
        '
        Me.Pan_Img.Controls.Add(Me.Pic_Foto)
        Me.Pan_Img.Location = New System.Drawing.Point(10, 215)
        Me.Pan_Img.Name = "Pan_Img"
        Me.Pan_Img.Size = New System.Drawing.Size(185, 110)
        Me.Pan_Img.TabIndex = 289
        '
        'Pic_Foto
        '
        Me.Pic_Foto.Location = New System.Drawing.Point(5, 5)
        Me.Pic_Foto.Name = "Pic_Foto"
        Me.Pic_Foto.Size = New System.Drawing.Size(150, 85)
        Me.Pic_Foto.TabIndex = 286
        Me.Pic_Foto.TabStop = False
        '
        'T_PiePagina
        '
        Me.T_PiePagina.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_PiePagina.Location = New System.Drawing.Point(205, 300)
        Me.T_PiePagina.MaxLength = 100
        Me.T_PiePagina.Name = "T_PiePagina"
        Me.T_PiePagina.Size = New System.Drawing.Size(320, 22)
        Me.T_PiePagina.TabIndex = 288
        Me.T_PiePagina.Text = ""
        Me.T_PiePagina.Visible = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(205, 275)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(320, 22)
        Me.Label6.TabIndex = 287
        Me.Label6.Text = "Pie di Pagina (solo per le stampe)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Visible = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(10, 165)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(190, 22)
        Me.Label5.TabIndex = 110
        Me.Label5.Text = "Logo Aziendale:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_Riga2
        '
        Me.T_Riga2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Riga2.Location = New System.Drawing.Point(205, 245)
        Me.T_Riga2.MaxLength = 100
        Me.T_Riga2.Name = "T_Riga2"
        Me.T_Riga2.Size = New System.Drawing.Size(320, 22)
        Me.T_Riga2.TabIndex = 109
        Me.T_Riga2.Text = ""
        '
        'T_Riga1
        '
        Me.T_Riga1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Riga1.Location = New System.Drawing.Point(205, 190)
        Me.T_Riga1.MaxLength = 100
        Me.T_Riga1.Name = "T_Riga1"
        Me.T_Riga1.Size = New System.Drawing.Size(320, 22)
        Me.T_Riga1.TabIndex = 108
        Me.T_Riga1.Text = ""
        '
        'Btn_Back
        '
        Me.Btn_Back.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Back.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Back.Image = CType(resources.GetObject("Btn_Back.Image"), System.Drawing.Image)
        Me.Btn_Back.Image_Disable = Nothing
        Me.Btn_Back.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Back.Location = New System.Drawing.Point(295, 345)
        Me.Btn_Back.Name = "Btn_Back"
        Me.Btn_Back.Size = New System.Drawing.Size(110, 20)
        Me.Btn_Back.TabIndex = 11
        Me.Btn_Back.Text = "Indietro"
        '
        'Btn_Cancel
        '
        Me.Btn_Cancel.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Cancel.Image = CType(resources.GetObject("Btn_Cancel.Image"), System.Drawing.Image)
        Me.Btn_Cancel.Image_BackColor = System.Drawing.Color.Maroon
        Me.Btn_Cancel.Image_Disable = Nothing
        Me.Btn_Cancel.Image_OverColor = System.Drawing.Color.Red
        Me.Btn_Cancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Cancel.Location = New System.Drawing.Point(10, 345)
        Me.Btn_Cancel.Name = "Btn_Cancel"
        Me.Btn_Cancel.Size = New System.Drawing.Size(110, 20)
        Me.Btn_Cancel.TabIndex = 12
        Me.Btn_Cancel.Text = "Annulla"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(205, 220)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(320, 22)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Riga 2 Intestazione:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_Next
        '
        Me.Btn_Next.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Next.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Next.Image = CType(resources.GetObject("Btn_Next.Image"), System.Drawing.Image)
        Me.Btn_Next.Image_Disable = Nothing
        Me.Btn_Next.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Next.Location = New System.Drawing.Point(415, 345)
        Me.Btn_Next.Name = "Btn_Next"
        Me.Btn_Next.Size = New System.Drawing.Size(110, 20)
        Me.Btn_Next.TabIndex = 10
        Me.Btn_Next.Text = "Avanti"
        '
        'L_Titolo
        '
        Me.L_Titolo.BackColor = System.Drawing.Color.Transparent
        Me.L_Titolo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Titolo.ForeColor = System.Drawing.Color.White
        Me.L_Titolo.Location = New System.Drawing.Point(10, 60)
        Me.L_Titolo.Name = "L_Titolo"
        Me.L_Titolo.Size = New System.Drawing.Size(525, 95)
        Me.L_Titolo.TabIndex = 3
        Me.L_Titolo.Text = "Impostare un logo della propria attività e una breve descrizione che verranno vis" & _
            "ualizzate sulle postazioni client quando risultano libere."
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(205, 165)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(320, 22)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Riga 1 Intestazione:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(5, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(530, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Step 3 - Personalizzazione Postazioni Client (opzionali)"
        '
        'Btn_Logo
        '
        Me.Btn_Logo.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Logo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Logo.Image = CType(resources.GetObject("Btn_Logo.Image"), System.Drawing.Image)
        Me.Btn_Logo.Image_Disable = Nothing
        Me.Btn_Logo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Logo.Location = New System.Drawing.Point(10, 190)
        Me.Btn_Logo.Name = "Btn_Logo"
        Me.Btn_Logo.Size = New System.Drawing.Size(185, 20)
        Me.Btn_Logo.TabIndex = 290
        Me.Btn_Logo.Text = "Imposta Logo"
        '
        'Fr_Wizard_03
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(707, 446)
        Me.Controls.Add(Me.Pan)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Fr_Wizard_03"
        Me.Text = "Fr_Wizard_02"
        Me.Pan.ResumeLayout(False)
        Me.Pan_Img.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
