Partial Class Fr_Arc_Log
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents T_Log As System.Windows.Forms.TextBox
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.T_Log = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'T_Log
        '
        Me.T_Log.Dock = System.Windows.Forms.DockStyle.Fill
        Me.T_Log.Location = New System.Drawing.Point(0, 0)
        Me.T_Log.Multiline = True
        Me.T_Log.Name = "T_Log"
        Me.T_Log.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.T_Log.Size = New System.Drawing.Size(642, 266)
        Me.T_Log.TabIndex = 0
        Me.T_Log.Text = ""
        '
        'Fr_Arc_Log
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(642, 266)
        Me.Controls.Add(Me.T_Log)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fr_Arc_Log"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Visualizzazione Log"
        Me.ResumeLayout(False)

    End Sub

End Class
