' Logs a workstation customer in with a twelve-character prepaid card code. When the licence
' allows it, the card is first refreshed from the remote prepaid service, and if it is still
' unknown locally the encrypted prepagate.txt list is tried. The code then refuses duplicate
' sessions, loads the tariff, happy-hour, service and security settings, and checks credit. On
' success it fills this inav_postazione's Cliente_ and Login_ state, sends the encrypted card
' summary (203 or 233), charges the first unit at once, sends the balance and expected end time
' (209) and reports the charge to the first web server. All lookups share the one OleDb connection
' opened at the start, and each exit path that sends a reply closes it first.
Imports VelriTec.connections
Imports System.Net.Dns
Imports System.Net.Sockets
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Text
Imports System.Management
Imports ADODB
Imports System.Net.Mail

Partial Public Class inav_postazione

    ''' <summary>
    ''' txpre is the card code as three four-character groups typed together; reinvio only changes
    ''' the reply code of the card summary from 203 to 233.
    ''' </summary>
    Private Sub login_Prepagata(ByVal txpre As String, ByVal reinvio As Boolean, ByVal movid As Integer)
        Dim t As Double
        Dim dbana As db_anagrafiche
        Dim strMsg As String
        Dim para1 As String
        Dim para2 As String
        Dim para3 As String
        Dim dbPre As db_prepagate
        Dim dbPreTarV As db_tariffe_prepagate

        ' Seconds since midnight, used only to log how long the whole login took.
        t = DateAndTime.Timer
        Dim dbconn As New System.Data.OleDb.OleDbConnection(FrHome.var.Db_Conn)
        dbconn.Open()

        ' Local records store the code as "AAAA-BBBB-CCCC", so the input is cut into three groups
        ' of four; a shorter input gives short or empty groups.
        para1 = Mid(txpre, 1, 4)
        para2 = Mid(txpre, 5, 4)
        para3 = Mid(txpre, 9, 4)
        strMsg = ""
        ' The remote service is asked only when the licence string holds "<pre>" and a server is
        ' marked reachable, server 1 first. The query is "v100", then the raw code, then chain and
        ' branch each padded to five digits (chain 7 gives "00007"). In every other case strMsg
        ' stays empty and the "ok" block below is skipped.
        If InStr(FrHome.var.Licenza_ServOnLine, "<pre>", CompareMethod.Text) > 0 Then
            If FrHome.var.webok1 = True Then
                strMsg = funz_html.Leggi(FrHome.var.websrv1 & "prepagata.asp?v100" & txpre & Format(0 + FrHome.var.Licenza_Catena, "00000") & Format(0 + FrHome.var.Licenza_Filiale, "00000"))
            ElseIf FrHome.var.webok2 = True Then
                strMsg = funz_html.Leggi(FrHome.var.websrv2 & "prepagata.asp?v100" & txpre & Format(0 + FrHome.var.Licenza_Catena, "00000") & Format(0 + FrHome.var.Licenza_Filiale, "00000"))
            End If
        End If
        ' Takes the newest local record with this code; quotes in the groups are doubled inside
        ' the SQL literal. The later checks treat an Id of zero or below as "no record".
        dbPre = New db_prepagate(FrHome.var.Db_Conn, "WHERE codice = '" & _
                    Replace(para1, "'", "''") & "-" & _
                    Replace(para2, "'", "''") & "-" & _
                    Replace(para3, "'", "''") & _
                    "' ORDER BY id DESC", _
                    dbconn)
        Debug.WriteLine(strMsg)
        Debug.WriteLine("Saldo: " & CStr(dbPre.Saldo))
        ' The reply is read by position: "ok", a three-character kind at 3-5, an eight-character
        ' series at 6-13 and amounts from position 14. For example "oknewABCDEFGH1000" gives
        ' series ABCDEFGH and amount 1000.
        If Mid(strMsg, 1, 2) = "ok" Then
            If dbPre.Id <= 0 Then
                dbPre.Codice = para1 & "-" & _
                    para2 & "-" & _
                    para3
                dbPre.Serie = Mid(strMsg, 6, 8)
                dbPre.DataAtt = Format(Now, "yyyyMMddHHmmss")
                ' "new" carries one amount, used as both value and balance; "old" carries
                ' "value,balance". In both cases the tariff comes from the prepaid-tariff row with
                ' the same value, or 1 when there is none.
                Select Case Mid(strMsg, 3, 3)
                    Case "new"
                        dbPre.Valore = CInt(0 + Mid(strMsg, 14))
                        dbPre.Saldo = CInt(0 + Mid(strMsg, 14))

                        Dim dbTarPreV As New db_tariffe_prepagate(FrHome.var.Db_Conn, "WHERE valore = " & CStr(0 + dbPre.Valore), dbconn)
                        If dbTarPreV.Id > 0 Then
                            dbPre.Tariffa = dbTarPreV.Tariffa
                        Else
                            dbPre.Tariffa = 1
                        End If
                    Case "old"
                        ' For example, amounts "1000,350" give Valore 1000 and Saldo 350.
                        Dim ArrTmp As Array = Split(Mid(strMsg, 14), ",")
                        dbPre.Valore = 0 + ArrTmp(0)
                        dbPre.Saldo = 0 + ArrTmp(1)

                        Dim dbTarPreV As New db_tariffe_prepagate(FrHome.var.Db_Conn, "WHERE valore = " & CStr(0 + dbPre.Valore), dbconn)
                        If dbTarPreV.Id > 0 Then
                            dbPre.Tariffa = dbTarPreV.Tariffa
                        Else
                            dbPre.Tariffa = 1
                        End If
                End Select
                ' Fixed defaults for a card seen for the first time: no subscription, security
                ' profile 1, enabled.
                dbPre.Abbonamento = 0
                dbPre.Sicurezza = 1
                dbPre.Extra = ""
                dbPre.OnOff = 1
                dbPre.Rec_Add(FrHome.var.Db_Conn, True, dbconn)
            Else
                ' For a card already stored, only the balance follows the server, and the record
                ' is written only when it differs; value, series and tariff are left as stored.
                Select Case Mid(strMsg, 3, 3)
                    Case "new"
                        If dbPre.Saldo <> 0 + Mid(strMsg, 14) Then
                            dbPre.Saldo = CInt(0 + Mid(strMsg, 14))
                            dbPre.Rec_Mod(FrHome.var.Db_Conn, dbconn)
                        End If
                    Case "old"
                        Dim ArrTmp As Array = Split(Mid(strMsg, 14), ",")
                        If dbPre.Saldo <> 0 + ArrTmp(1) Then
                            dbPre.Saldo = 0 + ArrTmp(1)
                            dbPre.Rec_Mod(FrHome.var.Db_Conn, dbconn)
                        End If
                End Select
            End If
        End If
        Debug.WriteLine("Saldo: " & CStr(dbPre.Saldo))
        ' The fallback runs only while no record has been found.
        If dbPre.Id = 0 Then
            ' controllo se può trattarsi di una prepagata di vecchio versione
            ' che serve per gestire un pc isolato
            If IO.File.Exists(Application.StartupPath & "\prepagate.txt") Then
                Dim IOR As IO.StreamReader
                Dim irow As Integer
                Dim Row_arr As Array
                Dim Testo As String
                Dim testoArr As Array
                Dim testoCont As String
                Dim iow As IO.StreamWriter

                IOR = IO.File.OpenText(Application.StartupPath & "\prepagate.txt")
                ' The whole file is decrypted with the Pwd key; each CRLF line is one card, with
                ' tab-separated columns for code, series and used marker.
                Testo = funz_txt.DecryptString128Bit(IOR.ReadToEnd(), funz_txt.TipoCri.Pwd)
                testoArr = Split(Testo, vbCrLf)
                IOR.Close()
                ' The loop stops one before UBound, so the last split element, which is empty
                ' after a trailing CRLF, is skipped here and also in the rewrite below; a final
                ' line without CRLF is therefore neither matched nor written back.
                For irow = 0 To UBound(testoArr, 1) - 1
                    ' Appending four tabs guarantees at least five elements, so Row_arr(1) and
                    ' Row_arr(2) exist even for a line that holds only a code.
                    Row_arr = Split(testoArr(irow) & vbTab & vbTab & vbTab & vbTab, vbTab)
                    ' The code is accepted case-insensitively, either as space-separated groups or
                    ' run together.
                    If LCase(para1 & " " & para2 & " " & para3) = LCase(Row_arr(0)) Or LCase(para1 & para2 & para3) = LCase(Row_arr(0)) Then
                        dbPre = New db_prepagate
                        dbPre.Codice = para1 & "-" & _
                            para2 & "-" & _
                            para3
                        dbPre.Serie = Row_arr(1)
                        dbPre.DataAtt = Format(Now, "yyyyMMddHHmmss")
                        dbPre.Abbonamento = 0
                        dbPre.Sicurezza = 1
                        dbPre.Extra = ""
                        Select Case UCase(Mid(Row_arr(1), 1, 1))
                            Case "I"
                                dbPre.Valore = 1000
                                dbPre.Saldo = 1000
                                dbPreTarV = New db_tariffe_prepagate(FrHome.var.Db_Conn, "WHERE valore = " & CStr(0 + dbPre.Valore), dbconn)
                                If dbPreTarV.Id > 0 Then
                                    dbPre.Tariffa = dbPreTarV.Tariffa
                                Else
                                    dbPre.Tariffa = 1
                                End If
                            Case "H"
                                dbPre.Valore = 1000
                                dbPre.Saldo = 1000
                                dbPreTarV = New db_tariffe_prepagate(FrHome.var.Db_Conn, "WHERE valore = " & CStr(0 + dbPre.Valore), dbconn)
                                If dbPreTarV.Id > 0 Then
                                    dbPre.Tariffa = dbPreTarV.Tariffa
                                Else
                                    dbPre.Tariffa = 1
                                End If
                            Case "F"
                                dbPre.Valore = 500
                                dbPre.Saldo = 500
                                dbPreTarV = New db_tariffe_prepagate(FrHome.var.Db_Conn, "WHERE valore = " & CStr(0 + dbPre.Valore), dbconn)
                                If dbPreTarV.Id > 0 Then
                                    dbPre.Tariffa = dbPreTarV.Tariffa
                                Else
                                    dbPre.Tariffa = 1
                                End If
                            Case "E"
                                dbPre.Valore = 300
                                dbPre.Saldo = 300
                                dbPreTarV = New db_tariffe_prepagate(FrHome.var.Db_Conn, "WHERE valore = " & CStr(0 + dbPre.Valore), dbconn)
                                If dbPreTarV.Id > 0 Then
                                    dbPre.Tariffa = dbPreTarV.Tariffa
                                Else
                                    dbPre.Tariffa = 1
                                End If
                            Case "0"
                                Select Case UCase(Mid(Row_arr(1), 2, 1))
                                    Case "5"
                                        dbPre.Valore = 500
                                        dbPre.Saldo = 500
                                        dbPreTarV = New db_tariffe_prepagate(FrHome.var.Db_Conn, "WHERE valore = " & CStr(0 + dbPre.Valore), dbconn)
                                        If dbPreTarV.Id > 0 Then
                                            dbPre.Tariffa = dbPreTarV.Tariffa
                                        Else
                                            dbPre.Tariffa = 1
                                        End If
                                    Case "3"
                                        dbPre.Valore = 300
                                        dbPre.Saldo = 300
                                        dbPreTarV = New db_tariffe_prepagate(FrHome.var.Db_Conn, "WHERE valore = " & CStr(0 + dbPre.Valore), dbconn)
                                        If dbPreTarV.Id > 0 Then
                                            dbPre.Tariffa = dbPreTarV.Tariffa
                                        Else
                                            dbPre.Tariffa = 1
                                        End If
                                End Select
                            Case "1"
                                Select Case UCase(Mid(Row_arr(1), 2, 1))
                                    Case "0"
                                        dbPre.Valore = 1000
                                        dbPre.Saldo = 1000
                                        dbPreTarV = New db_tariffe_prepagate(FrHome.var.Db_Conn, "WHERE valore = " & CStr(0 + dbPre.Valore), dbconn)
                                        If dbPreTarV.Id > 0 Then
                                            dbPre.Tariffa = dbPreTarV.Tariffa
                                        Else
                                            dbPre.Tariffa = 1
                                        End If
                                End Select
                            Case Else
                                dbPre.Valore = 500
                                dbPre.Saldo = 500
                                dbPreTarV = New db_tariffe_prepagate(FrHome.var.Db_Conn, "WHERE valore = " & CStr(0 + dbPre.Valore), dbconn)
                                If dbPreTarV.Id > 0 Then
                                    dbPre.Tariffa = dbPreTarV.Tariffa
                                Else
                                    dbPre.Tariffa = 1
                                End If
                        End Select
                        dbPre.OnOff = 1
                        dbPre.Rec_Add(FrHome.var.Db_Conn, True, dbconn)
                        ' The row is marked used with "x" and rebuilt with only its first three
                        ' columns. Exit For means only the first matching line is used up.
                        Row_arr(2) = "x"
                        testoArr(irow) = Row_arr(0) & vbTab & Row_arr(1) & vbTab & Row_arr(2)
                        Exit For
                    End If
                Next
                ' The file is re-encrypted and rewritten even when no row matched.
                testoCont = ""
                For irow = 0 To UBound(testoArr, 1) - 1
                    testoCont &= testoArr(irow) & vbCrLf
                Next
                iow = New IO.StreamWriter(Application.StartupPath & "\prepagate.txt")
                iow.Write(funz_txt.EncryptString128Bit(testoCont, funz_txt.TipoCri.Pwd))
                iow.Close()
            End If
        End If

        dbana = New db_anagrafiche
        ' Everything below needs a card record, whether it came from the database, the server or
        ' the file; otherwise the reply is "error".
        If dbPre.Id > 0 Then
            ' The sale record with the card's series links the card to a registered customer.
            Dim dbAnaPre As db_prepagate_vendita = New db_prepagate_vendita(FrHome.var.Db_Conn, "WHERE serie = '" & Replace(dbPre.Serie, "'", "''") & "'", dbconn)
            ' Unless the access string holds "<an>", a card with no sale record is refused with
            ' "newuser".
            If InStr(FrHome.var.Asp.Accesso, "<an>", CompareMethod.Text) <= 0 Then
                If dbAnaPre.Id <= 0 Then
                    Invia_Dati(203, "newuser")
                    dbconn.Close()
                    Exit Sub
                End If
            End If

            If dbAnaPre.Id > 0 Then
                dbana.Id = dbAnaPre.Anagrafica
                dbana.Rec_Find(FrHome.var.Db_Conn, dbconn)
            End If


            ' The login is refused with 208 when any workstation already holds this card. It is
            ' also refused when the same registered customer is logged in at the same chain and
            ' branch. Pulisci_Login clears this workstation's state before the reply is sent.
            For i As Integer = 0 To FrHome.var.ArrPos.Count - 1
                If dbPre.Id = CType(FrHome.var.ArrPos(i), inav_postazione).Login_Prepagata_Id Then
                    Pulisci_Login()
                    Invia_Dati(208, "")
                    dbconn.Close()
                    Exit Sub
                End If
                If dbana.Id > 0 Then
                    If CType(FrHome.var.ArrPos(i), inav_postazione).Login_Anagrafica_Id = dbana.Id And _
                        CType(FrHome.var.ArrPos(i), inav_postazione).Login_Catena_Id = FrHome.var.Licenza_Catena And _
                        CType(FrHome.var.ArrPos(i), inav_postazione).Login_Filiale_Id = FrHome.var.Licenza_Filiale Then
                        Pulisci_Login()
                        Invia_Dati(208, "")
                        dbconn.Close()
                        Exit Sub
                    End If
                End If
            Next

            ' On each login the tariff is synced again from the prepaid-tariff row for the card's
            ' value. With no such row, only a tariff of zero or below is changed, to 1.
            Dim dbPreTarV2 As New db_tariffe_prepagate(FrHome.var.Db_Conn, "WHERE valore = " & CStr(0 + dbPre.Valore), dbconn)
            If dbPreTarV2.Id > 0 Then
                If dbPre.Tariffa <> dbPreTarV2.Tariffa Then
                    dbPre.Tariffa = dbPreTarV2.Tariffa
                    dbPre.Rec_Mod(FrHome.var.Db_Conn, dbconn)
                End If
            Else
                If dbPre.Tariffa <= 0 Then
                    dbPre.Tariffa = 1
                    dbPre.Rec_Mod(FrHome.var.Db_Conn, dbconn)
                End If
            End If


            Dim dbTar As db_tariffe
            dbTar = New db_tariffe(FrHome.var.Db_Conn, dbPre.Tariffa, dbconn)

            Cliente_Db_Tar = dbTar
            Cliente_ArrHap.Clear()
            ' The happy-hour list has the form "«id»«id»". Removing « and splitting on » leaves an
            ' empty last element, which the loop skips: "«3»«7»" gives ids 3 and 7.
            If Cliente_Db_Tar.HappyHour > "" Then
                Dim ArrTmp4 As Array = Split(Replace(Cliente_Db_Tar.HappyHour, "«", "", Compare:=CompareMethod.Text), "»")
                Dim dbHap As db_happyhour
                For i As Integer = 0 To UBound(ArrTmp4, 1) - 1
                    dbHap = New db_happyhour
                    dbHap.Id = ArrTmp4(i)
                    dbHap.Rec_Find(FrHome.var.Db_Conn, dbconn)
                    Cliente_ArrHap.Add(dbHap)
                Next
            End If
            ' Only the first service id is used; UBound > 0 means at least one id comes before the
            ' empty last element.
            If Cliente_Db_Tar.Servizi > "" Then
                Dim ArrTmp4 As Array = Split(Replace(Cliente_Db_Tar.Servizi, "«", "", Compare:=CompareMethod.Text), "»")
                If UBound(ArrTmp4, 1) > 0 Then
                    Dim dbSer As New db_servizi
                    dbSer.Id = ArrTmp4(0)
                    dbSer.Rec_Find(FrHome.var.Db_Conn, dbconn)
                    Cliente_Db_Ser = dbSer
                Else
                    Cliente_Db_Ser = Nothing
                End If

            Else
                Cliente_Db_Ser = Nothing
            End If

            ' Prepaid logins carry no subscription; the security profile comes from the card's
            ' Sicurezza value.
            Cliente_Db_Abb = Nothing
            Dim dbSic As New db_sicurezza(FrHome.var.Db_Conn, dbPre.Sicurezza, dbconn)
            Cliente_Db_Sic = dbSic

            Login_Inizio = Format(Now, "yyyyMMddHHmmss")
            Login_Fine = Format(Now, "yyyyMMddHHmmss")
            Login_Durata = 0

            Dim calc_day As String
            calc_day = funz_base.Giorno()
            Dim LocLimite As Integer = 0
            ' A debt allowance applies only when Extra holds both "«debito»" and "«debito:N»". The
            ' 8 is the length of "«debito:". For Extra "«debito»«debito:50»", start is 9 and the
            ' closing » is at 19, so Mid takes 2 characters from 17, giving 50.
            If InStr(Cliente_Db_Tar.Extra, "«debito»", CompareMethod.Text) > 0 Then
                ' vedo se c'è un limite impostato
                If InStr(Cliente_Db_Tar.Extra, "«debito:", CompareMethod.Text) > 0 Then
                    Dim debitostart As Integer = InStr(Cliente_Db_Tar.Extra, "«debito:", CompareMethod.Text)
                    Dim debitoend As Integer = InStr(debitostart, Cliente_Db_Tar.Extra, "»", CompareMethod.Text)
                    If debitoend - debitostart - 8 > 0 Then
                        LocLimite = CInt(0 + Mid(Cliente_Db_Tar.Extra, debitostart + 8, debitoend - debitostart - 8))
                    End If
                End If
            End If

            ' Subscription counters are reset, since this login is billed from the card balance.
            Abbonamento_Attivo = 0
            Abbonamento_Max = 0
            Abbonamento_Usato = 0
            Abbonamento_DataOraVal = Nothing

            Dim scattoimporto As Single = 0
            Dim scattofinale As Single = 0
            Dim scatto As Single = 0
            Dim scattosecondi As Single = 0
            Dim time7 As Single = 0
            Dim time8 As Single = 0
            Dim minuti As Single = 0
            Dim consoprev2 As Single = 0
            Dim AddMinuti As Object
            Dim dbHH As db_happyhour
            ' Each happy-hour Descrizione holds groups of five tab-separated fields: days, start
            ' HHmm, end HHmm, hourly price and an optional fixed charge. The first group that
            ' matches today's marker from Giorno and the current time wins, and the GoTo leaves
            ' both loops. Times are compared as strings, so both bounds are inclusive and a range
            ' that crosses midnight never matches.
            For i As Integer = 0 To Cliente_ArrHap.Count - 1
                dbHH = Cliente_ArrHap.Item(i)
                Dim ArrTmp3 As Array = Split(dbHH.Descrizione, vbTab, Compare:=CompareMethod.Text)
                For ka As Integer = 0 To UBound(ArrTmp3, 1) Step 5
                    If InStr("«" & ArrTmp3(ka + 0) & "»", calc_day, CompareMethod.Text) > 0 Then
                        Dim oraLocale As String = Format(Now, "HHmm")
                        If ArrTmp3(ka + 1) <= oraLocale And _
                            ArrTmp3(ka + 2) >= oraLocale Then
                            'trovo la fascia oraria proposta
                            If 0 + ArrTmp3(ka + 4) > 0 Then
                                time7 = 0 + ArrTmp3(ka + 4)
                                time8 = 3600 * ((0 + ArrTmp3(ka + 4)) / (0 + ArrTmp3(ka + 3)))
                            End If
                            ' The per-minute price is rounded down to whole units and the charge
                            ' interval is shortened in the same ratio, which keeps the hourly
                            ' rate. At 90 per hour, 1.5 becomes 1 unit every 40 s. Below 60 per
                            ' hour minuti becomes 0, so the happy hour is ignored and the normal
                            ' tariff applies.
                            minuti = 0 + ArrTmp3(ka + 3) / 60
                            AddMinuti = Int(minuti) / minuti
                            minuti = Int(minuti)
                            consoprev2 = 60 * AddMinuti
                            GoTo FineHappyHour
                        End If
                    End If
                Next
            Next
FineHappyHour:
            ' Credit check: the first charge may take the balance down to -LocLimite but no lower.
            If Cliente_ArrHap.Count > 0 And minuti > 0 Then
                If time7 > 0 Then
                    If ((dbPre.Saldo - time7 + LocLimite) < 0) Then
                        Pulisci_Login()
                        Invia_Dati(203, "nocredito")
                        dbconn.Close()
                        Exit Sub
                    End If
                Else
                    If ((dbPre.Saldo - minuti + LocLimite) < 0) Then
                        Pulisci_Login()
                        Invia_Dati(203, "nocredito")
                        dbconn.Close()
                        Exit Sub
                    End If
                End If
            Else
                ' Only tariff type 1 works out a charge. For other types scatto stays 0, so the
                ' check only needs balance plus limit to be at least 0, and nothing is charged.
                Select Case Cliente_Db_Tar.Tariffa_Tipo
                    Case 1
                        'tariffa
                        If Cliente_Db_Tar.Tariffa_Scatto > 0 Then
                            scattoimporto = Cliente_Db_Tar.Tariffa_Scatto
                            scattofinale = 3600 * (Cliente_Db_Tar.Tariffa_Scatto / Cliente_Db_Tar.Tariffa_Prezzo)
                        End If
                        ' The charge per interval is the hourly price divided by the number of
                        ' intervals in an hour, rounded down, with the interval scaled to match.
                        ' Price 150 with a 1-minute interval gives 2.5, so 2 units every 48 s,
                        ' which is still 150 per hour.
                        scatto = Cliente_Db_Tar.Tariffa_Prezzo / (60 / Cliente_Db_Tar.Tariffa_Intervallo)
                        Dim AddScatto As Object = Int(scatto) / scatto
                        scatto = Int(scatto)
                        scattosecondi = 60 * Cliente_Db_Tar.Tariffa_Intervallo * AddScatto
                End Select

                ' The same credit rule as above, applied to whichever charge will actually be
                ' taken.
                If scattoimporto > 0 Then
                    If ((dbPre.Saldo - scattoimporto + LocLimite) < 0) Then
                        Pulisci_Login()
                        Invia_Dati(203, "nocredito")
                        dbconn.Close()
                        Exit Sub
                    End If
                Else
                    If ((dbPre.Saldo - scatto + LocLimite) < 0) Then
                        Pulisci_Login()
                        Invia_Dati(203, "nocredito")
                        dbconn.Close()
                        Exit Sub
                    End If
                End If

            End If


            ' A registered customer supplies the name fields.
            If dbana.Id > 0 Then
                Cliente_Abbonamenti = dbPre.Abbonamento
                Cliente_Cognome = dbana.Cognome
                Cliente_Extra = 0
                Cliente_Nome = dbana.Nome
                Cliente_SaldoAtt = dbPre.Saldo
                Cliente_SaldoGo = dbPre.Saldo
                Cliente_Speso = 0
                Cliente_Sicurezza = dbPre.Sicurezza
                Cliente_Tariffa = dbPre.Tariffa
                Cliente_id = dbana.Id
                Cliente_gruppo = dbana.Filtro_flash
                Login_Sicurezza_OnOff = "on"
                Login_Tipo_login = TipoLoginEnum.PrepagataNew
                Login_Catena_Id = FrHome.var.Licenza_Catena
                Login_Filiale_Id = FrHome.var.Licenza_Filiale
                Login_User_Id = FrHome.var.Login_Id
                Login_Anagrafica_Id = dbana.Id
                Login_SmartCard_Id = 0
                Login_Prepagata_Id = dbPre.Id
                Login_Sicurezza_OnOff = "on"
                Cliente_Limite = LocLimite

                ' Card summary sent to the client: id, series, an empty field, balance, security
                ' active flag and software list, each ending with a tab. Tabs inside the software
                ' list become LF so they do not split fields. The summary is encrypted with the
                ' Reg_File key.
                Dim txtBuff As New StringBuilder("")
                txtBuff.Append(dbPre.Id & vbTab)
                txtBuff.Append(dbPre.Serie & vbTab)
                txtBuff.Append(vbTab)
                txtBuff.Append(dbPre.Saldo & vbTab)
                txtBuff.Append(Cliente_Db_Sic.Attivi & vbTab)
                txtBuff.Append(Replace(Cliente_Db_Sic.Software, vbTab, vbLf) & vbTab)
                If reinvio = False Then
                    Invia_Dati(203, funz_txt.EncryptString128Bit(txtBuff.ToString, funz_txt.TipoCri.Reg_File))
                Else
                    Invia_Dati(233, funz_txt.EncryptString128Bit(txtBuff.ToString, funz_txt.TipoCri.Reg_File))
                End If
            Else
                ' An anonymous card uses its series as the surname and takes Extra only when it is
                ' numeric.
                Cliente_Abbonamenti = dbPre.Abbonamento
                Cliente_Cognome = dbPre.Serie
                Cliente_Extra = If(IsNumeric(dbPre.Extra), CInt(dbPre.Extra), 0)
                Cliente_Nome = ""
                Cliente_SaldoAtt = dbPre.Saldo
                Cliente_SaldoGo = dbPre.Saldo
                Cliente_Speso = 0
                Cliente_Sicurezza = dbPre.Sicurezza
                Cliente_Tariffa = dbPre.Tariffa
                Cliente_id = dbana.Id
                Cliente_gruppo = dbana.Filtro_flash
                Login_Sicurezza_OnOff = "on"
                Login_Tipo_login = TipoLoginEnum.PrepagataNew
                Login_Catena_Id = FrHome.var.Licenza_Catena
                Login_Filiale_Id = FrHome.var.Licenza_Filiale
                Login_User_Id = FrHome.var.Login_Id
                Login_Anagrafica_Id = 0
                Login_SmartCard_Id = 0
                Login_Prepagata_Id = dbPre.Id
                Cliente_Limite = LocLimite

                Dim txtBuff As New StringBuilder("")
                txtBuff.Append(dbPre.Id & vbTab)
                txtBuff.Append(dbPre.Serie & vbTab)
                txtBuff.Append(vbTab)
                txtBuff.Append(dbPre.Saldo & vbTab)
                txtBuff.Append(Cliente_Db_Sic.Attivi & vbTab)
                txtBuff.Append(Replace(Cliente_Db_Sic.Software, vbTab, vbLf) & vbTab)
                If reinvio = False Then
                    Invia_Dati(203, funz_txt.EncryptString128Bit(txtBuff.ToString, funz_txt.TipoCri.Reg_File))
                Else
                    Invia_Dati(233, funz_txt.EncryptString128Bit(txtBuff.ToString, funz_txt.TipoCri.Reg_File))
                End If
            End If
            ' The amount charged now, stored as Integer; it later decides whether the charge is
            ' reported to the server.
            Dim car_att As Integer = 0

            ' The first unit is charged at login and saved. The next charge falls one interval
            ' from now. The expected end is interval × (1 + whole units left) − 1 s: with balance
            ' 1000, charge 4 and 60 s, the balance becomes 996 and the end is 60 + 60×249 − 1 =
            ' 14999 s from now.
            If Cliente_ArrHap.Count > 0 And minuti > 0 Then
                Dim consoprev As Single = 0
                If time7 > 0 Then
                    dbPre.Saldo -= time7
                    dbPre.Rec_Mod(FrHome.var.Db_Conn, dbconn)
                    car_att = time7
                    Cliente_SaldoAtt = dbPre.Saldo
                    Cliente_Speso += time7
                    consoprev = time8
                    Login_NextScatto = Format(DateAdd(DateInterval.Second, consoprev, Now), "yyyyMMddHHmmss")
                    If time7 > 0 Then
                        consoprev += time8 * Int(Cliente_SaldoAtt / time7)
                    End If
                Else
                    dbPre.Saldo -= minuti
                    dbPre.Rec_Mod(FrHome.var.Db_Conn, dbconn)
                    car_att = minuti
                    Cliente_SaldoAtt = dbPre.Saldo
                    Cliente_Speso += minuti
                    consoprev = consoprev2
                    Login_NextScatto = Format(DateAdd(DateInterval.Second, consoprev, Now), "yyyyMMddHHmmss")
                    If minuti > 0 Then
                        consoprev += consoprev2 * Int(Cliente_SaldoAtt / minuti)
                    End If
                End If
                Login_FinePrevista = Format(DateAdd(DateInterval.Second, consoprev - 1, Now), "yyyyMMddHHmmss")
                ' The 209 message is the balance, a tab, then the expected end and the current
                ' time, both 14-character yyyyMMddHHmmss values joined with no separator.
                Invia_Dati(209, CStr(Cliente_SaldoAtt) & vbTab & Login_FinePrevista & Format(Now, "yyyyMMddHHmmss"))
            Else
                Dim consoprev As Single = 0
                ' The fixed starting charge follows the same pattern, with scattofinale as the
                ' interval.
                If scattoimporto > 0 Then
                    dbPre.Saldo -= scattoimporto
                    dbPre.Rec_Mod(FrHome.var.Db_Conn, dbconn)
                    car_att = scattoimporto
                    Cliente_SaldoAtt = dbPre.Saldo
                    Cliente_Speso += scattoimporto
                    consoprev = scattofinale
                    Login_NextScatto = Format(DateAdd(DateInterval.Second, consoprev, Now), "yyyyMMddHHmmss")
                    If scattoimporto > 0 Then
                        consoprev += scattofinale * Int(Cliente_SaldoAtt / scattoimporto)
                    End If
                Else
                    ' When scatto is 0, nothing is taken and the interval is 0 s, so the expected
                    ' end becomes one second before now.
                    dbPre.Saldo -= scatto
                    dbPre.Rec_Mod(FrHome.var.Db_Conn, dbconn)
                    car_att = scatto
                    Cliente_SaldoAtt = dbPre.Saldo
                    Cliente_Speso += scatto
                    consoprev = scattosecondi
                    Login_NextScatto = Format(DateAdd(DateInterval.Second, consoprev, Now), "yyyyMMddHHmmss")
                    If scatto > 0 Then
                        consoprev += scattosecondi * Int(Cliente_SaldoAtt / scatto)
                    End If
                End If
                Login_FinePrevista = Format(DateAdd(DateInterval.Second, consoprev - 1, Now), "yyyyMMddHHmmss")
                Invia_Dati(209, CStr(Cliente_SaldoAtt) & vbTab & Login_FinePrevista & Format(Now, "yyyyMMddHHmmss"))
            End If

            ' The connection is closed before the optional wait and web call that follow.
            dbconn.Close()
            ' Only server 1 is told, and only when something was charged. The random pause is 0 to
            ' 3 whole seconds. The a101 request carries code, series, new balance, chain, branch
            ' and amount, separated by "~".
            If FrHome.var.webok1 = True And car_att > 0 Then
                Dim rndtm As Random
                rndtm = New Random
                Threading.Thread.Sleep(CType(rndtm.Next(4) * 1000, Integer))
                funz_html.Leggi(FrHome.var.websrv1 & "prepagata.asp?a101" & dbPre.Codice & "~" & _
                    dbPre.Serie & "~" & _
                    dbPre.Saldo & "~" & _
                    FrHome.var.Licenza_Catena & "~" & _
                    FrHome.var.Licenza_Filiale & "~" & _
                    car_att)
            End If
            ' scrivo un log
            FrHome.test_AddLine(Postazione_Ip, "login prepagata = " & FormatNumber(DateAndTime.Timer - t, 4))
        Else
            ' No card record was found in the database, from the server or in the file.
            Invia_Dati(203, "error")
            dbconn.Close()
        End If
    End Sub

End Class
