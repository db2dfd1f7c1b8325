<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Messaggio_Automatico_Arc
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
    Friend WithEvents FxPanel1 As VelriTec.FxPanel
    Friend WithEvents Btn_Send As VelriTec.FxButton
    Friend WithEvents lista As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Btn_Ok As VelriTec.FxButton
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Messaggio_Automatico_Arc))
        Me.FxPanel1 = New VelriTec.FxPanel
        Me.lista = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.Btn_Send = New VelriTec.FxButton(Me.components)
        Me.Btn_Ok = New VelriTec.FxButton(Me.components)
        Me.FxPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FxPanel1
        '
        Me.FxPanel1.BorderColor = System.Drawing.Color.DimGray
        Me.FxPanel1.BorderSize = 1
        Me.FxPanel1.BorderVisible = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right Or System.Windows.Forms.AnchorStyles.Top
        Me.FxPanel1.Controls.Add(Me.lista)
        Me.FxPanel1.Controls.Add(Me.Btn_Send)
        Me.FxPanel1.Location = New System.Drawing.Point(0, 0)
        Me.FxPanel1.Name = "FxPanel1"
        Me.FxPanel1.Size = New System.Drawing.Size(568, 240)
        Me.FxPanel1.TabIndex = 219
        Me.FxPanel1.Titolo = "Archivio Messaggi"
        Me.FxPanel1.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FxPanel1.Titolo_Height = "20"
        Me.FxPanel1.Titolo_Shadow = True
        '
        'lista
        '
        Me.lista.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lista.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lista.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lista.FullRowSelect = True
        Me.lista.GridLines = True
        Me.lista.Location = New System.Drawing.Point(8, 24)
        Me.lista.Name = "lista"
        Me.lista.Size = New System.Drawing.Size(552, 176)
        Me.lista.TabIndex = 217
        Me.lista.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Ora Invio"
        Me.ColumnHeader1.Width = 167
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Testo"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 376
        '
        'Btn_Send
        '
        Me.Btn_Send.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Send.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Send.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Send.ForeColor = System.Drawing.Color.Black
        Me.Btn_Send.Image = CType(resources.GetObject("Btn_Send.Image"), System.Drawing.Image)
        Me.Btn_Send.Image_Disable = Nothing
        Me.Btn_Send.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Send.Location = New System.Drawing.Point(408, 208)
        Me.Btn_Send.Name = "Btn_Send"
        Me.Btn_Send.Size = New System.Drawing.Size(144, 20)
        Me.Btn_Send.TabIndex = 216
        Me.Btn_Send.Text = "Nuovo Messaggio"
        '
        'Btn_Ok
        '
        Me.Btn_Ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Ok.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Ok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Ok.Image = CType(resources.GetObject("Btn_Ok.Image"), System.Drawing.Image)
        Me.Btn_Ok.Image_Disable = Nothing
        Me.Btn_Ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ok.Location = New System.Drawing.Point(234, 244)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(90, 24)
        Me.Btn_Ok.TabIndex = 220
        Me.Btn_Ok.Text = "OK"
        '
        'Fr_Messaggio_Automatico_Arc
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(568, 269)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.FxPanel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Messaggio_Automatico_Arc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Archivio Messaggi"
        Me.FxPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
