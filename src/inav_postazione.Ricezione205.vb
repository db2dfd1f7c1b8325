#If CONFIG = "InterClub" Then
Imports Interop.OCSKITCITTADINOLib
#End If

Imports System.IO
Imports System.Management
Imports Microsoft.Win32

Partial Public Class inav_postazione

    ''' <summary>
    ''' Handles one incoming message from a station: azione is the message code and dati is its
    ''' payload. Each Case either answers through Invia_Dati with the next code of a sequence, or
    ''' changes this station's login and connection state, or reads and updates database records.
    ''' Codes that are not listed do nothing and send no reply.
    ''' </summary>
    Public Sub ricezione_dati_205(ByVal azione As Integer, ByVal dati As String)

#If ConfigConsole = 0 Then
        ' Every received message is echoed, with the station IP, to the home form's test log, but
        ' only in builds where ConfigConsole is 0.
        FrHome.test_AddLine(Postazione_Ip, "ric = " & azione & " -> " & dati)
#End If

        'azioni
        Select Case azione

            ' Code 1 is accepted and ignored.
            Case 1 'login
            Case 2 'Connessione
                ric_Connessione(dati)
                ' After ric_Connessione has read the connection payload, the setup handshake
                ' starts: code 100 carries "0", the server currency option and the current time as
                ' yyyyMMddHHmmss, each followed by a tab.
                Invia_Dati(100, "0" & vbTab & FrHome.opz.Server_Valuta & vbTab & Format(Now, "yyyyMMddHHmmss") & vbTab)

            ' Each acknowledgement code from the client triggers the next setup item under the
            ' next code, e.g. 100 sends the access settings as 101 and 101 sends the appearance as
            ' 102. A code that arrives again just resends the item tied to it.
            Case 100
                Invia_Dati(101, FrHome.var.Asp.Accesso)

            Case 101
                Invia_Dati(102, FrHome.var.Asp.Aspetto)

            Case 102
                Invia_Dati(103, FrHome.var.Asp.Descrizioni)

            Case 103
                Invia_Dati(104, FrHome.var.wallet_garden)

            Case 104
                ' Images go in two steps. First only "len:" and the data length is sent, e.g.
                ' "len:2048", and the client answers 105.
                Invia_Dati(105, "len:" & FrHome.var.Asp.Img_Logo.Length)

            Case 105
                ' A 105 answer of "send" gets the logo data itself, again under code 105. Any
                ' other answer moves on and announces the background length as 106. The background
                ' (106) and desktop image (107) repeat this pattern.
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
                    ' After the desktop image step, the unlock option is sent as 108.
                    Invia_Dati(108, FrHome.opz.Postazioni_Sblocco)
                End If

            Case 108
                ' The payload is the first character of Postazioni_ConsentiDati followed by the
                ' whole Postazioni_Autentificazione value. For example, "1" and "X" give "1X".
                Invia_Dati(109, Mid(FrHome.opz.Postazioni_ConsentiDati, 1, 1) & FrHome.opz.Postazioni_Autentificazione) 'PostIp-con

            Case 109
                Invia_Dati(110, FrHome.var.Asp.Processi)

            Case 110
                ' Printer prices are reloaded into the shared state before the client process
                ' value is sent, so later print charging uses the current prices.
                FrHome.var.prezzo_stampanti = FrHome.load_prezzo_printer()
                Invia_Dati(111, FrHome.var.processo_client)

            Case 111
                Invia_Dati(112, FrHome.opz.Server_Printer)

            Case 112
                ' The sequence jumps from 112 straight to 114, and no code 113 is ever sent. The
                ' payload joins the two betting values with "-".
                Invia_Dati(114, FrHome.var.Scommesse & "-" & FrHome.var.Scommesse_txt)

            Case 114
                Invia_Dati(115, host_Ping())

            Case 115
                Invia_Dati(116, FrHome.var.Asp.Messaggio_Logout_Cliente)

            Case 116
                ' Answering 116 ends the layout-1 handshake with code 10 "ok". The client's own
                ' code 10 is handled further down.
                Invia_Dati(10, "ok")

                '<LAYOUT 2>
            Case 150
                ' Layout-2 clients run the same sequence, numbered 150 to 166, and it ends with
                ' 199 instead of 10.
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
                If dati = "send" Then
                    ' Only the length announcements use codes 155 to 157. The image data itself is
                    ' sent under 105, 106 and 107, exactly as in layout 1.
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
                Invia_Dati(159, Mid(FrHome.opz.Postazioni_ConsentiDati, 1, 1) & FrHome.opz.Postazioni_Autentificazione) 'PostIp-con

            Case 159
                Invia_Dati(160, FrHome.var.Asp.Processi)

            Case 160
                FrHome.var.prezzo_stampanti = FrHome.load_prezzo_printer()
                Invia_Dati(161, FrHome.var.processo_client)

            Case 161
                Invia_Dati(162, FrHome.opz.Server_Printer)

            Case 162
                Invia_Dati(164, FrHome.var.Scommesse & "-" & FrHome.var.Scommesse_txt)

            Case 164
                Invia_Dati(165, host_Ping())

            Case 165

                Invia_Dati(166, FrHome.var.Asp.Messaggio_Logout_Cliente)

            Case 166
                ' Code 199 ends layout 2. This method has no Case for 199.
                Invia_Dati(199, "ok") '<<<

                '<LAYOUT 2>

            Case 10
                ' Code 10 ends login setup. A marker line is written to login2.txt in the startup
                ' folder through class_debug, and then the station is saved.
                Dim af As New class_debug
                af.testo = "LOGIN --> REINVIA"
                af.scrivi(Application.StartupPath & "\login2.txt")
                Salva()

                ' last_pong is set to now, as on every ping. The station becomes Connesso with no
                ' login type, code 20 is sent, and the Wi-Fi settings are reloaded.
                last_pong = Now
                Login_Tipo_login = TipoLoginEnum.No
                Stato_Connessione = StatoConn_Enum.Connesso
                Invia_Dati(20, "")
                FrHome.load_Impo_wifi()

            Case 210
                ' Code 210 restores a login from a payload that is decrypted with TipoCri.Reg_File
                ' and split on tabs.
                Salva()

                last_pong = Now
                Login_Tipo_login = TipoLoginEnum.No
                Stato_Connessione = StatoConn_Enum.Connesso
                ' Three tabs are appended so that a(0) to a(2) always exist even when the text has
                ' fewer fields. For example, "15" tab "2" becomes {"15","2","","",""}.
                Dim a() As String = Split(DecryptString128Bit(dati, TipoCri.Reg_File) & vbTab & vbTab & vbTab, vbTab, , CompareMethod.Text)

                Dim pointtot As Integer = 0
                ' a(2) becomes pointtot only when it is numeric and positive. An empty field or
                ' "-5" leaves pointtot at 0.
                If IsNumeric(a(2)) Then
                    If 0 + a(2) > 0 Then
                        pointtot = 0 + a(2)
                    End If
                End If

                Dim idRel As Long = 0
                ' TryParse leaves idRel at 0 when a(0) is not a whole number, and the queries
                ' below are then built with id = 0.
                Long.TryParse(Trim(a(0)), idRel)
                ' a(1) picks the login kind. 1 is smartcard (reply code 202), 2 is password (201),
                ' 3 or 4 is prepaid using the raw a(0), 8 is manual unlock (236), 9 is debit, and
                ' 10 is prepaid Wi-Fi using the Login_tessera already held rather than a(0). For
                ' example, "15", "2", "30" gives a password login for id 15 with 30 points.
                Select Case (0 + a(1))
                    Case 1
                        login_Cliente_Conto("WHERE id = " & idRel & " AND onoff > 0", 202, TipoLoginEnum.SmartCard, True, pointtot)

                    Case 2
                        login_Cliente_Conto("WHERE id = " & idRel & " AND onoff > 0", 201, TipoLoginEnum.Password, True, pointtot)

                    Case 3, 4
                        login_Prepagata(a(0), True, pointtot)

                    Case 8
                        login_Cliente_Conto("WHERE id = " & idRel & " AND onoff > 0", 236, TipoLoginEnum.SbloccoManualeSaldo, True, pointtot)

                    Case 9
                        Me.login_Cliente_A_Debito(a(0), True, pointtot)

                    Case 10
                        Me.login_Prepagate_Wifi(Login_tessera, True, pointtot)

                End Select
                Debug.WriteLine("STATO ---> " & Login_Tipo_login)

                ' Reply 701 "OK" is sent whichever kind matched, including when none did.
                Invia_Dati(701, "OK")

            Case 21 'ping

                ' Any ping refreshes last_pong. A numeric payload that differs from the current
                ' state replaces Stato_Connessione. If the new state is not Navigazione, the login
                ' type is cleared, so a station that leaves navigation holds no active login.
                last_pong = Now
                If IsNumeric(dati) Then
                    If (0 + dati) <> Stato_Connessione Then
                        Stato_Connessione = 0 + dati
                        If Stato_Connessione <> StatoConn_Enum.Navigazione Then
                            If Login_Tipo_login <> TipoLoginEnum.No Then
                                Login_Tipo_login = TipoLoginEnum.No
                            End If
                        End If
                    End If
                End If

            Case 252
                ' A 252 "ok" confirms the switch to maintenance. Login is cleared and whichever of
                ' the schema and list views exists is refreshed.
                If dati = "ok" Then
                    Login_Tipo_login = TipoLoginEnum.No
                    Stato_Connessione = StatoConn_Enum.Manutenzione
                    If Not IsNothing(UcSch) Then UcSch.Aggiorna_Stato()
                    If Not IsNothing(UcLis) Then UcLis.Aggiorna_Stato()
                End If
            Case 253
                ' A 253 "ok" returns the station from maintenance to Connesso, with the same reset
                ' and view refresh as 252.
                If dati = "ok" Then
                    Login_Tipo_login = TipoLoginEnum.No
                    Stato_Connessione = StatoConn_Enum.Connesso
                    If Not IsNothing(UcSch) Then UcSch.Aggiorna_Stato()
                    If Not IsNothing(UcLis) Then UcLis.Aggiorna_Stato()
                End If

            Case 301 'ret logout java fine navigazione

                ' On 301 "ok" the station session is saved first, then the state becomes
                ' Disconnesso, and Pulisci_Login runs last.
                If dati = "ok" Then
                    Salva_Sessione_Postazione()
                    Login_Tipo_login = TipoLoginEnum.No
                    Stato_Connessione = StatoConn_Enum.Disconnesso
                    ' When the station logging out has the server's own IP and the app runs in
                    ' kiosk mode, the main form is shown again and put back in the taskbar.
                    If Postazione_Ip = FrHome.var.srv_ip And FrHome.isKiosk = True Then
                        FrHome.ShowInTaskbar = True
                        FrHome.Visible = True
                    End If
                    Pulisci_Login()
                End If

            Case 351
                If dati = "ok" Then
                    Login_Tipo_login = TipoLoginEnum.No
                    ' Codes 351 (restart) and 352 (shutdown) assign the backing field _StatoConn
                    ' directly instead of the Stato_Connessione property used elsewhere. They also
                    ' clear the login before saving the station session, the reverse of the order
                    ' in 301.
                    _StatoConn = StatoConn_Enum.Riavvia
                    Pulisci_Login()
                    Salva_Sessione_Postazione()
                End If

            Case 352
                If dati = "ok" Then
                    Login_Tipo_login = TipoLoginEnum.No
                    _StatoConn = StatoConn_Enum.Chiusura
                    Pulisci_Login()
                    Salva_Sessione_Postazione()
                End If

            Case 250 'Ret inizio navigazione
                ' Code 250 starts navigation. A payload longer than four characters is saved as
                ' the navigation session, with start and end both set to now. Exactly "ciao"
                ' starts an empty session and leaves Login_Fine unchanged. Any other short payload
                ' changes no state but still runs the file step below.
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
                        Salva_Sessione_Navigazione("", True)
                    End If
                End If

                ' When ftp.ini exists in the startup folder, a login record file is written and
                ' passed to the upload executable beside it.
                If File.Exists(Application.StartupPath & "\ftp.ini") Then

                    '--- backup settino e pagoneline ---
                    Try
                        Dim Slogin As String

                        Dim filename As String
                        ' The file name is "Login_" followed by the unpadded year, month, day,
                        ' hour, minute, second and millisecond numbers, all run together.
                        filename = "Login_" & Now.Year & Now.Month & Now.Day & Now.Hour & Now.Minute & Now.Second & Now.Millisecond & ".txt"
                        Dim path As String = Application.StartupPath & "\" & filename
                        Slogin = ""
                        Slogin = Postazione_Ip
                        ' The record is one line of fields separated by "|": IP, group,
                        ' Login_Inizio, name and surname, client id, and a trailing "|".
                        Slogin = Slogin & "|" & Cliente_gruppo & "|" & Login_Inizio.ToString & "|" & Cliente_Nome & " " & Cliente_Cognome & "|" & Cliente_id & "|"


                        ' The file is opened in append mode, so a file that already has the same
                        ' name gains a line instead of being replaced.
                        Dim fs As FileStream = File.Open(path, FileMode.Append, FileAccess.Write)
                        Dim swl As StreamWriter = New StreamWriter(fs)
                        swl.BaseStream.Seek(0, SeekOrigin.End)
                        swl.WriteLine(Slogin)
                        swl.Close()

                        Dim pLoadFtp As New Process
                        ' Process.Start is the shared method. It gets the program path and the
                        ' file name as its argument, and this method does not wait for the program
                        ' to finish.
                        pLoadFtp.Start(Application.StartupPath & "\ftp_interbiblio.exe", filename)

                        'move elaborated file  into archive
                        If Not Directory.Exists(Application.StartupPath & "\FlashStart") Then
                            Directory.CreateDirectory(Application.StartupPath & "\FlashStart")
                            File.Move(Application.StartupPath & "\" & filename, Application.StartupPath & "\FlashStart\" & filename)
                        End If

                    Catch e As Exception
                        ' Any failure in this file step is only shown in a message box. The
                        ' navigation start above is not undone.
                        MsgBox(e.Message, )
                    End Try
                End If
            Case 251 'Param. Logout
                ' Code 251 ends navigation. Login_Inizio holds yyyyMMddHHmmss, and its characters
                ' 7–8, 5–6, 1–4, 9–10, 11–12 and 13–14 are rearranged into day/month/year
                ' hour:minute:second. IsDate checks that text before the CDate below uses it.
                If IsDate(Mid(Login_Inizio, 7, 2) & "/" & Mid(Login_Inizio, 5, 2) & "/" & Mid(Login_Inizio, 1, 4) & " " & Mid(Login_Inizio, 9, 2) & ":" & Mid(Login_Inizio, 11, 2) & ":" & Mid(Login_Inizio, 13, 2)) Then
                    Dim d1 As Date = CDate(Mid(Login_Inizio, 7, 2) & "/" & Mid(Login_Inizio, 5, 2) & "/" & Mid(Login_Inizio, 1, 4) & " " & Mid(Login_Inizio, 9, 2) & ":" & Mid(Login_Inizio, 11, 2) & ":" & Mid(Login_Inizio, 13, 2))
                    Login_Fine = Format(Now, "yyyyMMddHHmmss")
                    ' The duration is counted in whole seconds from start to now. For example, a
                    ' start of 09:30:05 and a current time of 10:00:05 on the same day give 1800.
                    Login_Durata = DateDiff(DateInterval.Second, d1, Now())
                    ' Only prepaid Wi-Fi logins write a row to the velritec table through
                    ' cl_mysql. Backslashes in the card number are doubled and quotes are escaped
                    ' before it goes into the SQL.
                    If Login_Tipo_login = TipoLoginEnum.PrepagataWifi Then
                        'Insert on WIFI SYSTEM
                        Dim db_wifi As New cl_mysql
                        db_wifi.Fr_home = FrHome
                        db_wifi.apri()
                        db_wifi.sql = "INSERT INTO gestionale.velritec (tessera,ora_login,ora_logout,durata) VALUES ('" & Replace(Replace(Login_tessera, "\", "\\"), "'", "''") & "','" & Login_Inizio & "','" & Login_Fine & "'," & Int(Login_Durata) & ");"
                        db_wifi.esegui_comando()
                        db_wifi.chiudi()
                    End If
                Else
                    ' A start value that cannot be parsed, such as an empty one, resets start and
                    ' end to now with zero duration, and no Wi-Fi row is written.
                    Login_Inizio = Format(Now, "yyyyMMddHHmmss")
                    Login_Fine = Format(Now, "yyyyMMddHHmmss")
                    Login_Durata = 0
                End If
                If Login_Tipo_login = TipoLoginEnum.PrepagataWifi Then
                    ' For prepaid Wi-Fi, a payload starting with "ciao" has that word and the card
                    ' number stripped. With a six-character card number, the kept text starts at
                    ' character 11.
                    If Mid(dati, 1, 4) = "ciao" Then
                        dati = Mid(dati, 5 + Len(Login_tessera))
                    End If
                End If
                Dim sNav As String = ""
                ' The payload is copied in 100-character chunks. A 250-character payload gives
                ' (250+99)\100 = 3 chunks. The copy stops after the first chunk that is blank, so
                ' any text after it is dropped, and an empty payload gives no chunks at all.
                For i As Integer = 0 To ((Len(dati) + 99) \ 100) - 1

                    sNav = sNav & Mid(dati, 1 + (i * 100), 100)
                    If Trim(Mid(dati, 1 + (i * 100), 100)) = "" Then Exit For
                Next
                ' The chain and branch ids are read into locals before the navigation session is
                ' saved, and those locals are what the balance receipt below receives.
                Dim comodocatid As Integer = Me.comodo_Login_Catena_Id
                Dim comodofilid As Integer = Me.comodo_Login_Filiale_Id
                Salva_Sessione_Navigazione(sNav, True)
                ' A balance receipt is printed only when Login_ExtraVal is positive. Its last
                ' argument is 0 when the balance is negative and 1 otherwise.
                If Login_ExtraVal > 0 Then
                    If Cliente_SaldoAtt < 0 Then
                        Salva_Sessione_stampa_saldo("", True, Login_Anagrafica_Id, Cliente_Cognome & " " & Cliente_Nome, Login_ExtraVal, comodocatid, comodofilid, 0)
                    Else
                        Salva_Sessione_stampa_saldo("", True, Login_Anagrafica_Id, Cliente_Cognome & " " & Cliente_Nome, Login_ExtraVal, comodocatid, comodofilid, 1)
                    End If
                End If

                Dim clientenomecognome As String = Cliente_Nome & " " & Cliente_Cognome

                ' The logout record matches the login record, but the file is named "Logout_" and
                ' carries Login_Fine. This block has no Try, so a file error leaves the method
                ' before the login is cleared.
                If File.Exists(Application.StartupPath & "\ftp.ini") Then
                    Dim sLogout As String

                    Dim filename As String
                    filename = "Logout_" & Now.Year & Now.Month & Now.Day & Now.Hour & Now.Minute & Now.Second & Now.Millisecond & ".txt"
                    Dim path As String = Application.StartupPath & "\" & filename
                    sLogout = ""
                    sLogout = Postazione_Ip
                    sLogout = sLogout & "|" & Cliente_gruppo & "|" & Login_Fine.ToString & "|" & Cliente_Nome & " " & Cliente_Cognome & "|" & Cliente_id & "|"


                    Dim fs As FileStream = File.Open(path, FileMode.Append, FileAccess.Write)
                    Dim swt As StreamWriter = New StreamWriter(fs)
                    swt.BaseStream.Seek(0, SeekOrigin.End)
                    swt.WriteLine(sLogout)
                    swt.Close()

                    Dim pLoadFtp As New Process
                    pLoadFtp.Start(Application.StartupPath & "\ftp_interbiblio.exe", filename)

                    'move elaborated file  into archive
                    If Not Directory.Exists(Application.StartupPath & "\FlashStart") Then
                        Directory.CreateDirectory(Application.StartupPath & "\FlashStart")
                        File.Move(Application.StartupPath & "\" & filename, Application.StartupPath & "\FlashStart\" & filename)
                    End If
                End If

                ' The login is cleared only after every use of the client fields above. The
                ' station then goes back to Connesso and the cash sessions are reloaded.
                Pulisci_Login()
                Login_Tipo_login = TipoLoginEnum.No
                Stato_Connessione = StatoConn_Enum.Connesso
                'aggiorna seesioni
                Carica_Sessione_Cassa()
                ' A non-empty server logout message opens a modal box naming the station's own
                ' name, and this handler waits until the box is closed.
                If FrHome.var.Asp.Messaggio_Logout_Server <> "" Then
                    MsgBox("MESSAGGIO AUTOMATICO DALLA POSTAZIONE " & Postazione_NomePcPers & ": " & FrHome.var.Asp.Messaggio_Logout_Server, MsgBoxStyle.Information)
                End If

            Case 201 'login
                ' Code 201 carries user and password separated by a tab, decrypted first. Both
                ' have quotes doubled and all spaces removed. The password is then encrypted with
                ' TipoCri.Pwd and compared with the stored Login_Pwd, and azione (201) is passed
                ' on as the reply code.
                Dim a() As String = Split(DecryptString128Bit(dati, TipoCri.Reg_File), vbTab)
                a(0) = Replace(a(0), "'", "''") 'username
                a(0) = Replace(a(0), " ", "") 'username
                a(1) = Replace(a(1), "'", "''")
                a(1) = Replace(a(1), " ", "") 'pwd
                login_Cliente_Conto("WHERE Login_Uid = '" & a(0) & "' AND Login_Pwd = '" & EncryptString128Bit(Trim(a(1)), TipoCri.Pwd) & "' AND onoff > 0", azione, TipoLoginEnum.Password, False, 0)


            Case 203 'login prepagata existing card
                ' Code 203 decrypts the card code before the prepaid login. Code 204 passes its
                ' payload unchanged.
                login_Prepagata(DecryptString128Bit(dati, TipoCri.Reg_File), False, 0)

            Case 204 'login prepagata new card
                login_Prepagate_New_Cli(dati, False, 0)


                'servizio a valore prepagata
            Case 211
                ' Code 211 passes its raw payload with no points.
                Login_Prepagate_Old_Cli(dati, False, 0)

                'login su portamatic (NON USATO)
            Case 240
                login_Prepagate_Wifi(dati, False, 0)


            ' Code 220 is accepted and ignored.
            Case 220


            Case 202 'Login da Tessera su Client Interactive card reader

                ' A 202 payload may arrive as plain "CRS..." text or encrypted. After the Reg_File
                ' decryption the result is checked again, so decrypted text that starts with "CRS"
                ' also takes the CRS branch.
                If Mid(dati, 1, 3) <> "CRS" Then dati = DecryptString128Bit(dati, TipoCri.Reg_File)
                ' The `<= ""` test is true only for an empty string, and that case jumps to
                ' log_tess_err.
                If dati <= "" Then GoTo log_tess_err
                Dim x As String
                If Mid(dati, 1, 3) <> "CRS" Then
                    ' The card data is decrypted a second time with TipoCri.Sc. Characters 1–4
                    ' hold the version, 5–14 the chain, 15–24 the branch, and 25–32 and 33–40 hold
                    ' two more numbers. Only version "v001" is accepted.
                    x = DecryptString128Bit(dati, TipoCri.Sc)
                    Select Case Mid(x, 1, 4)
                        Case "v001"
                            ' When the card's chain and branch match the licence, the 8-digit
                            ' field at position 33 is looked up as a local smartcard id. The login
                            ' goes ahead, with the card's User_Id and reply code 202, only if the
                            ' loaded record has that same id.
                            If (0D + Mid(x, 5, 10)) = FrHome.var.Licenza_Catena And (0D + Mid(x, 15, 10)) = FrHome.var.Licenza_Filiale Then
                                Dim ids As Integer = 0 + Mid(x, 33, 8)
                                Dim sc As New db_smartcard(FrHome.var.Db_Conn, ids, Nothing)
                                If sc.Id = 0 + ids Then
                                    login_Cliente_Conto("WHERE id = " & sc.User_Id & " AND onoff > 0", 202, TipoLoginEnum.SmartCard, False, 0)
                                Else
                                    Invia_Dati(202, "error")
                                End If
                            Else

                                ' A card from another branch of the same chain is accepted only
                                ' when the licence services contain "<scd>". In that case its four
                                ' numeric fields go to login_Cliente_Catena.
                                If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 And FrHome.var.Licenza_Catena = (0D + Mid(x, 5, 10)) Then
                                    login_Cliente_Catena(0 + Mid(x, 5, 10), 0 + Mid(x, 15, 10), 0 + Mid(x, 25, 8), 0 + Mid(x, 33, 8), False)
                                Else
                                    Invia_Dati(202, "error")
                                End If

                            End If
                        Case Else
                            Invia_Dati(202, "error")

                    End Select
                Else
                    'login con tessera CRS
crs_login:
                    ' This CRS branch is also reached by the GoTo in case 213, with dati still
                    ' holding that message's payload.
                    Dim ConCrs As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
                    ConCrs.Open()
                    Dim anaCrs As New db_anagrafiche
                    Dim sep As Byte = 0
                    Dim crsNum As String
                    Dim crsPwd As String
                    ' From character 4 on, the payload is split at the first "_". The part before
                    ' it is the card number, and the part after it is the password with every
                    ' underscore removed. For example, "CRS12345_ab_c" gives "12345" and "abc",
                    ' and a payload with no "_" leaves the password empty.
                    For i As Integer = 4 To Len(dati)
                        If Mid(dati, i, 1) = "_" Then sep = 1
                        If sep = 0 Then crsNum = crsNum & Mid(dati, i, 1)
                        If sep = 1 Then
                            If Mid(dati, i, 1) <> "_" Then crsPwd = crsPwd & Mid(dati, i, 1)
                        End If
                    Next
                    ' The customer is found by Crs_numero, and the password is compared as plain
                    ' text with Sc_Pwd of the linked smartcard, the same form case 239 stores.
                    anaCrs.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE Crs_numero='" & Replace(crsNum, "'", "''") & "'", ConCrs)
                    If anaCrs.Id > 0 Then
                        Dim scCrs As New db_smartcard(FrHome.var.Db_Conn, anaCrs.SmartCard, ConCrs)
                        If scCrs.Sc_Pwd = crsPwd Then login_Cliente_Conto("WHERE id = " & anaCrs.Id & " AND onoff > 0", 202, TipoLoginEnum.SmartCard, False, 0)
                        If scCrs.Sc_Pwd <> crsPwd Then Invia_Dati(202, "error")
                    Else
                        Invia_Dati(202, "error")
                    End If
                    ConCrs.Close()
                End If
                ' Exit Select keeps the normal paths from running into log_tess_err, which is
                ' reached only through the GoTo above.
                Exit Select

log_tess_err:
                Invia_Dati(202, "error")

            Case 260
                ' Code 260 opens a process window for this station for each of the list and schema
                ' panels that is visible and has its control. If both are visible, two windows
                ' open.
                If FrHome.Pan_List.Visible = True Then
                    If Not IsNothing(UcLis) Then
                        With New Fr_Processi
                            .UcPos = Me
                            .Proc = dati
                            .Show()
                        End With
                    End If
                End If

                If FrHome.Pan_Sch.Visible = True Then
                    If Not IsNothing(UcSch) Then
                        With New Fr_Processi
                            .UcPos = Me
                            .Proc = dati
                            .Show()
                        End With
                    End If
                End If
            Case 254
                'Logout da web
                dati = DecryptString128Bit(dati, TipoCri.Reg_File)
                Debug.WriteLine(Mid(dati, 1, 100))

                Dim idmov As Integer = 0 + Trim(Mid(dati, 1, 20))
                Dim login As String = Trim(Mid(dati, 21, 20))
                Dim pwdt As String = Trim(Mid(dati, 41, 20))
                Dim pwd As String = Trim(Mid(dati, 61, 20))
                Dim testoweb As String = Trim(Mid(dati, 81))
                Debug.WriteLine("idmov: " & idmov)
                ' A movement id of 0 writes nothing.
                If idmov > 0 Then
                    Dim ConM As OleDb.OleDbConnection
                    ConM = New OleDb.OleDbConnection(FrHome.var.Db_Conn)
                    ConM.Open()

                    Dim db_mv As New db_mov
                    db_mv.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE id = " & idmov, ConM)
                    If db_mv.Id > 0 Then
                        'trovato allora salva file weblog
                        If Not Directory.Exists(FrHome.var.Db_Path & "\sessioni") Then Directory.CreateDirectory(FrHome.var.Db_Path & "\sessioni")
                        ' The folder is named after today's date as "yy MM dd", not after the
                        ' movement's date. The file name is DataOraInizio-Pos_Ip.weblog, and the
                        ' StreamWriter replaces any existing file with that name.
                        If Not Directory.Exists(FrHome.var.Db_Path & "\sessioni\" & Format(Now, "yy MM dd")) Then Directory.CreateDirectory(FrHome.var.Db_Path & "\sessioni\" & Format(Now, "yy MM dd"))

                        'salvare file weblog
                        Dim wl As New StreamWriter(FrHome.var.Db_Path & "\sessioni\" & Format(Now, "yy MM dd") & "\" & db_mv.DataOraInizio & "-" & db_mv.Pos_Ip & ".weblog")
                        wl.Write(testoweb)
                        wl.Close()
                    Else
                        Dim ConMa As OleDb.OleDbConnection
                        ConMa = New OleDb.OleDbConnection(FrHome.var.Db_Arc_Conn)
                        ConMa.Open()

                        Dim db_mva As New db_mov
                        ' A movement missing from the main database is looked up in the archive
                        ' database through its idold column.
                        db_mva.Rec_FindFirst(FrHome.var.Db_Arc_Conn, "WHERE idold = " & idmov, ConMa)
                        If db_mva.Id > 0 Then
                            'trovato allora salva file weblog
                            If Not Directory.Exists(FrHome.var.Db_Path & "\sessioni") Then Directory.CreateDirectory(FrHome.var.Db_Path & "\sessioni")
                            If Not Directory.Exists(FrHome.var.Db_Path & "\sessioni\" & Format(Now, "yy MM dd")) Then Directory.CreateDirectory(FrHome.var.Db_Path & "\sessioni\" & Format(Now, "yy MM dd"))

                            'salvare file weblog
                            Dim wla As New StreamWriter(FrHome.var.Db_Path & "\sessioni\" & Format(Now, "yy MM dd") & "\" & db_mva.DataOraInizio & "-" & db_mva.Pos_Ip & ".weblog")
                            wla.Write(testoweb)
                            wla.Close()

                        End If
                        ' The archive connection is closed here, and the main connection after it.
                        ConMa.Close()

                    End If

                    ConM.Close()
                End If

            Case 215 'Login e password riconosciuti dal gettoniere
                ' Code 215 parses exactly like 201, but goes to Gettoniera_Cliente_Conto with
                ' reply code 215.
                Dim a() As String = Split(DecryptString128Bit(dati, TipoCri.Reg_File), vbTab)
                a(0) = Replace(a(0), "'", "''") 'username
                a(0) = Replace(a(0), " ", "") 'username
                a(1) = Replace(a(1), "'", "''")
                a(1) = Replace(a(1), " ", "") 'pwd
                Gettoniera_Cliente_Conto("WHERE Login_Uid = '" & a(0) & "' AND Login_Pwd = '" & EncryptString128Bit(Trim(a(1)), TipoCri.Pwd) & "' AND onoff > 0", azione, TipoLoginEnum.Password, False, 0)

            Case 216 'Login da Tessera su Gettoniera

                ' Code 216 follows 202 without the CRS branch. It always decrypts, and every error
                ' reply uses code 216.
                dati = DecryptString128Bit(dati, TipoCri.Reg_File)
                If dati = "" Then
                    Invia_Dati(216, "error")

                Else

                    Dim x As String
                    x = DecryptString128Bit(dati, TipoCri.Sc)
                    Select Case Mid(x, 1, 4)
                        Case "v001"
                            If (0D + Mid(x, 5, 10)) = FrHome.var.Licenza_Catena And (0D + Mid(x, 15, 10)) = FrHome.var.Licenza_Filiale Then
                                Dim ids As Integer = 0 + Mid(x, 33, 8)
                                Dim sc As New db_smartcard(FrHome.var.Db_Conn, ids, Nothing)
                                If sc.Id = 0 + ids Then
                                    Gettoniera_Cliente_Conto("WHERE id = " & sc.User_Id & " AND onoff > 0", azione, TipoLoginEnum.SmartCard, False, 0)
                                Else
                                    Invia_Dati(216, "error")
                                End If
                            Else
                                If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 And FrHome.var.Licenza_Catena = (0D + Mid(x, 5, 10)) Then
                                    Gettoniera_Cliente_Catena(0 + Mid(x, 5, 10), 0 + Mid(x, 15, 10), 0 + Mid(x, 25, 8), 0 + Mid(x, 33, 8), False)
                                Else
                                    Invia_Dati(216, "error")
                                End If
                            End If

                        Case Else
                            Invia_Dati(216, "error")

                    End Select
                End If

            Case 217 'Ricarica con gettoniera
                dati = DecryptString128Bit(dati, TipoCri.Reg_File)
                ' Four tabs are appended so that Ima(0) to Ima(3) always exist. The fields are
                ' passed in the order 0, 2, 1, 3.
                Dim Ima() As String = Split(dati & vbTab + vbTab + vbTab + vbTab, vbTab, , CompareMethod.Text)

                ricarica_Gettoniera(Ima(0), Ima(2), Ima(1), Ima(3))

            Case 504 'Richiesta saldo
                ' CInt requires a numeric customer id here.
                Dim idc As Integer = CInt(dati)

                Dim Cn4 As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
                Cn4.Open()
                Dim ana As New db_anagrafiche(FrHome.var.Db_Conn, idc, Cn4)

                If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 Then
                    Dim siz As String = ""
                    ' The web key is chain, branch and customer id, each zero-padded to at least
                    ' six digits. For example, 12, 3 and 45 give "000012000003000045", which is
                    ' appended after "v200".
                    Dim x As String = Format(FrHome.var.Licenza_Catena, "000000") & Format(FrHome.var.Licenza_Filiale, "000000") & Format(ana.Id, "000000")
                    ' Select Case True queries the first server flagged as available. If neither
                    ' is flagged, siz stays empty and nothing is updated.
                    Select Case True
                        Case FrHome.var.webok1
                            siz = funz_html.Leggi(FrHome.var.websrv1 & "anagrafiche.asp?v200" & x)
                        Case FrHome.var.webok2
                            siz = funz_html.Leggi(FrHome.var.websrv2 & "anagrafiche.asp?v200" & x)
                    End Select
                    ' A reply of "wok" followed by a 10-character balance at characters 4–13
                    ' overwrites the local balance, but only when the two differ.
                    Select Case Mid(siz, 1, 3)
                        Case "wok"
                            If ana.Saldo <> (0D + Mid(siz, 4, 10)) Then
                                ana.Saldo = 0D + Mid(siz, 4, 10)
                                ana.Rec_Mod(FrHome.var.Db_Conn, Cn4)
                            End If
                    End Select

                End If
                Cn4.Close()

                ' The connection is reopened and the record read again, so the reply carries the
                ' stored balance. No reply is sent if the customer is not found.
                Cn4.Open()
                Dim anax As db_anagrafiche
                anax = New db_anagrafiche
                anax.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE id = " & idc, Cn4)
                If anax.Id > 0 Then
                    Invia_Dati(504, anax.Saldo.ToString)

                End If
                Cn4.Close()

            Case 501 'RICARICA DIECI (SGANCIO)
                Dim ConeX As OleDb.OleDbConnection
                ConeX = New OleDb.OleDbConnection(FrHome.var.Db_Conn)
                ConeX.Open()
                Dim Ima As String
                Dim idc As String
                Dim codice As String
                Dim ff As String
                Dim toky As Single = 1
                Dim i As Single
                Dim j As Single
                ' Code 501 parses the payload as id=amount/code-flag. For example, "15=10/ABC-1"
                ' gives id "15", amount "10", code "ABC" and flag "1", the flag being the last
                ' character.
                For i = toky To Len(dati)
                    If Mid(dati, i, 1) = "=" Then
                        Exit For
                    Else
                        idc = idc & Mid(dati, i, 1)
                    End If
                Next
                toky = i + 1
                ' j stops on the "/" (or at Len+1 if there is none). The code scan starts there,
                ' which is why the leading "/" has to be removed afterwards.
                For j = toky To Len(dati)
                    If Mid(dati, j, 1) = "/" Then
                        Exit For
                    Else
                        Ima = Ima & Mid(dati, j, 1)
                    End If
                Next

                Ima = Replace(Ima, "/", "")
                toky = j
                For i = toky To Len(dati)
                    If Mid(dati, i, 1) = "-" Then
                        Exit For
                    Else
                        codice = codice & Mid(dati, i, 1)
                    End If
                Next
                codice = Replace(codice, "/", "")
                ff = ff & Mid(dati, Len(dati), 1)
                Dim ids As Single = CSng(idc)

                'RICARICA CLIENTI
                Dim anax As New db_anagrafiche
                anax.Id = ids
                anax.Rec_Find(FrHome.var.Db_Conn, Nothing)
                Dim cnom As String = anax.Cognome & " " & anax.Nome
                ' The balance is replaced by the amount, not added to it, and CInt converts the
                ' amount text.
                anax.Saldo = CInt(Ima)
                anax.Rec_Mod(FrHome.var.Db_Conn, Nothing)
                anax = Nothing
                Salva_Sessione_stampa(ids, codice, True, Ima, cnom, ff)
                ConeX.Close()

            Case 505
                Dim ConAnaX As OleDb.OleDbConnection
                ConAnaX = New OleDb.OleDbConnection(FrHome.var.Db_Conn)
                ConAnaX.Open()
                Dim anax As New db_anagrafiche
                ' Code 505 replies with name and surname only when the customer id is found.
                Dim ids As Single = CSng(dati)
                anax.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE id = " & ids, ConAnaX)
                If anax.Id > 0 Then
                    Invia_Dati(505, anax.Nome & " " & anax.Cognome)
                End If
                ConAnaX.Close()
            Case 506
                Dim siz As Single = 0
                Dim toky As Single = 1
                Dim Ima As String
                Dim codice As String
                ' Code 506 reads id=amount. Characters before the first "=" are the id and those
                ' after it the amount, and any later "=" is dropped. For example, "15=20" gives 15
                ' and "20".
                For i As Single = toky To Len(dati)
                    If Mid(dati, i, 1) = "=" Then
                        siz = 1
                    Else
                        If siz = 1 Then
                            Ima = Ima & Mid(dati, i, 1)
                        End If
                        If siz = 0 Then
                            codice = codice & Mid(dati, i, 1)
                        End If
                    End If
                Next
                Dim ids As Single = CSng(codice)
                Dim ConT As OleDb.OleDbConnection
                ConT = New OleDb.OleDbConnection(FrHome.var.Db_Conn)
                ConT.Open()
                Dim anaX As New db_anagrafiche
                ' The record is found with Rec_FindFirst and then read again by id with Rec_Find.
                ' The name comes from the second read.
                anaX.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE id = " & ids, ConT)
                anaX.Id = ids
                anaX.Rec_Find(FrHome.var.Db_Conn, Nothing)
                Dim cnome As String = anaX.Cognome & " " & anaX.Nome
                ConT.Close()
                ricarica_Prepagate_stampa(Ima, ids, cnome)
            Case 503
            ' Code 503 is ignored. Code 507 replies with the balance of the prepaid card matching
            ' the code, and sends nothing if the card is not found.
            Case 507
                Dim ConP As OleDb.OleDbConnection
                ConP = New OleDb.OleDbConnection(FrHome.var.Db_Conn)
                ConP.Open()
                Dim a As New db_prepagate
                a.Codice = dati
                a.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE codice='" & Replace(dati, "'", "''") & "'", ConP)
                If a.Id > 0 Then
                    Invia_Dati(507, a.Saldo)
                End If
                ConP.Close()
                ConP = Nothing
                a = Nothing
            Case 502
                Dim ConP As OleDb.OleDbConnection
                ConP = New OleDb.OleDbConnection(FrHome.var.Db_Conn)
                ConP.Open()
                Dim ana As New db_prepagate
                Dim Ima As String
                Dim codice As String
                Dim siz As Single = 1
                Dim i As Integer
                ' Code 502 reads code=amount, with the variable names reversed: Ima holds the card
                ' code and codice holds the amount. For example, "P001=3" lowers card P001's
                ' balance by 3, with the amount text converted to a number by the subtraction.
                For i = 1 To Len(dati)
                    If Mid(dati, i, 1) = "=" Then
                        siz = 2
                    Else
                        If siz = 1 Then
                            Ima = Ima & Mid(dati, i, 1)
                        Else
                            codice = codice & Mid(dati, i, 1)
                        End If
                    End If
                Next
                ana.Codice = Ima
                ana.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE codice='" & Replace(Ima, "'", "''") & "'", ConP)
                If ana.Id > 0 Then
                    ana.Saldo = ana.Saldo - codice
                    ana.Rec_Mod(FrHome.var.Db_Conn, ConP)
                End If
                ConP.Close()
                ConP = Nothing
                ana = Nothing
            Case 508
                ' Code 508 holds two fixed 14-character fields, the id and then the code.
                Dim id As String = Mid(dati, 1, 14)
                Dim cod As String = Mid(dati, 15, 14)

                ricarica_prepagate_prepagata(id, cod, "")

            Case 509
                Dim siz As Single = 1
                Dim toky As Single = 1
                Dim pos As Single
                Dim idss As String
                Dim ncliente As String
                Dim tipo As String
                Dim idgen As String
                Dim disponibile As String
                Dim importo As String
                ' Code 509 holds six fields separated by "_". An underscore is never copied and
                ' moves to the next field, and any field past the sixth is ignored. For example,
                ' "7_N_T_12_50_3.5" gives an amount of "3.50" after FormatNumber with two
                ' decimals.
                For pos = toky To Len(dati)
                    If Mid(dati, pos, 1) = "_" Then
                    Else
                        Select Case siz
                            Case 1
                                idss = idss & Mid(dati, pos, 1)
                            Case 2
                                ncliente = ncliente & Mid(dati, pos, 1)
                            Case 3
                                tipo = tipo & Mid(dati, pos, 1)
                            Case 4
                                idgen = idgen & Mid(dati, pos, 1)
                            Case 5
                                disponibile = disponibile & Mid(dati, pos, 1)
                            Case 6
                                importo = importo & Mid(dati, pos, 1)
                        End Select
                    End If
                    If Mid(dati, pos, 1) = "_" Then siz = siz + 1
                Next
                FrHome.registro_stampa_add(idss, ncliente, tipo, idgen, FormatNumber(importo, 2), disponibile)

            Case 510
                Dim kli As Integer = 1
                Dim pos As Integer
                Dim nom As String
                Dim cognome As String
                Dim tipouser As String
                Dim saldo As String
                Dim extra As String
                Dim orain As String
                Dim orafin As String
                Dim userid As String
                ' Code 510 holds eight fields separated by "_": name, surname, user type, balance,
                ' extra, start, end and user id. For example, "A_B_2_10_0_s_e_15" gives login type
                ' 2 and user 15.
                For pos = 1 To Len(dati)
                    If Mid(dati, pos, 1) = "_" Then
                        kli = kli + 1
                    Else
                        If kli = 1 Then
                            nom = nom & Mid(dati, pos, 1)
                        End If
                        If kli = 2 Then
                            cognome = cognome & Mid(dati, pos, 1)
                        End If
                        If kli = 3 Then
                            tipouser = tipouser & Mid(dati, pos, 1)
                        End If
                        If kli = 4 Then
                            saldo = saldo & Mid(dati, pos, 1)
                        End If
                        If kli = 5 Then
                            extra = extra & Mid(dati, pos, 1)
                        End If
                        If kli = 6 Then
                            orain = orain & Mid(dati, pos, 1)
                        End If
                        If kli = 7 Then
                            orafin = orafin & Mid(dati, pos, 1)
                        End If
                        If kli = 8 Then
                            userid = userid & Mid(dati, pos, 1)
                        End If
                    End If
                Next
                Cliente_Nome = nom
                Cliente_SaldoAtt = CInt(saldo)
                Cliente_Extra = CInt(extra)
                Login_Anagrafica_Id = CInt(userid)
                Cliente_Cognome = cognome
                ' The third field is used both as the numeric login type and, unchanged, as
                ' Login_ExtraTxt.
                Login_Tipo_login = CInt(tipouser)
                Login_ExtraTxt = tipouser
                Login_Inizio = orain
                Login_Fine = orafin
                If Not IsNothing(UcLis) Then UcLis.Aggiorna_Stato()
                If Not IsNothing(UcSch) Then UcSch.Aggiorna_Stato()

            Case 262 'Var WEb
                ' Code 262 saves the navigation session with False as the second argument, unlike
                ' the True used everywhere else.
                Salva_Sessione_Navigazione(dati, False)

                'Cambio PWD
            Case 239
                Dim tt As Boolean = False
                Dim password1 As String
                Dim password2 As String
                Dim i As Integer
                ' The payload is id;newpassword. The first ";" switches to the password, and any
                ' later semicolons are dropped. For example, "15;a;b" gives customer 15 and
                ' password "ab".
                For i = 1 To Len(dati)
                    If Mid(dati, i, 1) = ";" Then
                        tt = True
                    Else
                        If tt = False Then
                            password1 = password1 & Mid(dati, i, 1)
                        Else
                            password2 = password2 & Mid(dati, i, 1)
                        End If
                    End If
                Next
                ' Only the customer logged in on this station changes his own password.
                If Int(password1) <> Login_Anagrafica_Id Then Exit Select

                Dim ConCp As OleDb.OleDbConnection
                ConCp = New OleDb.OleDbConnection(FrHome.var.Db_Conn)
                ConCp.Open()

                Dim ana As New db_anagrafiche


                Dim idana As Integer = Int(password1)
                ana.Id = idana
                ana.Rec_Find(FrHome.var.Db_Conn, Nothing)
                ' pwd_change is set to 0, so a later 219 request for this customer answers "ko".
                ana.pwd_change = 0

                ' Login_Pwd is encrypted the same way the 201 comparison expects. The smartcard
                ' password is saved as plain text, which is what the CRS comparison checks
                ' against.
                ana.Login_Pwd = EncryptString128Bit(password2, TipoCri.Pwd)

                ana.Rec_Mod(FrHome.var.Db_Conn, ConCp)

                Dim skm As New db_smartcard
                skm.Id = ana.SmartCard
                skm.Rec_Find(FrHome.var.Db_Conn, ConCp)
                skm.Sc_Pwd = password2
                skm.Rec_Mod(FrHome.var.Db_Conn, ConCp)

                ConCp.Close()

                Invia_Dati(239, "ok")

            Case 219 'Verifica Obbligo cambio PWD
                ' Code 219 replies "ok" only when pwd_change is exactly 1.
                Dim idana As Integer = CInt(dati)
                Dim ConOb As OleDb.OleDbConnection
                ConOb = New OleDb.OleDbConnection(FrHome.var.Db_Conn)
                ConOb.Open()
                Dim ana As New db_anagrafiche
                ana.Id = Int(idana)
                ana.Rec_Find(FrHome.var.Db_Conn, Nothing)
                Dim e As Integer = ana.pwd_change
                ConOb.Close()

                If e = 1 Then
                    Invia_Dati(219, "ok")
                Else
                    Invia_Dati(219, "ko")
                End If


            Case 512
                Dim e As Integer = 0
                Dim y As Integer = 0
                Dim ConAn8 As OleDb.OleDbConnection
                ConAn8 = New OleDb.OleDbConnection(FrHome.var.Db_Conn)
                ConAn8.Open()
                Dim Ima As String
                Dim i As Integer
                ' The payload starts with "ok" on success, and the print job id starts at
                ' character 4. For example, "ok:42" gives job 42.
                For i = 4 To Len(dati)
                    Ima = Ima & Mid(dati, i, 1)
                Next
                Dim idt As New db_stampe
                idt.Id = Int(Ima)
                idt.Rec_Find(FrHome.var.Db_Conn, ConAn8)
                If Mid(dati, 1, 2) = "ok" Then
                    'stampa avvenuta =OK
                    idt.Stampa_Stato = "CC"

                    'scalo il saldo prepagata o lo scalo al cliente
                    'solo quando la stampa e' completa...quindi qui

                    Dim stmp As New db_stampanti
                    Dim dtb As New DataSet

                    ' The cost is the printer's Importo times the page count. If several rows
                    ' share the printer name the last row wins, and if there are none the cost is
                    ' 0. y is an Integer, so the product is rounded when stored: 0.25 × 3 = 0.75
                    ' becomes 1.
                    sub_db.Ricerca(FrHome.var.Db_Conn, dtb, "SELECT * FROM db_stampanti WHERE nome='" & Replace(idt.Nome_Stampante, "'", "''") & "'", ConAn8)
                    For i = 0 To dtb.Tables(0).Rows.Count - 1
                        y = dtb.Tables(0).Rows(i).Item("Importo") * idt.Stampa_pag
                    Next
                    ' The cost comes off the in-memory balance first. That balance is then written
                    ' to the prepaid card or to the customer record, depending on the login type.
                    Cliente_SaldoAtt = Cliente_SaldoAtt - y

                    If Login_Tipo_login = TipoLoginEnum.PrepagataNew Then

                        Cliente_Speso = Cliente_Speso + y
                        Dim an As New db_prepagate(FrHome.var.Db_Conn, Login_Prepagata_Id, ConAn8)
                        an.Saldo = Cliente_SaldoAtt
                        an.Rec_Mod(FrHome.var.Db_Conn, ConAn8)
                        Salva_Sessione_Navigazione("", True)
                    Else 'cliente
                        Dim anan As New db_anagrafiche
                        anan.Id = Login_Anagrafica_Id
                        anan.Rec_Find(FrHome.var.Db_Conn, ConAn8)
                        anan.Saldo = Cliente_SaldoAtt
                        anan.Rec_Mod(FrHome.var.Db_Conn, ConAn8)

                        ' The online sync runs only with "<scd>", the first server flag set, and a
                        ' positive cost. It posts the cost as a negative value, and the response
                        ' is not checked.
                        If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 And CBool(FrHome.var.webok1) And (y > 0) Then

                            Dim siz As String
                            Dim x As String = Format(Login_Catena_Id, "000000") & Format(Login_Filiale_Id, "000000") & Format(Login_Anagrafica_Id, "000000")
                            Select Case True
                                Case FrHome.var.webok1
                                    siz = funz_html.InviaPost(FrHome.var.websrv1 & "anagrafiche.asp?agg2" & x & y, "valore=-" & y)
                                Case FrHome.var.webok2
                                    siz = funz_html.InviaPost(FrHome.var.websrv2 & "anagrafiche.asp?agg2" & x & y, "valore=-" & y)
                            End Select

                        End If

                    End If

                    If FrHome.var.stampa_report = True Then
                        FrHome.report_cliente = Cliente_Cognome & " " & Cliente_Nome
                        FrHome.report_numeropagine = idt.Stampa_pag
                        FrHome.report_ora = Date.Now.ToString
                        ' A print report is produced only when reporting is enabled and at least
                        ' one page was printed.
                        If Int(FrHome.report_numeropagine) >= 1 Then FrHome.Stampa_report(idt.Nome_Stampante)
                    End If

                Else
                    'stampa con errore =NN
                    idt.Stampa_Stato = "NN"
                End If
                ' The job status, "CC" or "NN", is saved in both cases. The views are then
                ' refreshed and Calcolo_Fine runs after every print result.
                idt.Rec_Mod(FrHome.var.Db_Conn, ConAn8)
                ConAn8.Close()
                If Not IsNothing(UcSch) Then UcSch.Aggiorna_Stato()
                If Not IsNothing(UcLis) Then UcLis.Aggiorna_Stato()
                Calcolo_Fine()
            Case 213 'verifica tessera CRS
                Dim ConVer As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
                ConVer.Open()
                Dim anaVer As New db_anagrafiche
                Dim sepVer As Byte = 0
                Dim numVer As String
                Dim pwdVer As String
                ' Code 213 parses the CRS number and password exactly as the CRS branch of 202
                ' does.
                For i As Integer = 4 To Len(dati)
                    If Mid(dati, i, 1) = "_" Then sepVer = 1
                    If sepVer = 0 Then numVer = numVer & Mid(dati, i, 1)
                    If sepVer = 1 Then
                        If Mid(dati, i, 1) <> "_" Then pwdVer = pwdVer & Mid(dati, i, 1)
                    End If
                Next
                anaVer.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE Crs_numero='" & Replace(numVer, "'", "''") & "'", ConVer)
                If anaVer.Id > 0 Then
                    Dim scVer As New db_smartcard(FrHome.var.Db_Conn, anaVer.SmartCard, ConVer)
                    ' A card found locally gets "pwd" when its smartcard password is not empty and
                    ' "nopwd" when it is, both under code 213.
                    If scVer.Sc_Pwd > "" Then
                        Invia_Dati(213, "pwd")
                    Else
                        Invia_Dati(213, "nopwd")
                    End If
                    ConVer.Close()
                Else
                    ConVer.Close()
                    ' A card not found locally reloads the CRS and NAS options. When crs_impo_1 is
                    ' "S", the remote anagrafica_sms table is searched through cl_mysql, and a
                    ' match jumps to crs_login, which repeats the local lookup and replies under
                    ' 202. No reply is sent if that connection fails or nothing matches.
                    FrHome.opz.load_crs(FrHome)
                    FrHome.opz.load_nas(FrHome)
                    If FrHome.var.crs_impo_1 = "S" Then
                        Dim dbCrs As New cl_mysql
                        dbCrs.Fr_home = FrHome
                        If dbCrs.apri() Then
                            dbCrs.sql = "SELECT nome,cognome,sesso,nato_citta,nato_data,nazionalita,res_indirizzo,res_cap,res_citta,res_prov,res_nazione,res_tel,res_mail,doc_desc,doc_num,doc_rilasc_il,doc_rilasc_da,doc_scadenza,login_uid, login_pwd, login_scadenza,tariffa, abbonamento, sicurezza, extra, annotazioni, lastagg, onoff,crs_numero FROM gestionale.anagrafica_sms WHERE crs_numero='" & Replace(Replace(numVer, "\", "\\"), "'", "''") & "';"
                            Dim trovatoCrs As Boolean = dbCrs.anagrafica_find(dbCrs.sql)
                            dbCrs.chiudi()
                            If trovatoCrs Then GoTo crs_login
                        End If
                    Else
                        ' Without the remote lookup, the error reply goes out under code 202, not
                        ' 213.
                        Invia_Dati(202, "error")
                    End If
                End If

        End Select

    End Sub

End Class
