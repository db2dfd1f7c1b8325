Partial Class Opz_Cli_03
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Puï essere modificata in Progettazione Windows Form.  
    'Non eseguirne la modifica nell'editor del codice.
    Friend WithEvents Pan As FxPanel
    Friend WithEvents Btn_Ripristina As FxButton
    Friend WithEvents Radio_Ita As System.Windows.Forms.RadioButton
    Friend WithEvents Radio_Ing As System.Windows.Forms.RadioButton
    Friend WithEvents Radio_Ger As System.Windows.Forms.RadioButton
    Friend WithEvents T_PrivacyTitolo_Ita As System.Windows.Forms.TextBox
    Friend WithEvents T_Privacy_Ita As System.Windows.Forms.TextBox
    Friend WithEvents T_PrivacyTitolo_Ing As System.Windows.Forms.TextBox
    Friend WithEvents T_Privacy_Ing As System.Windows.Forms.TextBox
    Friend WithEvents T_PrivacyTitolo_Ger As System.Windows.Forms.TextBox
    Friend WithEvents T_Privacy_Ger As System.Windows.Forms.TextBox
    Friend WithEvents Chk_tessera As System.Windows.Forms.CheckBox
    Friend WithEvents T_Righe As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Opz_Cli_03))
        Me.Pan = New FxPanel
        Me.T_Righe = New System.Windows.Forms.TextBox
        Me.Chk_tessera = New System.Windows.Forms.CheckBox
        Me.Radio_Ger = New System.Windows.Forms.RadioButton
        Me.Radio_Ing = New System.Windows.Forms.RadioButton
        Me.Radio_Ita = New System.Windows.Forms.RadioButton
        Me.Btn_Ripristina = New FxButton(Me.components)
        Me.T_PrivacyTitolo_Ger = New System.Windows.Forms.TextBox
        Me.T_Privacy_Ger = New System.Windows.Forms.TextBox
        Me.T_PrivacyTitolo_Ing = New System.Windows.Forms.TextBox
        Me.T_PrivacyTitolo_Ita = New System.Windows.Forms.TextBox
        Me.T_Privacy_Ing = New System.Windows.Forms.TextBox
        Me.T_Privacy_Ita = New System.Windows.Forms.TextBox
        Me.Pan.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pan
        '
        Me.Pan.BackColor = System.Drawing.Color.White
        Me.Pan.BorderColor = System.Drawing.Color.DimGray
        Me.Pan.BorderSize = 1
        Me.Pan.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
        Me.Pan.Controls.Add(Me.T_Righe)
        Me.Pan.Controls.Add(Me.Chk_tessera)
        Me.Pan.Controls.Add(Me.Radio_Ger)
        Me.Pan.Controls.Add(Me.Radio_Ing)
        Me.Pan.Controls.Add(Me.Radio_Ita)
        Me.Pan.Controls.Add(Me.Btn_Ripristina)
        Me.Pan.Controls.Add(Me.T_PrivacyTitolo_Ger)
        Me.Pan.Controls.Add(Me.T_Privacy_Ger)
        Me.Pan.Controls.Add(Me.T_PrivacyTitolo_Ing)
        Me.Pan.Controls.Add(Me.T_PrivacyTitolo_Ita)
        Me.Pan.Controls.Add(Me.T_Privacy_Ing)
        Me.Pan.Controls.Add(Me.T_Privacy_Ita)
        Me.Pan.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan.Location = New System.Drawing.Point(10, 5)
        Me.Pan.Name = "Pan"
        Me.Pan.Size = New System.Drawing.Size(430, 305)
        Me.Pan.TabIndex = 220
        Me.Pan.Titolo = "Clienti - Testo Privacy"
        Me.Pan.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan.Titolo_Height = "20"
        Me.Pan.Titolo_Shadow = True
        '
        'T_Righe
        '
        Me.T_Righe.Location = New System.Drawing.Point(300, 255)
        Me.T_Righe.Name = "T_Righe"
        Me.T_Righe.Size = New System.Drawing.Size(75, 22)
        Me.T_Righe.TabIndex = 1010
        Me.T_Righe.Text = "0"
        Me.T_Righe.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Chk_tessera
        '
        Me.Chk_tessera.Location = New System.Drawing.Point(10, 255)
        Me.Chk_tessera.Name = "Chk_tessera"
        Me.Chk_tessera.Size = New System.Drawing.Size(280, 20)
        Me.Chk_tessera.TabIndex = 1009
        Me.Chk_tessera.Text = "Stampa la password, in questa pozione:"
        '
        'Radio_Ger
        '
        Me.Radio_Ger.Location = New System.Drawing.Point(230, 30)
        Me.Radio_Ger.Name = "Radio_Ger"
        Me.Radio_Ger.Size = New System.Drawing.Size(60, 15)
        Me.Radio_Ger.TabIndex = 1007
        Me.Radio_Ger.Text = "Minori"
        '
        'Radio_Ing
        '
        Me.Radio_Ing.Location = New System.Drawing.Point(120, 30)
        Me.Radio_Ing.Name = "Radio_Ing"
        Me.Radio_Ing.Size = New System.Drawing.Size(104, 15)
        Me.Radio_Ing.TabIndex = 1006
        Me.Radio_Ing.Text = "Inglese"
        '
        'Radio_Ita
        '
        Me.Radio_Ita.Location = New System.Drawing.Point(10, 30)
        Me.Radio_Ita.Name = "Radio_Ita"
        Me.Radio_Ita.Size = New System.Drawing.Size(104, 15)
        Me.Radio_Ita.TabIndex = 1005
        Me.Radio_Ita.Text = "Italiano"
        '
        'Btn_Ripristina
        '
        Me.Btn_Ripristina.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Ripristina.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Ripristina.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Ripristina.Image = CType(resources.GetObject("Btn_Ripristina.Image"), System.Drawing.Image)
        Me.Btn_Ripristina.Image_Disable = Nothing
        Me.Btn_Ripristina.Image_OverColor = System.Drawing.Color.Gray
        Me.Btn_Ripristina.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ripristina.Location = New System.Drawing.Point(5, 280)
        Me.Btn_Ripristina.Name = "Btn_Ripristina"
        Me.Btn_Ripristina.Size = New System.Drawing.Size(220, 20)
        Me.Btn_Ripristina.TabIndex = 1003
        Me.Btn_Ripristina.Text = "Ripristina valori predefiniti"
        '
        'T_PrivacyTitolo_Ger
        '
        Me.T_PrivacyTitolo_Ger.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_PrivacyTitolo_Ger.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.T_PrivacyTitolo_Ger.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_PrivacyTitolo_Ger.Location = New System.Drawing.Point(5, 50)
        Me.T_PrivacyTitolo_Ger.Multiline = True
        Me.T_PrivacyTitolo_Ger.Name = "T_PrivacyTitolo_Ger"
        Me.T_PrivacyTitolo_Ger.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.T_PrivacyTitolo_Ger.Size = New System.Drawing.Size(420, 45)
        Me.T_PrivacyTitolo_Ger.TabIndex = 1008
        Me.T_PrivacyTitolo_Ger.Text = ""
        '
        'T_Privacy_Ger
        '
        Me.T_Privacy_Ger.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Privacy_Ger.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.T_Privacy_Ger.Location = New System.Drawing.Point(5, 100)
        Me.T_Privacy_Ger.Multiline = True
        Me.T_Privacy_Ger.Name = "T_Privacy_Ger"
        Me.T_Privacy_Ger.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.T_Privacy_Ger.Size = New System.Drawing.Size(420, 145)
        Me.T_Privacy_Ger.TabIndex = 1007
        Me.T_Privacy_Ger.Text = ""
        '
        'T_PrivacyTitolo_Ing
        '
        Me.T_PrivacyTitolo_Ing.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_PrivacyTitolo_Ing.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.T_PrivacyTitolo_Ing.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_PrivacyTitolo_Ing.Location = New System.Drawing.Point(5, 50)
        Me.T_PrivacyTitolo_Ing.Multiline = True
        Me.T_PrivacyTitolo_Ing.Name = "T_PrivacyTitolo_Ing"
        Me.T_PrivacyTitolo_Ing.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.T_PrivacyTitolo_Ing.Size = New System.Drawing.Size(420, 45)
        Me.T_PrivacyTitolo_Ing.TabIndex = 1006
        Me.T_PrivacyTitolo_Ing.Text = ""
        '
        'T_PrivacyTitolo_Ita
        '
        Me.T_PrivacyTitolo_Ita.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_PrivacyTitolo_Ita.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.T_PrivacyTitolo_Ita.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_PrivacyTitolo_Ita.Location = New System.Drawing.Point(5, 50)
        Me.T_PrivacyTitolo_Ita.Multiline = True
        Me.T_PrivacyTitolo_Ita.Name = "T_PrivacyTitolo_Ita"
        Me.T_PrivacyTitolo_Ita.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.T_PrivacyTitolo_Ita.Size = New System.Drawing.Size(420, 45)
        Me.T_PrivacyTitolo_Ita.TabIndex = 1004
        Me.T_PrivacyTitolo_Ita.Text = ""
        '
        'T_Privacy_Ing
        '
        Me.T_Privacy_Ing.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Privacy_Ing.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.T_Privacy_Ing.Location = New System.Drawing.Point(5, 100)
        Me.T_Privacy_Ing.Multiline = True
        Me.T_Privacy_Ing.Name = "T_Privacy_Ing"
        Me.T_Privacy_Ing.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.T_Privacy_Ing.Size = New System.Drawing.Size(420, 145)
        Me.T_Privacy_Ing.TabIndex = 1005
        Me.T_Privacy_Ing.Text = ""
        '
        'T_Privacy_Ita
        '
        Me.T_Privacy_Ita.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.T_Privacy_Ita.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.T_Privacy_Ita.Location = New System.Drawing.Point(5, 100)
        Me.T_Privacy_Ita.Multiline = True
        Me.T_Privacy_Ita.Name = "T_Privacy_Ita"
        Me.T_Privacy_Ita.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.T_Privacy_Ita.Size = New System.Drawing.Size(420, 140)
        Me.T_Privacy_Ita.TabIndex = 0
        Me.T_Privacy_Ita.Text = ""
        '
        'Opz_Cli_03
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(647, 351)
        Me.Controls.Add(Me.Pan)
        Me.Name = "Opz_Cli_03"
        Me.Text = "Opz_Cli_03"
        Me.Pan.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
