<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Rec_User
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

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

    Private components As System.ComponentModel.IContainer

    Friend WithEvents L_User_Password As System.Windows.Forms.Label
    Friend WithEvents L_User_UserId As System.Windows.Forms.Label
    Friend WithEvents L_User_OnOff As System.Windows.Forms.Label
    Friend WithEvents L_User_NomeUtente As System.Windows.Forms.Label
    Friend WithEvents L_User_Password2 As System.Windows.Forms.Label
    Friend WithEvents Co_OnOff As System.Windows.Forms.ComboBox
    Friend WithEvents T_Pwd1 As System.Windows.Forms.TextBox
    Friend WithEvents T_Uid As System.Windows.Forms.TextBox
    Friend WithEvents T_Nome As System.Windows.Forms.TextBox
    Friend WithEvents T_Pwd2 As System.Windows.Forms.TextBox
    Friend WithEvents Pan_Info As VelriTec.FxPanel
    Friend WithEvents Pan_Check As VelriTec.FxPanel
    Friend WithEvents Btn_Ok As VelriTec.FxButton
    Friend WithEvents Btn_Annulla As VelriTec.FxButton
    Friend WithEvents L_CampiObbligatori As System.Windows.Forms.Label
    Friend WithEvents L_Img As System.Windows.Forms.Label
    Friend WithEvents L_Obb_Nome As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Check_Usr9 As System.Windows.Forms.CheckBox
    Friend WithEvents Pan_Autorizzazioni As System.Windows.Forms.Panel
    Friend WithEvents Check_Pos9 As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Check_Reg9 As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Cas9 As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Cas1 As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Cli2 As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Cli1 As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Pre1 As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Cli9 As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Sic9 As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Tar9 As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Abb9 As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Opz9 As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Asp9 As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Ser9 As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Asp10 As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Cli3 As System.Windows.Forms.CheckBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Rec_User))
        Me.Pan_Info = New VelriTec.FxPanel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.L_Obb_Nome = New System.Windows.Forms.Label
        Me.Co_OnOff = New System.Windows.Forms.ComboBox
        Me.L_User_Password = New System.Windows.Forms.Label
        Me.L_User_UserId = New System.Windows.Forms.Label
        Me.L_User_OnOff = New System.Windows.Forms.Label
        Me.L_User_NomeUtente = New System.Windows.Forms.Label
        Me.L_User_Password2 = New System.Windows.Forms.Label
        Me.T_Pwd1 = New System.Windows.Forms.TextBox
        Me.T_Uid = New System.Windows.Forms.TextBox
        Me.T_Nome = New System.Windows.Forms.TextBox
        Me.T_Pwd2 = New System.Windows.Forms.TextBox
        Me.Pan_Check = New VelriTec.FxPanel
        Me.Pan_Autorizzazioni = New System.Windows.Forms.Panel
        Me.Check_Asp10 = New System.Windows.Forms.CheckBox
        Me.Check_Ser9 = New System.Windows.Forms.CheckBox
        Me.Check_Asp9 = New System.Windows.Forms.CheckBox
        Me.Check_Opz9 = New System.Windows.Forms.CheckBox
        Me.Check_Pre1 = New System.Windows.Forms.CheckBox
        Me.Check_Abb9 = New System.Windows.Forms.CheckBox
        Me.Check_Tar9 = New System.Windows.Forms.CheckBox
        Me.Check_Sic9 = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Check_Cli9 = New System.Windows.Forms.CheckBox
        Me.Check_Cli2 = New System.Windows.Forms.CheckBox
        Me.Check_Cli1 = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Check_Cas9 = New System.Windows.Forms.CheckBox
        Me.Check_Cas1 = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Check_Reg9 = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Check_Pos9 = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Check_Usr9 = New System.Windows.Forms.CheckBox
        Me.Btn_Ok = New VelriTec.FxButton(Me.components)
        Me.Btn_Annulla = New VelriTec.FxButton(Me.components)
        Me.L_CampiObbligatori = New System.Windows.Forms.Label
        Me.L_Img = New System.Windows.Forms.Label
        Me.Check_Cli3 = New System.Windows.Forms.CheckBox
        Me.Pan_Info.SuspendLayout()
        Me.Pan_Check.SuspendLayout()
        Me.Pan_Autorizzazioni.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pan_Info
        '
        Me.Pan_Info.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Info.BorderSize = 1
        Me.Pan_Info.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Info.Controls.Add(Me.Label4)
        Me.Pan_Info.Controls.Add(Me.Label3)
        Me.Pan_Info.Controls.Add(Me.Label2)
        Me.Pan_Info.Controls.Add(Me.Label1)
        Me.Pan_Info.Controls.Add(Me.L_Obb_Nome)
        Me.Pan_Info.Controls.Add(Me.Co_OnOff)
        Me.Pan_Info.Controls.Add(Me.L_User_Password)
        Me.Pan_Info.Controls.Add(Me.L_User_UserId)
        Me.Pan_Info.Controls.Add(Me.L_User_OnOff)
        Me.Pan_Info.Controls.Add(Me.L_User_NomeUtente)
        Me.Pan_Info.Controls.Add(Me.L_User_Password2)
        Me.Pan_Info.Controls.Add(Me.T_Pwd1)
        Me.Pan_Info.Controls.Add(Me.T_Uid)
        Me.Pan_Info.Controls.Add(Me.T_Nome)
        Me.Pan_Info.Controls.Add(Me.T_Pwd2)
        Me.Pan_Info.Location = New System.Drawing.Point(10, 10)
        Me.Pan_Info.Name = "Pan_Info"
        Me.Pan_Info.Size = New System.Drawing.Size(375, 165)
        Me.Pan_Info.TabIndex = 0
        Me.Pan_Info.Titolo = " Informazioni Utente"
        Me.Pan_Info.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Info.Titolo_Height = "20"
        Me.Pan_Info.Titolo_Shadow = True
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(350, 130)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(15, 20)
        Me.Label4.TabIndex = 117
        Me.Label4.Text = "*"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(350, 105)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 20)
        Me.Label3.TabIndex = 116
        Me.Label3.Text = "*"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(350, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 20)
        Me.Label2.TabIndex = 115
        Me.Label2.Text = "*"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(350, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 20)
        Me.Label1.TabIndex = 114
        Me.Label1.Text = "*"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Obb_Nome
        '
        Me.L_Obb_Nome.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Obb_Nome.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_Nome.Location = New System.Drawing.Point(350, 30)
        Me.L_Obb_Nome.Name = "L_Obb_Nome"
        Me.L_Obb_Nome.Size = New System.Drawing.Size(15, 20)
        Me.L_Obb_Nome.TabIndex = 113
        Me.L_Obb_Nome.Text = "*"
        Me.L_Obb_Nome.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Co_OnOff
        '
        Me.Co_OnOff.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_OnOff.Location = New System.Drawing.Point(130, 130)
        Me.Co_OnOff.Name = "Co_OnOff"
        Me.Co_OnOff.Size = New System.Drawing.Size(215, 22)
        Me.Co_OnOff.TabIndex = 5
        '
        'L_User_Password
        '
        Me.L_User_Password.Location = New System.Drawing.Point(5, 80)
        Me.L_User_Password.Name = "L_User_Password"
        Me.L_User_Password.Size = New System.Drawing.Size(120, 22)
        Me.L_User_Password.TabIndex = 36
        Me.L_User_Password.Text = "Password:"
        Me.L_User_Password.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_User_UserId
        '
        Me.L_User_UserId.Location = New System.Drawing.Point(5, 55)
        Me.L_User_UserId.Name = "L_User_UserId"
        Me.L_User_UserId.Size = New System.Drawing.Size(120, 22)
        Me.L_User_UserId.TabIndex = 35
        Me.L_User_UserId.Text = "UserId:"
        Me.L_User_UserId.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_User_OnOff
        '
        Me.L_User_OnOff.Location = New System.Drawing.Point(5, 130)
        Me.L_User_OnOff.Name = "L_User_OnOff"
        Me.L_User_OnOff.Size = New System.Drawing.Size(120, 22)
        Me.L_User_OnOff.TabIndex = 34
        Me.L_User_OnOff.Text = "Stato Utente:"
        Me.L_User_OnOff.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_User_NomeUtente
        '
        Me.L_User_NomeUtente.Location = New System.Drawing.Point(5, 30)
        Me.L_User_NomeUtente.Name = "L_User_NomeUtente"
        Me.L_User_NomeUtente.Size = New System.Drawing.Size(120, 22)
        Me.L_User_NomeUtente.TabIndex = 33
        Me.L_User_NomeUtente.Text = "Nome Utente:"
        Me.L_User_NomeUtente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_User_Password2
        '
        Me.L_User_Password2.Location = New System.Drawing.Point(5, 105)
        Me.L_User_Password2.Name = "L_User_Password2"
        Me.L_User_Password2.Size = New System.Drawing.Size(120, 22)
        Me.L_User_Password2.TabIndex = 37
        Me.L_User_Password2.Text = "Ridigita Password:"
        Me.L_User_Password2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Pwd1
        '
        Me.T_Pwd1.Location = New System.Drawing.Point(130, 80)
        Me.T_Pwd1.MaxLength = 50
        Me.T_Pwd1.Name = "T_Pwd1"
        Me.T_Pwd1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.T_Pwd1.Size = New System.Drawing.Size(215, 22)
        Me.T_Pwd1.TabIndex = 3
        Me.T_Pwd1.Text = ""
        '
        'T_Uid
        '
        Me.T_Uid.Location = New System.Drawing.Point(130, 55)
        Me.T_Uid.MaxLength = 50
        Me.T_Uid.Name = "T_Uid"
        Me.T_Uid.Size = New System.Drawing.Size(215, 22)
        Me.T_Uid.TabIndex = 2
        Me.T_Uid.Text = ""
        '
        'T_Nome
        '
        Me.T_Nome.Location = New System.Drawing.Point(130, 30)
        Me.T_Nome.MaxLength = 50
        Me.T_Nome.Name = "T_Nome"
        Me.T_Nome.Size = New System.Drawing.Size(215, 22)
        Me.T_Nome.TabIndex = 1
        Me.T_Nome.Text = ""
        '
        'T_Pwd2
        '
        Me.T_Pwd2.Location = New System.Drawing.Point(130, 105)
        Me.T_Pwd2.MaxLength = 50
        Me.T_Pwd2.Name = "T_Pwd2"
        Me.T_Pwd2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.T_Pwd2.Size = New System.Drawing.Size(215, 22)
        Me.T_Pwd2.TabIndex = 4
        Me.T_Pwd2.Text = ""
        '
        'Pan_Check
        '
        Me.Pan_Check.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Pan_Check.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Check.BorderSize = 1
        Me.Pan_Check.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Check.Controls.Add(Me.Pan_Autorizzazioni)
        Me.Pan_Check.Location = New System.Drawing.Point(10, 180)
        Me.Pan_Check.Name = "Pan_Check"
        Me.Pan_Check.Size = New System.Drawing.Size(375, 250)
        Me.Pan_Check.TabIndex = 10
        Me.Pan_Check.Titolo = "Autorizzazioni"
        Me.Pan_Check.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Check.Titolo_Height = "20"
        Me.Pan_Check.Titolo_Shadow = True
        '
        'Pan_Autorizzazioni
        '
        Me.Pan_Autorizzazioni.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Autorizzazioni.AutoScroll = True
        Me.Pan_Autorizzazioni.Controls.Add(Me.Check_Cli3)
        Me.Pan_Autorizzazioni.Controls.Add(Me.Check_Asp10)
        Me.Pan_Autorizzazioni.Controls.Add(Me.Check_Ser9)
        Me.Pan_Autorizzazioni.Controls.Add(Me.Check_Asp9)
        Me.Pan_Autorizzazioni.Controls.Add(Me.Check_Opz9)
        Me.Pan_Autorizzazioni.Controls.Add(Me.Check_Pre1)
        Me.Pan_Autorizzazioni.Controls.Add(Me.Check_Abb9)
        Me.Pan_Autorizzazioni.Controls.Add(Me.Check_Tar9)
        Me.Pan_Autorizzazioni.Controls.Add(Me.Check_Sic9)
        Me.Pan_Autorizzazioni.Controls.Add(Me.Label10)
        Me.Pan_Autorizzazioni.Controls.Add(Me.Check_Cli9)
        Me.Pan_Autorizzazioni.Controls.Add(Me.Check_Cli2)
        Me.Pan_Autorizzazioni.Controls.Add(Me.Check_Cli1)
        Me.Pan_Autorizzazioni.Controls.Add(Me.Label9)
        Me.Pan_Autorizzazioni.Controls.Add(Me.Check_Cas9)
        Me.Pan_Autorizzazioni.Controls.Add(Me.Check_Cas1)
        Me.Pan_Autorizzazioni.Controls.Add(Me.Label8)
        Me.Pan_Autorizzazioni.Controls.Add(Me.Check_Reg9)
        Me.Pan_Autorizzazioni.Controls.Add(Me.Label7)
        Me.Pan_Autorizzazioni.Controls.Add(Me.Check_Pos9)
        Me.Pan_Autorizzazioni.Controls.Add(Me.Label6)
        Me.Pan_Autorizzazioni.Controls.Add(Me.Check_Usr9)
        Me.Pan_Autorizzazioni.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Autorizzazioni.Location = New System.Drawing.Point(5, 30)
        Me.Pan_Autorizzazioni.Name = "Pan_Autorizzazioni"
        Me.Pan_Autorizzazioni.Size = New System.Drawing.Size(365, 215)
        Me.Pan_Autorizzazioni.TabIndex = 11
        '
        'Check_Asp10
        '
        Me.Check_Asp10.Location = New System.Drawing.Point(20, 335)
        Me.Check_Asp10.Name = "Check_Asp10"
        Me.Check_Asp10.Size = New System.Drawing.Size(320, 15)
        Me.Check_Asp10.TabIndex = 43
        Me.Check_Asp10.Text = "Gestione Wifi"
        '
        'Check_Ser9
        '
        Me.Check_Ser9.Location = New System.Drawing.Point(20, 275)
        Me.Check_Ser9.Name = "Check_Ser9"
        Me.Check_Ser9.Size = New System.Drawing.Size(320, 15)
        Me.Check_Ser9.TabIndex = 39
        Me.Check_Ser9.Text = "Servizi"
        '
        'Check_Asp9
        '
        Me.Check_Asp9.Location = New System.Drawing.Point(20, 320)
        Me.Check_Asp9.Name = "Check_Asp9"
        Me.Check_Asp9.Size = New System.Drawing.Size(320, 15)
        Me.Check_Asp9.TabIndex = 42
        Me.Check_Asp9.Text = "Aspetto Postazioni"
        '
        'Check_Opz9
        '
        Me.Check_Opz9.Location = New System.Drawing.Point(20, 290)
        Me.Check_Opz9.Name = "Check_Opz9"
        Me.Check_Opz9.Size = New System.Drawing.Size(320, 15)
        Me.Check_Opz9.TabIndex = 40
        Me.Check_Opz9.Text = "Opzioni"
        '
        'Check_Pre1
        '
        Me.Check_Pre1.Location = New System.Drawing.Point(20, 305)
        Me.Check_Pre1.Name = "Check_Pre1"
        Me.Check_Pre1.Size = New System.Drawing.Size(320, 15)
        Me.Check_Pre1.TabIndex = 41
        Me.Check_Pre1.Text = "Vendita Prepagate"
        '
        'Check_Abb9
        '
        Me.Check_Abb9.Location = New System.Drawing.Point(20, 260)
        Me.Check_Abb9.Name = "Check_Abb9"
        Me.Check_Abb9.Size = New System.Drawing.Size(320, 15)
        Me.Check_Abb9.TabIndex = 38
        Me.Check_Abb9.Text = "Tariffe Abbonamento"
        '
        'Check_Tar9
        '
        Me.Check_Tar9.Location = New System.Drawing.Point(20, 245)
        Me.Check_Tar9.Name = "Check_Tar9"
        Me.Check_Tar9.Size = New System.Drawing.Size(320, 15)
        Me.Check_Tar9.TabIndex = 37
        Me.Check_Tar9.Text = "Tariffe"
        '
        'Check_Sic9
        '
        Me.Check_Sic9.Location = New System.Drawing.Point(20, 230)
        Me.Check_Sic9.Name = "Check_Sic9"
        Me.Check_Sic9.Size = New System.Drawing.Size(320, 15)
        Me.Check_Sic9.TabIndex = 36
        Me.Check_Sic9.Text = "Impostazioni di Sicurezza"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(0, 200)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(340, 15)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "Altro"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Check_Cli9
        '
        Me.Check_Cli9.Location = New System.Drawing.Point(20, 180)
        Me.Check_Cli9.Name = "Check_Cli9"
        Me.Check_Cli9.Size = New System.Drawing.Size(320, 15)
        Me.Check_Cli9.TabIndex = 32
        Me.Check_Cli9.Text = "Controllo Completo"
        '
        'Check_Cli2
        '
        Me.Check_Cli2.Location = New System.Drawing.Point(20, 150)
        Me.Check_Cli2.Name = "Check_Cli2"
        Me.Check_Cli2.Size = New System.Drawing.Size(320, 15)
        Me.Check_Cli2.TabIndex = 31
        Me.Check_Cli2.Text = "Versamento e Prelievo"
        '
        'Check_Cli1
        '
        Me.Check_Cli1.Location = New System.Drawing.Point(20, 135)
        Me.Check_Cli1.Name = "Check_Cli1"
        Me.Check_Cli1.Size = New System.Drawing.Size(320, 15)
        Me.Check_Cli1.TabIndex = 30
        Me.Check_Cli1.Text = "Visualizzazione e Stampa"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(0, 120)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(340, 15)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Clienti"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Check_Cas9
        '
        Me.Check_Cas9.Location = New System.Drawing.Point(20, 100)
        Me.Check_Cas9.Name = "Check_Cas9"
        Me.Check_Cas9.Size = New System.Drawing.Size(320, 15)
        Me.Check_Cas9.TabIndex = 25
        Me.Check_Cas9.Text = "Controllo Completo"
        '
        'Check_Cas1
        '
        Me.Check_Cas1.Location = New System.Drawing.Point(20, 85)
        Me.Check_Cas1.Name = "Check_Cas1"
        Me.Check_Cas1.Size = New System.Drawing.Size(320, 15)
        Me.Check_Cas1.TabIndex = 24
        Me.Check_Cas1.Text = "Visualizzazione e Stampa"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(0, 70)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(340, 15)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Cassa"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Check_Reg9
        '
        Me.Check_Reg9.Location = New System.Drawing.Point(20, 50)
        Me.Check_Reg9.Name = "Check_Reg9"
        Me.Check_Reg9.Size = New System.Drawing.Size(320, 15)
        Me.Check_Reg9.TabIndex = 23
        Me.Check_Reg9.Text = "Controllo Completo"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(0, 35)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(340, 15)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Registro Identità"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Check_Pos9
        '
        Me.Check_Pos9.Location = New System.Drawing.Point(20, 15)
        Me.Check_Pos9.Name = "Check_Pos9"
        Me.Check_Pos9.Size = New System.Drawing.Size(320, 15)
        Me.Check_Pos9.TabIndex = 21
        Me.Check_Pos9.Text = "Controllo Completo"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(340, 15)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Postazioni"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Check_Usr9
        '
        Me.Check_Usr9.Location = New System.Drawing.Point(20, 215)
        Me.Check_Usr9.Name = "Check_Usr9"
        Me.Check_Usr9.Size = New System.Drawing.Size(320, 15)
        Me.Check_Usr9.TabIndex = 35
        Me.Check_Usr9.Text = "Utenti Server"
        '
        'Btn_Ok
        '
        Me.Btn_Ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Btn_Ok.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Ok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Ok.Image = CType(resources.GetObject("Btn_Ok.Image"), System.Drawing.Image)
        Me.Btn_Ok.Image_Disable = Nothing
        Me.Btn_Ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ok.Location = New System.Drawing.Point(175, 435)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(100, 20)
        Me.Btn_Ok.TabIndex = 100
        Me.Btn_Ok.Text = "OK"
        '
        'Btn_Annulla
        '
        Me.Btn_Annulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Btn_Annulla.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Annulla.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Annulla.Image = CType(resources.GetObject("Btn_Annulla.Image"), System.Drawing.Image)
        Me.Btn_Annulla.Image_BackColor = System.Drawing.Color.Maroon
        Me.Btn_Annulla.Image_Disable = Nothing
        Me.Btn_Annulla.Image_OverColor = System.Drawing.Color.Red
        Me.Btn_Annulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Annulla.Location = New System.Drawing.Point(285, 435)
        Me.Btn_Annulla.Name = "Btn_Annulla"
        Me.Btn_Annulla.Size = New System.Drawing.Size(100, 20)
        Me.Btn_Annulla.TabIndex = 101
        Me.Btn_Annulla.Text = "Annulla"
        '
        'L_CampiObbligatori
        '
        Me.L_CampiObbligatori.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.L_CampiObbligatori.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_CampiObbligatori.ForeColor = System.Drawing.Color.Red
        Me.L_CampiObbligatori.Location = New System.Drawing.Point(10, 435)
        Me.L_CampiObbligatori.Name = "L_CampiObbligatori"
        Me.L_CampiObbligatori.Size = New System.Drawing.Size(170, 20)
        Me.L_CampiObbligatori.TabIndex = 103
        Me.L_CampiObbligatori.Text = "* = campi obbligatori"
        Me.L_CampiObbligatori.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Img
        '
        Me.L_Img.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.L_Img.BackColor = System.Drawing.Color.White
        Me.L_Img.Location = New System.Drawing.Point(0, 450)
        Me.L_Img.Name = "L_Img"
        Me.L_Img.Size = New System.Drawing.Size(85, 15)
        Me.L_Img.TabIndex = 293
        Me.L_Img.Visible = False
        '
        'Check_Cli3
        '
        Me.Check_Cli3.Location = New System.Drawing.Point(20, 165)
        Me.Check_Cli3.Name = "Check_Cli3"
        Me.Check_Cli3.Size = New System.Drawing.Size(320, 15)
        Me.Check_Cli3.TabIndex = 44
        Me.Check_Cli3.Text = "Elimina Cliente"
        '
        'Fr_Rec_User
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(394, 463)
        Me.Controls.Add(Me.L_Img)
        Me.Controls.Add(Me.Btn_Annulla)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.Pan_Check)
        Me.Controls.Add(Me.Pan_Info)
        Me.Controls.Add(Me.L_CampiObbligatori)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Rec_User"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Nuovo Utente Server"
        Me.Pan_Info.ResumeLayout(False)
        Me.Pan_Check.ResumeLayout(False)
        Me.Pan_Autorizzazioni.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
