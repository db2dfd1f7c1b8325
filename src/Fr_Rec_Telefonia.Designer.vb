Partial Class Fr_Rec_Telefonia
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Rec_Telefonia))
        Me.T_Dove = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Li_Servizio = New System.Windows.Forms.ComboBox
        Me.L_Tariffe = New System.Windows.Forms.Label
        Me.Btn_AddNew = New FxButton(Me.components)
        Me.Li_Result = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.Btn_Find = New FxButton(Me.components)
        Me.T_Cognome = New System.Windows.Forms.TextBox
        Me.L_Cognome = New System.Windows.Forms.Label
        Me.T_Nome = New System.Windows.Forms.TextBox
        Me.L_Nome = New System.Windows.Forms.Label
        Me.Pan_Find = New FxPanel
        Me.FxPanel1 = New FxPanel
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Btn_Ok = New FxButton(Me.components)
        Me.Btn_Annulla = New FxButton(Me.components)
        Me.Pan_Find.SuspendLayout()
        Me.FxPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'T_Dove
        '
        Me.T_Dove.Location = New System.Drawing.Point(110, 55)
        Me.T_Dove.MaxLength = 50
        Me.T_Dove.Name = "T_Dove"
        Me.T_Dove.Size = New System.Drawing.Size(315, 22)
        Me.T_Dove.TabIndex = 2
        Me.T_Dove.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(5, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 22)
        Me.Label1.TabIndex = 63
        Me.Label1.Text = "Postazione:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Li_Servizio
        '
        Me.Li_Servizio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Li_Servizio.Location = New System.Drawing.Point(110, 30)
        Me.Li_Servizio.Name = "Li_Servizio"
        Me.Li_Servizio.Size = New System.Drawing.Size(315, 22)
        Me.Li_Servizio.TabIndex = 1
        '
        'L_Tariffe
        '
        Me.L_Tariffe.Location = New System.Drawing.Point(5, 30)
        Me.L_Tariffe.Name = "L_Tariffe"
        Me.L_Tariffe.Size = New System.Drawing.Size(100, 22)
        Me.L_Tariffe.TabIndex = 62
        Me.L_Tariffe.Text = "Tipo Servizio:"
        Me.L_Tariffe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Btn_AddNew
        '
        Me.Btn_AddNew.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_AddNew.Cursor = System.Windows.Forms.Cursors.Hand
        CType(Me.Btn_AddNew, System.Windows.Forms.ButtonBase).Image = CType(resources.GetObject("Btn_AddNew.Image"), System.Drawing.Image)
        Me.Btn_AddNew.Image_Disable = Nothing
        CType(Me.Btn_AddNew, System.Windows.Forms.ButtonBase).ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_AddNew.Location = New System.Drawing.Point(10, 275)
        Me.Btn_AddNew.Name = "Btn_AddNew"
        Me.Btn_AddNew.Size = New System.Drawing.Size(145, 20)
        Me.Btn_AddNew.TabIndex = 20
        Me.Btn_AddNew.Text = "Nuovo Cliente"
        '
        'Li_Result
        '
        Me.Li_Result.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Li_Result.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.Li_Result.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Li_Result.FullRowSelect = True
        Me.Li_Result.GridLines = True
        Me.Li_Result.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.Li_Result.Location = New System.Drawing.Point(0, 85)
        Me.Li_Result.MultiSelect = False
        Me.Li_Result.Name = "Li_Result"
        Me.Li_Result.Size = New System.Drawing.Size(450, 85)
        Me.Li_Result.TabIndex = 14
        Me.Li_Result.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Cognome Nome"
        Me.ColumnHeader1.Width = 167
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Indirizzo"
        Me.ColumnHeader2.Width = 175
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Saldo"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader3.Width = 80
        '
        'Btn_Find
        '
        Me.Btn_Find.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Find.Cursor = System.Windows.Forms.Cursors.Hand
        CType(Me.Btn_Find, System.Windows.Forms.ButtonBase).Image = CType(resources.GetObject("Btn_Find.Image"), System.Drawing.Image)
        Me.Btn_Find.Image_Disable = Nothing
        CType(Me.Btn_Find, System.Windows.Forms.ButtonBase).ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Find.Location = New System.Drawing.Point(290, 55)
        Me.Btn_Find.Name = "Btn_Find"
        Me.Btn_Find.Size = New System.Drawing.Size(150, 22)
        Me.Btn_Find.TabIndex = 13
        Me.Btn_Find.Text = "Cerca Cliente"
        '
        'T_Cognome
        '
        Me.T_Cognome.Location = New System.Drawing.Point(110, 55)
        Me.T_Cognome.MaxLength = 50
        Me.T_Cognome.Name = "T_Cognome"
        Me.T_Cognome.Size = New System.Drawing.Size(170, 22)
        Me.T_Cognome.TabIndex = 12
        Me.T_Cognome.Text = ""
        '
        'L_Cognome
        '
        Me.L_Cognome.Location = New System.Drawing.Point(5, 55)
        Me.L_Cognome.Name = "L_Cognome"
        Me.L_Cognome.Size = New System.Drawing.Size(100, 22)
        Me.L_Cognome.TabIndex = 2
        Me.L_Cognome.Text = "Cognome:"
        Me.L_Cognome.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Nome
        '
        Me.T_Nome.BackColor = System.Drawing.Color.White
        Me.T_Nome.Location = New System.Drawing.Point(110, 30)
        Me.T_Nome.MaxLength = 50
        Me.T_Nome.Name = "T_Nome"
        Me.T_Nome.Size = New System.Drawing.Size(170, 22)
        Me.T_Nome.TabIndex = 11
        Me.T_Nome.Text = ""
        '
        'L_Nome
        '
        Me.L_Nome.Location = New System.Drawing.Point(5, 30)
        Me.L_Nome.Name = "L_Nome"
        Me.L_Nome.Size = New System.Drawing.Size(100, 22)
        Me.L_Nome.TabIndex = 0
        Me.L_Nome.Text = "Nome:"
        Me.L_Nome.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Pan_Find
        '
        Me.Pan_Find.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Find.BorderSize = 1
        Me.Pan_Find.BorderVisible = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.Pan_Find.Controls.Add(Me.T_Nome)
        Me.Pan_Find.Controls.Add(Me.T_Cognome)
        Me.Pan_Find.Controls.Add(Me.L_Cognome)
        Me.Pan_Find.Controls.Add(Me.L_Nome)
        Me.Pan_Find.Controls.Add(Me.Btn_Find)
        Me.Pan_Find.Controls.Add(Me.Li_Result)
        Me.Pan_Find.Location = New System.Drawing.Point(10, 100)
        Me.Pan_Find.Name = "Pan_Find"
        Me.Pan_Find.Size = New System.Drawing.Size(450, 170)
        Me.Pan_Find.TabIndex = 10
        Me.Pan_Find.Titolo = "Ricerca e Seleziona Cliente"
        Me.Pan_Find.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Find.Titolo_Height = "20"
        Me.Pan_Find.Titolo_Shadow = True
        '
        'FxPanel1
        '
        Me.FxPanel1.BorderColor = System.Drawing.Color.DimGray
        Me.FxPanel1.BorderSize = 1
        Me.FxPanel1.BorderVisible = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.FxPanel1.Controls.Add(Me.Label3)
        Me.FxPanel1.Controls.Add(Me.Label2)
        Me.FxPanel1.Controls.Add(Me.Li_Servizio)
        Me.FxPanel1.Controls.Add(Me.T_Dove)
        Me.FxPanel1.Controls.Add(Me.Label1)
        Me.FxPanel1.Controls.Add(Me.L_Tariffe)
        Me.FxPanel1.Location = New System.Drawing.Point(10, 10)
        Me.FxPanel1.Name = "FxPanel1"
        Me.FxPanel1.Size = New System.Drawing.Size(450, 85)
        Me.FxPanel1.TabIndex = 0
        Me.FxPanel1.Titolo = "Tipo Servizio da Avviare e Descrizione della Postazione"
        Me.FxPanel1.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FxPanel1.Titolo_Height = "20"
        Me.FxPanel1.Titolo_Shadow = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(430, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 22)
        Me.Label3.TabIndex = 144
        Me.Label3.Text = "*"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(430, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 22)
        Me.Label2.TabIndex = 143
        Me.Label2.Text = "*"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_Ok
        '
        Me.Btn_Ok.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Ok.Cursor = System.Windows.Forms.Cursors.Hand
        CType(Me.Btn_Ok, System.Windows.Forms.ButtonBase).Image = CType(resources.GetObject("Btn_Ok.Image"), System.Drawing.Image)
        Me.Btn_Ok.Image_Disable = Nothing
        CType(Me.Btn_Ok, System.Windows.Forms.ButtonBase).ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ok.Location = New System.Drawing.Point(230, 275)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(110, 20)
        Me.Btn_Ok.TabIndex = 26
        Me.Btn_Ok.Text = "OK"
        '
        'Btn_Annulla
        '
        Me.Btn_Annulla.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Annulla.Cursor = System.Windows.Forms.Cursors.Hand
        CType(Me.Btn_Annulla, System.Windows.Forms.ButtonBase).Image = CType(resources.GetObject("Btn_Annulla.Image"), System.Drawing.Image)
        Me.Btn_Annulla.Image_BackColor = System.Drawing.Color.Maroon
        Me.Btn_Annulla.Image_Disable = Nothing
        Me.Btn_Annulla.Image_OverColor = System.Drawing.Color.Red
        CType(Me.Btn_Annulla, System.Windows.Forms.ButtonBase).ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Annulla.Location = New System.Drawing.Point(350, 275)
        Me.Btn_Annulla.Name = "Btn_Annulla"
        Me.Btn_Annulla.Size = New System.Drawing.Size(110, 20)
        Me.Btn_Annulla.TabIndex = 27
        Me.Btn_Annulla.Text = "Annulla"
        '
        'Fr_Rec_Telefonia
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(469, 303)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.Btn_Annulla)
        Me.Controls.Add(Me.FxPanel1)
        Me.Controls.Add(Me.Pan_Find)
        Me.Controls.Add(Me.Btn_AddNew)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Fr_Rec_Telefonia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Avvia Servizio"
        Me.Pan_Find.ResumeLayout(False)
        Me.FxPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents T_Dove As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Li_Servizio As System.Windows.Forms.ComboBox
    Friend WithEvents L_Tariffe As System.Windows.Forms.Label
    Friend WithEvents Btn_AddNew As FxButton
    Friend WithEvents Li_Result As System.Windows.Forms.ListView
    Friend WithEvents Btn_Find As FxButton
    Friend WithEvents T_Cognome As System.Windows.Forms.TextBox
    Friend WithEvents L_Cognome As System.Windows.Forms.Label
    Friend WithEvents T_Nome As System.Windows.Forms.TextBox
    Friend WithEvents L_Nome As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Pan_Find As FxPanel
    Friend WithEvents FxPanel1 As FxPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Btn_Ok As FxButton
    Friend WithEvents Btn_Annulla As FxButton

End Class
