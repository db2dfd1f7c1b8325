<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Rec_Client_Mac_Address
#Region " Codice generato da Progettazione Windows Form "

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents B_Salva As VelriTec.FxButton
    Friend WithEvents FxPanel1 As VelriTec.FxPanel
    Friend WithEvents col_03 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col_02 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col_04 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Tim_Find As System.Windows.Forms.Timer
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata mediante Progettazione Windows Form.
    'Non modificarla nell'editor del codice.
    Friend WithEvents col_01 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Lista As System.Windows.Forms.ListView
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Rec_Client_Mac_Address))
        Me.B_Salva = New VelriTec.FxButton(Me.components)
        Me.FxPanel1 = New VelriTec.FxPanel
        Me.Lista = New System.Windows.Forms.ListView
        Me.col_01 = New System.Windows.Forms.ColumnHeader
        Me.col_02 = New System.Windows.Forms.ColumnHeader
        Me.col_03 = New System.Windows.Forms.ColumnHeader
        Me.col_04 = New System.Windows.Forms.ColumnHeader
        Me.Tim_Find = New System.Windows.Forms.Timer(Me.components)
        Me.FxPanel1.SuspendLayout()
        Me.SuspendLayout()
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
        Me.B_Salva.Location = New System.Drawing.Point(584, 432)
        Me.B_Salva.Name = "B_Salva"
        Me.B_Salva.Size = New System.Drawing.Size(120, 20)
        Me.B_Salva.TabIndex = 26
        Me.B_Salva.Text = "Aggiungi"
        '
        'FxPanel1
        '
        Me.FxPanel1.BorderColor = System.Drawing.Color.DimGray
        Me.FxPanel1.BorderSize = 1
        Me.FxPanel1.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right) _
                    Or System.Windows.Forms.AnchorStyles.Top) _
                    Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.FxPanel1.Controls.Add(Me.Lista)
        Me.FxPanel1.Location = New System.Drawing.Point(0, 0)
        Me.FxPanel1.Name = "FxPanel1"
        Me.FxPanel1.Size = New System.Drawing.Size(704, 424)
        Me.FxPanel1.TabIndex = 26
        Me.FxPanel1.Titolo = "Elenco Postazioni"
        Me.FxPanel1.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FxPanel1.Titolo_Height = "20"
        Me.FxPanel1.Titolo_Shadow = True
        '
        'Lista
        '
        Me.Lista.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col_01, Me.col_02, Me.col_03, Me.col_04})
        Me.Lista.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lista.FullRowSelect = True
        Me.Lista.GridLines = True
        Me.Lista.Location = New System.Drawing.Point(8, 24)
        Me.Lista.MultiSelect = False
        Me.Lista.Name = "Lista"
        Me.Lista.Size = New System.Drawing.Size(688, 392)
        Me.Lista.TabIndex = 317
        Me.Lista.View = System.Windows.Forms.View.Details
        '
        'col_01
        '
        Me.col_01.Text = "Nome Pc "
        Me.col_01.Width = 110
        '
        'col_02
        '
        Me.col_02.Text = "Utente"
        Me.col_02.Width = 209
        '
        'col_03
        '
        Me.col_03.Text = "Ora Inizio"
        Me.col_03.Width = 104
        '
        'col_04
        '
        Me.col_04.Text = "Tempo Residuo"
        Me.col_04.Width = 235
        '
        'Tim_Find
        '
        '
        'Fr_Rec_Client_Mac_Address
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(712, 469)
        Me.Controls.Add(Me.FxPanel1)
        Me.Controls.Add(Me.B_Salva)
        Me.MaximizeBox = False
        Me.Name = "Fr_Rec_Client_Mac_Address"
        Me.Text = "Postazioni Wifi"
        Me.FxPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
