<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Rec_AspettoMex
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
    Friend WithEvents FxPanel2 As VelriTec.FxPanel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    ' Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents T_Host As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Ok As VelriTec.FxButton


    'REQUIRED BY THE Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify using the Code Editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Rec_AspettoMex))
        Me.FxPanel2 = New VelriTec.FxPanel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.T_Host = New System.Windows.Forms.TextBox()
        Me.Btn_Ok = New VelriTec.FxButton(Me.components)
        Me.FxPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'FxPanel2
        '
        Me.FxPanel2.BorderColor = System.Drawing.Color.DimGray
        Me.FxPanel2.BorderSize = 1
        Me.FxPanel2.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FxPanel2.Controls.Add(Me.Label12)
        Me.FxPanel2.Controls.Add(Me.T_Host)
        Me.FxPanel2.Location = New System.Drawing.Point(0, 8)
        Me.FxPanel2.Name = "FxPanel2"
        Me.FxPanel2.Size = New System.Drawing.Size(392, 224)
        Me.FxPanel2.TabIndex = 210
        Me.FxPanel2.Titolo = "Messaggio"
        Me.FxPanel2.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FxPanel2.Titolo_Height = "20"
        Me.FxPanel2.Titolo_Shadow = True
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(5, 25)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(371, 15)
        Me.Label12.TabIndex = 312
        Me.Label12.Text = "Testo da visualizzare al logout"
        '
        'T_Host
        '
        Me.T_Host.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Host.Location = New System.Drawing.Point(10, 48)
        Me.T_Host.Multiline = True
        Me.T_Host.Name = "T_Host"
        Me.T_Host.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.T_Host.Size = New System.Drawing.Size(374, 168)
        Me.T_Host.TabIndex = 72
        Me.T_Host.Text = ""
        '
        'Btn_Ok
        '
        Me.Btn_Ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Ok.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Ok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Ok.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Ok.Image = CType(resources.GetObject("Btn_Ok.Image"), System.Drawing.Image)
        Me.Btn_Ok.Image_Disable = Nothing
        Me.Btn_Ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ok.Location = New System.Drawing.Point(128, 240)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(120, 20)
        Me.Btn_Ok.TabIndex = 211
        Me.Btn_Ok.Text = "Salva"
        '
        'Fr_Rec_AspettoMex
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(400, 273)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.FxPanel2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Rec_AspettoMex"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fr_Rec_AspettoMex"
        Me.FxPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
