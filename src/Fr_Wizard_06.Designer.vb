<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Wizard_06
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
    Friend WithEvents Pan As System.Windows.Forms.Panel
    Friend WithEvents Btn_Back As VelriTec.FxButton
    Friend WithEvents Btn_Cancel As VelriTec.FxButton
    Friend WithEvents Btn_Next As VelriTec.FxButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents L_TariffaOraria As System.Windows.Forms.Label
    Friend WithEvents Check_Prepagate As System.Windows.Forms.CheckBox
    Friend WithEvents Check_UidPwd As System.Windows.Forms.CheckBox
    Friend WithEvents Check_SmartCard As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Check_Riavvio As System.Windows.Forms.CheckBox
    Friend WithEvents L_Desc As System.Windows.Forms.Label
    Friend WithEvents Check_PreAnonime As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Ricarica As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Blocca As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Wizard_06))
        Me.Pan = New System.Windows.Forms.Panel
        Me.Check_Riavvio = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Check_Prepagate = New System.Windows.Forms.CheckBox
        Me.Check_UidPwd = New System.Windows.Forms.CheckBox
        Me.Check_SmartCard = New System.Windows.Forms.CheckBox
        Me.L_TariffaOraria = New System.Windows.Forms.Label
        Me.Btn_Back = New VelriTec.FxButton(Me.components)
        Me.Btn_Cancel = New VelriTec.FxButton(Me.components)
        Me.Btn_Next = New VelriTec.FxButton(Me.components)
        Me.L_Desc = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Check_PreAnonime = New System.Windows.Forms.CheckBox
        Me.Check_Ricarica = New System.Windows.Forms.CheckBox
        Me.Check_Blocca = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Pan.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pan
        '
        Me.Pan.BackColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(108, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.Pan.BackgroundImage = CType(resources.GetObject("Pan.BackgroundImage"), System.Drawing.Image)
        Me.Pan.Controls.Add(Me.Label3)
        Me.Pan.Controls.Add(Me.Check_Blocca)
        Me.Pan.Controls.Add(Me.Check_PreAnonime)
        Me.Pan.Controls.Add(Me.Check_Ricarica)
        Me.Pan.Controls.Add(Me.Check_Riavvio)
        Me.Pan.Controls.Add(Me.Label2)
        Me.Pan.Controls.Add(Me.Check_Prepagate)
        Me.Pan.Controls.Add(Me.Check_UidPwd)
        Me.Pan.Controls.Add(Me.Check_SmartCard)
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
        Me.Pan.TabIndex = 4
        '
        'Check_Riavvio
        '
        Me.Check_Riavvio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Check_Riavvio.ForeColor = System.Drawing.Color.White
        Me.Check_Riavvio.Location = New System.Drawing.Point(205, 290)
        Me.Check_Riavvio.Name = "Check_Riavvio"
        Me.Check_Riavvio.Size = New System.Drawing.Size(310, 24)
        Me.Check_Riavvio.TabIndex = 5
        Me.Check_Riavvio.Text = "Riavvio Postazione"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(15, 290)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(190, 22)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Fine Sessione:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Check_Prepagate
        '
        Me.Check_Prepagate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Check_Prepagate.ForeColor = System.Drawing.Color.White
        Me.Check_Prepagate.Location = New System.Drawing.Point(205, 215)
        Me.Check_Prepagate.Name = "Check_Prepagate"
        Me.Check_Prepagate.Size = New System.Drawing.Size(310, 24)
        Me.Check_Prepagate.TabIndex = 2
        Me.Check_Prepagate.Text = "Login Code/Prepagate"
        '
        'Check_UidPwd
        '
        Me.Check_UidPwd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Check_UidPwd.ForeColor = System.Drawing.Color.White
        Me.Check_UidPwd.Location = New System.Drawing.Point(205, 190)
        Me.Check_UidPwd.Name = "Check_UidPwd"
        Me.Check_UidPwd.Size = New System.Drawing.Size(310, 24)
        Me.Check_UidPwd.TabIndex = 1
        Me.Check_UidPwd.Text = "UserId e Password"
        '
        'Check_SmartCard
        '
        Me.Check_SmartCard.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Check_SmartCard.ForeColor = System.Drawing.Color.White
        Me.Check_SmartCard.Location = New System.Drawing.Point(205, 165)
        Me.Check_SmartCard.Name = "Check_SmartCard"
        Me.Check_SmartCard.Size = New System.Drawing.Size(310, 24)
        Me.Check_SmartCard.TabIndex = 0
        Me.Check_SmartCard.Text = "Smart Card"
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
        Me.L_TariffaOraria.Text = "Modalità di Sblocco:"
        Me.L_TariffaOraria.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_Back
        '
        Me.Btn_Back.BorderShadow = VelriTec.FxButton.ShadowEnum.No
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
        Me.Btn_Cancel.BorderShadow = VelriTec.FxButton.ShadowEnum.No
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
        Me.Btn_Next.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Next.Image = CType(resources.GetObject("Btn_Next.Image"), System.Drawing.Image)
        Me.Btn_Next.Image_Disable = Nothing
        Me.Btn_Next.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Next.Location = New System.Drawing.Point(415, 345)
        Me.Btn_Next.Name = "Btn_Next"
        Me.Btn_Next.Size = New System.Drawing.Size(110, 20)
        Me.Btn_Next.TabIndex = 10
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
        Me.L_Desc.Text = "Impostare la tipologia di accesso alle postazioni client. é possibile impostare i" & _
            "l riavvio automatico ad ogni logout dei clienti sulle postazioni."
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
        Me.Label1.Text = "Step 6 - Tipologia Accesso Postazioni"
        '
        'Check_PreAnonime
        '
        Me.Check_PreAnonime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Check_PreAnonime.ForeColor = System.Drawing.Color.White
        Me.Check_PreAnonime.Location = New System.Drawing.Point(205, 265)
        Me.Check_PreAnonime.Name = "Check_PreAnonime"
        Me.Check_PreAnonime.Size = New System.Drawing.Size(310, 24)
        Me.Check_PreAnonime.TabIndex = 4
        Me.Check_PreAnonime.Text = "Consenti Prepagate Anonime"
        '
        'Check_Ricarica
        '
        Me.Check_Ricarica.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Check_Ricarica.ForeColor = System.Drawing.Color.White
        Me.Check_Ricarica.Location = New System.Drawing.Point(205, 240)
        Me.Check_Ricarica.Name = "Check_Ricarica"
        Me.Check_Ricarica.Size = New System.Drawing.Size(310, 24)
        Me.Check_Ricarica.TabIndex = 3
        Me.Check_Ricarica.Text = "Ricarica con Prepagate"
        '
        'Check_Blocca
        '
        Me.Check_Blocca.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Check_Blocca.ForeColor = System.Drawing.Color.White
        Me.Check_Blocca.Location = New System.Drawing.Point(205, 315)
        Me.Check_Blocca.Name = "Check_Blocca"
        Me.Check_Blocca.Size = New System.Drawing.Size(310, 24)
        Me.Check_Blocca.TabIndex = 6
        Me.Check_Blocca.Text = "Mantieni Impostazioni di Sicurezza"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(15, 315)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(190, 22)
        Me.Label3.TabIndex = 44
        Me.Label3.Text = "Chiusura Postazione:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Fr_Wizard_06
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(742, 566)
        Me.Controls.Add(Me.Pan)
        Me.Name = "Fr_Wizard_06"
        Me.Text = "Fr_Wizard_06"
        Me.Pan.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
