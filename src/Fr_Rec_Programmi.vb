''' <summary>
''' Editor form that runs load_Lingua, Load_Liste and Load_Record in that order while showing a wait
''' cursor. Only Load_Record does anything: it sets the title from idrec.
''' </summary>
Public Class Fr_Rec_Programmi
    Inherits System.Windows.Forms.Form

    Public frhome As Fr_Home
    Public mody As Boolean = False
    Public idrec As Integer = 0

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub Fr_Rec_Programmi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        Call load_Lingua()
        Call Load_Liste()
        Call Load_Record()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub load_Lingua()
    End Sub

    Private Sub Load_Liste()

    End Sub

    Private Sub Load_Record()
        ' Any idrec above zero is treated as editing an existing record, and zero or less as a new
        ' one.
        If idrec > 0 Then
            Me.Text = "VelriTec - Modifica Cliente"
        Else
            Me.Text = "VelriTec - Nuovo Cliente"
        End If
    End Sub


End Class
