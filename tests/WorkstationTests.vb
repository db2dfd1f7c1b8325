Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Xunit
Imports VelriTec

''' <summary>
''' The workstation server of the main form on loopback: the stand-in socket listens on a free
''' port, and each test plays the workstations as TCP clients speaking the stand-in's framing.
''' </summary>
Public Class WorkstationTests

    ''' <summary>Errors raised in the form's socket handlers (the stand-in hands them to Application.OnThreadException).</summary>
    Private Shared ReadOnly errori As New Concurrent.ConcurrentQueue(Of Exception)

    ''' <summary>
    ''' Registered once for the whole class: exceptions from the form's socket handlers, raised
    ''' while a test pumps messages, are queued here. The next Ricevi poll dequeues one and rethrows
    ''' it wrapped, so the test that was waiting fails.
    ''' </summary>
    Shared Sub New()
        AddHandler Application.ThreadException, Sub(s, e) errori.Enqueue(e.Exception)
    End Sub

    ''' <summary>A workstation: a TCP client from its own loopback address.</summary>
    Private Class Peer
        Public ReadOnly Ip As String
        Private ReadOnly c As TcpClient
        ''' <summary>
        ''' Filled by the reader thread. The key is the command number and the value is the UTF-8
        ''' body; Ricevi takes them in arrival order.
        ''' </summary>
        Private ReadOnly arrivi As New Concurrent.ConcurrentQueue(Of KeyValuePair(Of Integer, String))

        Sub New(ip As String, port As Integer)
            Me.Ip = ip
            ' Binding to ip with port 0 fixes the source address the server sees, while the OS
            ' picks the source port.
            c = New TcpClient(New IPEndPoint(IPAddress.Parse(ip), 0))
            c.Connect(IPAddress.Loopback, port)
            ' Each frame is an 8-byte header followed by the body. The header holds the Int32
            ' command at offset 0 and the Int32 body length at offset 4, both in BitConverter's
            ' machine byte order. The loop ends when Leggi throws on a closed stream; the
            ' exception is swallowed and the thread returns.
            Dim t As New Thread(Sub()
                                    Try
                                        Do
                                            Dim h() As Byte = Leggi(8)
                                            Dim d() As Byte = Leggi(BitConverter.ToInt32(h, 4))
                                            arrivi.Enqueue(New KeyValuePair(Of Integer, String)(BitConverter.ToInt32(h, 0), Text.Encoding.UTF8.GetString(d)))
                                        Loop
                                    Catch ex As Exception
                                    End Try
                                End Sub)
            ' A background thread does not keep the test process alive while it is still blocked
            ' in Read.
            t.IsBackground = True
            t.Start()
        End Sub

        ''' <summary>
        ''' A stream Read may return fewer bytes than asked for, so this loops until n bytes are in.
        ''' A return of 0 means the peer closed, which ends the reader thread. For n = 0 the array
        ''' is empty and nothing is read.
        ''' </summary>
        Private Function Leggi(n As Integer) As Byte()
            Dim b(n - 1) As Byte
            Dim letti As Integer = 0
            While letti < n
                Dim r As Integer = c.GetStream().Read(b, letti, n - letti)
                If r <= 0 Then Throw New IO.EndOfStreamException()
                letti += r
            End While
            Return b
        End Function

        ''' <summary>
        ''' Builds the same frame the reader parses. For example, Invia(250, "ciao") has a 4-byte
        ''' body, so p has 12 bytes: 250 at 0-3, 4 at 4-7 and "ciao" at 8-11.
        ''' </summary>
        Sub Invia(cmd As Integer, testo As String)
            Dim d() As Byte = Text.Encoding.UTF8.GetBytes(testo)
            Dim p(7 + d.Length) As Byte
            BitConverter.GetBytes(cmd).CopyTo(p, 0)
            BitConverter.GetBytes(d.Length).CopyTo(p, 4)
            d.CopyTo(p, 8)
            c.GetStream().Write(p, 0, p.Length)
        End Sub

        ''' <summary>Pumps the form's events until a packet arrives; skips pings unless asked.</summary>
        Function Ricevi(Optional saltaPing As Boolean = True) As KeyValuePair(Of Integer, String)
            ' Allows 10 seconds. DoEvents runs the messages queued on this test thread, where the
            ' form's socket callbacks are dispatched.
            Dim fine As Date = Now.AddSeconds(10)
            Dim p As KeyValuePair(Of Integer, String)
            Do While Now < fine
                Application.DoEvents()
                Dim ex As Exception = Nothing
                ' Handler errors are checked before packets, so a failure surfaces even when a
                ' packet has also arrived.
                If errori.TryDequeue(ex) Then Throw New InvalidOperationException("handler failed", ex)
                ' A skipped ping is dequeued and dropped, not put back, so pings that arrive while
                ' waiting for another command are lost.
                If arrivi.TryDequeue(p) AndAlso Not (saltaPing AndAlso p.Key = 20) Then Return p
                Thread.Sleep(5)
            Loop
            Throw New TimeoutException("no packet for " & Ip)
        End Function

        Function Attendi(cmd As Integer) As String
            ' Pings are skipped unless the ping itself is awaited. Any other packet that arrives
            ' first fails the assertion, so replies are expected strictly in order.
            Dim p As KeyValuePair(Of Integer, String) = Ricevi(cmd <> 20)
            Assert.Equal(cmd, p.Key)
            Return p.Value
        End Function

        ''' <summary>Walks the handshake (2, 100-116, 10) as the workstation client does.</summary>
        Sub Connetti(nome As String)
            ' The server opens with command 1. Over the licence limit, its body is "clientfull"
            ' instead, as the first test checks.
            Assert.Equal("ok", Attendi(1))
            Invia(2, Ip & "\" & nome & "\02:00:00:00:00:0" & Ip.Last() & "\2.0.9\Linux\" & nome)
            ' Echoes "ok" with the same command number to every setup packet until command 10.
            ' This does not depend on how many setup commands come before it.
            Do
                Dim p As KeyValuePair(Of Integer, String) = Ricevi()
                Invia(p.Key, "ok")
                If p.Key = 10 Then Exit Do
            Loop
            ' The handshake is over once the server's first ping arrives; it is consumed here so
            ' later waits start clean.
            Attendi(20)
        End Sub

        Sub Chiudi()
            c.Close()
        End Sub
    End Class

    ''' <summary>A main form listening on a free loopback port, its timers left to the test.</summary>
    Private Shared Function Server(Optional numClient As Integer = 10, Optional h As Fr_Home = Nothing) As Fr_Home
        ' A form passed in is reused, which is how the restart test brings up a second form on the
        ' same databases.
        If h Is Nothing Then h = TestDb.NuovaHome()
        h.isTest = False
        ' A WinForms synchronization context on the test thread makes callbacks posted through it
        ' wait in this thread's message queue until DoEvents runs them.
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        h.var.Asp = New db_aspetto(h.var.Db_Conn, 1, Nothing)
        h.var.Licenza_NumClient = numClient
        ' Listening on port 0 asks the OS for a free port. Stopping the listener frees that port
        ' for the form's own socket.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        h.opz.Server_Porta = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Privato(h, "load_Schede")
        Privato(h, "load_Socket")
        ' With both timers off, pings and per-minute charges happen only when a test calls their
        ' Tick handlers through Privato.
        Timer(h, "Timer_Ping").Enabled = False
        Timer(h, "Timer_Scatto").Enabled = False
        Return h
    End Function

    ''' <summary>
    ''' Calls a method by name, whether or not it is public. Names ending in _Tick get the (sender,
    ''' EventArgs.Empty) pair an event handler takes; other names get no arguments.
    ''' </summary>
    Private Shared Sub Privato(h As Fr_Home, nome As String)
        GetType(Fr_Home).GetMethod(nome, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public) _
            .Invoke(h, If(nome.EndsWith("_Tick"), New Object() {Nothing, EventArgs.Empty}, Nothing))
    End Sub

    Private Shared Function Timer(h As Fr_Home, nome As String) As Windows.Forms.Timer
        Return CType(GetType(Fr_Home).GetProperty(nome, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(h), Windows.Forms.Timer)
    End Function

    ''' <summary>
    ''' Stops the form's listener at the end of a test.
    ''' </summary>
    Private Shared Sub Ferma(h As Fr_Home)
        CType(GetType(Fr_Home).GetProperty("SockLib", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(h), AxbsSocketLibrary.AxBSSockLibX).StopListening()
    End Sub

    ''' <summary>The text of a control of a station's row or card, found by name.</summary>
    Private Shared Function Testo(c As Control, nome As String) As String
        ' Searches all nested controls and takes the first match; it throws if the name is not
        ' found.
        Return c.Controls.Find(nome, True)(0).Text
    End Function

    Private Shared Sub Pompa()
        ' Pumps for about 200 ms, for steps where no reply packet comes back that the test could
        ' wait on.
        For i As Integer = 1 To 20 : Application.DoEvents() : Thread.Sleep(10) : Next
    End Sub

    ''' <summary>Clicks a menu item of a station's row or card, as the operator does.</summary>
    Private Shared Sub Clic(uc As Control, voce As String)
        ' Reads a non-public menu item property of the row or card by name; PerformClick then runs
        ' its Click handler.
        CType(uc.GetType().GetProperty(voce, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(uc), MenuItem).PerformClick()
    End Sub

    Private Shared Function Stazione(h As Fr_Home, ip As String) As inav_postazione
        ' Single throws unless exactly one station has this IP.
        Return h.var.ArrPos.Cast(Of inav_postazione)().Single(Function(p) p.Postazione_Ip = ip)
    End Function

    <Fact>
    Public Sub Handshake_shows_and_saves_the_station_and_refuses_past_the_licence()
        ' A licence of one workstation: A's handshake fills it, so B gets "clientfull", and B's
        ' station is still recorded with the Rifiutato state.
        Dim h As Fr_Home = Server(numClient:=1)
        Dim a As New Peer("127.0.0.2", h.opz.Server_Porta)
        a.Connetti("PC-A")
        Dim pa As inav_postazione = Stazione(h, "127.0.0.2")
        Assert.Equal(inav_postazione.StatoConn_Enum.Connesso, pa.Stato_Connessione)
        Assert.Equal("PC-A", Testo(pa.UcLis, "L_Postazione_Nome"))
        Assert.Equal("Libero", Testo(pa.UcLis, "L_PosStato"))
        Assert.Equal("PC-A", Testo(pa.UcSch, "L_Nome"))
        Assert.Equal("Postazione Libera", CType(pa.UcSch.Controls.Find("Pan", True)(0), FxPanel).Titolo)
        ' Exactly one station row and one 'pos_conn' movement are written for the handshake.
        Assert.Equal(1, sub_db.Rec_Num(h.var.Db_Conn, "db_postazioni", "WHERE client_nome = 'PC-A' AND pc_ip = '127.0.0.2'"))
        Assert.Equal(1, sub_db.Rec_Num(h.var.Db_Conn, "db_mov", "WHERE tipomov = 'pos_conn' AND pos_nome = 'PC-A'"))

        Dim b As New Peer("127.0.0.3", h.opz.Server_Porta)
        Assert.Equal("clientfull", b.Attendi(1))
        Assert.Equal(inav_postazione.StatoConn_Enum.Rifiutato, Stazione(h, "127.0.0.3").Stato_Connessione)
        a.Chiudi()
        b.Chiudi()
        Ferma(h)
    End Sub
    ''' <summary>A customer saved through db_anagrafiche, with the default rate and security.</summary>
    Private Shared Function Cliente(h As Fr_Home, uid As String, pwd As String, saldo As Integer) As Integer
        Dim c As New db_anagrafiche
        c.Cognome = "Rossi" : c.Nome = uid : c.Login_Uid = uid
        c.Login_Pwd = funz_txt.EncryptString128Bit(pwd, funz_txt.TipoCri.Pwd)
        c.Tariffa = Tariffa(h, 300, "") : c.Sicurezza = 1 : c.Saldo = saldo : c.OnOff = 1
        Return c.Rec_Add(h.var.Db_Conn, True, Nothing)
    End Function

    ''' <summary>A rate of prezzo cents an hour charged by the minute, as the first-run wizard makes it.</summary>
    Private Shared Function Tariffa(h As Fr_Home, prezzo As Integer, happyHour As String) As Integer
        Dim t As New db_tariffe
        t.Nome = "T" & prezzo : t.Tariffa_Tipo = 1 : t.Tariffa_Prezzo = prezzo : t.Tariffa_Intervallo = 1
        t.HappyHour = happyHour : t.OnOff = 1
        Return t.Rec_Add(h.var.Db_Conn, True, Nothing)
    End Function

    Private Shared Function Cifra(testo As String) As String
        Return funz_txt.EncryptString128Bit(testo, funz_txt.TipoCri.Reg_File)
    End Function

    <Fact>
    Public Sub Ping_keeps_answering_stations_and_a_silent_one_turns_disconnected()
        Dim h As Fr_Home = Server()
        Dim a As New Peer("127.0.0.2", h.opz.Server_Porta)
        a.Connetti("PC-A")
        Dim b As New Peer("127.0.0.3", h.opz.Server_Porta)
        b.Connetti("PC-B")
        ' Pongs 40 s and 20 s old. The tick disconnects A but keeps B, so the cutoff checked here
        ' lies above 20 and at most 40 seconds.
        Stazione(h, "127.0.0.2").last_pong = Now.AddSeconds(-40)
        Stazione(h, "127.0.0.3").last_pong = Now.AddSeconds(-20)
        Privato(h, "Timer_Ping_Tick")
        Assert.Equal(inav_postazione.StatoConn_Enum.Disconnesso, Stazione(h, "127.0.0.2").Stato_Connessione)
        Assert.Equal("Postazione Spenta", CType(Stazione(h, "127.0.0.2").UcSch.Controls.Find("Pan", True)(0), FxPanel).Titolo)
        ' B is still pinged; its reply 21 must move last_pong to within 5 seconds of now.
        b.Attendi(20)
        b.Invia(21, "3")
        Pompa()
        Assert.True(DateDiff(DateInterval.Second, Stazione(h, "127.0.0.3").last_pong, Now) < 5)
        Assert.Equal(inav_postazione.StatoConn_Enum.Connesso, Stazione(h, "127.0.0.3").Stato_Connessione)
        a.Chiudi()
        b.Chiudi()
        Ferma(h)
    End Sub

    <Fact>
    Public Sub Login_answers_wrong_password_no_credit_in_use_and_ok()
        Dim h As Fr_Home = Server()
        ' Balances are in cents: povero has nothing and ricco has 1000, or 10.00.
        Dim povero As Integer = Cliente(h, "povero", "pass1", 0)
        Dim ricco As Integer = Cliente(h, "ricco", "pass2", 1000)
        Dim a As New Peer("127.0.0.2", h.opz.Server_Porta)
        a.Connetti("PC-A")
        Dim b As New Peer("127.0.0.3", h.opz.Server_Porta)
        b.Connetti("PC-B")

        ' A login body is "uid TAB password" encrypted with the Reg_File key. Replies are "error"
        ' for a wrong password and "nocredito_" plus the customer id for a zero balance.
        a.Invia(201, Cifra("ricco" & vbTab & "sbagliata"))
        Assert.Equal("error", a.Attendi(201))
        a.Invia(201, Cifra("povero" & vbTab & "pass1"))
        Assert.Equal("nocredito_" & povero, a.Attendi(201))
        a.Invia(201, Cifra("ricco" & vbTab & "pass2"))
        ' On success, the decrypted reply starts with id, surname, uid and balance.
        Assert.StartsWith(ricco & vbTab & "Rossi" & vbTab & "ricco" & vbTab & "1000" & vbTab, funz_txt.DecryptString128Bit(a.Attendi(201), funz_txt.TipoCri.Reg_File))
        ' The first minute of the default rate (3.00 an hour) is charged at login.
        Assert.StartsWith("995" & vbTab, a.Attendi(209))
        b.Invia(201, Cifra("ricco" & vbTab & "pass2"))
        ' The same customer already logged in on A gets command 208 with an empty body at B.
        Assert.Equal("", b.Attendi(208))
        ' A station changes the password of the customer logged in on it, and of no other.
        a.Invia(239, povero & ";nuova")
        a.Invia(239, ricco & ";nuova")
        ' Only one reply is awaited, so the request for povero must produce no packet ahead of
        ' ricco's "ok".
        Assert.Equal("ok", a.Attendi(239))
        Assert.Equal(funz_txt.EncryptString128Bit("pass1", funz_txt.TipoCri.Pwd), New db_anagrafiche(h.var.Db_Conn, povero, Nothing).Login_Pwd)
        Assert.Equal(funz_txt.EncryptString128Bit("nuova", funz_txt.TipoCri.Pwd), New db_anagrafiche(h.var.Db_Conn, ricco, Nothing).Login_Pwd)
        ' Only A has a password login; B's attempt was refused.
        Assert.Equal(inav_postazione.TipoLoginEnum.Password, Stazione(h, "127.0.0.2").Login_Tipo_login)
        Assert.Equal(inav_postazione.TipoLoginEnum.No, Stazione(h, "127.0.0.3").Login_Tipo_login)
        a.Chiudi()
        b.Chiudi()
        Ferma(h)
    End Sub
    <Fact>
    Public Sub Browsing_is_charged_each_due_second_locked_when_credit_ends_and_saved_as_nav()
        Dim h As Fr_Home = Server()
        Dim id As Integer = Cliente(h, "ricco", "pass2", 1000)
        Dim a As New Peer("127.0.0.2", h.opz.Server_Porta)
        a.Connetti("PC-A")
        a.Invia(201, Cifra("ricco" & vbTab & "pass2"))
        a.Attendi(201)
        a.Attendi(209)
        ' Command 250 starts browsing, and its reply body is the id of the 'nav' movement.
        a.Invia(250, "ciao")
        Dim movId As String = a.Attendi(250)
        Dim pos As inav_postazione = Stazione(h, "127.0.0.2")
        Assert.Equal(inav_postazione.StatoConn_Enum.Navigazione, pos.Stato_Connessione)
        Assert.Equal(1, sub_db.Rec_Num(h.var.Db_Conn, "db_mov", "WHERE tipomov = 'nav' AND id = " & movId & " AND login_id = " & id))

        ' Nothing is due yet: the tick only counts down; once due, a minute is charged and sent.
        Privato(h, "Timer_Scatto_Tick")
        ' Only the login minute has been charged so far: 1000 - 5 = 995.
        Assert.Equal(995, New db_anagrafiche(h.var.Db_Conn, id, Nothing).Saldo)
        ' Login_NextScatto is a yyyyMMddHHmmss string; moving it a second into the past makes the
        ' next tick due.
        pos.Login_NextScatto = Format(Now.AddSeconds(-1), "yyyyMMddHHmmss")
        Privato(h, "Timer_Scatto_Tick")
        ' 995 - 5 = 990. The balance is sent first in 209, then saved and shown on the card as
        ' 9,90.
        Assert.StartsWith("990" & vbTab, a.Attendi(209))
        Assert.Equal(990, New db_anagrafiche(h.var.Db_Conn, id, Nothing).Saldo)
        Assert.Equal("9,90", Testo(pos.UcSch, "L_Saldo"))

        ' Credit that cannot pay the next minute locks the station; the workstation stops.
        Dim c As New db_anagrafiche(h.var.Db_Conn, id, Nothing)
        ' A balance of 3 cannot pay the next 5-cent minute, so the due tick sends 207 instead of
        ' charging.
        c.Saldo = 3
        c.Rec_Mod(h.var.Db_Conn, Nothing)
        pos.Login_NextScatto = Format(Now.AddSeconds(-1), "yyyyMMddHHmmss")
        Privato(h, "Timer_Scatto_Tick")
        Assert.Equal("", a.Attendi(207))
        ' The workstation answers 207 with 251, whose body is its browsing log. The padding is
        ' trimmed off when the file is read back below.
        a.Invia(251, "09:00:05 http://www.esempio.it/".PadRight(100))
        Pompa()
        Assert.Equal(inav_postazione.StatoConn_Enum.Connesso, pos.Stato_Connessione)
        ' The nav movement is closed with valore 10 (the login minute plus the ticked minute, 5 +
        ' 5) and an end time.
        Assert.Equal(1, sub_db.Rec_Num(h.var.Db_Conn, "db_mov", "WHERE tipomov = 'nav' AND id = " & movId & " AND valore = 10 AND dataorafine > ''"))
        ' The browsing log of the logout becomes the session's .weblog, which Registro's log reads.
        Dim weblog As String = IO.Directory.GetFiles(IO.Path.Combine(h.var.Db_Path, "sessioni"), "*-" & a.Ip & ".weblog", IO.SearchOption.AllDirectories).Single()
        Assert.Equal("09:00:05 http://www.esempio.it/", IO.File.ReadAllText(weblog).Trim())
        a.Chiudi()
        Ferma(h)
    End Sub
    ''' <summary>Logs uid in on the station, browses, ticks one due charge, stops; gives both 209 texts.</summary>
    Private Shared Function Addebiti(h As Fr_Home, a As Peer, uid As String) As String()
        a.Invia(201, Cifra(uid & vbTab & "pwd"))
        a.Attendi(201)
        Dim login As String = a.Attendi(209)
        a.Invia(250, "ciao")
        a.Attendi(250)
        Stazione(h, a.Ip).Login_NextScatto = Format(Now.AddSeconds(-1), "yyyyMMddHHmmss")
        Privato(h, "Timer_Scatto_Tick")
        Dim tick As String = a.Attendi(209)
        ' An empty 251 closes browsing before the next customer logs in on the same station.
        a.Invia(251, "")
        Return {Split(login, vbTab)(0), Split(tick, vbTab)(0)}
    End Function

    <Fact>
    Public Sub Charge_follows_the_rate_the_happy_hour_and_the_subscription()
        Dim h As Fr_Home = Server()
        ' 600 cents an hour is 10 a minute, so the balance reads 990 after login and 980 after the
        ' tick.
        Dim t As New db_anagrafiche(h.var.Db_Conn, Cliente(h, "tariffa", "pwd", 1000), Nothing)
        t.Tariffa = Tariffa(h, 600, "")
        t.Rec_Mod(h.var.Db_Conn, Nothing)

        Dim hh As New db_happyhour
        hh.Nome = "sempre" : hh.OnOff = 1
        ' Every weekday token is listed so that, as the test assumes, the happy hour applies
        ' whenever the test runs.
        hh.Descrizione = "«lun»«mar»«mer»«gio»«ven»«sab»«dom»" & vbTab & "0000" & vbTab & "2359" & vbTab & "120" & vbTab & "0" & vbTab
        Dim c As New db_anagrafiche(h.var.Db_Conn, Cliente(h, "happy", "pwd", 1000), Nothing)
        ' The rate refers to the happy hour by its new id wrapped in «», like the day tokens.
        c.Tariffa = Tariffa(h, 600, "«" & hh.Rec_Add(h.var.Db_Conn, True, Nothing) & "»")
        c.Rec_Mod(h.var.Db_Conn, Nothing)

        Dim abb As New db_tariffe
        abb.Nome = "mese" : abb.Tariffa_Tipo = 1 : abb.OnOff = 1
        ' Builds, for each day, its token followed by the same token with ":all", e.g.
        ' «lun»«lun:all».
        abb.Tariffa_Temporale = String.Join("", {"lun", "mar", "mer", "gio", "ven", "sab", "dom"}.Select(Function(g) "«" & g & "»«" & g & ":all»"))
        Dim s As New db_anagrafiche(h.var.Db_Conn, Cliente(h, "abbonato", "pwd", 1000), Nothing)
        s.Abbonamento = abb.Rec_Add(h.var.Db_Conn, True, Nothing)
        s.Rec_Mod(h.var.Db_Conn, Nothing)
        Dim v As New db_abbonamenti
        v.Anagrafica_Id = s.Id : v.Abbonamento_Id = s.Abbonamento : v.OnOff = 1
        ' The subscription runs from yesterday to 30 days ahead, so today is inside it.
        v.Validita1 = Format(Now.AddDays(-1), "yyyyMMdd") : v.Validita2 = Format(Now.AddDays(30), "yyyyMMdd")
        v.Rec_Add(h.var.Db_Conn, True, Nothing)

        Dim a As New Peer("127.0.0.2", h.opz.Server_Porta)
        a.Connetti("PC-A")
        ' 6.00 an hour is 10 a minute; the happy hour's 1.20 an hour is 2; the subscription is free.
        Assert.Equal({"990", "980"}, Addebiti(h, a, "tariffa"))
        Assert.Equal({"998", "996"}, Addebiti(h, a, "happy"))
        Assert.Equal({"abb", "abb"}, Addebiti(h, a, "abbonato"))
        ' The subscriber's two minutes leave the balance at the 1000 it started with.
        Assert.Equal(1000, New db_anagrafiche(h.var.Db_Conn, s.Id, Nothing).Saldo)
        a.Chiudi()
        Ferma(h)
    End Sub
    <Fact>
    Public Sub Operator_unlocks_for_a_customer_or_as_admin_and_locks()
        Dim h As Fr_Home = Server()
        Dim id As Integer = Cliente(h, "rossi", "pwd", 1000)
        Dim a As New Peer("127.0.0.2", h.opz.Server_Porta)
        a.Connetti("PC-A")
        Dim pos As inav_postazione = Stazione(h, "127.0.0.2")

        ' Fr_Sblocca: search, choose, unlock on the customer's balance.
        Dim f As New Fr_Sblocca
        ' The unlock form needs the station and the main form before it is shown.
        f.UcPos = pos : f.FrHome = h
        f.Show()
        ' A partial surname; Find_Filtro and then Find_Popola fill Li_Result, whose first row is
        ' selected.
        f.Controls.Find("T_Cognome", True)(0).Text = "Ross"
        f.Find_Filtro()
        f.Find_Popola()
        CType(f.Controls.Find("Li_Result", True)(0), ListView).Items(0).Selected = True
        CType(f.Controls.Find("Li_TipoSblocco", True)(0), ComboBox).SelectedIndex = 0
        CType(f.Controls.Find("Btn_Sblocca", True)(0), FxButton).PerformClick()
        ' The 205 reply starts with the customer id and surname, and 209 shows the first minute
        ' charged: 1000 - 5.
        Assert.StartsWith(id & vbTab & "Rossi" & vbTab, funz_txt.DecryptString128Bit(a.Attendi(205), funz_txt.TipoCri.Reg_File))
        Assert.StartsWith("995" & vbTab, a.Attendi(209))
        a.Invia(250, "ciao")
        a.Attendi(250)
        ' The card title is surname and name; Cliente sets Nome to the uid, hence "Rossi rossi".
        Assert.Equal("Rossi rossi", CType(pos.UcSch.Controls.Find("Pan", True)(0), FxPanel).Titolo)

        ' Lock from the card's menu: the workstation stops browsing.
        Clic(pos.UcSch, "Menu_Sblocco_Blocca")
        a.Attendi(207)
        ' The workstation acknowledges the lock with an empty 251, which brings the station back
        ' to Connesso.
        a.Invia(251, "")
        Pompa()
        Assert.Equal(inav_postazione.StatoConn_Enum.Connesso, pos.Stato_Connessione)

        ' Unlock by admin, a consumo: the first minute becomes a debt.
        Clic(pos.UcSch, "Menu_Sblocco_Admin")
        Assert.Contains(vbTab & "Amministratore" & vbTab, funz_txt.DecryptString128Bit(a.Attendi(206), funz_txt.TipoCri.Reg_File))
        ' -5 is one minute at 5 cents charged to a zero balance.
        Assert.StartsWith("-5" & vbTab, a.Attendi(209))
        Assert.Equal(inav_postazione.TipoLoginEnum.SbloccoManualeScalare, pos.Login_Tipo_login)
        a.Chiudi()
        Ferma(h)
    End Sub

    <Fact>
    Public Sub Prepaid_card_logs_in_once_sold_and_registers_a_new_customer()
        Dim h As Fr_Home = Server()
        ' The cafe's printed cards (code, series: F is 5.00); F0000001 is sold in Vendita Prepagata.
        Dim carte As String = IO.Path.Combine(Application.StartupPath, "prepagate.txt")
        ' The card file sits next to the executable, encrypted with the Pwd key, one "code TAB
        ' series TAB" line per card. Finally deletes it even when an assertion fails.
        IO.File.WriteAllText(carte, funz_txt.EncryptString128Bit("AAAA1111BBBB" & vbTab & "F0000001" & vbTab & vbCrLf & "CCCC2222DDDD" & vbTab & "F0000002" & vbTab & vbCrLf, funz_txt.TipoCri.Pwd))
        Try
            Dim v As New db_prepagate_vendita
            v.DataOra = Format(Now, "yyyyMMddHHmmss") : v.Serie = "F0000001" : v.Valore = 500
            ' The card is sold to rossi, whose own balance is 0, so its 500 is the only credit.
            v.Anagrafica = Cliente(h, "rossi", "pwd", 0)
            v.Rec_Add(h.var.Db_Conn, True, Nothing)
            Dim a As New Peer("127.0.0.2", h.opz.Server_Porta)
            a.Connetti("PC-A")
            ' Command 203 replies "error" for an unknown code and "newuser" for a known card not
            ' yet sold.
            a.Invia(203, Cifra("XXXX9999YYYY"))
            Assert.Equal("error", a.Attendi(203))
            a.Invia(203, Cifra("CCCC2222DDDD"))
            Assert.Equal("newuser", a.Attendi(203))
            a.Invia(203, Cifra("AAAA1111BBBB"))
            Assert.Contains(vbTab & "F0000001" & vbTab & vbTab & "500" & vbTab, funz_txt.DecryptString128Bit(a.Attendi(203), funz_txt.TipoCri.Reg_File))
            ' 500 - 5 for the first minute; the station is bound to the buyer's customer id.
            Assert.StartsWith("495" & vbTab, a.Attendi(209))
            Assert.Equal(v.Anagrafica, Stazione(h, "127.0.0.2").Login_Anagrafica_Id)

            ' 204: a new customer registers at another station with the unsold card.
            Dim b As New Peer("127.0.0.3", h.opz.Server_Porta)
            b.Connetti("PC-B")
            ' Command 204 carries the unsold card code followed by 20 registration fields, with
            ' the login uid second to last, which is looked up below.
            b.Invia(204, Cifra(String.Join(vbTab, {"CCCC2222DDDD", "Luca", "Bianchi", "M", "19900101", "Roma", "IT", "CI", "X1", "Comune",
                "20200101", "20300101", "Via 1", "00100", "Roma", "RM", "IT", "06", "l@b.it", "lbianchi", "pw"})))
            ' Registration is answered like a card login, with 203 and then the charge in 209.
            b.Attendi(203)
            Assert.StartsWith("495" & vbTab, b.Attendi(209))
            Dim nuovo As New db_anagrafiche(h.var.Db_Conn, "WHERE login_uid = 'lbianchi'", Nothing)
            Assert.Equal(nuovo.Id, Stazione(h, "127.0.0.3").Login_Anagrafica_Id)
            ' Registering also records the sale of F0000002 to the new customer.
            Assert.Equal(1, sub_db.Rec_Num(h.var.Db_Conn, "db_prepagate_vendita", "WHERE serie = 'F0000002' AND anagrafica = " & nuovo.Id))
            a.Chiudi()
            b.Chiudi()
            Ferma(h)
        Finally
            IO.File.Delete(carte)
        End Try
    End Sub

    <Fact>
    Public Sub Sessions_saved_at_close_are_loaded_at_the_next_start()
        Dim h As Fr_Home = Server()
        Tariffa(h, 300, "")
        Dim a As New Peer("127.0.0.2", h.opz.Server_Porta)
        a.Connetti("PC-A")
        Dim pos As inav_postazione = Stazione(h, "127.0.0.2")
        ' Starts the debt login from the server side; the workstation is told with 206 and then
        ' 209 with -5.
        pos.login_Cliente_A_Debito(0, False, 0)
        Dim sessione As String = Split(funz_txt.DecryptString128Bit(a.Attendi(206), funz_txt.TipoCri.Reg_File), vbTab)(0) & vbTab & "9"
        Assert.StartsWith("-5" & vbTab, a.Attendi(209))
        a.Invia(251, "")
        a.Attendi(250)
        Dim conn As New db_mov(h.var.Db_Conn, pos.Sessione_RecId, Nothing)
        ' Moving the start back two minutes makes the duration saved by Salva_Sessione at least
        ' 120 seconds.
        conn.DataOraInizio = Format(Now.AddMinutes(-2), "yyyyMMddHHmmss")
        conn.Rec_Mod(h.var.Db_Conn, Nothing)
        Privato(h, "Salva_Sessione")
        Assert.True(New db_mov(h.var.Db_Conn, pos.Sessione_RecId, Nothing).Durata >= 120)
        a.Chiudi()
        Ferma(h)

        ' The next start on the same databases: the station and its unpaid session are back.
        Dim h2 As New Fr_Home
        h2.var.Db_Conn = h.var.Db_Conn
        h2.var.Db_Arc_Conn = h.var.Db_Arc_Conn
        Server(10, h2)
        h2.load_Postazioni()
        Dim p2 As inav_postazione = Stazione(h2, "127.0.0.2")
        Assert.Equal(inav_postazione.StatoConn_Enum.Disconnesso, p2.Stato_Connessione)
        Assert.Equal("PC-A", Testo(p2.UcSch, "L_Nome"))
        ' L_Icona reads "pagare" for a station whose restored session is unpaid.
        Assert.Equal("pagare", Testo(p2.UcLis, "L_Icona"))

        ' The workstation connects again and hands its session back (210: the id the answer 206
        ' gave, login type a consumo): the station takes it up again.
        Dim a2 As New Peer("127.0.0.2", h2.opz.Server_Porta)
        a2.Connetti("PC-A")
        a2.Invia(210, Cifra(sessione))
        ' The server answers the handed-back session with 237 naming the administrator, then 209
        ' and a 701 "OK".
        Assert.StartsWith("-1" & vbTab & "Amministratore" & vbTab, funz_txt.DecryptString128Bit(a2.Attendi(237), funz_txt.TipoCri.Reg_File))
        a2.Attendi(209)
        Assert.Equal("OK", a2.Attendi(701))
        Assert.Equal(inav_postazione.TipoLoginEnum.SbloccoManualeScalare, p2.Login_Tipo_login)
        a2.Chiudi()
        Ferma(h2)
    End Sub
End Class
