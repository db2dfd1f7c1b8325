<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Rec_Scommesse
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

    Friend WithEvents Btn_New As VelriTec.FxButton
    Friend WithEvents Col_Nome As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Home As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Login As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_LogOut As System.Windows.Forms.ColumnHeader
    Friend WithEvents Li_Scommesse As System.Windows.Forms.ListView
    Friend WithEvents Radio_No As System.Windows.Forms.RadioButton
    Friend WithEvents Radio_Si As System.Windows.Forms.RadioButton
    Friend WithEvents CMenu_Scommesse As System.Windows.Forms.ContextMenu
    Friend WithEvents Menu_Mod As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Del As System.Windows.Forms.MenuItem

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata utilizzando Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Rec_Scommesse))
        Me.Radio_No = New System.Windows.Forms.RadioButton
        Me.Radio_Si = New System.Windows.Forms.RadioButton
        Me.Li_Scommesse = New System.Windows.Forms.ListView
        Me.Col_Nome = New System.Windows.Forms.ColumnHeader
        Me.Col_Home = New System.Windows.Forms.ColumnHeader
        Me.Col_Login = New System.Windows.Forms.ColumnHeader
        Me.Col_LogOut = New System.Windows.Forms.ColumnHeader
        Me.CMenu_Scommesse = New System.Windows.Forms.ContextMenu
        Me.Menu_Mod = New System.Windows.Forms.MenuItem
        Me.Menu_Del = New System.Windows.Forms.MenuItem
        Me.Btn_New = New VelriTec.FxButton(Me.components)
        Me.SuspendLayout()
        '
        'Radio_No
        '
        Me.Radio_No.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Radio_No.ForeColor = System.Drawing.Color.Red
        Me.Radio_No.Location = New System.Drawing.Point(10, 10)
        Me.Radio_No.Name = "Radio_No"
        Me.Radio_No.Size = New System.Drawing.Size(280, 24)
        Me.Radio_No.TabIndex = 12
        Me.Radio_No.Text = "Modulo Scommesse non Abilitato"
        Me.Radio_No.Visible = False
        '
        'Radio_Si
        '
        Me.Radio_Si.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Radio_Si.ForeColor = System.Drawing.Color.DarkGreen
        Me.Radio_Si.Location = New System.Drawing.Point(10, 40)
        Me.Radio_Si.Name = "Radio_Si"
        Me.Radio_Si.Size = New System.Drawing.Size(280, 24)
        Me.Radio_Si.TabIndex = 13
        Me.Radio_Si.Text = "Modulo Scommesse Abilitato"
        Me.Radio_Si.Visible = False
        '
        'Li_Scommesse
        '
        Me.Li_Scommesse.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Li_Scommesse.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Col_Nome, Me.Col_Home, Me.Col_Login, Me.Col_LogOut})
        Me.Li_Scommesse.ContextMenu = Me.CMenu_Scommesse
        Me.Li_Scommesse.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Li_Scommesse.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Li_Scommesse.FullRowSelect = True
        Me.Li_Scommesse.GridLines = True
        Me.Li_Scommesse.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.Li_Scommesse.Location = New System.Drawing.Point(0, 38)
        Me.Li_Scommesse.MultiSelect = False
        Me.Li_Scommesse.Name = "Li_Scommesse"
        Me.Li_Scommesse.Size = New System.Drawing.Size(757, 330)
        Me.Li_Scommesse.TabIndex = 31
        Me.Li_Scommesse.View = System.Windows.Forms.View.Details
        '
        'Col_Nome
        '
        Me.Col_Nome.Text = "Nome"
        Me.Col_Nome.Width = 140
        '
        'Col_Home
        '
        Me.Col_Home.Text = "Home Page"
        Me.Col_Home.Width = 150
        '
        'Col_Login
        '
        Me.Col_Login.Text = "Impostazioni Login"
        Me.Col_Login.Width = 200
        '
        'Col_LogOut
        '
        Me.Col_LogOut.Text = "Impostazioni Logout"
        Me.Col_LogOut.Width = 200
        '
        'CMenu_Scommesse
        '
        Me.CMenu_Scommesse.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_Mod, Me.Menu_Del})
        '
        'Menu_Mod
        '
        Me.Menu_Mod.Index = 0
        Me.Menu_Mod.Text = "Modifica"
        '
        'Menu_Del
        '
        Me.Menu_Del.Index = 1
        Me.Menu_Del.Text = "Elimina"
        '
        'Btn_New
        '
        Me.Btn_New.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_New.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_New.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_New.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_New.ForeColor = System.Drawing.Color.Black
        Me.Btn_New.Image = CType(resources.GetObject("Btn_New.Image"), System.Drawing.Image)
        Me.Btn_New.Image_Disable = Nothing
        Me.Btn_New.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_New.Location = New System.Drawing.Point(490, 10)
        Me.Btn_New.Name = "Btn_New"
        Me.Btn_New.Size = New System.Drawing.Size(260, 20)
        Me.Btn_New.TabIndex = 45
        Me.Btn_New.Text = "Inserisci Nuovo Sito Scommesse"
        '
        'Fr_Rec_Scommesse
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(757, 368)
        Me.Controls.Add(Me.Btn_New)
        Me.Controls.Add(Me.Li_Scommesse)
        Me.Controls.Add(Me.Radio_Si)
        Me.Controls.Add(Me.Radio_No)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Rec_Scommesse"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Modulo Scommesse"
        Me.ResumeLayout(False)

    End Sub

End Class
