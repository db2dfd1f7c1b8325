' Holds the server-side state of one client workstation: its socket handle, network identity,
' logged-in customer, login and session data, subscription and print data. Connection events
' (accepted, refused, stopped) fill these fields, send a short reply through FrHome.SockLib and
' set Stato_Connessione, whose setter refreshes the workstation's card and list row when the value
' changes. Accepting a connection also writes the workstation's database record, inserting it the
' first time and updating it later. Outgoing messages go through Invia_Dati or Invia_Byte, which
' fill the socket buffer for the stored handle and then send a packet tagged with an action code.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows.Forms
Imports System.Threading
Imports System.Drawing

Partial Public Class inav_postazione
    Public FrHome As Fr_Home
    Public Db_pri As New Fr_Home

    Public last_pong As Date

    Public UcLis As uc_postazione_list
    Public UcSch As uc_postazione_sch
    ''' <summary>
    ''' Holds db_mov items; Controllo_Cassa casts each entry to db_mov, so anything else stored here
    ''' makes that cast fail.
    ''' </summary>
    Public Arr_Cassa As New ArrayList
    Public Arr_CassaDb As New ArrayList

    ''' <summary>
    ''' Starts at -1 so that the first assignment of any enum member whose value is not -1 counts as
    ''' a change and triggers a refresh.
    ''' </summary>
    Dim _StatoConn As StatoConn_Enum = -1
    Property Stato_Connessione() As StatoConn_Enum
        Get
            Return _StatoConn
        End Get
        Set(ByVal value As StatoConn_Enum)
            ' The refresh runs only on an actual change: setting the same state twice repaints
            ' nothing.
            If _StatoConn <> value Then
                _StatoConn = value
                Aggiornat_SchedaPostazione()
            End If
        End Set
    End Property

    Public connetti_client As Boolean = False

    Dim invia_cambio As Boolean = False

    Public Postazione_aHandle As Integer = 0
    ''' <summary>
    ''' -2, like any value of 0 or less, means no database record yet; Postazione_InConnessione then
    ''' inserts one and stores the returned id here.
    ''' </summary>
    Public Postazione_IdRec As Integer = -2
    Public Postazione_Ip As String = ""
    Public Postazione_MacAdd As String = ""
    ''' <summary>
    ''' Default only; Postazione_InConnessione and Postazione_Rifiutato overwrite it with the port
    ''' of the incoming connection.
    ''' </summary>
    Public Postazione_Porta As Integer = 9074
    Public Postazione_NomePcOs As String = ""
    Public Postazione_NomePcPers As String = ""
    Public Postazione_VerClient As String = ""
    Public Postazione_VerOk As Boolean = True
    Public Postazione_Os As String = ""
    Public Postazione_Tipo As Integer = 0
    Public Postazione_Stile As Integer = 0
    Public Postazione_Sessione_Id As Integer = 0
    Public Postazione_NumLogin As Integer = 0
    Public Postazione_IsKiosk As Boolean = False

    Public Postazione_ora_apertura As Integer
    Public Postazione_min_apertura As Integer
    Public Postazione_ora_chiusura As Integer
    Public Postazione_min_chiusura As Integer


    ''''''''cliente anagrafica
    Public Cliente_Cognome As String = ""
    Public Cliente_Nome As String = ""
    Public Cliente_Tariffa As Integer = 0
    Public Cliente_Abbonamenti As Integer = 0
    Public Cliente_Sicurezza As Integer = 0
    Public Cliente_Extra As Integer = 0
    Public Cliente_SaldoAtt As Integer = 0 ' In minuti
    Public Cliente_SaldoGo As Integer = 0  ' In minuti
    Public Cliente_Speso As Integer = 0  ' In minuti
    Public Cliente_Limite As Integer = 0  ' In minuti

    Public Cliente_Db_Tar As db_tariffe = Nothing
    Public Cliente_Db_Abb As db_tariffe = Nothing
    Public Cliente_Db_Sic As db_sicurezza = Nothing
    Public Cliente_Db_Ser As db_servizi = Nothing
    Public Cliente_ArrHap As New ArrayList
    Public Cliente_gruppo As String = ""
    Public Cliente_id As Integer = 0

    ''''''''login
    Public Login_Tipo_login As TipoLoginEnum = TipoLoginEnum.No
    Public Login_Catena_Id As Integer = 0
    Public Login_Filiale_Id As Integer = 0
    Public Login_User_Id As Integer = 0
    Public Login_Anagrafica_Id As Integer = 0
    Public Login_SmartCard_Id As Integer = 0
    Public Login_Prepagata_Id As Integer = 0
    Public Login_TimeMax As Integer = 0
    Public Login_AConsumo As Boolean = False
    Public Login_MovId As Integer = 0
    Public Login_NextScatto As String = ""

    Public Login_Inizio As String = ""
    Public Login_Fine As String = ""
    Public Login_FinePrevista As String = ""
    Public Login_Durata As Integer = 0
    Public Login_ExtraTxt As String = ""
    Public Login_ExtraVal As Integer = 0
    Public Login_Sicurezza_OnOff As String = "on"
    Public Sessione_RecId As Integer = 0
    Public Login_tessera As String = ""

    Public Cliente_stampa As Integer = 0   'per avisare la postazione di stampare dopo la conclusione del login
    Public Cliente_num_stampa As Integer = 0	'per avisare la postazione di stampare dopo la conclusione del login
    Public Stampa_report As Boolean = False

    ''''''''Abbonamento attivo
    Public Abbonamento_Attivo As Integer = 0  ' id 
    Public Abbonamento_Max As Integer = 0   'minutes
    Public Abbonamento_Usato As Integer = 0  ' In minuti 
    Public Abbonamento_DataOraVal As Date

    '''''''''''''''''memorizza la sessione od il disastro
    Public comodo_Login_Catena_Id As Integer = 0
    Public comodo_Login_Filiale_Id As Integer = 0
    Public comodo_Postazione_NomePcPers As String = "" ''' serve me in logui 
    Public comodo_Postazione_Ip As String = "" ''' serve me in logui 
    Public comodo_Postazione_IdRec As Integer = -2 ''' serve me in logui 
    Public comodo_Cliente_Tariffa As Integer = 0
    Public comodo_Login_inizio As Single

    Public stampa_testo As String
    Public stampa_nome_stampante As String
    Public stampa_copie As String
    Public stampa_posizioni As New ArrayList

    Public ThreadView As System.Threading.Thread

    Public Sub Postazione_InConnessione(ByVal aHandle As Integer, ByVal ip As String, ByVal porta As Integer)
        ' The connection is opened before the Try, so if Open fails no field changes and no reply
        ' is sent; once open, the Finally closes it even when a socket or record call throws.
        Dim conn As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
        conn.Open()
        Try
        Postazione_aHandle = aHandle
        Postazione_Ip = ip
        Postazione_Porta = porta
        Debug.WriteLine("in conn")
        ' Acceptance is answered with text "ok" under action 1; a refusal uses the same action
        ' with "clientfull", so the client tells them apart by the text alone.
        FrHome.SockLib.TextToBuffer(Postazione_aHandle, "ok")
        FrHome.SockLib.SendPacket(Postazione_aHandle, 1)
        Login_Tipo_login = TipoLoginEnum.No
        Stato_Connessione = StatoConn_Enum.InConnessione
        Dim rec As New db_postazioni
        ' The existing record is loaded only when an id is known; its identity fields are then
        ' overwritten either way, with Client_Id reset to 0 and Pc_Stile and OnOff set to 1.
        If Postazione_IdRec > 0 Then
            rec.Id = Postazione_IdRec
            rec.Rec_Find(FrHome.var.Db_Conn, conn)
        End If
        rec.Client_Id = 0
        rec.Client_Nome = Postazione_NomePcPers
        rec.Pc_IP = Postazione_Ip
        rec.Pc_MacAdd = Postazione_MacAdd
        rec.Pc_Versione = Postazione_VerClient
        rec.Pc_Info = Postazione_Os
        rec.Pc_Nome = Postazione_NomePcPers
        rec.Pc_Stile = 1
        rec.OnOff = 1
        If Postazione_IdRec > 0 Then
            rec.Rec_Mod(FrHome.var.Db_Conn, conn)
        Else
            ' Storing the returned id makes the next connection of this workstation take the
            ' update branch instead of adding a second record.
            Postazione_IdRec = rec.Rec_Add(FrHome.var.Db_Conn, True, conn)
        End If
        Finally
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Unlike acceptance, a refusal touches no database record and leaves Postazione_IdRec as it
    ''' is.
    ''' </summary>
    Public Sub Postazione_Rifiutato(ByVal aHandle As Integer, ByVal ip As String, ByVal porta As Integer)
        Postazione_aHandle = aHandle
        Postazione_Ip = ip
        Postazione_Porta = porta
        FrHome.SockLib.TextToBuffer(Postazione_aHandle, "clientfull")
        FrHome.SockLib.SendPacket(Postazione_aHandle, 1)
        Login_Tipo_login = TipoLoginEnum.No
        Stato_Connessione = StatoConn_Enum.Rifiutato
    End Sub

    Public Sub Postazione_Arresto()
        FrHome.test_AddLine(Postazione_Ip, "connessione arrestata")
        ' The handle is cleared first, then the workstation and browsing sessions are saved, and
        ' only then the state becomes Disconnesso, which refreshes the controls through the
        ' property setter.
        Postazione_aHandle = 0
        Salva_Sessione_Postazione()
        Salva_Sessione_Navigazione("", True)
        Login_Tipo_login = TipoLoginEnum.No
        Stato_Connessione = StatoConn_Enum.Disconnesso
        If FrHome.isKiosk Then
            ' In kiosk mode the main form is brought back only when the workstation that stopped
            ' is the server machine itself, matched by its configured IP or by the loopback
            ' address.
            If Postazione_Ip = FrHome.var.srv_ip Or Postazione_Ip = "127.0.0.1" Then
                FrHome.ShowInTaskbar = True
                FrHome.Visible = True
                FrHome.sc.Avvia()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Scans Arr_Cassa in order and stops at the first movement with Pagato = 0, painting the card
    ''' button maroon/red and the list icon red with "pagare". For movements with Pagato 1, 0, 1 the
    ''' loop exits at the second. If none is unpaid, including an empty list, the colours are reset
    ''' and the icon takes the background of L_Inizio.
    ''' </summary>
    Public Sub Controllo_Cassa()
        Dim mov As db_mov
        For i As Integer = 0 To Arr_Cassa.Count - 1
            mov = CType(Arr_Cassa(i), db_mov)
            If mov.Pagato = 0 Then
                If Not IsNothing(UcSch) Then UcSch.Btn_Cassa.Gradient_Color = Color.Maroon
                If Not IsNothing(UcSch) Then UcSch.Btn_Cassa.Gradient_OverColor = Color.Red
                If Not IsNothing(UcLis) Then UcLis.L_Icona.BackColor = Color.Red
                If Not IsNothing(UcLis) Then UcLis.L_Icona.Text = "pagare"
                Exit Sub
            End If
        Next
        If Not IsNothing(UcSch) Then UcSch.Btn_Cassa.Gradient_Color = Color.Black
        If Not IsNothing(UcSch) Then UcSch.Btn_Cassa.Gradient_OverColor = Color.DimGray
        If Not IsNothing(UcLis) Then UcLis.L_Icona.BackColor = UcLis.L_Inizio.BackColor
        If Not IsNothing(UcLis) Then UcLis.L_Icona.Text = ""
    End Sub

    ''' <summary>
    ''' Refreshes this workstation's card (UcSch) and its row in the list (UcLis): state, credit
    ''' and info.
    ''' </summary>
    Public Sub Aggiornat_SchedaPostazione()
        If Not IsNothing(UcSch) Then
            UcSch.Aggiorna_Stato()
            UcSch.Aggiorna_Credito()
            UcSch.Aggiorna_Info()
        End If
        If Not IsNothing(UcLis) Then
            UcLis.Aggiorna_Stato()
            UcLis.Aggiorna_Credito()
            UcLis.Aggiorna_Info()
        End If
    End Sub

    Public Sub Invia_Dati(ByVal azione As Integer, ByVal dati As String)
        ' Each send is logged under the workstation IP before the buffer is filled; the text must
        ' be in the handle's buffer before SendPacket sends it under the action code.
        FrHome.test_AddLine(Postazione_Ip, "inv = " & CStr(azione) & " -> " & dati)
        FrHome.SockLib.TextToBuffer(Postazione_aHandle, dati)
        FrHome.SockLib.SendPacket(Postazione_aHandle, azione)
    End Sub

    ''' <summary>
    ''' Same sequence as Invia_Dati, but the payload is raw bytes and the log line omits the
    ''' content.
    ''' </summary>
    Public Sub Invia_Byte(ByVal azione As Integer, ByVal bytes() As Byte)
        FrHome.test_AddLine(Postazione_Ip, "inv = " & CStr(azione) & " -> inviato byte")
        FrHome.SockLib.BytesToBuffer(Postazione_aHandle, bytes)
        FrHome.SockLib.SendPacket(Postazione_aHandle, azione)
    End Sub

    ''' <summary>
    ''' Opens a new connection on each call and returns the Ip_ping field of the db_aspetto record
    ''' with Id 1.
    ''' </summary>
    Public Function host_Ping() As String
        Dim asp As db_aspetto
        Dim ip As String
        Dim conn As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
        conn.Open()
        asp = New db_aspetto
        asp.Id = 1
        asp.Rec_Find(FrHome.var.Db_Conn, conn)
        ip = asp.Ip_ping
        conn.Close()
        Return ip
    End Function

    ''' <summary>
    ''' The handlers for actions 200 to 204 have empty bodies, so data arriving with these codes
    ''' changes no state here.
    ''' </summary>
    Public Sub ricezione_dati_200(ByVal azione As Integer, ByVal dati As String)
    End Sub

    Public Sub ricezione_dati_201(ByVal azione As Integer, ByVal dati As String)
    End Sub

    Public Sub ricezione_dati_202(ByVal azione As Integer, ByVal dati As String)
    End Sub

    Public Sub ricezione_dati_203(ByVal azione As Integer, ByVal dati As String)
    End Sub

    Public Sub ricezione_dati_204(ByVal azione As Integer, ByVal dati As String)
    End Sub

End Class
