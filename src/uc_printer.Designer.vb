<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uc_printer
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pPrinter = New PrinterQueueWatch.PrinterMonitorComponent(Me.components)
        Me.Pan = New VelriTec.FxPanel()
        Me.SuspendLayout()
        '
        'pPrinter
        '
        Me.pPrinter.MonitorJobEventInformationLevel = PrinterQueueWatch.PrinterMonitorComponent.MonitorJobEventInformationLevels.Level1
        '
        'Pan
        '
        Me.Pan.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan.BackColor = System.Drawing.Color.White
        Me.Pan.BorderColor = System.Drawing.Color.DimGray
        Me.Pan.BorderSize = 1
        Me.Pan.BorderVisible = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan.Location = New System.Drawing.Point(5, 5)
        Me.Pan.Name = "Pan"
        Me.Pan.Size = New System.Drawing.Size(190, 15)
        Me.Pan.TabIndex = 13
        Me.Pan.Titolo = "printer"
        Me.Pan.Titolo_Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan.Titolo_Height = "34"
        Me.Pan.Titolo_Shadow = True
        Me.Pan.Titolo_TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'uc_printer
        '
        Me.Controls.Add(Me.Pan)
        Me.Name = "uc_printer"
        Me.Size = New System.Drawing.Size(200, 30)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pPrinter As PrinterQueueWatch.PrinterMonitorComponent
    Friend WithEvents Pan As VelriTec.FxPanel

End Class
