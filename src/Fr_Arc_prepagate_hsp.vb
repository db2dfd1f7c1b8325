' Lists hotspot sessions for a chosen date range in lstRegistro, then prints or exports them. Find
' fills the list from the local db_registro copy, while ricerca_id_nas and ricerca_tessera query
' the MySQL radacct table filtered by nas. ricerca_id_nas gets each card's buyer through
' ricerca_dati_cliente_tessera, which returns it in the tessera_ fields. Btn_aggiorna runs a
' Fr_Splash download on a worker thread, after which Find refills the list on the form's thread.
' Printing and export read the list's items by position, and printing keeps its page and column
' layout in the doc_ fields across PrintPage calls.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Convert
Imports System.Math
Imports System.Threading
Imports System.Drawing.Printing
Public Class Fr_Arc_prepagate_hsp

    ''' <summary>
    ''' ricerca_id_nas and ricerca_tessera each replace this with a new connection and close it
    ''' after reading.
    ''' </summary>
    Private conn As MySqlConnection
    Private data As DataTable
    Dim da As MySqlDataAdapter
    Dim cb As MySqlCommandBuilder
    ''' <summary>
    ''' ricerca_tessera sets this, and ricerca_nome appends it to its own SELECT, so ricerca_nome's
    ''' query depends on the statement ricerca_tessera last left here.
    ''' </summary>
    Dim sql As String
    Dim connStr As String
    ''' <summary>
    ''' Set from outside the form. ricerca_id_nas and ricerca_tessera match it against gruppo with
    ''' LIKE wildcards, and the printed title repeats it.
    ''' </summary>
    Public nas As String
    Public FrHome As Fr_Home
    ''' <summary>
    ''' Output of ricerca_dati_cliente_tessera. Callers set them to the 'Anagrafica non presente'
    ''' text first, because the lookup only overwrites them when a sale row is found.
    ''' </summary>
    Private tessera_nome, tessera_doc, tessera_numero_doc As String
    Public tot_barra, tot_barra_pos As Single

    ''' <summary>
    ''' Print column borders from the left edge doc_00 across to doc_08, with doc_end as the right
    ''' edge of the table.
    ''' </summary>
    Private doc_00, doc_01, doc_02, doc_03, doc_04, doc_05, doc_06, doc_07, doc_08, doc_09, doc_10, doc_11 As Single
    ''' <summary>
    ''' doc_yy0 is the top of the table, doc_yymax its bottom and doc_yy the row being drawn.
    ''' doc_rig is the number of rows per page, and doc_pag is the zero-based page, which is kept
    ''' between PrintPage calls.
    ''' </summary>
    Private doc_end, doc_xx, doc_yy, doc_yymax, doc_yy0 As Single
    Private doc_pag, doc_rig As Integer

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub Btn_Find_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Find.Click
        Call Find()
    End Sub
    ''' <summary>
    ''' Reads db_registro from the hotspot database for sessions inside the picked days and rebuilds
    ''' lstRegistro from it. Any error is shown in a message box.
    ''' </summary>
    Public Sub Find()
        ' find2 calls it on the download's thread; the list belongs to the form's.
        If InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf Find))
            Return
        End If
        Try
            Dim s, suff, filtro As String
            Dim filename As String

            'INIZIALIZZAZIONE DATE DI RICERCA
            s = Format(data_ini.Value, "yyyyMMdd") + "000000"
            ' Like s, this is a 14-digit yyyyMMddHHmmss text. The 999999 tail sorts after any real
            ' time of the last day, so when compared as text the range takes in the whole of both
            ' days.
            suff = Format(data_Fini.Value, "yyyyMMdd") + "999999"

            ' A session is kept only if it both starts and stops inside the range. One that began
            ' before the first day or ended after the last is left out.
            filtro = "WHERE  AcctStartTime >= '" & s & "' AND AcctStopTime <='" & suff & "' ORDER BY " & "AcctStartTime"

            'CONNESSIONE AL DATABASE disconnesso
            Dim mydb_arc As New OleDbConnection(FrHome.var.Db_hotSpot)
            Dim mydb As New OleDbConnection(FrHome.var.Db_Conn)

            'APERTURA CONNESSIONE
            mydb.Open()
            mydb_arc.Open()

            Dim anagrafica As New db_prepagate

            Dim data As New DataSet
            Dim sqlPulito As String = "SELECT * FROM db_registro " & filtro

            ' sub_db.Ricerca fills data through the hotspot connection, and the loop below reads
            ' data.Tables(0).
            sub_db.Ricerca(FrHome.var.Db_hotSpot, data, sqlPulito, mydb_arc)

            ' The list is cleared only after the query returns, so a failed query leaves the
            ' earlier results on screen.
            lstRegistro.Items.Clear()
            Dim lstItem As ListViewItem
            For ind As Integer = 0 To data.Tables(0).Rows.Count - 1
                lstItem = New ListViewItem
                ' Tag keeps the row id with an L prefix.
                lstItem.Tag = "L" & data.Tables(0).Rows(ind)("id")
                ' Mid takes 1-based positions from the yyyyMMddHHmmss text: 7-8 give the day, 5-6
                ' the month and 1-4 the year, then 9-10, 11-12 and 13-14 give the time. A tail of
                ' 143005 shows as 14:30:05.
                lstItem.Text = Mid(data.Tables(0).Rows(ind)("AcctStartTime"), 7, 2) & "/" & Mid(data.Tables(0).Rows(ind)("AcctStartTime"), 5, 2) & "/" & Mid(data.Tables(0).Rows(ind)("AcctStartTime"), 1, 4) & " - " & Mid(data.Tables(0).Rows(ind)("AcctStartTime"), 9, 2) & ":" & Mid(data.Tables(0).Rows(ind)("AcctStartTime"), 11, 2) & ":" & Mid(data.Tables(0).Rows(ind)("AcctStartTime"), 13, 2)
                lstItem.SubItems.Add(Mid(data.Tables(0).Rows(ind)("AcctStopTime"), 7, 2) & "/" & Mid(data.Tables(0).Rows(ind)("AcctStopTime"), 5, 2) & "/" & Mid(data.Tables(0).Rows(ind)("AcctStopTime"), 1, 4) & " - " & Mid(data.Tables(0).Rows(ind)("AcctStopTime"), 9, 2) & ":" & Mid(data.Tables(0).Rows(ind)("AcctStopTime"), 11, 2) & ":" & Mid(data.Tables(0).Rows(ind)("AcctStopTime"), 13, 2))

                ' Columns come in this order: start, stop, session time, user, IP, nas, nome,
                ' nascita, documento, indirizzo. PrintPage and the export read subitems by this
                ' position.
                lstItem.SubItems.Add(data.Tables(0).Rows(ind)("AcctSessionTime"))
                lstItem.SubItems.Add(data.Tables(0).Rows(ind)("UserName"))
                lstItem.SubItems.Add(data.Tables(0).Rows(ind)("FramedIPAddress"))
                lstItem.SubItems.Add(data.Tables(0).Rows(ind)("nas_shortname"))
                'CERCO DATI DEL CLIENTE
                anagrafica.Serie = data.Tables(0).Rows(ind)("UserName")
                lstItem.SubItems.Add(data.Tables(0).Rows(ind)("nome"))
                ' Only nascita is null-checked. A DBNull in any other column raises an exception,
                ' the Catch ends the fill with its message, and the rows added so far stay in the
                ' list.
                If data.Tables(0).Rows(ind).IsNull("nascita") = True Then
                    lstItem.SubItems.Add("")
                Else
                    lstItem.SubItems.Add(data.Tables(0).Rows(ind)("nascita"))
                End If
                lstItem.SubItems.Add(data.Tables(0).Rows(ind)("documento"))
                lstItem.SubItems.Add(data.Tables(0).Rows(ind)("indirizzo"))
                Me.lstRegistro.Items.Add(lstItem)
                lstItem = Nothing
            Next
            Btn_Find.Visible = True

            'CHIUSURA
            mydb.Close()
            mydb_arc.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub


    ''' <summary>
    ''' Refills lstRegistro from radacct, joined to prepagate by card and to gestionale.societa by
    ''' the called station. It keeps sessions whose start or stop falls in the range and whose
    ''' gruppo contains nas.
    ''' </summary>
    Public Sub ricerca_id_nas()
        Dim statment As String
        Dim data_i_mysql, ora_i_mysql, data_f_mysql, ora_f_mysql As String
        Dim f As New funz_base
        data_i_mysql = (f.data_db(Me.data_ini.Value, True))
        ora_i_mysql = (f.data_db(Me.data_ini.Value, False))
        data_f_mysql = (f.data_db(Me.data_Fini.Value, True))
        ora_f_mysql = (f.data_db(Me.data_Fini.Value, False))

        Dim filtro_radius As String
        Dim nas_filtro As String

        nas_filtro = "%" & nas.ToString() & "%"
        ' The nas text goes in as the @nas parameter with % on both sides, so any gruppo
        ' containing it matches.
        filtro_radius = " gruppo LIKE @nas"


        statment = "SELECT AcctStartTime,AcctStopTime,AcctSessionTime,UserName,FramedIPAddress, nas_shortname AS Nas" _
                  & " FROM(radacct)" _
                  & " LEFT JOIN prepagate ON id = UserName" _
                  & " LEFT JOIN gestionale.societa ON societa.nas_mac = CalledStationId"
        'GESTIONE DATE RICERCA
        statment = statment + " WHERE" _
                   & " ((AcctStartTime between @data_i and @ora_f)" _
                   & " or (AcctStopTime between @data_i and @ora_f))"

        statment = statment & " AND (" & filtro_radius & ")"
        connStr = FrHome.var.Db_mysql
        Dim cmd As MySqlCommand
        Dim reader As MySqlDataReader
        Dim stop_dt As String = ""

        conn = New MySqlConnection(connStr)
        conn.Open()
        cmd = New MySqlCommand(statment, conn)
        cmd.Parameters.AddWithValue("@nas", nas_filtro)
        ' Both BETWEEN tests share @data_i and @ora_f. A session therefore qualifies if it starts
        ' or stops between them, even one that began before the range.
        cmd.Parameters.AddWithValue("@data_i", data_i_mysql)
        cmd.Parameters.AddWithValue("@ora_f", ora_f_mysql)
        reader = cmd.ExecuteReader

        lstRegistro.Items.Clear()
        Dim lstItem As ListViewItem

        Do While reader.Read
            lstItem = New ListViewItem()
            Try
                ' Item 0 is AcctStartTime, the first column of the SELECT. Items 1 to 5 follow the
                ' same order, ending with the nas_shortname alias.
                lstItem.Text = reader.Item(0)

                ' A null column is shown as a marker text instead of failing the row, and a null
                ' session time shows as 0.
                If reader.IsDBNull(1) Then
                    lstItem.SubItems.Add("Errore")
                Else
                    stop_dt = reader.Item(1)
                    lstItem.SubItems.Add(stop_dt)
                End If

                If reader.IsDBNull(2) Then
                    lstItem.SubItems.Add("0")
                Else
                    lstItem.SubItems.Add(f.ora_secondi(CType(reader.Item(2), Single)))
                End If

                If reader.IsDBNull(3) Then
                    lstItem.SubItems.Add("Errore")
                Else
                    lstItem.SubItems.Add(reader.Item(3))
                End If

                If reader.IsDBNull(4) Then
                    lstItem.SubItems.Add("Errore")
                Else
                    lstItem.SubItems.Add(reader.Item(4))
                End If

                If reader.IsDBNull(5) Then
                    lstItem.SubItems.Add("Errore nas")
                Else
                    lstItem.SubItems.Add(reader.Item(5))
                End If

                ' These are reset before each lookup so that a card with no sale row shows this
                ' text instead of the previous row's customer.
                tessera_nome = "Anagrafica non presente"
                tessera_doc = "Anagrafica non presente"
                tessera_numero_doc = "Anagrafica non presente"

                'RICERCO I DATI DELL' UTENTE
                Call ricerca_dati_cliente_tessera(reader.Item(3))
                lstItem.SubItems.Add(tessera_nome)
                lstItem.SubItems.Add(tessera_doc)
                lstItem.SubItems.Add(tessera_numero_doc)

            Catch ex As Exception
                ' Any exception in the Try lands here. The row is marked 'Connesso' in place of a
                ' stop time, and columns 2 to 5 are read again with the same null checks.
                stop_dt = "Connesso"
                lstItem.SubItems.Add(stop_dt)

                If reader.IsDBNull(2) Then
                    lstItem.SubItems.Add("0")
                Else
                    lstItem.SubItems.Add(f.ora_secondi(CType(reader.Item(2), Single)))
                End If

                If reader.IsDBNull(3) Then
                    lstItem.SubItems.Add("Errore")
                Else
                    lstItem.SubItems.Add(reader.Item(3))
                End If

                If reader.IsDBNull(4) Then
                    lstItem.SubItems.Add("Errore")
                Else
                    lstItem.SubItems.Add(reader.Item(4))
                End If

                If reader.IsDBNull(5) Then
                    lstItem.SubItems.Add("Errore nas")
                Else
                    lstItem.SubItems.Add(reader.Item(5))
                End If

            End Try
            'RICERCO I DATI DELL' UTENTE
            tessera_nome = "Anagrafica non presente"
            tessera_doc = "Anagrafica non presente"
            tessera_numero_doc = "Anagrafica non presente"
            Call ricerca_dati_cliente_tessera(reader.Item(3))
            lstItem.SubItems.Add(tessera_nome)
            lstItem.SubItems.Add(tessera_doc)
            lstItem.SubItems.Add(tessera_numero_doc)

            ' Each row is added whichever path it took. The reader and connection are closed only
            ' after the last row.
            lstRegistro.Items.Add(lstItem)
            lstItem = Nothing

        Loop
        reader.Close()
        conn.Close()

    End Sub
    ''' <summary>
    ''' Finds the card's sale in db_prepagate_vendita, matching tipo=1 and SERIE equal to the card
    ''' with single quotes doubled. It copies the buyer's document description, document number and
    ''' full name into the tessera_ fields. With several sale rows, the last one read wins; with
    ''' none, the fields keep what the caller set.
    ''' </summary>
    Public Sub ricerca_dati_cliente_tessera(ByVal tessera As String)
        Dim myconn As New OleDbConnection(FrHome.var.Db_Conn)
        myconn.Open()
        Dim vendita As New db_prepagate_vendita
        Dim anagrafica As New db_anagrafiche
        Dim dataCliente As New DataSet
        sub_db.Ricerca(FrHome.var.Db_Conn, dataCliente, "SELECT * FROM db_prepagate_vendita WHERE tipo=1 and SERIE='" & Replace(tessera, "'", "''") & "'", myconn)
        Dim numero_doc As Integer = 0
        Dim checkk As Integer = 0
        For ind As Integer = 0 To dataCliente.Tables(0).Rows.Count - 1
            ' The sale row's anagrafica column is the customer id. Rec_Find is called with it, and
            ' the fields are read from the object afterwards.
            anagrafica.Id = dataCliente.Tables(0).Rows(ind)("anagrafica")
            anagrafica.Rec_Find(FrHome.var.Db_Conn, myconn)
            tessera_doc = anagrafica.Doc_Desc
            tessera_numero_doc = anagrafica.Doc_Num
            tessera_nome = anagrafica.Nome & " " & anagrafica.Cognome

        Next
        myconn.Close()
    End Sub
    Public Sub ricerca_nome()
        Dim myconn As New OleDbConnection(FrHome.var.Db_Conn)
        myconn.Open()
        Dim data As New DataSet
        sub_db.Ricerca(FrHome.var.Db_Conn, data, "SELECT extra FROM db_mov " & sql, myconn)

        Dim data2 As New DataSet
        sub_db.Ricerca(FrHome.var.Db_Arc_Conn, data2, "SELECT extra FROM db_mov " & sql, Nothing)

    End Sub

    ''' <summary>
    ''' Clears the list and grid, then checks whether prepagate has any id whose gruppo contains or
    ''' starts with nas. Only then does it read radacct and list sessions whose start day falls in
    ''' the chosen range.
    ''' </summary>
    Public Sub ricerca_tessera()
        lstRegistro.Items.Clear()
        dataGrid.DataSource = Nothing

        connStr = FrHome.var.Db_mysql

        sql = "SELECT id FROM prepagate WHERE (gruppo LIKE @nas_contiene OR gruppo LIKE @nas_inizia)"

        Dim cmd As MySqlCommand
        Dim reader As MySqlDataReader
        Dim tessera As Single
        Dim nome As String = ""
        Dim campo As String
        Dim dt_start, dt_start_i, dt_start_f As DateTime

        conn = New MySqlConnection(connStr)
        conn.Open()

        cmd = New MySqlCommand(sql, conn)
        cmd.Parameters.AddWithValue("@nas_contiene", "%" & nas & "%")
        cmd.Parameters.AddWithValue("@nas_inizia", nas & "%")
        reader = cmd.ExecuteReader

        ' tessera serves as a flag here: it is set to 1 if the first query returned any row.
        tessera = 0
        Try
            Do While reader.Read
                tessera = 1
            Loop
        Finally
            reader.Close()
        End Try

        ' With no matching card, the connection is closed and the list stays empty.
        If tessera = 0 Then
            conn.Close()
        Else
            'SE ESISTE LA TESSERA RITORNO IL NOME DELL' AUTORE DELLA VENDITA
            Dim myconn As New OleDbConnection(FrHome.var.Db_Conn)
            myconn.Open()
            Dim vendita As New db_prepagate_vendita
            If vendita.Id > 0 Then
                Dim persona As New db_anagrafiche
                persona.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE id=" & vendita.Anagrafica, myconn)
                If persona.Id > 0 Then
                    nome = persona.Nome & " " & persona.Cognome
                End If
                persona = Nothing
            End If
            myconn.Close()
            vendita = Nothing

            ' ShortDate formatting drops the time of day, so the range compares whole days and
            ' includes both ends.
            dt_start_i = CType(FormatDateTime(data_ini.Value, DateFormat.ShortDate), DateTime)
            dt_start_f = FormatDateTime(data_Fini.Value, DateFormat.ShortDate)

            sql = "SELECT UserName,AcctStartTime,AcctStopTime,AcctSessionTime,CallingStationId,FramedIPAddress FROM radacct WHERE UserName='"
            cmd.CommandText = sql
            cmd.Connection = conn

            ' The command from the first query is reused with new text, and its @nas parameters
            ' stay attached to it.
            reader = cmd.ExecuteReader
            tessera = 0

            Try
                Do While reader.Read
                    ' Each row is read on its own, as in ricerca_id_nas: an open session, whose
                    ' stop time can't be read, is listed as connected and the next row follows.
                    Try
                        dt_start = CType(FormatDateTime(reader.Item(1), DateFormat.ShortDate), DateTime)
                        If dt_start >= dt_start_i And dt_start <= dt_start_f Then
                            Dim lstItem As ListViewItem
                            lstItem = New ListViewItem
                            ' Columns here are user, start, stop, duration, IP (item 5), calling
                            ' station (item 4) and nome, which is a different order from Find's.
                            lstItem.Text = reader.Item(0)
                            campo = reader.Item(1)
                            lstItem.SubItems.Add(campo)
                            campo = reader.Item(2)
                            lstItem.SubItems.Add(campo)
                            campo = reader.Item(3)
                            ' The class's own ora_secondi turns the session seconds into hh:mm:ss.
                            lstItem.SubItems.Add(ora_secondi(CType(campo, Single)))
                            campo = reader.Item(5)
                            lstItem.SubItems.Add(campo)
                            campo = reader.Item(4)
                            lstItem.SubItems.Add(campo)
                            lstItem.SubItems.Add(nome)

                            lstRegistro.Items.Add(lstItem)
                            lstItem = Nothing
                        End If
                        ' From here on, tessera counts the rows read.
                        tessera = tessera + 1
                    Catch ex As Exception
                        ' The start day is tested again. A row in range lists 'Attualmente
                        ' connesso' as its stop and 0 as its duration.
                        dt_start = CType(FormatDateTime(reader.Item(1), DateFormat.ShortDate), DateTime)
                        If dt_start >= dt_start_i And dt_start <= dt_start_f Then
                            Dim lstItem As ListViewItem
                            lstItem = New ListViewItem
                            lstItem.Text = reader.Item(0)
                            campo = reader.Item(1)
                            lstItem.SubItems.Add(campo)
                            campo = "Attualmente connesso"
                            lstItem.SubItems.Add(campo)
                            campo = "0"
                            lstItem.SubItems.Add(campo)
                            campo = reader.Item(5)
                            lstItem.SubItems.Add(campo)
                            campo = reader.Item(4)
                            lstItem.SubItems.Add(campo)
                            lstItem.SubItems.Add(nome)
                            lstRegistro.Items.Add(lstItem)
                            lstItem = Nothing
                        End If
                    End Try
                Loop
            Finally
                reader.Close()
            End Try
            conn.Close()
        End If
    End Sub

    Private Sub Btn_Annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Annulla.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The label shows when the local register was last filled, and it is read once when the form
    ''' opens.
    ''' </summary>
    Private Sub Fr_Arc_prepagate_hsp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblLastAgg.Text = last_aggiornamento()
    End Sub

    ''' <summary>
    ''' Reads db_registro newest id first and formats the first row's AcctStartTime. With no rows,
    ''' messaggio stays Nothing, which VB's string = treats as equal to "", so the never-downloaded
    ''' text is returned. An exception skips that fallback and returns messaggio as it stood.
    ''' </summary>
    Public Function last_aggiornamento() As String
        Dim filtro_date, filtro As String
        Dim messaggio As String
        Dim s, suff As String

        Try
            'INIZIALIZZAZIONE DATE DI RICERCA
            s = Format(data_ini.Value, "yyyyMMdd") + "000000"
            suff = Format(data_Fini.Value, "yyyyMMdd") + "999999"
            filtro = "ORDER BY id DESC"

            'CONNESSIONE AL DATABASE disconnesso
            Dim mydb_arc As New OleDbConnection(FrHome.var.Db_hotSpot)
            mydb_arc.Open()

            Dim data As New DataSet
            Dim sqlPulito As String = "SELECT * FROM db_registro " & filtro

            sub_db.Ricerca(FrHome.var.Db_hotSpot, data, sqlPulito, mydb_arc)

            For ind As Integer = 0 To data.Tables(0).Rows.Count - 1
                ' Exit For keeps only the row with the highest id, as ordered above.
                messaggio = "Ultimo aggiornamento il: " & Mid(data.Tables(0).Rows(ind)("AcctStartTime"), 7, 2) & "/" & Mid(data.Tables(0).Rows(ind)("AcctStartTime"), 5, 2) & "/" & Mid(data.Tables(0).Rows(ind)("AcctStartTime"), 1, 4) & " - " & Mid(data.Tables(0).Rows(ind)("AcctStartTime"), 9, 2) & ":" & Mid(data.Tables(0).Rows(ind)("AcctStartTime"), 11, 2) & ":" & Mid(data.Tables(0).Rows(ind)("AcctStartTime"), 13, 2)
                Exit For
            Next
            Btn_Find.Visible = True
            mydb_arc.Close()
            If messaggio = "" Then
                messaggio = "Non è mai stato effettuato il download del registro"
            End If
        Catch ex As Exception
        End Try
        Return messaggio
    End Function

    ''' <summary>
    ''' Splits whole seconds into hours, minutes and seconds, padding each to two digits when it is
    ''' 0 to 9. For 29165 seconds: 8 hours use 28800, the 365 left give 6 minutes, and 29165 Mod 60
    ''' is 5, so the result is 08:06:05. Hours past 99 print in full, as in 100:00:00.
    ''' </summary>
    Public Shared Function ora_secondi(ByVal secondil As Single) As String
        Dim ore, minuti, secondi As Long
        Dim messaggio As String
        Dim tmp As Long

        ' The conversion to Long rounds any fraction to a whole second.
        tmp = CType(Val(secondil), Long)

        ore = tmp \ 3600
        ' Minutes come from what is left after whole hours. Seconds can use Mod 60 directly
        ' because 3600 is a multiple of 60.
        minuti = (tmp - (ore * 3600)) \ 60
        secondi = tmp Mod 60

        'OTTENGO IL FORMATO DI TIPO 8:06
        If ore >= 0 And ore <= 9 Then
            messaggio = "0" & ore & ":"
        Else
            messaggio = ore & ":"
        End If

        If minuti >= 0 And minuti <= 9 Then
            messaggio = messaggio & "0" & minuti & ":"
        Else
            messaggio = messaggio & minuti & ":"
        End If

        If secondi >= 0 And secondi <= 9 Then
            messaggio = messaggio & "0" & secondi
        Else
            messaggio = messaggio & secondi
        End If

        ora_secondi = messaggio
    End Function

    Private Sub txtCliente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call ricerca_nome()
    End Sub

    ''' <summary>
    ''' Prints only when the list has rows. doc_pag is reset so each print starts from the first
    ''' row, and PrintPage advances it page by page.
    ''' </summary>
    Private Sub Btn_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Print.Click
        If lstRegistro.Items.Count > 0 Then
            doc_pag = 0

            Me.PrintDialog1.Document = Me.Print_Cassa
            ' PrintPage also forces landscape and chooses its column layout from that setting.
            Me.PrintDialog1.Document.DefaultPageSettings.Landscape = True
            Me.PrintDialog1.AllowPrintToFile = False

            If Me.PrintDialog1.ShowDialog() = DialogResult.OK Then
                Try
                    Me.PrintDialog1.Document.Print()
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes lstRegistro as tab-separated text: a header of column titles, then one line per item,
    ''' with a tab after each field. Every item needs at least as many subitems as there are
    ''' columns, or SubItems throws.
    ''' </summary>
    Private Sub Btn_Esporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Esporta.Click
        Dim count, count2, count3, count4 As Integer
        Save_Esporta.ShowDialog()
        ' A cancelled dialog leaves FileName empty because it is cleared after each save below, so
        ' nothing is written.
        If Save_Esporta.FileName > "" Then
            Dim sb As New System.Text.StringBuilder("")
            For count = 0 To lstRegistro.Columns.Count - 1
                sb.Append(lstRegistro.Columns(count).Text & vbTab)
            Next
            sb.Append(vbCrLf)

            For count3 = 0 To lstRegistro.Items.Count - 1
                For count4 = 0 To lstRegistro.Columns.Count - 1
                    sb.Append(lstRegistro.Items(count3).SubItems(count4).Text & vbTab)
                Next
                sb.Append(vbCrLf)
            Next
            ' The StreamWriter overwrites a file that already exists at that path.
            Dim objWriter As New System.IO.StreamWriter(Save_Esporta.FileName)
            objWriter.Write(sb.ToString())
            objWriter.Close()
            Save_Esporta.FileName = ""
        End If
    End Sub

    ''' <summary>
    ''' Draws one page per call. Doc_Intestazione_Registro draws the header and grid, then up to
    ''' doc_rig rows are drawn starting at doc_pag * doc_rig, and HasMorePages is set while rows
    ''' remain.
    ''' </summary>
    Private Sub Print_Registro_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles Print_Cassa.PrintPage
        e.PageSettings.Landscape = True
        Pagina_Millimetri(e.Graphics)

        Dim pen_cell As New Pen(Color.Black, 0.1)
        Dim pen_bordo As New Pen(Color.Black, 0.3)

        Dim brush As New SolidBrush(Color.FromArgb(220, 220, 220))

        Dim mm_x As Integer

        ' Landscape is set just above, so the second branch is the one that lays out the page.
        If e.PageSettings.Landscape = False Then
            mm_x = CType(5 - e.PageSettings.Margins.Left / 40, Integer)
            doc_00 = mm_x
            doc_01 = mm_x + 30
            doc_02 = mm_x + 60
            doc_03 = mm_x + 90
            doc_04 = mm_x + 120
            doc_05 = mm_x + 140
            doc_06 = mm_x + 160
            doc_end = CType(205 - e.PageSettings.Margins.Left / 40, Single)
            doc_yy0 = 16
            doc_rig = 55
            doc_yymax = CType(21 + (doc_rig * 4.5), Single)
        ElseIf e.PageSettings.Landscape = True Then
            ' Margins are in hundredths of an inch. With a left margin of 100, 100/40 = 2.5 and 5
            ' - 2.5 = 2.5, which the Integer conversion rounds to even, giving mm_x = 2 and
            ' borders at 2, 32, 62 and so on.
            mm_x = CType(5 - e.PageSettings.Margins.Left / 40, Integer)
            doc_00 = mm_x
            doc_01 = mm_x + 30
            doc_02 = mm_x + 60
            doc_03 = mm_x + 100
            doc_04 = mm_x + 130
            doc_05 = mm_x + 150
            doc_06 = mm_x + 160
            doc_07 = mm_x + 200
            doc_08 = mm_x + 250
            doc_end = CType(275 - e.PageSettings.Margins.Left / 40, Single)
            doc_yy0 = 16
            doc_rig = 40
            ' With 40 rows, the grid ends at 21 + 40 * 4.5 = 201.
            doc_yymax = CType(21 + (doc_rig * 4.5), Single)
        End If
        Dim b_Comp As Boolean = False

        Dim myFontITitolo As Font = Font_Millimetri("Verdana", 7, FontStyle.Bold)
        Dim myFont As Font = Font_Millimetri("Verdana", 7, FontStyle.Regular)

        ' The header has to be drawn after the doc_ positions are set, because it reads them.
        Call Doc_Intestazione_Registro(e)

        'STAMPO LA TABELLA VERA E PROPRIA
        Dim riga As Integer = 0
        Dim pag_piena As Boolean = False
        ' Starting at doc_pag * doc_rig skips rows already printed, so the second page (doc_pag 1)
        ' starts at row 40.
        For ind As Integer = doc_pag * doc_rig To lstRegistro.Items.Count - 1
            ' Row text sits 6 below the table top, and each row is 4.5 lower than the last. The
            ' first row's text is at 16 + 6 = 22 and its rule at 16 + 10 = 26.
            doc_yy = doc_yy0 + (6 + (riga * 4.5))
            e.Graphics.DrawString(ClipText(lstRegistro.Items(ind).SubItems(0).Text, myFont, e, CType(doc_01 - doc_00 - 1, Integer)), myFont, System.Drawing.Brushes.Black, doc_00 + 1, doc_yy)
            e.Graphics.DrawString(ClipText(lstRegistro.Items(ind).SubItems(1).Text, myFont, e, CType(doc_02 - doc_01 - 1, Integer)), myFont, System.Drawing.Brushes.Black, doc_01 + 1, doc_yy)
            ' Duration and user are right-aligned against the next border by subtracting their
            ' measured width. The other columns are cut to their width minus 1 by ClipText.
            e.Graphics.DrawString(lstRegistro.Items(ind).SubItems(2).Text, myFont, System.Drawing.Brushes.Black, doc_03 - 1 - e.Graphics.MeasureString(lstRegistro.Items(ind).SubItems(2).Text, myFont).Width, doc_yy)
            e.Graphics.DrawString(lstRegistro.Items(ind).SubItems(3).Text, myFont, System.Drawing.Brushes.Black, doc_04 - 1 - e.Graphics.MeasureString(lstRegistro.Items(ind).SubItems(3).Text, myFont).Width, doc_yy)
            e.Graphics.DrawString(ClipText(lstRegistro.Items(ind).SubItems(4).Text, myFont, e, CType(doc_05 - doc_04 - 1, Integer)), myFont, System.Drawing.Brushes.Black, doc_04 + 1, doc_yy)
            e.Graphics.DrawString(ClipText(lstRegistro.Items(ind).SubItems(5).Text, myFont, e, CType(doc_06 - doc_05 - 1, Integer)), myFont, System.Drawing.Brushes.Black, doc_05 + 1, doc_yy)
            e.Graphics.DrawString(ClipText(lstRegistro.Items(ind).SubItems(6).Text, myFont, e, CType(doc_07 - doc_06 - 1, Integer)), myFont, System.Drawing.Brushes.Black, doc_06 + 1, doc_yy)
            e.Graphics.DrawString(ClipText(lstRegistro.Items(ind).SubItems(7).Text, myFont, e, CType(doc_08 - doc_07 - 1, Integer)), myFont, System.Drawing.Brushes.Black, doc_07 + 1, doc_yy)
            e.Graphics.DrawString(ClipText(lstRegistro.Items(ind).SubItems(8).Text, myFont, e, CType(doc_end - doc_08 - 1, Integer)), myFont, System.Drawing.Brushes.Black, doc_08 + 1, doc_yy)
            doc_yy = doc_yy0 + (10 + (riga * 4.5))
            e.Graphics.DrawLine(pen_cell, doc_00, doc_yy, doc_end, doc_yy)
            riga = riga + 1
            ' A full page stops the loop and asks for another page. If the rows run out first,
            ' printing ends.
            If riga >= doc_rig Then
                pag_piena = True
                Exit For
            End If
        Next

        'VERIFICO SE HO STAMPATO TUTTO
        If pag_piena = True Then
            doc_pag = doc_pag + 1
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If

    End Sub
    ''' <summary>
    ''' Draws the title with nas, the page counter, the grey header band, the outer frame down to
    ''' doc_yymax, the column rules and the column titles. It relies on PrintPage having set the
    ''' doc_ positions first.
    ''' </summary>
    Private Sub Doc_Intestazione_Registro(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim pen_intestazione As New Pen(System.Drawing.Color.Black)
        pen_intestazione.Color = System.Drawing.Color.Black
        pen_intestazione.Width = 0.2

        Dim brush As New SolidBrush(Color.FromArgb(220, 220, 220))

        Dim myFont2 As Font = Font_Millimetri("Verdana", 14, FontStyle.Bold)
        Dim myFont2_1 As Font = Font_Millimetri("Verdana", 14, FontStyle.Regular)
        Dim myFontITitolo As Font = Font_Millimetri("Verdana", 8, FontStyle.Bold)
        Dim myFontNTitolo As Font = Font_Millimetri("Verdana", 8, FontStyle.Regular)

        Dim cpag As String

        e.Graphics.DrawString("Registro di navigazione su catena " & nas, myFont2, System.Drawing.Brushes.Black, doc_00 + 1, 5)
        ' The page total is the rows divided by doc_rig, rounded up. The + binds before &, so the
        ' page number shown is doc_pag + 1 and counts from 1.
        cpag = "pag " & doc_pag + 1 & "/" & Int((CType(lstRegistro.Items.Count, Integer) + doc_rig - 1) / doc_rig) & " - stampato il " & Format(Now(), "dd/MM/yyyy") & " alle " & Format(Now(), "HH:mm:ss")
        ' With 85 rows and 40 per page, (85 + 39) / 40 = 3.1, and Int gives 3 pages. The counter
        ' text ends at doc_end, 5 above the table.
        e.Graphics.DrawString(cpag, myFontNTitolo, System.Drawing.Brushes.Black, doc_end - e.Graphics.MeasureString(cpag, myFontNTitolo).Width, doc_yy0 - 5)

        pen_intestazione.DashStyle = Drawing2D.DashStyle.Solid
        e.Graphics.FillRectangle(brush, doc_00, doc_yy0, doc_end - doc_00, 5)
        e.Graphics.DrawRectangle(pen_intestazione, doc_00, doc_yy0, doc_end - doc_00, doc_yymax - doc_yy0)
        e.Graphics.DrawLine(pen_intestazione, doc_00, doc_yy0 + 5, doc_end, doc_yy0 + 5)
        e.Graphics.DrawLine(pen_intestazione, doc_01, doc_yy0, doc_01, doc_yymax)
        e.Graphics.DrawLine(pen_intestazione, doc_02, doc_yy0, doc_02, doc_yymax)
        e.Graphics.DrawLine(pen_intestazione, doc_03, doc_yy0, doc_03, doc_yymax)
        e.Graphics.DrawLine(pen_intestazione, doc_04, doc_yy0, doc_04, doc_yymax)
        e.Graphics.DrawLine(pen_intestazione, doc_05, doc_yy0, doc_05, doc_yymax)
        e.Graphics.DrawLine(pen_intestazione, doc_06, doc_yy0, doc_06, doc_yymax)
        e.Graphics.DrawLine(pen_intestazione, doc_07, doc_yy0, doc_07, doc_yymax)
        e.Graphics.DrawLine(pen_intestazione, doc_08, doc_yy0, doc_08, doc_yymax)

        e.Graphics.DrawString("Orario login", myFontITitolo, System.Drawing.Brushes.Black, doc_00 + 1, doc_yy0 + 1)
        e.Graphics.DrawString("Orario logout", myFontITitolo, System.Drawing.Brushes.Black, doc_01 + 1, doc_yy0 + 1)
        e.Graphics.DrawString("Durata", myFontITitolo, System.Drawing.Brushes.Black, doc_02 + 1, doc_yy0 + 1)
        e.Graphics.DrawString("Tessera", myFontITitolo, System.Drawing.Brushes.Black, doc_03 + 1, doc_yy0 + 1)
        e.Graphics.DrawString("Ip", myFontITitolo, System.Drawing.Brushes.Black, doc_04 + 1, doc_yy0 + 1)
        e.Graphics.DrawString("Nas", myFontITitolo, System.Drawing.Brushes.Black, doc_05 + 1, doc_yy0 + 1)
        e.Graphics.DrawString("Utente", myFontITitolo, System.Drawing.Brushes.Black, doc_06 + 1, doc_yy0 + 1)
        e.Graphics.DrawString("Doc.", myFontITitolo, System.Drawing.Brushes.Black, doc_07 + 1, doc_yy0 + 1)
        e.Graphics.DrawString("N. Doc", myFontITitolo, System.Drawing.Brushes.Black, doc_08 + 1, doc_yy0 + 1)
    End Sub
    ''' <summary>
    ''' Returns the text unchanged if it fits ToWidth. Otherwise it drops one character at a time
    ''' from the end, adding ..., until the result fits. If even ... alone is too wide, the loop
    ''' ends with no Return and the function yields Nothing.
    ''' </summary>
    Public Function ClipText(ByVal text As String, ByVal f As Font, ByVal e As PrintPageEventArgs, ByVal ToWidth As Integer) As String
        If e.Graphics.MeasureString(text, f).Width <= ToWidth Then
            Return text
        End If

        For i As Integer = (text.Length - 1) To 0 Step -1
            Dim s As String = text.Substring(0, i) & "..."
            If e.Graphics.MeasureString(s, f).Width <= ToWidth Then
                Return s
            End If
        Next
    End Function

    ''' <summary>
    ''' Any answer other than No starts the download. The list is hidden and the whole form disabled
    ''' while find2 runs on ThreadFind.
    ''' </summary>
    Private Sub Btn_aggiorna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_aggiorna.Click
        Dim obj As Object
        obj = MsgBox("Scaricare aggiornamento file di log?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
        If obj <> MsgBoxResult.No Then
            pic.Visible = True
            lstRegistro.Visible = False
            Me.Enabled = False
            Btn_aggiorna.Enabled = False

            ThreadFind = New Thread(AddressOf find2)
            ThreadFind.Start()
            ' Start returns at once, so this line runs while the download is still going, and the
            ' form itself stays disabled.
            Btn_aggiorna.Enabled = True

        End If

    End Sub
    ''' <summary>
    ''' Holds the most recently started download thread, and a new click replaces it.
    ''' </summary>
    Public ThreadFind As Thread

    ''' <summary>
    ''' Runs on ThreadFind. The Fr_Splash download gets this form and FrHome, then Find refreshes
    ''' the list whether or not the download failed, marshalling itself onto the form's thread.
    ''' </summary>
    Public Sub find2()
        Dim oFrSplash As New Fr_Splash
        oFrSplash.FrHome = FrHome
        Try
            oFrSplash.load_aggiornamento_registro_hsp(True, Me)
        Catch ex As Exception
            ' A download that stops (the RADIUS server unreachable) never reaches the end that
            ' gives the form back, so it is given back here with the error.
            Me.Invoke(New MethodInvoker(Sub()
                                            MsgBox(ex.Message, MsgBoxStyle.Critical)
                                            pic.Visible = False
                                            lstRegistro.Visible = True
                                            Me.Enabled = True
                                        End Sub))
        End Try
        oFrSplash = Nothing
        Find()
    End Sub

End Class
