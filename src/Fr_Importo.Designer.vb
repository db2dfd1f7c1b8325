<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Importo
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
    Friend WithEvents Btn_Annulla As VelriTec.FxButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents T_Importo_2 As System.Windows.Forms.TextBox
    Friend WithEvents L_CampiObbligatori As System.Windows.Forms.Label
    Friend WithEvents T_Importo_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Btn_Ok As VelriTec.FxButton
    Friend WithEvents chk_Pausa As System.Windows.Forms.CheckBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: the following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Importo))
        Me.Btn_Annulla = New VelriTec.FxButton(Me.components)
        Me.Label3 = New System.Windows.Forms.Label
        Me.T_Importo_1 = New System.Windows.Forms.TextBox
        Me.Btn_Ok = New VelriTec.FxButton(Me.components)
        Me.L_CampiObbligatori = New System.Windows.Forms.Label
        Me.T_Importo_2 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.chk_Pausa = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'Btn_Annulla
        '
        Me.Btn_Annulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Annulla.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Annulla.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Annulla.Image = CType(resources.GetObject("Btn_Annulla.Image"), System.Drawing.Image)
        Me.Btn_Annulla.Image_BackColor = System.Drawing.Color.Maroon
        Me.Btn_Annulla.Image_Disable = Nothing
        Me.Btn_Annulla.Image_OverColor = System.Drawing.Color.Red
        Me.Btn_Annulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Annulla.Location = New System.Drawing.Point(240, 39)
        Me.Btn_Annulla.Name = "Btn_Annulla"
        Me.Btn_Annulla.Size = New System.Drawing.Size(90, 20)
        Me.Btn_Annulla.TabIndex = 3
        Me.Btn_Annulla.Text = "Annulla"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(245, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 22)
        Me.Label3.TabIndex = 216
        Me.Label3.Text = "*"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_Importo_1
        '
        Me.T_Importo_1.BackColor = System.Drawing.Color.White
        Me.T_Importo_1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Importo_1.Location = New System.Drawing.Point(145, 5)
        Me.T_Importo_1.MaxLength = 5
        Me.T_Importo_1.Name = "T_Importo_1"
        Me.T_Importo_1.Size = New System.Drawing.Size(50, 22)
        Me.T_Importo_1.TabIndex = 0
        Me.T_Importo_1.Text = "0"
        Me.T_Importo_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Btn_Ok
        '
        Me.Btn_Ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Ok.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Ok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Ok.Image = CType(resources.GetObject("Btn_Ok.Image"), System.Drawing.Image)
        Me.Btn_Ok.Image_Disable = Nothing
        Me.Btn_Ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ok.Location = New System.Drawing.Point(145, 39)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(90, 20)
        Me.Btn_Ok.TabIndex = 2
        Me.Btn_Ok.Text = "OK"
        '
        'L_CampiObbligatori
        '
        Me.L_CampiObbligatori.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_CampiObbligatori.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_CampiObbligatori.ForeColor = System.Drawing.Color.Red
        Me.L_CampiObbligatori.Location = New System.Drawing.Point(5, 39)
        Me.L_CampiObbligatori.Name = "L_CampiObbligatori"
        Me.L_CampiObbligatori.Size = New System.Drawing.Size(135, 20)
        Me.L_CampiObbligatori.TabIndex = 219
        Me.L_CampiObbligatori.Text = "* = campi obbligatori"
        Me.L_CampiObbligatori.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_Importo_2
        '
        Me.T_Importo_2.BackColor = System.Drawing.Color.White
        Me.T_Importo_2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Importo_2.Location = New System.Drawing.Point(210, 5)
        Me.T_Importo_2.MaxLength = 2
        Me.T_Importo_2.Name = "T_Importo_2"
        Me.T_Importo_2.Size = New System.Drawing.Size(30, 22)
        Me.T_Importo_2.TabIndex = 1
        Me.T_Importo_2.Text = "00"
        Me.T_Importo_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(195, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(15, 22)
        Me.Label4.TabIndex = 215
        Me.Label4.Text = ","
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 22)
        Me.Label1.TabIndex = 220
        Me.Label1.Text = "Importo:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk_Pausa
        '
        Me.chk_Pausa.Location = New System.Drawing.Point(355, 25)
        Me.chk_Pausa.Name = "chk_Pausa"
        Me.chk_Pausa.Size = New System.Drawing.Size(325, 20)
        Me.chk_Pausa.TabIndex = 221
        Me.chk_Pausa.Text = "Stampante in pausa"
        '
        'Fr_Importo
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(337, 65)
        Me.Controls.Add(Me.chk_Pausa)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Btn_Annulla)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.T_Importo_1)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.L_CampiObbligatori)
        Me.Controls.Add(Me.T_Importo_2)
        Me.Controls.Add(Me.Label4)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Importo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importo"
        Me.ResumeLayout(False)

    End Sub

End Class
