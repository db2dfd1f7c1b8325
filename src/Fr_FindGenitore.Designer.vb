Partial Class Fr_FindGenitore
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents T_Nome As System.Windows.Forms.TextBox
    Friend WithEvents T_Cognome As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Find As VelriTec.FxButton
    Friend WithEvents L_Nome As System.Windows.Forms.Label
    Friend WithEvents L_Cognome As System.Windows.Forms.Label
    Friend WithEvents Li_Result As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'Editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_FindGenitore))
        Me.T_Nome = New System.Windows.Forms.TextBox
        Me.T_Cognome = New System.Windows.Forms.TextBox
        Me.Btn_Find = New VelriTec.FxButton(Me.components)
        Me.L_Nome = New System.Windows.Forms.Label
        Me.L_Cognome = New System.Windows.Forms.Label
        Me.Li_Result = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.SuspendLayout()
        '
        'T_Nome
        '
        Me.T_Nome.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Nome.Location = New System.Drawing.Point(120, 48)
        Me.T_Nome.MaxLength = 50
        Me.T_Nome.Name = "T_Nome"
        Me.T_Nome.Size = New System.Drawing.Size(170, 22)
        Me.T_Nome.TabIndex = 108
        Me.T_Nome.Text = ""
        '
        'T_Cognome
        '
        Me.T_Cognome.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Cognome.Location = New System.Drawing.Point(120, 16)
        Me.T_Cognome.MaxLength = 50
        Me.T_Cognome.Name = "T_Cognome"
        Me.T_Cognome.Size = New System.Drawing.Size(170, 22)
        Me.T_Cognome.TabIndex = 106
        Me.T_Cognome.Text = ""
        '
        'Btn_Find
        '
        Me.Btn_Find.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Find.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Find.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Find.Image = CType(resources.GetObject("Btn_Find.Image"), System.Drawing.Image)
        Me.Btn_Find.Image_Disable = Nothing
        Me.Btn_Find.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Find.Location = New System.Drawing.Point(304, 48)
        Me.Btn_Find.Name = "Btn_Find"
        Me.Btn_Find.Size = New System.Drawing.Size(145, 22)
        Me.Btn_Find.TabIndex = 109
        Me.Btn_Find.Text = "Cerca Genitore"
        '
        'L_Nome
        '
        Me.L_Nome.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Nome.Location = New System.Drawing.Point(8, 48)
        Me.L_Nome.Name = "L_Nome"
        Me.L_Nome.Size = New System.Drawing.Size(105, 22)
        Me.L_Nome.TabIndex = 110
        Me.L_Nome.Text = "Nome:"
        Me.L_Nome.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_Cognome
        '
        Me.L_Cognome.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Cognome.Location = New System.Drawing.Point(8, 16)
        Me.L_Cognome.Name = "L_Cognome"
        Me.L_Cognome.Size = New System.Drawing.Size(105, 22)
        Me.L_Cognome.TabIndex = 107
        Me.L_Cognome.Text = "Cognome:"
        Me.L_Cognome.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Li_Result
        '
        Me.Li_Result.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Li_Result.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.Li_Result.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Li_Result.FullRowSelect = True
        Me.Li_Result.GridLines = True
        Me.Li_Result.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.Li_Result.Location = New System.Drawing.Point(8, 88)
        Me.Li_Result.MultiSelect = False
        Me.Li_Result.Name = "Li_Result"
        Me.Li_Result.Size = New System.Drawing.Size(435, 205)
        Me.Li_Result.TabIndex = 111
        Me.Li_Result.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Cognome Nome"
        Me.ColumnHeader1.Width = 179
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Login"
        Me.ColumnHeader2.Width = 233
        '
        'Fr_FindGenitore
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(456, 301)
        Me.Controls.Add(Me.Li_Result)
        Me.Controls.Add(Me.T_Nome)
        Me.Controls.Add(Me.T_Cognome)
        Me.Controls.Add(Me.Btn_Find)
        Me.Controls.Add(Me.L_Nome)
        Me.Controls.Add(Me.L_Cognome)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_FindGenitore"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ricerca Genitore"
        Me.ResumeLayout(False)

    End Sub

End Class
