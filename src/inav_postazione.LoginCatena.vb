' Logs a chain-branch smart-card customer onto this workstation. It reads the card's credit from
' the web service and picks the tariff. It checks that the credit covers the first charge, stores
' the login state in the instance's Login_* and Cliente_* properties, and sends the login packet
' plus the remaining balance and expected end time. The tariff, happy hours, service and security
' come from the local OleDb database through a single connection opened per call. That connection
' is closed by each early exit and again in Finally. When the licence enables it, the first charge
' is then posted back to the online service.
Imports System.Data.OleDb
Imports System.IO.Ports
Imports System.Threading
Imports VelriTec.ManageXml
Partial Public Class inav_postazione

    '-------------------------------MEMBRI PUBBLICI



#Region "procedure pubbliche login"



    ''' <summary>
    ''' Nothing is opened if sblocca_pos refuses the station. Refusals call Pulisci_Login and send
    ''' code 208 for a duplicate session or 202 with "nocredito" for low credit. Success sends 202,
    ''' or 232 when reinvio is True.
    ''' </summary>
    Public Sub login_Cliente_Catena(ByVal idcat As Integer, ByVal idfil As Integer, ByVal idcli As Integer, ByVal idsc As Integer, ByVal reinvio As Boolean)

        '--prima di continuare vedo se la postazione è sbloccata
        If Not sblocca_pos(idcli, Me.Postazione_Ip) Then Exit Sub


        ' Timer gives seconds since midnight; it is only used for the elapsed-time line logged at
        ' the end.
        Dim start1 As Double = DateAndTime.Timer
        Dim dbconn As OleDbConnection
        dbconn = New OleDbConnection(FrHome.var.Db_Conn)
        dbconn.Open()
        Try

        'se arrivo fin quu ho già verificato che e' la prepagata non è in uso e 
        'quindi ora procedo con il determinare la tariffa , verificare gli abbonamenti
        'attivi e sulle base degli abbonamenti applicare la tariffa

        'ora dalla catena filiale cliente(smartcard) costruisce la chiave x recuperare i dati 
        Dim k As String
        Dim ris As String = ""
        ' The key is three zero-padded six-digit fields, so catena 12, filiale 3, smartcard 45
        ' gives "000012000003000045".
        k = Format(idcat, "000000") + Format(idfil, "000000") + Format(idsc, "000000")
        Dim cred As Integer
        ris = funz_html.Leggi(FrHome.var.websrv1 + "anagrafiche.asp?v100" + k)
        cred = 0
        ' A reply starting with "wok" carries the credit in characters 4 to 13. Any other reply
        ' sets -999, which the credit checks below will normally refuse.
        Select Case Mid(ris, 1, 3)
            Case "wok"
                cred = 0 + Mid(ris, 4, 10)
            Case Else
                cred = -999
        End Select

        'controllo prima se è aperta una sessione cliente
        If idcli > 0 Then
            Dim i As Integer
            For i = 0 To FrHome.var.ArrPos.Count - 1
                ' Every station in FrHome.var.ArrPos is compared, and the login is refused as soon
                ' as one already holds the same customer, chain and branch.
                If CType(FrHome.var.ArrPos(i), inav_postazione).Login_Anagrafica_Id = idcli And _
                    CType(FrHome.var.ArrPos(i), inav_postazione).Login_Catena_Id = idcat And _
                    CType(FrHome.var.ArrPos(i), inav_postazione).Login_Filiale_Id = idfil Then
                    Pulisci_Login()
                    Invia_Dati(208, "")
                    dbconn.Close()
                    Exit Sub

                End If
            Next
        End If

        'assegno le proprietà di login
        Login_Catena_Id = idcat
        Login_Filiale_Id = idfil
        Login_SmartCard_Id = idsc
        Login_Anagrafica_Id = idcli
        '--------------------------fase 1 -------------------------------
        'verifico se sto collegandomi ad una tariffa prepagata o meno
        '*******************TARIFFA PREPAGATA************************
        'verifico se ho una prepagata caricato qui su questa postazione
        Dim prep As New db_tariffe_prepagate(FrHome.var.Db_Conn, "WHERE valore = -1", dbconn)
        ' A prepaid tariff row marked with valore -1 takes precedence. Otherwise the tariff loaded
        ' with "Order by id" is used.
        If prep.Id > 0 Then
            Dim tar As New db_tariffe(FrHome.var.Db_Conn, prep.Tariffa, dbconn)
            Cliente_Db_Tar = tar
        Else
            Dim tar As New db_tariffe(FrHome.var.Db_Conn, "Order by id", dbconn)
            Cliente_Db_Tar = tar
        End If

        '***********************TARIFFA NORMALE************************
        'inserisco gli abbonamenti
        Cliente_ArrHap.Clear()
        If Cliente_Db_Tar.HappyHour > "" Then
            Dim happy As Array
            ' HappyHour holds ids as «a»«b». Removing « and splitting on » gives a, b and a
            ' trailing empty item, which is why the loop stops at UBound - 1.
            happy = Split(Replace(Cliente_Db_Tar.HappyHour, "«", "", 1, -1, CompareMethod.Text), "»")
            Dim j As Integer
            For j = 0 To UBound(happy, 1) - 1
                Dim db_happy As New db_happyhour
                db_happy.Id = happy(j)
                db_happy.Rec_Find(FrHome.var.Db_Conn, dbconn)
                Cliente_ArrHap.Add(db_happy)
            Next
        End If

        'inserisco il servizio
        If Cliente_Db_Tar.Servizi > "" Then
            Dim arrserv As Array
            arrserv = Split(Replace(Cliente_Db_Tar.Servizi, "«", "", 1, -1, CompareMethod.Text), "»")
            ' Only the first listed service is loaded. A list that yields no id before the final »
            ' leaves Cliente_Db_Ser empty.
            If UBound(arrserv, 1) > 0 Then
                Dim db_servizio As New db_servizi
                db_servizio.Id = arrserv(0)
                db_servizio.Rec_Find(FrHome.var.Db_Conn, dbconn)
                Cliente_Db_Ser = db_servizio
            Else
                Cliente_Db_Ser = Nothing
            End If
        Else
            Cliente_Db_Ser = Nothing
        End If

        'imposto l'abbonamento
        'costruita per smartcard nessun abbonamento x catena filiale tipo smartcard
        Cliente_Db_Abb = Nothing

        'carico la sicurezza
        Dim sic As New db_sicurezza(FrHome.var.Db_Conn, 1, dbconn)
        Cliente_Db_Sic = sic


        'pulizia variabili cliente
        Login_Inizio = Format(Now, "yyyyMMddHHmmss")
        Login_Fine = Format(Now, "yyyyMMddHHmmss")
        Login_Durata = 0

        Dim giorno_sett As String = Giorno()
        Dim corr As Integer = 0
        ' Extra may contain «debito:N». Its 8-character marker is skipped, so «debito:50» at
        ' position 1 ends at 11 and Mid reads 2 characters, giving corr = 50. A value of 0 is
        ' turned into 99999, which makes the credit checks below practically always pass.
        If InStr(Cliente_Db_Tar.Extra, "«debito:", CompareMethod.Text) > 0 Then
            Dim pos As Integer = InStr(Cliente_Db_Tar.Extra, "«debito:", CompareMethod.Text)
            Dim pos1 As Integer = InStr(pos, Cliente_Db_Tar.Extra, "»", 1)
            If pos1 - pos - 8 > 0 Then
                If 0 + Mid(Cliente_Db_Tar.Extra, pos + 8, pos1 - pos - 8) = 0 Then corr = 99999 _
                    Else corr = 0 + Mid(Cliente_Db_Tar.Extra, pos + 8, pos1 - pos - 8)
            End If
        End If

        'verifico se il cliente ha credito sufficiente per effettuare almeno una sessione
        'x verificare supero solo il costo dell'intervallo ed uso la tariffa di principio
        '----------------
        Dim cost_int As Single
        Dim cost_sca As Single
        Dim int_netto As Single
        Dim cost_int_tar As Single
        Dim sca_netto As Single
        Dim sca_netto_hap As Single
        Dim cost_int_x1 As Single
        Dim int_netto_x1 As Single
        Dim saldo As Object
        Dim saldo_tar As Object

        int_netto = 0
        cost_int_tar = 0
        cost_sca = 0
        sca_netto = 0
        int_netto_x1 = 0
        cost_int_x1 = 0
        cost_int = 0
        sca_netto_hap = 0
        'verifico costo x1 intervallo
        Dim a As Integer
        For a = 0 To Cliente_ArrHap.Count - 1

            Dim ti As db_happyhour = CType(Cliente_ArrHap.Item(a), db_happyhour)

            Dim arrtvn As Array
            ' Each happy-hour Descrizione is a tab-separated list of 5-field groups: days, start
            ' HHmm, end HHmm, hourly price and initial charge.
            arrtvn = Split(ti.Descrizione, Chr(9), -1, CompareMethod.Text)
            Dim idx As Integer
            For idx = 0 To UBound(arrtvn, 1) Step 5
                ' The current day string from Giorno() is searched for inside the group's day
                ' field. The times are compared as HHmm text against the current time.
                If InStr("«" & arrtvn(idx + 0) & "»", giorno_sett, CompareMethod.Text) > 0 Then
                    Dim ora As String = Format(Now, "HHmm")
                    If arrtvn(idx + 1) <= ora And arrtvn(idx + 2) >= ora Then
                        ' A positive initial charge is billed first, and it covers 3600 * charge /
                        ' price seconds. For example, 50 at an hourly price of 150 covers 1200
                        ' seconds.
                        If 0 + arrtvn(idx + 4) > 0 Then
                            int_netto_x1 = 0 + arrtvn(idx + 4)
                            cost_int_x1 = 3600 * ((0 + arrtvn(idx + 4)) / (0 + arrtvn(idx + 3)))
                        End If
                        ' The per-minute cost is truncated to whole units, and the seconds it buys
                        ' shrink in proportion. A price of 150 gives 2.5, so saldo is 0.8,
                        ' cost_int becomes 2 and sca_netto_hap is 48 seconds.
                        cost_int = 0 + arrtvn(idx + 3) / 60
                        saldo = Int(cost_int) / cost_int
                        cost_int = Int(cost_int)
                        sca_netto_hap = 60 * saldo
                        ' The first matching group of the first matching happy hour wins, and both
                        ' loops are left at once.
                        GoTo ele
                    End If
                End If
            Next
        Next
ele:
        ' The base tariff is used when no happy hour matched, or when the truncated per-minute
        ' cost is 0, for example with an hourly price below 60. Credit plus the debit allowance
        ' corr must cover the first charge.
        If Cliente_ArrHap.Count > 0 And cost_int > 0 Then
            If int_netto_x1 > 0 Then
                If cred - int_netto_x1 + corr < 0 Then
                    Pulisci_Login()
                    Invia_Dati(202, "nocredito")
                    dbconn.Close()
                    Exit Sub
                End If
            Else
                If cred - cost_int + corr < 0 Then
                    Pulisci_Login()
                    Invia_Dati(202, "nocredito")
                    dbconn.Close()
                    Exit Sub
                End If
            End If
        Else

            'applico la tariffa di base

            'scatto 
            'prezzo	
            'tempo	

            Select Case Cliente_Db_Tar.Tariffa_Tipo
                ' Only tariff type 1 sets any cost. For any other type both costs stay 0, so only
                ' a negative cred + corr is refused.
                Case 1
                    If Cliente_Db_Tar.Tariffa_Scatto > 0 Then
                        int_netto = Cliente_Db_Tar.Tariffa_Scatto
                        cost_int_tar = 3600 * (Cliente_Db_Tar.Tariffa_Scatto / Cliente_Db_Tar.Tariffa_Prezzo)
                    End If
                    ' The cost is per interval of Tariffa_Intervallo minutes, truncated, with the
                    ' covered seconds scaled down accordingly. With price 100 and interval 20,
                    ' 100/3 = 33.33 becomes 33, and sca_netto = 1200 * 0.99 = 1188 seconds.
                    cost_sca = Cliente_Db_Tar.Tariffa_Prezzo / (60 / Cliente_Db_Tar.Tariffa_Intervallo)
                    saldo_tar = Int(cost_sca) / cost_sca
                    cost_sca = Int(cost_sca)
                    sca_netto = 60 * Cliente_Db_Tar.Tariffa_Intervallo * saldo_tar
            End Select

            If int_netto > 0 Then
                If cred - int_netto + corr < 0 Then
                    Pulisci_Login()
                    Invia_Dati(202, "nocredito")
                    dbconn.Close()
                    Exit Sub
                End If
            Else
                If cred - cost_sca + corr < 0 Then
                    Pulisci_Login()
                    Invia_Dati(202, "nocredito")
                    dbconn.Close()
                    Exit Sub
                End If
            End If
        End If

        'ok assegno proprietà cliente
        Cliente_Abbonamenti = 0
        ' The customer name is whatever follows position 27 of the web reply.
        Cliente_Cognome = Mid(ris, 28)
        Cliente_Extra = 0
        Cliente_Nome = ""
        Cliente_SaldoAtt = cred
        Cliente_SaldoGo = cred
        Cliente_Speso = 0
        Cliente_Sicurezza = 1
        Cliente_Tariffa = Cliente_Db_Tar.Id

        Login_Sicurezza_OnOff = "on"
        Cliente_id = 0
        Cliente_gruppo = 0

        Login_Tipo_login = TipoLoginEnum.SmartCard
        Login_Catena_Id = idcat
        Login_Filiale_Id = idfil
        Login_User_Id = FrHome.var.Login_Id
        Login_Anagrafica_Id = idcli
        Login_SmartCard_Id = idsc
        Login_Prepagata_Id = 0
        Login_AConsumo = False
        Login_Sicurezza_OnOff = "on"
        ' Cliente_Limite keeps the debit allowance, so later charging can go below zero by that
        ' amount.
        Cliente_Limite = corr

        'invio il comando di login cliente
        Dim StringaComando As New System.Text.StringBuilder("")
        StringaComando.Append(idcli & vbTab)
        StringaComando.Append(Mid(ris, 28) & vbTab) 'cognome nome
        StringaComando.Append(vbTab) 'extra
        StringaComando.Append(cred & vbTab) 'credito att
        StringaComando.Append(Cliente_Db_Sic.Attivi & vbTab) 'sicurezza
        ' Tabs inside the software list are turned into line feeds so they cannot split the
        ' tab-separated fields of the packet.
        StringaComando.Append(Replace(Cliente_Db_Sic.Software, vbTab, vbLf) & vbTab)
        If Not reinvio Then
            Me.Invia_Dati(202, funz_txt.EncryptString128Bit(StringaComando.ToString, funz_txt.TipoCri.Reg_File))
        Else
            Me.Invia_Dati(232, funz_txt.EncryptString128Bit(StringaComando.ToString, funz_txt.TipoCri.Reg_File))
        End If

        '-------------------------------------fase 2 -------------------------------------------
        'aggiorno il time out e stato del pc
        '--------------------------------------------------------------------------------------

        Dim scala_totale As Integer = 0
        ' The first charge is deducted at once, and Login_NextScatto is set to when it runs out.
        If Cliente_ArrHap.Count > 0 And cost_int > 0 Then

            'caso cliente happy hour
            Dim secondi_scala As Single = 0
            If int_netto_x1 > 0 Then
                scala_totale = int_netto_x1
                Cliente_SaldoAtt -= int_netto_x1
                Cliente_Speso += int_netto_x1
                secondi_scala = cost_int_x1

                Login_NextScatto = Format(DateAdd(DateInterval.Second, secondi_scala, Now), "yyyyMMddHHmmss")
                If int_netto_x1 > 0 Then
                    ' The expected end adds one more covered period for each whole charge the
                    ' remaining balance can pay. For example, credit 100 and interval cost 25 at
                    ' 900 s leaves 75, giving 900 + 900 * 3 = 3600 s, so the end is now plus 3599
                    ' s.
                    secondi_scala += cost_int_x1 * Int(Cliente_SaldoAtt / int_netto_x1)
                End If
            Else
                scala_totale = cost_int
                Cliente_SaldoAtt -= cost_int
                Cliente_Speso += cost_int
                secondi_scala = sca_netto_hap

                Login_NextScatto = Format(DateAdd(DateInterval.Second, secondi_scala, Now), "yyyyMMddHHmmss")
                If cost_int > 0 Then
                    secondi_scala += sca_netto_hap * Int(Cliente_SaldoAtt / cost_int)
                End If
            End If
            Login_FinePrevista = Format(DateAdd(DateInterval.Second, secondi_scala - 1, Now), "yyyyMMddHHmmss")

            ' Code 209 sends the new balance, a tab, then the expected end and the current time as
            ' two adjacent 14-digit timestamps.
            Invia_Dati(209, Cliente_SaldoAtt & vbTab & Login_FinePrevista & Format(Now, "yyyyMMddHHmmss"))
        Else


            Dim secondi_scala As Single = 0
            If int_netto > 0 Then
                scala_totale = int_netto
                Cliente_SaldoAtt -= int_netto
                Cliente_Speso += int_netto
                secondi_scala = cost_int_tar
                Login_NextScatto = Format(DateAdd(DateInterval.Second, secondi_scala, Now), "yyyyMMddHHmmss")
                If int_netto > 0 Then
                    secondi_scala += cost_int_tar * Int(Cliente_SaldoAtt / int_netto)
                End If
            Else
                ' scala_totale is an Integer, so the Single cost is rounded when assigned here.
                scala_totale = cost_sca
                Cliente_SaldoAtt -= cost_sca
                Cliente_Speso += cost_sca
                secondi_scala = sca_netto
                Login_NextScatto = Format(DateAdd(DateInterval.Second, secondi_scala, Now), "yyyyMMddHHmmss")
                If cost_sca > 0 Then
                    secondi_scala += sca_netto * Int(Cliente_SaldoAtt / cost_sca)
                End If
            End If

            Login_FinePrevista = Format(DateAdd(DateInterval.Second, secondi_scala - 1, Now), "yyyyMMddHHmmss")

            Invia_Dati(209, Cliente_SaldoAtt & vbTab & Login_FinePrevista & Format(Now, "yyyyMMddHHmmss"))
        End If

        ' The database work is finished here, so the connection is released before the slower web
        ' post.
        dbconn.Close()

        Dim webok As Boolean
        'aggiorno il credito della secchia web
        If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 Then
            webok = True
            If webok = FrHome.var.webok1 Then
                ' This key uses the customer id in its last field, whereas the credit read used
                ' the smartcard id.
                k = Format(idcat, "000000") + Format(idfil, "000000") + Format(idcli, "000000")
                ris = funz_html.InviaPost(FrHome.var.websrv1 + "anagrafiche.asp?agg2" + k, "valore=-" & scala_totale)
            ElseIf webok = FrHome.var.webok2 Then
                k = Format(idcat, "000000") + Format(idfil, "000000") + Format(idcli, "000000")
                ris = funz_html.InviaPost(FrHome.var.websrv2 + "anagrafiche.asp?agg2" + k, "valore=-" & scala_totale)
            End If
        End If

        ' The elapsed login time is logged with four decimals.
        FrHome.test_AddLine(Me.Postazione_Ip, "login cliente = " & FormatNumber((DateAndTime.Timer - start1), 4))
        Finally
            ' Close is repeated here so that any exception also releases the connection. Closing
            ' an already closed OleDbConnection is allowed.
            dbconn.Close()
        End Try

    End Sub


#End Region


End Class
