Imports System.Net.Sockets

Imports System.Net.Mail
Imports System.IO
Imports System.Data.OleDb
Imports System.Drawing.Imaging
Imports System.Security.Cryptography
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Partial Public Class inav_postazione

   ''' <summary>
   ''' Dispatches each message from a station by its numeric action code, updating this station's
   ''' login and connection state, the local OleDb databases and files, and answering through
   ''' Invia_Dati. Two configuration chains (100–116 and 150–166) are driven by the peer: each reply
   ''' code triggers sending the next setting, so the steps go out in a fixed order and end with 10
   ''' or 199. Login codes (201–240) decode credentials and hand off to the login_ methods, which
   ''' fill the shared Cliente_, Login_ and Stato_Connessione state that cases 250, 251 and 510
   ''' later read and clear. Prepaid, balance, password and print codes (501–524) parse delimited
   ''' payloads character by character.
   ''' </summary>
   Public Sub ricezione_dati_208(ByVal azione As Integer, ByVal dati As String)

      Dim mw As class_debug

      Select Case azione
         Case 1
         Case 2
            ric_Connessione(dati)
            ' After ric_Connessione handles the connection payload, the first configuration step
            ' goes out as code 100: a leading 0, the currency option and the current time as
            ' yyyyMMddHHmmss, each followed by a tab.
            Invia_Dati(100, "0" & vbTab & FrHome.opz.Server_Valuta & vbTab & Format(Now, "yyyyMMddHHmmss") & vbTab)
         Case 100
            ' Each case from 100 to 116 answers the peer's acknowledgement of step N by sending
            ' step N+1, so the settings are delivered one at a time in this order.
            Invia_Dati(101, FrHome.var.Asp.Accesso)
         Case 101
            Invia_Dati(102, FrHome.var.Asp.Aspetto)
         Case 102
            Invia_Dati(103, FrHome.var.Asp.Descrizioni)
         Case 103
            Invia_Dati(104, FrHome.var.wallet_garden)
         Case 104
            ' Only the logo length goes out first, as 'len:<n>'; the peer answers 105 with 'send'
            ' to receive the bytes, or with anything else to move on to the background image.
            Invia_Dati(105, "len:" & FrHome.var.Asp.Img_Logo.Length)
         Case 105
            ' On 'send' the image goes back under the same code 105, so the peer's next 105 reply
            ' that is not 'send' advances to 106; images 106 and 107 follow the same pattern.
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
               Invia_Dati(108, FrHome.opz.Postazioni_Sblocco)
            End If
         Case 108
            ' Only the first character of Postazioni_ConsentiDati is sent, joined directly to the
            ' authentication option with no separator.
            Invia_Dati(109, Mid(FrHome.opz.Postazioni_ConsentiDati, 1, 1) & FrHome.opz.Postazioni_Autentificazione)
         Case 109
            Invia_Dati(110, FrHome.var.Asp.Processi)
         Case 110
            Invia_Dati(111, FrHome.var.processo_client)
         Case 111
            Invia_Dati(112, FrHome.opz.Server_Printer)
         Case 112
            ' Printer prices are reloaded just before they are sent, so the station receives
            ' current values.
            FrHome.var.prezzo_stampanti = FrHome.load_prezzo_printer()
            Invia_Dati(113, FrHome.var.prezzo_stampanti)
         Case 113
            ' The betting value and its text are joined with a hyphen.
            Invia_Dati(114, FrHome.var.Scommesse & "-" & FrHome.var.Scommesse_txt)
         Case 114
            Invia_Dati(115, host_Ping())
         Case 115
            Invia_Dati(116, FrHome.var.Asp.Messaggio_Logout_Cliente)
         Case 116
            ' The chain ends by sending code 10; the peer's echo of 10 is handled further down and
            ' completes the connection without a login.
            Invia_Dati(10, "ok")


            '--------------------= 150
         Case 150
            ' The 150–166 chain sends the same settings as 100–116 with codes shifted by 50 and
            ' ends with 199 instead of 10.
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
               ' In this chain the image itself goes out under 105, 106 and 107, the codes of the
               ' first chain, while the lengths and next steps use 155 to 158.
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
            ' Prices are reloaded here at step 160 and sent two steps later at 162.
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


         Case 10
            ' A trace line is written to login2.txt in the application folder each time this step
            ' arrives.
            mw = New class_debug
            mw.testo = "LOGIN --> REINVIA"
            mw.scrivi(Application.StartupPath & "\login2.txt")

            ' Saves, marks the pong time, clears any login type and sets the station Connesso
            ' before requesting code 20; load_Impo_wifi runs after the request.
            Salva()
            last_pong = Now
            Login_Tipo_login = TipoLoginEnum.No
            Stato_Connessione = StatoConn_Enum.Connesso
            Invia_Dati(20, "")

            FrHome.load_Impo_wifi()
         Case 210

            ' Replays a login from the decrypted payload with the final-but-one flag set to True,
            ' after the same state reset as in case 10.
            Salva()
            last_pong = Now
            Login_Tipo_login = TipoLoginEnum.No
            Stato_Connessione = StatoConn_Enum.Connesso
            ' Three tabs are appended before splitting so arr(1) and arr(2) exist even for a short
            ' payload; for example 'id<TAB>2' yields {id, '2', '', '', ''}, arr(2) is not numeric
            ' and idgruppo stays 0.
            Dim arr() As String = Split(funz_txt.DecryptString128Bit(dati, funz_txt.TipoCri.Reg_File) & vbTab & vbTab & vbTab, vbTab, -1, CompareMethod.Text)
            Dim idgruppo As Integer = 0
            If IsNumeric(arr(2)) Then If (0 + arr(2)) > 0 Then idgruppo = (0 + arr(2))

            ' arr(1) must be numeric and selects the login kind: 1 smart card (reply code 202), 2
            ' password (201), 3 or 4 prepaid, 8 manual unlock with balance (236), 9 debit, 10
            ' prepaid wifi, which uses the stored Login_tessera instead of arr(0).
            Select Case 0 + arr(1)
               Case "1"
                  login_Cliente_Conto("WHERE id = " & Val(arr(0)) & " AND onoff > 0", 202, inav_postazione.TipoLoginEnum.SmartCard, True, idgruppo)
               Case "2"
                  login_Cliente_Conto("WHERE id = " & Val(arr(0)) & " AND onoff > 0", 201, inav_postazione.TipoLoginEnum.Password, True, idgruppo)
               Case "3", "4"
                  login_Prepagata(arr(0), True, idgruppo)
               Case "8"
                  login_Cliente_Conto("WHERE id = " & Val(arr(0)) & " AND onoff > 0", 236, inav_postazione.TipoLoginEnum.SbloccoManualeSaldo, True, idgruppo)

               Case "9"
                  login_Cliente_A_Debito(arr(0), True, idgruppo)
               Case "10"
                  login_Prepagate_Wifi(Login_tessera, True, idgruppo)

            End Select

            Debug.WriteLine("STATO ---> " & Login_Tipo_login)
            ' 701 'OK' is sent whichever login kind ran, including when arr(1) matches no case.
            Invia_Dati(701, "OK")

         Case 21
            last_pong = Now
            ' Keep-alive carrying the station's state; non-numeric data only refreshes last_pong.
            If IsNumeric(dati) Then
               If CDbl(dati) <> Stato_Connessione Then

                  Stato_Connessione = CDbl(dati)
                  ' Any change to a state other than Navigazione drops the login type.
                  If Stato_Connessione <> inav_postazione.StatoConn_Enum.Navigazione Then
                     If Login_Tipo_login <> TipoLoginEnum.No Then
                        Login_Tipo_login = TipoLoginEnum.No
                     End If
                  End If
               End If
            End If
         Case 252
            ' Confirmation that the station entered maintenance; the list and schedule views
            ' refresh only if they exist.
            If dati = "ok" Then
               Login_Tipo_login = TipoLoginEnum.No
               Stato_Connessione = StatoConn_Enum.Manutenzione
               If IsNothing(UcSch) = False Then
                  UcSch.Aggiorna_Stato()
               End If
               If IsNothing(UcLis) = False Then
                  UcLis.Aggiorna_Stato()
               End If
            End If

         Case 253
            ' Confirmation that maintenance ended; the station returns to Connesso with no login.
            If dati = "ok" Then
               Login_Tipo_login = TipoLoginEnum.No
               Stato_Connessione = StatoConn_Enum.Connesso
               If IsNothing(UcSch) = False Then
                  UcSch.Aggiorna_Stato()
               End If
               If IsNothing(UcLis) = False Then
                  UcLis.Aggiorna_Stato()
               End If
            End If
         Case 301 'Disconnetti
            If dati = "ok" Then
               ' The postazione session is saved before the state becomes Disconnesso and before
               ' Pulisci_Login clears the login.
               Salva_Sessione_Postazione()
               Login_Tipo_login = TipoLoginEnum.No
               Stato_Connessione = StatoConn_Enum.Disconnesso

               ' When the disconnected station has the server's own IP and the program runs as
               ' kiosk, the main form is shown again with its taskbar button.
               If Postazione_Ip = FrHome.var.srv_ip And (FrHome.isKiosk = True) Then
                  FrHome.ShowInTaskbar = True
                  FrHome.Visible = True
               End If

               Pulisci_Login()

            End If

         Case 351
            If dati = "ok" Then
               Login_Tipo_login = TipoLoginEnum.No
               ' Restart and shutdown confirmations set the _StatoConn field directly and clear
               ' the login before saving the postazione session, the reverse of the order used in
               ' case 301.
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
         Case 250
            ' Start of navigation: a payload longer than 4 characters is session text, saved with
            ' start and end both set to now; exactly 'ciao' saves an empty session with only the
            ' start time set; any other short payload changes no state.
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

            Dim ftp_file As String
            ' When ftp.ini exists, a pipe-separated record of IP, group, start, full name and
            ' customer id is written to a new file named from the current time down to
            ' milliseconds, and ftp_interbiblio.exe is started with that file name; any failure is
            ' shown in a message box.
            If File.Exists(Application.StartupPath & "\ftp.ini") Then
               Try
                  ftp_file = "Login_" & Date.Now.Year & Date.Now.Month & Date.Now.Day & Date.Now.Hour & Date.Now.Minute & Date.Now.Second & Date.Now.Millisecond & ".txt"

                  Dim nomefile As String = Application.StartupPath & "\" & ftp_file


                  Dim testo As String = ""
                  testo = Postazione_Ip
                  testo &= "|" & Cliente_gruppo
                  testo &= "|" & Login_Inizio.ToString()
                  testo &= "|" & Cliente_Nome & " " & Cliente_Cognome
                  testo &= "|" & Cliente_id & "|"

                  Dim wStream As New FileStream(nomefile, FileMode.Append, FileAccess.Write)

                  Dim wFile As StreamWriter = New StreamWriter(wStream)
                  wFile.BaseStream.Seek(0, SeekOrigin.End)
                  wFile.WriteLine(testo)
                  wFile.Close()
                  Dim newProcess As New Process
                  System.Diagnostics.Process.Start(Application.StartupPath & "\ftp_interbiblio.exe", ftp_file)
               Catch ex As Exception
                  MsgBox(ex.Message)
               End Try

            End If
         Case 251

            ' Login_Inizio holds yyyyMMddHHmmss; characters 7–8, 5–6 and 1–4 are rearranged into
            ' day/month/year hour:minute:second, so IsDate and CDate depend on the current culture
            ' reading dd/MM/yyyy.
            If IsDate(Mid(Login_Inizio, 7, 2) & "/" & Mid(Login_Inizio, 5, 2) & "/" & Mid(Login_Inizio, 1, 4) & " " & Mid(Login_Inizio, 9, 2) & ":" & Mid(Login_Inizio, 11, 2) & ":" & Mid(Login_Inizio, 13, 2)) Then

               Dim datainizio As Date = CDate(Mid(Login_Inizio, 7, 2) & "/" & Mid(Login_Inizio, 5, 2) & "/" & Mid(Login_Inizio, 1, 4) & " " & Mid(Login_Inizio, 9, 2) & ":" & Mid(Login_Inizio, 11, 2) & ":" & Mid(Login_Inizio, 13, 2))
               Login_Fine = Format(Now, "yyyyMMddHHmmss")
               ' Duration is counted in whole seconds between the parsed start and now.
               Login_Durata = DateDiff(DateInterval.Second, datainizio, Now)

               If Login_Tipo_login = TipoLoginEnum.PrepagataWifi Then

                  Dim cl_wifi As New cl_mysql
                  cl_wifi.Fr_home = FrHome
                  cl_wifi.apri()
                  ' Prepaid wifi logins are also recorded in the MySQL velritec table; backslashes
                  ' and single quotes in the card number are doubled for the SQL literal.
                  cl_wifi.sql = "INSERT INTO gestionale.velritec (tessera,ora_login,ora_logout,durata) VALUES ('" & Replace(Replace(Login_tessera, "\", "\\"), "'", "''") & "','" & Login_Inizio & "','" & Login_Fine & "'," & Int(Login_Durata) & ");"
                  cl_wifi.esegui_comando()
                  cl_wifi.chiudi()
               End If

            Else
               ' An unparseable start time yields a zero-length session that starts and ends now.
               Login_Inizio = Format(Now, "yyyyMMddHHmmss")
               Login_Fine = Format(Now, "yyyyMMddHHmmss")
               Login_Durata = 0

            End If
            If Login_Tipo_login = TipoLoginEnum.PrepagataWifi Then
               ' For prepaid wifi the payload may begin with 'ciao' followed by the card number;
               ' both are stripped, so card 'AB12' and payload 'ciaoAB12xyz' leave 'xyz' (Mid from
               ' 5 + 4 = 9).
               If Mid(dati, 1, 4) = "ciao" Then
                  dati = Mid(dati, 5 + Len(Login_tessera))
               End If
            End If


            Dim stringona As String = ""
            ' Copies the payload in 100-character blocks, (Len + 99) \ 100 of them, so 250
            ' characters give 3; a block of only spaces is still appended but ends the copy,
            ' dropping any text after it.
            For f As Integer = 0 To ((Len(dati) + 99) \ 100) - 1
               stringona &= (Mid(dati, 1 + (f * 100), 100))
               If Trim(Mid(dati, 1 + (f * 100), 100)) = "" Then Exit For
            Next

            ' Chain and branch ids are read before the session is saved and before Pulisci_Login
            ' runs below.
            Dim idcatena As Integer = comodo_Login_Catena_Id
            Dim idfiliale As Integer = comodo_Login_Filiale_Id

            Salva_Sessione_Navigazione(stringona, True)

            ' Extra spending such as prints is recorded with a final flag of 0 when the balance is
            ' negative and 1 otherwise.
            If Login_ExtraVal > 0 Then
               If Cliente_SaldoAtt < 0 Then
                  Salva_Sessione_stampa_saldo("", True, Login_Anagrafica_Id, Cliente_Cognome & " " & Cliente_Nome, Login_ExtraVal, idcatena, idfiliale, 0)
               Else
                  Salva_Sessione_stampa_saldo("", True, Login_Anagrafica_Id, Cliente_Cognome & " " & Cliente_Nome, Login_ExtraVal, idcatena, idfiliale, 1)
               End If

            End If
            Dim nominesess As String = Cliente_Nome & " " & Cliente_Cognome

            Dim ftp_file As String
            ' Same record as in case 250 but carrying the end time and with no Try, so an I/O
            ' failure here propagates out of this method.
            If File.Exists(Application.StartupPath & "\ftp.ini") Then

               ftp_file = "Logout_" & Date.Now.Year & Date.Now.Month & Date.Now.Day & Date.Now.Hour & Date.Now.Minute & Date.Now.Second & Date.Now.Millisecond & ".txt"
               Dim nomefile As String = Application.StartupPath & "\" & ftp_file


               Dim testo As String = ""
               testo = Postazione_Ip
               testo &= "|" & Cliente_gruppo
               testo &= "|" & Login_Fine.ToString()
               testo &= "|" & Cliente_Nome & " " & Cliente_Cognome
               testo &= "|" & Cliente_id & "|"

               Dim wStream As New FileStream(nomefile, FileMode.Append, FileAccess.Write)


               Dim wFile As StreamWriter = New StreamWriter(wStream)
               wFile.BaseStream.Seek(0, SeekOrigin.End)
               wFile.WriteLine(testo)
               wFile.Close()
               Dim newProcess As New Process
               System.Diagnostics.Process.Start(Application.StartupPath & "\ftp_interbiblio.exe", ftp_file)

            End If


            ' The login is cleared and the station returns to Connesso only after the calls above
            ' have used the Cliente_ and Login_ values.
            Pulisci_Login()
            Login_Tipo_login = TipoLoginEnum.No
            Stato_Connessione = StatoConn_Enum.Connesso


            Carica_Sessione_Cassa()

            ' A non-empty server logout message is shown together with the station's name.
            If FrHome.var.Asp.Messaggio_Logout_Server <> "" Then
               MsgBox("MESSAGGIO AUTOMATICO DALLA POSTAZIONE " & Postazione_NomePcPers & ": " & FrHome.var.Asp.Messaggio_Logout_Server, MsgBoxStyle.Information)
            End If

         Case 201

            ' Password login: the decrypted payload is 'user<TAB>password', and at least two
            ' fields are needed for arr(1) to exist.
            Dim arr() As String = Split(funz_txt.DecryptString128Bit(dati, funz_txt.TipoCri.Reg_File), vbTab)
            ' Quotes are doubled and all spaces removed from both fields before they enter the
            ' WHERE clause; the password is encrypted with the Pwd key so it matches the stored
            ' encrypted value.
            arr(0) = Replace(arr(0), "'", "''")
            arr(0) = Replace(arr(0), " ", "")
            arr(1) = Replace(arr(1), "'", "''")
            arr(1) = Replace(arr(1), " ", "")
            login_Cliente_Conto("WHERE Login_Uid = '" & arr(0) & "' AND Login_Pwd = '" & funz_txt.EncryptString128Bit(Trim(arr(1)), funz_txt.TipoCri.Pwd) & "' AND onoff > 0", azione, TipoLoginEnum.Password, False, 0)


         Case 203

            ' Prepaid login with a decrypted code; the new-customer, old-customer and wifi
            ' variants below receive the payload without decryption.
            login_Prepagata(funz_txt.DecryptString128Bit(dati, funz_txt.TipoCri.Reg_File), False, 0)
         Case 204

            login_Prepagate_New_Cli(dati, False, 0)
         Case 211

            Login_Prepagate_Old_Cli(dati, False, 0)
         Case 240

            login_Prepagate_Wifi(dati, False, 0)
         Case 220

         Case 202
            ' Smart card login. A payload starting with 'CRS' is a CRS card read in clear; any
            ' other payload is decrypted once with the Reg_File key and rejected with 'error' if
            ' the result is empty.
            If Mid(dati, 1, 3) <> "CRS" Then
               dati = funz_txt.DecryptString128Bit(dati, funz_txt.TipoCri.Reg_File)
            End If
            If dati <= "" Then
               Invia_Dati(202, "error")
               Exit Sub
            End If
            If Mid(dati, 1, 3) <> "CRS" Then
               ' A second decryption with the Sc key gives a fixed-width record: characters 1–4
               ' version, 5–14 chain, 15–24 branch, then two 8-character fields at 25 and 33, the
               ' second used as the card number.
               Dim scdec As String = funz_txt.DecryptString128Bit(dati, funz_txt.TipoCri.Sc)
               ' Only version 'v001' is accepted; any other version is answered with 'error'.
               Select Case Mid(scdec, 1, 4)
                  Case "v001"

                     ' A card from this chain and branch must exist locally with an id equal to
                     ' its number; the account is then opened by the card's user id and the method
                     ' returns before the error reply.
                     If CDbl(Mid(scdec, 5, 10)) = FrHome.var.Licenza_Catena And CDbl(Mid(scdec, 15, 10)) = FrHome.var.Licenza_Filiale Then
                        Dim matricola As Integer = Mid(scdec, 33, 8)
                        Dim scheda_smart As New db_smartcard(FrHome.var.Db_Conn, matricola, Nothing)
                        If scheda_smart.Id = 0 + matricola Then
                           login_Cliente_Conto("WHERE id = " & scheda_smart.User_Id & " AND onoff > 0", 202, TipoLoginEnum.SmartCard, False, 0)
                           Exit Sub
                        Else
                        End If

                        Invia_Dati(202, "error")
                     Else
                        ' A card from another branch of the same chain is accepted only when the
                        ' licence lists '<scd>', and is resolved through login_Cliente_Catena.
                        If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 And FrHome.var.Licenza_Catena = CDbl(Mid(scdec, 5, 10)) Then
                           login_Cliente_Catena(Mid(scdec, 5, 10), Mid(scdec, 15, 10), Mid(scdec, 25, 8), Mid(scdec, 33, 8), False)
                        Else
                           Invia_Dati(202, "error")
                        End If
                     End If
                  Case Else
                     Invia_Dati(202, "error")
               End Select

            Else
               Dim m_conn As New System.Data.OleDb.OleDbConnection(FrHome.var.Db_Conn)
               m_conn.Open()
               Dim il_ana As New db_anagrafiche
               Dim num_crs As String
               Dim pwd_crs As String
               Dim cnt_div As Byte = 0
               ' After the 'CRS' prefix, characters up to the first underscore are the card number
               ' and the rest, with underscores skipped, is the password; for example 'CRS123_ab'
               ' gives '123' and 'ab'.
               For cnt As Integer = 4 To Len(dati)
                  If Mid(dati, cnt, 1) = "_" Then cnt_div = 1
                  If cnt_div = 0 Then num_crs &= Mid(dati, cnt, 1)
                  If cnt_div = 1 Then
                     If Mid(dati, cnt, 1) <> "_" Then pwd_crs &= Mid(dati, cnt, 1)
                  End If
               Next
               ' The customer is found by card number and logged in only if the linked smart
               ' card's password matches exactly; an unknown number is answered with 'error'.
               il_ana.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE Crs_numero='" & Replace(num_crs, "'", "''") & "'", m_conn)
               If il_ana.Id > 0 Then
                  Dim il_sc As New db_smartcard(FrHome.var.Db_Conn, il_ana.SmartCard, m_conn)
                  If il_sc.Sc_Pwd = pwd_crs Then
                     login_Cliente_Conto("WHERE id = " & il_ana.Id & " AND onoff > 0", 202, TipoLoginEnum.SmartCard, False, 0)
                  Else
                     Invia_Dati(202, "error")
                  End If
               Else
                  m_conn.Close()
                  Invia_Dati(202, "error")
                  Exit Sub
               End If
               m_conn.Close()
            End If
         Case 260
            ' A process window opens for each visible panel whose view exists, so with both panels
            ' visible two windows open.
            If FrHome.Pan_List.Visible = True Then
               If IsNothing(UcLis) = False Then
                  Dim f As New Fr_Processi
                  f.UcPos = Me
                  f.Proc = dati
                  f.Show()
               End If

            End If
            If FrHome.Pan_Sch.Visible = True Then
               If IsNothing(UcSch) = False Then
                  Dim f As New Fr_Processi
                  f.UcPos = Me
                  f.Proc = dati
                  f.Show()
               End If
            End If

         Case 254
            ' Web log upload: the decrypted payload has 20-character fields at 1, 21, 41 and 61
            ' and free text from 81; only the movement id, which must be numeric, and the text are
            ' used.
            dati = funz_txt.DecryptString128Bit(dati, funz_txt.TipoCri.Reg_File)
            Debug.WriteLine(Mid(dati, 1, 100))
            Dim idmov As Integer = Trim(Mid(dati, 1, 20))
            Dim variabili As String = Trim(Mid(dati, 21, 20))
            Dim textvariabili As String = Trim(Mid(dati, 41, 20))
            Dim varlabel As String = Trim(Mid(dati, 61, 20))
            Dim text As String = Trim(Mid(dati, 81))
            Debug.WriteLine("idmov: " & idmov)
            If idmov > 0 Then

               Dim m_conn As New System.Data.OleDb.OleDbConnection(FrHome.var.Db_Conn)
               m_conn.Open()
               Dim mov As New db_mov
               ' The movement is searched in the current database first, then by idold in the
               ' archive database; an id found in neither writes nothing.
               mov.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE id = " & idmov, m_conn)

               If mov.Id > 0 Then

                  If Not IO.Directory.Exists(FrHome.var.Db_Path & "\sessioni") Then
                     IO.Directory.CreateDirectory(FrHome.var.Db_Path & "\sessioni")
                  End If
                  If Not IO.Directory.Exists(FrHome.var.Db_Path & "\sessioni\" & Format(Now, "yy MM dd")) Then
                     IO.Directory.CreateDirectory(FrHome.var.Db_Path & "\sessioni\" & Format(Now, "yy MM dd"))
                  End If
                  ' The text goes to sessioni\<yy MM dd>\<start>-<ip>.weblog under the database
                  ' path, using today's folder rather than the movement's date; an existing file
                  ' with that name is overwritten.
                  Dim sr As New StreamWriter(FrHome.var.Db_Path & "\sessioni\" & Format(Now, "yy MM dd") & "\" & mov.DataOraInizio & "-" & mov.Pos_Ip & ".weblog")
                  sr.Write(text)
                  sr.Close()
               Else
                  Dim m_conn_old As New System.Data.OleDb.OleDbConnection(FrHome.var.Db_Arc_Conn)
                  m_conn_old.Open()
                  mov = New db_mov
                  mov.Rec_FindFirst(FrHome.var.Db_Arc_Conn, "WHERE idold = " & idmov, m_conn_old)
                  If mov.Id > 0 Then
                     If Not IO.Directory.Exists(FrHome.var.Db_Path & "\sessioni") Then
                        IO.Directory.CreateDirectory(FrHome.var.Db_Path & "\sessioni")
                     End If
                     If Not IO.Directory.Exists(FrHome.var.Db_Path & "\sessioni\" & Format(Now, "yy MM dd")) Then
                        IO.Directory.CreateDirectory(FrHome.var.Db_Path & "\sessioni\" & Format(Now, "yy MM dd"))
                     End If
                     Dim sr As New StreamWriter(FrHome.var.Db_Path & "\sessioni\" & Format(Now, "yy MM dd") & "\" & mov.DataOraInizio & "-" & mov.Pos_Ip & ".weblog")
                     sr.Write(text)
                     sr.Close()
                  End If
                  m_conn_old.Close()
               End If
               m_conn.Close()
            Else

            End If

         Case 215
            ' Coin-machine password login, built exactly as in case 201 but passed to
            ' Gettoniera_Cliente_Conto with this action code.
            Dim arr() As String = Split(funz_txt.DecryptString128Bit(dati, funz_txt.TipoCri.Reg_File), vbTab)
            arr(0) = Replace(arr(0), "'", "''")
            arr(0) = Replace(arr(0), " ", "")
            arr(1) = Replace(arr(1), "'", "''")
            arr(1) = Replace(arr(1), " ", "")
            Gettoniera_Cliente_Conto("WHERE Login_Uid = '" & arr(0) & "' AND Login_Pwd = '" & funz_txt.EncryptString128Bit(Trim(arr(1)), funz_txt.TipoCri.Pwd) & "' AND onoff > 0", azione, TipoLoginEnum.Password, False, 0)

         Case 216

            ' Coin-machine smart card login: unlike case 202 there is no CRS path, so every
            ' payload is decrypted with Reg_File and then with the Sc key, with the same v001
            ' layout and chain checks.
            dati = funz_txt.DecryptString128Bit(dati, funz_txt.TipoCri.Reg_File)
            If dati <= "" Then
               Invia_Dati(216, "error")
               Exit Sub
            Else
               Dim scdec As String = funz_txt.DecryptString128Bit(dati, funz_txt.TipoCri.Sc)

               Select Case Mid(scdec, 1, 4)
                  Case "v001"
                     If CDbl(Mid(scdec, 5, 10)) = FrHome.var.Licenza_Catena And CDbl(Mid(scdec, 15, 10)) = FrHome.var.Licenza_Filiale Then

                        Dim matricola As Integer = Mid(scdec, 33, 8)

                        Dim scheda_smart As New db_smartcard(FrHome.var.Db_Conn, matricola, Nothing)
                        If scheda_smart.Id = 0 + matricola Then
                           Gettoniera_Cliente_Conto("WHERE id = " & scheda_smart.User_Id & " AND onoff > 0", azione, TipoLoginEnum.SmartCard, False, 0)
                           Exit Sub
                        Else
                        End If
                        Invia_Dati(216, "error")
                     Else
                        If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 And FrHome.var.Licenza_Catena = CDbl(Mid(scdec, 5, 10)) Then
                           Gettoniera_Cliente_Catena(Mid(scdec, 5, 10), Mid(scdec, 15, 10), Mid(scdec, 25, 8), Mid(scdec, 33, 8), False)
                        Else
                           Invia_Dati(216, "error")
                        End If
                     End If

                  Case Else
                     Invia_Dati(216, "error")
               End Select

            End If

         Case 217
            dati = funz_txt.DecryptString128Bit(dati, funz_txt.TipoCri.Reg_File)
            ' Four tabs are appended so arr(0) to arr(3) always exist; the first three must still
            ' be numeric, and arr(2) is passed before arr(1).
            Dim arr() As String = Split(dati & vbTab & vbTab & vbTab & vbTab, vbTab, -1, CompareMethod.Text)
            ricarica_Gettoniera(0 + arr(0), 0 + arr(2), 0 + arr(1), arr(3))

         Case 504

            ' Balance request for a customer id: when the licence lists '<scd>', the balance is
            ' first refreshed from the web service.
            Dim idanag As Integer = CInt(dati)

            Dim m_conn As New System.Data.OleDb.OleDbConnection(FrHome.var.Db_Conn)
            m_conn.Open()
            Dim ana_pro As New db_anagrafiche(FrHome.var.Db_Conn, idanag, m_conn)
            If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 Then

               Dim arg2 As String = ""
               ' Three six-digit zero-padded ids form the query; chain 12, branch 3 and customer
               ' 45 give 000012000003000045.
               Dim arg1 As String = Format(FrHome.var.Licenza_Catena, "000000") & Format(FrHome.var.Licenza_Filiale, "000000") & Format(ana_pro.Id, "000000")

               ' Select Case True takes the first available server; with neither flag set arg2
               ' stays empty and no update happens.
               Select Case True
                  Case FrHome.var.webok1
                     arg2 = funz_html.Leggi(FrHome.var.websrv1 & "anagrafiche.asp?v200" & arg1)

                  Case FrHome.var.webok2
                     arg2 = funz_html.Leggi(FrHome.var.websrv2 & "anagrafiche.asp?v200" & arg1)

               End Select

               Dim cod As String = Mid(arg2, 1, 3)
               Select Case cod
                  Case "wok"
                     ' A 'wok' reply carries the balance in characters 4–13; the record is written
                     ' only when that value differs from the stored one.
                     If ana_pro.Saldo <> CDbl(Mid(arg2, 4, 10)) Then
                        ana_pro.Saldo = CDbl(Mid(arg2, 4, 10))
                        ana_pro.Rec_Mod(FrHome.var.Db_Conn, m_conn)
                     End If
               End Select
            End If
            m_conn.Close()


            ' The connection is reopened and the record read again so the reply reflects any
            ' update; an unknown id sends nothing.
            m_conn.Open()
            Dim ana As New db_anagrafiche
            ana.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE id = " & idanag, m_conn)

            If ana.Id > 0 Then
               Invia_Dati(504, ana.Saldo.ToString)
            End If
            m_conn.Close()
         Case 501 'RILETTURA SALDO CLIENTE DA PREPAGATE

            Dim m_conn As New System.Data.OleDb.OleDbConnection(FrHome.var.Db_Conn)
            m_conn.Open()
            Dim cod_Catena As String, id_Ana As String, Cognome_Nome As String, saldo_ric As String, saldo_tot As String
            Dim cnt As Single, cnt_fir As Single, passaggio As Single
            ' Payload 'id=recharge/x-…': the id comes before '=', the recharge amount runs up to
            ' '/', the next field runs from '/' to '-', and only the last character is taken as
            ' the total; '45=10/7-3' gives 45, 10, 7 and 3.
            For cnt = 1 To Len(dati)
               If Mid(dati, cnt, 1) = "=" Then
                  Exit For
               End If
               cod_Catena &= Mid(dati, cnt, 1)
            Next
            For cnt_fir = cnt + 1 To Len(dati)
               If Mid(dati, cnt_fir, 1) = "/" Then
                  Exit For
               End If
               saldo_ric &= Mid(dati, cnt_fir, 1)
            Next
            saldo_ric = Replace(saldo_ric, "/", "")
            For cnt = cnt_fir To Len(dati)
               If Mid(dati, cnt, 1) = "-" Then
                  Exit For
               End If
               id_Ana &= Mid(dati, cnt, 1)
            Next
            id_Ana = Replace(id_Ana, "/", "")
            saldo_tot &= Mid(dati, Len(dati), 1)

            passaggio = CSng(cod_Catena)
            Dim anag_ric As New db_anagrafiche
            anag_ric.Id = passaggio
            anag_ric.Rec_Find(FrHome.var.Db_Conn, Nothing)
            Cognome_Nome = anag_ric.Cognome & " " & anag_ric.Nome
            ' The customer balance is replaced by the recharge amount, not increased by it.
            anag_ric.Saldo = CInt(saldo_ric)
            anag_ric.Rec_Mod(FrHome.var.Db_Conn, Nothing)
            anag_ric = Nothing


            Salva_Sessione_stampa(passaggio, id_Ana, True, saldo_ric, Cognome_Nome, saldo_tot)
            m_conn.Close()



         Case 505 'RICHIESTA COGNOME E NOME SALDO CLIENTE DA PREPAGATE

            Dim m_conn As New System.Data.OleDb.OleDbConnection(FrHome.var.Db_Conn)
            m_conn.Open()
            Dim mi_anag As New db_anagrafiche
            Dim mi_cod_Catena As Single
            ' Returns 'Nome Cognome' for a numeric id; nothing is sent when the id is not found.
            mi_cod_Catena = CSng(dati)
            mi_anag.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE id = " & mi_cod_Catena, m_conn)
            If mi_anag.Id > 0 Then
               Invia_Dati(505, mi_anag.Nome & " " & mi_anag.Cognome)

            End If
            m_conn.Close()

         Case 506 'RCARICA SALDO CLIENTE DA PREPAGATE (STAMPA CONTESTUALE)

            Dim passaggio As Single
            Dim Cognome_Nome As String
            Dim cnt_fir As Single = 0
            Dim CodiceRic As String
            Dim TotaleRic As String
            Dim cnt As Single
            ' Payload 'code=total': characters before the first '=' form the code and all later
            ' non-'=' characters form the total, so '45=20' gives 45 and '20'.
            For cnt = 1 To Len(dati)
               If Mid(dati, cnt, 1) = "=" Then
                  cnt_fir = 1
               Else
                  If cnt_fir = 1 Then
                     TotaleRic &= Mid(dati, cnt, 1)
                  End If
                  If cnt_fir = 0 Then
                     CodiceRic &= Mid(dati, cnt, 1)
                  End If
               End If
            Next
            passaggio = CSng(CodiceRic)

            Dim m_conn As New System.Data.OleDb.OleDbConnection(FrHome.var.Db_Conn)
            m_conn.Open()
            Dim anag_ric As New db_anagrafiche
            anag_ric.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE id = " & passaggio, m_conn)
            anag_ric.Id = passaggio

            ' The id is set and the record read again before the name is built for the receipt.
            anag_ric.Rec_Find(FrHome.var.Db_Conn, Nothing)
            Cognome_Nome = anag_ric.Cognome & " " & anag_ric.Nome
            m_conn.Close()

            ricarica_Prepagate_stampa(TotaleRic, passaggio, Cognome_Nome)
         Case 503
         Case 507   'leggi_saldo

            Dim m_conn As New System.Data.OleDb.OleDbConnection(FrHome.var.Db_Conn)
            m_conn.Open()
            Dim prep As New db_prepagate
            ' Sends the balance of the prepaid card with this code; an unknown code sends nothing.
            prep.Codice = dati
            prep.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE codice='" & Replace(dati, "'", "''") & "'", m_conn)
            If prep.Id > 0 Then
               Invia_Dati(507, prep.Saldo)
            End If
            m_conn.Close()
            m_conn = Nothing
            prep = Nothing
         Case 502
            Dim m_conn As New System.Data.OleDb.OleDbConnection(FrHome.var.Db_Conn)
            m_conn.Open()
            Dim prep As New db_prepagate
            Dim cnt_2 As Single = 1, VarCodice As String, VarTotaleRic As String
            ' Payload 'code=amount': the amount is subtracted from the card balance, so balance 50
            ' and 'ABC=12' leave 38; every '=' is dropped, so only the first one splits the
            ' fields.
            For cnt As Integer = 1 To Len(dati)
               If Mid(dati, cnt, 1) = "=" Then
                  cnt_2 = 2
               Else
                  If cnt_2 = 1 Then
                     VarCodice &= Mid(dati, cnt, 1)
                  Else
                     VarTotaleRic &= Mid(dati, cnt, 1)
                  End If
               End If
            Next
            prep.Codice = CStr(VarCodice)
            prep.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE codice='" & Replace(VarCodice, "'", "''") & "'", m_conn)
            If prep.Id > 0 Then
               prep.Saldo = prep.Saldo - VarTotaleRic
               prep.Rec_Mod(FrHome.var.Db_Conn, m_conn)
            End If
            m_conn.Close()
            m_conn = Nothing
            prep = Nothing
         Case 508
            ' Two fixed 14-character fields, from positions 1 and 15, are passed on.
            ricarica_prepagate_prepagata(Mid(dati, 1, 14), Mid(dati, 15, 14), "")
         Case 509   'STAMPA INFO PREPAGATE
            Dim cnt_prindex As Single = 1, cod_Catena As String, totale As String, cod_prepagata As String, data_ricarica As String, cognome_nome As String, saldo_tot As String
            Dim cnt As Single
            ' Underscore-separated fields in order: prepaid code, recharge date, name, total
            ' balance, chain code and amount; fields after the sixth are ignored and the amount is
            ' formatted with two decimals.
            For cnt = 1 To Len(dati)
               If Mid(dati, cnt, 1) <> "_" Then
                  Select Case cnt_prindex
                     Case 1
                        cod_prepagata &= Mid(dati, cnt, 1)
                     Case 2
                        data_ricarica &= Mid(dati, cnt, 1)
                     Case 3
                        cognome_nome &= Mid(dati, cnt, 1)
                     Case 4
                        saldo_tot &= Mid(dati, cnt, 1)
                     Case 5
                        cod_Catena &= Mid(dati, cnt, 1)
                     Case 6
                        totale &= Mid(dati, cnt, 1)

                  End Select
               Else
                  cnt_prindex += 1
               End If
            Next
            FrHome.registro_stampa_add(cod_prepagata, data_ricarica, cognome_nome, saldo_tot, FormatNumber(totale, 2, , , ), cod_Catena)


         Case 510  'LETTURA INFO SESSIONE IN USCITA

            Dim cnt_uscita As Integer = 1
            Dim nome_sessione As String, send_prezzo As String, data_ora_send As String, val_extra_num As String, login_type As String, lamp_offset As String
            Dim saldo_send As String, id_cliente As String
            ' Eight underscore-separated fields restore a station's session: by position they set
            ' Cliente_Nome, Cliente_Cognome, the login type (also kept as Login_ExtraTxt), the
            ' current balance, Cliente_Extra, start, end and the customer id; fields 3, 4, 5 and 8
            ' must be integers.
            For cnt As Integer = 1 To Len(dati)
               If Mid(dati, cnt, 1) <> "_" Then
                  If cnt_uscita = 1 Then
                     nome_sessione &= Mid(dati, cnt, 1)
                  End If
                  If cnt_uscita = 2 Then
                     send_prezzo &= Mid(dati, cnt, 1)
                  End If
                  If cnt_uscita = 3 Then
                     val_extra_num &= Mid(dati, cnt, 1)
                  End If
                  If cnt_uscita = 4 Then
                     saldo_send &= Mid(dati, cnt, 1)
                  End If

                  If cnt_uscita = 5 Then
                     login_type &= Mid(dati, cnt, 1)
                  End If
                  If cnt_uscita = 6 Then
                     data_ora_send &= Mid(dati, cnt, 1)
                  End If

                  If cnt_uscita = 7 Then
                     lamp_offset &= Mid(dati, cnt, 1)
                  End If
                  If cnt_uscita = 8 Then
                     id_cliente &= Mid(dati, cnt, 1)
                  End If
               Else
                  cnt_uscita += 1
               End If
            Next
            Cliente_Nome = nome_sessione
            Cliente_SaldoAtt = CInt(saldo_send)
            Cliente_Extra = CInt(login_type)

            Login_Anagrafica_Id = CInt(id_cliente)

            Cliente_Cognome = send_prezzo
            Login_Tipo_login = CInt(val_extra_num)
            Login_ExtraTxt = val_extra_num
            Login_Inizio = data_ora_send
            Login_Fine = lamp_offset
            If IsNothing(UcLis) = False Then
               UcLis.Aggiorna_Stato()
            End If
            If IsNothing(UcSch) = False Then
               UcSch.Aggiorna_Stato()
            End If


         Case 262 'flusso autonomo
            ' Saves session text with the flag False, unlike the True used on logout.
            Salva_Sessione_Navigazione(dati, False)
         Case 239

            Dim txtid As String
            Dim txtnewpassword As String
            Dim parte_2 As Boolean = False
            ' Payload 'id;newpassword': the first ';' switches to the password, and any later ';'
            ' is dropped.
            For t As Integer = 1 To Len(dati)
               If Mid(dati, t, 1) = ";" Then
                  parte_2 = True
               Else
                  If parte_2 = False Then
                     txtid &= Mid(dati, t, 1)
                  Else
                     txtnewpassword &= Mid(dati, t, 1)
                  End If
               End If
            Next
            ' Only the customer logged in on this station changes his own password.
            If Int(txtid) <> Login_Anagrafica_Id Then Exit Select
            Dim m_conn As New System.Data.OleDb.OleDbConnection(FrHome.var.Db_Conn)
            m_conn.Open()

            Dim ana As New db_anagrafiche
            ' The new password is stored encrypted with the Pwd key on the customer, pwd_change is
            ' set to 1, and the same password is written unencrypted to the linked smart card,
            ' which is what the CRS checks compare against.
            ana.Id = Int(txtid)
            ana.Rec_Find(FrHome.var.Db_Conn, Nothing)

            ana.pwd_change = 1
            ana.Login_Pwd = funz_txt.EncryptString128Bit(txtnewpassword, funz_txt.TipoCri.Pwd)

            ana.Rec_Mod(FrHome.var.Db_Conn, m_conn)
            Dim sc As New db_smartcard
            sc.Id = ana.SmartCard
            sc.Rec_Find(FrHome.var.Db_Conn, m_conn)
            sc.Sc_Pwd = txtnewpassword
            sc.Rec_Mod(FrHome.var.Db_Conn, m_conn)
            m_conn.Close()
            Invia_Dati(239, "ok")

         Case 219
            Dim idcli As Integer = CInt(dati)

            Dim m_conn As New System.Data.OleDb.OleDbConnection(FrHome.var.Db_Conn)
            m_conn.Open()
            Dim ana As New db_anagrafiche
            ana.Id = Int(idcli)
            ana.Rec_Find(FrHome.var.Db_Conn, Nothing)
            Dim pwdchange As Integer = ana.pwd_change
            m_conn.Close()
            ' Answers 'ok' only while pwd_change is 0, so after a change through case 239 this
            ' answers 'ko'.
            If pwdchange = 0 Then
               Invia_Dati(219, "ok")
            Else
               Invia_Dati(219, "ko")
            End If

         Case 512
         Case 213
            Dim m_conn As New System.Data.OleDb.OleDbConnection(FrHome.var.Db_Conn)
            m_conn.Open()
            Dim il_ana As New db_anagrafiche
            Dim num_crs As String
            Dim cnt_div1 As Integer = 0
            ' CRS card check: everything from the fourth character is the card number, since
            ' cnt_div1 stays 0 and no underscore split happens here.
            For cnt As Integer = 4 To Len(dati)
               If cnt_div1 = 0 Then
                  num_crs &= Mid(dati, cnt, 1)
               End If
            Next
            il_ana.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE Crs_numero='" & Replace(num_crs, "'", "''") & "'", m_conn)
            If il_ana.Id > 0 Then

               Dim il_sc As New db_smartcard(FrHome.var.Db_Conn, il_ana.SmartCard, m_conn)
               ' Answers 'pwd' when the card has a non-empty password and 'nopwd' otherwise.
               If il_sc.Sc_Pwd > "" Then
                  Invia_Dati(213, "pwd")
               Else
                  Invia_Dati(213, "nopwd")
               End If
               m_conn.Close()

            Else
               m_conn.Close()
               FrHome.opz.load_crs(FrHome)
               FrHome.opz.load_nas(FrHome)
               ' An unknown card is looked up in the MySQL anagrafica_sms table only when the
               ' crs_impo_1 option is 'S'; otherwise 202 'error' is sent.
               If FrHome.var.crs_impo_1 = "S" Then

                  Dim mimy As New cl_mysql
                  mimy.Fr_home = FrHome
                  If mimy.apri Then
                     mimy.sql = "SELECT nome,cognome,sesso,nato_citta,nato_data,nazionalita,res_indirizzo,res_cap,res_citta,res_prov,res_nazione,res_tel,res_mail,doc_desc,doc_num,doc_rilasc_il,doc_rilasc_da,doc_scadenza,login_uid, login_pwd, login_scadenza,tariffa, abbonamento, sicurezza, extra, annotazioni, lastagg, onoff,crs_numero FROM gestionale.anagrafica_sms WHERE crs_numero='" & Replace(Replace(num_crs, "\", "\\"), "'", "''") & "';"
                     If mimy.anagrafica_find(mimy.sql) Then
                        Dim crs_conn As New System.Data.OleDb.OleDbConnection(FrHome.var.Db_Conn)
                        crs_conn.Open()
                        Dim crs_ana As New db_anagrafiche
                        Dim crs_num As String
                        Dim crs_pwd As String
                        Dim crs_div As Byte = 0
                        ' After anagrafica_find succeeds, the card is searched locally again, now
                        ' splitting number and password at the first underscore as in case 202,
                        ' and logged in when the password matches; a wrong password sends no
                        ' reply.
                        For crs_cnt As Integer = 4 To Len(dati)
                           If Mid(dati, crs_cnt, 1) = "_" Then crs_div = 1
                           If crs_div = 0 Then crs_num &= Mid(dati, crs_cnt, 1)
                           If crs_div = 1 Then
                              If Mid(dati, crs_cnt, 1) <> "_" Then crs_pwd &= Mid(dati, crs_cnt, 1)
                           End If
                        Next
                        crs_ana.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE Crs_numero='" & Replace(crs_num, "'", "''") & "'", crs_conn)
                        If crs_ana.Id > 0 Then
                           Dim crs_sc As New db_smartcard(FrHome.var.Db_Conn, crs_ana.SmartCard, crs_conn)
                           If crs_sc.Sc_Pwd = crs_pwd Then
                              login_Cliente_Conto("WHERE id = " & crs_ana.Id & " AND onoff > 0", 202, TipoLoginEnum.SmartCard, False, 0)
                           End If
                        Else
                           crs_conn.Close()
                           Invia_Dati(202, "error")
                           Exit Sub
                        End If
                        crs_conn.Close()
                     End If
                  Else

                  End If
               Else
                  Invia_Dati(202, "error")
               End If
            End If

         Case 521
            Dim nomestampante As String
            ' A 'RE-' prefix marks a report print; the printer name is the rest and is kept for
            ' the job queued by 524.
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
            ' The copy count is kept as text until case 524 uses it.
            stampa_copie = dati
         Case 523
         Case 524

            Dim num_pag As Integer
            ' Queues a print job; the page count is Val of the stored copies, which is 0 when they
            ' are not numeric.
            If Val(stampa_copie) = 1 Then
               num_pag = 1
            Else
               num_pag = Val(stampa_copie)
            End If
            Dim pagxcopie As Integer = 1
            Dim idsessione As String = ""
            Try
               ' The page counter is raised even when a report print is then skipped because
               ' report printing is off.
               Cliente_num_stampa += 1
               If Stampa_report = True Then
                  If FrHome.var.stampa_report = False Then Exit Sub
               End If

               Dim m_conn As New System.Data.OleDb.OleDbConnection(FrHome.var.Db_Stampe)
               m_conn.Open()
               Dim tmp_stampa As New db_stampe
               tmp_stampa.Id_Cliente = Cliente_id
               tmp_stampa.Nome_PC = comodo_Postazione_NomePcPers
               tmp_stampa.Nome_Stampante = stampa_nome_stampante
               ' The job refers to the file by UNC path in the station's interstampa share, with
               ' status 'A'.
               tmp_stampa.Stampa_byte = "\\" & Postazione_Ip & "\interstampa\" & dati
               tmp_stampa.Stampa_Copie = num_pag
               tmp_stampa.Stampa_Stato = "A"
               tmp_stampa.Stampa_Data = Format(Now, "yyyyMMddHHmmss")
               tmp_stampa.Stampa_pag = Cliente_num_stampa
               tmp_stampa.Nometxt = Cliente_Nome & " " & Cliente_Cognome
               tmp_stampa.Id_sessione = Login_MovId

               tmp_stampa.Rec_Add(FrHome.var.Db_Stampe, False, m_conn)
               tmp_stampa = Nothing
               m_conn.Close()
               If Stampa_report = False Then
                  ' The price is the printer's unit price times the copies, so 10 × 3 = 30, taken
                  ' from the balance and added to Login_ExtraVal, which logout later records.
                  Dim prezzostampante As Integer = FrHome.load_prezzo_print(stampa_nome_stampante) * num_pag
                  Cliente_SaldoAtt = Cliente_SaldoAtt - prezzostampante
                  Login_ExtraVal = Login_ExtraVal + prezzostampante
                  UcSch.Aggiorna_Stato()
                  UcLis.Aggiorna_Stato()

                  Calcolo_Fine()
                  FrHome.registro_stampa_add("0", stampa_nome_stampante, Postazione_NomePcPers, Cliente_Nome & " " & Cliente_Cognome, prezzostampante, 1)
                  Dim m_conn_2 As New System.Data.OleDb.OleDbConnection(FrHome.var.Db_Conn)
                  m_conn_2.Open()

                  ' Prepaid card sessions write the new balance to the card and add the price to
                  ' Cliente_Speso; account sessions write it to the customer record.
                  If Login_Tipo_login = inav_postazione.TipoLoginEnum.PrepagataNew Then


                     Cliente_Speso = Cliente_Speso + prezzostampante


                     Dim prepagata As New db_prepagate(FrHome.var.Db_Conn, Login_Prepagata_Id, m_conn_2)
                     prepagata.Saldo = Cliente_SaldoAtt
                     prepagata.Rec_Mod(FrHome.var.Db_Conn, m_conn_2)

                     Salva_Sessione_Navigazione("", True)

                  Else
                     Dim ann As New db_anagrafiche
                     ann.Id = Login_Anagrafica_Id
                     ann.Rec_Find(FrHome.var.Db_Conn, m_conn_2)
                     ann.Saldo = Cliente_SaldoAtt
                     ann.Rec_Mod(FrHome.var.Db_Conn, m_conn_2)
                     Salva_Sessione_Navigazione("", True)
                     Dim m_valExtraNav As Object = prezzostampante
                     ' With '<scd>' in the licence, webok1 set and a positive price, the charge is
                     ' also posted to the web service as a negative 'valore'.
                     If CBool(InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 And FrHome.var.webok1 And (m_valExtraNav > 0)) Then
                        Dim arg1 As String = Format(Login_Catena_Id, "000000") & Format(Login_Filiale_Id, "000000") & Format(Login_Anagrafica_Id, "000000")
                        Dim arg2 As String = ""

                        Select Case True
                           Case FrHome.var.webok1
                              arg2 = funz_html.InviaPost(FrHome.var.websrv1 & "anagrafiche.asp?agg2" & arg1 & m_valExtraNav, "valore=-" & m_valExtraNav)

                           Case FrHome.var.webok2
                              arg2 = funz_html.InviaPost(FrHome.var.websrv2 & "anagrafiche.asp?agg2" & arg1 & m_valExtraNav, "valore=-" & m_valExtraNav)

                        End Select

                     End If
                  End If

                  m_conn_2.Close()
               End If


            Catch ex As Exception
               ' Any failure in the job is shown as a message; steps already done, such as the job
               ' record, are kept.
               MsgBox(ex.Message)
            End Try
      End Select

   End Sub

End Class
