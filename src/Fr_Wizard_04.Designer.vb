Partial Class Fr_Wizard_04
    Inherits System.Windows.Forms.Form

    'Metodo di ridefinizione di DISPOSE richiesto da Progettazione Windows Form per pulire l'elenco dei componenti.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Pan As System.Windows.Forms.Panel
    Friend WithEvents Btn_Cancel As VelriTec.FxButton
    Friend WithEvents Btn_Next As VelriTec.FxButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Btn_Back As VelriTec.FxButton
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents T_TempoMax As System.Windows.Forms.TextBox
    Friend WithEvents T_Intervallo As System.Windows.Forms.TextBox
    Friend WithEvents T_ScattoLogin As System.Windows.Forms.TextBox
    Friend WithEvents T_TariffaOraria As System.Windows.Forms.TextBox
    Friend WithEvents L_Note_TariffaOraria As System.Windows.Forms.Label
    Friend WithEvents L_TariffaOraria As System.Windows.Forms.Label
    Friend WithEvents L_Note_ScattoLogin As System.Windows.Forms.Label
    Friend WithEvents L_ScattoLogin As System.Windows.Forms.Label
    Friend WithEvents L_Intervallo As System.Windows.Forms.Label
    Friend WithEvents L_TempoMax As System.Windows.Forms.Label
    Friend WithEvents L_Note_TempoMax As System.Windows.Forms.Label
    Friend WithEvents L_Note_Intervallo As System.Windows.Forms.Label
    Friend WithEvents L_Titolo As System.Windows.Forms.Label

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Wizard_04))
        Me.Pan = New System.Windows.Forms.Panel
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Btn_Back = New VelriTec.FxButton(Me.components)
        Me.T_TempoMax = New System.Windows.Forms.TextBox
        Me.L_Note_TempoMax = New System.Windows.Forms.Label
        Me.L_TempoMax = New System.Windows.Forms.Label
        Me.T_Intervallo = New System.Windows.Forms.TextBox
        Me.L_Note_Intervallo = New System.Windows.Forms.Label
        Me.L_Intervallo = New System.Windows.Forms.Label
        Me.T_ScattoLogin = New System.Windows.Forms.TextBox
        Me.L_Note_ScattoLogin = New System.Windows.Forms.Label
        Me.L_Note_TariffaOraria = New System.Windows.Forms.Label
        Me.Btn_Cancel = New VelriTec.FxButton(Me.components)
        Me.L_ScattoLogin = New System.Windows.Forms.Label
        Me.Btn_Next = New VelriTec.FxButton(Me.components)
        Me.L_Titolo = New System.Windows.Forms.Label
        Me.L_TariffaOraria = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.T_TariffaOraria = New System.Windows.Forms.TextBox
        Me.Pan.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pan
        '
        Me.Pan.BackColor = System.Drawing.Color.FromArgb(CType(71, Byte), CType(108, Byte), CType(212, Byte))
        Me.Pan.BackgroundImage = CType(resources.GetObject("Pan.BackgroundImage"), System.Drawing.Image)
        Me.Pan.Controls.Add(Me.Label11)
        Me.Pan.Controls.Add(Me.Label12)
        Me.Pan.Controls.Add(Me.Label13)
        Me.Pan.Controls.Add(Me.Label14)
        Me.Pan.Controls.Add(Me.Btn_Back)
        Me.Pan.Controls.Add(Me.T_TempoMax)
        Me.Pan.Controls.Add(Me.L_Note_TempoMax)
        Me.Pan.Controls.Add(Me.L_TempoMax)
        Me.Pan.Controls.Add(Me.T_Intervallo)
        Me.Pan.Controls.Add(Me.L_Note_Intervallo)
        Me.Pan.Controls.Add(Me.L_Intervallo)
        Me.Pan.Controls.Add(Me.T_ScattoLogin)
        Me.Pan.Controls.Add(Me.L_Note_ScattoLogin)
        Me.Pan.Controls.Add(Me.L_Note_TariffaOraria)
        Me.Pan.Controls.Add(Me.Btn_Cancel)
        Me.Pan.Controls.Add(Me.L_ScattoLogin)
        Me.Pan.Controls.Add(Me.Btn_Next)
        Me.Pan.Controls.Add(Me.L_Titolo)
        Me.Pan.Controls.Add(Me.L_TariffaOraria)
        Me.Pan.Controls.Add(Me.Label1)
        Me.Pan.Controls.Add(Me.T_TariffaOraria)
        Me.Pan.Location = New System.Drawing.Point(5, 5)
        Me.Pan.Name = "Pan"
        Me.Pan.Size = New System.Drawing.Size(550, 400)
        Me.Pan.TabIndex = 2
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(275, 270)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(10, 22)
        Me.Label11.TabIndex = 91
        Me.Label11.Text = "*"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(275, 235)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(10, 22)
        Me.Label12.TabIndex = 90
        Me.Label12.Text = "*"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(275, 200)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(10, 22)
        Me.Label13.TabIndex = 89
        Me.Label13.Text = "*"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(275, 165)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(10, 22)
        Me.Label14.TabIndex = 88
        Me.Label14.Text = "*"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'T_TempoMax
        '
        Me.T_TempoMax.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_TempoMax.Location = New System.Drawing.Point(205, 270)
        Me.T_TempoMax.MaxLength = 10
        Me.T_TempoMax.Name = "T_TempoMax"
        Me.T_TempoMax.Size = New System.Drawing.Size(65, 22)
        Me.T_TempoMax.TabIndex = 3
        Me.T_TempoMax.Text = ""
        Me.T_TempoMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'L_Note_TempoMax
        '
        Me.L_Note_TempoMax.BackColor = System.Drawing.Color.Transparent
        Me.L_Note_TempoMax.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Note_TempoMax.ForeColor = System.Drawing.Color.White
        Me.L_Note_TempoMax.Location = New System.Drawing.Point(290, 270)
        Me.L_Note_TempoMax.Name = "L_Note_TempoMax"
        Me.L_Note_TempoMax.Size = New System.Drawing.Size(250, 22)
        Me.L_Note_TempoMax.TabIndex = 87
        Me.L_Note_TempoMax.Text = "(in minuti; 0 = nessun limite)"
        Me.L_Note_TempoMax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_TempoMax
        '
        Me.L_TempoMax.BackColor = System.Drawing.Color.Transparent
        Me.L_TempoMax.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_TempoMax.ForeColor = System.Drawing.Color.White
        Me.L_TempoMax.Location = New System.Drawing.Point(15, 270)
        Me.L_TempoMax.Name = "L_TempoMax"
        Me.L_TempoMax.Size = New System.Drawing.Size(190, 22)
        Me.L_TempoMax.TabIndex = 86
        Me.L_TempoMax.Text = "Tempo Massimo Utilizzo:"
        Me.L_TempoMax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_Intervallo
        '
        Me.T_Intervallo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Intervallo.Location = New System.Drawing.Point(205, 235)
        Me.T_Intervallo.MaxLength = 10
        Me.T_Intervallo.Name = "T_Intervallo"
        Me.T_Intervallo.Size = New System.Drawing.Size(65, 22)
        Me.T_Intervallo.TabIndex = 2
        Me.T_Intervallo.Text = ""
        Me.T_Intervallo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'L_Note_Intervallo
        '
        Me.L_Note_Intervallo.BackColor = System.Drawing.Color.Transparent
        Me.L_Note_Intervallo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Note_Intervallo.ForeColor = System.Drawing.Color.White
        Me.L_Note_Intervallo.Location = New System.Drawing.Point(290, 235)
        Me.L_Note_Intervallo.Name = "L_Note_Intervallo"
        Me.L_Note_Intervallo.Size = New System.Drawing.Size(250, 22)
        Me.L_Note_Intervallo.TabIndex = 84
        Me.L_Note_Intervallo.Text = "(in minuti)"
        Me.L_Note_Intervallo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Intervallo
        '
        Me.L_Intervallo.BackColor = System.Drawing.Color.Transparent
        Me.L_Intervallo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Intervallo.ForeColor = System.Drawing.Color.White
        Me.L_Intervallo.Location = New System.Drawing.Point(15, 235)
        Me.L_Intervallo.Name = "L_Intervallo"
        Me.L_Intervallo.Size = New System.Drawing.Size(190, 22)
        Me.L_Intervallo.TabIndex = 83
        Me.L_Intervallo.Text = "Intervallo Scatto:"
        Me.L_Intervallo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_ScattoLogin
        '
        Me.T_ScattoLogin.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_ScattoLogin.Location = New System.Drawing.Point(205, 200)
        Me.T_ScattoLogin.MaxLength = 10
        Me.T_ScattoLogin.Name = "T_ScattoLogin"
        Me.T_ScattoLogin.Size = New System.Drawing.Size(65, 22)
        Me.T_ScattoLogin.TabIndex = 1
        Me.T_ScattoLogin.Text = ""
        Me.T_ScattoLogin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'L_Note_ScattoLogin
        '
        Me.L_Note_ScattoLogin.BackColor = System.Drawing.Color.Transparent
        Me.L_Note_ScattoLogin.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Note_ScattoLogin.ForeColor = System.Drawing.Color.White
        Me.L_Note_ScattoLogin.Location = New System.Drawing.Point(290, 200)
        Me.L_Note_ScattoLogin.Name = "L_Note_ScattoLogin"
        Me.L_Note_ScattoLogin.Size = New System.Drawing.Size(250, 22)
        Me.L_Note_ScattoLogin.TabIndex = 13
        Me.L_Note_ScattoLogin.Text = "(importo scalato dal saldo)"
        Me.L_Note_ScattoLogin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Note_TariffaOraria
        '
        Me.L_Note_TariffaOraria.BackColor = System.Drawing.Color.Transparent
        Me.L_Note_TariffaOraria.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Note_TariffaOraria.ForeColor = System.Drawing.Color.White
        Me.L_Note_TariffaOraria.Location = New System.Drawing.Point(290, 165)
        Me.L_Note_TariffaOraria.Name = "L_Note_TariffaOraria"
        Me.L_Note_TariffaOraria.Size = New System.Drawing.Size(250, 22)
        Me.L_Note_TariffaOraria.TabIndex = 12
        Me.L_Note_TariffaOraria.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_Cancel
        '
        Me.Btn_Cancel.BorderShadow = VelriTec.FxButton.ShadowEnum.No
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
        'L_ScattoLogin
        '
        Me.L_ScattoLogin.BackColor = System.Drawing.Color.Transparent
        Me.L_ScattoLogin.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_ScattoLogin.ForeColor = System.Drawing.Color.White
        Me.L_ScattoLogin.Location = New System.Drawing.Point(15, 200)
        Me.L_ScattoLogin.Name = "L_ScattoLogin"
        Me.L_ScattoLogin.Size = New System.Drawing.Size(190, 22)
        Me.L_ScattoLogin.TabIndex = 5
        Me.L_ScattoLogin.Text = "Scatto Login:"
        Me.L_ScattoLogin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_Next
        '
        Me.Btn_Next.BorderShadow = VelriTec.FxButton.ShadowEnum.No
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
        '
        'L_TariffaOraria
        '
        Me.L_TariffaOraria.BackColor = System.Drawing.Color.Transparent
        Me.L_TariffaOraria.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_TariffaOraria.ForeColor = System.Drawing.Color.White
        Me.L_TariffaOraria.Location = New System.Drawing.Point(15, 165)
        Me.L_TariffaOraria.Name = "L_TariffaOraria"
        Me.L_TariffaOraria.Size = New System.Drawing.Size(190, 22)
        Me.L_TariffaOraria.TabIndex = 1
        Me.L_TariffaOraria.Text = "Tariffa Oraria:"
        Me.L_TariffaOraria.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.Label1.Text = "Step 4 - Impostazione Tariffa Standard"
        '
        'T_TariffaOraria
        '
        Me.T_TariffaOraria.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_TariffaOraria.Location = New System.Drawing.Point(205, 165)
        Me.T_TariffaOraria.MaxLength = 10
        Me.T_TariffaOraria.Name = "T_TariffaOraria"
        Me.T_TariffaOraria.Size = New System.Drawing.Size(65, 22)
        Me.T_TariffaOraria.TabIndex = 0
        Me.T_TariffaOraria.Text = ""
        Me.T_TariffaOraria.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Fr_Wizard_04
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(732, 541)
        Me.Controls.Add(Me.Pan)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Fr_Wizard_04"
        Me.Text = "Fr_Wizard_03"
        Me.Pan.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
