Imports VelriTec.funz_txt
Imports System.Net.Sockets
Imports System.IO.Ports
Imports AxbsSocketLibrary

Partial Public Class inav_postazione

    ''' <summary>
    ''' Dispatches one received message by its numeric action code. The 100–116 and 150–166 chains
    ''' send configuration one item at a time. Codes 201–240 and 202 call the login helpers, 250 and
    ''' 251 open and close a navigation session, and the 5xx codes handle balances, top-ups and
    ''' print records. Codes 202 and 213 can leave the Select through GoTo to the card blocks after
    ''' Exit Sub. Every other handled code ends at Exit Sub, and unknown codes do nothing.
    ''' </summary>
    Sub ricezione_dati_206(ByVal azione As Integer, ByVal dati As String)

        ' Every incoming action and payload is written to the home form's test log under this
        ' station's IP before any handling, so unhandled codes are logged too.
        FrHome.test_AddLine(Me.Postazione_Ip, "ric = " & azione & " -> " & dati)
        Select Case azione
            Case 1
                'il cliente inizia la richiesta con posizione ip per idetificare il client
            Case 2
                ' Registers the client connection from the payload, then starts the configuration
                ' handshake with code 100. That payload is tab-separated: "0", the server currency
                ' option and the current time as fourteen digits (yyyyMMddHHmmss), with a trailing
                ' tab.
                Call ric_Connessione(dati) 'da client

                Call Invia_Dati(100, "0" & vbTab & FrHome.opz.Server_Valuta & vbTab & Format(Now, "yyyyMMddHHmmss") & vbTab)
            ' In this chain each received code N is answered with the next code and the next item.
            ' The client sets the pace by replying with the code it was last sent, so the sequence
            ' runs 100, 101 and so on up to 116, then ends with 10.
            Case 100

                Call Invia_Dati(101, FrHome.var.Asp.Accesso)
            Case 101

                Call Invia_Dati(102, FrHome.var.Asp.Aspetto)

            Case 102

                Call Invia_Dati(103, FrHome.var.Asp.Descrizioni)
            Case 103

                Call Invia_Dati(104, FrHome.var.wallet_garden)
            Case 104

                ' Only the logo size is sent here, as "len:" followed by the Length value; for
                ' example, a length of 2048 gives "len:2048". The client answers under 105 to say
                ' whether it wants the content.
                Call Invia_Dati(105, "len:" & FrHome.var.Asp.Img_Logo.Length)
            Case 105

                ' A reply of "send" gets the logo itself under the same code 105. The client's
                ' next 105 reply that is not "send" moves on to the background size under 106. The
                ' same two-step exchange (size first, then optional content) is repeated for 106
                ' and 107.
                If dati = "send" Then
                    Call Invia_Dati(105, FrHome.var.Asp.Img_Logo)
                Else
                    Call Invia_Dati(106, "len:" & FrHome.var.Asp.Img_Sfondo.Length)
                End If
            Case 106
                If dati = "send" Then
                    Call Invia_Dati(106, FrHome.var.Asp.Img_Sfondo)
                Else
                    Call Invia_Dati(107, "len:" & FrHome.var.Asp.Img_Desktop.Length)
                End If
            Case 107
                If dati = "send" Then
                    Call Invia_Dati(107, FrHome.var.Asp.Img_Desktop)

                Else
                    ' Once the desktop image is done or skipped, the station unlock option goes
                    ' out under 108.
                    Call Invia_Dati(108, FrHome.opz.Postazioni_Sblocco)
                End If
            Case 108


                ' Only the first character of the ConsentiDati option is kept, and it is placed in
                ' front of the authentication option. If ConsentiDati is empty, Mid returns "" and
                ' only the authentication value is sent.
                Call Invia_Dati(109, Mid(FrHome.opz.Postazioni_ConsentiDati, 1, 1) & FrHome.opz.Postazioni_Autentificazione)

            Case 109

                Call Invia_Dati(110, FrHome.var.Asp.Processi)
            Case 110
                ' The printer price list is reloaded into the shared var on every handshake before
                ' the client process value is sent, so the client gets prices that are current at
                ' connection time.
                FrHome.var.prezzo_stampanti = FrHome.load_prezzo_printer

                Call Invia_Dati(111, FrHome.var.processo_client)
            Case 111

                Call Invia_Dati(112, FrHome.opz.Server_Printer)
            Case 112
                ' The Scommesse flag and text are joined with "-". This chain goes from 112
                ' straight to 114; code 113 is not used.
                Call Invia_Dati(114, FrHome.var.Scommesse & "-" & FrHome.var.Scommesse_txt)
            Case 114

                Call Invia_Dati(115, Me.host_Ping())


            Case 115

                Call Invia_Dati(116, FrHome.var.Asp.Messaggio_Logout_Cliente)
            Case 116

                ' The 100 chain ends with "ok" under code 10. When the client echoes 10 back, Case
                ' 10 below finishes the first login handshake.
                Call Invia_Dati(10, "ok")

            ' The 150 chain sends the same items in the same order as the 100 chain, using codes
            ' offset by 50, and ends with 199 instead of 10.
            Case 150

                Call Invia_Dati(151, FrHome.var.Asp.Accesso)
            Case 151

                Call Invia_Dati(152, FrHome.var.Asp.Aspetto)

            Case 152

                Call Invia_Dati(153, FrHome.var.Asp.Descrizioni)
            Case 153

                Call Invia_Dati(154, FrHome.var.wallet_garden)
            Case 154

                Call Invia_Dati(155, "len:" & FrHome.var.Asp.Img_Logo.Length)
            Case 155

                If dati = "send" Then
                    Call Invia_Dati(105, FrHome.var.Asp.Img_Logo)
                Else
                    Call Invia_Dati(156, "len:" & FrHome.var.Asp.Img_Sfondo.Length)
                End If
            Case 156
                If dati = "send" Then
                    Call Invia_Dati(106, FrHome.var.Asp.Img_Sfondo)
                Else
                    Call Invia_Dati(157, "len:" & FrHome.var.Asp.Img_Desktop.Length)
                End If
            Case 157
                If dati = "send" Then
                    Call Invia_Dati(107, FrHome.var.Asp.Img_Desktop)

                Else
                    Call Invia_Dati(158, FrHome.opz.Postazioni_Sblocco)
                End If
            Case 158


                Call Invia_Dati(159, Mid(FrHome.opz.Postazioni_ConsentiDati, 1, 1) & FrHome.opz.Postazioni_Autentificazione)

            Case 159

                Call Invia_Dati(160, FrHome.var.Asp.Processi)
            Case 160
                FrHome.var.prezzo_stampanti = FrHome.load_prezzo_printer

                Call Invia_Dati(161, FrHome.var.processo_client)
            Case 161

                Call Invia_Dati(162, FrHome.opz.Server_Printer)
            Case 162
                Call Invia_Dati(164, FrHome.var.Scommesse & "-" & FrHome.var.Scommesse_txt)
            Case 164

                Call Invia_Dati(165, Me.host_Ping())
            Case 165

                Call Invia_Dati(166, FrHome.var.Asp.Messaggio_Logout_Cliente)
            Case 166

                ' No Case 199 is handled in this method, so this chain ends without the state
                ' changes that Case 10 makes.
                Call Invia_Dati(199, "ok")

            ' Completes the first handshake. It writes a line to login2.txt, saves, and resets
            ' last_pong so the ping timing restarts. It then marks the station as connected with
            ' no login, sends code 20 with an empty payload, and reloads the wifi settings.
            Case 10
                Dim logclass As New class_debug
                logclass.testo = "LOGIN --> REINVIA"
                logclass.scrivi(Application.StartupPath & "\login2.txt")
                Call Me.Salva()
                last_pong = Now
                Me.Login_Tipo_login = TipoLoginEnum.No ' ho gia fatto il login
                Me.Stato_Connessione = StatoConn_Enum.Connesso
                Call Me.Invia_Dati(20, "")
                FrHome.load_Impo_wifi()
            ' Restores a login after a reconnect. It applies the same reset as Case 10, then
            ' decrypts the payload into tab-separated fields: id, login type and a number.
            Case 210
                Salva()
                last_pong = Now
                Me.Login_Tipo_login = TipoLoginEnum.No ' ho gia fatto il login
                Me.Stato_Connessione = StatoConn_Enum.Connesso
                ' Three tabs are added before splitting so that indexes 0 to 3 exist even when
                ' fields are missing. For example, "15<tab>2" becomes "15<tab>2<tab><tab><tab>",
                ' which splits into {"15","2","","",""}.
                Dim tots = Split(DecryptString128Bit(dati, TipoCri.Reg_File) & vbTab & vbTab & vbTab, vbTab, , CompareMethod.Text)
                Dim numero As Integer = 0
                ' numero stays 0 unless the third field is numeric and greater than zero. "0 +
                ' text" makes VB convert the string to a number.
                If IsNumeric(tots(2)) Then
                    If (0 + tots(2)) > 0 Then
                        numero = 0 + tots(2)
                    End If
                End If

                ' "0 + tots(1)" turns the type field into a number before it is compared with the
                ' string labels, so the second field must be numeric text.
                Select Case 0 + tots(1)
                    ' Each type maps to a helper and, where one is given, a reply code: 1 smart
                    ' card (202), 2 password (201), 3 and 4 prepaid, 8 manual balance unlock
                    ' (236), 9 debit, 10 wifi. All of them get True and numero. Any other type
                    ' logs nobody in, but 701 is still sent.
                    Case "1"
                        'scd
                        Call Me.login_Cliente_Conto("WHERE id = " & Val(tots(0)) & " AND onoff > 0", 202, TipoLoginEnum.SmartCard, True, numero)
                    Case "2"
                        'ana
                        Call Me.login_Cliente_Conto("WHERE id = " & Val(tots(0)) & " AND onoff > 0", 201, TipoLoginEnum.Password, True, numero)
                    Case "3", "4"
                        Call Me.login_Prepagata(tots(0), True, numero)
                    Case "8"
                        'prepagate no password
                        Call Me.login_Cliente_Conto("WHERE id = " & Val(tots(0)) & " AND onoff > 0", 236, TipoLoginEnum.SbloccoManualeSaldo, True, numero)
                    Case "9"
                        'prepagate a debito
                        Call Me.login_Cliente_A_Debito(tots(0), True, numero)
                    Case "10"
                        ' The wifi restore uses the card number already stored in Login_tessera,
                        ' not the id from the payload.
                        Call login_Prepagate_Wifi(Login_tessera, True, numero)
                End Select
                Debug.WriteLine("STATO ---> " & Me.Login_Tipo_login)
                Me.Invia_Dati(701, "OK")

            ' Status report from the client. last_pong is refreshed for any payload. A numeric
            ' payload that differs from the current state replaces Stato_Connessione, and any
            ' state other than Navigazione also clears the login type. A non-numeric payload
            ' changes nothing else.
            Case 21

                last_pong = Now
                If IsNumeric(dati) Then
                    If (0 + dati) <> Me.Stato_Connessione Then
                        Me.Stato_Connessione = 0 + dati

                        If Me.Stato_Connessione <> StatoConn_Enum.Navigazione Then
                            If Me.Login_Tipo_login <> TipoLoginEnum.No Then
                                Me.Login_Tipo_login = TipoLoginEnum.No
                            End If
                        End If
                    End If
                End If
            ' An "ok" confirmation puts the station in maintenance with no login, then refreshes
            ' whichever of UcSch and UcLis exist so that they show the new state.
            Case 252
                If dati = "ok" Then
                    Me.Login_Tipo_login = TipoLoginEnum.No ' ho gia fatto il login
                    Me.Stato_Connessione = StatoConn_Enum.Manutenzione

                    If Not IsNothing(UcSch) Then UcSch.Aggiorna_Stato()
                    If Not IsNothing(UcLis) Then UcLis.Aggiorna_Stato()
                End If
            ' An "ok" confirmation returns the station to Connesso with no login and refreshes the
            ' same two views.
            Case 253
                If dati = "ok" Then
                    Me.Login_Tipo_login = TipoLoginEnum.No ' ho gia fatto il login
                    Me.Stato_Connessione = StatoConn_Enum.Connesso
                    If Not IsNothing(UcSch) Then UcSch.Aggiorna_Stato()
                    If Not IsNothing(UcLis) Then UcLis.Aggiorna_Stato()
                End If
            ' Shutdown confirmation. The station session is saved before the state is set to
            ' Disconnesso. When this station's IP is the server IP and the home form runs in kiosk
            ' mode, that form is shown again and placed in the taskbar.
            Case 301 ' SPEGNI PC
                If dati = "ok" Then
                    Me.Salva_Sessione_Postazione()
                    Me.Login_Tipo_login = TipoLoginEnum.No ' ho gia fatto il login
                    Me.Stato_Connessione = StatoConn_Enum.Disconnesso
                    If Postazione_Ip = FrHome.var.srv_ip And FrHome.isKiosk Then
                        FrHome.ShowInTaskbar = True
                        FrHome.Visible = True
                    End If

                    Me.Pulisci_Login()
                End If
            ' Restart and program close (352) assign _StatoConn directly, while 301 assigns
            ' Stato_Connessione. They also clear the login before saving the station session,
            ' which is the reverse of 301's order.
            Case 351 ' RIAVVIA
                If dati = "ok" Then
                    Me.Login_Tipo_login = TipoLoginEnum.No ' ho gia fatto il login
                    Me._StatoConn = StatoConn_Enum.Riavvia
                    Me.Pulisci_Login()
                    Me.Salva_Sessione_Postazione()
                End If
            Case 352 ' chiudi prog
                If dati = "ok" Then
                    Me.Login_Tipo_login = TipoLoginEnum.No ' ho gia fatto il login
                    Me._StatoConn = StatoConn_Enum.Chiusura
                    Me.Pulisci_Login()
                    Me.Salva_Sessione_Postazione()
                End If
            ' Session start. A payload longer than 4 characters is saved as navigation data, with
            ' start and end both set to now. The exact text "ciao" starts an empty session and
            ' sets only the start. Any other short payload leaves the session untouched, but the
            ' ftp export below still runs.
            Case 250
                If Len(dati) > 4 Then
                    Login_MovId = 0
                    Login_Inizio = Format(Now, "yyyyMMddHHmmss")
                    Login_Fine = Format(Now, "yyyyMMddHHmmss")
                    Salva_Sessione_Navigazione(dati, True)
                    Stato_Connessione = StatoConn_Enum.Navigazione
                Else
                    If dati = "ciao" Then
                        Login_MovId = 0
                        Login_Inizio = Format(Now, "yyyyMMddHHmmss")
                        Stato_Connessione = StatoConn_Enum.Navigazione
                        Call Salva_Sessione_Navigazione("", True)
                    End If

                End If

                ' When ftp.ini exists next to the program, a one-line record is written to a new
                ' Login_ file. The record is pipe-separated (IP|group|start|name surname|id|), and
                ' the file name is passed as the argument to ftp_interbiblio.exe.
                If System.IO.File.Exists(Application.StartupPath & "\ftp.ini") = True Then
                    Try
                        Dim testofile As String
                        ' The file name is made from the date and time parts, written without zero
                        ' padding, followed by the milliseconds.
                        Dim nomefile As String = "Login_" & Date.Now.Year & Date.Now.Month & Date.Now.Day & Date.Now.Hour & Date.Now.Minute & Date.Now.Second & Date.Now.Millisecond & ".txt"
                        Dim fileLocale As String = Application.StartupPath & "\" & nomefile
                        testofile = ""
                        testofile = Postazione_Ip
                        testofile = testofile & "|" & (Cliente_gruppo)
                        testofile = testofile & "|" & (Login_Inizio).ToString
                        testofile = testofile & "|" & Cliente_Nome & " " & Cliente_Cognome
                        testofile = testofile & "|" & (Cliente_id) & "|"
                        Dim fs As New System.IO.FileStream(fileLocale, IO.FileMode.Append, IO.FileAccess.Write)
                        Dim sr As New System.IO.StreamWriter(fs)
                        sr.BaseStream.Seek(0, IO.SeekOrigin.End) ' Aggiungi in coda al file
                        sr.WriteLine(testofile)
                        ' Close the file
                        sr.Close()
                        Dim spa As New Process
                        'nome dell'applicazione da aprire 
                        Process.Start(Application.StartupPath & "\ftp_interbiblio.exe", nomefile)
                        ' The file is moved into FlashStart only on the run that creates that
                        ' folder. Once the folder exists, later files stay in the startup folder.
                        ' The move also happens right after the external program has been started
                        ' with the file's name.
                        If Not System.IO.Directory.Exists(Application.StartupPath & "\FlashStart") Then
                            System.IO.Directory.CreateDirectory(Application.StartupPath & "\FlashStart")
                            Dim fileOri As String = Application.StartupPath & "\" & nomefile
                            Dim fileDest As String = Application.StartupPath & "\FlashStart\" & nomefile
                            System.IO.File.Move(fileOri, fileDest)
                        End If
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try

                End If
            ' Session end. Login_Inizio, held as yyyyMMddHHmmss, is rearranged to "DD/MM/YYYY
            ' hh:mm:ss" text so that IsDate and CDate can parse it. Day comes before month, so the
            ' result depends on the system's date format.
            Case 251
                Dim bi = Mid(Login_Inizio, 7, 2) & "/" & Mid(Login_Inizio, 5, 2) & "/" & Mid(Login_Inizio, 1, 4) & " " & Mid(Login_Inizio, 9, 2) & ":" & Mid(Login_Inizio, 11, 2) & ":" & Mid(Login_Inizio, 13, 2)

                If IsDate(bi) Then
                    Dim DateValue As Date = CDate(Mid(Login_Inizio, 7, 2) & "/" & Mid(Login_Inizio, 5, 2) & "/" & Mid(Login_Inizio, 1, 4) & " " & Mid(Login_Inizio, 9, 2) & ":" & Mid(Login_Inizio, 11, 2) & ":" & Mid(Login_Inizio, 13, 2))

                    Me.Login_Fine = Format(Now, "yyyyMMddHHmmss")
                    ' The duration is the whole number of seconds from the parsed start to now.
                    Me.Login_Durata = DateDiff(DateInterval.Second, DateValue, Now)
                    ' For wifi prepaid logins, the card, start, end and whole-second duration are
                    ' also inserted into MySQL. Backslashes in the card number are doubled, then
                    ' single quotes.
                    If Me.Login_Tipo_login = TipoLoginEnum.PrepagataWifi Then
                        Dim sql_client As New cl_mysql
                        sql_client.Fr_home = FrHome
                        sql_client.apri()
                        sql_client.sql = "INSERT INTO gestionale.velritec (tessera,ora_login,ora_logout,durata) VALUES ('" & Replace(Replace(Me.Login_tessera, "\", "\\"), "'", "''") & "','" & Me.Login_Inizio & "','" & Me.Login_Fine & "'," & Int(Me.Login_Durata) & ");"
                        sql_client.esegui_comando()
                        sql_client.chiudi()

                    End If

                Else
                    ' If the stored start cannot be parsed, start and end are both set to now and
                    ' the duration to 0, and nothing is written to MySQL.
                    Me.Login_Inizio = Format(Now, "yyyyMMddHHmmss")
                    Me.Login_Fine = Format(Now, "yyyyMMddHHmmss")
                    Me.Login_Durata = 0
                End If

                If Me.Login_Tipo_login = TipoLoginEnum.PrepagataWifi Then
                    ' For wifi logins, a payload starting with "ciao" carries the card number
                    ' straight after it. Mid from 5 plus the card length drops both; for example,
                    ' card "AB12" and "ciaoAB12xyz" leave "xyz".
                    If Mid(dati, 1, 4) = "ciao" Then
                        dati = Mid(dati, (5 + Len(Me.Login_tessera)))
                    End If
                End If
                Dim ris As String = ""
                Dim ciclo As Integer
                ' The payload is copied in 100-character blocks. (Len + 99) \ 100 rounds up, so
                ' 250 characters give blocks 0 to 2. Copying stops at the first block that is
                ' blank after Trim, and that blank block has already been added to ris. An empty
                ' payload copies nothing.
                For ciclo = 0 To ((Len(dati) + 99) \ 100) - 1
                    ris = ris & Mid(dati, (1 + (ciclo * 100)), 100)
                    If Trim(Mid(dati, (1 + (ciclo * 100)), 100)) = "" Then GoTo abcd
                Next

abcd:
                ' The chain and branch ids are read into locals before the navigation session is
                ' saved, so the balance print gets the values held at this point.
                Dim mycatid As Integer = Me.comodo_Login_Catena_Id
                Dim myfilid As Integer = Me.comodo_Login_Filiale_Id
                Call Salva_Sessione_Navigazione(ris, True)
                ' A positive extra value is recorded through the balance print. The last argument
                ' is 0 when the current balance is negative and 1 otherwise.
                If Me.Login_ExtraVal > 0 Then
                    If Me.Cliente_SaldoAtt < 0 Then
                        Call Salva_Sessione_stampa_saldo("", True, Me.Login_Anagrafica_Id, Cliente_Cognome & " " & Cliente_Nome, Me.Login_ExtraVal, mycatid, myfilid, 0)
                    Else
                        Call Salva_Sessione_stampa_saldo("", True, Me.Login_Anagrafica_Id, Cliente_Cognome & " " & Cliente_Nome, Me.Login_ExtraVal, mycatid, myfilid, 1)
                    End If
                End If
                Dim nomecliente As String = Cliente_Nome & " " & Cliente_Cognome


                ' This is the same ftp export as at session start, but with a Logout_ file and the
                ' end time. There is no Try here, so a file or process error leaves the method
                ' before the login is cleared.
                If System.IO.File.Exists(Application.StartupPath & "\ftp.ini") = True Then
                    Dim testofile As String
                    Dim nomefile As String = "Logout_" & Date.Now.Year & Date.Now.Month & Date.Now.Day & Date.Now.Hour & Date.Now.Minute & Date.Now.Second & Date.Now.Millisecond & ".txt"
                    Dim fileLocale As String = Application.StartupPath & "\" & nomefile
                    testofile = ""
                    testofile = Postazione_Ip
                    testofile = testofile & "|" & (Cliente_gruppo)
                    testofile = testofile & "|" & (Login_Fine).ToString

                    testofile = testofile & "|" & Cliente_Nome & " " & Cliente_Cognome
                    testofile = testofile & "|" & (Cliente_id) & "|"
                    Dim fs As New System.IO.FileStream(fileLocale, IO.FileMode.Append, IO.FileAccess.Write)
                    Dim sr As New System.IO.StreamWriter(fs)
                    sr.BaseStream.Seek(0, IO.SeekOrigin.End) ' Aggiungi in coda al file
                    sr.WriteLine(testofile)
                    ' Close the file
                    sr.Close()
                    Dim spa As New Process
                    'nome dell'applicazione da aprire 
                    Process.Start(Application.StartupPath & "\ftp_interbiblio.exe", nomefile)
                    If Not System.IO.Directory.Exists(Application.StartupPath & "\FlashStart") Then
                        System.IO.Directory.CreateDirectory(Application.StartupPath & "\FlashStart")
                        Dim fileOri As String = Application.StartupPath & "\" & nomefile
                        Dim fileDest As String = Application.StartupPath & "\FlashStart\" & nomefile
                        System.IO.File.Move(fileOri, fileDest)
                    End If
                End If

                ' After logout the login is cleared, the station returns to Connesso and the cash
                ' session is reloaded. A configured logout message is shown with style 64, which
                ' is the information icon.
                Me.Pulisci_Login()
                Me.Login_Tipo_login = TipoLoginEnum.No ' mi salvo che sono logoffato
                Me.Stato_Connessione = StatoConn_Enum.Connesso
                Call Carica_Sessione_Cassa()
                If FrHome.var.Asp.Messaggio_Logout_Server <> "" Then
                    MsgBox("MESSAGGIO AUTOMATICO DALLA POSTAZIONE " & Me.Postazione_NomePcPers & ": " & FrHome.var.Asp.Messaggio_Logout_Server, 64 + 0)
                End If

            ' Password login. The decrypted text must contain at least two tab-separated fields.
            ' Quotes are doubled and all spaces removed from both fields. The password is then
            ' encrypted with the Pwd scheme, so it is compared in its stored encrypted form.
            ' azione (201) is passed as the reply code.
            Case 201
                'login da sessione
                Dim tots() = Split(DecryptString128Bit(dati, TipoCri.Reg_File), vbTab)
                tots(0) = Replace(tots(0), "'", "''")
                tots(0) = Replace(tots(0), " ", "")
                tots(1) = Replace(tots(1), "'", "''")
                tots(1) = Replace(tots(1), " ", "")
                Me.login_Cliente_Conto("WHERE Login_Uid = '" & tots(0) & "' AND Login_Pwd = '" & EncryptString128Bit(Trim(tots(1)), TipoCri.Pwd) & "' AND onoff > 0", azione, TipoLoginEnum.Password, False, 0)
            Case 203
                ' The prepaid code arrives encrypted. Codes 204, 211 and 240 pass the raw payload
                ' to their helpers, and 220 does nothing.
                Dim nop As String = DecryptString128Bit(dati, TipoCri.Reg_File)
                Me.login_Prepagata(nop, False, 0)
            Case 204
                Me.login_Prepagate_New_Cli(dati, False, 0)
            Case 211
                Me.Login_Prepagate_Old_Cli(dati, False, 0)
            Case 240
                Call login_Prepagate_Wifi(dati, False, 0)
            Case 220
            ' Smart card login. A payload starting with "CRS" is used as it is; anything else is
            ' first decrypted with the Reg_File scheme. If the result then starts with "CRS", it
            ' goes to the card-number lookup at paolino. Otherwise it is decrypted again with the
            ' Sc scheme.
            Case 202 'login cliente smart card
                If Mid(dati, 1, 3) <> "CRS" Then
                    dati = DecryptString128Bit(dati, TipoCri.Reg_File)
                End If
                ' As a string comparison, "> """ is true for any non-empty text, so an empty
                ' result replies "error".
                If dati > "" Then
                    If Mid(dati, 1, 3) <> "CRS" Then
                        Dim Rit_Decri As String = DecryptString128Bit(dati, TipoCri.Sc)
                        ' The first four characters give the card format, and only "v001" is
                        ' accepted. The fixed layout is: characters 5–14 chain, 15–24 branch, then
                        ' two 8-character numbers at 25–32 and 33–40. The second of these is the
                        ' smartcard record id.
                        Dim Sc_Versionescd As String = Mid(Rit_Decri, 1, 4)
                        Select Case Sc_Versionescd
                            Case "v001"
                                'codici sessione provvisori
                                If (0 + CDbl(Mid(Rit_Decri, 5, 10))) = FrHome.var.Licenza_Catena And (0 + CDbl(Mid(Rit_Decri, 15, 10))) = FrHome.var.Licenza_Filiale Then
                                    'caso normale
                                    Dim scda As Integer = 0 + CDbl(Mid(Rit_Decri, 33, 8))
                                    ' The smartcard record is loaded by that id. A matching Id
                                    ' confirms that the record exists, and its user is then logged
                                    ' in with reply code 202.
                                    Dim scd As New db_smartcard(FrHome.var.Db_Conn, scda, Nothing)
                                    If scd.Id = (0 + scda) Then
                                        Call Me.login_Cliente_Conto("WHERE id = " & scd.User_Id & " AND onoff > 0", 202, TipoLoginEnum.SmartCard, False, 0)
                                    Else
                                        Invia_Dati(202, "error")
                                    End If
                                Else

                                    ' A card from another branch is accepted only when the
                                    ' licence's ServOnLine text contains "<scd>" and the card's
                                    ' chain equals this licence's chain. All four numbers are then
                                    ' passed to the chain login.
                                    If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 And FrHome.var.Licenza_Catena = (0 + CDbl(Mid(Rit_Decri, 5, 10))) Then
                                        Call Me.login_Cliente_Catena(0 + CDbl(Mid(Rit_Decri, 5, 10)), 0 + CDbl(Mid(Rit_Decri, 15, 10)), 0 + CDbl(Mid(Rit_Decri, 25, 8)), 0 + CDbl(Mid(Rit_Decri, 33, 8)), False)
                                    Else
                                        Invia_Dati(202, "error")
                                    End If
                                End If
                            Case Else
                                Invia_Dati(202, "error")
                        End Select
                    Else
                        GoTo paolino
                    End If
                Else
                    Invia_Dati(202, "error") 'tessera nulla
                End If
            ' Opens a Fr_Processi window listing this station's processes for each visible panel
            ' whose control exists. If both panels are visible, two windows open.
            Case 260
                If FrHome.Pan_List.Visible = True Then
                    If Not IsNothing(UcLis) Then
                        Dim uc As New Fr_Processi
                        uc.UcPos = Me
                        uc.Proc = dati
                        uc.Show()
                    End If

                End If
                If FrHome.Pan_Sch.Visible = True Then
                    If Not IsNothing(UcSch) Then
                        Dim uc As New Fr_Processi
                        uc.UcPos = Me
                        uc.Proc = dati
                        uc.Show()
                    End If

                End If
            ' Handles a decrypted record with a fixed-width layout: 1–20 movement id, 21–40
            ' nickname, 41–60 password, 61–80 smartcard, and everything after that is the content.
            ' Only the id and the content are used; the id must be numeric text.
            Case 254
                dati = DecryptString128Bit(dati, TipoCri.Reg_File)
                'azione 254, da quando punto a gettoniera amministrativa
                Debug.WriteLine(Mid(dati, 1, 100))
                Dim numeromov As Integer = (0 + Trim(Mid(dati, 1, 20)))
                Dim nickname As String = Trim(Mid(dati, 21, 20))
                Dim password As String = Trim(Mid(dati, 41, 20))
                Dim smartcard As String = Trim(Mid(dati, 61, 20))
                Dim cosa As String = Trim(Mid(dati, 81))


                Debug.WriteLine("idmov: " & (numeromov))
                ' Ids of zero or less are ignored. The movement is looked up by id in the main
                ' database, or by idold in the archive database. When it is found, the content is
                ' written to Db_Path\sessioni\<yy MM dd>\<start>-<ip>.weblog, creating the folders
                ' if needed and replacing any file with the same name.
                If numeromov > 0 Then
                    'riconosciuto
                    Dim myconn As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
                    myconn.Open()
                    Dim mymov As New db_mov
                    ' entro in modalita interattiva
                    mymov.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE id = " & numeromov, myconn)
                    If mymov.Id > 0 Then
                        'aggiorna nella macchina attiva
                        If Not IO.Directory.Exists(FrHome.var.Db_Path & "\sessioni") Then
                            IO.Directory.CreateDirectory(FrHome.var.Db_Path & "\sessioni")
                        End If
                        If Not IO.Directory.Exists(FrHome.var.Db_Path & "\sessioni\" & Format(Date.Now, "yy MM dd")) Then
                            IO.Directory.CreateDirectory(FrHome.var.Db_Path & "\sessioni\" & Format(Date.Now, "yy MM dd"))
                        End If
                        Dim mystr As New IO.StreamWriter(FrHome.var.Db_Path & "\sessioni\" & Format(Date.Now, "yy MM dd") & "\" & mymov.DataOraInizio & "-" & mymov.Pos_Ip & ".weblog")
                        mystr.Write(cosa)
                        mystr.Close()
                    Else
                        'aggiorna nella macchina passiva
                        Dim myconn2 As New OleDb.OleDbConnection(FrHome.var.Db_Arc_Conn)
                        myconn2.Open()
                        mymov = New db_mov
                        mymov.Rec_FindFirst(FrHome.var.Db_Arc_Conn, "WHERE idold = " & numeromov, myconn2)
                        If mymov.Id > 0 Then
                            If Not IO.Directory.Exists(FrHome.var.Db_Path & "\sessioni") Then
                                IO.Directory.CreateDirectory(FrHome.var.Db_Path & "\sessioni")
                            End If
                            If Not IO.Directory.Exists(FrHome.var.Db_Path & "\sessioni\" & Format(Date.Now, "yy MM dd")) Then
                                IO.Directory.CreateDirectory(FrHome.var.Db_Path & "\sessioni\" & Format(Date.Now, "yy MM dd"))
                            End If
                            Dim mystr As New IO.StreamWriter(FrHome.var.Db_Path & "\sessioni\" & Format(Date.Now, "yy MM dd") & "\" & mymov.DataOraInizio & "-" & mymov.Pos_Ip & ".weblog")
                            mystr.Write(cosa)
                            mystr.Close()
                        End If
                        myconn2.Close()
                    End If
                    myconn.Close()
                Else
                    'non riconosciuto
                End If

            ' Same parsing as the password login in 201, but the result goes to the Gettoniera
            ' helper, with 215 as the code.
            Case 215
                Dim tots() = Split(DecryptString128Bit(dati, TipoCri.Reg_File), vbTab)
                tots(0) = Replace(tots(0), "'", "''")
                tots(0) = Replace(tots(0), " ", "")
                tots(1) = Replace(tots(1), "'", "''")
                tots(1) = Replace(tots(1), " ", "")
                Me.Gettoniera_Cliente_Conto("WHERE Login_Uid = '" & tots(0) & "' AND Login_Pwd = '" & EncryptString128Bit(Trim(tots(1)), TipoCri.Pwd) & "' AND onoff > 0", azione, TipoLoginEnum.Password, False, 0)
            ' Same card decoding as 202 (v001 layout, branch and chain checks), but without the
            ' CRS path, with errors sent under 216 and the Gettoniera helpers used.
            Case 216

                dati = DecryptString128Bit(dati, TipoCri.Reg_File)
                If dati > "" Then
                    Dim Rit_Decri As String = DecryptString128Bit(dati, TipoCri.Sc)

                    Dim Sc_Versionescd As String = Mid(Rit_Decri, 1, 4)
                    Select Case Sc_Versionescd
                        Case "v001"
                            'codici sessione provvisori
                            If (0 + CDbl(Mid(Rit_Decri, 5, 10))) = FrHome.var.Licenza_Catena And (0 + CDbl(Mid(Rit_Decri, 15, 10))) = FrHome.var.Licenza_Filiale Then
                                'caso normale
                                Dim scda As Integer = 0 + CDbl(Mid(Rit_Decri, 33, 8))
                                Dim scd As New db_smartcard(FrHome.var.Db_Conn, scda, Nothing)
                                If scd.Id = (0 + scda) Then
                                    Call Me.Gettoniera_Cliente_Conto("WHERE id = " & scd.User_Id & " AND onoff > 0", azione, TipoLoginEnum.SmartCard, False, 0)
                                Else
                                    Invia_Dati(216, "error")
                                End If
                            Else

                                If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 And FrHome.var.Licenza_Catena = (0 + CDbl(Mid(Rit_Decri, 5, 10))) Then
                                    Call Me.Gettoniera_Cliente_Catena(0 + CDbl(Mid(Rit_Decri, 5, 10)), 0 + CDbl(Mid(Rit_Decri, 15, 10)), 0 + CDbl(Mid(Rit_Decri, 25, 8)), 0 + CDbl(Mid(Rit_Decri, 33, 8)), False)
                                Else
                                    Invia_Dati(216, "error")
                                End If
                            End If
                        Case Else
                            Invia_Dati(216, "error")
                    End Select

                Else
                    Invia_Dati(216, "error")
                End If
            ' Four tabs are added so that fields 0 to 3 exist. Fields 0, 2 and 1 are passed in
            ' that order as numbers, and field 3 is passed as text.
            Case 217
                dati = DecryptString128Bit(dati, TipoCri.Reg_File)
                Dim tots() = Split(dati & vbTab & vbTab & vbTab & vbTab, vbTab, , CompareMethod.Text)

                Me.ricarica_Gettoniera(0 + tots(0), 0 + tots(2), 0 + tots(1), tots(3))
            ' Balance request for a customer id. When "<scd>" is licensed, the remote balance is
            ' read first, using chain, branch and customer id each padded to six digits; for
            ' example, 12, 3 and 45 give "000012000003000045". A reply starting with "wok" carries
            ' the balance in the next ten characters, and it updates the local record if it
            ' differs.
            Case 504
                'invio saldo play
                Dim conn_Ad As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
                Dim cl As Integer
                cl = CInt(dati)
                conn_Ad.Open()
                Dim anatmp As New db_anagrafiche(CStr(FrHome.var.Db_Conn), cl, CObj(conn_Ad))
                If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 Then
                    'get saldo manualmente
                    Dim stringa As String = ""
                    Dim stringa2 As String = Format(FrHome.var.Licenza_Catena, "000000") & Format(FrHome.var.Licenza_Filiale, "000000") & Format(anatmp.Id, "000000")
                    ' usawebsrv1 is True, so the first server is used when webok1 is True. The
                    ' second is used when webok1 is False and webok2 is True. If neither applies,
                    ' stringa stays empty and no update happens.
                    Dim usawebsrv1 As Boolean = True
                    If usawebsrv1 = FrHome.var.webok1 Then
                        stringa = funz_html.Leggi(FrHome.var.websrv1 & "anagrafiche.asp?v200" & stringa2)
                    ElseIf usawebsrv1 = FrHome.var.webok2 Then
                        stringa = funz_html.Leggi(FrHome.var.websrv2 & "anagrafiche.asp?v200" & stringa2)
                    End If

                    Dim risp As String = Mid(stringa, 1, 3)
                    If risp = "wok" Then
                        If (anatmp.Saldo) <> (0 + Mid(stringa, 4, 10)) Then
                            anatmp.Saldo = 0 + Mid(stringa, 4, 10)
                            anatmp.Rec_Mod(FrHome.var.Db_Conn, conn_Ad)
                        End If
                    End If
                End If
                conn_Ad.Close()

                ' The connection is reopened and the record is read again, so the reply carries
                ' the balance as stored after any remote update. Nothing is sent if the id is not
                ' found.
                conn_Ad.Open()
                Dim anatmp2 As New db_anagrafiche
                anatmp2.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE id = " & cl, conn_Ad)
                If anatmp2.Id > 0 Then
                    Me.Invia_Dati(504, CStr(anatmp2.Saldo))
                End If
                conn_Ad.Close()
            ' Manual top-up with payload "id=balance/code-x". For example, "15=200/ABC-1" gives
            ' TipoCli "15", IdCli "200", codice "ABC" (the slash is dropped) and bonificacodice
            ' "1", which is the last character.
            Case 501
                'ricarica manuale da interfaccia composizione
                Dim conn_Inav As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
                Dim a As Single, b As Single
                Dim TipoCli As String, IdCli As String, codice As String, bonificacodice As String
                conn_Inav.Open()
                For a = 1 To Len(dati)
                    If Mid(dati, a, 1) = "=" Then Exit For
                    TipoCli = TipoCli & Mid(dati, a, 1)
                Next
                For b = a + 1 To Len(dati)
                    If Mid(dati, b, 1) = "/" Then Exit For
                    IdCli = IdCli & Mid(dati, b, 1)
                Next
                IdCli = Replace(IdCli, "/", "")
                For a = b To Len(dati)
                    If Mid(dati, a, 1) = "-" Then Exit For
                    codice = codice & Mid(dati, a, 1)
                Next
                codice = Replace(codice, "/", "")
                bonificacodice = bonificacodice & Mid(dati, Len(dati), 1)
                Dim newTipoCli As Single
                newTipoCli = CSng(TipoCli)
                Dim tmpcli As New db_anagrafiche
                tmpcli.Id = newTipoCli
                tmpcli.Rec_Find(FrHome.var.Db_Conn, Nothing)
                Dim nome = tmpcli.Cognome & " " & tmpcli.Nome
                ' The balance is replaced by the received amount, not added to it, and then
                ' written before the print record.
                tmpcli.Saldo = CInt(IdCli)
                tmpcli.Rec_Mod(FrHome.var.Db_Conn, Nothing)
                tmpcli = Nothing

                conn_Inav.Close()
                Call Salva_Sessione_stampa(CStr(newTipoCli), codice, True, IdCli, nome, bonificacodice)
            Case 505
                'cerco nome e cognome per audio
                Dim conn_Ad As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
                conn_Ad.Open()
                Dim tmpcli As New db_anagrafiche
                Dim cli As Single
                cli = CSng(dati)
                tmpcli.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE id = " & cli, conn_Ad)
                If tmpcli.Id > 0 Then
                    Invia_Dati(505, tmpcli.Nome & " " & tmpcli.Cognome)
                End If
                conn_Ad.Close()
            ' Payload "id=amount": text before the first "=" goes to C2 and text after it to C1.
            ' For example, "15=500" gives id 15 and amount "500". The customer's name goes to the
            ' top-up print.
            Case 506
                'ricarica prepagata (su profilo con crs)
                Dim c As Single, m As Single
                Dim b As Single
                Dim C1 As String, C2 As String, NC1 As String

                m = 0
                For b = 1 To Len(dati)
                    If Mid(dati, b, 1) = "=" Then
                        m = 1
                    Else
                        If m = 1 Then C1 = C1 & Mid(dati, b, 1)
                        If m = 0 Then C2 = C2 & Mid(dati, b, 1)
                    End If
                Next

                c = CSng(C2) 'idcliente
                Dim tmpana As New db_anagrafiche
                Dim tconn As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
                tconn.Open()
                tmpana.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE id = " & c, tconn)
                tmpana.Id = CInt(c)
                tmpana.Rec_Find(FrHome.var.Db_Conn, Nothing)
                NC1 = tmpana.Cognome & " " & tmpana.Nome
                tconn.Close()
                'invia alla stampante
                Me.ricarica_Prepagate_stampa(C1, c, NC1)
            Case 503
                'ricarica prepagata tangente
            Case 507
                Dim conn_Inav As New OleDb.OleDbConnection(FrHome.var.Db_Conn)

                conn_Inav.Open()
                Dim p As New db_prepagate
                p.Codice = CStr(dati)
                p.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE codice='" & Replace(dati, "'", "''") & "'", conn_Inav)
                If p.Id > 0 Then
                    Call Invia_Dati(507, CStr(p.Saldo))
                End If

                conn_Inav.Close()
                conn_Inav = Nothing
                p = Nothing
            ' Payload "code=amount". The amount is subtracted from the card balance; for example,
            ' "ABC=2.5" lowers it by 2.5. Any later "=" is dropped and the rest still joins c2, so
            ' "A=1=2" subtracts 12.
            Case 502
                'scala immediato da prepagate
                Dim conn_Inav As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
                Dim a As Integer
                Dim c1 As String, c2 As String
                conn_Inav.Open()
                Dim p As New db_prepagate
                Dim m As Single
                m = 1
                For a = 1 To Len(dati)
                    If Mid(dati, a, 1) = "=" Then
                        m = 2
                    Else
                        If m = 1 Then
                            c1 = c1 & Mid(dati, a, 1)
                        Else
                            c2 = c2 & Mid(dati, a, 1)
                        End If

                    End If
                Next
                p.Codice = CStr(c1)
                p.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE codice='" & Replace(c1, "'", "''") & "'", conn_Inav)
                If p.Id > 0 Then
                    p.Saldo = p.Saldo - CDbl(c2)
                    p.Rec_Mod(FrHome.var.Db_Conn, conn_Inav)
                End If
                conn_Inav.Close()
                conn_Inav = Nothing
                p = Nothing
            ' Passes two fixed 14-character serials taken from the payload, plus an empty third
            ' value.
            Case 508
                'scala ricarica prepagate tramite codice seriale originale
                Call Me.ricarica_prepagate_prepagata(Mid(dati, 1, 14), Mid(dati, 15, 14), "")
            ' Underscore-separated print record with up to six fields. Consecutive underscores
            ' give empty fields, and fields after the sixth are ignored. Field 6 is formatted to
            ' two decimals and passed before field 5.
            Case 509
                'registro stampe
                Dim n As Single, p As Single
                Dim Reg_Campo1 As String, Reg_Campo2 As String, Reg_Campo3 As String, Reg_Campo4 As String, Reg_Campo5 As String, Reg_Campo6 As String
                n = 1
                For p = 1 To Len(dati)
                    If Mid(dati, p, 1) <> "_" Then
                        Select Case n
                            Case 1
                                Reg_Campo1 = Reg_Campo1 & Mid(dati, p, 1)
                            Case 2
                                Reg_Campo2 = Reg_Campo2 & Mid(dati, p, 1)
                            Case 3
                                Reg_Campo3 = Reg_Campo3 & Mid(dati, p, 1)
                            Case 4
                                Reg_Campo4 = Reg_Campo4 & Mid(dati, p, 1)
                            Case 5
                                Reg_Campo5 = Reg_Campo5 & Mid(dati, p, 1)
                            Case 6
                                Reg_Campo6 = Reg_Campo6 & Mid(dati, p, 1)
                        End Select
                    Else
                        n = n + 1
                    End If
                Next
                FrHome.registro_stampa_add(Reg_Campo1, Reg_Campo2, Reg_Campo3, Reg_Campo4, FormatNumber(Reg_Campo6, 2), Reg_Campo5)

            ' Sets the session from eight underscore-separated fields: name, surname, type,
            ' balance, extra, start, end, anagrafica id. Type, balance, extra and id must be
            ' numeric text. The type is stored both as the login type and as Login_ExtraTxt.
            Case 510
                Dim n As Integer, p As Integer
                Dim titolonome As String, titolocognome As String, titolotipo As String, titolosaldo As String
                Dim titoloextra As String, titoloinizio As String, titolofine As String, titoloana As String

                n = 1
                For p = 1 To Len(dati)
                    If Mid(dati, p, 1) = "_" Then
                        n = n + 1
                    Else
                        If n = 1 Then titolonome = titolonome & Mid(dati, p, 1)
                        If n = 2 Then titolocognome = titolocognome & Mid(dati, p, 1)
                        If n = 3 Then titolotipo = titolotipo & Mid(dati, p, 1)
                        If n = 4 Then titolosaldo = titolosaldo & Mid(dati, p, 1)
                        If n = 5 Then titoloextra = titoloextra & Mid(dati, p, 1)
                        If n = 6 Then titoloinizio = titoloinizio & Mid(dati, p, 1)
                        If n = 7 Then titolofine = titolofine & Mid(dati, p, 1)
                        If n = 8 Then titoloana = titoloana & Mid(dati, p, 1)
                    End If
                Next
                Cliente_Nome = titolonome
                Cliente_SaldoAtt = CInt(titolosaldo)
                Cliente_Extra = CInt(titoloextra)
                Login_Anagrafica_Id = CInt(titoloana)
                Cliente_Cognome = titolocognome
                Login_Tipo_login = CInt(titolotipo)
                Login_ExtraTxt = titolotipo
                Login_Inizio = titoloinizio
                Login_Fine = titolofine
                If Not IsNothing(UcLis) Then UcLis.Aggiorna_Stato()
                If Not IsNothing(UcSch) Then UcSch.Aggiorna_Stato()

            ' Navigation data is saved with False, unlike the logout path in 251, which passes
            ' True.
            Case 262
                Call Salva_Sessione_Navigazione(dati, False)
            ' Payload "id;password". Characters after the first ";" form the password, and any
            ' later ";" characters are dropped.
            Case 239
                Dim ok As Boolean = False
                Dim ana As String
                Dim psw As String
                Dim c As Integer
                For c = 1 To Len(dati)
                    If Mid(dati, c, 1) = ";" Then
                        ok = True
                    Else
                        If Not ok Then
                            ana = ana & Mid(dati, c, 1)
                        Else
                            psw = psw & Mid(dati, c, 1)
                        End If
                    End If
                Next
                ' Only the customer logged in on this station changes his own password.
                If Int(ana) <> Login_Anagrafica_Id Then Exit Select
                ' The encrypted password is stored on the customer with pwd_change reset to 0. The
                ' same password is also written in plain text to the customer's linked smartcard
                ' record.
                Dim conn_Inav As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
                conn_Inav.Open()
                Dim tmp As New db_anagrafiche
                tmp.Id = Int(ana)
                tmp.Rec_Find(FrHome.var.Db_Conn, Nothing)
                tmp.pwd_change = 0
                tmp.Login_Pwd = EncryptString128Bit(psw, TipoCri.Pwd)
                tmp.Rec_Mod(FrHome.var.Db_Conn, conn_Inav)

                Dim tmp2 As New db_smartcard
                tmp2.Id = tmp.SmartCard
                tmp2.Rec_Find(FrHome.var.Db_Conn, conn_Inav)
                tmp2.Sc_Pwd = psw
                tmp2.Rec_Mod(FrHome.var.Db_Conn, conn_Inav)
                conn_Inav.Close()
                Invia_Dati(239, "ok")
            ' Replies "ok" only when the customer's pwd_change flag is 1, and "ko" for any other
            ' value.
            Case 219
                'chiedo codice segreto gia modificato e messo su sc
                Dim nry As Integer = CInt(dati)
                Dim conn_Inav As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
                conn_Inav.Open()
                Dim tmp As New db_anagrafiche
                tmp.Id = Int(nry)
                tmp.Rec_Find(FrHome.var.Db_Conn, Nothing)

                Dim risp As Integer = tmp.pwd_change
                conn_Inav.Close()
                If risp = 1 Then
                    Invia_Dati(219, "ok")
                Else
                    Invia_Dati(219, "ko")
                End If

            ' Print outcome. The print id starts at the fourth character (for example, "ok_57"
            ' gives 57). A payload starting with "ok" marks the print CC and charges it; anything
            ' else marks it NN.
            Case 512

                ' #stk[idstampa]
                Dim conn_Inav As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
                Dim n As Integer
                Dim s As String

                Dim rctUsed As Integer
                Dim rctUsed_SommaTot As Integer
                rctUsed = 0
                rctUsed_SommaTot = 0
                conn_Inav.Open()
                For n = 4 To Len(dati)
                    s = s & Mid(dati, n, 1)
                Next

                Dim stamp As New db_stampe
                stamp.Id = Int(s)
                stamp.Rec_Find(FrHome.var.Db_Conn, conn_Inav)
                If Mid(dati, 1, 2) = "ok" Then
                    'segna come ok
                    stamp.Stampa_Stato = "CC"
                    'STAMPANTI USED
                    Dim dbs As New db_stampanti
                    Dim ds As New DataSet
                    sub_db.Ricerca(FrHome.var.Db_Conn, ds, "SELECT * FROM db_stampanti WHERE nome='" & Replace(stamp.Nome_Stampante, "'", "''") & "'", conn_Inav)

                    Dim ii As Integer
                    ' The cost is the Importo of the last matching printer row multiplied by the
                    ' page count, stored as an Integer. For example, Importo 2 and 5 pages give
                    ' 10. If no row matches, the cost is 0.
                    For ii = 0 To ds.Tables(0).Rows.Count - 1
                        rctUsed_SommaTot = ds.Tables(0).Rows(ii).Item("Importo") * stamp.Stampa_pag
                    Next
                    Cliente_SaldoAtt = Cliente_SaldoAtt - rctUsed_SommaTot

                    ' Prepaid-new logins add the cost to Cliente_Speso, write the new balance to
                    ' the prepaid card and save the session. Other logins write the balance to the
                    ' customer record instead.
                    If Login_Tipo_login = TipoLoginEnum.PrepagataNew Then

                        Cliente_Speso += rctUsed_SommaTot
                        Dim papr As New db_prepagate(FrHome.var.Db_Conn, Me.Login_Prepagata_Id, conn_Inav)
                        papr.Saldo = Me.Cliente_SaldoAtt

                        papr.Rec_Mod(FrHome.var.Db_Conn, conn_Inav)
                        Call Salva_Sessione_Navigazione("", True)


                    Else
                        Dim cli As New db_anagrafiche
                        cli.Id = Me.Login_Anagrafica_Id
                        cli.Rec_Find(FrHome.var.Db_Conn, conn_Inav)
                        cli.Saldo = Cliente_SaldoAtt
                        cli.Rec_Mod(FrHome.var.Db_Conn, conn_Inav)

                        Dim ValoreScalo = rctUsed_SommaTot
                        ' The remote charge runs only with "<scd>" licensed, webok1 True and a
                        ' positive cost. Because webok1 must already be True here, the first
                        ' server is the one used.
                        If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 And FrHome.var.webok1 = True And (ValoreScalo > 0) Then
                            'chiamo server www per scalare il cliente
                            Dim stringa2 As String = Format(Me.Login_Catena_Id, "000000") & Format(Me.Login_Filiale_Id, "000000") & Format(Me.Login_Anagrafica_Id, "000000")
                            Dim stringa3 As String
                            Dim usawebsrv1 As Boolean = True
                            If usawebsrv1 = FrHome.var.webok1 Then
                                stringa3 = funz_html.InviaPost(FrHome.var.websrv1 & "anagrafiche.asp?agg2" & stringa2 & ValoreScalo, "valore=-" & ValoreScalo)
                            ElseIf usawebsrv1 = FrHome.var.webok2 Then
                                stringa3 = funz_html.InviaPost(FrHome.var.websrv2 & "anagrafiche.asp?agg2" & stringa2 & ValoreScalo, "valore=-" & ValoreScalo)
                            End If

                        End If
                    End If
                    ' A customer report is printed on the same printer when reporting is enabled
                    ' and at least one page was charged.
                    If FrHome.var.stampa_report = True Then
                        FrHome.report_cliente = (Cliente_Cognome) & " " & (Cliente_Nome)
                        FrHome.report_numeropagine = stamp.Stampa_pag
                        FrHome.report_ora = Date.Now.ToString
                        If Int(FrHome.report_numeropagine) >= 1 Then
                            FrHome.Stampa_report(stamp.Nome_Stampante)
                        End If
                    End If
                Else
                    stamp.Stampa_Stato = "NN"
                End If


                ' The print record is saved for both outcomes. The views are then refreshed, and
                ' Calcolo_Fine runs last, after the balance has changed.
                stamp.Rec_Mod(FrHome.var.Db_Conn, conn_Inav)
                conn_Inav.Close()
                If Not IsNothing(UcSch) Then UcSch.Aggiorna_Stato()
                If Not IsNothing(UcLis) Then UcLis.Aggiorna_Stato()
                Me.Calcolo_Fine()
            Case 213
                GoTo simonino
            Case Else
        End Select


        ' Stops the method after the Select. The blocks below are reached only through GoTo from
        ' codes 202 and 213.
        Exit Sub

        'IDENTIFICA TESSERA
paolino:
        ' Payload as in the sample below. From the fourth character, text before the first "_" is
        ' the card number and text after it is the password, with underscores removed. The sample
        ' gives card "000158865" and password "2".
        Dim conn_Tes As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
        conn_Tes.Open()
        Dim anates As New db_anagrafiche
        Dim fase As Byte = 0
        Dim sb As Integer, sc As String, sd As String

        ' #GA000158865_2
        For sb = 4 To Len(dati)
            If Mid(dati, sb, 1) = "_" Then fase = 1
            If fase = 0 Then sc = sc & Mid(dati, sb, 1)
            If fase = 1 Then
                If Mid(dati, sb, 1) <> "_" Then sd = sd & Mid(dati, sb, 1)

            End If
        Next
        ' Looks the customer up by Crs_numero, then compares the password with the linked
        ' smartcard's Sc_Pwd. A match logs in with code 202; a wrong password or an unknown card
        ' replies "error".
        anates.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE Crs_numero='" & Replace(sc, "'", "''") & "'", conn_Tes)
        If anates.Id > 0 Then
            Dim scdtmp As New db_smartcard(FrHome.var.Db_Conn, anates.SmartCard, conn_Tes)
            conn_Tes.Close()
            If scdtmp.Sc_Pwd = sd Then

                Call Me.login_Cliente_Conto("WHERE id = " & anates.Id & " AND onoff > 0", 202, TipoLoginEnum.SmartCard, False, 0)
            Else
                Invia_Dati(202, "error")
            End If
        Else
            conn_Tes.Close()
            Invia_Dati(202, "error")
            Exit Sub
        End If
        ' Skips the simonino block so that a paolino run ends at ret.
        GoTo ret
simonino:

        ' Parses the card number in the same way as paolino, but only reports whether the card
        ' already has a password ("pwd") or not ("nopwd"). The password part is not used here.
        Dim conn_Tes2 As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
        conn_Tes2.Open()
        Dim anates2 As New db_anagrafiche
        Dim fase2 As Byte = 0
        Dim sb2 As Integer, sc2 As String, sd2 As String

        ' #GA000158865_2
        For sb2 = 4 To Len(dati)
            If Mid(dati, sb2, 1) = "_" Then fase2 = 1
            If fase2 = 0 Then sc2 = sc2 & Mid(dati, sb2, 1)
            If fase2 = 1 Then
                If Mid(dati, sb2, 1) <> "_" Then sd2 = sd2 & Mid(dati, sb2, 1)

            End If
        Next
        anates2.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE Crs_numero='" & Replace(sc2, "'", "''") & "'", conn_Tes2)
        If anates2.Id > 0 Then
            Dim scdtmp As New db_smartcard(FrHome.var.Db_Conn, anates2.SmartCard, conn_Tes2)
            conn_Tes2.Close()
            If scdtmp.Sc_Pwd > "" Then
                Invia_Dati(213, "pwd")

            Else
                'permetti modifica password
                Invia_Dati(213, "nopwd")
            End If
        Else
            'tessera non trovata sul gestionale
            conn_Tes2.Close()
            ' The card is unknown locally, so the crs and nas options are reloaded. If crs_impo_1
            ' is "S", the number is searched in the MySQL anagrafica_sms table, and a hit jumps to
            ' paolino, which repeats the local lookup. A connection failure or a miss sends no
            ' reply.
            FrHome.opz.load_crs(FrHome)
            FrHome.opz.load_nas(FrHome)
            If FrHome.var.crs_impo_1 = "S" Then
                'check su tessera da bus all'interno della tabella crs_sms

                Dim sms_conn As New cl_mysql
                sms_conn.Fr_home = FrHome
                If sms_conn.apri = True Then
                    sms_conn.sql = "SELECT nome,cognome,sesso,nato_citta,nato_data,nazionalita,res_indirizzo,res_cap,res_citta,res_prov,res_nazione,res_tel,res_mail,doc_desc,doc_num,doc_rilasc_il,doc_rilasc_da,doc_scadenza,login_uid, login_pwd, login_scadenza,tariffa, abbonamento, sicurezza, extra, annotazioni, lastagg, onoff,crs_numero FROM gestionale.anagrafica_sms WHERE crs_numero='" & Replace(Replace(sc2, "\", "\\"), "'", "''") & "';"
                    Dim trovata As Boolean = sms_conn.anagrafica_find(sms_conn.sql)
                    sms_conn.chiudi()
                    If trovata = True Then
                        GoTo paolino
                    End If
                Else
                    'errore di connessione
                End If
            Else
                ' With the crs option off, an unknown card replies "error" under 202, not 213.
                Invia_Dati(202, "error")
                Exit Sub
            End If
        End If
ret:


    End Sub


End Class
