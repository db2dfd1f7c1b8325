''' <summary>
''' Provides the first wizard step, where the user picks a language and a currency, and hands
''' control back to the hosting wizard through FrWiz. load_Valori fills each combo box alongside a
''' list of stored codes, so a combo's SelectedIndex picks the code at the same position in _ArrLng
''' or _ArrVal. Btn_Next checks the choice and moves the wizard on. save_Valori writes the codes as
''' the server_lingua and server_valuta option rows on FrHome.var.Db_Conn. FrHome and FrWiz must be
''' assigned, and load_Valori must run, before the handlers fire, because they index the code lists.
''' </summary>
Public Class Fr_Wizard_01

    ''' <summary>
    ''' This form's position in the wizard: Btn_Next sends the host to _step + 1, which is step 2.
    ''' </summary>
    Dim _step As Integer = 1
    Public FrHome As Fr_Home
    Public FrWiz As Fr_Wizard
    Public _ArrTip As New ArrayList
    ''' <summary>
    ''' Each code list must keep the same count and order as its combo items, or SelectedIndex
    ''' returns the wrong code or goes out of range.
    ''' </summary>
    Public _ArrLng As New ArrayList
    Public _ArrVal As New ArrayList

    Private Sub Fr_Wizard_01_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    Public Sub load_Valori()

        L_Titolo.Text = "Benvenuti, seguire il wizard per configurare il software. Tutte le impostazioni potranno essere successivamente modificate all'interno del proramma."

        _ArrTip.Clear()
        _ArrTip.Add("server")
        _ArrTip.Add("kiosk")

        _ArrLng.Clear()
        _ArrLng.Add("ita")

        Co_Lingua.Items.Clear()
        Co_Lingua.Items.Add("Italiano")
        Co_Lingua.SelectedIndex = 0

        ' _ArrVal is filled before Co_Valuta.SelectedIndex is set, because setting it raises
        ' Li_Valuta_SelectedIndexChanged, which reads _ArrVal at the new index.
        _ArrVal.Clear()
        _ArrVal.Add("eur")
        _ArrVal.Add("usd")
        _ArrVal.Add("gbp")
        _ArrVal.Add("chf")
        _ArrVal.Add("jpy")
        _ArrVal.Add("xxx")

        Co_Valuta.Items.Clear()
        Co_Valuta.Items.Add("EUR - Euro [€]")
        Co_Valuta.Items.Add("USD - Dollaro Americano [$]")
        Co_Valuta.Items.Add("GBP - Sterlina Inglese [£]")
        Co_Valuta.Items.Add("CHF - Franco Svizzero")
        Co_Valuta.Items.Add("JPY - Yen Giapponese")
        Co_Valuta.Items.Add("Altro")
        Co_Valuta.SelectedIndex = 0


        Co_Lingua.Focus()

    End Sub

    Public Sub save_Valori()

        Dim _optIta As New db_option

        ' The constructor loads the row matching the WHERE filter; an Id above zero means the row
        ' already exists and is updated, otherwise a new row is added with the same title.
        _optIta = New db_option(FrHome.var.Db_Conn, "WHERE titolo = 'server_lingua'", Nothing)
        If _optIta.Id > 0 Then
            _optIta.Valore = _ArrLng(Co_Lingua.SelectedIndex)
            _optIta.Rec_Mod(FrHome.var.Db_Conn, Nothing)
        Else
            _optIta = New db_option
            _optIta.Titolo = "server_lingua"
            _optIta.Valore = _ArrLng(Co_Lingua.SelectedIndex)
            _optIta.Rec_Add(FrHome.var.Db_Conn, False, Nothing)
        End If

        '------------------------------------------------------------------

        _optIta = New db_option(FrHome.var.Db_Conn, "WHERE titolo = 'server_valuta'", Nothing)
        If _optIta.Id > 0 Then
            Select Case _ArrVal.Item(Co_Valuta.SelectedIndex)
                Case "xxx"
                    ' A custom currency is stored as four tab-separated trimmed fields: "xxx",
                    ' symbol, code and name, so the symbol "R", code "ABC" and name "Rand" give
                    ' "xxx", Tab, "R", Tab, "ABC", Tab, "Rand".
                    _optIta.Valore = "xxx" & vbTab & Trim(T_Sigla.Text) & vbTab & Trim(T_Codice.Text) & vbTab & Trim(T_NomeValuta.Text)
                Case Else
                    _optIta.Valore = _ArrVal(Co_Valuta.SelectedIndex)
            End Select
            _optIta.Rec_Mod(FrHome.var.Db_Conn, Nothing)
        Else
            _optIta = New db_option
            _optIta.Titolo = "server_valuta"
            Select Case _ArrVal(Co_Valuta.SelectedIndex)
                Case "xxx"
                    _optIta.Valore = "xxx" & vbTab & Trim(T_Sigla.Text) & vbTab & Trim(T_Codice.Text) & vbTab & Trim(T_NomeValuta.Text)
                Case Else
                    _optIta.Valore = _ArrVal(Co_Valuta.SelectedIndex)
            End Select
            _optIta.Rec_Add(FrHome.var.Db_Conn, False, Nothing)
        End If

    End Sub

    Private Sub Li_Lingua_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Co_Lingua.SelectedIndexChanged

    End Sub

    Private Sub Li_Valuta_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Co_Valuta.SelectedIndexChanged

        ' Only the "Altro" entry maps to "xxx"; choosing it shows the panel for the custom fields
        ' and moves focus to the symbol box.
        Select Case _ArrVal.Item(Co_Valuta.SelectedIndex)
            Case "xxx"
                Pan_Valuta.Visible = True
                T_Sigla.Focus()
            Case Else
                Pan_Valuta.Visible = False
        End Select

    End Sub

    Private Sub Btn_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Next.Click

        Select Case _ArrLng(Co_Lingua.SelectedIndex)
            Case ""
                MessageBox.Show("Nessuna Lingua Selezionata", "Velritec.2006", MessageBoxButtons.OK)
                Co_Lingua.Focus()
                Exit Sub
        End Select
        Select Case _ArrVal(Co_Valuta.SelectedIndex)
            Case ""
                MessageBox.Show("Nessuna Valuta Selezionata", "Velritec.2006", MessageBoxButtons.OK)
                Co_Valuta.Focus()
                Exit Sub
            Case "xxx"
                ' The fields are checked in order, and the first failure shows a message, focuses
                ' that field and leaves without advancing; the code must be exactly three
                ' characters after trimming, so " ab " becomes "ab" and is rejected.
                If Len(Trim(T_Sigla.Text)) = 0 Then
                    MessageBox.Show("Il Campo Sigla Valuta è un campo obbligatorio", "Velritec.2006", MessageBoxButtons.OK)
                    T_Sigla.Focus()
                    Exit Sub
                Else
                    If Len(Trim(T_Codice.Text)) <> 3 Then
                        MessageBox.Show("Il Campo Codice deve contenere un testo di 3 caratteri", "Velritec.2006", MessageBoxButtons.OK)
                        T_Codice.Focus()
                        Exit Sub
                    Else
                        If Len(Trim(T_NomeValuta.Text)) = 0 Then
                            MessageBox.Show("Il Campo Nome Valuta è un campo obbligatorio", "Velritec.2006", MessageBoxButtons.OK)
                            T_NomeValuta.Focus()
                            Exit Sub
                        Else

                        End If
                    End If
                End If
            Case Else


        End Select

            ' The next step number is set on the host and passed to _ViewStep, so both read 2.
            FrWiz._step = _step + 1
            FrWiz._ViewStep(_step + 1)
    End Sub

    Private Sub Btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cancel.Click
        ' Cancelling sends the host to step 99 instead of the next step.
        FrWiz._step = 99
        FrWiz._ViewStep(99)
    End Sub
End Class
