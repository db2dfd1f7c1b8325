<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Rec_Abbonamenti_Rinnova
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
    Friend WithEvents Btn_Ok As FxButton
    Friend WithEvents Btn_Annulla As FxButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents T_Valuta2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents T_Valuta1 As System.Windows.Forms.TextBox
    Friend WithEvents L_Valuta As System.Windows.Forms.Label
    Friend WithEvents Data_1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Data_2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents FxPanel1 As VelriTec.FxPanel
    Friend WithEvents L_Abbonamento As System.Windows.Forms.Label
    Friend WithEvents Pan_Check As VelriTec.FxPanel
    Friend WithEvents L_Nome As System.Windows.Forms.Label
    Friend WithEvents FxPanel2 As VelriTec.FxPanel
    Friend WithEvents L_Obb_Nome As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Rec_Abbonamenti_Rinnova))
        Me.Btn_Ok = New VelriTec.FxButton(Me.components)
        Me.Btn_Annulla = New VelriTec.FxButton(Me.components)
        Me.Data_1 = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Data_2 = New System.Windows.Forms.DateTimePicker
        Me.T_Valuta2 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.T_Valuta1 = New System.Windows.Forms.TextBox
        Me.L_Valuta = New System.Windows.Forms.Label
        Me.FxPanel1 = New VelriTec.FxPanel
        Me.L_Abbonamento = New System.Windows.Forms.Label
        Me.Pan_Check = New VelriTec.FxPanel
        Me.L_Nome = New System.Windows.Forms.Label
        Me.FxPanel2 = New VelriTec.FxPanel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.L_Obb_Nome = New System.Windows.Forms.Label
        Me.FxPanel1.SuspendLayout()
        Me.Pan_Check.SuspendLayout()
        Me.FxPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Btn_Ok
        '
        Me.Btn_Ok.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Ok.Image = CType(resources.GetObject("Btn_Ok.Image"), System.Drawing.Image)
        Me.Btn_Ok.Image_Disable = Nothing
        Me.Btn_Ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ok.Location = New System.Drawing.Point(55, 260)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(100, 20)
        Me.Btn_Ok.TabIndex = 10
        Me.Btn_Ok.Text = "Avanti"
        '
        'Btn_Annulla
        '
        Me.Btn_Annulla.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Annulla.Image = CType(resources.GetObject("Btn_Annulla.Image"), System.Drawing.Image)
        Me.Btn_Annulla.Image_BackColor = System.Drawing.Color.Maroon
        Me.Btn_Annulla.Image_Disable = Nothing
        Me.Btn_Annulla.Image_OverColor = System.Drawing.Color.Red
        Me.Btn_Annulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Annulla.Location = New System.Drawing.Point(160, 260)
        Me.Btn_Annulla.Name = "Btn_Annulla"
        Me.Btn_Annulla.Size = New System.Drawing.Size(100, 20)
        Me.Btn_Annulla.TabIndex = 11
        Me.Btn_Annulla.Text = "Annulla"
        '
        'Data_1
        '
        Me.Data_1.Checked = False
        Me.Data_1.CustomFormat = "dd MMM yyyy"
        Me.Data_1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Data_1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Data_1.Location = New System.Drawing.Point(85, 30)
        Me.Data_1.Name = "Data_1"
        Me.Data_1.Size = New System.Drawing.Size(140, 26)
        Me.Data_1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(5, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 26)
        Me.Label1.TabIndex = 52
        Me.Label1.Text = "Dalla Data:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(5, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 26)
        Me.Label2.TabIndex = 53
        Me.Label2.Text = "Alla Data:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Data_2
        '
        Me.Data_2.Checked = False
        Me.Data_2.CustomFormat = "dd MMM yyyy"
        Me.Data_2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Data_2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Data_2.Location = New System.Drawing.Point(85, 60)
        Me.Data_2.Name = "Data_2"
        Me.Data_2.Size = New System.Drawing.Size(140, 26)
        Me.Data_2.TabIndex = 2
        '
        'T_Valuta2
        '
        Me.T_Valuta2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Valuta2.Location = New System.Drawing.Point(165, 90)
        Me.T_Valuta2.MaxLength = 2
        Me.T_Valuta2.Name = "T_Valuta2"
        Me.T_Valuta2.Size = New System.Drawing.Size(30, 26)
        Me.T_Valuta2.TabIndex = 4
        Me.T_Valuta2.Text = "00"
        Me.T_Valuta2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(150, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 20)
        Me.Label3.TabIndex = 58
        Me.Label3.Text = ","
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'T_Valuta1
        '
        Me.T_Valuta1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Valuta1.Location = New System.Drawing.Point(85, 90)
        Me.T_Valuta1.MaxLength = 5
        Me.T_Valuta1.Name = "T_Valuta1"
        Me.T_Valuta1.Size = New System.Drawing.Size(65, 26)
        Me.T_Valuta1.TabIndex = 3
        Me.T_Valuta1.Text = "0"
        Me.T_Valuta1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'L_Valuta
        '
        Me.L_Valuta.Location = New System.Drawing.Point(5, 90)
        Me.L_Valuta.Name = "L_Valuta"
        Me.L_Valuta.Size = New System.Drawing.Size(75, 26)
        Me.L_Valuta.TabIndex = 57
        Me.L_Valuta.Text = "Importo:"
        Me.L_Valuta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FxPanel1
        '
        Me.FxPanel1.BorderColor = System.Drawing.Color.DimGray
        Me.FxPanel1.BorderSize = 1
        Me.FxPanel1.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right) _
                    Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FxPanel1.Controls.Add(Me.L_Abbonamento)
        Me.FxPanel1.Location = New System.Drawing.Point(10, 65)
        Me.FxPanel1.Name = "FxPanel1"
        Me.FxPanel1.Size = New System.Drawing.Size(250, 50)
        Me.FxPanel1.TabIndex = 110
        Me.FxPanel1.Titolo = "Nome Abbonamento"
        Me.FxPanel1.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FxPanel1.Titolo_Height = "20"
        Me.FxPanel1.Titolo_Shadow = True
        '
        'L_Abbonamento
        '
        Me.L_Abbonamento.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Abbonamento.Location = New System.Drawing.Point(5, 25)
        Me.L_Abbonamento.Name = "L_Abbonamento"
        Me.L_Abbonamento.Size = New System.Drawing.Size(240, 20)
        Me.L_Abbonamento.TabIndex = 41
        Me.L_Abbonamento.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pan_Check
        '
        Me.Pan_Check.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Check.BorderSize = 1
        Me.Pan_Check.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right) _
                    Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Pan_Check.Controls.Add(Me.L_Nome)
        Me.Pan_Check.Location = New System.Drawing.Point(10, 10)
        Me.Pan_Check.Name = "Pan_Check"
        Me.Pan_Check.Size = New System.Drawing.Size(250, 50)
        Me.Pan_Check.TabIndex = 100
        Me.Pan_Check.Titolo = "Cliente"
        Me.Pan_Check.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Check.Titolo_Height = "20"
        Me.Pan_Check.Titolo_Shadow = True
        '
        'L_Nome
        '
        Me.L_Nome.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Nome.Location = New System.Drawing.Point(5, 25)
        Me.L_Nome.Name = "L_Nome"
        Me.L_Nome.Size = New System.Drawing.Size(240, 20)
        Me.L_Nome.TabIndex = 47
        Me.L_Nome.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FxPanel2
        '
        Me.FxPanel2.BorderColor = System.Drawing.Color.DimGray
        Me.FxPanel2.BorderSize = 1
        Me.FxPanel2.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right) _
                    Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FxPanel2.Controls.Add(Me.Label5)
        Me.FxPanel2.Controls.Add(Me.Label4)
        Me.FxPanel2.Controls.Add(Me.L_Obb_Nome)
        Me.FxPanel2.Controls.Add(Me.Label2)
        Me.FxPanel2.Controls.Add(Me.L_Valuta)
        Me.FxPanel2.Controls.Add(Me.Label3)
        Me.FxPanel2.Controls.Add(Me.T_Valuta1)
        Me.FxPanel2.Controls.Add(Me.Data_1)
        Me.FxPanel2.Controls.Add(Me.T_Valuta2)
        Me.FxPanel2.Controls.Add(Me.Label1)
        Me.FxPanel2.Controls.Add(Me.Data_2)
        Me.FxPanel2.Location = New System.Drawing.Point(10, 120)
        Me.FxPanel2.Name = "FxPanel2"
        Me.FxPanel2.Size = New System.Drawing.Size(250, 135)
        Me.FxPanel2.TabIndex = 0
        Me.FxPanel2.Titolo = "Nome Abbonamento"
        Me.FxPanel2.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FxPanel2.Titolo_Height = "20"
        Me.FxPanel2.Titolo_Shadow = True
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(200, 90)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(15, 22)
        Me.Label5.TabIndex = 118
        Me.Label5.Text = "*"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(230, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(15, 22)
        Me.Label4.TabIndex = 117
        Me.Label4.Text = "*"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Obb_Nome
        '
        Me.L_Obb_Nome.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Obb_Nome.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_Nome.Location = New System.Drawing.Point(230, 30)
        Me.L_Obb_Nome.Name = "L_Obb_Nome"
        Me.L_Obb_Nome.Size = New System.Drawing.Size(15, 22)
        Me.L_Obb_Nome.TabIndex = 116
        Me.L_Obb_Nome.Text = "*"
        Me.L_Obb_Nome.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Fr_Rec_Abbonamenti_Rinnova
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(269, 288)
        Me.Controls.Add(Me.FxPanel2)
        Me.Controls.Add(Me.FxPanel1)
        Me.Controls.Add(Me.Pan_Check)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.Btn_Annulla)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Fr_Rec_Abbonamenti_Rinnova"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Rinnova Abbonamenti"
        Me.FxPanel1.ResumeLayout(False)
        Me.Pan_Check.ResumeLayout(False)
        Me.FxPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
