<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uc_servizio
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents L_Time_Inizio As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Btn_Stop As VelriTec.FxButton
    Friend WithEvents L_Credito As System.Windows.Forms.Label
    Friend WithEvents L_Servizio As System.Windows.Forms.Label
    Friend WithEvents Btn_Scheda As VelriTec.FxButton
    Friend WithEvents L_Luogo As System.Windows.Forms.Label
    Friend WithEvents Pan As VelriTec.FxPanel
    Friend WithEvents L_Titolo_Luogo As System.Windows.Forms.Label
    Friend WithEvents L_Titolo_Servizio As System.Windows.Forms.Label
    Friend WithEvents L_Titolo_Inizio As System.Windows.Forms.Label
    Friend WithEvents L_Titolo_Saldo As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(uc_servizio))
        Me.Btn_Scheda = New VelriTec.FxButton(Me.components)
        Me.L_Credito = New System.Windows.Forms.Label
        Me.Btn_Stop = New VelriTec.FxButton(Me.components)
        Me.L_Servizio = New System.Windows.Forms.Label
        Me.L_Time_Inizio = New System.Windows.Forms.Label
        Me.L_Luogo = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Pan = New VelriTec.FxPanel
        Me.L_Titolo_Luogo = New System.Windows.Forms.Label
        Me.L_Titolo_Servizio = New System.Windows.Forms.Label
        Me.L_Titolo_Inizio = New System.Windows.Forms.Label
        Me.L_Titolo_Saldo = New System.Windows.Forms.Label
        Me.Pan.SuspendLayout()
        Me.SuspendLayout()
        '
        'Btn_Scheda
        '
        Me.Btn_Scheda.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Scheda.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Scheda.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Scheda.ForeColor = System.Drawing.Color.Black
        Me.Btn_Scheda.Gradient_Color = System.Drawing.Color.Black
        Me.Btn_Scheda.Gradient_OverColor = System.Drawing.Color.DimGray
        Me.Btn_Scheda.Image = CType(resources.GetObject("Btn_Scheda.Image"), System.Drawing.Image)
        Me.Btn_Scheda.Image_Disable = CType(resources.GetObject("Btn_Scheda.Image_Disable"), System.Drawing.Image)
        Me.Btn_Scheda.Location = New System.Drawing.Point(160, 20)
        Me.Btn_Scheda.Name = "Btn_Scheda"
        Me.Btn_Scheda.Size = New System.Drawing.Size(25, 20)
        Me.Btn_Scheda.TabIndex = 32
        Me.Btn_Scheda.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Btn_Scheda, "Scheda Cliente")
        '
        'L_Credito
        '
        Me.L_Credito.BackColor = System.Drawing.SystemColors.ControlLight
        Me.L_Credito.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Credito.Location = New System.Drawing.Point(70, 65)
        Me.L_Credito.Name = "L_Credito"
        Me.L_Credito.Size = New System.Drawing.Size(85, 14)
        Me.L_Credito.TabIndex = 31
        Me.L_Credito.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_Stop
        '
        Me.Btn_Stop.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Stop.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Stop.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Stop.ForeColor = System.Drawing.Color.Black
        Me.Btn_Stop.Gradient_Color = System.Drawing.Color.Black
        Me.Btn_Stop.Gradient_OverColor = System.Drawing.Color.DimGray
        Me.Btn_Stop.Image = CType(resources.GetObject("Btn_Stop.Image"), System.Drawing.Image)
        Me.Btn_Stop.Image_Disable = CType(resources.GetObject("Btn_Stop.Image_Disable"), System.Drawing.Image)
        Me.Btn_Stop.Location = New System.Drawing.Point(160, 45)
        Me.Btn_Stop.Name = "Btn_Stop"
        Me.Btn_Stop.Size = New System.Drawing.Size(25, 20)
        Me.Btn_Stop.TabIndex = 29
        Me.Btn_Stop.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Btn_Stop, "Stop Servizio")
        '
        'L_Servizio
        '
        Me.L_Servizio.BackColor = System.Drawing.SystemColors.ControlLight
        Me.L_Servizio.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Servizio.Location = New System.Drawing.Point(70, 35)
        Me.L_Servizio.Name = "L_Servizio"
        Me.L_Servizio.Size = New System.Drawing.Size(85, 14)
        Me.L_Servizio.TabIndex = 13
        Me.L_Servizio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Time_Inizio
        '
        Me.L_Time_Inizio.BackColor = System.Drawing.SystemColors.ControlLight
        Me.L_Time_Inizio.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Time_Inizio.Location = New System.Drawing.Point(70, 50)
        Me.L_Time_Inizio.Name = "L_Time_Inizio"
        Me.L_Time_Inizio.Size = New System.Drawing.Size(85, 14)
        Me.L_Time_Inizio.TabIndex = 11
        Me.L_Time_Inizio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Luogo
        '
        Me.L_Luogo.BackColor = System.Drawing.SystemColors.ControlLight
        Me.L_Luogo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Luogo.Location = New System.Drawing.Point(70, 20)
        Me.L_Luogo.Name = "L_Luogo"
        Me.L_Luogo.Size = New System.Drawing.Size(85, 14)
        Me.L_Luogo.TabIndex = 33
        Me.L_Luogo.Text = "Cabina 5"
        Me.L_Luogo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pan
        '
        Me.Pan.BorderColor = System.Drawing.Color.DimGray
        Me.Pan.BorderSize = 1
        Me.Pan.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan.Controls.Add(Me.L_Titolo_Saldo)
        Me.Pan.Controls.Add(Me.L_Titolo_Luogo)
        Me.Pan.Controls.Add(Me.L_Titolo_Servizio)
        Me.Pan.Controls.Add(Me.L_Titolo_Inizio)
        Me.Pan.Controls.Add(Me.L_Credito)
        Me.Pan.Controls.Add(Me.Btn_Stop)
        Me.Pan.Controls.Add(Me.L_Servizio)
        Me.Pan.Controls.Add(Me.L_Time_Inizio)
        Me.Pan.Controls.Add(Me.L_Luogo)
        Me.Pan.Controls.Add(Me.Btn_Scheda)
        Me.Pan.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan.Location = New System.Drawing.Point(0, 0)
        Me.Pan.Name = "Pan"
        Me.Pan.Size = New System.Drawing.Size(190, 85)
        Me.Pan.TabIndex = 12
        Me.Pan.Titolo = "cliente"
        Me.Pan.Titolo_Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan.Titolo_Height = "17"
        Me.Pan.Titolo_Shadow = True
        Me.Pan.Titolo_TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'L_Titolo_Luogo
        '
        Me.L_Titolo_Luogo.BackColor = System.Drawing.Color.Transparent
        Me.L_Titolo_Luogo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Titolo_Luogo.ForeColor = System.Drawing.Color.Black
        Me.L_Titolo_Luogo.Location = New System.Drawing.Point(5, 20)
        Me.L_Titolo_Luogo.Name = "L_Titolo_Luogo"
        Me.L_Titolo_Luogo.Size = New System.Drawing.Size(60, 15)
        Me.L_Titolo_Luogo.TabIndex = 51
        Me.L_Titolo_Luogo.Text = "Luogo:"
        Me.L_Titolo_Luogo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Titolo_Servizio
        '
        Me.L_Titolo_Servizio.BackColor = System.Drawing.Color.Transparent
        Me.L_Titolo_Servizio.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Titolo_Servizio.ForeColor = System.Drawing.Color.Black
        Me.L_Titolo_Servizio.Location = New System.Drawing.Point(5, 35)
        Me.L_Titolo_Servizio.Name = "L_Titolo_Servizio"
        Me.L_Titolo_Servizio.Size = New System.Drawing.Size(60, 15)
        Me.L_Titolo_Servizio.TabIndex = 53
        Me.L_Titolo_Servizio.Text = "Servizio:"
        Me.L_Titolo_Servizio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Titolo_Inizio
        '
        Me.L_Titolo_Inizio.BackColor = System.Drawing.Color.Transparent
        Me.L_Titolo_Inizio.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Titolo_Inizio.ForeColor = System.Drawing.Color.Black
        Me.L_Titolo_Inizio.Location = New System.Drawing.Point(5, 50)
        Me.L_Titolo_Inizio.Name = "L_Titolo_Inizio"
        Me.L_Titolo_Inizio.Size = New System.Drawing.Size(60, 15)
        Me.L_Titolo_Inizio.TabIndex = 52
        Me.L_Titolo_Inizio.Text = "Inizio:"
        Me.L_Titolo_Inizio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Titolo_Saldo
        '
        Me.L_Titolo_Saldo.BackColor = System.Drawing.Color.Transparent
        Me.L_Titolo_Saldo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Titolo_Saldo.ForeColor = System.Drawing.Color.Black
        Me.L_Titolo_Saldo.Location = New System.Drawing.Point(5, 65)
        Me.L_Titolo_Saldo.Name = "L_Titolo_Saldo"
        Me.L_Titolo_Saldo.Size = New System.Drawing.Size(60, 15)
        Me.L_Titolo_Saldo.TabIndex = 54
        Me.L_Titolo_Saldo.Text = "Saldo:"
        Me.L_Titolo_Saldo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'uc_servizio
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.Pan)
        Me.Name = "uc_servizio"
        Me.Size = New System.Drawing.Size(190, 85)
        Me.Pan.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
