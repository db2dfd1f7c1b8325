Partial Class Fr_Arc_PosCassa
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents CMenu_Cassa As System.Windows.Forms.ContextMenu
    Friend WithEvents Col_Cliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Importo As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Stato As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Ora As System.Windows.Forms.ColumnHeader
    Friend WithEvents Menu_Print As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Pagato As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Scontrino As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents Col_Tipo As System.Windows.Forms.ColumnHeader
    Friend WithEvents Li_Cassa As System.Windows.Forms.ListView
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Li_Cassa = New System.Windows.Forms.ListView
        Me.Col_Ora = New System.Windows.Forms.ColumnHeader
        Me.Col_Stato = New System.Windows.Forms.ColumnHeader
        Me.Col_Cliente = New System.Windows.Forms.ColumnHeader
        Me.Col_Importo = New System.Windows.Forms.ColumnHeader
        Me.Col_Tipo = New System.Windows.Forms.ColumnHeader
        Me.CMenu_Cassa = New System.Windows.Forms.ContextMenu
        Me.Menu_Pagato = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.Menu_Print = New System.Windows.Forms.MenuItem
        Me.Menu_Scontrino = New System.Windows.Forms.MenuItem
        Me.SuspendLayout()
        '
        'Li_Cassa
        '
        Me.Li_Cassa.BackColor = System.Drawing.Color.White
        Me.Li_Cassa.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Li_Cassa.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Col_Ora, Me.Col_Stato, Me.Col_Cliente, Me.Col_Importo, Me.Col_Tipo})
        Me.Li_Cassa.ContextMenu = Me.CMenu_Cassa
        Me.Li_Cassa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Li_Cassa.FullRowSelect = True
        Me.Li_Cassa.GridLines = True
        Me.Li_Cassa.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.Li_Cassa.Location = New System.Drawing.Point(0, 0)
        Me.Li_Cassa.MultiSelect = False
        Me.Li_Cassa.Name = "Li_Cassa"
        Me.Li_Cassa.Size = New System.Drawing.Size(449, 103)
        Me.Li_Cassa.TabIndex = 1
        Me.Li_Cassa.View = System.Windows.Forms.View.Details
        '
        'Col_Ora
        '
        Me.Col_Ora.Text = "Ora"
        Me.Col_Ora.Width = 80
        '
        'Col_Stato
        '
        Me.Col_Stato.Text = "Stato"
        Me.Col_Stato.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Col_Stato.Width = 80
        '
        'Col_Cliente
        '
        Me.Col_Cliente.Text = "Cliente"
        Me.Col_Cliente.Width = 120
        '
        'Col_Importo
        '
        Me.Col_Importo.Text = "Importo"
        Me.Col_Importo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Col_Importo.Width = 70
        '
        'Col_Tipo
        '
        Me.Col_Tipo.Text = "Tipo"
        Me.Col_Tipo.Width = 93
        '
        'CMenu_Cassa
        '
        Me.CMenu_Cassa.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_Pagato, Me.MenuItem1, Me.Menu_Print, Me.Menu_Scontrino})
        '
        'Menu_Pagato
        '
        Me.Menu_Pagato.Index = 0
        Me.Menu_Pagato.Text = "Segna come Pagato"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 1
        Me.MenuItem1.Text = "-"
        '
        'Menu_Print
        '
        Me.Menu_Print.Index = 2
        Me.Menu_Print.Text = "Stampa Ricevuta"
        '
        'Menu_Scontrino
        '
        Me.Menu_Scontrino.Index = 3
        Me.Menu_Scontrino.Text = "Stampa Scontrino"
        '
        'Fr_Arc_PosCassa
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(449, 103)
        Me.Controls.Add(Me.Li_Cassa)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Arc_PosCassa"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Cassa"
        Me.ResumeLayout(False)

    End Sub

End Class
