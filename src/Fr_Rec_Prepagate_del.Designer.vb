<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Rec_Prepagate_Del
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
    Friend WithEvents Pan_Cliente_Find As FxPanel

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Rec_Prepagate_Del))
        Me.Pan_Cliente_Find = New VelriTec.FxPanel()
        Me.Li_Result = New System.Windows.Forms.ListView()
        Me.Col_Serie = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.Btn_Find = New VelriTec.FxButton(Me.components)
        Me.Pan_Prepagata = New VelriTec.FxPanel()
        Me.L_Nascita_Luogo = New System.Windows.Forms.Label()
        Me.T_Prepagata = New System.Windows.Forms.TextBox()
        Me.Btn_Ok = New VelriTec.FxButton(Me.components)
        Me.Btn_Annulla = New VelriTec.FxButton(Me.components)
        Me.Pan_Cliente_Find.SuspendLayout()
        Me.Pan_Prepagata.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pan_Cliente_Find
        '
        Me.Pan_Cliente_Find.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Cliente_Find.BorderSize = 1
        Me.Pan_Cliente_Find.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Cliente_Find.Controls.Add(Me.Li_Result)
        Me.Pan_Cliente_Find.Location = New System.Drawing.Point(10, 85)
        Me.Pan_Cliente_Find.Name = "Pan_Cliente_Find"
        Me.Pan_Cliente_Find.Size = New System.Drawing.Size(535, 120)
        Me.Pan_Cliente_Find.TabIndex = 104
        Me.Pan_Cliente_Find.Titolo = "Prepagate Trovate"
        Me.Pan_Cliente_Find.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Cliente_Find.Titolo_Height = "20"
        Me.Pan_Cliente_Find.Titolo_Shadow = True
        '
        'Li_Result
        '
        Me.Li_Result.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Li_Result.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Col_Serie, Me.ColumnHeader1, Me.ColumnHeader3, Me.ColumnHeader2})
        Me.Li_Result.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Li_Result.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Li_Result.FullRowSelect = True
        Me.Li_Result.GridLines = True
        Me.Li_Result.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.Li_Result.Location = New System.Drawing.Point(0, 20)
        Me.Li_Result.MultiSelect = False
        Me.Li_Result.Name = "Li_Result"
        Me.Li_Result.Size = New System.Drawing.Size(535, 100)
        Me.Li_Result.TabIndex = 14
        Me.Li_Result.View = System.Windows.Forms.View.Details
        '
        'Col_Serie
        '
        Me.Col_Serie.Text = "Serie"
        Me.Col_Serie.Width = 100
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Cognome Nome"
        Me.ColumnHeader1.Width = 190
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Data Attivazione"
        Me.ColumnHeader3.Width = 150
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Valore"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader2.Width = 70
        '
        'Btn_Find
        '
        Me.Btn_Find.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Find.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Find.Image = CType(resources.GetObject("Btn_Find.Image"), System.Drawing.Image)
        Me.Btn_Find.Image_Disable = Nothing
        Me.Btn_Find.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Find.Location = New System.Drawing.Point(255, 30)
        Me.Btn_Find.Name = "Btn_Find"
        Me.Btn_Find.Size = New System.Drawing.Size(160, 22)
        Me.Btn_Find.TabIndex = 13
        Me.Btn_Find.Text = "Cerca Prepagate"
        '
        'Pan_Prepagata
        '
        Me.Pan_Prepagata.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Prepagata.BorderSize = 1
        Me.Pan_Prepagata.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Prepagata.Controls.Add(Me.L_Nascita_Luogo)
        Me.Pan_Prepagata.Controls.Add(Me.T_Prepagata)
        Me.Pan_Prepagata.Controls.Add(Me.Btn_Find)
        Me.Pan_Prepagata.Location = New System.Drawing.Point(10, 10)
        Me.Pan_Prepagata.Name = "Pan_Prepagata"
        Me.Pan_Prepagata.Size = New System.Drawing.Size(535, 65)
        Me.Pan_Prepagata.TabIndex = 103
        Me.Pan_Prepagata.Titolo = "Informazioni Prepagata"
        Me.Pan_Prepagata.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Prepagata.Titolo_Height = "20"
        Me.Pan_Prepagata.Titolo_Shadow = True
        '
        'L_Nascita_Luogo
        '
        Me.L_Nascita_Luogo.Location = New System.Drawing.Point(5, 30)
        Me.L_Nascita_Luogo.Name = "L_Nascita_Luogo"
        Me.L_Nascita_Luogo.Size = New System.Drawing.Size(100, 22)
        Me.L_Nascita_Luogo.TabIndex = 6
        Me.L_Nascita_Luogo.Text = "Codice Serie:"
        Me.L_Nascita_Luogo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Prepagata
        '
        Me.T_Prepagata.Location = New System.Drawing.Point(110, 30)
        Me.T_Prepagata.MaxLength = 8
        Me.T_Prepagata.Name = "T_Prepagata"
        Me.T_Prepagata.Size = New System.Drawing.Size(130, 22)
        Me.T_Prepagata.TabIndex = 1
        Me.T_Prepagata.Text = ""
        '
        'Btn_Ok
        '
        Me.Btn_Ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Ok.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Ok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Ok.Image = CType(resources.GetObject("Btn_Ok.Image"), System.Drawing.Image)
        Me.Btn_Ok.Image_Disable = Nothing
        Me.Btn_Ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ok.Location = New System.Drawing.Point(290, 215)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(135, 20)
        Me.Btn_Ok.TabIndex = 106
        Me.Btn_Ok.Text = "Disassocia"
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
        Me.Btn_Annulla.Location = New System.Drawing.Point(435, 215)
        Me.Btn_Annulla.Name = "Btn_Annulla"
        Me.Btn_Annulla.Size = New System.Drawing.Size(110, 20)
        Me.Btn_Annulla.TabIndex = 107
        Me.Btn_Annulla.Text = "Annulla"
        '
        'Fr_Rec_Prepagate_Del
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(559, 243)
        Me.Controls.Add(Me.Pan_Cliente_Find)
        Me.Controls.Add(Me.Pan_Prepagata)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.Btn_Annulla)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Rec_Prepagate_Del"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Disassociare Prepagata"
        Me.Pan_Cliente_Find.ResumeLayout(False)
        Me.Pan_Prepagata.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Pan_Prepagata As VelriTec.FxPanel
    Friend WithEvents Btn_Annulla As VelriTec.FxButton
    Friend WithEvents Li_Result As System.Windows.Forms.ListView
    Friend WithEvents Btn_Ok As VelriTec.FxButton
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Btn_Find As VelriTec.FxButton
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Serie As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents T_Prepagata As System.Windows.Forms.TextBox
    Friend WithEvents L_Nascita_Luogo As System.Windows.Forms.Label

End Class
