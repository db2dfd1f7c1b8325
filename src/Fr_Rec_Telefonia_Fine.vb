''' <summary>
''' A WinForms dialog that closes a service session (phone, wifi, assigned seat or other) by
''' recording a consumption movement for one client. Before showing it, the caller sets the public
''' fields: FrHome, Cliente_Id, the session start and end dates and the service type. Each timestamp
''' is built by joining the date part of a session field with the hour, minute and second text
''' boxes. On OK, Rec_Check validates the times, the amount and the payment type. A db_mov record is
''' then added on the archive connection, and for balance payments the client's Saldo is reduced on
''' the main connection.
''' </summary>
Public Class Fr_Rec_Telefonia_Fine
    Inherits System.Windows.Forms.Form


    '   passati dalla form generatore
    Public FrHome As Fr_Home
    ''' <summary>
    ''' Starts False and becomes True only in Btn_Ok_Click after the movement is added, so True
    ''' after closing means a record was written.
    ''' </summary>
    Public mody As Boolean = False
    Public IdMov As Integer = 0    '          ID del record che si stò modificando DB_MOVIMENTI; 0=Nuovo
    '   passati dalla form multiplo
    Public Cliente_Id As Integer = 0
    Public Sessione_RecId As Integer = 0   '   IdSessione della prenotazione di telefonia aperta
    ''' <summary>
    ''' Only the date part of this value and of Sessione_Fine is used; the time always comes from
    ''' the text boxes.
    ''' </summary>
    Public Sessione_Inizio As DateTime = Now
    Public Sessione_Fine As DateTime = Now
    Public Sessione_Servizio As TipoServizio_Enum = TipoServizio_Enum.No
    Public Sessione_Luogo As String = ""

    ''' <summary>
    ''' Btn_Ok_Click maps each value to a TipoMov text. No, Altro and any unlisted value all become
    ''' "altro".
    ''' </summary>
    Public Enum TipoServizio_Enum
        No = 0
        Fonia = 50
        WiFi = 51
        PostoAssegnato = 52
        Altro = 90
    End Enum


    ''' <summary>
    ''' Index order matters: Rec_Check and Btn_Ok_Click test SelectedIndex by number (0 is rejected,
    ''' 1 is cash, 2 is balance), and cash is preselected.
    ''' </summary>
    Private Sub Fr_Rec_Servizi_Fine_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Li_Pagamento.Items.Clear()
        Li_Pagamento.Items.Add("Seleziona tipo pagamento")
        Li_Pagamento.Items.Add("In Contanti")
        Li_Pagamento.Items.Add("Preleva da Saldo")
        Li_Pagamento.SelectedIndex = 1
    End Sub

    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        If Not Rec_Check() Then Return
        Dim Chiave() As String
        Dim Data_Inizio As Date
        Dim Data_Fine As Date

        '   Registrazione storico consumi
        Dim rec_mov As New db_mov
        Select Case Sessione_Servizio
            Case TipoServizio_Enum.Fonia
                rec_mov.TipoMov = "phone"
            Case TipoServizio_Enum.WiFi
                rec_mov.TipoMov = "wifi"
            Case TipoServizio_Enum.PostoAssegnato
                rec_mov.TipoMov = "posto"
            Case TipoServizio_Enum.Altro
                rec_mov.TipoMov = "altro"
            Case Else
                rec_mov.TipoMov = "altro"
        End Select
        ' With an hour of "9", a minute of "5" and a second of "0", the string is "dd/MM/yyyy
        ' 9:5:0" using the session date. CDate reads it by the current culture settings.
        Chiave = New String() {Format(Sessione_Inizio, "dd/MM/yyyy"), " ", T_Inizio_H.Text.Trim, ":", T_Inizio_M.Text.Trim, ":", T_Inizio_S.Text.Trim}
        Data_Inizio = CDate(String.Concat(Chiave))
        ' The end uses Sessione_Fine's date, so a session whose end date is the next day still
        ' yields a positive duration.
        Chiave = New String() {Format(Sessione_Fine, "dd/MM/yyyy"), " ", T_Fine_H.Text.Trim, ":", T_Fine_M.Text.Trim, ":", T_Fine_S.Text.Trim}
        Data_Fine = CDate(String.Concat(Chiave))

        rec_mov.DataOraInizio = Format(Data_Inizio, "yyyyMMddHHmmss")
        rec_mov.DataOraFine = Format(Data_Fine, "yyyyMMddHHmmss")
        ' Seconds between the two timestamps; for example, 10:00:00 to 10:02:30 gives 150.
        rec_mov.Durata = CType(DateDiff(DateInterval.Second, CDate(Data_Inizio), CDate(Data_Fine)), Integer)
        rec_mov.Catena_Id = FrHome.Var.Licenza_Catena
        rec_mov.Filiale_Id = FrHome.Var.Licenza_Filiale
        rec_mov.Pos_Id = 0
        rec_mov.Pos_Ip = ""
        rec_mov.Pos_Nome = T_Dove.Text.Trim                     '   Dove è stato effettuato il servizio
        rec_mov.User_Id = FrHome.Var.Login_Id   '                  Matricola utente che ha effettuato la prenotazione
        rec_mov.Login_Tipo = 0
        rec_mov.Pagato = 1          '   In Contanti=1;Preleva da Saldo=2
        rec_mov.Login_Id = Cliente_Id  '                        Id Client
        rec_mov.Login_Txt = Trim(Mid(L_Cliente.Text, 1, 50))  '  Nome cliente associato
        rec_mov.Pagato = 1          '   In Contanti=1;Preleva da Saldo=2
        ' Valore joins the whole part with the cents formatted to two digits. "3" and "5" give
        ' "305", or 305; "3" and "50" give 350.
        rec_mov.Valore = CInt(String.Concat(T_Importo_1.Text.Trim, Format(CDbl(T_Importo_2.Text.Trim), "00")))
        rec_mov.Tariffa = 0
        rec_mov.Extra = ""

        rec_mov.OnOff = 1      '    0 indica che è un servizio Stop/Start, necessita un'altro record prima di essere utilizzato il valore.
        ' The movement is stored before any balance change, and on a different connection from the
        ' one used for the client record.
        rec_mov.Rec_Add(FrHome.Var.Db_Arc_Conn, False, Nothing)

        ' Index 2 is "Preleva da Saldo".
        If Li_Pagamento.SelectedIndex = 2 Then
            '   Con saldo, devo scalare l'importo dell'addebito dal saldo del cliente
            Dim rec_anag As New db_anagrafiche
            rec_anag.Id = Cliente_Id
            rec_anag.Rec_Find(FrHome.Var.Db_Conn, Nothing)
            ' Subtracts the integer Valore built above from the stored Saldo, then writes the
            ' record back.
            rec_anag.Saldo = rec_anag.Saldo - rec_mov.Valore
            rec_anag.Rec_Mod(FrHome.Var.Db_Conn, Nothing)
        End If

        mody = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks run in order, and the first failure shows a message, moves focus to the field
    ''' concerned and returns False. Btn_Ok_Click only proceeds on True, so its CDate calls rely on
    ''' these checks.
    ''' </summary>
    Private Function Rec_Check() As Boolean
        Dim Data_Inizio As Date
        Dim Data_Fine As Date
        Dim Cont As Single
        Dim Chiave() As String

        ' Validates the time alone; for example, "25:0:0" fails IsDate.
        Chiave = New String() {T_Inizio_H.Text.Trim, ":", T_Inizio_M.Text.Trim, ":", T_Inizio_S.Text.Trim}
        If Not IsDate(String.Concat(Chiave)) Then
            MessageBox.Show("L'ORA INIZIO non è corretta")
            T_Inizio_H.Focus()
            Return False
        End If
        Chiave = New String() {T_Fine_H.Text.Trim, ":", T_Fine_M.Text.Trim, ":", T_Fine_S.Text.Trim}
        If Not IsDate(String.Concat(Chiave)) Then
            MessageBox.Show("L'ORA FINE non è corretta")
            T_Fine_H.Focus()
            Return False
        End If

        '   Verifica coerenza date;  si può effettuare una ricarica parziale di una sessione già avviata
        Chiave = New String() {Format(Sessione_Inizio, "dd/MM/yyyy"), " ", T_Inizio_H.Text.Trim, ":", T_Inizio_M.Text.Trim, ":", T_Inizio_S.Text.Trim}
        Data_Inizio = CDate(String.Concat(Chiave))
        Chiave = New String() {Format(Sessione_Fine, "dd/MM/yyyy"), " ", T_Fine_H.Text.Trim, ":", T_Fine_M.Text.Trim, ":", T_Fine_S.Text.Trim}
        Data_Fine = CDate(String.Concat(Chiave))
        ' Only a negative difference is rejected, so equal start and end times pass with zero
        ' duration.
        If DateDiff(DateInterval.Second, Data_Inizio, Data_Fine) < 0 Then
            MessageBox.Show("L'ORA FINE deve essere successiva all'ORA INIZIO")
            T_Fine_H.Focus()
            Return False
        End If

        ' The parts are joined with a comma as the decimal separator, so "3" and "50" are tested
        ' as "3,50".
        If T_Importo_1.Text.Trim = "" _
        Or T_Importo_2.Text.Trim = "" _
        Or Not IsNumeric(T_Importo_1.Text.Trim & "," & T_Importo_2.Text.Trim) Then
            MessageBox.Show("Il campo IMPORTO SPESO è obbligatorio")
            T_Importo_1.Focus()
            Return False
        End If
        ' Cont is the amount as a decimal value, for example 3.5 for "3" and "50". It is compared
        ' below and with the balance shown in L_Saldo.
        Cont = CSng(CDbl(T_Importo_1.Text.Trim) & "," & T_Importo_2.Text.Trim)
        If Cont < 0 Then
            MessageBox.Show("Il campo IMPORTO SPESO deve essere uguale o maggiore di zero (0)")
            T_Importo_1.Focus()
            Return False
        End If

        Select Case Li_Pagamento.SelectedIndex
            Case 0  '   Il tipo di pagamento non è selezionato
                MessageBox.Show("Non è stato selezionato il TIPO DI PAGAMENTO.")
                T_Importo_1.Focus()
                Return False
            Case 1  '   In contanti
                '   Nocce' a dire...
            Case 2  '   Preleva da SALDO   
                ' The amount is compared with the number shown in L_Saldo, not with the stored
                ' Saldo that Btn_Ok_Click later reduces.
                If Cont > CDbl(L_Saldo.Text) Then
                    MessageBox.Show("Il cliente non ha credito sufficiente.")
                    T_Importo_1.Focus()
                    Return False
                End If
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Every time and amount box sends its keystrokes through Text_Numeric.
    ''' </summary>
    Private Sub T_xxx_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles T_Importo_2.KeyPress, T_Importo_1.KeyPress, T_Inizio_S.KeyPress, T_Inizio_M.KeyPress, T_Inizio_H.KeyPress, T_Fine_S.KeyPress, T_Fine_M.KeyPress, T_Fine_H.KeyPress
        Call Text_Numeric(CType(sender, TextBox), e, True, True)
    End Sub

    ''' <summary>
    ''' Recomputes the duration label on any time change. It is cleared while either time is not
    ''' valid, and nothing here checks order, so a negative count can appear.
    ''' </summary>
    Private Sub T_Inizio_H_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T_Inizio_H.TextChanged, T_Inizio_M.TextChanged, T_Fine_H.TextChanged, T_Fine_M.TextChanged, T_Inizio_S.TextChanged, T_Fine_S.TextChanged
        Dim Data_Inizio As Date
        Dim Data_Fine As Date
        Dim Chiave() As String

        Chiave = New String() {T_Inizio_H.Text.Trim, ":", T_Inizio_M.Text.Trim, ":", T_Inizio_S.Text.Trim}
        If Not IsDate(String.Concat(Chiave)) Then
            L_Durata.Text = ""
            Exit Sub
        End If
        Chiave = New String() {T_Fine_H.Text.Trim, ":", T_Fine_M.Text.Trim, ":", T_Fine_S.Text.Trim}
        If Not IsDate(String.Concat(Chiave)) Then
            L_Durata.Text = ""
            Exit Sub
        End If

        '   Verifica coerenza date
        Chiave = New String() {Format(Sessione_Inizio, "dd/MM/yyyy"), " ", T_Inizio_H.Text.Trim, ":", T_Inizio_M.Text.Trim, ":", T_Inizio_S.Text.Trim}
        Data_Inizio = CDate(String.Concat(Chiave))
        Chiave = New String() {Format(Sessione_Fine, "dd/MM/yyyy"), " ", T_Fine_H.Text.Trim, ":", T_Fine_M.Text.Trim, ":", T_Fine_S.Text.Trim}
        Data_Fine = CDate(String.Concat(Chiave))
        ' For example, 10:00:00 to 10:00:45 on the same date shows "45 sec.".
        L_Durata.Text = CStr(DateDiff(DateInterval.Second, CDate(Data_Inizio), CDate(Data_Fine))) & " sec."
    End Sub

End Class
