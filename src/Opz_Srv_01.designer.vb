<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Opz_Srv_01
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Pan As VelriTec.FxPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Co_Valuta As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Co_Lingua As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Co_Ping As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents T_Porta As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents T_Chiave As System.Windows.Forms.TextBox
    Friend WithEvents Co_Printer As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Check_Scanner As System.Windows.Forms.CheckBox
    Friend WithEvents Check_SmartCard As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Pan = New VelriTec.FxPanel
        Me.Check_SmartCard = New System.Windows.Forms.CheckBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Check_Scanner = New System.Windows.Forms.CheckBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.T_Chiave = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.T_Porta = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Co_Printer = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Co_Ping = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Co_Valuta = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Co_Lingua = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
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
        Me.Pan.Controls.Add(Me.Check_SmartCard)
        Me.Pan.Controls.Add(Me.Label13)
        Me.Pan.Controls.Add(Me.Check_Scanner)
        Me.Pan.Controls.Add(Me.Label12)
        Me.Pan.Controls.Add(Me.Label10)
        Me.Pan.Controls.Add(Me.T_Chiave)
        Me.Pan.Controls.Add(Me.Label11)
        Me.Pan.Controls.Add(Me.Label9)
        Me.Pan.Controls.Add(Me.Label8)
        Me.Pan.Controls.Add(Me.T_Porta)
        Me.Pan.Controls.Add(Me.Label4)
        Me.Pan.Controls.Add(Me.Co_Printer)
        Me.Pan.Controls.Add(Me.Label7)
        Me.Pan.Controls.Add(Me.Label6)
        Me.Pan.Controls.Add(Me.Co_Ping)
        Me.Pan.Controls.Add(Me.Label5)
        Me.Pan.Controls.Add(Me.Co_Valuta)
        Me.Pan.Controls.Add(Me.Label1)
        Me.Pan.Controls.Add(Me.Co_Lingua)
        Me.Pan.Controls.Add(Me.Label2)
        Me.Pan.Controls.Add(Me.Label3)
        Me.Pan.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan.Location = New System.Drawing.Point(10, 10)
        Me.Pan.Name = "Pan"
        Me.Pan.Size = New System.Drawing.Size(430, 305)
        Me.Pan.TabIndex = 100
        Me.Pan.Titolo = "Server - Impostazioni Generali"
        Me.Pan.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan.Titolo_Height = "20"
        '
        'Check_SmartCard
        '
        Me.Check_SmartCard.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_SmartCard.Location = New System.Drawing.Point(235, 275)
        Me.Check_SmartCard.Name = "Check_SmartCard"
        Me.Check_SmartCard.Size = New System.Drawing.Size(180, 20)
        Me.Check_SmartCard.TabIndex = 139
        Me.Check_SmartCard.Text = "Disabilita"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(230, 250)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(185, 22)
        Me.Label13.TabIndex = 138
        Me.Label13.Text = "Smart Card"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Check_Scanner
        '
        Me.Check_Scanner.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_Scanner.Location = New System.Drawing.Point(15, 275)
        Me.Check_Scanner.Name = "Check_Scanner"
        Me.Check_Scanner.Size = New System.Drawing.Size(180, 20)
        Me.Check_Scanner.TabIndex = 137
        Me.Check_Scanner.Text = "Abilita Utilizzo Scanner"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(10, 250)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(185, 22)
        Me.Label12.TabIndex = 136
        Me.Label12.Text = "Scanner"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(245, 140)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(170, 22)
        Me.Label10.TabIndex = 135
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_Chiave
        '
        Me.T_Chiave.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Chiave.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Chiave.Location = New System.Drawing.Point(155, 140)
        Me.T_Chiave.MaxLength = 6
        Me.T_Chiave.Name = "T_Chiave"
        Me.T_Chiave.Size = New System.Drawing.Size(85, 22)
        Me.T_Chiave.TabIndex = 104
        Me.T_Chiave.Text = ""
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(10, 140)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(140, 22)
        Me.Label11.TabIndex = 134
        Me.Label11.Text = "Chiave di Sicurezza:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(245, 115)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(170, 25)
        Me.Label9.TabIndex = 132
        Me.Label9.Text = "default = 9074"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(10, 195)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(415, 22)
        Me.Label8.TabIndex = 131
        Me.Label8.Text = "Controllo e Fatturazione Stampe"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_Porta
        '
        Me.T_Porta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Porta.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Porta.Location = New System.Drawing.Point(155, 115)
        Me.T_Porta.MaxLength = 6
        Me.T_Porta.Name = "T_Porta"
        Me.T_Porta.Size = New System.Drawing.Size(85, 22)
        Me.T_Porta.TabIndex = 103
        Me.T_Porta.Text = ""
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(10, 115)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(140, 22)
        Me.Label4.TabIndex = 129
        Me.Label4.Text = "Porta Tcp/Ip:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Co_Printer
        '
        Me.Co_Printer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_Printer.Location = New System.Drawing.Point(155, 220)
        Me.Co_Printer.Name = "Co_Printer"
        Me.Co_Printer.Size = New System.Drawing.Size(265, 22)
        Me.Co_Printer.TabIndex = 106
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(10, 220)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(140, 22)
        Me.Label7.TabIndex = 127
        Me.Label7.Text = "Gestite da:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(245, 165)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 22)
        Me.Label6.TabIndex = 126
        Me.Label6.Text = "sec."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Co_Ping
        '
        Me.Co_Ping.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_Ping.Location = New System.Drawing.Point(155, 165)
        Me.Co_Ping.Name = "Co_Ping"
        Me.Co_Ping.Size = New System.Drawing.Size(85, 22)
        Me.Co_Ping.TabIndex = 105
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(10, 165)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(140, 22)
        Me.Label5.TabIndex = 125
        Me.Label5.Text = "Intervallo Ping:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Co_Valuta
        '
        Me.Co_Valuta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_Valuta.Location = New System.Drawing.Point(155, 55)
        Me.Co_Valuta.Name = "Co_Valuta"
        Me.Co_Valuta.Size = New System.Drawing.Size(265, 22)
        Me.Co_Valuta.TabIndex = 102
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(10, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 22)
        Me.Label1.TabIndex = 123
        Me.Label1.Text = "Valuta Predefinita:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Co_Lingua
        '
        Me.Co_Lingua.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_Lingua.Location = New System.Drawing.Point(155, 30)
        Me.Co_Lingua.Name = "Co_Lingua"
        Me.Co_Lingua.Size = New System.Drawing.Size(265, 22)
        Me.Co_Lingua.TabIndex = 101
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(10, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(140, 22)
        Me.Label2.TabIndex = 121
        Me.Label2.Text = "Lingua Programma:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(15, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(400, 22)
        Me.Label3.TabIndex = 118
        Me.Label3.Text = "Connettività"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Opz_Srv_01
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(682, 381)
        Me.Controls.Add(Me.Pan)
        Me.Name = "Opz_Srv_01"
        Me.Text = "Fr_Srv_01"
        Me.Pan.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
