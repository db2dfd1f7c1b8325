<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Rec_SmartCard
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

    Friend WithEvents Btn_Annulla As FxButton
    Friend WithEvents Btn_Ok As FxButton
    Friend WithEvents Pan_Mod As FxPanel
    Friend WithEvents L_Obb_Nome As System.Windows.Forms.Label
    Friend WithEvents T_Valuta1 As System.Windows.Forms.TextBox
    Friend WithEvents T_Valuta2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents L_Nome As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents T_Data As System.Windows.Forms.DateTimePicker
    Friend WithEvents FxPanel1 As VelriTec.FxPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents T_Password As System.Windows.Forms.TextBox
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Rec_SmartCard))
        Me.Btn_Annulla = New VelriTec.FxButton(Me.components)
        Me.Btn_Ok = New VelriTec.FxButton(Me.components)
        Me.Pan_Mod = New VelriTec.FxPanel
        Me.T_Data = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.L_Nome = New System.Windows.Forms.Label
        Me.L_Obb_Nome = New System.Windows.Forms.Label
        Me.T_Valuta1 = New System.Windows.Forms.TextBox
        Me.T_Valuta2 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.FxPanel1 = New VelriTec.FxPanel
        Me.Label4 = New System.Windows.Forms.Label
        Me.T_Password = New System.Windows.Forms.TextBox
        Me.Pan_Mod.SuspendLayout()
        Me.FxPanel1.SuspendLayout()
        Me.SuspendLayout()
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
        Me.Btn_Annulla.Location = New System.Drawing.Point(170, 175)
        Me.Btn_Annulla.Name = "Btn_Annulla"
        Me.Btn_Annulla.Size = New System.Drawing.Size(100, 20)
        Me.Btn_Annulla.TabIndex = 21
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
        Me.Btn_Ok.Location = New System.Drawing.Point(60, 175)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(100, 20)
        Me.Btn_Ok.TabIndex = 20
        Me.Btn_Ok.Text = "OK"
        '
        'Pan_Mod
        '
        Me.Pan_Mod.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Mod.BorderSize = 1
        Me.Pan_Mod.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Mod.Controls.Add(Me.T_Data)
        Me.Pan_Mod.Controls.Add(Me.Label2)
        Me.Pan_Mod.Controls.Add(Me.L_Nome)
        Me.Pan_Mod.Controls.Add(Me.L_Obb_Nome)
        Me.Pan_Mod.Controls.Add(Me.T_Valuta1)
        Me.Pan_Mod.Controls.Add(Me.T_Valuta2)
        Me.Pan_Mod.Controls.Add(Me.Label1)
        Me.Pan_Mod.Location = New System.Drawing.Point(10, 10)
        Me.Pan_Mod.Name = "Pan_Mod"
        Me.Pan_Mod.Size = New System.Drawing.Size(260, 95)
        Me.Pan_Mod.TabIndex = 0
        Me.Pan_Mod.Titolo = "Inizializzazione Smart Card"
        Me.Pan_Mod.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Mod.Titolo_Height = "20"
        Me.Pan_Mod.Titolo_Shadow = True
        '
        'T_Data
        '
        Me.T_Data.Checked = False
        Me.T_Data.CustomFormat = "dd/MM/yyyy"
        Me.T_Data.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.T_Data.Location = New System.Drawing.Point(120, 65)
        Me.T_Data.Name = "T_Data"
        Me.T_Data.ShowCheckBox = True
        Me.T_Data.Size = New System.Drawing.Size(130, 22)
        Me.T_Data.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(5, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 25)
        Me.Label2.TabIndex = 121
        Me.Label2.Text = "Scadenza:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Nome
        '
        Me.L_Nome.Location = New System.Drawing.Point(5, 30)
        Me.L_Nome.Name = "L_Nome"
        Me.L_Nome.Size = New System.Drawing.Size(110, 30)
        Me.L_Nome.TabIndex = 120
        Me.L_Nome.Text = "Caparra:"
        Me.L_Nome.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Obb_Nome
        '
        Me.L_Obb_Nome.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Obb_Nome.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_Nome.Location = New System.Drawing.Point(235, 30)
        Me.L_Obb_Nome.Name = "L_Obb_Nome"
        Me.L_Obb_Nome.Size = New System.Drawing.Size(15, 22)
        Me.L_Obb_Nome.TabIndex = 119
        Me.L_Obb_Nome.Text = "*"
        Me.L_Obb_Nome.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_Valuta1
        '
        Me.T_Valuta1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Valuta1.Location = New System.Drawing.Point(120, 30)
        Me.T_Valuta1.MaxLength = 5
        Me.T_Valuta1.Name = "T_Valuta1"
        Me.T_Valuta1.Size = New System.Drawing.Size(65, 26)
        Me.T_Valuta1.TabIndex = 1
        Me.T_Valuta1.Text = "0"
        Me.T_Valuta1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_Valuta2
        '
        Me.T_Valuta2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Valuta2.Location = New System.Drawing.Point(200, 30)
        Me.T_Valuta2.MaxLength = 2
        Me.T_Valuta2.Name = "T_Valuta2"
        Me.T_Valuta2.Size = New System.Drawing.Size(30, 26)
        Me.T_Valuta2.TabIndex = 2
        Me.T_Valuta2.Text = "00"
        Me.T_Valuta2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(185, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 20)
        Me.Label1.TabIndex = 118
        Me.Label1.Text = ","
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FxPanel1
        '
        Me.FxPanel1.BorderColor = System.Drawing.Color.DimGray
        Me.FxPanel1.BorderSize = 1
        Me.FxPanel1.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FxPanel1.Controls.Add(Me.Label4)
        Me.FxPanel1.Controls.Add(Me.T_Password)
        Me.FxPanel1.Location = New System.Drawing.Point(10, 110)
        Me.FxPanel1.Name = "FxPanel1"
        Me.FxPanel1.Size = New System.Drawing.Size(260, 60)
        Me.FxPanel1.TabIndex = 10
        Me.FxPanel1.Titolo = "Password (opzionale)"
        Me.FxPanel1.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FxPanel1.Titolo_Height = "20"
        Me.FxPanel1.Titolo_Shadow = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(5, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 22)
        Me.Label4.TabIndex = 120
        Me.Label4.Text = "Password:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Password
        '
        Me.T_Password.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Password.Location = New System.Drawing.Point(120, 30)
        Me.T_Password.MaxLength = 20
        Me.T_Password.Name = "T_Password"
        Me.T_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.T_Password.Size = New System.Drawing.Size(125, 22)
        Me.T_Password.TabIndex = 11
        Me.T_Password.Text = ""
        '
        'Fr_Rec_SmartCard
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(279, 203)
        Me.Controls.Add(Me.FxPanel1)
        Me.Controls.Add(Me.Btn_Annulla)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.Pan_Mod)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Rec_SmartCard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Smart Card"
        Me.Pan_Mod.ResumeLayout(False)
        Me.FxPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
