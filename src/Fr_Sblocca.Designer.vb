Partial Class Fr_Sblocca
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents L_Cognome As System.Windows.Forms.Label
    Friend WithEvents Btn_Find As FxButton
    Friend WithEvents Li_Result As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents L_Nome As System.Windows.Forms.Label
    Friend WithEvents Btn_AddNew As FxButton
    Friend WithEvents T_Nome As System.Windows.Forms.TextBox
    Friend WithEvents T_Cognome As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Li_TipoSblocco As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_Sblocca As FxButton
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Sblocca))
        Me.L_Nome = New System.Windows.Forms.Label
        Me.T_Nome = New System.Windows.Forms.TextBox
        Me.Btn_Sblocca = New FxButton(Me.components)
        Me.Li_Result = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.Btn_Find = New FxButton(Me.components)
        Me.L_Cognome = New System.Windows.Forms.Label
        Me.T_Cognome = New System.Windows.Forms.TextBox
        Me.Btn_AddNew = New FxButton(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.Li_TipoSblocco = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'L_Nome
        '
        Me.L_Nome.Location = New System.Drawing.Point(5, 70)
        Me.L_Nome.Name = "L_Nome"
        Me.L_Nome.Size = New System.Drawing.Size(105, 22)
        Me.L_Nome.TabIndex = 105
        Me.L_Nome.Text = "Nome:"
        Me.L_Nome.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Nome
        '
        Me.T_Nome.Location = New System.Drawing.Point(120, 70)
        Me.T_Nome.MaxLength = 50
        Me.T_Nome.Name = "T_Nome"
        Me.T_Nome.Size = New System.Drawing.Size(170, 22)
        Me.T_Nome.TabIndex = 2
        Me.T_Nome.Text = ""
        '
        'Btn_Sblocca
        '
        Me.Btn_Sblocca.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Sblocca.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Sblocca.Image = CType(resources.GetObject("Btn_Sblocca.Image"), System.Drawing.Image)
        Me.Btn_Sblocca.Image_Disable = Nothing
        Me.Btn_Sblocca.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Sblocca.Location = New System.Drawing.Point(340, 315)
        Me.Btn_Sblocca.Name = "Btn_Sblocca"
        Me.Btn_Sblocca.Size = New System.Drawing.Size(110, 20)
        Me.Btn_Sblocca.TabIndex = 5
        Me.Btn_Sblocca.Text = "Sblocca"
        '
        'Li_Result
        '
        Me.Li_Result.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Li_Result.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.Li_Result.FullRowSelect = True
        Me.Li_Result.GridLines = True
        Me.Li_Result.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.Li_Result.Location = New System.Drawing.Point(15, 100)
        Me.Li_Result.MultiSelect = False
        Me.Li_Result.Name = "Li_Result"
        Me.Li_Result.Size = New System.Drawing.Size(435, 205)
        Me.Li_Result.TabIndex = 4
        Me.Li_Result.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Cognome Nome"
        Me.ColumnHeader1.Width = 150
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Indirizzo"
        Me.ColumnHeader2.Width = 184
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Saldo"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader3.Width = 80
        '
        'Btn_Find
        '
        Me.Btn_Find.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Find.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Find.Image = CType(resources.GetObject("Btn_Find.Image"), System.Drawing.Image)
        Me.Btn_Find.Image_Disable = Nothing
        Me.Btn_Find.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Find.Location = New System.Drawing.Point(305, 70)
        Me.Btn_Find.Name = "Btn_Find"
        Me.Btn_Find.Size = New System.Drawing.Size(145, 22)
        Me.Btn_Find.TabIndex = 3
        Me.Btn_Find.Text = "Cerca Cliente"
        '
        'L_Cognome
        '
        Me.L_Cognome.Location = New System.Drawing.Point(5, 40)
        Me.L_Cognome.Name = "L_Cognome"
        Me.L_Cognome.Size = New System.Drawing.Size(105, 22)
        Me.L_Cognome.TabIndex = 2
        Me.L_Cognome.Text = "Cognome:"
        Me.L_Cognome.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Cognome
        '
        Me.T_Cognome.Location = New System.Drawing.Point(120, 40)
        Me.T_Cognome.MaxLength = 50
        Me.T_Cognome.Name = "T_Cognome"
        Me.T_Cognome.Size = New System.Drawing.Size(170, 22)
        Me.T_Cognome.TabIndex = 1
        Me.T_Cognome.Text = ""
        '
        'Btn_AddNew
        '
        Me.Btn_AddNew.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_AddNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_AddNew.Image = CType(resources.GetObject("Btn_AddNew.Image"), System.Drawing.Image)
        Me.Btn_AddNew.Image_Disable = Nothing
        Me.Btn_AddNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_AddNew.Location = New System.Drawing.Point(15, 315)
        Me.Btn_AddNew.Name = "Btn_AddNew"
        Me.Btn_AddNew.Size = New System.Drawing.Size(145, 20)
        Me.Btn_AddNew.TabIndex = 6
        Me.Btn_AddNew.Text = "Nuovo Cliente"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(5, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 22)
        Me.Label1.TabIndex = 107
        Me.Label1.Text = "Tipo Sblocco:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Li_TipoSblocco
        '
        Me.Li_TipoSblocco.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Li_TipoSblocco.Location = New System.Drawing.Point(120, 10)
        Me.Li_TipoSblocco.Name = "Li_TipoSblocco"
        Me.Li_TipoSblocco.Size = New System.Drawing.Size(175, 22)
        Me.Li_TipoSblocco.TabIndex = 0
        '
        'Fr_Sblocca
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(459, 343)
        Me.Controls.Add(Me.Li_TipoSblocco)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Btn_AddNew)
        Me.Controls.Add(Me.Btn_Sblocca)
        Me.Controls.Add(Me.T_Nome)
        Me.Controls.Add(Me.T_Cognome)
        Me.Controls.Add(Me.Li_Result)
        Me.Controls.Add(Me.Btn_Find)
        Me.Controls.Add(Me.L_Nome)
        Me.Controls.Add(Me.L_Cognome)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Sblocca"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Sblocca Postazione"
        Me.ResumeLayout(False)

    End Sub

End Class
