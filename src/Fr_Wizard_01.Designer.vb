<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Wizard_01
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Pan As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Btn_Next As FxButton
    Friend WithEvents Btn_Cancel As FxButton
    Friend WithEvents T_NomeValuta As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents T_Sigla As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Pan_Valuta As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents T_Codice As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents L_Titolo As System.Windows.Forms.Label
    Friend WithEvents Co_Valuta As System.Windows.Forms.ComboBox
    Friend WithEvents Co_Lingua As System.Windows.Forms.ComboBox
    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Wizard_01))
        Me.Pan = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Pan_Valuta = New System.Windows.Forms.Panel
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.T_Codice = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.T_NomeValuta = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.T_Sigla = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Btn_Cancel = New FxButton(Me.components)
        Me.Co_Valuta = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Btn_Next = New FxButton(Me.components)
        Me.L_Titolo = New System.Windows.Forms.Label
        Me.Co_Lingua = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Pan.SuspendLayout()
        Me.Pan_Valuta.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pan
        '
        Me.Pan.BackColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(108, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.Pan.BackgroundImage = CType(resources.GetObject("Pan.BackgroundImage"), System.Drawing.Image)
        Me.Pan.Controls.Add(Me.Label9)
        Me.Pan.Controls.Add(Me.Label8)
        Me.Pan.Controls.Add(Me.Pan_Valuta)
        Me.Pan.Controls.Add(Me.Btn_Cancel)
        Me.Pan.Controls.Add(Me.Co_Valuta)
        Me.Pan.Controls.Add(Me.Label4)
        Me.Pan.Controls.Add(Me.Btn_Next)
        Me.Pan.Controls.Add(Me.L_Titolo)
        Me.Pan.Controls.Add(Me.Co_Lingua)
        Me.Pan.Controls.Add(Me.Label2)
        Me.Pan.Controls.Add(Me.Label1)
        Me.Pan.Location = New System.Drawing.Point(5, 5)
        Me.Pan.Name = "Pan"
        Me.Pan.Size = New System.Drawing.Size(550, 400)
        Me.Pan.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(530, 190)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(10, 22)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "*"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(530, 160)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(10, 22)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "*"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pan_Valuta
        '
        Me.Pan_Valuta.BackColor = System.Drawing.Color.Transparent
        Me.Pan_Valuta.Controls.Add(Me.Label12)
        Me.Pan_Valuta.Controls.Add(Me.Label11)
        Me.Pan_Valuta.Controls.Add(Me.Label10)
        Me.Pan_Valuta.Controls.Add(Me.T_Codice)
        Me.Pan_Valuta.Controls.Add(Me.Label7)
        Me.Pan_Valuta.Controls.Add(Me.T_NomeValuta)
        Me.Pan_Valuta.Controls.Add(Me.Label5)
        Me.Pan_Valuta.Controls.Add(Me.T_Sigla)
        Me.Pan_Valuta.Controls.Add(Me.Label6)
        Me.Pan_Valuta.Location = New System.Drawing.Point(200, 220)
        Me.Pan_Valuta.Name = "Pan_Valuta"
        Me.Pan_Valuta.Size = New System.Drawing.Size(345, 90)
        Me.Pan_Valuta.TabIndex = 7
        Me.Pan_Valuta.Visible = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(330, 65)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(10, 22)
        Me.Label12.TabIndex = 109
        Me.Label12.Text = "*"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(210, 35)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(10, 22)
        Me.Label11.TabIndex = 108
        Me.Label11.Text = "*"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(210, 5)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(10, 22)
        Me.Label10.TabIndex = 107
        Me.Label10.Text = "*"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_Codice
        '
        Me.T_Codice.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Codice.Location = New System.Drawing.Point(145, 35)
        Me.T_Codice.MaxLength = 3
        Me.T_Codice.Name = "T_Codice"
        Me.T_Codice.Size = New System.Drawing.Size(60, 22)
        Me.T_Codice.TabIndex = 4
        Me.T_Codice.Text = ""
        Me.T_Codice.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(5, 35)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(135, 22)
        Me.Label7.TabIndex = 106
        Me.Label7.Text = "Codice (3 caratteri):"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_NomeValuta
        '
        Me.T_NomeValuta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_NomeValuta.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_NomeValuta.Location = New System.Drawing.Point(145, 65)
        Me.T_NomeValuta.MaxLength = 30
        Me.T_NomeValuta.Name = "T_NomeValuta"
        Me.T_NomeValuta.Size = New System.Drawing.Size(180, 22)
        Me.T_NomeValuta.TabIndex = 5
        Me.T_NomeValuta.Text = ""
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(5, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(135, 22)
        Me.Label5.TabIndex = 104
        Me.Label5.Text = "Nome Valuta:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_Sigla
        '
        Me.T_Sigla.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Sigla.Location = New System.Drawing.Point(145, 5)
        Me.T_Sigla.MaxLength = 3
        Me.T_Sigla.Name = "T_Sigla"
        Me.T_Sigla.Size = New System.Drawing.Size(60, 22)
        Me.T_Sigla.TabIndex = 3
        Me.T_Sigla.Text = ""
        Me.T_Sigla.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(5, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(135, 22)
        Me.Label6.TabIndex = 103
        Me.Label6.Text = "Sigla Valuta:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_Cancel
        '
        Me.Btn_Cancel.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Cancel.Image = CType(resources.GetObject("Btn_Cancel.Image"), System.Drawing.Image)
        Me.Btn_Cancel.Image_BackColor = System.Drawing.Color.Maroon
        Me.Btn_Cancel.Image_Disable = Nothing
        Me.Btn_Cancel.Image_OverColor = System.Drawing.Color.Red
        Me.Btn_Cancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Cancel.Location = New System.Drawing.Point(10, 345)
        Me.Btn_Cancel.Name = "Btn_Cancel"
        Me.Btn_Cancel.Size = New System.Drawing.Size(110, 20)
        Me.Btn_Cancel.TabIndex = 11
        Me.Btn_Cancel.Text = "Annulla"
        '
        'Co_Valuta
        '
        Me.Co_Valuta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_Valuta.Location = New System.Drawing.Point(205, 190)
        Me.Co_Valuta.Name = "Co_Valuta"
        Me.Co_Valuta.Size = New System.Drawing.Size(320, 22)
        Me.Co_Valuta.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(15, 190)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(190, 22)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Valuta Predefinita:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_Next
        '
        Me.Btn_Next.BorderShadow = FxButton.ShadowEnum.No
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
        Me.L_Titolo.Text = "Benvenuti, per configurare il programma dovreste compilare alcune informazioni..." & _
            ""
        '
        'Co_Lingua
        '
        Me.Co_Lingua.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_Lingua.Location = New System.Drawing.Point(205, 160)
        Me.Co_Lingua.Name = "Co_Lingua"
        Me.Co_Lingua.Size = New System.Drawing.Size(320, 22)
        Me.Co_Lingua.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(15, 160)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(190, 22)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Lingua Programma:"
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
        Me.Label1.Text = "Step 1 - Impostazioni Internazionali"
        '
        'Fr_Wizard_01
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(727, 556)
        Me.Controls.Add(Me.Pan)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Fr_Wizard_01"
        Me.Text = "Fr_Wizard_01"
        Me.Pan.ResumeLayout(False)
        Me.Pan_Valuta.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
