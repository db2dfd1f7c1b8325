Imports System.Management
Imports System.IO
Imports System.Data.OleDb


Partial Public Class inav_postazione

    ''' <summary>
    ''' Dispatches one message from the peer by its action code azione, with dati as payload. Most
    ''' branches answer through Invia_Dati with another code, so the peer's replies drive multi-step
    ''' exchanges: the settings handshake, logins, logout and print billing. A code with no branch
    ''' falls through and does nothing.
    ''' </summary>
    Public Sub ricezione_dati_209(ByVal azione As Integer, ByVal dati As String)
        Select Case azione
            Case 1

            Case 2
                ric_Connessione(dati)
                ' Once the connection data is stored, the handshake starts with code 100. It
                ' carries three tab-terminated fields: "0", the Server_Valuta option and the
                ' current time as yyyyMMddHHmmss. Each later step answers the peer's echo of code
                ' n with code n+1.
                Invia_Dati(100, "0" & vbTab & FrHome.opz.Server_Valuta & vbTab & Format(Now(), "yyyyMMddHHmmss") & vbTab)
            ' Handshake chain: each time the peer replies with the code it just received, the next
            ' setting goes out under the next code. The order 100..116 is therefore fixed, and no
            ' step can be skipped or repeated out of turn.
            Case 100
                Invia_Dati(101, FrHome.var.Asp.Accesso)
            Case 101
                Invia_Dati(102, FrHome.var.Asp.Aspetto)
            Case 102
                Invia_Dati(103, FrHome.var.Asp.Descrizioni)
            Case 103
                Invia_Dati(104, FrHome.var.wallet_garden)
            Case 104
                ' Images go out in two rounds. First only "len:" and the byte count are sent, so a
                ' 2048-byte logo gives "len:2048". The peer's next answer under the same code then
                ' decides whether the image itself follows.
                Invia_Dati(105, "len:" & FrHome.var.Asp.Img_Logo.Length)
            Case 105
                ' A "send" reply sends the image under the same code, so the peer's next reply to
                ' that code advances the chain. Any text other than "send" skips the image and
                ' moves straight to the next length.
                If dati = "send" Then
                    Invia_Dati(105, FrHome.var.Asp.Img_Logo)
                Else
                    Invia_Dati(106, "len:" & FrHome.var.Asp.Img_Sfondo.Length)
                End If
            Case 106
                If dati = "send" Then
                    Invia_Dati(106, FrHome.var.Asp.Img_Sfondo)
                Else
                    Invia_Dati(107, "len:" & FrHome.var.Asp.Img_Desktop.Length)
                End If

            Case 107
                If dati = "send" Then
                    Invia_Dati(107, FrHome.var.Asp.Img_Desktop)
                Else
                    ' After the last image, the chain carries on with the unlock setting.
                    Invia_Dati(108, FrHome.opz.Postazioni_Sblocco)
                End If
            Case 108
                ' Only the first character of Postazioni_ConsentiDati is kept, and the
                ' authentication option follows it with no separator. The receiver has to split
                ' this field by position.
                Invia_Dati(109, Mid(FrHome.opz.Postazioni_ConsentiDati, 1, 1) & FrHome.opz.Postazioni_Autentificazione)
            Case 109
                Invia_Dati(110, FrHome.var.Asp.Processi)
            Case 110
                Invia_Dati(111, FrHome.var.processo_client)
            Case 111
                Invia_Dati(112, FrHome.opz.Server_Printer)
            Case 112
                ' Printer prices are reloaded through load_prezzo_printer just before sending, so
                ' the peer receives the current value and the shared field is refreshed too.
                FrHome.var.prezzo_stampanti = FrHome.load_prezzo_printer()
                Invia_Dati(113, FrHome.var.prezzo_stampanti)
            Case 113
                ' The bet value and its text travel as one field joined by a hyphen.
                Invia_Dati(114, FrHome.var.Scommesse & "-" & FrHome.var.Scommesse_txt)
            Case 114
                Invia_Dati(115, host_Ping())
            Case 115
                Invia_Dati(116, FrHome.var.Asp.Messaggio_Logout_Cliente)
            Case 116
                ' The chain ends by sending code 10 "ok". The peer's answer to it under code 10
                ' runs the connection-completion branch below.
                Invia_Dati(10, "ok")

            ' Second chain with the same content as 100..116, numbered 150..166. It ends with 199
            ' rather than 10, so this chain does not lead into the code 10 branch.
            Case 150
                Invia_Dati(151, FrHome.var.Asp.Accesso)
            Case 151
                Invia_Dati(152, FrHome.var.Asp.Aspetto)
            Case 152
                Invia_Dati(153, FrHome.var.Asp.Descrizioni)
            Case 153
                Invia_Dati(154, FrHome.var.wallet_garden)
            Case 154
                Invia_Dati(155, "len:" & FrHome.var.Asp.Img_Logo.Length)
            Case 155
                ' On "send" the image is sent; any other reply moves on to the background image
                ' length.
                If dati = "send" Then
                    Invia_Dati(105, FrHome.var.Asp.Img_Logo)
                Else
                    Invia_Dati(156, "len:" & FrHome.var.Asp.Img_Sfondo.Length)
                End If
            Case 156
                If dati = "send" Then
                    Invia_Dati(106, FrHome.var.Asp.Img_Sfondo)
                Else
                    Invia_Dati(157, "len:" & FrHome.var.Asp.Img_Desktop.Length)
                End If

            Case 157
                If dati = "send" Then
                    Invia_Dati(107, FrHome.var.Asp.Img_Desktop)
                Else
                    Invia_Dati(158, FrHome.opz.Postazioni_Sblocco)
                End If
            Case 158
                Invia_Dati(159, Mid(FrHome.opz.Postazioni_ConsentiDati, 1, 1) & FrHome.opz.Postazioni_Autentificazione)
            Case 159
                Invia_Dati(160, FrHome.var.Asp.Processi)
            Case 160
                ' In this chain the printer prices are reloaded one step earlier, at 160, and sent
                ' at 163.
                FrHome.var.prezzo_stampanti = FrHome.load_prezzo_printer()
                Invia_Dati(161, FrHome.var.processo_client)
            Case 161
                Invia_Dati(162, FrHome.opz.Server_Printer)
            Case 162
                Invia_Dati(163, FrHome.var.prezzo_stampanti)
            Case 163
                Invia_Dati(164, FrHome.var.Scommesse & "-" & FrHome.var.Scommesse_txt)
            Case 164
                Invia_Dati(165, host_Ping())
            Case 165
                Invia_Dati(166, FrHome.var.Asp.Messaggio_Logout_Cliente)
            Case 166
                Invia_Dati(199, "ok")

            ' Completes the handshake. It writes a trace line to login2.txt next to the executable
            ' and stores the station through Salva. It then resets the heartbeat time and login
            ' type, marks the station connected, answers with code 20 and loads the wifi settings.
            Case 10
                'Ricevo un LOGIN
                Dim db_debug As New class_debug
                db_debug.testo = "LOGIN --> REINVIA"
                db_debug.scrivi(Application.StartupPath & "\login2.txt")
                Salva()
                last_pong = Now()
                Login_Tipo_login = TipoLoginEnum.No
                Stato_Connessione = StatoConn_Enum.Connesso
                Invia_Dati(20, "")
                FrHome.load_Impo_wifi()
            Case 210
                'Ricevo un LOGIN
                Salva()


                'W AGGIUNTA DELLE ULTIME TAB
                last_pong = Now()
                ' Login pushed from the other side: the login type is reset and the station marked
                ' connected before the decrypted fields pick the login routine.
                Login_Tipo_login = TipoLoginEnum.No
                Stato_Connessione = StatoConn_Enum.Connesso

                ' The decrypted payload holds field 0 (id or card), field 1 (login type) and field
                ' 2 (optional value). Three tabs are appended before splitting, so the array
                ' always has at least four elements and aaaa(1) and aaaa(2) exist even when
                ' omitted. For example, "15<tab>2" becomes {"15","2","","",""}.
                Dim aaaa() As String = Split(funz_txt.DecryptString128Bit(dati, funz_txt.TipoCri.Reg_File) & vbTab & vbTab & vbTab, vbTab, -1, CompareMethod.Text)


                Dim cfr As Integer = 0
                'W # MODIFICA # se la proprietà in campo 2 è numerica posso fare l'optattive
                If IsNumeric(aaaa(2)) Then
                    ' cfr stays 0 unless field 2 is numeric and above zero: "25" sets 25, while
                    ' "-3" or "" leave 0. The value reaches every login routine as its last
                    ' argument.
                    If 0 + aaaa(2) > 0 Then cfr = 0 + aaaa(2)
                End If
                ' Adding 0 turns field 1 into a number before matching, and the case strings are
                ' converted to that number. So "02" and "2" both select the password branch.
                Select Case 0 + aaaa(1)
                    Case "1"
                        ' Val makes the id numeric before it enters the SQL text, so non-numeric
                        ' text becomes 0. The second argument is the action code the login runs
                        ' under: 202 for smart card, 201 for password, 236 for manual unlock with
                        ' balance.
                        login_Cliente_Conto("WHERE id = " & Val(aaaa(0)) & " AND onoff > 0", 202, TipoLoginEnum.SmartCard, True, cfr)

                    Case "2"
                        login_Cliente_Conto("WHERE id = " & Val(aaaa(0)) & " AND onoff > 0", 201, TipoLoginEnum.Password, True, cfr)
                    Case "3", "4"
                        login_Prepagata(aaaa(0), True, cfr)
                    Case "8"
                        login_Cliente_Conto("WHERE id = " & Val(aaaa(0)) & " AND onoff > 0", 236, TipoLoginEnum.SbloccoManualeSaldo, True, cfr)
                    Case "9"
                        login_Cliente_A_Debito(aaaa(0), True, cfr)
                    Case "10"
                        ' Type 10 ignores field 0 and logs in with the card number already held in
                        ' Login_tessera.
                        login_Prepagate_Wifi(Login_tessera, True, cfr)
                End Select

                Debug.WriteLine("STATO ---> " & Login_Tipo_login)
                ' Code 701 "OK" is sent after the login attempt whatever its outcome, including
                ' when field 1 matched no case.
                Invia_Dati(701, "OK")
            Case 21
                'heatbeat      
                last_pong = Now()
                ' Heartbeat: the pong time is always refreshed. A numeric payload that differs
                ' from the current state replaces it, and any new state other than navigation also
                ' clears the login type. A non-numeric payload changes nothing else.
                If IsNumeric(dati) Then
                    If 0 + dati <> Stato_Connessione Then
                        Stato_Connessione = CInt(0 + dati)
                        If Stato_Connessione <> StatoConn_Enum.Navigazione Then

                            If Login_Tipo_login <> TipoLoginEnum.No Then Login_Tipo_login = TipoLoginEnum.No
                        End If

                    End If
                End If

            Case 252
                'restart da server
                If dati = "ok" Then
                    Login_Tipo_login = TipoLoginEnum.No
                    ' "ok" puts the station into maintenance with no login and refreshes whichever
                    ' of the UcSch and UcLis views exist. Code 253 does the same but returns to
                    ' the connected state.
                    Stato_Connessione = StatoConn_Enum.Manutenzione
                    If Not IsNothing(UcSch) Then UcSch.Aggiorna_Stato()
                    If Not IsNothing(UcLis) Then UcLis.Aggiorna_Stato()
                End If
            Case 253
                'RESTART DA SERVER
                If dati = "ok" Then
                    Login_Tipo_login = TipoLoginEnum.No
                    Stato_Connessione = StatoConn_Enum.Connesso
                    If Not IsNothing(UcSch) Then UcSch.Aggiorna_Stato()
                    If Not IsNothing(UcLis) Then UcLis.Aggiorna_Stato()


                End If
            Case 301
                'Ricevo un logout
                If dati = "ok" Then
                    ' The station session is saved while the login fields still hold the customer
                    ' data, because Pulisci_Login runs last.
                    Salva_Sessione_Postazione()
                    Login_Tipo_login = TipoLoginEnum.No
                    Stato_Connessione = StatoConn_Enum.Disconnesso
                    ' When this station's IP equals the server IP and kiosk mode is on, the main
                    ' window is shown again in the taskbar.
                    If Postazione_Ip = FrHome.var.srv_ip And FrHome.isKiosk = True Then
                        FrHome.ShowInTaskbar = True
                        FrHome.Visible = True
                    End If
                    Pulisci_Login()

                End If
            Case 351
                'STOP DA SERVER
                If dati = "ok" Then
                    Login_Tipo_login = TipoLoginEnum.No


                    ' Restart (351) and close (352) assign the backing field _StatoConn instead of
                    ' the Stato_Connessione property. Here Pulisci_Login runs before the station
                    ' session is saved.
                    _StatoConn = StatoConn_Enum.Riavvia

                    Pulisci_Login()
                    Salva_Sessione_Postazione()
                End If
            Case 352
                'STOP DA SERVER
                If dati = "ok" Then
                    Login_Tipo_login = TipoLoginEnum.No

                    _StatoConn = StatoConn_Enum.Chiusura

                    Pulisci_Login()
                    Salva_Sessione_Postazione()
                End If
            Case 250
                'Ricevo un ping da client
                If Len(dati) > 4 Then
                    Login_MovId = 0
                    Login_Inizio = Format(Now(), "yyyyMMddHHmmss")
                    Login_Fine = Format(Now(), "yyyyMMddHHmmss")
                    Salva_Sessione_Navigazione(dati, True)
                    Stato_Connessione = StatoConn_Enum.Navigazione
                Else
                    If dati = "ciao" Then
                        Login_MovId = 0
                        Login_Inizio = Format(Now(), "yyyyMMddHHmmss")
                        Stato_Connessione = StatoConn_Enum.Navigazione
                        Salva_Sessione_Navigazione("", True)
                    End If
                End If
                ' When ftp.ini exists beside the executable, a one-line login record is written to
                ' a new file. ftp_interbiblio.exe is then started with that file name as argument.
                ' Errors appear in a message box and do not stop the rest of the branch.
                If File.Exists(Application.StartupPath & "\ftp.ini") = True Then
                    Try
                        ' Date parts are joined without zero padding. So hour 1 with minute 23 and
                        ' hour 12 with minute 3 give the same digits, and only the following parts
                        ' tell such names apart.
                        Dim nomefile As String = "Login_" & Now.Year & Now.Month & Now.Day & Now.Hour & Now.Minute & Now.Second & Now.Millisecond & ".txt"
                        Dim filename As String = Application.StartupPath & "\" & nomefile
                        Dim daconf As String = ""
                        daconf = Postazione_Ip
                        daconf = daconf & "|" & Cliente_gruppo
                        daconf = daconf & "|" & Login_Inizio.ToString
                        daconf = daconf & "|" & Cliente_Nome & " " & Cliente_Cognome
                        ' Record layout: station IP|group|start time|name surname|customer id|,
                        ' with a trailing pipe.
                        daconf = daconf & "|" & Cliente_id & "|"

                        Dim fs As New FileStream(filename, FileMode.Append, FileAccess.Write)
                        Dim InStream As New StreamWriter(fs)
                        InStream.BaseStream.Seek(0, SeekOrigin.End)
                        InStream.WriteLine(daconf)
                        InStream.Close()
                        Dim MyProcess As New Process
                        System.Diagnostics.Process.Start(Application.StartupPath & "\ftp_interbiblio.exe", nomefile)
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                End If

                ' When invia_cambio is set, the peer is told with 219 "ok" after the session start
                ' has been handled.
                If invia_cambio = True Then

                    Invia_Dati(219, "ok")
                End If

            Case 251
                ' Ricevo un logout
                'Salvo il tempo di uso della navigazione


                Dim dataora As String = Mid(Login_Inizio, 7, 2) & "/" & Mid(Login_Inizio, 5, 2) & "/" & Mid(Login_Inizio, 1, 4) & " " & Mid(Login_Inizio, 9, 2) & ":" & Mid(Login_Inizio, 11, 2) & ":" & Mid(Login_Inizio, 13, 2)

                ' Logout. The start time, stored as yyyyMMddHHmmss, is rearranged to
                ' day/month/year hour:minute:second so IsDate and CDate can read it. Characters
                ' 7-8 are the day, 5-6 the month, 1-4 the year and 9-14 the time. CDate follows
                ' the current culture, so the day-first layout matters.
                If IsDate(dataora) = True Then
                    Dim dataorad As Date = CDate(Mid(Login_Inizio, 7, 2) & "/" & Mid(Login_Inizio, 5, 2) & "/" & Mid(Login_Inizio, 1, 4) & " " & Mid(Login_Inizio, 9, 2) & ":" & Mid(Login_Inizio, 11, 2) & ":" & Mid(Login_Inizio, 13, 2))
                    Login_Fine = Format(Now(), "yyyyMMddHHmmss")
                    ' The duration is counted in whole seconds from start to now; a session
                    ' started 90 seconds ago gives 90.
                    Login_Durata = DateDiff(DateInterval.Second, dataorad, Now())

                    If Login_Tipo_login = TipoLoginEnum.PrepagataWifi Then
                        Dim mydb As New cl_mysql
                        mydb.Fr_home = FrHome
                        mydb.apri()
                        ' Wifi prepaid sessions also get a row in the MySQL velritec table.
                        ' Backslashes and quotes in the card number are doubled so it fits the
                        ' quoted literal. The duration is written as an integer.
                        mydb.sql = "INSERT INTO gestionale.velritec (tessera,ora_login,ora_logout,durata) VALUES ('" & Replace(Replace(Login_tessera, "\", "\\"), "'", "''") & "','" & Login_Inizio & "','" & Login_Fine & "'," & Int(Login_Durata) & ");"
                        mydb.esegui_comando()
                        mydb.chiudi()
                    End If
                Else
                    ' An unreadable start time resets both times to now with zero duration instead
                    ' of stopping the logout.
                    Login_Inizio = Format(Now(), "yyyyMMddHHmmss")
                    Login_Fine = Format(Now(), "yyyyMMddHHmmss")
                    Login_Durata = 0
                End If
                If Login_Tipo_login = TipoLoginEnum.PrepagataWifi Then
                    ' For wifi prepaid logouts, a payload starting with "ciao" has the card number
                    ' right after it, and both are cut off. With card "AB12" the first 8
                    ' characters go and the data starts at position 9.
                    If Mid(dati, 1, 4) = "ciao" Then
                        dati = Mid(dati, 5 + Len(Login_tessera))
                    End If
                End If

                ' Rebuilds the payload in 100-character blocks, stopping after the first all-blank
                ' block, which is still included. 250 characters give (250+99)\100 = 3 blocks. If
                ' block 2 is blank, block 3 is dropped. An empty payload gives no blocks and an
                ' empty string.
                Dim dati2 As String = ""
                For i As Integer = 0 To ((Len(dati) + 99) \ 100) - 1
                    dati2 = dati2 & Mid(dati, 1 + (i * 100), 100)
                    If Trim(Mid(dati, 1 + (i * 100), 100)) = "" Then
                        Exit For
                    End If
                Next
                ' Chain and branch ids are copied before Salva_Sessione_Navigazione runs, then
                ' passed to the print-balance record.
                Dim cataid As Integer = comodo_Login_Catena_Id
                Dim filid As Integer = comodo_Login_Filiale_Id

                Salva_Sessione_Navigazione(dati2, True)

                ' Login_ExtraVal accumulates the print charges made under code 524. When there are
                ' any, a print-balance record is saved with flag 0 if the customer balance is
                ' negative and 1 otherwise.
                If Login_ExtraVal > 0 Then
                    If Cliente_SaldoAtt < 0 Then

                        Salva_Sessione_stampa_saldo("", True, Login_Anagrafica_Id, Cliente_Cognome & " " & Cliente_Nome, Login_ExtraVal, cataid, filid, 0)
                    Else

                        Salva_Sessione_stampa_saldo("", True, Login_Anagrafica_Id, Cliente_Cognome & " " & Cliente_Nome, Login_ExtraVal, cataid, filid, 1)
                    End If

                End If

                Dim mynoml As String = Cliente_Nome & " " & Cliente_Cognome


                ' Same export as at login but with the end time. There is no Try here, so an
                ' exception leaves the method before the login below is cleared.
                If File.Exists(Application.StartupPath & "\ftp.ini") = True Then

                    Dim nomefile As String = "Logout_" & Now.Year & Now.Month & Now.Day & Now.Hour & Now.Minute & Now.Second & Now.Millisecond & ".txt"
                    Dim filename As String = Application.StartupPath & "\" & nomefile
                    Dim daconf As String = ""
                    daconf = Postazione_Ip
                    daconf = daconf & "|" & Cliente_gruppo
                    daconf = daconf & "|" & Login_Fine.ToString
                    daconf = daconf & "|" & Cliente_Nome & " " & Cliente_Cognome
                    daconf = daconf & "|" & Cliente_id & "|"

                    Dim fs As New FileStream(filename, FileMode.Append, FileAccess.Write)
                    Dim InStream As New StreamWriter(fs)
                    InStream.BaseStream.Seek(0, SeekOrigin.End)
                    InStream.WriteLine(daconf)
                    InStream.Close()
                    Dim MyProcess As New Process
                    System.Diagnostics.Process.Start(Application.StartupPath & "\ftp_interbiblio.exe", nomefile)
                End If

                ' Login data are cleared only after the session and print records above have used
                ' them. The station then returns to connected and the cash session is reloaded.
                Pulisci_Login()
                Login_Tipo_login = TipoLoginEnum.No
                Stato_Connessione = StatoConn_Enum.Connesso

                Carica_Sessione_Cassa()

                ' An optional logout message set on the server is shown with the station's
                ' personal name.
                If FrHome.var.Asp.Messaggio_Logout_Server <> "" Then
                    MsgBox("MESSAGGIO AUTOMATICO DALLA POSTAZIONE " & Postazione_NomePcPers & ": " & FrHome.var.Asp.Messaggio_Logout_Server, MsgBoxStyle.Information)
                End If
            Case 201
                'Ricevo un LOGIN
                'INFATTI LUI INVIA DATI FASULLO X MANDARE UNA CONFERMA
                'LOGIN 10 prendo nome utente e password e vedo se anagrafica o wifi
                Dim dtx() As String = Split(funz_txt.DecryptString128Bit(dati, funz_txt.TipoCri.Reg_File), vbTab)
                'W 18/07/2011
                dtx(0) = Replace(dtx(0), "'", "''", 1, -1, vbBinaryCompare)
                ' The payload decrypts to user<tab>password. Quotes are doubled and all spaces
                ' removed in both. The password is then encrypted with the Pwd key, because the
                ' customer record stores it in that form (see code 239).
                dtx(0) = Replace(dtx(0), " ", "", 1, -1, vbBinaryCompare)
                dtx(1) = Replace(dtx(1), "'", "''", 1, -1, vbBinaryCompare)
                dtx(1) = Replace(dtx(1), " ", "", 1, -1, vbBinaryCompare)

                ' The received code 201 is handed on as the login's action code.
                login_Cliente_Conto("WHERE Login_Uid = '" & dtx(0) & "' AND Login_Pwd = '" & funz_txt.EncryptString128Bit(Trim(dtx(1)), funz_txt.TipoCri.Pwd) & "' AND onoff > 0", azione, TipoLoginEnum.Password, False, 0)
            ' The prepaid login variants differ in input handling: 203 decrypts the payload first,
            ' while 204, 211 and 240 pass it through unchanged.
            Case 203
                'Ricevo un LOGIN
                'LOGIN 10 prendo nome utente e password e vedo se anagrafica o wifi
                login_Prepagata(funz_txt.DecryptString128Bit(dati, funz_txt.TipoCri.Reg_File), False, 0)
            Case 204
                'Ricevo un LOGIN
                'LOGIN 10 prendo nome utente e password e vedo se anagrafica o wifi
                login_Prepagate_New_Cli(dati, False, 0)
            Case 211
                'Ricevo un LOGIN
                'LOGIN 10 prendo nome utente e password e vedo se anagrafica o wifi
                Login_Prepagate_Old_Cli(dati, False, 0)
            Case 240
                'Ricevo un LOGIN
                'LOGIN 10 prendo nome utente e password e vedo se anagrafica o wifi
                login_Prepagate_Wifi(dati, False, 0)
            Case 220

            Case 202
                ' Smart card login. A payload starting with "CRS" is read in clear as card number
                ' and password. Any other payload is decrypted here with the Reg_File key and
                ' again below with the Sc key.
                If Mid(dati, 1, 3) <> "CRS" Then

                    dati = funz_txt.DecryptString128Bit(dati, funz_txt.TipoCri.Reg_File)
                End If

                ' dati <= "" holds only for an empty string, so only a payload that decrypts to
                ' nothing is rejected here with "error".
                If dati <= "" Then


                    Invia_Dati(202, "error")
                    Exit Sub
                End If
                'faccio decifrare qua e poi mando lo SC cosi vedo al primo colpo se almeno è inteso
                'Gestione slot
                If Mid(dati, 1, 3) <> "CRS" Then
                    ' The second decryption yields a fixed-width record. Chars 1-4 hold the
                    ' version, 5-14 the chain and 15-24 the branch. Then come two 8-digit ids at
                    ' 25-32 and 33-40, the second being the smart card id.
                    Dim data_app As String = funz_txt.DecryptString128Bit(dati, funz_txt.TipoCri.Sc)

                    Select Case Mid(data_app, 1, 4)
                        Case "v001"
                            ' A card from this same chain and branch is looked up locally by its
                            ' id. The customer found through its User_Id logs in; a card id with
                            ' no local record gets "error".
                            If (0 + Mid(data_app, 5, 10) = FrHome.var.Licenza_Catena And 0 + Mid(data_app, 15, 10) = FrHome.var.Licenza_Filiale) Then
                                Dim idsmart As Integer = 0 + Mid(data_app, 33, 8)
                                Dim db_smart As New db_smartcard(FrHome.var.Db_Conn, idsmart, Nothing)
                                ' db_smartcard is loaded by id, and an Id equal to idsmart shows
                                ' the record was found.
                                If db_smart.Id = 0 + idsmart Then
                                    login_Cliente_Conto("WHERE id = " & db_smart.User_Id & " AND onoff > 0", 202, TipoLoginEnum.SmartCard, False, 0)

                                Else

                                    Invia_Dati(202, "error")
                                End If


                            Else

                                'W LOGIN VERIFICO SE E U GRUPPO E GESTISCO IL LOGIN

                                If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 And FrHome.var.Licenza_Catena = 0 + Mid(data_app, 5, 10) Then
                                    ' A card from another branch of the same chain is accepted
                                    ' only when the licence string contains "<scd>". All four
                                    ' numbers then go to login_Cliente_Catena; otherwise the reply
                                    ' is "error".
                                    login_Cliente_Catena(0 + Mid(data_app, 5, 10), 0 + Mid(data_app, 15, 10), 0 + Mid(data_app, 25, 8), 0 + Mid(data_app, 33, 8), False)
                                Else



                                    Invia_Dati(202, "error")
                                End If

                            End If


                        ' Any version tag other than "v001" is answered with "error".
                        Case Else
                            'VERSIONE NON VALIDA => INVIA ERRORE VERSIONE SBAGLIATA
                            Invia_Dati(202, "error")

                    End Select
                Else
                    'EA
                    'VERIFICO SE CON CARD O NO
                    Dim db_conn As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
                    ' CRS form: after the three-letter prefix, characters up to the first "_" form
                    ' the card number. Everything after it, with underscores removed, is the
                    ' password, so "CRS12345_ab_c" gives "12345" and "abc". With no "_" the
                    ' password stays Nothing, which VB compares equal to "".
                    db_conn.Open()
                    Dim db_dataset_cli As New db_anagrafiche
                    Dim utente As Byte = 0
                    Dim varcrs As String
                    Dim varpwd As String
                    For vari = 4 To Len(dati)
                        If Mid(dati, vari, 1) = "_" Then utente = 1
                        If utente = 0 Then varcrs = varcrs & Mid(dati, vari, 1)
                        If utente = 1 Then
                            If Mid(dati, vari, 1) <> "_" Then
                                varpwd = varpwd & Mid(dati, vari, 1)
                            End If
                        End If
                    Next
                    db_dataset_cli.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE Crs_numero='" & Replace(varcrs, "'", "''") & "'", db_conn)
                    If db_dataset_cli.Id > 0 Then
                        Dim db_dataset_smartcard As New db_smartcard(FrHome.var.Db_Conn, db_dataset_cli.SmartCard, db_conn)
                        db_conn.Close()
                        ' The password is compared in clear with Sc_Pwd, which code 239 stores
                        ' unencrypted. The connection is already closed before the login call.
                        If db_dataset_smartcard.Sc_Pwd = varpwd Then
                            login_Cliente_Conto("WHERE id = " & db_dataset_cli.Id & " AND onoff > 0", 202, TipoLoginEnum.SmartCard, False, 0)
                        Else
                            Invia_Dati(202, "error")
                        End If
                    Else
                        db_conn.Close()
                        Invia_Dati(202, "error")
                        Exit Sub
                    End If
                End If
            Case 260
                'W VISUALIZZO I PROCESSI
                If FrHome.Pan_List.Visible = True Then
                    If Not IsNothing(UcLis) Then

                        Dim tproc As New Fr_Processi
                        tproc.UcPos = Me
                        tproc.Proc = dati
                        tproc.Show()
                    End If

                End If

                If FrHome.Pan_Sch.Visible = True Then
                    If Not IsNothing(UcSch) Then
                        Dim tproc As New Fr_Processi
                        tproc.UcPos = Me
                        tproc.Proc = dati
                        tproc.Show()
                    End If
                End If
            Case 254

                'W CAMBIO SESSIONE
                dati = funz_txt.DecryptString128Bit(dati, funz_txt.TipoCri.Reg_File)
                ' The decrypted payload is fixed-width: chars 1-20 movement id, 21-40 user, 41-60
                ' password, 61-80 e-mail, and 81 onward HTML. Only the id and the HTML are used
                ' below.
                Debug.WriteLine(Mid(dati, 1, 100))

                Dim varidmov As Integer = 0 + Trim(Mid(dati, 1, 20))
                Dim varuid As String = Trim(Mid(dati, 21, 20))
                Dim varpwd As String = Trim(Mid(dati, 41, 20))
                Dim varemail As String = Trim(Mid(dati, 61, 20))
                Dim varhtml As String = Trim(Mid(dati, 81))

                Debug.WriteLine("idmov: " & varidmov)
                ' The movement is looked up first in the current database and, if absent, in the
                ' archive by its former id (idold). An id of 0, or one found in neither, writes
                ' nothing.
                If varidmov > 0 Then
                    'cerco cquale mov è
                    Dim db_conn_a As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
                    db_conn_a.Open()

                    Dim db_mov As New db_mov

                    db_mov.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE id = " & varidmov, db_conn_a)
                    If db_mov.Id > 0 Then
                        ' The folder is named after today's date in "yy MM dd" form, not the
                        ' movement's date. The file name is the movement start time and station IP
                        ' with .weblog, and a StreamWriter on an existing path overwrites it.
                        If Not Directory.Exists(FrHome.var.Db_Path & "\sessioni") Then Directory.CreateDirectory(FrHome.var.Db_Path & "\sessioni")
                        If Not Directory.Exists(FrHome.var.Db_Path & "\sessioni\" & Format(Now(), "yy MM dd")) Then Directory.CreateDirectory(FrHome.var.Db_Path & "\sessioni\" & Format(Now(), "yy MM dd"))
                        Dim fls As StreamWriter
                        fls = New StreamWriter(FrHome.var.Db_Path & "\sessioni\" & Format(Now(), "yy MM dd") & "\" & db_mov.DataOraInizio & "-" & db_mov.Pos_Ip & ".weblog")
                        fls.Write(varhtml)
                        fls.Close()
                    Else
                        Dim db_conn_arc As New OleDb.OleDbConnection(FrHome.var.Db_Arc_Conn)
                        db_conn_arc.Open()

                        db_mov = New db_mov
                        db_mov.Rec_FindFirst(FrHome.var.Db_Arc_Conn, "WHERE idold = " & varidmov, db_conn_arc)
                        If db_mov.Id > 0 Then
                            If Not Directory.Exists(FrHome.var.Db_Path & "\sessioni") Then Directory.CreateDirectory(FrHome.var.Db_Path & "\sessioni")
                            If Not Directory.Exists(FrHome.var.Db_Path & "\sessioni\" & Format(Now(), "yy MM dd")) Then Directory.CreateDirectory(FrHome.var.Db_Path & "\sessioni\" & Format(Now(), "yy MM dd"))
                            Dim fls As StreamWriter
                            fls = New StreamWriter(FrHome.var.Db_Path & "\sessioni\" & Format(Now(), "yy MM dd") & "\" & db_mov.DataOraInizio & "-" & db_mov.Pos_Ip & ".weblog")
                            fls.Write(varhtml)
                            fls.Close()

                        End If
                        db_conn_arc.Close()
                    End If
                    db_conn_a.Close()
                End If

            Case 215
                'W18
                'LOGIN GETTONIERA
                Dim dtx() As String = Split(funz_txt.DecryptString128Bit(dati, funz_txt.TipoCri.Reg_File), vbTab)

                ' Coin-box login: same parsing and password encryption as code 201, but handled by
                ' Gettoniera_Cliente_Conto.
                dtx(0) = Replace(dtx(0), "'", "''", 1, -1, vbBinaryCompare)
                dtx(0) = Replace(dtx(0), " ", "", 1, -1, vbBinaryCompare)
                dtx(1) = Replace(dtx(1), "'", "''", 1, -1, vbBinaryCompare)

                dtx(1) = Replace(dtx(1), " ", "", 1, -1, vbBinaryCompare)
                Gettoniera_Cliente_Conto("WHERE Login_Uid = '" & dtx(0) & "' AND Login_Pwd = '" & funz_txt.EncryptString128Bit(Trim(dtx(1)), funz_txt.TipoCri.Pwd) & "' AND onoff > 0", azione, TipoLoginEnum.Password, False, 0)
            Case 216
                ' Coin-box smart card login, always with double decryption (no CRS form). It uses
                ' the same fixed-width layout and checks as code 202, and every failure is
                ' answered under 216.
                dati = funz_txt.DecryptString128Bit(dati, funz_txt.TipoCri.Reg_File)
                'Ricevo i dati dello SmartCard e vedo se è valido


                If dati > "" Then
                    'faccio decifrare qua e poi mando lo SC cosi vedo al primo colpo se almeno è inteso
                    'Gestione slot
                    Dim data_app As String = funz_txt.DecryptString128Bit(dati, funz_txt.TipoCri.Sc)

                    Select Case Mid(data_app, 1, 4)
                        Case "v001"
                            If (0 + Mid(data_app, 5, 10) = FrHome.var.Licenza_Catena And 0 + Mid(data_app, 15, 10) = FrHome.var.Licenza_Filiale) Then
                                Dim idsmart As Integer = 0 + Mid(data_app, 33, 8)
                                Dim db_smart As New db_smartcard(FrHome.var.Db_Conn, idsmart, Nothing)
                                If db_smart.Id = 0 + idsmart Then
                                    Gettoniera_Cliente_Conto("WHERE id = " & db_smart.User_Id & " AND onoff > 0", azione, TipoLoginEnum.SmartCard, False, 0)

                                Else

                                    Invia_Dati(216, "error")
                                End If


                            Else

                                'W LOGIN VERIFICO SE E U GRUPPO E GESTISCO IL LOGIN

                                If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 And FrHome.var.Licenza_Catena = 0 + Mid(data_app, 5, 10) Then
                                    Gettoniera_Cliente_Catena(0 + Mid(data_app, 5, 10), 0 + Mid(data_app, 15, 10), 0 + Mid(data_app, 25, 8), 0 + Mid(data_app, 33, 8), False)
                                Else


                                    Invia_Dati(216, "error")

                                End If

                            End If


                        Case Else
                            'VERSIONE NON VALIDA => INVIA ERRORE VERSIONE SBAGLIATA
                            Invia_Dati(216, "error")

                    End Select
                Else
                    Invia_Dati(216, "error")
                End If


            Case 217
                'E208
                'contiene la somma di più banconote
                dati = funz_txt.DecryptString128Bit(dati, funz_txt.TipoCri.Reg_File)
                ' Four tabs are appended so ricdata has at least five elements. The fields reach
                ' ricarica_Gettoniera in the order 0, 2, 1, 3.
                Dim ricdata() As String = Split(dati & vbTab & vbTab & vbTab & vbTab, vbTab, -1, CompareMethod.Text)
                ricarica_Gettoniera(0 + ricdata(0), 0 + ricdata(2), 0 + ricdata(1), ricdata(3))


            Case 504

                ' Balance query for customer id dati. With "<scd>" in the licence, the online
                ' balance is fetched first and copied to the local record when it differs.
                Dim iduserc As Integer = CInt(dati)
                Dim db_conn As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
                db_conn.Open()

                Dim db_dataset_cli As New db_anagrafiche(FrHome.var.Db_Conn, iduserc, db_conn)


                If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 Then
                    Dim saldoweb As String = ""
                    ' The query key is chain, branch and customer id, each padded to 6 digits: 12,
                    ' 3 and 45 give "000012000003000045".
                    Dim filid As String = Format(FrHome.var.Licenza_Catena, "000000") & Format(FrHome.var.Licenza_Filiale, "000000") & Format(db_dataset_cli.Id, "000000")

                    ' Select Case True picks the first server flagged available, so websrv1 wins
                    ' when both are. With neither, saldoweb stays empty and nothing is updated.
                    Select Case True
                        Case FrHome.var.webok1
                            'W modifica server online -----------------------------------------------------------------------------------------
                            saldoweb = funz_html.Leggi(FrHome.var.websrv1 & "anagrafiche.asp?v200" & filid)
                        Case FrHome.var.webok2
                            saldoweb = funz_html.Leggi(FrHome.var.websrv2 & "anagrafiche.asp?v200" & filid)

                    End Select

                    Dim retval1 As String = Mid(saldoweb, 1, 3)
                    ' The reply must start with "wok"; characters 4-13 hold the balance.
                    If retval1 = "wok" Then
                        If db_dataset_cli.Saldo <> 0 + Mid(saldoweb, 4, 10) Then

                            db_dataset_cli.Saldo = 0 + Mid(saldoweb, 4, 10)
                            db_dataset_cli.Rec_Mod(FrHome.var.Db_Conn, db_conn)


                        End If

                    End If

                End If


                db_conn.Close()


                ' The connection is reopened and the record read again, so the balance sent is
                ' what the database holds after any update. Nothing is sent when the id is not
                ' found.
                db_conn.Open()

                Dim db_dataset_cli_curr As New db_anagrafiche
                db_dataset_cli_curr.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE id = " & iduserc, db_conn)
                If db_dataset_cli_curr.Id > 0 Then


                    Invia_Dati(504, db_dataset_cli_curr.Saldo.ToString)

                End If
                db_conn.Close()

                'ricarica anagrafica
            Case 501

                Dim db_conn As New OleDb.OleDbConnection(FrHome.var.Db_Conn)

                db_conn.Open()

                Dim vart As Single = 1
                Dim vart2 As Single
                'INDIVIDUO LA TIPOLOGIA
                Dim numericod2 As String
                Dim numericoud2 As String
                Dim varsaldo2 As String

                ' Scans "id=balance/amount-sign". "15=300/50-+" gives id "15", balance "300",
                ' amount "50" and sign "+". The third loop starts on the "/", which is removed
                ' afterwards, and the sign is simply the payload's last character.
                For vart = 1 To Len(dati)
                    If Mid(dati, vart, 1) = "=" Then
                        Exit For
                    End If
                    numericod2 = numericod2 & Mid(dati, vart, 1)
                Next
                For vart2 = vart + 1 To Len(dati)

                    If Mid(dati, vart2, 1) = "/" Then

                        Exit For
                    End If
                    numericoud2 = numericoud2 + Mid(dati, vart2, 1)
                Next
                numericoud2 = Replace(numericoud2, "/", "", 1, -1, vbBinaryCompare)
                For vart = vart2 To Len(dati)

                    If Mid(dati, vart, 1) = "-" Then

                        Exit For
                    End If
                    varsaldo2 = varsaldo2 + Mid(dati, vart, 1)
                Next
                varsaldo2 = Replace(varsaldo2, "/", "", 1, -1, vbBinaryCompare)
                Dim varsignstr2 As String = Mid(dati, Len(dati), 1)


                Dim ValCliente As Single = numericod2
                'CONTROLLO SE E UN CLIENTE

                Dim dataset_Cliente As New db_anagrafiche

                dataset_Cliente.Id = ValCliente
                dataset_Cliente.Rec_Find(FrHome.var.Db_Conn, Nothing)

                Dim intestazione2 As String = dataset_Cliente.Cognome & " " & dataset_Cliente.Nome

                'SCARICO L'ACCREDITO DAL DB
                dataset_Cliente.Saldo = CInt(numericoud2)


                ' The balance is replaced outright with CInt(numericoud2), not adjusted, before
                ' Rec_Mod writes it.
                dataset_Cliente.Rec_Mod(FrHome.var.Db_Conn, Nothing)
                dataset_Cliente = Nothing
                db_conn.Close()

                ' The print record gets the id, amount, new balance, "Cognome Nome" and sign.
                Salva_Sessione_stampa(CStr(ValCliente), varsaldo2, True, numericoud2, intestazione2, varsignstr2)
                'ricarica anagrafica

            Case 505
                'leggo le info cliebnte

                Dim db_conn3 As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
                ' Sends "Nome Cognome" for customer id dati; the Single turns the text id into a
                ' number for the query. An unknown id gets no reply.
                db_conn3.Open()
                Dim dataset_Cliente As New db_anagrafiche
                Dim valcliente As Single = CStr(dati)
                dataset_Cliente.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE id = " & valcliente, db_conn3)
                If dataset_Cliente.Id > 0 Then
                    Invia_Dati(505, dataset_Cliente.Nome & " " & dataset_Cliente.Cognome)
                End If
                db_conn3.Close()
            Case 506
                Dim varbari As Single = 0
                Dim numericod2 As String
                Dim varsignstr2 As String
                ' "id=amount": characters before the first "=" go to varsignstr2 (the customer
                ' id), those after it to numericod2 (the amount). Later "=" signs are dropped, so
                ' "42=500" gives id 42 and amount "500".
                For varr = 1 To Len(dati)

                    If Mid(dati, varr, 1) = "=" Then
                        varbari = 1
                    Else

                        If varbari = 1 Then numericod2 = numericod2 & Mid(dati, varr, 1)
                        If varbari = 0 Then varsignstr2 = varsignstr2 & Mid(dati, varr, 1)

                    End If


                Next

                Dim idccr As Single = varsignstr2

                Dim db_conn3 As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
                db_conn3.Open()
                Dim db_datasetc As New db_anagrafiche
                db_datasetc.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE id = " & idccr, db_conn3)

                db_datasetc.Id = idccr
                ' The record is then reloaded by Id through Rec_Find, so the name comes from that
                ' second read.
                db_datasetc.Rec_Find(FrHome.var.Db_Conn, Nothing)


                Dim intestazione3 As String = db_datasetc.Cognome & " " & db_datasetc.Nome

                db_conn3.Close()

                ' The recharge print receives the amount, the id and "Cognome Nome".
                ricarica_Prepagate_stampa(numericod2, idccr, intestazione3)

            Case 503

            'chiamata da stampa
            Case 507
                Dim db_conn3 As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
                db_conn3.Open()
                Dim db_datasets As New db_prepagate
                db_datasets.Codice = dati
                ' Prepaid card balance looked up by code; an unknown code gets no reply.
                db_datasets.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE codice='" & Replace(dati, "'", "''") & "'", db_conn3)
                If db_datasets.Id > 0 Then
                    Invia_Dati(507, db_datasets.Saldo)

                End If
                db_conn3.Close()
                db_conn3 = Nothing
                db_datasets = Nothing
            Case 502
                Dim db_conn3 As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
                db_conn3.Open()
                Dim db_datasets As New db_prepagate
                Dim vart As Single = 1
                Dim numericod2 As String
                Dim numericoud2 As String
                ' "code=amount" is split at the first "=", with later ones dropped, and the amount
                ' is taken off the card balance. "AB7=200" on a balance of 1000 leaves 800. An
                ' unknown code changes nothing and sends nothing.
                For varc As Integer = 1 To Len(dati)
                    If Mid(dati, varc, 1) = "=" Then
                        vart = 2
                    Else
                        If vart = 1 Then
                            numericod2 = numericod2 & Mid(dati, varc, 1)
                        Else
                            numericoud2 = numericoud2 & Mid(dati, varc, 1)
                        End If
                    End If


                Next
                db_datasets.Codice = numericod2
                db_datasets.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE codice='" & Replace(numericod2, "'", "''") & "'", db_conn3)
                If db_datasets.Id > 0 Then

                    db_datasets.Saldo = db_datasets.Saldo - numericoud2
                    db_datasets.Rec_Mod(FrHome.var.Db_Conn, db_conn3)

                End If

                db_conn3.Close()
                db_conn3 = Nothing
                db_datasets = Nothing


            Case 508
                ' Two fixed 14-character fields are passed on: chars 1-14 and 15-28, with an empty
                ' third argument.
                ricarica_prepagate_prepagata(Mid(dati, 1, 14), Mid(dati, 15, 14), "")
            Case 509
                Dim cnt As Single = 1

                Dim numericod2 As String
                Dim numericod3 As String
                Dim numericod4 As String
                Dim prezzounitario As String
                Dim numericod5 As String
                Dim extra As String

                ' Underscore-separated fields 1-6 fill numericod2, numericod3, numericod4,
                ' numericod5, extra and prezzounitario in that order. Further fields are ignored,
                ' and "__" yields an empty field.
                For var1 = 1 To Len(dati)
                    If Mid(dati, var1, 1) = "_" Then
                        cnt = cnt + 1
                    Else
                        Select Case cnt
                            Case 1
                                numericod2 = numericod2 & Mid(dati, var1, 1)

                            Case 2
                                numericod3 = numericod3 & Mid(dati, var1, 1)

                            Case 3
                                numericod4 = numericod4 & Mid(dati, var1, 1)

                            Case 4
                                numericod5 = numericod5 & Mid(dati, var1, 1)

                            Case 5
                                extra = extra & Mid(dati, var1, 1)

                            Case 6
                                prezzounitario = prezzounitario & Mid(dati, var1, 1)

                        End Select

                    End If
                Next

                ' The unit price is formatted with two decimals before registration, so "1.5"
                ' becomes "1.50" under a culture with "." as decimal mark.
                FrHome.registro_stampa_add(numericod2, numericod3, numericod4, numericod5, FormatNumber(prezzounitario, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault), extra)

            Case 510
                Dim cnt As Integer = 1
                Dim var1u As Integer
                Dim numericod2 As String


                Dim numericod3 As String
                Dim numericod4 As String
                Dim numericod5 As String
                Dim prezzounitario As String

                Dim sogg As String
                Dim ini As String
                Dim fin As String


                ' Underscore fields copied into the local login state: 1 name, 2 surname, 3 login
                ' type (also kept as text), 4 balance, 5 extra, 6 start, 7 end, 8 customer id.
                For var1u = 1 To Len(dati)
                    If Mid(dati, var1u, 1) = "_" Then
                        cnt = cnt + 1
                    Else
                        If cnt = 1 Then numericod2 = numericod2 & Mid(dati, var1u, 1)
                        If cnt = 2 Then numericod3 = numericod3 & Mid(dati, var1u, 1)
                        If cnt = 3 Then prezzounitario = prezzounitario & Mid(dati, var1u, 1)
                        If cnt = 4 Then numericod4 = numericod4 & Mid(dati, var1u, 1)
                        If cnt = 5 Then sogg = sogg & Mid(dati, var1u, 1)
                        If cnt = 6 Then ini = ini & Mid(dati, var1u, 1)
                        If cnt = 7 Then fin = fin & Mid(dati, var1u, 1)
                        If cnt = 8 Then numericod5 = numericod5 & Mid(dati, var1u, 1)
                    End If
                Next


                Cliente_Nome = numericod2
                ' Fields 3, 4, 5 and 8 pass through CInt, so they must be numeric. Both views are
                ' refreshed once everything is copied.
                Cliente_SaldoAtt = CInt(numericod4)
                Cliente_Extra = CInt(sogg)
                Login_Anagrafica_Id = CInt(numericod5)
                Cliente_Cognome = numericod3
                Login_Tipo_login = CInt(prezzounitario)
                Login_ExtraTxt = prezzounitario
                Login_Inizio = ini
                Login_Fine = fin
                If Not IsNothing(UcLis) Then UcLis.Aggiorna_Stato()
                If Not IsNothing(UcSch) Then UcSch.Aggiorna_Stato()


            Case 262

                ' The navigation data is saved with the flag False, unlike the True used at
                ' session start and logout.
                Salva_Sessione_Navigazione(dati, False)
            Case 239


                Dim sepmis As Boolean = False
                Dim var1u As Integer
                Dim numericod2 As String
                Dim numericoud2 As String

                ' "id;password": text before the first ";" is the customer id, text after it the
                ' new password, and later ";" are dropped.
                For var1u = 1 To Len(dati)

                    If Mid(dati, var1u, 1) = ";" Then
                        sepmis = True
                    Else

                        If sepmis <> True Then
                            numericod2 = numericod2 & Mid(dati, var1u, 1)
                        Else

                            numericoud2 = numericoud2 & Mid(dati, var1u, 1)
                        End If
                    End If
                Next
                ' Only the customer logged in on this station changes his own password.
                If Int(numericod2) <> Login_Anagrafica_Id Then Exit Select

                Dim db_conn As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
                db_conn.Open()
                Dim db_user As New db_anagrafiche
                db_user.Id = Int(numericod2)
                db_user.Rec_Find(FrHome.var.Db_Conn, Nothing)
                ' pwd_change is set to 1. The customer record gets the password encrypted with the
                ' Pwd key, the form that login 201 compares against.
                db_user.pwd_change = 1

                db_user.Login_Pwd = funz_txt.EncryptString128Bit(numericoud2, funz_txt.TipoCri.Pwd)

                db_user.Rec_Mod(FrHome.var.Db_Conn, db_conn)

                Dim db_smart As New db_smartcard
                db_smart.Id = db_user.SmartCard
                db_smart.Rec_Find(FrHome.var.Db_Conn, db_conn)


                ' The smart card record keeps the same password in clear, the form the CRS login
                ' in code 202 compares against.
                db_smart.Sc_Pwd = numericoud2

                db_smart.Rec_Mod(FrHome.var.Db_Conn, db_conn)


                db_conn.Close()

                ' 239 "ok" is sent only after both records are written; a mismatching id sends
                ' nothing.
                Invia_Dati(239, "ok")

            Case 219

            Case 512


            Case 213
                Dim varcrs As String

                Dim db_conn As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
                db_conn.Open()

                Dim db_dataset_cli As New db_anagrafiche
                Dim utente As Byte = 0
                ' Here the whole rest from character 4 becomes the card number, underscores
                ' included, because utente never leaves 0.
                For vari = 4 To Len(dati)
                    If utente = 0 Then
                        varcrs = varcrs & Mid(dati, vari, 1)
                    End If
                Next
                db_dataset_cli.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE Crs_numero='" & Replace(varcrs, "'", "''") & "'", db_conn)
                If db_dataset_cli.Id > 0 Then



                    Dim db_dataset_smartcard As New db_smartcard(FrHome.var.Db_Conn, db_dataset_cli.SmartCard, db_conn)
                    db_conn.Close()

                    ' "pwd" or "nopwd" tells the peer whether the card's stored password is
                    ' non-empty.
                    If db_dataset_smartcard.Sc_Pwd > "" Then
                        Invia_Dati(213, "pwd")
                    Else
                        Invia_Dati(213, "nopwd")

                    End If
                Else
                    ' Unknown card: the CRS and NAS options are reloaded. When crs_impo_1 is "S",
                    ' the card is searched in the MySQL anagrafica_sms table; otherwise 202
                    ' "error" is sent.
                    db_conn.Close()
                    FrHome.opz.load_crs(FrHome)
                    FrHome.opz.load_nas(FrHome)
                    If FrHome.var.crs_impo_1 = "S" Then
                        Dim db_mysql As New cl_mysql

                        db_mysql.Fr_home = FrHome
                        ' If the MySQL connection cannot be opened, or anagrafica_find finds
                        ' nothing, no reply is sent.
                        If db_mysql.apri() = True Then
                            db_mysql.sql = "SELECT nome,cognome,sesso,nato_citta,nato_data,nazionalita,res_indirizzo,res_cap,res_citta,res_prov,res_nazione,res_tel,res_mail,doc_desc,doc_num,doc_rilasc_il,doc_rilasc_da,doc_scadenza,login_uid, login_pwd, login_scadenza,tariffa, abbonamento, sicurezza, extra, annotazioni, lastagg, onoff,crs_numero FROM gestionale.anagrafica_sms WHERE crs_numero='" & Replace(Replace(varcrs, "\", "\\"), "'", "''") & "';"
                            If db_mysql.anagrafica_find(db_mysql.sql) = True Then
                                'LOGIN CON LA CARTA APPENA TROVATA
                                Dim db_conn_crs As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
                                db_conn_crs.Open()
                                Dim db_cli_crs As New db_anagrafiche
                                Dim utente_crs As Byte = 0
                                Dim crs_num As String
                                Dim crs_pwd As String
                                ' The local lookup is repeated with the card number cut at the
                                ' first "_" and the password after it, as in code 202. A matching
                                ' password logs in under 202, a wrong one sends nothing.
                                For varj = 4 To Len(dati)
                                    If Mid(dati, varj, 1) = "_" Then utente_crs = 1
                                    If utente_crs = 0 Then crs_num = crs_num & Mid(dati, varj, 1)
                                    If utente_crs = 1 Then
                                        If Mid(dati, varj, 1) <> "_" Then
                                            crs_pwd = crs_pwd & Mid(dati, varj, 1)
                                        End If
                                    End If
                                Next
                                db_cli_crs.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE Crs_numero='" & Replace(crs_num, "'", "''") & "'", db_conn_crs)
                                If db_cli_crs.Id > 0 Then
                                    Dim db_smart_crs As New db_smartcard(FrHome.var.Db_Conn, db_cli_crs.SmartCard, db_conn_crs)
                                    db_conn_crs.Close()
                                    If db_smart_crs.Sc_Pwd = crs_pwd Then
                                        login_Cliente_Conto("WHERE id = " & db_cli_crs.Id & " AND onoff > 0", 202, TipoLoginEnum.SmartCard, False, 0)
                                    End If
                                Else
                                    db_conn_crs.Close()
                                    Invia_Dati(202, "error")
                                    Exit Sub
                                End If
                            End If
                        Else
                            'errore mysql

                        End If
                    Else
                        Invia_Dati(202, "error")
                        Exit Sub
                    End If
                End If


            Case 521
                Dim nomestampante As String
                ' A "RE-" prefix marks a report print: it is stripped and Stampa_report set. Code
                ' 522 "ok" then asks for the copy count.
                If Mid(dati, 1, 3) = "RE-" Then
                    nomestampante = Mid(dati, 4, Len(dati))
                    Stampa_report = True
                Else
                    nomestampante = dati
                    Stampa_report = False
                End If
                stampa_nome_stampante = nomestampante
                Invia_Dati(522, "ok")
            Case 522
                ' The copy count is kept as text until the job arrives under code 524.
                stampa_copie = dati
            Case 523

            Case 524


                Dim numcop As Integer

                ' numcop is Val(stampa_copie) in both branches, so "0" or non-numeric text gives
                ' zero copies and a zero charge.
                If Val(stampa_copie) = 1 Then
                    numcop = 1
                Else
                    numcop = Val(stampa_copie)
                End If
                Dim id_sessione As Integer = 1
                Dim ss As String = ""
                Dim db_conn_prn3 As OleDb.OleDbConnection = Nothing
                Dim db_conn_extra As OleDb.OleDbConnection = Nothing

                Try


                    ' The page counter rises before the report check. A report refused because
                    ' stampa_report is off still counts and leaves without a job.
                    Cliente_num_stampa = Cliente_num_stampa + 1
                    If Stampa_report = True Then
                        If FrHome.var.stampa_report = False Then Exit Sub
                    End If
                    db_conn_prn3 = New OleDb.OleDbConnection(FrHome.var.Db_Stampe)
                    db_conn_prn3.Open()
                    Dim db_stp As New db_stampe
                    db_stp.Id_Cliente = Cliente_id
                    db_stp.Nome_PC = comodo_Postazione_NomePcPers
                    db_stp.Nome_Stampante = stampa_nome_stampante
                    ' The job points to the file in the station's interstampa share, as \\<station
                    ' IP>\interstampa\<dati>. It is stored with state "A", time yyyyMMddHHmmss and
                    ' session Login_MovId.
                    db_stp.Stampa_byte = "\\" & Postazione_Ip & "\interstampa\" & dati
                    db_stp.Stampa_Copie = CStr(numcop)
                    db_stp.Stampa_Stato = "A"
                    db_stp.Stampa_Data = Format(Now(), "yyyyMMddHHmmss")
                    db_stp.Stampa_pag = Cliente_num_stampa
                    db_stp.Nometxt = Cliente_Nome & " " & Cliente_Cognome
                    db_stp.Id_sessione = Login_MovId

                    db_stp.Rec_Add(FrHome.var.Db_Stampe, False, db_conn_prn3)
                    db_stp = Nothing

                    db_conn_prn3.Close()
                    If Stampa_report = False Then
                        ' Only non-report prints are charged: printer price times copies, e.g. 50
                        ' × 3 = 150. The balance falls by 150 and Login_ExtraVal rises by 150,
                        ' which the logout under code 251 records.
                        Dim prezzo As Integer = FrHome.load_prezzo_print(stampa_nome_stampante) * numcop


                        Cliente_SaldoAtt = Cliente_SaldoAtt - prezzo
                        Login_ExtraVal = Login_ExtraVal + prezzo
                        If Not IsNothing(UcSch) Then UcSch.Aggiorna_Stato()
                        If Not IsNothing(UcLis) Then UcLis.Aggiorna_Stato()


                        'Necessaria solo per affitto prepagate
                        Calcolo_Fine()
                        ' The print register gets "0", the printer, the station name, the customer
                        ' name, the total price and 1.
                        FrHome.registro_stampa_add("0", stampa_nome_stampante, Postazione_NomePcPers, Cliente_Nome & " " & Cliente_Cognome, prezzo, 1)

                        'controllo se rimuovere i soldi al cliente
                        db_conn_extra = New OleDb.OleDbConnection(FrHome.var.Db_Conn)
                        db_conn_extra.Open()

                        ' The new balance goes to the prepaid card for PrepagataNew logins and to
                        ' the customer record otherwise; either way the navigation session is
                        ' saved.
                        If Login_Tipo_login = TipoLoginEnum.PrepagataNew Then
                            'Rimuovo l'accredito al server
                            Cliente_Speso = Cliente_Speso + prezzo
                            'AGGIORNO LA VARIABILE
                            'scarico l'accredito dal DB
                            Dim db_credito As New db_prepagate(FrHome.var.Db_Conn, Login_Prepagata_Id, db_conn_extra)
                            db_credito.Saldo = Cliente_SaldoAtt

                            db_credito.Rec_Mod(FrHome.var.Db_Conn, db_conn_extra)
                            Salva_Sessione_Navigazione("", True)
                        Else

                            Dim db_dataset_Cliente As New db_anagrafiche
                            db_dataset_Cliente.Id = Login_Anagrafica_Id

                            db_dataset_Cliente.Rec_Find(FrHome.var.Db_Conn, db_conn_extra)


                            'SCARICO L'ACCREDITO DAL DB
                            db_dataset_Cliente.Saldo = Cliente_SaldoAtt


                            db_dataset_Cliente.Rec_Mod(FrHome.var.Db_Conn, db_conn_extra)

                            Salva_Sessione_Navigazione("", True)
                            'modifica x web

                            If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 And (FrHome.var.webok1 = True Or FrHome.var.webok2 = True) And prezzo > 0 Then
                                Dim invioweb As String
                                Dim filid As String = Format(Login_Catena_Id, "000000") & Format(Login_Filiale_Id, "000000") & Format(Login_Anagrafica_Id, "000000")
                                Select Case True
                                    Case FrHome.var.webok1
                                        'W modifica server online -----------------------------------------------------------------------------------------
                                        invioweb = funz_html.InviaPost(FrHome.var.websrv1 & "anagrafiche.asp?agg2" & filid & prezzo, "valore=-" & prezzo)
                                    Case FrHome.var.webok2
                                        invioweb = funz_html.InviaPost(FrHome.var.websrv2 & "anagrafiche.asp?agg2" & filid & prezzo, "valore=-" & prezzo)

                                End Select
                            End If
                        End If

                        db_conn_extra.Close()
                    End If
                Catch ex As Exception
                    ' Any exception closes whichever connections were created and appears in a
                    ' message box. Balance changes already made in memory before the failure
                    ' remain.
                    If Not IsNothing(db_conn_prn3) Then db_conn_prn3.Close()
                    If Not IsNothing(db_conn_extra) Then db_conn_extra.Close()
                    MsgBox(ex.Message)
                End Try

        End Select

    End Sub


End Class
