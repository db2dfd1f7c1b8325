Partial Public Class Opz_Srv_06
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Pan As VelriTec.FxPanel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Check_Crs_3 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents T_Nas_Pwd As System.Windows.Forms.TextBox
    Friend WithEvents Co_server As System.Windows.Forms.ComboBox
    Friend WithEvents T_nas_name As System.Windows.Forms.TextBox
    Friend WithEvents Check_Crs_4 As System.Windows.Forms.CheckBox
    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Pan = New VelriTec.FxPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.T_Nas_Pwd = New System.Windows.Forms.TextBox()
        Me.Co_server = New System.Windows.Forms.ComboBox()
        Me.T_nas_name = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Check_Crs_3 = New System.Windows.Forms.CheckBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Check_Crs_4 = New System.Windows.Forms.CheckBox()
        Me.Pan.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pan
        '
        Me.Pan.BorderColor = System.Drawing.Color.DimGray
        Me.Pan.BorderSize = 1
        Me.Pan.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan.Controls.Add(Me.Check_Crs_4)
        Me.Pan.Controls.Add(Me.Panel1)
        Me.Pan.Controls.Add(Me.Check_Crs_3)
        Me.Pan.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan.Location = New System.Drawing.Point(10, 10)
        Me.Pan.Name = "Pan"
        Me.Pan.Size = New System.Drawing.Size(435, 305)
        Me.Pan.TabIndex = 200
        Me.Pan.Titolo = "Server - Impostazioni  WI-FI"
        Me.Pan.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan.Titolo_Height = "20"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.T_Nas_Pwd)
        Me.Panel1.Controls.Add(Me.Co_server)
        Me.Panel1.Controls.Add(Me.T_nas_name)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Location = New System.Drawing.Point(5, 60)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(400, 90)
        Me.Panel1.TabIndex = 126
        '
        'T_Nas_Pwd
        '
        Me.T_Nas_Pwd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Nas_Pwd.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Nas_Pwd.Location = New System.Drawing.Point(112, 32)
        Me.T_Nas_Pwd.MaxLength = 16
        Me.T_Nas_Pwd.Name = "T_Nas_Pwd"
        Me.T_Nas_Pwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.T_Nas_Pwd.Size = New System.Drawing.Size(192, 22)
        Me.T_Nas_Pwd.TabIndex = 219
        Me.T_Nas_Pwd.Text = ""
        '
        'Co_server
        '
        Me.Co_server.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_server.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Co_server.Location = New System.Drawing.Point(112, 56)
        Me.Co_server.Name = "Co_server"
        Me.Co_server.Size = New System.Drawing.Size(192, 22)
        Me.Co_server.TabIndex = 220
        '
        'T_nas_name
        '
        Me.T_nas_name.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_nas_name.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_nas_name.Location = New System.Drawing.Point(112, 4)
        Me.T_nas_name.MaxLength = 16
        Me.T_nas_name.Name = "T_nas_name"
        Me.T_nas_name.Size = New System.Drawing.Size(192, 22)
        Me.T_nas_name.TabIndex = 218
        Me.T_nas_name.Text = ""
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(125, 22)
        Me.Label2.TabIndex = 126
        Me.Label2.Text = "Server:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(125, 22)
        Me.Label3.TabIndex = 125
        Me.Label3.Text = "Password:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(125, 22)
        Me.Label4.TabIndex = 109
        Me.Label4.Text = "Nome Nas:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Check_Crs_3
        '
        Me.Check_Crs_3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_Crs_3.Location = New System.Drawing.Point(5, 35)
        Me.Check_Crs_3.Name = "Check_Crs_3"
        Me.Check_Crs_3.Size = New System.Drawing.Size(420, 20)
        Me.Check_Crs_3.TabIndex = 217
        Me.Check_Crs_3.Text = "Gestione Wi-Fi"
        '
        'Timer1
        '
        '
        'Check_Crs_4
        '
        Me.Check_Crs_4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_Crs_4.Location = New System.Drawing.Point(7, 170)
        Me.Check_Crs_4.Name = "Check_Crs_4"
        Me.Check_Crs_4.Size = New System.Drawing.Size(420, 20)
        Me.Check_Crs_4.TabIndex = 218
        Me.Check_Crs_4.Text = "Valorizzazione Tessere"
        '
        'Opz_Srv_06
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(617, 366)
        Me.Controls.Add(Me.Pan)
        Me.Name = "Opz_Srv_06"
        Me.Text = "Opz_Srv__5"
        Me.Pan.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
