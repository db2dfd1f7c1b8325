<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Opz_Srv_07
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

    Friend WithEvents Pan As VelriTec.FxPanel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Pan_Mail As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Check_Crs As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Check_Crs_2 As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Crs_3 As System.Windows.Forms.CheckBox
    Friend WithEvents Co_Abbonamenti As System.Windows.Forms.ComboBox
    Friend WithEvents Co_Sicurezza As System.Windows.Forms.ComboBox
    Friend WithEvents Co_Tariffe As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Co_Sicurezza_osp As System.Windows.Forms.ComboBox
    Friend WithEvents Co_Abbonamenti_osp As System.Windows.Forms.ComboBox
    Friend WithEvents Co_Tariffe_Osp As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Pan = New VelriTec.FxPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Co_Sicurezza_osp = New System.Windows.Forms.ComboBox
        Me.Co_Abbonamenti_osp = New System.Windows.Forms.ComboBox
        Me.Co_Tariffe_Osp = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Check_Crs_3 = New System.Windows.Forms.CheckBox
        Me.Check_Crs_2 = New System.Windows.Forms.CheckBox
        Me.Check_Crs = New System.Windows.Forms.CheckBox
        Me.Pan_Mail = New System.Windows.Forms.Panel
        Me.Co_Abbonamenti = New System.Windows.Forms.ComboBox
        Me.Co_Sicurezza = New System.Windows.Forms.ComboBox
        Me.Co_Tariffe = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Pan.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Pan_Mail.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pan
        '
        Me.Pan.BorderColor = System.Drawing.Color.DimGray
        Me.Pan.BorderSize = 1
        Me.Pan.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan.Controls.Add(Me.Panel1)
        Me.Pan.Controls.Add(Me.Check_Crs_3)
        Me.Pan.Controls.Add(Me.Check_Crs_2)
        Me.Pan.Controls.Add(Me.Check_Crs)
        Me.Pan.Controls.Add(Me.Pan_Mail)
        Me.Pan.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan.Location = New System.Drawing.Point(10, 10)
        Me.Pan.Name = "Pan"
        Me.Pan.Size = New System.Drawing.Size(435, 305)
        Me.Pan.TabIndex = 200
        Me.Pan.Titolo = "Server - Impostazioni CNS/CRS"
        Me.Pan.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan.Titolo_Height = "20"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Co_Sicurezza_osp)
        Me.Panel1.Controls.Add(Me.Co_Abbonamenti_osp)
        Me.Panel1.Controls.Add(Me.Co_Tariffe_Osp)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Location = New System.Drawing.Point(17, 205)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(400, 80)
        Me.Panel1.TabIndex = 126
        '
        'Co_Sicurezza_osp
        '
        Me.Co_Sicurezza_osp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_Sicurezza_osp.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Co_Sicurezza_osp.Location = New System.Drawing.Point(112, 32)
        Me.Co_Sicurezza_osp.Name = "Co_Sicurezza_osp"
        Me.Co_Sicurezza_osp.Size = New System.Drawing.Size(200, 21)
        Me.Co_Sicurezza_osp.TabIndex = 128
        '
        'Co_Abbonamenti_osp
        '
        Me.Co_Abbonamenti_osp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_Abbonamenti_osp.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Co_Abbonamenti_osp.Location = New System.Drawing.Point(112, 8)
        Me.Co_Abbonamenti_osp.Name = "Co_Abbonamenti_osp"
        Me.Co_Abbonamenti_osp.Size = New System.Drawing.Size(200, 21)
        Me.Co_Abbonamenti_osp.TabIndex = 129
        '
        'Co_Tariffe_Osp
        '
        Me.Co_Tariffe_Osp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_Tariffe_Osp.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Co_Tariffe_Osp.Location = New System.Drawing.Point(112, 56)
        Me.Co_Tariffe_Osp.Name = "Co_Tariffe_Osp"
        Me.Co_Tariffe_Osp.Size = New System.Drawing.Size(200, 21)
        Me.Co_Tariffe_Osp.TabIndex = 127
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(125, 22)
        Me.Label2.TabIndex = 126
        Me.Label2.Text = "Tariffa:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(125, 22)
        Me.Label3.TabIndex = 125
        Me.Label3.Text = "Sicurezza:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(125, 22)
        Me.Label4.TabIndex = 109
        Me.Label4.Text = "Abbonamento:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Check_Crs_3
        '
        Me.Check_Crs_3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_Crs_3.Location = New System.Drawing.Point(10, 170)
        Me.Check_Crs_3.Name = "Check_Crs_3"
        Me.Check_Crs_3.Size = New System.Drawing.Size(285, 20)
        Me.Check_Crs_3.TabIndex = 125
        Me.Check_Crs_3.Text = "Impostazioni  per utenti CNS\CRS ospiti"
        '
        'Check_Crs_2
        '
        Me.Check_Crs_2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_Crs_2.Location = New System.Drawing.Point(5, 55)
        Me.Check_Crs_2.Name = "Check_Crs_2"
        Me.Check_Crs_2.Size = New System.Drawing.Size(420, 20)
        Me.Check_Crs_2.TabIndex = 124
        Me.Check_Crs_2.Text = "Usa le seguenti impostazioni di default per CRS/CNS"
        '
        'Check_Crs
        '
        Me.Check_Crs.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_Crs.Location = New System.Drawing.Point(5, 30)
        Me.Check_Crs.Name = "Check_Crs"
        Me.Check_Crs.Size = New System.Drawing.Size(420, 20)
        Me.Check_Crs.TabIndex = 123
        Me.Check_Crs.Text = "Roaming Cns/Crs interBiblio"
        '
        'Pan_Mail
        '
        Me.Pan_Mail.Controls.Add(Me.Co_Abbonamenti)
        Me.Pan_Mail.Controls.Add(Me.Co_Sicurezza)
        Me.Pan_Mail.Controls.Add(Me.Co_Tariffe)
        Me.Pan_Mail.Controls.Add(Me.Label1)
        Me.Pan_Mail.Controls.Add(Me.Label10)
        Me.Pan_Mail.Controls.Add(Me.Label9)
        Me.Pan_Mail.Location = New System.Drawing.Point(15, 80)
        Me.Pan_Mail.Name = "Pan_Mail"
        Me.Pan_Mail.Size = New System.Drawing.Size(400, 80)
        Me.Pan_Mail.TabIndex = 122
        '
        'Co_Abbonamenti
        '
        Me.Co_Abbonamenti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_Abbonamenti.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Co_Abbonamenti.Location = New System.Drawing.Point(112, 8)
        Me.Co_Abbonamenti.Name = "Co_Abbonamenti"
        Me.Co_Abbonamenti.Size = New System.Drawing.Size(200, 21)
        Me.Co_Abbonamenti.TabIndex = 128
        '
        'Co_Sicurezza
        '
        Me.Co_Sicurezza.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_Sicurezza.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Co_Sicurezza.Location = New System.Drawing.Point(112, 32)
        Me.Co_Sicurezza.Name = "Co_Sicurezza"
        Me.Co_Sicurezza.Size = New System.Drawing.Size(200, 21)
        Me.Co_Sicurezza.TabIndex = 129
        '
        'Co_Tariffe
        '
        Me.Co_Tariffe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_Tariffe.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Co_Tariffe.Location = New System.Drawing.Point(112, 56)
        Me.Co_Tariffe.Name = "Co_Tariffe"
        Me.Co_Tariffe.Size = New System.Drawing.Size(200, 21)
        Me.Co_Tariffe.TabIndex = 127
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 22)
        Me.Label1.TabIndex = 126
        Me.Label1.Text = "Tariffa:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 32)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(125, 22)
        Me.Label10.TabIndex = 125
        Me.Label10.Text = "Sicurezza:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(125, 22)
        Me.Label9.TabIndex = 109
        Me.Label9.Text = "Abbonamento:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Opz_Srv_07
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(617, 366)
        Me.Controls.Add(Me.Pan)
        Me.Name = "Opz_Srv_07"
        Me.Text = "Opz_Srv__5"
        Me.Pan.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Pan_Mail.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
