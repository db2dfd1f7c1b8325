Option Strict Off
Option Explicit On
Partial Class Fr_Rec_Aspetto_web
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Btn_Ok As FxButton
    Friend WithEvents Lista As System.Windows.Forms.ListView
    Friend WithEvents Btn_Annulla As FxButton
    Friend WithEvents Pan_Wallet As VelriTec.FxPanel
    Friend WithEvents B_del As VelriTec.FxButton
    Friend WithEvents t_descrizione As System.Windows.Forms.TextBox
    Friend WithEvents T_Wallet_2 As System.Windows.Forms.TextBox
    Friend WithEvents t_url As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents B_add As VelriTec.FxButton
    Friend WithEvents Btn_New_Cliente As FxButton
    Friend WithEvents col_03 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col_02 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col_01 As System.Windows.Forms.ColumnHeader

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Rec_Aspetto_web))
        Me.Pan_Wallet = New VelriTec.FxPanel
        Me.Btn_New_Cliente = New VelriTec.FxButton(Me.components)
        Me.B_del = New VelriTec.FxButton(Me.components)
        Me.Lista = New System.Windows.Forms.ListView
        Me.col_01 = New System.Windows.Forms.ColumnHeader
        Me.col_02 = New System.Windows.Forms.ColumnHeader
        Me.col_03 = New System.Windows.Forms.ColumnHeader
        Me.B_add = New VelriTec.FxButton(Me.components)
        Me.t_url = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.t_descrizione = New System.Windows.Forms.TextBox
        Me.T_Wallet_2 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Btn_Annulla = New VelriTec.FxButton(Me.components)
        Me.Btn_Ok = New VelriTec.FxButton(Me.components)
        Me.Pan_Wallet.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pan_Wallet
        '
        Me.Pan_Wallet.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Wallet.BorderSize = 1
        Me.Pan_Wallet.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Wallet.Controls.Add(Me.Btn_New_Cliente)
        Me.Pan_Wallet.Controls.Add(Me.B_del)
        Me.Pan_Wallet.Controls.Add(Me.Lista)
        Me.Pan_Wallet.Controls.Add(Me.B_add)
        Me.Pan_Wallet.Controls.Add(Me.t_url)
        Me.Pan_Wallet.Controls.Add(Me.Label1)
        Me.Pan_Wallet.Controls.Add(Me.t_descrizione)
        Me.Pan_Wallet.Controls.Add(Me.T_Wallet_2)
        Me.Pan_Wallet.Controls.Add(Me.Label21)
        Me.Pan_Wallet.Location = New System.Drawing.Point(0, 0)
        Me.Pan_Wallet.Name = "Pan_Wallet"
        Me.Pan_Wallet.Size = New System.Drawing.Size(552, 340)
        Me.Pan_Wallet.TabIndex = 71
        Me.Pan_Wallet.Titolo = "Wallet Garden"
        Me.Pan_Wallet.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Wallet.Titolo_Height = "20"
        Me.Pan_Wallet.Titolo_Shadow = True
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
        Me.Btn_New_Cliente.Location = New System.Drawing.Point(296, 96)
        Me.Btn_New_Cliente.Name = "Btn_New_Cliente"
        Me.Btn_New_Cliente.Size = New System.Drawing.Size(120, 20)
        Me.Btn_New_Cliente.TabIndex = 318
        Me.Btn_New_Cliente.Text = "Nuovo"
        Me.Btn_New_Cliente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'B_del
        '
        Me.B_del.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.B_del.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.B_del.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B_del.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_del.Image = CType(resources.GetObject("B_del.Image"), System.Drawing.Image)
        Me.B_del.Image_BackColor = System.Drawing.Color.Maroon
        Me.B_del.Image_Disable = Nothing
        Me.B_del.Image_OverColor = System.Drawing.Color.Red
        Me.B_del.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.B_del.Location = New System.Drawing.Point(168, 96)
        Me.B_del.Name = "B_del"
        Me.B_del.Size = New System.Drawing.Size(120, 20)
        Me.B_del.TabIndex = 317
        Me.B_del.Text = "Cancella"
        '
        'Lista
        '
        Me.Lista.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col_01, Me.col_02, Me.col_03})
        Me.Lista.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lista.FullRowSelect = True
        Me.Lista.GridLines = True
        Me.Lista.Location = New System.Drawing.Point(16, 128)
        Me.Lista.MultiSelect = False
        Me.Lista.Name = "Lista"
        Me.Lista.Size = New System.Drawing.Size(520, 200)
        Me.Lista.TabIndex = 316
        Me.Lista.View = System.Windows.Forms.View.Details
        '
        'col_01
        '
        Me.col_01.Text = "Descrizione"
        Me.col_01.Width = 172
        '
        'col_02
        '
        Me.col_02.Text = "Url - Http://"
        Me.col_02.Width = 326
        '
        'col_03
        '
        Me.col_03.Text = ""
        Me.col_03.Width = 10
        '
        'B_add
        '
        Me.B_add.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.B_add.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.B_add.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B_add.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_add.Image = CType(resources.GetObject("B_add.Image"), System.Drawing.Image)
        Me.B_add.Image_Disable = Nothing
        Me.B_add.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.B_add.Location = New System.Drawing.Point(424, 96)
        Me.B_add.Name = "B_add"
        Me.B_add.Size = New System.Drawing.Size(120, 20)
        Me.B_add.TabIndex = 315
        Me.B_add.Text = "Salva"
        '
        't_url
        '
        Me.t_url.BackColor = System.Drawing.Color.White
        Me.t_url.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_url.Location = New System.Drawing.Point(136, 64)
        Me.t_url.MaxLength = 250
        Me.t_url.Name = "t_url"
        Me.t_url.Size = New System.Drawing.Size(408, 22)
        Me.t_url.TabIndex = 314
        Me.t_url.Text = ""
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 20)
        Me.Label1.TabIndex = 313
        Me.Label1.Text = "Url - Http://"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        't_descrizione
        '
        Me.t_descrizione.BackColor = System.Drawing.Color.White
        Me.t_descrizione.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_descrizione.Location = New System.Drawing.Point(136, 32)
        Me.t_descrizione.MaxLength = 250
        Me.t_descrizione.Name = "t_descrizione"
        Me.t_descrizione.Size = New System.Drawing.Size(408, 22)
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
        Me.Label21.Location = New System.Drawing.Point(8, 32)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(120, 20)
        Me.Label21.TabIndex = 306
        Me.Label21.Text = "Descrizione:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_Annulla
        '
        Me.Btn_Annulla.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Btn_Annulla.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Annulla.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Annulla.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Annulla.Image = CType(resources.GetObject("Btn_Annulla.Image"), System.Drawing.Image)
        Me.Btn_Annulla.Image_BackColor = System.Drawing.Color.Maroon
        Me.Btn_Annulla.Image_Disable = Nothing
        Me.Btn_Annulla.Image_OverColor = System.Drawing.Color.Red
        Me.Btn_Annulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Annulla.Location = New System.Drawing.Point(280, 344)
        Me.Btn_Annulla.Name = "Btn_Annulla"
        Me.Btn_Annulla.Size = New System.Drawing.Size(90, 20)
        Me.Btn_Annulla.TabIndex = 103
        Me.Btn_Annulla.Text = "Annulla"
        Me.Btn_Annulla.Visible = False
        '
        'Btn_Ok
        '
        Me.Btn_Ok.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Btn_Ok.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Ok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Ok.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Ok.Image = CType(resources.GetObject("Btn_Ok.Image"), System.Drawing.Image)
        Me.Btn_Ok.Image_Disable = Nothing
        Me.Btn_Ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ok.Location = New System.Drawing.Point(464, 344)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(90, 20)
        Me.Btn_Ok.TabIndex = 102
        Me.Btn_Ok.Text = "OK"
        '
        'Fr_Rec_Aspetto_web
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(560, 374)
        Me.Controls.Add(Me.Btn_Annulla)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.Pan_Wallet)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Rec_Aspetto_web"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Wallet Garden"
        Me.Pan_Wallet.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
