' Tick charges one billing step of a workstation session, using state held in the class's Login_,
' Cliente_ and Abbonamento_ fields. First it checks the start stamp, then refreshes the end stamp
' and elapsed seconds. For a logged-in session, an active subscription is consumed in 60-second
' units and no balance is touched. Otherwise the step price comes from a matching happy-hour slot
' or from the tariff, and it is deducted from one of four places: the local customer record, a
' remote customer balance read through the web service, the in-memory counter for manual unlocks,
' or a prepaid card. Each completed charge sets Login_NextScatto and usually Login_FinePrevista,
' sends code 209 through Invia_Dati and refreshes the workstation card. A refused charge sends
' code 207 and returns early.
Partial Public Class inav_postazione
    Public Sub Tick()
        ' Cleared first, so every early return (time cap, insufficient credit) leaves no
        ' next-charge stamp; only branches that finish a charge or subscription step set it again.
        Login_NextScatto = ""
        Dim Login_Inizio_AsDate As Date
        Dim Ora As String
        Dim Prezzo_Minuto, Prezzo_Durata As Single
        Dim Assegnato_Durata, Assegnato_Prezzo As Single

        ' Login_Inizio is held as yyyyMMddHHmmss, and the substrings are rearranged into
        ' dd/MM/yyyy HH:mm:ss for IsDate, which reads them in the current culture's date order. An
        ' empty or unparsable stamp is reset to now, so the CDate on the next line cannot throw
        ' and the duration starts at zero.
        If Not IsDate(Mid(Login_Inizio, 7, 2) & "/" & Mid(Login_Inizio, 5, 2) & "/" & Mid(Login_Inizio, 1, 4) & " " & Mid(Login_Inizio, 9, 2) & ":" & Mid(Login_Inizio, 11, 2) & ":" & Mid(Login_Inizio, 13, 2)) Then Login_Inizio = Format(Now, "yyyyMMddHHmmss")
        Login_Inizio_AsDate = CDate(Mid(Login_Inizio, 7, 2) & "/" & Mid(Login_Inizio, 5, 2) & "/" & Mid(Login_Inizio, 1, 4) & " " & Mid(Login_Inizio, 9, 2) & ":" & Mid(Login_Inizio, 11, 2) & ":" & Mid(Login_Inizio, 13, 2))

        ' Refreshed on every call, even when no charge follows; Login_Durata is whole seconds
        ' since the start stamp.
        Login_Fine = Format(Now, "yyyyMMddHHmmss")
        Login_Durata = DateDiff(DateInterval.Second, Login_Inizio_AsDate, Now)
        Dim Disponibilita As Integer = 0
        ' Only positive login types are billed; for any other value nothing below runs, including
        ' the session save.
        If Login_Tipo_login > 0 Then
            Dim SessioneDurationInSecondsTimeStart As Double = DateAndTime.Timer

            ' Manual counter unlocks never consume subscription minutes here, but the
            ' active-subscription check after this block still applies to them.
            If Login_Tipo_login <> TipoLoginEnum.SbloccoManualeScalare Then
                ' GESTIONE ABBONAMENTI STARTS HERE
                If Abbonamento_Attivo = 1 Then
                    ' A negative DateDiff from now to the validity stamp means it has already
                    ' passed, so every subscription field is cleared and normal tariff billing
                    ' follows in this same call.
                    If DateDiff(DateInterval.Second, Now, Abbonamento_DataOraVal) < 0 Then
                        Abbonamento_Attivo = 0
                        Abbonamento_Max = 0
                        Abbonamento_Usato = 0
                        Abbonamento_DataOraVal = Nothing
                    Else
                        ' Each tick counts as 60 seconds of use, whatever time really passed.
                        ' Abbonamento_Max is in minutes: with Max 30 the cap is 1800 seconds,
                        ' reached on the 30th tick.
                        Abbonamento_Usato += 60
                        ' A Max of 0 means no minute cap; only the validity stamp can end the
                        ' subscription.
                        If Abbonamento_Max > 0 Then
                            If Abbonamento_Usato >= (Abbonamento_Max * 60) Then
                                Abbonamento_Attivo = 0
                                Abbonamento_Max = 0
                                Abbonamento_Usato = 0
                                Abbonamento_DataOraVal = Nothing
                            End If
                        End If
                    End If
                End If
            End If
            ' An active subscription takes the whole step: no price is computed, no connection is
            ' opened and no balance changes.
            If Abbonamento_Attivo = 1 Then
                If Abbonamento_Max > 0 Then
                    ' The predicted end is the seconds still left, minus one. For example, Max 30
                    ' and Usato 600 give 1800 - 600 - 1 = 1199 seconds from now.
                    Login_FinePrevista = Format(DateAdd(DateInterval.Second, (Abbonamento_Max * 60) - (Abbonamento_Usato) - 1, Now), "yyyyMMddHHmmss")
                Else
                    Login_FinePrevista = Format(Abbonamento_DataOraVal, "yyyyMMddHHmmss")
                End If
                ' The next tick is normally 60 seconds away. If the subscription expires sooner,
                ' it is placed one second after expiry, so that tick finds it expired. If expiry
                ' is already here, it is two seconds away.
                If DateDiff(DateInterval.Second, Now, Abbonamento_DataOraVal) >= 60 Then
                    Login_NextScatto = Format(DateAdd(DateInterval.Second, 60, Now), "yyyyMMddHHmmss")
                Else
                    If DateDiff(DateInterval.Second, Now, Abbonamento_DataOraVal) <= 0 Then
                        Login_NextScatto = Format(DateAdd(DateInterval.Second, 2, Now), "yyyyMMddHHmmss")
                    Else
                        Login_NextScatto = Format(DateAdd(DateInterval.Second, DateDiff(DateInterval.Second, Now, Abbonamento_DataOraVal) + 1, Now), "yyyyMMddHHmmss")
                    End If
                End If
                ' The payload is "abb", a tab, then the predicted end and the current stamp, both
                ' fixed at 14 characters and joined with no separator.
                Invia_Dati(209, "abb" & vbTab & Login_FinePrevista & Format(Now, "yyyyMMddHHmmss"))
                Aggiornat_SchedaPostazione()
                ' This path saves the session itself, because the Exit Sub skips the save at the
                ' end of the method.
                Salva_Sessione_Navigazione("", False)
                Exit Sub
            End If
            ' GESTIONE ABBONAMENTI ENDS HERE

            Dim Scala As String = funz_base.Giorno()

            ' Zero prices stand for "no happy-hour slot matched" and "tariff type is not 1". The
            ' branch choices below test for a price above zero.
            Prezzo_Minuto = 0
            Prezzo_Durata = 0
            Assegnato_Prezzo = 0
            Assegnato_Durata = 0

            ' Tariffa_TimeMax is in minutes. With stampa_saldo on, this check runs even when
            ' TimeMax is 0, and then any duration over 0 seconds stops the charge.
            If FrHome.var.stampa_saldo = True Then
                If Login_Durata > (Cliente_Db_Tar.Tariffa_TimeMax * 60) Then
                    Invia_Dati(207, "")
                    Exit Sub
                End If
            End If

            ' Elapsed seconds are compared with the cap in minutes times 60. For example, TimeMax
            ' 90 refuses once Login_Durata exceeds 5400.
            If Cliente_Db_Tar.Tariffa_TimeMax > 0 Then
                If Login_Durata > (Cliente_Db_Tar.Tariffa_TimeMax * 60) Then
                    Invia_Dati(207, "")
                    Exit Sub
                End If
            End If

            Dim k As Integer
            Dim j As Integer
            Dim mVetHappy As db_happyhour
            Dim spl As Array
            ' Each happy-hour Descrizione holds tab-separated groups of five fields: day field,
            ' start HHmm, end HHmm and price, with the fifth field not read here. Entries and
            ' groups are scanned in order, and the GoTo keeps the first match.
            For k = 0 To Cliente_ArrHap.Count - 1
                mVetHappy = Cliente_ArrHap(k)
                spl = Split(mVetHappy.Descrizione, vbTab, -1, CompareMethod.Text)
                For j = 0 To UBound(spl) Step 5
                    ' The day field is wrapped in « and », and the value from funz_base.Giorno()
                    ' must occur inside that wrapped text, ignoring case.
                    If InStr("«" & spl(j + 0) & "»", Scala, vbTextCompare) > 0 Then
                        Ora = Format(Now, "HHmm")
                        ' The times are compared as strings, which orders them correctly only
                        ' because both sides are four-digit HHmm. Both the start and the end
                        ' minute are included.
                        If spl(j + 1) <= Ora And spl(j + 2) >= Ora Then
                            ' The price field is divided by 60 and then floored to a whole unit,
                            ' and the step length shrinks in the same ratio. For example, a field
                            ' of 150 gives 2.5, so prov is 0.8, the price is 2 and the step is 48
                            ' seconds. A field below 60 floors to 0, which makes the happy-hour
                            ' branches below fall back to the tariff.
                            Assegnato_Prezzo = 0 + spl(j + 3) / 60
                            Dim prov As Object = Int(Assegnato_Prezzo) / Assegnato_Prezzo
                            Assegnato_Prezzo = Int(Assegnato_Prezzo)
                            Assegnato_Durata = 60 * prov
                            GoTo FineHappyHour
                        End If
                    End If
                Next
            Next
' Reached either after the first matching slot or after the full scan with no match, in which case
' the happy-hour values stay zero.
FineHappyHour:
            ' Tariff type 1 scales the hourly price to one interval of Tariffa_Intervallo minutes
            ' and floors it, shortening the interval by the same ratio. For example, price 5 and
            ' interval 15 give 1.25, so prov0 is 0.8, the charge is 1 and the step is 900 * 0.8 =
            ' 720 seconds. A step price below 1 keeps the full interval but floors to a charge of
            ' 0. Despite its name, Prezzo_Minuto holds seconds.
            If Cliente_Db_Tar.Tariffa_Tipo = 1 Then
                Prezzo_Durata = CSng(Cliente_Db_Tar.Tariffa_Prezzo / (60 / Cliente_Db_Tar.Tariffa_Intervallo))
                Dim prov0 As Object
                If Prezzo_Durata >= 1 Then
                    prov0 = Int(Prezzo_Durata) / Prezzo_Durata
                Else
                    prov0 = 1
                End If
                Prezzo_Durata = Int(Prezzo_Durata)
                Prezzo_Minuto = 60 * Cliente_Db_Tar.Tariffa_Intervallo * prov0
            End If

            ' The connection is opened before the Try, and the Finally closes it on every later
            ' path. The explicit Close calls before each Exit Sub are therefore repeated there,
            ' and closing an already closed OleDbConnection is harmless.
            Dim Db_Conn As New OleDb.OleDbConnection(FrHome.var.Db_Conn)

            Db_Conn.Open()
            Try
            Select Case Login_Tipo_login
                ' These types bill a customer record. It is read locally when the login's catena
                ' and filiale match the licence, and through the web service otherwise.
                Case TipoLoginEnum.SmartCard, TipoLoginEnum.Password, TipoLoginEnum.SbloccoManualeSaldo
                    If Login_Catena_Id = FrHome.var.Licenza_Catena And Login_Filiale_Id = FrHome.var.Licenza_Filiale Then

                        ' The customer is loaded by Login_Anagrafica_Id over the shared open
                        ' connection, so the later Rec_Mod works on this same record.
                        Dim App_db_anagrafiche As New db_anagrafiche(FrHome.var.Db_Conn, Login_Anagrafica_Id, Db_Conn)
                        ' The happy-hour price is used only when a slot gave a whole price above
                        ' 0; otherwise the tariff branch charges Prezzo_Durata.
                        If Cliente_ArrHap.Count > 0 And Assegnato_Prezzo > 0 Then
                            ' Cliente_Limite lets the balance go that far below zero. For example,
                            ' a balance of 1, a price of 2 and a limit of 5 give 4, so the charge
                            ' proceeds.
                            If (App_db_anagrafiche.Saldo - Assegnato_Prezzo + Cliente_Limite) < 0 Then
                                Invia_Dati(207, "")
                                Db_Conn.Close()
                                Exit Sub
                            End If
                            Disponibilita = Assegnato_Prezzo
                            App_db_anagrafiche.Saldo -= Assegnato_Prezzo
                            Cliente_SaldoAtt = App_db_anagrafiche.Saldo
                            Cliente_Speso += Assegnato_Prezzo
                            Dim Minuti As Single
                            Minuti = Assegnato_Durata
                            Login_NextScatto = Format(DateAdd(DateInterval.Second, Minuti, Now), "yyyyMMddHHmmss")
                            If Assegnato_Prezzo > 0 Then
                                ' One extra step is added for each whole price unit the remaining
                                ' balance still covers. For example, a 48-second step, price 2 and
                                ' balance 7 give 48 + 48 * 3 = 192, so the predicted end is 191
                                ' seconds away.
                                Minuti = Minuti + (Assegnato_Durata * Int(Cliente_SaldoAtt / Assegnato_Prezzo))
                            End If
                            Login_FinePrevista = Format(DateAdd(DateInterval.Second, Minuti - 1, Now), "yyyyMMddHHmmss")

                            ' The payload is the new balance, a tab, then the predicted end and
                            ' current stamps joined with no separator.
                            Invia_Dati(209, Cliente_SaldoAtt & vbTab & Login_FinePrevista & Format(Now, "yyyyMMddHHmmss"))
                            Aggiornat_SchedaPostazione()

                            ' Chiamata scatto in WEB se cellulare
                            If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 And _
                                FrHome.var.webok1 And Assegnato_Prezzo > 0 Then
                                ' The three ids are each padded to six digits, making an
                                ' 18-character key. The amount follows it directly in the query
                                ' string, and the posted value is the amount with a minus sign.
                                Dim CatFilAna As String = Format(Login_Catena_Id, "000000") & Format(Login_Filiale_Id, "000000") & Format(Login_Anagrafica_Id, "000000")
                                Dim sss As String
                                Select Case True
                                    Case FrHome.var.webok1
                                        sss = funz_html.InviaPost(FrHome.var.websrv1 & "anagrafiche.asp?agg2" & CatFilAna & Assegnato_Prezzo, "valore=-" & Assegnato_Prezzo)
                                    Case FrHome.var.webok2
                                        sss = funz_html.InviaPost(FrHome.var.websrv2 & "anagrafiche.asp?agg2" & CatFilAna & Assegnato_Prezzo, "valore=-" & Assegnato_Prezzo)
                                End Select
                            End If

                            ' The record is saved last, after the notification and the web debit.
                            App_db_anagrafiche.Rec_Mod(FrHome.var.Db_Conn, Db_Conn)

                        Else
                            ' With stampa_saldo on, a customer whose Abbonamento is above 0 and
                            ' whose balance is still positive is refused rather than charged. This
                            ' check exists only in the tariff branch.
                            If FrHome.var.stampa_saldo = True Then
                                If App_db_anagrafiche.Abbonamento > 0 And App_db_anagrafiche.Saldo > 0 Then
                                    Invia_Dati(207, "")
                                    Db_Conn.Close()
                                    Exit Sub
                                End If
                            End If

                            ' This is the same limit rule as the happy-hour branch, applied to the
                            ' tariff step price.
                            If (App_db_anagrafiche.Saldo - Prezzo_Durata + Cliente_Limite) < 0 Then
                                Invia_Dati(207, "")
                                Db_Conn.Close()
                                Exit Sub
                            End If

                            Disponibilita = Prezzo_Durata
                            App_db_anagrafiche.Saldo -= Prezzo_Durata
                            Cliente_SaldoAtt = App_db_anagrafiche.Saldo
                            Cliente_Speso += Prezzo_Durata

                            Dim Minuti As Single
                            Minuti = Prezzo_Minuto
                            Login_NextScatto = Format(DateAdd(DateInterval.Second, Minuti, Now), "yyyyMMddHHmmss")
                            If Prezzo_Durata > 0 Then
                                ' Prezzo_Minuto is the step length in seconds, so the predicted
                                ' end adds one step for each whole Prezzo_Durata still covered by
                                ' the new balance.
                                Minuti = Minuti + (Prezzo_Minuto * Int(Cliente_SaldoAtt / Prezzo_Durata))
                            End If
                            Login_FinePrevista = Format(DateAdd(DateInterval.Second, Minuti - 1, Now), "yyyyMMddHHmmss")

                            Invia_Dati(209, Cliente_SaldoAtt & vbTab & Login_FinePrevista & Format(Now, "yyyyMMddHHmmss"))
                            Aggiornat_SchedaPostazione()

                            ' Chiamata scatto in WEB se cellulare
                            If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 And _
                                (FrHome.var.webok1 Or FrHome.var.webok2) And Prezzo_Durata > 0 Then
                                ' Unlike the happy-hour branch, this condition also accepts webok2
                                ' alone. The Select Case True still prefers websrv1 whenever
                                ' webok1 is set.
                                Dim CatFilAna As String = Format(Login_Catena_Id, "000000") & Format(Login_Filiale_Id, "000000") & Format(Login_Anagrafica_Id, "000000")
                                Dim sss As String
                                Select Case True
                                    Case FrHome.var.webok1
                                        sss = funz_html.InviaPost(FrHome.var.websrv1 & "anagrafiche.asp?agg2" & CatFilAna & Prezzo_Durata, "valore=-" & Prezzo_Durata)
                                    Case FrHome.var.webok2
                                        sss = funz_html.InviaPost(FrHome.var.websrv2 & "anagrafiche.asp?agg2" & CatFilAna & Prezzo_Durata, "valore=-" & Prezzo_Durata)
                                End Select
                            End If

                            ' The reduced Saldo is handed back to the record through Rec_Mod on
                            ' the shared connection.
                            App_db_anagrafiche.Rec_Mod(FrHome.var.Db_Conn, Db_Conn)
                        End If
                    Else

                        ' For a customer from another branch, the balance is read from websrv1
                        ' using the smart card id. Characters 4 to 13 of the reply are converted
                        ' to a number, and a non-numeric reply raises an exception, after which
                        ' the Finally still closes the connection.
                        Dim sss As String = funz_html.Leggi(FrHome.var.websrv1 & "anagrafiche.asp?v100" & Format(Login_Catena_Id, "000000") & Format(Login_Filiale_Id, "000000") & Format(Login_SmartCard_Id, "000000"))

                        Dim Disponibilita_Loc As Integer
                        Disponibilita_Loc = 0 + Mid(sss, 4, 10)

                        If Cliente_ArrHap.Count > 0 And Assegnato_Prezzo > 0 Then

                            ' The limit is checked against the remote balance, but the deduction
                            ' below changes only Cliente_SaldoAtt in memory, and no local record
                            ' is saved.
                            If (Disponibilita_Loc - Assegnato_Prezzo + Cliente_Limite) < 0 Then
                                Invia_Dati(207, "")
                                Db_Conn.Close()
                                Exit Sub
                            End If
                            Disponibilita = Assegnato_Prezzo
                            Cliente_SaldoAtt -= Assegnato_Prezzo
                            Cliente_Speso += Assegnato_Prezzo
                            Dim Minuti As Single
                            Minuti = Assegnato_Durata
                            Login_NextScatto = Format(DateAdd(DateInterval.Second, Minuti, Now), "yyyyMMddHHmmss")
                            If Assegnato_Prezzo > 0 Then
                                ' The step count here comes from Cliente_SaldoAtt, not from the
                                ' remote balance that was just read.
                                Minuti = Minuti + (Assegnato_Durata * Int(Cliente_SaldoAtt / Assegnato_Prezzo))
                            End If
                            Login_FinePrevista = Format(DateAdd(DateInterval.Second, Minuti - 1, Now), "yyyyMMddHHmmss")

                            Invia_Dati(209, Cliente_SaldoAtt & vbTab & Login_FinePrevista & Format(Now, "yyyyMMddHHmmss"))
                            Aggiornat_SchedaPostazione()

                            ' Chiamata scatto in WEB se cellulare
                            If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 And _
                                FrHome.var.webok1 And Assegnato_Prezzo > 0 Then
                                ' The web debit key uses Login_Anagrafica_Id, while the balance
                                ' lookup above used Login_SmartCard_Id.
                                Dim CatFilAna As String = Format(Login_Catena_Id, "000000") & Format(Login_Filiale_Id, "000000") & Format(Login_Anagrafica_Id, "000000")
                                Dim sss2 As String
                                Select Case True
                                    Case FrHome.var.webok1
                                        sss2 = funz_html.InviaPost(FrHome.var.websrv1 & "anagrafiche.asp?agg2" & CatFilAna & Assegnato_Prezzo, "valore=-" & Assegnato_Prezzo)
                                    Case FrHome.var.webok2
                                        sss2 = funz_html.InviaPost(FrHome.var.websrv2 & "anagrafiche.asp?agg2" & CatFilAna & Assegnato_Prezzo, "valore=-" & Assegnato_Prezzo)
                                End Select
                            End If
                        Else

                            If (Disponibilita_Loc - Prezzo_Durata + Cliente_Limite) < 0 Then
                                Invia_Dati(207, "")
                                Db_Conn.Close()
                                Exit Sub
                            End If
                            Disponibilita = Prezzo_Durata
                            Cliente_SaldoAtt -= Prezzo_Durata
                            Cliente_Speso += Prezzo_Durata

                            Dim Minuti As Single
                            Minuti = Prezzo_Minuto
                            Login_NextScatto = Format(DateAdd(DateInterval.Second, Minuti, Now), "yyyyMMddHHmmss")
                            If Prezzo_Durata > 0 Then
                                ' This is the same step arithmetic as the happy-hour case above,
                                ' with Prezzo_Minuto seconds per Prezzo_Durata of balance.
                                Minuti = Minuti + (Prezzo_Minuto * Int(Cliente_SaldoAtt / Prezzo_Durata))
                            End If
                            Login_FinePrevista = Format(DateAdd(DateInterval.Second, Minuti - 1, Now), "yyyyMMddHHmmss")

                            Invia_Dati(209, Cliente_SaldoAtt & vbTab & Login_FinePrevista & Format(Now, "yyyyMMddHHmmss"))
                            Aggiornat_SchedaPostazione()

                            ' Chiamata scatto in WEB se cellulare
                            If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 And _
                                FrHome.var.webok1 And Prezzo_Durata > 0 Then
                                Dim CatFilAna As String = Format(Login_Catena_Id, "000000") & Format(Login_Filiale_Id, "000000") & Format(Login_Anagrafica_Id, "000000")
                                Dim sss2 As String
                                Select Case True
                                    Case FrHome.var.webok1
                                        sss2 = funz_html.InviaPost(FrHome.var.websrv1 & "anagrafiche.asp?agg2" & CatFilAna & Prezzo_Durata, "valore=-" & Prezzo_Durata)
                                    Case FrHome.var.webok2
                                        sss2 = funz_html.InviaPost(FrHome.var.websrv2 & "anagrafiche.asp?agg2" & CatFilAna & Prezzo_Durata, "valore=-" & Prezzo_Durata)
                                End Select
                            End If
                        End If
                    End If

                ' Manual counter unlocks apply no limit check, so Cliente_SaldoAtt can go
                ' negative. Login_FinePrevista is not updated, and the 209 payload carries
                ' Login_Inizio in place of a predicted end.
                Case TipoLoginEnum.SbloccoManualeScalare
                    If Cliente_ArrHap.Count > 0 And Assegnato_Prezzo > 0 Then
                        Disponibilita = Assegnato_Prezzo
                        Cliente_SaldoAtt -= Assegnato_Prezzo
                        Cliente_Speso += Assegnato_Prezzo
                        Dim Minuti As Single
                        Minuti = Assegnato_Durata
                        Login_NextScatto = Format(DateAdd(DateInterval.Second, Minuti, Now), "yyyyMMddHHmmss")
                        If Assegnato_Prezzo > 0 Then
                            Minuti = Minuti + (Assegnato_Durata * Int(Cliente_SaldoAtt / Assegnato_Prezzo))
                        End If
                        Invia_Dati(209, Cliente_SaldoAtt & vbTab & Login_Inizio & Format(Now, "yyyyMMddHHmmss"))
                        Aggiornat_SchedaPostazione()
                    Else
                        Disponibilita = Prezzo_Durata
                        Cliente_SaldoAtt -= Prezzo_Durata
                        Cliente_Speso += Prezzo_Durata
                        Dim Minuti As Single
                        Minuti = Prezzo_Minuto
                        Login_NextScatto = Format(DateAdd(DateInterval.Second, Minuti, Now), "yyyyMMddHHmmss")
                        If Prezzo_Durata > 0 Then
                            Minuti = Minuti + (Prezzo_Minuto * Int(Cliente_SaldoAtt / Prezzo_Durata))
                        End If
                        Invia_Dati(209, Cliente_SaldoAtt & vbTab & Login_Inizio & Format(Now, "yyyyMMddHHmmss"))
                        Aggiornat_SchedaPostazione()
                    End If

                Case TipoLoginEnum.PrepagataOld, TipoLoginEnum.PrepagataNew
                    ' The prepaid card is loaded by Login_Prepagata_Id over the shared connection
                    ' before being synced with the server.
                    Dim db_prepagate As New db_prepagate(FrHome.var.Db_Conn, Login_Prepagata_Id, Db_Conn)
                    Debug.WriteLine("Saldo: " & db_prepagate.Saldo)
                    Dim sss As String = ""
                    ' The server is asked for the balance only when the licence string contains
                    ' <pre>. Otherwise sss stays empty and the local balance is used as it stands.
                    If InStr(FrHome.var.Licenza_ServOnLine, "<pre>", CompareMethod.Text) > 0 Then
                        Select Case True
                            Case FrHome.var.webok1
                                ' The card code is sent with its dashes removed, followed by
                                ' catena and filiale, each padded to five digits.
                                sss = funz_html.Leggi(FrHome.var.websrv1 & "prepagata.asp?v100" & Replace(db_prepagate.Codice, "-", "") & Format(0 + FrHome.var.Licenza_Catena, "00000") & Format(0 + FrHome.var.Licenza_Filiale, "00000"))
                            Case FrHome.var.webok2
                                sss = funz_html.Leggi(FrHome.var.websrv2 & "prepagata.asp?v100" & Replace(db_prepagate.Codice, "-", "") & Format(0 + FrHome.var.Licenza_Catena, "00000") & Format(0 + FrHome.var.Licenza_Filiale, "00000"))
                        End Select
                    End If

                    ' A reply starting with "ok" carries a three-character type at position 3 and
                    ' data from position 14. For "new" the data is the balance itself; for "old"
                    ' it is a comma list whose second item is the balance. The local record is
                    ' rewritten only when it differs.
                    If Mid(sss, 1, 2) = "ok" Then
                        Dim tipo As String
                        tipo = Mid(sss, 3, 3)
                        If tipo = "new" Then
                            If db_prepagate.Saldo <> (0 + Mid(sss, 14)) Then
                                db_prepagate.Saldo = (0 + Mid(sss, 14))
                                db_prepagate.Rec_Mod(FrHome.var.Db_Conn, Db_Conn)
                            End If
                        ElseIf tipo = "old" Then
                            Dim lmcarr As Array = Split(Mid(sss, 14), ",")
                            If db_prepagate.Saldo <> 0 + lmcarr(1) Then
                                db_prepagate.Saldo = 0 + lmcarr(1)
                                db_prepagate.Rec_Mod(FrHome.var.Db_Conn, Db_Conn)
                            End If
                        End If
                    End If

                    Debug.WriteLine("Saldo: " & db_prepagate.Saldo)
                    If Cliente_ArrHap.Count > 0 And Assegnato_Prezzo > 0 Then
                        ' The same Cliente_Limite rule applies to the card balance after the
                        ' server sync.
                        If (db_prepagate.Saldo - Assegnato_Prezzo + Cliente_Limite) < 0 Then
                            Invia_Dati(207, "")
                            Db_Conn.Close()
                            Exit Sub
                        End If
                        db_prepagate.Saldo -= Assegnato_Prezzo
                        Cliente_SaldoAtt = db_prepagate.Saldo
                        Cliente_Speso += Assegnato_Prezzo
                        Dim Minuti As Single
                        Minuti = Assegnato_Durata
                        Login_NextScatto = Format(DateAdd(DateInterval.Second, Minuti, Now), "yyyyMMddHHmmss")
                        If Assegnato_Prezzo > 0 Then
                            Minuti = Minuti + (Assegnato_Durata * Int(Cliente_SaldoAtt / Assegnato_Prezzo))
                        End If
                        Login_FinePrevista = Format(DateAdd(DateInterval.Second, Minuti - 1, Now), "yyyyMMddHHmmss")

                        Invia_Dati(209, Cliente_SaldoAtt & vbTab & Login_FinePrevista & Format(Now, "yyyyMMddHHmmss"))
                        Aggiornat_SchedaPostazione()

                        ' The server receives the card code, series, new balance, catena and
                        ' filiale, separated by ~. Only websrv1 is used.
                        If FrHome.var.webok1 And Assegnato_Prezzo > 0 Then
                            funz_html.Leggi(FrHome.var.websrv1 & "prepagata.asp?a100" & db_prepagate.Codice & "~" & db_prepagate.Serie & "~" & db_prepagate.Saldo & "~" & FrHome.var.Licenza_Catena & "~" & FrHome.var.Licenza_Filiale)
                        End If

                        ' The stored card balance is reduced in SQL rather than through Rec_Mod.
                        ' OleDb binds ? markers by position, so the price must be added before the
                        ' id.
                        Dim comando2 As New OleDb.OleDbCommand("UPDATE db_prepagate SET saldo = saldo - ? WHERE id = ?", Db_Conn)
                        comando2.Parameters.AddWithValue("@saldo", Assegnato_Prezzo)
                        comando2.Parameters.AddWithValue("@id", Login_Prepagata_Id)
                        comando2.ExecuteNonQuery()
                    Else
                        If (db_prepagate.Saldo - Prezzo_Durata + Cliente_Limite) < 0 Then
                            Invia_Dati(207, "")
                            Db_Conn.Close()
                            Exit Sub
                        End If
                        db_prepagate.Saldo -= Prezzo_Durata
                        Cliente_SaldoAtt = db_prepagate.Saldo
                        Cliente_Speso += Prezzo_Durata

                        Dim Minuti As Single
                        Minuti = Prezzo_Minuto
                        Login_NextScatto = Format(DateAdd(DateInterval.Second, Minuti, Now), "yyyyMMddHHmmss")
                        If Prezzo_Durata > 0 Then
                            ' The step arithmetic is the same as in the other tariff branches,
                            ' using the card balance after deduction.
                            Minuti = Minuti + (Prezzo_Minuto * Int(Cliente_SaldoAtt / Prezzo_Durata))
                        End If
                        Login_FinePrevista = Format(DateAdd(DateInterval.Second, Minuti - 1, Now), "yyyyMMddHHmmss")

                        Invia_Dati(209, Cliente_SaldoAtt & vbTab & Login_FinePrevista & Format(Now, "yyyyMMddHHmmss"))
                        Aggiornat_SchedaPostazione()

                        If FrHome.var.webok1 And Prezzo_Durata > 0 Then
                            Dim rrrd As New Random
                            ' Random.Next(4) returns 0 to 3, so this thread pauses up to three
                            ' whole seconds before the a101 call, which also sends the amount
                            ' charged.
                            Threading.Thread.Sleep(rrrd.Next(4) * 1000)
                            funz_html.Leggi(FrHome.var.websrv1 & "prepagata.asp?a101" & db_prepagate.Codice & "~" & db_prepagate.Serie & "~" & db_prepagate.Saldo & "~" & FrHome.var.Licenza_Catena & "~" & FrHome.var.Licenza_Filiale & "~" & Prezzo_Durata)
                        End If

                        ' Here the deduction is saved through Rec_Mod, unlike the SQL update in
                        ' the happy-hour branch.
                        db_prepagate.Rec_Mod(FrHome.var.Db_Conn, Db_Conn)
                    End If
            End Select
            Finally
                ' Runs on every exit from the Try, including the early refusals and any exception
                ' raised by the web or database calls.
                Db_Conn.Close()
            End Try
            ' Reached only when no branch returned early, so refused charges never save the
            ' session here.
            Salva_Sessione_Navigazione("", False)
        End If
    End Sub
End Class
