''' <summary>
''' Dialog that takes two non-empty text values and, on save, hands them to the Fr_MC form's
''' save_postazione, then its load_postazione, before closing; B_del closes without saving.
''' </summary>
Public Class Fr_Rec_PosWifi
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The caller must set this before saving, because B_Salva_Click uses it without a Nothing
    ''' check.
    ''' </summary>
    Public Fr_MC As Fr_Rec_Client_Mac_Address

#Region " Codice generato da Progettazione Windows Form "

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent

    End Sub

#End Region

    Private Sub Pan_Tot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pan_Tot.Click

    End Sub

    Private Sub B_del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_del.Click
        Me.Close()
    End Sub

    Private Sub B_Salva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_Salva.Click
        ' If either field is empty, nothing is saved and the form stays open.
        If T_1.Text = "" Or T_Desc.Text = "" Then
            Exit Sub
        End If
        Fr_MC.save_postazione(T_1.Text, T_Desc.Text)
        Fr_MC.load_postazione()
        Me.Close()
    End Sub
End Class
