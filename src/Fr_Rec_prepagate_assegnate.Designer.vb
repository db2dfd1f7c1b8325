<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Rec_prepagate_assegnate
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
    Friend WithEvents lst_Tessera As System.Windows.Forms.ColumnHeader
    Friend WithEvents lst_Cliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents Btn_Ok As FxButton
    Friend WithEvents lstTessera As System.Windows.Forms.ListView
    Friend WithEvents lstValore As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblTotale As System.Windows.Forms.Label
    Friend WithEvents lst_creazione As System.Windows.Forms.ColumnHeader
    Friend WithEvents lst_scadenza As System.Windows.Forms.ColumnHeader
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtgg As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Find As FxButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTessera As System.Windows.Forms.TextBox
    Friend WithEvents cbmCliente As System.Windows.Forms.ComboBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Rec_prepagate_assegnate))
        Me.lstTessera = New System.Windows.Forms.ListView
        Me.lst_Tessera = New System.Windows.Forms.ColumnHeader
        Me.lst_Cliente = New System.Windows.Forms.ColumnHeader
        Me.lstValore = New System.Windows.Forms.ColumnHeader
        Me.lst_creazione = New System.Windows.Forms.ColumnHeader
        Me.lst_scadenza = New System.Windows.Forms.ColumnHeader
        Me.Btn_Ok = New FxButton(Me.components)
        Me.lblTotale = New System.Windows.Forms.Label
        Me.label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtgg = New System.Windows.Forms.TextBox
        Me.Btn_Find = New FxButton(Me.components)
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtTessera = New System.Windows.Forms.TextBox
        Me.cbmCliente = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'lstTessera
        '
        Me.lstTessera.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lst_Tessera, Me.lst_Cliente, Me.lstValore, Me.lst_creazione, Me.lst_scadenza})
        Me.lstTessera.Location = New System.Drawing.Point(8, 48)
        Me.lstTessera.Name = "lstTessera"
        Me.lstTessera.Size = New System.Drawing.Size(888, 296)
        Me.lstTessera.TabIndex = 0
        Me.lstTessera.View = System.Windows.Forms.View.Details
        '
        'lst_Tessera
        '
        Me.lst_Tessera.Text = "Numero Tessera"
        Me.lst_Tessera.Width = 172
        '
        'lst_Cliente
        '
        Me.lst_Cliente.Text = "Nome cliente"
        Me.lst_Cliente.Width = 274
        '
        'lstValore
        '
        Me.lstValore.Text = "Valore"
        Me.lstValore.Width = 91
        '
        'lst_creazione
        '
        Me.lst_creazione.Text = "Attivata il"
        Me.lst_creazione.Width = 175
        '
        'lst_scadenza
        '
        Me.lst_scadenza.Text = "Scadenza"
        Me.lst_scadenza.Width = 170
        '
        'Btn_Ok
        '
        Me.Btn_Ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Ok.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Ok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Ok.Image = CType(resources.GetObject("Btn_Ok.Image"), System.Drawing.Image)
        Me.Btn_Ok.Image_Disable = Nothing
        Me.Btn_Ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ok.Location = New System.Drawing.Point(472, 376)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(90, 20)
        Me.Btn_Ok.TabIndex = 3
        Me.Btn_Ok.Text = "OK"
        '
        'lblTotale
        '
        Me.lblTotale.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotale.Location = New System.Drawing.Point(16, 352)
        Me.lblTotale.Name = "lblTotale"
        Me.lblTotale.Size = New System.Drawing.Size(680, 16)
        Me.lblTotale.TabIndex = 12
        Me.lblTotale.Text = "Label1"
        '
        'label2
        '
        Me.label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label2.Location = New System.Drawing.Point(400, 16)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(216, 16)
        Me.label2.TabIndex = 13
        Me.label2.Text = "tra le tessere che scadono tra "
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(696, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "giorni"
        '
        'txtgg
        '
        Me.txtgg.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtgg.Location = New System.Drawing.Point(616, 16)
        Me.txtgg.Name = "txtgg"
        Me.txtgg.Size = New System.Drawing.Size(64, 22)
        Me.txtgg.TabIndex = 1
        Me.txtgg.Text = ""
        Me.txtgg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Btn_Find
        '
        Me.Btn_Find.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Find.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Find.Image = CType(resources.GetObject("Btn_Find.Image"), System.Drawing.Image)
        Me.Btn_Find.Image_Disable = Nothing
        Me.Btn_Find.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Find.Location = New System.Drawing.Point(776, 16)
        Me.Btn_Find.Name = "Btn_Find"
        Me.Btn_Find.Size = New System.Drawing.Size(136, 20)
        Me.Btn_Find.TabIndex = 2
        Me.Btn_Find.Text = "Avvia Ricerca"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(152, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 16)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Trova la tessera"
        '
        'txtTessera
        '
        Me.txtTessera.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTessera.Location = New System.Drawing.Point(288, 16)
        Me.txtTessera.Name = "txtTessera"
        Me.txtTessera.Size = New System.Drawing.Size(96, 22)
        Me.txtTessera.TabIndex = 0
        Me.txtTessera.Text = ""
        Me.txtTessera.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cbmCliente
        '
        Me.cbmCliente.Location = New System.Drawing.Point(8, 16)
        Me.cbmCliente.Name = "cbmCliente"
        Me.cbmCliente.Size = New System.Drawing.Size(128, 21)
        Me.cbmCliente.TabIndex = 23
        Me.cbmCliente.Text = "ComboBox1"
        '
        'Fr_Rec_prepagate_assegnate
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(914, 400)
        Me.Controls.Add(Me.cbmCliente)
        Me.Controls.Add(Me.txtTessera)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Btn_Find)
        Me.Controls.Add(Me.txtgg)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.lblTotale)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.lstTessera)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Rec_prepagate_assegnate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Elenco prepagate wifi assegnate"
        Me.ResumeLayout(False)

    End Sub

End Class
