<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Fr_Rec_Aspetto
    Inherits System.Windows.Forms.Form


#Region "Codice generato da Progettazione Windows Form "
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Rec_Aspetto))
		Me.Pan_Nome = New FxPanel
		Me.L_Obb_Nome = New System.Windows.Forms.Label
		Me.L_NomeTariffa = New System.Windows.Forms.Label
		Me.T_NomeAspetto = New System.Windows.Forms.TextBox
		Me.Pan_Aspetto = New FxPanel
		Me.Co_Navigatore = New System.Windows.Forms.ComboBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Co_Tipologia = New System.Windows.Forms.ComboBox
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Co_Posizione = New System.Windows.Forms.ComboBox
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Co_Colore = New System.Windows.Forms.ComboBox
		Me.L_Ora_ScaloCredito = New System.Windows.Forms.Label
		Me.T_Riga2 = New System.Windows.Forms.TextBox
		Me.T_Riga1 = New System.Windows.Forms.TextBox
		Me.Pan_Sblocco = New FxPanel
		Me.Check_Messaggio = New System.Windows.Forms.CheckBox
		Me.Check_Stampa_UsaSaldo = New System.Windows.Forms.CheckBox
		Me.Check_Stampa_Avanzata = New System.Windows.Forms.CheckBox
		Me.Check_Report = New System.Windows.Forms.CheckBox
		Me.Check_Password = New System.Windows.Forms.CheckBox
		Me.Check_Blocca = New System.Windows.Forms.CheckBox
		Me.Check_Riavvio = New System.Windows.Forms.CheckBox
		Me.Check_PreAnonime = New System.Windows.Forms.CheckBox
		Me.Check_Ricarica = New System.Windows.Forms.CheckBox
		Me.Check_Prepagate = New System.Windows.Forms.CheckBox
		Me.Check_UidPwd = New System.Windows.Forms.CheckBox
		Me.Check_SmartCard = New System.Windows.Forms.CheckBox
		Me.Check_LogOut = New System.Windows.Forms.CheckBox
		Me.Pan_Sfondo = New FxPanel
		Me.Pic_Sfondo = New System.Windows.Forms.PictureBox
		Me.L_Sfondo = New System.Windows.Forms.Label
		Me.Btn_Sfondo = New FxButton(Me.components)
		Me.Pan_Desktop = New FxPanel
		Me.Pic_Desktop = New System.Windows.Forms.PictureBox
		Me.L_Desktop = New System.Windows.Forms.Label
		Me.Btn_Desktop = New FxButton(Me.components)
		Me.Pan_Wallet2 = New FxPanel
		Me.Label11 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.T_Wallet_2 = New System.Windows.Forms.TextBox
		Me.Label21 = New System.Windows.Forms.Label
		Me.T_Wallet_1 = New System.Windows.Forms.TextBox
		Me.Label20 = New System.Windows.Forms.Label
		Me.Btn_Annulla = New FxButton(Me.components)
		Me.Btn_Ok = New FxButton(Me.components)
		Me.L_CampiObbligatori = New System.Windows.Forms.Label
		Me.Pan_Azienda = New FxPanel
		Me.Pan_Logo = New FxPanel
		Me.Pic_Logo = New System.Windows.Forms.PictureBox
		Me.L_Logo = New System.Windows.Forms.Label
		Me.Btn_Logo = New FxButton(Me.components)
		Me.Co_ServerDown = New System.Windows.Forms.ComboBox
		Me.Pan_ = New FxPanel
		Me.Label8 = New System.Windows.Forms.Label
		Me.Pan_Processi = New FxPanel
		Me.Label2 = New System.Windows.Forms.Label
		Me.T_Processi = New System.Windows.Forms.TextBox
		Me.FxPanel1 = New FxPanel
		Me.Label9 = New System.Windows.Forms.Label
		Me.T_processo_avvio = New System.Windows.Forms.TextBox
		Me.Pan_Wallet = New FxPanel
		Me.Btn_wallet = New FxButton(Me.components)
		Me.FxPanel2 = New FxPanel
		Me.B_Pinga = New FxButton(Me.components)
		Me.Label12 = New System.Windows.Forms.Label
		Me.T_Host = New System.Windows.Forms.TextBox
		Me.FxPanel3 = New FxPanel
		Me.B_Mex_Server = New FxButton(Me.components)
		Me.B_Mex_Client = New FxButton(Me.components)
		Me.FxPanel4 = New FxPanel
		Me.Pan_Nome.SuspendLayout()
		Me.Pan_Aspetto.SuspendLayout()
		Me.Pan_Sblocco.SuspendLayout()
		Me.Pan_Sfondo.SuspendLayout()
		Me.Pan_Desktop.SuspendLayout()
		Me.Pan_Wallet2.SuspendLayout()
		Me.Pan_Azienda.SuspendLayout()
		Me.Pan_Logo.SuspendLayout()
		Me.Pan_.SuspendLayout()
		Me.Pan_Processi.SuspendLayout()
		Me.FxPanel1.SuspendLayout()
		Me.Pan_Wallet.SuspendLayout()
		Me.FxPanel2.SuspendLayout()
		Me.FxPanel3.SuspendLayout()
		Me.FxPanel4.SuspendLayout()
		Me.SuspendLayout()
		'
		'Pan_Nome
		'
		Me.Pan_Nome.BorderColor = System.Drawing.Color.DimGray
		Me.Pan_Nome.BorderSize = 1
		Me.Pan_Nome.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
		Me.Pan_Nome.Controls.Add(Me.L_Obb_Nome)
		Me.Pan_Nome.Controls.Add(Me.L_NomeTariffa)
		Me.Pan_Nome.Controls.Add(Me.T_NomeAspetto)
		Me.Pan_Nome.Location = New System.Drawing.Point(10, 10)
		Me.Pan_Nome.Name = "Pan_Nome"
		Me.Pan_Nome.Size = New System.Drawing.Size(300, 55)
		Me.Pan_Nome.TabIndex = 10
		Me.Pan_Nome.Titolo = "Nome Aspetto"
		Me.Pan_Nome.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Pan_Nome.Titolo_Height = "20"
		Me.Pan_Nome.Titolo_Shadow = True
		'
		'L_Obb_Nome
		'
		Me.L_Obb_Nome.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.L_Obb_Nome.ForeColor = System.Drawing.Color.Red
		Me.L_Obb_Nome.Location = New System.Drawing.Point(280, 25)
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
		Me.L_NomeTariffa.Text = "Nome Aspetto:"
		Me.L_NomeTariffa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'T_NomeAspetto
		'
		Me.T_NomeAspetto.BackColor = System.Drawing.Color.White
		Me.T_NomeAspetto.Location = New System.Drawing.Point(125, 25)
		Me.T_NomeAspetto.MaxLength = 50
		Me.T_NomeAspetto.Name = "T_NomeAspetto"
		Me.T_NomeAspetto.Size = New System.Drawing.Size(150, 22)
		Me.T_NomeAspetto.TabIndex = 11
		Me.T_NomeAspetto.Text = ""
		'
		'Pan_Aspetto
		'
		Me.Pan_Aspetto.BorderColor = System.Drawing.Color.DimGray
		Me.Pan_Aspetto.BorderSize = 1
		Me.Pan_Aspetto.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
		Me.Pan_Aspetto.Controls.Add(Me.Co_Navigatore)
		Me.Pan_Aspetto.Controls.Add(Me.Label1)
		Me.Pan_Aspetto.Controls.Add(Me.Label6)
		Me.Pan_Aspetto.Controls.Add(Me.Co_Tipologia)
		Me.Pan_Aspetto.Controls.Add(Me.Label7)
		Me.Pan_Aspetto.Controls.Add(Me.Label3)
		Me.Pan_Aspetto.Controls.Add(Me.Co_Posizione)
		Me.Pan_Aspetto.Controls.Add(Me.Label4)
		Me.Pan_Aspetto.Controls.Add(Me.Label5)
		Me.Pan_Aspetto.Controls.Add(Me.Co_Colore)
		Me.Pan_Aspetto.Controls.Add(Me.L_Ora_ScaloCredito)
		Me.Pan_Aspetto.Location = New System.Drawing.Point(10, 70)
		Me.Pan_Aspetto.Name = "Pan_Aspetto"
		Me.Pan_Aspetto.Size = New System.Drawing.Size(300, 130)
		Me.Pan_Aspetto.TabIndex = 20
		Me.Pan_Aspetto.Titolo = "Aspetto Postazione"
		Me.Pan_Aspetto.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Pan_Aspetto.Titolo_Height = "20"
		Me.Pan_Aspetto.Titolo_Shadow = True
		'
		'Co_Navigatore
		'
		Me.Co_Navigatore.BackColor = System.Drawing.Color.White
		Me.Co_Navigatore.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Co_Navigatore.Items.AddRange(New Object() {""})
		Me.Co_Navigatore.Location = New System.Drawing.Point(125, 100)
		Me.Co_Navigatore.Name = "Co_Navigatore"
		Me.Co_Navigatore.Size = New System.Drawing.Size(150, 22)
		Me.Co_Navigatore.TabIndex = 24
		'
		'Label1
		'
		Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(5, 100)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(120, 22)
		Me.Label1.TabIndex = 142
		Me.Label1.Text = "Posiz. Navigatore:"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label6
		'
		Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.Color.Red
		Me.Label6.Location = New System.Drawing.Point(280, 25)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(15, 22)
		Me.Label6.TabIndex = 140
		Me.Label6.Text = "*"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Co_Tipologia
		'
		Me.Co_Tipologia.BackColor = System.Drawing.Color.White
		Me.Co_Tipologia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Co_Tipologia.Items.AddRange(New Object() {""})
		Me.Co_Tipologia.Location = New System.Drawing.Point(125, 25)
		Me.Co_Tipologia.Name = "Co_Tipologia"
		Me.Co_Tipologia.Size = New System.Drawing.Size(150, 22)
		Me.Co_Tipologia.TabIndex = 21
		'
		'Label7
		'
		Me.Label7.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.Location = New System.Drawing.Point(5, 25)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(120, 22)
		Me.Label7.TabIndex = 139
		Me.Label7.Text = "Tipologia:"
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label3
		'
		Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.Color.Red
		Me.Label3.Location = New System.Drawing.Point(280, 75)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(15, 22)
		Me.Label3.TabIndex = 137
		Me.Label3.Text = "*"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Co_Posizione
		'
		Me.Co_Posizione.BackColor = System.Drawing.Color.White
		Me.Co_Posizione.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Co_Posizione.Items.AddRange(New Object() {""})
		Me.Co_Posizione.Location = New System.Drawing.Point(125, 75)
		Me.Co_Posizione.Name = "Co_Posizione"
		Me.Co_Posizione.Size = New System.Drawing.Size(150, 22)
		Me.Co_Posizione.TabIndex = 23
		'
		'Label4
		'
		Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.Location = New System.Drawing.Point(5, 75)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(120, 22)
		Me.Label4.TabIndex = 136
		Me.Label4.Text = "Posizione Barra:"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label5
		'
		Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.Color.Red
		Me.Label5.Location = New System.Drawing.Point(280, 50)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(15, 22)
		Me.Label5.TabIndex = 134
		Me.Label5.Text = "*"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Co_Colore
		'
		Me.Co_Colore.BackColor = System.Drawing.Color.White
		Me.Co_Colore.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Co_Colore.Items.AddRange(New Object() {""})
		Me.Co_Colore.Location = New System.Drawing.Point(125, 50)
		Me.Co_Colore.Name = "Co_Colore"
		Me.Co_Colore.Size = New System.Drawing.Size(150, 22)
		Me.Co_Colore.TabIndex = 22
		'
		'L_Ora_ScaloCredito
		'
		Me.L_Ora_ScaloCredito.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.L_Ora_ScaloCredito.Location = New System.Drawing.Point(5, 50)
		Me.L_Ora_ScaloCredito.Name = "L_Ora_ScaloCredito"
		Me.L_Ora_ScaloCredito.Size = New System.Drawing.Size(120, 22)
		Me.L_Ora_ScaloCredito.TabIndex = 133
		Me.L_Ora_ScaloCredito.Text = "Colore Barra:"
		Me.L_Ora_ScaloCredito.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'T_Riga2
		'
		Me.T_Riga2.BackColor = System.Drawing.Color.White
		Me.T_Riga2.Location = New System.Drawing.Point(10, 50)
		Me.T_Riga2.MaxLength = 50
		Me.T_Riga2.Name = "T_Riga2"
		Me.T_Riga2.Size = New System.Drawing.Size(280, 22)
		Me.T_Riga2.TabIndex = 27
		Me.T_Riga2.Text = ""
		'
		'T_Riga1
		'
		Me.T_Riga1.BackColor = System.Drawing.Color.White
		Me.T_Riga1.Location = New System.Drawing.Point(10, 25)
		Me.T_Riga1.MaxLength = 50
		Me.T_Riga1.Name = "T_Riga1"
		Me.T_Riga1.Size = New System.Drawing.Size(280, 22)
		Me.T_Riga1.TabIndex = 26
		Me.T_Riga1.Text = ""
		'
		'Pan_Sblocco
		'
		Me.Pan_Sblocco.BorderColor = System.Drawing.Color.DimGray
		Me.Pan_Sblocco.BorderSize = 1
		Me.Pan_Sblocco.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
		Me.Pan_Sblocco.Controls.Add(Me.Check_Blocca)
		Me.Pan_Sblocco.Controls.Add(Me.Check_Riavvio)
		Me.Pan_Sblocco.Controls.Add(Me.Check_PreAnonime)
		Me.Pan_Sblocco.Controls.Add(Me.Check_Ricarica)
		Me.Pan_Sblocco.Controls.Add(Me.Check_Prepagate)
		Me.Pan_Sblocco.Controls.Add(Me.Check_UidPwd)
		Me.Pan_Sblocco.Controls.Add(Me.Check_SmartCard)
		Me.Pan_Sblocco.Controls.Add(Me.Check_LogOut)
		Me.Pan_Sblocco.Location = New System.Drawing.Point(10, 290)
		Me.Pan_Sblocco.Name = "Pan_Sblocco"
		Me.Pan_Sblocco.Size = New System.Drawing.Size(300, 190)
		Me.Pan_Sblocco.TabIndex = 30
		Me.Pan_Sblocco.Titolo = "Sblocco e Azioni Fine Sessione"
		Me.Pan_Sblocco.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Pan_Sblocco.Titolo_Height = "20"
		Me.Pan_Sblocco.Titolo_Shadow = True
		'
		'Check_Messaggio
		'
		Me.Check_Messaggio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Check_Messaggio.ForeColor = System.Drawing.Color.Black
		Me.Check_Messaggio.Location = New System.Drawing.Point(8, 120)
		Me.Check_Messaggio.Name = "Check_Messaggio"
		Me.Check_Messaggio.Size = New System.Drawing.Size(280, 20)
		Me.Check_Messaggio.TabIndex = 50
		Me.Check_Messaggio.Text = "Messaggio automatico chiusura"
		'
		'Check_Stampa_UsaSaldo
		'
		Me.Check_Stampa_UsaSaldo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Check_Stampa_UsaSaldo.ForeColor = System.Drawing.Color.Black
		Me.Check_Stampa_UsaSaldo.Location = New System.Drawing.Point(8, 96)
		Me.Check_Stampa_UsaSaldo.Name = "Check_Stampa_UsaSaldo"
		Me.Check_Stampa_UsaSaldo.Size = New System.Drawing.Size(280, 20)
		Me.Check_Stampa_UsaSaldo.TabIndex = 49
		Me.Check_Stampa_UsaSaldo.Text = "Usa il credito solo per Stampa"
		'
		'Check_Stampa_Avanzata
		'
		Me.Check_Stampa_Avanzata.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Check_Stampa_Avanzata.ForeColor = System.Drawing.Color.Black
		Me.Check_Stampa_Avanzata.Location = New System.Drawing.Point(8, 72)
		Me.Check_Stampa_Avanzata.Name = "Check_Stampa_Avanzata"
		Me.Check_Stampa_Avanzata.Size = New System.Drawing.Size(280, 20)
		Me.Check_Stampa_Avanzata.TabIndex = 48
		Me.Check_Stampa_Avanzata.Text = "Gestione Avanzata Stampe"
		'
		'Check_Report
		'
		Me.Check_Report.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Check_Report.ForeColor = System.Drawing.Color.Black
		Me.Check_Report.Location = New System.Drawing.Point(8, 48)
		Me.Check_Report.Name = "Check_Report"
		Me.Check_Report.Size = New System.Drawing.Size(280, 20)
		Me.Check_Report.TabIndex = 47
		Me.Check_Report.Text = "Report Pagine Stampate"
		'
		'Check_Password
		'
		Me.Check_Password.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Check_Password.ForeColor = System.Drawing.Color.Black
		Me.Check_Password.Location = New System.Drawing.Point(8, 24)
		Me.Check_Password.Name = "Check_Password"
		Me.Check_Password.Size = New System.Drawing.Size(280, 20)
		Me.Check_Password.TabIndex = 46
		Me.Check_Password.Text = "Cambia Password al primo Login"
		'
		'Check_Blocca
		'
		Me.Check_Blocca.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Check_Blocca.ForeColor = System.Drawing.Color.Black
		Me.Check_Blocca.Location = New System.Drawing.Point(10, 165)
		Me.Check_Blocca.Name = "Check_Blocca"
		Me.Check_Blocca.Size = New System.Drawing.Size(280, 20)
		Me.Check_Blocca.TabIndex = 44
		Me.Check_Blocca.Text = "Mantieni Imp. di Sicurezza alla chiusura"
		'
		'Check_Riavvio
		'
		Me.Check_Riavvio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Check_Riavvio.ForeColor = System.Drawing.Color.Black
		Me.Check_Riavvio.Location = New System.Drawing.Point(10, 145)
		Me.Check_Riavvio.Name = "Check_Riavvio"
		Me.Check_Riavvio.Size = New System.Drawing.Size(280, 20)
		Me.Check_Riavvio.TabIndex = 43
		Me.Check_Riavvio.Text = "Riavvio Postazione al LogOut"
		'
		'Check_PreAnonime
		'
		Me.Check_PreAnonime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Check_PreAnonime.ForeColor = System.Drawing.Color.Black
		Me.Check_PreAnonime.Location = New System.Drawing.Point(10, 105)
		Me.Check_PreAnonime.Name = "Check_PreAnonime"
		Me.Check_PreAnonime.Size = New System.Drawing.Size(285, 20)
		Me.Check_PreAnonime.TabIndex = 35
		Me.Check_PreAnonime.Text = "Consenti Prepagate Anonime"
		'
		'Check_Ricarica
		'
		Me.Check_Ricarica.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Check_Ricarica.ForeColor = System.Drawing.Color.Black
		Me.Check_Ricarica.Location = New System.Drawing.Point(10, 85)
		Me.Check_Ricarica.Name = "Check_Ricarica"
		Me.Check_Ricarica.Size = New System.Drawing.Size(285, 20)
		Me.Check_Ricarica.TabIndex = 34
		Me.Check_Ricarica.Text = "Ricarica Credito con Prepagate"
		'
		'Check_Prepagate
		'
		Me.Check_Prepagate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Check_Prepagate.ForeColor = System.Drawing.Color.Black
		Me.Check_Prepagate.Location = New System.Drawing.Point(10, 65)
		Me.Check_Prepagate.Name = "Check_Prepagate"
		Me.Check_Prepagate.Size = New System.Drawing.Size(285, 20)
		Me.Check_Prepagate.TabIndex = 33
		Me.Check_Prepagate.Text = "Login con Prepagate"
		'
		'Check_UidPwd
		'
		Me.Check_UidPwd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Check_UidPwd.ForeColor = System.Drawing.Color.Black
		Me.Check_UidPwd.Location = New System.Drawing.Point(10, 45)
		Me.Check_UidPwd.Name = "Check_UidPwd"
		Me.Check_UidPwd.Size = New System.Drawing.Size(285, 20)
		Me.Check_UidPwd.TabIndex = 32
		Me.Check_UidPwd.Text = "Login con UserId e Password"
		'
		'Check_SmartCard
		'
		Me.Check_SmartCard.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Check_SmartCard.ForeColor = System.Drawing.Color.Black
		Me.Check_SmartCard.Location = New System.Drawing.Point(10, 25)
		Me.Check_SmartCard.Name = "Check_SmartCard"
		Me.Check_SmartCard.Size = New System.Drawing.Size(285, 20)
		Me.Check_SmartCard.TabIndex = 31
		Me.Check_SmartCard.Text = "Login con Smart Card"
		'
		'Check_LogOut
		'
		Me.Check_LogOut.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Check_LogOut.ForeColor = System.Drawing.Color.Black
		Me.Check_LogOut.Location = New System.Drawing.Point(10, 125)
		Me.Check_LogOut.Name = "Check_LogOut"
		Me.Check_LogOut.Size = New System.Drawing.Size(280, 20)
		Me.Check_LogOut.TabIndex = 45
		Me.Check_LogOut.Text = "Conferma LogOut Sessione"
		'
		'Pan_Sfondo
		'
		Me.Pan_Sfondo.BorderColor = System.Drawing.Color.DimGray
		Me.Pan_Sfondo.BorderSize = 1
		Me.Pan_Sfondo.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
		Me.Pan_Sfondo.Controls.Add(Me.Pic_Sfondo)
		Me.Pan_Sfondo.Controls.Add(Me.L_Sfondo)
		Me.Pan_Sfondo.Controls.Add(Me.Btn_Sfondo)
		Me.Pan_Sfondo.Location = New System.Drawing.Point(465, 70)
		Me.Pan_Sfondo.Name = "Pan_Sfondo"
		Me.Pan_Sfondo.Size = New System.Drawing.Size(140, 140)
		Me.Pan_Sfondo.TabIndex = 55
		Me.Pan_Sfondo.Titolo = "Sfondo"
		Me.Pan_Sfondo.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Pan_Sfondo.Titolo_Height = "20"
		Me.Pan_Sfondo.Titolo_Shadow = True
		'
		'Pic_Sfondo
		'
		Me.Pic_Sfondo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Pic_Sfondo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Pic_Sfondo.Location = New System.Drawing.Point(10, 25)
		Me.Pic_Sfondo.Name = "Pic_Sfondo"
		Me.Pic_Sfondo.Size = New System.Drawing.Size(120, 85)
		Me.Pic_Sfondo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.Pic_Sfondo.TabIndex = 311
		Me.Pic_Sfondo.TabStop = False
		Me.Pic_Sfondo.Visible = False
		'
		'L_Sfondo
		'
		Me.L_Sfondo.BackColor = System.Drawing.Color.White
		Me.L_Sfondo.Location = New System.Drawing.Point(125, 5)
		Me.L_Sfondo.Name = "L_Sfondo"
		Me.L_Sfondo.Size = New System.Drawing.Size(30, 15)
		Me.L_Sfondo.TabIndex = 289
		Me.L_Sfondo.Visible = False
		'
		'Btn_Sfondo
		'
		Me.Btn_Sfondo.BorderShadow = FxButton.ShadowEnum.No
		Me.Btn_Sfondo.Cursor = System.Windows.Forms.Cursors.Hand
		Me.Btn_Sfondo.Image = CType(resources.GetObject("Btn_Sfondo.Image"), System.Drawing.Image)
		Me.Btn_Sfondo.Image_Disable = Nothing
		Me.Btn_Sfondo.Image_OverColor = System.Drawing.Color.Gray
		Me.Btn_Sfondo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Btn_Sfondo.Location = New System.Drawing.Point(10, 115)
		Me.Btn_Sfondo.Name = "Btn_Sfondo"
		Me.Btn_Sfondo.Size = New System.Drawing.Size(120, 20)
		Me.Btn_Sfondo.TabIndex = 56
		Me.Btn_Sfondo.Text = "Personalizza"
		'
		'Pan_Desktop
		'
		Me.Pan_Desktop.BorderColor = System.Drawing.Color.DimGray
		Me.Pan_Desktop.BorderSize = 1
		Me.Pan_Desktop.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
		Me.Pan_Desktop.Controls.Add(Me.Pic_Desktop)
		Me.Pan_Desktop.Controls.Add(Me.L_Desktop)
		Me.Pan_Desktop.Controls.Add(Me.Btn_Desktop)
		Me.Pan_Desktop.Location = New System.Drawing.Point(610, 70)
		Me.Pan_Desktop.Name = "Pan_Desktop"
		Me.Pan_Desktop.Size = New System.Drawing.Size(140, 140)
		Me.Pan_Desktop.TabIndex = 60
		Me.Pan_Desktop.Titolo = "Desktop"
		Me.Pan_Desktop.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Pan_Desktop.Titolo_Height = "20"
		Me.Pan_Desktop.Titolo_Shadow = True
		'
		'Pic_Desktop
		'
		Me.Pic_Desktop.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Pic_Desktop.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Pic_Desktop.Location = New System.Drawing.Point(10, 25)
		Me.Pic_Desktop.Name = "Pic_Desktop"
		Me.Pic_Desktop.Size = New System.Drawing.Size(120, 85)
		Me.Pic_Desktop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.Pic_Desktop.TabIndex = 312
		Me.Pic_Desktop.TabStop = False
		Me.Pic_Desktop.Visible = False
		'
		'L_Desktop
		'
		Me.L_Desktop.BackColor = System.Drawing.Color.White
		Me.L_Desktop.Location = New System.Drawing.Point(125, 5)
		Me.L_Desktop.Name = "L_Desktop"
		Me.L_Desktop.Size = New System.Drawing.Size(30, 15)
		Me.L_Desktop.TabIndex = 290
		Me.L_Desktop.Visible = False
		'
		'Btn_Desktop
		'
		Me.Btn_Desktop.BorderShadow = FxButton.ShadowEnum.No
		Me.Btn_Desktop.Cursor = System.Windows.Forms.Cursors.Hand
		Me.Btn_Desktop.Image = CType(resources.GetObject("Btn_Desktop.Image"), System.Drawing.Image)
		Me.Btn_Desktop.Image_Disable = Nothing
		Me.Btn_Desktop.Image_OverColor = System.Drawing.Color.Gray
		Me.Btn_Desktop.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Btn_Desktop.Location = New System.Drawing.Point(10, 115)
		Me.Btn_Desktop.Name = "Btn_Desktop"
		Me.Btn_Desktop.Size = New System.Drawing.Size(120, 20)
		Me.Btn_Desktop.TabIndex = 61
		Me.Btn_Desktop.Text = "Personalizza"
		'
		'Pan_Wallet2
		'
		Me.Pan_Wallet2.BorderColor = System.Drawing.Color.DimGray
		Me.Pan_Wallet2.BorderSize = 1
		Me.Pan_Wallet2.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
		Me.Pan_Wallet2.Controls.Add(Me.Label11)
		Me.Pan_Wallet2.Controls.Add(Me.Label10)
		Me.Pan_Wallet2.Controls.Add(Me.T_Wallet_2)
		Me.Pan_Wallet2.Controls.Add(Me.Label21)
		Me.Pan_Wallet2.Controls.Add(Me.T_Wallet_1)
		Me.Pan_Wallet2.Controls.Add(Me.Label20)
		Me.Pan_Wallet2.Location = New System.Drawing.Point(320, 215)
		Me.Pan_Wallet2.Name = "Pan_Wallet2"
		Me.Pan_Wallet2.Size = New System.Drawing.Size(215, 75)
		Me.Pan_Wallet2.TabIndex = 70
		Me.Pan_Wallet2.Titolo = "Wallet Garden"
		Me.Pan_Wallet2.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Pan_Wallet2.Titolo_Height = "20"
		Me.Pan_Wallet2.Titolo_Shadow = True
		Me.Pan_Wallet2.Visible = False
		'
		'Label11
		'
		Me.Label11.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.Location = New System.Drawing.Point(10, 290)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(200, 30)
		Me.Label11.TabIndex = 311
		Me.Label11.Text = "Inserire (1 per riga) l'elenco di siti (domini) che l'utente potrà visitare."
		'
		'Label10
		'
		Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.Color.Red
		Me.Label10.Location = New System.Drawing.Point(195, 45)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(15, 22)
		Me.Label10.TabIndex = 310
		Me.Label10.Text = "*"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'T_Wallet_2
		'
		Me.T_Wallet_2.Location = New System.Drawing.Point(10, 95)
		Me.T_Wallet_2.Multiline = True
		Me.T_Wallet_2.Name = "T_Wallet_2"
		Me.T_Wallet_2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.T_Wallet_2.Size = New System.Drawing.Size(195, 180)
		Me.T_Wallet_2.TabIndex = 72
		Me.T_Wallet_2.Text = ""
		'
		'Label21
		'
		Me.Label21.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label21.Location = New System.Drawing.Point(10, 75)
		Me.Label21.Name = "Label21"
		Me.Label21.Size = New System.Drawing.Size(120, 20)
		Me.Label21.TabIndex = 306
		Me.Label21.Text = "Siti Accessibili:"
		Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'T_Wallet_1
		'
		Me.T_Wallet_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.T_Wallet_1.Location = New System.Drawing.Point(10, 45)
		Me.T_Wallet_1.Name = "T_Wallet_1"
		Me.T_Wallet_1.Size = New System.Drawing.Size(180, 22)
		Me.T_Wallet_1.TabIndex = 71
		Me.T_Wallet_1.Text = ""
		'
		'Label20
		'
		Me.Label20.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label20.Location = New System.Drawing.Point(10, 25)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(120, 20)
		Me.Label20.TabIndex = 305
		Me.Label20.Text = "Sito Principale:"
		Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
		Me.Btn_Annulla.Location = New System.Drawing.Point(660, 652)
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
		Me.Btn_Ok.Image = CType(resources.GetObject("Btn_Ok.Image"), System.Drawing.Image)
		Me.Btn_Ok.Image_Disable = Nothing
		Me.Btn_Ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Btn_Ok.Location = New System.Drawing.Point(565, 652)
		Me.Btn_Ok.Name = "Btn_Ok"
		Me.Btn_Ok.Size = New System.Drawing.Size(90, 20)
		Me.Btn_Ok.TabIndex = 100
		Me.Btn_Ok.Text = "OK"
		'
		'L_CampiObbligatori
		'
		Me.L_CampiObbligatori.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.L_CampiObbligatori.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.L_CampiObbligatori.ForeColor = System.Drawing.Color.Red
		Me.L_CampiObbligatori.Location = New System.Drawing.Point(10, 652)
		Me.L_CampiObbligatori.Name = "L_CampiObbligatori"
		Me.L_CampiObbligatori.Size = New System.Drawing.Size(325, 20)
		Me.L_CampiObbligatori.TabIndex = 205
		Me.L_CampiObbligatori.Text = "* = campi obbligatori"
		Me.L_CampiObbligatori.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Pan_Azienda
		'
		Me.Pan_Azienda.BorderColor = System.Drawing.Color.DimGray
		Me.Pan_Azienda.BorderSize = 1
		Me.Pan_Azienda.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
		Me.Pan_Azienda.Controls.Add(Me.T_Riga1)
		Me.Pan_Azienda.Controls.Add(Me.T_Riga2)
		Me.Pan_Azienda.Location = New System.Drawing.Point(10, 205)
		Me.Pan_Azienda.Name = "Pan_Azienda"
		Me.Pan_Azienda.Size = New System.Drawing.Size(300, 80)
		Me.Pan_Azienda.TabIndex = 25
		Me.Pan_Azienda.Titolo = "Descrizione Azienda"
		Me.Pan_Azienda.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Pan_Azienda.Titolo_Height = "20"
		Me.Pan_Azienda.Titolo_Shadow = True
		'
		'Pan_Logo
		'
		Me.Pan_Logo.BorderColor = System.Drawing.Color.DimGray
		Me.Pan_Logo.BorderSize = 1
		Me.Pan_Logo.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
		Me.Pan_Logo.Controls.Add(Me.Pic_Logo)
		Me.Pan_Logo.Controls.Add(Me.L_Logo)
		Me.Pan_Logo.Controls.Add(Me.Btn_Logo)
		Me.Pan_Logo.Location = New System.Drawing.Point(320, 70)
		Me.Pan_Logo.Name = "Pan_Logo"
		Me.Pan_Logo.Size = New System.Drawing.Size(140, 140)
		Me.Pan_Logo.TabIndex = 50
		Me.Pan_Logo.Titolo = "Logo Aziendale"
		Me.Pan_Logo.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Pan_Logo.Titolo_Height = "20"
		Me.Pan_Logo.Titolo_Shadow = True
		'
		'Pic_Logo
		'
		Me.Pic_Logo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Pic_Logo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Pic_Logo.Location = New System.Drawing.Point(10, 25)
		Me.Pic_Logo.Name = "Pic_Logo"
		Me.Pic_Logo.Size = New System.Drawing.Size(120, 85)
		Me.Pic_Logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.Pic_Logo.TabIndex = 312
		Me.Pic_Logo.TabStop = False
		Me.Pic_Logo.Visible = False
		'
		'L_Logo
		'
		Me.L_Logo.BackColor = System.Drawing.Color.White
		Me.L_Logo.Location = New System.Drawing.Point(125, 5)
		Me.L_Logo.Name = "L_Logo"
		Me.L_Logo.Size = New System.Drawing.Size(30, 15)
		Me.L_Logo.TabIndex = 290
		Me.L_Logo.Visible = False
		'
		'Btn_Logo
		'
		Me.Btn_Logo.BorderShadow = FxButton.ShadowEnum.No
		Me.Btn_Logo.Cursor = System.Windows.Forms.Cursors.Hand
		Me.Btn_Logo.Image = CType(resources.GetObject("Btn_Logo.Image"), System.Drawing.Image)
		Me.Btn_Logo.Image_Disable = Nothing
		Me.Btn_Logo.Image_OverColor = System.Drawing.Color.Gray
		Me.Btn_Logo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Btn_Logo.Location = New System.Drawing.Point(10, 115)
		Me.Btn_Logo.Name = "Btn_Logo"
		Me.Btn_Logo.Size = New System.Drawing.Size(120, 20)
		Me.Btn_Logo.TabIndex = 51
		Me.Btn_Logo.Text = "Personalizza"
		'
		'Co_ServerDown
		'
		Me.Co_ServerDown.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Co_ServerDown.Location = New System.Drawing.Point(10, 25)
		Me.Co_ServerDown.Name = "Co_ServerDown"
		Me.Co_ServerDown.Size = New System.Drawing.Size(395, 22)
		Me.Co_ServerDown.TabIndex = 46
		'
		'Pan_
		'
		Me.Pan_.BorderColor = System.Drawing.Color.DimGray
		Me.Pan_.BorderSize = 1
		Me.Pan_.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
		Me.Pan_.Controls.Add(Me.Label8)
		Me.Pan_.Controls.Add(Me.Co_ServerDown)
		Me.Pan_.Location = New System.Drawing.Point(320, 10)
		Me.Pan_.Name = "Pan_"
		Me.Pan_.Size = New System.Drawing.Size(430, 55)
		Me.Pan_.TabIndex = 45
		Me.Pan_.Titolo = "Se la Postazione perde la connessione col Server"
		Me.Pan_.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Pan_.Titolo_Height = "20"
		Me.Pan_.Titolo_Shadow = True
		'
		'Label8
		'
		Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.Color.Red
		Me.Label8.Location = New System.Drawing.Point(410, 25)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(15, 22)
		Me.Label8.TabIndex = 114
		Me.Label8.Text = "*"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Pan_Processi
		'
		Me.Pan_Processi.BorderColor = System.Drawing.Color.DimGray
		Me.Pan_Processi.BorderSize = 1
		Me.Pan_Processi.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
		Me.Pan_Processi.Controls.Add(Me.Label2)
		Me.Pan_Processi.Controls.Add(Me.T_Processi)
		Me.Pan_Processi.Location = New System.Drawing.Point(545, 215)
		Me.Pan_Processi.Name = "Pan_Processi"
		Me.Pan_Processi.Size = New System.Drawing.Size(205, 430)
		Me.Pan_Processi.TabIndex = 206
		Me.Pan_Processi.Titolo = "Processi da Chiudere"
		Me.Pan_Processi.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Pan_Processi.Titolo_Height = "20"
		Me.Pan_Processi.Titolo_Shadow = True
		'
		'Label2
		'
		Me.Label2.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.Location = New System.Drawing.Point(5, 25)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(195, 55)
		Me.Label2.TabIndex = 312
		Me.Label2.Text = "Inserire (1 per riga) l'elenco dei processi da chiudere all'avvio di VelriTecClien" & _
		"t, indicare il nome del processo descritto nel TaskManager"
		'
		'T_Processi
		'
		Me.T_Processi.Location = New System.Drawing.Point(10, 80)
		Me.T_Processi.Multiline = True
		Me.T_Processi.Name = "T_Processi"
		Me.T_Processi.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.T_Processi.Size = New System.Drawing.Size(185, 340)
		Me.T_Processi.TabIndex = 72
		Me.T_Processi.Text = ""
		'
		'FxPanel1
		'
		Me.FxPanel1.BorderColor = System.Drawing.Color.DimGray
		Me.FxPanel1.BorderSize = 1
		Me.FxPanel1.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
		Me.FxPanel1.Controls.Add(Me.Label9)
		Me.FxPanel1.Controls.Add(Me.T_processo_avvio)
		Me.FxPanel1.Location = New System.Drawing.Point(320, 295)
		Me.FxPanel1.Name = "FxPanel1"
		Me.FxPanel1.Size = New System.Drawing.Size(215, 205)
		Me.FxPanel1.TabIndex = 207
		Me.FxPanel1.Titolo = "Processi da non Chiudere"
		Me.FxPanel1.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FxPanel1.Titolo_Height = "20"
		Me.FxPanel1.Titolo_Shadow = True
		'
		'Label9
		'
		Me.Label9.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.Location = New System.Drawing.Point(8, 24)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(195, 48)
		Me.Label9.TabIndex = 312
		Me.Label9.Text = "Inserire il processo da non chiudere all'avvio di VelriTecClient, indicare il nome" & _
		" del processo descritto nel TaskManger"
		'
		'T_processo_avvio
		'
		Me.T_processo_avvio.Location = New System.Drawing.Point(8, 80)
		Me.T_processo_avvio.Multiline = True
		Me.T_processo_avvio.Name = "T_processo_avvio"
		Me.T_processo_avvio.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.T_processo_avvio.Size = New System.Drawing.Size(185, 112)
		Me.T_processo_avvio.TabIndex = 72
		Me.T_processo_avvio.Text = ""
		'
		'Pan_Wallet
		'
		Me.Pan_Wallet.BorderColor = System.Drawing.Color.DimGray
		Me.Pan_Wallet.BorderSize = 1
		Me.Pan_Wallet.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
		Me.Pan_Wallet.Controls.Add(Me.Btn_wallet)
		Me.Pan_Wallet.Location = New System.Drawing.Point(320, 215)
		Me.Pan_Wallet.Name = "Pan_Wallet"
		Me.Pan_Wallet.Size = New System.Drawing.Size(215, 75)
		Me.Pan_Wallet.TabIndex = 208
		Me.Pan_Wallet.Titolo = "Wallet Garden / Scommesse"
		Me.Pan_Wallet.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Pan_Wallet.Titolo_Height = "20"
		Me.Pan_Wallet.Titolo_Shadow = True
		'
		'Btn_wallet
		'
		Me.Btn_wallet.BorderShadow = FxButton.ShadowEnum.No
		Me.Btn_wallet.Cursor = System.Windows.Forms.Cursors.Hand
		Me.Btn_wallet.Image = CType(resources.GetObject("Btn_wallet.Image"), System.Drawing.Image)
		Me.Btn_wallet.Image_Disable = Nothing
		Me.Btn_wallet.Image_OverColor = System.Drawing.Color.Gray
		Me.Btn_wallet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Btn_wallet.Location = New System.Drawing.Point(8, 32)
		Me.Btn_wallet.Name = "Btn_wallet"
		Me.Btn_wallet.Size = New System.Drawing.Size(200, 32)
		Me.Btn_wallet.TabIndex = 52
		Me.Btn_wallet.Text = "Personalizza"
		'
		'FxPanel2
		'
		Me.FxPanel2.BorderColor = System.Drawing.Color.DimGray
		Me.FxPanel2.BorderSize = 1
		Me.FxPanel2.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
		Me.FxPanel2.Controls.Add(Me.B_Pinga)
		Me.FxPanel2.Controls.Add(Me.Label12)
		Me.FxPanel2.Controls.Add(Me.T_Host)
		Me.FxPanel2.Location = New System.Drawing.Point(545, 470)
		Me.FxPanel2.Name = "FxPanel2"
		Me.FxPanel2.Size = New System.Drawing.Size(205, 130)
		Me.FxPanel2.TabIndex = 209
		Me.FxPanel2.Titolo = "Test connessione client"
		Me.FxPanel2.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FxPanel2.Titolo_Height = "20"
		Me.FxPanel2.Titolo_Shadow = True
		Me.FxPanel2.Visible = False
		'
		'B_Pinga
		'
		Me.B_Pinga.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.B_Pinga.BorderShadow = FxButton.ShadowEnum.No
		Me.B_Pinga.Cursor = System.Windows.Forms.Cursors.Hand
		Me.B_Pinga.Image = CType(resources.GetObject("B_Pinga.Image"), System.Drawing.Image)
		Me.B_Pinga.Image_Disable = Nothing
		Me.B_Pinga.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.B_Pinga.Location = New System.Drawing.Point(32, 96)
		Me.B_Pinga.Name = "B_Pinga"
		Me.B_Pinga.Size = New System.Drawing.Size(136, 20)
		Me.B_Pinga.TabIndex = 313
		Me.B_Pinga.Text = "Pinga"
		'
		'Label12
		'
		Me.Label12.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.Location = New System.Drawing.Point(5, 25)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(195, 39)
		Me.Label12.TabIndex = 312
		Me.Label12.Text = "Inserisci l'ip del client e cliccare su PINGA per verificare se esiste una  conne" & _
		"ssione tra server e client"
		'
		'T_Host
		'
		Me.T_Host.Location = New System.Drawing.Point(8, 64)
		Me.T_Host.Name = "T_Host"
		Me.T_Host.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.T_Host.Size = New System.Drawing.Size(185, 22)
		Me.T_Host.TabIndex = 72
		Me.T_Host.Text = ""
		'
		'FxPanel3
		'
		Me.FxPanel3.BorderColor = System.Drawing.Color.DimGray
		Me.FxPanel3.BorderSize = 1
		Me.FxPanel3.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
		Me.FxPanel3.Controls.Add(Me.B_Mex_Server)
		Me.FxPanel3.Controls.Add(Me.B_Mex_Client)
		Me.FxPanel3.Location = New System.Drawing.Point(320, 515)
		Me.FxPanel3.Name = "FxPanel3"
		Me.FxPanel3.Size = New System.Drawing.Size(215, 130)
		Me.FxPanel3.TabIndex = 210
		Me.FxPanel3.Titolo = "Messaggio al logout"
		Me.FxPanel3.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FxPanel3.Titolo_Height = "20"
		Me.FxPanel3.Titolo_Shadow = True
		'
		'B_Mex_Server
		'
		Me.B_Mex_Server.BorderShadow = FxButton.ShadowEnum.No
		Me.B_Mex_Server.Cursor = System.Windows.Forms.Cursors.Hand
		Me.B_Mex_Server.Image = CType(resources.GetObject("B_Mex_Server.Image"), System.Drawing.Image)
		Me.B_Mex_Server.Image_Disable = Nothing
		Me.B_Mex_Server.Image_OverColor = System.Drawing.Color.Gray
		Me.B_Mex_Server.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.B_Mex_Server.Location = New System.Drawing.Point(8, 80)
		Me.B_Mex_Server.Name = "B_Mex_Server"
		Me.B_Mex_Server.Size = New System.Drawing.Size(200, 32)
		Me.B_Mex_Server.TabIndex = 54
		Me.B_Mex_Server.Text = "Messaggio Server"
		'
		'B_Mex_Client
		'
		Me.B_Mex_Client.BorderShadow = FxButton.ShadowEnum.No
		Me.B_Mex_Client.Cursor = System.Windows.Forms.Cursors.Hand
		Me.B_Mex_Client.Image = CType(resources.GetObject("B_Mex_Client.Image"), System.Drawing.Image)
		Me.B_Mex_Client.Image_Disable = Nothing
		Me.B_Mex_Client.Image_OverColor = System.Drawing.Color.Gray
		Me.B_Mex_Client.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.B_Mex_Client.Location = New System.Drawing.Point(8, 32)
		Me.B_Mex_Client.Name = "B_Mex_Client"
		Me.B_Mex_Client.Size = New System.Drawing.Size(200, 32)
		Me.B_Mex_Client.TabIndex = 53
		Me.B_Mex_Client.Text = "Messaggio Client"
		'
		'FxPanel4
		'
		Me.FxPanel4.BorderColor = System.Drawing.Color.DimGray
		Me.FxPanel4.BorderSize = 1
		Me.FxPanel4.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
		Me.FxPanel4.Controls.Add(Me.Check_Report)
		Me.FxPanel4.Controls.Add(Me.Check_Password)
		Me.FxPanel4.Controls.Add(Me.Check_Messaggio)
		Me.FxPanel4.Controls.Add(Me.Check_Stampa_UsaSaldo)
		Me.FxPanel4.Controls.Add(Me.Check_Stampa_Avanzata)
		Me.FxPanel4.Location = New System.Drawing.Point(10, 485)
		Me.FxPanel4.Name = "FxPanel4"
		Me.FxPanel4.Size = New System.Drawing.Size(300, 163)
		Me.FxPanel4.TabIndex = 211
		Me.FxPanel4.Titolo = "Altre Opzioni"
		Me.FxPanel4.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FxPanel4.Titolo_Height = "20"
		Me.FxPanel4.Titolo_Shadow = True
		'
		'Fr_Rec_Aspetto
		'
		Me.AutoScale = False
		Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
		Me.ClientSize = New System.Drawing.Size(759, 680)
		Me.Controls.Add(Me.FxPanel4)
		Me.Controls.Add(Me.FxPanel3)
		Me.Controls.Add(Me.Pan_Wallet)
		Me.Controls.Add(Me.FxPanel1)
		Me.Controls.Add(Me.Pan_Processi)
		Me.Controls.Add(Me.Pan_)
		Me.Controls.Add(Me.Pan_Logo)
		Me.Controls.Add(Me.Pan_Azienda)
		Me.Controls.Add(Me.Btn_Annulla)
		Me.Controls.Add(Me.Btn_Ok)
		Me.Controls.Add(Me.L_CampiObbligatori)
		Me.Controls.Add(Me.Pan_Wallet2)
		Me.Controls.Add(Me.Pan_Desktop)
		Me.Controls.Add(Me.Pan_Sfondo)
		Me.Controls.Add(Me.Pan_Sblocco)
		Me.Controls.Add(Me.Pan_Aspetto)
		Me.Controls.Add(Me.Pan_Nome)
		Me.Controls.Add(Me.FxPanel2)
		Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Fr_Rec_Aspetto"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Aspetto Postazioni"
		Me.Pan_Nome.ResumeLayout(False)
		Me.Pan_Aspetto.ResumeLayout(False)
		Me.Pan_Sblocco.ResumeLayout(False)
		Me.Pan_Sfondo.ResumeLayout(False)
		Me.Pan_Desktop.ResumeLayout(False)
		Me.Pan_Wallet2.ResumeLayout(False)
		Me.Pan_Azienda.ResumeLayout(False)
		Me.Pan_Logo.ResumeLayout(False)
		Me.Pan_.ResumeLayout(False)
		Me.Pan_Processi.ResumeLayout(False)
		Me.FxPanel1.ResumeLayout(False)
		Me.Pan_Wallet.ResumeLayout(False)
		Me.FxPanel2.ResumeLayout(False)
		Me.FxPanel3.ResumeLayout(False)
		Me.FxPanel4.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

#End Region
    Friend WithEvents L_Obb_Nome As System.Windows.Forms.Label
    Friend WithEvents L_NomeTariffa As System.Windows.Forms.Label
    Friend WithEvents T_NomeAspetto As System.Windows.Forms.TextBox
    Friend WithEvents Check_UidPwd As System.Windows.Forms.CheckBox
    Friend WithEvents Check_SmartCard As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents L_Ora_ScaloCredito As System.Windows.Forms.Label
    Friend WithEvents Co_Colore As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Co_Posizione As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Btn_Annulla As VelriTec.FxButton
    Friend WithEvents Btn_Ok As VelriTec.FxButton
    Friend WithEvents L_CampiObbligatori As System.Windows.Forms.Label
    Friend WithEvents Co_Tipologia As System.Windows.Forms.ComboBox
    Friend WithEvents T_Riga2 As System.Windows.Forms.TextBox
    Friend WithEvents T_Riga1 As System.Windows.Forms.TextBox
    Friend WithEvents L_Sfondo As System.Windows.Forms.Label
    Friend WithEvents L_Desktop As System.Windows.Forms.Label
    Friend WithEvents Btn_Sfondo As VelriTec.FxButton
    Friend WithEvents Btn_Desktop As VelriTec.FxButton
    Friend WithEvents Pic_Sfondo As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_Desktop As System.Windows.Forms.PictureBox
    Friend WithEvents T_Wallet_2 As System.Windows.Forms.TextBox
    Friend WithEvents T_Wallet_1 As System.Windows.Forms.TextBox
    Friend WithEvents Pan_Nome As VelriTec.FxPanel
    Friend WithEvents Pan_Aspetto As VelriTec.FxPanel
    Friend WithEvents Pan_Sblocco As VelriTec.FxPanel
    Friend WithEvents Pan_Sfondo As VelriTec.FxPanel
    Friend WithEvents Pan_Desktop As VelriTec.FxPanel
    Friend WithEvents Pan_Azienda As VelriTec.FxPanel
    Friend WithEvents Pan_Logo As VelriTec.FxPanel
    Friend WithEvents L_Logo As System.Windows.Forms.Label
    Friend WithEvents Btn_Logo As VelriTec.FxButton
    Friend WithEvents Pic_Logo As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Co_Navigatore As System.Windows.Forms.ComboBox
    Friend WithEvents Check_Ricarica As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Prepagate As System.Windows.Forms.CheckBox
    Friend WithEvents Check_PreAnonime As System.Windows.Forms.CheckBox
    Friend WithEvents Co_ServerDown As System.Windows.Forms.ComboBox
    Friend WithEvents Pan_ As VelriTec.FxPanel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Pan_Processi As VelriTec.FxPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents T_Processi As System.Windows.Forms.TextBox
    Friend WithEvents Check_Blocca As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Riavvio As System.Windows.Forms.CheckBox
    Friend WithEvents Check_LogOut As System.Windows.Forms.CheckBox
    Friend WithEvents FxPanel1 As VelriTec.FxPanel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents T_processo_avvio As System.Windows.Forms.TextBox
    Friend WithEvents Pan_Wallet2 As VelriTec.FxPanel
    Friend WithEvents Pan_Wallet As VelriTec.FxPanel
    Friend WithEvents Btn_wallet As VelriTec.FxButton
    Friend WithEvents Check_Password As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Report As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Stampa_Avanzata As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Stampa_UsaSaldo As System.Windows.Forms.CheckBox
    Friend WithEvents FxPanel2 As VelriTec.FxPanel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents T_Host As System.Windows.Forms.TextBox
    Friend WithEvents FxPanel3 As VelriTec.FxPanel
    Friend WithEvents B_Mex_Client As VelriTec.FxButton
    Friend WithEvents B_Mex_Server As VelriTec.FxButton
    Friend WithEvents Check_Messaggio As System.Windows.Forms.CheckBox
    Friend WithEvents B_Pinga As VelriTec.FxButton
    Friend WithEvents FxPanel4 As VelriTec.FxPanel
End Class
