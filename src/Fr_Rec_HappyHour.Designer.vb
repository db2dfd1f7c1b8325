<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Rec_HappyHour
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
    Friend WithEvents Btn_Annulla As FxButton

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer
    Friend WithEvents Panel4 As VelriTec.FxPanel
    Friend WithEvents Btn_Ok As FxButton
    Friend WithEvents L_CampiObbligatori As System.Windows.Forms.Label
    Friend WithEvents Pan_Tariffa As VelriTec.FxPanel
    Friend WithEvents L_Obb_Nome As System.Windows.Forms.Label
    Friend WithEvents L_NomeTariffa As System.Windows.Forms.Label
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    Friend WithEvents T_NomeHappyHour As System.Windows.Forms.TextBox
    Friend WithEvents Li_HappyHour As System.Windows.Forms.ListView
    Friend WithEvents Col_Giorni As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Dalle As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Alle As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Prezzo As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col_Scalo As System.Windows.Forms.ColumnHeader
    Friend WithEvents Pan_Tariffe As VelriTec.FxPanel
    Friend WithEvents Check_Tariffe As System.Windows.Forms.CheckedListBox
    Friend WithEvents Menu_HH As System.Windows.Forms.ContextMenu
    Friend WithEvents Menu_HH_Mod As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_HH_Del As System.Windows.Forms.MenuItem
    Friend WithEvents Btn_AddRiga As FxButton
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Rec_HappyHour))
        Me.Btn_Annulla = New FxButton(Me.components)
        Me.Panel4 = New VelriTec.FxPanel
        Me.Btn_AddRiga = New FxButton(Me.components)
        Me.Li_HappyHour = New System.Windows.Forms.ListView
        Me.Col_Giorni = New System.Windows.Forms.ColumnHeader
        Me.Col_Dalle = New System.Windows.Forms.ColumnHeader
        Me.Col_Alle = New System.Windows.Forms.ColumnHeader
        Me.Col_Prezzo = New System.Windows.Forms.ColumnHeader
        Me.Col_Scalo = New System.Windows.Forms.ColumnHeader
        Me.Menu_HH = New System.Windows.Forms.ContextMenu
        Me.Menu_HH_Mod = New System.Windows.Forms.MenuItem
        Me.Menu_HH_Del = New System.Windows.Forms.MenuItem
        Me.Btn_Ok = New FxButton(Me.components)
        Me.L_CampiObbligatori = New System.Windows.Forms.Label
        Me.Pan_Tariffa = New VelriTec.FxPanel
        Me.L_Obb_Nome = New System.Windows.Forms.Label
        Me.L_NomeTariffa = New System.Windows.Forms.Label
        Me.T_NomeHappyHour = New System.Windows.Forms.TextBox
        Me.Pan_Tariffe = New VelriTec.FxPanel
        Me.Check_Tariffe = New System.Windows.Forms.CheckedListBox
        Me.Panel4.SuspendLayout()
        Me.Pan_Tariffa.SuspendLayout()
        Me.Pan_Tariffe.SuspendLayout()
        Me.SuspendLayout()
        '
        'Btn_Annulla
        '
        Me.Btn_Annulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Annulla.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Annulla.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Annulla.Image = CType(resources.GetObject("Btn_Annulla.Image"), System.Drawing.Image)
        Me.Btn_Annulla.Image_BackColor = System.Drawing.Color.Maroon
        Me.Btn_Annulla.Image_Disable = Nothing
        Me.Btn_Annulla.Image_OverColor = System.Drawing.Color.Red
        Me.Btn_Annulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Annulla.Location = New System.Drawing.Point(595, 255)
        Me.Btn_Annulla.Name = "Btn_Annulla"
        Me.Btn_Annulla.Size = New System.Drawing.Size(90, 20)
        Me.Btn_Annulla.TabIndex = 210
        Me.Btn_Annulla.Text = "Annulla"
        '
        'Panel4
        '
        Me.Panel4.BorderColor = System.Drawing.Color.DimGray
        Me.Panel4.BorderSize = 1
        Me.Panel4.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.Controls.Add(Me.Btn_AddRiga)
        Me.Panel4.Controls.Add(Me.Li_HappyHour)
        Me.Panel4.Location = New System.Drawing.Point(10, 70)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(455, 175)
        Me.Panel4.TabIndex = 10
        Me.Panel4.Titolo = "Struttura HappyHour"
        Me.Panel4.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel4.Titolo_Height = "18"
        Me.Panel4.Titolo_Shadow = True
        '
        'Btn_AddRiga
        '
        Me.Btn_AddRiga.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_AddRiga.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_AddRiga.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_AddRiga.Image = CType(resources.GetObject("Btn_AddRiga.Image"), System.Drawing.Image)
        Me.Btn_AddRiga.Image_Disable = Nothing
        Me.Btn_AddRiga.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_AddRiga.Location = New System.Drawing.Point(260, 150)
        Me.Btn_AddRiga.Name = "Btn_AddRiga"
        Me.Btn_AddRiga.Size = New System.Drawing.Size(190, 20)
        Me.Btn_AddRiga.TabIndex = 210
        Me.Btn_AddRiga.Text = "Inserisci Nuova Riga"
        '
        'Li_HappyHour
        '
        Me.Li_HappyHour.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Li_HappyHour.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Col_Giorni, Me.Col_Dalle, Me.Col_Alle, Me.Col_Prezzo, Me.Col_Scalo})
        Me.Li_HappyHour.ContextMenu = Me.Menu_HH
        Me.Li_HappyHour.FullRowSelect = True
        Me.Li_HappyHour.GridLines = True
        Me.Li_HappyHour.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.Li_HappyHour.HideSelection = False
        Me.Li_HappyHour.Location = New System.Drawing.Point(1, 20)
        Me.Li_HappyHour.MultiSelect = False
        Me.Li_HappyHour.Name = "Li_HappyHour"
        Me.Li_HappyHour.Size = New System.Drawing.Size(453, 127)
        Me.Li_HappyHour.TabIndex = 11
        Me.Li_HappyHour.View = System.Windows.Forms.View.Details
        '
        'Col_Giorni
        '
        Me.Col_Giorni.Text = "Giorni"
        Me.Col_Giorni.Width = 120
        '
        'Col_Dalle
        '
        Me.Col_Dalle.Text = "Dalle"
        '
        'Col_Alle
        '
        Me.Col_Alle.Text = "Alle"
        '
        'Col_Prezzo
        '
        Me.Col_Prezzo.Text = "Prezzo"
        Me.Col_Prezzo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Col_Prezzo.Width = 90
        '
        'Col_Scalo
        '
        Me.Col_Scalo.Text = "Scatto"
        Me.Col_Scalo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Col_Scalo.Width = 90
        '
        'Menu_HH
        '
        Me.Menu_HH.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_HH_Mod, Me.Menu_HH_Del})
        '
        'Menu_HH_Mod
        '
        Me.Menu_HH_Mod.Index = 0
        Me.Menu_HH_Mod.Text = "Modifica Riga"
        '
        'Menu_HH_Del
        '
        Me.Menu_HH_Del.Index = 1
        Me.Menu_HH_Del.Text = "Elimina Riga"
        '
        'Btn_Ok
        '
        Me.Btn_Ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Ok.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Ok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Ok.Image = CType(resources.GetObject("Btn_Ok.Image"), System.Drawing.Image)
        Me.Btn_Ok.Image_Disable = Nothing
        Me.Btn_Ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ok.Location = New System.Drawing.Point(500, 255)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(90, 20)
        Me.Btn_Ok.TabIndex = 209
        Me.Btn_Ok.Text = "OK"
        '
        'L_CampiObbligatori
        '
        Me.L_CampiObbligatori.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_CampiObbligatori.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_CampiObbligatori.ForeColor = System.Drawing.Color.Red
        Me.L_CampiObbligatori.Location = New System.Drawing.Point(10, 255)
        Me.L_CampiObbligatori.Name = "L_CampiObbligatori"
        Me.L_CampiObbligatori.Size = New System.Drawing.Size(480, 20)
        Me.L_CampiObbligatori.TabIndex = 211
        Me.L_CampiObbligatori.Text = "* = campi obbligatori"
        Me.L_CampiObbligatori.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pan_Tariffa
        '
        Me.Pan_Tariffa.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Tariffa.BorderSize = 1
        Me.Pan_Tariffa.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Tariffa.Controls.Add(Me.L_Obb_Nome)
        Me.Pan_Tariffa.Controls.Add(Me.L_NomeTariffa)
        Me.Pan_Tariffa.Controls.Add(Me.T_NomeHappyHour)
        Me.Pan_Tariffa.Location = New System.Drawing.Point(10, 10)
        Me.Pan_Tariffa.Name = "Pan_Tariffa"
        Me.Pan_Tariffa.Size = New System.Drawing.Size(455, 55)
        Me.Pan_Tariffa.TabIndex = 0
        Me.Pan_Tariffa.Titolo = "Impostazioni Happy Hour"
        Me.Pan_Tariffa.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Tariffa.Titolo_Height = "18"
        Me.Pan_Tariffa.Titolo_Shadow = True
        '
        'L_Obb_Nome
        '
        Me.L_Obb_Nome.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Obb_Nome.ForeColor = System.Drawing.Color.Red
        Me.L_Obb_Nome.Location = New System.Drawing.Point(435, 25)
        Me.L_Obb_Nome.Name = "L_Obb_Nome"
        Me.L_Obb_Nome.Size = New System.Drawing.Size(15, 22)
        Me.L_Obb_Nome.TabIndex = 141
        Me.L_Obb_Nome.Text = "*"
        Me.L_Obb_Nome.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_NomeTariffa
        '
        Me.L_NomeTariffa.Location = New System.Drawing.Point(5, 25)
        Me.L_NomeTariffa.Name = "L_NomeTariffa"
        Me.L_NomeTariffa.Size = New System.Drawing.Size(120, 22)
        Me.L_NomeTariffa.TabIndex = 140
        Me.L_NomeTariffa.Text = "Nome Happy H.:"
        Me.L_NomeTariffa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_NomeHappyHour
        '
        Me.T_NomeHappyHour.BackColor = System.Drawing.Color.White
        Me.T_NomeHappyHour.Location = New System.Drawing.Point(125, 25)
        Me.T_NomeHappyHour.MaxLength = 50
        Me.T_NomeHappyHour.Name = "T_NomeHappyHour"
        Me.T_NomeHappyHour.Size = New System.Drawing.Size(305, 22)
        Me.T_NomeHappyHour.TabIndex = 1
        Me.T_NomeHappyHour.Text = ""
        '
        'Pan_Tariffe
        '
        Me.Pan_Tariffe.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Tariffe.BorderSize = 1
        Me.Pan_Tariffe.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Tariffe.Controls.Add(Me.Check_Tariffe)
        Me.Pan_Tariffe.Location = New System.Drawing.Point(475, 10)
        Me.Pan_Tariffe.Name = "Pan_Tariffe"
        Me.Pan_Tariffe.Size = New System.Drawing.Size(210, 235)
        Me.Pan_Tariffe.TabIndex = 50
        Me.Pan_Tariffe.Titolo = "Tariffe Associate"
        Me.Pan_Tariffe.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Tariffe.Titolo_Height = "20"
        Me.Pan_Tariffe.Titolo_Shadow = True
        '
        'Check_Tariffe
        '
        Me.Check_Tariffe.BackColor = System.Drawing.SystemColors.Control
        Me.Check_Tariffe.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Check_Tariffe.CheckOnClick = True
        Me.Check_Tariffe.Location = New System.Drawing.Point(5, 25)
        Me.Check_Tariffe.Name = "Check_Tariffe"
        Me.Check_Tariffe.Size = New System.Drawing.Size(200, 204)
        Me.Check_Tariffe.TabIndex = 51
        '
        'Fr_Rec_HappyHour
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(694, 283)
        Me.Controls.Add(Me.Pan_Tariffe)
        Me.Controls.Add(Me.Btn_Annulla)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.L_CampiObbligatori)
        Me.Controls.Add(Me.Pan_Tariffa)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Fr_Rec_HappyHour"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Happy Hour"
        Me.Panel4.ResumeLayout(False)
        Me.Pan_Tariffa.ResumeLayout(False)
        Me.Pan_Tariffe.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
