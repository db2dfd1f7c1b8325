<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Processi
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    Friend WithEvents Col_Processo As System.Windows.Forms.ColumnHeader
    Friend WithEvents CMenu_Processi As System.Windows.Forms.ContextMenu
    Friend WithEvents Menu_DelProcesso As System.Windows.Forms.MenuItem
    Friend WithEvents Li_Processi As System.Windows.Forms.ListView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form.
    'Può essere modificata in Progettazione Windows Form.
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Li_Processi = New System.Windows.Forms.ListView
        Me.Col_Processo = New System.Windows.Forms.ColumnHeader
        Me.CMenu_Processi = New System.Windows.Forms.ContextMenu
        Me.Menu_DelProcesso = New System.Windows.Forms.MenuItem
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Li_Processi
        '
        Me.Li_Processi.BackColor = System.Drawing.Color.White
        Me.Li_Processi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Li_Processi.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Col_Processo})
        Me.Li_Processi.ContextMenu = Me.CMenu_Processi
        Me.Li_Processi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Li_Processi.FullRowSelect = True
        Me.Li_Processi.GridLines = True
        Me.Li_Processi.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.Li_Processi.Location = New System.Drawing.Point(0, 30)
        Me.Li_Processi.MultiSelect = False
        Me.Li_Processi.Name = "Li_Processi"
        Me.Li_Processi.Size = New System.Drawing.Size(227, 213)
        Me.Li_Processi.TabIndex = 2
        Me.Li_Processi.View = System.Windows.Forms.View.Details
        '
        'Col_Processo
        '
        Me.Col_Processo.Text = "Processo"
        Me.Col_Processo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Col_Processo.Width = 200
        '
        'CMenu_Processi
        '
        Me.CMenu_Processi.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_DelProcesso})
        '
        'Menu_DelProcesso
        '
        Me.Menu_DelProcesso.Index = 0
        Me.Menu_DelProcesso.Text = "Termina Processo"
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(227, 30)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Per terminare un processo cliccare col tasto destro del mouse sul processo"
        '
        'Fr_Processi
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(227, 243)
        Me.Controls.Add(Me.Li_Processi)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Processi"
        Me.ShowInTaskbar = False
        Me.Text = "Processi"
        Me.ResumeLayout(False)

    End Sub

End Class
