<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Opz_Srv_03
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
    Friend WithEvents Pan As VelriTec.FxPanel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents L_Db1_Titolo As System.Windows.Forms.Label
    Friend WithEvents L_Db2_Dimensione As System.Windows.Forms.Label
    Friend WithEvents L_Db1_Dimensione As System.Windows.Forms.Label
    Friend WithEvents Btn_Db1 As VelriTec.FxButton
    Public FrOpz As VelriTec.Fr_Option
    Friend WithEvents Btn_Db2 As VelriTec.FxButton
    Friend WithEvents L_Db2_Titolo As System.Windows.Forms.Label

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata mediante Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Opz_Srv_03))
        Me.Pan = New VelriTec.FxPanel
        Me.L_Db2_Dimensione = New System.Windows.Forms.Label
        Me.L_Db2_Titolo = New System.Windows.Forms.Label
        Me.Btn_Db2 = New VelriTec.FxButton(Me.components)
        Me.L_Db1_Dimensione = New System.Windows.Forms.Label
        Me.L_Db1_Titolo = New System.Windows.Forms.Label
        Me.Btn_Db1 = New VelriTec.FxButton(Me.components)
        Me.Label11 = New System.Windows.Forms.Label
        Me.Pan.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pan
        '
        Me.Pan.BorderColor = System.Drawing.Color.DimGray
        Me.Pan.BorderSize = 1
        Me.Pan.BorderVisible = CType(15, System.Windows.Forms.AnchorStyles)
        Me.Pan.Controls.Add(Me.L_Db2_Dimensione)
        Me.Pan.Controls.Add(Me.L_Db2_Titolo)
        Me.Pan.Controls.Add(Me.Btn_Db2)
        Me.Pan.Controls.Add(Me.L_Db1_Dimensione)
        Me.Pan.Controls.Add(Me.L_Db1_Titolo)
        Me.Pan.Controls.Add(Me.Btn_Db1)
        Me.Pan.Controls.Add(Me.Label11)
        Me.Pan.Location = New System.Drawing.Point(15, 10)
        Me.Pan.Name = "Pan"
        Me.Pan.Size = New System.Drawing.Size(430, 305)
        Me.Pan.TabIndex = 212
        Me.Pan.Titolo = "Server - Compatta e Ripristina Database"
        Me.Pan.Titolo_Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pan.Titolo_Height = "20"
        '
        'L_Db2_Dimensione
        '
        Me.L_Db2_Dimensione.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Db2_Dimensione.Location = New System.Drawing.Point(5, 225)
        Me.L_Db2_Dimensione.Name = "L_Db2_Dimensione"
        Me.L_Db2_Dimensione.Size = New System.Drawing.Size(420, 22)
        Me.L_Db2_Dimensione.TabIndex = 129
        Me.L_Db2_Dimensione.Text = "Dimensione:"
        Me.L_Db2_Dimensione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Db2_Titolo
        '
        Me.L_Db2_Titolo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Db2_Titolo.Location = New System.Drawing.Point(5, 200)
        Me.L_Db2_Titolo.Name = "L_Db2_Titolo"
        Me.L_Db2_Titolo.Size = New System.Drawing.Size(420, 22)
        Me.L_Db2_Titolo.TabIndex = 128
        Me.L_Db2_Titolo.Text = "Database Statistiche:"
        Me.L_Db2_Titolo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_Db2
        '
        Me.Btn_Db2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Db2.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Db2.Image = CType(resources.GetObject("Btn_Db2.Image"), System.Drawing.Image)
        Me.Btn_Db2.Image_Disable = CType(resources.GetObject("Btn_Db2.Image_Disable"), System.Drawing.Image)
        Me.Btn_Db2.Image_OverColor = System.Drawing.Color.LightGray
        Me.Btn_Db2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Db2.Location = New System.Drawing.Point(10, 250)
        Me.Btn_Db2.Name = "Btn_Db2"
        Me.Btn_Db2.Size = New System.Drawing.Size(410, 22)
        Me.Btn_Db2.TabIndex = 127
        Me.Btn_Db2.Text = "Compatta e Ripristina Database Statistiche"
        '
        'L_Db1_Dimensione
        '
        Me.L_Db1_Dimensione.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Db1_Dimensione.Location = New System.Drawing.Point(5, 130)
        Me.L_Db1_Dimensione.Name = "L_Db1_Dimensione"
        Me.L_Db1_Dimensione.Size = New System.Drawing.Size(420, 22)
        Me.L_Db1_Dimensione.TabIndex = 126
        Me.L_Db1_Dimensione.Text = "Dimensione:"
        Me.L_Db1_Dimensione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Db1_Titolo
        '
        Me.L_Db1_Titolo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Db1_Titolo.Location = New System.Drawing.Point(5, 105)
        Me.L_Db1_Titolo.Name = "L_Db1_Titolo"
        Me.L_Db1_Titolo.Size = New System.Drawing.Size(420, 22)
        Me.L_Db1_Titolo.TabIndex = 125
        Me.L_Db1_Titolo.Text = "Database Principale:"
        Me.L_Db1_Titolo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_Db1
        '
        Me.Btn_Db1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Db1.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Db1.Image = CType(resources.GetObject("Btn_Db1.Image"), System.Drawing.Image)
        Me.Btn_Db1.Image_Disable = CType(resources.GetObject("Btn_Db1.Image_Disable"), System.Drawing.Image)
        Me.Btn_Db1.Image_OverColor = System.Drawing.Color.LightGray
        Me.Btn_Db1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Db1.Location = New System.Drawing.Point(10, 155)
        Me.Btn_Db1.Name = "Btn_Db1"
        Me.Btn_Db1.Size = New System.Drawing.Size(410, 22)
        Me.Btn_Db1.TabIndex = 124
        Me.Btn_Db1.Text = "Compatta e Ripristina Database Principale"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(5, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(420, 75)
        Me.Label11.TabIndex = 123
        Me.Label11.Text = "Ogni tanto sarà necessario utilizzare questa funzione per ottimizzare i database A" & _
            "ccess, riducendone la dimensione ed otimizzando i dati inseriti all'interno di qu" & _
            "esti."
        '
        'Opz_Srv_03
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(547, 351)
        Me.Controls.Add(Me.Pan)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Opz_Srv_03bis"
        Me.Text = "Opz_Srv_03"
        Me.Pan.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
