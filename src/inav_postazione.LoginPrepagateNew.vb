' Logs a client in from a new prepaid card. It decrypts a tab-separated payload and finds or
' creates the customer record by name, surname and birth date. When the licence allows, it checks
' the card against an online service and aligns the local card record with the reply. It then
' writes a sale and a movement and hands off to login_Prepagata. A single OleDb connection is
' opened at the start and passed to every record call, so all lookups and writes in one login
' share it.
Imports System.Net.Mail
Imports System.Management
Imports System.Data.OleDb
Imports System.Threading
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Drawing.Imaging
Imports ADOX
Imports JRO
Imports ADODB
Imports System.Web.HttpUtility
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports iTextSharp.text.xml

Partial Public Class inav_postazione

#Region "LOGIN Prepagate"

    ' ********************************************************************************
    ' LOGIN da prepagata nuova
    ' ********************************************************************************
    Private Sub login_Prepagate_New_Cli(ByVal dati As String, ByVal reinvio As Boolean, ByVal movid As Integer)

        Dim contatore As Double = DateAndTime.Timer

        ' The connection is opened before Try, so if Open fails the Finally block is never reached
        ' and the decryption never runs.
        Dim dbConnection As New System.Data.OleDb.OleDbConnection(FrHome.var.Db_Conn)
        dbConnection.Open()
        Try

        ' Payload layout by index: 0 card number, 1 Nome, 2 Cognome, 3 Sesso, 4 Nato_Data, 5 to 11
        ' birth city through document expiry, 12 to 18 residence and contacts, 19 login user id,
        ' 20 login password. At least 21 fields are required, or indexing throws inside Try.
        Dim arr() As String = Split(DecryptString128Bit(dati, TipoCri.Reg_File), vbTab)

        Dim rec_anag As New db_anagrafiche
        With rec_anag
            ' A customer matches only on exact trimmed Nome, Cognome and Nato_Data. Single quotes
            ' are doubled so the values fit inside SQL literals, and an Id of 0 afterwards means
            ' no match.
            .Rec_FindFirst(FrHome.var.Db_Conn, "WHERE Nome = '" & Replace(Trim(CStr(arr(1))), "'", "''") & "' AND Cognome = '" & Replace(Trim(CStr(arr(2))), "'", "''") & "' AND Nato_Data = '" & Replace(Trim(CStr(arr(4))), "'", "''") & "'", dbConnection)
        End With
        If rec_anag.Id = 0 Then
            ' no anag, la inserisco
            Dim stringa_sql_or As String = Replace(Trim(CStr(arr(19))), "'", "''")
            Dim stringa_sql_lk As String = Replace(Trim(CStr(arr(20))), "'", "''")
            stringa_sql_or = Replace(stringa_sql_or, " OR ", " ", , , vbTextCompare)
            stringa_sql_or = Replace(stringa_sql_or, " LIKE ", " ", , , vbTextCompare)
            stringa_sql_lk = Replace(stringa_sql_lk, " OR ", " ", , , vbTextCompare)
            stringa_sql_lk = Replace(stringa_sql_lk, " LIKE ", " ", , , vbTextCompare)

            If stringa_sql_or > "" Then
            End If
            rec_anag = New db_anagrafiche
            With rec_anag
                .Nome = Trim(CStr(arr(1)))
                .Cognome = Trim(CStr(arr(2)))
                .Sesso = Trim(CStr(arr(3)))
                .Nato_Data = Trim(CStr(arr(4)))
                .Nato_Citta = Trim(CStr(arr(5)))
                .Nazionalita = Trim(CStr(arr(6)))
                .Doc_Desc = Trim(CStr(arr(7)))
                .Doc_Num = Trim(CStr(arr(8)))
                .Doc_Rilasc_Da = Trim(CStr(arr(9)))
                .Doc_Rilasc_il = Trim(CStr(arr(10)))
                .Doc_Scadenza = Trim(CStr(arr(11)))
                .Res_Indirizzo = Trim(CStr(arr(12)))
                .Res_Cap = Trim(CStr(arr(13)))
                .Res_Citta = Trim(CStr(arr(14)))
                .Res_Prov = Trim(CStr(arr(15)))
                .Res_Nazione = Trim(CStr(arr(16)))
                .Res_Tel = Trim(CStr(arr(17)))
                .Res_Mail = Trim(CStr(arr(18)))
                .Annotazioni = ""
                ' Credentials are stored only when a user id is supplied. The password is kept
                ' encrypted with TipoCri.Pwd, never as entered.
                If Trim(CStr(arr(19))) <> "" Then
                    .Login_Uid = Trim(CStr(arr(19)))
                    .Login_Pwd = EncryptString128Bit(Trim(CStr(arr(20))), TipoCri.Pwd)
                End If
                ' New customers start with tariff 1, no subscription, security 1 and active.
                .Tariffa = 1
                .Abbonamento = 0
                .Sicurezza = 1
                .OnOff = 1
                .Extra = ""
                .Extra = "«privacy»"
                .LastAgg = ""
                ' The cli_new movement below reads rec_anag.Id, so that Id must be filled in once
                ' this insert completes.
                .Rec_Add(FrHome.var.Db_Conn, True, dbConnection)
                ' cli_new
                Dim rec_mov As New db_mov
                With rec_mov
                    ' Registration movement: start and end are both the current time, duration is
                    ' 0, and catena and filiale are left at 0, unlike the ven_pre movement later.
                    .Id = 0
                    .TipoMov = "cli_new"
                    .DataOraInizio = Format(Now, "yyyyMMddHHmmss")
                    .DataOraFine = Format(Now, "yyyyMMddHHmmss")
                    .Durata = 0
                    .Catena_Id = 0
                    .Filiale_Id = 0
                    .Pos_Id = Me.Postazione_IdRec
                    .Pos_Ip = Me.Postazione_Ip
                    .Pos_Nome = Me.Postazione_NomePcOs
                    .User_Id = FrHome.var.Login_Id
                    .Login_Tipo = 0
                    .Login_Id = rec_anag.Id
                    ' Builds "Cognome Nome" and cuts it to 50 characters before trimming. For
                    ' example, "Rossi" and "Mario" give "Rossi Mario".
                    .Login_Txt = Trim(Mid(rec_anag.Cognome & " " & rec_anag.Nome, 1, 50))
                    .Valore = 0
                    .Tariffa = 0
                    .Extra = ""
                    .Pagato = 1
                    .OnOff = 1
                    .Rec_Add(FrHome.var.Db_Conn, True, dbConnection)
                End With
            End With
            ' insert done
        Else
            ' trovato anag
            ' faccio update
            With rec_anag
                ' Only non-blank incoming fields overwrite the stored ones, so an empty field in
                ' the payload keeps the existing value. Credentials are replaced only when a new
                ' user id is present.
                If Trim(CStr(arr(1))) > "" Then .Nome = Trim(CStr(arr(1)))
                If Trim(CStr(arr(2))) > "" Then .Cognome = Trim(CStr(arr(2)))
                If Trim(CStr(arr(3))) > "" Then .Sesso = Trim(CStr(arr(3)))
                If Trim(CStr(arr(4))) > "" Then .Nato_Data = Trim(CStr(arr(4)))
                If Trim(CStr(arr(5))) > "" Then .Nato_Citta = Trim(CStr(arr(5)))
                If Trim(CStr(arr(6))) > "" Then .Nazionalita = Trim(CStr(arr(6)))
                If Trim(CStr(arr(7))) > "" Then .Doc_Desc = Trim(CStr(arr(7)))
                If Trim(CStr(arr(8))) > "" Then .Doc_Num = Trim(CStr(arr(8)))
                If Trim(CStr(arr(9))) > "" Then .Doc_Rilasc_Da = Trim(CStr(arr(9)))
                If Trim(CStr(arr(10))) > "" Then .Doc_Rilasc_il = Trim(CStr(arr(10)))
                If Trim(CStr(arr(11))) > "" Then .Doc_Scadenza = Trim(CStr(arr(11)))
                If Trim(CStr(arr(12))) > "" Then .Res_Indirizzo = Trim(CStr(arr(12)))
                If Trim(CStr(arr(13))) > "" Then .Res_Cap = Trim(CStr(arr(13)))
                If Trim(CStr(arr(14))) > "" Then .Res_Citta = Trim(CStr(arr(14)))
                If Trim(CStr(arr(15))) > "" Then .Res_Prov = Trim(CStr(arr(15)))
                If Trim(CStr(arr(16))) > "" Then .Res_Nazione = Trim(CStr(arr(16)))
                If Trim(CStr(arr(17))) > "" Then .Res_Tel = Trim(CStr(arr(17)))
                If Trim(CStr(arr(18))) > "" Then .Res_Mail = Trim(CStr(arr(18)))
                If Trim(CStr(arr(19))) > "" Then
                    .Login_Uid = Trim(CStr(arr(19)))
                    .Login_Pwd = EncryptString128Bit(Trim(CStr(arr(20))), TipoCri.Pwd)
                End If
                .Rec_Mod(FrHome.var.Db_Conn, dbConnection)
            End With

        End If
        Dim numerocarta As String = CStr(arr(0))

        ' The card number is split into three 4-character parts that form the local code. For
        ' example, "123456789012" becomes "1234-5678-9012".
        Dim Codice As String = Mid(numerocarta, 1, 4)
        Dim Serie As String = Mid(numerocarta, 5, 4)
        Dim XCod As String = Mid(numerocarta, 9, 4)

        Dim Risposta As String = ""
        ' Online verification runs only when the licence string contains "<pre>",
        ' case-insensitively. It uses websrv1 if webok1 is set, otherwise websrv2 if webok2 is
        ' set. If neither is available, Risposta stays empty and the online sync below is skipped.
        If InStr(FrHome.var.Licenza_ServOnLine, "<pre>", vbTextCompare) > 0 Then
            'verifica la prepagata online
            If FrHome.var.webok1 Then
                ' The query is "v100", the raw card number, then catena and filiale each
                ' zero-padded to 5 digits. For example, catena 3 and filiale 12 append
                ' "0000300012".
                Risposta = Leggi(FrHome.var.websrv1 & "prepagata.asp?v100" & numerocarta & Format(0 + FrHome.var.Licenza_Catena, "00000") & Format(0 + FrHome.var.Licenza_Filiale, "00000"))
            Else
                If FrHome.var.webok2 Then
                    Risposta = Leggi(FrHome.var.websrv2 & "prepagata.asp?v100" & numerocarta & Format(0 + FrHome.var.Licenza_Catena, "00000") & Format(0 + FrHome.var.Licenza_Filiale, "00000"))
                End If
            End If
        End If
        ' Takes the most recent local record for the dashed code, highest id first.
        Dim RecPrepagate As New db_prepagate(FrHome.var.Db_Conn, "WHERE codice = '" & Replace(Codice & "-" & Serie & "-" & XCod, "'", "''") & "' ORDER BY id DESC", dbConnection)

        ' Reply layout: characters 1 to 2 are "ok", 3 to 5 are the type "new" or "old", 6 to 13
        ' are the 8-character series, and from 14 onward is the amount data.
        If Mid(Risposta, 1, 2) = "ok" Then
            If RecPrepagate.Id <= 0 Then
                ' non trovata, va inserita come se prima vendita non importando se c'e` un saldo da master locale
                With RecPrepagate
                    .Codice = Codice & "-" & Serie & "-" & XCod
                    ' A card not yet known locally is inserted as a first sale using the online
                    ' data only.
                    .Serie = Mid(Risposta, 6, 8)
                    .DataAtt = Format(Now, "yyyyMMddHHmmss")
                    Dim tipo As String
                    tipo = Mid(Risposta, 3, 3)
                    If tipo = "new" Then
                        'new
                        .Valore = 0 + Mid(Risposta, 14)
                        .Saldo = 0 + Mid(Risposta, 14)
                        ' The tariff comes from the tariff table row whose valore equals the card
                        ' value, falling back to tariff 1 when no row exists.
                        Dim rec_tariffe_prepagate As New db_tariffe_prepagate(FrHome.var.Db_Conn, "WHERE valore = " & (0 + RecPrepagate.Valore), dbConnection)
                        If rec_tariffe_prepagate.Id > 0 Then
                            .Tariffa = rec_tariffe_prepagate.Tariffa
                        Else
                            .Tariffa = 1
                        End If
                    Else
                        'old
                        If tipo = "old" Then
                            ' For "old", the tail holds "Valore,Saldo". For example, "20,7.5"
                            ' gives Valore 20 and Saldo 7.5.
                            Dim arr2() As String = Split(Mid(Risposta, 14), ",")
                            .Valore = 0 + arr2(0)
                            .Saldo = 0 + arr2(1)
                            Dim rec_tariffe_prepagate As New db_tariffe_prepagate(FrHome.var.Db_Conn, "WHERE valore = " & (0 + RecPrepagate.Valore), dbConnection)
                            If rec_tariffe_prepagate.Id > 0 Then
                                .Tariffa = rec_tariffe_prepagate.Tariffa
                            Else
                                .Tariffa = 1
                            End If
                        End If
                    End If
                    ' If the type is neither "new" nor "old", Valore, Saldo and Tariffa are not
                    ' set here, but the record is still added with the common defaults.
                    .Abbonamento = 0
                    .Sicurezza = 1
                    .Extra = ""
                    .OnOff = 1
                    .Rec_Add(FrHome.var.Db_Conn, True, dbConnection)
                End With
            Else
                ' trovata vendita online gia` fatta
                Dim tipo As String
                ' For a card already present locally, only Saldo is refreshed, and only when it
                ' differs from the online value. Valore and Serie are left as stored.
                tipo = Mid(Risposta, 3, 3)
                If tipo = "new" Then
                    'new
                    If RecPrepagate.Saldo <> (0 + Mid(Risposta, 14)) Then
                        ' aggiorno cmq con il saldo online
                        RecPrepagate.Saldo = 0 + Mid(Risposta, 14)
                        RecPrepagate.Rec_Mod(FrHome.var.Db_Conn, dbConnection)
                    End If
                Else
                    If tipo = "old" Then
                        'old
                        Dim arr2() As String = Split(Mid(Risposta, 14), ",")
                        If RecPrepagate.Saldo <> 0 + arr2(1) Then
                            RecPrepagate.Saldo = 0 + arr2(1)
                            RecPrepagate.Rec_Mod(FrHome.var.Db_Conn, dbConnection)
                        End If
                    End If
                End If
            End If
        End If
        ' Sale and login proceed only for a card found locally or one the insert above left with a
        ' positive Id. Without an "ok" reply and without a local record, nothing is recorded and
        ' no login happens.
        If RecPrepagate.Id > 0 Then
            Dim Rec_Prepagate_Vendita As New db_prepagate_vendita
            With Rec_Prepagate_Vendita
                ' The sale timestamp is reused for both ends of the movement, so the sale and the
                ' movement share one time.
                .DataOra = Format(Now, "yyyyMMddHHmmss")
                .Serie = RecPrepagate.Serie
                .Anagrafica = rec_anag.Id
                .Valore = RecPrepagate.Valore
                .Rec_Add(FrHome.var.Db_Conn, True, dbConnection)
            End With
            ' mov
            Dim rec_mov As New db_mov
            With rec_mov
                ' Unlike cli_new, this movement carries the licence catena and filiale and stores
                ' the card series in Extra. It is written through Db_Arc_Conn with False rather
                ' than Db_Conn with True.
                .TipoMov = "ven_pre"
                .DataOraInizio = Rec_Prepagate_Vendita.DataOra
                .DataOraFine = Rec_Prepagate_Vendita.DataOra
                .Durata = 0
                .Catena_Id = FrHome.var.Licenza_Catena
                .Filiale_Id = FrHome.var.Licenza_Filiale
                .Pos_Id = Me.Postazione_IdRec
                .Pos_Ip = Me.Postazione_Ip
                .Pos_Nome = Me.Postazione_NomePcOs
                .User_Id = FrHome.var.Login_Id
                .Login_Tipo = 0
                .Pagato = 1
                .Login_Id = rec_anag.Id
                .Login_Txt = Trim(Mid(rec_anag.Cognome & " " & rec_anag.Nome, 1, 50))
                .Pagato = 1
                .Valore = RecPrepagate.Valore
                .Tariffa = 0
                .Extra = Rec_Prepagate_Vendita.Serie
                .OnOff = 1
                .Rec_Add(FrHome.var.Db_Arc_Conn, False, dbConnection)
            End With

            ' The connection is closed before handing off. login_Prepagata receives the raw card
            ' number, not the dashed code, along with reinvio and movid unchanged.
            dbConnection.Close()
            Call login_Prepagata(numerocarta, reinvio, movid)

        Else
            dbConnection.Close()

        End If
        Finally
            ' Runs on every path, including exceptions. Close on an already closed OleDbConnection
            ' does nothing, so the earlier closes do not conflict with it.
            dbConnection.Close()
        End Try

    End Sub


#End Region

End Class
