<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Rec_Versa
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Pan_Check As VelriTec.FxPanel
    Friend WithEvents L_Nome As System.Windows.Forms.Label
    Friend WithEvents Panel1 As VelriTec.FxPanel
    Friend WithEvents T_Valuta1 As System.Windows.Forms.TextBox
    Friend WithEvents T_Valuta2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As VelriTec.FxPanel
    Friend WithEvents L_Note As System.Windows.Forms.Label
    Friend WithEvents Btn_Annulla As VelriTec.FxButton
    Friend WithEvents Btn_Ok As VelriTec.FxButton
    Friend WithEvents L_Obb_Nome As System.Windows.Forms.Label
    Friend WithEvents L_Saldo As System.Windows.Forms.Label
    Friend WithEvents Panel2 As VelriTec.FxPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents T_Bonus1 As System.Windows.Forms.TextBox
    Friend WithEvents T_Bonus2 As System.Windows.Forms.TextBox
    Friend WithEvents Chk_Stampa As System.Windows.Forms.CheckBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Rec_Versa))
        Me.Pan_Check = New VelriTec.FxPanel
        Me.L_Nome = New System.Windows.Forms.Label
        Me.Panel1 = New VelriTec.FxPanel
        Me.L_Saldo = New System.Windows.Forms.Label
        Me.T_Valuta1 = New System.Windows.Forms.TextBox
        Me.T_Valuta2 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel3 = New VelriTec.FxPanel
        Me.L_Obb_Nome = New System.Windows.Forms.Label
        Me.L_Note = New System.Windows.Forms.Label
        Me.Btn_Annulla = New VelriTec.FxButton(Me.components)
        Me.Btn_Ok = New VelriTec.FxButton(Me.components)
        Me.Panel2 = New VelriTec.FxPanel
        Me.Label3 = New System.Windows.Forms.Label
        Me.T_Bonus1 = New System.Windows.Forms.TextBox
        Me.T_Bonus2 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Chk_Stampa = New System.Windows.Forms.CheckBox
        Me.Pan_Check.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pan_Check
        '
        Me.Pan_Check.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Check.BorderSize = 1
        Me.Pan_Check.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Check.Controls.Add(Me.L_Nome)
        Me.Pan_Check.Location = New System.Drawing.Point(10, 10)
        Me.Pan_Check.Name = "Pan_Check"
        Me.Pan_Check.Size = New System.Drawing.Size(220, 50)
        Me.Pan_Check.TabIndex = 20
        Me.Pan_Check.Titolo = "Cliente"
        Me.Pan_Check.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Pan_Check.Titolo_Height = "20"
        Me.Pan_Check.Titolo_Shadow = True
        '
        'L_Nome
        '
        Me.L_Nome.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.L_Nome.Location = New System.Drawing.Point(5, 25)
        Me.L_Nome.Name = "L_Nome"
        Me.L_Nome.Size = New System.Drawing.Size(210, 20)
        Me.L_Nome.TabIndex = 47
        Me.L_Nome.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BorderColor = System.Drawing.Color.DimGray
        Me.Panel1.BorderSize = 1
        Me.Panel1.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.L_Saldo)
        Me.Panel1.Location = New System.Drawing.Point(240, 10)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(220, 50)
        Me.Panel1.TabIndex = 21
        Me.Panel1.Titolo = "Saldo Cliente Attuale"
        Me.Panel1.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Panel1.Titolo_Height = "20"
        Me.Panel1.Titolo_Shadow = True
        '
        'L_Saldo
        '
        Me.L_Saldo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.L_Saldo.Location = New System.Drawing.Point(5, 25)
        Me.L_Saldo.Name = "L_Saldo"
        Me.L_Saldo.Size = New System.Drawing.Size(210, 20)
        Me.L_Saldo.TabIndex = 41
        Me.L_Saldo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_Valuta1
        '
        Me.T_Valuta1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.T_Valuta1.Location = New System.Drawing.Point(55, 25)
        Me.T_Valuta1.MaxLength = 5
        Me.T_Valuta1.Name = "T_Valuta1"
        Me.T_Valuta1.Size = New System.Drawing.Size(65, 26)
        Me.T_Valuta1.TabIndex = 1
        Me.T_Valuta1.Text = "0"
        Me.T_Valuta1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_Valuta2
        '
        Me.T_Valuta2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.T_Valuta2.Location = New System.Drawing.Point(135, 25)
        Me.T_Valuta2.MaxLength = 2
        Me.T_Valuta2.Name = "T_Valuta2"
        Me.T_Valuta2.Size = New System.Drawing.Size(30, 26)
        Me.T_Valuta2.TabIndex = 2
        Me.T_Valuta2.Text = "00"
        Me.T_Valuta2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(120, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 20)
        Me.Label1.TabIndex = 43
        Me.Label1.Text = ","
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.BorderColor = System.Drawing.Color.DimGray
        Me.Panel3.BorderSize = 1
        Me.Panel3.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.Controls.Add(Me.L_Obb_Nome)
        Me.Panel3.Controls.Add(Me.T_Valuta1)
        Me.Panel3.Controls.Add(Me.T_Valuta2)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.L_Note)
        Me.Panel3.Location = New System.Drawing.Point(10, 65)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(220, 105)
        Me.Panel3.TabIndex = 0
        Me.Panel3.Titolo = "Importo da Versare"
        Me.Panel3.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Panel3.Titolo_Height = "20"
        Me.Panel3.Titolo_Shadow = True
        '
        'L_Obb_Nome
        '
        Me.L_Obb_Nome.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.L_Obb_Nome.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_Nome.Location = New System.Drawing.Point(170, 25)
        Me.L_Obb_Nome.Name = "L_Obb_Nome"
        Me.L_Obb_Nome.Size = New System.Drawing.Size(15, 22)
        Me.L_Obb_Nome.TabIndex = 115
        Me.L_Obb_Nome.Text = "*"
        Me.L_Obb_Nome.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Note
        '
        Me.L_Note.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.L_Note.Location = New System.Drawing.Point(5, 55)
        Me.L_Note.Name = "L_Note"
        Me.L_Note.Size = New System.Drawing.Size(210, 45)
        Me.L_Note.TabIndex = 44
        Me.L_Note.Text = "se minore di zero il movimento sul saldo cliente sarà considerato come un prelievo"
        Me.L_Note.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Btn_Annulla
        '
        Me.Btn_Annulla.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Annulla.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Annulla.Image = CType(resources.GetObject("Btn_Annulla.Image"), System.Drawing.Image)
        Me.Btn_Annulla.Image_BackColor = System.Drawing.Color.Maroon
        Me.Btn_Annulla.Image_Disable = Nothing
        Me.Btn_Annulla.Image_OverColor = System.Drawing.Color.Red
        Me.Btn_Annulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Annulla.Location = New System.Drawing.Point(370, 180)
        Me.Btn_Annulla.Name = "Btn_Annulla"
        Me.Btn_Annulla.Size = New System.Drawing.Size(90, 20)
        Me.Btn_Annulla.TabIndex = 11
        Me.Btn_Annulla.Text = "Annulla"
        '
        'Btn_Ok
        '
        Me.Btn_Ok.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Ok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Ok.Image = CType(resources.GetObject("Btn_Ok.Image"), System.Drawing.Image)
        Me.Btn_Ok.Image_Disable = Nothing
        Me.Btn_Ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ok.Location = New System.Drawing.Point(270, 180)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(90, 20)
        Me.Btn_Ok.TabIndex = 10
        Me.Btn_Ok.Text = "OK"
        '
        'Panel2
        '
        Me.Panel2.BorderColor = System.Drawing.Color.DimGray
        Me.Panel2.BorderSize = 1
        Me.Panel2.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.T_Bonus1)
        Me.Panel2.Controls.Add(Me.T_Bonus2)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Location = New System.Drawing.Point(240, 65)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(220, 105)
        Me.Panel2.TabIndex = 5
        Me.Panel2.Titolo = "Bonus"
        Me.Panel2.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Panel2.Titolo_Height = "20"
        Me.Panel2.Titolo_Shadow = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(210, 45)
        Me.Label3.TabIndex = 116
        Me.Label3.Text = "L'importo del bonus non verrà conteggiato nella cassa"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'T_Bonus1
        '
        Me.T_Bonus1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.T_Bonus1.Location = New System.Drawing.Point(55, 25)
        Me.T_Bonus1.MaxLength = 5
        Me.T_Bonus1.Name = "T_Bonus1"
        Me.T_Bonus1.Size = New System.Drawing.Size(65, 26)
        Me.T_Bonus1.TabIndex = 6
        Me.T_Bonus1.Text = "0"
        Me.T_Bonus1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T_Bonus2
        '
        Me.T_Bonus2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.T_Bonus2.Location = New System.Drawing.Point(135, 25)
        Me.T_Bonus2.MaxLength = 2
        Me.T_Bonus2.Name = "T_Bonus2"
        Me.T_Bonus2.Size = New System.Drawing.Size(30, 26)
        Me.T_Bonus2.TabIndex = 7
        Me.T_Bonus2.Text = "00"
        Me.T_Bonus2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(120, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(15, 20)
        Me.Label4.TabIndex = 43
        Me.Label4.Text = ","
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Chk_Stampa
        '
        Me.Chk_Stampa.Location = New System.Drawing.Point(10, 180)
        Me.Chk_Stampa.Name = "Chk_Stampa"
        Me.Chk_Stampa.Size = New System.Drawing.Size(250, 20)
        Me.Chk_Stampa.TabIndex = 22
        Me.Chk_Stampa.Text = "Stampa Ricevuta"
        '
        'Fr_Rec_Versa
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(469, 210)
        Me.Controls.Add(Me.Chk_Stampa)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Btn_Annulla)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Pan_Check)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Rec_Versa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Versa su Saldo Cliente"
        Me.Pan_Check.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub


End Class
