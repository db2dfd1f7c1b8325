<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Fr_Opt_hsp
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
    Friend WithEvents T_nas_name As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Pan_Check As FxPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Co_server As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_Ok As FxButton
    Friend WithEvents ch_Prepagate_wifi As System.Windows.Forms.CheckBox
    Friend WithEvents T_Nas_Pwd As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents FxPanel1 As FxPanel
    Friend WithEvents chk_Condivisione As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents B_Test As FxButton

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Opt_hsp))
        Me.T_nas_name = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Pan_Check = New FxPanel()
        Me.T_Nas_Pwd = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ch_Prepagate_wifi = New System.Windows.Forms.CheckBox()
        Me.Co_server = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Btn_Ok = New FxButton(Me.components)
        Me.FxPanel1 = New FxPanel()
        Me.B_Test = New FxButton(Me.components)
        Me.chk_Condivisione = New System.Windows.Forms.CheckBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Pan_Check.SuspendLayout()
        Me.FxPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'T_nas_name
        '
        Me.T_nas_name.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_nas_name.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.T_nas_name.Location = New System.Drawing.Point(104, 32)
        Me.T_nas_name.MaxLength = 16
        Me.T_nas_name.Name = "T_nas_name"
        Me.T_nas_name.Size = New System.Drawing.Size(304, 22)
        Me.T_nas_name.TabIndex = 212
        Me.T_nas_name.Text = ""
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(16, 33)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 18)
        Me.Label10.TabIndex = 211
        Me.Label10.Text = "Nome nas"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pan_Check
        '
        Me.Pan_Check.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Check.BorderSize = 1
        Me.Pan_Check.BorderVisible = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Pan_Check.Controls.Add(Me.T_Nas_Pwd)
        Me.Pan_Check.Controls.Add(Me.Label2)
        Me.Pan_Check.Controls.Add(Me.ch_Prepagate_wifi)
        Me.Pan_Check.Controls.Add(Me.Co_server)
        Me.Pan_Check.Controls.Add(Me.Label1)
        Me.Pan_Check.Controls.Add(Me.T_nas_name)
        Me.Pan_Check.Controls.Add(Me.Label10)
        Me.Pan_Check.Location = New System.Drawing.Point(0, 0)
        Me.Pan_Check.Name = "Pan_Check"
        Me.Pan_Check.Size = New System.Drawing.Size(424, 128)
        Me.Pan_Check.TabIndex = 215
        Me.Pan_Check.Titolo = "Impostazioni Wi-Fi"
        Me.Pan_Check.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Check.Titolo_Height = "20"
        Me.Pan_Check.Titolo_Shadow = True
        '
        'T_Nas_Pwd
        '
        Me.T_Nas_Pwd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Nas_Pwd.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.T_Nas_Pwd.Location = New System.Drawing.Point(104, 64)
        Me.T_Nas_Pwd.MaxLength = 16
        Me.T_Nas_Pwd.Name = "T_Nas_Pwd"
        Me.T_Nas_Pwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.T_Nas_Pwd.Size = New System.Drawing.Size(304, 22)
        Me.T_Nas_Pwd.TabIndex = 217
        Me.T_Nas_Pwd.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 18)
        Me.Label2.TabIndex = 216
        Me.Label2.Text = "Password"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ch_Prepagate_wifi
        '
        Me.ch_Prepagate_wifi.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ch_Prepagate_wifi.Location = New System.Drawing.Point(16, 128)
        Me.ch_Prepagate_wifi.Name = "ch_Prepagate_wifi"
        Me.ch_Prepagate_wifi.Size = New System.Drawing.Size(392, 16)
        Me.ch_Prepagate_wifi.TabIndex = 215
        Me.ch_Prepagate_wifi.Text = "Accesso con tessera wifi a velritec"
        Me.ch_Prepagate_wifi.Visible = False
        '
        'Co_server
        '
        Me.Co_server.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_server.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Co_server.Location = New System.Drawing.Point(104, 96)
        Me.Co_server.Name = "Co_server"
        Me.Co_server.Size = New System.Drawing.Size(304, 22)
        Me.Co_server.TabIndex = 214
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 18)
        Me.Label1.TabIndex = 213
        Me.Label1.Text = "Server"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_Ok
        '
        Me.Btn_Ok.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Btn_Ok.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Ok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Ok.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Ok.Image = CType(resources.GetObject("Btn_Ok.Image"), System.Drawing.Image)
        Me.Btn_Ok.Image_Disable = Nothing
        Me.Btn_Ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ok.Location = New System.Drawing.Point(144, 136)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(128, 20)
        Me.Btn_Ok.TabIndex = 216
        Me.Btn_Ok.Text = "OK"
        '
        'FxPanel1
        '
        Me.FxPanel1.BorderColor = System.Drawing.Color.DimGray
        Me.FxPanel1.BorderSize = 1
        Me.FxPanel1.BorderVisible = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.FxPanel1.Controls.Add(Me.B_Test)
        Me.FxPanel1.Controls.Add(Me.chk_Condivisione)
        Me.FxPanel1.Controls.Add(Me.TextBox2)
        Me.FxPanel1.Controls.Add(Me.Label5)
        Me.FxPanel1.Location = New System.Drawing.Point(0, 168)
        Me.FxPanel1.Name = "FxPanel1"
        Me.FxPanel1.Size = New System.Drawing.Size(424, 136)
        Me.FxPanel1.TabIndex = 217
        Me.FxPanel1.Titolo = "Condivisione Dati"
        Me.FxPanel1.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FxPanel1.Titolo_Height = "20"
        Me.FxPanel1.Titolo_Shadow = True
        '
        'B_Test
        '
        Me.B_Test.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.B_Test.BorderShadow = FxButton.ShadowEnum.No
        Me.B_Test.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B_Test.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Test.Image = CType(resources.GetObject("B_Test.Image"), System.Drawing.Image)
        Me.B_Test.Image_Disable = Nothing
        Me.B_Test.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.B_Test.Location = New System.Drawing.Point(304, 72)
        Me.B_Test.Name = "B_Test"
        Me.B_Test.Size = New System.Drawing.Size(110, 20)
        Me.B_Test.TabIndex = 217
        Me.B_Test.Text = "Test"
        '
        'chk_Condivisione
        '
        Me.chk_Condivisione.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chk_Condivisione.Location = New System.Drawing.Point(8, 40)
        Me.chk_Condivisione.Name = "chk_Condivisione"
        Me.chk_Condivisione.Size = New System.Drawing.Size(400, 16)
        Me.chk_Condivisione.TabIndex = 215
        Me.chk_Condivisione.Text = "Condivisione anagrafiche"
        '
        'TextBox2
        '
        Me.TextBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox2.Location = New System.Drawing.Point(64, 72)
        Me.TextBox2.MaxLength = 16
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(232, 22)
        Me.TextBox2.TabIndex = 212
        Me.TextBox2.Text = ""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 18)
        Me.Label5.TabIndex = 211
        Me.Label5.Text = "Host:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Fr_Opt_hsp
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(426, 168)
        Me.Controls.Add(Me.FxPanel1)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.Pan_Check)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Opt_hsp"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Impostazioni Wi-Fi"
        Me.Pan_Check.ResumeLayout(False)
        Me.FxPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
