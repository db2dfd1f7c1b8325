Partial Public Class Fr_Rec_Clienti
    Inherits System.Windows.Forms.Form

#Region " Codice generato da Progettazione Windows Form "


    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Rec_Clienti))
        Me.L_CampiObbligatori = New System.Windows.Forms.Label()
        Me.Btn_Annulla = New VelriTec.FxButton(Me.components)
        Me.Btn_Ok = New VelriTec.FxButton(Me.components)
        Me.T_Nazionalita = New System.Windows.Forms.TextBox()
        Me.L_Nazionalita = New System.Windows.Forms.Label()
        Me.Radio_Sesso_F = New System.Windows.Forms.RadioButton()
        Me.Radio_Sesso_M = New System.Windows.Forms.RadioButton()
        Me.L_Sesso = New System.Windows.Forms.Label()
        Me.T_DataNascita = New System.Windows.Forms.DateTimePicker()
        Me.T_LuogoNascita = New System.Windows.Forms.TextBox()
        Me.L_Nascita_Luogo = New System.Windows.Forms.Label()
        Me.L_Nascita_Data = New System.Windows.Forms.Label()
        Me.T_Cognome = New System.Windows.Forms.TextBox()
        Me.L_Cognome = New System.Windows.Forms.Label()
        Me.T_Nome = New System.Windows.Forms.TextBox()
        Me.L_Nome = New System.Windows.Forms.Label()
        Me.T_EMail = New System.Windows.Forms.TextBox()
        Me.L_Rec_EMail = New System.Windows.Forms.Label()
        Me.T_Telefono = New System.Windows.Forms.TextBox()
        Me.L_Rec_Telefono = New System.Windows.Forms.Label()
        Me.L_Obb_Doc_Scadenza = New System.Windows.Forms.Label()
        Me.L_Obb_Doc_Il = New System.Windows.Forms.Label()
        Me.L_Obb_Doc_Da = New System.Windows.Forms.Label()
        Me.L_Obb_Doc_Numero = New System.Windows.Forms.Label()
        Me.L_Obb_Doc_Tipologia = New System.Windows.Forms.Label()
        Me.T_Doc_Scadenza = New System.Windows.Forms.DateTimePicker()
        Me.L_Doc_Scadenza = New System.Windows.Forms.Label()
        Me.T_Doc_Rilasc_il = New System.Windows.Forms.DateTimePicker()
        Me.L_Doc_Rilasc_il = New System.Windows.Forms.Label()
        Me.T_Doc_Rilasc_da = New System.Windows.Forms.TextBox()
        Me.L_Doc_Rilasc_da = New System.Windows.Forms.Label()
        Me.T_Doc_Numero = New System.Windows.Forms.TextBox()
        Me.L_Doc_Numero = New System.Windows.Forms.Label()
        Me.L_Doc_Tipo = New System.Windows.Forms.Label()
        Me.L_Obb_EMail = New System.Windows.Forms.Label()
        Me.L_Obb_Telefono = New System.Windows.Forms.Label()
        Me.L_Obb_Nazione = New System.Windows.Forms.Label()
        Me.L_Obb_Cap = New System.Windows.Forms.Label()
        Me.L_Obb_Indirizzo = New System.Windows.Forms.Label()
        Me.L_Res_Indirizzo = New System.Windows.Forms.Label()
        Me.T_Nazione = New System.Windows.Forms.TextBox()
        Me.L_Res_Nazione = New System.Windows.Forms.Label()
        Me.T_Prov = New System.Windows.Forms.TextBox()
        Me.T_Citta = New System.Windows.Forms.TextBox()
        Me.T_Cap = New System.Windows.Forms.TextBox()
        Me.L_Res_Cap = New System.Windows.Forms.Label()
        Me.T_Indirizzo = New System.Windows.Forms.TextBox()
        Me.L_Obb_Sicurezza = New System.Windows.Forms.Label()
        Me.L_Obb_Abbonamento = New System.Windows.Forms.Label()
        Me.L_Obb_Tariffa = New System.Windows.Forms.Label()
        Me.L_Obb_Pwd = New System.Windows.Forms.Label()
        Me.L_Obb_UserId = New System.Windows.Forms.Label()
        Me.Co_Abbonamenti = New System.Windows.Forms.ComboBox()
        Me.L_Abbonamenti = New System.Windows.Forms.Label()
        Me.Co_Sicurezza = New System.Windows.Forms.ComboBox()
        Me.Co_Tariffe = New System.Windows.Forms.ComboBox()
        Me.L_Sicurezza = New System.Windows.Forms.Label()
        Me.L_Tariffe = New System.Windows.Forms.Label()
        Me.T_Pwd = New System.Windows.Forms.TextBox()
        Me.L_Log_Password = New System.Windows.Forms.Label()
        Me.T_Uid = New System.Windows.Forms.TextBox()
        Me.L_Log_UserId = New System.Windows.Forms.Label()
        Me.L_Obb_Sesso = New System.Windows.Forms.Label()
        Me.L_Obb_Nazionalita = New System.Windows.Forms.Label()
        Me.L_Obb_NascitaLuogo = New System.Windows.Forms.Label()
        Me.L_Obb_NascitaData = New System.Windows.Forms.Label()
        Me.L_Obb_Cognome = New System.Windows.Forms.Label()
        Me.L_Obb_Nome = New System.Windows.Forms.Label()
        Me.Pan_Check = New VelriTec.FxPanel()
        Me.L_Val_Saldo = New System.Windows.Forms.Label()
        Me.Btn_Versa = New VelriTec.FxButton(Me.components)
        Me.Panel1 = New VelriTec.FxPanel()
        Me.L_Abbonamento = New System.Windows.Forms.Label()
        Me.Btn_Abbonamento = New VelriTec.FxButton(Me.components)
        Me.Panel2 = New VelriTec.FxPanel()
        Me.L_SmartCard = New System.Windows.Forms.Label()
        Me.Btn_SmartCardDismetti = New VelriTec.FxButton(Me.components)
        Me.Btn_SmartCardModifica = New VelriTec.FxButton(Me.components)
        Me.Btn_SmartCart = New VelriTec.FxButton(Me.components)
        Me.L_Crs = New System.Windows.Forms.Label()
        Me.Btn_Print = New VelriTec.FxButton(Me.components)
        Me.CMenu_Privacy = New System.Windows.Forms.ContextMenu()
        Me.Menu_Privacy_Ita = New System.Windows.Forms.MenuItem()
        Me.Menu_Privacy_Ing = New System.Windows.Forms.MenuItem()
        Me.Menu_Privacy_Ger = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.Menu_SmartCard = New System.Windows.Forms.MenuItem()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.Print_Privacy = New System.Drawing.Printing.PrintDocument()
        Me.Pan_04 = New VelriTec.FxPanel()
        Me.Co_Filtri = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Co_Gruppo = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel3 = New VelriTec.FxPanel()
        Me.T_Note_2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.T_Note = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel4 = New VelriTec.FxPanel()
        Me.Co_Doc_Tipo = New System.Windows.Forms.ComboBox()
        Me.Link_Image = New System.Windows.Forms.LinkLabel()
        Me.Panel5 = New VelriTec.FxPanel()
        Me.L_Res_Pr = New System.Windows.Forms.Label()
        Me.L_Res_Citta = New System.Windows.Forms.Label()
        Me.L_Obb_Pr = New System.Windows.Forms.Label()
        Me.L_Obb_Citta = New System.Windows.Forms.Label()
        Me.Panel7 = New VelriTec.FxPanel()
        Me.L_OnOff = New System.Windows.Forms.Label()
        Me.Btn_Attiva = New VelriTec.FxButton(Me.components)
        Me.Btn_Disattiva = New VelriTec.FxButton(Me.components)
        Me.Pan_Immagini = New VelriTec.FxPanel()
        Me.Pan_Galleria = New System.Windows.Forms.Panel()
        Me.Print_SmartCard = New System.Drawing.Printing.PrintDocument()
        Me.Btn_Crs = New VelriTec.FxButton(Me.components)
        Me.t_id_nas = New System.Windows.Forms.TextBox()
        Me.Btn_Genera_pwd = New VelriTec.FxButton(Me.components)
        Me.B_Tempo_Esteso = New VelriTec.FxButton(Me.components)
        Me.Pan_Check.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Pan_04.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Pan_Immagini.SuspendLayout()
        Me.SuspendLayout()
        '
        'L_CampiObbligatori
        '
        Me.L_CampiObbligatori.Anchor = (CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
        Me.L_CampiObbligatori.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_CampiObbligatori.ForeColor = System.Drawing.Color.Red
        Me.L_CampiObbligatori.Location = New System.Drawing.Point(10, 612)
        Me.L_CampiObbligatori.Name = "L_CampiObbligatori"
        Me.L_CampiObbligatori.Size = New System.Drawing.Size(240, 20)
        Me.L_CampiObbligatori.TabIndex = 106
        Me.L_CampiObbligatori.Text = "* = campi obbligatori"
        Me.L_CampiObbligatori.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_Annulla
        '
        Me.Btn_Annulla.Anchor = (CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
        Me.Btn_Annulla.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Annulla.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Annulla.Image = CType(resources.GetObject("Btn_Annulla.Image"), System.Drawing.Image)
        Me.Btn_Annulla.Image_BackColor = System.Drawing.Color.Maroon
        Me.Btn_Annulla.Image_Disable = Nothing
        Me.Btn_Annulla.Image_OverColor = System.Drawing.Color.Red
        Me.Btn_Annulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Annulla.Location = New System.Drawing.Point(530, 612)
        Me.Btn_Annulla.Name = "Btn_Annulla"
        Me.Btn_Annulla.Size = New System.Drawing.Size(90, 20)
        Me.Btn_Annulla.TabIndex = 201
        Me.Btn_Annulla.Text = "Annulla"
        '
        'Btn_Ok
        '
        Me.Btn_Ok.Anchor = (CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
        Me.Btn_Ok.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Ok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Ok.Image = CType(resources.GetObject("Btn_Ok.Image"), System.Drawing.Image)
        Me.Btn_Ok.Image_Disable = Nothing
        Me.Btn_Ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ok.Location = New System.Drawing.Point(435, 612)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(90, 20)
        Me.Btn_Ok.TabIndex = 200
        Me.Btn_Ok.Text = "OK"
        '
        'T_Nazionalita
        '
        Me.T_Nazionalita.Location = New System.Drawing.Point(130, 125)
        Me.T_Nazionalita.MaxLength = 50
        Me.T_Nazionalita.Name = "T_Nazionalita"
        Me.T_Nazionalita.Size = New System.Drawing.Size(200, 22)
        Me.T_Nazionalita.TabIndex = 15
        Me.T_Nazionalita.Text = ""
        '
        'L_Nazionalita
        '
        Me.L_Nazionalita.Location = New System.Drawing.Point(5, 125)
        Me.L_Nazionalita.Name = "L_Nazionalita"
        Me.L_Nazionalita.Size = New System.Drawing.Size(120, 22)
        Me.L_Nazionalita.TabIndex = 32
        Me.L_Nazionalita.Text = "Nazionalità:"
        Me.L_Nazionalita.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Radio_Sesso_F
        '
        Me.Radio_Sesso_F.Location = New System.Drawing.Point(230, 150)
        Me.Radio_Sesso_F.Name = "Radio_Sesso_F"
        Me.Radio_Sesso_F.Size = New System.Drawing.Size(100, 22)
        Me.Radio_Sesso_F.TabIndex = 17
        Me.Radio_Sesso_F.Text = "Femmina"
        '
        'Radio_Sesso_M
        '
        Me.Radio_Sesso_M.Location = New System.Drawing.Point(130, 150)
        Me.Radio_Sesso_M.Name = "Radio_Sesso_M"
        Me.Radio_Sesso_M.Size = New System.Drawing.Size(100, 22)
        Me.Radio_Sesso_M.TabIndex = 16
        Me.Radio_Sesso_M.Text = "Maschio"
        '
        'L_Sesso
        '
        Me.L_Sesso.Location = New System.Drawing.Point(5, 150)
        Me.L_Sesso.Name = "L_Sesso"
        Me.L_Sesso.Size = New System.Drawing.Size(120, 22)
        Me.L_Sesso.TabIndex = 1
        Me.L_Sesso.Text = "Sesso:"
        Me.L_Sesso.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_DataNascita
        '
        Me.T_DataNascita.Checked = False
        Me.T_DataNascita.CustomFormat = "dd MMMM yyyy"
        Me.T_DataNascita.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.T_DataNascita.Location = New System.Drawing.Point(130, 75)
        Me.T_DataNascita.Name = "T_DataNascita"
        Me.T_DataNascita.ShowCheckBox = True
        Me.T_DataNascita.TabIndex = 13
        '
        'T_LuogoNascita
        '
        Me.T_LuogoNascita.Location = New System.Drawing.Point(130, 100)
        Me.T_LuogoNascita.MaxLength = 50
        Me.T_LuogoNascita.Name = "T_LuogoNascita"
        Me.T_LuogoNascita.Size = New System.Drawing.Size(200, 22)
        Me.T_LuogoNascita.TabIndex = 14
        Me.T_LuogoNascita.Text = ""
        '
        'L_Nascita_Luogo
        '
        Me.L_Nascita_Luogo.Location = New System.Drawing.Point(5, 100)
        Me.L_Nascita_Luogo.Name = "L_Nascita_Luogo"
        Me.L_Nascita_Luogo.Size = New System.Drawing.Size(120, 22)
        Me.L_Nascita_Luogo.TabIndex = 29
        Me.L_Nascita_Luogo.Text = "Luogo di Nascita:"
        Me.L_Nascita_Luogo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Nascita_Data
        '
        Me.L_Nascita_Data.Location = New System.Drawing.Point(5, 75)
        Me.L_Nascita_Data.Name = "L_Nascita_Data"
        Me.L_Nascita_Data.Size = New System.Drawing.Size(120, 22)
        Me.L_Nascita_Data.TabIndex = 26
        Me.L_Nascita_Data.Text = "Data di Nascita:"
        Me.L_Nascita_Data.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Cognome
        '
        Me.T_Cognome.Location = New System.Drawing.Point(130, 25)
        Me.T_Cognome.MaxLength = 50
        Me.T_Cognome.Name = "T_Cognome"
        Me.T_Cognome.Size = New System.Drawing.Size(200, 22)
        Me.T_Cognome.TabIndex = 11
        Me.T_Cognome.Text = ""
        '
        'L_Cognome
        '
        Me.L_Cognome.Location = New System.Drawing.Point(5, 25)
        Me.L_Cognome.Name = "L_Cognome"
        Me.L_Cognome.Size = New System.Drawing.Size(120, 22)
        Me.L_Cognome.TabIndex = 25
        Me.L_Cognome.Text = "Cognome:"
        Me.L_Cognome.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Nome
        '
        Me.T_Nome.BackColor = System.Drawing.Color.White
        Me.T_Nome.Location = New System.Drawing.Point(130, 50)
        Me.T_Nome.MaxLength = 50
        Me.T_Nome.Name = "T_Nome"
        Me.T_Nome.Size = New System.Drawing.Size(200, 22)
        Me.T_Nome.TabIndex = 12
        Me.T_Nome.Text = ""
        '
        'L_Nome
        '
        Me.L_Nome.Location = New System.Drawing.Point(5, 50)
        Me.L_Nome.Name = "L_Nome"
        Me.L_Nome.Size = New System.Drawing.Size(120, 22)
        Me.L_Nome.TabIndex = 22
        Me.L_Nome.Text = "Nome:"
        Me.L_Nome.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_EMail
        '
        Me.T_EMail.Location = New System.Drawing.Point(130, 175)
        Me.T_EMail.MaxLength = 100
        Me.T_EMail.Name = "T_EMail"
        Me.T_EMail.Size = New System.Drawing.Size(200, 22)
        Me.T_EMail.TabIndex = 37
        Me.T_EMail.Text = ""
        '
        'L_Rec_EMail
        '
        Me.L_Rec_EMail.Location = New System.Drawing.Point(5, 175)
        Me.L_Rec_EMail.Name = "L_Rec_EMail"
        Me.L_Rec_EMail.Size = New System.Drawing.Size(120, 22)
        Me.L_Rec_EMail.TabIndex = 39
        Me.L_Rec_EMail.Text = "E-Mail"
        Me.L_Rec_EMail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Telefono
        '
        Me.T_Telefono.Location = New System.Drawing.Point(130, 150)
        Me.T_Telefono.MaxLength = 20
        Me.T_Telefono.Name = "T_Telefono"
        Me.T_Telefono.Size = New System.Drawing.Size(200, 22)
        Me.T_Telefono.TabIndex = 36
        Me.T_Telefono.Text = ""
        '
        'L_Rec_Telefono
        '
        Me.L_Rec_Telefono.Location = New System.Drawing.Point(5, 150)
        Me.L_Rec_Telefono.Name = "L_Rec_Telefono"
        Me.L_Rec_Telefono.Size = New System.Drawing.Size(120, 22)
        Me.L_Rec_Telefono.TabIndex = 36
        Me.L_Rec_Telefono.Text = "Telefono:"
        Me.L_Rec_Telefono.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Obb_Doc_Scadenza
        '
        Me.L_Obb_Doc_Scadenza.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Obb_Doc_Scadenza.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_Doc_Scadenza.Location = New System.Drawing.Point(335, 125)
        Me.L_Obb_Doc_Scadenza.Name = "L_Obb_Doc_Scadenza"
        Me.L_Obb_Doc_Scadenza.Size = New System.Drawing.Size(15, 20)
        Me.L_Obb_Doc_Scadenza.TabIndex = 116
        Me.L_Obb_Doc_Scadenza.Text = "*"
        Me.L_Obb_Doc_Scadenza.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.L_Obb_Doc_Scadenza.Visible = False
        '
        'L_Obb_Doc_Il
        '
        Me.L_Obb_Doc_Il.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Obb_Doc_Il.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_Doc_Il.Location = New System.Drawing.Point(335, 100)
        Me.L_Obb_Doc_Il.Name = "L_Obb_Doc_Il"
        Me.L_Obb_Doc_Il.Size = New System.Drawing.Size(15, 20)
        Me.L_Obb_Doc_Il.TabIndex = 115
        Me.L_Obb_Doc_Il.Text = "*"
        Me.L_Obb_Doc_Il.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.L_Obb_Doc_Il.Visible = False
        '
        'L_Obb_Doc_Da
        '
        Me.L_Obb_Doc_Da.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Obb_Doc_Da.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_Doc_Da.Location = New System.Drawing.Point(335, 75)
        Me.L_Obb_Doc_Da.Name = "L_Obb_Doc_Da"
        Me.L_Obb_Doc_Da.Size = New System.Drawing.Size(15, 20)
        Me.L_Obb_Doc_Da.TabIndex = 114
        Me.L_Obb_Doc_Da.Text = "*"
        Me.L_Obb_Doc_Da.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.L_Obb_Doc_Da.Visible = False
        '
        'L_Obb_Doc_Numero
        '
        Me.L_Obb_Doc_Numero.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Obb_Doc_Numero.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_Doc_Numero.Location = New System.Drawing.Point(335, 50)
        Me.L_Obb_Doc_Numero.Name = "L_Obb_Doc_Numero"
        Me.L_Obb_Doc_Numero.Size = New System.Drawing.Size(15, 20)
        Me.L_Obb_Doc_Numero.TabIndex = 113
        Me.L_Obb_Doc_Numero.Text = "*"
        Me.L_Obb_Doc_Numero.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.L_Obb_Doc_Numero.Visible = False
        '
        'L_Obb_Doc_Tipologia
        '
        Me.L_Obb_Doc_Tipologia.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Obb_Doc_Tipologia.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_Doc_Tipologia.Location = New System.Drawing.Point(335, 25)
        Me.L_Obb_Doc_Tipologia.Name = "L_Obb_Doc_Tipologia"
        Me.L_Obb_Doc_Tipologia.Size = New System.Drawing.Size(15, 20)
        Me.L_Obb_Doc_Tipologia.TabIndex = 112
        Me.L_Obb_Doc_Tipologia.Text = "*"
        Me.L_Obb_Doc_Tipologia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.L_Obb_Doc_Tipologia.Visible = False
        '
        'T_Doc_Scadenza
        '
        Me.T_Doc_Scadenza.Checked = False
        Me.T_Doc_Scadenza.CustomFormat = "dd MMM yyyy"
        Me.T_Doc_Scadenza.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.T_Doc_Scadenza.Location = New System.Drawing.Point(130, 125)
        Me.T_Doc_Scadenza.Name = "T_Doc_Scadenza"
        Me.T_Doc_Scadenza.ShowCheckBox = True
        Me.T_Doc_Scadenza.TabIndex = 45
        '
        'L_Doc_Scadenza
        '
        Me.L_Doc_Scadenza.Location = New System.Drawing.Point(5, 125)
        Me.L_Doc_Scadenza.Name = "L_Doc_Scadenza"
        Me.L_Doc_Scadenza.Size = New System.Drawing.Size(120, 22)
        Me.L_Doc_Scadenza.TabIndex = 28
        Me.L_Doc_Scadenza.Text = "Scadenza:"
        Me.L_Doc_Scadenza.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Doc_Rilasc_il
        '
        Me.T_Doc_Rilasc_il.Checked = False
        Me.T_Doc_Rilasc_il.CustomFormat = "dd MMM yyyy"
        Me.T_Doc_Rilasc_il.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.T_Doc_Rilasc_il.Location = New System.Drawing.Point(130, 100)
        Me.T_Doc_Rilasc_il.Name = "T_Doc_Rilasc_il"
        Me.T_Doc_Rilasc_il.ShowCheckBox = True
        Me.T_Doc_Rilasc_il.TabIndex = 44
        '
        'L_Doc_Rilasc_il
        '
        Me.L_Doc_Rilasc_il.Location = New System.Drawing.Point(5, 100)
        Me.L_Doc_Rilasc_il.Name = "L_Doc_Rilasc_il"
        Me.L_Doc_Rilasc_il.Size = New System.Drawing.Size(120, 22)
        Me.L_Doc_Rilasc_il.TabIndex = 26
        Me.L_Doc_Rilasc_il.Text = "Rilasciata il:"
        Me.L_Doc_Rilasc_il.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Doc_Rilasc_da
        '
        Me.T_Doc_Rilasc_da.Location = New System.Drawing.Point(130, 75)
        Me.T_Doc_Rilasc_da.MaxLength = 30
        Me.T_Doc_Rilasc_da.Name = "T_Doc_Rilasc_da"
        Me.T_Doc_Rilasc_da.Size = New System.Drawing.Size(200, 22)
        Me.T_Doc_Rilasc_da.TabIndex = 43
        Me.T_Doc_Rilasc_da.Text = ""
        '
        'L_Doc_Rilasc_da
        '
        Me.L_Doc_Rilasc_da.Location = New System.Drawing.Point(5, 75)
        Me.L_Doc_Rilasc_da.Name = "L_Doc_Rilasc_da"
        Me.L_Doc_Rilasc_da.Size = New System.Drawing.Size(120, 22)
        Me.L_Doc_Rilasc_da.TabIndex = 24
        Me.L_Doc_Rilasc_da.Text = "Rilasciata da:"
        Me.L_Doc_Rilasc_da.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Doc_Numero
        '
        Me.T_Doc_Numero.Location = New System.Drawing.Point(130, 50)
        Me.T_Doc_Numero.MaxLength = 20
        Me.T_Doc_Numero.Name = "T_Doc_Numero"
        Me.T_Doc_Numero.Size = New System.Drawing.Size(200, 22)
        Me.T_Doc_Numero.TabIndex = 42
        Me.T_Doc_Numero.Text = ""
        '
        'L_Doc_Numero
        '
        Me.L_Doc_Numero.Location = New System.Drawing.Point(5, 50)
        Me.L_Doc_Numero.Name = "L_Doc_Numero"
        Me.L_Doc_Numero.Size = New System.Drawing.Size(120, 22)
        Me.L_Doc_Numero.TabIndex = 20
        Me.L_Doc_Numero.Text = "Numero:"
        Me.L_Doc_Numero.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Doc_Tipo
        '
        Me.L_Doc_Tipo.Location = New System.Drawing.Point(5, 25)
        Me.L_Doc_Tipo.Name = "L_Doc_Tipo"
        Me.L_Doc_Tipo.Size = New System.Drawing.Size(120, 22)
        Me.L_Doc_Tipo.TabIndex = 19
        Me.L_Doc_Tipo.Text = "Tipologia:"
        Me.L_Doc_Tipo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Obb_EMail
        '
        Me.L_Obb_EMail.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Obb_EMail.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_EMail.Location = New System.Drawing.Point(335, 175)
        Me.L_Obb_EMail.Name = "L_Obb_EMail"
        Me.L_Obb_EMail.Size = New System.Drawing.Size(15, 20)
        Me.L_Obb_EMail.TabIndex = 121
        Me.L_Obb_EMail.Text = "*"
        Me.L_Obb_EMail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.L_Obb_EMail.Visible = False
        '
        'L_Obb_Telefono
        '
        Me.L_Obb_Telefono.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Obb_Telefono.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_Telefono.Location = New System.Drawing.Point(335, 150)
        Me.L_Obb_Telefono.Name = "L_Obb_Telefono"
        Me.L_Obb_Telefono.Size = New System.Drawing.Size(15, 20)
        Me.L_Obb_Telefono.TabIndex = 120
        Me.L_Obb_Telefono.Text = "*"
        Me.L_Obb_Telefono.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.L_Obb_Telefono.Visible = False
        '
        'L_Obb_Nazione
        '
        Me.L_Obb_Nazione.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Obb_Nazione.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_Nazione.Location = New System.Drawing.Point(335, 125)
        Me.L_Obb_Nazione.Name = "L_Obb_Nazione"
        Me.L_Obb_Nazione.Size = New System.Drawing.Size(15, 20)
        Me.L_Obb_Nazione.TabIndex = 119
        Me.L_Obb_Nazione.Text = "*"
        Me.L_Obb_Nazione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.L_Obb_Nazione.Visible = False
        '
        'L_Obb_Cap
        '
        Me.L_Obb_Cap.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Obb_Cap.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_Cap.Location = New System.Drawing.Point(335, 50)
        Me.L_Obb_Cap.Name = "L_Obb_Cap"
        Me.L_Obb_Cap.Size = New System.Drawing.Size(15, 20)
        Me.L_Obb_Cap.TabIndex = 118
        Me.L_Obb_Cap.Text = "*"
        Me.L_Obb_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.L_Obb_Cap.Visible = False
        '
        'L_Obb_Indirizzo
        '
        Me.L_Obb_Indirizzo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Obb_Indirizzo.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_Indirizzo.Location = New System.Drawing.Point(335, 25)
        Me.L_Obb_Indirizzo.Name = "L_Obb_Indirizzo"
        Me.L_Obb_Indirizzo.Size = New System.Drawing.Size(15, 20)
        Me.L_Obb_Indirizzo.TabIndex = 117
        Me.L_Obb_Indirizzo.Text = "*"
        Me.L_Obb_Indirizzo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.L_Obb_Indirizzo.Visible = False
        '
        'L_Res_Indirizzo
        '
        Me.L_Res_Indirizzo.Location = New System.Drawing.Point(5, 25)
        Me.L_Res_Indirizzo.Name = "L_Res_Indirizzo"
        Me.L_Res_Indirizzo.Size = New System.Drawing.Size(120, 22)
        Me.L_Res_Indirizzo.TabIndex = 46
        Me.L_Res_Indirizzo.Text = "Indirizzo:"
        Me.L_Res_Indirizzo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Nazione
        '
        Me.T_Nazione.Location = New System.Drawing.Point(130, 125)
        Me.T_Nazione.MaxLength = 50
        Me.T_Nazione.Name = "T_Nazione"
        Me.T_Nazione.Size = New System.Drawing.Size(200, 22)
        Me.T_Nazione.TabIndex = 35
        Me.T_Nazione.Text = ""
        '
        'L_Res_Nazione
        '
        Me.L_Res_Nazione.Location = New System.Drawing.Point(5, 125)
        Me.L_Res_Nazione.Name = "L_Res_Nazione"
        Me.L_Res_Nazione.Size = New System.Drawing.Size(120, 22)
        Me.L_Res_Nazione.TabIndex = 48
        Me.L_Res_Nazione.Text = "Nazione:"
        Me.L_Res_Nazione.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Prov
        '
        Me.T_Prov.Location = New System.Drawing.Point(130, 100)
        Me.T_Prov.MaxLength = 2
        Me.T_Prov.Name = "T_Prov"
        Me.T_Prov.Size = New System.Drawing.Size(50, 22)
        Me.T_Prov.TabIndex = 34
        Me.T_Prov.Text = ""
        '
        'T_Citta
        '
        Me.T_Citta.Location = New System.Drawing.Point(130, 75)
        Me.T_Citta.MaxLength = 50
        Me.T_Citta.Name = "T_Citta"
        Me.T_Citta.Size = New System.Drawing.Size(200, 22)
        Me.T_Citta.TabIndex = 33
        Me.T_Citta.Text = ""
        '
        'T_Cap
        '
        Me.T_Cap.Location = New System.Drawing.Point(130, 50)
        Me.T_Cap.MaxLength = 5
        Me.T_Cap.Name = "T_Cap"
        Me.T_Cap.Size = New System.Drawing.Size(50, 22)
        Me.T_Cap.TabIndex = 32
        Me.T_Cap.Text = ""
        '
        'L_Res_Cap
        '
        Me.L_Res_Cap.Location = New System.Drawing.Point(5, 50)
        Me.L_Res_Cap.Name = "L_Res_Cap"
        Me.L_Res_Cap.Size = New System.Drawing.Size(120, 22)
        Me.L_Res_Cap.TabIndex = 47
        Me.L_Res_Cap.Text = "Cap:"
        Me.L_Res_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Indirizzo
        '
        Me.T_Indirizzo.Location = New System.Drawing.Point(130, 25)
        Me.T_Indirizzo.MaxLength = 50
        Me.T_Indirizzo.Name = "T_Indirizzo"
        Me.T_Indirizzo.Size = New System.Drawing.Size(200, 22)
        Me.T_Indirizzo.TabIndex = 31
        Me.T_Indirizzo.Text = ""
        '
        'L_Obb_Sicurezza
        '
        Me.L_Obb_Sicurezza.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Obb_Sicurezza.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_Sicurezza.Location = New System.Drawing.Point(335, 75)
        Me.L_Obb_Sicurezza.Name = "L_Obb_Sicurezza"
        Me.L_Obb_Sicurezza.Size = New System.Drawing.Size(15, 20)
        Me.L_Obb_Sicurezza.TabIndex = 132
        Me.L_Obb_Sicurezza.Text = "*"
        Me.L_Obb_Sicurezza.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.L_Obb_Sicurezza.Visible = False
        '
        'L_Obb_Abbonamento
        '
        Me.L_Obb_Abbonamento.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Obb_Abbonamento.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_Abbonamento.Location = New System.Drawing.Point(335, 50)
        Me.L_Obb_Abbonamento.Name = "L_Obb_Abbonamento"
        Me.L_Obb_Abbonamento.Size = New System.Drawing.Size(15, 20)
        Me.L_Obb_Abbonamento.TabIndex = 131
        Me.L_Obb_Abbonamento.Text = "*"
        Me.L_Obb_Abbonamento.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.L_Obb_Abbonamento.Visible = False
        '
        'L_Obb_Tariffa
        '
        Me.L_Obb_Tariffa.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Obb_Tariffa.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_Tariffa.Location = New System.Drawing.Point(335, 25)
        Me.L_Obb_Tariffa.Name = "L_Obb_Tariffa"
        Me.L_Obb_Tariffa.Size = New System.Drawing.Size(15, 20)
        Me.L_Obb_Tariffa.TabIndex = 130
        Me.L_Obb_Tariffa.Text = "*"
        Me.L_Obb_Tariffa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.L_Obb_Tariffa.Visible = False
        '
        'L_Obb_Pwd
        '
        Me.L_Obb_Pwd.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Obb_Pwd.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_Pwd.Location = New System.Drawing.Point(335, 175)
        Me.L_Obb_Pwd.Name = "L_Obb_Pwd"
        Me.L_Obb_Pwd.Size = New System.Drawing.Size(15, 20)
        Me.L_Obb_Pwd.TabIndex = 127
        Me.L_Obb_Pwd.Text = "*"
        Me.L_Obb_Pwd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Obb_UserId
        '
        Me.L_Obb_UserId.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Obb_UserId.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_UserId.Location = New System.Drawing.Point(335, 150)
        Me.L_Obb_UserId.Name = "L_Obb_UserId"
        Me.L_Obb_UserId.Size = New System.Drawing.Size(15, 20)
        Me.L_Obb_UserId.TabIndex = 126
        Me.L_Obb_UserId.Text = "*"
        Me.L_Obb_UserId.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Co_Abbonamenti
        '
        Me.Co_Abbonamenti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_Abbonamenti.Location = New System.Drawing.Point(130, 50)
        Me.Co_Abbonamenti.Name = "Co_Abbonamenti"
        Me.Co_Abbonamenti.Size = New System.Drawing.Size(200, 22)
        Me.Co_Abbonamenti.TabIndex = 52
        '
        'L_Abbonamenti
        '
        Me.L_Abbonamenti.Location = New System.Drawing.Point(5, 50)
        Me.L_Abbonamenti.Name = "L_Abbonamenti"
        Me.L_Abbonamenti.Size = New System.Drawing.Size(120, 22)
        Me.L_Abbonamenti.TabIndex = 66
        Me.L_Abbonamenti.Text = "Abbonamento:"
        Me.L_Abbonamenti.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Co_Sicurezza
        '
        Me.Co_Sicurezza.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_Sicurezza.Location = New System.Drawing.Point(130, 75)
        Me.Co_Sicurezza.Name = "Co_Sicurezza"
        Me.Co_Sicurezza.Size = New System.Drawing.Size(200, 22)
        Me.Co_Sicurezza.TabIndex = 53
        '
        'Co_Tariffe
        '
        Me.Co_Tariffe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_Tariffe.Location = New System.Drawing.Point(130, 25)
        Me.Co_Tariffe.Name = "Co_Tariffe"
        Me.Co_Tariffe.Size = New System.Drawing.Size(200, 22)
        Me.Co_Tariffe.TabIndex = 51
        '
        'L_Sicurezza
        '
        Me.L_Sicurezza.Location = New System.Drawing.Point(5, 75)
        Me.L_Sicurezza.Name = "L_Sicurezza"
        Me.L_Sicurezza.Size = New System.Drawing.Size(120, 22)
        Me.L_Sicurezza.TabIndex = 65
        Me.L_Sicurezza.Text = "Sicurezza:"
        Me.L_Sicurezza.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Tariffe
        '
        Me.L_Tariffe.Location = New System.Drawing.Point(5, 25)
        Me.L_Tariffe.Name = "L_Tariffe"
        Me.L_Tariffe.Size = New System.Drawing.Size(120, 22)
        Me.L_Tariffe.TabIndex = 64
        Me.L_Tariffe.Text = "Tariffa:"
        Me.L_Tariffe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Pwd
        '
        Me.T_Pwd.Location = New System.Drawing.Point(130, 175)
        Me.T_Pwd.MaxLength = 50
        Me.T_Pwd.Name = "T_Pwd"
        Me.T_Pwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.T_Pwd.Size = New System.Drawing.Size(200, 22)
        Me.T_Pwd.TabIndex = 55
        Me.T_Pwd.Text = ""
        '
        'L_Log_Password
        '
        Me.L_Log_Password.Location = New System.Drawing.Point(5, 175)
        Me.L_Log_Password.Name = "L_Log_Password"
        Me.L_Log_Password.Size = New System.Drawing.Size(120, 22)
        Me.L_Log_Password.TabIndex = 55
        Me.L_Log_Password.Text = "Password:"
        Me.L_Log_Password.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Uid
        '
        Me.T_Uid.Location = New System.Drawing.Point(130, 150)
        Me.T_Uid.MaxLength = 50
        Me.T_Uid.Name = "T_Uid"
        Me.T_Uid.Size = New System.Drawing.Size(200, 22)
        Me.T_Uid.TabIndex = 54
        Me.T_Uid.Text = ""
        '
        'L_Log_UserId
        '
        Me.L_Log_UserId.Location = New System.Drawing.Point(5, 150)
        Me.L_Log_UserId.Name = "L_Log_UserId"
        Me.L_Log_UserId.Size = New System.Drawing.Size(120, 22)
        Me.L_Log_UserId.TabIndex = 54
        Me.L_Log_UserId.Text = "UserId:"
        Me.L_Log_UserId.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Obb_Sesso
        '
        Me.L_Obb_Sesso.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Obb_Sesso.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_Sesso.Location = New System.Drawing.Point(335, 150)
        Me.L_Obb_Sesso.Name = "L_Obb_Sesso"
        Me.L_Obb_Sesso.Size = New System.Drawing.Size(15, 20)
        Me.L_Obb_Sesso.TabIndex = 112
        Me.L_Obb_Sesso.Text = "*"
        Me.L_Obb_Sesso.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.L_Obb_Sesso.Visible = False
        '
        'L_Obb_Nazionalita
        '
        Me.L_Obb_Nazionalita.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Obb_Nazionalita.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_Nazionalita.Location = New System.Drawing.Point(335, 125)
        Me.L_Obb_Nazionalita.Name = "L_Obb_Nazionalita"
        Me.L_Obb_Nazionalita.Size = New System.Drawing.Size(15, 20)
        Me.L_Obb_Nazionalita.TabIndex = 111
        Me.L_Obb_Nazionalita.Text = "*"
        Me.L_Obb_Nazionalita.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.L_Obb_Nazionalita.Visible = False
        '
        'L_Obb_NascitaLuogo
        '
        Me.L_Obb_NascitaLuogo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Obb_NascitaLuogo.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_NascitaLuogo.Location = New System.Drawing.Point(335, 100)
        Me.L_Obb_NascitaLuogo.Name = "L_Obb_NascitaLuogo"
        Me.L_Obb_NascitaLuogo.Size = New System.Drawing.Size(15, 20)
        Me.L_Obb_NascitaLuogo.TabIndex = 110
        Me.L_Obb_NascitaLuogo.Text = "*"
        Me.L_Obb_NascitaLuogo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.L_Obb_NascitaLuogo.Visible = False
        '
        'L_Obb_NascitaData
        '
        Me.L_Obb_NascitaData.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Obb_NascitaData.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_NascitaData.Location = New System.Drawing.Point(335, 75)
        Me.L_Obb_NascitaData.Name = "L_Obb_NascitaData"
        Me.L_Obb_NascitaData.Size = New System.Drawing.Size(15, 20)
        Me.L_Obb_NascitaData.TabIndex = 109
        Me.L_Obb_NascitaData.Text = "*"
        Me.L_Obb_NascitaData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.L_Obb_NascitaData.Visible = False
        '
        'L_Obb_Cognome
        '
        Me.L_Obb_Cognome.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Obb_Cognome.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_Cognome.Location = New System.Drawing.Point(335, 25)
        Me.L_Obb_Cognome.Name = "L_Obb_Cognome"
        Me.L_Obb_Cognome.Size = New System.Drawing.Size(15, 20)
        Me.L_Obb_Cognome.TabIndex = 108
        Me.L_Obb_Cognome.Text = "*"
        Me.L_Obb_Cognome.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.L_Obb_Cognome.Visible = False
        '
        'L_Obb_Nome
        '
        Me.L_Obb_Nome.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Obb_Nome.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_Nome.Location = New System.Drawing.Point(335, 50)
        Me.L_Obb_Nome.Name = "L_Obb_Nome"
        Me.L_Obb_Nome.Size = New System.Drawing.Size(15, 20)
        Me.L_Obb_Nome.TabIndex = 107
        Me.L_Obb_Nome.Text = "*"
        Me.L_Obb_Nome.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.L_Obb_Nome.Visible = False
        '
        'Pan_Check
        '
        Me.Pan_Check.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Check.BorderSize = 1
        Me.Pan_Check.BorderVisible = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
        Me.Pan_Check.Controls.Add(Me.L_Val_Saldo)
        Me.Pan_Check.Controls.Add(Me.Btn_Versa)
        Me.Pan_Check.Location = New System.Drawing.Point(610, 540)
        Me.Pan_Check.Name = "Pan_Check"
        Me.Pan_Check.Size = New System.Drawing.Size(125, 70)
        Me.Pan_Check.TabIndex = 130
        Me.Pan_Check.Titolo = "Saldo"
        Me.Pan_Check.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Check.Titolo_Height = "18"
        Me.Pan_Check.Titolo_Shadow = True
        '
        'L_Val_Saldo
        '
        Me.L_Val_Saldo.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Val_Saldo.Location = New System.Drawing.Point(5, 23)
        Me.L_Val_Saldo.Name = "L_Val_Saldo"
        Me.L_Val_Saldo.Size = New System.Drawing.Size(115, 22)
        Me.L_Val_Saldo.TabIndex = 82
        Me.L_Val_Saldo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Btn_Versa
        '
        Me.Btn_Versa.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Versa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Versa.Image = CType(resources.GetObject("Btn_Versa.Image"), System.Drawing.Image)
        Me.Btn_Versa.Image_Disable = Nothing
        Me.Btn_Versa.Image_OverColor = System.Drawing.Color.Gray
        Me.Btn_Versa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Versa.Location = New System.Drawing.Point(10, 45)
        Me.Btn_Versa.Name = "Btn_Versa"
        Me.Btn_Versa.Size = New System.Drawing.Size(105, 20)
        Me.Btn_Versa.TabIndex = 131
        Me.Btn_Versa.Text = "Versa"
        '
        'Panel1
        '
        Me.Panel1.BorderColor = System.Drawing.Color.DimGray
        Me.Panel1.BorderSize = 1
        Me.Panel1.BorderVisible = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
        Me.Panel1.Controls.Add(Me.L_Abbonamento)
        Me.Panel1.Controls.Add(Me.Btn_Abbonamento)
        Me.Panel1.Location = New System.Drawing.Point(145, 540)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(225, 70)
        Me.Panel1.TabIndex = 110
        Me.Panel1.Titolo = "Abbonamento"
        Me.Panel1.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Titolo_Height = "18"
        Me.Panel1.Titolo_Shadow = True
        '
        'L_Abbonamento
        '
        Me.L_Abbonamento.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Abbonamento.Location = New System.Drawing.Point(5, 23)
        Me.L_Abbonamento.Name = "L_Abbonamento"
        Me.L_Abbonamento.Size = New System.Drawing.Size(215, 22)
        Me.L_Abbonamento.TabIndex = 92
        Me.L_Abbonamento.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Btn_Abbonamento
        '
        Me.Btn_Abbonamento.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Abbonamento.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Abbonamento.Image = CType(resources.GetObject("Btn_Abbonamento.Image"), System.Drawing.Image)
        Me.Btn_Abbonamento.Image_Disable = Nothing
        Me.Btn_Abbonamento.Image_OverColor = System.Drawing.Color.Gray
        Me.Btn_Abbonamento.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Abbonamento.Location = New System.Drawing.Point(10, 45)
        Me.Btn_Abbonamento.Name = "Btn_Abbonamento"
        Me.Btn_Abbonamento.Size = New System.Drawing.Size(205, 20)
        Me.Btn_Abbonamento.TabIndex = 111
        Me.Btn_Abbonamento.Text = "Rinnova"
        '
        'Panel2
        '
        Me.Panel2.BorderColor = System.Drawing.Color.DimGray
        Me.Panel2.BorderSize = 1
        Me.Panel2.BorderVisible = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
        Me.Panel2.Controls.Add(Me.L_SmartCard)
        Me.Panel2.Controls.Add(Me.Btn_SmartCardDismetti)
        Me.Panel2.Controls.Add(Me.Btn_SmartCardModifica)
        Me.Panel2.Controls.Add(Me.Btn_SmartCart)
        Me.Panel2.Controls.Add(Me.L_Crs)
        Me.Panel2.Location = New System.Drawing.Point(380, 540)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(225, 70)
        Me.Panel2.TabIndex = 120
        Me.Panel2.Titolo = "Smart Card"
        Me.Panel2.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Titolo_Height = "18"
        Me.Panel2.Titolo_Shadow = True
        '
        'L_SmartCard
        '
        Me.L_SmartCard.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_SmartCard.Location = New System.Drawing.Point(5, 23)
        Me.L_SmartCard.Name = "L_SmartCard"
        Me.L_SmartCard.Size = New System.Drawing.Size(215, 22)
        Me.L_SmartCard.TabIndex = 102
        Me.L_SmartCard.Text = "Nessuna Smart Card Presente"
        Me.L_SmartCard.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Btn_SmartCardDismetti
        '
        Me.Btn_SmartCardDismetti.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_SmartCardDismetti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_SmartCardDismetti.Image = CType(resources.GetObject("Btn_SmartCardDismetti.Image"), System.Drawing.Image)
        Me.Btn_SmartCardDismetti.Image_BackColor = System.Drawing.Color.Maroon
        Me.Btn_SmartCardDismetti.Image_Disable = Nothing
        Me.Btn_SmartCardDismetti.Image_OverColor = System.Drawing.Color.Red
        Me.Btn_SmartCardDismetti.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_SmartCardDismetti.Location = New System.Drawing.Point(115, 45)
        Me.Btn_SmartCardDismetti.Name = "Btn_SmartCardDismetti"
        Me.Btn_SmartCardDismetti.Size = New System.Drawing.Size(100, 20)
        Me.Btn_SmartCardDismetti.TabIndex = 131
        Me.Btn_SmartCardDismetti.Text = "Dismetti"
        '
        'Btn_SmartCardModifica
        '
        Me.Btn_SmartCardModifica.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_SmartCardModifica.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_SmartCardModifica.Image = CType(resources.GetObject("Btn_SmartCardModifica.Image"), System.Drawing.Image)
        Me.Btn_SmartCardModifica.Image_BackColor = System.Drawing.Color.Olive
        Me.Btn_SmartCardModifica.Image_Disable = Nothing
        Me.Btn_SmartCardModifica.Image_OverColor = System.Drawing.Color.Yellow
        Me.Btn_SmartCardModifica.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_SmartCardModifica.Location = New System.Drawing.Point(10, 45)
        Me.Btn_SmartCardModifica.Name = "Btn_SmartCardModifica"
        Me.Btn_SmartCardModifica.Size = New System.Drawing.Size(100, 20)
        Me.Btn_SmartCardModifica.TabIndex = 132
        Me.Btn_SmartCardModifica.Text = "Modifica"
        '
        'Btn_SmartCart
        '
        Me.Btn_SmartCart.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_SmartCart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_SmartCart.Image = CType(resources.GetObject("Btn_SmartCart.Image"), System.Drawing.Image)
        Me.Btn_SmartCart.Image_Disable = Nothing
        Me.Btn_SmartCart.Image_OverColor = System.Drawing.Color.Gray
        Me.Btn_SmartCart.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_SmartCart.Location = New System.Drawing.Point(10, 45)
        Me.Btn_SmartCart.Name = "Btn_SmartCart"
        Me.Btn_SmartCart.Size = New System.Drawing.Size(205, 20)
        Me.Btn_SmartCart.TabIndex = 121
        Me.Btn_SmartCart.Text = "Attiva"
        '
        'L_Crs
        '
        Me.L_Crs.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Crs.Location = New System.Drawing.Point(5, 35)
        Me.L_Crs.Name = "L_Crs"
        Me.L_Crs.Size = New System.Drawing.Size(215, 22)
        Me.L_Crs.TabIndex = 320
        Me.L_Crs.Text = "La smartcard è una CRS"
        Me.L_Crs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.L_Crs.Visible = False
        '
        'Btn_Print
        '
        Me.Btn_Print.Anchor = (CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
        Me.Btn_Print.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Print.ContextMenu = Me.CMenu_Privacy
        Me.Btn_Print.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Print.Image = CType(resources.GetObject("Btn_Print.Image"), System.Drawing.Image)
        Me.Btn_Print.Image_Disable = Nothing
        Me.Btn_Print.Image_OverColor = System.Drawing.Color.Gray
        Me.Btn_Print.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Print.Location = New System.Drawing.Point(625, 612)
        Me.Btn_Print.Name = "Btn_Print"
        Me.Btn_Print.Size = New System.Drawing.Size(105, 20)
        Me.Btn_Print.TabIndex = 203
        Me.Btn_Print.Text = "Stampa >"
        '
        'CMenu_Privacy
        '
        Me.CMenu_Privacy.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_Privacy_Ita, Me.Menu_Privacy_Ing, Me.Menu_Privacy_Ger, Me.MenuItem1, Me.Menu_SmartCard})
        '
        'Menu_Privacy_Ita
        '
        Me.Menu_Privacy_Ita.Index = 0
        Me.Menu_Privacy_Ita.Text = "Italiano"
        '
        'Menu_Privacy_Ing
        '
        Me.Menu_Privacy_Ing.Index = 1
        Me.Menu_Privacy_Ing.Text = "Inglese"
        '
        'Menu_Privacy_Ger
        '
        Me.Menu_Privacy_Ger.Index = 2
        Me.Menu_Privacy_Ger.Text = "Minori"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 3
        Me.MenuItem1.Text = "-"
        Me.MenuItem1.Visible = False
        '
        'Menu_SmartCard
        '
        Me.Menu_SmartCard.Index = 4
        Me.Menu_SmartCard.Text = "Smart Card"
        '
        'Pan_04
        '
        Me.Pan_04.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_04.BorderSize = 1
        Me.Pan_04.BorderVisible = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
        Me.Pan_04.Controls.Add(Me.Co_Filtri)
        Me.Pan_04.Controls.Add(Me.Label3)
        Me.Pan_04.Controls.Add(Me.Co_Gruppo)
        Me.Pan_04.Controls.Add(Me.L_Sicurezza)
        Me.Pan_04.Controls.Add(Me.L_Tariffe)
        Me.Pan_04.Controls.Add(Me.L_Obb_Abbonamento)
        Me.Pan_04.Controls.Add(Me.L_Obb_Sicurezza)
        Me.Pan_04.Controls.Add(Me.L_Obb_Tariffa)
        Me.Pan_04.Controls.Add(Me.Co_Abbonamenti)
        Me.Pan_04.Controls.Add(Me.L_Abbonamenti)
        Me.Pan_04.Controls.Add(Me.Co_Sicurezza)
        Me.Pan_04.Controls.Add(Me.Co_Tariffe)
        Me.Pan_04.Controls.Add(Me.L_Log_UserId)
        Me.Pan_04.Controls.Add(Me.L_Obb_Pwd)
        Me.Pan_04.Controls.Add(Me.L_Obb_UserId)
        Me.Pan_04.Controls.Add(Me.T_Pwd)
        Me.Pan_04.Controls.Add(Me.L_Log_Password)
        Me.Pan_04.Controls.Add(Me.T_Uid)
        Me.Pan_04.Controls.Add(Me.Label4)
        Me.Pan_04.Location = New System.Drawing.Point(380, 315)
        Me.Pan_04.Name = "Pan_04"
        Me.Pan_04.Size = New System.Drawing.Size(355, 215)
        Me.Pan_04.TabIndex = 50
        Me.Pan_04.Titolo = "Impostazioni di Accesso alle Postazioni"
        Me.Pan_04.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_04.Titolo_Height = "18"
        Me.Pan_04.Titolo_Shadow = True
        '
        'Co_Filtri
        '
        Me.Co_Filtri.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_Filtri.Location = New System.Drawing.Point(130, 125)
        Me.Co_Filtri.Name = "Co_Filtri"
        Me.Co_Filtri.Size = New System.Drawing.Size(200, 22)
        Me.Co_Filtri.TabIndex = 135
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(5, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 22)
        Me.Label3.TabIndex = 134
        Me.Label3.Text = "Gruppo:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Co_Gruppo
        '
        Me.Co_Gruppo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_Gruppo.Location = New System.Drawing.Point(130, 100)
        Me.Co_Gruppo.Name = "Co_Gruppo"
        Me.Co_Gruppo.Size = New System.Drawing.Size(200, 22)
        Me.Co_Gruppo.TabIndex = 133
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(5, 125)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 22)
        Me.Label4.TabIndex = 136
        Me.Label4.Text = "Filtri Internet:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel3
        '
        Me.Panel3.BorderColor = System.Drawing.Color.DimGray
        Me.Panel3.BorderSize = 1
        Me.Panel3.BorderVisible = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
        Me.Panel3.Controls.Add(Me.T_Note_2)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.T_Note)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.L_Nascita_Luogo)
        Me.Panel3.Controls.Add(Me.L_Obb_Nome)
        Me.Panel3.Controls.Add(Me.T_Cognome)
        Me.Panel3.Controls.Add(Me.L_Nascita_Data)
        Me.Panel3.Controls.Add(Me.L_Cognome)
        Me.Panel3.Controls.Add(Me.T_Nazionalita)
        Me.Panel3.Controls.Add(Me.L_Obb_NascitaData)
        Me.Panel3.Controls.Add(Me.L_Nazionalita)
        Me.Panel3.Controls.Add(Me.T_Nome)
        Me.Panel3.Controls.Add(Me.L_Obb_Nazionalita)
        Me.Panel3.Controls.Add(Me.L_Nome)
        Me.Panel3.Controls.Add(Me.L_Obb_NascitaLuogo)
        Me.Panel3.Controls.Add(Me.T_LuogoNascita)
        Me.Panel3.Controls.Add(Me.T_DataNascita)
        Me.Panel3.Controls.Add(Me.L_Obb_Cognome)
        Me.Panel3.Controls.Add(Me.Radio_Sesso_F)
        Me.Panel3.Controls.Add(Me.Radio_Sesso_M)
        Me.Panel3.Controls.Add(Me.L_Sesso)
        Me.Panel3.Controls.Add(Me.L_Obb_Sesso)
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Location = New System.Drawing.Point(15, 45)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(355, 235)
        Me.Panel3.TabIndex = 10
        Me.Panel3.Titolo = "Dati Cliente"
        Me.Panel3.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel3.Titolo_Height = "18"
        Me.Panel3.Titolo_Shadow = True
        '
        'T_Note_2
        '
        Me.T_Note_2.Location = New System.Drawing.Point(130, 195)
        Me.T_Note_2.MaxLength = 50
        Me.T_Note_2.Name = "T_Note_2"
        Me.T_Note_2.Size = New System.Drawing.Size(200, 22)
        Me.T_Note_2.TabIndex = 114
        Me.T_Note_2.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(5, 196)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 22)
        Me.Label2.TabIndex = 115
        Me.Label2.Text = "Genitore"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Note
        '
        Me.T_Note.Location = New System.Drawing.Point(130, 171)
        Me.T_Note.MaxLength = 50
        Me.T_Note.Multiline = True
        Me.T_Note.Name = "T_Note"
        Me.T_Note.Size = New System.Drawing.Size(200, 20)
        Me.T_Note.TabIndex = 18
        Me.T_Note.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(5, 170)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 22)
        Me.Label1.TabIndex = 113
        Me.Label1.Text = "Note"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(330, 195)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(23, 20)
        Me.Button1.TabIndex = 320
        Me.Button1.Text = "..."
        '
        'Panel4
        '
        Me.Panel4.BorderColor = System.Drawing.Color.DimGray
        Me.Panel4.BorderSize = 1
        Me.Panel4.BorderVisible = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
        Me.Panel4.Controls.Add(Me.Co_Doc_Tipo)
        Me.Panel4.Controls.Add(Me.L_Doc_Numero)
        Me.Panel4.Controls.Add(Me.L_Doc_Tipo)
        Me.Panel4.Controls.Add(Me.L_Obb_Doc_Scadenza)
        Me.Panel4.Controls.Add(Me.L_Obb_Doc_Il)
        Me.Panel4.Controls.Add(Me.L_Obb_Doc_Da)
        Me.Panel4.Controls.Add(Me.L_Obb_Doc_Numero)
        Me.Panel4.Controls.Add(Me.L_Obb_Doc_Tipologia)
        Me.Panel4.Controls.Add(Me.T_Doc_Scadenza)
        Me.Panel4.Controls.Add(Me.L_Doc_Scadenza)
        Me.Panel4.Controls.Add(Me.T_Doc_Rilasc_il)
        Me.Panel4.Controls.Add(Me.L_Doc_Rilasc_da)
        Me.Panel4.Controls.Add(Me.L_Doc_Rilasc_il)
        Me.Panel4.Controls.Add(Me.T_Doc_Rilasc_da)
        Me.Panel4.Controls.Add(Me.T_Doc_Numero)
        Me.Panel4.Location = New System.Drawing.Point(380, 45)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(355, 155)
        Me.Panel4.TabIndex = 40
        Me.Panel4.Titolo = "Documento di Riconoscimento"
        Me.Panel4.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel4.Titolo_Height = "18"
        Me.Panel4.Titolo_Shadow = True
        '
        'Co_Doc_Tipo
        '
        Me.Co_Doc_Tipo.Location = New System.Drawing.Point(130, 25)
        Me.Co_Doc_Tipo.MaxLength = 20
        Me.Co_Doc_Tipo.Name = "Co_Doc_Tipo"
        Me.Co_Doc_Tipo.Size = New System.Drawing.Size(200, 22)
        Me.Co_Doc_Tipo.TabIndex = 41
        '
        'Link_Image
        '
        Me.Link_Image.BackColor = System.Drawing.Color.Transparent
        Me.Link_Image.LinkColor = System.Drawing.Color.LightBlue
        Me.Link_Image.Location = New System.Drawing.Point(220, 0)
        Me.Link_Image.Name = "Link_Image"
        Me.Link_Image.Size = New System.Drawing.Size(125, 20)
        Me.Link_Image.TabIndex = 314
        Me.Link_Image.TabStop = True
        Me.Link_Image.Text = "Nuova Immagine"
        Me.Link_Image.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel5
        '
        Me.Panel5.BorderColor = System.Drawing.Color.DimGray
        Me.Panel5.BorderSize = 1
        Me.Panel5.BorderVisible = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
        Me.Panel5.Controls.Add(Me.L_Res_Pr)
        Me.Panel5.Controls.Add(Me.L_Res_Citta)
        Me.Panel5.Controls.Add(Me.L_Obb_Pr)
        Me.Panel5.Controls.Add(Me.L_Obb_Citta)
        Me.Panel5.Controls.Add(Me.L_Rec_EMail)
        Me.Panel5.Controls.Add(Me.T_Telefono)
        Me.Panel5.Controls.Add(Me.L_Obb_EMail)
        Me.Panel5.Controls.Add(Me.L_Rec_Telefono)
        Me.Panel5.Controls.Add(Me.L_Obb_Telefono)
        Me.Panel5.Controls.Add(Me.L_Obb_Nazione)
        Me.Panel5.Controls.Add(Me.L_Obb_Cap)
        Me.Panel5.Controls.Add(Me.L_Obb_Indirizzo)
        Me.Panel5.Controls.Add(Me.L_Res_Indirizzo)
        Me.Panel5.Controls.Add(Me.T_Nazione)
        Me.Panel5.Controls.Add(Me.L_Res_Nazione)
        Me.Panel5.Controls.Add(Me.T_Prov)
        Me.Panel5.Controls.Add(Me.T_Citta)
        Me.Panel5.Controls.Add(Me.T_Cap)
        Me.Panel5.Controls.Add(Me.L_Res_Cap)
        Me.Panel5.Controls.Add(Me.T_EMail)
        Me.Panel5.Controls.Add(Me.T_Indirizzo)
        Me.Panel5.Location = New System.Drawing.Point(15, 285)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(355, 245)
        Me.Panel5.TabIndex = 30
        Me.Panel5.Titolo = "Recapiti"
        Me.Panel5.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel5.Titolo_Height = "18"
        Me.Panel5.Titolo_Shadow = True
        '
        'L_Res_Pr
        '
        Me.L_Res_Pr.Location = New System.Drawing.Point(5, 100)
        Me.L_Res_Pr.Name = "L_Res_Pr"
        Me.L_Res_Pr.Size = New System.Drawing.Size(120, 22)
        Me.L_Res_Pr.TabIndex = 125
        Me.L_Res_Pr.Text = "Provincia:"
        Me.L_Res_Pr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Res_Citta
        '
        Me.L_Res_Citta.Location = New System.Drawing.Point(5, 75)
        Me.L_Res_Citta.Name = "L_Res_Citta"
        Me.L_Res_Citta.Size = New System.Drawing.Size(120, 22)
        Me.L_Res_Citta.TabIndex = 124
        Me.L_Res_Citta.Text = "Località:"
        Me.L_Res_Citta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Obb_Pr
        '
        Me.L_Obb_Pr.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Obb_Pr.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_Pr.Location = New System.Drawing.Point(335, 100)
        Me.L_Obb_Pr.Name = "L_Obb_Pr"
        Me.L_Obb_Pr.Size = New System.Drawing.Size(15, 20)
        Me.L_Obb_Pr.TabIndex = 123
        Me.L_Obb_Pr.Text = "*"
        Me.L_Obb_Pr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.L_Obb_Pr.Visible = False
        '
        'L_Obb_Citta
        '
        Me.L_Obb_Citta.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Obb_Citta.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_Citta.Location = New System.Drawing.Point(335, 75)
        Me.L_Obb_Citta.Name = "L_Obb_Citta"
        Me.L_Obb_Citta.Size = New System.Drawing.Size(15, 20)
        Me.L_Obb_Citta.TabIndex = 122
        Me.L_Obb_Citta.Text = "*"
        Me.L_Obb_Citta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.L_Obb_Citta.Visible = False
        '
        'Panel7
        '
        Me.Panel7.BorderColor = System.Drawing.Color.DimGray
        Me.Panel7.BorderSize = 1
        Me.Panel7.BorderVisible = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
        Me.Panel7.Controls.Add(Me.L_OnOff)
        Me.Panel7.Controls.Add(Me.Btn_Attiva)
        Me.Panel7.Controls.Add(Me.Btn_Disattiva)
        Me.Panel7.Location = New System.Drawing.Point(15, 540)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(120, 70)
        Me.Panel7.TabIndex = 100
        Me.Panel7.Titolo = "Stato Cliente"
        Me.Panel7.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel7.Titolo_Height = "18"
        Me.Panel7.Titolo_Shadow = True
        '
        'L_OnOff
        '
        Me.L_OnOff.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_OnOff.Location = New System.Drawing.Point(5, 23)
        Me.L_OnOff.Name = "L_OnOff"
        Me.L_OnOff.Size = New System.Drawing.Size(110, 22)
        Me.L_OnOff.TabIndex = 82
        Me.L_OnOff.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Btn_Attiva
        '
        Me.Btn_Attiva.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Attiva.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Attiva.Image = CType(resources.GetObject("Btn_Attiva.Image"), System.Drawing.Image)
        Me.Btn_Attiva.Image_Disable = Nothing
        Me.Btn_Attiva.Image_OverColor = System.Drawing.Color.Gray
        Me.Btn_Attiva.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Attiva.Location = New System.Drawing.Point(10, 45)
        Me.Btn_Attiva.Name = "Btn_Attiva"
        Me.Btn_Attiva.Size = New System.Drawing.Size(100, 20)
        Me.Btn_Attiva.TabIndex = 102
        Me.Btn_Attiva.Text = "Attiva"
        '
        'Btn_Disattiva
        '
        Me.Btn_Disattiva.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Disattiva.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Disattiva.Image = CType(resources.GetObject("Btn_Disattiva.Image"), System.Drawing.Image)
        Me.Btn_Disattiva.Image_BackColor = System.Drawing.Color.Maroon
        Me.Btn_Disattiva.Image_Disable = Nothing
        Me.Btn_Disattiva.Image_OverColor = System.Drawing.Color.Red
        Me.Btn_Disattiva.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Disattiva.Location = New System.Drawing.Point(10, 45)
        Me.Btn_Disattiva.Name = "Btn_Disattiva"
        Me.Btn_Disattiva.Size = New System.Drawing.Size(100, 20)
        Me.Btn_Disattiva.TabIndex = 101
        Me.Btn_Disattiva.Text = "Disattiva"
        '
        'Pan_Immagini
        '
        Me.Pan_Immagini.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Immagini.BorderSize = 1
        Me.Pan_Immagini.BorderVisible = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
        Me.Pan_Immagini.Controls.Add(Me.Pan_Galleria)
        Me.Pan_Immagini.Controls.Add(Me.Link_Image)
        Me.Pan_Immagini.Location = New System.Drawing.Point(380, 205)
        Me.Pan_Immagini.Name = "Pan_Immagini"
        Me.Pan_Immagini.Size = New System.Drawing.Size(355, 105)
        Me.Pan_Immagini.TabIndex = 315
        Me.Pan_Immagini.Titolo = "Galleria di Immagini"
        Me.Pan_Immagini.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Immagini.Titolo_Height = "18"
        Me.Pan_Immagini.Titolo_Shadow = True
        '
        'Pan_Galleria
        '
        Me.Pan_Galleria.AutoScroll = True
        Me.Pan_Galleria.Location = New System.Drawing.Point(5, 21)
        Me.Pan_Galleria.Name = "Pan_Galleria"
        Me.Pan_Galleria.Size = New System.Drawing.Size(345, 83)
        Me.Pan_Galleria.TabIndex = 315
        '
        'Btn_Crs
        '
        Me.Btn_Crs.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Btn_Crs.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Crs.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Crs.Image = CType(resources.GetObject("Btn_Crs.Image"), System.Drawing.Image)
        Me.Btn_Crs.Image_Disable = Nothing
        Me.Btn_Crs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Crs.Location = New System.Drawing.Point(15, 10)
        Me.Btn_Crs.Name = "Btn_Crs"
        Me.Btn_Crs.Size = New System.Drawing.Size(150, 30)
        Me.Btn_Crs.TabIndex = 316
        Me.Btn_Crs.Text = "Leggi da crs"
        '
        't_id_nas
        '
        Me.t_id_nas.Location = New System.Drawing.Point(270, 615)
        Me.t_id_nas.Name = "t_id_nas"
        Me.t_id_nas.Size = New System.Drawing.Size(35, 22)
        Me.t_id_nas.TabIndex = 317
        Me.t_id_nas.Text = "TextBox1"
        Me.t_id_nas.Visible = False
        '
        'Btn_Genera_pwd
        '
        Me.Btn_Genera_pwd.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Btn_Genera_pwd.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Genera_pwd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Genera_pwd.Image = CType(resources.GetObject("Btn_Genera_pwd.Image"), System.Drawing.Image)
        Me.Btn_Genera_pwd.Image_Disable = Nothing
        Me.Btn_Genera_pwd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Genera_pwd.Location = New System.Drawing.Point(175, 10)
        Me.Btn_Genera_pwd.Name = "Btn_Genera_pwd"
        Me.Btn_Genera_pwd.Size = New System.Drawing.Size(150, 30)
        Me.Btn_Genera_pwd.TabIndex = 318
        Me.Btn_Genera_pwd.Text = "PassWord"
        '
        'B_Tempo_Esteso
        '
        Me.B_Tempo_Esteso.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.B_Tempo_Esteso.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.B_Tempo_Esteso.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B_Tempo_Esteso.Image = CType(resources.GetObject("B_Tempo_Esteso.Image"), System.Drawing.Image)
        Me.B_Tempo_Esteso.Image_Disable = Nothing
        Me.B_Tempo_Esteso.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.B_Tempo_Esteso.Location = New System.Drawing.Point(335, 10)
        Me.B_Tempo_Esteso.Name = "B_Tempo_Esteso"
        Me.B_Tempo_Esteso.Size = New System.Drawing.Size(150, 30)
        Me.B_Tempo_Esteso.TabIndex = 319
        Me.B_Tempo_Esteso.Text = "Minuti"
        '
        'Fr_Rec_Clienti
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(739, 635)
        Me.Controls.Add(Me.B_Tempo_Esteso)
        Me.Controls.Add(Me.Btn_Genera_pwd)
        Me.Controls.Add(Me.t_id_nas)
        Me.Controls.Add(Me.Btn_Crs)
        Me.Controls.Add(Me.Pan_Immagini)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Btn_Print)
        Me.Controls.Add(Me.Btn_Annulla)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Pan_Check)
        Me.Controls.Add(Me.L_CampiObbligatori)
        Me.Controls.Add(Me.Pan_04)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Rec_Clienti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Pan_Check.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Pan_04.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Pan_Immagini.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
