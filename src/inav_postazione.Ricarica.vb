Partial Public Class inav_postazione

    ''' <summary>
    ''' Returns True when the customer has no group. Otherwise it returns True only when the group's
    ''' Postazioni text contains, between asterisks, the Id of the workstation whose Pc_Ip equals
    ''' idPostazione.
    ''' </summary>
    Function sblocca_pos(ByVal idcliente As Integer, ByVal idPostazione As String) As Boolean
        Dim objconnection As New System.Data.OleDb.OleDbConnection(FrHome.var.Db_Conn)
        objconnection.Open()
        ' Finally closes the connection on every path, including after each Return; closing an
        ' already closed OleDbConnection has no effect.
        Try
        Dim objClienti As New db_anagrafiche
        objClienti.Id = idcliente
        objClienti.Rec_Find(FrHome.var.Db_Conn, objconnection)
        ' Group 0 places no restriction on workstations.
        If objClienti.Gruppo = 0 Then
            objconnection.Close()
            Return True
        Else

            Dim objpos As New db_postazioni
            objpos.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE Pc_Ip='" & Replace(idPostazione, "'", "''") & "';", objconnection)
            Dim IdPosizione As Integer = objpos.Id

            Dim objGruppo As New db_gruppi
            objGruppo.Id = objClienti.Gruppo
            objGruppo.Rec_Find(FrHome.var.Db_Conn, objconnection)

            ' Asterisks delimit the ids: with Postazioni *3*12*, IdPosizione 12 finds *12* and
            ' returns True, while IdPosizione 1 looks for *1* and returns False instead of
            ' matching inside 12. The text test is case-insensitive.
            If InStr(objGruppo.Postazioni, "*" & IdPosizione & "*", CompareMethod.Text) > 0 Then
                objconnection.Close()
                Return True
            Else
                objconnection.Close()
                Return False
            End If
        End If
        Finally
            objconnection.Close()
        End Try
    End Function

    ''' <summary>
    ''' Recharges with a new card code. It works out the target chain, branch, customer and logged
    ''' prepaid card, then asks the online server for the code. On an oknew reply it adds a local
    ''' prepagate row at zero balance and records the sale and movement once per series. It then
    ''' adds the card value to the logged prepaid card or to the customer's balance, syncs the
    ''' online servers and calls Calcolo_Fine. Any failed check ends silently.
    ''' </summary>
    Private Sub ricarica_Prepagate(ByVal txpre As String, ByVal sctxt As String, ByVal uid As String, ByVal pwd As String)
        Dim a1 As String
        Dim a2 As String
        Dim a3 As String
        ' Groups of four characters, joined with dashes for the Codice of the new row.
        a1 = Mid(txpre, 1, 4)
        a2 = Mid(txpre, 5, 4)
        a3 = Mid(txpre, 9, 4)
        Dim cat_new As Integer
        Dim fil_new As Integer
        Dim ana_new As Integer
        Dim pre_new As Integer
        cat_new = 0
        fil_new = 0
        ana_new = 0
        pre_new = 0
        ' A logged-in session supplies the target; only the prepaid login types set pre_new, which
        ' routes the value onto that card instead of the customer balance.
        Select Case Login_Tipo_login
            Case TipoLoginEnum.Password, TipoLoginEnum.SbloccoManualeSaldo, TipoLoginEnum.SmartCard
                'CARD o certificato
                cat_new = Login_Catena_Id
                fil_new = Login_Filiale_Id
                ana_new = Login_Anagrafica_Id
                pre_new = 0
            Case TipoLoginEnum.PrepagataNew, TipoLoginEnum.PrepagataOld
                'prepagata
                cat_new = Login_Catena_Id
                fil_new = Login_Filiale_Id
                ana_new = Login_Anagrafica_Id
                pre_new = Login_Prepagata_Id
            Case Else
                ' With no login, sctxt is parsed only when it starts with v001: characters 5-14
                ' the chain, 15-24 the branch, 25-32 the customer. v001 0000000007 0000000012
                ' 00000345 gives chain 7, branch 12, customer 345. Any other prefix leaves zeros
                ' and the chain check exits; a non-numeric slice throws.
                If sctxt > "" Then
                    'CARD o certificato
                    Select Case Mid(sctxt, 1, 4)
                        Case "v001"
                            'vecchio 60
                            cat_new = 0 + Mid(sctxt, 5, 10)
                            fil_new = 0 + Mid(sctxt, 15, 10)
                            ana_new = 0 + Mid(sctxt, 25, 8)
                    End Select

                Else

                    ' Credentials path: spaces are removed and quotes doubled, the password is
                    ' compared in encrypted form, and only customers with onoff above zero match;
                    ' chain and branch then come from the licence.
                    If uid > "" And pwd > "" Then
                        Dim objconnection As New System.Data.OleDb.OleDbConnection(FrHome.var.Db_Conn)
                        objconnection.Open()

                        uid = Replace(uid, "'", "''")
                        uid = Replace(uid, " ", "")
                        pwd = Replace(pwd, "'", "''")
                        pwd = Replace(pwd, " ", "")
                        Dim objCliente As New db_Anagrafiche(Me.FrHome.var.Db_Conn, "WHERE Login_Uid = '" & uid & "' AND Login_Pwd = '" & funz_txt.EncryptString128Bit(pwd, funz_txt.TipoCri.Pwd) & "' AND onoff > 0", objconnection)
                        If objCliente.Id > 0 Then
                            cat_new = 0 + FrHome.var.Licenza_Catena
                            fil_new = 0 + FrHome.var.Licenza_Filiale
                            ana_new = 0 + objCliente.Id
                        End If
                        objconnection.Close()
                    End If
                    'autentica x smartclient
                End If
        End Select
        ' Guards: chain and branch set, a customer or a prepaid card to credit, and the chain
        ' equal to the licence chain. The branch is not compared here; it later selects a local or
        ' an online balance update.
        If cat_new = 0 Or fil_new = 0 Then
            'nessuna catena e nessuna filiale
            Exit Sub
        End If
        If ana_new = 0 And pre_new = 0 Then
            'nessun cliente e prepagata
            Exit Sub
        End If
        If cat_new <> FrHome.var.Licenza_Catena Then Exit Sub


        ' Server 2 is used only when server 1 is not flagged; with neither, rs stays empty and
        ' nothing is written.
        Dim rs As String = ""
        If FrHome.var.webok1 Then
            rs = funz_html.Leggi(FrHome.var.websrv1 & "prepagata.asp?v100" & txpre & Format(0 + cat_new, "00000") & Format(0 + fil_new, "00000"))
        Else
            If FrHome.var.webok2 Then
                rs = funz_html.Leggi(FrHome.var.websrv2 & "prepagata.asp?v100" & txpre & Format(0 + cat_new, "00000") & Format(0 + fil_new, "00000"))
            End If
        End If
        ' Only oknew continues; old or any other reply ends without a write.
        If Mid(rs, 1, 5) = "oknew" Then
            'tutto ok!

            Dim objconnection As New System.Data.OleDb.OleDbConnection(FrHome.var.Db_Conn)
            objconnection.Open()
            ' Finally closes the connection also when a write or a conversion throws, Calcolo_Fine
            ' included.
            Try


            Dim objPre As New db_prepagate
            objPre.Codice = a1 & "-" & a2 & "-" & a3
            ' Series from characters 6-13, value from 14 on; the value converts numerically and
            ' throws if the tail is not a number. The new card's Saldo is 0, and its value is
            ' credited to the target below.
            objPre.Serie = Mid(rs, 6, 8)
            objPre.DataAtt = Format(Now(), "yyyyMMddHHmmss")
            objPre.Valore = 0 + Mid(rs, 14)
            objPre.Saldo = 0
            objPre.Abbonamento = 0
            objPre.Sicurezza = 1
            objPre.Extra = ""
            objPre.OnOff = 1
            objPre.Rec_Add(FrHome.var.Db_Conn, True, objconnection)


            Dim objMov As New db_mov

            ' Sale and movement are written only when no sale row has this series, so a repeated
            ' series adds no second sale; the balance update below runs either way. When skipped,
            ' objMov stays the object created just above, never passed to Rec_Add.
            If sub_db.Rec_Num(FrHome.var.Db_Conn, "db_prepagate_vendita", "WHERE Serie = '" & Replace(objPre.Serie, "'", "''") & "'", objconnection) <= 0 Then

                Dim objPreVen As New db_prepagate_vendita
                objPreVen.DataOra = Format(Now(), "yyyyMMddHHmmss")
                objPreVen.Serie = objPre.Serie
                objPreVen.Catena = cat_new
                objPreVen.Filiale = fil_new
                objPreVen.Anagrafica = ana_new
                objPreVen.Valore = objPre.Valore
                objPreVen.Rec_Add(FrHome.var.Db_Conn, True, objconnection)

                objMov = New db_mov
                objMov.TipoMov = "ven_pre"
                objMov.DataOraInizio = objPreVen.DataOra
                objMov.DataOraFine = objPreVen.DataOra
                objMov.Durata = 0
                objMov.Catena_Id = cat_new
                objMov.Filiale_Id = fil_new
                ' Pos_Id is 0 and Pos_Nome the personal name here, whereas the login path stores
                ' Postazione_IdRec and the OS name.
                objMov.Pos_Id = 0
                objMov.Pos_Ip = Postazione_Ip
                objMov.Pos_Nome = Postazione_NomePcPers
                objMov.User_Id = FrHome.var.Login_Id
                objMov.Login_Tipo = 0
                objMov.Pagato = 1
                objMov.Login_Id = ana_new
                objMov.Pagato = 1
                objMov.Valore = objPre.Valore
                objMov.Tariffa = 0
                objMov.Extra = objPreVen.Serie
                objMov.OnOff = 1
                objMov.Rec_Add(FrHome.var.Db_Conn, False, Nothing)

            End If



            ' With a logged prepaid card the value goes onto that card's balance; otherwise onto
            ' the customer's.
            If pre_new > 0 Then

                ' The session balance grows by the card value on both paths, e.g. 5 plus 10 gives
                ' 15.
                Cliente_SaldoAtt += objPre.Valore

                ' Reloaded by id so the value is added to the balance as stored.
                Dim objPreA As New db_prepagate(FrHome.var.Db_Conn, pre_new, Nothing)
                objPreA.Saldo += objPre.Valore
                objPreA.Rec_Mod(FrHome.var.Db_Conn, objconnection)
                ' The movement gets the customer's name only when it carries a positive Id.
                If objMov.Id > 0 Then
                    Dim AnaOpe As New db_anagrafiche(FrHome.var.Db_Conn, ana_new, Nothing)
                    objMov.Login_Txt = Trim(AnaOpe.Cognome & " " & AnaOpe.Nome)
                    objMov.Rec_Mod(FrHome.var.Db_Conn, Nothing)
                End If
                'aggiorno server on-line
                If InStr(FrHome.var.Licenza_ServOnLine, "<pre>", CompareMethod.Text) > 0 And FrHome.var.webok1 Then
                    Dim OKA As String = funz_html.Leggi(FrHome.var.websrv1 & "prepagata.asp?a100" & objPreA.Codice & "~" & objPreA.Serie & "~" & objPreA.Saldo & "~" & cat_new & "~" & fil_new)
                End If
            Else
                Cliente_SaldoAtt += objPre.Valore

                Dim objAnaPre As New Boolean

                ' A customer of this licence's branch is updated locally and, with <scd> in the
                ' licence, on the online server. A customer of another branch of the same chain is
                ' only updated online.
                If cat_new = FrHome.var.Licenza_Catena And fil_new = FrHome.var.Licenza_Filiale Then
                    Dim objAna As New db_anagrafiche(FrHome.var.Db_Conn, ana_new, Nothing)
                    objAna.Saldo += objPre.Valore
                    objAna.Rec_Mod(FrHome.var.Db_Conn, Nothing)
                    If objMov.Id > 0 Then

                        objMov.Login_Txt = Trim(objAna.Cognome & " " & objAna.Nome)
                        objMov.Rec_Mod(FrHome.var.Db_Conn, Nothing)

                    End If
                    If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 Then
                        objAnaPre = True
                        ' objAnaPre was just set True, so this equals testing webok1; server 2 is
                        ' used only when server 1 is not flagged.
                        If objAnaPre = FrHome.var.webok1 Then
                            funz_html.Aggiorna_Anagrafiche_Saldo(FrHome, FrHome.var.Licenza_Catena, FrHome.var.licenza_filiale, objAna.Id, objPre.Valore)
                        Else
                            If objAnaPre = FrHome.var.webok2 Then
                                funz_html.Aggiorna_Anagrafiche_Saldo(FrHome, FrHome.var.Licenza_Catena, FrHome.var.licenza_filiale, objAna.Id, objPre.Valore)
                            End If
                        End If
                    End If
                    objAna = Nothing
                Else
                    'aggiorno server on-line
                    If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 Then

                        objAnaPre = True
                        If objAnaPre = FrHome.var.webok1 Then
                            ' The key is three six-digit fields: chain 7, branch 12, customer 345
                            ' give 000007000012000345.
                            Dim id As String = Format(cat_new, "000000") & Format(fil_new, "000000") & Format(ana_new, "000000")
                            Dim rs2 As String = funz_html.InviaPost(FrHome.var.websrv1 & "anagrafiche.asp?agg2" & id, "valore=" & objPre.Valore)
                        Else
                            If objAnaPre = FrHome.var.webok2 Then
                                Dim id As String = Format(cat_new, "000000") & Format(fil_new, "000000") & Format(ana_new, "000000")
                                Dim rs2 As String = funz_html.InviaPost(FrHome.var.websrv2 & "anagrafiche.asp?agg2" & id, "valore=" & objPre.Valore)
                            End If
                        End If
                    End If

                End If
            End If

            ' Also pushes the new card's own row, balance 0, when the licence has <pre> and server
            ' 1 is flagged.
            If InStr(FrHome.var.Licenza_ServOnLine, "<pre>", CompareMethod.Text) > 0 And FrHome.var.webok1 Then
                Dim OKB As String = funz_html.Leggi(FrHome.var.websrv1 & "prepagata.asp?a100" & objPre.Codice & "~" & objPre.Serie & "~" & objPre.Saldo & "~" & cat_new & "~" & fil_new)
            End If

            ' Called after the balances change, still inside the Try.
            Calcolo_Fine()

            Finally
                objconnection.Close()
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Credits a new card's value onto the existing card txtpre_old. After an oknew reply it adds
    ''' the new prepagate row and, once per series, the sale and a movement named tnome. It then
    ''' adds the value to the old card found by codice. Chain and branch come from the licence. The
    ''' session balance is not touched, no online sync follows and Calcolo_Fine is not called.
    ''' </summary>
    Private Sub ricarica_prepagate_prepagata(ByVal txtpre_old As String, ByVal txpre As String, ByVal tnome As String)
        Dim a1 As String
        Dim a2 As String
        Dim a3 As String
        a1 = Mid(txpre, 1, 4)
        a2 = Mid(txpre, 5, 4)
        a3 = Mid(txpre, 9, 4)
        Dim cat_new As Integer
        Dim fil_new As Integer
        Dim ana_new As Integer
        Dim pre_new As Integer
        cat_new = 0
        fil_new = 0
        ana_new = 0
        pre_new = 0

        ' val is an Integer, so if Valore holds a fraction it is rounded half to even on
        ' assignment: 7.5 becomes 8, 2.5 becomes 2. It stays 0 when the sale block is skipped, so
        ' a series already sold adds nothing to the old card.
        Dim val As Integer = 0

        ' The login chain and branch are overwritten just below by the licence values; only the
        ' customer id is kept from the login.
        cat_new = Login_Catena_Id
        fil_new = Login_Filiale_Id
        ana_new = Login_Anagrafica_Id
        pre_new = 0
        cat_new = 0 + FrHome.var.Licenza_Catena
        fil_new = 0 + FrHome.var.Licenza_Filiale
        Dim objconnection As New System.Data.OleDb.OleDbConnection(FrHome.var.Db_Conn)
        ' Exits when the licence has no chain or branch; the connection has not been opened yet.
        If cat_new = 0 Or fil_new = 0 Then
            'nessuna catena e nessuna filiale
            Exit Sub
        End If

        If cat_new <> FrHome.var.Licenza_Catena Then Exit Sub


        Dim rs As String = ""
        If FrHome.var.webok1 Then
            rs = funz_html.Leggi(FrHome.var.websrv1 & "prepagata.asp?v100" & txpre & Format(0 + cat_new, "00000") & Format(0 + fil_new, "00000"))
        Else
            If FrHome.var.webok2 Then
                rs = funz_html.Leggi(FrHome.var.websrv2 & "prepagata.asp?v100" & txpre & Format(0 + cat_new, "00000") & Format(0 + fil_new, "00000"))
            End If
        End If
        If Mid(rs, 1, 5) = "oknew" Then
            'tutto ok!

            objconnection.Open()


            Dim objPre As New db_prepagate
            ' Codice takes txpre as passed, without splitting it into dashed groups.
            objPre.Codice = txpre
            objPre.Serie = Mid(rs, 6, 8)
            objPre.DataAtt = Format(Now(), "yyyyMMddHHmmss")
            objPre.Valore = 0 + Mid(rs, 14)
            objPre.Saldo = 0
            objPre.Abbonamento = 0
            objPre.Sicurezza = 1
            objPre.Extra = ""
            objPre.OnOff = 1
            objPre.Rec_Add(FrHome.var.Db_Conn, True, objconnection)


            Dim objMov As New db_mov

            If sub_db.Rec_Num(FrHome.var.Db_Conn, "db_prepagate_vendita", "WHERE Serie = '" & Replace(objPre.Serie, "'", "''") & "'", objconnection) <= 0 Then

                Dim objPreVen As New db_prepagate_vendita
                objPreVen.DataOra = Format(Now(), "yyyyMMddHHmmss")
                objPreVen.Serie = objPre.Serie
                objPreVen.Catena = cat_new
                objPreVen.Filiale = fil_new
                objPreVen.Anagrafica = ana_new
                objPreVen.Valore = objPre.Valore
                objPreVen.Rec_Add(FrHome.var.Db_Conn, True, objconnection)

                objMov = New db_mov
                objMov.TipoMov = "ven_pre"
                objMov.DataOraInizio = objPreVen.DataOra
                objMov.DataOraFine = objPreVen.DataOra
                objMov.Durata = 0
                objMov.Catena_Id = cat_new
                objMov.Filiale_Id = fil_new
                objMov.Pos_Id = 0
                objMov.Pos_Ip = Postazione_Ip
                objMov.Pos_Nome = Postazione_NomePcPers
                objMov.User_Id = FrHome.var.Login_Id
                objMov.Login_Tipo = 0
                objMov.Pagato = 1
                objMov.Login_Id = ana_new
                objMov.Pagato = 1
                val = (objPre.Valore)
                objMov.Valore = objPre.Valore
                objMov.Tariffa = 0
                objMov.Login_Txt = tnome
                objMov.Extra = objPreVen.Serie
                objMov.OnOff = 1
                objMov.Rec_Add(FrHome.var.Db_Conn, False, Nothing)

            End If

            ' objPre is reused: Rec_FindFirst loads the old card by codice, and the increase is
            ' saved only when that card has a positive Id.
            objPre.Codice = txtpre_old
            objPre.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE codice='" & Replace(txtpre_old, "'", "''") & "'", objconnection)
            If objPre.Id > 0 Then
                objPre.Saldo += val
                objPre.Rec_Mod(FrHome.var.Db_Conn, objconnection)
            End If

            objconnection.Close()

        End If
    End Sub

    ''' <summary>
    ''' Same flow as ricarica_Prepagate, but the customer comes from the numeric uid instead of the
    ''' login type, the movement's name text is nometxt, and Calcolo_Fine is not called. Chain,
    ''' branch, customer and prepaid card start from the current login.
    ''' </summary>
    Private Sub ricarica_Prepagate_stampa(ByVal txpre As String, ByVal uid As Single, ByVal nometxt As String)
        Dim a1 As String
        Dim a2 As String
        Dim a3 As String
        a1 = Mid(txpre, 1, 4)
        a2 = Mid(txpre, 5, 4)
        a3 = Mid(txpre, 9, 4)
        Dim cat_new As Integer
        Dim fil_new As Integer
        Dim ana_new As Integer
        Dim pre_new As Integer
        cat_new = 0
        fil_new = 0
        ana_new = 0
        pre_new = 0
        cat_new = Login_Catena_Id
        fil_new = Login_Filiale_Id
        ana_new = Login_Anagrafica_Id
        pre_new = 0
        ' pre_new keeps the logged prepaid card, so a prepaid session still credits that card even
        ' when uid finds a customer.
        pre_new = Login_Prepagata_Id


        Dim objconnection As New System.Data.OleDb.OleDbConnection(FrHome.var.Db_Conn)
        objconnection.Open()

        ' uid is a Single concatenated into the filter: 345 gives WHERE id=345.
        Dim objcod As New db_anagrafiche(FrHome.var.Db_Conn, "WHERE id=" & uid, objconnection)

        ' When uid finds no customer, the login values stay.
        If objcod.Id > 0 Then
            cat_new = 0 + FrHome.var.Licenza_Catena
            fil_new = 0 + FrHome.var.Licenza_Filiale
            ana_new = 0 + objcod.Id
        End If

        ' Closed here and reopened only on an oknew reply; an OleDbConnection may be reopened
        ' after Close.
        objconnection.Close()

        If cat_new = 0 Or fil_new = 0 Then
            'nessuna catena e nessuna filiale
            Exit Sub
        End If
        If ana_new = 0 And pre_new = 0 Then
            'nessun cliente e prepagata
            Exit Sub
        End If
        If cat_new <> FrHome.var.Licenza_Catena Then Exit Sub


        Dim rs As String = ""
        If FrHome.var.webok1 Then
            rs = funz_html.Leggi(FrHome.var.websrv1 & "prepagata.asp?v100" & txpre & Format(0 + cat_new, "00000") & Format(0 + fil_new, "00000"))
        Else
            If FrHome.var.webok2 Then
                rs = funz_html.Leggi(FrHome.var.websrv2 & "prepagata.asp?v100" & txpre & Format(0 + cat_new, "00000") & Format(0 + fil_new, "00000"))
            End If
        End If
        ' Only oknew proceeds; from here the flow and reply layout match ricarica_Prepagate.
        If Mid(rs, 1, 5) = "oknew" Then
            'tutto ok!

            objconnection.Open()
            Try


            Dim objPre As New db_prepagate
            objPre.Codice = a1 & "-" & a2 & "-" & a3
            objPre.Serie = Mid(rs, 6, 8)
            objPre.DataAtt = Format(Now(), "yyyyMMddHHmmss")
            objPre.Valore = 0 + Mid(rs, 14)
            objPre.Saldo = 0
            objPre.Abbonamento = 0
            objPre.Sicurezza = 1
            objPre.Extra = ""
            objPre.OnOff = 1
            objPre.Rec_Add(FrHome.var.Db_Conn, True, objconnection)


            Dim objMov As New db_mov

            If sub_db.Rec_Num(FrHome.var.Db_Conn, "db_prepagate_vendita", "WHERE Serie = '" & Replace(objPre.Serie, "'", "''") & "'", objconnection) <= 0 Then

                Dim objPreVen As New db_prepagate_vendita
                objPreVen.DataOra = Format(Now(), "yyyyMMddHHmmss")
                objPreVen.Serie = objPre.Serie
                objPreVen.Catena = cat_new
                objPreVen.Filiale = fil_new
                objPreVen.Anagrafica = ana_new
                objPreVen.Valore = objPre.Valore
                objPreVen.Rec_Add(FrHome.var.Db_Conn, True, objconnection)

                objMov = New db_mov
                objMov.TipoMov = "ven_pre"
                objMov.DataOraInizio = objPreVen.DataOra
                objMov.DataOraFine = objPreVen.DataOra
                objMov.Durata = 0
                objMov.Catena_Id = cat_new
                objMov.Filiale_Id = fil_new
                objMov.Pos_Id = 0
                objMov.Pos_Ip = Postazione_Ip
                objMov.Pos_Nome = Postazione_NomePcPers
                objMov.User_Id = FrHome.var.Login_Id
                objMov.Login_Tipo = 0
                objMov.Pagato = 1
                objMov.Login_Id = ana_new
                objMov.Pagato = 1
                objMov.Valore = objPre.Valore
                objMov.Tariffa = 0
                objMov.Extra = objPreVen.Serie
                objMov.OnOff = 1
                ' The credit paths below overwrite this with the customer's name when the movement
                ' has a positive Id.
                objMov.Login_Txt = nometxt
                objMov.Rec_Add(FrHome.var.Db_Conn, False, Nothing)

            End If



            ' The prepaid card is credited when pre_new is set, otherwise the customer, as in
            ' ricarica_Prepagate.
            If pre_new > 0 Then

                Cliente_SaldoAtt += objPre.Valore

                Dim objPreA As New db_prepagate(FrHome.var.Db_Conn, pre_new, Nothing)
                objPreA.Saldo += objPre.Valore
                objPreA.Rec_Mod(FrHome.var.Db_Conn, objconnection)
                If objMov.Id > 0 Then
                    Dim AnaOpe As New db_anagrafiche(FrHome.var.Db_Conn, ana_new, Nothing)
                    objMov.Login_Txt = Trim(AnaOpe.Cognome & " " & AnaOpe.Nome)
                    objMov.Rec_Mod(FrHome.var.Db_Conn, Nothing)
                End If
                'aggiorno server on-line
                If InStr(FrHome.var.Licenza_ServOnLine, "<pre>", CompareMethod.Text) > 0 And FrHome.var.webok1 Then
                    Dim OKA As String = funz_html.Leggi(FrHome.var.websrv1 & "prepagata.asp?a100" & objPreA.Codice & "~" & objPreA.Serie & "~" & objPreA.Saldo & "~" & cat_new & "~" & fil_new)
                End If
            Else
                Cliente_SaldoAtt += objPre.Valore

                Dim objAnaPre As New Boolean

                ' Local update for this licence's branch; otherwise only the online
                ' anagrafiche.asp post.
                If cat_new = FrHome.var.Licenza_Catena And fil_new = FrHome.var.Licenza_Filiale Then
                    Dim objAna As New db_anagrafiche(FrHome.var.Db_Conn, ana_new, Nothing)
                    objAna.Saldo += objPre.Valore
                    objAna.Rec_Mod(FrHome.var.Db_Conn, Nothing)
                    If objMov.Id > 0 Then

                        objMov.Login_Txt = Trim(objAna.Cognome & " " & objAna.Nome)
                        objMov.Rec_Mod(FrHome.var.Db_Conn, Nothing)

                    End If
                    If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 Then
                        objAnaPre = True
                        If objAnaPre = FrHome.var.webok1 Then
                            funz_html.Aggiorna_Anagrafiche_Saldo(FrHome, FrHome.var.Licenza_Catena, FrHome.var.licenza_filiale, objAna.Id, objPre.Valore)
                        Else
                            If objAnaPre = FrHome.var.webok2 Then
                                funz_html.Aggiorna_Anagrafiche_Saldo(FrHome, FrHome.var.Licenza_Catena, FrHome.var.licenza_filiale, objAna.Id, objPre.Valore)
                            End If
                        End If
                    End If
                    objcod = Nothing
                Else
                    'aggiorno server on-line
                    If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 Then

                        objAnaPre = True
                        If objAnaPre = FrHome.var.webok1 Then
                            Dim id As String = Format(cat_new, "000000") & Format(fil_new, "000000") & Format(ana_new, "000000")
                            Dim rs2 As String = funz_html.InviaPost(FrHome.var.websrv1 & "anagrafiche.asp?agg2" & id, "valore=" & objPre.Valore)
                        Else
                            If objAnaPre = FrHome.var.webok2 Then
                                Dim id As String = Format(cat_new, "000000") & Format(fil_new, "000000") & Format(ana_new, "000000")
                                Dim rs2 As String = funz_html.InviaPost(FrHome.var.websrv2 & "anagrafiche.asp?agg2" & id, "valore=" & objPre.Valore)
                            End If
                        End If
                    End If

                End If
            End If

            ' Pushes the new card row to server 1 when the licence has <pre>.
            If InStr(FrHome.var.Licenza_ServOnLine, "<pre>", CompareMethod.Text) > 0 And FrHome.var.webok1 Then
                Dim OKB As String = funz_html.Leggi(FrHome.var.websrv1 & "prepagata.asp?a100" & objPre.Codice & "~" & objPre.Serie & "~" & objPre.Saldo & "~" & cat_new & "~" & fil_new)
            End If

            Finally
                objconnection.Close()
            End Try

        End If

    End Sub

End Class
