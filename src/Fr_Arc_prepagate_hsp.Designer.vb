Partial Class Fr_Arc_prepagate_hsp
    Inherits System.Windows.Forms.Form

#Region " Codice generato da Progettazione Windows Form "

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents dataGrid As System.Windows.Forms.DataGrid
    Friend WithEvents Btn_Find As VelriTec.FxButton
    Friend WithEvents Btn_Annulla As VelriTec.FxButton
    Friend WithEvents Pan_Intervallo As VelriTec.FxPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents data_Fini As System.Windows.Forms.DateTimePicker
    Friend WithEvents data_ini As System.Windows.Forms.DateTimePicker
    Friend WithEvents lstRegistro As System.Windows.Forms.ListView
    Friend WithEvents Btn_Esporta As VelriTec.FxButton
    Friend WithEvents Btn_Print As VelriTec.FxButton
    Friend WithEvents Save_Esporta As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents Print_Cassa As System.Drawing.Printing.PrintDocument
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Btn_aggiorna As VelriTec.FxButton
    Friend WithEvents FxPanel1 As VelriTec.FxPanel
    Friend WithEvents col1 As System.Windows.Forms.ColumnHeader

    Friend WithEvents col2 As System.Windows.Forms.ColumnHeader

    Friend WithEvents col3 As System.Windows.Forms.ColumnHeader

    Friend WithEvents col4 As System.Windows.Forms.ColumnHeader

    Friend WithEvents col5 As System.Windows.Forms.ColumnHeader

    Friend WithEvents col6 As System.Windows.Forms.ColumnHeader

    Friend WithEvents col7 As System.Windows.Forms.ColumnHeader

    Friend WithEvents col8 As System.Windows.Forms.ColumnHeader

    Friend WithEvents col9 As System.Windows.Forms.ColumnHeader

    Friend WithEvents col10 As System.Windows.Forms.ColumnHeader

    Friend WithEvents PBar As VelriTec.FxProgressBar
    Friend WithEvents pic As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblLastAgg As System.Windows.Forms.Label
    Private components As System.ComponentModel.IContainer
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Arc_prepagate_hsp))
        Me.dataGrid = New System.Windows.Forms.DataGrid
        Me.Btn_Find = New VelriTec.FxButton(Me.components)
        Me.Btn_Annulla = New VelriTec.FxButton(Me.components)
        Me.Pan_Intervallo = New VelriTec.FxPanel
        Me.data_Fini = New System.Windows.Forms.DateTimePicker
        Me.data_ini = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lstRegistro = New System.Windows.Forms.ListView
        Me.col1 = New System.Windows.Forms.ColumnHeader
        Me.col2 = New System.Windows.Forms.ColumnHeader
        Me.col3 = New System.Windows.Forms.ColumnHeader
        Me.col4 = New System.Windows.Forms.ColumnHeader
        Me.col5 = New System.Windows.Forms.ColumnHeader
        Me.col6 = New System.Windows.Forms.ColumnHeader
        Me.col7 = New System.Windows.Forms.ColumnHeader
        Me.col8 = New System.Windows.Forms.ColumnHeader
        Me.col9 = New System.Windows.Forms.ColumnHeader
        Me.col10 = New System.Windows.Forms.ColumnHeader
        Me.Btn_Esporta = New VelriTec.FxButton(Me.components)
        Me.Btn_Print = New VelriTec.FxButton(Me.components)
        Me.Save_Esporta = New System.Windows.Forms.SaveFileDialog
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.Print_Cassa = New System.Drawing.Printing.PrintDocument
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Btn_aggiorna = New VelriTec.FxButton(Me.components)
        Me.FxPanel1 = New VelriTec.FxPanel
        Me.lblLastAgg = New System.Windows.Forms.Label
        Me.PBar = New VelriTec.FxProgressBar
        Me.pic = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.dataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pan_Intervallo.SuspendLayout()
        Me.FxPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dataGrid
        '
        Me.dataGrid.DataMember = ""
        Me.dataGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dataGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dataGrid.Location = New System.Drawing.Point(535, 480)
        Me.dataGrid.Name = "dataGrid"
        Me.dataGrid.Size = New System.Drawing.Size(580, 340)
        Me.dataGrid.TabIndex = 23
        Me.dataGrid.TabStop = False ' under Mono a DataGrid with no data fails when it loses the focus
        '
        'Btn_Find
        '
        Me.Btn_Find.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Find.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Find.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Find.Image = CType(resources.GetObject("Btn_Find.Image"), System.Drawing.Image)
        Me.Btn_Find.Image_Disable = Nothing
        Me.Btn_Find.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Find.Location = New System.Drawing.Point(24, 80)
        Me.Btn_Find.Name = "Btn_Find"
        Me.Btn_Find.Size = New System.Drawing.Size(240, 22)
        Me.Btn_Find.TabIndex = 24
        Me.Btn_Find.Text = "Visualizza"
        '
        'Btn_Annulla
        '
        Me.Btn_Annulla.Anchor = CType(0, System.Windows.Forms.AnchorStyles)
        Me.Btn_Annulla.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Annulla.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Annulla.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Annulla.Image = CType(resources.GetObject("Btn_Annulla.Image"), System.Drawing.Image)
        Me.Btn_Annulla.Image_BackColor = System.Drawing.Color.Maroon
        Me.Btn_Annulla.Image_Disable = Nothing
        Me.Btn_Annulla.Image_OverColor = System.Drawing.Color.Red
        Me.Btn_Annulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Annulla.Location = New System.Drawing.Point(8, 80)
        Me.Btn_Annulla.Name = "Btn_Annulla"
        Me.Btn_Annulla.Size = New System.Drawing.Size(205, 22)
        Me.Btn_Annulla.TabIndex = 106
        Me.Btn_Annulla.Text = "Chiudi"
        '
        'Pan_Intervallo
        '
        Me.Pan_Intervallo.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Intervallo.BorderSize = 1
        Me.Pan_Intervallo.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
        Me.Pan_Intervallo.Controls.Add(Me.data_Fini)
        Me.Pan_Intervallo.Controls.Add(Me.data_ini)
        Me.Pan_Intervallo.Controls.Add(Me.Label2)
        Me.Pan_Intervallo.Controls.Add(Me.Label3)
        Me.Pan_Intervallo.Controls.Add(Me.Btn_Find)
        Me.Pan_Intervallo.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Intervallo.Location = New System.Drawing.Point(5, 5)
        Me.Pan_Intervallo.Name = "Pan_Intervallo"
        Me.Pan_Intervallo.Size = New System.Drawing.Size(275, 110)
        Me.Pan_Intervallo.TabIndex = 109
        Me.Pan_Intervallo.Titolo = "Intervallo Date"
        Me.Pan_Intervallo.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Intervallo.Titolo_Height = "20"
        Me.Pan_Intervallo.Titolo_Shadow = True
        '
        'data_Fini
        '
        Me.data_Fini.Checked = False
        Me.data_Fini.CustomFormat = "dd MMM yyyy"
        Me.data_Fini.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.data_Fini.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.data_Fini.Location = New System.Drawing.Point(128, 48)
        Me.data_Fini.Name = "data_Fini"
        Me.data_Fini.Size = New System.Drawing.Size(136, 23)
        Me.data_Fini.TabIndex = 12
        '
        'data_ini
        '
        Me.data_ini.Checked = False
        Me.data_ini.CustomFormat = "dd MMM yyyy"
        Me.data_ini.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.data_ini.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.data_ini.Location = New System.Drawing.Point(128, 24)
        Me.data_ini.Name = "data_ini"
        Me.data_ini.Size = New System.Drawing.Size(136, 23)
        Me.data_ini.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(24, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 22)
        Me.Label2.TabIndex = 66
        Me.Label2.Text = "Alla Data:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 22)
        Me.Label3.TabIndex = 63
        Me.Label3.Text = "Dalla Data:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lstRegistro
        '
        Me.lstRegistro.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col1, Me.col2, Me.col3, Me.col4, Me.col5, Me.col6, Me.col7, Me.col8, Me.col9, Me.col10})
        Me.lstRegistro.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstRegistro.Location = New System.Drawing.Point(5, 140)
        Me.lstRegistro.Name = "lstRegistro"
        Me.lstRegistro.Size = New System.Drawing.Size(855, 330)
        Me.lstRegistro.TabIndex = 110
        Me.lstRegistro.View = System.Windows.Forms.View.Details
        '
        'col1
        '
        Me.col1.Text = "Orario login"
        Me.col1.Width = 93
        '
        'col2
        '
        Me.col2.Text = "Orario logout"
        Me.col2.Width = 102
        '
        'col3
        '
        Me.col3.Text = "Durata"
        Me.col3.Width = 55
        '
        'col4
        '
        Me.col4.Text = "Tessera"
        Me.col4.Width = 82
        '
        'col5
        '
        Me.col5.Text = "Ip"
        Me.col5.Width = 85
        '
        'col6
        '
        Me.col6.Text = "Nas"
        Me.col6.Width = 69
        '
        'col7
        '
        Me.col7.Text = "Utente"
        Me.col7.Width = 144
        '
        'col8
        '
        Me.col8.Text = "Luogo e data di nascita"
        '
        'col9
        '
        Me.col9.Text = "Documento"
        Me.col9.Width = 90
        '
        'col10
        '
        Me.col10.Text = "Residenza"
        Me.col10.Width = 121
        '
        'Btn_Esporta
        '
        Me.Btn_Esporta.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Esporta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Esporta.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Esporta.ForeColor = System.Drawing.Color.Black
        Me.Btn_Esporta.Image = CType(resources.GetObject("Btn_Esporta.Image"), System.Drawing.Image)
        Me.Btn_Esporta.Image_Disable = Nothing
        Me.Btn_Esporta.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Esporta.Location = New System.Drawing.Point(112, 32)
        Me.Btn_Esporta.Name = "Btn_Esporta"
        Me.Btn_Esporta.Size = New System.Drawing.Size(100, 20)
        Me.Btn_Esporta.TabIndex = 112
        Me.Btn_Esporta.Text = "Esporta"
        '
        'Btn_Print
        '
        Me.Btn_Print.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Print.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Print.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Print.Image = CType(resources.GetObject("Btn_Print.Image"), System.Drawing.Image)
        Me.Btn_Print.Image_Disable = Nothing
        Me.Btn_Print.Image_OverColor = System.Drawing.Color.Gray
        Me.Btn_Print.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Print.Location = New System.Drawing.Point(8, 32)
        Me.Btn_Print.Name = "Btn_Print"
        Me.Btn_Print.Size = New System.Drawing.Size(100, 20)
        Me.Btn_Print.TabIndex = 111
        Me.Btn_Print.Text = "Stampa"
        '
        'Save_Esporta
        '
        Me.Save_Esporta.Filter = "File Excel|*.xls|File di Testo|*.txt"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "File Excel|*.xls|File di Testo|*.txt"
        '
        'Btn_aggiorna
        '
        Me.Btn_aggiorna.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_aggiorna.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_aggiorna.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_aggiorna.Image = CType(resources.GetObject("Btn_aggiorna.Image"), System.Drawing.Image)
        Me.Btn_aggiorna.Image_Disable = Nothing
        Me.Btn_aggiorna.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_aggiorna.Location = New System.Drawing.Point(8, 56)
        Me.Btn_aggiorna.Name = "Btn_aggiorna"
        Me.Btn_aggiorna.Size = New System.Drawing.Size(205, 22)
        Me.Btn_aggiorna.TabIndex = 113
        Me.Btn_aggiorna.Text = "Aggiorna"
        '
        'FxPanel1
        '
        Me.FxPanel1.BorderColor = System.Drawing.Color.DimGray
        Me.FxPanel1.BorderSize = 1
        Me.FxPanel1.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
        Me.FxPanel1.Controls.Add(Me.lblLastAgg)
        Me.FxPanel1.Controls.Add(Me.Btn_aggiorna)
        Me.FxPanel1.Controls.Add(Me.Btn_Print)
        Me.FxPanel1.Controls.Add(Me.Btn_Esporta)
        Me.FxPanel1.Controls.Add(Me.Btn_Annulla)
        Me.FxPanel1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FxPanel1.Location = New System.Drawing.Point(285, 5)
        Me.FxPanel1.Name = "FxPanel1"
        Me.FxPanel1.Size = New System.Drawing.Size(565, 110)
        Me.FxPanel1.TabIndex = 114
        Me.FxPanel1.Titolo = "Azioni"
        Me.FxPanel1.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FxPanel1.Titolo_Height = "20"
        Me.FxPanel1.Titolo_Shadow = True
        '
        'lblLastAgg
        '
        Me.lblLastAgg.Location = New System.Drawing.Point(216, 32)
        Me.lblLastAgg.Name = "lblLastAgg"
        Me.lblLastAgg.Size = New System.Drawing.Size(336, 72)
        Me.lblLastAgg.TabIndex = 114
        '
        'PBar
        '
        Me.PBar.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.PBar.BorderCurvature = 0
        Me.PBar.BorderShadow = VelriTec.FxProgressBar.ShadowEnum.No
        Me.PBar.Location = New System.Drawing.Point(0, 120)
        Me.PBar.Name = "PBar"
        Me.PBar.Size = New System.Drawing.Size(859, 15)
        Me.PBar.TabIndex = 115
        Me.PBar.Text = "ProgressBar1"
        Me.PBar.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pic
        '
        Me.pic.Image = CType(resources.GetObject("pic.Image"), System.Drawing.Image)
        Me.pic.Location = New System.Drawing.Point(140, 200)
        Me.pic.Name = "pic"
        Me.pic.Size = New System.Drawing.Size(580, 160)
        Me.pic.TabIndex = 116
        Me.pic.TabStop = False
        Me.pic.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Black
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(185, 230)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(490, 24)
        Me.Label1.TabIndex = 117
        Me.Label1.Text = "E' in corso lo scaricamento del registro delle Registro Navigazioni Wifi"
        '
        'Fr_Arc_prepagate_hsp
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(859, 470)
        Me.Controls.Add(Me.lstRegistro)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pic)
        Me.Controls.Add(Me.PBar)
        Me.Controls.Add(Me.FxPanel1)
        Me.Controls.Add(Me.Pan_Intervallo)
        Me.Controls.Add(Me.dataGrid)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Arc_prepagate_hsp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Accessi tessere prepagate"
        CType(Me.dataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pan_Intervallo.ResumeLayout(False)
        Me.FxPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
