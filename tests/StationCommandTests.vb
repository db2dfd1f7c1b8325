Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.Windows.Forms
Imports Xunit
Imports VelriTec

''' <summary>The operator's commands to a workstation and the station tools, end to end: a main form
''' on a temporary database listens on a free port, a loopback peer plays the workstation.</summary>
Public Class StationCommandTests

    ''' <summary>A workstation on a loopback address: packets [Int32 cmd][Int32 len][UTF-8 text].</summary>
    Private Class Peer
        ''' <summary>
        ''' The station's connection to the main form's server, in packets as in the class summary.
        ''' </summary>
        Public ReadOnly C As TcpClient
        Public Sub New(ByVal ip As String, ByVal port As Integer)
            ' The client is bound to the given loopback address with port 0 before connecting, so
            ' the server sees that address as the station's IP.
            C = New TcpClient(New IPEndPoint(IPAddress.Parse(ip), 0))
            C.Connect(IPAddress.Loopback, port)
        End Sub
        Public Sub Invia(ByVal cmd As Integer, ByVal testo As String)
            ' For example, Invia(2, "ok") sends 02 00 00 00, then 02 00 00 00, then the two UTF-8
            ' bytes. BitConverter uses the machine's byte order.
            Dim b() As Byte = Text.Encoding.UTF8.GetBytes(testo)
            C.GetStream().Write(BitConverter.GetBytes(cmd), 0, 4)
            C.GetStream().Write(BitConverter.GetBytes(b.Length), 0, 4)
            C.GetStream().Write(b, 0, b.Length)
        End Sub
        ''' <summary>The next packet, the program's events being handled while it waits.</summary>
        Public Function Ricevi(Optional ByRef dati() As Byte = Nothing) As KeyValuePair(Of Integer, String)
            ' Waits until a whole header is buffered, then reads the length from its second Int32
            ' and exactly that many bytes as the payload.
            Attendi(Function() C.Available >= 8)
            Dim h() As Byte = Leggi(8)
            ' The raw payload is handed back through dati, so a binary packet such as the client
            ' program can be compared byte for byte.
            dati = Leggi(BitConverter.ToInt32(h, 4))
            Return New KeyValuePair(Of Integer, String)(BitConverter.ToInt32(h, 0), Text.Encoding.UTF8.GetString(dati))
        End Function
        Private Function Leggi(ByVal n As Integer) As Byte()
            ' For a zero length, b is an empty array and the loop does not run, as for the empty
            ' "20 " packet.
            Dim b(n - 1) As Byte, got As Integer = 0
            While got < n
                Attendi(Function() C.Available > 0)
                ' Read may return fewer bytes than asked, so the loop continues from got until n
                ' bytes are in.
                got += C.GetStream().Read(b, got, n - got)
            End While
            Return b
        End Function
        ''' <summary>True when nothing arrives within half a second.</summary>
        Public Function Muto() As Boolean
            Dim t As Date = Now.AddMilliseconds(500)
            While Now < t
                ' Events are pumped for the whole half second, so any send triggered by the last
                ' action gets its chance before the buffer is checked.
                Application.DoEvents()
            End While
            Return C.Available = 0
        End Function
    End Class

    Private Shared Sub Attendi(ByVal cond As Func(Of Boolean))
        Dim t As Date = Now.AddSeconds(15)
        While Not cond()
            ' After 15 seconds without the condition holding, the test fails with
            ' TimeoutException.
            If Now > t Then Throw New TimeoutException()
            ' The socket control's events and the forms' timers are delivered through the message
            ' loop, so pumping it is what lets the condition become true.
            Application.DoEvents()
            Thread.Sleep(5)
        End While
    End Sub

    Private Shared Function Chiama(ByVal o As Object, ByVal nome As String, ParamArray args() As Object) As Object
        ' Invokes an instance method by name, public or not, with the given arguments; a null args
        ' array means no arguments.
        Return o.GetType().GetMethod(nome, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(o, args)
    End Function

    ''' <summary>A designer control (Friend) of a form, by name.</summary>
    Private Shared Function Ctl(ByVal o As Object, ByVal nome As String) As Object
        Return o.GetType().GetProperty(nome, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(o)
    End Function

    Private Shared Function Sock(ByVal h As Fr_Home) As AxbsSocketLibrary.AxBSSockLibX
        ' The main form's socket control, through its designer property, converted from Object by
        ' late binding.
        Return Ctl(h, "SockLib")
    End Function

    Private Shared Function Clic(ByVal o As Object, ByVal nome As String) As Object
        ' Calls an event handler with a null sender and EventArgs.Empty, as a click would.
        Return Chiama(o, nome, Nothing, EventArgs.Empty)
    End Function

    Private Shared Function PortaLibera() As Integer
        ' Binding port 0 makes the system choose a free port. It is read from the endpoint and the
        ' listener is stopped, so the main form can listen there.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim p As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return p
    End Function

    ''' <summary>Starts the server of h and connects a workstation from ip through the whole
    ''' handshake (1, 2, 100-116, 10), as the workstation client does; returns it connected.</summary>
    Private Shared Function Collega(ByVal h As Fr_Home, ByVal ip As String, ByRef peer As Peer) As inav_postazione
        ' The synchronization context is installed once on this thread, if missing, so the form's
        ' asynchronous work posts back here while Attendi pumps messages.
        If Not TypeOf SynchronizationContext.Current Is WindowsFormsSynchronizationContext Then
            SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        End If
        If Guardia Is Nothing Then
            ' Answers Yes to every message box, keeping its text, so none blocks a test; an error
            ' in a socket handler is kept the same way.
            AddHandler Application.ThreadException, Sub(s, e) Avvisi.Add("errore: " & e.Exception.ToString())
            ' The timer is shared by all tests and created once. Its ticks run in any modal loop,
            ' so a message box is answered Yes as soon as it shows.
            Guardia = New Windows.Forms.Timer With {.Interval = 100, .Enabled = True}
            AddHandler Guardia.Tick, Sub()
                                         For Each f As Form In New ArrayList(Application.OpenForms)
                                             If f.GetType().Name = "MessageBoxForm" Then
                                                 ' The text is read from the message box form's
                                                 ' private msgbox_text field, so tests can assert on
                                                 ' the wording.
                                                 Avvisi.Add(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f))
                                                 f.DialogResult = DialogResult.Yes
                                             End If
                                         Next
                                     End Sub
        End If
        ' Cleared on each connection, so a test's Avvisi holds only its own messages.
        Avvisi.Clear()
        h.var.Asp = New db_aspetto(h.var.Db_Conn, 1, Nothing)
        ' The licence must allow more clients than the tests connect.
        h.var.Licenza_NumClient = 5
        ' Tag holds the port. The stations and the server are set up only on a form's first
        ' connection.
        If h.Tag Is Nothing Then
            Chiama(h, "load_Schede")
            h.Tag = PortaLibera()
            Sock(h).StartListening(CInt(h.Tag))
        End If
        peer = New Peer(ip, CInt(h.Tag))
        ' The server opens with packet 1 "ok".
        Assert.Equal("1 ok", Testo(peer.Ricevi()))
        peer.Invia(2, ip & "\PC-T\02:00:7F:00:00:" & CInt(Split(ip, ".")(3)).ToString("X2") & "\2.0.9\Unix\pc")
        Do
            Dim p As KeyValuePair(Of Integer, String) = peer.Ricevi()
            ' Packets 100 to 116 and 10 are echoed with "ok". Packet 10 ends the handshake.
            If p.Key = 10 Or (p.Key >= 100 And p.Key <= 116) Then peer.Invia(p.Key, "ok")
            If p.Key = 10 Then Exit Do
        Loop
        Dim pos As inav_postazione = Nothing
        ' The station counts as connected only when an entry with this IP reaches Connesso in
        ' ArrPos; that entry is returned.
        Attendi(Function()
                    For Each x As inav_postazione In h.var.ArrPos
                        If x.Postazione_Ip = ip AndAlso x.Stato_Connessione = inav_postazione.StatoConn_Enum.Connesso Then pos = x
                    Next
                    Return pos IsNot Nothing
                End Function)
        ' After connecting, the server sends packet 20 with an empty text.
        Assert.Equal("20 ", Testo(peer.Ricevi()))
        Return pos
    End Function

    Private Shared Guardia As Windows.Forms.Timer
    Private Shared ReadOnly Avvisi As New List(Of String)

    ''' <summary>The Wake-on-LAN packets sent to the address of the tests' .config, port 9.</summary>
    Private Shared Function Risvegli(ByVal azione As Action) As List(Of String)
        Dim l As New List(Of String)
        ' The UDP socket binds the address clsWOL sends to, port 9, before the action runs, so no
        ' packet is missed.
        Using u As New UdpClient(New IPEndPoint(IPAddress.Parse(New clsWOL().indirizzo), 9))
            azione()
            Dim da As IPEndPoint = Nothing
            ' AndAlso binds tighter than OrElse. The loop reads while data is buffered, or while
            ' nothing has come yet and a packet arrives within 2 seconds; with no packet at all,
            ' it returns an empty list.
            While u.Available > 0 OrElse l.Count = 0 AndAlso u.Client.Poll(2000000, SelectMode.SelectRead)
                Dim b() As Byte = u.Receive(da)
                ' A magic packet is 6 bytes of FF followed by 16 copies of the MAC: 6 + 16 × 6 =
                ' 102 bytes. Offsets 6 and 96 are the first and last copies.
                l.Add(BitConverter.ToString(b, 0, 6) & " " & BitConverter.ToString(b, 6, 6) & " " & BitConverter.ToString(b, 96, 6) & " " & b.Length)
                ' A short pause lets the following packets of one action be buffered before
                ' Available is read again.
                Thread.Sleep(50)
            End While
        End Using
        Return l
    End Function

    Private Shared Function Testo(ByVal p As KeyValuePair(Of Integer, String)) As String
        Return p.Key & " " & p.Value
    End Function

    Private Shared Sub Chiudi(ByVal h As Fr_Home)
        ' Once the server stops, each station's end is handled and its handle cleared. Only then
        ' are the other open forms disposed, so no window survives into the next test.
        Sock(h).StopListening()
        ' The stations' ends are handled before their windows go.
        Attendi(Function() h.var.ArrPos.Cast(Of inav_postazione).All(Function(x) x.Postazione_aHandle = 0))
        For Each f As Form In New ArrayList(Application.OpenForms)
            If f IsNot h Then f.Dispose()
        Next
    End Sub

    <Fact>
    Public Sub Maintenance_on_off_and_filter_off_on()
        Dim h As Fr_Home = TestDb.NuovaHome(), peer As Peer = Nothing
        Try
            Dim pos As inav_postazione = Collega(h, "127.0.0.2", peer)
            ' Only an operator with the <asp9> permission may do it.
            Clic(pos.UcLis, "Menu_Manutenzione_Click")
            Assert.Equal({"Non sei abilitato per questa operazione"}, Avvisi)
            Assert.True(peer.Muto())
            h.var.Login_Permessi = "<asp9>"
            Clic(pos.UcLis, "Menu_Manutenzione_Click")
            ' Maintenance on is code 252. The state changes only after the station echoes it.
            Assert.Equal("252 ", Testo(peer.Ricevi()))
            peer.Invia(252, "ok")
            Attendi(Function() pos.Stato_Connessione = inav_postazione.StatoConn_Enum.Manutenzione)
            Assert.Equal("Manutenzione", Ctl(pos.UcLis, "L_PosStato").Text)
            ' Maintenance off is 253 from the card's menu, and the list shows the station free
            ' again.
            Clic(pos.UcSch, "Menu_Manutenzione_Manutenzione_Click")
            Assert.Equal("253 ", Testo(peer.Ricevi()))
            peer.Invia(253, "ok")
            Attendi(Function() pos.Stato_Connessione = inav_postazione.StatoConn_Enum.Connesso)
            Assert.Equal("Libero", Ctl(pos.UcLis, "L_PosStato").Text)

            ' The filter is switched only while the station is browsing.
            Clic(pos.UcSch, "Menu_Sblocco_Sicurezza_Off_Click")
            ' While not in Navigazione, the filter item sends nothing.
            Assert.True(peer.Muto())
            pos.Stato_Connessione = inav_postazione.StatoConn_Enum.Navigazione
            Clic(pos.UcSch, "Menu_Sblocco_Sicurezza_Off_Click")
            ' Filter off is 325 and on is 326; each one also records "off" or "on" on the station.
            Assert.Equal("325 ", Testo(peer.Ricevi()))
            Assert.Equal("off", pos.Login_Sicurezza_OnOff)
            Clic(pos.UcSch, "Menu_Sblocco_Sicurezza_On_Click")
            Assert.Equal("326 ", Testo(peer.Ricevi()))
            Assert.Equal("on", pos.Login_Sicurezza_OnOff)
        Finally
            Chiudi(h)
        End Try
    End Sub

    <Fact>
    Public Sub Process_list_opens_the_window_and_its_kill_item_sends_the_name()
        Dim h As Fr_Home = TestDb.NuovaHome(), peer As Peer = Nothing
        Try
            Dim pos As inav_postazione = Collega(h, "127.0.0.3", peer)
            Clic(pos.UcLis, "Menu_Processi_Click")
            Assert.Equal("260 ", Testo(peer.Ricevi()))
            ' The answer opens the window only while the station list is on screen: the list
            ' panel is shown in a window of its own, as the main window would show it.
            Dim vista As New Form
            ' Moving Pan_Server into a shown form puts the list panel on screen without the main
            ' window.
            vista.Controls.Add(Ctl(h, "Pan_Server"))
            vista.Show()
            ' The process names go one per CRLF line. The window shows them sorted and without the
            ' client's own process, as the next check expects.
            peer.Invia(260, "zeta" & vbCrLf & "VelriTecClient" & vbCrLf & "alfa")
            Dim fp As Fr_Processi = Nothing
            Attendi(Function()
                        For Each f As Form In Application.OpenForms
                            If TypeOf f Is Fr_Processi Then fp = f
                        Next
                        Return fp IsNot Nothing
                    End Function)
            Assert.Equal({"alfa", "zeta"}, (From i As ListViewItem In CType(Ctl(fp, "Li_Processi"), ListView).Items Select i.Text).ToArray())
            Ctl(fp, "Li_Processi").Items(0).Selected = True
            Clic(fp, "Menu_DelProcesso_Click")
            ' Killing sends 261 with the selected name and removes that row.
            Assert.Equal("261 alfa", Testo(peer.Ricevi()))
            Assert.Equal(1, Ctl(fp, "Li_Processi").Items.Count)
        Finally
            Chiudi(h)
        End Try
    End Sub

    <Fact>
    Public Sub Message_is_sent_saved_and_deleted_and_scheduled_messages_go_at_their_minute()
        Dim h As Fr_Home = TestDb.NuovaHome(), peer As Peer = Nothing
        Try
            Dim pos As inav_postazione = Collega(h, "127.0.0.4", peer)
            ' The station is put in maintenance before the message form opens.
            pos.Stato_Connessione = inav_postazione.StatoConn_Enum.Manutenzione
            Dim fm As New Fr_Messaggio With {.FrHome = h, .IpPos = "127.0.0.4"}
            fm.Show()
            ' Opened with IpPos, the form ticks that station first in its list.
            Assert.True(Ctl(fm, "Check_Postazioni").GetItemChecked(0))
            Ctl(fm, "T_Messaggio").Text = "Chiusura alle 20"
            ' The Check_Aggiungi box makes Send also store the message in db_messaggi.
            Ctl(fm, "Check_Aggiungi").Checked = True
            Clic(fm, "Btn_Send_Click")
            ' A message is sent as 400 followed by its text.
            Assert.Equal("400 Chiusura alle 20", Testo(peer.Ricevi()))
            Assert.Equal(1, sub_db.Rec_Num(h.var.Db_Conn, "db_messaggi", "WHERE messaggio = 'Chiusura alle 20'"))
            ' The archived message is offered again, and its delete item removes it.
            fm = New Fr_Messaggio With {.FrHome = h, .IpPos = "127.0.0.4"}
            fm.Show()
            Dim li As ListView = Ctl(fm, "Li_Messaggi")
            Assert.Equal("Chiusura alle 20", li.Items(0).Text)
            li.Items(0).Selected = True
            Clic(fm, "Menu_Del_Click")
            ' Deleting asks for confirmation; Guardia answers Yes and records the question.
            Assert.Equal({"Sei sicuro di voler eliminare questo Messaggio?"}, Avvisi)
            Assert.Equal(0, li.Items.Count)
            Assert.Equal(0, sub_db.Rec_Num(h.var.Db_Conn, "db_messaggi", ""))

            ' A scheduled message for this minute, from Archivi > Messaggi > new.
            If Now.Second > 50 Then Thread.Sleep((61 - Now.Second) * 1000)
            Dim fa As New Fr_Messaggio_Automatico With {.Fr_Home = h}
            fa.Show()
            Ctl(fa, "T_Messaggio").Text = "Si chiude tra 10 minuti"
            Ctl(fa, "T_Locale_H").Text = CStr(Now.Hour)
            Ctl(fa, "T_Locale_M").Text = CStr(Now.Minute)
            Clic(fa, "Btn_Send_Click")
            ' A scheduled message is stored with type A and its send time as HH:mm.
            Assert.Equal(1, sub_db.Rec_Num(h.var.Db_Conn, "db_messaggi", "WHERE tipo = 'A' AND invio = '" & Format(Now, "HH:mm") & "'"))
            Dim arc As New Fr_Messaggio_Automatico_Arc With {.Fr_Home = h}
            arc.Show()
            Assert.Equal(1, CType(Ctl(arc, "lista"), ListView).Items.Count)
            Clic(h, "Timer_msg_Tick")
            ' At its minute, Timer_msg_Tick sends the scheduled message as 401.
            Assert.Equal("401 Si chiude tra 10 minuti", Testo(peer.Ricevi()))
            Clic(h, "Timer_msg_Tick")
            ' A second tick in the same minute sends nothing, so each scheduled message goes out
            ' once per minute.
            Assert.True(peer.Muto())
        Finally
            Chiudi(h)
        End Try
    End Sub

    <Fact>
    Public Sub Close_reboot_and_shut_down_reach_the_station_and_set_its_state()
        Dim h As Fr_Home = TestDb.NuovaHome(), peer As Peer = Nothing
        Try
            Dim pos As inav_postazione = Collega(h, "127.0.0.5", peer)
            Dim menu As ContextMenu = Ctl(pos.UcLis, "CMenu_Postazione")
            ' Menu items are found by their text, and Single fails if the text is missing or
            ' repeated.
            Dim voce = Function(t As String) (From m As MenuItem In menu.MenuItems Where m.Text = t).Single()
            voce("Chiudi Client").PerformClick()
            ' Close client is 301. After the echo, the station shows as off.
            Assert.Equal("301 ", Testo(peer.Ricevi()))
            peer.Invia(301, "ok")
            Attendi(Function() pos.Stato_Connessione = inav_postazione.StatoConn_Enum.Disconnesso)
            Assert.Equal("Spento", Ctl(pos.UcLis, "L_PosStato").Text)

            ' The state is set back to connected before each command, so each command starts from
            ' a connected station.
            pos.Stato_Connessione = inav_postazione.StatoConn_Enum.Connesso
            voce("Riavvia Computer Postazione").PerformClick()
            ' Reboot is 351 and leads to Riavvia; shutdown is 352 and leads to Chiusura.
            Assert.Equal("351 ", Testo(peer.Ricevi()))
            peer.Invia(351, "ok")
            Attendi(Function() pos.Stato_Connessione = inav_postazione.StatoConn_Enum.Riavvia)

            pos.Stato_Connessione = inav_postazione.StatoConn_Enum.Connesso
            voce("Spegni Computer Postazione").PerformClick()
            Assert.Equal("352 ", Testo(peer.Ricevi()))
            peer.Invia(352, "ok")
            Attendi(Function() pos.Stato_Connessione = inav_postazione.StatoConn_Enum.Chiusura)
            ' The card's own items send the same codes.
            pos.Stato_Connessione = inav_postazione.StatoConn_Enum.Connesso
            Clic(pos.UcSch, "Menu_Chiudi_Spegni_Click")
            Assert.Equal("352 ", Testo(peer.Ricevi()))

            ' The station goes away: it is off, and the connection record gets its end.
            peer.C.Close()
            Attendi(Function() pos.Postazione_aHandle = 0)
            Assert.Equal(inav_postazione.StatoConn_Enum.Disconnesso, pos.Stato_Connessione)
            Assert.NotEqual(0, sub_db.Rec_Num(h.var.Db_Conn, "db_mov", "WHERE tipomov = 'pos_conn' AND pos_ip = '127.0.0.5'"))
        Finally
            Chiudi(h)
        End Try
    End Sub

    <Fact>
    Public Sub Update_sends_the_embedded_client_program()
        Dim h As Fr_Home = TestDb.NuovaHome(), peer As Peer = Nothing
        Try
            Dim pos As inav_postazione = Collega(h, "127.0.0.6", peer)
            Dim exe As New IO.MemoryStream
            ' The client program is embedded in the main assembly; its bytes are what every update
            ' must send.
            GetType(Fr_Home).Assembly.GetManifestResourceStream("VelriTec.VelriTecClient.exe").CopyTo(exe)
            Assert.True(exe.Length > 1000)
            ' The list's and the card's menu, and Strumenti > Aggiorna for all: the exact file.
            For Each invia As Action In {Sub() Clic(pos.UcLis, "Menu_Aggiorna_Click"), Sub() Clic(pos.UcSch, "Menu_Manutenzione_Aggiorna_Click"), Sub() h.aggiorna_postazioni_opt()}
                invia()
                Dim dati() As Byte = Nothing
                Assert.Equal(302, peer.Ricevi(dati).Key)
                Assert.Equal(exe.ToArray(), dati)
            Next
        Finally
            Chiudi(h)
        End Try
    End Sub

    <Fact>
    Public Sub Delete_station_removes_its_row_and_wake_on_lan_sends_the_magic_packet()
        Dim h As Fr_Home = TestDb.NuovaHome(), peer As Peer = Nothing
        Try
            Dim pos As inav_postazione = Collega(h, "127.0.0.7", peer)
            ' The handshake stores the station in db_postazioni.
            Assert.Equal(1, sub_db.Rec_Num(h.var.Db_Conn, "db_postazioni", ""))
            peer.C.Close()
            Attendi(Function() pos.Stato_Connessione = inav_postazione.StatoConn_Enum.Disconnesso)
            ' Waking a disconnected station sends a single magic packet to its MAC.
            Assert.Equal({"FF-FF-FF-FF-FF-FF 02-00-7F-00-00-07 02-00-7F-00-00-07 102"}, Risvegli(Sub() Clic(pos.UcLis, "Menu_Avvia_Click")))
            Clic(pos.UcLis, "Menu_Elimina_Click")
            ' Deleting asks for confirmation, then removes the row, the ArrPos entry and the
            ' list's panel control.
            Assert.Equal({"Siete sicuri di voler eliminare questa postazione?"}, Avvisi)
            Assert.Equal(0, sub_db.Rec_Num(h.var.Db_Conn, "db_postazioni", ""))
            Assert.Equal(0, h.var.ArrPos.Count)
            Assert.Equal(0, CType(Ctl(h, "Pan_List"), Panel).Controls.Count)
        Finally
            Chiudi(h)
        End Try
    End Sub

    <Fact>
    Public Sub Shutdown_manager_switches_all_off_and_on_and_keeps_the_times_Timer_Ping_acts_on()
        Dim h As Fr_Home = TestDb.NuovaHome(), peer As Peer = Nothing
        Try
            Dim pos As inav_postazione = Collega(h, "127.0.0.8", peer)
            Dim impo As New Fr_Postazioni_Impo With {.Fr_Home = h}
            impo.Show()
            ' The shutdown manager lists the stations by name.
            Assert.Equal("PC-T", CType(Ctl(impo, "ListView1"), ListView).Items(0).Text)
            Clic(impo, "B_Spegni_all_Click")
            Assert.Equal("352 ", Testo(peer.Ricevi()))
            Dim pacchetto As String = "FF-FF-FF-FF-FF-FF 02-00-7F-00-00-08 02-00-7F-00-00-08 102"
            ' Switch all on sends four identical magic packets for this one station.
            Assert.Equal(Enumerable.Repeat(pacchetto, 4), Risvegli(Sub() Clic(impo, "B_Avvia_all_Click")))
            ' Seleziona on its row turns the station's flag to No: Avvia Selezionati leaves it asleep.
            Dim righe As ListView = CType(Ctl(impo, "ListView1"), ListView)
            ' Reading Handle creates the list's native window before a row is selected.
            Assert.NotEqual(IntPtr.Zero, righe.Handle)
            righe.Items(0).Selected = True
            Clic(impo, "Menu_Seleziona_Click")
            ' Seleziona turns column 3 of the row to "No", and after that Switch all on sends
            ' nothing.
            Assert.Equal("No", righe.Items(0).SubItems(3).Text)
            Assert.Empty(Risvegli(Sub() Clic(impo, "B_Avvia_all_Click")))

            ' Opening and closing at this minute, saved in the station's row.
            If Now.Second > 45 Then Thread.Sleep((61 - Now.Second) * 1000)
            Dim ora As New Fr_Postazioni_Ora With {.Fr_home = h, .numero = 0, .Fr_Pos_impo = impo}
            ora.Show()
            For Each c As String In {"C_Ora_Avvio", "C_Ora_Chiudi"}
                Ctl(ora, c).SelectedIndex = Now.Hour
            Next
            For Each c As String In {"C_Minuti_Avvio", "C_Minuti_Chiudi"}
                Ctl(ora, c).SelectedIndex = Now.Minute
            Next
            Clic(ora, "Btn_Ok_Click")
            Dim riga As New db_postazioni(h.var.Db_Conn, pos.Postazione_IdRec, Nothing)
            ' Both times are stored in the station's row as HHmm.
            Assert.Equal(Format(Now, "HHmm"), riga.ora_avvio)
            Assert.Equal(Format(Now, "HHmm"), riga.ora_fine)

            ' At the next start the stations are loaded with their times, and at that minute
            ' Timer_Ping shuts the connected station down and wakes it.
            peer.C.Close()
            Attendi(Function() pos.Postazione_aHandle = 0)
            Sock(h).StopListening()
            ' A second main form on the same databases plays the next start: load_Postazioni reads
            ' the stations with their times.
            Dim h2 As New Fr_Home
            h2.var.Db_Conn = h.var.Db_Conn
            h2.var.Db_Arc_Conn = h.var.Db_Arc_Conn
            Chiama(h2, "load_Schede")
            h2.load_Postazioni()
            Dim pos2 As inav_postazione = Collega(h2, "127.0.0.8", peer)
            ' Reconnecting must reuse the entry loaded from the database, not add a second one.
            Assert.Same(h2.var.ArrPos(0), pos2)
            ' At the stored minute, Timer_Ping sends one magic packet and the shutdown code 352 to
            ' the connected station.
            Assert.Equal({pacchetto}, Risvegli(Sub() Clic(h2, "Timer_Ping_Tick")))
            Assert.Equal("352 ", Testo(peer.Ricevi()))
            Chiudi(h2)
        Finally
            Chiudi(h)
        End Try
    End Sub

    <Fact>
    Public Sub Station_cash_log_marks_paid_and_writes_the_till_receipt()
        Dim h As Fr_Home = TestDb.NuovaHome(), peer As Peer = Nothing
        Try
            Dim pos As inav_postazione = Collega(h, "127.0.0.9", peer)
            Dim cli As New db_anagrafiche With {.Cognome = "Rossi", .Saldo = 1000}
            cli.Rec_Add(h.var.Db_Conn, True, Nothing)
            Dim adesso As String = Format(Now, "yyyyMMddHHmmss")
            ' A browsing charge of 250 in the main database and a print charge of 120 in the
            ' archive, both for this station and customer.
            Dim mov As New db_mov With {.TipoMov = "nav", .DataOraInizio = adesso, .DataOraFine = adesso, .Pos_Ip = "127.0.0.9", .User_Id = cli.Id, .Login_Txt = "Rossi", .Valore = 250}
            mov.Rec_Add(h.var.Db_Conn, True, Nothing)
            Dim arc As New db_mov With {.TipoMov = "print", .DataOraInizio = adesso, .DataOraFine = adesso, .Pos_Ip = "127.0.0.9", .User_Id = cli.Id, .Login_Txt = "Rossi", .Valore = 120}
            arc.Rec_Add(h.var.Db_Arc_Conn, True, Nothing)
            ' Loading the station's till session finds unpaid charges and sets the list icon's
            ' text to "pagare".
            pos.Carica_Sessione_Cassa()
            Assert.Equal("pagare", Ctl(pos.UcLis, "L_Icona").Text)

            h.opz.Cassa = "S"
            Dim fc As New Fr_Arc_PosCassa With {.UcPos = pos, .Arr_Cassa = pos.Arr_Cassa, .Arr_CassaDb = pos.Arr_CassaDb}
            fc.Show()
            Dim li As ListView = Ctl(fc, "Li_Cassa")
            ' Column 4 names the charge's type, and the list shows the main database's charge
            ' before the archive's.
            Assert.Equal({"Navigazione", "Stampa"}, (From i As ListViewItem In li.Items Select i.SubItems(4).Text).ToArray())
            ' The till receipt of the archived print charge.
            li.Items(1).Selected = True
            Clic(fc, "CMenu_Cassa_Popup")
            Clic(fc, "Menu_Scontrino_Click")
            Dim scontrino As String = IO.Path.Combine(Application.StartupPath, "scontrino.txt")
            ' The till receipt is written to scontrino.txt in the startup folder with the charge's
            ' amount; the file is removed after the check.
            Assert.Contains("VEND REP=1,PREZZO=120", IO.File.ReadAllText(scontrino))
            IO.File.Delete(scontrino)
            ' Mark paid: the charge is paid and the amount goes to the customer's balance.
            li.Items(1).Selected = False
            li.Items(0).Selected = True
            Clic(fc, "CMenu_Cassa_Popup")
            Clic(fc, "Menu_Pagato_Click")
            Assert.Equal(1, New db_mov(h.var.Db_Conn, mov.Id, Nothing).Pagato)
            ' Marking paid adds the charge to the customer's balance: 1000 + 250 = 1250.
            Assert.Equal(1250, New db_anagrafiche(h.var.Db_Conn, cli.Id, Nothing).Saldo)
            Application.DoEvents()
            ' After marking paid, the window closes itself once pending messages are handled.
            Assert.True(fc.IsDisposed)
            Assert.Empty(Avvisi)
        Finally
            Chiudi(h)
        End Try
    End Sub

    <Fact>
    Public Sub Appearance_OK_sends_150_and_the_configuration_to_connected_stations()
        Dim h As Fr_Home = TestDb.NuovaHome(), peer As Peer = Nothing
        Try
            ' The first-run wizard's appearance, then a connected station.
            Call New Fr_Wizard_06 With {.FrHome = h}.save_Valori()
            Dim pos As inav_postazione = Collega(h, "127.0.0.10", peer)
            Dim fa As New Fr_Rec_Aspetto With {.FrHome = h, .idrec = 1}
            fa.Show()
            Ctl(fa, "Check_UidPwd").Checked = True
            Ctl(fa, "T_Riga1").Text = "Internet Cafe Roma"
            Clic(fa, "Btn_Ok_Click")
            ' The first description line followed by its tab is 18 + 1 = 19 characters.
            Assert.Equal("Internet Cafe Roma" & vbTab, Left(New db_aspetto(h.var.Db_Conn, 1, Nothing).Descrizioni, 19))
            Dim ricevuti As New List(Of Integer), p As KeyValuePair(Of Integer, String)
            Do
                p = peer.Ricevi()
                ricevuti.Add(p.Key)
                If p.Key = 153 Then Assert.StartsWith("Internet Cafe Roma" & vbTab, p.Value)
                ' Each configuration packet is echoed so the next one is sent; 199 closes the
                ' sequence and is not echoed.
                If p.Key <> 199 Then peer.Invia(p.Key, "ok")
            Loop Until p.Key = 199
            ' The sequence is codes 150 to 166, seventeen packets, then 199.
            Assert.Equal(Enumerable.Range(150, 17).Concat({199}), ricevuti)
        Finally
            Chiudi(h)
        End Try
    End Sub

    <Fact>
    Public Sub Print_requests_are_recorded_charged_and_approved_or_refused_in_Archivi_Stampe()
        Dim h As Fr_Home = TestDb.NuovaHome(), peer As Peer = Nothing
        Try
            Dim pos As inav_postazione = Collega(h, "127.0.0.11", peer)
            Dim cli As New db_anagrafiche With {.Nome = "Mario", .Cognome = "Rossi", .Saldo = 1000}
            cli.Rec_Add(h.var.Db_Conn, True, Nothing)
            ' A printer priced at 15 per copy.
            Call New db_stampanti With {.Nome = "PDF", .Importo = 15}.Rec_Add(h.var.Db_Conn, True, Nothing)
            ' A customer browsing on the station, as a login leaves it.
            pos.Login_Anagrafica_Id = cli.Id
            pos.Cliente_SaldoAtt = 1000
            ' The station is put in the state a customer's password login leaves it in, so print
            ' charges go to this customer.
            pos.Login_Tipo_login = inav_postazione.TipoLoginEnum.Password
            pos.Cliente_Db_Tar = New db_tariffe
            pos.Stato_Connessione = inav_postazione.StatoConn_Enum.Navigazione
            For Each doc As String In {"doc1.prn", "doc2.prn"}
                ' Each print is sent as printer (521), copies (522) and file (524); all six
                ' packets go before any answer is read.
                peer.Invia(521, "PDF")
                peer.Invia(522, "2")
                peer.Invia(524, doc)
            Next
            ' Each printer choice is acknowledged, each print answers the new balance (and the
            ' first one the id of the browsing record it opens).
            Assert.Equal("522 ok", Testo(peer.Ricevi()))
            ' 209 carries the new balance: two copies at 15 give 1000 − 30 = 970, then 940. The
            ' first print also sends 250, the id of the browsing record it opens.
            Assert.StartsWith("209 970" & vbTab, Testo(peer.Ricevi()))
            Assert.Equal(250, peer.Ricevi().Key)
            Assert.Equal("522 ok", Testo(peer.Ricevi()))
            Assert.StartsWith("209 940" & vbTab, Testo(peer.Ricevi()))
            Attendi(Function() sub_db.Rec_Num(h.var.Db_Stampe, "db_stampe", "WHERE stampa_stato = 'A'") = 2)
            Dim job As New db_stampe
            ' The job's file is recorded as a path on the station's interstampa share.
            job.Rec_FindFirst(h.var.Db_Stampe, "WHERE stampa_byte = '\\127.0.0.11\interstampa\doc1.prn'", Nothing)
            Assert.Equal("PDF 2", job.Nome_Stampante & " " & job.Stampa_Copie)
            Assert.Equal(1000 - 2 * 30, New db_anagrafiche(h.var.Db_Conn, cli.Id, Nothing).Saldo)
            ' The 60 charged, two prints of two copies at 15, is also added to the station's extra
            ' amount.
            Assert.Equal(60, pos.Login_ExtraVal)

            Dim fs As New Fr_Arc_Stampe With {.frhome = h}
            fs.Show()
            Dim lista As ListView = Ctl(fs, "lista")
            Assert.Equal(2, lista.Items.Count)
            lista.Items(0).Selected = True
            Clic(fs, "CMenu_Cassa_Popup")
            Clic(fs, "Menu_Avvia_Click")
            ' Start sets the job's state to CC.
            Assert.Equal("CC", New db_stampe(h.var.Db_Stampe, job.Id, Nothing).Stampa_Stato)
            ' With no row selected, the menu acts on no job, not on the one chosen before.
            Clic(fs, "CMenu_Cassa_Popup")
            Clic(fs, "Menu_Del_Click")
            Assert.Equal("CC", New db_stampe(h.var.Db_Stampe, job.Id, Nothing).Stampa_Stato)
            lista.Items(0).Selected = True
            Clic(fs, "CMenu_Cassa_Popup")
            Clic(fs, "Menu_Del_Click")
            ' Delete sets the job to NN and empties the list.
            Assert.Equal(1, sub_db.Rec_Num(h.var.Db_Stampe, "db_stampe", "WHERE stampa_stato = 'NN'"))
            Assert.Equal(0, lista.Items.Count)

            ' The stations allowed to print.
            Ctl(fs, "T_Nome").Text = "PC-T"
            Ctl(fs, "T_IP").Text = "127.0.0.11"
            Clic(fs, "Btn_Ok_Click")
            Assert.Equal("PC-T", CType(Ctl(fs, "listapos"), ListView).Items(0).Text)
            ' An added station goes into the list and into the IPs allowed to print.
            Assert.Equal({"127.0.0.11"}, h.var.ar_stampe_ok_ip.ToArray())
            ' Modifica loads a station for one OK, after which OK adds again; a menu opened on a
            ' row and left, or opened on no row, changes or deletes nothing.
            Dim lp As ListView = Ctl(fs, "listapos")
            lp.Items(0).Selected = True
            Clic(fs, "CMenu_Pos_Popup")
            Clic(fs, "Menu_Mod_Pos_Click")
            Ctl(fs, "T_IP").Text = "127.0.0.12"
            ' Modifica makes only the next OK a replacement.
            Clic(fs, "Btn_Ok_Click")
            Ctl(fs, "T_Nome").Text = "PC-U" : Ctl(fs, "T_IP").Text = "127.0.0.13"
            ' This OK adds a new station.
            Clic(fs, "Btn_Ok_Click")
            lp.Items(0).Selected = True
            Clic(fs, "CMenu_Pos_Popup")
            Ctl(fs, "T_Nome").Text = "PC-V" : Ctl(fs, "T_IP").Text = "127.0.0.14"
            ' The menu was opened on a row but no item was chosen, so this OK adds instead of
            ' replacing.
            Clic(fs, "Btn_Ok_Click")
            Clic(fs, "CMenu_Pos_Popup")
            ' Delete with no row selected removes nothing, leaving the three IPs checked next.
            Clic(fs, "Menu_Del_pos_Click")
            Assert.Equal({"127.0.0.12", "127.0.0.13", "127.0.0.14"}, h.var.ar_stampe_ok_ip.ToArray())
        Finally
            Chiudi(h)
        End Try
    End Sub

    <Fact>
    Public Sub Charge_requests_answer_the_balances()
        Dim h As Fr_Home = TestDb.NuovaHome(), peer As Peer = Nothing
        Try
            Dim pos As inav_postazione = Collega(h, "127.0.0.12", peer)
            Dim cli As New db_anagrafiche With {.Nome = "Mario", .Cognome = "Rossi", .Saldo = 1234}
            cli.Rec_Add(h.var.Db_Conn, True, Nothing)
            Dim pre As New db_prepagate With {.Codice = "ABCD1234EFGH", .Saldo = 500}
            pre.Rec_Add(h.var.Db_Conn, True, Nothing)
            ' 504 with a customer id is answered with the customer's balance.
            peer.Invia(504, CStr(cli.Id))
            Assert.Equal("504 1234", Testo(peer.Ricevi()))
            peer.Invia(505, CStr(cli.Id))
            ' 505 is answered with the customer's first name and surname.
            Assert.Equal("505 Mario Rossi", Testo(peer.Ricevi()))
            peer.Invia(507, "ABCD1234EFGH")
            Assert.Equal("507 500", Testo(peer.Ricevi()))
            ' 502 takes "code=amount" and answers nothing. The next 507 shows the prepaid card's
            ' balance reduced: 500 − 200 = 300.
            peer.Invia(502, "ABCD1234EFGH=200")
            peer.Invia(507, "ABCD1234EFGH")
            Assert.Equal("507 300", Testo(peer.Ricevi()))
        Finally
            Chiudi(h)
        End Try
    End Sub
End Class
