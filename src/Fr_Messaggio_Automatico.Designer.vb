<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Messaggio_Automatico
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
    Friend WithEvents FxPanel1 As FxPanel
    Friend WithEvents T_Messaggio As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Send As FxButton
    Friend WithEvents T_Locale_M As System.Windows.Forms.TextBox
    Friend WithEvents T_Locale_H As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents L_BakLocale_TitoloOra As System.Windows.Forms.Label
    Friend WithEvents Btn_Cancel As FxButton

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla all'interno dell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Messaggio_Automatico))
        Me.FxPanel1 = New FxPanel()
        Me.T_Locale_M = New System.Windows.Forms.TextBox()
        Me.T_Locale_H = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.L_BakLocale_TitoloOra = New System.Windows.Forms.Label()
        Me.T_Messaggio = New System.Windows.Forms.TextBox()
        Me.Btn_Send = New FxButton(Me.components)
        Me.Btn_Cancel = New FxButton(Me.components)
        Me.FxPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FxPanel1
        '
        Me.FxPanel1.BorderColor = System.Drawing.Color.DimGray
        Me.FxPanel1.BorderSize = 1
        Me.FxPanel1.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FxPanel1.Controls.Add(Me.T_Locale_M)
        Me.FxPanel1.Controls.Add(Me.T_Locale_H)
        Me.FxPanel1.Controls.Add(Me.Label2)
        Me.FxPanel1.Controls.Add(Me.L_BakLocale_TitoloOra)
        Me.FxPanel1.Controls.Add(Me.T_Messaggio)
        Me.FxPanel1.Location = New System.Drawing.Point(0, 8)
        Me.FxPanel1.Name = "FxPanel1"
        Me.FxPanel1.Size = New System.Drawing.Size(328, 144)
        Me.FxPanel1.TabIndex = 218
        Me.FxPanel1.Titolo = "Messaggio da Inviare"
        Me.FxPanel1.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FxPanel1.Titolo_Height = "20"
        Me.FxPanel1.Titolo_Shadow = True
        '
        'T_Locale_M
        '
        Me.T_Locale_M.Location = New System.Drawing.Point(184, 104)
        Me.T_Locale_M.MaxLength = 2
        Me.T_Locale_M.Name = "T_Locale_M"
        Me.T_Locale_M.Size = New System.Drawing.Size(30, 20)
        Me.T_Locale_M.TabIndex = 219
        Me.T_Locale_M.Text = ""
        Me.T_Locale_M.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'T_Locale_H
        '
        Me.T_Locale_H.Location = New System.Drawing.Point(136, 104)
        Me.T_Locale_H.MaxLength = 2
        Me.T_Locale_H.Name = "T_Locale_H"
        Me.T_Locale_H.Size = New System.Drawing.Size(30, 20)
        Me.T_Locale_H.TabIndex = 218
        Me.T_Locale_H.Text = ""
        Me.T_Locale_H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(176, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(10, 22)
        Me.Label2.TabIndex = 221
        Me.Label2.Text = ":"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L_BakLocale_TitoloOra
        '
        Me.L_BakLocale_TitoloOra.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_BakLocale_TitoloOra.Location = New System.Drawing.Point(8, 104)
        Me.L_BakLocale_TitoloOra.Name = "L_BakLocale_TitoloOra"
        Me.L_BakLocale_TitoloOra.Size = New System.Drawing.Size(125, 22)
        Me.L_BakLocale_TitoloOra.TabIndex = 220
        Me.L_BakLocale_TitoloOra.Text = "Orario Invio:"
        Me.L_BakLocale_TitoloOra.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_Messaggio
        '
        Me.T_Messaggio.Location = New System.Drawing.Point(5, 25)
        Me.T_Messaggio.MaxLength = 250
        Me.T_Messaggio.Multiline = True
        Me.T_Messaggio.Name = "T_Messaggio"
        Me.T_Messaggio.Size = New System.Drawing.Size(315, 65)
        Me.T_Messaggio.TabIndex = 215
        Me.T_Messaggio.Text = ""
        '
        'Btn_Send
        '
        Me.Btn_Send.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Send.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Send.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Send.ForeColor = System.Drawing.Color.Black
        Me.Btn_Send.Image = CType(resources.GetObject("Btn_Send.Image"), System.Drawing.Image)
        Me.Btn_Send.Image_Disable = Nothing
        Me.Btn_Send.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Send.Location = New System.Drawing.Point(200, 160)
        Me.Btn_Send.Name = "Btn_Send"
        Me.Btn_Send.Size = New System.Drawing.Size(128, 20)
        Me.Btn_Send.TabIndex = 216
        Me.Btn_Send.Text = "Salva"
        '
        'Btn_Cancel
        '
        Me.Btn_Cancel.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Cancel.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Cancel.Image = CType(resources.GetObject("Btn_Cancel.Image"), System.Drawing.Image)
        Me.Btn_Cancel.Image_BackColor = System.Drawing.Color.Maroon
        Me.Btn_Cancel.Image_Disable = Nothing
        Me.Btn_Cancel.Image_OverColor = System.Drawing.Color.Red
        Me.Btn_Cancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Cancel.Location = New System.Drawing.Point(96, 160)
        Me.Btn_Cancel.Name = "Btn_Cancel"
        Me.Btn_Cancel.Size = New System.Drawing.Size(100, 20)
        Me.Btn_Cancel.TabIndex = 222
        Me.Btn_Cancel.Text = "Elimina"
        '
        'Fr_Messaggio_Automatico
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(330, 191)
        Me.Controls.Add(Me.FxPanel1)
        Me.Controls.Add(Me.Btn_Send)
        Me.Controls.Add(Me.Btn_Cancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Messaggio_Automatico"
        Me.Text = "Messaggio automatico - client"
        Me.FxPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
