Partial Class Opz_Cli_02

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Btn_Ripristina As FxButton
    Friend WithEvents Li_Check As System.Windows.Forms.CheckedListBox
    Friend WithEvents Pan As FxPanel

    '' NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    '' Può essere modificata in Progettazione Windows Form.  
    '' Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Opz_Cli_02))
        Me.Pan = New FxPanel
        Me.Btn_Ripristina = New FxButton(Me.components)
        Me.Li_Check = New System.Windows.Forms.CheckedListBox
        Me.Pan.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pan
        '
        Me.Pan.BorderColor = System.Drawing.Color.DimGray
        Me.Pan.BorderSize = 1
        Me.Pan.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
        Me.Pan.Controls.Add(Me.Btn_Ripristina)
        Me.Pan.Controls.Add(Me.Li_Check)
        Me.Pan.Location = New System.Drawing.Point(10, 5)
        Me.Pan.Name = "Pan"
        Me.Pan.Size = New System.Drawing.Size(430, 305)
        Me.Pan.TabIndex = 219
        Me.Pan.Titolo = "Clienti - Colonne Ricerca"
        Me.Pan.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan.Titolo_Height = "20"
        Me.Pan.Titolo_Shadow = True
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
        Me.Btn_Ripristina.Size = New System.Drawing.Size(200, 20)
        Me.Btn_Ripristina.TabIndex = 1002
        Me.Btn_Ripristina.Text = "Ripristina valori predefiniti"
        '
        'Li_Check
        '
        Me.Li_Check.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Li_Check.BackColor = System.Drawing.SystemColors.Control
        Me.Li_Check.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Li_Check.CheckOnClick = True
        Me.Li_Check.Items.AddRange(New Object() {"Nickname e Password", "Smart Card", "Login Code"})
        Me.Li_Check.Location = New System.Drawing.Point(5, 25)
        Me.Li_Check.Name = "Li_Check"
        Me.Li_Check.Size = New System.Drawing.Size(420, 255)
        Me.Li_Check.TabIndex = 7
        '
        'Opz_Cli_02
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(627, 326)
        Me.Controls.Add(Me.Pan)
        Me.Name = "Opz_Cli_02"
        Me.Text = "Opz_Cli_02"
        Me.Pan.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
