Partial Class Fr_Wizard_05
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
    Friend WithEvents Pan As System.Windows.Forms.Panel
    Friend WithEvents Btn_Back As VelriTec.FxButton
    Friend WithEvents Btn_Cancel As VelriTec.FxButton
    Friend WithEvents Btn_Next As VelriTec.FxButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents L_Desc As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Check_Os As System.Windows.Forms.CheckedListBox
    Friend WithEvents Check_Drive As System.Windows.Forms.CheckedListBox


    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer


    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Wizard_05))
        Me.Pan = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Check_Drive = New System.Windows.Forms.CheckedListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Check_Os = New System.Windows.Forms.CheckedListBox()
        Me.Btn_Back = New VelriTec.FxButton(Me.components)
        Me.Btn_Cancel = New VelriTec.FxButton(Me.components)
        Me.Btn_Next = New VelriTec.FxButton(Me.components)
        Me.L_Desc = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Pan.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pan
        '
        Me.Pan.BackColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(108, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.Pan.BackgroundImage = CType(resources.GetObject("Pan.BackgroundImage"), System.Drawing.Image)
        Me.Pan.Controls.Add(Me.Label3)
        Me.Pan.Controls.Add(Me.Check_Drive)
        Me.Pan.Controls.Add(Me.Label2)
        Me.Pan.Controls.Add(Me.Check_Os)
        Me.Pan.Controls.Add(Me.Btn_Back)
        Me.Pan.Controls.Add(Me.Btn_Cancel)
        Me.Pan.Controls.Add(Me.Btn_Next)
        Me.Pan.Controls.Add(Me.L_Desc)
        Me.Pan.Controls.Add(Me.Label1)
        Me.Pan.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan.Location = New System.Drawing.Point(5, 5)
        Me.Pan.Name = "Pan"
        Me.Pan.Size = New System.Drawing.Size(550, 400)
        Me.Pan.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(325, 115)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(210, 15)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Unità Utilizzabili"
        '
        'Check_Drive
        '
        Me.Check_Drive.BackColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(108, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.Check_Drive.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Check_Drive.CheckOnClick = True
        Me.Check_Drive.ForeColor = System.Drawing.Color.White
        Me.Check_Drive.Location = New System.Drawing.Point(325, 135)
        Me.Check_Drive.Name = "Check_Drive"
        Me.Check_Drive.Size = New System.Drawing.Size(210, 204)
        Me.Check_Drive.TabIndex = 15
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(10, 115)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(305, 15)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Sicurezza"
        '
        'Check_Os
        '
        Me.Check_Os.BackColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(108, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.Check_Os.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Check_Os.CheckOnClick = True
        Me.Check_Os.ForeColor = System.Drawing.Color.White
        Me.Check_Os.Location = New System.Drawing.Point(10, 135)
        Me.Check_Os.Name = "Check_Os"
        Me.Check_Os.Size = New System.Drawing.Size(305, 204)
        Me.Check_Os.TabIndex = 13
        '
        'Btn_Back
        '
        Me.Btn_Back.BorderShadow = VelriTec.FxButton.ShadowEnum.[No]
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
        Me.Btn_Cancel.BorderShadow = VelriTec.FxButton.ShadowEnum.[No]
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
        Me.Btn_Next.BorderShadow = VelriTec.FxButton.ShadowEnum.[No]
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
        Me.L_Desc.Size = New System.Drawing.Size(525, 55)
        Me.L_Desc.TabIndex = 3
        Me.L_Desc.Text = "Ad ogni cliente, che desidera utilizzare una postazione, dovrà essere associato ad u" & _
            "na impostazione di sicurezza...."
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
        Me.Label1.Text = "Step 5 - Impostazioni di Sicurezza"
        '
        'Fr_Wizard_05
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(742, 556)
        Me.Controls.Add(Me.Pan)
        Me.Name = "Fr_Wizard_05"
        Me.Text = "Fr_Wizard_04"
        Me.Pan.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
