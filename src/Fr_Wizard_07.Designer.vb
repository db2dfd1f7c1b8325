Partial Class Fr_Wizard_07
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Pan As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Co_ServerDown As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents L_TariffaOraria As System.Windows.Forms.Label
    Friend WithEvents Btn_Back As FxButton
    Friend WithEvents Btn_Cancel As FxButton
    Friend WithEvents Btn_Next As FxButton
    Friend WithEvents L_Desc As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Co_Printer As System.Windows.Forms.ComboBox
    Friend WithEvents T_Chiave As System.Windows.Forms.TextBox
    Friend WithEvents T_Porta As System.Windows.Forms.TextBox

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla con l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Wizard_07))
        Me.Pan = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.Co_Printer = New System.Windows.Forms.ComboBox
        Me.T_Chiave = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.T_Porta = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Co_ServerDown = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.L_TariffaOraria = New System.Windows.Forms.Label
        Me.Btn_Back = New FxButton(Me.components)
        Me.Btn_Cancel = New FxButton(Me.components)
        Me.Btn_Next = New FxButton(Me.components)
        Me.L_Desc = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Pan.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pan
        '
        Me.Pan.BackColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(108, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.Pan.BackgroundImage = CType(resources.GetObject("Pan.BackgroundImage"), System.Drawing.Image)
        Me.Pan.Controls.Add(Me.Label6)
        Me.Pan.Controls.Add(Me.Co_Printer)
        Me.Pan.Controls.Add(Me.T_Chiave)
        Me.Pan.Controls.Add(Me.Label5)
        Me.Pan.Controls.Add(Me.Label4)
        Me.Pan.Controls.Add(Me.T_Porta)
        Me.Pan.Controls.Add(Me.Label8)
        Me.Pan.Controls.Add(Me.Co_ServerDown)
        Me.Pan.Controls.Add(Me.Label3)
        Me.Pan.Controls.Add(Me.Label2)
        Me.Pan.Controls.Add(Me.L_TariffaOraria)
        Me.Pan.Controls.Add(Me.Btn_Back)
        Me.Pan.Controls.Add(Me.Btn_Cancel)
        Me.Pan.Controls.Add(Me.Btn_Next)
        Me.Pan.Controls.Add(Me.L_Desc)
        Me.Pan.Controls.Add(Me.Label1)
        Me.Pan.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan.Location = New System.Drawing.Point(5, 5)
        Me.Pan.Name = "Pan"
        Me.Pan.Size = New System.Drawing.Size(550, 400)
        Me.Pan.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(530, 270)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(10, 22)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "*"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Co_Printer
        '
        Me.Co_Printer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_Printer.Location = New System.Drawing.Point(205, 270)
        Me.Co_Printer.Name = "Co_Printer"
        Me.Co_Printer.Size = New System.Drawing.Size(320, 22)
        Me.Co_Printer.TabIndex = 3
        '
        'T_Chiave
        '
        Me.T_Chiave.Location = New System.Drawing.Point(205, 200)
        Me.T_Chiave.MaxLength = 5
        Me.T_Chiave.Name = "T_Chiave"
        Me.T_Chiave.Size = New System.Drawing.Size(70, 22)
        Me.T_Chiave.TabIndex = 1
        Me.T_Chiave.Text = ""
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(15, 200)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(190, 22)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Chiave di Sicurezza:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(285, 165)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(250, 35)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "se vuoto verrà utilizzata la porta di default"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_Porta
        '
        Me.T_Porta.Location = New System.Drawing.Point(205, 165)
        Me.T_Porta.MaxLength = 5
        Me.T_Porta.Name = "T_Porta"
        Me.T_Porta.Size = New System.Drawing.Size(70, 22)
        Me.T_Porta.TabIndex = 0
        Me.T_Porta.Text = ""
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(530, 235)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(10, 22)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "*"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Co_ServerDown
        '
        Me.Co_ServerDown.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_ServerDown.Location = New System.Drawing.Point(205, 235)
        Me.Co_ServerDown.Name = "Co_ServerDown"
        Me.Co_ServerDown.Size = New System.Drawing.Size(320, 22)
        Me.Co_ServerDown.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(15, 235)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(190, 25)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Se la Postazione perde la connessione col Server:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(15, 270)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(190, 22)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Fatturazione Stampe:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_TariffaOraria
        '
        Me.L_TariffaOraria.BackColor = System.Drawing.Color.Transparent
        Me.L_TariffaOraria.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_TariffaOraria.ForeColor = System.Drawing.Color.White
        Me.L_TariffaOraria.Location = New System.Drawing.Point(15, 165)
        Me.L_TariffaOraria.Name = "L_TariffaOraria"
        Me.L_TariffaOraria.Size = New System.Drawing.Size(190, 22)
        Me.L_TariffaOraria.TabIndex = 13
        Me.L_TariffaOraria.Text = "Porta di Connessione:"
        Me.L_TariffaOraria.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_Back
        '
        Me.Btn_Back.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Back.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Back.Image = CType(resources.GetObject("Btn_Back.Image"), System.Drawing.Image)
        Me.Btn_Back.Image_Disable = Nothing
        Me.Btn_Back.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Back.Location = New System.Drawing.Point(295, 345)
        Me.Btn_Back.Name = "Btn_Back"
        Me.Btn_Back.Size = New System.Drawing.Size(110, 20)
        Me.Btn_Back.TabIndex = 5
        Me.Btn_Back.Text = "Indietro"
        '
        'Btn_Cancel
        '
        Me.Btn_Cancel.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Cancel.Image = CType(resources.GetObject("Btn_Cancel.Image"), System.Drawing.Image)
        Me.Btn_Cancel.Image_BackColor = System.Drawing.Color.Maroon
        Me.Btn_Cancel.Image_Disable = Nothing
        Me.Btn_Cancel.Image_OverColor = System.Drawing.Color.Red
        Me.Btn_Cancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Cancel.Location = New System.Drawing.Point(10, 345)
        Me.Btn_Cancel.Name = "Btn_Cancel"
        Me.Btn_Cancel.Size = New System.Drawing.Size(110, 20)
        Me.Btn_Cancel.TabIndex = 6
        Me.Btn_Cancel.Text = "Annulla"
        '
        'Btn_Next
        '
        Me.Btn_Next.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Next.Image = CType(resources.GetObject("Btn_Next.Image"), System.Drawing.Image)
        Me.Btn_Next.Image_Disable = Nothing
        Me.Btn_Next.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Next.Location = New System.Drawing.Point(415, 345)
        Me.Btn_Next.Name = "Btn_Next"
        Me.Btn_Next.Size = New System.Drawing.Size(110, 20)
        Me.Btn_Next.TabIndex = 4
        Me.Btn_Next.Text = "Avanti"
        '
        'L_Desc
        '
        Me.L_Desc.BackColor = System.Drawing.Color.Transparent
        Me.L_Desc.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Desc.ForeColor = System.Drawing.Color.White
        Me.L_Desc.Location = New System.Drawing.Point(10, 60)
        Me.L_Desc.Name = "L_Desc"
        Me.L_Desc.Size = New System.Drawing.Size(525, 95)
        Me.L_Desc.TabIndex = 3
        Me.L_Desc.Text = "Impostare la porta di connessione e la chiave di sicurezza delle postazioni client, i" & _
            "l comportamento in caso di perdita della connessione col Server e la fatturazione delle stampe."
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
        Me.Label1.Text = "Step 7 - Connessione e Servizi"
        '
        'Fr_Wizard_07
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(672, 431)
        Me.Controls.Add(Me.Pan)
        Me.Name = "Fr_Wizard_07"
        Me.Text = "Fr_Wizard_07"
        Me.Pan.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
