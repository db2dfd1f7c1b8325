<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_VelriTec
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents T_Info As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Btn_Ok As VelriTec.FxButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: the following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_VelriTec))
        Me.T_Info = New System.Windows.Forms.TextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Btn_Ok = New VelriTec.FxButton(Me.components)
        Me.T_Titolo = New System.Windows.Forms.TextBox
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'T_Info
        '
        Me.T_Info.BackColor = System.Drawing.SystemColors.Control
        Me.T_Info.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.T_Info.Location = New System.Drawing.Point(10, 25)
        Me.T_Info.Multiline = True
        Me.T_Info.Name = "T_Info"
        Me.T_Info.ReadOnly = True
        Me.T_Info.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.T_Info.Size = New System.Drawing.Size(460, 155)
        Me.T_Info.TabIndex = 0
        Me.T_Info.Text = ""
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(10, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(460, 100)
        Me.PictureBox1.TabIndex = 207
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'Btn_Ok
        '
        Me.Btn_Ok.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Ok.Image = CType(resources.GetObject("Btn_Ok.Image"), System.Drawing.Image)
        Me.Btn_Ok.Image_Disable = Nothing
        Me.Btn_Ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ok.Location = New System.Drawing.Point(370, 220)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(100, 20)
        Me.Btn_Ok.TabIndex = 208
        Me.Btn_Ok.Text = "OK"
        '
        'T_Titolo
        '
        Me.T_Titolo.BackColor = System.Drawing.SystemColors.Control
        Me.T_Titolo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.T_Titolo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Titolo.Location = New System.Drawing.Point(9, 5)
        Me.T_Titolo.Multiline = True
        Me.T_Titolo.Name = "T_Titolo"
        Me.T_Titolo.ReadOnly = True
        Me.T_Titolo.Size = New System.Drawing.Size(460, 20)
        Me.T_Titolo.TabIndex = 209
        Me.T_Titolo.Text = ""
        '
        'LinkLabel1
        '
        Me.LinkLabel1.LinkArea = New System.Windows.Forms.LinkArea(29, 33)
        Me.LinkLabel1.Location = New System.Drawing.Point(10, 190)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(460, 20)
        Me.LinkLabel1.TabIndex = 210
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Per assistenza cliccare qui: http://supporto.softhouse.example"
        '
        'Fr_VelriTec
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(479, 245)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.T_Titolo)
        Me.Controls.Add(Me.T_Info)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_VelriTec"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Informazioni su VelriTec"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents T_Titolo As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
End Class
