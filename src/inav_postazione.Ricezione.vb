Option Strict Off
Option Explicit On

Partial Public Class inav_postazione

    '####################################################################################################################################
    '####################################################################################################################################
    '****************************************************************************************************************************
    '****************************************************************************************************************************
    ' Ricezione_Dati : vengono gestiti i vari messaggi ricevuti -----------------------------------------------------------------
    '****************************************************************************************************************************
    '****************************************************************************************************************************
    '#####################################################################################################################################
    '#####################################################################################################################################
    Public Sub Ricezione_Dati(ByVal azione As Integer, ByVal dati As String)
        ' Every message is logged with its action code before dispatch, whatever the version.
        FrHome.test_AddLine(Postazione_Ip, "ric = " & azione & " -> " & dati)
        ' The client version picks the handler. 2.0.4 to 2.0.7 share the 206 handler. An unknown
        ' or unset version, such as a message before any connection, goes to the 209 handler.
        Select Case Postazione_VerClient
            Case "2.0.4"
                ricezione_dati_206(azione, dati)
            Case "2.0.5"
                ricezione_dati_206(azione, dati)
            Case "2.0.6"
                ricezione_dati_206(azione, dati)
            Case "2.0.7"
                ricezione_dati_206(azione, dati)
            Case "2.0.8"
                ricezione_dati_208(azione, dati)
            Case "2.0.9"
                ricezione_dati_209(azione, dati)
            Case Else
                ricezione_dati_209(azione, dati)
        End Select
        Debug.WriteLine(Postazione_VerClient)
    End Sub

    '****************************************************************************************************************************
    '****************************************************************************************************************************
    ' FUNZIONI PRIVATE
    '****************************************************************************************************************************
    '****************************************************************************************************************************
    '-----------------------------------------------------------------------------------------------------------------------
    ' Ricezione login 
    '      definisce il tipo di login effettuato e segnala lo stato di connesso se associato ------------------------------
    '-----------------------------------------------------------------------------------------------------------------------
    '-----------------------------------------------------------------------------------------------------------------------
    ' connessione    : pos_id
    '                : pc_ip
    '                : pc_nome_pers
    '                : pc_Mac_add --> id_client !!!!!!
    '                : account id
    '                : account login
    '                : account nome
    '                : account cognome
    '                : account tipo (0=no, 1=utente, 2=Amministratore, 3=SuperUser
    '-----------------------------------------------------------------------------------------------------------------------
    ' 1001 = connessione : pc_ip | pc_mac_add | pc_nome_pers | pc_os | pc_nome | ver_client | account id | account utente | account password | account nome | account cognome | account tipo
    ' 1002 = disconnessione : 
    ' 1003 = login : account id | account utente | account password | account nome | account cognome | account tipo
    ' 1004 = logout : 
    ' 1005 = errore login : account id | account utente | account password | account nome | account cognome | account tipo ---> errore login
    '-----------------------------------------------------------------------------------------------------------------------
    Private Sub ric_Connessione(ByVal dati As String)
        ' Login type is reset and the state set to connecting before parsing, so a reconnect never
        ' inherits the previous login.
        Login_Tipo_login = TipoLoginEnum.No
        Stato_Connessione = StatoConn_Enum.InConnessione
        ' Six backslashes are appended so the split always yields at least seven elements. A
        ' message with fewer fields then reads the missing ones as empty strings instead of
        ' failing on ris(4) or ris(5). Empty dati gives seven empty elements.
        Dim ris As Array = Split(dati & "\\\\\\", "\")
        ' controllo il valore IP
        Dim tmp2 As Array = Split((ris(0)), ".")
        ' Station fields are replaced only when the first field has exactly four dot-separated
        ' parts. Otherwise every field, including the client version used for dispatch, keeps its
        ' previous value. The parts themselves are not checked as numbers.
        If UBound(tmp2) = 3 Then
            Postazione_Ip = (ris(0))                    'pc_ip
            Postazione_NomePcPers = (ris(1))            'pc_nome_pers
            Postazione_MacAdd = (ris(2))                'pc_Mac_add
            Postazione_VerClient = (ris(3))             'ver dello client
            Postazione_Os = (ris(4))                    'so
            Postazione_NomePcOs = (ris(5))              'pc_nomeo
        End If
        ' se in modalità kiosk NON connetto la postazione da questo pc
        If FrHome.isKiosk Then
            ' In kiosk mode, a station on the server's own address or on loopback is this machine
            ' itself. The main form is hidden and sc is stopped, but the session record below is
            ' still written.
            If Postazione_Ip = FrHome.var.srv_ip Or Postazione_Ip = "127.0.0.1" Then
                ' nascondo la form qua per evitare che venga più volte nascosta quando più postazioni si connettono
                FrHome.ShowInTaskbar = False
                FrHome.Visible = False
                FrHome.sc.Arresta()
            End If
        End If
        '
        '
        ' Generazione del record "connessione nel DB"
        Dim mysessione As New db_mov
        mysessione.TipoMov = "pos_conn"
        ' Start and end get the same 14-digit stamp, year first, so text order matches time order.
        ' Duration is 0 at connection.
        mysessione.DataOraInizio = Format(Now, "yyyyMMddHHmmss")
        mysessione.DataOraFine = Format(Now, "yyyyMMddHHmmss")
        mysessione.Durata = 0
        mysessione.Catena_Id = 0
        mysessione.Filiale_Id = 0
        ' This stays 0 until Salva has added the station record and stored its id.
        mysessione.Pos_Id = Postazione_IdRec
        mysessione.Pos_Ip = Postazione_Ip
        mysessione.Pos_Nome = Postazione_NomePcPers
        mysessione.User_Id = FrHome.var.Login_Id
        mysessione.Login_Tipo = 0
        mysessione.Login_Id = 0
        mysessione.Login_Txt = ""
        mysessione.Valore = 0
        mysessione.Tariffa = 0
        mysessione.Extra = ""
        mysessione.Pagato = 0
        mysessione.OnOff = 1
        ' The returned id is kept so later messages of this session can refer to the same record.
        Sessione_RecId = mysessione.Rec_Add(FrHome.var.Db_Conn, True, Nothing)
        ' aggiornamento campi nella form di gestione selezionata
        If Not IsNothing(UcSch) Then UcSch.Aggiorna_Stato()
        If Not IsNothing(UcSch) Then UcSch.Aggiorna_Info()
        If Not IsNothing(UcLis) Then UcLis.Aggiorna_Stato()
        If Not IsNothing(UcLis) Then UcLis.Aggiorna_Info()
    End Sub
    '****************************************************************************************************************************
    '****************************************************************************************************************************
    ' FUNZIONI PUBBLICHE
    '****************************************************************************************************************************
    '****************************************************************************************************************************
    '-----------------------------------------------------------------------------------------------------------------------
    ' Salva
    '      aggiunta della postazione connessa nel db se già non esistente
    '      aggiornamento delle informazioni della postazione se già esistente
    '-----------------------------------------------------------------------------------------------------------------------
    ' db.postazioni
    '     pos_id -> gestito dallo stesso db
    '     pos_nome -> da definire a apriori dato che non abbiamo riferimento preciso con i database
    '     pos_status -> memorizzare l'ultimo stato memorizzato dalla postazione
    '     pos_ip -> indirizzo ip della postazione
    '     pos_mac_add -> indirizzo mac della postazione (inserito nel licensing)
    '     pos_client_id_code -> codice del client della postazione (attuale mac_add+info+cognome+nome_utente+antivirus)
    '     pos_client_name -> cognome + nome dell'utente che ha effettuato l'ultimo login
    '     pos_cpu_info -> info dell'hardware della macchina
    '     pos_os_info -> info dell'os della macchina
    '     pos_pc_name -> nome della macchina
    '     pos_style -> stile grafico del programma (bianco / verde / ecc..)
    '     OnOff -> 1=attivo, 0=non attivo
    '-----------------------------------------------------------------------------------------------------------------------
    Public Sub Salva()
        ' The same four-part address check as on connection. Nothing is saved while the address is
        ' missing or malformed.
        Dim tmp2 As Array = Split((Postazione_Ip), ".")
        If UBound(tmp2) = 3 Then
            Dim my As New db_postazioni
            ' An existing station is loaded first and then the fields below are overwritten. With
            ' id 0 a new record is built.
            If Postazione_IdRec > 0 Then
                my.Id = Postazione_IdRec
                my.Rec_Find(FrHome.var.Db_Conn, Nothing)
            End If
            my.Client_Id = 0
            my.Client_Nome = Postazione_NomePcPers
            my.Pc_IP = Postazione_Ip                            ' pc_ip
            my.Pc_MacAdd = Postazione_MacAdd
            my.Pc_Versione = Postazione_VerClient
            my.Pc_Info = Postazione_Os                          ' pc_os
            my.Pc_Nome = Postazione_NomePcOs
            my.Pc_Stile = FrHome.var.Asp.Id                ' pc_style
            my.OnOff = 1
            ' After the first insert Postazione_IdRec holds the new id, so later calls update that
            ' record instead of adding another.
            If Postazione_IdRec > 0 Then
                my.Rec_Mod(FrHome.var.Db_Conn, Nothing)
            Else
                Postazione_IdRec = my.Rec_Add(FrHome.var.Db_Conn, True, Nothing)
            End If
        End If
    End Sub

End Class
