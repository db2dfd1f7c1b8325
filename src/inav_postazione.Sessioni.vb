' Records this workstation's movement rows (db_mov) for navigation sessions, print jobs and
' workstation sessions, and reloads recent ones for the cash check. Each save fills a db_mov from
' the shared Login_*, Cliente_*, Postazione_* and comodo_* fields, then writes it with Rec_Add or
' Rec_Mod on the main database. When online is requested and the licence string holds "<sta>", the
' same row is sent as "[-]"-separated text to stat_mov.asp through funz_html.InviaPost.
' Carica_Sessione_Cassa fills Arr_Cassa from the main and archive databases and hands over to
' Controllo_Cassa. Secondi_Scatto turns Login_NextScatto into a minutes/seconds countdown label.
Imports System.Data.OleDb
Imports System.IO
Imports System.Text

Partial Public Class inav_postazione

    ''' <summary>
    ''' Shows the time left until Login_NextScatto as minutes' seconds''. Example: 125 seconds left
    ''' gives elemint = Int(125/60) = 2 and remainder 5, so "2' 05''". Once the moment has passed,
    ''' Int rounds down, so -30 seconds gives -1 and 30, shown as "-1' 30''".
    ''' </summary>
    Public Sub Secondi_Scatto()
        Dim dCache As DateTime
        Dim elem As Integer
        ' Any non-empty text passes this test; Nothing compares as an empty string here, so it
        ' clears the label instead.
        If Login_NextScatto > "" Then
            ' Login_NextScatto is read as yyyyMMddHHmmss and rebuilt as day/month/year
            ' hour:minute:second text so CDate can parse it.
            dCache = CDate(Mid(Login_NextScatto, 7, 2) & "/" & Mid(Login_NextScatto, 5, 2) & "/" & Mid(Login_NextScatto, 1, 4) & " " & Mid(Login_NextScatto, 9, 2) & ":" & Mid(Login_NextScatto, 11, 2) & ":" & Mid(Login_NextScatto, 13, 2))
            elem = DateDiff(DateInterval.Second, Now, dCache)
            Dim elemint As Integer
            elemint = Int(elem / 60)
            ' UcSch may be Nothing, so the label is only touched when the control exists.
            If Not IsNothing(UcSch) Then UcSch.L_Next.Text = elemint & "' " & Format(elem - (elemint * 60), "00") & "''"
        Else
            If Not IsNothing(UcSch) Then UcSch.L_Next.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds Arr_Cassa and its parallel list Arr_CassaDb, which tags each entry with "L" (main
    ''' database) or "A" (archive). Both lists are cleared together, and each Add to one is paired
    ''' with an Add to the other, so index i in both refers to the same movement. Main rows come
    ''' first and archive rows after them, each block newest first, so the combined list is not
    ''' globally sorted.
    ''' </summary>
    Sub Carica_Sessione_Cassa()
        Arr_Cassa.Clear()
        Arr_CassaDb.Clear()
        Dim Db_Conn As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
        Db_Conn.Open()
        Dim Db_Command As OleDb.OleDbCommand
        Dim Db_ReadData As OleDb.OleDbDataReader = Nothing
        Dim rDate As Date
        Try
        ' The lower bound is the date part of now minus one day, compared as text against the
        ' yyyyMMddHHmmss strings stored in dataorainizio.
        rDate = DateAdd(DateInterval.Day, -1, Now)
        '_______________________________________________________________________________________________
        '
        ' Attenzione è molto lento, quando facciamo il fetch, carica l'oggetto in memoria
        ' bisogna ordinare per data in input in modo che se ci fossero 5000 movimenti, non ci blocchi
        ' tutto, in questo modo prende solo gli ultimi, che sono quelli che interessano
        '_______________________________________________________________________________________________
        Db_Command = New OleDb.OleDbCommand("SELECT * FROM db_mov WHERE (tipomov = 'nav' or tipomov='print') AND dataorainizio >= '" & Format(rDate, "yyyyMMdd") & "%' AND pos_ip = ? ORDER BY dataorainizio DESC", Db_Conn)
        ' OleDb binds ? placeholders by position, not by name. A Nothing IP is sent as an empty
        ' string, so the parameter never carries a null.
        Db_Command.Parameters.AddWithValue("@pos_ip", If(Postazione_Ip, ""))
        ' With CloseConnection, closing the reader also closes Db_Conn. The Finally block below
        ' closes both either way.
        Db_ReadData = Db_Command.ExecuteReader(CommandBehavior.CloseConnection)
        Dim elem As db_mov
        elem = New db_mov
        ' Only nav and print rows for this IP from the window are read; descending order puts the
        ' newest ones first.
        Do While Db_ReadData.Read
            elem.Id = Db_ReadData.Item("id")
            elem.TipoMov = Db_ReadData.Item("tipomov")
            elem.DataOraInizio = Db_ReadData.Item("dataorainizio")
            elem.DataOraFine = Db_ReadData.Item("dataorafine")
            elem.Durata = Db_ReadData.Item("durata")
            elem.Catena_Id = Db_ReadData.Item("catena_id")
            elem.Filiale_Id = Db_ReadData.Item("filiale_id")
            elem.Pos_Id = Db_ReadData.Item("pos_id")
            elem.Pos_Ip = Db_ReadData.Item("pos_ip")
            elem.Pos_Nome = Db_ReadData.Item("pos_nome")
            elem.User_Id = Db_ReadData.Item("user_id")
            elem.Login_Tipo = Db_ReadData.Item("login_tipo")
            elem.Login_Id = Db_ReadData.Item("login_id")
            elem.Login_Txt = Db_ReadData.Item("login_txt")
            elem.Valore = Db_ReadData.Item("valore")
            elem.Tariffa = Db_ReadData.Item("tariffa")
            elem.Extra = Db_ReadData.Item("extra")
            elem.Pagato = Db_ReadData.Item("pagato")
            elem.OnOff = Db_ReadData.Item("onoff")
            Arr_Cassa.Add(elem)
            ' "L" marks this row as loaded from the main database.
            Arr_CassaDb.Add("L")
            ' A new db_mov is allocated after each Add, so the next row is not written into the
            ' entry just stored.
            elem = New db_mov
        Loop
        Finally
            ' Runs even when the query throws, so the main database connection is not left open.
            If Db_ReadData IsNot Nothing Then Db_ReadData.Close()
            Db_Conn.Close()
        End Try

        ' Same query against the archive database, appending after the main rows.
        Dim Db_ArcConn As New OleDb.OleDbConnection(FrHome.var.Db_Arc_Conn)
        Db_ArcConn.Open()
        Db_Command = New OleDb.OleDbCommand("SELECT * FROM db_mov WHERE (tipomov = 'nav' or tipomov='print') AND dataorainizio >= '" & Format(rDate, "yyyyMMdd") & "%' AND pos_ip = ? ORDER BY dataorainizio DESC", Db_ArcConn)
        Db_Command.Parameters.AddWithValue("@pos_ip", If(Postazione_Ip, ""))
        Db_ReadData = Db_Command.ExecuteReader(CommandBehavior.CloseConnection)
        Dim Rec_Arc As db_mov
        Rec_Arc = New db_mov
        Do While Db_ReadData.Read
            Rec_Arc.Id = Db_ReadData.Item("id")
            Rec_Arc.TipoMov = Db_ReadData.Item("tipomov")
            Rec_Arc.DataOraInizio = Db_ReadData.Item("dataorainizio")
            Rec_Arc.DataOraFine = Db_ReadData.Item("dataorafine")
            Rec_Arc.Durata = Db_ReadData.Item("durata")
            Rec_Arc.Catena_Id = Db_ReadData.Item("catena_id")
            Rec_Arc.Filiale_Id = Db_ReadData.Item("filiale_id")
            Rec_Arc.Pos_Id = Db_ReadData.Item("pos_id")
            Rec_Arc.Pos_Ip = Db_ReadData.Item("pos_ip")
            Rec_Arc.Pos_Nome = Db_ReadData.Item("pos_nome")
            Rec_Arc.User_Id = Db_ReadData.Item("user_id")
            Rec_Arc.Login_Tipo = Db_ReadData.Item("login_tipo")
            Rec_Arc.Login_Id = Db_ReadData.Item("login_id")
            Rec_Arc.Login_Txt = Db_ReadData.Item("login_txt")
            Rec_Arc.Valore = Db_ReadData.Item("valore")
            Rec_Arc.Tariffa = Db_ReadData.Item("tariffa")
            Rec_Arc.Extra = Db_ReadData.Item("extra")
            Rec_Arc.Pagato = Db_ReadData.Item("pagato")
            Rec_Arc.OnOff = Db_ReadData.Item("onoff")
            Arr_Cassa.Add(Rec_Arc)
            ' "A" marks this row as coming from the archive database.
            Arr_CassaDb.Add("A")
            Rec_Arc = New db_mov
        Loop
        Db_ArcConn.Close()


        ' Called only after both sources are loaded, so Controllo_Cassa sees the full list of the
        ' last day's movements.
        Controllo_Cassa()

    End Sub

    ''' <summary>
    ''' Saves the current navigation session, but only while a login is active (Login_Tipo_login
    ''' &gt; 0). The first call inserts a row and keeps its id in Login_MovId; later calls find that
    ''' row and overwrite it. Non-empty dati is appended to a per-session .weblog file, and online
    ''' triggers the statistics upload.
    ''' </summary>
    Public Sub Salva_Sessione_Navigazione(ByVal dati As String, ByVal online As Boolean)
        If Login_Tipo_login > 0 Then
            Dim Db_Conn As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
            Db_Conn.Open()

            Dim Db_ArcConn As New OleDb.OleDbConnection(FrHome.var.Db_Arc_Conn)
            Db_ArcConn.Open()

            Dim Rec As New db_mov

            Try
            ' With an existing movement id, Rec_Find loads that row, so Rec.Id stays positive and
            ' the update path below is taken.
            If Login_MovId > 0 Then
                Rec.Id = Login_MovId
                Rec.Rec_Find(FrHome.var.Db_Conn, Db_Conn)
            End If
            Rec.TipoMov = "nav"
            Rec.DataOraInizio = Login_Inizio
            Rec.DataOraFine = Login_Fine
            Rec.Durata = Login_Durata
            Rec.Catena_Id = Login_Catena_Id
            Rec.Filiale_Id = Login_Filiale_Id
            Rec.Pos_Id = Postazione_IdRec
            Rec.Pos_Ip = Postazione_Ip
            Rec.Pos_Nome = Postazione_NomePcPers
            Rec.User_Id = Login_User_Id
            ' Dati specifici per la navigazione
            Select Case Login_Tipo_login
                Case TipoLoginEnum.SmartCard
                    Rec.Login_Tipo = 1
                    Rec.Login_Id = Login_Anagrafica_Id
                    Rec.Login_Txt = Trim(Mid(Cliente_Cognome & " " & Cliente_Nome, 1, 50))
                    Rec.Pagato = 1
                    Rec.Valore = Int(Cliente_Speso)
                Case TipoLoginEnum.Password
                    Rec.Login_Tipo = 2
                    Rec.Login_Id = Login_Anagrafica_Id
                    Rec.Login_Txt = Trim(Mid(Cliente_Cognome & " " & Cliente_Nome, 1, 50))
                    Rec.Pagato = 1
                    Rec.Valore = Int(Cliente_Speso)
                Case TipoLoginEnum.PrepagataOld
                    Rec.Login_Tipo = 3
                    Rec.Login_Id = Login_Prepagata_Id
                    Rec.Login_Txt = Trim(Mid(Cliente_Cognome & " " & Cliente_Nome, 1, 50))
                    Rec.Pagato = 1
                    Rec.Valore = Int(Cliente_Speso)
                Case TipoLoginEnum.PrepagataNew
                    Rec.Login_Tipo = 4
                    Rec.Login_Id = Login_Anagrafica_Id
                    Rec.Login_Txt = Trim(Mid(Cliente_Cognome & " " & Cliente_Nome, 1, 50))
                    Rec.Pagato = 1
                    Rec.Valore = Int(Cliente_Speso)
                ' Coin-slot logins carry no customer, so the id is 0 and the text is empty. The
                ' value also adds Login_ExtraVal before rounding down.
                Case TipoLoginEnum.Gettoniera
                    Rec.Login_Tipo = 5
                    Rec.Login_Id = 0
                    Rec.Login_Txt = ""
                    Rec.Pagato = 1
                    Rec.Valore = Int(Cliente_Speso + Login_ExtraVal)
                Case TipoLoginEnum.SbloccoManualeSaldo
                    Rec.Login_Tipo = 8
                    Rec.Login_Id = Login_Anagrafica_Id
                    Rec.Login_Txt = Trim(Mid(Cliente_Cognome & " " & Cliente_Nome, 1, 50))
                    Rec.Pagato = 1
                    Rec.Valore = Int(Cliente_Speso)
                Case TipoLoginEnum.SbloccoManualeScalare
                    Rec.Login_Tipo = 9
                    Rec.Login_Id = Login_Anagrafica_Id
                    Rec.Login_Txt = Trim(Mid(Cliente_Cognome & " " & Cliente_Nome, 1, 50))
                    Rec.Pagato = 0
                    Rec.Valore = Int(Cliente_Speso)
            End Select
            ' PrepagataWifi stores tariff 0 and does not read Cliente_Db_Tar; every other kind
            ' takes the current tariff's Id.
            If Login_Tipo_login <> TipoLoginEnum.PrepagataWifi Then
                Rec.Tariffa = Cliente_Db_Tar.Id
            Else
                Rec.Tariffa = 0
            End If
            Rec.Extra = ""
            Rec.OnOff = 1

            ' This overrides the Pagato chosen in the Select above. Example: a balance of -2 with
            ' Cliente_Extra 0 gives 0, and any balance of 0 or more gives 1, even for
            ' SbloccoManualeScalare.
            If Cliente_SaldoAtt < 0 Then
                If Cliente_Extra = 0 Then
                    Rec.Pagato = 0
                Else
                    Rec.Pagato = 1
                End If
            Else
                Rec.Pagato = 1
            End If

            ' Update when the row already exists. Otherwise insert, and store the returned id in
            ' Login_MovId so the next save updates this row. Invia_Dati with code 250 is called
            ' only on the insert path.
            If Rec.Id > 0 Then
                Rec.Rec_Mod(FrHome.var.Db_Conn, Db_Conn)
            Else
                Login_MovId = Rec.Rec_Add(FrHome.var.Db_Conn, True, Db_Conn)
                Invia_Dati(250, Rec.Id)
            End If
            Finally
                Db_Conn.Close()
                Db_ArcConn.Close()
            End Try
            ' The file path is Db_Path\sessioni\"yy MM dd"\<DataOraInizio>-<IP>.weblog, and
            ' missing folders are created first. The writer opens in append mode, so repeated
            ' saves of one session add to the same file.
            If Len(dati) > 0 Then
                If Not Directory.Exists(FrHome.var.Db_Path & "\sessioni") Then Directory.CreateDirectory(FrHome.var.Db_Path & "\sessioni")
                If Not Directory.Exists(FrHome.var.Db_Path & "\sessioni\" & Format(Now, "yy MM dd")) Then Directory.CreateDirectory(FrHome.var.Db_Path & "\sessioni\" & Format(Now, "yy MM dd"))
                Dim sw As StreamWriter
                sw = New StreamWriter(FrHome.var.Db_Path & "\sessioni\" & Format(Now, "yy MM dd") & "\" & Rec.DataOraInizio & "-" & Postazione_Ip & ".weblog", True)
                sw.Write(dati)
                sw.Close()
            End If
            If online Then
                ' The "<sta>" flag is matched case-insensitively anywhere in Licenza_ServOnLine.
                If InStr(FrHome.var.Licenza_ServOnLine, "<sta>", CompareMethod.Text) > 0 Then
                    ' Fields are joined with "[-]", including after the last one, and the record
                    ' ends with "[br]". Pos_Id and OnOff are not sent.
                    Dim strb As New StringBuilder("")
                    strb.Append(Rec.Id & "[-]")
                    strb.Append(Rec.TipoMov & "[-]")
                    strb.Append(Rec.DataOraInizio & "[-]")
                    strb.Append(Rec.DataOraFine & "[-]")
                    strb.Append(Rec.Durata & "[-]")
                    strb.Append(Rec.Catena_Id & "[-]")
                    strb.Append(Rec.Filiale_Id & "[-]")
                    strb.Append(Rec.Pos_Ip & "[-]")
                    strb.Append(Rec.Pos_Nome & "[-]")
                    strb.Append(Rec.User_Id & "[-]")
                    strb.Append(Rec.Login_Tipo & "[-]")
                    strb.Append(Rec.Login_Id & "[-]")
                    strb.Append(Rec.Login_Txt & "[-]")
                    strb.Append(Rec.Valore & "[-]")
                    strb.Append(Rec.Tariffa & "[-]")
                    strb.Append(Rec.Extra & "[-]")
                    strb.Append(Rec.Pagato & "[-]")
                    strb.Append("[br]")
                    Dim scheda As String
                    Dim risp As String
                    ' Chain and branch ids are each padded to six digits. Example: chain 12 and
                    ' branch 3 give "000012000003", passed as the query string.
                    scheda = Format(FrHome.var.Licenza_Catena, "000000") & Format(FrHome.var.Licenza_Filiale, "000000")
                    Dim webtest As Boolean
                    webtest = True
                    ' webtest is fixed to True, so the first server whose ok flag is True gets the
                    ' post. If neither flag is True, nothing is sent.
                    If webtest = FrHome.var.webok1 Then
                        ' Spaces in the payload are replaced with "<space>" before posting.
                        risp = funz_html.InviaPost(FrHome.var.websrv1 & "stat_mov.asp?" & scheda, "ana=" & Replace(strb.ToString, " ", "<space>"))
                    ElseIf webtest = FrHome.var.webok2 Then
                        risp = funz_html.InviaPost(FrHome.var.websrv2 & "stat_mov.asp?" & scheda, "ana=" & Replace(strb.ToString, " ", "<space>"))
                    End If
                    Db_Conn.Close()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Inserts a print movement using the comodo_* snapshot of chain, branch, workstation and
    ''' tariff, with start and end both set to now. Login_MovId receives the new print row's id. The
    ''' steps run in order: database insert, then the optional statistics post, then the optional
    ''' remote balance update.
    ''' </summary>
    Public Sub Salva_Sessione_stampa(ByVal idcliente As String, ByVal saldo As String, ByVal online As Boolean, ByVal dif As String, ByVal nome_txt As String, ByVal pag As String)
        Dim Db_Conn As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
        Db_Conn.Open()
        Dim Db_ArcConn As New OleDb.OleDbConnection(FrHome.var.Db_Arc_Conn)
        Db_ArcConn.Open()
        Dim Rec As New db_mov
        Rec.TipoMov = "print"
        Rec.DataOraInizio = Format(Now, "yyyyMMddHHmmss")
        Rec.DataOraFine = Format(Now, "yyyyMMddHHmmss")
        ' Non misuriamo la durata perchè la stampa in altro non va a controllare i sistemi di sconto a tempo
        Rec.Durata = "0"
        Rec.Catena_Id = Me.comodo_Login_Catena_Id
        Rec.Filiale_Id = Me.comodo_Login_Filiale_Id
        Rec.Pos_Id = Me.comodo_Postazione_IdRec
        Rec.Pos_Ip = Me.comodo_Postazione_Ip
        Rec.Pos_Nome = Me.comodo_Postazione_NomePcPers
        Rec.User_Id = idcliente
        Rec.Login_Id = Me.Cliente_id
        Rec.Login_Txt = nome_txt
        Rec.Pagato = 0
        ' Every "/" is removed from saldo before it is stored as Valore.
        Rec.Valore = Replace(saldo, "/", "")
        Rec.Tariffa = Me.comodo_Cliente_Tariffa
        Rec.Extra = "0"
        Rec.OnOff = 1
        ' Rec_Add's returned id replaces Login_MovId.
        Login_MovId = Rec.Rec_Add(FrHome.var.Db_Conn, True, Db_Conn)
        Db_Conn.Close()

        Db_ArcConn.Close()

        If online Then
            If InStr(FrHome.var.Licenza_ServOnLine, "<sta>", CompareMethod.Text) > 0 Then
                Dim risp As String
                Dim strb As New StringBuilder("")
                strb.Append(Rec.Id & "[-]")
                strb.Append(Rec.TipoMov & "[-]")
                strb.Append(Rec.DataOraInizio & "[-]")
                strb.Append(Rec.DataOraFine & "[-]")
                strb.Append(Rec.Durata & "[-]")
                strb.Append(Rec.Catena_Id & "[-]")
                strb.Append(Rec.Filiale_Id & "[-]")
                strb.Append(Rec.Pos_Ip & "[-]")
                strb.Append(Rec.Pos_Nome & "[-]")
                strb.Append(Rec.User_Id & "[-]")
                strb.Append(Rec.Login_Tipo & "[-]")
                strb.Append(Rec.Login_Id & "[-]")
                strb.Append(Rec.Login_Txt & "[-]")
                strb.Append(Rec.Valore & "[-]")
                strb.Append(Rec.Tariffa & "[-]")
                strb.Append(Rec.Extra & "[-]")
                strb.Append(Rec.Pagato & "[-]")
                strb.Append("[br]")
                Dim scheda As String
                scheda = Format(FrHome.var.Licenza_Catena, "000000") & Format(FrHome.var.Licenza_Filiale, "000000")
                Dim webtest As Boolean
                webtest = True
                ' Same server choice as in the navigation save: websrv1 when webok1 is True, else
                ' websrv2 when webok2 is True.
                If webtest = FrHome.var.webok1 Then
                    risp = funz_html.InviaPost(FrHome.var.websrv1 & "stat_mov.asp?" & scheda, "ana=" & Replace(strb.ToString, " ", "<space>"))
                ElseIf webtest = FrHome.var.webok2 Then
                    risp = funz_html.InviaPost(FrHome.var.websrv2 & "stat_mov.asp?" & scheda, "ana=" & Replace(strb.ToString, " ", "<space>"))
                End If
                Db_Conn.Close()
            End If
        End If


        Dim id_cliente As Integer
        Dim stampato As Single
        ' idcliente must be numeric text, and dif must be numeric once slashes are removed. These
        ' conversions run after the row is already saved and posted.
        id_cliente = CInt(idcliente)
        stampato = CSng(Replace(dif, "/", ""))
        ' Only when pag is "1", the licence holds "<scd>" and the first server is marked ok is the
        ' remote customer balance adjusted.
        If pag = "1" Then
            If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 And FrHome.var.webok1 Then
                ' The adjustment is the negated printed amount. Example: dif "150" gives stampato
                ' 150, so -150 is sent. CInt rounds halves to even, so 2.5 becomes -2.
                funz_html.Aggiorna_Anagrafiche_Saldo(FrHome, FrHome.var.Licenza_Catena, FrHome.var.Licenza_Filiale, id_cliente, CInt(stampato * -1))
            End If
        End If
    End Sub


    'stampa cambiaabile -rollo documento fiscale--------------------------------------------------------
    ' pg=0 è un debito
    ' pg=1 è un credito
    '---------------------------------------------------------------------------------------------------
    Public Sub Salva_Sessione_stampa_saldo(ByVal dati As String, ByVal online As Boolean, ByVal idcliente As String, ByVal nome_txt As String, ByVal saldo As String, ByVal id_catena As Integer, ByVal id_filiale As Integer, ByVal pg As Byte)
        ' Inserts a print row for a balance-type print, using live Login_* and Postazione_* fields
        ' but the comodo_* workstation id and tariff. Unlike Salva_Sessione_stampa, it does not
        ' store the new id in Login_MovId and makes no remote balance update.
        Dim Db_Conn As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
        Db_Conn.Open()
        Dim rec As New db_mov
        rec.TipoMov = "print"
        rec.DataOraInizio = Format(Now, "yyyyMMddHHmmss")
        rec.DataOraFine = Format(Now, "yyyyMMddHHmmss")
        ' Non misuriamo la durata perchè la stampa in altro non va a controllare i sistemi di sconto a tempo
        rec.Durata = "0"
        rec.Catena_Id = Me.Login_Catena_Id
        rec.Filiale_Id = Me.Login_Filiale_Id
        rec.Login_Id = Me.Cliente_id
        rec.Pos_Id = Me.comodo_Postazione_IdRec
        rec.Pos_Ip = Me.Postazione_Ip
        rec.Pos_Nome = Me.Postazione_NomePcPers
        rec.User_Id = idcliente
        rec.Login_Txt = nome_txt
        rec.Pagato = 0
        ' SbloccoManualeScalare logins always record 0 here. Otherwise pg 0 gives 0 and any other
        ' pg value, for example 2, gives 1.
        If Me.Login_Tipo_login = TipoLoginEnum.SbloccoManualeScalare Then
            rec.Pagato = 0
        Else
            If pg = 0 Then
                rec.Pagato = 0
            Else
                rec.Pagato = 1
            End If
        End If
        ' saldo is stored as given, without removing "/".
        rec.Valore = saldo
        rec.Tariffa = Me.comodo_Cliente_Tariffa
        rec.Extra = "0"
        rec.OnOff = 1
        rec.Rec_Add(FrHome.var.Db_Conn, True, Db_Conn)
        Db_Conn.Close()
        If online Then
            If InStr(FrHome.var.Licenza_ServOnLine, "<sta>", CompareMethod.Text) > 0 Then
                Dim risp As String
                Dim strb As New StringBuilder("")
                strb.Append(rec.Id & "[-]")
                strb.Append(rec.TipoMov & "[-]")
                strb.Append(rec.DataOraInizio & "[-]")
                strb.Append(rec.DataOraFine & "[-]")
                strb.Append(rec.Durata & "[-]")
                strb.Append(rec.Catena_Id & "[-]")
                strb.Append(rec.Filiale_Id & "[-]")
                strb.Append(rec.Pos_Ip & "[-]")
                strb.Append(rec.Pos_Nome & "[-]")
                strb.Append(rec.User_Id & "[-]")
                strb.Append(rec.Login_Tipo & "[-]")
                strb.Append(rec.Login_Id & "[-]")
                strb.Append(rec.Login_Txt & "[-]")
                strb.Append(rec.Valore & "[-]")
                strb.Append(rec.Tariffa & "[-]")
                strb.Append(rec.Extra & "[-]")
                strb.Append(rec.Pagato & "[-]")
                strb.Append("[br]")
                Dim scheda As String
                scheda = Format(FrHome.var.Licenza_Catena, "000000") & Format(FrHome.var.Licenza_Filiale, "000000")
                Dim webtest As Boolean
                webtest = True
                If webtest = FrHome.var.webok1 Then
                    risp = funz_html.InviaPost(FrHome.var.websrv1 & "stat_mov.asp?" & scheda, "ana=" & Replace(strb.ToString, " ", "<space>"))
                ElseIf webtest = FrHome.var.webok2 Then
                    risp = funz_html.InviaPost(FrHome.var.websrv2 & "stat_mov.asp?" & scheda, "ana=" & Replace(strb.ToString, " ", "<space>"))
                End If
                Db_Conn.Close()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Closes the workstation session row whose id is in Sessione_RecId; an id of 0 or less does
    ''' nothing. It loads the row, sets the end to now, computes Durata in seconds from the stored
    ''' start, and updates the row.
    ''' </summary>
    Public Sub Salva_Sessione_Postazione()
        If Sessione_RecId > 0 Then
            Dim Db_Conn As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
            Db_Conn.Open()
            Dim Rec As New db_mov(FrHome.var.Db_Conn, Sessione_RecId, Db_Conn)
            Rec.DataOraFine = Format(Now, "yyyyMMddHHmmss")
            Dim cache As DateTime
            ' The start text is checked with IsDate before CDate, so a malformed start does not
            ' throw. Example: a start at 10:00:00 saved at 10:02:30 gives Durata 150.
            If IsDate(Mid(Rec.DataOraInizio, 7, 2) & "/" & Mid(Rec.DataOraInizio, 5, 2) & "/" & Mid(Rec.DataOraInizio, 1, 4) & " " & Mid(Rec.DataOraInizio, 9, 2) & ":" & Mid(Rec.DataOraInizio, 11, 2) & ":" & Mid(Rec.DataOraInizio, 13, 2)) = True Then
                cache = CDate(Mid(Rec.DataOraInizio, 7, 2) & "/" & Mid(Rec.DataOraInizio, 5, 2) & "/" & Mid(Rec.DataOraInizio, 1, 4) & " " & Mid(Rec.DataOraInizio, 9, 2) & ":" & Mid(Rec.DataOraInizio, 11, 2) & ":" & Mid(Rec.DataOraInizio, 13, 2))
                Rec.Durata = DateDiff(DateInterval.Second, cache, Now)
            Else
                ' When the stored start cannot be parsed, start is reset to now and the duration
                ' to 0, so the updated row holds a consistent pair.
                Rec.DataOraInizio = Format(Now, "yyyyMMddHHmmss")
                Rec.Durata = 0
            End If
            Rec.Rec_Mod(FrHome.var.Db_Conn, Db_Conn)
            Rec = Nothing
            Db_Conn.Close()
        End If
    End Sub


End Class
