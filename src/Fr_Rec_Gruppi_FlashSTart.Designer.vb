Partial Class Fr_Rec_Gruppi_FlashSTart
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Windows Form Designer
    'Può essere modificata utilizzando Windows Form Designer.  
    'Non modificarla nell'editor del codice.
    Friend WithEvents B_add As FxButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Ok As FxButton
    Friend WithEvents Pan_Wallet As FxPanel
    Friend WithEvents Btn_New_Cliente As FxButton
    Friend WithEvents col_01 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents col_02 As System.Windows.Forms.ColumnHeader
    Friend WithEvents T_Wallet_2 As System.Windows.Forms.TextBox
    Friend WithEvents t_Eta_fini As System.Windows.Forms.TextBox
    Friend WithEvents FxPanel1 As FxPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents t_Eta_ini As System.Windows.Forms.TextBox
    Friend WithEvents Lista As System.Windows.Forms.ListView
    Friend WithEvents B_del As FxButton
    Friend WithEvents t_descrizione As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Rec_Gruppi_FlashSTart))
        Me.Btn_Ok = New VelriTec.FxButton(Me.components)
        Me.Pan_Wallet = New VelriTec.FxPanel
        Me.t_Eta_fini = New System.Windows.Forms.TextBox
        Me.t_Eta_ini = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.B_del = New VelriTec.FxButton(Me.components)
        Me.B_add = New VelriTec.FxButton(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.t_descrizione = New System.Windows.Forms.TextBox
        Me.T_Wallet_2 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Btn_New_Cliente = New VelriTec.FxButton(Me.components)
        Me.Lista = New System.Windows.Forms.ListView
        Me.col_01 = New System.Windows.Forms.ColumnHeader
        Me.col_02 = New System.Windows.Forms.ColumnHeader
        Me.FxPanel1 = New VelriTec.FxPanel
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.Pan_Wallet.SuspendLayout()
        Me.FxPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Btn_Ok
        '
        Me.Btn_Ok.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Ok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Ok.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Ok.Image = CType(resources.GetObject("Btn_Ok.Image"), System.Drawing.Image)
        Me.Btn_Ok.Image_Disable = Nothing
        Me.Btn_Ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ok.Location = New System.Drawing.Point(384, 384)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(90, 20)
        Me.Btn_Ok.TabIndex = 104
        Me.Btn_Ok.Text = "OK"
        '
        'Pan_Wallet
        '
        Me.Pan_Wallet.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Wallet.BorderSize = 1
        Me.Pan_Wallet.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
        Me.Pan_Wallet.Controls.Add(Me.t_Eta_fini)
        Me.Pan_Wallet.Controls.Add(Me.t_Eta_ini)
        Me.Pan_Wallet.Controls.Add(Me.Label2)
        Me.Pan_Wallet.Controls.Add(Me.B_del)
        Me.Pan_Wallet.Controls.Add(Me.B_add)
        Me.Pan_Wallet.Controls.Add(Me.Label1)
        Me.Pan_Wallet.Controls.Add(Me.t_descrizione)
        Me.Pan_Wallet.Controls.Add(Me.T_Wallet_2)
        Me.Pan_Wallet.Controls.Add(Me.Label21)
        Me.Pan_Wallet.Location = New System.Drawing.Point(0, 8)
        Me.Pan_Wallet.Name = "Pan_Wallet"
        Me.Pan_Wallet.Size = New System.Drawing.Size(472, 96)
        Me.Pan_Wallet.TabIndex = 103
        Me.Pan_Wallet.Titolo = "FlashStart"
        Me.Pan_Wallet.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Wallet.Titolo_Height = "20"
        Me.Pan_Wallet.Titolo_Shadow = True
        '
        't_Eta_fini
        '
        Me.t_Eta_fini.BackColor = System.Drawing.Color.White
        Me.t_Eta_fini.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_Eta_fini.Location = New System.Drawing.Point(248, 64)
        Me.t_Eta_fini.MaxLength = 50
        Me.t_Eta_fini.Name = "t_Eta_fini"
        Me.t_Eta_fini.Size = New System.Drawing.Size(64, 22)
        Me.t_Eta_fini.TabIndex = 321
        Me.t_Eta_fini.Text = ""
        '
        't_Eta_ini
        '
        Me.t_Eta_ini.BackColor = System.Drawing.Color.White
        Me.t_Eta_ini.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_Eta_ini.Location = New System.Drawing.Point(96, 64)
        Me.t_Eta_ini.MaxLength = 50
        Me.t_Eta_ini.Name = "t_Eta_ini"
        Me.t_Eta_ini.Size = New System.Drawing.Size(64, 22)
        Me.t_Eta_ini.TabIndex = 320
        Me.t_Eta_ini.Text = ""
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(168, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 20)
        Me.Label2.TabIndex = 319
        Me.Label2.Text = "Età finale:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'B_del
        '
        Me.B_del.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.B_del.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B_del.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_del.Image = CType(resources.GetObject("B_del.Image"), System.Drawing.Image)
        Me.B_del.Image_BackColor = System.Drawing.Color.Maroon
        Me.B_del.Image_Disable = Nothing
        Me.B_del.Image_OverColor = System.Drawing.Color.Red
        Me.B_del.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.B_del.Location = New System.Drawing.Point(336, 64)
        Me.B_del.Name = "B_del"
        Me.B_del.Size = New System.Drawing.Size(120, 20)
        Me.B_del.TabIndex = 317
        Me.B_del.Text = "Cancella"
        '
        'B_add
        '
        Me.B_add.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.B_add.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B_add.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_add.Image = CType(resources.GetObject("B_add.Image"), System.Drawing.Image)
        Me.B_add.Image_Disable = Nothing
        Me.B_add.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.B_add.Location = New System.Drawing.Point(336, 32)
        Me.B_add.Name = "B_add"
        Me.B_add.Size = New System.Drawing.Size(120, 20)
        Me.B_add.TabIndex = 315
        Me.B_add.Text = "Salva"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 20)
        Me.Label1.TabIndex = 313
        Me.Label1.Text = "Età iniziale:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        't_descrizione
        '
        Me.t_descrizione.BackColor = System.Drawing.Color.White
        Me.t_descrizione.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_descrizione.Location = New System.Drawing.Point(96, 32)
        Me.t_descrizione.MaxLength = 50
        Me.t_descrizione.Name = "t_descrizione"
        Me.t_descrizione.Size = New System.Drawing.Size(216, 22)
        Me.t_descrizione.TabIndex = 312
        Me.t_descrizione.Text = ""
        '
        'T_Wallet_2
        '
        Me.T_Wallet_2.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.T_Wallet_2.Location = New System.Drawing.Point(384, 320)
        Me.T_Wallet_2.Multiline = True
        Me.T_Wallet_2.Name = "T_Wallet_2"
        Me.T_Wallet_2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.T_Wallet_2.Size = New System.Drawing.Size(62, 8)
        Me.T_Wallet_2.TabIndex = 72
        Me.T_Wallet_2.Text = ""
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(40, 32)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(48, 20)
        Me.Label21.TabIndex = 306
        Me.Label21.Text = "Nome:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_New_Cliente
        '
        Me.Btn_New_Cliente.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_New_Cliente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_New_Cliente.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_New_Cliente.ForeColor = System.Drawing.Color.Black
        Me.Btn_New_Cliente.Image = CType(resources.GetObject("Btn_New_Cliente.Image"), System.Drawing.Image)
        Me.Btn_New_Cliente.Image_Disable = Nothing
        Me.Btn_New_Cliente.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_New_Cliente.Location = New System.Drawing.Point(8, 384)
        Me.Btn_New_Cliente.Name = "Btn_New_Cliente"
        Me.Btn_New_Cliente.Size = New System.Drawing.Size(120, 20)
        Me.Btn_New_Cliente.TabIndex = 318
        Me.Btn_New_Cliente.Text = "Nuovo"
        Me.Btn_New_Cliente.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Lista
        '
        Me.Lista.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col_01, Me.col_02})
        Me.Lista.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lista.FullRowSelect = True
        Me.Lista.GridLines = True
        Me.Lista.Location = New System.Drawing.Point(8, 24)
        Me.Lista.MultiSelect = False
        Me.Lista.Name = "Lista"
        Me.Lista.Size = New System.Drawing.Size(456, 232)
        Me.Lista.TabIndex = 316
        Me.Lista.View = System.Windows.Forms.View.Details
        '
        'col_01
        '
        Me.col_01.Text = "Nome:"
        Me.col_01.Width = 297
        '
        'col_02
        '
        Me.col_02.Text = "Età"
        Me.col_02.Width = 118
        '
        'FxPanel1
        '
        Me.FxPanel1.BorderColor = System.Drawing.Color.DimGray
        Me.FxPanel1.BorderSize = 1
        Me.FxPanel1.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
        Me.FxPanel1.Controls.Add(Me.TextBox6)
        Me.FxPanel1.Controls.Add(Me.Lista)
        Me.FxPanel1.Location = New System.Drawing.Point(0, 112)
        Me.FxPanel1.Name = "FxPanel1"
        Me.FxPanel1.Size = New System.Drawing.Size(472, 264)
        Me.FxPanel1.TabIndex = 317
        Me.FxPanel1.Titolo = "Elenco Gruppi FlashStart"
        Me.FxPanel1.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FxPanel1.Titolo_Height = "20"
        Me.FxPanel1.Titolo_Shadow = True
        '
        'TextBox6
        '
        Me.TextBox6.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.TextBox6.Location = New System.Drawing.Point(384, 320)
        Me.TextBox6.Multiline = True
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox6.Size = New System.Drawing.Size(62, 8)
        Me.TextBox6.TabIndex = 72
        Me.TextBox6.Text = ""
        '
        'Fr_Rec_Gruppi_FlashSTart
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(480, 415)
        Me.Controls.Add(Me.FxPanel1)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.Pan_Wallet)
        Me.Controls.Add(Me.Btn_New_Cliente)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Rec_Gruppi_FlashSTart"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gruppi FlashStart"
        Me.Pan_Wallet.ResumeLayout(False)
        Me.FxPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
