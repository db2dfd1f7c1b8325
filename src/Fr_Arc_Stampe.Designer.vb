Partial Public Class Fr_Arc_Stampe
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

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	Friend WithEvents lista As System.Windows.Forms.ListView
	Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
	Friend WithEvents CMenu_Cassa As System.Windows.Forms.ContextMenu
	Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Pan_Intervallo As VelriTec.FxPanel
    Friend WithEvents FxPanel1 As VelriTec.FxPanel
    Friend WithEvents listapos As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Menu_Avvia As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Del As System.Windows.Forms.MenuItem
    Friend WithEvents Btn_Ok As VelriTec.FxButton
    Friend WithEvents T_Nome As System.Windows.Forms.TextBox
    Friend WithEvents T_IP As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CMenu_Pos As System.Windows.Forms.ContextMenu
    Friend WithEvents Menu_Del_pos As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Mod_Pos As System.Windows.Forms.MenuItem

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Arc_Stampe))
        Me.lista = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.CMenu_Cassa = New System.Windows.Forms.ContextMenu
        Me.Menu_Avvia = New System.Windows.Forms.MenuItem
        Me.Menu_Del = New System.Windows.Forms.MenuItem
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Pan_Intervallo = New VelriTec.FxPanel
        Me.FxPanel1 = New VelriTec.FxPanel
        Me.listapos = New System.Windows.Forms.ListView
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.CMenu_Pos = New System.Windows.Forms.ContextMenu
        Me.Menu_Del_pos = New System.Windows.Forms.MenuItem
        Me.Menu_Mod_Pos = New System.Windows.Forms.MenuItem
        Me.Btn_Ok = New VelriTec.FxButton(Me.components)
        Me.T_IP = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.T_Nome = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Pan_Intervallo.SuspendLayout()
        Me.FxPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lista
        '
        Me.lista.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lista.ContextMenu = Me.CMenu_Cassa
        Me.lista.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lista.GridLines = True
        Me.lista.Location = New System.Drawing.Point(1, 20)
        Me.lista.Name = "lista"
        Me.lista.Size = New System.Drawing.Size(678, 388)
        Me.lista.TabIndex = 0
        Me.lista.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Stampante"
        Me.ColumnHeader1.Width = 400
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Postazione"
        Me.ColumnHeader2.Width = 200
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Stato"
        '
        'CMenu_Cassa
        '
        Me.CMenu_Cassa.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_Avvia, Me.Menu_Del})
        '
        'Menu_Avvia
        '
        Me.Menu_Avvia.Index = 0
        Me.Menu_Avvia.Text = "Avvia Stampa"
        '
        'Menu_Del
        '
        Me.Menu_Del.Index = 1
        Me.Menu_Del.Text = "Annulla Stampa"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 10000
        '
        'Pan_Intervallo
        '
        Me.Pan_Intervallo.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Intervallo.BorderSize = 1
        Me.Pan_Intervallo.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Intervallo.Controls.Add(Me.lista)
        Me.Pan_Intervallo.Location = New System.Drawing.Point(0, 0)
        Me.Pan_Intervallo.Name = "Pan_Intervallo"
        Me.Pan_Intervallo.Size = New System.Drawing.Size(680, 416)
        Me.Pan_Intervallo.TabIndex = 11
        Me.Pan_Intervallo.Titolo = "Spool di stampa"
        Me.Pan_Intervallo.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Intervallo.Titolo_Height = "20"
        Me.Pan_Intervallo.Titolo_Shadow = True
        '
        'FxPanel1
        '
        Me.FxPanel1.BorderColor = System.Drawing.Color.DimGray
        Me.FxPanel1.BorderSize = 1
        Me.FxPanel1.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FxPanel1.Controls.Add(Me.listapos)
        Me.FxPanel1.Controls.Add(Me.Btn_Ok)
        Me.FxPanel1.Controls.Add(Me.T_IP)
        Me.FxPanel1.Controls.Add(Me.Label2)
        Me.FxPanel1.Controls.Add(Me.T_Nome)
        Me.FxPanel1.Controls.Add(Me.Label1)
        Me.FxPanel1.Location = New System.Drawing.Point(688, 0)
        Me.FxPanel1.Name = "FxPanel1"
        Me.FxPanel1.Size = New System.Drawing.Size(240, 416)
        Me.FxPanel1.TabIndex = 12
        Me.FxPanel1.Titolo = "Postazioni"
        Me.FxPanel1.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FxPanel1.Titolo_Height = "20"
        Me.FxPanel1.Titolo_Shadow = True
        '
        'listapos
        '
        Me.listapos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4})
        Me.listapos.ContextMenu = Me.CMenu_Pos
        Me.listapos.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listapos.FullRowSelect = True
        Me.listapos.GridLines = True
        Me.listapos.Location = New System.Drawing.Point(8, 128)
        Me.listapos.MultiSelect = False
        Me.listapos.Name = "listapos"
        Me.listapos.Size = New System.Drawing.Size(216, 280)
        Me.listapos.TabIndex = 12
        Me.listapos.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Postazione"
        Me.ColumnHeader4.Width = 203
        '
        'CMenu_Pos
        '
        Me.CMenu_Pos.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_Del_pos, Me.Menu_Mod_Pos})
        '
        'Menu_Del_pos
        '
        Me.Menu_Del_pos.Index = 0
        Me.Menu_Del_pos.Text = "Cancella Postazione"
        '
        'Menu_Mod_Pos
        '
        Me.Menu_Mod_Pos.Index = 1
        Me.Menu_Mod_Pos.Text = "Modifica Postazione"
        '
        'Btn_Ok
        '
        Me.Btn_Ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Ok.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Ok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Ok.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Ok.Image = CType(resources.GetObject("Btn_Ok.Image"), System.Drawing.Image)
        Me.Btn_Ok.Image_Disable = Nothing
        Me.Btn_Ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ok.Location = New System.Drawing.Point(16, 96)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(208, 20)
        Me.Btn_Ok.TabIndex = 11
        Me.Btn_Ok.Text = "OK"
        '
        'T_IP
        '
        Me.T_IP.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.T_IP.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_IP.Location = New System.Drawing.Point(64, 64)
        Me.T_IP.Name = "T_IP"
        Me.T_IP.Size = New System.Drawing.Size(160, 22)
        Me.T_IP.TabIndex = 3
        Me.T_IP.Text = ""
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Ip:"
        '
        'T_Nome
        '
        Me.T_Nome.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.T_Nome.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Nome.Location = New System.Drawing.Point(64, 32)
        Me.T_Nome.Name = "T_Nome"
        Me.T_Nome.Size = New System.Drawing.Size(160, 22)
        Me.T_Nome.TabIndex = 1
        Me.T_Nome.Text = ""
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nome:"
        '
        'Fr_Arc_Stampe
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(928, 421)
        Me.Controls.Add(Me.FxPanel1)
        Me.Controls.Add(Me.Pan_Intervallo)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Arc_Stampe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Spool di Stampa"
        Me.Pan_Intervallo.ResumeLayout(False)
        Me.FxPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
