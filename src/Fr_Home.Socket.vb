' This partial form class runs the server side of workstation control and the main window's
' layout. load_Socket opens a SockLib listener. Each incoming session is matched by remote IP to
' an inav_postazione in var.ArrPos, or a new one is created, and it is accepted or refused against
' var.Licenza_NumClient. Later packets and closures are routed to the entry whose
' Postazione_aHandle matches the event handle. var.ArrPos is the shared state read by the socket
' handlers and Salva_Sessione. Each entry owns a row in Pan_List and a card in Pan_Sch, which
' Lista_Res and Scheda_Res lay out using the header columns that load_Schede builds.
Imports System.Data
Imports System.Data.Odbc

Imports System.Windows.Forms


Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Bitmap
Imports System.Drawing.Imaging

Imports System.Runtime.InteropServices

Imports Microsoft.VisualBasic


Imports System.Data.OleDb



Imports System.Net.Mail


Imports System.IO.Ports

Imports ADODB

Imports System.Net.Sockets

Imports System.Management



Imports System.IO


Partial Public Class Fr_Home
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets var.Scommesse to "no" and var.Scommesse_txt to empty. The flag becomes "si" only when
    ''' an option record titled 'scommesse' exists (Id &gt; 0) and its value is "si" in any letter
    ''' case. The text then gets one line per db_scommesse row, ordered by nome, with 14 fields each
    ''' followed by a tab and the row closed by a tab plus CRLF.
    ''' </summary>
    Sub load_Scommesse_Elraren()
        var.Scommesse = "no"
        var.Scommesse_txt = ""

        Dim ds As DataSet

        Dim conn As New OleDb.OleDbConnection(var.Db_Conn)
        conn.Open()

        Dim rec_op As New db_option
        ' The option lookup and the later query both reuse the connection opened above, which is
        ' closed only after the loop.
        rec_op.Rec_FindFirst(var.Db_Conn, "WHERE titolo = 'scommesse'", conn)
        If rec_op.Id > 0 AndAlso rec_op.Valore.ToLower = "si" Then
            var.Scommesse = "si"
        End If

        ds = New DataSet
        sub_db.Ricerca(var.Db_Conn, ds, "SELECT * FROM db_scommesse ORDER BY nome ", conn)

        Dim x As Integer

        For x = 0 To ds.Tables(0).Rows.Count - 1
            var.Scommesse_txt &= ds.Tables(0).Rows(x)("id") & Chr(9)
            var.Scommesse_txt &= ds.Tables(0).Rows(x)("nome") & Chr(9)
            var.Scommesse_txt &= ds.Tables(0).Rows(x)("url") & Chr(9)
            ' CRLF inside domini is replaced by the marker 'acapo', so a multi-line value cannot
            ' break the one-line-per-row layout of Scommesse_txt.
            var.Scommesse_txt += Replace(ds.Tables(0).Rows(x)("domini"), vbCrLf, "'acapo'") & Chr(9)
            var.Scommesse_txt &= ds.Tables(0).Rows(x)("login_frame") & Chr(9)
            var.Scommesse_txt &= ds.Tables(0).Rows(x)("login_azione") & Chr(9)
            var.Scommesse_txt &= ds.Tables(0).Rows(x)("login_uid") & Chr(9)
            var.Scommesse_txt &= ds.Tables(0).Rows(x)("login_pwd") & Chr(9)
            var.Scommesse_txt &= ds.Tables(0).Rows(x)("login_btn_tipo") & Chr(9)
            var.Scommesse_txt &= ds.Tables(0).Rows(x)("login_btn_nome") & Chr(9)
            var.Scommesse_txt &= ds.Tables(0).Rows(x)("logout_frame") & Chr(9)
            var.Scommesse_txt &= ds.Tables(0).Rows(x)("logout_azione") & Chr(9)
            var.Scommesse_txt &= ds.Tables(0).Rows(x)("logout_btn_tipo") & Chr(9)
            var.Scommesse_txt &= ds.Tables(0).Rows(x)("logout_btn_nome") & Chr(9) & vbCrLf
        Next
        conn.Close()

    End Sub

    ''' <summary>
    ''' Creates the automatic-message form only to run loadMessaggi with a back-reference to this
    ''' form. The form is never shown and the reference is dropped at once. Timer_msg is enabled
    ''' afterwards.
    ''' </summary>
    Sub load_messaggioAuto()
        Dim frm As New Fr_Messaggio_Automatico_Arc
        frm.Fr_Home = Me
        frm.loadMessaggi()
        frm = Nothing

        Timer_msg.Enabled = True
    End Sub
    ''' <summary>
    ''' Each workstation in var.ArrPos saves its own session first. After that the operator's login
    ''' session record is closed, but only when var.Login_Session is positive and the record loads
    ''' with that same Id.
    ''' </summary>
    Private Sub Salva_Sessione()
        Dim x As Integer
        For x = 0 To var.ArrPos.Count - 1
            DirectCast(var.ArrPos.Item(x), inav_postazione).Salva_Sessione_Postazione()
        Next

        If var.Login_Session > 0 Then
            ' salvare la sessione dell'utente;
            Dim rec_sess As New db_mov(var.Db_Conn, var.Login_Session, Nothing)

            If rec_sess.Id = var.Login_Session Then
                Dim data_fine As Date
                ' The end time is stored in the same yyyyMMddHHmmss layout that DataOraInizio is
                ' sliced from below.
                rec_sess.DataOraFine = Format(Now, "yyyyMMddHHmmss")
                ' DataOraInizio is cut into day/month/year hour:minute:second pieces by character
                ' position, and CDate reads the result according to the current culture.
                data_fine = CDate(Mid(rec_sess.DataOraInizio, 7, 2) _
                            & "/" & Mid(rec_sess.DataOraInizio, 5, 2) _
                            & "/" & Mid(rec_sess.DataOraInizio, 1, 4) _
                            & " " & Mid(rec_sess.DataOraInizio, 9, 2) _
                            & ":" & Mid(rec_sess.DataOraInizio, 11, 2) _
                            & ":" & Mid(rec_sess.DataOraInizio, 13, 2))

                ' Durata is the number of whole seconds from the start to now; for example, a
                ' start at 09:30:00 and now at 10:15:30 gives 2730.
                rec_sess.Durata = DateDiff(DateInterval.Second, data_fine, Now)
                rec_sess.Rec_Mod(var.Db_Conn, Nothing)

            End If
            rec_sess = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Writes only when isTest is set, appending to log.txt in the startup folder. pos is cut to 15
    ''' characters and padded with spaces to exactly 15, so "abc" gets 12 spaces. txt is cut to 200
    ''' characters.
    ''' </summary>
    Sub test_AddLine(ByVal pos As String, ByVal txt As String)
        If Not isTest Then Exit Sub
        Dim Sw As New IO.StreamWriter(Application.StartupPath & "\log.txt", True)
        Sw.WriteLine(Format(Now, "dd/MM/yyyy HH:mm:ss") & " - " & Mid(pos, 1, 15) & Space(15 - Len(Mid(pos, 1, 15))) & " - " & Mid(txt, 1, 200))
        Sw.Close()
    End Sub

    ''' <summary>
    ''' Stopping the listener first lets this method be called again to apply changed options. A
    ''' non-empty Server_Chiave selects security mode 2 with that key; otherwise mode 0 with an
    ''' empty key is used. Any exception shows a critical message box, and the steps after the
    ''' failing one do not run.
    ''' </summary>
    Private Sub load_Socket()
        Try
            SockLib.StopListening()
            If opz.Server_Chiave > "" Then
                SockLib.SecurityMode = 2
                SockLib.SecretKey = opz.Server_Chiave
            Else
                SockLib.SecurityMode = 0
                SockLib.SecretKey = ""
            End If
            SockLib.UseCompression = False

            ' Start-up order matters: the listener starts before LocalIP is read and before the
            ' status bar and timers are set up.
            SockLib.StartListening(opz.Server_Porta)

            var.srv_ip = SockLib.LocalIP
            var.srv_mac = MacAddress()

            StPan_Ip.Text = "Server: " & var.srv_ip & ":" & opz.Server_Porta
            StPan_Mac.Text = "Mac: " & var.srv_mac

            ' Server_Ping is in seconds and the interval in milliseconds, so a value of 30 gives
            ' 30000.
            Timer_Ping.Interval = opz.Server_Ping * 1000
            Timer_Ping.Enabled = True

            Timer_Scatto.Interval = 1000
            Timer_Scatto.Enabled = True

            Timer_Bak.Enabled = True


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Sub load_stato_client()
        Dim x As Integer

        For x = 0 To var.ArrPos.Count - 1
            Dim Pos As inav_postazione

            Pos = DirectCast(var.ArrPos.Item(x), inav_postazione)

        Next
    End Sub

    ''' <summary>
    ''' Called for each new client session. The remote IP is compared without regard to case against
    ''' each workstation's Postazione_Ip. A localhost connection is replaced by the server's own IP,
    ''' so a client on this machine matches the workstation registered under that address.
    ''' </summary>
    Private Sub SockLib_OnSessionInvoked(ByVal sender As Object, ByVal e As AxbsSocketLibrary.IBSSockLibXEvents_OnSessionInvokedEvent) Handles SockLib.OnSessionInvoked
        Dim ip As String
        Dim port As Integer

        ip = SockLib.GetRemoteAddress(e.aHandle)
        ' se arrivo in LOCALHOST, metto IP del pc
        If ip = "127.0.0.1" Then ip = var.srv_ip

        port = SockLib.GetRemotePort(e.aHandle)

        Dim x As Integer
        Dim n_sessione_attive As Integer

        n_sessione_attive = 0
        ' Sessions in the InConnessione, Connesso, Navigazione or Manutenzione states are counted.
        ' Only entries that come before the matching one are counted, because the loop exits at
        ' the match. For example, with Licenza_NumClient = 3, two earlier active entries allow the
        ' connection and three refuse it.
        For x = 0 To var.ArrPos.Count - 1
            If LCase(ip) = LCase(DirectCast(var.ArrPos.Item(x), inav_postazione).Postazione_Ip) Then
                ' Faccio i controlli da qui

                ' 1) Controllo sessioni attive, se raggiunto il limite delle sessioni, devo rifiutare
                '    la connessione;


                If n_sessione_attive < var.Licenza_NumClient Then
                    test_AddLine(ip, "nuova sessione, connessione accettata")
                    DirectCast(var.ArrPos.Item(x), inav_postazione).Postazione_InConnessione(e.aHandle, ip, port)
                Else
                    test_AddLine(ip, "nuova sessione, connessione rifiutata")
                    DirectCast(var.ArrPos.Item(x), inav_postazione).Postazione_Rifiutato(e.aHandle, ip, port)
                End If
                Exit Sub
            Else
                Select Case DirectCast(var.ArrPos.Item(x), inav_postazione).Stato_Connessione
                    Case inav_postazione.StatoConn_Enum.InConnessione
                        n_sessione_attive += 1

                    Case inav_postazione.StatoConn_Enum.Connesso
                        n_sessione_attive += 1

                    Case inav_postazione.StatoConn_Enum.Navigazione
                        n_sessione_attive += 1

                    Case inav_postazione.StatoConn_Enum.Manutenzione
                        n_sessione_attive += 1

                End Select
            End If
        Next


        ' Reached only when no workstation has this IP. A new non-kiosk entry is appended to
        ' var.ArrPos, and by now the count covers every existing entry.
        Dim Pos As New inav_postazione
        Pos.FrHome = Me
        Pos.Postazione_IsKiosk = False

        var.ArrPos.Add(Pos)

        ' The list row and the card both point back to the new entry, and the entry stores both in
        ' UcLis and UcSch.
        Dim new_ucpos As New uc_postazione_list
        new_ucpos.UcCol = Uc_Colonne1
        new_ucpos.UcPos = Pos
        new_ucpos.Colonne()

        ' The Move handler is attached only to the row of the first workstation ever added, so the
        ' header's Left follows that row.
        If var.ArrPos.Count = 1 Then
            AddHandler new_ucpos.Move, AddressOf UcPos_Move
        End If

        Pan_List.Controls.Add(new_ucpos)
        Pos.UcLis = new_ucpos

        Dim new_ucpossch As New uc_postazione_sch
        new_ucpossch.UcPos = Pos
        Pan_Sch.Controls.Add(new_ucpossch)
        Pos.UcSch = new_ucpossch

        ' Both views are re-laid out before the connection is accepted or refused, so the new row
        ' and card get their positions first.
        Lista_Res()
        Scheda_Res()

        If n_sessione_attive < var.Licenza_NumClient Then
            test_AddLine(ip, "nuova sessione, nuova postazione accettata")
            Pos.Postazione_InConnessione(e.aHandle, ip, port)
        Else
            test_AddLine(ip, "nuova sessione, nuova postazione rifiutata")
            Pos.Postazione_Rifiutato(e.aHandle, ip, port)
        End If
    End Sub


    Private Sub SockLib_OnSessionCreated(ByVal sender As System.Object, ByVal e As AxbsSocketLibrary.IBSSockLibXEvents_OnSessionCreatedEvent) Handles SockLib.OnSessionCreated
    End Sub


    ''' <summary>
    ''' Stops the first workstation whose handle matches the closed session; closures for unknown
    ''' handles are ignored.
    ''' </summary>
    Private Sub SockLib_OnSessionClosed(ByVal sender As System.Object, ByVal e As AxbsSocketLibrary.IBSSockLibXEvents_OnSessionClosedEvent) Handles SockLib.OnSessionClosed
        Dim x As Integer
        For x = 0 To var.ArrPos.Count - 1
            If e.aHandle = DirectCast(var.ArrPos.Item(x), inav_postazione).Postazione_aHandle Then
                DirectCast(var.ArrPos.Item(x), inav_postazione).Postazione_Arresto()
                Exit Sub
            End If
        Next
    End Sub
    ''' <summary>
    ''' The command code and text are read from the buffer before the lookup. A packet whose handle
    ''' matches no workstation is read and then dropped.
    ''' </summary>
    Private Sub SockLib_OnPacketReceived(ByVal sender As System.Object, ByVal e As AxbsSocketLibrary.IBSSockLibXEvents_OnPacketReceivedEvent) Handles SockLib.OnPacketReceived
        Dim Cmd As Integer
        Dim Data As String

        Cmd = SockLib.GetRcvdCmnd(e.aHandle)
        Data = SockLib.TextFromBuffer(e.aHandle)

        Dim x As Integer
        For x = 0 To var.ArrPos.Count - 1
            If e.aHandle = DirectCast(var.ArrPos.Item(x), inav_postazione).Postazione_aHandle Then
                DirectCast(var.ArrPos.Item(x), inav_postazione).Ricezione_Dati(Cmd, Data)
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Places the header at the top and the list panel below it, filling the rest of Pan_Server,
    ''' while the card panel covers all of Pan_Server. The header is then rebuilt as a locked 30 px
    ''' first column followed by 12 named columns. Each named column's width comes from var.pos_col
    ''' at its own column index, and a zero or negative saved value falls back to 120 for the first
    ''' three and 100 for the rest.
    ''' </summary>
    Private Sub load_Schede()
        Uc_Colonne1.Location = New Point(0, 0)
        Uc_Colonne1.Size = New Size(Pan_Server.Width, Uc_Colonne1.HeaderHeight)

        Pan_List.Location = New Point(0, Uc_Colonne1.HeaderHeight)
        Pan_List.Size = New Size(Pan_Server.Width, Pan_Server.Height - Uc_Colonne1.HeaderHeight)

        Pan_Sch.Location = New Point(0, 0)
        Pan_Sch.Size = New Size(Pan_Server.Width, Pan_Server.Height)

        Uc_Colonne1.Columns.Clear()

        Dim new_col As Column

        ' Column 0 ignores var.pos_col(0) and is always 30 px and locked, so the saved widths for
        ' indexes 1 to 12 line up with the column indexes.
        new_col = New Column
        new_col.Text = ""
        new_col.Width = 30
        new_col.TextAlign = HorizontalAlignment.Left
        new_col.WidthLock = True
        Uc_Colonne1.Columns.Add(new_col)

        new_col = New Column
        new_col.Text = "Stato"
        If var.pos_col(1) > 0 Then
            new_col.Width = var.pos_col(1)
        Else
            new_col.Width = 120
        End If
        new_col.TextAlign = HorizontalAlignment.Left
        Uc_Colonne1.Columns.Add(new_col)

        new_col = New Column
        new_col.Text = "Postazione"
        If var.pos_col(2) > 0 Then
            new_col.Width = var.pos_col(2)
        Else
            new_col.Width = 120
        End If
        new_col.TextAlign = HorizontalAlignment.Left
        Uc_Colonne1.Columns.Add(new_col)


        new_col = New Column
        new_col.Text = "IP"
        If var.pos_col(3) > 0 Then
            new_col.Width = var.pos_col(3)
        Else
            new_col.Width = 120
        End If
        new_col.TextAlign = HorizontalAlignment.Left
        Uc_Colonne1.Columns.Add(new_col)

        new_col = New Column
        new_col.Text = "Cliente"
        If var.pos_col(4) > 0 Then
            new_col.Width = var.pos_col(4)
        Else
            new_col.Width = 100
        End If
        new_col.TextAlign = HorizontalAlignment.Center
        Uc_Colonne1.Columns.Add(new_col)

        new_col = New Column
        new_col.Text = "Ora Inizio"
        If var.pos_col(5) > 0 Then
            new_col.Width = var.pos_col(5)
        Else
            new_col.Width = 100
        End If
        new_col.TextAlign = HorizontalAlignment.Center
        Uc_Colonne1.Columns.Add(new_col)

        new_col = New Column
        new_col.Text = "Durata"
        If var.pos_col(6) > 0 Then
            new_col.Width = var.pos_col(6)
        Else
            new_col.Width = 100
        End If
        new_col.TextAlign = HorizontalAlignment.Center
        Uc_Colonne1.Columns.Add(new_col)

        new_col = New Column
        new_col.Text = "Fine Prevista"
        If var.pos_col(7) > 0 Then
            new_col.Width = var.pos_col(7)
        Else
            new_col.Width = 100
        End If
        new_col.TextAlign = HorizontalAlignment.Center
        Uc_Colonne1.Columns.Add(new_col)

        new_col = New Column
        new_col.Text = "Speso"
        If var.pos_col(8) > 0 Then
            new_col.Width = var.pos_col(8)
        Else
            new_col.Width = 100
        End If
        new_col.TextAlign = HorizontalAlignment.Center
        Uc_Colonne1.Columns.Add(new_col)

        new_col = New Column
        new_col.Text = "Saldo"
        If var.pos_col(9) > 0 Then
            new_col.Width = var.pos_col(9)
        Else
            new_col.Width = 100
        End If
        new_col.TextAlign = HorizontalAlignment.Center
        Uc_Colonne1.Columns.Add(new_col)

        new_col = New Column
        new_col.Text = "Extra"
        If var.pos_col(10) > 0 Then
            new_col.Width = var.pos_col(10)
        Else
            new_col.Width = 100
        End If
        new_col.TextAlign = HorizontalAlignment.Center
        Uc_Colonne1.Columns.Add(new_col)

        new_col = New Column
        new_col.Text = "Postazione Versione"
        If var.pos_col(11) > 0 Then
            new_col.Width = var.pos_col(11)
        Else
            new_col.Width = 100
        End If
        new_col.TextAlign = HorizontalAlignment.Center
        Uc_Colonne1.Columns.Add(new_col)

        new_col = New Column
        new_col.Text = "Sistema Operativo"
        If var.pos_col(12) > 0 Then
            new_col.Width = var.pos_col(12)
        Else
            new_col.Width = 100
        End If
        new_col.TextAlign = HorizontalAlignment.Center
        Uc_Colonne1.Columns.Add(new_col)
    End Sub
    ''' <summary>
    ''' var.pos_scheda = 1 records that the card view is active; the header and the list panel are
    ''' hidden together.
    ''' </summary>
    Private Sub Btn_Schede_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Schede.Click
        var.pos_scheda = 1
        Btn_Schede.Gradient_Color = Color.ForestGreen
        Btn_Schede.Gradient_OverColor = Color.LimeGreen
        Btn_Lista.Gradient_Color = Color.Black
        Btn_Lista.Gradient_OverColor = Color.DarkGray

        Uc_Colonne1.Visible = False
        Pan_List.Visible = False

        Pan_Sch.Visible = True

    End Sub
    ''' <summary>
    ''' var.pos_scheda = 0 selects the list view, which shows the header and the list and hides the
    ''' cards.
    ''' </summary>
    Private Sub Btn_Lista_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Lista.Click
        var.pos_scheda = 0
        Btn_Schede.Gradient_Color = Color.Black
        Btn_Schede.Gradient_OverColor = Color.Black
        Btn_Lista.Gradient_Color = Color.LimeGreen
        Btn_Lista.Gradient_OverColor = Color.LimeGreen

        Uc_Colonne1.Visible = True
        Pan_List.Visible = True

        Pan_Sch.Visible = False
    End Sub

    ''' <summary>
    ''' Toggles the printer panel using var.pos_print as a 0/1 flag. When opening, the saved
    ''' var.pos_print_width is used if it is positive; otherwise the width is 200.
    ''' </summary>
    Private Sub Btn_Printer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Printer.Click
        If var.pos_print = 0 Then
            var.pos_print = 1
            Btn_Printer.Gradient_Color = Color.ForestGreen
            Btn_Printer.Gradient_OverColor = Color.LimeGreen

            If var.pos_print_width > 0 Then
                Pan_Printer.Width = var.pos_print_width
            Else
                Pan_Printer.Width = 200
            End If

            Pan_Printer.Visible = True
            Split_Printer.Visible = True

        Else
            var.pos_print = 0
            Btn_Printer.Gradient_Color = Color.Black
            Btn_Printer.Gradient_OverColor = Color.Black
            Pan_Printer.Visible = False
            Split_Printer.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps the header's Left equal to the row that raised Move; sender is late-bound, so the Left
    ''' property is resolved at run time.
    ''' </summary>
    Private Sub UcPos_Move(ByVal sender As Object, ByVal e As System.EventArgs)
        Uc_Colonne1.Left = sender.left
    End Sub

    Private Sub Pan_Server_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Pan_Server.Paint

    End Sub
    Private Sub Pan_Server_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pan_Server.Resize
        Lista_Res()
    End Sub
    ''' <summary>
    ''' Sums every header column width; the default layout gives 30 + 3 × 120 + 9 × 100 = 1290.
    ''' </summary>
    Private Function WidthColonne() As Integer
        Dim x As Integer
        Dim Somma As Integer

        Somma = 0
        For x = 0 To Uc_Colonne1.Columns.Count - 1
            Somma += Uc_Colonne1.Columns(x).Width
        Next
        Return Somma
    End Function
    Private Sub Uc_Colonne1_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Only sets the col flag, so the costly relayout and width saving wait for MouseUp instead of
    ''' running on every change.
    ''' </summary>
    Private Sub Uc_Colonne1_ColumnsChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        col = True
    End Sub
    ''' <summary>
    ''' After a column change, the rows are re-laid out once and every width is copied to
    ''' var.pos_col by index, including index 0. The flag is then cleared, so a plain click does
    ''' nothing.
    ''' </summary>
    Private Sub Uc_Colonne1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If col = True Then
            Dim x As Integer

            Lista_Res()

            For x = 0 To Uc_Colonne1.Columns.Count - 1
                var.pos_col(x) = Uc_Colonne1.Columns(x).Width
            Next
            col = False
        End If
    End Sub
    Private Sub Pan_Sch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pan_Sch.Click

    End Sub
    Private Sub Pan_Sch_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pan_Sch.Resize
        Scheda_Res()
    End Sub

    ''' <summary>
    ''' Places cards top to bottom in columns, starting at (5,5) with a 5 px gap. When the next card
    ''' would not fit within the height (h + SchH + 10), it wraps to the top of a new column shifted
    ''' right by SchW + 5. With SchH = 100 and a height of 300, the check is 220 after the first
    ''' card and 325 after the second, so each column holds two cards.
    ''' </summary>
    Public Sub Scheda_Res()
        Dim w As Integer
        Dim h As Integer
        Dim x As Integer

        w = 5
        h = 5
        For x = 0 To Pan_Sch.Controls.Count - 1
            Pan_Sch.Controls(x).Location = New Point(w, h)
            h += SchH + 5
            If Pan_Sch.Height < h + SchH + 10 Then
                h = 5
                w += SchW + 5
            End If
        Next

    End Sub
    Private Sub Pan_List_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pan_List.Click

    End Sub
    Private Sub Pan_List_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Pan_List.Paint

    End Sub
    Private Sub Pan_List_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pan_List.Resize
        Lista_Res()
    End Sub

    ''' <summary>
    ''' The header width is the larger of Pan_Server's width and the sum of the columns, so columns
    ''' wider than the panel keep their full width. Each row is given the header's width and a
    ''' height of 17 px, placed at y = 17 × index, and shifted by the header's Left so the cells
    ''' stay under their columns. Every control in Pan_List must be a uc_postazione_list for the
    ''' cast in the loop to succeed.
    ''' </summary>
    Public Sub Lista_Res()
        Dim x As Integer
        Dim wid_col As Integer
        Dim Nh As Integer

        wid_col = WidthColonne()

        Nh = Uc_Colonne1.HeaderHeight
        If Pan_Server.Width > wid_col Then
            Uc_Colonne1.Size = New Size(Pan_Server.Width, Nh)
        Else
            Uc_Colonne1.Size = New Size(wid_col, Nh)
        End If


        Pan_List.Size = New Size(Pan_Server.Width, Pan_Server.Height - Uc_Colonne1.HeaderHeight)

        For x = 0 To Pan_List.Controls.Count - 1
            Pan_List.Controls(x).Size = New Size(Uc_Colonne1.Width, 17)
            Pan_List.Controls(x).Location = New Point(0 + Uc_Colonne1.Left, 17 * x)

            DirectCast(Pan_List.Controls(x), uc_postazione_list).Colonne()
        Next
    End Sub

    Private Sub Menu_File_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_File_Exit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Salva_Sessione must run before the login fields are cleared, because it reads
    ''' var.Login_Session to find the record to close. Afterwards the menu and the top panel are
    ''' hidden until load_Login completes.
    ''' </summary>
    Private Sub Menu_File_Disconnetti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_File_Disconnetti.Click
        Me.Salva_Sessione()

        var.Login_Id = 0
        var.Login_Nome = ""
        var.Login_Gruppo = 0
        var.Login_Permessi = ""
        var.Login_Session = 0

        Menu_File_Disconnetti.Visible = False
        StPan_User.Text = "Server Bloccato"

        Pan_Top.Visible = False

        load_Login()
    End Sub

    ''' <summary>
    ''' Each "new" form below sets idrec to 0, gets a back-reference and this form's icon, and is
    ''' shown without blocking. ShowInTaskbar is copied only when the child's value is True, so a
    ''' child can be taken off the taskbar this way but never put onto it.
    ''' </summary>
    Private Sub Menu_File_New_User_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_New_User.Click
        Dim frm As New Fr_Rec_User
        frm.frhome = Me
        frm.Icon = Icon
        If frm.ShowInTaskbar Then frm.ShowInTaskbar = Me.ShowInTaskbar
        frm.idrec = 0
        frm.Show()
    End Sub

    Private Sub Menu_File_New_Cliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_New_Cliente.Click
        Dim frm As New Fr_Rec_Clienti
        frm.FrHome = Me
        frm.Icon = Icon
        If frm.ShowInTaskbar Then frm.ShowInTaskbar = ShowInTaskbar
        frm.idrec = 0
        frm.Show()
    End Sub

    Private Sub Menu_File_New_Sicurezza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_New_Sicurezza.Click
        Dim frm As New Fr_Rec_Sicurezza
        frm.FrHome = Me
        frm.Icon = Icon
        If frm.ShowInTaskbar Then frm.ShowInTaskbar = ShowInTaskbar
        frm.idrec = 0
        frm.Show()
    End Sub

    Private Sub Menu_File_New_tariffa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_New_Tariffa.Click
        Dim frm As New Fr_Rec_Tariffe
        frm.FrHome = Me
        frm.Icon = Icon
        If frm.ShowInTaskbar Then frm.ShowInTaskbar = ShowInTaskbar
        frm.idrec = 0
        frm.Show()
    End Sub

    Private Sub Menu_File_New_Abbonamento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_New_Abbonamento.Click
        Dim frm As New Fr_Rec_Abbonamento
        frm.FrHome = Me
        frm.Icon = Icon
        If frm.ShowInTaskbar Then frm.ShowInTaskbar = ShowInTaskbar
        frm.idrec = 0
        frm.Show()
    End Sub

    Private Sub Menu_File_New_HappyHour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_File_New_HappyHour.Click
        Dim frm As New Fr_Rec_HappyHour
        frm.frhome = Me
        frm.Icon = Icon
        If frm.ShowInTaskbar Then frm.ShowInTaskbar = ShowInTaskbar
        frm.idrec = 0
        frm.Show()
    End Sub

    Private Sub Menu_New_Programmi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_File_New_Programmi.Click
        Dim frm As New Fr_Rec_Programmi
        frm.frhome = Me
        frm.Icon = Icon
        If frm.ShowInTaskbar Then frm.ShowInTaskbar = ShowInTaskbar
        frm.idrec = 0
        frm.Show()
    End Sub

    Private Sub Menu_New_Servizi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_New_Servizi.Click
        Dim frm As New Fr_Rec_Servizi
        frm.FrHome = Me
        frm.Icon = Icon
        If frm.ShowInTaskbar Then frm.ShowInTaskbar = ShowInTaskbar
        frm.idrec = 0
        frm.Show()
    End Sub

    ''' <summary>
    ''' Keeps one user-archive window in FrmArcUsr: the first click creates and shows it, and later
    ''' clicks only bring it to the front while the field is not Nothing.
    ''' </summary>
    Private Sub Menu_File_Arc_User_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Arc_User.Click

        If IsNothing(FrmArcUsr) Then
            FrmArcUsr = New Fr_Arc_User
            FrmArcUsr.FrHome = Me
            FrmArcUsr.Icon = Icon
            If FrmArcUsr.ShowInTaskbar Then FrmArcUsr.ShowInTaskbar = Me.ShowInTaskbar
            FrmArcUsr.Show()
        Else
            FrmArcUsr.BringToFront()
        End If
    End Sub


End Class
