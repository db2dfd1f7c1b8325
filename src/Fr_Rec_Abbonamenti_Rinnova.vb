''' <summary>
''' Renews a subscription for one customer. The caller sets FrHome, idAna, idAbb and optionally
''' idRec before showing the form. On load it shows the customer name and the tariff. It proposes a
''' validity period starting today whose length follows the tariff interval, and splits the stored
''' price into whole and hundredths parts. On confirm it checks the chosen period against the same
''' interval rules and rebuilds the amount in hundredths. It then adds a movement row on the archive
''' connection and a subscription row on the main connection, and agg tells the caller whether
''' anything was saved.
''' </summary>
Public Class Fr_Rec_Abbonamenti_Rinnova
    Inherits System.Windows.Forms.Form
    Public mody As Boolean = False
    ''' <summary>
    ''' Becomes True only after both rows are written in Registra; cancel and the rejected load
    ''' paths set it False, so the caller can read it once the form has closed.
    ''' </summary>
    Public agg As Boolean = False
    Dim xload As Boolean = False
    Public FrHome As Fr_Home
    Public FrCli As New Fr_Rec_Clienti
    Private time1 As Double
    Public idRec As Integer = 0
    ''' <summary>
    ''' Caller-supplied record ids; Carica_Record closes the form when idAna or idAbb is zero or
    ''' less.
    ''' </summary>
    Public idAna As Integer = 0
    Public idAbb As Integer = 0

    Private Sub FrPop_Abbonamenti_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        Carica_Lingua()
        ' FrHome must already be set, because Carica_Record reads its connections from FrHome.var.
        Carica_Record()

        Me.Cursor = Cursors.Default
    End Sub
    Private Sub Carica_Lingua()
        If idRec = 0 Then
        End If
    End Sub
    Public Sub Carica_Record()
        Dim dbAna As db_anagrafiche
        Dim dbTar As db_tariffe
        Dim dbMov As db_mov
        Dim TipoMov As String
        If idAna > 0 Then
            dbAna = New db_anagrafiche
            dbAna.Id = idAna
            dbAna.Rec_Find(FrHome.var.Db_Conn, Nothing)
            L_Nome.Text = dbAna.Cognome & " " & dbAna.Nome
        Else
            agg = False
            Me.Close()
        End If
        If idAbb > 0 Then
            dbTar = New db_tariffe
            dbTar.Id = idAbb
            dbTar.Rec_Find(FrHome.var.Db_Conn, Nothing)
            L_Abbonamento.Text = dbTar.Nome
            ' Tariffa_Intervallo is a count of days. Values 1 and 7 add days directly, and the
            ' larger values map to whole months with one day taken off so the end date is
            ' inclusive. For example, a 15 Mar start with 30 gives 15 Apr minus one day, which is
            ' 14 Apr. Any value not listed leaves both pickers as they were.
            Select Case dbTar.Tariffa_Intervallo
                Case 1
                    Data_1.Value = Now
                    ' A one-day tariff starts and ends on the same date.
                    Data_2.Value = Data_1.Value
                Case 7
                    Data_1.Value = Now
                    Data_2.Value = DateAdd(DateInterval.Day, 6, Data_1.Value)
                Case 30
                    Data_1.Value = Now
                    Data_2.Value = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, Data_1.Value))
                Case 60
                    Data_1.Value = Now
                    Data_2.Value = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 2, Data_1.Value))
                Case 90
                    Data_1.Value = Now
                    Data_2.Value = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 3, Data_1.Value))
                Case 120
                    Data_1.Value = Now
                    Data_2.Value = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 4, Data_1.Value))
                Case 180
                    Data_1.Value = Now
                    Data_2.Value = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 6, Data_1.Value))
                Case 365
                    Data_1.Value = Now
                    Data_2.Value = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 12, Data_1.Value))
            End Select
            ' The price is held in hundredths. For 1250, Int(12.5) gives 12 for the first box and
            ' 1250 - 1200 = 50 for the second, and the "00" format shows a remainder of 5 as 05.
            T_Valuta1.Text = Int(dbTar.Tariffa_Prezzo / 100)
            T_Valuta2.Text = Format(dbTar.Tariffa_Prezzo - (Int(dbTar.Tariffa_Prezzo / 100) * 100), "00")
        Else
            agg = False
            Me.Close()
        End If
        ' An existing movement is accepted only when its type is "abb"; any other type closes the
        ' form with agg False.
        If idRec > 0 Then
            dbMov = New db_mov
            dbMov.Id = idRec
            dbMov.Rec_Find(FrHome.var.Db_Arc_Conn, Nothing)
            TipoMov = dbMov.TipoMov
            Select Case TipoMov
                Case "abb"
                Case Else
                    agg = False
                    Me.Close()
            End Select
        Else

        End If
    End Sub
    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        Registra()
    End Sub
    Public Sub Registra()
        Dim dbTar As New db_tariffe
        Dim dbAbb As db_abbonamenti
        Dim dbAna As db_anagrafiche
        Dim Dat1 As Date = Data_1.Value.Date    'data inizio
        Dim Dat2 As Date = Data_2.Value.Date    'data fine
        Dim bRet As Boolean = False
        Dim xVal As Integer
        Dim dbMov As db_mov
        dbTar.Id = idAbb
        dbTar.Rec_Find(FrHome.var.Db_Conn, Nothing)
        ' This repeats the period rules of Carica_Record on the dates now in the pickers. A
        ' mismatch, or an interval not listed, leaves bRet False and asks the user whether to save
        ' anyway.
        Select Case dbTar.Tariffa_Intervallo
            Case 1
                ' Dates are compared by day: Now differs between two calls.
                If Dat1 = Dat2 Then bRet = True
            Case 7
                If Dat2 = DateAdd(DateInterval.Day, 6, Dat1) Then bRet = True
            Case 30
                If Dat2 = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, Dat1)) Then bRet = True
            Case 60
                If Dat2 = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 2, Dat1)) Then bRet = True
            Case 90
                If Dat2 = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 3, Dat1)) Then bRet = True
            Case 120
                If Dat2 = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 4, Dat1)) Then bRet = True
            Case 180
                If Dat2 = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 6, Dat1)) Then bRet = True
            Case 365
                If Dat2 = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 12, Dat1)) Then bRet = True
        End Select
        If bRet = False Then
            If MessageBox.Show("La differenza tra le due date è diversa da quella predefinita " & _
                   "per l'abbonamento! continuare comunque?", "", MessageBoxButtons.YesNo, _
                   MessageBoxIcon.Warning) <> DialogResult.Yes Then
                ' Answering anything but Yes returns to the end-date picker without saving.
                Data_2.Focus()
                Return
            End If
        End If
        '----------------------------------------------
        'Inserimento Valuta 1 (euro)
        '----------------------------------------------
        If T_Valuta1.Text.Trim = "" Or IsNumeric(T_Valuta1.Text.Trim) = False Then
            MessageBox.Show("Importo Abbonamento in formato non valido.", "errore inserimento dati", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            T_Valuta1.Focus()
            T_Valuta1.BackColor = Color.NavajoWhite
            Exit Sub
        Else
            T_Valuta1.BackColor = Color.White
        End If
        '----------------------------------------------
        'Inserimento Valuta 2 (centesimi di euro)
        '----------------------------------------------
        If T_Valuta2.Text.Trim = "" Or IsNumeric(T_Valuta2.Text.Trim) = False Then
            MessageBox.Show("Importo Abbonamento in formato non valido.", "errore inserimento dati", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            T_Valuta2.Focus()
            T_Valuta2.BackColor = Color.NavajoWhite
            Exit Sub
        Else
            T_Valuta2.BackColor = Color.White
        End If
        ' Rebuilds the amount in hundredths, the unit Carica_Record read from Tariffa_Prezzo.
        ' Boxes holding 12 and 50 give 12 * 100 + 50 = 1250, and a second box holding 5 gives
        ' 1205.
        xVal = CDbl(0) + (CDbl(T_Valuta1.Text) * 100)
        xVal = xVal + CDbl(T_Valuta2.Text)

        ' The customer is read again so its name can be copied into the movement.
        dbAna = New db_anagrafiche
        dbAna.Id = idAna
        dbAna.Rec_Find(FrHome.var.Db_Conn, Nothing)

        dbMov = New db_mov
        dbMov.TipoMov = "abb"
        ' Start and end both get the current time as yyyyMMddHHmmss text, with a duration of zero.
        dbMov.DataOraInizio = Format(Now, "yyyyMMddHHmmss")
        dbMov.DataOraFine = Format(Now, "yyyyMMddHHmmss")
        dbMov.Durata = 0
        dbMov.Catena_Id = 0
        dbMov.Filiale_Id = 0
        dbMov.Pos_Id = 0
        dbMov.Pos_Ip = FrHome.var.srv_ip
        dbMov.Pos_Nome = "server"
        dbMov.User_Id = FrHome.var.Login_Id
        dbMov.Login_Tipo = 0
        dbMov.Login_Id = idAna
        ' Keeps at most the first 50 characters of surname plus name, trimmed of outer spaces.
        dbMov.Login_Txt = Trim(Mid((dbAna.Cognome & " " & dbAna.Nome), 1, 50))
        dbMov.Valore = xVal
        dbMov.Tariffa = dbTar.Id
        dbMov.Extra = ""
        dbMov.Pagato = 1
        dbMov.OnOff = 1
        ' The movement goes to the archive connection, while the subscription row below goes to
        ' the main connection.
        dbMov.Rec_Add(FrHome.var.Db_Arc_Conn, False, Nothing)
        dbMov = Nothing
        dbAbb = New db_abbonamenti
        dbAbb.Anagrafica_Id = dbAna.Id
        dbAbb.Abbonamento_Id = dbTar.Id
        dbAbb.Valore = xVal
        dbAbb.DataAttivazione = Format(Now, "yyyyMMdd")
        ' Validity takes the picker values as yyyyMMdd, whereas DataAttivazione above is always
        ' today.
        dbAbb.Validita1 = Format(Data_1.Value, "yyyyMMdd")
        dbAbb.Validita2 = Format(Data_2.Value, "yyyyMMdd")
        dbAbb.OnOff = 1
        dbAbb.Rec_Add(FrHome.var.Db_Conn, False, Nothing)
        agg = True
        Me.Close()
    End Sub

    Private Sub Btn_Annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Annulla.Click
        agg = False
        Me.Close()
    End Sub
    Private Sub T_Valuta1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T_Valuta1.TextChanged
    End Sub
    Private Sub T_xxx_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles T_Valuta1.KeyPress, T_Valuta2.KeyPress
        ' Both amount boxes filter typed keys through funz_base.Text_Numeric.
        funz_base.Text_Numeric(sender, e, True, False)
    End Sub
    Private Sub T_xxx_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T_Valuta1.GotFocus, T_Valuta2.GotFocus
        ' Selecting from 0 with a length far past any amount selects the whole text, so typing
        ' replaces it.
        sender.SelectionStart = 0
        sender.SelectionLength = 1000
    End Sub
    Private Sub T_xxx_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T_Valuta1.KeyDown, T_Valuta2.KeyDown
        Select Case e.KeyCode
            ' Enter in either amount box saves through the same Registra path as the OK button,
            ' with the same checks.
            Case Keys.Enter
                Registra()
        End Select
    End Sub
End Class
