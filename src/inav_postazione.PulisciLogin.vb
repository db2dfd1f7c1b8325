' Detects a station whose last pong is older than 30 seconds and tears down its session by
' resetting the client and login fields on this object. If the station was navigating, the login
' is wiped before Carica_Sessione_Cassa runs. In every timed-out state, the station session is
' then saved and the station marked disconnected. The reset first copies catena, filiale, PC name,
' IP, record id and tariff into comodo_ fields, so those values survive after the originals are
' zeroed.
Partial Public Class inav_postazione









    Private Sub Pulisci_Login()

        comodo_Login_Catena_Id = Login_Catena_Id
        comodo_Login_Filiale_Id = Login_Filiale_Id
        comodo_Postazione_NomePcPers = Postazione_NomePcPers
        comodo_Postazione_Ip = Postazione_Ip
        comodo_Postazione_IdRec = Postazione_IdRec
        comodo_Cliente_Tariffa = Cliente_Tariffa

        Cliente_Abbonamenti = 0


        Cliente_Cognome = ""

        Cliente_Extra = 0

        Cliente_Nome = ""

        Cliente_SaldoAtt = 0
        Cliente_SaldoGo = 0
        Cliente_Speso = 0

        Cliente_Sicurezza = 0

        Cliente_Tariffa = 0

        Cliente_id = 0
        Cliente_gruppo = 0


        Login_Sicurezza_OnOff = "on"

        Login_MovId = 0
        Login_NextScatto = ""
        Login_Inizio = ""
        Login_Fine = ""
        Login_FinePrevista = ""
        Login_Durata = 0

        Login_ExtraTxt = ""
        Login_ExtraVal = 0

        Login_Tipo_login = TipoLoginEnum.No

        Login_User_Id = 0
        Login_Anagrafica_Id = 0

        Login_Prepagata_Id = 0
        Login_SmartCard_Id = 0

        Cliente_stampa = 0
        Cliente_num_stampa = 0


        Cliente_Db_Tar = Nothing
        Cliente_Db_Abb = Nothing
        Cliente_Db_Sic = Nothing
        Cliente_Db_Ser = Nothing
        Cliente_ArrHap.Clear()

    End Sub

    Public Sub Controlla_Pong()
        ' DateDiff counts whole-second boundaries, so with last_pong at 10:00:00 this fires at
        ' 10:00:31 (31 > 30) but not at 10:00:30.
        If DateDiff(DateInterval.Second, last_pong, Now) > 30 Then

            Select Case Stato_Connessione

                Case StatoConn_Enum.Navigazione
                    Pulisci_Login()
                    Carica_Sessione_Cassa()
            End Select

            Salva_Sessione_Postazione()
            Me.Login_Tipo_login = TipoLoginEnum.No
            Me.Stato_Connessione = StatoConn_Enum.Disconnesso
            If Me.Postazione_Ip = Me.FrHome.var.srv_ip And FrHome.isKiosk Then
            End If

        End If
    End Sub
End Class
