<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Rec_Sicurezza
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Pan_Tariffa As FxPanel
    Friend WithEvents L_Obb_Nome As System.Windows.Forms.Label
    Friend WithEvents L_NomeTariffa As System.Windows.Forms.Label
    Friend WithEvents Pan_HappyHour As FxPanel
    Friend WithEvents Check_Os As System.Windows.Forms.CheckedListBox
    Friend WithEvents Panel1 As FxPanel
    Friend WithEvents Check_Drive As System.Windows.Forms.CheckedListBox
    Friend WithEvents Panel2 As FxPanel
    Friend WithEvents Btn_Annulla As FxButton
    Friend WithEvents Btn_Ok As FxButton
    Friend WithEvents L_CampiObbligatori As System.Windows.Forms.Label
    Friend WithEvents T_NomeSicurezza As System.Windows.Forms.TextBox
    Friend WithEvents T_Programmi As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Co_Processi As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Metodo necessario per il supporto della finestra di progettazione. Non modificare
    ''' il contenuto del metodo con l'editor del codice.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Rec_Sicurezza))
        Me.Pan_Tariffa = New VelriTec.FxPanel()
        Me.L_Obb_Nome = New System.Windows.Forms.Label()
        Me.L_NomeTariffa = New System.Windows.Forms.Label()
        Me.T_NomeSicurezza = New System.Windows.Forms.TextBox()
        Me.Pan_HappyHour = New VelriTec.FxPanel()
        Me.Check_Os = New System.Windows.Forms.CheckedListBox()
        Me.Panel1 = New VelriTec.FxPanel()
        Me.Check_Drive = New System.Windows.Forms.CheckedListBox()
        Me.Panel2 = New VelriTec.FxPanel()
        Me.Co_Processi = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.T_Programmi = New System.Windows.Forms.TextBox()
        Me.Btn_Annulla = New VelriTec.FxButton(Me.components)
        Me.Btn_Ok = New VelriTec.FxButton(Me.components)
        Me.L_CampiObbligatori = New System.Windows.Forms.Label()
        Me.Pan_Tariffa.SuspendLayout()
        Me.Pan_HappyHour.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pan_Tariffa
        '
        Me.Pan_Tariffa.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Tariffa.BorderSize = 1
        Me.Pan_Tariffa.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
        Me.Pan_Tariffa.Controls.Add(Me.L_Obb_Nome)
        Me.Pan_Tariffa.Controls.Add(Me.L_NomeTariffa)
        Me.Pan_Tariffa.Controls.Add(Me.T_NomeSicurezza)
        Me.Pan_Tariffa.Location = New System.Drawing.Point(10, 10)
        Me.Pan_Tariffa.Name = "Pan_Tariffa"
        Me.Pan_Tariffa.Size = New System.Drawing.Size(350, 55)
        Me.Pan_Tariffa.TabIndex = 10
        Me.Pan_Tariffa.Titolo = "Principale"
        Me.Pan_Tariffa.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Tariffa.Titolo_Height = "20"
        Me.Pan_Tariffa.Titolo_Shadow = True
        '
        'L_Obb_Nome
        '
        Me.L_Obb_Nome.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Obb_Nome.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_Nome.Location = New System.Drawing.Point(330, 25)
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
        Me.L_NomeTariffa.Text = "Nome Sicurezza:"
        Me.L_NomeTariffa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_NomeSicurezza
        '
        Me.T_NomeSicurezza.BackColor = System.Drawing.Color.White
        Me.T_NomeSicurezza.Location = New System.Drawing.Point(125, 25)
        Me.T_NomeSicurezza.MaxLength = 50
        Me.T_NomeSicurezza.Name = "T_NomeSicurezza"
        Me.T_NomeSicurezza.Size = New System.Drawing.Size(200, 22)
        Me.T_NomeSicurezza.TabIndex = 11
        Me.T_NomeSicurezza.Text = ""
        '
        'Pan_HappyHour
        '
        Me.Pan_HappyHour.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_HappyHour.BorderSize = 1
        Me.Pan_HappyHour.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
        Me.Pan_HappyHour.Controls.Add(Me.Check_Os)
        Me.Pan_HappyHour.Location = New System.Drawing.Point(10, 70)
        Me.Pan_HappyHour.Name = "Pan_HappyHour"
        Me.Pan_HappyHour.Size = New System.Drawing.Size(350, 250)
        Me.Pan_HappyHour.TabIndex = 20
        Me.Pan_HappyHour.Titolo = "Sistema Operativo"
        Me.Pan_HappyHour.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_HappyHour.Titolo_Height = "20"
        Me.Pan_HappyHour.Titolo_Shadow = True
        '
        'Check_Os
        '
        Me.Check_Os.BackColor = System.Drawing.SystemColors.Control
        Me.Check_Os.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Check_Os.CheckOnClick = True
        Me.Check_Os.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_Os.Location = New System.Drawing.Point(5, 25)
        Me.Check_Os.Name = "Check_Os"
        Me.Check_Os.Size = New System.Drawing.Size(340, 224)
        Me.Check_Os.TabIndex = 21
        '
        'Panel1
        '
        Me.Panel1.BorderColor = System.Drawing.Color.DimGray
        Me.Panel1.BorderSize = 1
        Me.Panel1.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.Check_Drive)
        Me.Panel1.Location = New System.Drawing.Point(370, 10)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(125, 310)
        Me.Panel1.TabIndex = 30
        Me.Panel1.Titolo = "Unità Utilizzabili"
        Me.Panel1.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Titolo_Height = "40"
        Me.Panel1.Titolo_Shadow = True
        '
        'Check_Drive
        '
        Me.Check_Drive.BackColor = System.Drawing.SystemColors.Control
        Me.Check_Drive.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Check_Drive.CheckOnClick = True
        Me.Check_Drive.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_Drive.Location = New System.Drawing.Point(5, 45)
        Me.Check_Drive.Name = "Check_Drive"
        Me.Check_Drive.Size = New System.Drawing.Size(115, 256)
        Me.Check_Drive.TabIndex = 31
        '
        'Panel2
        '
        Me.Panel2.BorderColor = System.Drawing.Color.DimGray
        Me.Panel2.BorderSize = 1
        Me.Panel2.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.Co_Processi)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.T_Programmi)
        Me.Panel2.Location = New System.Drawing.Point(505, 10)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(245, 310)
        Me.Panel2.TabIndex = 40
        Me.Panel2.Titolo = "Programmi Vietati"
        Me.Panel2.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Titolo_Height = "20"
        Me.Panel2.Titolo_Shadow = True
        '
        'Co_Processi
        '
        Me.Co_Processi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_Processi.Location = New System.Drawing.Point(10, 75)
        Me.Co_Processi.Name = "Co_Processi"
        Me.Co_Processi.Size = New System.Drawing.Size(230, 22)
        Me.Co_Processi.TabIndex = 315
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(10, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(225, 50)
        Me.Label2.TabIndex = 313
        Me.Label2.Text = "Inserire (1 per riga) l'elenco dei programmi che non potranno essere avviati sull" & _
        "a postazione, inserite il nome del processo e non dell'eseguibile."
        '
        'T_Programmi
        '
        Me.T_Programmi.Location = New System.Drawing.Point(10, 100)
        Me.T_Programmi.Multiline = True
        Me.T_Programmi.Name = "T_Programmi"
        Me.T_Programmi.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.T_Programmi.Size = New System.Drawing.Size(225, 200)
        Me.T_Programmi.TabIndex = 73
        Me.T_Programmi.Text = ""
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
        Me.Btn_Annulla.Location = New System.Drawing.Point(660, 325)
        Me.Btn_Annulla.Name = "Btn_Annulla"
        Me.Btn_Annulla.Size = New System.Drawing.Size(90, 20)
        Me.Btn_Annulla.TabIndex = 101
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
        Me.Btn_Ok.Location = New System.Drawing.Point(565, 325)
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
        Me.L_CampiObbligatori.Location = New System.Drawing.Point(10, 325)
        Me.L_CampiObbligatori.Name = "L_CampiObbligatori"
        Me.L_CampiObbligatori.Size = New System.Drawing.Size(545, 20)
        Me.L_CampiObbligatori.TabIndex = 205
        Me.L_CampiObbligatori.Text = "* = campi obbligatori"
        Me.L_CampiObbligatori.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Fr_Rec_Sicurezza
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(759, 353)
        Me.Controls.Add(Me.Btn_Annulla)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.L_CampiObbligatori)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Pan_HappyHour)
        Me.Controls.Add(Me.Pan_Tariffa)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Rec_Sicurezza"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Impostazioni di Sicurezza"
        Me.Pan_Tariffa.ResumeLayout(False)
        Me.Pan_HappyHour.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
