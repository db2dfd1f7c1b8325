' Edits the flag string Clienti_Col, reached through FrOpz, as a checked list of 21 customer
' fields. Opzioni_Load turns each character into one item's check state, and Opzioni_Save rebuilds
' the string from the checks in the same order. Adding or reordering items therefore changes the
' meaning of strings saved earlier. The reset button stores a preset and reloads. FrOpz must be
' set before use, and Opzioni_Check accepts every state.
Partial Public Class Opz_Cli_02
    Inherits System.Windows.Forms.Form

    Public FrOpz As Fr_Option
    Public mody As Boolean = False

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent

    End Sub

    Private Sub Opz_Cli_02_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub Opzioni_Load()
        ' Indices 0 to 30 give 31 slots, so the string may hold at most 31 characters; positions
        ' it does not reach stay False.
        Dim Val_Ch(30) As Boolean
        Dim Int_ As Integer

        For Int_ = 0 To Len(FrOpz.FrHome.opz.Clienti_Col) - 1
            ' Mid$ counts from 1, hence Int_ + 1; any character other than "1" leaves the item
            ' unchecked.
            If Mid$(FrOpz.FrHome.opz.Clienti_Col, Int_ + 1, 1) = "1" Then
                Val_Ch(Int_) = True
            Else
                Val_Ch(Int_) = False
            End If
        Next

        Li_Check.Items.Clear()
        Li_Check.Items.Add("Saldo", Val_Ch(0))
        Li_Check.Items.Add("Tariffa", Val_Ch(1))
        Li_Check.Items.Add("Tariffa Abbonamento", Val_Ch(2))
        Li_Check.Items.Add("Imposr. di Sicurezza", Val_Ch(3))
        Li_Check.Items.Add("Data di Nascita", Val_Ch(4))
        Li_Check.Items.Add("Luogo di Nascita", Val_Ch(5))
        Li_Check.Items.Add("Nazionalità", Val_Ch(6))
        Li_Check.Items.Add("Sesso", Val_Ch(7))
        Li_Check.Items.Add("Indirizzo", Val_Ch(8))
        Li_Check.Items.Add("Cap", Val_Ch(9))
        Li_Check.Items.Add("Località", Val_Ch(10))
        Li_Check.Items.Add("Provincia", Val_Ch(11))
        Li_Check.Items.Add("Nazione", Val_Ch(12))
        Li_Check.Items.Add("Telefono", Val_Ch(13))
        Li_Check.Items.Add("E-Mail", Val_Ch(14))
        Li_Check.Items.Add("Doc. Tipologia", Val_Ch(15))
        Li_Check.Items.Add("Doc. Numero", Val_Ch(16))
        Li_Check.Items.Add("Doc. Rilasciato da", Val_Ch(17))
        Li_Check.Items.Add("Doc. Rilasciato il", Val_Ch(18))
        Li_Check.Items.Add("Doc. Scadenza", Val_Ch(19))
        Li_Check.Items.Add("Smart Card", Val_Ch(20))

    End Sub

    Public Function Opzioni_Check() As Boolean

        Return True

    End Function

    Public Sub Opzioni_Save()
        Dim Stringa As New System.Text.StringBuilder("", 30)
        Dim Int_ As Integer

        For Int_ = 0 To Li_Check.Items.Count - 1
            If Li_Check.GetItemChecked(Int_) = True Then
                Stringa.Append("1")
            Else
                Stringa.Append("0")
            End If
        Next
        ' After a short string is loaded, saving pads it to 21 characters, one per item.
        FrOpz.FrHome.opz.Clienti_Col = Stringa.ToString

    End Sub

    Private Sub Btn_Ripristina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ripristina.Click
        ' Positions 0, 7, 8 and 9 are "1", checking Saldo, Sesso, Indirizzo and Cap. The 11 items
        ' past the 10th character stay unchecked.
        FrOpz.FrHome.opz.Clienti_Col = "1000000111"
        Opzioni_Load()
    End Sub
End Class
