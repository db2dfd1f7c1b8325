<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Login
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
    Friend WithEvents Btn_Login As VelriTec.FxButton
    Friend WithEvents L_Pwd As System.Windows.Forms.Label
    Friend WithEvents T_Pwd As System.Windows.Forms.TextBox
    Friend WithEvents T_UserId As System.Windows.Forms.TextBox
    Friend WithEvents L_UserId As System.Windows.Forms.Label

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Login))
        Me.Btn_Login = New VelriTec.FxButton(Me.components)
        Me.L_Pwd = New System.Windows.Forms.Label
        Me.T_Pwd = New System.Windows.Forms.TextBox
        Me.T_UserId = New System.Windows.Forms.TextBox
        Me.L_UserId = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Btn_Login
        '
        Me.Btn_Login.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Login.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Login.Image = CType(resources.GetObject("Btn_Login.Image"), System.Drawing.Image)
        Me.Btn_Login.Image_Disable = Nothing
        Me.Btn_Login.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Login.Location = New System.Drawing.Point(85, 70)
        Me.Btn_Login.Name = "Btn_Login"
        Me.Btn_Login.Size = New System.Drawing.Size(150, 20)
        Me.Btn_Login.TabIndex = 2
        Me.Btn_Login.Text = "Login"
        '
        'L_Pwd
        '
        Me.L_Pwd.BackColor = System.Drawing.Color.Transparent
        Me.L_Pwd.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Pwd.ForeColor = System.Drawing.Color.Black
        Me.L_Pwd.Location = New System.Drawing.Point(5, 40)
        Me.L_Pwd.Name = "L_Pwd"
        Me.L_Pwd.Size = New System.Drawing.Size(75, 22)
        Me.L_Pwd.TabIndex = 25
        Me.L_Pwd.Text = "Password:"
        Me.L_Pwd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_Pwd
        '
        Me.T_Pwd.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Pwd.Location = New System.Drawing.Point(85, 40)
        Me.T_Pwd.MaxLength = 16
        Me.T_Pwd.Name = "T_Pwd"
        Me.T_Pwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(8226)
        Me.T_Pwd.Size = New System.Drawing.Size(150, 22)
        Me.T_Pwd.TabIndex = 1
        Me.T_Pwd.Text = ""
        '
        'T_UserId
        '
        Me.T_UserId.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_UserId.Location = New System.Drawing.Point(85, 10)
        Me.T_UserId.MaxLength = 16
        Me.T_UserId.Name = "T_UserId"
        Me.T_UserId.Size = New System.Drawing.Size(150, 22)
        Me.T_UserId.TabIndex = 0
        Me.T_UserId.Text = ""
        '
        'L_UserId
        '
        Me.L_UserId.BackColor = System.Drawing.Color.Transparent
        Me.L_UserId.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_UserId.ForeColor = System.Drawing.Color.Black
        Me.L_UserId.Location = New System.Drawing.Point(5, 10)
        Me.L_UserId.Name = "L_UserId"
        Me.L_UserId.Size = New System.Drawing.Size(75, 22)
        Me.L_UserId.TabIndex = 23
        Me.L_UserId.Text = "UserId:"
        Me.L_UserId.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Fr_Login
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(247, 101)
        Me.Controls.Add(Me.Btn_Login)
        Me.Controls.Add(Me.L_Pwd)
        Me.Controls.Add(Me.T_Pwd)
        Me.Controls.Add(Me.T_UserId)
        Me.Controls.Add(Me.L_UserId)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Login"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Accesso ad InterBiblio"
        Me.ResumeLayout(False)

    End Sub

End Class
