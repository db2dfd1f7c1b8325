<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Opz_Srv_04
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Pan As VelriTec.FxPanel
    Friend WithEvents L_BakLocale_TitoloPath As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents T_Pws_Sblocco_1 As System.Windows.Forms.TextBox
    Friend WithEvents T_Pws_Sblocco_2 As System.Windows.Forms.TextBox
    Friend WithEvents T_Pws_Dati_2 As System.Windows.Forms.TextBox
    Friend WithEvents T_Pws_Dati_1 As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Btn_Ok As VelriTec.FxButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Opz_Srv_04))
        Me.Pan = New VelriTec.FxPanel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.T_Pws_Dati_2 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.T_Pws_Dati_1 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.T_Pws_Sblocco_2 = New System.Windows.Forms.TextBox
        Me.L_BakLocale_TitoloPath = New System.Windows.Forms.Label
        Me.T_Pws_Sblocco_1 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Btn_Ok = New VelriTec.FxButton(Me.components)
        Me.Label10 = New System.Windows.Forms.Label
        Me.Pan.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pan
        '
        Me.Pan.BorderColor = System.Drawing.Color.DimGray
        Me.Pan.BorderSize = 1
        Me.Pan.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
        Me.Pan.Controls.Add(Me.Label10)
        Me.Pan.Controls.Add(Me.Btn_Ok)
        Me.Pan.Controls.Add(Me.Label2)
        Me.Pan.Controls.Add(Me.Label8)
        Me.Pan.Controls.Add(Me.T_Pws_Dati_2)
        Me.Pan.Controls.Add(Me.Label9)
        Me.Pan.Controls.Add(Me.T_Pws_Dati_1)
        Me.Pan.Controls.Add(Me.Label5)
        Me.Pan.Controls.Add(Me.Label4)
        Me.Pan.Controls.Add(Me.Label3)
        Me.Pan.Controls.Add(Me.Label7)
        Me.Pan.Controls.Add(Me.Label1)
        Me.Pan.Controls.Add(Me.T_Pws_Sblocco_2)
        Me.Pan.Controls.Add(Me.L_BakLocale_TitoloPath)
        Me.Pan.Controls.Add(Me.T_Pws_Sblocco_1)
        Me.Pan.Controls.Add(Me.Label6)
        Me.Pan.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan.Location = New System.Drawing.Point(10, 10)
        Me.Pan.Name = "Pan"
        Me.Pan.Size = New System.Drawing.Size(435, 305)
        Me.Pan.TabIndex = 200
        Me.Pan.Titolo = "Server - Gestione Postazioni"
        Me.Pan.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan.Titolo_Height = "20"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(300, 220)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 22)
        Me.Label2.TabIndex = 124
        Me.Label2.Text = "da 5 a 16 caratteri"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(10, 245)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(140, 22)
        Me.Label8.TabIndex = 123
        Me.Label8.Text = "Riscrivi Password:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Pws_Dati_2
        '
        Me.T_Pws_Dati_2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Pws_Dati_2.Location = New System.Drawing.Point(155, 245)
        Me.T_Pws_Dati_2.MaxLength = 16
        Me.T_Pws_Dati_2.Name = "T_Pws_Dati_2"
        Me.T_Pws_Dati_2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.T_Pws_Dati_2.Size = New System.Drawing.Size(140, 22)
        Me.T_Pws_Dati_2.TabIndex = 204
        Me.T_Pws_Dati_2.Text = ""
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(10, 220)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(140, 22)
        Me.Label9.TabIndex = 121
        Me.Label9.Text = "Nuova Password:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Pws_Dati_1
        '
        Me.T_Pws_Dati_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Pws_Dati_1.Location = New System.Drawing.Point(155, 220)
        Me.T_Pws_Dati_1.MaxLength = 16
        Me.T_Pws_Dati_1.Name = "T_Pws_Dati_1"
        Me.T_Pws_Dati_1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.T_Pws_Dati_1.Size = New System.Drawing.Size(140, 22)
        Me.T_Pws_Dati_1.TabIndex = 203
        Me.T_Pws_Dati_1.Text = ""
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(10, 150)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(415, 22)
        Me.Label5.TabIndex = 118
        Me.Label5.Text = "Password Autentificazione Dati Cliente:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(10, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(415, 45)
        Me.Label4.TabIndex = 117
        Me.Label4.Text = "In caso di problemi è possibile chiudere il programma lato client, facendo il dopp" & _
            "io click nell'angolo in alto a sinistra dello schermo,  inserendo questa passwor" & _
            "d"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(10, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(415, 22)
        Me.Label3.TabIndex = 116
        Me.Label3.Text = "Password Sblocco:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(300, 95)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(130, 22)
        Me.Label7.TabIndex = 114
        Me.Label7.Text = "da 5 a 16 caratteri"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 120)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 22)
        Me.Label1.TabIndex = 113
        Me.Label1.Text = "Riscrivi Password:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Pws_Sblocco_2
        '
        Me.T_Pws_Sblocco_2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Pws_Sblocco_2.Location = New System.Drawing.Point(155, 120)
        Me.T_Pws_Sblocco_2.MaxLength = 16
        Me.T_Pws_Sblocco_2.Name = "T_Pws_Sblocco_2"
        Me.T_Pws_Sblocco_2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.T_Pws_Sblocco_2.Size = New System.Drawing.Size(140, 22)
        Me.T_Pws_Sblocco_2.TabIndex = 202
        Me.T_Pws_Sblocco_2.Text = ""
        '
        'L_BakLocale_TitoloPath
        '
        Me.L_BakLocale_TitoloPath.Location = New System.Drawing.Point(10, 95)
        Me.L_BakLocale_TitoloPath.Name = "L_BakLocale_TitoloPath"
        Me.L_BakLocale_TitoloPath.Size = New System.Drawing.Size(140, 22)
        Me.L_BakLocale_TitoloPath.TabIndex = 111
        Me.L_BakLocale_TitoloPath.Text = "Nuova Password:"
        Me.L_BakLocale_TitoloPath.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Pws_Sblocco_1
        '
        Me.T_Pws_Sblocco_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Pws_Sblocco_1.Location = New System.Drawing.Point(155, 95)
        Me.T_Pws_Sblocco_1.MaxLength = 16
        Me.T_Pws_Sblocco_1.Name = "T_Pws_Sblocco_1"
        Me.T_Pws_Sblocco_1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.T_Pws_Sblocco_1.Size = New System.Drawing.Size(140, 22)
        Me.T_Pws_Sblocco_1.TabIndex = 201
        Me.T_Pws_Sblocco_1.Text = ""
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(10, 170)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(415, 45)
        Me.Label6.TabIndex = 119
        Me.Label6.Text = "Se si desidera dare la possibilità ai clienti di inserire  autonomamente i propri " & _
            "dati sulle postazioni, alla verifica  da parte del gestore della corretezza di ta" & _
            "li dati dovrà essere inserita la password per convalidarli."
        '
        'Btn_Ok
        '
        Me.Btn_Ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Ok.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Ok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Ok.Image = CType(resources.GetObject("Btn_Ok.Image"), System.Drawing.Image)
        Me.Btn_Ok.Image_Disable = Nothing
        Me.Btn_Ok.Image_OverColor = System.Drawing.Color.Gray
        Me.Btn_Ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ok.Location = New System.Drawing.Point(270, 275)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(155, 20)
        Me.Btn_Ok.TabIndex = 1001
        Me.Btn_Ok.Text = "Aggiorna Postazioni"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 275)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(244, 18)
        Me.Label10.TabIndex = 1002
        Me.Label10.Text = "Aggiorna i client alla versione corrente"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Opz_Srv_04
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(617, 366)
        Me.Controls.Add(Me.Pan)
        Me.Name = "Opz_Srv_04"
        Me.Text = "Opz_Srv__3"
        Me.Pan.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
