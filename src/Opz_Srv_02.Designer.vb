<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Opz_Srv_02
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

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents L_BakLocale_TitoloOra As System.Windows.Forms.Label
    Friend WithEvents L_BakLocale_TitoloPath As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Pan As VelriTec.FxPanel
    Friend WithEvents Check_Locale As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Remote As System.Windows.Forms.CheckBox
    Friend WithEvents Pan_Locale As System.Windows.Forms.Panel
    Friend WithEvents T_Locale_M As System.Windows.Forms.TextBox
    Friend WithEvents T_Locale_H As System.Windows.Forms.TextBox
    Friend WithEvents T_Locale_Path As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Locale_Sfoglia As VelriTec.FxButton
    Friend WithEvents Pan_Remote As System.Windows.Forms.Panel
    Friend WithEvents T_Remoto_Pwd As System.Windows.Forms.TextBox
    Friend WithEvents T_Remoto_UId As System.Windows.Forms.TextBox
    Friend WithEvents T_Remoto_M As System.Windows.Forms.TextBox
    Friend WithEvents T_Remoto_H As System.Windows.Forms.TextBox
    Friend WithEvents T_Remoto_Host As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Remoto_Test As VelriTec.FxButton
    Friend WithEvents Pan_Mail As System.Windows.Forms.Panel
    Friend WithEvents T_Mail_M As System.Windows.Forms.TextBox
    Friend WithEvents T_Mail_H As System.Windows.Forms.TextBox
    Friend WithEvents T_Mail_Mail As System.Windows.Forms.TextBox
    Friend WithEvents Check_Mail As System.Windows.Forms.CheckBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents T_Mail_Smtp As System.Windows.Forms.TextBox
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Opz_Srv_02))
        Me.Pan = New VelriTec.FxPanel
        Me.Label11 = New System.Windows.Forms.Label
        Me.Check_Locale = New System.Windows.Forms.CheckBox
        Me.Pan_Locale = New System.Windows.Forms.Panel
        Me.T_Locale_M = New System.Windows.Forms.TextBox
        Me.T_Locale_H = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.L_BakLocale_TitoloOra = New System.Windows.Forms.Label
        Me.L_BakLocale_TitoloPath = New System.Windows.Forms.Label
        Me.T_Locale_Path = New System.Windows.Forms.TextBox
        Me.Btn_Locale_Sfoglia = New VelriTec.FxButton(Me.components)
        Me.Pan_Mail = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.T_Mail_Smtp = New System.Windows.Forms.TextBox
        Me.T_Mail_M = New System.Windows.Forms.TextBox
        Me.T_Mail_H = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.T_Mail_Mail = New System.Windows.Forms.TextBox
        Me.Check_Mail = New System.Windows.Forms.CheckBox
        Me.Check_Remote = New System.Windows.Forms.CheckBox
        Me.Pan_Remote = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.T_Remoto_Pwd = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.T_Remoto_UId = New System.Windows.Forms.TextBox
        Me.T_Remoto_M = New System.Windows.Forms.TextBox
        Me.T_Remoto_H = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.T_Remoto_Host = New System.Windows.Forms.TextBox
        Me.Btn_Remoto_Test = New VelriTec.FxButton(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.Pan.SuspendLayout()
        Me.Pan_Locale.SuspendLayout()
        Me.Pan_Mail.SuspendLayout()
        Me.Pan_Remote.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pan
        '
        Me.Pan.BorderColor = System.Drawing.Color.DimGray
        Me.Pan.BorderSize = 1
        Me.Pan.BorderVisible = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.Pan.Controls.Add(Me.Label11)
        Me.Pan.Controls.Add(Me.Check_Locale)
        Me.Pan.Controls.Add(Me.Pan_Locale)
        Me.Pan.Controls.Add(Me.Pan_Mail)
        Me.Pan.Controls.Add(Me.Check_Mail)
        Me.Pan.Location = New System.Drawing.Point(10, 10)
        Me.Pan.Name = "Pan"
        Me.Pan.Size = New System.Drawing.Size(430, 305)
        Me.Pan.TabIndex = 211
        Me.Pan.Titolo = "Server - Backup Database"
        Me.Pan.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan.Titolo_Height = "20"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(5, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(420, 75)
        Me.Label11.TabIndex = 123
        Me.Label11.Text = "Velritec memorizza tutte le informazioni all'interno di 2 database, db_velritec.m" & _
            "db e db_velritec_arc.mdb. Si consiglia di salvare questi due database per non in" & _
            "correre in eventuali perdite di dati. Il programma fornisce 2 tipologie di salva" & _
            "taggio,utilizzate quello più consono alle vostre esigenze o entrambi peruna sicu" & _
            "rezza maggiore."
        '
        'Check_Locale
        '
        Me.Check_Locale.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_Locale.Location = New System.Drawing.Point(5, 110)
        Me.Check_Locale.Name = "Check_Locale"
        Me.Check_Locale.Size = New System.Drawing.Size(415, 20)
        Me.Check_Locale.TabIndex = 100
        Me.Check_Locale.Text = "BackUp Locale "
        '
        'Pan_Locale
        '
        Me.Pan_Locale.Controls.Add(Me.T_Locale_M)
        Me.Pan_Locale.Controls.Add(Me.T_Locale_H)
        Me.Pan_Locale.Controls.Add(Me.Label2)
        Me.Pan_Locale.Controls.Add(Me.L_BakLocale_TitoloOra)
        Me.Pan_Locale.Controls.Add(Me.L_BakLocale_TitoloPath)
        Me.Pan_Locale.Controls.Add(Me.T_Locale_Path)
        Me.Pan_Locale.Controls.Add(Me.Btn_Locale_Sfoglia)
        Me.Pan_Locale.Enabled = False
        Me.Pan_Locale.Location = New System.Drawing.Point(15, 135)
        Me.Pan_Locale.Name = "Pan_Locale"
        Me.Pan_Locale.Size = New System.Drawing.Size(400, 55)
        Me.Pan_Locale.TabIndex = 101
        '
        'T_Locale_M
        '
        Me.T_Locale_M.Location = New System.Drawing.Point(185, 30)
        Me.T_Locale_M.MaxLength = 2
        Me.T_Locale_M.Name = "T_Locale_M"
        Me.T_Locale_M.Size = New System.Drawing.Size(30, 22)
        Me.T_Locale_M.TabIndex = 105
        Me.T_Locale_M.Text = ""
        Me.T_Locale_M.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'T_Locale_H
        '
        Me.T_Locale_H.Location = New System.Drawing.Point(135, 30)
        Me.T_Locale_H.MaxLength = 2
        Me.T_Locale_H.Name = "T_Locale_H"
        Me.T_Locale_H.Size = New System.Drawing.Size(30, 22)
        Me.T_Locale_H.TabIndex = 104
        Me.T_Locale_H.Text = ""
        Me.T_Locale_H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(170, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(10, 22)
        Me.Label2.TabIndex = 113
        Me.Label2.Text = ":"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L_BakLocale_TitoloOra
        '
        Me.L_BakLocale_TitoloOra.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_BakLocale_TitoloOra.Location = New System.Drawing.Point(5, 30)
        Me.L_BakLocale_TitoloOra.Name = "L_BakLocale_TitoloOra"
        Me.L_BakLocale_TitoloOra.Size = New System.Drawing.Size(125, 22)
        Me.L_BakLocale_TitoloOra.TabIndex = 110
        Me.L_BakLocale_TitoloOra.Text = "Orario BackUp:"
        Me.L_BakLocale_TitoloOra.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_BakLocale_TitoloPath
        '
        Me.L_BakLocale_TitoloPath.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_BakLocale_TitoloPath.Location = New System.Drawing.Point(5, 5)
        Me.L_BakLocale_TitoloPath.Name = "L_BakLocale_TitoloPath"
        Me.L_BakLocale_TitoloPath.Size = New System.Drawing.Size(125, 22)
        Me.L_BakLocale_TitoloPath.TabIndex = 109
        Me.L_BakLocale_TitoloPath.Text = "Percorso Locale:"
        Me.L_BakLocale_TitoloPath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_Locale_Path
        '
        Me.T_Locale_Path.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Locale_Path.Location = New System.Drawing.Point(135, 5)
        Me.T_Locale_Path.Name = "T_Locale_Path"
        Me.T_Locale_Path.Size = New System.Drawing.Size(155, 22)
        Me.T_Locale_Path.TabIndex = 102
        Me.T_Locale_Path.Text = ""
        '
        'Btn_Locale_Sfoglia
        '
        Me.Btn_Locale_Sfoglia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Locale_Sfoglia.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Locale_Sfoglia.Image = CType(resources.GetObject("Btn_Locale_Sfoglia.Image"), System.Drawing.Image)
        Me.Btn_Locale_Sfoglia.Image_Disable = CType(resources.GetObject("Btn_Locale_Sfoglia.Image_Disable"), System.Drawing.Image)
        Me.Btn_Locale_Sfoglia.Image_OverColor = System.Drawing.Color.LightGray
        Me.Btn_Locale_Sfoglia.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Locale_Sfoglia.Location = New System.Drawing.Point(300, 5)
        Me.Btn_Locale_Sfoglia.Name = "Btn_Locale_Sfoglia"
        Me.Btn_Locale_Sfoglia.Size = New System.Drawing.Size(95, 22)
        Me.Btn_Locale_Sfoglia.TabIndex = 103
        Me.Btn_Locale_Sfoglia.Text = "Sfoglia"
        '
        'Pan_Mail
        '
        Me.Pan_Mail.Controls.Add(Me.Label10)
        Me.Pan_Mail.Controls.Add(Me.T_Mail_Smtp)
        Me.Pan_Mail.Controls.Add(Me.T_Mail_M)
        Me.Pan_Mail.Controls.Add(Me.T_Mail_H)
        Me.Pan_Mail.Controls.Add(Me.Label7)
        Me.Pan_Mail.Controls.Add(Me.Label8)
        Me.Pan_Mail.Controls.Add(Me.Label9)
        Me.Pan_Mail.Controls.Add(Me.T_Mail_Mail)
        Me.Pan_Mail.Enabled = False
        Me.Pan_Mail.Location = New System.Drawing.Point(15, 220)
        Me.Pan_Mail.Name = "Pan_Mail"
        Me.Pan_Mail.Size = New System.Drawing.Size(400, 80)
        Me.Pan_Mail.TabIndex = 121
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(5, 30)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(125, 22)
        Me.Label10.TabIndex = 125
        Me.Label10.Text = "Server Smtp (invio)"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_Mail_Smtp
        '
        Me.T_Mail_Smtp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Mail_Smtp.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Mail_Smtp.Location = New System.Drawing.Point(135, 30)
        Me.T_Mail_Smtp.Name = "T_Mail_Smtp"
        Me.T_Mail_Smtp.Size = New System.Drawing.Size(255, 22)
        Me.T_Mail_Smtp.TabIndex = 123
        Me.T_Mail_Smtp.Text = ""
        '
        'T_Mail_M
        '
        Me.T_Mail_M.Location = New System.Drawing.Point(185, 55)
        Me.T_Mail_M.MaxLength = 2
        Me.T_Mail_M.Name = "T_Mail_M"
        Me.T_Mail_M.Size = New System.Drawing.Size(30, 22)
        Me.T_Mail_M.TabIndex = 125
        Me.T_Mail_M.Text = ""
        Me.T_Mail_M.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'T_Mail_H
        '
        Me.T_Mail_H.Location = New System.Drawing.Point(135, 55)
        Me.T_Mail_H.MaxLength = 2
        Me.T_Mail_H.Name = "T_Mail_H"
        Me.T_Mail_H.Size = New System.Drawing.Size(30, 22)
        Me.T_Mail_H.TabIndex = 124
        Me.T_Mail_H.Text = ""
        Me.T_Mail_H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(170, 55)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(10, 22)
        Me.Label7.TabIndex = 113
        Me.Label7.Text = ":"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(5, 55)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(125, 22)
        Me.Label8.TabIndex = 110
        Me.Label8.Text = "Orario BackUp:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(5, 5)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(125, 22)
        Me.Label9.TabIndex = 109
        Me.Label9.Text = "Indirizzo E-Mail:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_Mail_Mail
        '
        Me.T_Mail_Mail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Mail_Mail.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Mail_Mail.Location = New System.Drawing.Point(135, 5)
        Me.T_Mail_Mail.Name = "T_Mail_Mail"
        Me.T_Mail_Mail.Size = New System.Drawing.Size(255, 22)
        Me.T_Mail_Mail.TabIndex = 122
        Me.T_Mail_Mail.Text = ""
        '
        'Check_Mail
        '
        Me.Check_Mail.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_Mail.Location = New System.Drawing.Point(5, 195)
        Me.Check_Mail.Name = "Check_Mail"
        Me.Check_Mail.Size = New System.Drawing.Size(420, 20)
        Me.Check_Mail.TabIndex = 120
        Me.Check_Mail.Text = "BackUp su Casella di Posta Elettronica"
        '
        'Check_Remote
        '
        Me.Check_Remote.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_Remote.Location = New System.Drawing.Point(510, 25)
        Me.Check_Remote.Name = "Check_Remote"
        Me.Check_Remote.Size = New System.Drawing.Size(415, 20)
        Me.Check_Remote.TabIndex = 110
        Me.Check_Remote.Text = "BackUp Remoto su Server Ftp"
        Me.Check_Remote.Visible = False
        '
        'Pan_Remote
        '
        Me.Pan_Remote.Controls.Add(Me.Label6)
        Me.Pan_Remote.Controls.Add(Me.T_Remoto_Pwd)
        Me.Pan_Remote.Controls.Add(Me.Label1)
        Me.Pan_Remote.Controls.Add(Me.T_Remoto_UId)
        Me.Pan_Remote.Controls.Add(Me.T_Remoto_M)
        Me.Pan_Remote.Controls.Add(Me.T_Remoto_H)
        Me.Pan_Remote.Controls.Add(Me.Label3)
        Me.Pan_Remote.Controls.Add(Me.Label4)
        Me.Pan_Remote.Controls.Add(Me.Label5)
        Me.Pan_Remote.Controls.Add(Me.T_Remoto_Host)
        Me.Pan_Remote.Controls.Add(Me.Btn_Remoto_Test)
        Me.Pan_Remote.Enabled = False
        Me.Pan_Remote.Location = New System.Drawing.Point(520, 45)
        Me.Pan_Remote.Name = "Pan_Remote"
        Me.Pan_Remote.Size = New System.Drawing.Size(400, 85)
        Me.Pan_Remote.TabIndex = 111
        Me.Pan_Remote.Visible = False
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(5, 55)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(125, 22)
        Me.Label6.TabIndex = 117
        Me.Label6.Text = "Password:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_Remoto_Pwd
        '
        Me.T_Remoto_Pwd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Remoto_Pwd.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Remoto_Pwd.Location = New System.Drawing.Point(135, 55)
        Me.T_Remoto_Pwd.Name = "T_Remoto_Pwd"
        Me.T_Remoto_Pwd.Size = New System.Drawing.Size(145, 22)
        Me.T_Remoto_Pwd.TabIndex = 114
        Me.T_Remoto_Pwd.Text = ""
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 22)
        Me.Label1.TabIndex = 115
        Me.Label1.Text = "UserId:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_Remoto_UId
        '
        Me.T_Remoto_UId.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Remoto_UId.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Remoto_UId.Location = New System.Drawing.Point(135, 30)
        Me.T_Remoto_UId.Name = "T_Remoto_UId"
        Me.T_Remoto_UId.Size = New System.Drawing.Size(145, 22)
        Me.T_Remoto_UId.TabIndex = 113
        Me.T_Remoto_UId.Text = ""
        '
        'T_Remoto_M
        '
        Me.T_Remoto_M.Location = New System.Drawing.Point(340, 30)
        Me.T_Remoto_M.MaxLength = 2
        Me.T_Remoto_M.Name = "T_Remoto_M"
        Me.T_Remoto_M.Size = New System.Drawing.Size(30, 22)
        Me.T_Remoto_M.TabIndex = 116
        Me.T_Remoto_M.Text = ""
        Me.T_Remoto_M.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'T_Remoto_H
        '
        Me.T_Remoto_H.Location = New System.Drawing.Point(290, 30)
        Me.T_Remoto_H.MaxLength = 2
        Me.T_Remoto_H.Name = "T_Remoto_H"
        Me.T_Remoto_H.Size = New System.Drawing.Size(30, 22)
        Me.T_Remoto_H.TabIndex = 115
        Me.T_Remoto_H.Text = ""
        Me.T_Remoto_H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(325, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(10, 22)
        Me.Label3.TabIndex = 113
        Me.Label3.Text = ":"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(290, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(105, 22)
        Me.Label4.TabIndex = 110
        Me.Label4.Text = "Orario BackUp:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(5, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(125, 22)
        Me.Label5.TabIndex = 109
        Me.Label5.Text = "Host:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_Remoto_Host
        '
        Me.T_Remoto_Host.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Remoto_Host.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Remoto_Host.Location = New System.Drawing.Point(135, 5)
        Me.T_Remoto_Host.Name = "T_Remoto_Host"
        Me.T_Remoto_Host.Size = New System.Drawing.Size(145, 22)
        Me.T_Remoto_Host.TabIndex = 112
        Me.T_Remoto_Host.Text = ""
        '
        'Btn_Remoto_Test
        '
        Me.Btn_Remoto_Test.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Remoto_Test.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Remoto_Test.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Remoto_Test.Image = CType(resources.GetObject("Btn_Remoto_Test.Image"), System.Drawing.Image)
        Me.Btn_Remoto_Test.Image_Disable = CType(resources.GetObject("Btn_Remoto_Test.Image_Disable"), System.Drawing.Image)
        Me.Btn_Remoto_Test.Image_OverColor = System.Drawing.Color.LightGray
        Me.Btn_Remoto_Test.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Remoto_Test.Location = New System.Drawing.Point(290, 55)
        Me.Btn_Remoto_Test.Name = "Btn_Remoto_Test"
        Me.Btn_Remoto_Test.Size = New System.Drawing.Size(100, 22)
        Me.Btn_Remoto_Test.TabIndex = 117
        Me.Btn_Remoto_Test.Text = "Test"
        '
        'Opz_Srv_02
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(767, 326)
        Me.Controls.Add(Me.Pan)
        Me.Controls.Add(Me.Check_Remote)
        Me.Controls.Add(Me.Pan_Remote)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Opz_Srv_02"
        Me.Text = "Opz_Srv_02"
        Me.Pan.ResumeLayout(False)
        Me.Pan_Locale.ResumeLayout(False)
        Me.Pan_Mail.ResumeLayout(False)
        Me.Pan_Remote.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
