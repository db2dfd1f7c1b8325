Partial Class Fr_Statistiche
#Region " Windows Form Designer generated code "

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

    Friend WithEvents Pan_Intervallo As FxPanel
    Friend WithEvents Data_2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Data_1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Btn_Totale_Iscritti As FxButton
    Friend WithEvents FxPanel1 As FxPanel
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents L_Risultato As System.Windows.Forms.Label
    Friend WithEvents Btn_Navigazioni_Minori As FxButton
    Friend WithEvents Btn_Navigazioni_Adulti As FxButton
    Friend WithEvents Btn_Navigazioni_All As FxButton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Statistiche))
        Me.Pan_Intervallo = New FxPanel
        Me.Btn_Navigazioni_All = New FxButton(Me.components)
        Me.Btn_Navigazioni_Adulti = New FxButton(Me.components)
        Me.Btn_Navigazioni_Minori = New FxButton(Me.components)
        Me.Btn_Totale_Iscritti = New FxButton(Me.components)
        Me.Data_2 = New System.Windows.Forms.DateTimePicker
        Me.Data_1 = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.FxPanel1 = New FxPanel
        Me.L_Risultato = New System.Windows.Forms.Label
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.Pan_Intervallo.SuspendLayout()
        Me.FxPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pan_Intervallo
        '
        Me.Pan_Intervallo.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Intervallo.BorderSize = 1
        Me.Pan_Intervallo.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
        Me.Pan_Intervallo.Controls.Add(Me.Btn_Navigazioni_All)
        Me.Pan_Intervallo.Controls.Add(Me.Btn_Navigazioni_Adulti)
        Me.Pan_Intervallo.Controls.Add(Me.Btn_Navigazioni_Minori)
        Me.Pan_Intervallo.Controls.Add(Me.Btn_Totale_Iscritti)
        Me.Pan_Intervallo.Controls.Add(Me.Data_2)
        Me.Pan_Intervallo.Controls.Add(Me.Data_1)
        Me.Pan_Intervallo.Controls.Add(Me.Label2)
        Me.Pan_Intervallo.Controls.Add(Me.Label3)
        Me.Pan_Intervallo.Location = New System.Drawing.Point(0, 0)
        Me.Pan_Intervallo.Name = "Pan_Intervallo"
        Me.Pan_Intervallo.Size = New System.Drawing.Size(232, 400)
        Me.Pan_Intervallo.TabIndex = 11
        Me.Pan_Intervallo.Titolo = "Intervallo Date"
        Me.Pan_Intervallo.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Intervallo.Titolo_Height = "20"
        Me.Pan_Intervallo.Titolo_Shadow = True
        '
        'Btn_Navigazioni_All
        '
        Me.Btn_Navigazioni_All.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Navigazioni_All.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Navigazioni_All.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Navigazioni_All.Image = CType(resources.GetObject("Btn_Navigazioni_All.Image"), System.Drawing.Image)
        Me.Btn_Navigazioni_All.Image_Disable = Nothing
        Me.Btn_Navigazioni_All.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Navigazioni_All.Location = New System.Drawing.Point(8, 176)
        Me.Btn_Navigazioni_All.Name = "Btn_Navigazioni_All"
        Me.Btn_Navigazioni_All.Size = New System.Drawing.Size(216, 24)
        Me.Btn_Navigazioni_All.TabIndex = 70
        Me.Btn_Navigazioni_All.Text = "Navigazioni Totali"
        '
        'Btn_Navigazioni_Adulti
        '
        Me.Btn_Navigazioni_Adulti.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Navigazioni_Adulti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Navigazioni_Adulti.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Navigazioni_Adulti.Image = CType(resources.GetObject("Btn_Navigazioni_Adulti.Image"), System.Drawing.Image)
        Me.Btn_Navigazioni_Adulti.Image_Disable = Nothing
        Me.Btn_Navigazioni_Adulti.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Navigazioni_Adulti.Location = New System.Drawing.Point(8, 144)
        Me.Btn_Navigazioni_Adulti.Name = "Btn_Navigazioni_Adulti"
        Me.Btn_Navigazioni_Adulti.Size = New System.Drawing.Size(216, 24)
        Me.Btn_Navigazioni_Adulti.TabIndex = 69
        Me.Btn_Navigazioni_Adulti.Text = "Navigazioni Adulti"
        '
        'Btn_Navigazioni_Minori
        '
        Me.Btn_Navigazioni_Minori.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Navigazioni_Minori.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Navigazioni_Minori.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Navigazioni_Minori.Image = CType(resources.GetObject("Btn_Navigazioni_Minori.Image"), System.Drawing.Image)
        Me.Btn_Navigazioni_Minori.Image_Disable = Nothing
        Me.Btn_Navigazioni_Minori.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Navigazioni_Minori.Location = New System.Drawing.Point(8, 112)
        Me.Btn_Navigazioni_Minori.Name = "Btn_Navigazioni_Minori"
        Me.Btn_Navigazioni_Minori.Size = New System.Drawing.Size(216, 24)
        Me.Btn_Navigazioni_Minori.TabIndex = 68
        Me.Btn_Navigazioni_Minori.Text = "Navigazioni Minori"
        '
        'Btn_Totale_Iscritti
        '
        Me.Btn_Totale_Iscritti.BorderShadow = FxButton.ShadowEnum.No
        Me.Btn_Totale_Iscritti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Totale_Iscritti.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Totale_Iscritti.Image = CType(resources.GetObject("Btn_Totale_Iscritti.Image"), System.Drawing.Image)
        Me.Btn_Totale_Iscritti.Image_Disable = Nothing
        Me.Btn_Totale_Iscritti.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Totale_Iscritti.Location = New System.Drawing.Point(8, 80)
        Me.Btn_Totale_Iscritti.Name = "Btn_Totale_Iscritti"
        Me.Btn_Totale_Iscritti.Size = New System.Drawing.Size(216, 24)
        Me.Btn_Totale_Iscritti.TabIndex = 67
        Me.Btn_Totale_Iscritti.Text = "Totale Iscritti"
        '
        'Data_2
        '
        Me.Data_2.Checked = False
        Me.Data_2.CustomFormat = "dd MMM yyyy"
        Me.Data_2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Data_2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Data_2.Location = New System.Drawing.Point(95, 50)
        Me.Data_2.Name = "Data_2"
        Me.Data_2.Size = New System.Drawing.Size(121, 22)
        Me.Data_2.TabIndex = 12
        '
        'Data_1
        '
        Me.Data_1.Checked = False
        Me.Data_1.CustomFormat = "dd MMM yyyy"
        Me.Data_1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Data_1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Data_1.Location = New System.Drawing.Point(95, 25)
        Me.Data_1.Name = "Data_1"
        Me.Data_1.Size = New System.Drawing.Size(121, 22)
        Me.Data_1.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 22)
        Me.Label2.TabIndex = 66
        Me.Label2.Text = "Alla Data:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 22)
        Me.Label3.TabIndex = 63
        Me.Label3.Text = "Dalla Data:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FxPanel1
        '
        Me.FxPanel1.BorderColor = System.Drawing.Color.DimGray
        Me.FxPanel1.BorderSize = 1
        Me.FxPanel1.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
        Me.FxPanel1.Controls.Add(Me.L_Risultato)
        Me.FxPanel1.Controls.Add(Me.ListView1)
        Me.FxPanel1.Location = New System.Drawing.Point(240, 0)
        Me.FxPanel1.Name = "FxPanel1"
        Me.FxPanel1.Size = New System.Drawing.Size(544, 400)
        Me.FxPanel1.TabIndex = 12
        Me.FxPanel1.Titolo = "Statistiche"
        Me.FxPanel1.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FxPanel1.Titolo_Height = "20"
        Me.FxPanel1.Titolo_Shadow = True
        '
        'L_Risultato
        '
        Me.L_Risultato.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Risultato.Location = New System.Drawing.Point(16, 368)
        Me.L_Risultato.Name = "L_Risultato"
        Me.L_Risultato.Size = New System.Drawing.Size(520, 20)
        Me.L_Risultato.TabIndex = 14
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.ListView1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(8, 24)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(528, 328)
        Me.ListView1.TabIndex = 13
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Nome"
        Me.ColumnHeader1.Width = 242
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Cognome"
        Me.ColumnHeader2.Width = 144
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Età"
        Me.ColumnHeader3.Width = 108
        '
        'Fr_Statistiche
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(784, 405)
        Me.Controls.Add(Me.FxPanel1)
        Me.Controls.Add(Me.Pan_Intervallo)
        Me.Name = "Fr_Statistiche"
        Me.Text = "Statistiche"
        Me.Pan_Intervallo.ResumeLayout(False)
        Me.FxPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
