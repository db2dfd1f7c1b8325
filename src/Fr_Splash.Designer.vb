Partial Class Fr_Splash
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
    Friend WithEvents Btn_Entra As FxButton
    Friend WithEvents Btn_Esci As FxButton
    Friend WithEvents L_Importa As System.Windows.Forms.Label
    Friend WithEvents Btn_Registra As FxButton
    Friend WithEvents L_Attivita As System.Windows.Forms.Label
    Friend WithEvents PBar As FxProgressBar
    Friend WithEvents Pic_Inav As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Timer_Load As System.Windows.Forms.Timer
    Friend WithEvents Panel_Bottom As System.Windows.Forms.Panel
    Friend WithEvents L_Build_Inav As System.Windows.Forms.Label
    Friend WithEvents Pic_Biblio As System.Windows.Forms.PictureBox
    Friend WithEvents L_Build_Biblio As System.Windows.Forms.Label

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Splash))
        Me.Panel_Bottom = New System.Windows.Forms.Panel
        Me.Timer_Load = New System.Windows.Forms.Timer(Me.components)
        Me.L_Attivita = New System.Windows.Forms.Label
        Me.L_Importa = New System.Windows.Forms.Label
        Me.Btn_Esci = New FxButton(Me.components)
        Me.Btn_Registra = New FxButton(Me.components)
        Me.Btn_Entra = New FxButton(Me.components)
        Me.PBar = New FxProgressBar
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Pic_Biblio = New System.Windows.Forms.PictureBox
        Me.Pic_Inav = New System.Windows.Forms.PictureBox
        Me.L_Build_Biblio = New System.Windows.Forms.Label
        Me.L_Build_Inav = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Panel_Bottom
        '
        Me.Panel_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.Panel_Bottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_Bottom.Location = New System.Drawing.Point(0, 304)
        Me.Panel_Bottom.Name = "Panel_Bottom"
        Me.Panel_Bottom.Size = New System.Drawing.Size(400, 1)
        Me.Panel_Bottom.TabIndex = 20
        '
        'Timer_Load
        '
        Me.Timer_Load.Interval = 1000
        '
        'L_Attivita
        '
        Me.L_Attivita.BackColor = System.Drawing.Color.Transparent
        Me.L_Attivita.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Attivita.ForeColor = System.Drawing.Color.Black
        Me.L_Attivita.Location = New System.Drawing.Point(10, 230)
        Me.L_Attivita.Name = "L_Attivita"
        Me.L_Attivita.Size = New System.Drawing.Size(385, 20)
        Me.L_Attivita.TabIndex = 22
        Me.L_Attivita.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Importa
        '
        Me.L_Importa.Location = New System.Drawing.Point(0, 0)
        Me.L_Importa.Name = "L_Importa"
        Me.L_Importa.Size = New System.Drawing.Size(10, 10)
        Me.L_Importa.TabIndex = 24
        Me.L_Importa.Visible = False
        '
        'Btn_Esci
        '
        Me.Btn_Esci.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Esci.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Esci.Enabled = False
        Me.Btn_Esci.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Esci.ForeColor = System.Drawing.Color.Black
        Me.Btn_Esci.Image = CType(resources.GetObject("Btn_Esci.Image"), System.Drawing.Image)
        Me.Btn_Esci.Image_BackColor = System.Drawing.Color.Maroon
        Me.Btn_Esci.Image_Disable = CType(resources.GetObject("Btn_Esci.Image_Disable"), System.Drawing.Image)
        Me.Btn_Esci.Image_OverColor = System.Drawing.Color.Red
        Me.Btn_Esci.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Esci.Location = New System.Drawing.Point(290, 275)
        Me.Btn_Esci.Name = "Btn_Esci"
        Me.Btn_Esci.Size = New System.Drawing.Size(105, 20)
        Me.Btn_Esci.TabIndex = 27
        Me.Btn_Esci.Text = "Esci"
        '
        'Btn_Registra
        '
        Me.Btn_Registra.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Registra.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Registra.Enabled = False
        Me.Btn_Registra.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Registra.ForeColor = System.Drawing.Color.Black
        Me.Btn_Registra.Image = CType(resources.GetObject("Btn_Registra.Image"), System.Drawing.Image)
        Me.Btn_Registra.Image_Disable = CType(resources.GetObject("Btn_Registra.Image_Disable"), System.Drawing.Image)
        Me.Btn_Registra.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Registra.Location = New System.Drawing.Point(170, 275)
        Me.Btn_Registra.Name = "Btn_Registra"
        Me.Btn_Registra.Size = New System.Drawing.Size(115, 20)
        Me.Btn_Registra.TabIndex = 26
        Me.Btn_Registra.Text = "Registra"
        '
        'Btn_Entra
        '
        Me.Btn_Entra.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Entra.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Entra.Enabled = False
        Me.Btn_Entra.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Entra.ForeColor = System.Drawing.Color.Black
        Me.Btn_Entra.Image = CType(resources.GetObject("Btn_Entra.Image"), System.Drawing.Image)
        Me.Btn_Entra.Image_Disable = CType(resources.GetObject("Btn_Entra.Image_Disable"), System.Drawing.Image)
        Me.Btn_Entra.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Entra.Location = New System.Drawing.Point(5, 275)
        Me.Btn_Entra.Name = "Btn_Entra"
        Me.Btn_Entra.Size = New System.Drawing.Size(160, 20)
        Me.Btn_Entra.TabIndex = 25
        Me.Btn_Entra.Text = "Entra"
        '
        'PBar
        '
        Me.PBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PBar.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.PBar.BorderCurvature = 0
        Me.PBar.BorderShadow = FxProgressBar.ShadowEnum.No
        Me.PBar.Location = New System.Drawing.Point(5, 255)
        Me.PBar.Name = "PBar"
        Me.PBar.Size = New System.Drawing.Size(390, 13)
        Me.PBar.TabIndex = 28
        Me.PBar.Text = "ProgressBar1"
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Pic_Biblio
        '
        Me.Pic_Biblio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_Biblio.Image = CType(resources.GetObject("Pic_Biblio.Image"), System.Drawing.Image)
        Me.Pic_Biblio.Location = New System.Drawing.Point(0, 0)
        Me.Pic_Biblio.Name = "Pic_Biblio"
        Me.Pic_Biblio.Size = New System.Drawing.Size(400, 220)
        Me.Pic_Biblio.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic_Biblio.TabIndex = 30
        Me.Pic_Biblio.TabStop = False
        '
        'Pic_Inav
        '
        Me.Pic_Inav.BackColor = System.Drawing.Color.DimGray
        Me.Pic_Inav.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_Inav.Image = CType(resources.GetObject("Pic_Inav.Image"), System.Drawing.Image)
        Me.Pic_Inav.Location = New System.Drawing.Point(0, 0)
        Me.Pic_Inav.Name = "Pic_Inav"
        Me.Pic_Inav.Size = New System.Drawing.Size(400, 220)
        Me.Pic_Inav.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic_Inav.TabIndex = 32
        Me.Pic_Inav.TabStop = False
        '
        'L_Build_Biblio
        '
        Me.L_Build_Biblio.AutoSize = True
        Me.L_Build_Biblio.BackColor = System.Drawing.Color.Silver
        Me.L_Build_Biblio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.L_Build_Biblio.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Build_Biblio.Image = CType(resources.GetObject("L_Build_Biblio.Image"), System.Drawing.Image)
        Me.L_Build_Biblio.Location = New System.Drawing.Point(335, 10)
        Me.L_Build_Biblio.Name = "L_Build_Biblio"
        Me.L_Build_Biblio.Size = New System.Drawing.Size(50, 18)
        Me.L_Build_Biblio.TabIndex = 37
        Me.L_Build_Biblio.Text = "Label1"
        '
        'L_Build_Inav
        '
        Me.L_Build_Inav.AutoSize = True
        Me.L_Build_Inav.BackColor = System.Drawing.Color.Silver
        Me.L_Build_Inav.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.L_Build_Inav.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Build_Inav.Image = CType(resources.GetObject("L_Build_Inav.Image"), System.Drawing.Image)
        Me.L_Build_Inav.Location = New System.Drawing.Point(335, 10)
        Me.L_Build_Inav.Name = "L_Build_Inav"
        Me.L_Build_Inav.Size = New System.Drawing.Size(50, 18)
        Me.L_Build_Inav.TabIndex = 38
        Me.L_Build_Inav.Text = "Label1"
        '
        'Fr_Splash
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(400, 305)
        Me.Controls.Add(Me.L_Build_Inav)
        Me.Controls.Add(Me.L_Build_Biblio)
        Me.Controls.Add(Me.L_Attivita)
        Me.Controls.Add(Me.PBar)
        Me.Controls.Add(Me.Btn_Esci)
        Me.Controls.Add(Me.Btn_Registra)
        Me.Controls.Add(Me.Btn_Entra)
        Me.Controls.Add(Me.L_Importa)
        Me.Controls.Add(Me.Panel_Bottom)
        Me.Controls.Add(Me.Pic_Inav)
        Me.Controls.Add(Me.Pic_Biblio)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Fr_Splash"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub

End Class
