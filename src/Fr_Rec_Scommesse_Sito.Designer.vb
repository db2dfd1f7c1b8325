<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Rec_Scommesse_Sito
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
    Friend WithEvents Panel3 As FxPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents L_Cognome As System.Windows.Forms.Label
    Friend WithEvents L_Obb_Cognome As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Btn_Annulla As FxButton
    Friend WithEvents Btn_Ok As FxButton
    Friend WithEvents L_CampiObbligatori As System.Windows.Forms.Label
    Friend WithEvents Panel4 As FxPanel
    Friend WithEvents L_Doc_Numero As System.Windows.Forms.Label
    Friend WithEvents L_Doc_Tipo As System.Windows.Forms.Label
    Friend WithEvents L_Obb_Doc_Il As System.Windows.Forms.Label
    Friend WithEvents L_Obb_Doc_Da As System.Windows.Forms.Label
    Friend WithEvents L_Obb_Doc_Tipologia As System.Windows.Forms.Label
    Friend WithEvents L_Doc_Scadenza As System.Windows.Forms.Label
    Friend WithEvents L_Doc_Rilasc_da As System.Windows.Forms.Label
    Friend WithEvents L_Doc_Rilasc_il As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents FxPanel1 As FxPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents T_Domini As System.Windows.Forms.TextBox
    Friend WithEvents T_Login_Frame As System.Windows.Forms.TextBox
    Friend WithEvents Co_Login_Azione As System.Windows.Forms.ComboBox
    Friend WithEvents T_Login_Uid As System.Windows.Forms.TextBox
    Friend WithEvents T_Login_Pwd As System.Windows.Forms.TextBox
    Friend WithEvents Co_Login_Btn As System.Windows.Forms.ComboBox
    Friend WithEvents T_Login_Btn As System.Windows.Forms.TextBox
    Friend WithEvents T_Logout_Frame As System.Windows.Forms.TextBox
    Friend WithEvents T_Logout_Btn As System.Windows.Forms.TextBox
    Friend WithEvents Co_Logout_Btn As System.Windows.Forms.ComboBox
    Friend WithEvents Co_Logout_Azione As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents T_Nome As System.Windows.Forms.TextBox
    Friend WithEvents T_Url As System.Windows.Forms.TextBox

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Rec_Scommesse_Sito))
        Me.Panel3 = New VelriTec.FxPanel()
        Me.T_Url = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.T_Domini = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.T_Nome = New System.Windows.Forms.TextBox()
        Me.L_Cognome = New System.Windows.Forms.Label()
        Me.L_Obb_Cognome = New System.Windows.Forms.Label()
        Me.Btn_Annulla = New VelriTec.FxButton(Me.components)
        Me.Btn_Ok = New VelriTec.FxButton(Me.components)
        Me.L_CampiObbligatori = New System.Windows.Forms.Label()
        Me.Panel4 = New VelriTec.FxPanel()
        Me.T_Login_Btn = New System.Windows.Forms.TextBox()
        Me.Co_Login_Btn = New System.Windows.Forms.ComboBox()
        Me.T_Login_Pwd = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Co_Login_Azione = New System.Windows.Forms.ComboBox()
        Me.L_Doc_Numero = New System.Windows.Forms.Label()
        Me.L_Doc_Tipo = New System.Windows.Forms.Label()
        Me.L_Obb_Doc_Il = New System.Windows.Forms.Label()
        Me.L_Obb_Doc_Da = New System.Windows.Forms.Label()
        Me.L_Obb_Doc_Tipologia = New System.Windows.Forms.Label()
        Me.L_Doc_Scadenza = New System.Windows.Forms.Label()
        Me.L_Doc_Rilasc_da = New System.Windows.Forms.Label()
        Me.L_Doc_Rilasc_il = New System.Windows.Forms.Label()
        Me.T_Login_Uid = New System.Windows.Forms.TextBox()
        Me.T_Login_Frame = New System.Windows.Forms.TextBox()
        Me.FxPanel1 = New VelriTec.FxPanel()
        Me.T_Logout_Btn = New System.Windows.Forms.TextBox()
        Me.Co_Logout_Btn = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Co_Logout_Azione = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.T_Logout_Frame = New System.Windows.Forms.TextBox()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.FxPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.BorderColor = System.Drawing.Color.DimGray
        Me.Panel3.BorderSize = 1
        Me.Panel3.BorderVisible = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.Controls.Add(Me.T_Url)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.T_Domini)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.T_Nome)
        Me.Panel3.Controls.Add(Me.L_Cognome)
        Me.Panel3.Controls.Add(Me.L_Obb_Cognome)
        Me.Panel3.Location = New System.Drawing.Point(10, 10)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(565, 155)
        Me.Panel3.TabIndex = 0
        Me.Panel3.Titolo = "Sito Internet"
        Me.Panel3.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel3.Titolo_Height = "18"
        Me.Panel3.Titolo_Shadow = True
        '
        'T_Url
        '
        Me.T_Url.Location = New System.Drawing.Point(175, 50)
        Me.T_Url.MaxLength = 100
        Me.T_Url.Name = "T_Url"
        Me.T_Url.Size = New System.Drawing.Size(360, 22)
        Me.T_Url.TabIndex = 1
        Me.T_Url.Text = ""
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(5, 50)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(165, 22)
        Me.Label7.TabIndex = 116
        Me.Label7.Text = "Pagina Principale:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(540, 50)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(15, 20)
        Me.Label9.TabIndex = 117
        Me.Label9.Text = "*"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Visible = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(165, 70)
        Me.Label2.TabIndex = 114
        Me.Label2.Text = "inserire (una per riga) i sotto domini da accettare"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'T_Domini
        '
        Me.T_Domini.Location = New System.Drawing.Point(175, 75)
        Me.T_Domini.MaxLength = 50
        Me.T_Domini.Multiline = True
        Me.T_Domini.Name = "T_Domini"
        Me.T_Domini.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.T_Domini.Size = New System.Drawing.Size(360, 75)
        Me.T_Domini.TabIndex = 2
        Me.T_Domini.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(5, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(165, 22)
        Me.Label1.TabIndex = 113
        Me.Label1.Text = "Sotto Domini:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Nome
        '
        Me.T_Nome.Location = New System.Drawing.Point(175, 25)
        Me.T_Nome.MaxLength = 50
        Me.T_Nome.Name = "T_Nome"
        Me.T_Nome.Size = New System.Drawing.Size(360, 22)
        Me.T_Nome.TabIndex = 0
        Me.T_Nome.Text = ""
        '
        'L_Cognome
        '
        Me.L_Cognome.Location = New System.Drawing.Point(5, 25)
        Me.L_Cognome.Name = "L_Cognome"
        Me.L_Cognome.Size = New System.Drawing.Size(165, 22)
        Me.L_Cognome.TabIndex = 25
        Me.L_Cognome.Text = "Nome:"
        Me.L_Cognome.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Obb_Cognome
        '
        Me.L_Obb_Cognome.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Obb_Cognome.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_Cognome.Location = New System.Drawing.Point(540, 25)
        Me.L_Obb_Cognome.Name = "L_Obb_Cognome"
        Me.L_Obb_Cognome.Size = New System.Drawing.Size(15, 20)
        Me.L_Obb_Cognome.TabIndex = 108
        Me.L_Obb_Cognome.Text = "*"
        Me.L_Obb_Cognome.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.L_Obb_Cognome.Visible = False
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
        Me.Btn_Annulla.Location = New System.Drawing.Point(487, 492)
        Me.Btn_Annulla.Name = "Btn_Annulla"
        Me.Btn_Annulla.Size = New System.Drawing.Size(90, 20)
        Me.Btn_Annulla.TabIndex = 201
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
        Me.Btn_Ok.Location = New System.Drawing.Point(392, 492)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(90, 20)
        Me.Btn_Ok.TabIndex = 200
        Me.Btn_Ok.Text = "OK"
        '
        'L_CampiObbligatori
        '
        Me.L_CampiObbligatori.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_CampiObbligatori.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_CampiObbligatori.ForeColor = System.Drawing.Color.Red
        Me.L_CampiObbligatori.Location = New System.Drawing.Point(10, 492)
        Me.L_CampiObbligatori.Name = "L_CampiObbligatori"
        Me.L_CampiObbligatori.Size = New System.Drawing.Size(377, 20)
        Me.L_CampiObbligatori.TabIndex = 202
        Me.L_CampiObbligatori.Text = "* = campi obbligatori"
        Me.L_CampiObbligatori.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel4
        '
        Me.Panel4.BorderColor = System.Drawing.Color.DimGray
        Me.Panel4.BorderSize = 1
        Me.Panel4.BorderVisible = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.Controls.Add(Me.T_Login_Btn)
        Me.Panel4.Controls.Add(Me.Co_Login_Btn)
        Me.Panel4.Controls.Add(Me.T_Login_Pwd)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.Co_Login_Azione)
        Me.Panel4.Controls.Add(Me.L_Doc_Numero)
        Me.Panel4.Controls.Add(Me.L_Doc_Tipo)
        Me.Panel4.Controls.Add(Me.L_Obb_Doc_Il)
        Me.Panel4.Controls.Add(Me.L_Obb_Doc_Da)
        Me.Panel4.Controls.Add(Me.L_Obb_Doc_Tipologia)
        Me.Panel4.Controls.Add(Me.L_Doc_Scadenza)
        Me.Panel4.Controls.Add(Me.L_Doc_Rilasc_da)
        Me.Panel4.Controls.Add(Me.L_Doc_Rilasc_il)
        Me.Panel4.Controls.Add(Me.T_Login_Uid)
        Me.Panel4.Controls.Add(Me.T_Login_Frame)
        Me.Panel4.Location = New System.Drawing.Point(10, 170)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(565, 180)
        Me.Panel4.TabIndex = 3
        Me.Panel4.Titolo = "Impostazioni Login"
        Me.Panel4.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel4.Titolo_Height = "18"
        Me.Panel4.Titolo_Shadow = True
        '
        'T_Login_Btn
        '
        Me.T_Login_Btn.Location = New System.Drawing.Point(175, 150)
        Me.T_Login_Btn.MaxLength = 100
        Me.T_Login_Btn.Name = "T_Login_Btn"
        Me.T_Login_Btn.Size = New System.Drawing.Size(360, 22)
        Me.T_Login_Btn.TabIndex = 9
        Me.T_Login_Btn.Text = ""
        '
        'Co_Login_Btn
        '
        Me.Co_Login_Btn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_Login_Btn.Location = New System.Drawing.Point(175, 125)
        Me.Co_Login_Btn.MaxLength = 20
        Me.Co_Login_Btn.Name = "Co_Login_Btn"
        Me.Co_Login_Btn.Size = New System.Drawing.Size(360, 22)
        Me.Co_Login_Btn.TabIndex = 8
        '
        'T_Login_Pwd
        '
        Me.T_Login_Pwd.Location = New System.Drawing.Point(175, 100)
        Me.T_Login_Pwd.MaxLength = 100
        Me.T_Login_Pwd.Name = "T_Login_Pwd"
        Me.T_Login_Pwd.Size = New System.Drawing.Size(360, 22)
        Me.T_Login_Pwd.TabIndex = 7
        Me.T_Login_Pwd.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(5, 150)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(165, 22)
        Me.Label3.TabIndex = 117
        Me.Label3.Text = "Nome Bottone/Funzione:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Co_Login_Azione
        '
        Me.Co_Login_Azione.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_Login_Azione.Location = New System.Drawing.Point(175, 50)
        Me.Co_Login_Azione.MaxLength = 20
        Me.Co_Login_Azione.Name = "Co_Login_Azione"
        Me.Co_Login_Azione.Size = New System.Drawing.Size(360, 22)
        Me.Co_Login_Azione.TabIndex = 5
        '
        'L_Doc_Numero
        '
        Me.L_Doc_Numero.Location = New System.Drawing.Point(5, 50)
        Me.L_Doc_Numero.Name = "L_Doc_Numero"
        Me.L_Doc_Numero.Size = New System.Drawing.Size(165, 22)
        Me.L_Doc_Numero.TabIndex = 20
        Me.L_Doc_Numero.Text = "Tipo Azione:"
        Me.L_Doc_Numero.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Doc_Tipo
        '
        Me.L_Doc_Tipo.Location = New System.Drawing.Point(5, 25)
        Me.L_Doc_Tipo.Name = "L_Doc_Tipo"
        Me.L_Doc_Tipo.Size = New System.Drawing.Size(165, 22)
        Me.L_Doc_Tipo.TabIndex = 19
        Me.L_Doc_Tipo.Text = "Nome Frame:"
        Me.L_Doc_Tipo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Obb_Doc_Il
        '
        Me.L_Obb_Doc_Il.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Obb_Doc_Il.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_Doc_Il.Location = New System.Drawing.Point(540, 100)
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
        Me.L_Obb_Doc_Da.Location = New System.Drawing.Point(540, 75)
        Me.L_Obb_Doc_Da.Name = "L_Obb_Doc_Da"
        Me.L_Obb_Doc_Da.Size = New System.Drawing.Size(15, 20)
        Me.L_Obb_Doc_Da.TabIndex = 114
        Me.L_Obb_Doc_Da.Text = "*"
        Me.L_Obb_Doc_Da.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.L_Obb_Doc_Da.Visible = False
        '
        'L_Obb_Doc_Tipologia
        '
        Me.L_Obb_Doc_Tipologia.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Obb_Doc_Tipologia.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_Doc_Tipologia.Location = New System.Drawing.Point(540, 150)
        Me.L_Obb_Doc_Tipologia.Name = "L_Obb_Doc_Tipologia"
        Me.L_Obb_Doc_Tipologia.Size = New System.Drawing.Size(15, 20)
        Me.L_Obb_Doc_Tipologia.TabIndex = 112
        Me.L_Obb_Doc_Tipologia.Text = "*"
        Me.L_Obb_Doc_Tipologia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.L_Obb_Doc_Tipologia.Visible = False
        '
        'L_Doc_Scadenza
        '
        Me.L_Doc_Scadenza.Location = New System.Drawing.Point(5, 125)
        Me.L_Doc_Scadenza.Name = "L_Doc_Scadenza"
        Me.L_Doc_Scadenza.Size = New System.Drawing.Size(165, 22)
        Me.L_Doc_Scadenza.TabIndex = 28
        Me.L_Doc_Scadenza.Text = "Tipo Bottone:"
        Me.L_Doc_Scadenza.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Doc_Rilasc_da
        '
        Me.L_Doc_Rilasc_da.Location = New System.Drawing.Point(5, 75)
        Me.L_Doc_Rilasc_da.Name = "L_Doc_Rilasc_da"
        Me.L_Doc_Rilasc_da.Size = New System.Drawing.Size(165, 22)
        Me.L_Doc_Rilasc_da.TabIndex = 24
        Me.L_Doc_Rilasc_da.Text = "Nome Campo UserId:"
        Me.L_Doc_Rilasc_da.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Doc_Rilasc_il
        '
        Me.L_Doc_Rilasc_il.Location = New System.Drawing.Point(5, 100)
        Me.L_Doc_Rilasc_il.Name = "L_Doc_Rilasc_il"
        Me.L_Doc_Rilasc_il.Size = New System.Drawing.Size(165, 22)
        Me.L_Doc_Rilasc_il.TabIndex = 26
        Me.L_Doc_Rilasc_il.Text = "Nome Campo Password:"
        Me.L_Doc_Rilasc_il.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Login_Uid
        '
        Me.T_Login_Uid.Location = New System.Drawing.Point(175, 75)
        Me.T_Login_Uid.MaxLength = 100
        Me.T_Login_Uid.Name = "T_Login_Uid"
        Me.T_Login_Uid.Size = New System.Drawing.Size(360, 22)
        Me.T_Login_Uid.TabIndex = 6
        Me.T_Login_Uid.Text = ""
        '
        'T_Login_Frame
        '
        Me.T_Login_Frame.Location = New System.Drawing.Point(175, 25)
        Me.T_Login_Frame.MaxLength = 100
        Me.T_Login_Frame.Name = "T_Login_Frame"
        Me.T_Login_Frame.Size = New System.Drawing.Size(360, 22)
        Me.T_Login_Frame.TabIndex = 4
        Me.T_Login_Frame.Text = ""
        '
        'FxPanel1
        '
        Me.FxPanel1.BorderColor = System.Drawing.Color.DimGray
        Me.FxPanel1.BorderSize = 1
        Me.FxPanel1.BorderVisible = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FxPanel1.Controls.Add(Me.T_Logout_Btn)
        Me.FxPanel1.Controls.Add(Me.Co_Logout_Btn)
        Me.FxPanel1.Controls.Add(Me.Label4)
        Me.FxPanel1.Controls.Add(Me.Co_Logout_Azione)
        Me.FxPanel1.Controls.Add(Me.Label5)
        Me.FxPanel1.Controls.Add(Me.Label6)
        Me.FxPanel1.Controls.Add(Me.Label8)
        Me.FxPanel1.Controls.Add(Me.Label12)
        Me.FxPanel1.Controls.Add(Me.T_Logout_Frame)
        Me.FxPanel1.Location = New System.Drawing.Point(10, 355)
        Me.FxPanel1.Name = "FxPanel1"
        Me.FxPanel1.Size = New System.Drawing.Size(565, 130)
        Me.FxPanel1.TabIndex = 10
        Me.FxPanel1.Titolo = "Impostazioni Logout"
        Me.FxPanel1.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FxPanel1.Titolo_Height = "18"
        Me.FxPanel1.Titolo_Shadow = True
        '
        'T_Logout_Btn
        '
        Me.T_Logout_Btn.Location = New System.Drawing.Point(175, 100)
        Me.T_Logout_Btn.MaxLength = 100
        Me.T_Logout_Btn.Name = "T_Logout_Btn"
        Me.T_Logout_Btn.Size = New System.Drawing.Size(360, 22)
        Me.T_Logout_Btn.TabIndex = 14
        Me.T_Logout_Btn.Text = ""
        '
        'Co_Logout_Btn
        '
        Me.Co_Logout_Btn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_Logout_Btn.Location = New System.Drawing.Point(175, 75)
        Me.Co_Logout_Btn.MaxLength = 20
        Me.Co_Logout_Btn.Name = "Co_Logout_Btn"
        Me.Co_Logout_Btn.Size = New System.Drawing.Size(360, 22)
        Me.Co_Logout_Btn.TabIndex = 13
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(5, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(165, 22)
        Me.Label4.TabIndex = 117
        Me.Label4.Text = "Nome Bottone/Redirect:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Co_Logout_Azione
        '
        Me.Co_Logout_Azione.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_Logout_Azione.Location = New System.Drawing.Point(175, 50)
        Me.Co_Logout_Azione.MaxLength = 20
        Me.Co_Logout_Azione.Name = "Co_Logout_Azione"
        Me.Co_Logout_Azione.Size = New System.Drawing.Size(360, 22)
        Me.Co_Logout_Azione.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(5, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(165, 22)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Tipo Azione:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(5, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(165, 22)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Nome Frame:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(540, 100)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(15, 20)
        Me.Label8.TabIndex = 115
        Me.Label8.Text = "*"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.Visible = False
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(5, 75)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(165, 22)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "Tipo Bottone:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Logout_Frame
        '
        Me.T_Logout_Frame.Location = New System.Drawing.Point(175, 25)
        Me.T_Logout_Frame.MaxLength = 100
        Me.T_Logout_Frame.Name = "T_Logout_Frame"
        Me.T_Logout_Frame.Size = New System.Drawing.Size(360, 22)
        Me.T_Logout_Frame.TabIndex = 11
        Me.T_Logout_Frame.Text = ""
        '
        'Fr_Rec_Scommesse_Sito
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(586, 518)
        Me.Controls.Add(Me.FxPanel1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Btn_Annulla)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.L_CampiObbligatori)
        Me.Controls.Add(Me.Panel3)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Rec_Scommesse_Sito"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Riga Scommesse"
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.FxPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
