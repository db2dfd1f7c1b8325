Imports System.Windows.Forms
Imports System.Management
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic.Strings
Imports System.Media
Imports System.Data.OleDb
Imports System.Web
Imports Microsoft.Win32
Imports System.Collections
Imports System.Threading
Imports System.Text




Partial Public Class inav_postazione


#Region "Costanti"
    ''' <summary>
    ''' The values are explicit and have gaps (9, 10, 11, 99), so a new state needs a free number of
    ''' its own.
    ''' </summary>
    Public Enum StatoConn_Enum
        Disconnesso = 0
        NonRisponde = 1
        InConnessione = 2
        Connesso = 3
        Navigazione = 4
        Manutenzione = 5
        Errore = 9
        Chiusura = 10
        Riavvia = 11
        Rifiutato = 99
    End Enum

    ''' <summary>
    ''' ricarica_Gettoniera handles only SmartCard and Password.
    ''' </summary>
    Enum TipoLoginEnum
        No = 0
        SmartCard = 1
        Password = 2
        PrepagataOld = 3
        PrepagataNew = 4
        Gettoniera = 5
        SbloccoManualeSaldo = 8
        SbloccoManualeScalare = 9
        PrepagataWifi = 10
    End Enum
#End Region

#Region "Evento Tempo Rimasto Cliente con Tariffa Saldo"
    ''' <summary>
    ''' Sets when the balance of a customer on a saldo rate runs out and sends it to the
    ''' workstation. A happy hour valid now is turned into an integer price step and the seconds
    ''' that step buys; failing that, the customer's rate is used. The balance buys only whole
    ''' steps.
    ''' </summary>
    Public Sub Calcolo_Fine()

        Dim gg As String = Giorno()
        ' percorro l'array e calcolo il primo orario trovato

        Dim ptar1 As Single
        Dim tar1 As Single = 0
        Dim ptar2 As Single
        Dim tar2 As Single = 0
        Dim i As Integer
        Dim c As db_happyhour

        ptar1 = 0.0
        ptar2 = 0.0
        Dim ts As System.Array

        For i = 0 To Cliente_ArrHap.Count - 1
            c = Cliente_ArrHap.Item(i)

            ts = Split(c.Descrizione, vbTab, , CompareMethod.Text)
            ' The day field is wrapped in « » before gg is searched in it, and only the first
            ' happy hour whose day and window contain now is used.
            If InStr(1, "«" & ts(0) & "»", gg, CompareMethod.Text) > 0 Then
                Dim adesso As String = Format(Now, "HHmm")
                ' siamo nel giorno giusto
                If ts(1) <= adesso And ts(2) >= adesso Then
                    ' For example, ts(3) = 150 gives 2.5 a minute, n = 0.8, ptar1 = 2 and tar1 =
                    ' 48 seconds. A value under 60 leaves ptar1 at 0, so the happy hour is not
                    ' applied.
                    ptar1 = 0 + (ts(3) / 60.0)
                    Dim n As Object
                    n = Int(ptar1) / ptar1
                    ptar1 = Int(ptar1)
                    tar1 = 60 * n
                    Exit For
                End If
            End If
        Next

        Select Case Cliente_Db_Tar.Tariffa_Tipo
            Case 1
                ' Only tariff type 1 gives a step. Price 300 with interval 15 gives 75 buying 900
                ' seconds; price 250 gives 62.5, kept as 62, buying 892.8 seconds. Other types
                ' leave ptar2 at 0.
                ptar2 = Cliente_Db_Tar.Tariffa_Prezzo / (60.0 / Cliente_Db_Tar.Tariffa_Intervallo)
                Dim dd As Object

                dd = Int(ptar2) / ptar2

                ptar2 = Int(ptar2)
                tar2 = (60 * Cliente_Db_Tar.Tariffa_Intervallo) * dd

        End Select

        ' For example, a balance of 200 at 75 per 900 s buys Int(2.67) = 2 steps, or 1800 s, so
        ' the end is 1799 s from now. With no step, the end is one second before now.
        If ptar1 > 0 Or tar1 > 0 Then
            Dim ts1 As Single
            ts1 = 0
            If ptar1 > 0 Then
                ts1 = ts1 + (tar1 * Int(Cliente_SaldoAtt / ptar1))
            End If
            Login_FinePrevista = Format(DateAdd(DateInterval.Second, ts1 - 1, Now), "yyyyMMddHHmmss")

            ' Code 209 carries the balance, a tab, then the end and the current time as two
            ' yyyyMMddHHmmss stamps back to back.
            Invia_Dati(209, Cliente_SaldoAtt & vbTab & Login_FinePrevista & Format(Now, "yyyyMMddHHmmss"))
            Aggiornat_SchedaPostazione()

        Else
            Dim ts1 As Single
            ts1 = 0
            If ptar2 > 0 Then
                ts1 = ts1 + (tar2 * Int(Cliente_SaldoAtt / ptar2))
            End If
            Login_FinePrevista = Format(DateAdd(DateInterval.Second, ts1 - 1, Now), "yyyyMMddHHmmss")
            Invia_Dati(209, Cliente_SaldoAtt & vbTab & Login_FinePrevista & Format(Now, "yyyyMMddHHmmss"))
            Aggiornat_SchedaPostazione()
        End If
    End Sub
#End Region

#Region "Gettoniera / Rfid HS solo carattere cliente per vedere saldo"
    ''' <summary>
    ''' Looks the customer up by filtro and answers under azione with id, surname, name and balance,
    ''' or with error when no id is found.
    ''' </summary>
    Public Sub Gettoniera_Cliente_Conto(ByVal filtro As String, ByVal azione As Integer, ByVal tipologin As TipoLoginEnum, ByVal reinvio As Boolean, ByVal movid As Integer)
        Dim ti As Double = DateAndTime.Timer

        Dim dc As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
        dc.Open()
        Try
        Dim db As New db_anagrafiche(FrHome.var.Db_Conn, filtro, dc)

        If db.Id <= 0 Then
            Invia_Dati(azione, "error")
            dc.Close()
        Else
            ' The key is chain, branch and customer id as three 6-digit fields. A reply starting
            ' with wok carries the balance in its next 10 characters, which is written to the
            ' local record only when it differs.
            If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 And FrHome.var.webok1 Then
                Dim fv As String = Format(FrHome.var.Licenza_Catena, "000000") & Format(FrHome.var.Licenza_Filiale, "000000") & Format(db.Id, "000000")
                Dim rs As Object

                Dim ris As String
                ris = funz_html.Leggi(FrHome.var.websrv1 & "anagrafiche.asp?v200" & fv)
                rs = Mid(ris, 1, 3)
                If rs = "wok" Then
                    If db.Saldo <> 0.0# + CDbl(Mid(ris, 4, 10)) Then
                        db.Saldo = 0.0# + CDbl(Mid(ris, 4, 10))
                        db.Rec_Mod(FrHome.var.Db_Conn, dc)
                    End If
                End If
            End If

            Dim sb As New System.Text.StringBuilder("")
            sb.Append(db.Id & vbTab)
            sb.Append(db.Cognome & vbTab)
            sb.Append(db.Nome & vbTab)
            sb.Append(db.Saldo & vbTab)

            ' The fields are tab-separated, with a trailing tab, and the whole text is encrypted
            ' before it is sent.
            Invia_Dati(azione, funz_txt.EncryptString128Bit(sb.ToString, funz_txt.TipoCri.Reg_File))
            dc.Close()
            FrHome.test_AddLine(Postazione_Ip, "login cliente = " & FormatNumber(DateAndTime.Timer - ti, 4))
        End If
        Finally
            ' Runs on every path, exceptions included; closing an already closed connection does
            ' nothing.
            dc.Close()
        End Try
    End Sub
    ''' <summary>
    ''' The balance of a card is asked only from the online service, keyed by chain, branch and card
    ''' id. It is sent under 216 in the same four-field layout as Gettoniera_Cliente_Conto.
    ''' </summary>
    Public Sub Gettoniera_Cliente_Catena(ByVal idcat As Integer, ByVal idfil As Integer, ByVal idcli As Integer, ByVal idsc As Integer, ByVal reinvio As Boolean)
        Dim ti As Double = DateAndTime.Timer

        Dim dc As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
        dc.Open()

        Dim ris As String = ""
        Dim fv As String = Format(idcat, "000000") & Format(idfil, "000000") & Format(idsc, "000000")
        ris = funz_html.Leggi(FrHome.var.websrv1 & "anagrafiche.asp?v100" & fv)
        Dim saldo As Integer = 0
        Dim rs As String = Mid(ris, 1, 3)
        If rs = "wok" Then
            ' The 10 balance characters are stored in an Integer, so a fractional amount is
            ' rounded.
            saldo = 0.0# + CDbl(Mid(ris, 4, 10))
        Else
            Invia_Dati(216, "error")
            dc.Close()
            Exit Sub
        End If

        Dim sb As New System.Text.StringBuilder("")
        sb.Append(idcli & vbTab)
        ' The text after position 27 of the reply takes the surname's place, and the name field
        ' stays empty.
        sb.Append(Mid(ris, 28) & vbTab)
        sb.Append("" & vbTab)
        sb.Append(saldo & vbTab)
        Invia_Dati(216, funz_txt.EncryptString128Bit(sb.ToString, funz_txt.TipoCri.Reg_File))
        dc.Close()
        FrHome.test_AddLine(Postazione_Ip, "login cliente = " & FormatNumber(DateAndTime.Timer - ti, 4))
    End Sub
#End Region

#Region "Gettoniera / Rfid HS ricarica cliente"
    ''' <summary>
    ''' Credits importo and answers under 218 with the resulting balance. Login types other than
    ''' SmartCard and Password do nothing and send no reply.
    ''' </summary>
    Private Sub ricarica_Gettoniera(ByVal tipologin As Integer, ByVal loginid As Integer, ByVal importo As Integer, ByVal sctxt As String)
        Dim idcli As Integer = 0
        Dim idcat As Integer
        Dim idfil As Integer
        Dim idsc As Integer = 0
        Dim info As String
        Dim info1 As String = ""
        Select Case 0 + tipologin
            Case TipoLoginEnum.SmartCard ' card	
                Dim mydb As New System.Data.OleDb.OleDbConnection(FrHome.var.Db_Conn)
                mydb.Open()
                Try
                If sctxt > "" Then
                    ' The decrypted text must start with v001, followed by fixed-width ids: chain
                    ' in characters 5-14, branch 15-24, customer 25-32 and card 33-40. Any other
                    ' prefix sends no reply and writes no movement.
                    info = funz_txt.DecryptString128Bit(sctxt, funz_txt.TipoCri.Sc)
                    Dim rs As String = Mid(info, 1, 4)
                    If rs = "v001" Then
                        idcat = 0.0# + CDbl(Mid(info, 5, 10))
                        idfil = 0.0# + CDbl(Mid(info, 15, 10))
                        idcli = 0.0# + CDbl(Mid(info, 25, 8))
                        idsc = 0.0# + CDbl(Mid(info, 33, 8))
                        Dim sapp As Integer = 0
                        ' The local record is credited only for cards of this licence's chain and
                        ' branch; otherwise sapp stays 0 unless the online read below answers with
                        ' wok.
                        If idcat = FrHome.var.Licenza_Catena And idfil = FrHome.var.Licenza_Filiale Then

                            Dim dba As New db_anagrafiche(FrHome.var.Db_Conn, idcli, mydb)
                            dba.Saldo += importo
                            dba.Rec_Mod(FrHome.var.Db_Conn, mydb)
                            sapp = dba.Saldo : info1 = dba.Cognome & " " & dba.Nome
                            dba = Nothing
                        End If

                        If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 Then
                            Dim fv As String
                            Dim fv1 As String
                            ' Select Case True posts to websrv1 if it is up, else to websrv2, and
                            ' to neither if both are down. The balance is then read back from
                            ' websrv1.
                            Select Case True
                                Case FrHome.var.webok1
                                    fv = Format(idcat, "000000") & Format(idfil, "000000") & Format(idcli, "000000")
                                    fv1 = funz_html.InviaPost(FrHome.var.websrv1 & "anagrafiche.asp?agg2" & fv, "valore=" & importo)
                                Case FrHome.var.webok2
                                    fv = Format(idcat, "000000") & Format(idfil, "000000") & Format(idcli, "000000")
                                    fv1 = funz_html.InviaPost(FrHome.var.websrv2 & "anagrafiche.asp?agg2" & fv, "valore=" & importo)
                            End Select


                            Dim ris As String = ""
                            Dim fv33 As String = Format(idcat, "000000") & Format(idfil, "000000") & Format(idsc, "000000")
                            ris = funz_html.Leggi(FrHome.var.websrv1 & "anagrafiche.asp?v100" & fv33)
                            Dim rs1 As Object
                            rs1 = Mid(ris, 1, 3)
                            If rs1 = "wok" Then
                                sapp = 0.0# + CDbl(Mid(ris, 4, 10))
                            End If
                        End If
                        Invia_Dati(218, funz_txt.EncryptString128Bit(sapp, funz_txt.TipoCri.Reg_File))

                        ' Each credit is written as a paid movement of type ver with zero
                        ' duration, with the server as the station.
                        Dim dbmov1 As New db_mov
                        dbmov1.TipoMov = "ver"
                        dbmov1.DataOraInizio = Format(Now, "yyyyMMddHHmmss")
                        dbmov1.DataOraFine = Format(Now, "yyyyMMddHHmmss")
                        dbmov1.Durata = 0
                        dbmov1.Catena_Id = idcat
                        dbmov1.Filiale_Id = idfil
                        dbmov1.Pos_Id = 0
                        dbmov1.Pos_Ip = FrHome.var.srv_ip
                        dbmov1.Pos_Nome = "server"
                        dbmov1.User_Id = FrHome.var.Login_Id
                        dbmov1.Login_Tipo = 0
                        dbmov1.Login_Id = idcli
                        dbmov1.Login_Txt = info1
                        dbmov1.Valore = importo
                        dbmov1.Tariffa = 0
                        dbmov1.Extra = ""
                        dbmov1.Pagato = 1
                        dbmov1.OnOff = 1
                        dbmov1.Rec_Add(FrHome.var.Db_Conn, False, mydb)
                    End If
                Else
                    ' An empty card text is answered with error and writes no movement.
                    Invia_Dati(218, "error")
                    mydb.Close()
                    Exit Sub
                End If
                mydb.Close()
                Finally
                    mydb.Close()
                End Try
            Case TipoLoginEnum.Password
                idcat = FrHome.var.Licenza_Catena
                idfil = FrHome.var.Licenza_Filiale
                ' A password login credits the local customer loginid in this licence's chain and
                ' branch and mirrors the credit online, without reading the balance back.
                idcli = 0.0# + loginid
                Dim mydb As New System.Data.OleDb.OleDbConnection(FrHome.var.Db_Conn)
                mydb.Open()
                Dim dba As New db_anagrafiche(FrHome.var.Db_Conn, idcli, mydb)
                If dba.Id > 0 Then
                    dba.Saldo += importo
                    dba.Rec_Mod(FrHome.var.Db_Conn, mydb)
                    If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 Then
                        Dim fv As String
                        Dim fv1 As String
                        Select Case True
                            Case FrHome.var.webok1
                                fv = Format(idcat, "000000") & Format(idfil, "000000") & Format(idcli, "000000")
                                fv1 = funz_html.InviaPost(FrHome.var.websrv1 & "anagrafiche.asp?agg2" & fv, "valore=" & importo)
                            Case FrHome.var.webok2
                                fv = Format(idcat, "000000") & Format(idfil, "000000") & Format(idcli, "000000")
                                fv1 = funz_html.InviaPost(FrHome.var.websrv2 & "anagrafiche.asp?agg2" & fv, "valore=" & importo)
                        End Select
                    End If
                End If

                ' The reply and the movement below are written whether or not a customer with that
                ' id was found.
                Invia_Dati(218, funz_txt.EncryptString128Bit(dba.Saldo, funz_txt.TipoCri.Reg_File))

                Dim dbmov1 As New db_mov
                dbmov1.TipoMov = "ver"
                dbmov1.DataOraInizio = Format(Now, "yyyyMMddHHmmss")
                dbmov1.DataOraFine = Format(Now, "yyyyMMddHHmmss")
                dbmov1.Durata = 0
                dbmov1.Catena_Id = idcat
                dbmov1.Filiale_Id = idfil
                dbmov1.Pos_Id = 0
                dbmov1.Pos_Ip = FrHome.var.srv_ip
                dbmov1.Pos_Nome = "server"
                dbmov1.User_Id = FrHome.var.Login_Id
                dbmov1.Login_Tipo = 0
                dbmov1.Login_Id = idcli
                dbmov1.Login_Txt = dba.Cognome & " " & dba.Nome
                dbmov1.Valore = importo
                dbmov1.Tariffa = 0
                dbmov1.Extra = ""
                dbmov1.Pagato = 1
                dbmov1.OnOff = 1
                dbmov1.Rec_Add(FrHome.var.Db_Conn, False, mydb)
                dba = Nothing
                mydb.Close()
        End Select

    End Sub

#End Region

End Class
