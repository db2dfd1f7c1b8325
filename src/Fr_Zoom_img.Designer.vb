<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Zoom_img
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
    Friend WithEvents pic_img As System.Windows.Forms.PictureBox
    Friend WithEvents FxPanel1 As FxPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents T_perc As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Annulla As FxButton
    Friend WithEvents Btn_Print As FxButton
    Friend WithEvents Print_Doc As System.Drawing.Printing.PrintDocument
    Friend WithEvents Btn_Ripristina As FxButton
    Friend WithEvents Btn_ZoomMeno As FxButton
    Friend WithEvents Btn_ZoomPiu As FxButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Zoom_img))
        Me.pic_img = New System.Windows.Forms.PictureBox
        Me.FxPanel1 = New FxPanel
        Me.Btn_Print = New FxButton(Me.components)
        Me.Btn_Annulla = New FxButton(Me.components)
        Me.Btn_Ripristina = New FxButton(Me.components)
        Me.T_perc = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Btn_ZoomMeno = New FxButton(Me.components)
        Me.Btn_ZoomPiu = New FxButton(Me.components)
        Me.Print_Doc = New System.Drawing.Printing.PrintDocument
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.FxPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pic_img
        '
        Me.pic_img.Location = New System.Drawing.Point(8, 8)
        Me.pic_img.Name = "pic_img"
        Me.pic_img.Size = New System.Drawing.Size(256, 304)
        Me.pic_img.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic_img.TabIndex = 0
        Me.pic_img.TabStop = False
        '
        'FxPanel1
        '
        Me.FxPanel1.BorderColor = System.Drawing.Color.DimGray
        Me.FxPanel1.BorderSize = 1
        Me.FxPanel1.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
        Me.FxPanel1.Controls.Add(Me.Btn_Print)
        Me.FxPanel1.Controls.Add(Me.Btn_Annulla)
        Me.FxPanel1.Controls.Add(Me.Btn_Ripristina)
        Me.FxPanel1.Controls.Add(Me.T_perc)
        Me.FxPanel1.Controls.Add(Me.Label2)
        Me.FxPanel1.Controls.Add(Me.Label1)
        Me.FxPanel1.Controls.Add(Me.Btn_ZoomMeno)
        Me.FxPanel1.Controls.Add(Me.Btn_ZoomPiu)
        Me.FxPanel1.Location = New System.Drawing.Point(0, 0)
        Me.FxPanel1.Name = "FxPanel1"
        Me.FxPanel1.Size = New System.Drawing.Size(184, 560)
        Me.FxPanel1.TabIndex = 16
        Me.FxPanel1.Titolo = "Modifica Dmensioni"
        Me.FxPanel1.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FxPanel1.Titolo_Height = "20"
        Me.FxPanel1.Titolo_Shadow = True
        '
        'Btn_Print
        '
        Me.Btn_Print.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Print.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Print.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Print.Image = CType(resources.GetObject("Btn_Print.Image"), System.Drawing.Image)
        Me.Btn_Print.Image_Disable = Nothing
        Me.Btn_Print.Image_OverColor = System.Drawing.Color.Gray
        Me.Btn_Print.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Print.Location = New System.Drawing.Point(8, 248)
        Me.Btn_Print.Name = "Btn_Print"
        Me.Btn_Print.Size = New System.Drawing.Size(168, 20)
        Me.Btn_Print.TabIndex = 330
        Me.Btn_Print.Text = "Stampa"
        Me.Btn_Print.Visible = False
        '
        'Btn_Annulla
        '
        Me.Btn_Annulla.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Annulla.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Annulla.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Annulla.Image = CType(resources.GetObject("Btn_Annulla.Image"), System.Drawing.Image)
        Me.Btn_Annulla.Image_BackColor = System.Drawing.Color.Maroon
        Me.Btn_Annulla.Image_Disable = Nothing
        Me.Btn_Annulla.Image_OverColor = System.Drawing.Color.Red
        Me.Btn_Annulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Annulla.Location = New System.Drawing.Point(8, 152)
        Me.Btn_Annulla.Name = "Btn_Annulla"
        Me.Btn_Annulla.Size = New System.Drawing.Size(168, 20)
        Me.Btn_Annulla.TabIndex = 329
        Me.Btn_Annulla.Text = "Annulla"
        '
        'Btn_Ripristina
        '
        Me.Btn_Ripristina.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Ripristina.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Ripristina.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Ripristina.Image = CType(resources.GetObject("Btn_Ripristina.Image"), System.Drawing.Image)
        Me.Btn_Ripristina.Image_Disable = CType(resources.GetObject("Btn_Ripristina.Image_Disable"), System.Drawing.Image)
        Me.Btn_Ripristina.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ripristina.Location = New System.Drawing.Point(8, 128)
        Me.Btn_Ripristina.Name = "Btn_Ripristina"
        Me.Btn_Ripristina.Size = New System.Drawing.Size(170, 20)
        Me.Btn_Ripristina.TabIndex = 328
        Me.Btn_Ripristina.Text = "Ripristina"
        '
        'T_perc
        '
        Me.T_perc.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_perc.Location = New System.Drawing.Point(56, 96)
        Me.T_perc.Name = "T_perc"
        Me.T_perc.Size = New System.Drawing.Size(56, 23)
        Me.T_perc.TabIndex = 327
        Me.T_perc.Text = "10"
        Me.T_perc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(128, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(18, 18)
        Me.Label2.TabIndex = 326
        Me.Label2.Text = "%"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 18)
        Me.Label1.TabIndex = 325
        Me.Label1.Text = "Zoom:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Btn_ZoomMeno
        '
        Me.Btn_ZoomMeno.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_ZoomMeno.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_ZoomMeno.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_ZoomMeno.Image = CType(resources.GetObject("Btn_ZoomMeno.Image"), System.Drawing.Image)
        Me.Btn_ZoomMeno.Image_Disable = CType(resources.GetObject("Btn_ZoomMeno.Image_Disable"), System.Drawing.Image)
        Me.Btn_ZoomMeno.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_ZoomMeno.Location = New System.Drawing.Point(8, 64)
        Me.Btn_ZoomMeno.Name = "Btn_ZoomMeno"
        Me.Btn_ZoomMeno.Size = New System.Drawing.Size(170, 20)
        Me.Btn_ZoomMeno.TabIndex = 324
        Me.Btn_ZoomMeno.Text = "Zoom -"
        '
        'Btn_ZoomPiu
        '
        Me.Btn_ZoomPiu.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_ZoomPiu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_ZoomPiu.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_ZoomPiu.Image = CType(resources.GetObject("Btn_ZoomPiu.Image"), System.Drawing.Image)
        Me.Btn_ZoomPiu.Image_Disable = CType(resources.GetObject("Btn_ZoomPiu.Image_Disable"), System.Drawing.Image)
        Me.Btn_ZoomPiu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_ZoomPiu.Location = New System.Drawing.Point(8, 32)
        Me.Btn_ZoomPiu.Name = "Btn_ZoomPiu"
        Me.Btn_ZoomPiu.Size = New System.Drawing.Size(170, 20)
        Me.Btn_ZoomPiu.TabIndex = 323
        Me.Btn_ZoomPiu.Text = "Zoom +"
        '
        'Print_Doc
        '
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(15, System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.pic_img)
        Me.Panel1.Location = New System.Drawing.Point(192, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(544, 560)
        Me.Panel1.TabIndex = 17
        '
        'Fr_Zoom_img
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(744, 567)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.FxPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "Fr_Zoom_img"
        Me.Text = "Zoom Immagine"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.FxPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
