<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Registra
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo dispose per pulire l'elenco dei componenti.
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
    Friend WithEvents Btn_Cancel As FxButton
    Friend WithEvents L_UserId As System.Windows.Forms.Label
    Friend WithEvents Btn_Registra As FxButton
    Friend WithEvents T_Codice As System.Windows.Forms.TextBox

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form.
    'Può essere modificata in Progettazione Windows Form.
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Registra))
        Me.Btn_Cancel = New FxButton(Me.components)
        Me.Btn_Registra = New FxButton(Me.components)
        Me.T_Codice = New System.Windows.Forms.TextBox
        Me.L_UserId = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Btn_Cancel
        '
        Me.Btn_Cancel.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Cancel.Image = CType(resources.GetObject("Btn_Cancel.Image"), System.Drawing.Image)
        Me.Btn_Cancel.Image_BackColor = System.Drawing.Color.Maroon
        Me.Btn_Cancel.Image_Disable = Nothing
        Me.Btn_Cancel.Image_OverColor = System.Drawing.Color.Red
        Me.Btn_Cancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Cancel.Location = New System.Drawing.Point(405, 60)
        Me.Btn_Cancel.Name = "Btn_Cancel"
        Me.Btn_Cancel.Size = New System.Drawing.Size(100, 20)
        Me.Btn_Cancel.TabIndex = 2
        Me.Btn_Cancel.Text = "Annulla"
        '
        'Btn_Registra
        '
        Me.Btn_Registra.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Registra.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Registra.Image = CType(resources.GetObject("Btn_Registra.Image"), System.Drawing.Image)
        Me.Btn_Registra.Image_Disable = Nothing
        Me.Btn_Registra.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Registra.Location = New System.Drawing.Point(295, 60)
        Me.Btn_Registra.Name = "Btn_Registra"
        Me.Btn_Registra.Size = New System.Drawing.Size(100, 20)
        Me.Btn_Registra.TabIndex = 1
        Me.Btn_Registra.Text = "Registra"
        '
        'T_Codice
        '
        Me.T_Codice.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Codice.Location = New System.Drawing.Point(5, 30)
        Me.T_Codice.MaxLength = 100
        Me.T_Codice.Name = "T_Codice"
        Me.T_Codice.Size = New System.Drawing.Size(500, 23)
        Me.T_Codice.TabIndex = 0
        Me.T_Codice.Text = ""
        '
        'L_UserId
        '
        Me.L_UserId.BackColor = System.Drawing.Color.Transparent
        Me.L_UserId.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_UserId.ForeColor = System.Drawing.Color.Black
        Me.L_UserId.Location = New System.Drawing.Point(5, 5)
        Me.L_UserId.Name = "L_UserId"
        Me.L_UserId.Size = New System.Drawing.Size(320, 22)
        Me.L_UserId.TabIndex = 23
        Me.L_UserId.Text = "Inserisci codice di sblocco:"
        Me.L_UserId.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Fr_Registra
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(514, 88)
        Me.Controls.Add(Me.Btn_Cancel)
        Me.Controls.Add(Me.Btn_Registra)
        Me.Controls.Add(Me.T_Codice)
        Me.Controls.Add(Me.L_UserId)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Fr_Registra"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registra copia di InterBiblio"
        Me.ResumeLayout(False)

    End Sub

End Class
