<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Postazioni_Impo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Btn_Ok As VelriTec.FxButton
    Friend WithEvents B_Spegni_all As VelriTec.FxButton
    Friend WithEvents B_Avvia_all As VelriTec.FxButton
    Friend WithEvents Menu As System.Windows.Forms.ContextMenu
    Friend WithEvents Menu_Seleziona As System.Windows.Forms.MenuItem

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Fr_Postazioni_Impo))
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.Menu = New System.Windows.Forms.ContextMenu
        Me.Menu_Seleziona = New System.Windows.Forms.MenuItem
        Me.Btn_Ok = New VelriTec.FxButton(Me.components)
        Me.B_Spegni_all = New VelriTec.FxButton(Me.components)
        Me.B_Avvia_all = New VelriTec.FxButton(Me.components)
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.ListView1.ContextMenu = Me.Menu
        Me.ListView1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(456, 400)
        Me.ListView1.TabIndex = 0
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Postazioni"
        Me.ColumnHeader1.Width = 167
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Ora Avvio"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 115
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Ora Spegnimento"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 152
        '
        'Menu
        '
        Me.Menu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_Seleziona})
        '
        'Menu_Seleziona
        '
        Me.Menu_Seleziona.Index = 0
        Me.Menu_Seleziona.Text = "Seleziona"
        '
        'Btn_Ok
        '
        Me.Btn_Ok.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.Btn_Ok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Ok.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Ok.Image = CType(resources.GetObject("Btn_Ok.Image"), System.Drawing.Image)
        Me.Btn_Ok.Image_Disable = Nothing
        Me.Btn_Ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Ok.Location = New System.Drawing.Point(368, 408)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(90, 20)
        Me.Btn_Ok.TabIndex = 4
        Me.Btn_Ok.Text = "Chiudi"
        '
        'B_Spegni_all
        '
        Me.B_Spegni_all.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.B_Spegni_all.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B_Spegni_all.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Spegni_all.Image = CType(resources.GetObject("B_Spegni_all.Image"), System.Drawing.Image)
        Me.B_Spegni_all.Image_Disable = Nothing
        Me.B_Spegni_all.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.B_Spegni_all.Location = New System.Drawing.Point(0, 408)
        Me.B_Spegni_all.Name = "B_Spegni_all"
        Me.B_Spegni_all.Size = New System.Drawing.Size(176, 20)
        Me.B_Spegni_all.TabIndex = 5
        Me.B_Spegni_all.Text = "Spegni Selezionati"
        '
        'B_Avvia_all
        '
        Me.B_Avvia_all.BorderShadow = VelriTec.FxButton.ShadowEnum.No
        Me.B_Avvia_all.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B_Avvia_all.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Avvia_all.Image = CType(resources.GetObject("B_Avvia_all.Image"), System.Drawing.Image)
        Me.B_Avvia_all.Image_Disable = Nothing
        Me.B_Avvia_all.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.B_Avvia_all.Location = New System.Drawing.Point(184, 408)
        Me.B_Avvia_all.Name = "B_Avvia_all"
        Me.B_Avvia_all.Size = New System.Drawing.Size(168, 20)
        Me.B_Avvia_all.TabIndex = 6
        Me.B_Avvia_all.Text = "Avvia Selezionati"
        '
        'Fr_Postazioni_Impo
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(458, 445)
        Me.Controls.Add(Me.B_Avvia_all)
        Me.Controls.Add(Me.B_Spegni_all)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.ListView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Postazioni_Impo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Shutdown Manager"
        Me.ResumeLayout(False)

    End Sub

End Class
