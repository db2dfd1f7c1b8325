Partial Class Fr_Rec_Stampanti_gruppo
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
    Friend WithEvents Pan_Tariffa As FxPanel
    Friend WithEvents L_NomeTariffa As System.Windows.Forms.Label
    Friend WithEvents FxPanel1 As FxPanel
    Friend WithEvents Co_Stampanti As System.Windows.Forms.ComboBox
    Friend WithEvents ListaPostazioni As System.Windows.Forms.ListView

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Pan_Tariffa = New VelriTec.FxPanel
        Me.L_NomeTariffa = New System.Windows.Forms.Label
        Me.FxPanel1 = New VelriTec.FxPanel
        Me.Co_Stampanti = New System.Windows.Forms.ComboBox
        Me.ListaPostazioni = New System.Windows.Forms.ListView
        Me.Pan_Tariffa.SuspendLayout()
        Me.FxPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pan_Tariffa
        '
        Me.Pan_Tariffa.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Tariffa.BorderSize = 1
        Me.Pan_Tariffa.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Tariffa.Controls.Add(Me.Co_Stampanti)
        Me.Pan_Tariffa.Controls.Add(Me.L_NomeTariffa)
        Me.Pan_Tariffa.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Tariffa.Location = New System.Drawing.Point(0, 0)
        Me.Pan_Tariffa.Name = "Pan_Tariffa"
        Me.Pan_Tariffa.Size = New System.Drawing.Size(568, 55)
        Me.Pan_Tariffa.TabIndex = 1
        Me.Pan_Tariffa.Titolo = "Stampante"
        Me.Pan_Tariffa.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Tariffa.Titolo_Height = "20"
        Me.Pan_Tariffa.Titolo_Shadow = True
        '
        'L_NomeTariffa
        '
        Me.L_NomeTariffa.Location = New System.Drawing.Point(5, 25)
        Me.L_NomeTariffa.Name = "L_NomeTariffa"
        Me.L_NomeTariffa.Size = New System.Drawing.Size(120, 22)
        Me.L_NomeTariffa.TabIndex = 43
        Me.L_NomeTariffa.Text = "Stampante:"
        Me.L_NomeTariffa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FxPanel1
        '
        Me.FxPanel1.BorderColor = System.Drawing.Color.DimGray
        Me.FxPanel1.BorderSize = 1
        Me.FxPanel1.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FxPanel1.Controls.Add(Me.ListaPostazioni)
        Me.FxPanel1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FxPanel1.Location = New System.Drawing.Point(0, 64)
        Me.FxPanel1.Name = "FxPanel1"
        Me.FxPanel1.Size = New System.Drawing.Size(568, 248)
        Me.FxPanel1.TabIndex = 2
        Me.FxPanel1.Titolo = "Postazioni"
        Me.FxPanel1.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FxPanel1.Titolo_Height = "20"
        Me.FxPanel1.Titolo_Shadow = True
        '
        'Co_Stampanti
        '
        Me.Co_Stampanti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co_Stampanti.Location = New System.Drawing.Point(144, 24)
        Me.Co_Stampanti.Name = "Co_Stampanti"
        Me.Co_Stampanti.Size = New System.Drawing.Size(416, 24)
        Me.Co_Stampanti.TabIndex = 44
        '
        'ListaPostazioni
        '
        Me.ListaPostazioni.CheckBoxes = True
        Me.ListaPostazioni.FullRowSelect = True
        Me.ListaPostazioni.GridLines = True
        Me.ListaPostazioni.Location = New System.Drawing.Point(8, 32)
        Me.ListaPostazioni.Name = "ListaPostazioni"
        Me.ListaPostazioni.Size = New System.Drawing.Size(552, 200)
        Me.ListaPostazioni.TabIndex = 0
        Me.ListaPostazioni.View = System.Windows.Forms.View.List
        '
        'Fr_Rec_Stampanti_gruppo
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(568, 461)
        Me.Controls.Add(Me.FxPanel1)
        Me.Controls.Add(Me.Pan_Tariffa)
        Me.Name = "Fr_Rec_Stampanti_gruppo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestione Stampanti"
        Me.Pan_Tariffa.ResumeLayout(False)
        Me.FxPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
