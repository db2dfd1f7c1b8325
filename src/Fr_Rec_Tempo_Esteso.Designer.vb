<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Rec_Tempo_Esteso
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
    Friend WithEvents Pan_Prepagata As VelriTec.FxPanel
    Friend WithEvents L_Nascita_Luogo As System.Windows.Forms.Label
    Friend WithEvents T_Tempo As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Ok As VelriTec.FxButton
    Friend WithEvents lblMinutiAttuali As System.Windows.Forms.Label

    Friend WithEvents FxPanel1 As VelriTec.FxPanel
    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata nell'ambiente di progettazione di Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Rec_Tempo_Esteso))
        Me.Pan_Prepagata = New VelriTec.FxPanel()
        Me.Btn_Ok = New VelriTec.FxButton(Me.components)
        Me.L_Nascita_Luogo = New System.Windows.Forms.Label()
        Me.T_Tempo = New System.Windows.Forms.TextBox()
        Me.lblMinutiAttuali = New System.Windows.Forms.Label()
        Me.FxPanel1 = New VelriTec.FxPanel()
        Me.Pan_Prepagata.SuspendLayout()
        Me.FxPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pan_Prepagata
        '
        Me.Pan_Prepagata.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Prepagata.BorderSize = 1
        Me.Pan_Prepagata.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Prepagata.Controls.Add(Me.Btn_Ok)
        Me.Pan_Prepagata.Controls.Add(Me.L_Nascita_Luogo)
        Me.Pan_Prepagata.Controls.Add(Me.T_Tempo)
        Me.Pan_Prepagata.Location = New System.Drawing.Point(0, 72)
        Me.Pan_Prepagata.Name = "Pan_Prepagata"
        Me.Pan_Prepagata.Size = New System.Drawing.Size(384, 64)
        Me.Pan_Prepagata.TabIndex = 104
        Me.Pan_Prepagata.Titolo = "Aggiungi minuti di navigazione"
        Me.Pan_Prepagata.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Prepagata.Titolo_Height = "20"
        Me.Pan_Prepagata.Titolo_Shadow = True
        '
        'Btn_Ok
        '
        Me.Btn_Ok.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Ok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Ok.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Ok.Image = CType(resources.GetObject("Btn_Ok.Image"), System.Drawing.Image)
        Me.Btn_Ok.Image_Disable = Nothing
        Me.Btn_Ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ok.Location = New System.Drawing.Point(208, 32)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(160, 20)
        Me.Btn_Ok.TabIndex = 105
        Me.Btn_Ok.Text = "Aggiungi"
        '
        'L_Nascita_Luogo
        '
        Me.L_Nascita_Luogo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Nascita_Luogo.Location = New System.Drawing.Point(5, 30)
        Me.L_Nascita_Luogo.Name = "L_Nascita_Luogo"
        Me.L_Nascita_Luogo.Size = New System.Drawing.Size(100, 22)
        Me.L_Nascita_Luogo.TabIndex = 6
        Me.L_Nascita_Luogo.Text = "Minuti:"
        Me.L_Nascita_Luogo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Tempo
        '
        Me.T_Tempo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Tempo.Location = New System.Drawing.Point(110, 30)
        Me.T_Tempo.MaxLength = 8
        Me.T_Tempo.Name = "T_Tempo"
        Me.T_Tempo.Size = New System.Drawing.Size(90, 22)
        Me.T_Tempo.TabIndex = 1
        Me.T_Tempo.Text = ""
        '
        'lblMinutiAttuali
        '
        Me.lblMinutiAttuali.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMinutiAttuali.Location = New System.Drawing.Point(16, 32)
        Me.lblMinutiAttuali.Name = "lblMinutiAttuali"
        Me.lblMinutiAttuali.Size = New System.Drawing.Size(360, 24)
        Me.lblMinutiAttuali.TabIndex = 106
        Me.lblMinutiAttuali.Text = "Minuti:"
        Me.lblMinutiAttuali.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FxPanel1
        '
        Me.FxPanel1.BorderColor = System.Drawing.Color.DimGray
        Me.FxPanel1.BorderSize = 1
        Me.FxPanel1.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FxPanel1.Controls.Add(Me.lblMinutiAttuali)
        Me.FxPanel1.Location = New System.Drawing.Point(0, 0)
        Me.FxPanel1.Name = "FxPanel1"
        Me.FxPanel1.Size = New System.Drawing.Size(384, 64)
        Me.FxPanel1.TabIndex = 107
        Me.FxPanel1.Titolo = "Totale Navigazione"
        Me.FxPanel1.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FxPanel1.Titolo_Height = "20"
        Me.FxPanel1.Titolo_Shadow = True
        '
        'Fr_Rec_Tempo_Esteso
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(386, 143)
        Me.Controls.Add(Me.Pan_Prepagata)
        Me.Controls.Add(Me.FxPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Rec_Tempo_Esteso"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Prolunga la navigazione"
        Me.Pan_Prepagata.ResumeLayout(False)
        Me.FxPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
