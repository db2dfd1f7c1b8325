''' <summary>
''' Popup form that shows the process names passed in Proc as one CRLF-separated string, sorted and
''' filtered, and lets the user send a selected name back through UcPos. The caller must set UcPos
''' and Proc before the form loads, because Load reads both. The form closes itself as soon as it
''' loses focus, unless chiudi is False.
''' </summary>
Public Class Fr_Processi
    Inherits System.Windows.Forms.Form

    Public UcPos As inav_postazione
    Public Proc As String
    Public chiudi As Boolean = True
#Region " Codice generato da Progettazione Windows Form "

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent()

    End Sub

#End Region

    Private Sub Fr_Processi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Places the form in screen coordinates at the maintenance button's position, 30 pixels
        ' right and 5 down.
        Me.Left = UcPos.UcSch.PointToScreen(UcPos.UcSch.Btn_Manutenzione.Location).X + 30
        Me.Top = UcPos.UcSch.PointToScreen(UcPos.UcSch.Btn_Manutenzione.Location).Y + 5
        Li_Processi.Items.Clear()
        Dim Processi() = Split(Proc, vbCrLf)
        Dim a, b As Integer
        Dim AppoStr As String
        ' Exchange sort: each slot a is compared with every later slot b and swapped when larger,
        ' so {"b","a"} becomes {"a","b"}.
        For a = 0 To UBound(Processi)
            For b = a + 1 To UBound(Processi)
                'Ordina l'array
                If Processi(a) > Processi(b) Then
                    AppoStr = Processi(a)
                    Processi(a) = Processi(b)
                    Processi(b) = AppoStr
                End If

            Next

        Next
        Dim x As Integer
        For x = 0 To UBound(Processi)
            ' LCase makes the filter case-insensitive, and the empty case skips blank entries such
            ' as the one a trailing CRLF produces.
            Select Case LCase(Processi(x))
                Case "velritecclient", "velritec", ""
                    'Non mostra questo processo
                Case Else
                    Li_Processi.Items.Add(Processi(x))
            End Select
        Next
    End Sub

    Private Sub Menu_DelProcesso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_DelProcesso.Click
        If Li_Processi.SelectedItems.Count > 0 Then
            ' Only the first selected item is handled; its text goes to UcPos with code 261 before
            ' the item is removed from the list.
            UcPos.Invia_Dati(261, Li_Processi.SelectedItems.Item(0).Text)
            Li_Processi.Items.RemoveAt(Li_Processi.SelectedItems.Item(0).Index)
        End If
    End Sub

    Private Sub Fr_Processi_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        ' Setting chiudi to False keeps the form open when another window takes focus.
        If chiudi = True Then Me.Close()
    End Sub
End Class
