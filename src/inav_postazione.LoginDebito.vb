' Logs a customer onto this station on credit (debit) terms. The station is unlocked first, and if
' another station in the same chain and branch already has this customer logged in, the login is
' refused. Otherwise the customer's tariff, happy hours, service and security profile are loaded
' and the station's Cliente_* and Login_* fields are filled in. The customer data is then sent
' encrypted to the client. The first charge is debited at once, either at a happy-hour rate valid
' for the current day and time or at the normal tariff, and the next charge time is scheduled.
Imports System.Data.OleDb

Partial Public Class inav_postazione
    '
    '
    '
    '
    '
    '
    ' dati login
    Public Sub login_Cliente_A_Debito(ByVal id_cli As Integer, ByVal reinvio As Boolean, ByVal movid As Integer)
        Dim i As Integer
        Dim cn As OleDbConnection
        '
        Dim AllowGo As Integer
        '
        Dim prz As Single
        Dim hour As Integer
        Dim aastr As String
        '
        Dim vv As Array
        Dim k As Integer
        Dim Xdate As String
        '
        Dim deblim As db_anagrafiche
        '
        Dim scattokwh As Single
        ' These hold the pricing for each step. ContoTarHapLibere and deltaimportoHap are the
        ' whole units charged per happy-hour step and the seconds between steps, and
        ' scattoeviEsteso/scattoeviKwh are an optional up-front charge and the seconds it covers.
        ' importoKwh, deltaimporto, importoScatto and scattokwh hold the same for the normal
        ' tariff.
        Dim ContoTarHapLibere As Single
        Dim scattoeviEsteso As Single
        Dim scattoeviKwh As Single
        Dim importoScatto As Single
        Dim importoKwh As Single
        Dim deltaimporto As Single
        Dim deltaimportoHap As Single
        Dim fattoreHap As Object
        Dim fattoreTar As Object
        Dim hapTrovata As Boolean = False
        '
        Dim RecSic As db_sicurezza
        '
        Dim reftimer As Double
        '
        If sblocca_pos(id_cli, Postazione_Ip) Then
            ' Seconds since midnight, read only for the elapsed-time log at the end, which the
            ' early duplicate-login exit skips.
            reftimer = DateAndTime.Timer
            '
            '
            cn = New OleDbConnection(FrHome.var.Db_Conn)
            cn.Open()
            ' The Finally closes the connection on every path, including the early Exit Sub, which
            ' has already closed it; closing an already closed OleDbConnection does nothing.
            Try
            '
            '
            deblim = New db_anagrafiche(FrHome.var.Db_Conn, id_cli, cn)
            ' A record with Id 0 is replaced by a placeholder profile with Id -1, tariff 1 and
            ' security 1, so the duplicate check below, which needs Id > 0, does not apply to it.
            If deblim.Id = 0 Then
                deblim.Id = -1
                deblim.Cognome = "Amministratore"
                deblim.Tariffa = 1
                deblim.Sicurezza = 1
            End If
            '
            ' se login di questa utente gli meando busy alla temporizzazzione
            If deblim.Id > 0 Then

                ' Every station in ArrPos is scanned, this one included. On the first match this
                ' station's login is cleared, code 208 is sent with an empty payload and the
                ' method stops.
                For i = 0 To FrHome.var.ArrPos.Count - 1
                    If CType(FrHome.var.ArrPos.Item(i), inav_postazione).Login_Anagrafica_Id = deblim.Id And _
                    CType(FrHome.var.ArrPos.Item(i), inav_postazione).Login_Catena_Id = FrHome.var.Licenza_Catena And _
                    CType(FrHome.var.ArrPos.Item(i), inav_postazione).Login_Filiale_Id = FrHome.var.Licenza_Filiale Then
                        Pulisci_Login()
                        Invia_Dati(208, "")
                        cn.Close()
                        Exit Sub
                    End If
                Next
            End If
            '

            '
            ' carico dati cliente(tariffa e sicurezza)
            '
            Dim dbtariffa As db_tariffe
            dbtariffa = New db_tariffe(FrHome.var.Db_Conn, deblim.Tariffa, cn)
            Cliente_Db_Tar = dbtariffa
            Cliente_ArrHap.Clear()
            ' Ids are stored as «id»«id»…; removing « and splitting on » leaves an empty last
            ' element, hence the loop stops at UBound-1. For example "«3»«7»" becomes {"3","7",""}
            ' and records 3 and 7 are loaded.
            If Cliente_Db_Tar.HappyHour > "" Then
                vv = Split(Replace(Cliente_Db_Tar.HappyHour, "«", "", 1, -1, CompareMethod.Text), "»")
                For k = 0 To UBound(vv) - 1
                    Dim dbhap As New db_happyhour
                    dbhap.Id = vv(k)
                    dbhap.Rec_Find(FrHome.var.Db_Conn, cn)
                    Cliente_ArrHap.Add(dbhap)
                Next
            End If
            If Cliente_Db_Tar.Servizi > "" Then
                vv = Split(Replace(Cliente_Db_Tar.Servizi, "«", "", 1, -1, CompareMethod.Text), "»")
                ' Only the first service id is used. UBound > 0 means at least one » was present;
                ' otherwise no service is set.
                If UBound(vv) > 0 Then
                    Dim s As New db_servizi
                    s.Id = vv(0)
                    s.Rec_Find(FrHome.var.Db_Conn, cn)
                    Cliente_Db_Ser = s
                Else
                    Cliente_Db_Ser = Nothing
                End If
            Else
                Cliente_Db_Ser = Nothing
            End If
            '
            RecSic = New db_sicurezza(FrHome.var.Db_Conn, deblim.Sicurezza, cn)
            Cliente_Db_Sic = RecSic
            '
            ' date login
            Login_Inizio = Format(Now(), "yyyyMMddHHmmss")
            Login_Fine = Format(Now(), "yyyyMMddHHmmss")
            Login_Durata = 0
            '
            Xdate = Giorno()
            '
            AllowGo = 99999
            '
            importoScatto = 0
            scattokwh = 0
            importoKwh = 0
            deltaimporto = 0
            scattoeviEsteso = 0
            scattoeviKwh = 0
            ContoTarHapLibere = 0
            deltaimportoHap = 0
            '
            For i = 0 To Cliente_ArrHap.Count - 1
                Dim appoHP As db_happyhour
                Dim OnAA3 As Array
                Dim a4 As Integer
                '
                appoHP = Cliente_ArrHap.Item(i)
                ' Descrizione holds groups of five tab-separated fields: day list, start HHmm, end
                ' HHmm, hourly amount, optional up-front charge. Index a4+4 is read, so the text
                ' must contain whole groups.
                OnAA3 = Split(appoHP.Descrizione, vbTab, -1, CompareMethod.Text)
                For a4 = 0 To UBound(OnAA3) Step 5
                    ' The day field, wrapped in «», must contain the value returned by Giorno.
                    If InStr("«" & OnAA3(a4 + 0) & "»", Xdate, CompareMethod.Text) > 0 Then
                        aastr = Format(Now(), "HHmm")
                        ' This is a string comparison of HHmm values, inclusive at both ends; a
                        ' window whose end is earlier than its start never matches.
                        If OnAA3(a4 + 1) <= aastr And OnAA3(a4 + 2) >= aastr Then
                            If 0 + OnAA3(a4 + 4) > 0 Then
                                scattoeviEsteso = 0 + OnAA3(a4 + 4)
                                ' These are the seconds the up-front charge covers at the hourly
                                ' amount: charge 2 with amount 6 gives 3600*2/6 = 1200 s.
                                scattoeviKwh = 3600 * ((0 + OnAA3(a4 + 4)) / (0 + OnAA3(a4 + 3)))
                            End If
                            ' The per-minute amount is truncated to whole units and the step is
                            ' stretched to keep the rate. For an amount of 90: 1.5 per minute,
                            ' factor 1/1.5, 1 unit every 40 s. Below 60 the truncation gives 0, so
                            ' the happy hour is matched but the normal tariff is used.
                            ContoTarHapLibere = 0 + OnAA3(a4 + 3) / 60.0
                            fattoreHap = Int(ContoTarHapLibere) / ContoTarHapLibere
                            ContoTarHapLibere = Int(ContoTarHapLibere)
                            deltaimportoHap = 60 * fattoreHap
                            ' The first matching window of the first matching happy hour wins and
                            ' ends both loops.
                            hapTrovata = True
                            Exit For
                        End If
                    End If
                Next
                If hapTrovata Then Exit For
            Next
            '
            If (Cliente_ArrHap.Count > 0 And ContoTarHapLibere > 0) = False Then

                Select Case Cliente_Db_Tar.Tariffa_Tipo
                    Case 1
                        ' bianca normale
                        If Cliente_Db_Tar.Tariffa_Scatto > 0 Then
                            importoScatto = Cliente_Db_Tar.Tariffa_Scatto
                            ' These are the seconds the Scatto covers, with Tariffa_Prezzo treated
                            ' as a price per hour.
                            scattokwh = 3600 * (Cliente_Db_Tar.Tariffa_Scatto / Cliente_Db_Tar.Tariffa_Prezzo)
                        End If
                        ' This is the price per interval of Tariffa_Intervallo minutes, truncated
                        ' the same way. Price 3 with interval 30 gives 1.5, so 1 unit every
                        ' 1800*(1/1.5) = 1200 s. Any other Tariffa_Tipo leaves every amount at
                        ' zero.
                        importoKwh = Cliente_Db_Tar.Tariffa_Prezzo / (60 / Cliente_Db_Tar.Tariffa_Intervallo)
                        fattoreTar = Int(importoKwh) / importoKwh
                        importoKwh = Int(importoKwh)
                        deltaimporto = 60 * Cliente_Db_Tar.Tariffa_Intervallo * fattoreTar
                    Case Else
                End Select
            End If
            Cliente_Abbonamenti = deblim.Abbonamento
            Cliente_Cognome = deblim.Cognome
            Cliente_Nome = deblim.Nome
            ' Balances start at zero; each charge is subtracted, so SaldoAtt goes negative as the
            ' customer runs up debt.
            Cliente_SaldoAtt = 0
            Cliente_SaldoGo = 0
            Cliente_Speso = 0
            Cliente_Sicurezza = deblim.Sicurezza
            Cliente_Tariffa = deblim.Tariffa
            Cliente_id = deblim.Id
            Cliente_gruppo = deblim.Filtro_flash
            Cliente_Limite = AllowGo
            Login_Sicurezza_OnOff = "on"
            '
            '
            Login_Tipo_login = TipoLoginEnum.SbloccoManualeScalare
            '
            '
            Login_Catena_Id = FrHome.var.Licenza_Catena
            Login_Filiale_Id = FrHome.var.Licenza_Filiale
            Login_User_Id = FrHome.var.Login_Id
            Login_Anagrafica_Id = deblim.Id
            Login_SmartCard_Id = 0
            Login_Prepagata_Id = 0
            Login_AConsumo = True
            Login_Sicurezza_OnOff = "on"
            '
            Dim b As New System.Text.StringBuilder("")
            '
            b.Append(deblim.Id & Chr(9))
            b.Append(deblim.Cognome & Chr(9))
            b.Append(deblim.Nome & Chr(9))
            b.Append("0" & Chr(9)) 'ValueGo
            b.Append(RecSic.Attivi & Chr(9))
            b.Append(Replace(RecSic.Software, Chr(9), Chr(10)) & Chr(9))
            '
            If reinvio = False Then
                ' Code 206 is used for a first send and 237 for a resend; the payload is the same
                ' and both are encrypted with the Reg_File key type.
                Invia_Dati(206, funz_txt.EncryptString128Bit(b.ToString, funz_txt.TipoCri.Reg_File))
            Else
                Invia_Dati(237, funz_txt.EncryptString128Bit(b.ToString, funz_txt.TipoCri.Reg_File))
            End If
            '
            hour = 0
            ' ora carico le tariffe
            '
            If Cliente_ArrHap.Count > 0 And ContoTarHapLibere > 0 Then
                prz = 0
                If scattoeviEsteso > 0 Then
                    hour = scattoeviEsteso
                    Cliente_SaldoAtt = Cliente_SaldoAtt - (scattoeviEsteso)
                    Cliente_Speso = Cliente_Speso + (scattoeviEsteso)
                    prz = scattoeviKwh
                    Login_NextScatto = Format(DateAdd(DateInterval.Second, prz, Now), "yyyyMMddHHmmss")
                    '
                    ' mi calcolo la scadenza produssione
                    If scattoeviEsteso > 0 Then prz = prz + (scattoeviKwh * Int(Cliente_SaldoAtt / (scattoeviEsteso)))
                Else
                    hour = ContoTarHapLibere
                    Cliente_SaldoAtt = Cliente_SaldoAtt - (ContoTarHapLibere)
                    Cliente_Speso = Cliente_Speso + (ContoTarHapLibere)
                    prz = deltaimportoHap
                    Login_NextScatto = Format(DateAdd(DateInterval.Second, prz, Now), "yyyyMMddHHmmss")
                    '
                    ' mi calcolo la scadenza produssione
                    If ContoTarHapLibere > 0 Then prz = prz + (deltaimportoHap * Int(Cliente_SaldoAtt / (ContoTarHapLibere)))
                End If

                ' Code 209 carries the balance, a tab, then two identical timestamps joined with
                ' no separator.
                Invia_Dati(209, Cliente_SaldoAtt & Chr(9) & _
                                Format(Now(), "yyyyMMddHHmmss") & Format(Now(), "yyyyMMddHHmmss"))
            Else
                prz = 0
                If importoScatto > 0 Then
                    hour = importoScatto
                    Cliente_SaldoAtt = Cliente_SaldoAtt - (importoScatto)
                    Cliente_Speso = Cliente_Speso + (importoScatto)
                    prz = scattokwh
                    Login_NextScatto = Format(DateAdd(DateInterval.Second, prz, Now), "yyyyMMddHHmmss")
                    '
                    ' mi calcolo la scadenza produssione
                    If importoScatto > 0 Then prz = prz + (scattokwh * Int(Cliente_SaldoAtt / (importoScatto)))
                Else
                    ' When the tariff type is not 1 this charges 0 and sets Login_NextScatto to
                    ' now.
                    hour = importoKwh
                    Cliente_SaldoAtt = Cliente_SaldoAtt - (importoKwh)
                    Cliente_Speso = Cliente_Speso + (importoKwh)
                    prz = deltaimporto
                    Login_NextScatto = Format(DateAdd(DateInterval.Second, prz, Now), "yyyyMMddHHmmss")
                    '
                    ' mi calcolo la scadenza produssione
                    If importoKwh > 0 Then prz = prz + (deltaimporto * Int(Cliente_SaldoAtt / (importoKwh)))
                End If

                Invia_Dati(209, Cliente_SaldoAtt & Chr(9) & _
                                Format(Now(), "yyyyMMddHHmmss") & Format(Now(), "yyyyMMddHHmmss"))
            End If
            Finally
                cn.Close()
            End Try
            ' Logs this login's elapsed seconds to four decimals.
            FrHome.test_AddLine(Postazione_Ip, "login cliente = " & FormatNumber(DateAndTime.Timer - reftimer, 4))
        End If

    End Sub


End Class
