' Creates or edits one hourly tariff record. On load it fills the pick lists from the database,
' keeping parallel ArrayLists of record ids so that list index i matches the id at position i. It
' then fills the fields from record idrec when idrec is above zero, or sets defaults. OK runs
' Record_Check, then Record_Save writes the tariff through Record_Base and reassigns prepaid rows
' through Record_Prepagate. Lists of ids are stored as concatenated «id» tokens, extra settings as
' «key:value» tokens in Extra, and money in cents, shown divided by 100.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb

Public Class Fr_Rec_Tariffe

    ''' <summary>
    ''' Supplies var.Db_Conn and var.Licenza_ServOnLine; it must be set before the form loads,
    ''' because Load reads it at once.
    ''' </summary>
    Public FrHome As Fr_Home
    ''' <summary>
    ''' Optional; when set, its Rec_Find is called after a save so that form can refresh.
    ''' </summary>
    Public FrArc As Fr_Arc_Tariffe
    ''' <summary>
    ''' Set True after a save and False on cancel, so the caller can tell whether anything was
    ''' written.
    ''' </summary>
    Public mody As Boolean = False
    ''' <summary>
    ''' Zero means a new record; after an insert it holds the id returned by Rec_Add, which
    ''' Record_Prepagate then writes into prepaid rows.
    ''' </summary>
    Public idrec As Int32 = 0
    '****************
    Private ArrHyH As New ArrayList
    ''' <summary>
    ''' Program ids in the same order as the Check_Programmi items.
    ''' </summary>
    Private ArrPro As New ArrayList
    ''' <summary>
    ''' Service ids matching Co_Servizi items; position 0 holds 0 for the blank entry.
    ''' </summary>
    Private ArrSer As New ArrayList
    ''' <summary>
    ''' Prepaid row ids matching the Check_Prepagate items.
    ''' </summary>
    Private ArrPre As New ArrayList
    ''' <summary>
    ''' Tariffa column of each prepaid row, at the same index as ArrPre.
    ''' </summary>
    Private ArrPreTar As New ArrayList
    '****************

    Private Sub Fr_Rec_Tariffe_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lists must be loaded before Load_Record, because Load_Record indexes the id arrays by
        ' list position.
        Me.Cursor = Cursors.WaitCursor
        load_Lingua()
        Load_Liste()
        Load_Record()
        T_NomeTariffa.Focus()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub load_Lingua()
    End Sub

    Private Sub Load_Liste()

        Dim cmd As OleDb.OleDbCommand
        Dim Rec_Read As OleDb.OleDbDataReader
        Dim conn As OleDb.OleDbConnection
        Dim i As Int32

        'Intervallo
        Co_Intervallo.Items.Clear()
        ' Values 1 to 60 make SelectedIndex equal to the interval minus 1, so an interval of 15
        ' sits at index 14.
        For i = 1 To 60
            Co_Intervallo.Items.Add(i)
        Next i
        Co_Intervallo.SelectedIndex = 0

        'TempoMax
        Co_TempoMax.Items.Clear()
        ' The order of these items must match the Select Case blocks in Load_Record and
        ' Record_Base: index 0 "NO" is 0 minutes, index 8 "1h" is 60, index 16 "5h" is 300.
        Co_TempoMax.Items.Add("NO")
        Co_TempoMax.Items.Add("10'")
        Co_TempoMax.Items.Add("15'")
        Co_TempoMax.Items.Add("20'")
        Co_TempoMax.Items.Add("30'")
        Co_TempoMax.Items.Add("40'")
        Co_TempoMax.Items.Add("45'")
        Co_TempoMax.Items.Add("50'")
        Co_TempoMax.Items.Add("1h")
        Co_TempoMax.Items.Add("1h 30'")
        Co_TempoMax.Items.Add("2h")
        Co_TempoMax.Items.Add("2h 30'")
        Co_TempoMax.Items.Add("3h")
        Co_TempoMax.Items.Add("3h 30'")
        Co_TempoMax.Items.Add("4h")
        Co_TempoMax.Items.Add("4h 30'")
        Co_TempoMax.Items.Add("5h")
        Co_TempoMax.SelectedIndex = 0

        ' One connection serves the four queries in turn; each reader is closed before the next
        ' command runs on it.
        conn = New OleDb.OleDbConnection(FrHome.var.Db_Conn)
        conn.Open()

        'HappyHour
        Check_HappyHour.Items.Clear()
        ' List and id array are cleared and filled together so their indices stay aligned.
        ArrHyH.Clear()
        cmd = New OleDb.OleDbCommand("SELECT * FROM db_happyhour ORDER BY nome", conn)
        Rec_Read = cmd.ExecuteReader(CommandBehavior.SingleResult)
        While Rec_Read.Read()
            ArrHyH.Add(Rec_Read("id"))
            Check_HappyHour.Items.Add(Rec_Read("nome"), False)
        End While
        Rec_Read.Close()

        'Programmi
        Check_Programmi.Items.Clear()
        ArrPro.Clear()
        cmd = New OleDb.OleDbCommand("SELECT * FROM db_programmi ORDER BY nome", conn)
        Rec_Read = cmd.ExecuteReader(CommandBehavior.SingleResult)
        While Rec_Read.Read()
            ArrPro.Add(Rec_Read("id"))
            Check_Programmi.Items.Add(Rec_Read("nome"), False)
        End While
        Rec_Read.Close()

        'Servizi
        Co_Servizi.Items.Clear()
        ' Blank first entry paired with id 0, so index 0 means no service; Record_Base writes
        ' nothing for it.
        Co_Servizi.Items.Add("")
        ArrSer.Clear()
        ArrSer.Add(0)
        cmd = New OleDb.OleDbCommand("SELECT * FROM db_servizi ORDER BY nome", conn)
        Rec_Read = cmd.ExecuteReader(CommandBehavior.SingleResult)
        While Rec_Read.Read()
            ArrSer.Add(Rec_Read("id"))
            Co_Servizi.Items.Add(Rec_Read("nome"))
        End While
        Rec_Read.Close()

        'Prepagate
        Check_Prepagate.Items.Clear()
        ArrPre.Clear()
        ArrPreTar.Clear()
        cmd = New OleDb.OleDbCommand("SELECT * FROM db_tariffe_prepagate ORDER BY valore", conn)
        Rec_Read = cmd.ExecuteReader(CommandBehavior.SingleResult)
        While Rec_Read.Read()
            ' Valore is in cents, so a row with 500 shows as 5.00 EUR. The -1 row is added only
            ' when the licence string contains "<scd>"; when skipped, it is left out of both
            ' arrays and the list, which keeps them aligned.
            Select Case Rec_Read("valore")
                Case -1 'smart card
                    If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 Then
                        ArrPre.Add(Rec_Read("id"))
                        ArrPreTar.Add(Rec_Read("tariffa"))
                        Check_Prepagate.Items.Add("Smart Card Circolare", False)
                    End If
                Case Else
                    ArrPre.Add(Rec_Read("id"))
                    ArrPreTar.Add(Rec_Read("tariffa"))
                    Check_Prepagate.Items.Add("Prepagate da: " & FormatNumber(Rec_Read("valore") / 100, 2) & " EUR", False)
            End Select
        End While
        Rec_Read.Close()

        conn.Close()

    End Sub

    Private Sub Load_Record()
        Dim i As Int32
        Dim p As Int32
        Dim s As Int32
        Dim l As Int32
        Dim txt_id As Int32
        Dim txt_debito As Int32
        ' Edit mode: fields are filled from the stored record.
        If idrec > 0 Then
            Me.Text = "VelriTec - Modifica Tariffa Oraria"
            'carico record
            Dim Rec_Tar As New db_tariffe
            Rec_Tar.Id = idrec
            Rec_Tar.Rec_Find(FrHome.var.Db_Conn, Nothing)
            T_NomeTariffa.Text = Rec_Tar.Nome
            ' Cents to display units: 250 becomes "2.50".
            T_Prezzo.Text = FormatNumber(CDbl(Rec_Tar.Tariffa_Prezzo.ToString) / 100, 2)
            T_Scatto.Text = FormatNumber(CDbl(Rec_Tar.Tariffa_Scatto.ToString) / 100, 2)
            Co_Intervallo.SelectedIndex = Rec_Tar.Tariffa_Intervallo - 1
            ' Maps stored minutes to the list index; a value not listed here leaves index 0 as set
            ' by Load_Liste.
            Select Case Rec_Tar.Tariffa_TimeMax
                Case 0 : Co_TempoMax.SelectedIndex = 0
                Case 10 : Co_TempoMax.SelectedIndex = 1
                Case 15 : Co_TempoMax.SelectedIndex = 2
                Case 20 : Co_TempoMax.SelectedIndex = 3
                Case 30 : Co_TempoMax.SelectedIndex = 4
                Case 40 : Co_TempoMax.SelectedIndex = 5
                Case 45 : Co_TempoMax.SelectedIndex = 6
                Case 50 : Co_TempoMax.SelectedIndex = 7
                Case 60 : Co_TempoMax.SelectedIndex = 8
                Case 90 : Co_TempoMax.SelectedIndex = 9
                Case 120 : Co_TempoMax.SelectedIndex = 10
                Case 150 : Co_TempoMax.SelectedIndex = 11
                Case 180 : Co_TempoMax.SelectedIndex = 12
                Case 210 : Co_TempoMax.SelectedIndex = 13
                Case 240 : Co_TempoMax.SelectedIndex = 14
                Case 270 : Co_TempoMax.SelectedIndex = 15
                Case 300 : Co_TempoMax.SelectedIndex = 16
            End Select
            ' HappyHour holds «id» tokens, e.g. "«3»«7»" checks the items whose ids are 3 and 7;
            ' the delimiters keep «1» from matching inside «12».
            For i = 0 To Check_HappyHour.Items.Count - 1
                If InStr(Rec_Tar.HappyHour, "«" & ArrHyH(i) & "»", CompareMethod.Text) > 0 Then
                    Check_HappyHour.SetItemChecked(i, True)
                Else
                    Check_HappyHour.SetItemChecked(i, False)
                End If
            Next i
            For p = 0 To Check_Programmi.Items.Count - 1
                If InStr(Rec_Tar.Programmi, "«" & ArrPro(p) & "»", CompareMethod.Text) > 0 Then
                    Check_Programmi.SetItemChecked(p, True)
                Else
                    Check_Programmi.SetItemChecked(p, False)
                End If
            Next p
            ' Only the first matching service is selected, as the combo shows one value.
            For s = 0 To Co_Servizi.Items.Count - 1
                If InStr(Rec_Tar.Servizi, "«" & ArrSer(s) & "»", CompareMethod.Text) > 0 Then
                    Co_Servizi.SelectedIndex = s
                    Exit For
                End If
            Next s
            ' A prepaid row is checked when its tariffa column equals this tariff's id.
            For l = 0 To Check_Prepagate.Items.Count - 1
                If ArrPreTar(l) = Rec_Tar.Id Then
                    Check_Prepagate.SetItemChecked(l, True)
                Else
                    Check_Prepagate.SetItemChecked(l, False)
                End If
            Next l
            '03/09/07
            txt_id = InStr(Rec_Tar.Extra, "«eta:", CompareMethod.Text)
            ' InStr is 1-based and "«eta:" is 5 characters long. For Extra "«eta:18»", txt_id is 1
            ' and the closing » is at 8, so the length is 8-1-5=2 and Mid(…,6,2) gives "18". A
            ' non-numeric value falls into the Catch and shows "0".
            If txt_id > 0 Then
                txt_debito = InStr(txt_id, Rec_Tar.Extra, "»", CompareMethod.Text)
                If txt_debito - txt_id - 5 > 0 Then
                    Try
                        T_Extra_Eta.Text = 0 + CDbl(Mid(Rec_Tar.Extra, txt_id + 5, txt_debito - txt_id - 5))
                    Catch ERR As Exception
                        T_Extra_Eta.Text = "0"
                    End Try
                Else 'campo vuoto
                    T_Extra_Eta.Text = "0"
                End If
            Else 'non impostato
                T_Extra_Eta.Text = "0"
            End If
            ' The «debito» flag sets the checkbox and shows or hides the debit controls; «debito:»
            ' with a colon does not match this token.
            If InStr(Rec_Tar.Extra, "«debito»", CompareMethod.Text) > 0 Then
                Check_Debito.Checked = True
                L_Debito_A.Visible = True
                L_Debito_B.Visible = True
                T_Debito.Visible = True
            Else
                Check_Debito.Checked = False
                L_Debito_A.Visible = False
                L_Debito_B.Visible = False
                T_Debito.Visible = False
            End If
            '11/01/08
            txt_id = InStr(Rec_Tar.Extra, "«debito:", CompareMethod.Text)
            ' Same parsing with the 8-character prefix "«debito:", and the value is in cents. For
            ' "«debito:1500»", the closing » is at 13 and the length is 13-1-8=4, so "1500" shows
            ' as 15.00.
            If txt_id > 0 Then
                txt_debito = InStr(txt_id, Rec_Tar.Extra, "»", CompareMethod.Text)
                If txt_debito - txt_id - 8 > 0 Then
                    T_Debito.Text = FormatNumber(0 + CDbl(Mid(Rec_Tar.Extra, txt_id + 8, txt_debito - txt_id - 8)) / 100, 2)
                Else
                    T_Debito.Text = "0"
                End If
            Else
                T_Debito.Text = "0"
            End If
            Rec_Tar = Nothing
        Else
            ' New record: empty name, zero amounts, and the debit controls hidden.
            Me.Text = "InterBiblio - Nuova Tariffa Oraria"
            T_NomeTariffa.Text = ""
            T_Prezzo.Text = "0"
            T_Scatto.Text = "0"
            T_Extra_Eta.Text = "0"
            Check_Debito.Checked = False
            T_Debito.Text = "0"
            L_Debito_A.Visible = False
            L_Debito_B.Visible = False
            T_Debito.Visible = False
        End If
    End Sub

    Private Sub T_Prezzo1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T_Prezzo.TextChanged
    End Sub

    ''' <summary>
    ''' The three amount fields share one keystroke filter from funz_base.
    ''' </summary>
    Private Sub T_xxx_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles T_Extra_Eta.KeyPress, T_Prezzo.KeyPress, T_Scatto.KeyPress
        funz_base.Text_Numeric(sender, e, False, True)
    End Sub
    Private Sub T_Debito_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles T_Debito.KeyPress
        funz_base.Text_Numeric(sender, e, False, True)
    End Sub

    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        ' The record is saved only when every check passes, and the archive form is refreshed
        ' before closing.
        If Record_Check() = True Then
            Record_Save()
            If Not IsNothing(FrArc) Then FrArc.Rec_Find()
            Me.Close()
        End If
    End Sub

    Private Sub Btn_Annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Annulla.Click
        ' Cancel closes without saving and reports that nothing changed.
        mody = False
        Me.Close()
    End Sub

    Private Function Record_Check() As Boolean

        If Trim(T_NomeTariffa.Text) = "" Then
            MessageBox.Show("Il campo NOME TARIFFA è obbligatorio", "Errore Inserimento", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            T_NomeTariffa.Focus()
            Return False
        End If
        ' Counts other records with the same trimmed name; id <> idrec excludes the record being
        ' edited, and single quotes are doubled for the SQL literal. For a new record idrec is 0,
        ' so every existing record is compared.
        If sub_db.Rec_Num(FrHome.var.Db_Conn, "db_tariffe", "WHERE id <> " & idrec & " AND nome = '" & Replace(T_NomeTariffa.Text.Trim(), "'", "''") & "'", Nothing) > 0 Then
            MessageBox.Show("Il NOME TARIFFA inserito è già in uso per un'altra tariffa.", "Errore Inserimento", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            T_NomeTariffa.Focus()
            Return False
        End If

        ' The price must be numeric and greater than zero; the step price below may be zero but
        ' not negative.
        If Not IsNumeric(T_Prezzo.Text.Trim()) Or T_Prezzo.Text.Trim() = "" Then
            MessageBox.Show("Il campo PREZZO ORARIO è obbligatorio e deve avere un valore numerico positivo", "Errore Inserimento", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            T_Prezzo.Focus()
            Return False
        End If
        If 0 + CDbl(T_Prezzo.Text) <= 0 Then
            MessageBox.Show("Il campo PREZZO ORARIO è obbligatorio e deve avere un valore numerico positivo", "Errore Inserimento", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            T_Prezzo.Focus()
            Return False
        End If
        If Not IsNumeric(T_Scatto.Text.Trim) Or T_Scatto.Text.Trim = "" Then
            MessageBox.Show("Il campo SCATTO è obbligatorio e deve avere un valore numerico positivo", "Errore Inserimento", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            T_Scatto.Focus()
            Return False
        End If
        If 0 + CDbl(T_Scatto.Text) < 0 Then
            MessageBox.Show("Il campo SCATTO è obbligatorio e deve avere un valore numerico positivo", "Errore Inserimento", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            T_Scatto.Focus()
            Return False
        End If
        '03/09/07
        If IsNumeric(T_Extra_Eta.Text.Trim) And T_Extra_Eta.Text.Trim > "" Then
            If 0 + CDbl(T_Extra_Eta.Text) < 0 Then
                MessageBox.Show("Il campo LIMITE DI ETA' se inserito deve avere un valore numerico positivo o uguale a zero", "Errore Inserimento", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                T_Extra_Eta.Focus()
                Return False
            End If
        End If
        '11/01/08
        If IsNumeric(T_Debito.Text.Trim) And T_Debito.Text.Trim > "" Then
            If 0 + CDbl(T_Debito.Text) < 0 Then
                MessageBox.Show("Il campo LIMITE IMPORTO A DEBITO se inserito deve avere un valore numerico positivo o uguale a zero", "Errore Inserimento", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                T_Debito.Focus()
                Return False
            End If
        End If

        Return True
    End Function

    Private Sub Record_Save()
        Dim Tar As New db_tariffe
        ' In edit mode the stored record is read first, so fields Record_Base does not set keep
        ' their values before Rec_Mod writes it back.
        If idrec > 0 Then 'modify
            Tar = New db_tariffe
            Tar.Id = idrec
            Tar.Rec_Find(FrHome.var.Db_Conn, Nothing)
            Record_Base(Tar)
            Tar.Rec_Mod(FrHome.var.Db_Conn, Nothing)
        Else 'new
            Tar = New db_tariffe
            Record_Base(Tar)
            ' Rec_Add returns the new id, which Record_Prepagate needs below.
            idrec = Tar.Rec_Add(FrHome.var.Db_Conn, True, Nothing)
        End If
        ' Runs after either branch, once idrec holds the saved tariff's id.
        Record_Prepagate()
        mody = True
        Tar = Nothing
    End Sub

    Private Sub Record_Base(ByVal Tar As db_tariffe)
        Dim i As Int32

        Tar.Nome = T_NomeTariffa.Text.Trim() 'varchar(50)      NOT NULL,
        Tar.Tariffa_Tipo = 1 'int(6)          NOT NULL
        ' Converts to cents, truncating with Int: 2.555 becomes 255.
        Tar.Tariffa_Prezzo = Int(CDec(T_Prezzo.Text) * 100)
        Tar.Tariffa_Scatto = Int(CDec(T_Scatto.Text) * 100)
        ' Inverse of the mapping in Load_Record: index 14 is stored as an interval of 15.
        Tar.Tariffa_Intervallo = Co_Intervallo.SelectedIndex + 1
        Select Case Co_TempoMax.SelectedIndex
            Case 0 : Tar.Tariffa_TimeMax = 0
            Case 1 : Tar.Tariffa_TimeMax = 10
            Case 2 : Tar.Tariffa_TimeMax = 15
            Case 3 : Tar.Tariffa_TimeMax = 20
            Case 4 : Tar.Tariffa_TimeMax = 30
            Case 5 : Tar.Tariffa_TimeMax = 40
            Case 6 : Tar.Tariffa_TimeMax = 45
            Case 7 : Tar.Tariffa_TimeMax = 50
            Case 8 : Tar.Tariffa_TimeMax = 60
            Case 9 : Tar.Tariffa_TimeMax = 90
            Case 10 : Tar.Tariffa_TimeMax = 120
            Case 11 : Tar.Tariffa_TimeMax = 150
            Case 12 : Tar.Tariffa_TimeMax = 180
            Case 13 : Tar.Tariffa_TimeMax = 210
            Case 14 : Tar.Tariffa_TimeMax = 240
            Case 15 : Tar.Tariffa_TimeMax = 270
            Case 16 : Tar.Tariffa_TimeMax = 300
        End Select
        ' Fields the form does not edit get fixed values.
        Tar.Tariffa_Min = 0 'numeric(10, 2)   NOT NULL,
        Tar.Tariffa_Max = 0 'numeric(10, 2)   NOT NULL,
        Tar.Tariffa_Temporale = "" 'text           NOT NULL
        Tar.HappyHour = ""
        ' Rebuilds the «id» string from the checked items, e.g. checked ids 3 and 7 give "«3»«7»".
        For i = 0 To Check_HappyHour.Items.Count - 1
            If Check_HappyHour.GetItemChecked(i) = True Then Tar.HappyHour = Tar.HappyHour & "«" & ArrHyH(i) & "»" 'varchar(2000)   NOT NULL,
        Next i
        Tar.Programmi = ""
        Tar.SitiWeb = ""
        Tar.Servizi = ""
        ' Index 0 is the blank entry and leaves Servizi empty.
        If Co_Servizi.SelectedIndex > 0 Then Tar.Servizi = "«" & ArrSer(Co_Servizi.SelectedIndex) & "»" 'varchar(1000)   NOT NULL,
        Tar.Extra = ""
        Tar.Extra = ""
        ' The age token is always written, e.g. "«eta:18»"; empty or non-numeric input becomes
        ' "«eta:0»".
        If T_Extra_Eta.Text.Trim > "" And IsNumeric(T_Extra_Eta.Text.Trim()) Then
            Tar.Extra = Tar.Extra & "«eta:" & T_Extra_Eta.Text.Trim & "»"
        Else
            Tar.Extra = Tar.Extra & "«eta:0»"
        End If
        ' When checked, writes the flag followed by the limit in cents, e.g. 15.50 gives
        ' "«debito»«debito:1550»"; when unchecked, neither token is written.
        If Check_Debito.Checked = True Then
            Tar.Extra = Tar.Extra & "«debito»"
            If T_Debito.Text.Trim > "" And IsNumeric(T_Debito.Text.Trim()) Then
                Tar.Extra = Tar.Extra & "«debito:" & CLng(Int(CDec(T_Debito.Text.Trim) * 100)) & "»"
            Else
                Tar.Extra = Tar.Extra & "«debito:0»"
            End If
        End If
        Tar.OnOff = 1 'int(6)          NOT NULL DEFAULT '1',
    End Sub

    ''' <summary>
    ''' Each listed prepaid row is re-read and rewritten. A checked row is pointed at this tariff.
    ''' An unchecked row that pointed at this tariff is set to 1, and other rows keep their tariff.
    ''' </summary>
    Private Sub Record_Prepagate()
        Dim Pre As New db_tariffe_prepagate
        Dim ii As Int32
        For ii = 0 To Check_Prepagate.Items.Count - 1
            Pre.Id = ArrPre(ii)
            Pre.Rec_Find(FrHome.var.Db_Conn, Nothing)
            If Check_Prepagate.GetItemChecked(ii) = True Then
                Pre.Tariffa = idrec
            Else
                If Pre.Tariffa = idrec Then Pre.Tariffa = 1
            End If
            Pre.Rec_Mod(FrHome.var.Db_Conn, Nothing)
        Next ii
    End Sub

    ''' <summary>
    ''' Keeps the debit labels and field visible only while the box is checked; Load_Record sets the
    ''' same state directly.
    ''' </summary>
    Private Sub Check_Debito_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check_Debito.CheckedChanged
        If Check_Debito.Checked Then
            L_Debito_A.Visible = True
            L_Debito_B.Visible = True
            T_Debito.Visible = True
        Else
            L_Debito_A.Visible = False
            L_Debito_B.Visible = False
            T_Debito.Visible = False
        End If
    End Sub

End Class
