''' <summary>
''' Records a deposit and/or bonus against a customer's balance. Load fills the name and balance
''' labels, either from the local customer table or from a remote anagrafiche.asp lookup, and closes
''' the form if that fails. Registra, reached from the OK button or Enter in any of the four amount
''' boxes, builds cent amounts and applies each non-zero one. For each amount it updates the local
''' balance, posts the change remotely, adds a movement record and optionally sends it to
''' stat_mov.asp. It then sets agg, can print a receipt, and closes. The caller must set FrHome and
''' the id fields before the form loads.
''' </summary>
Public Class Fr_Rec_Versa
    Public FrHome As Fr_Home
    Public mody As Boolean = False
    ''' <summary>
    ''' Only tested for being greater than zero in Load_Record; nothing is read in that branch, so
    ''' the function falls through to True.
    ''' </summary>
    Public idrec As Integer = 0
    ''' <summary>
    ''' Set to False on cancel or failed load, and to True only when Registra runs to its end.
    ''' </summary>
    Public agg As Boolean = False
    ''' <summary>
    ''' Customer id: used for the local lookup, for the remote balance update and as Login_Id of
    ''' each movement.
    ''' </summary>
    Public idAna As Integer = 0
    ''' <summary>
    ''' Goes only into the remote lookup key built in Load_Record.
    ''' </summary>
    Public idSc As Integer = 0
    ''' <summary>
    ''' idCat and idFil are compared with the licence chain and branch to choose a local or a remote
    ''' source for the customer.
    ''' </summary>
    Public idCat As Integer = 0
    Public idFil As Integer = 0

    Private Sub Fr_Rec_Versa_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The wait cursor covers Load_Record, which may make a web request.
        Me.Cursor = Cursors.WaitCursor

        load_Lingua()
        ' On success the first amount box is focused with its text selected so typing replaces it;
        ' on failure the form closes before it is shown.
        If Load_Record() Then
            T_Valuta1.Focus()
            T_Valuta1.SelectionStart = 0
            T_Valuta1.SelectionLength = 10
        Else
            agg = False
            Me.Close()
        End If

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub load_Lingua()

    End Sub

    Private Function Load_Record() As Boolean
        If idrec > 0 Then

        Else
            If idCat = FrHome.var.Licenza_Catena Then
                If idFil = FrHome.var.Licenza_Filiale Then
                    If idAna > 0 Then
                        ' Saldo is held in cents, so a stored 12345 is shown as 123.45.
                        Dim r As New db_anagrafiche(FrHome.var.Db_Conn, idAna, Nothing)
                        L_Nome.Text = r.Cognome & " " & r.Nome
                        L_Saldo.Text = FormatNumber((r.Saldo / 100), 2)
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Dim risposta As String = ""
                    ' The remote lookup is only tried when the licence service string contains the
                    ' "<scd>" tag, matched without regard to case.
                    If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 And idCat = FrHome.var.Licenza_Catena Then
                        ' Each id is zero-padded to six digits, so chain 1, branch 2, id 35 gives
                        ' "000001000002000035".
                        Dim stringa As String = Format(idCat, "000000") & Format(idFil, "000000") & Format(idSc, "000000")
                        ' Select Case True picks the first flag that is True, so server 1 wins
                        ' when both are up; if neither is, risposta stays empty and the check
                        ' below returns False.
                        Select Case True
                            Case FrHome.var.webok1
                                risposta = funz_html.Leggi(FrHome.var.websrv1 & "anagrafiche.asp?v100" & stringa)
                            Case FrHome.var.webok2
                                risposta = funz_html.Leggi(FrHome.var.websrv2 & "anagrafiche.asp?v100" & stringa)
                        End Select
                        ' A good reply starts with "wok", then ten characters of balance in cents,
                        ' and the name from character 28 onward.
                        If Mid(risposta, 1, 3) = "wok" Then
                            L_Nome.Text = Mid(risposta, 28)
                            ' Adding 0.0 turns the ten-character slice into a number before it is
                            ' divided into units.
                            L_Saldo.Text = FormatNumber(((0.0 + Mid(risposta, 4, 10)) / 100), 2)
                        Else
                            Return False
                        End If
                    Else
                        Return False
                    End If
                End If
            Else
                Return False
            End If
        End If
        Return True
    End Function

    Private Sub T_Valuta1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T_Valuta1.TextChanged

    End Sub

    Private Sub T_xxx_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles T_Valuta2.KeyPress, T_Valuta1.KeyPress, T_Bonus2.KeyPress, T_Bonus1.KeyPress
        funz_base.Text_Numeric(CType(sender, TextBox), e, True, False)
    End Sub

    Private Sub T_xxx_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T_Valuta2.GotFocus, T_Valuta1.GotFocus, T_Bonus2.GotFocus, T_Bonus1.GotFocus
        ' sender is late-bound here; a length of 1000 just reaches past any realistic text so the
        ' whole content is selected.
        sender.SelectionStart = 0
        sender.SelectionLength = 1000
    End Sub

    Private Sub T_xxx_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T_Valuta2.KeyDown, T_Valuta1.KeyDown, T_Bonus2.KeyDown, T_Bonus1.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Call Registra()
        End Select
    End Sub

    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        Call Registra()
    End Sub

    Private Sub Btn_Annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Annulla.Click
        agg = False
        Me.Close()
    End Sub

    Private Sub Registra()
        Dim paid As Integer

        ' Each of the four boxes must be non-blank and numeric; the first failure shows a message,
        ' focuses that box and stops the save.
        If T_Valuta1.Text.Trim = "" Or IsNumeric(T_Valuta1.Text.Trim) = False Then
            MsgBox("Importo inserito non è valido", MsgBoxStyle.Critical)
            T_Valuta1.Focus()
            Exit Sub
        End If
        If T_Valuta2.Text.Trim = "" Or IsNumeric(T_Valuta2.Text.Trim) = False Then
            MsgBox("Importo inserito non è valido", MsgBoxStyle.Critical)
            T_Valuta2.Focus()
            Exit Sub
        End If
        If T_Bonus1.Text.Trim = "" Or IsNumeric(T_Bonus1.Text.Trim) = False Then
            MsgBox("Importo Bonus inserito non è valido", MsgBoxStyle.Critical)
            T_Bonus1.Focus()
            Exit Sub
        End If
        If T_Bonus2.Text.Trim = "" Or IsNumeric(T_Bonus2.Text.Trim) = False Then
            MsgBox("Importo Bonus inserito non è valido", MsgBoxStyle.Critical)
            T_Bonus2.Focus()
            Exit Sub
        End If

        ' Box 1 holds units and box 2 cents; the sign comes from box 1. For "12" and "50", 1200 +
        ' 50 = 1250 cents; for "-3" and "25", -300 - 25 = -325.
        Dim pag As Integer = 0.0 + (T_Valuta1.Text * 100)
        ' The "-" test covers "-0": pag is 0 there, so only the text shows the sign, and "-0" with
        ' "40" gives -40 rather than +40.
        If pag < 0 Or InStr(T_Valuta1.Text.Trim, "-", CompareMethod.Text) > 0 Then
            pag = pag - (0.0 + T_Valuta2.Text)
        Else
            pag = pag + (0.0 + T_Valuta2.Text)
        End If

        ' Same unit-plus-cent rule as the deposit, applied to the two bonus boxes.
        Dim pagBon As Integer = 0.0 + (T_Bonus1.Text * 100)
        If pagBon < 0 Or InStr(T_Bonus1.Text.Trim, "-", CompareMethod.Text) > 0 Then
            pagBon = pagBon - (0.0 + T_Bonus2.Text)
        Else
            pagBon = pagBon + (0.0 + T_Bonus2.Text)
        End If

        ' The save is refused only when both totals are zero; either one alone may be zero and is
        ' then skipped.
        If pag = 0 Then
            If pagBon = 0 Then
                MsgBox("L'Importo da Versare o il Bonus deve essere diverso da zero (0)", MsgBoxStyle.Critical)
                T_Valuta1.Focus()
                Exit Sub
            End If
        End If

        ' A non-zero deposit is added to the local balance (only for a customer of this chain and
        ' branch), posted remotely, and logged as a "ver" movement.
        If pag <> 0 Then
            '************************ VERSAMENTO ****************************
            'tessera aggiorna tabella con anagrafiche a catena e vai con il saldo
            If idCat = FrHome.var.Licenza_Catena And idFil = FrHome.var.Licenza_Filiale Then
                Dim r As New db_anagrafiche
                r.Id = idAna
                ' The balance is read fresh and rewritten with the signed amount added, so a
                ' negative amount lowers it.
                r.Rec_Find(FrHome.var.Db_Conn, Nothing)
                r.Saldo = r.Saldo + pag
                r.Rec_Mod(FrHome.var.Db_Conn, Nothing)
                r = Nothing
            End If
            ' The reply to the remote balance update is stored in y but not checked, so the save
            ' goes on whatever the server answers.
            If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 Then
                Select Case True
                    Case FrHome.var.webok1
                        Dim stringa As String = Format(idCat, "000000") & Format(idFil, "000000") & Format(idAna, "000000")
                        Dim y As String = funz_html.InviaPost(FrHome.var.websrv1 & "anagrafiche.asp?agg2" & stringa, "valore=" & pag)
                    Case FrHome.var.webok2
                        Dim stringa As String = Format(idCat, "000000") & Format(idFil, "000000") & Format(idAna, "000000")
                        Dim y As String = funz_html.InviaPost(FrHome.var.websrv2 & "anagrafiche.asp?agg2" & stringa, "valore=" & pag)
                End Select
            End If
            Dim r1 As New db_mov
            r1.TipoMov = "ver"
            ' Start and end get the same 14-digit timestamp and Durata is 0, since a deposit has
            ' no duration.
            r1.DataOraInizio = Format(Now, "yyyyMMddHHmmss")
            r1.DataOraFine = Format(Now, "yyyyMMddHHmmss")
            r1.Durata = 0
            r1.Catena_Id = idCat
            r1.Filiale_Id = idFil
            r1.Pos_Id = 0
            r1.Pos_Ip = FrHome.var.srv_ip
            r1.Pos_Nome = "server"
            r1.User_Id = FrHome.var.Login_Id
            r1.Login_Tipo = 0
            r1.Login_Id = idAna
            r1.Login_Txt = L_Nome.Text.Trim
            r1.Valore = pag
            r1.Tariffa = 0
            r1.Extra = ""
            r1.Pagato = 1
            r1.OnOff = 1
            ' paid takes the value Rec_Add returns; if a bonus is also saved below, paid is
            ' overwritten, so the receipt uses the last movement added.
            paid = r1.Rec_Add(FrHome.var.Db_Conn, True, Nothing)
            ' With the "<sta>" tag the movement is also sent as one line: fields in fixed order,
            ' each followed by "[-]", closed by "[br]".
            If InStr(FrHome.var.Licenza_ServOnLine, "<sta>", CompareMethod.Text) > 0 Then
                Dim sb As New System.Text.StringBuilder("")
                sb.Append(r1.Id & "[-]")
                sb.Append(r1.TipoMov & "[-]")
                sb.Append(r1.DataOraInizio & "[-]")
                sb.Append(r1.DataOraFine & "[-]")
                sb.Append(r1.Durata & "[-]")
                sb.Append(r1.Catena_Id & "[-]")
                sb.Append(r1.Filiale_Id & "[-]")
                sb.Append(r1.Pos_Ip & "[-]")
                sb.Append(r1.Pos_Nome & "[-]")
                sb.Append(r1.User_Id & "[-]")
                sb.Append(r1.Login_Tipo & "[-]")
                sb.Append(r1.Login_Id & "[-]")
                sb.Append(r1.Login_Txt & "[-]")
                sb.Append(r1.Valore & "[-]")
                sb.Append(r1.Tariffa & "[-]")
                sb.Append(r1.Extra & "[-]")
                sb.Append(r1.Pagato & "[-]")
                sb.Append("[br]")
                ' The statistics key uses the licence chain and branch, not the customer's ids.
                Dim Str As String = Format(FrHome.var.Licenza_Catena, "000000") & Format(FrHome.var.Licenza_Filiale, "000000")
                Dim mm As String
                Select Case True
                    Case FrHome.var.webok1
                        ' Spaces become "<space>" before URL encoding, so the server gets no
                        ' encoded spaces in the field list.
                        mm = funz_html.InviaPost(FrHome.var.websrv1 & "stat_mov.asp?" & Str, "ana=" & System.Web.HttpUtility.UrlEncode(Replace(sb.ToString, " ", "<space>")))
                    Case FrHome.var.webok2
                        mm = funz_html.InviaPost(FrHome.var.websrv2 & "stat_mov.asp?" & Str, "ana=" & System.Web.HttpUtility.UrlEncode(Replace(sb.ToString, " ", "<space>")))
                End Select
            End If
        End If

        ' The bonus path mirrors the deposit path step for step, differing only in the amount and
        ' the "bonus" movement type.
        If pagBon <> 0 Then
            '************************ BONUS ****************************
            'tessera aggiorna tabella con anagrafiche a catena e vai con il saldo
            If idCat = FrHome.var.Licenza_Catena And idFil = FrHome.var.Licenza_Filiale Then
                Dim r As New db_anagrafiche
                r.Id = idAna
                r.Rec_Find(FrHome.var.Db_Conn, Nothing)
                ' The bonus is added to the same Saldo as the deposit, so a customer with both
                ' sees the sum of the two.
                r.Saldo = r.Saldo + pagBon
                r.Rec_Mod(FrHome.var.Db_Conn, Nothing)
                r = Nothing
            End If
            If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 Then
                Select Case True
                    Case FrHome.var.webok1
                        Dim stringa As String = Format(idCat, "000000") & Format(idFil, "000000") & Format(idAna, "000000")
                        Dim y As String = funz_html.InviaPost(FrHome.var.websrv1 & "anagrafiche.asp?agg2" & stringa, "valore=" & pagBon)
                    Case FrHome.var.webok2
                        Dim stringa As String = Format(idCat, "000000") & Format(idFil, "000000") & Format(idAna, "000000")
                        Dim y As String = funz_html.InviaPost(FrHome.var.websrv2 & "anagrafiche.asp?agg2" & stringa, "valore=" & pagBon)
                End Select
            End If
            Dim r1 As New db_mov
            r1.TipoMov = "bonus"
            r1.DataOraInizio = Format(Now, "yyyyMMddHHmmss")
            r1.DataOraFine = Format(Now, "yyyyMMddHHmmss")
            r1.Durata = 0
            r1.Catena_Id = idCat
            r1.Filiale_Id = idFil
            r1.Pos_Id = 0
            r1.Pos_Ip = FrHome.var.srv_ip
            r1.Pos_Nome = "server"
            r1.User_Id = FrHome.var.Login_Id
            r1.Login_Tipo = 0
            r1.Login_Id = idAna
            r1.Login_Txt = L_Nome.Text.Trim
            r1.Valore = pagBon
            r1.Tariffa = 0
            r1.Extra = ""
            r1.Pagato = 1
            r1.OnOff = 1
            paid = r1.Rec_Add(FrHome.var.Db_Conn, True, Nothing)
            If InStr(FrHome.var.Licenza_ServOnLine, "<sta>", CompareMethod.Text) > 0 Then
                Dim sb As New System.Text.StringBuilder("")
                sb.Append(r1.Id & "[-]")
                sb.Append(r1.TipoMov & "[-]")
                sb.Append(r1.DataOraInizio & "[-]")
                sb.Append(r1.DataOraFine & "[-]")
                sb.Append(r1.Durata & "[-]")
                sb.Append(r1.Catena_Id & "[-]")
                sb.Append(r1.Filiale_Id & "[-]")
                sb.Append(r1.Pos_Ip & "[-]")
                sb.Append(r1.Pos_Nome & "[-]")
                sb.Append(r1.User_Id & "[-]")
                sb.Append(r1.Login_Tipo & "[-]")
                sb.Append(r1.Login_Id & "[-]")
                sb.Append(r1.Login_Txt & "[-]")
                sb.Append(r1.Valore & "[-]")
                sb.Append(r1.Tariffa & "[-]")
                sb.Append(r1.Extra & "[-]")
                sb.Append(r1.Pagato & "[-]")
                sb.Append("[br]")
                Dim Str As String = Format(FrHome.var.Licenza_Catena, "000000") & Format(FrHome.var.Licenza_Filiale, "000000")
                Dim mm As String
                Select Case True
                    Case FrHome.var.webok1
                        mm = funz_html.InviaPost(FrHome.var.websrv1 & "stat_mov.asp?" & Str, "ana=" & System.Web.HttpUtility.UrlEncode(Replace(sb.ToString, " ", "<space>")))
                    Case FrHome.var.webok2
                        mm = funz_html.InviaPost(FrHome.var.websrv2 & "stat_mov.asp?" & Str, "ana=" & System.Web.HttpUtility.UrlEncode(Replace(sb.ToString, " ", "<space>")))
                End Select
            End If
        End If


        ' Reached only after every requested update, so agg signals that at least one amount was
        ' saved.
        agg = True

        'Stampa della ricevuta
        If Chk_Stampa.Checked = True Then
            ' The movement type and id are put on FrHome before the dialog opens, so they are in
            ' place when its receipt document prints.
            FrHome.mov_tipo = "L"
            FrHome.mov_id = paid
            FrHome.PrintDialog1.Document = FrHome.Print_Ricevuta
            FrHome.PrintDialog1.Document.DefaultPageSettings.Landscape = False
            FrHome.PrintDialog1.AllowPrintToFile = False
            If FrHome.PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                FrHome.PrintDialog1.Document.Print()
            End If
        End If

        ' The form closes whether or not a receipt was printed or the print dialog was cancelled.
        Me.Close()
    End Sub

End Class
