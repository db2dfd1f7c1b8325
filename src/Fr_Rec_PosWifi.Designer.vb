<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Rec_PosWifi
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
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Pan_Tot As VelriTec.FxPanel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents B_del As VelriTec.FxButton
    Friend WithEvents T_Desc As System.Windows.Forms.TextBox
    Friend WithEvents B_Salva As VelriTec.FxButton
    Friend WithEvents T_1 As System.Windows.Forms.TextBox

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Rec_PosWifi))
        Me.Pan_Tot = New VelriTec.FxPanel
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.B_del = New VelriTec.FxButton(Me.components)
        Me.T_Desc = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.T_1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.B_Salva = New VelriTec.FxButton(Me.components)
        Me.Pan_Tot.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pan_Tot
        '
        Me.Pan_Tot.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Tot.BorderSize = 1
        Me.Pan_Tot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pan_Tot.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top) _
                    Or System.Windows.Forms.AnchorStyles.Right) _
                    Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Pan_Tot.Controls.Add(Me.Label3)
        Me.Pan_Tot.Controls.Add(Me.Label2)
        Me.Pan_Tot.Controls.Add(Me.B_del)
        Me.Pan_Tot.Controls.Add(Me.T_Desc)
        Me.Pan_Tot.Controls.Add(Me.Label7)
        Me.Pan_Tot.Controls.Add(Me.T_1)
        Me.Pan_Tot.Controls.Add(Me.Label1)
        Me.Pan_Tot.Controls.Add(Me.B_Salva)
        Me.Pan_Tot.Location = New System.Drawing.Point(0, 0)
        Me.Pan_Tot.Name = "Pan_Tot"
        Me.Pan_Tot.Size = New System.Drawing.Size(696, 128)
        Me.Pan_Tot.TabIndex = 26
        Me.Pan_Tot.Titolo = "Inserisci Postazione"
        Me.Pan_Tot.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Tot.Titolo_Height = "20"
        Me.Pan_Tot.Titolo_Shadow = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 24)
        Me.Label3.TabIndex = 320
        Me.Label3.Text = "Descrizione"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 24)
        Me.Label2.TabIndex = 319
        Me.Label2.Text = "Mac Address"
        '
        'B_del
        '
        Me.B_del.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.B_del.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.B_del.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B_del.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_del.Image = CType(resources.GetObject("B_del.Image"), System.Drawing.Image)
        Me.B_del.Image_BackColor = System.Drawing.Color.Maroon
        Me.B_del.Image_Disable = Nothing
        Me.B_del.Image_OverColor = System.Drawing.Color.Red
        Me.B_del.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.B_del.Location = New System.Drawing.Point(427, 95)
        Me.B_del.Name = "B_del"
        Me.B_del.Size = New System.Drawing.Size(120, 20)
        Me.B_del.TabIndex = 318
        Me.B_del.Text = "Cancella"
        '
        'T_Desc
        '
        Me.T_Desc.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Desc.Location = New System.Drawing.Point(128, 64)
        Me.T_Desc.Name = "T_Desc"
        Me.T_Desc.Size = New System.Drawing.Size(560, 23)
        Me.T_Desc.TabIndex = 28
        Me.T_Desc.Text = ""
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(16, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(0, 19)
        Me.Label7.TabIndex = 27
        '
        'T_1
        '
        Me.T_1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_1.Location = New System.Drawing.Point(128, 32)
        Me.T_1.Name = "T_1"
        Me.T_1.Size = New System.Drawing.Size(560, 23)
        Me.T_1.TabIndex = 1
        Me.T_1.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 19)
        Me.Label1.TabIndex = 0
        '
        'B_Salva
        '
        Me.B_Salva.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.B_Salva.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B_Salva.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Salva.ForeColor = System.Drawing.Color.Black
        Me.B_Salva.Image = CType(resources.GetObject("B_Salva.Image"), System.Drawing.Image)
        Me.B_Salva.Image_Disable = CType(resources.GetObject("B_Salva.Image_Disable"), System.Drawing.Image)
        Me.B_Salva.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.B_Salva.Location = New System.Drawing.Point(568, 96)
        Me.B_Salva.Name = "B_Salva"
        Me.B_Salva.Size = New System.Drawing.Size(120, 20)
        Me.B_Salva.TabIndex = 26
        Me.B_Salva.Text = "Aggiungi"
        '
        'Fr_Rec_PosWifi
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(698, 134)
        Me.Controls.Add(Me.Pan_Tot)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Fr_Rec_PosWifi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Pan_Tot.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
