<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Opz_Srv_05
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
    Friend WithEvents Check_Cassa As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Check_Report As System.Windows.Forms.CheckBox
    Friend WithEvents Pan_Mail As System.Windows.Forms.Panel
    Friend WithEvents Pan As VelriTec.FxPanel

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Pan = New VelriTec.FxPanel()
        Me.Check_Cassa = New System.Windows.Forms.CheckBox()
        Me.Check_Report = New System.Windows.Forms.CheckBox()
        Me.Pan_Mail = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.T_Mail_Smtp = New System.Windows.Forms.TextBox()
        Me.T_Mail_M = New System.Windows.Forms.TextBox()
        Me.T_Mail_H = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.T_Mail_Mail = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Pan.SuspendLayout()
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
        Me.Pan.Controls.Add(Me.Check_Cassa)
        Me.Pan.Controls.Add(Me.Check_Report)
        Me.Pan.Controls.Add(Me.Pan_Mail)
        Me.Pan.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan.Location = New System.Drawing.Point(10, 10)
        Me.Pan.Name = "Pan"
        Me.Pan.Size = New System.Drawing.Size(435, 305)
        Me.Pan.TabIndex = 200
        Me.Pan.Titolo = "Server -Report"
        Me.Pan.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan.Titolo_Height = "20"
        '
        'Check_Cassa
        '
        Me.Check_Cassa.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_Cassa.Location = New System.Drawing.Point(7, 170)
        Me.Check_Cassa.Name = "Check_Cassa"
        Me.Check_Cassa.Size = New System.Drawing.Size(420, 20)
        Me.Check_Cassa.TabIndex = 124
        Me.Check_Cassa.Text = "Stampa Scontrino "
        '
        'Check_Report
        '
        Me.Check_Report.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_Report.Location = New System.Drawing.Point(5, 35)
        Me.Check_Report.Name = "Check_Report"
        Me.Check_Report.Size = New System.Drawing.Size(420, 20)
        Me.Check_Report.TabIndex = 123
        Me.Check_Report.Text = "Report Incassi giornalieri"
        '
        'Pan_Mail
        '
        Me.Pan_Mail.Controls.Add(Me.Label10)
        Me.Pan_Mail.Controls.Add(Me.T_Mail_Smtp)
        Me.Pan_Mail.Controls.Add(Me.T_Mail_M)
        Me.Pan_Mail.Controls.Add(Me.T_Mail_H)
        Me.Pan_Mail.Controls.Add(Me.Label7)
        Me.Pan_Mail.Controls.Add(Me.Label8)
        Me.Pan_Mail.Controls.Add(Me.Label9)
        Me.Pan_Mail.Controls.Add(Me.T_Mail_Mail)
        Me.Pan_Mail.Location = New System.Drawing.Point(15, 65)
        Me.Pan_Mail.Name = "Pan_Mail"
        Me.Pan_Mail.Size = New System.Drawing.Size(400, 80)
        Me.Pan_Mail.TabIndex = 122
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(5, 30)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(125, 22)
        Me.Label10.TabIndex = 125
        Me.Label10.Text = "Server Smtp (invio)"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_Mail_Smtp
        '
        Me.T_Mail_Smtp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Mail_Smtp.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Mail_Smtp.Location = New System.Drawing.Point(135, 30)
        Me.T_Mail_Smtp.Name = "T_Mail_Smtp"
        Me.T_Mail_Smtp.Size = New System.Drawing.Size(255, 22)
        Me.T_Mail_Smtp.TabIndex = 123
        Me.T_Mail_Smtp.Text = ""
        '
        'T_Mail_M
        '
        Me.T_Mail_M.Location = New System.Drawing.Point(185, 55)
        Me.T_Mail_M.MaxLength = 2
        Me.T_Mail_M.Name = "T_Mail_M"
        Me.T_Mail_M.Size = New System.Drawing.Size(30, 22)
        Me.T_Mail_M.TabIndex = 125
        Me.T_Mail_M.Text = ""
        Me.T_Mail_M.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'T_Mail_H
        '
        Me.T_Mail_H.Location = New System.Drawing.Point(135, 55)
        Me.T_Mail_H.MaxLength = 2
        Me.T_Mail_H.Name = "T_Mail_H"
        Me.T_Mail_H.Size = New System.Drawing.Size(30, 22)
        Me.T_Mail_H.TabIndex = 124
        Me.T_Mail_H.Text = ""
        Me.T_Mail_H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(170, 55)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(10, 22)
        Me.Label7.TabIndex = 113
        Me.Label7.Text = ":"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(5, 55)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(125, 22)
        Me.Label8.TabIndex = 110
        Me.Label8.Text = "Orario Report:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(5, 5)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(125, 22)
        Me.Label9.TabIndex = 109
        Me.Label9.Text = "Indirizzo E-Mail:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_Mail_Mail
        '
        Me.T_Mail_Mail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Mail_Mail.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Mail_Mail.Location = New System.Drawing.Point(135, 5)
        Me.T_Mail_Mail.Name = "T_Mail_Mail"
        Me.T_Mail_Mail.Size = New System.Drawing.Size(255, 22)
        Me.T_Mail_Mail.TabIndex = 122
        Me.T_Mail_Mail.Text = ""
        '
        'Timer1
        '
        '
        'Opz_Srv_05
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(617, 366)
        Me.Controls.Add(Me.Pan)
        Me.Name = "Opz_Srv_05"
        Me.Text = "Opz_Srv__5"
        Me.Pan.ResumeLayout(False)
        Me.Pan_Mail.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents T_Mail_Smtp As System.Windows.Forms.TextBox
    Friend WithEvents T_Mail_M As System.Windows.Forms.TextBox
    Friend WithEvents T_Mail_H As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents T_Mail_Mail As System.Windows.Forms.TextBox
End Class
