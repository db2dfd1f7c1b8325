Imports System.Net.Sockets
Imports System.Data.OleDb
Imports System.Threading
Imports System.Management 'Per prendere l'elenco delle stampanti di sistema
Imports VelriTec.Funzioni
Imports VelriTec.db_servizi
Imports System.Data.SqlClient
Imports iTextSharp.text 'per stampa vendita via pdf
Imports iTextSharp.text.pdf 'Per stampa vendita via pdf
Imports VelriTec.inav_clienti_ospiti
Imports VelriTec.msgbox
Imports PrinterQueueWatch
Imports PrinterQueueWatch.HandlerAlert
Imports SpoolMonitoringIPC
Imports System.Web.HttpUtility

Partial Public Class inav_postazione

    ''' <summary>
    ''' Resets the subscription and login fields, attributes the session to the operator with the
    ''' licence chain and branch, stores dati as Login_tessera, then looks for a customer linked to
    ''' that card. It checks the OleDb sale row whose serie equals dati first. Only when that row
    ''' names no customer does it check the anagrafica_sms link in the MySQL prepagate table.
    ''' reinvio and movid are not read.
    ''' </summary>
    Private Sub login_Prepagate_Wifi(ByVal dati As String, ByVal reinvio As Boolean, ByVal movid As Integer)
        Dim tempo As Double
        tempo = DateAndTime.Timer
        Abbonamento_Attivo = 0
        Abbonamento_Max = 0
        Abbonamento_Usato = 0
        Abbonamento_DataOraVal = Nothing
        Login_tessera = ""

        ' Login_User_Id starts as the operator's id and is zeroed only when a customer is found,
        ' so a card with no linked customer stays attributed to the operator.
        Login_Catena_Id = FrHome.var.Licenza_Catena
        Login_Filiale_Id = FrHome.var.Licenza_Filiale
        Login_User_Id = FrHome.var.Login_Id
        Login_Anagrafica_Id = 0
        Login_SmartCard_Id = 0
        Login_Prepagata_Id = 0
        Login_Sicurezza_OnOff = "on"
        Cliente_Limite = 0

        Login_tessera = dati

        Dim IMPcn As OleDbConnection
        IMPcn = New OleDbConnection(FrHome.var.Db_Conn)
        IMPcn.Open()
        Dim dbMenuServ_pre_vend As New db_prepagate_vendita(FrHome.var.Db_Conn, "WHERE serie='" & Replace(dati, "'", "''") & "'", IMPcn)
        ' When Anagrafica is positive but the customer's Id is not, the state keeps the operator
        ' and the MySQL fallback is still skipped, since that fallback tests Anagrafica alone.
        If dbMenuServ_pre_vend.Anagrafica > 0 Then
            Dim dbMenuServ_anag As New db_anagrafiche(FrHome.var.Db_Conn, dbMenuServ_pre_vend.Anagrafica, IMPcn)
            If dbMenuServ_anag.Id > 0 Then
                Login_User_Id = 0
                Login_Anagrafica_Id = dbMenuServ_anag.Id
                Cliente_Cognome = dbMenuServ_anag.Cognome
                Cliente_Nome = dbMenuServ_anag.Nome
            End If
        End If
        IMPcn.Close()

        If dbMenuServ_pre_vend.Anagrafica = 0 Then
            Dim mycn As New cl_mysql
            Dim strSql As String
            ' Single holding the id read from MySQL; Int truncates the fraction, so 12.7 would
            ' become 12 before CStr writes it into the next query.
            Dim anagrafica_sms As Single
            mycn.Fr_home = FrHome
            mycn.apri()
            ' Unlike the OleDb lookup, this one matches dati against the id column; EscapeString
            ' escapes quotes and other special characters for MySQL.
            strSql = "SELECT anagrafica_sms FROM prepagate WHERE id='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(dati) & "'"
            anagrafica_sms = Int(mycn.dettagli_tessera(strSql))

            If anagrafica_sms > 0 Then
                strSql = "SELECT nome,cognome,res_indirizzo,res_cap,res_citta,res_prov,res_nazione,doc_desc,doc_num,doc_rilasc_il," &
                    " doc_rilasc_da ,doc_scadenza, res_tel,nato_citta, nato_data ,id FROM gestionale.anagrafica_sms" &
                    " WHERE id=" & CStr(anagrafica_sms) & ";"
                ' anagrafica loads the row into mycn's fields; an empty nome is taken as no
                ' customer found, and the state set above stays.
                mycn.anagrafica(strSql)

                If mycn.nome <> "" Then
                    Login_User_Id = 0
                    Login_Anagrafica_Id = anagrafica_sms
                    Cliente_Cognome = mycn.cognome
                    Cliente_Nome = mycn.nome
                End If

            End If
            mycn.chiudi()
        End If




        ' Logs the elapsed seconds with four decimals under this workstation's IP: a start of
        ' 3600.125 and an end of 3600.5 give 0.3750, with the decimal separator of the current
        ' culture.
        FrHome.test_AddLine(Postazione_Ip, "login prepagata = " & FormatNumber(DateAndTime.Timer - tempo, 4))

    End Sub

    ''' <summary>
    ''' Authenticates a customer from an encrypted payload, then asks the online server about the
    ''' card. From the reply it creates or updates the local prepagate row, records a sale row and a
    ''' ven_pre movement, and hands the card code to login_Prepagata. A wrong password replies 203
    ''' errpwd; a reply not starting with ok only closes the connection, with no answer to the
    ''' client.
    ''' </summary>
    Private Sub Login_Prepagate_Old_Cli(ByVal dati As String, ByVal reinvio As Boolean, ByVal movid As Integer)
        Dim tempox As Double
        tempox = DateAndTime.Timer
        Dim IMPcn As OleDbConnection
        IMPcn = New OleDbConnection(FrHome.var.Db_Conn)
        IMPcn.Open()

        Dim imp1, imp2, imp3, pre, prepend As String
        Dim dbMenuServ_prepag As db_prepagate
        Dim arrx As Array
        Dim pwd, uid As String
        Dim dbMenuServ_inav_anag As db_anagrafiche
        ' After decryption the payload is split on tabs: field 0 the card code, 1 the user id, 2
        ' the password. Fewer than three fields throws at the indexing below, with the connection
        ' already open.
        arrx = Split(DecryptString128Bit(dati, TipoCri.Reg_File), vbTab)

        uid = Replace(Trim(CStr(arrx(1))), "'", "''", 1, -1, CompareMethod.Text)
        pwd = Replace(Trim(CStr(arrx(2))), "'", "''", 1, -1, CompareMethod.Text)
        ' CompareMethod.Text makes these replacements case-insensitive, and they only hit words
        ' between spaces: a or b becomes a b, while aORb is untouched.
        uid = Replace(uid, " OR ", " ", 1, -1, CompareMethod.Text)
        uid = Replace(uid, " LIKE ", " ", 1, -1, CompareMethod.Text)
        pwd = Replace(pwd, " OR ", " ", 1, -1, CompareMethod.Text)
        pwd = Replace(pwd, " LIKE ", " ", 1, -1, CompareMethod.Text)

        dbMenuServ_inav_anag = New db_anagrafiche(FrHome.var.Db_Conn, "WHERE login_uid = '" & uid & "' AND login_pwd = '" & EncryptString128Bit(pwd, TipoCri.Pwd) & "'", IMPcn)
        If dbMenuServ_inav_anag.Id <= 0 Then
            IMPcn.Close()
            Invia_Dati(203, "errpwd")
            Exit Sub
        End If

        prepend = arrx(0)
        ' The code is cut into groups of four: ABCD1234EFGH gives ABCD, 1234 and EFGH, joined
        ' later as ABCD-1234-EFGH for the codice column; a shorter code gives shorter or empty
        ' groups.
        imp1 = Mid(prepend, 1, 4)
        imp2 = Mid(prepend, 5, 4)
        imp3 = Mid(prepend, 9, 4)
        pre = ""
        ' The server is asked only when the licence string contains <pre>, case-insensitively, and
        ' server 2 only when server 1 is not flagged. Otherwise pre stays empty and the method
        ' ends at the ok test.
        If InStr(FrHome.var.Licenza_ServOnLine, "<pre>", CompareMethod.Text) > 0 Then
            If FrHome.var.webok1 Then
                ' The query appends the raw code, then chain and branch padded to five digits:
                ' chain 7 and branch 12 add 00007 and 00012.
                pre = FrHome.var.websrv1 & "prepagata.asp?v100" & prepend & Format(0 + FrHome.var.Licenza_Catena, "00000") & Format(0 + FrHome.var.Licenza_Filiale, "00000")
                pre = Leggi(pre)
            Else
                If FrHome.var.webok2 Then
                    pre = FrHome.var.websrv2 & "prepagata.asp?v100" & prepend & Format(0 + FrHome.var.Licenza_Catena, "00000") & Format(0 + FrHome.var.Licenza_Filiale, "00000")
                    pre = Leggi(pre)
                End If
            End If
        End If
        dbMenuServ_prepag = New db_prepagate(FrHome.var.Db_Conn, "WHERE codice = '" & Replace(imp1 & "-" & imp2 & "-" & imp3, "'", "''") & "' ORDER BY id DESC", IMPcn)

        ' The reply is read by position: characters 1-2 ok, 3-5 the kind, 6-13 the series, 14
        ' onward the amounts. For example, oknewAB12CD3410 gives kind new, series AB12CD34 and
        ' amount 10.
        If Mid(pre, 1, 2) = "ok" Then
            If dbMenuServ_prepag.Id <= 0 Then

                dbMenuServ_prepag.Codice = imp1 & "-" & imp2 & "-" & imp3
                dbMenuServ_prepag.Serie = Mid(pre, 6, 8)
                dbMenuServ_prepag.DataAtt = Format(Now, "yyyyMMddHHmmss")

                ' new carries one amount used as both value and balance; old carries
                ' value,balance. Any other kind leaves Valore, Saldo and Tariffa as the new object
                ' holds them, yet the row is still added.
                Select Case Mid(pre, 3, 3)
                    Case "new"
                        dbMenuServ_prepag.Valore = 0 + CDbl(Mid(pre, 14))
                        dbMenuServ_prepag.Saldo = 0 + CDbl(Mid(pre, 14))

                        Dim dbMenuServ_prepag_ass As New db_tariffe_prepagate(FrHome.var.Db_Conn, "WHERE valore = " & 0 + dbMenuServ_prepag.Valore, IMPcn)
                        If dbMenuServ_prepag_ass.Id > 0 Then
                            dbMenuServ_prepag.Tariffa = dbMenuServ_prepag_ass.Tariffa
                        Else
                            dbMenuServ_prepag.Tariffa = 1
                        End If
                    Case "old"
                        Dim prepart As Array
                        prepart = Split(Mid(pre, 14), ",")
                        ' An old tail of 20,7.5 gives Valore 20 and Saldo 7.5.
                        dbMenuServ_prepag.Valore = 0 + prepart(0)
                        dbMenuServ_prepag.Saldo = 0 + prepart(1)
                        Dim dbMenuServ_prepag_ass As New db_tariffe_prepagate(FrHome.var.Db_Conn, "WHERE valore = " & 0 + dbMenuServ_prepag.Valore, IMPcn)
                        If dbMenuServ_prepag_ass.Id > 0 Then
                            dbMenuServ_prepag.Tariffa = dbMenuServ_prepag_ass.Tariffa
                        Else
                            dbMenuServ_prepag.Tariffa = 1
                        End If

                End Select

                dbMenuServ_prepag.Abbonamento = 0
                dbMenuServ_prepag.Sicurezza = 1
                dbMenuServ_prepag.Extra = ""

                dbMenuServ_prepag.OnOff = 1

                dbMenuServ_prepag.Rec_Add(FrHome.var.Db_Conn, True, IMPcn)
            Else
                ' An existing row keeps its value and tariff; only the balance is taken from the
                ' reply, and it is written only when it differs.
                Select Case Mid(pre, 3, 3)
                    Case "new"
                        If dbMenuServ_prepag.Saldo <> 0 + CDbl(Mid(pre, 14)) Then
                            dbMenuServ_prepag.Saldo = 0 + CDbl(Mid(pre, 14))
                            dbMenuServ_prepag.Rec_Mod(FrHome.var.Db_Conn, IMPcn)
                        End If
                    Case "old"
                        Dim prepart As Array
                        prepart = Split(Mid(pre, 14), ",")
                        If dbMenuServ_prepag.Saldo <> 0 + prepart(1) Then
                            dbMenuServ_prepag.Saldo = 0 + prepart(1)
                            dbMenuServ_prepag.Rec_Mod(FrHome.var.Db_Conn, IMPcn)
                        End If
                End Select
            End If
            If dbMenuServ_prepag.Id > 0 Then
                Dim dbMenuServ_inav_vend As New db_prepagate_vendita
                dbMenuServ_inav_vend.DataOra = Format(Now, "yyyyMMddHHmmss")
                dbMenuServ_inav_vend.Serie = dbMenuServ_prepag.Serie
                dbMenuServ_inav_vend.Anagrafica = dbMenuServ_inav_anag.Id
                dbMenuServ_inav_vend.Valore = dbMenuServ_prepag.Valore
                dbMenuServ_inav_vend.Rec_Add(FrHome.var.Db_Conn, True, IMPcn)

                ' Zero-duration movement starting and ending at the sale time, marked paid, with
                ' Login_Id the customer and User_Id the operator.
                Dim mov As New db_mov
                mov.TipoMov = "ven_pre"

                mov.DataOraInizio = dbMenuServ_inav_vend.DataOra
                mov.DataOraFine = dbMenuServ_inav_vend.DataOra
                mov.Durata = 0
                mov.Catena_Id = FrHome.var.Licenza_Catena
                mov.Filiale_Id = FrHome.var.Licenza_Filiale
                mov.Pos_Id = Postazione_IdRec
                mov.Pos_Ip = Postazione_Ip
                mov.Pos_Nome = Postazione_NomePcOs
                mov.User_Id = FrHome.var.Login_Id
                mov.Login_Tipo = 0
                mov.Pagato = 1

                mov.Login_Id = dbMenuServ_inav_anag.Id
                mov.Login_Txt = Trim(Mid(dbMenuServ_inav_anag.Cognome & " " & dbMenuServ_inav_anag.Nome, 1, 50))
                mov.Pagato = 1
                mov.Valore = dbMenuServ_prepag.Valore
                mov.Tariffa = 0
                mov.Extra = dbMenuServ_inav_vend.Serie
                mov.OnOff = 1
                mov.Rec_Add(FrHome.var.Db_Arc_Conn, False, IMPcn)

                ' Closed before login_Prepagata, which receives the undashed code with reinvio and
                ' movid unchanged.
                IMPcn.Close()

                login_Prepagata(prepend, reinvio, movid)
            Else
                IMPcn.Close()
            End If
        Else
            IMPcn.Close()
        End If
    End Sub

End Class
