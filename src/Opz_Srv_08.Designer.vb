<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Opz_Srv_08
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

    Friend WithEvents Pan As VelriTec.FxPanel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Check_Filtro As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Ip_3 As System.Windows.Forms.TextBox
    Friend WithEvents Ip_2 As System.Windows.Forms.TextBox
    Friend WithEvents Ip_1 As System.Windows.Forms.TextBox
    Friend WithEvents Ip_4 As System.Windows.Forms.TextBox

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Pan = New VelriTec.FxPanel
        Me.Check_Filtro = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Ip_3 = New System.Windows.Forms.TextBox
        Me.Ip_2 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Ip_1 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Ip_4 = New System.Windows.Forms.TextBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Pan.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pan
        '
        Me.Pan.BorderColor = System.Drawing.Color.DimGray
        Me.Pan.BorderSize = 1
        Me.Pan.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan.Controls.Add(Me.Check_Filtro)
        Me.Pan.Controls.Add(Me.Label5)
        Me.Pan.Controls.Add(Me.Ip_3)
        Me.Pan.Controls.Add(Me.Ip_2)
        Me.Pan.Controls.Add(Me.Label3)
        Me.Pan.Controls.Add(Me.Label1)
        Me.Pan.Controls.Add(Me.Ip_1)
        Me.Pan.Controls.Add(Me.Label4)
        Me.Pan.Controls.Add(Me.Ip_4)
        Me.Pan.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan.Location = New System.Drawing.Point(10, 10)
        Me.Pan.Name = "Pan"
        Me.Pan.Size = New System.Drawing.Size(435, 305)
        Me.Pan.TabIndex = 200
        Me.Pan.Titolo = "Server - Impostazioni Filtri - Flash Start"
        Me.Pan.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan.Titolo_Height = "20"
        '
        'Check_Filtro
        '
        Me.Check_Filtro.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_Filtro.Location = New System.Drawing.Point(5, 35)
        Me.Check_Filtro.Name = "Check_Filtro"
        Me.Check_Filtro.Size = New System.Drawing.Size(420, 20)
        Me.Check_Filtro.TabIndex = 217
        Me.Check_Filtro.Text = "Gestione Filtri - FlashStart"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(210, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(9, 18)
        Me.Label5.TabIndex = 221
        Me.Label5.Text = "."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Ip_3
        '
        Me.Ip_3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Ip_3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ip_3.Location = New System.Drawing.Point(165, 70)
        Me.Ip_3.MaxLength = 16
        Me.Ip_3.Name = "Ip_3"
        Me.Ip_3.Size = New System.Drawing.Size(40, 22)
        Me.Ip_3.TabIndex = 223
        Me.Ip_3.Text = ""
        Me.Ip_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Ip_2
        '
        Me.Ip_2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Ip_2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ip_2.Location = New System.Drawing.Point(100, 70)
        Me.Ip_2.MaxLength = 16
        Me.Ip_2.Name = "Ip_2"
        Me.Ip_2.Size = New System.Drawing.Size(40, 22)
        Me.Ip_2.TabIndex = 222
        Me.Ip_2.Text = ""
        Me.Ip_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(85, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(9, 18)
        Me.Label3.TabIndex = 125
        Me.Label3.Text = "."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(150, 75)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(9, 18)
        Me.Label1.TabIndex = 220
        Me.Label1.Text = "."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Ip_1
        '
        Me.Ip_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Ip_1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ip_1.Location = New System.Drawing.Point(40, 70)
        Me.Ip_1.MaxLength = 16
        Me.Ip_1.Name = "Ip_1"
        Me.Ip_1.Size = New System.Drawing.Size(40, 22)
        Me.Ip_1.TabIndex = 219
        Me.Ip_1.Text = ""
        Me.Ip_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(10, 70)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 18)
        Me.Label4.TabIndex = 109
        Me.Label4.Text = "Ip:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Ip_4
        '
        Me.Ip_4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Ip_4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ip_4.Location = New System.Drawing.Point(225, 70)
        Me.Ip_4.MaxLength = 16
        Me.Ip_4.Name = "Ip_4"
        Me.Ip_4.Size = New System.Drawing.Size(40, 22)
        Me.Ip_4.TabIndex = 224
        Me.Ip_4.Text = ""
        Me.Ip_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Opz_Srv_08
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(617, 366)
        Me.Controls.Add(Me.Pan)
        Me.Name = "Opz_Srv_08"
        Me.Text = "Opz_Srv__5"
        Me.Pan.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
