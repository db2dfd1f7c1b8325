' Stand-in for the workstation client (VelriTecClient.exe), the program a cafe PC runs to talk to
' the station. A console program: it connects over TCP from the loopback address it is given
' (127.0.0.2, 127.0.0.3, ...; 127.0.0.1 is the station's own) to the station on 127.0.0.1, walks
' the connect and configuration handshake, answers the station's requests as inav_postazione
' expects them (an operator's unlock, 205 or 206, starts browsing by itself), and plays a customer
' from commands read on standard input, one a line:
'   login <uid> <pwd>   201, "uid<tab>pwd" encrypted with funz_txt (TipoCri.Reg_File)
'   card <code>         203, the 12-character prepaid code (dashes and spaces dropped), encrypted
'   browse              250 "ciao": browsing starts (state 4)
'   stop [log]          251 with the browsing log text, padded to 100-character records: browsing
'                       ends (state 3)
'   send <cmd> [text]   any packet, text as it stands
'   sendx <cmd> [text]  any packet, text encrypted as funz_txt does, "\t" read as a tab
'   quit                closes the connection and ends
' Every packet is printed as one line: "recv <cmd> <text>" or "sent <cmd> <text>" (tabs, CR and LF
' shown as \t \r \n; a text that decrypts with Reg_File is shown as "[dec] <clear text>"; long
' texts are cut). Other lines start with "info". A packet is [Int32 command][Int32 length][payload],
' little-endian, text in UTF-8, as in stubs/AxbsSocketLibrary.vb.
' It waits for the station and, when the connection drops, connects again until the station is
' back and walks the handshake anew; a session it was in (learnt from the station's answer to a
' login or unlock) is handed back with 210, as inav_postazione.Ricezione209.vb reads it, and browsing goes on.
' It ends on quit, on the station's close, reboot or shut down (301, 351, 352), or when refused.
' Its process is named VelriTecClient, as the program looks for the kiosk client (Fr_Home.Load.vb).
' Arguments: <local address> [port, 9074] [station name, PC-<last byte>].
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module Program

    ' The station picks its handler by this version (inav_postazione.Ricezione.vb Ricezione_Dati): 2.0.9
    ' is ricezione_dati_209.
    Private Const Versione As String = "2.0.9"

    Private client As TcpClient
    Private stream As NetworkStream
    Private ReadOnly sendLock As New Object
    Private ReadOnly outLock As New Object
    Private localIp As String
    Private nome As String
    ' The station's StatoConn_Enum values: 2 connecting, 3 connected, 4 browsing, 5 maintenance.
    Private stato As Integer = 2
    ' The code that asked for an image with "send"; the next 105-107 packet is that image.
    Private immagine As Integer = 0
    Private porta As Integer
    ' The session this PC is in, "id<tab>login type" as case 210 splits it ("" when none); the
    ' card code sent with "card"; whether browsing goes on once the session is back.
    Private sessione As String = ""
    Private carta As String = ""
    Private riprendi As Boolean = False
    ' Set when the client ends for good: it does not connect again.
    Private fine As Boolean = False

    Function Main(ByVal args() As String) As Integer
        Dim local As IPAddress = Nothing
        If args.Length < 1 OrElse Not IPAddress.TryParse(args(0), local) OrElse local.AddressFamily <> AddressFamily.InterNetwork _
            OrElse Not IPAddress.IsLoopback(local) OrElse local.Equals(IPAddress.Loopback) Then
            Console.Error.WriteLine("usage: VelriTecClient <127.0.0.x, x > 1> [port] [name]")
            Return 2
        End If
        localIp = local.ToString()
        porta = If(args.Length > 1, CInt(args(1)), 9074)
        nome = If(args.Length > 2, args(2), "PC-" & local.GetAddressBytes()(3))
        Rinomina(args)
        Collega()
        Dim t As New Thread(AddressOf Ricevi)
        t.IsBackground = True
        t.Start()

        Do
            Dim riga As String = Console.In.ReadLine()
            If riga Is Nothing Then
                ' Without input it goes on answering the station until the connection ends.
                Scrivi("info stdin closed")
                Thread.Sleep(Timeout.Infinite)
            End If
            riga = riga.Trim()
            If riga = "" Then Continue Do
            Dim parti() As String = riga.Split(New Char() {" "c}, 2)
            Dim resto As String = If(parti.Length > 1, parti(1), "")
            Select Case LCase(parti(0))
                Case "login"
                    ' inav_postazione.Ricezione209.vb case 201: Split(Decrypt(dati, Reg_File), vbTab), uid then pwd.
                    Dim up() As String = resto.Split(New Char() {" "c}, 2)
                    Invia(201, funz_txt.EncryptString128Bit(up(0) & vbTab & If(up.Length > 1, up(1), ""), funz_txt.TipoCri.Reg_File))
                Case "card"
                    ' inav_postazione_process.vb login_Prepagata reads three groups of four characters.
                    carta = resto.Replace("-", "").Replace(" ", "")
                    Invia(203, funz_txt.EncryptString128Bit(carta, funz_txt.TipoCri.Reg_File))
                Case "browse"
                    stato = 4
                    Invia(250, "ciao")
                Case "stop"
                    stato = 3
                    sessione = ""
                    ' inav_postazione reads the log in records of 100 characters.
                    Invia(251, resto.PadRight(((resto.Length + 99) \ 100) * 100))
                Case "send", "sendx"
                    Dim ct() As String = resto.Split(New Char() {" "c}, 2)
                    Dim cmd As Integer
                    If Not Integer.TryParse(ct(0), cmd) Then
                        Scrivi("info bad command code: " & riga)
                        Continue Do
                    End If
                    Dim testo As String = If(ct.Length > 1, ct(1), "")
                    If LCase(parti(0)) = "sendx" Then testo = funz_txt.EncryptString128Bit(testo.Replace("\t", vbTab), funz_txt.TipoCri.Reg_File)
                    Invia(cmd, testo)
                Case "quit"
                    Scrivi("info quit")
                    fine = True
                    client.Close()
                    Return 0
                Case Else
                    Scrivi("info unknown command: " & riga)
            End Select
        Loop
    End Function

    ' The program finds the kiosk client by its process name, which Mono reads from the path of the
    ' process's executable (/proc/<pid>/exe): unless already so, the client runs again, as the same
    ' process with the same input and output, through a link to the runtime named VelriTecClient.
    Private Sub Rinomina(ByVal args() As String)
        Dim runtime As String = Mono.Unix.UnixPath.ReadLink("/proc/self/exe")
        If IO.Path.GetFileName(runtime) = "VelriTecClient" Then Exit Sub
        Dim link As String = IO.Path.Combine(IO.Path.GetTempPath(), "velritec-client", "VelriTecClient")
        If Not IO.File.Exists(link) Then
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(link))
            ' A hard link keeps the name; across file systems, a copy.
            If Mono.Unix.Native.Syscall.link(runtime, link) <> 0 Then
                IO.File.Copy(runtime, link)
                Mono.Unix.Native.Syscall.chmod(link, Mono.Unix.Native.FilePermissions.ACCESSPERMS)
            End If
        End If
        Dim argv As New List(Of String) From {link, Reflection.Assembly.GetExecutingAssembly().Location}
        argv.AddRange(args)
        Mono.Unix.Native.Syscall.execv(link, argv.ToArray())
    End Sub

    ' Connects from the local address, trying again every 2 seconds until the station listens.
    Private Sub Collega()
        Do
            Try
                client = New TcpClient(New IPEndPoint(IPAddress.Parse(localIp), 0))
                client.Connect(IPAddress.Loopback, porta)
                stream = client.GetStream()
                Scrivi("info connected " & localIp & " -> 127.0.0.1:" & porta)
                Exit Sub
            Catch ex As Exception
                Scrivi("info waiting for the station: " & ex.Message)
                Thread.Sleep(2000)
            End Try
        Loop
    End Sub

    ' Reads packets; when the connection ends, connects again, unless the client ends.
    Private Sub Ricevi()
        Do
            Try
                Do
                    Dim head As Byte() = Leggi(8)
                    If head Is Nothing Then Exit Do
                    Dim data As Byte() = Leggi(BitConverter.ToInt32(head, 4))
                    If data Is Nothing Then Exit Do
                    Gestisci(BitConverter.ToInt32(head, 0), data)
                Loop
            Catch ex As Exception
                ' The connection dropped or was closed here.
            End Try
            Scrivi("info closed")
            If fine Then Environment.Exit(0)
            client.Close()
            Collega()
        Loop
    End Sub

    Private Function Leggi(ByVal n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Dim got As Integer = 0
        While got < n
            Dim r As Integer = stream.Read(b, got, n - got)
            If r <= 0 Then Return Nothing
            got += r
        End While
        Return b
    End Function

    ' What the station expects back for each packet (inav_postazione.Ricezione209.vb ricezione_dati_209).
    Private Sub Gestisci(ByVal cmd As Integer, ByVal data As Byte())
        If cmd = 302 Then
            ' Update: the new client program, as bytes.
            Dim path As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "VelriTecClient.update.exe")
            IO.File.WriteAllBytes(path, data)
            Scrivi("recv 302 file " & path & " (" & data.Length & " bytes)")
            Exit Sub
        End If
        Dim testo As String = Encoding.UTF8.GetString(data)
        Scrivi("recv " & cmd & " " & Mostra(testo))
        Select Case cmd
            Case 1
                ' "ok" from Postazione_InConnessione (inav_postazione.vb); "clientfull" is a refusal.
                ' ric_Connessione (inav_postazione.Ricezione.vb) splits on "\": ip, name, mac, version, os, pc name.
                If testo = "clientfull" Then fine = True
                If testo = "ok" Then
                    Invia(2, localIp & "\" & nome & "\" & MacDa(localIp) & "\" & Versione & "\" & Environment.OSVersion.ToString() & "\" & Environment.MachineName)
                End If
            Case 105 To 107, 155 To 157
                ' "len:N" offers an image: "send" asks for it, anything else skips it. The image
                ' itself always comes as 105-107, and is acknowledged with the code that asked.
                If immagine <> 0 AndAlso cmd <= 107 AndAlso Not testo.StartsWith("len:") Then
                    Invia(immagine, "ok")
                    immagine = 0
                ElseIf testo.StartsWith("len:") AndAlso Val(Mid(testo, 5)) > 0 Then
                    immagine = cmd
                    Invia(cmd, "send")
                Else
                    Invia(cmd, "ok")
                End If
            Case 100 To 116, 150 To 166
                ' Configuration (100-116) and appearance refresh (150-166): each is acknowledged
                ' with its own code, and the station sends the next one.
                Invia(cmd, "ok")
            Case 10
                ' End of configuration; the station then marks the workstation connected and pings.
                ' A session from before the station went away is handed back (case 210: customer
                ' id or card code, login type); its answer ends with 701.
                riprendi = (stato = 4)
                stato = 3
                Invia(10, "ok")
                If sessione <> "" Then Invia(210, funz_txt.EncryptString128Bit(sessione, funz_txt.TipoCri.Reg_File))
            Case 701
                If riprendi Then
                    stato = 4
                    Invia(250, "ciao")
                End If
            Case 20
                Invia(21, CStr(stato))
            Case 201, 203
                ' A login the station accepted: the customer's id (201, password, login type 2),
                ' or the card sent (203, prepaid, type 4).
                Dim id As String = Sessione_Da(testo)
                If id <> "" Then sessione = If(cmd = 201, id & vbTab & "2", carta & vbTab & "4")
            Case 205, 206
                ' The operator unlocked this PC for a customer (on credit, type 8, or a consumo,
                ' type 9): it browses.
                If testo <> "error" Then
                    sessione = Sessione_Da(testo) & vbTab & If(cmd = 205, "8", "9")
                    stato = 4
                    Invia(250, "ciao")
                End If
            Case 207
                ' Lock (credit or time over, or the operator): browsing ends.
                If stato = 4 Then
                    stato = 3
                    sessione = ""
                    Invia(251, "")
                End If
            Case 252
                stato = 5
                Invia(252, "ok")
            Case 253
                stato = 3
                Invia(253, "ok")
            Case 260
                Invia(260, Processi())
            Case 301, 351, 352
                ' Close the client, reboot, shut down: acknowledged, then this client goes away.
                Invia(cmd, "ok")
                fine = True
                client.Close()
            Case 261
                ' Asks to end a process by name; the stand-in ends nothing on this machine.
        End Select
    End Sub

    Private Sub Invia(ByVal cmd As Integer, ByVal testo As String)
        Dim data As Byte() = Encoding.UTF8.GetBytes(testo)
        Dim packet(7 + data.Length) As Byte
        BitConverter.GetBytes(cmd).CopyTo(packet, 0)
        BitConverter.GetBytes(data.Length).CopyTo(packet, 4)
        data.CopyTo(packet, 8)
        Try
            SyncLock sendLock
                ' Printed first, so the line comes before any reply's line.
                Scrivi("sent " & cmd & " " & Mostra(testo))
                stream.Write(packet, 0, packet.Length)
            End SyncLock
        Catch ex As Exception
            Scrivi("info send failed " & cmd & ": " & ex.Message)
        End Try
    End Sub

    ' The customer id, first field of an accepted login's encrypted answer; "" for a refusal.
    Private Function Sessione_Da(ByVal testo As String) As String
        Try
            Dim d As String = funz_txt.DecryptString128Bit(testo, funz_txt.TipoCri.Reg_File)
            If d.Contains(vbTab) Then Return d.Split(CChar(vbTab))(0)
        Catch ex As Exception
            ' Not encrypted: "error", "nocredito", ...
        End Try
        Return ""
    End Function

    ' This machine's process names, one a line, as Fr_Processi splits them.
    Private Function Processi() As String
        Dim nomi As New List(Of String)
        For Each p As Process In Process.GetProcesses()
            Try
                nomi.Add(p.ProcessName)
            Catch ex As Exception
                ' The process ended meanwhile.
            End Try
        Next
        Return String.Join(vbCrLf, nomi)
    End Function

    ' A locally administered MAC made from the address, so each workstation has its own.
    Private Function MacDa(ByVal ip As String) As String
        Dim b() As Byte = IPAddress.Parse(ip).GetAddressBytes()
        Return "02:00:" & String.Join(":", Array.ConvertAll(b, Function(x) x.ToString("X2")))
    End Function

    Private Function Mostra(ByVal t As String) As String
        If t.Length >= 24 AndAlso t.Length Mod 4 = 0 AndAlso Text.RegularExpressions.Regex.IsMatch(t, "^[A-Za-z0-9+/]+=*$") Then
            Try
                Dim d As String = funz_txt.DecryptString128Bit(t, funz_txt.TipoCri.Reg_File)
                If d <> "" AndAlso Not Text.RegularExpressions.Regex.IsMatch(d, "[\x00-\x08\x0B\x0C\x0E-\x1F\x7F-\uFFFF]") Then t = "[dec] " & d
            Catch ex As Exception
                ' Not encrypted text.
            End Try
        End If
        Dim n As Integer = t.Length
        If n > 300 Then t = t.Substring(0, 300)
        t = t.Replace(vbTab, "\t").Replace(vbCr, "\r").Replace(vbLf, "\n")
        If n > 300 Then t &= "...(" & n & " chars)"
        Return t
    End Function

    Private Sub Scrivi(ByVal riga As String)
        SyncLock outLock
            Console.Out.WriteLine(riga)
            Console.Out.Flush()
        End SyncLock
    End Sub

End Module
