Partial Class Fr_Option
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
    End Sub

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
    Friend WithEvents Tree_Opz As System.Windows.Forms.TreeView
    Friend WithEvents Btn_Ok As FxButton
    Friend WithEvents Btn_Annulla As FxButton
    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer
    Friend WithEvents Btn_Applica As FxButton
    Friend WithEvents L_CampiObbligatori As System.Windows.Forms.Label

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata utilizzando Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Option))
        Me.Tree_Opz = New System.Windows.Forms.TreeView
        Me.Btn_Ok = New VelriTec.FxButton(Me.components)
        Me.Btn_Annulla = New VelriTec.FxButton(Me.components)
        Me.Btn_Applica = New VelriTec.FxButton(Me.components)
        Me.L_CampiObbligatori = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Tree_Opz
        '
        Me.Tree_Opz.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Tree_Opz.ImageIndex = -1
        Me.Tree_Opz.Location = New System.Drawing.Point(10, 10)
        Me.Tree_Opz.Name = "Tree_Opz"
        Me.Tree_Opz.Nodes.AddRange(New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Server", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Impostazioni Generali"), New System.Windows.Forms.TreeNode("BackUp"), New System.Windows.Forms.TreeNode("Avvisi Sonori"), New System.Windows.Forms.TreeNode("Campi Obbligatori"), New System.Windows.Forms.TreeNode("Report")}), New System.Windows.Forms.TreeNode("Postazioni")})
        Me.Tree_Opz.SelectedImageIndex = -1
        Me.Tree_Opz.Size = New System.Drawing.Size(220, 305)
        Me.Tree_Opz.TabIndex = 0
        '
        'Btn_Ok
        '
        Me.Btn_Ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Ok.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Ok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Ok.Image = CType(resources.GetObject("Btn_Ok.Image"), System.Drawing.Image)
        Me.Btn_Ok.Image_Disable = Nothing
        Me.Btn_Ok.Image_OverColor = System.Drawing.Color.Gray
        Me.Btn_Ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ok.Location = New System.Drawing.Point(350, 320)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(100, 20)
        Me.Btn_Ok.TabIndex = 1000
        Me.Btn_Ok.Text = "OK"
        '
        'Btn_Annulla
        '
        Me.Btn_Annulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Annulla.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Annulla.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Annulla.Image = CType(resources.GetObject("Btn_Annulla.Image"), System.Drawing.Image)
        Me.Btn_Annulla.Image_BackColor = System.Drawing.Color.DarkRed
        Me.Btn_Annulla.Image_Disable = Nothing
        Me.Btn_Annulla.Image_OverColor = System.Drawing.Color.Red
        Me.Btn_Annulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Annulla.Location = New System.Drawing.Point(570, 320)
        Me.Btn_Annulla.Name = "Btn_Annulla"
        Me.Btn_Annulla.Size = New System.Drawing.Size(100, 20)
        Me.Btn_Annulla.TabIndex = 1002
        Me.Btn_Annulla.Text = "Annulla"
        '
        'Btn_Applica
        '
        Me.Btn_Applica.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Applica.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Applica.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Applica.Image = CType(resources.GetObject("Btn_Applica.Image"), System.Drawing.Image)
        Me.Btn_Applica.Image_Disable = Nothing
        Me.Btn_Applica.Image_OverColor = System.Drawing.Color.Gray
        Me.Btn_Applica.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Applica.Location = New System.Drawing.Point(460, 320)
        Me.Btn_Applica.Name = "Btn_Applica"
        Me.Btn_Applica.Size = New System.Drawing.Size(100, 20)
        Me.Btn_Applica.TabIndex = 1001
        Me.Btn_Applica.Text = "Applica"
        '
        'L_CampiObbligatori
        '
        Me.L_CampiObbligatori.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_CampiObbligatori.ForeColor = System.Drawing.Color.Red
        Me.L_CampiObbligatori.Location = New System.Drawing.Point(10, 320)
        Me.L_CampiObbligatori.Name = "L_CampiObbligatori"
        Me.L_CampiObbligatori.Size = New System.Drawing.Size(335, 20)
        Me.L_CampiObbligatori.TabIndex = 220
        Me.L_CampiObbligatori.Text = "* = campi obbligatori"
        Me.L_CampiObbligatori.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Fr_Option
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(684, 348)
        Me.Controls.Add(Me.L_CampiObbligatori)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.Btn_Annulla)
        Me.Controls.Add(Me.Btn_Applica)
        Me.Controls.Add(Me.Tree_Opz)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Option"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Opzioni InterBiblio"
        Me.ResumeLayout(False)

    End Sub

End Class
