''' <summary>
''' The server's run-time state, one instance per main form (Fr_Home.var): database connection
''' strings, licence and login data, the connected workstations, the appearance sent to them,
''' the options read at start and the layouts that funz_ini saves to velritec.ini.
''' </summary>
Public Class sw_var

    'Database: beside the program, unless pathdb.inav names another folder (Fr_Splash.load_Db_Test)
    Public Db_Path As String = Application.StartupPath
    Public Db_Conn As String = Jet(Db_Path & "\db_velritec.mdb")
    Public Db_Arc_Conn As String = Jet(Db_Path & "\db_velritec_arc.mdb")
    Public Db_hotSpot As String = Jet(Db_Path & "\db_hotspot.mdb")
    Public Db_Stampe As String = Jet(Db_Path & "\db_stampe.mdb")
    Public Db_mysql As String = ""

    'Licenza
    ''' <summary>-1 expired or refused, 0 trial, 1 licensed.</summary>
    Public Licenza_OnOff As Integer = 0
    Public Licenza_Txt As String = ""
    Public Licenza_Codice As String = ""
    Public Licenza_Catena As Integer = 0
    Public Licenza_Filiale As Integer = 0
    Public Licenza_NumServer As Integer = 0
    Public Licenza_NumClient As Integer = 0
    Public Licenza_ServOnLine As String = ""
    ''' <summary>Days of the trial already used.</summary>
    Public Evalue_Day As Integer = 0

    'Login operatore
    Public Login_Id As Integer = 0
    Public Login_Nome As String = ""
    Public Login_Permessi As String = ""
    Public Login_Gruppo As Integer = 0
    Public Login_Session As Integer = 0

    'Server web: base URLs ending in "/", on this machine
    Public websrv1 As String = "http://localhost:8074/"
    Public websrv2 As String = "http://localhost:8074/"
    Public webok1 As Boolean = False
    Public webok2 As Boolean = False

    'Server
    Public srv_ip As String = ""
    Public srv_mac As String = ""
    Public InterTitolo As String = ""
    Public VelriTecExe As String = ""
    Public avvio As Boolean = True

    'Postazioni
    Public ArrPos As New ArrayList
    Public Asp As New db_aspetto
    Public InfoId As Integer = 0
    Public processo_client As String = ""
    Public wallet_garden As String = ""
    Public prezzo_stampanti As String = ""
    Public Scommesse As String = "no"
    Public Scommesse_txt As String = ""
    Public login_prepagate As String = ""

    'Stampa
    Public stampa_saldo As Boolean = False
    Public stampa_report As Boolean = False
    Public stampa_testo_new As String = ""
    Public ar_stampe_ok_ip As New ArrayList
    Public ar_stampe_ok_nome As New ArrayList

    'Messaggi automatici
    Public msg_testo As String = ""
    Public msg_ora_ora As String = ""
    Public msg_ora_min As String = ""
    Public msg_inviato As Boolean = False
    Public ar_messaggio_testo As New ArrayList
    Public ar_messaggio_ora As New ArrayList
    Public ar_messaggio_minuto As New ArrayList
    Public ar_messaggio_inviato As New ArrayList

    'Wi-Fi / NAS
    Public wifi As String = "N"
    Public nas_attivo As Boolean = False
    Public nome_nas As String = ""
    Public nome_pwd As String = ""
    Public nome_server As String = ""
    Public nome_server_ip As String = ""

    'FlashStart
    Public gruppi_id As Integer = 0
    Public gruppi_descrizione As String = ""
    Public ar_gruppi_flash As New ArrayList

    'Carta regionale dei servizi
    Public crs_impo_1 As String = ""
    Public crs_impo_2 As String = ""
    Public crs_impo_3 As String = ""
    Public crs_tariffa_1 As String = ""
    Public crs_tariffa_2 As String = ""
    Public crs_sicurezza_1 As String = ""
    Public crs_sicurezza_2 As String = ""
    Public crs_abbonamento_1 As String = ""
    Public crs_abbonamento_2 As String = ""

    'Layout (velritec.ini): column widths (*_col) and form left, top, width, height, panel (*_frm)
    Public pos_scheda As Integer = 0
    Public pos_print As Integer = 0
    Public pos_print_width As Integer = 150
    Public pos_col(30) As Integer
    Public usr_col(30) As Integer
    Public usr_frm(5) As Integer
    Public cli_col(30) As Integer
    Public cli_frm(5) As Integer
    Public tar_col(30) As Integer
    Public tar_frm(5) As Integer
    Public abb_col(30) As Integer
    Public abb_frm(5) As Integer
    Public hh_col(30) As Integer
    Public hh_frm(5) As Integer
    Public sic_col(30) As Integer
    Public sic_frm(5) As Integer
    Public ser_col(30) As Integer
    Public ser_frm(5) As Integer
    Public reg_col(30) As Integer
    Public reg_frm(5) As Integer
    Public cas_col(30) As Integer
    Public cas_frm(5) As Integer
    Public sta_col(30) As Integer
    Public sta_frm(5) As Integer

    Private Shared Function Jet(ByVal file As String) As String
        Return "Provider=Microsoft.Jet.OLEDB.4.0; Jet OLEDB:Database Password='<DB_PASSWORD>'; Data Source=" & file
    End Function

End Class
