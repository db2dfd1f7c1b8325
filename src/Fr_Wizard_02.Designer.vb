Partial Class Fr_Wizard_02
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

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Pan As System.Windows.Forms.Panel
    Friend WithEvents Btn_Back As FxButton
    Friend WithEvents Btn_Cancel As FxButton
    Friend WithEvents Btn_Next As FxButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents T_UserId As System.Windows.Forms.TextBox
    Friend WithEvents T_Pwd As System.Windows.Forms.TextBox
    Friend WithEvents T_PwdClient As System.Windows.Forms.TextBox
    Friend WithEvents L_Note_TariffaOraria As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents L_UserId As System.Windows.Forms.Label
    Friend WithEvents L_Pwd As System.Windows.Forms.Label
    Friend WithEvents L_PwdClient As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents L_Pwd2 As System.Windows.Forms.Label
    Friend WithEvents T_Pwd2 As System.Windows.Forms.TextBox
    Friend WithEvents L_PwdClient2 As System.Windows.Forms.Label
    Friend WithEvents T_PwdClient2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents T_PwdDati2 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents T_PwdDati As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    'NOTA: la procedura che segue è richiesta da Progettazione Web Form.
    'Può essere modificata in Progettazione web form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Wizard_02))
        Me.Pan = New System.Windows.Forms.Panel
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.T_PwdDati2 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.T_PwdDati = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.L_Pwd2 = New System.Windows.Forms.Label
        Me.T_Pwd2 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.L_PwdClient2 = New System.Windows.Forms.Label
        Me.T_PwdClient2 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.L_Note_TariffaOraria = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.L_PwdClient = New System.Windows.Forms.Label
        Me.T_PwdClient = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.L_Pwd = New System.Windows.Forms.Label
        Me.T_Pwd = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.L_UserId = New System.Windows.Forms.Label
        Me.T_UserId = New System.Windows.Forms.TextBox
        Me.Btn_Back = New FxButton(Me.components)
        Me.Btn_Cancel = New FxButton(Me.components)
        Me.Btn_Next = New FxButton(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.Pan.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pan
        '
        Me.Pan.BackColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(108, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.Pan.BackgroundImage = CType(resources.GetObject("Pan.BackgroundImage"), System.Drawing.Image)
        Me.Pan.Controls.Add(Me.Label17)
        Me.Pan.Controls.Add(Me.Label15)
        Me.Pan.Controls.Add(Me.Label3)
        Me.Pan.Controls.Add(Me.Label4)
        Me.Pan.Controls.Add(Me.Label5)
        Me.Pan.Controls.Add(Me.T_PwdDati2)
        Me.Pan.Controls.Add(Me.Label7)
        Me.Pan.Controls.Add(Me.Label13)
        Me.Pan.Controls.Add(Me.Label14)
        Me.Pan.Controls.Add(Me.T_PwdDati)
        Me.Pan.Controls.Add(Me.Label12)
        Me.Pan.Controls.Add(Me.L_Pwd2)
        Me.Pan.Controls.Add(Me.T_Pwd2)
        Me.Pan.Controls.Add(Me.Label6)
        Me.Pan.Controls.Add(Me.L_PwdClient2)
        Me.Pan.Controls.Add(Me.T_PwdClient2)
        Me.Pan.Controls.Add(Me.Label11)
        Me.Pan.Controls.Add(Me.Label10)
        Me.Pan.Controls.Add(Me.L_Note_TariffaOraria)
        Me.Pan.Controls.Add(Me.Label9)
        Me.Pan.Controls.Add(Me.L_PwdClient)
        Me.Pan.Controls.Add(Me.T_PwdClient)
        Me.Pan.Controls.Add(Me.Label2)
        Me.Pan.Controls.Add(Me.L_Pwd)
        Me.Pan.Controls.Add(Me.T_Pwd)
        Me.Pan.Controls.Add(Me.Label8)
        Me.Pan.Controls.Add(Me.L_UserId)
        Me.Pan.Controls.Add(Me.T_UserId)
        Me.Pan.Controls.Add(Me.Btn_Back)
        Me.Pan.Controls.Add(Me.Btn_Cancel)
        Me.Pan.Controls.Add(Me.Btn_Next)
        Me.Pan.Controls.Add(Me.Label1)
        Me.Pan.Location = New System.Drawing.Point(5, 5)
        Me.Pan.Name = "Pan"
        Me.Pan.Size = New System.Drawing.Size(550, 400)
        Me.Pan.TabIndex = 4
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(15, 250)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(520, 20)
        Me.Label17.TabIndex = 43
        Me.Label17.Text = "Password Autentifica Dati da Postazione:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(15, 165)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(520, 20)
        Me.Label15.TabIndex = 41
        Me.Label15.Text = "Password per Gestione Postazioni Client:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(15, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(520, 20)
        Me.Label3.TabIndex = 40
        Me.Label3.Text = "Password Utente Amministratore Server:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(360, 300)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(10, 22)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "*"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(15, 300)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(190, 22)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "Riscrivi Password:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_PwdDati2
        '
        Me.T_PwdDati2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_PwdDati2.Location = New System.Drawing.Point(205, 300)
        Me.T_PwdDati2.MaxLength = 16
        Me.T_PwdDati2.Name = "T_PwdDati2"
        Me.T_PwdDati2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(8226)
        Me.T_PwdDati2.Size = New System.Drawing.Size(150, 22)
        Me.T_PwdDati2.TabIndex = 6
        Me.T_PwdDati2.Text = ""
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(375, 275)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(160, 22)
        Me.Label7.TabIndex = 37
        Me.Label7.Text = "da 5 a 16 caratteri"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(360, 275)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(10, 22)
        Me.Label13.TabIndex = 36
        Me.Label13.Text = "*"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(15, 275)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(190, 22)
        Me.Label14.TabIndex = 35
        Me.Label14.Text = "Password Autentifica dati:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_PwdDati
        '
        Me.T_PwdDati.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_PwdDati.Location = New System.Drawing.Point(205, 275)
        Me.T_PwdDati.MaxLength = 16
        Me.T_PwdDati.Name = "T_PwdDati"
        Me.T_PwdDati.PasswordChar = Global.Microsoft.VisualBasic.ChrW(8226)
        Me.T_PwdDati.Size = New System.Drawing.Size(150, 22)
        Me.T_PwdDati.TabIndex = 5
        Me.T_PwdDati.Text = ""
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(360, 130)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(10, 22)
        Me.Label12.TabIndex = 32
        Me.Label12.Text = "*"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Pwd2
        '
        Me.L_Pwd2.BackColor = System.Drawing.Color.Transparent
        Me.L_Pwd2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Pwd2.ForeColor = System.Drawing.Color.White
        Me.L_Pwd2.Location = New System.Drawing.Point(15, 130)
        Me.L_Pwd2.Name = "L_Pwd2"
        Me.L_Pwd2.Size = New System.Drawing.Size(190, 22)
        Me.L_Pwd2.TabIndex = 31
        Me.L_Pwd2.Text = "Riscrivi Password:"
        Me.L_Pwd2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_Pwd2
        '
        Me.T_Pwd2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Pwd2.Location = New System.Drawing.Point(205, 130)
        Me.T_Pwd2.MaxLength = 16
        Me.T_Pwd2.Name = "T_Pwd2"
        Me.T_Pwd2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(8226)
        Me.T_Pwd2.Size = New System.Drawing.Size(150, 22)
        Me.T_Pwd2.TabIndex = 2
        Me.T_Pwd2.Text = ""
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(360, 215)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(10, 22)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "*"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_PwdClient2
        '
        Me.L_PwdClient2.BackColor = System.Drawing.Color.Transparent
        Me.L_PwdClient2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_PwdClient2.ForeColor = System.Drawing.Color.White
        Me.L_PwdClient2.Location = New System.Drawing.Point(15, 215)
        Me.L_PwdClient2.Name = "L_PwdClient2"
        Me.L_PwdClient2.Size = New System.Drawing.Size(190, 22)
        Me.L_PwdClient2.TabIndex = 28
        Me.L_PwdClient2.Text = "Riscrivi Password:"
        Me.L_PwdClient2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_PwdClient2
        '
        Me.T_PwdClient2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_PwdClient2.Location = New System.Drawing.Point(205, 215)
        Me.T_PwdClient2.MaxLength = 16
        Me.T_PwdClient2.Name = "T_PwdClient2"
        Me.T_PwdClient2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(8226)
        Me.T_PwdClient2.Size = New System.Drawing.Size(150, 22)
        Me.T_PwdClient2.TabIndex = 4
        Me.T_PwdClient2.Text = ""
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(375, 190)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(160, 22)
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "da 5 a 16 caratteri"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(375, 105)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(160, 22)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "da 5 a 16 caratteri"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Note_TariffaOraria
        '
        Me.L_Note_TariffaOraria.BackColor = System.Drawing.Color.Transparent
        Me.L_Note_TariffaOraria.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Note_TariffaOraria.ForeColor = System.Drawing.Color.White
        Me.L_Note_TariffaOraria.Location = New System.Drawing.Point(375, 80)
        Me.L_Note_TariffaOraria.Name = "L_Note_TariffaOraria"
        Me.L_Note_TariffaOraria.Size = New System.Drawing.Size(160, 22)
        Me.L_Note_TariffaOraria.TabIndex = 24
        Me.L_Note_TariffaOraria.Text = "da 5 a 16 caratteri"
        Me.L_Note_TariffaOraria.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(360, 190)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(10, 22)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "*"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_PwdClient
        '
        Me.L_PwdClient.BackColor = System.Drawing.Color.Transparent
        Me.L_PwdClient.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_PwdClient.ForeColor = System.Drawing.Color.White
        Me.L_PwdClient.Location = New System.Drawing.Point(15, 190)
        Me.L_PwdClient.Name = "L_PwdClient"
        Me.L_PwdClient.Size = New System.Drawing.Size(190, 22)
        Me.L_PwdClient.TabIndex = 20
        Me.L_PwdClient.Text = "Password Sblocco Postazioni:"
        Me.L_PwdClient.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_PwdClient
        '
        Me.T_PwdClient.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_PwdClient.Location = New System.Drawing.Point(205, 190)
        Me.T_PwdClient.MaxLength = 16
        Me.T_PwdClient.Name = "T_PwdClient"
        Me.T_PwdClient.PasswordChar = Global.Microsoft.VisualBasic.ChrW(8226)
        Me.T_PwdClient.Size = New System.Drawing.Size(150, 22)
        Me.T_PwdClient.TabIndex = 3
        Me.T_PwdClient.Text = ""
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(360, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(10, 22)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "*"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Pwd
        '
        Me.L_Pwd.BackColor = System.Drawing.Color.Transparent
        Me.L_Pwd.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Pwd.ForeColor = System.Drawing.Color.White
        Me.L_Pwd.Location = New System.Drawing.Point(15, 105)
        Me.L_Pwd.Name = "L_Pwd"
        Me.L_Pwd.Size = New System.Drawing.Size(190, 22)
        Me.L_Pwd.TabIndex = 17
        Me.L_Pwd.Text = "Password:"
        Me.L_Pwd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_Pwd
        '
        Me.T_Pwd.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Pwd.Location = New System.Drawing.Point(205, 105)
        Me.T_Pwd.MaxLength = 16
        Me.T_Pwd.Name = "T_Pwd"
        Me.T_Pwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(8226)
        Me.T_Pwd.Size = New System.Drawing.Size(150, 22)
        Me.T_Pwd.TabIndex = 1
        Me.T_Pwd.Text = ""
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(360, 80)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(10, 22)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "*"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_UserId
        '
        Me.L_UserId.BackColor = System.Drawing.Color.Transparent
        Me.L_UserId.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_UserId.ForeColor = System.Drawing.Color.White
        Me.L_UserId.Location = New System.Drawing.Point(15, 80)
        Me.L_UserId.Name = "L_UserId"
        Me.L_UserId.Size = New System.Drawing.Size(190, 22)
        Me.L_UserId.TabIndex = 14
        Me.L_UserId.Text = "User Id:"
        Me.L_UserId.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_UserId
        '
        Me.T_UserId.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_UserId.Location = New System.Drawing.Point(205, 80)
        Me.T_UserId.MaxLength = 16
        Me.T_UserId.Name = "T_UserId"
        Me.T_UserId.Size = New System.Drawing.Size(150, 22)
        Me.T_UserId.TabIndex = 0
        Me.T_UserId.Text = "Admin"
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
        Me.Btn_Back.TabIndex = 11
        Me.Btn_Back.Text = "Indietro"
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
        Me.Btn_Cancel.TabIndex = 12
        Me.Btn_Cancel.Text = "Annulla"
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
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(5, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(530, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Step 2 - Inserimento Passwords"
        '
        'Fr_Wizard_02
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(747, 571)
        Me.Controls.Add(Me.Pan)
        Me.Name = "Fr_Wizard_02"
        Me.Text = "Fr_Wizard_05"
        Me.Pan.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
