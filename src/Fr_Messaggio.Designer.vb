<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Messaggio
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Pan_Tariffe As VelriTec.FxPanel
    Friend WithEvents T_Messaggio As System.Windows.Forms.TextBox
    Friend WithEvents Check_Postazioni As System.Windows.Forms.CheckedListBox
    Friend WithEvents Btn_All As VelriTec.FxButton
    Friend WithEvents Btn_None As VelriTec.FxButton
    Friend WithEvents Btn_Send As VelriTec.FxButton
    Friend WithEvents FxPanel1 As VelriTec.FxPanel
    Friend WithEvents FxPanel2 As VelriTec.FxPanel
    Friend WithEvents Check_Aggiungi As System.Windows.Forms.CheckBox
    Friend WithEvents Li_Messaggi As System.Windows.Forms.ListView
    Friend WithEvents Col_Messaggi As System.Windows.Forms.ColumnHeader
    Friend WithEvents Menu_Messaggi As System.Windows.Forms.ContextMenu
    Friend WithEvents Menu_Del As System.Windows.Forms.MenuItem

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Messaggio))
        Me.Pan_Tariffe = New VelriTec.FxPanel
        Me.Btn_None = New VelriTec.FxButton(Me.components)
        Me.Check_Postazioni = New System.Windows.Forms.CheckedListBox
        Me.Btn_All = New VelriTec.FxButton(Me.components)
        Me.T_Messaggio = New System.Windows.Forms.TextBox
        Me.Btn_Send = New VelriTec.FxButton(Me.components)
        Me.FxPanel1 = New VelriTec.FxPanel
        Me.Check_Aggiungi = New System.Windows.Forms.CheckBox
        Me.FxPanel2 = New VelriTec.FxPanel
        Me.Li_Messaggi = New System.Windows.Forms.ListView
        Me.Col_Messaggi = New System.Windows.Forms.ColumnHeader
        Me.Menu_Messaggi = New System.Windows.Forms.ContextMenu
        Me.Menu_Del = New System.Windows.Forms.MenuItem
        Me.Pan_Tariffe.SuspendLayout()
        Me.FxPanel1.SuspendLayout()
        Me.FxPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pan_Tariffe
        '
        Me.Pan_Tariffe.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Tariffe.BorderSize = 1
        Me.Pan_Tariffe.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
        Me.Pan_Tariffe.Controls.Add(Me.Btn_None)
        Me.Pan_Tariffe.Controls.Add(Me.Check_Postazioni)
        Me.Pan_Tariffe.Controls.Add(Me.Btn_All)
        Me.Pan_Tariffe.Location = New System.Drawing.Point(5, 10)
        Me.Pan_Tariffe.Name = "Pan_Tariffe"
        Me.Pan_Tariffe.Size = New System.Drawing.Size(285, 335)
        Me.Pan_Tariffe.TabIndex = 214
        Me.Pan_Tariffe.Titolo = "Postazioni a cui Inviare i Messaggi"
        Me.Pan_Tariffe.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Tariffe.Titolo_Height = "20"
        Me.Pan_Tariffe.Titolo_Shadow = True
        '
        'Btn_None
        '
        Me.Btn_None.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_None.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_None.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_None.Image = CType(resources.GetObject("Btn_None.Image"), System.Drawing.Image)
        Me.Btn_None.Image_Disable = Nothing
        Me.Btn_None.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_None.Location = New System.Drawing.Point(140, 305)
        Me.Btn_None.Name = "Btn_None"
        Me.Btn_None.Size = New System.Drawing.Size(135, 20)
        Me.Btn_None.TabIndex = 216
        Me.Btn_None.Text = "Deseleziona Tutti"
        '
        'Check_Postazioni
        '
        Me.Check_Postazioni.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Check_Postazioni.BackColor = System.Drawing.SystemColors.Control
        Me.Check_Postazioni.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Check_Postazioni.CheckOnClick = True
        Me.Check_Postazioni.Location = New System.Drawing.Point(5, 25)
        Me.Check_Postazioni.Name = "Check_Postazioni"
        Me.Check_Postazioni.Size = New System.Drawing.Size(270, 272)
        Me.Check_Postazioni.TabIndex = 1
        '
        'Btn_All
        '
        Me.Btn_All.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_All.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_All.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_All.Image = CType(resources.GetObject("Btn_All.Image"), System.Drawing.Image)
        Me.Btn_All.Image_Disable = Nothing
        Me.Btn_All.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_All.Location = New System.Drawing.Point(10, 305)
        Me.Btn_All.Name = "Btn_All"
        Me.Btn_All.Size = New System.Drawing.Size(125, 20)
        Me.Btn_All.TabIndex = 215
        Me.Btn_All.Text = "Seleziona Tutti"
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
        Me.Btn_Send.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Send.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Send.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Send.ForeColor = System.Drawing.Color.Black
        Me.Btn_Send.Image = CType(resources.GetObject("Btn_Send.Image"), System.Drawing.Image)
        Me.Btn_Send.Image_Disable = Nothing
        Me.Btn_Send.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Send.Location = New System.Drawing.Point(160, 95)
        Me.Btn_Send.Name = "Btn_Send"
        Me.Btn_Send.Size = New System.Drawing.Size(160, 20)
        Me.Btn_Send.TabIndex = 216
        Me.Btn_Send.Text = "Invia Messaggio"
        '
        'FxPanel1
        '
        Me.FxPanel1.BorderColor = System.Drawing.Color.DimGray
        Me.FxPanel1.BorderSize = 1
        Me.FxPanel1.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
        Me.FxPanel1.Controls.Add(Me.Check_Aggiungi)
        Me.FxPanel1.Controls.Add(Me.T_Messaggio)
        Me.FxPanel1.Controls.Add(Me.Btn_Send)
        Me.FxPanel1.Location = New System.Drawing.Point(300, 225)
        Me.FxPanel1.Name = "FxPanel1"
        Me.FxPanel1.Size = New System.Drawing.Size(325, 120)
        Me.FxPanel1.TabIndex = 217
        Me.FxPanel1.Titolo = "Messaggio da Inviare"
        Me.FxPanel1.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FxPanel1.Titolo_Height = "20"
        Me.FxPanel1.Titolo_Shadow = True
        '
        'Check_Aggiungi
        '
        Me.Check_Aggiungi.Location = New System.Drawing.Point(10, 95)
        Me.Check_Aggiungi.Name = "Check_Aggiungi"
        Me.Check_Aggiungi.Size = New System.Drawing.Size(145, 20)
        Me.Check_Aggiungi.TabIndex = 217
        Me.Check_Aggiungi.Text = "Aggiungi in Archivio"
        '
        'FxPanel2
        '
        Me.FxPanel2.BorderColor = System.Drawing.Color.DimGray
        Me.FxPanel2.BorderSize = 1
        Me.FxPanel2.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
        Me.FxPanel2.Controls.Add(Me.Li_Messaggi)
        Me.FxPanel2.Location = New System.Drawing.Point(300, 10)
        Me.FxPanel2.Name = "FxPanel2"
        Me.FxPanel2.Size = New System.Drawing.Size(325, 210)
        Me.FxPanel2.TabIndex = 218
        Me.FxPanel2.Titolo = "Archivio Messaggi"
        Me.FxPanel2.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FxPanel2.Titolo_Height = "20"
        Me.FxPanel2.Titolo_Shadow = True
        '
        'Li_Messaggi
        '
        Me.Li_Messaggi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Li_Messaggi.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Col_Messaggi})
        Me.Li_Messaggi.ContextMenu = Me.Menu_Messaggi
        Me.Li_Messaggi.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Li_Messaggi.FullRowSelect = True
        Me.Li_Messaggi.GridLines = True
        Me.Li_Messaggi.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.Li_Messaggi.Location = New System.Drawing.Point(5, 25)
        Me.Li_Messaggi.MultiSelect = False
        Me.Li_Messaggi.Name = "Li_Messaggi"
        Me.Li_Messaggi.Size = New System.Drawing.Size(315, 180)
        Me.Li_Messaggi.TabIndex = 31
        Me.Li_Messaggi.View = System.Windows.Forms.View.Details
        '
        'Col_Messaggi
        '
        Me.Col_Messaggi.Text = "Messaggio"
        Me.Col_Messaggi.Width = 288
        '
        'Menu_Messaggi
        '
        Me.Menu_Messaggi.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_Del})
        '
        'Menu_Del
        '
        Me.Menu_Del.Index = 0
        Me.Menu_Del.Text = "Elimina Messaggio"
        '
        'Fr_Messaggio
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(634, 353)
        Me.Controls.Add(Me.FxPanel2)
        Me.Controls.Add(Me.FxPanel1)
        Me.Controls.Add(Me.Pan_Tariffe)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Messaggio"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Invia Messaggio"
        Me.Pan_Tariffe.ResumeLayout(False)
        Me.FxPanel1.ResumeLayout(False)
        Me.FxPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
