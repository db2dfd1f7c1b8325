' Charges an extra amount to a workstation's browsing session and updates every place that holds
' the balance: the movement, the customer or prepaid-card record, the client screen and, when
' enabled, the remote web service. With no active login, the charge goes onto the workstation's
' last browsing movement if that ended under 180 seconds ago. Otherwise it works out time rates
' from the first matching happy-hour entry and from a type 1 tariff. It then branches on the login
' type to deduct the charge and recompute the expected end time. The client is told through
' Invia_Dati, the station card through Aggiornat_SchedaPostazione, and the session is saved last.
' Option Compare Text makes the string comparisons and InStr calls in this file ignore case.
Option Compare Text

Imports System.Data.OleDb
Imports System.Math

Partial Public Class inav_postazione

    ''' <summary>
    ''' extra is the amount to deduct and extratxt the text added to the movement's Extra field;
    ''' zero or negative amounts return before any connection is opened. One OleDb connection is
    ''' opened and shared by every record lookup and save below. Each early Exit Sub inside the Try
    ''' still runs Finally but skips the Salva_Sessione_Navigazione call at the end, so the session
    ''' is saved only when the whole charge path completes without error.
    ''' </summary>
    Public Sub Tick_Extra(ByVal extra As Integer, ByVal extratxt As String)
        Dim data1 As DateTime  'inizio login attuale
        Dim stin As String  'giorno
        Dim login_tar_tempiniz As Single, login_tar_tempifin As Single
        Dim login_tar_ripetizioni As Single, login_tar_ripe_netta As Single, login_tar_ripe_disp As Single
        Dim login_tar_primianni As Single, login_tar_primimin As Single
        Dim Db_Conn1 As OleDbConnection
        Dim tariffa_primoscatto As Single, tariffa_scattosuccessivo As Single, tariffa_disponibile As Single, extrasecondi As Single
        Dim ds_anagrafiche As DataSet
        Dim datasoloc As DateTime
        Dim giorni As Integer
        Dim Db_Movimenti As db_mov
        Dim aa As db_anagrafiche
        Dim leggiinternet As String
        Dim invioscdinternet As String
        Dim invioprepinternet As String
        Dim dbprep As db_prepagate
        Dim rsextra As DataSet
        Dim extrasplit As Array
        Dim tariffa_happyhour As db_happyhour
        Dim xx As Integer, xx1 As String
        Dim saldoremoto As Integer
        Dim rispostaremota As String

        If extra <= 0 Then Exit Sub
        Db_Conn1 = New OleDbConnection(FrHome.var.Db_Conn)
        ' Open sits outside the Try, so a failed open propagates with nothing left to close.
        Db_Conn1.Open()
        Try

        ' With no active login, the charge goes to the most recent browsing movement recorded
        ' today for this workstation's IP, not to the current session fields.
        If Me.Login_Tipo_login = TipoLoginEnum.No Then
            ds_anagrafiche = New DataSet
            ' Single quotes in the IP are doubled for the SQL literal. The LIKE pattern matches
            ' dataorafine values that start with today's yyyyMMdd, and DESC ordering puts the
            ' latest-ending movement in row 0.
            Ricerca(FrHome.var.Db_Conn, ds_anagrafiche, "SELECT * FROM db_mov WHERE tipomov = 'nav' AND pos_ip = '" & Replace(Postazione_Ip, "'", "''") & "' AND dataorafine LIKE '" & Format(Now, "yyyyMMdd") & "%' ORDER BY dataorafine DESC", Db_Conn1)
            If ds_anagrafiche.Tables(0).Rows.Count > 0 Then
                ' dataorafine is stored as yyyyMMddHHmmss: characters 7-8 become the day, 5-6 the
                ' month, 1-4 the year and 9-14 the time, giving dd/MM/yyyy HH:mm:ss, which CDate
                ' reads in the current culture's date order.
                data1 = CDate(Mid(ds_anagrafiche.Tables(0).Rows(0)("dataorafine"), 7, 2) & "/" & Mid(ds_anagrafiche.Tables(0).Rows(0)("dataorafine"), 5, 2) & "/" & Mid(ds_anagrafiche.Tables(0).Rows(0)("dataorafine"), 1, 4) & " " & Mid(ds_anagrafiche.Tables(0).Rows(0)("dataorafine"), 9, 2) & ":" & Mid(ds_anagrafiche.Tables(0).Rows(0)("dataorafine"), 11, 2) & ":" & Mid(ds_anagrafiche.Tables(0).Rows(0)("dataorafine"), 13, 2))
                ' giorni holds seconds, not days; only a movement that ended less than 180 seconds
                ' ago takes the charge, so a later extra is dropped and the method just closes the
                ' connection.
                giorni = DateDiff(DateInterval.Second, data1, Now)
                If giorni < 180 Then

                    Db_Movimenti = New db_mov
                    ' 0 + coerces the id column to a number before Rec_Find reloads the full
                    ' movement on the shared connection.
                    Db_Movimenti.Id = 0 + ds_anagrafiche.Tables(0).Rows(0)("id")
                    Call Db_Movimenti.Rec_Find(FrHome.var.Db_Conn, Db_Conn1)
                    ' The charge text and amount are added onto the closed movement itself, so its
                    ' total includes the extra.
                    Db_Movimenti.Extra = Db_Movimenti.Extra + extratxt
                    Db_Movimenti.Valore = Db_Movimenti.Valore + extra
                    Db_Movimenti.Rec_Mod(FrHome.var.Db_Conn, Db_Conn1)

                    ' Which balance is debited depends on how that past session logged in, read
                    ' from the stored login_tipo column rather than the current login state.
                    Select Case ds_anagrafiche.Tables(0).Rows(0)("login_tipo")
                        Case TipoLoginEnum.SmartCard, TipoLoginEnum.Password, TipoLoginEnum.SbloccoManualeSaldo
                            ' Only customers of this licence's chain and branch have a local
                            ' record to debit; the web post below runs whether or not this test
                            ' passes.
                            If Db_Movimenti.Catena_Id = FrHome.var.Licenza_Catena And Db_Movimenti.Filiale_Id = FrHome.var.Licenza_Filiale Then
                                aa = New db_anagrafiche
                                aa.Id = Db_Movimenti.Login_Id
                                Call aa.Rec_Find(FrHome.var.Db_Conn, Db_Conn1)
                                aa.Saldo = aa.Saldo - extra
                                Call aa.Rec_Mod(FrHome.var.Db_Conn, Db_Conn1)
                            End If


                            ' Online sync needs the <scd> tag in the licence's online services and
                            ' the primary server flag; extra > 0 always holds here because of the
                            ' early exit.
                            If InStr(FrHome.var.Licenza_ServOnLine, "<scd>") > 0 And FrHome.var.webok1 And extra > 0 Then
                                ' Key is chain, branch and customer id, each zero-padded to six
                                ' digits: chain 12, branch 3, id 45 give 000012000003000045.
                                leggiinternet = Format(Db_Movimenti.Catena_Id, "000000") & Format(Db_Movimenti.Filiale_Id, "000000") & Format(Db_Movimenti.Login_Id, "000000")
                                If True = FrHome.var.webok1 Then
                                    ' The amount is appended to the query right after the key, so
                                    ' extra 2 gives ...agg2, the key, then 2. The POST body
                                    ' carries it negated as valore=-2.
                                    invioscdinternet = InviaPost(FrHome.var.websrv1 & "anagrafiche.asp?agg2" & leggiinternet & CStr(extra), "valore=-" & CStr(extra))
                                ElseIf True = FrHome.var.webok2 Then
                                    invioscdinternet = InviaPost(FrHome.var.websrv2 & "anagrafiche.asp?agg2" & leggiinternet & CStr(extra), "valore=-" & CStr(extra))
                                End If
                            End If

                        Case TipoLoginEnum.PrepagataNew, TipoLoginEnum.PrepagataOld
                            dbprep = New db_prepagate
                            ' The prepaid card is found by series, taken from the movement's
                            ' login_txt with quotes doubled; & "" turns a null column into an
                            ' empty string.
                            Call dbprep.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE serie = '" & Replace(ds_anagrafiche.Tables(0).Rows(0)("login_txt") & "", "'", "''") & "'", Db_Conn1)
                            dbprep.Saldo = dbprep.Saldo - extra
                            Call dbprep.Rec_Mod(FrHome.var.Db_Conn, Db_Conn1)
                    End Select
                End If
            End If

            ' Returning here skips the current-session logic and Salva_Sessione_Navigazione.
            ' Finally then calls Close again, which OleDbConnection allows on a closed connection.
            Db_Conn1.Close()
            Exit Sub
        End If

        Select Case Login_Tipo_login
            Case TipoLoginEnum.SmartCard, TipoLoginEnum.Password, TipoLoginEnum.SbloccoManualeSaldo
                If Login_Anagrafica_Id <= 0 Then
                End If
            Case TipoLoginEnum.PrepagataNew, TipoLoginEnum.PrepagataOld
                If Login_Prepagata_Id <= 0 Then
                    rsextra = New DataSet
                    Ricerca(FrHome.var.Db_Conn, rsextra, "SELECT * FROM db_mov WHERE tipomov = 'nav' AND pos_ip = '" & Replace(Postazione_Ip, "'", "''") & "' ORDER BY dataorafine DESC", Db_Conn1)
                End If
        End Select

        ' Login_Inizio uses the same yyyyMMddHHmmss layout as dataorafine; the session end is
        ' stamped now, and Login_Durata is its length in seconds.
        data1 = CDate(Mid(Login_Inizio, 7, 2) & "/" & Mid(Login_Inizio, 5, 2) & "/" & Mid(Login_Inizio, 1, 4) & " " & Mid(Login_Inizio, 9, 2) & ":" & Mid(Login_Inizio, 11, 2) & ":" & Mid(Login_Inizio, 13, 2))
        Login_Fine = Format(Now, "yyyyMMddHHmmss")
        Login_Durata = DateDiff(DateInterval.Second, data1, Now)

        ' stin is searched for in the day list of each happy-hour entry below.
        stin = Giorno()

        login_tar_tempiniz = 0
        login_tar_tempifin = 0
        login_tar_ripetizioni = 0
        login_tar_ripe_netta = 0
        ' Each happy-hour Descrizione holds tab-separated fields: day list, start HHmm, end HHmm,
        ' and a value that becomes the repeat rate. The first entry whose days and time window
        ' contain now wins, because of Exit For; if none matches, both happy-hour values stay 0.
        For xx = 0 To Cliente_ArrHap.Count - 1
            tariffa_happyhour = CType(Cliente_ArrHap(xx), db_happyhour)
            extrasplit = Split(tariffa_happyhour.Descrizione, vbTab)
            ' The day field is wrapped in « » before searching for stin, and case is ignored under
            ' Option Compare Text.
            If InStr("«" & extrasplit(0) & "»", stin) > 0 Then
                xx1 = Format(Now, "HHmm")
                ' Start and end are compared as strings against the current HHmm; with four-digit
                ' values this matches numeric order, and both ends are inclusive.
                If extrasplit(1) <= xx1 And extrasplit(2) >= xx1 Then
                    ' Field 3 is divided by 60 and split into whole units and the seconds each
                    ' unit is worth. For example, 90 gives 1.5, so ripe_idec is 1/1.5, ripetizioni
                    ' 1 and ripe_netta 40; 120 gives 2 and 60. Values under 60 leave ripetizioni
                    ' at 0, which the balance code below treats as no happy-hour estimate.
                    login_tar_ripetizioni = CType(0 + extrasplit(3) / 60, Single)
                    Dim ripe_idec As Object = Int(login_tar_ripetizioni) / login_tar_ripetizioni
                    login_tar_ripetizioni = Int(login_tar_ripetizioni)
                    login_tar_ripe_netta = 60 * ripe_idec
                    Exit For
                End If
            End If
        Next

        ' Only tariff type 1 yields time rates; any other type leaves tempiniz and tempifin at 0,
        ' which disables the end-time estimate and the web sync in the time branches.
        Select Case Cliente_Db_Tar.Tariffa_Tipo
            Case 1
                ' Price over 60/Intervallo is split the same way as the happy-hour value: price
                ' 150 with interval 1 gives 2.5, so tempiniz is 2 and tempifin is 60*1*(2/2.5) =
                ' 48.
                login_tar_tempiniz = CType(Cliente_Db_Tar.Tariffa_Prezzo / (60.0 / Cliente_Db_Tar.Tariffa_Intervallo), Single)
                Dim tar_idec As Object = Int(login_tar_tempiniz) / login_tar_tempiniz
                login_tar_tempiniz = Int(login_tar_tempiniz)
                login_tar_tempifin = 60 * Cliente_Db_Tar.Tariffa_Intervallo * tar_idec
        End Select


        ' Current session: the charge is deducted according to the active login type. If it would
        ' push the balance past Cliente_Limite, the client gets Saldo_Esaurito; otherwise it gets
        ' the new balance and expected end.
        Select Case Login_Tipo_login
            Case TipoLoginEnum.SmartCard, TipoLoginEnum.Password, TipoLoginEnum.SbloccoManualeSaldo
                ' Customers of this chain and branch are debited in the local customer table; any
                ' others are checked against the remote balance in the Else branch.
                If Login_Catena_Id = FrHome.var.Licenza_Catena And Login_Filiale_Id = FrHome.var.Licenza_Filiale Then
                    aa = New db_anagrafiche(FrHome.var.Db_Conn, Login_Anagrafica_Id, Db_Conn1)
                    ' A non-empty happy-hour list selects the happy-hour estimate even when no
                    ' entry matched the current time, in which case ripetizioni is 0; extra > 0
                    ' always holds here.
                    If Cliente_ArrHap.Count > 0 And extra > 0 Then
                        ' The charge is over the limit when balance minus extra plus
                        ' Cliente_Limite drops below zero: balance 1, extra 3 and limit 1 give -1.
                        If aa.Saldo - extra + Cliente_Limite < 0 Then
                            ' Without an active subscription the debit is still saved, the client
                            ' is told the balance is exhausted, and the method returns. With one,
                            ' execution falls through to the same debit as the in-limit branch
                            ' below.
                            If Abbonamento_Attivo = 0 Then
                                aa.Saldo = aa.Saldo - extra
                                Call aa.Rec_Mod(FrHome.var.Db_Conn, Db_Conn1)
                                Invia_Dati(EVENTO_TASTIERINO.Saldo_Esaurito, "") ' invio avviso al client 
                                Db_Conn1.Close()
                                Exit Sub
                            End If
                            aa.Saldo = aa.Saldo - extra
                            Cliente_SaldoAtt = aa.Saldo
                            If login_tar_ripetizioni > 0 Then
                                ' Seconds left are ripe_netta for each whole happy-hour unit the
                                ' balance covers: balance 5, ripetizioni 2 and netta 60 give 120
                                ' s, so the end is now plus 119 s. Int floors negative quotients,
                                ' so a negative balance gives an end time in the past; if
                                ' ripetizioni is 0, Login_FinePrevista keeps its previous value.
                                extrasecondi = login_tar_ripe_netta * Int(Cliente_SaldoAtt / login_tar_ripetizioni)
                                Login_FinePrevista = Format(DateAdd(DateInterval.Second, extrasecondi - 1, Now), "yyyyMMddHHmmss")
                            End If
                            ' The client payload is the balance, a tab, then the expected end and
                            ' the current time as two 14-digit stamps with no separator.
                            Invia_Dati(EVENTO_TASTIERINO.Saldo_Attuale, CStr(Cliente_SaldoAtt) & vbTab & Login_FinePrevista & Format(Now, "yyyyMMddHHmmss")) ' invio calcolo saldo residuo
                            Call Aggiornat_SchedaPostazione()
                            ' The customer row is saved only after the client and station card
                            ' have been updated.
                            aa.Rec_Mod(FrHome.var.Db_Conn, Db_Conn1)
                            ' The web sync here depends on tempiniz from the standard tariff, not
                            ' on the happy-hour rate.
                            If InStr(FrHome.var.Licenza_ServOnLine, "<scd>") > 0 And FrHome.var.webok1 And login_tar_tempiniz > 0 Then
                                leggiinternet = Format(Login_Catena_Id, "000000") & Format(Login_Filiale_Id, "000000") & Format(Login_Anagrafica_Id, "000000")
                                If True = FrHome.var.webok1 Then
                                    invioscdinternet = InviaPost(FrHome.var.websrv1 & "anagrafiche.asp?agg2" & leggiinternet & CStr(extra), "valore=-" & CStr(extra))
                                ElseIf True = FrHome.var.webok2 Then
                                    invioscdinternet = InviaPost(FrHome.var.websrv2 & "anagrafiche.asp?agg2" & leggiinternet & CStr(extra), "valore=-" & CStr(extra))
                                End If
                            End If
                        Else
                            ' Same debit, estimate, notification, save and sync as the
                            ' subscription fall-through above.
                            aa.Saldo = aa.Saldo - extra
                            Cliente_SaldoAtt = aa.Saldo
                            If login_tar_ripetizioni > 0 Then
                                extrasecondi = login_tar_ripe_netta * Int(Cliente_SaldoAtt / login_tar_ripetizioni)
                                Login_FinePrevista = Format(DateAdd(DateInterval.Second, extrasecondi - 1, Now), "yyyyMMddHHmmss")
                            End If
                            Invia_Dati(EVENTO_TASTIERINO.Saldo_Attuale, CStr(Cliente_SaldoAtt) & vbTab & Login_FinePrevista & Format(Now, "yyyyMMddHHmmss")) ' invio calcolo saldo residuo
                            Call Aggiornat_SchedaPostazione()
                            aa.Rec_Mod(FrHome.var.Db_Conn, Db_Conn1)
                            If InStr(FrHome.var.Licenza_ServOnLine, "<scd>") > 0 And FrHome.var.webok1 And login_tar_tempiniz > 0 Then
                                leggiinternet = Format(Login_Catena_Id, "000000") & Format(Login_Filiale_Id, "000000") & Format(Login_Anagrafica_Id, "000000")
                                If True = FrHome.var.webok1 Then
                                    invioscdinternet = InviaPost(FrHome.var.websrv1 & "anagrafiche.asp?agg2" & leggiinternet & CStr(extra), "valore=-" & CStr(extra))
                                ElseIf True = FrHome.var.webok2 Then
                                    invioscdinternet = InviaPost(FrHome.var.websrv2 & "anagrafiche.asp?agg2" & leggiinternet & CStr(extra), "valore=-" & CStr(extra))
                                End If
                            End If
                        End If
                    Else  ' AVVIO A TEMPO
                        ' Time-based start: the same limit rule applies, with the estimate taken
                        ' from the standard tariff instead of the happy-hour rate.
                        If aa.Saldo - extra + Cliente_Limite < 0 Then
                            If Abbonamento_Attivo = 0 Then
                                aa.Saldo = aa.Saldo - extra
                                Call aa.Rec_Mod(FrHome.var.Db_Conn, Db_Conn1)
                                Invia_Dati(EVENTO_TASTIERINO.Saldo_Esaurito, "") ' invio avviso al client 
                                Db_Conn1.Close()
                                Exit Sub
                            End If
                            aa.Saldo = aa.Saldo - extra
                            Cliente_SaldoAtt = aa.Saldo
                            ' With tempiniz 0, extrasecondi stays at its initial 0, so the
                            ' expected end becomes one second before now; balance 10 with tempiniz
                            ' 2 and tempifin 48 gives 240 s.
                            If login_tar_tempiniz > 0 Then extrasecondi = login_tar_tempifin * Int(Cliente_SaldoAtt / login_tar_tempiniz)
                            Login_FinePrevista = Format(DateAdd(DateInterval.Second, extrasecondi - 1, Now), "yyyyMMddHHmmss")
                            Invia_Dati(EVENTO_TASTIERINO.Saldo_Attuale, CStr(Cliente_SaldoAtt) & vbTab & Login_FinePrevista & Format(Now, "yyyyMMddHHmmss")) ' invio calcolo saldo residuo
                            Call Aggiornat_SchedaPostazione()
                            aa.Rec_Mod(FrHome.var.Db_Conn, Db_Conn1)
                            If InStr(FrHome.var.Licenza_ServOnLine, "<scd>") > 0 And FrHome.var.webok1 And login_tar_tempiniz > 0 Then
                                leggiinternet = Format(Login_Catena_Id, "000000") & Format(Login_Filiale_Id, "000000") & Format(Login_Anagrafica_Id, "000000")
                                If True = FrHome.var.webok1 Then
                                    invioscdinternet = InviaPost(FrHome.var.websrv1 & "anagrafiche.asp?agg2" & leggiinternet & CStr(extra), "valore=-" & CStr(extra))
                                ElseIf True = FrHome.var.webok2 Then
                                    invioscdinternet = InviaPost(FrHome.var.websrv2 & "anagrafiche.asp?agg2" & leggiinternet & CStr(extra), "valore=-" & CStr(extra))
                                End If
                            End If
                        Else
                            aa.Saldo = aa.Saldo - extra
                            Cliente_SaldoAtt = aa.Saldo
                            If login_tar_tempiniz > 0 Then extrasecondi = login_tar_tempifin * Int(Cliente_SaldoAtt / login_tar_tempiniz)
                            Login_FinePrevista = Format(DateAdd(DateInterval.Second, extrasecondi - 1, Now), "yyyyMMddHHmmss")
                            Invia_Dati(EVENTO_TASTIERINO.Saldo_Attuale, CStr(Cliente_SaldoAtt) & vbTab & Login_FinePrevista & Format(Now, "yyyyMMddHHmmss")) ' invio calcolo saldo residuo
                            Call Aggiornat_SchedaPostazione()
                            aa.Rec_Mod(FrHome.var.Db_Conn, Db_Conn1)
                            If InStr(FrHome.var.Licenza_ServOnLine, "<scd>") > 0 And FrHome.var.webok1 And login_tar_tempiniz > 0 Then
                                leggiinternet = Format(Login_Catena_Id, "000000") & Format(Login_Filiale_Id, "000000") & Format(Login_Anagrafica_Id, "000000")
                                If True = FrHome.var.webok1 Then
                                    invioscdinternet = InviaPost(FrHome.var.websrv1 & "anagrafiche.asp?agg2" & leggiinternet & CStr(extra), "valore=-" & CStr(extra))
                                ElseIf True = FrHome.var.webok2 Then
                                    invioscdinternet = InviaPost(FrHome.var.websrv2 & "anagrafiche.asp?agg2" & leggiinternet & CStr(extra), "valore=-" & CStr(extra))
                                End If
                            End If
                        End If
                    End If
                Else
                    ' For a customer of another chain or branch, the balance is read from the web
                    ' service, keyed by chain, branch and smart card id, each padded to six
                    ' digits.
                    rispostaremota = Leggi(FrHome.var.websrv1 & "anagrafiche.asp?v100" & Format(Login_Catena_Id, "000000") & Format(Login_Filiale_Id, "000000") & Format(Login_SmartCard_Id, "000000"))
                    ' The balance is characters 4 to 13 of the reply. CDbl throws on a non-numeric
                    ' reply, which leaves through Finally without saving, and storing the result
                    ' in an Integer rounds any fraction.
                    saldoremoto = 0 + CDbl(Mid(rispostaremota, 4, 10))
                    If Cliente_ArrHap.Count > 0 And extra > 0 Then
                        ' The limit test uses the remote balance, but the debit only changes the
                        ' in-memory Cliente_SaldoAtt and no local record is written; the remote
                        ' side hears of it only through the agg2 post.
                        If saldoremoto - extra + Cliente_Limite < 0 Then
                            If Abbonamento_Attivo = 0 Then
                                Cliente_SaldoAtt = Cliente_SaldoAtt - extra
                                Invia_Dati(EVENTO_TASTIERINO.Saldo_Esaurito, "") ' invio avviso al client 
                                Db_Conn1.Close()
                                Exit Sub
                            End If
                            Cliente_SaldoAtt = Cliente_SaldoAtt - extra
                            If login_tar_ripetizioni > 0 Then
                                extrasecondi = login_tar_ripe_netta * Int(Cliente_SaldoAtt / login_tar_ripetizioni)
                                Login_FinePrevista = Format(DateAdd(DateInterval.Second, extrasecondi - 1, Now), "yyyyMMddHHmmss")
                            End If
                            Invia_Dati(EVENTO_TASTIERINO.Saldo_Attuale, CStr(Cliente_SaldoAtt) & vbTab & Login_FinePrevista & Format(Now, "yyyyMMddHHmmss")) ' invio calcolo saldo residuo
                            Call Aggiornat_SchedaPostazione()
                            If InStr(FrHome.var.Licenza_ServOnLine, "<scd>") > 0 And FrHome.var.webok1 And login_tar_tempiniz > 0 Then
                                ' The agg2 key uses Login_Anagrafica_Id as its last six digits.
                                leggiinternet = Format(Login_Catena_Id, "000000") & Format(Login_Filiale_Id, "000000") & Format(Login_Anagrafica_Id, "000000")
                                If True = FrHome.var.webok1 Then
                                    invioscdinternet = InviaPost(FrHome.var.websrv1 & "anagrafiche.asp?agg2" & leggiinternet & CStr(extra), "valore=-" & CStr(extra))
                                ElseIf True = FrHome.var.webok2 Then
                                    invioscdinternet = InviaPost(FrHome.var.websrv2 & "anagrafiche.asp?agg2" & leggiinternet & CStr(extra), "valore=-" & CStr(extra))
                                End If
                            End If
                        Else
                            Cliente_SaldoAtt = Cliente_SaldoAtt - extra
                            If login_tar_ripetizioni > 0 Then
                                extrasecondi = login_tar_ripe_netta * Int(Cliente_SaldoAtt / login_tar_ripetizioni)
                                Login_FinePrevista = Format(DateAdd(DateInterval.Second, extrasecondi - 1, Now), "yyyyMMddHHmmss")
                            End If
                            Invia_Dati(EVENTO_TASTIERINO.Saldo_Attuale, CStr(Cliente_SaldoAtt) & vbTab & Login_FinePrevista & Format(Now, "yyyyMMddHHmmss")) ' invio calcolo saldo residuo
                            Call Aggiornat_SchedaPostazione()
                            If InStr(FrHome.var.Licenza_ServOnLine, "<scd>") > 0 And FrHome.var.webok1 And login_tar_tempiniz > 0 Then
                                leggiinternet = Format(Login_Catena_Id, "000000") & Format(Login_Filiale_Id, "000000") & Format(Login_Anagrafica_Id, "000000")
                                If True = FrHome.var.webok1 Then
                                    invioscdinternet = InviaPost(FrHome.var.websrv1 & "anagrafiche.asp?agg2" & leggiinternet & CStr(extra), "valore=-" & CStr(extra))
                                ElseIf True = FrHome.var.webok2 Then
                                    invioscdinternet = InviaPost(FrHome.var.websrv2 & "anagrafiche.asp?agg2" & leggiinternet & CStr(extra), "valore=-" & CStr(extra))
                                End If
                            End If
                        End If
                    Else  ' AVVIO A TEMPO
                        If saldoremoto - extra + Cliente_Limite < 0 Then
                            If Abbonamento_Attivo = 0 Then
                                Cliente_SaldoAtt = Cliente_SaldoAtt - extra
                                Invia_Dati(EVENTO_TASTIERINO.Saldo_Esaurito, "") ' invio avviso al client 
                                Db_Conn1.Close()
                                Exit Sub
                            End If
                            Cliente_SaldoAtt = Cliente_SaldoAtt - extra
                            ' extrasecondi is reset so that, when tempiniz is 0, the end time is
                            ' computed from 0 seconds.
                            extrasecondi = 0
                            If login_tar_tempiniz > 0 Then extrasecondi = extrasecondi + login_tar_tempifin * Int(Cliente_SaldoAtt / login_tar_tempiniz)
                            Login_FinePrevista = Format(DateAdd(DateInterval.Second, extrasecondi - 1, Now), "yyyyMMddHHmmss")
                            Invia_Dati(EVENTO_TASTIERINO.Saldo_Attuale, CStr(Cliente_SaldoAtt) & vbTab & Login_FinePrevista & Format(Now, "yyyyMMddHHmmss")) ' invio calcolo saldo residuo
                            Call Aggiornat_SchedaPostazione()
                            If InStr(FrHome.var.Licenza_ServOnLine, "<scd>") > 0 And FrHome.var.webok1 And login_tar_tempiniz > 0 Then
                                leggiinternet = Format(Login_Catena_Id, "000000") & Format(Login_Filiale_Id, "000000") & Format(Login_Anagrafica_Id, "000000")
                                If True = FrHome.var.webok1 Then
                                    invioscdinternet = InviaPost(FrHome.var.websrv1 & "anagrafiche.asp?agg2" & leggiinternet & CStr(extra), "valore=-" & CStr(extra))
                                ElseIf True = FrHome.var.webok2 Then
                                    invioscdinternet = InviaPost(FrHome.var.websrv2 & "anagrafiche.asp?agg2" & leggiinternet & CStr(extra), "valore=-" & CStr(extra))
                                End If
                            End If
                        Else
                            Cliente_SaldoAtt = Cliente_SaldoAtt - extra
                            extrasecondi = 0
                            If login_tar_tempiniz > 0 Then extrasecondi = extrasecondi + login_tar_tempifin * Int(Cliente_SaldoAtt / login_tar_tempiniz)
                            Login_FinePrevista = Format(DateAdd(DateInterval.Second, extrasecondi - 1, Now), "yyyyMMddHHmmss")
                            Invia_Dati(EVENTO_TASTIERINO.Saldo_Attuale, CStr(Cliente_SaldoAtt) & vbTab & Login_FinePrevista & Format(Now, "yyyyMMddHHmmss")) ' invio calcolo saldo residuo
                            Call Aggiornat_SchedaPostazione()
                            If InStr(FrHome.var.Licenza_ServOnLine, "<scd>") > 0 And FrHome.var.webok1 And login_tar_tempiniz > 0 Then
                                leggiinternet = Format(Login_Catena_Id, "000000") & Format(Login_Filiale_Id, "000000") & Format(Login_Anagrafica_Id, "000000")
                                If True = FrHome.var.webok1 Then
                                    invioscdinternet = InviaPost(FrHome.var.websrv1 & "anagrafiche.asp?agg2" & leggiinternet & CStr(extra), "valore=-" & CStr(extra))
                                ElseIf True = FrHome.var.webok2 Then
                                    invioscdinternet = InviaPost(FrHome.var.websrv2 & "anagrafiche.asp?agg2" & leggiinternet & CStr(extra), "valore=-" & CStr(extra))
                                End If
                            End If
                        End If
                    End If
                End If
            ' Manual unlock on a running total: only Cliente_SaldoAtt is decremented and nothing
            ' is stored or posted here. The payload sends Login_Inizio where other branches send
            ' the expected end.
            Case TipoLoginEnum.SbloccoManualeScalare
                If Cliente_ArrHap.Count > 0 And extra > 0 Then
                    Cliente_SaldoAtt = Cliente_SaldoAtt - extra
                    extrasecondi = 0
                    If extra > 0 Then extrasecondi = extrasecondi + login_tar_ripe_netta * Int(Cliente_SaldoAtt / extra)
                    Invia_Dati(EVENTO_TASTIERINO.Saldo_Attuale, CStr(Cliente_SaldoAtt) & vbTab & Login_Inizio & Format(Now, "yyyyMMddHHmmss")) ' invio calcolo saldo residuo
                    Call Aggiornat_SchedaPostazione()
                Else  'tempo
                    Cliente_SaldoAtt = Cliente_SaldoAtt - extra
                    extrasecondi = 0
                    If extra > 0 Then extrasecondi = extrasecondi + login_tar_tempifin * Int(Cliente_SaldoAtt / extra)
                    Invia_Dati(EVENTO_TASTIERINO.Saldo_Attuale, CStr(Cliente_SaldoAtt) & vbTab & Login_Inizio & Format(Now, "yyyyMMddHHmmss")) ' invio calcolo saldo residuo
                    Call Aggiornat_SchedaPostazione()
                End If

            Case TipoLoginEnum.PrepagataNew, TipoLoginEnum.PrepagataOld
                ' The prepaid card is loaded by its id on the shared connection.
                dbprep = New db_prepagate(FrHome.var.Db_Conn, Login_Prepagata_Id, Db_Conn1)
                If Cliente_ArrHap.Count > 0 And extra > 0 Then
                    ' In the happy-hour branch an over-limit charge is still deducted and saved
                    ' before the session is stopped.
                    If dbprep.Saldo - extra + Cliente_Limite < 0 Then
                        dbprep.Saldo = dbprep.Saldo - extra
                        Call dbprep.Rec_Mod(FrHome.var.Db_Conn, Db_Conn1)
                        Invia_Dati(EVENTO_TASTIERINO.Saldo_Esaurito, "") ' invio avviso al client 
                        Db_Conn1.Close()
                        Exit Sub
                    End If
                    dbprep.Saldo = dbprep.Saldo - extra
                    Cliente_SaldoAtt = dbprep.Saldo
                    ' Cliente_Speso accumulates each extra charged to the card in this session.
                    Cliente_Speso = Cliente_Speso + extra
                    extrasecondi = 0
                    If login_tar_ripetizioni > 0 Then extrasecondi = extrasecondi + login_tar_ripe_netta * Int(Cliente_SaldoAtt / login_tar_ripetizioni)
                    Login_FinePrevista = Format(DateAdd(DateInterval.Second, extrasecondi - 1, Now), "yyyyMMddHHmmss")
                    Invia_Dati(EVENTO_TASTIERINO.Saldo_Attuale, CStr(Cliente_SaldoAtt) & vbTab & Login_FinePrevista & Format(Now, "yyyyMMddHHmmss")) ' invio calcolo saldo residuo
                    Call Aggiornat_SchedaPostazione()
                    If FrHome.var.webok1 And extra > 0 Then
                        ' The card's new state is sent as code, series, balance, chain and branch
                        ' joined with ~, before the local save below.
                        leggiinternet = FrHome.var.websrv1 & "prepagata.asp?a100" & dbprep.Codice & "~" & dbprep.Serie & "~" & dbprep.Saldo & "~" & FrHome.var.Licenza_Catena & "~" & FrHome.var.Licenza_Filiale
                        invioprepinternet = Leggi(leggiinternet)
                    End If
                    ' The card row is written last, after the client, station card and web
                    ' updates.
                    Call dbprep.Rec_Mod(FrHome.var.Db_Conn, Db_Conn1)
                Else
                    ' In the time branch an over-limit charge is rejected without changing the
                    ' stored balance, unlike the happy-hour branch.
                    If dbprep.Saldo - extra + Cliente_Limite < 0 Then
                        Invia_Dati(EVENTO_TASTIERINO.Saldo_Esaurito, "") ' invio avviso al client 
                        Db_Conn1.Close()
                        Exit Sub
                    End If
                    dbprep.Saldo = dbprep.Saldo - extra
                    Cliente_SaldoAtt = dbprep.Saldo
                    Cliente_Speso = Cliente_Speso + extra
                    extrasecondi = 0
                    If login_tar_tempiniz > 0 Then extrasecondi = extrasecondi + login_tar_tempifin * Int(Cliente_SaldoAtt / login_tar_tempiniz)
                    Login_FinePrevista = Format(DateAdd(DateInterval.Second, extrasecondi - 1, Now), "yyyyMMddHHmmss")
                    Invia_Dati(EVENTO_TASTIERINO.Saldo_Attuale, CStr(Cliente_SaldoAtt) & vbTab & Login_FinePrevista & Format(Now, "yyyyMMddHHmmss")) ' invio calcolo saldo residuo
                    Call Aggiornat_SchedaPostazione()
                    If FrHome.var.webok1 And extra > 0 Then
                        leggiinternet = FrHome.var.websrv1 & "prepagata.asp?a100" & dbprep.Codice & "~" & dbprep.Serie & "~" & dbprep.Saldo & "~" & FrHome.var.Licenza_Catena & "~" & FrHome.var.Licenza_Filiale
                        invioprepinternet = Leggi(leggiinternet)
                    End If
                    Call dbprep.Rec_Mod(FrHome.var.Db_Conn, Db_Conn1)
                End If
        End Select
        Finally
        ' Runs on every path through the Try, including the early returns above.
        Db_Conn1.Close()
        End Try

        ' Reached only when the Try block completes without an Exit Sub or an exception.
        Call Salva_Sessione_Navigazione("", False)

    End Sub


End Class 'inav_postazione
