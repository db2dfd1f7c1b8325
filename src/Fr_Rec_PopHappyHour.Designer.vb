<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Rec_PopHappyHour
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Rec_PopHappyHour))
        Me.Btn_Riga_Del = New VelriTec.FxButton(Me.components)
        Me.Btn_Riga_Add = New VelriTec.FxButton(Me.components)
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Ora_Fine = New System.Windows.Forms.DateTimePicker
        Me.Ora_Inizio = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.T_Scatto = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Check_Dom = New System.Windows.Forms.CheckBox
        Me.Check_Sab = New System.Windows.Forms.CheckBox
        Me.Check_Ven = New System.Windows.Forms.CheckBox
        Me.Check_Gio = New System.Windows.Forms.CheckBox
        Me.Check_Mer = New System.Windows.Forms.CheckBox
        Me.Check_Mar = New System.Windows.Forms.CheckBox
        Me.Check_Lun = New System.Windows.Forms.CheckBox
        Me.T_Prezzo = New System.Windows.Forms.TextBox
        Me.Label84 = New System.Windows.Forms.Label
        Me.L_Ora_Prezzo = New System.Windows.Forms.Label
        Me.Pan_Tariffe = New VelriTec.FxPanel
        Me.FxPanel1 = New VelriTec.FxPanel
        Me.Label9 = New System.Windows.Forms.Label
        Me.FxPanel2 = New VelriTec.FxPanel
        Me.Pan_Tariffe.SuspendLayout()
        Me.FxPanel1.SuspendLayout()
        Me.FxPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Btn_Riga_Del
        '
        Me.Btn_Riga_Del.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Riga_Del.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Riga_Del.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Riga_Del.Image = CType(resources.GetObject("Btn_Riga_Del.Image"), System.Drawing.Image)
        Me.Btn_Riga_Del.Image_BackColor = System.Drawing.Color.Maroon
        Me.Btn_Riga_Del.Image_Disable = Nothing
        Me.Btn_Riga_Del.Image_OverColor = System.Drawing.Color.Red
        Me.Btn_Riga_Del.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Riga_Del.Location = New System.Drawing.Point(310, 180)
        Me.Btn_Riga_Del.Name = "Btn_Riga_Del"
        Me.Btn_Riga_Del.Size = New System.Drawing.Size(90, 20)
        Me.Btn_Riga_Del.TabIndex = 101
        Me.Btn_Riga_Del.Text = "Annulla"
        '
        'Btn_Riga_Add
        '
        Me.Btn_Riga_Add.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Riga_Add.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Riga_Add.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Riga_Add.Image = CType(resources.GetObject("Btn_Riga_Add.Image"), System.Drawing.Image)
        Me.Btn_Riga_Add.Image_Disable = Nothing
        Me.Btn_Riga_Add.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Riga_Add.Location = New System.Drawing.Point(170, 180)
        Me.Btn_Riga_Add.Name = "Btn_Riga_Add"
        Me.Btn_Riga_Add.Size = New System.Drawing.Size(135, 20)
        Me.Btn_Riga_Add.TabIndex = 100
        Me.Btn_Riga_Add.Text = "Aggiungi Riga"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(200, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(15, 22)
        Me.Label7.TabIndex = 1088
        Me.Label7.Text = "*"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(5, 50)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 22)
        Me.Label6.TabIndex = 1087
        Me.Label6.Text = "Alle Ore:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Ora_Fine
        '
        Me.Ora_Fine.CustomFormat = "HH:mm"
        Me.Ora_Fine.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Ora_Fine.Location = New System.Drawing.Point(110, 50)
        Me.Ora_Fine.Name = "Ora_Fine"
        Me.Ora_Fine.ShowUpDown = True
        Me.Ora_Fine.Size = New System.Drawing.Size(85, 22)
        Me.Ora_Fine.TabIndex = 12
        '
        'Ora_Inizio
        '
        Me.Ora_Inizio.CustomFormat = "HH:mm"
        Me.Ora_Inizio.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Ora_Inizio.Location = New System.Drawing.Point(110, 25)
        Me.Ora_Inizio.Name = "Ora_Inizio"
        Me.Ora_Inizio.ShowUpDown = True
        Me.Ora_Inizio.Size = New System.Drawing.Size(85, 22)
        Me.Ora_Inizio.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(5, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 22)
        Me.Label5.TabIndex = 1085
        Me.Label5.Text = "Dalle Ore:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'T_Scatto
        '
        Me.T_Scatto.BackColor = System.Drawing.Color.White
        Me.T_Scatto.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Scatto.Location = New System.Drawing.Point(110, 50)
        Me.T_Scatto.MaxLength = 8
        Me.T_Scatto.Name = "T_Scatto"
        Me.T_Scatto.Size = New System.Drawing.Size(80, 22)
        Me.T_Scatto.TabIndex = 23
        Me.T_Scatto.Text = "0"
        Me.T_Scatto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(200, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 22)
        Me.Label1.TabIndex = 1084
        Me.Label1.Text = "*"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 22)
        Me.Label2.TabIndex = 1082
        Me.Label2.Text = "Scatto Credito:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Check_Dom
        '
        Me.Check_Dom.Location = New System.Drawing.Point(10, 145)
        Me.Check_Dom.Name = "Check_Dom"
        Me.Check_Dom.Size = New System.Drawing.Size(95, 15)
        Me.Check_Dom.TabIndex = 7
        Me.Check_Dom.Text = "Domenica"
        '
        'Check_Sab
        '
        Me.Check_Sab.Location = New System.Drawing.Point(10, 125)
        Me.Check_Sab.Name = "Check_Sab"
        Me.Check_Sab.Size = New System.Drawing.Size(95, 15)
        Me.Check_Sab.TabIndex = 6
        Me.Check_Sab.Text = "Sabato"
        '
        'Check_Ven
        '
        Me.Check_Ven.Location = New System.Drawing.Point(10, 105)
        Me.Check_Ven.Name = "Check_Ven"
        Me.Check_Ven.Size = New System.Drawing.Size(95, 15)
        Me.Check_Ven.TabIndex = 5
        Me.Check_Ven.Text = "Venerdì"
        '
        'Check_Gio
        '
        Me.Check_Gio.Location = New System.Drawing.Point(10, 85)
        Me.Check_Gio.Name = "Check_Gio"
        Me.Check_Gio.Size = New System.Drawing.Size(95, 15)
        Me.Check_Gio.TabIndex = 4
        Me.Check_Gio.Text = "Giovedì"
        '
        'Check_Mer
        '
        Me.Check_Mer.Location = New System.Drawing.Point(10, 65)
        Me.Check_Mer.Name = "Check_Mer"
        Me.Check_Mer.Size = New System.Drawing.Size(95, 15)
        Me.Check_Mer.TabIndex = 3
        Me.Check_Mer.Text = "Mercoledì"
        '
        'Check_Mar
        '
        Me.Check_Mar.Location = New System.Drawing.Point(10, 45)
        Me.Check_Mar.Name = "Check_Mar"
        Me.Check_Mar.Size = New System.Drawing.Size(95, 15)
        Me.Check_Mar.TabIndex = 2
        Me.Check_Mar.Text = "Martedì"
        '
        'Check_Lun
        '
        Me.Check_Lun.Location = New System.Drawing.Point(10, 25)
        Me.Check_Lun.Name = "Check_Lun"
        Me.Check_Lun.Size = New System.Drawing.Size(95, 15)
        Me.Check_Lun.TabIndex = 1
        Me.Check_Lun.Text = "Lunedì"
        '
        'T_Prezzo
        '
        Me.T_Prezzo.BackColor = System.Drawing.Color.White
        Me.T_Prezzo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Prezzo.Location = New System.Drawing.Point(110, 25)
        Me.T_Prezzo.MaxLength = 8
        Me.T_Prezzo.Name = "T_Prezzo"
        Me.T_Prezzo.Size = New System.Drawing.Size(80, 22)
        Me.T_Prezzo.TabIndex = 21
        Me.T_Prezzo.Text = "0"
        Me.T_Prezzo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label84
        '
        Me.Label84.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = System.Drawing.Color.Red
        Me.Label84.Location = New System.Drawing.Point(200, 25)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(15, 22)
        Me.Label84.TabIndex = 1080
        Me.Label84.Text = "*"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Ora_Prezzo
        '
        Me.L_Ora_Prezzo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Ora_Prezzo.Location = New System.Drawing.Point(5, 25)
        Me.L_Ora_Prezzo.Name = "L_Ora_Prezzo"
        Me.L_Ora_Prezzo.Size = New System.Drawing.Size(100, 22)
        Me.L_Ora_Prezzo.TabIndex = 1078
        Me.L_Ora_Prezzo.Text = "Prezzo Orario:"
        Me.L_Ora_Prezzo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Pan_Tariffe
        '
        Me.Pan_Tariffe.BorderColor = System.Drawing.Color.DimGray
        Me.Pan_Tariffe.BorderSize = 1
        Me.Pan_Tariffe.BorderVisible = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Tariffe.Controls.Add(Me.Check_Dom)
        Me.Pan_Tariffe.Controls.Add(Me.Check_Sab)
        Me.Pan_Tariffe.Controls.Add(Me.Check_Ven)
        Me.Pan_Tariffe.Controls.Add(Me.Check_Gio)
        Me.Pan_Tariffe.Controls.Add(Me.Check_Mer)
        Me.Pan_Tariffe.Controls.Add(Me.Check_Mar)
        Me.Pan_Tariffe.Controls.Add(Me.Check_Lun)
        Me.Pan_Tariffe.Location = New System.Drawing.Point(10, 10)
        Me.Pan_Tariffe.Name = "Pan_Tariffe"
        Me.Pan_Tariffe.Size = New System.Drawing.Size(160, 165)
        Me.Pan_Tariffe.TabIndex = 0
        Me.Pan_Tariffe.Titolo = "Validità Settimanale"
        Me.Pan_Tariffe.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan_Tariffe.Titolo_Height = "18"
        Me.Pan_Tariffe.Titolo_Shadow = True
        '
        'FxPanel1
        '
        Me.FxPanel1.BorderColor = System.Drawing.Color.DimGray
        Me.FxPanel1.BorderSize = 1
        Me.FxPanel1.BorderVisible = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FxPanel1.Controls.Add(Me.Label9)
        Me.FxPanel1.Controls.Add(Me.Label6)
        Me.FxPanel1.Controls.Add(Me.Ora_Fine)
        Me.FxPanel1.Controls.Add(Me.Label7)
        Me.FxPanel1.Controls.Add(Me.Ora_Inizio)
        Me.FxPanel1.Controls.Add(Me.Label5)
        Me.FxPanel1.Location = New System.Drawing.Point(180, 10)
        Me.FxPanel1.Name = "FxPanel1"
        Me.FxPanel1.Size = New System.Drawing.Size(220, 80)
        Me.FxPanel1.TabIndex = 10
        Me.FxPanel1.Titolo = "Validità Giornalieta (hh:mm)"
        Me.FxPanel1.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FxPanel1.Titolo_Height = "18"
        Me.FxPanel1.Titolo_Shadow = True
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(200, 50)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(15, 22)
        Me.Label9.TabIndex = 1090
        Me.Label9.Text = "*"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FxPanel2
        '
        Me.FxPanel2.BorderColor = System.Drawing.Color.DimGray
        Me.FxPanel2.BorderSize = 1
        Me.FxPanel2.BorderVisible = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FxPanel2.Controls.Add(Me.L_Ora_Prezzo)
        Me.FxPanel2.Controls.Add(Me.T_Prezzo)
        Me.FxPanel2.Controls.Add(Me.Label84)
        Me.FxPanel2.Controls.Add(Me.Label2)
        Me.FxPanel2.Controls.Add(Me.T_Scatto)
        Me.FxPanel2.Controls.Add(Me.Label1)
        Me.FxPanel2.Location = New System.Drawing.Point(180, 95)
        Me.FxPanel2.Name = "FxPanel2"
        Me.FxPanel2.Size = New System.Drawing.Size(220, 80)
        Me.FxPanel2.TabIndex = 20
        Me.FxPanel2.Titolo = "Prezzo e Scatto"
        Me.FxPanel2.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FxPanel2.Titolo_Height = "18"
        Me.FxPanel2.Titolo_Shadow = True
        '
        'Fr_Rec_PopHappyHour
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(409, 208)
        Me.Controls.Add(Me.FxPanel2)
        Me.Controls.Add(Me.FxPanel1)
        Me.Controls.Add(Me.Btn_Riga_Del)
        Me.Controls.Add(Me.Btn_Riga_Add)
        Me.Controls.Add(Me.Pan_Tariffe)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Rec_PopHappyHour"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Pan_Tariffe.ResumeLayout(False)
        Me.FxPanel1.ResumeLayout(False)
        Me.FxPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Btn_Riga_Del As VelriTec.FxButton
    Friend WithEvents Btn_Riga_Add As VelriTec.FxButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Ora_Fine As System.Windows.Forms.DateTimePicker
    Friend WithEvents Ora_Inizio As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Check_Dom As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Sab As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Ven As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Gio As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Mer As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Mar As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Lun As System.Windows.Forms.CheckBox
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents L_Ora_Prezzo As System.Windows.Forms.Label
    Friend WithEvents Pan_Tariffe As VelriTec.FxPanel
    Friend WithEvents FxPanel1 As VelriTec.FxPanel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents FxPanel2 As VelriTec.FxPanel
    Friend WithEvents T_Scatto As System.Windows.Forms.TextBox
    Friend WithEvents T_Prezzo As System.Windows.Forms.TextBox
End Class
