<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Postazioni_Ora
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
Friend WithEvents Label1 As System.Windows.Forms.Label
Friend WithEvents Label2 As System.Windows.Forms.Label
Friend WithEvents Pan_Tot As VelriTec.FxPanel
Friend WithEvents Btn_Ok As VelriTec.FxButton
Friend WithEvents Btn_Annulla As VelriTec.FxButton
Friend WithEvents C_Ora_Avvio As System.Windows.Forms.ComboBox
Friend WithEvents C_Minuti_Avvio As System.Windows.Forms.ComboBox
Friend WithEvents Label3 As System.Windows.Forms.Label
Friend WithEvents Label4 As System.Windows.Forms.Label
Friend WithEvents C_Minuti_Chiudi As System.Windows.Forms.ComboBox
Friend WithEvents C_Ora_Chiudi As System.Windows.Forms.ComboBox
Friend WithEvents Chk_Applica As System.Windows.Forms.CheckBox

'Required by the Windows Form Designer
Private components As System.ComponentModel.IContainer

'NOTE: The following procedure is required by the Windows Form Designer
'It can be modified using the Windows Form Designer.  
'Do not modify it using the code editor.
<System.Diagnostics.DebuggerStepThrough()> _
Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Postazioni_Ora))
    Me.Label1 = New System.Windows.Forms.Label
    Me.Label2 = New System.Windows.Forms.Label
    Me.Pan_Tot = New VelriTec.FxPanel
    Me.Chk_Applica = New System.Windows.Forms.CheckBox
    Me.Label4 = New System.Windows.Forms.Label
    Me.C_Minuti_Chiudi = New System.Windows.Forms.ComboBox
    Me.C_Ora_Chiudi = New System.Windows.Forms.ComboBox
    Me.Label3 = New System.Windows.Forms.Label
    Me.C_Minuti_Avvio = New System.Windows.Forms.ComboBox
    Me.C_Ora_Avvio = New System.Windows.Forms.ComboBox
    Me.Btn_Ok = New VelriTec.FxButton(Me.components)
    Me.Btn_Annulla = New VelriTec.FxButton(Me.components)
    Me.Pan_Tot.SuspendLayout()
    Me.SuspendLayout()
    '
    'Label1
    '
    Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.Location = New System.Drawing.Point(8, 48)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(152, 20)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "Ora Avvio"
    '
    'Label2
    '
    Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.Location = New System.Drawing.Point(8, 80)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(152, 20)
    Me.Label2.TabIndex = 1
    Me.Label2.Text = "Ora Spegnimento"
    '
    'Pan_Tot
    '
    Me.Pan_Tot.BorderColor = System.Drawing.Color.DimGray
    Me.Pan_Tot.BorderSize = 1
    Me.Pan_Tot.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Pan_Tot.Controls.Add(Me.Chk_Applica)
    Me.Pan_Tot.Controls.Add(Me.Label4)
    Me.Pan_Tot.Controls.Add(Me.C_Minuti_Chiudi)
    Me.Pan_Tot.Controls.Add(Me.C_Ora_Chiudi)
    Me.Pan_Tot.Controls.Add(Me.Label3)
    Me.Pan_Tot.Controls.Add(Me.C_Minuti_Avvio)
    Me.Pan_Tot.Controls.Add(Me.C_Ora_Avvio)
    Me.Pan_Tot.Controls.Add(Me.Label1)
    Me.Pan_Tot.Controls.Add(Me.Label2)
    Me.Pan_Tot.Location = New System.Drawing.Point(0, 0)
    Me.Pan_Tot.Name = "Pan_Tot"
    Me.Pan_Tot.Size = New System.Drawing.Size(360, 160)
    Me.Pan_Tot.TabIndex = 24
    Me.Pan_Tot.Titolo = "Orario spegnimento / accensione postazioni"
    Me.Pan_Tot.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Pan_Tot.Titolo_Height = "20"
    Me.Pan_Tot.Titolo_Shadow = True
    '
    'Chk_Applica
    '
    Me.Chk_Applica.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
    Me.Chk_Applica.Location = New System.Drawing.Point(8, 120)
    Me.Chk_Applica.Name = "Chk_Applica"
    Me.Chk_Applica.Size = New System.Drawing.Size(336, 20)
    Me.Chk_Applica.TabIndex = 8
    Me.Chk_Applica.Text = "Applica per tutti le postazioni"
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label4.Location = New System.Drawing.Point(256, 80)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(10, 19)
    Me.Label4.TabIndex = 7
    Me.Label4.Text = ":"
    '
    'C_Minuti_Chiudi
    '
    Me.C_Minuti_Chiudi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.C_Minuti_Chiudi.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.C_Minuti_Chiudi.Location = New System.Drawing.Point(272, 80)
    Me.C_Minuti_Chiudi.Name = "C_Minuti_Chiudi"
    Me.C_Minuti_Chiudi.Size = New System.Drawing.Size(72, 22)
    Me.C_Minuti_Chiudi.TabIndex = 6
    '
    'C_Ora_Chiudi
    '
    Me.C_Ora_Chiudi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.C_Ora_Chiudi.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.C_Ora_Chiudi.Location = New System.Drawing.Point(176, 80)
    Me.C_Ora_Chiudi.Name = "C_Ora_Chiudi"
    Me.C_Ora_Chiudi.Size = New System.Drawing.Size(72, 22)
    Me.C_Ora_Chiudi.TabIndex = 5
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.Location = New System.Drawing.Point(256, 48)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(10, 19)
    Me.Label3.TabIndex = 4
    Me.Label3.Text = ":"
    '
    'C_Minuti_Avvio
    '
    Me.C_Minuti_Avvio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.C_Minuti_Avvio.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.C_Minuti_Avvio.Location = New System.Drawing.Point(272, 48)
    Me.C_Minuti_Avvio.Name = "C_Minuti_Avvio"
    Me.C_Minuti_Avvio.Size = New System.Drawing.Size(72, 22)
    Me.C_Minuti_Avvio.TabIndex = 3
    '
    'C_Ora_Avvio
    '
    Me.C_Ora_Avvio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.C_Ora_Avvio.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.C_Ora_Avvio.Location = New System.Drawing.Point(176, 48)
    Me.C_Ora_Avvio.Name = "C_Ora_Avvio"
    Me.C_Ora_Avvio.Size = New System.Drawing.Size(72, 22)
    Me.C_Ora_Avvio.TabIndex = 2
    '
    'Btn_Ok
    '
    Me.Btn_Ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Btn_Ok.BorderShadow = VelriTec.FxButton.ShadowEnum.No
    Me.Btn_Ok.Cursor = System.Windows.Forms.Cursors.Hand
    Me.Btn_Ok.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Btn_Ok.Image = CType(resources.GetObject("Btn_Ok.Image"), System.Drawing.Image)
    Me.Btn_Ok.Image_Disable = Nothing
    Me.Btn_Ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.Btn_Ok.Location = New System.Drawing.Point(160, 168)
    Me.Btn_Ok.Name = "Btn_Ok"
    Me.Btn_Ok.Size = New System.Drawing.Size(90, 20)
    Me.Btn_Ok.TabIndex = 25
    Me.Btn_Ok.Text = "Salva"
    '
    'Btn_Annulla
    '
    Me.Btn_Annulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Btn_Annulla.BorderShadow = VelriTec.FxButton.ShadowEnum.No
    Me.Btn_Annulla.Cursor = System.Windows.Forms.Cursors.Hand
    Me.Btn_Annulla.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Btn_Annulla.Image = CType(resources.GetObject("Btn_Annulla.Image"), System.Drawing.Image)
    Me.Btn_Annulla.Image_BackColor = System.Drawing.Color.Maroon
    Me.Btn_Annulla.Image_Disable = Nothing
    Me.Btn_Annulla.Image_OverColor = System.Drawing.Color.Red
    Me.Btn_Annulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.Btn_Annulla.Location = New System.Drawing.Point(264, 168)
    Me.Btn_Annulla.Name = "Btn_Annulla"
    Me.Btn_Annulla.Size = New System.Drawing.Size(90, 20)
    Me.Btn_Annulla.TabIndex = 26
    Me.Btn_Annulla.Text = "Annulla"
    '
    'Fr_Postazioni_Ora
    '
    Me.AutoScale = False
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.ClientSize = New System.Drawing.Size(360, 200)
    Me.Controls.Add(Me.Btn_Annulla)
    Me.Controls.Add(Me.Btn_Ok)
    Me.Controls.Add(Me.Pan_Tot)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
    Me.Name = "Fr_Postazioni_Ora"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Pan_Tot.ResumeLayout(False)
    Me.ResumeLayout(False)

End Sub

End Class
