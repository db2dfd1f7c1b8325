' Starts a customer session on this station instance, choosing between a subscription time window
' and pay-per-time charging from the customer's balance. login_Cliente_Conto first works out how
' many minutes a valid subscription still allows today and in its purchasable extra-time period.
' It then reloads the customer, refuses a duplicate login, and may sync the balance from the web
' service. Next it loads the tariff, happy-hour, service, subscription and security records into
' the instance's Cliente_* fields. Finally it either opens a subscription session, refuses for
' lack of credit, or charges the first time unit, setting the Login_* fields and reporting through
' Invia_Dati codes.
Imports System.Text
Imports System.Management
Imports MySql.Data.Types
Imports MySql.Data.MySqlClient
Imports System.IO.Ports
Imports Microsoft.Win32
Imports System.Threading
Imports System.Data.OleDb

Imports SpoolMonitoringIPC
Imports SpoolMonitoringIPC.SpoolMonitoring

Partial Public Class inav_postazione

#Region "LOGIN"

    ''' <summary>
    ''' filtro selects the customer record through db_anagrafiche, and azione is the reply code for
    ''' the main outcome. When reinvio is True, azione is mapped to a different code. Early exits
    ''' skip the timing log written at the end.
    ''' </summary>
    Sub login_Cliente_Conto(filtro As String, azione As Integer, tipologin As TipoLoginEnum, reinvio As Boolean, movid As Integer)
        ' Stays 0 unless the subscription pre-check below finds remaining time; it later replaces
        ' Abbonamento_Max.
        Dim MinutiDisponibili As Integer
        invia_cambio = False

        'cerca anagrafica cliente
        Dim ANC As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
        ' This first connection serves only the subscription pre-check; it is closed before
        ' sblocca_pos and reopened afterwards.
        ANC.Open()
        Dim cliente As New db_anagrafiche(FrHome.var.Db_Conn, filtro, ANC)
        Dim idCliente As Integer = cliente.Id

        'modifica aprile 2007
        Dim admin As New db_aspetto
        ' The settings row with Id 1 is read only so that its Accesso text can be searched for a
        ' marker.
        admin.Id = 1
        admin.Rec_Find(FrHome.var.Db_Conn, Nothing)
        ' invia_cambio becomes True only with the <pl> marker present, a non-empty customer
        ' password and pwd_change still 0.
        If InStr(admin.Accesso, "<pl>", CompareMethod.Text) > 0 Then
            If cliente.Login_Pwd > "" And cliente.pwd_change = 0 Then
                invia_cambio = True
            End If
        End If

        ANC.Close()

        ' If the station cannot be unlocked for this customer, the method stops here without
        ' sending a reply of its own.
        If Not (sblocca_pos(idCliente, Postazione_Ip)) Then Exit Sub

        ANC.Open()

        ' Pre-check for customers with a subscription id: it computes in MinutiDisponibili how
        ' much time remains, and nothing here charges the customer.
        If cliente.Abbonamento > 0 Then

            Dim abbonamento_db As New db_abbonamenti
            Dim condizione As String = "WHERE anagrafica_id=" & idCliente
            condizione &= " AND abbonamento_id=" & cliente.Abbonamento
            ' Dates are compared as yyyyMMdd strings, so a record is valid when today lies within
            ' Validita1..Validita2 inclusive. ORDER BY id DESC makes Rec_FindFirst take the newest
            ' match.
            condizione &= " AND Validita1 <= '" & Format(Now, "yyyyMMdd") & "' AND Validita2 >= '" & Format(Now, "yyyyMMdd") & "' ORDER BY id DESC"
            abbonamento_db.Rec_FindFirst(FrHome.var.Db_Conn, condizione, ANC)
            ' Id stays 0 or below when no valid record exists, which leads to the else branch near
            ' the end of this block.
            If abbonamento_db.Id > 0 Then
                'ok verifica sul tempo inserito
                Dim tariffaA As New db_tariffe
                tariffaA.Id = cliente.Abbonamento
                tariffaA.Rec_Find(FrHome.var.Db_Conn, ANC)
                ' OreMax and the summed durata values are combined before the final division by
                ' 60, so they share one unit. A TimeMax of 0 means no daily cap and takes the else
                ' branch below.
                Dim OreMax As Integer = tariffaA.Tariffa_TimeMax * 60
                If OreMax > 0 Then
                    Dim Speso As Integer = 0
                    Dim Extra As Integer = 0
                    ' A yyyyMMdd prefix with 000000 and 999999 brackets the whole day when
                    ' compared against yyyyMMddHHmmss strings, since 999999 sorts after any real
                    ' time.
                    Dim regis As String = Format(Date.Now, "yyyyMMdd") & "000000"
                    Dim regis2 As String = Format(Date.Now, "yyyyMMdd") & "999999"
                    'cerco nel database attuale
                    Dim SQT1L As String = "WHERE tipomov = 'nav'"
                    SQT1L &= " AND login_id=" & cliente.Id
                    ' dataorafine > '' keeps only sessions that have ended, so a session still
                    ' open is not counted in Speso.
                    SQT1L &= " AND (dataorainizio >= '" & regis & "' AND dataorafine <= '" & regis2 & "' AND dataorafine > '')"
                    Debug.WriteLine("SELECT * FROM db_mov " & SQT1L)
                    Dim Rec1 As New DataSet
                    Ricerca(FrHome.var.Db_Conn, Rec1, "SELECT * FROM db_mov " & SQT1L, ANC)
                    'cerco nel database archivio
                    Dim DB1 As New DataSet
                    ' The archive database is queried with the same filter and both totals are
                    ' added, so sessions moved there still count.
                    Ricerca(FrHome.var.Db_Arc_Conn, DB1, "SELECT * FROM db_mov " & SQT1L, Nothing)
                    Speso = 0
                    For r As Integer = 0 To DB1.Tables(0).Rows.Count - 1
                        Speso += DB1.Tables(0).Rows(r).Item("durata")
                    Next
                    For r As Integer = 0 To Rec1.Tables(0).Rows.Count - 1
                        Speso += Rec1.Tables(0).Rows(r).Item("durata")
                    Next

                    ' Example: OreMax 7200 and Speso 1800 give DiffOre 5400 before extra time is
                    ' added.
                    Dim DiffOre As Integer = OreMax - Speso
                    'verifica ex tempo esteso
                    Dim Approx As String = "SELECT tempo FROM db_tempo_esteso WHERE (dataativazione>='" & regis & "' AND dataativazione<='" & regis2 & "') AND Anagrafica_Id=" & idCliente & ";"
                    Dim ComandoExetempo As New OleDbCommand(Approx, ANC)
                    ' Extra time activated today for this customer; each tempo value is multiplied
                    ' by 60 below to match the unit of DiffOre.
                    Dim RecordExetempo As OleDbDataReader = ComandoExetempo.ExecuteReader(CommandBehavior.SingleResult)
                    While RecordExetempo.Read
                        Extra += RecordExetempo.Item("tempo")
                    End While
                    RecordExetempo.Close()

                    ANC.Close()

                    Extra = Extra * 60
                    ' Continuing the example, Extra 10 becomes 600 and (5400 + 600) / 60 gives
                    ' 100. The result is rounded when stored in the Integer.
                    DiffOre = (DiffOre + Extra) / 60

                    ' When nothing is left, MinutiDisponibili stays 0. Under stampa_saldo the
                    ' login is abandoned silently; otherwise execution continues and the
                    ' subscription path is switched off at the later Abbonamento_Attivo check.
                    If DiffOre > 0 Then
                        MinutiDisponibili = DiffOre
                        'gestione extra acquistato
                        Dim exesglus As Integer = 0
                        Dim exetempo As Single = 0
                        ' Ex_Tempo * 3600 is the purchasable allowance for the period chosen by
                        ' Ex_Monte; time already used in that period is subtracted from it.
                        If tariffaA.Ex_Tempo > 0 Then
                            'ci sono minuti acquistabili
                            exetempo = tariffaA.Ex_Tempo * 3600
                            Dim Di_Quando As Date
                            Dim gg As Integer = Date.Now.Day
                            Dim Mese As Integer = Date.Now.Month
                            Dim Anno As Integer = Date.Now.Year
                            ' Ex_Monte picks the period start: 7 is the Monday of this week, 30
                            ' the first of the month, 365 the first of January. With 1 or any
                            ' other value Di_Quando keeps the Date default, so its yyyyMMdd is
                            ' 00010101 and the whole history counts.
                            Select Case tariffaA.Ex_Monte
                                Case 1
                                    'no monte niente non accade
                                Case 7
                                    ' sett is the number of days since Monday, with Sunday
                                    ' counting as 6.
                                    Dim sett As Integer
                                    'giorni rimasti
                                    Select Case Date.Now.DayOfWeek
                                        Case DayOfWeek.Sunday
                                            sett = 6
                                        Case DayOfWeek.Monday
                                            sett = 0
                                        Case DayOfWeek.Tuesday
                                            sett = 1
                                        Case DayOfWeek.Wednesday
                                            sett = 2
                                        Case DayOfWeek.Thursday
                                            sett = 3
                                        Case DayOfWeek.Friday
                                            sett = 4
                                        Case DayOfWeek.Saturday
                                            sett = 5
                                    End Select
                                    ' Steps back one day at a time, rolling into the previous
                                    ' month and year when the day reaches 0; February is always
                                    ' taken as 28 days. Example: Wednesday 2 March gives sett 2,
                                    ' gg goes to 1 then 0, so Di_Quando becomes 28/2 of the same
                                    ' year.
                                    For y As Integer = 1 To sett
                                        gg -= 1
                                        If gg = 0 Then
                                            Mese -= 1
                                            Select Case Mese
                                                Case 4, 6, 9, 11
                                                    gg = 30
                                                Case 2
                                                    gg = 28
                                                Case 1, 3, 5, 7, 8, 10
                                                    gg = 31
                                                Case 0
                                                    gg = 31
                                                    Mese = 12
                                                    Anno -= 1
                                            End Select
                                        End If
                                    Next
                                    Di_Quando = CDate(gg & "/" & Mese & "/" & Anno)
                                Case 30

                                    Di_Quando = CDate("01/" & Date.Now.Month & "/" & Date.Now.Year)
                                Case 365
                                    Di_Quando = CDate("01/01/" & Date.Now.Year)
                            End Select

                            ' The window runs from the period start at midnight to the end of
                            ' today; only finished sessions from both databases are summed into
                            ' exesglus.
                            Dim DiffOre2 As String = Format(Di_Quando, "yyyyMMdd") & "000000"
                            Dim DiffOre3 As String = Format(Date.Now, "yyyyMMdd") & "999999"
                            Dim DiffOre1 As String = "WHERE tipomov = 'nav'"
                            DiffOre1 &= " AND login_id=" & cliente.Id
                            'cerco nel database attuale
                            DiffOre1 &= " AND (dataorainizio >= '" & DiffOre2 & "' AND dataorafine <= '" & DiffOre3 & "' AND dataorafine > '')"
                            Dim Rec2 As New DataSet
                            Ricerca(FrHome.var.Db_Conn, Rec2, "SELECT * FROM db_mov " & DiffOre1, ANC)
                            'cerco nel database archivio
                            Dim DB2 As New DataSet
                            Ricerca(FrHome.var.Db_Arc_Conn, DB2, "SELECT * FROM db_mov " & DiffOre1, Nothing)
                            For r As Integer = 0 To Rec2.Tables(0).Rows.Count - 1
                                exesglus += Rec2.Tables(0).Rows(r).Item("durata")
                            Next

                            For r As Integer = 0 To DB2.Tables(0).Rows.Count - 1
                                exesglus += DB2.Tables(0).Rows(r).Item("durata")
                            Next
                            ' Remaining purchasable time in the period is the allowance minus used
                            ' durations, divided by 60 like DiffOre.
                            exetempo = exetempo - exesglus
                            exetempo = exetempo / 60

                            ' The smaller of the daily remainder and the period remainder becomes
                            ' MinutiDisponibili. Example: DiffOre 100 and exetempo 40 give 40.
                            If exetempo >= DiffOre Then
                                MinutiDisponibili = DiffOre
                            Else
                                MinutiDisponibili = exetempo
                            End If
                        End If
                        ' Every branch of the pre-check closes ANC before the connection is
                        ' reopened for the main login.
                        ANC.Close()
                    Else
                        If FrHome.var.stampa_saldo = True Then
                            ANC.Close()
                            Exit Sub
                        End If
                    End If

                Else
                    ' Without a daily cap the base allowance is 24 * 60 = 1440. When Ex_Tempo is
                    ' set, it is replaced outright by the period remainder rather than capped by
                    ' it.
                    MinutiDisponibili = 24 * 60
                    Dim exesglus As Integer = 0
                    Dim exetempo As Single = 0
                    If tariffaA.Ex_Tempo > 0 Then
                        'ci sono minuti acquistabili
                        exetempo = tariffaA.Ex_Tempo * 3600
                        Dim Di_Quando As Date
                        Dim gg As Integer = Date.Now.Day
                        Dim Mese As Integer = Date.Now.Month
                        Dim Anno As Integer = Date.Now.Year
                        Select Case tariffaA.Ex_Monte
                            Case 1
                                'no monte niente non accade
                            Case 7
                                Dim sett As Integer
                                'giorni rimasti
                                Select Case Date.Now.DayOfWeek
                                    Case DayOfWeek.Sunday
                                        sett = 6
                                    Case DayOfWeek.Monday
                                        sett = 0
                                    Case DayOfWeek.Tuesday
                                        sett = 1
                                    Case DayOfWeek.Wednesday
                                        sett = 2
                                    Case DayOfWeek.Thursday
                                        sett = 3
                                    Case DayOfWeek.Friday
                                        sett = 4
                                    Case DayOfWeek.Saturday
                                        sett = 5
                                End Select
                                For y As Integer = 1 To sett
                                    gg -= 1
                                    If gg = 0 Then
                                        Mese -= 1
                                        Select Case Mese
                                            Case 4, 6, 9, 11
                                                gg = 30
                                            Case 2
                                                gg = 28
                                            Case 1, 3, 5, 7, 8, 10
                                                gg = 31
                                            Case 0
                                                gg = 31
                                                Mese = 12
                                                Anno -= 1
                                        End Select
                                    End If
                                Next
                                Di_Quando = CDate(gg & "/" & Mese & "/" & Anno)
                            Case 30

                                Di_Quando = CDate("01/" & Date.Now.Month & "/" & Date.Now.Year)
                            Case 365
                                Di_Quando = CDate("01/01/" & Date.Now.Year)
                        End Select

                        ' Same window and two-database summing as in the capped branch above.
                        Dim DiffOre2 As String = Format(Di_Quando, "yyyyMMdd") & "000000"
                        Dim DiffOre3 As String = Format(Date.Now, "yyyyMMdd") & "999999"
                        Dim DiffOre1 As String = "WHERE tipomov = 'nav'"
                        DiffOre1 &= " AND login_id=" & cliente.Id
                        'cerco nel database attuale
                        DiffOre1 &= " AND (dataorainizio >= '" & DiffOre2 & "' AND dataorafine <= '" & DiffOre3 & "' AND dataorafine > '')"
                        Dim Rec2 As New DataSet
                        Ricerca(FrHome.var.Db_Conn, Rec2, "SELECT * FROM db_mov " & DiffOre1, ANC)
                        'cerco nel database archivio
                        Dim DB2 As New DataSet
                        Ricerca(FrHome.var.Db_Arc_Conn, DB2, "SELECT * FROM db_mov " & DiffOre1, Nothing)
                        For r As Integer = 0 To Rec2.Tables(0).Rows.Count - 1
                            exesglus += Rec2.Tables(0).Rows(r).Item("durata")
                        Next

                        For r As Integer = 0 To DB2.Tables(0).Rows.Count - 1
                            exesglus += DB2.Tables(0).Rows(r).Item("durata")
                        Next
                        exetempo = exetempo - exesglus
                        exetempo = exetempo / 60

                        ' CInt rounds the period remainder; zero or a negative result disables the
                        ' subscription at the later MinutiDisponibili check.
                        MinutiDisponibili = CInt(exetempo)
                    End If
                    ANC.Close()

                End If
            Else

                ' With no subscription record valid today, stampa_saldo makes the method reply
                ' with code 241 and stop; otherwise the main login continues.
                If FrHome.var.stampa_saldo = True Then
                    Invia_Dati(241, "OK")
                    ANC.Close()
                    Exit Sub
                End If
                ANC.Close()

            End If
        Else
            ANC.Close()
        End If
        ' Start time for the elapsed-time line logged at the end.
        Dim Momento As Double = DateAndTime.Timer
        ANC.Open()
        ' ANC_arc is closed on every return path from here on.
        Dim ANC_arc As New OleDb.OleDbConnection(FrHome.var.Db_Arc_Conn)
        ANC_arc.Open()

        ' The customer is read again after the pre-check, and this Cliente_ is the record used for
        ' charging and replies.
        Dim Cliente_ As New db_anagrafiche(FrHome.var.Db_Conn, filtro, ANC)

        ' An unknown customer gets azione with the text error.
        If Cliente_.Id <= 0 Then
            Invia_Dati(azione, "error")
            ANC.Close()
            ANC_arc.Close()
            Exit Sub
        End If

        ' Station ownership is set to the licence's catena and filiale before the duplicate scan
        ' and the subscription test compare against them.
        Login_Catena_Id = FrHome.var.Licenza_Catena
        Login_Filiale_Id = FrHome.var.Licenza_Filiale

        'controllo del doppio login
        If Cliente_.Id > 0 Then
            ' Any station in ArrPos already logged in with the same customer, catena and filiale
            ' blocks this login. The state is cleared, code 208 is sent and the method returns.
            For x As Integer = 0 To FrHome.var.ArrPos.Count - 1
                If DirectCast(FrHome.var.ArrPos(x), inav_postazione).Login_Anagrafica_Id = Cliente_.Id And DirectCast(FrHome.var.ArrPos(x), inav_postazione).Login_Catena_Id = FrHome.var.Licenza_Catena And DirectCast(FrHome.var.ArrPos(x), inav_postazione).Login_Filiale_Id = FrHome.var.Licenza_Filiale Then
                    Pulisci_Login()
                    Invia_Dati(208, "")
                    ANC.Close()
                    ANC_arc.Close()
                    Exit Sub
                End If
            Next
        End If

        ' Balance sync runs only when the licence services contain the <scd> marker and webok1 is
        ' True.
        If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 And FrHome.var.webok1 Then
            ' The key is three six-digit zero-padded numbers; e.g. catena 12, filiale 3 and
            ' customer 45 give 000012000003000045.
            Dim stringa As String = Format(FrHome.var.Licenza_Catena, "000000") & Format(FrHome.var.Licenza_Filiale, "000000") & Format(Cliente_.Id, "000000")
            Dim a0 As Object = Leggi(FrHome.var.websrv1 & "anagrafiche.asp?v200" & stringa)
            ' A reply starting with wok carries the balance in characters 4 to 13, and adding it
            ' to 0.0 turns the text into a number. The local record is saved only when the value
            ' differs.
            If Mid(a0, 1, 3) = "wok" Then
                If Cliente_.Saldo <> 0.0 + Mid(a0, 4, 10) Then
                    Cliente_.Saldo = 0.0 + Mid(a0, 4, 10)
                    Cliente_.Rec_Mod(FrHome.var.Db_Conn, ANC)
                End If

            End If
        End If

        Dim db_tariffaAZIONAMENTO As New db_tariffe(FrHome.var.Db_Conn, Cliente_.Tariffa, ANC)
        Cliente_Db_Tar = db_tariffaAZIONAMENTO
        ' Cleared first so that happy hours from a previous login do not remain.
        Cliente_ArrHap.Clear()
        ' HappyHour holds ids as «id»«id». Removing « and splitting on » leaves an empty last
        ' element, which the loop skips by stopping at UBound - 1. Example: «4»«9» gives 4, 9 and
        ' an empty string, so records 4 and 9 are loaded in that order.
        If Cliente_Db_Tar.HappyHour > "" Then
            Dim Temp1 As Array
            Temp1 = Split(Replace(Cliente_Db_Tar.HappyHour, "«", "", 1, -1, CompareMethod.Text), "»")
            For w As Integer = 0 To UBound(Temp1, 1) - 1
                Dim dbhh As New db_happyhour
                dbhh.Id = Temp1(w)
                dbhh.Rec_Find(FrHome.var.Db_Conn, ANC)
                Cliente_ArrHap.Add(dbhh)
            Next
        End If

        'modifica del 3 aprile
        Dim db_servAZIONAMENTO As db_servizi
        ' Servizi uses the same «id» format, but only the first id is loaded; an empty list leaves
        ' Cliente_Db_Ser as Nothing.
        If Cliente_Db_Tar.Servizi > "" Then
            Dim arrSER As Array = Split(Replace(Cliente_Db_Tar.Servizi, "«", "", 1, -1, CompareMethod.Text), "»")
            If UBound(arrSER, 1) > 0 Then
                db_servAZIONAMENTO = New db_servizi
                db_servAZIONAMENTO.Id = arrSER(0)
                db_servAZIONAMENTO.Rec_Find(FrHome.var.Db_Conn, ANC)
                Cliente_Db_Ser = db_servAZIONAMENTO

            Else
                Cliente_Db_Ser = Nothing
            End If
        Else
            Cliente_Db_Ser = Nothing
        End If

        'modifica del 4 aprile nuova gestione degli abbonamenti
        '------------------------------------------------------------
        'questa e' una gestione semplice
        Cliente_Db_Abb = Nothing
        ' Cliente_Db_Abb is the subscription's tariff record and enables the subscription path
        ' below; it stays Nothing for customers without one.
        If Cliente_.Abbonamento > 0 Then
            Dim db_abbAZIONAMENTO As New db_tariffe(FrHome.var.Db_Conn, Cliente_.Abbonamento, ANC)
            Cliente_Db_Abb = db_abbAZIONAMENTO
        End If
        '------------------------------------------------------------

        Dim db_sicurAZIONAMENTO As New db_sicurezza(FrHome.var.Db_Conn, Cliente_.Sicurezza, ANC)
        ' Its Attivi and Software fields go into the reply payload.
        Cliente_Db_Sic = db_sicurAZIONAMENTO
        Dim ToT As Integer = 0
        Dim Pre As Integer = 0

        'controllo del limite di scoperto
        'controlla il tempo extra se il periodo coincide fare aumentare il limite
        Dim Giorno As String = funz_base.Giorno()
        ' Session start and end both begin at now, with zero duration and no movement id.
        Login_Inizio = Format(Now, "yyyyMMddHHmmss")
        Login_Fine = Format(Now, "yyyyMMddHHmmss")
        Login_Durata = 0
        Login_MovId = 0
        Dim scoperto As Integer = 0
        ' An Extra token «debito:N» sets how far below zero the balance may go; 8 is the length of
        ' «debito:, so Mid reads up to the next ». Example: «debito:50» gives 50. N equal to 0
        ' becomes 99999, and an empty N leaves scoperto 0. When N is present, code 263 is sent
        ' first.
        If InStr(Cliente_Db_Tar.Extra, "«debito:", CompareMethod.Text) > 0 Then
            Dim POS_INI As Integer = InStr(Cliente_Db_Tar.Extra, "«debito:", CompareMethod.Text)
            Dim POS_FIN As Integer = InStr(POS_INI, Cliente_Db_Tar.Extra, "»", CompareMethod.Text)
            If POS_FIN - POS_INI - 8 > 0 Then
                Invia_Dati(263, "ok")
                If 0.0 + Mid(Cliente_Db_Tar.Extra, POS_INI + 8, POS_FIN - POS_INI - 8) = 0.0 Then
                    scoperto = 99999
                Else
                    scoperto = 0.0 + Mid(Cliente_Db_Tar.Extra, POS_INI + 8, POS_FIN - POS_INI - 8)
                End If
            End If
        End If

        '--------------------------------------------------------------------------------------
        'modifica aprile 2007 abbonamento A consumo
        Abbonamento_Attivo = 0
        Abbonamento_Max = 0
        Abbonamento_Usato = 0
        Abbonamento_DataOraVal = Nothing
        Dim abbToF As Integer = 0
        ' The subscription path needs a subscription record that is valid today with onoff = 1,
        ' plus a matching time slot in Tariffa_Temporale.
        If Login_Catena_Id = FrHome.var.Licenza_Catena And Login_Filiale_Id = FrHome.var.Licenza_Filiale And Not (IsNothing(Cliente_Db_Abb)) Then
            'verifica se e stato gia attivato e validato
            'cerco notifica dei utilizzo dell'abbonameno
            Dim ab_utilizzo As New db_abbonamenti
            ab_utilizzo.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE anagrafica_id = " & Cliente_.Id & " AND abbonamento_id = " & Cliente_Db_Abb.Id & " AND Validita1 <= '" & Format(Now, "yyyyMMdd") & "' AND Validita2 >= '" & Format(Now, "yyyyMMdd") & "' AND onoff = 1", ANC)

            If ab_utilizzo.Id > 0 Then
                'prepagato valido
                If InStr(Cliente_Db_Abb.Tariffa_Temporale, "«" & Mid(Giorno, 2, 3) & "»", CompareMethod.Text) > 0 Then

                    ' A day token with :all enables the whole day, valid until 23:59:59.
                    If InStr(Cliente_Db_Abb.Tariffa_Temporale, "«" & Mid(Giorno, 2, 3) & ":all»", CompareMethod.Text) > 0 Then
                        Abbonamento_Attivo = 1
                        'quindi attivo il pagameno
                        Abbonamento_Max = Cliente_Db_Abb.Tariffa_TimeMax
                        Abbonamento_Usato = 0

                        Abbonamento_DataOraVal = CDate(Format(Now, "dd/MM/yyyy") & " 23:59:59")

                    Else
                        Dim adesso As Date
                        'ciclo e verifico da quale ora posso fare partire il conteggio
                        adesso = CDate(Format(Now, "dd/MM/yyyy") & " 00:00:00")
                        ' Minutes since midnight are divided into 30-minute slots; e.g. 14:47 is
                        ' 887 minutes, which is slot 29.
                        Dim DiffOre As Integer = DateDiff(DateInterval.Minute, adesso, Now)
                        DiffOre = Int(DiffOre / 30)
                        If InStr(Cliente_Db_Abb.Tariffa_Temporale, "«" & Mid(Giorno, 2, 3) & ":" & DiffOre & "»", CompareMethod.Text) > 0 Then

                            Abbonamento_Attivo = 1
                            'quindi attivo il pagameno
                            Abbonamento_Max = Cliente_Db_Abb.Tariffa_TimeMax
                            Abbonamento_Usato = 0

                            ' End of the current slot is 00:30 plus slot * 30 minutes, so slot 29
                            ' ends at 15:00.
                            Abbonamento_DataOraVal = CDate(Format(Now, "dd/MM/yyyy") & " 00:30:00")
                            Abbonamento_DataOraVal = DateAdd(DateInterval.Minute, DiffOre * 30, Abbonamento_DataOraVal)

                            'ho trovato la data dalla quale partire
                            'cerco sino a quando e' possibile spalmare il prepagato utilizzabile
                            For x As Integer = DiffOre + 1 To 48
                                ' Each following slot listed for the day pushes the end by 30
                                ' minutes, and the first missing slot stops the extension. With
                                ' slots 29, 30 and 31 the validity ends at 16:30.
                                If InStr(Cliente_Db_Abb.Tariffa_Temporale, "«" & Mid(Giorno, 2, 3) & ":" & x & "»", CompareMethod.Text) > 0 Then
                                    Abbonamento_DataOraVal = DateAdd(DateInterval.Minute, 30, Abbonamento_DataOraVal)
                                Else
                                    Exit For
                                End If
                            Next
                        End If

                    End If
                End If
            End If
            ' The pre-check overrides Tariffa_TimeMax, and the remaining minutes become
            ' Abbonamento_Max. With none left the login stops silently under stampa_saldo;
            ' otherwise the customer falls through to pay-per-time charging.
            If Abbonamento_Attivo = 1 Then
                If MinutiDisponibili > 0 Then
                    Abbonamento_Max = MinutiDisponibili
                Else
                    If FrHome.var.stampa_saldo = True Then
                        ANC.Close()
                        ANC_arc.Close()
                        Exit Sub
                    End If
                    Abbonamento_Attivo = 0
                End If
            End If
            If Abbonamento_Attivo = 1 Then
                Cliente_Abbonamenti = Cliente_.Abbonamento
                Cliente_Cognome = Cliente_.Cognome
                Cliente_Nome = Cliente_.Nome
                Cliente_SaldoAtt = Cliente_.Saldo
                Cliente_SaldoGo = Cliente_.Saldo
                Cliente_Speso = 0
                Cliente_Sicurezza = Cliente_.Sicurezza
                Cliente_Tariffa = Cliente_.Tariffa
                Cliente_id = Cliente_.Id
                Cliente_gruppo = Cliente_.Filtro_flash

                Login_Sicurezza_OnOff = "on"
                Login_Tipo_login = tipologin
                Login_Catena_Id = FrHome.var.Licenza_Catena
                Login_Filiale_Id = FrHome.var.Licenza_Filiale
                Login_User_Id = FrHome.var.Login_Id

                Login_Anagrafica_Id = Cliente_.Id
                Login_SmartCard_Id = 0
                Login_Prepagata_Id = 0
                Login_Sicurezza_OnOff = "on"

                Cliente_Limite = scoperto

                ' The payload is Id, Cognome, Nome, Saldo, Attivi and Software, each followed by a
                ' tab, and it is encrypted before sending.
                Dim sicurezza As New StringBuilder("")
                sicurezza.Append(Cliente_.Id & vbTab)
                sicurezza.Append(Cliente_.Cognome & vbTab)
                sicurezza.Append(Cliente_.Nome & vbTab)
                sicurezza.Append(Cliente_.Saldo & vbTab)
                sicurezza.Append(Cliente_Db_Sic.Attivi & vbTab)
                sicurezza.Append(Cliente_Db_Sic.Software & vbTab)

                ' On a resend the reply code changes: 202 to 232, 201 to 231, 205 to 236. Any
                ' other azione sends no payload.
                If reinvio = False Then
                    'invio dati
                    Invia_Dati(azione, funz_txt.EncryptString128Bit(sicurezza.ToString, funz_txt.TipoCri.Reg_File))
                Else
                    Select Case azione
                        Case 202
                            Invia_Dati(232, funz_txt.EncryptString128Bit(sicurezza.ToString, funz_txt.TipoCri.Reg_File))
                        Case 201
                            Invia_Dati(231, funz_txt.EncryptString128Bit(sicurezza.ToString, funz_txt.TipoCri.Reg_File))
                        Case 205
                            Invia_Dati(236, funz_txt.EncryptString128Bit(sicurezza.ToString, funz_txt.TipoCri.Reg_File))
                    End Select
                End If

                'calcolo la durata max
                If Abbonamento_Max > 0 Then
                    ' With a minute cap the end is now plus Abbonamento_Max * 60 seconds minus
                    ' one, because Abbonamento_Usato is always 0 on this path. Example: 100
                    ' minutes ends 5999 seconds from now. Without a cap the slot end is used.
                    Login_FinePrevista = Format(DateAdd(DateInterval.Second, (Abbonamento_Max * 60) - Abbonamento_Usato - 1, Now), "yyyyMMddHHmmss")
                Else
                    Login_FinePrevista = Format(Abbonamento_DataOraVal, "yyyyMMddHHmmss")
                End If

                ' The next tick is one minute ahead, or the remaining seconds if fewer than 60, or
                ' 2 seconds when nothing remains.
                If (Abbonamento_Max * 60 - Abbonamento_Usato) >= 60 Then
                    Login_NextScatto = Format(DateAdd(DateInterval.Second, 60, Now), "yyyyMMddHHmmss")
                Else
                    If (Abbonamento_Max * 60 - Abbonamento_Usato) <= 0 Then
                        Login_NextScatto = Format(DateAdd(DateInterval.Second, 2, Now), "yyyyMMddHHmmss")
                    Else
                        Login_NextScatto = Format(DateAdd(DateInterval.Second, (Abbonamento_Max * 60) - Abbonamento_Usato, Now), "yyyyMMddHHmmss")
                    End If
                End If

                ' The 209 reply carries abb and a tab, then the planned end and the current time
                ' as two adjacent 14-digit timestamps.
                Invia_Dati(209, "abb" & vbTab & Login_FinePrevista & Format(Now, "yyyyMMddHHmmss"))
                ANC.Close()
                ANC_arc.Close()
                Exit Sub
            End If
        End If

        'gestione nuova tariffa
        Dim Min_gra As Single = 0
        Dim Scatto_Min_gra As Single = 0
        Dim Min_pag As Single = 0
        Dim Scatto_Min_pag As Single = 0
        Dim Speso_Min_gra As Single = 0
        Dim Speso_Scatto_Min_gra As Single = 0
        Dim Speso_Min_pag As Single = 0
        Dim Speso_Scatto_Min_pag As Single = 0

        Dim trovato As Boolean = False
        ' The first matching happy-hour row wins, and trovato ends both loops. Each Descrizione
        ' holds groups of five tab-separated fields: days, from HHmm, to HHmm, an amount per hour,
        ' and scatto.
        For zz As Integer = 0 To Cliente_ArrHap.Count - 1
            'devo verificare se deve partire nuovo scatto  o un nuovo pagamente
            Dim happy As db_happyhour = Cliente_ArrHap(zz)
            Dim Arr2 As Array = Split(happy.Descrizione, vbTab, -1, CompareMethod.Text)
            For xx As Integer = 0 To UBound(Arr2, 1) Step 5
                '     id         da       a      t.g      scatto   speso
                Dim giorno1 As String
                ' Giorno must occur in the day field, and the current HHmm must fall within
                ' from..to inclusive, compared as strings.
                If InStr("«" & Arr2(xx + 0) & "»", Giorno, CompareMethod.Text) > 0 Then
                    giorno1 = Format(Now, "HHmm")
                    'validita tariffa
                    If Arr2(xx + 1) <= giorno1 And Arr2(xx + 2) >= giorno1 Then
                        'devoi capire se e scatto 0 e minuto
                        If 0 + Arr2(xx + 4) > 0 Then
                            'scatto con minuto
                            Scatto_Min_gra = 0 + Arr2(xx + 4)
                            ' Seconds bought by one scatto are 3600 * scatto / hourly amount; e.g.
                            ' scatto 1 at 2 per hour buys 1800 seconds.
                            Speso_Scatto_Min_gra = 3600 * ((0 + Arr2(xx + 4)) / (0 + Arr2(xx + 3)))
                        End If

                        ' The per-minute charge is truncated to a whole amount, and the seconds it
                        ' buys shrink in proportion. Example: 150 per hour gives 2.5, truncated to
                        ' 2 with ratio 0.8, so 2 buys 48 seconds. Hourly amounts below 60 truncate
                        ' to 0, so the happy-hour test below fails and the normal tariff applies.
                        Min_gra = 0 + Arr2(xx + 3) / 60.0
                        Dim Intero4a As Object = Int(Min_gra) / Min_gra
                        Min_gra = Int(Min_gra)
                        Speso_Min_gra = 60 * Intero4a
                        trovato = True
                        Exit For
                    End If
                End If
            Next
            If trovato Then Exit For
        Next

        ' Credit check: balance minus the first charge plus scoperto must not go negative.
        ' Example: Saldo 0.5, scatto 1 and scoperto 0 give -0.5, so the login is refused.
        If (Cliente_ArrHap.Count > 0) And (Min_gra > 0) Then
            'calcolo il credito minimo
            If Scatto_Min_gra > 0 Then
                'se c'e scatto, verifico che ci sia distponibilita almento nello scatto
                If Cliente_.Saldo - Scatto_Min_gra + scoperto < 0 Then
                    'saldo non sufficiente
                    Pulisci_Login()
                    Invia_Dati(azione, "nocredito")
                    ANC.Close()
                    ANC_arc.Close()
                    Exit Sub
                End If
            Else
                'no scatto con modifica, verifico almeno nel prezzo al minuto
                If Cliente_.Saldo - Min_gra + scoperto < 0 Then
                    'saldo non sufficiente
                    Pulisci_Login()
                    Invia_Dati(azione, "nocredito")

                    ANC.Close()
                    ANC_arc.Close()
                    Exit Sub
                End If
            End If
        Else

            ' Only Tariffa_Tipo 1 sets a price. For any other type both charges stay 0, and the
            ' check reduces to Saldo + scoperto not being negative.
            Select Case Cliente_Db_Tar.Tariffa_Tipo
                Case 1
                    'tempo
                    '------------------------------
                    '     pagamento
                    '------------------------------
                    If Cliente_Db_Tar.Tariffa_Scatto > 0 Then
                        'ci sono scatto
                        Scatto_Min_pag = Cliente_Db_Tar.Tariffa_Scatto
                        'calcolo quanto dura lo scatto
                        Speso_Scatto_Min_pag = 3600 * (Cliente_Db_Tar.Tariffa_Scatto / Cliente_Db_Tar.Tariffa_Prezzo)
                    End If
                    ' The price per Tariffa_Intervallo minutes is truncated like the happy-hour
                    ' charge. Example: Prezzo 6 with Intervallo 15 gives 6 / 4 = 1.5, which
                    ' becomes 1 with ratio 0.667, so 1 buys 900 * 0.667 = 600 seconds.
                    Min_pag = Cliente_Db_Tar.Tariffa_Prezzo / (60 / Cliente_Db_Tar.Tariffa_Intervallo)
                    Dim Intero2a As Object = Int(Min_pag) / Min_pag
                    Min_pag = Int(Min_pag)
                    Speso_Min_pag = 60 * Cliente_Db_Tar.Tariffa_Intervallo * Intero2a
            End Select


            If Scatto_Min_pag > 0 Then
                'se c'e scatto, verifico che ci sia distponibilita almento nello scatto
                If Cliente_.Saldo - Scatto_Min_pag + scoperto < 0 Then
                    'saldo non sufficiente
                    Pulisci_Login()
                    ' Refusals on the normal tariff append the customer id to nocredito.
                    Invia_Dati(azione, "nocredito_" & Cliente_.Id)
                    ANC.Close()
                    ANC_arc.Close()
                    Exit Sub
                End If
            Else
                'no scatto con modifica, verifico almeno nel prezzo al minuto
                If Cliente_.Saldo - Min_pag + scoperto < 0 Then
                    'saldo non sufficiente
                    Pulisci_Login()
                    Invia_Dati(azione, "nocredito_" & Cliente_.Id)
                    ANC.Close()
                    ANC_arc.Close()
                    Exit Sub
                End If
            End If

        End If
        Cliente_Abbonamenti = Cliente_.Abbonamento
        Cliente_Cognome = Cliente_.Cognome
        Cliente_Nome = Cliente_.Nome
        Cliente_SaldoAtt = Cliente_.Saldo
        Cliente_SaldoGo = Cliente_.Saldo
        Cliente_Speso = 0
        Cliente_Sicurezza = Cliente_.Sicurezza
        Cliente_Tariffa = Cliente_.Tariffa
        Cliente_id = Cliente_.Id
        Cliente_gruppo = Cliente_.Filtro_flash

        Login_Sicurezza_OnOff = "on"
        Login_Tipo_login = tipologin
        Login_Catena_Id = FrHome.var.Licenza_Catena
        Login_Filiale_Id = FrHome.var.Licenza_Filiale
        Login_User_Id = FrHome.var.Login_Id

        Login_Anagrafica_Id = Cliente_.Id
        Login_SmartCard_Id = 0
        Login_Prepagata_Id = 0
        Login_AConsumo = False

        Cliente_Limite = scoperto

        Dim sicurezza1 As New StringBuilder("")
        sicurezza1.Append(Cliente_.Id & vbTab)
        sicurezza1.Append(Cliente_.Cognome & vbTab)
        sicurezza1.Append(Cliente_.Nome & vbTab)
        sicurezza1.Append(Cliente_.Saldo & vbTab)
        sicurezza1.Append(Cliente_Db_Sic.Attivi & vbTab)
        ' Unlike the subscription reply, tabs inside Software become line feeds so they cannot
        ' split the payload fields.
        sicurezza1.Append(Replace(Cliente_Db_Sic.Software, vbTab, vbLf) & vbTab)

        If reinvio = False Then
            'invio dati
            Invia_Dati(azione, funz_txt.EncryptString128Bit(sicurezza1.ToString, funz_txt.TipoCri.Reg_File))
        Else
            Select Case azione
                Case 202
                    Invia_Dati(232, funz_txt.EncryptString128Bit(sicurezza1.ToString, funz_txt.TipoCri.Reg_File))
                Case 201
                    Invia_Dati(231, funz_txt.EncryptString128Bit(sicurezza1.ToString, funz_txt.TipoCri.Reg_File))
                Case 205
                    Invia_Dati(236, funz_txt.EncryptString128Bit(sicurezza1.ToString, funz_txt.TipoCri.Reg_File))
            End Select
        End If

        'registro inizio tempo in cliente

        Dim SecPaCon As Integer = 0
        ' The first charge is taken immediately and saved to the customer record. SecPaCon keeps
        ' it as an Integer for the web balance update at the end.
        If (Cliente_ArrHap.Count > 0) And (Min_gra > 0) Then
            'calcolo tempo
            Dim Secondi_accreditati As Single = 0

            If Scatto_Min_gra > 0 Then
                Cliente_.Saldo -= Scatto_Min_gra
                Cliente_.Rec_Mod(FrHome.var.Db_Conn, ANC)
                SecPaCon = Scatto_Min_gra
                'invio con crediti accreditati
                Cliente_SaldoAtt = Cliente_.Saldo
                Cliente_Speso += Scatto_Min_gra
                'se scatto maggiore portarlo al secondo
                Secondi_accreditati = Speso_Scatto_Min_gra
                ' The next tick falls when the seconds bought by this first charge run out.
                Login_NextScatto = Format(DateAdd(DateInterval.Second, Secondi_accreditati, Now), "yyyyMMddHHmmss")
                If Scatto_Min_gra > 0 Then
                    ' The planned end adds the seconds of every further whole charge the remaining
                    ' balance can pay; scoperto is not included.
                    Secondi_accreditati += Speso_Scatto_Min_gra * Int(Cliente_SaldoAtt / Scatto_Min_gra)
                End If
            Else
                Cliente_.Saldo -= Min_gra
                Cliente_.Rec_Mod(FrHome.var.Db_Conn, ANC)
                SecPaCon = Min_gra
                'invio con crediti accreditati
                Cliente_SaldoAtt = Cliente_.Saldo
                Cliente_Speso += Min_gra
                Secondi_accreditati = Speso_Min_gra
                Login_NextScatto = Format(DateAdd(DateInterval.Second, Secondi_accreditati, Now), "yyyyMMddHHmmss")
                If Min_gra > 0 Then
                    Secondi_accreditati += Speso_Min_gra * Int(Cliente_SaldoAtt / Min_gra)
                End If
            End If
            Login_FinePrevista = Format(DateAdd(DateInterval.Second, Secondi_accreditati - 1, Now), "yyyyMMddHHmmss")
            'invio con crediti accreditati
            Invia_Dati(209, Cliente_SaldoAtt & vbTab & Login_FinePrevista & Format(Now, "yyyyMMddHHmmss"))

        Else
            Dim Secondi_accreditati As Single = 0

            ' Same first-charge logic as the happy-hour branch, using the normal tariff amounts.
            If Scatto_Min_pag > 0 Then
                Cliente_.Saldo -= Scatto_Min_pag
                Cliente_.Rec_Mod(FrHome.var.Db_Conn, ANC)
                SecPaCon = Scatto_Min_pag
                'invio con crediti accreditati
                Cliente_SaldoAtt = Cliente_.Saldo
                Cliente_Speso += Scatto_Min_pag
                'se scatto maggiore portarlo al secondo
                Secondi_accreditati = Speso_Scatto_Min_pag
                Login_NextScatto = Format(DateAdd(DateInterval.Second, Secondi_accreditati, Now), "yyyyMMddHHmmss")
                If Scatto_Min_pag > 0 Then
                    Secondi_accreditati += Speso_Scatto_Min_pag * Int(Cliente_SaldoAtt / Scatto_Min_pag)
                End If

            Else
                Cliente_.Saldo -= Min_pag
                Cliente_.Rec_Mod(FrHome.var.Db_Conn, ANC)
                SecPaCon = Min_pag
                'invio con crediti accreditati
                Cliente_SaldoAtt = Cliente_.Saldo
                Cliente_Speso += Min_pag
                Secondi_accreditati = Speso_Min_pag
                Login_NextScatto = Format(DateAdd(DateInterval.Second, Secondi_accreditati, Now), "yyyyMMddHHmmss")
                If Min_pag > 0 Then
                    'se i minuti non sono scattati posso verificare
                    Secondi_accreditati += Speso_Min_pag * Int(Cliente_SaldoAtt / Min_pag)
                End If
            End If
            ' Example: Saldo 10 and a charge of 1 buying 600 seconds leave Saldo 9, for a total of
            ' 600 + 9 * 600 = 6000 seconds and an end at now + 5999.
            Login_FinePrevista = Format(DateAdd(DateInterval.Second, Secondi_accreditati - 1, Now), "yyyyMMddHHmmss")
            'invio con crediti accreditati
            Invia_Dati(209, Cliente_SaldoAtt & vbTab & Login_FinePrevista & Format(Now, "yyyyMMddHHmmss"))

        End If
        ANC.Close()
        ANC_arc.Close()
        ' The web balance is reduced by the first charge. SecPaCon holds the rounded charge, so a
        ' charge that rounds to 0 sends no update.
        If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 And FrHome.var.webok1 And SecPaCon > 0 Then
            funz_html.Aggiorna_Anagrafiche_Saldo(FrHome, FrHome.var.Licenza_Catena, FrHome.var.Licenza_Filiale, Login_Anagrafica_Id, SecPaCon * -1)
        End If

        ' Logs elapsed seconds since Momento to four decimals; only logins that reach the charging
        ' step get here.
        FrHome.test_AddLine(Postazione_Ip, "login cliente = " & FormatNumber(DateAndTime.Timer - Momento, 4))


    End Sub
#End Region

End Class
