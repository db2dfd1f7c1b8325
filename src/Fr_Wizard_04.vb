' Collects the hourly rate, login charge, charge interval and maximum usage time for one step of a
' setup wizard, and stores them as a tariff record. load_Valori fills in default values and takes
' the currency label from the currency chosen on the wizard's first form. Btn_Next checks all four
' fields before moving the owning wizard forward. save_Valori writes the values to the tariff
' record with id 1, updating it if it exists or adding it if not. FrHome and FrWiz are used
' directly by these methods, so both must be assigned first.
Imports System.Data.Oledb
Public Class Fr_Wizard_04

    ''' <summary>
    ''' Both fields are assigned from outside this form; load_Valori, save_Valori and the navigation
    ''' buttons would fail while either is Nothing.
    ''' </summary>
    Public FrHome As Fr_Home
    Public FrWiz As Fr_Wizard
    ''' <summary>
    ''' This page's position in the wizard, so Next goes to step 5 and Back to step 3.
    ''' </summary>
    Private _step As Int32 = 4

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Despite the 03 in its name, this handles this form's own Load event and does nothing.
    ''' </summary>
    Private Sub Fr_Wizard_03_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Every call resets all four fields to their defaults, discarding anything typed earlier.
    ''' </summary>
    Public Sub load_Valori()

        L_Titolo.Text = "Impostare un prezzo orario, l'eventuale scatto al login e il tempo massimo di utilizzo della postazione se voluto." & vbCrLf & "All' esecuzione del programma è possibile impostare infinite tariffe (es. studenti, amici, sconosciuti...)"

        T_TariffaOraria.Text = "3,00"
        T_ScattoLogin.Text = "0"
        T_Intervallo.Text = "1"
        T_TempoMax.Text = "0"

        ' Uses the currency selected on the first form as an index into its code array; the entry
        ' "xxx" shows the user's own abbreviation from T_Sigla instead.
        Select Case FrWiz.Wiz01._ArrVal(FrWiz.Wiz01.Co_Valuta.SelectedIndex)
            Case "xxx"
                L_Note_TariffaOraria.Text = FrWiz.Wiz01.T_Sigla.Text
            Case Else
                L_Note_TariffaOraria.Text = FrWiz.Wiz01._ArrVal(FrWiz.Wiz01.Co_Valuta.SelectedIndex)
        End Select

        T_TariffaOraria.Focus()

    End Sub

    Public Sub save_Valori()

        ' Opens the tariff with id 1; an Id of 0 is treated as no existing row, so the name and
        ' list fields get insert defaults.
        Dim Rec As New db_tariffe(FrHome.var.Db_Conn, 1, Nothing)

        If Rec.Id = 0 Then 'caso inserimento
            Rec.Nome = "Default"
            Rec.HappyHour = ""
            Rec.Programmi = ""
            Rec.SitiWeb = ""
            Rec.Servizi = ""
        End If

        Rec.Tariffa_Tipo = 1
        ' Amounts are stored in hundredths and truncated, not rounded: "3,00" gives 300 and
        ' "2,999" gives 299. CDec reads the text with the current culture's decimal separator.
        Rec.Tariffa_Prezzo = Int((0 + CDec(T_TariffaOraria.Text)) * 100)
        ' The login charge follows the same hundredths rule, so "0,50" is stored as 50.
        Rec.Tariffa_Scatto = Int((0 + CDec(T_ScattoLogin.Text)) * 100)
        ' Interval and maximum time are whole numbers, since their key filter admits only digits.
        Rec.Tariffa_Intervallo = CInt(Int(T_Intervallo.Text))
        Rec.Tariffa_TimeMax = CInt(Int(T_TempoMax.Text))
        Rec.Tariffa_Temporale = ""
        Rec.OnOff = 1

        ' A positive Id updates the existing row; otherwise a new row is added.
        If Rec.Id > 0 Then
            Rec.Rec_Mod(FrHome.var.Db_Conn, Nothing)
        Else
            Rec.Rec_Add(FrHome.var.Db_Conn, False, Nothing)
        End If

    End Sub

    Private Sub Btn_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Next.Click

        ' Checks stop at the first bad field, which gets focus. Rate and interval must be above
        ' zero, while login charge and maximum time may be zero. Nothing is saved here.
        If IsNumeric(T_TariffaOraria.Text) = False Then
            MessageBox.Show("La tariffa oraria deve contenere un valore numerico positivo", "Velritec.2006", MessageBoxButtons.OK)
            T_TariffaOraria.Focus()
            Exit Sub
        End If

        If CDbl(T_TariffaOraria.Text) <= 0 Then
            MessageBox.Show("La tariffa oraria deve contenere un valore numerico positivo", "Velritec.2006", MessageBoxButtons.OK)
            T_TariffaOraria.Focus()
            Exit Sub
        End If

        If IsNumeric(T_ScattoLogin.Text) = False Then
            MessageBox.Show("Lo Scatto Login deve contenere un valore numerico", "Velritec.2006", MessageBoxButtons.OK)
            T_ScattoLogin.Focus()
            Exit Sub
        End If

        If CDbl(T_ScattoLogin.Text) < 0 Then
            MessageBox.Show("Lo Scatto Login deve contenere un valore numerico positivo o  uguale a 0 (zero)", "Velritec.2006", MessageBoxButtons.OK)
            T_ScattoLogin.Focus()
            Exit Sub
        End If

        If IsNumeric(T_Intervallo.Text) = False Then
            MessageBox.Show("L'Intervallo Scatto deve contenere un valore numerico positivo", "Velritec.2006", MessageBoxButtons.OK)
            T_Intervallo.Focus()
            Exit Sub
        End If

        If CDbl(T_Intervallo.Text) <= 0 Then
            MessageBox.Show("L'Intervallo Scatto deve contenere un valore numerico positivo", "Velritec.2006", MessageBoxButtons.OK)
            T_Intervallo.Focus()
            Exit Sub
        End If

        If IsNumeric(T_TempoMax.Text) = False Then
            MessageBox.Show("Il Tempo Massimo deve contenere un valore numerico", "Velritec.2006", MessageBoxButtons.OK)
            T_TempoMax.Focus()
            Exit Sub
        End If

        If CDbl(T_TempoMax.Text) < 0 Then
            MessageBox.Show("Il Tempo Massimo deve contenere un valore numerico positivo o  uguale a 0 (zero)", "Velritec.2006", MessageBoxButtons.OK)
            T_TempoMax.Focus()
            Exit Sub
        End If

        ' Records the new step in the wizard, then asks it to show that page.
        FrWiz._step = _step + 1
        FrWiz._ViewStep(_step + 1)

    End Sub

    Private Sub Btn_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Back.Click
        FrWiz._step = _step - 1
        FrWiz._ViewStep(_step - 1)
    End Sub

    Private Sub Btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cancel.Click
        ' Cancel passes 99 both as the wizard's step and as the page to show.
        FrWiz._step = 99
        FrWiz._ViewStep(99)
    End Sub

    Private Sub T_Decimale_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles T_TariffaOraria.KeyPress, T_ScattoLogin.KeyPress
        Select Case e.KeyChar

            ' Enter and Backspace pass through unfiltered.
            Case Chr(13), Chr(8), "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"

            ' The comma passes through as the decimal separator.
            Case ","

            ' A typed point is swallowed and a comma is added at the end of the text, wherever the
            ' caret was. The caret is then placed after the last character.
            Case "."
                e.Handled = True

                Dim Txt_Oggetto As TextBox
                Txt_Oggetto = sender
                Txt_Oggetto.Text = Txt_Oggetto.Text & ","
                Txt_Oggetto.SelectionStart = 1000

            ' Every other key is blocked, including the minus sign, so negative values cannot be
            ' typed.
            Case Else
                e.Handled = True

        End Select
    End Sub

    Private Sub T_Interno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles T_Intervallo.KeyPress, T_TempoMax.KeyPress
        Select Case e.KeyChar

            Case Chr(13), Chr(8), "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"

            ' The comma is rejected here, so interval and maximum time accept only digits,
            ' Backspace and Enter.
            Case ","
                e.Handled = True

            Case Else
                e.Handled = True

        End Select
    End Sub

End Class
