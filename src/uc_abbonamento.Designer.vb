<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uc_abbonamento
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Check_Lun As System.Windows.Forms.CheckBox
    Friend WithEvents L_Time As System.Windows.Forms.Label
    Friend WithEvents Check_Mar As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Mer As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Gio As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Ven As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Sab As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Dom As System.Windows.Forms.CheckBox

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.L_Time = New System.Windows.Forms.Label
        Me.Check_Lun = New System.Windows.Forms.CheckBox
        Me.Check_Mar = New System.Windows.Forms.CheckBox
        Me.Check_Mer = New System.Windows.Forms.CheckBox
        Me.Check_Gio = New System.Windows.Forms.CheckBox
        Me.Check_Ven = New System.Windows.Forms.CheckBox
        Me.Check_Sab = New System.Windows.Forms.CheckBox
        Me.Check_Dom = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'L_Time
        '
        Me.L_Time.BackColor = System.Drawing.SystemColors.Control
        Me.L_Time.Location = New System.Drawing.Point(1, 0)
        Me.L_Time.Name = "L_Time"
        Me.L_Time.Size = New System.Drawing.Size(103, 19)
        Me.L_Time.TabIndex = 0
        Me.L_Time.Text = "00:00 - 00:30"
        Me.L_Time.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Check_Lun
        '
        Me.Check_Lun.BackColor = System.Drawing.SystemColors.Control
        Me.Check_Lun.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Check_Lun.Location = New System.Drawing.Point(105, 0)
        Me.Check_Lun.Name = "Check_Lun"
        Me.Check_Lun.Size = New System.Drawing.Size(34, 19)
        Me.Check_Lun.TabIndex = 1
        '
        'Check_Mar
        '
        Me.Check_Mar.BackColor = System.Drawing.SystemColors.Control
        Me.Check_Mar.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Check_Mar.Location = New System.Drawing.Point(140, 0)
        Me.Check_Mar.Name = "Check_Mar"
        Me.Check_Mar.Size = New System.Drawing.Size(34, 19)
        Me.Check_Mar.TabIndex = 2
        '
        'Check_Mer
        '
        Me.Check_Mer.BackColor = System.Drawing.SystemColors.Control
        Me.Check_Mer.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Check_Mer.Location = New System.Drawing.Point(175, 0)
        Me.Check_Mer.Name = "Check_Mer"
        Me.Check_Mer.Size = New System.Drawing.Size(34, 19)
        Me.Check_Mer.TabIndex = 3
        '
        'Check_Gio
        '
        Me.Check_Gio.BackColor = System.Drawing.SystemColors.Control
        Me.Check_Gio.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Check_Gio.Location = New System.Drawing.Point(210, 0)
        Me.Check_Gio.Name = "Check_Gio"
        Me.Check_Gio.Size = New System.Drawing.Size(34, 19)
        Me.Check_Gio.TabIndex = 4
        '
        'Check_Ven
        '
        Me.Check_Ven.BackColor = System.Drawing.SystemColors.Control
        Me.Check_Ven.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Check_Ven.Location = New System.Drawing.Point(245, 0)
        Me.Check_Ven.Name = "Check_Ven"
        Me.Check_Ven.Size = New System.Drawing.Size(34, 19)
        Me.Check_Ven.TabIndex = 5
        '
        'Check_Sab
        '
        Me.Check_Sab.BackColor = System.Drawing.SystemColors.Control
        Me.Check_Sab.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Check_Sab.Location = New System.Drawing.Point(280, 0)
        Me.Check_Sab.Name = "Check_Sab"
        Me.Check_Sab.Size = New System.Drawing.Size(34, 19)
        Me.Check_Sab.TabIndex = 6
        '
        'Check_Dom
        '
        Me.Check_Dom.BackColor = System.Drawing.SystemColors.Control
        Me.Check_Dom.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Check_Dom.Location = New System.Drawing.Point(315, 0)
        Me.Check_Dom.Name = "Check_Dom"
        Me.Check_Dom.Size = New System.Drawing.Size(34, 19)
        Me.Check_Dom.TabIndex = 7
        '
        'uc_abbonamento
        '
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Controls.Add(Me.Check_Dom)
        Me.Controls.Add(Me.Check_Sab)
        Me.Controls.Add(Me.Check_Ven)
        Me.Controls.Add(Me.Check_Gio)
        Me.Controls.Add(Me.Check_Mer)
        Me.Controls.Add(Me.Check_Mar)
        Me.Controls.Add(Me.Check_Lun)
        Me.Controls.Add(Me.L_Time)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "uc_abbonamento"
        Me.Size = New System.Drawing.Size(350, 20)
        Me.ResumeLayout(False)

    End Sub

End Class
