''' <summary>
''' Numeric command codes shared by the station, its workstations and the back-office service, so
''' every peer must use the same value for each command. Because these are Const, each value is
''' copied into every referencing assembly when it is built, so a changed value reaches a program
''' only after that program is rebuilt.
''' </summary>
Public Class sw_con


    'PROTOCOLLO TCP CONNESSIONE
    Public Const tcp_SRVCONN As Integer = 3  'Start in modo server connessione
    ''' <summary>
    ''' A command is identified only by its value, not by declaration order, so tcp_SRVCONN can be 3
    ''' while it is declared before 1 and 2.
    ''' </summary>
    Public Const tcp_CONN As Integer = 1     'Richiesta Conessione
    Public Const tcp_INFO As Integer = 2     'Richiesta Info
    Public Const tcp_ONOFF As Integer = 10   'Richiesta stato PC Connesso
    Public Const tcp_PING As Integer = 20   'chiede se il PC è vivo
    Public Const tcp_PONG As Integer = 21   'Risponde se è vivo

    'PROTOCOLLO TCP ASP
    Public Const tcp_ASP00 As Integer = 100   'ASP connessione
    ''' <summary>
    ''' In this block each value is 100 plus the name's suffix, for example tcp_ASP09 is 109.
    ''' Entries marked LIBERO are unassigned slots in the same pattern.
    ''' </summary>
    Public Const tcp_ASP01 As Integer = 101   'scrive dati generali su ASP
    Public Const tcp_ASP02 As Integer = 102   'legge dati generali da ASP
    Public Const tcp_ASP03 As Integer = 103   'legge tipo associazione CLIENTE-ASP
    Public Const tcp_ASP04 As Integer = 104   'legge percentuale storno ricarica (hotspot CRS%)
    Public Const tcp_ASP05 As Integer = 105   'legge Presenza login su ASP
    Public Const tcp_ASP06 As Integer = 106   'legge credito resiudo
    Public Const tcp_ASP07 As Integer = 107   'legge credito valore
    Public Const tcp_ASP08 As Integer = 108   'legge tempo consumo su ASP
    Public Const tcp_ASP09 As Integer = 109   'invio consumo su ASP SW->ASP
    Public Const tcp_ASP10 As Integer = 110   'scrive dati generali su ASP
    Public Const tcp_ASP11 As Integer = 111   'legge dati generali da ASP
    Public Const tcp_ASP12 As Integer = 112   'scrive dati generali su ASP
    Public Const tcp_ASP13 As Integer = 113   'legge dati generali da ASP
    Public Const tcp_ASP14 As Integer = 114   'legge informazione su ASP
    Public Const tcp_ASP15 As Integer = 115   'invio informazioni su ASP
    Public Const tcp_ASP16 As Integer = 116   'LIBERO
    Public Const tcp_ASP17 As Integer = 117   'LIBERO
    ''' <summary>
    ''' 150 falls outside both patterns: it is neither 100 plus a suffix from the block above nor
    ''' one of the aspServerCommand values below.
    ''' </summary>
    Public Const tcp_ASP_AGGIORNA As Integer = 150   'Aggiornamento Consumi da ASP


    ''' <summary>
    ''' Each value in this block is 100 plus the aspServerCommand number in its comment, for example
    ''' 100 + 51 gives 151 and 100 + 61 gives 161. Any new server result should keep that pattern.
    ''' </summary>
    Public Const tcp_ASP51 As Integer = 151   'Utente Login == 1  su ASP (aspServerCommand=51)
    Public Const tcp_ASP52 As Integer = 152   'Utente Pwd invalida  su ASP(aspServerCommand=52)
    Public Const tcp_ASP53 As Integer = 153   'Utente = Admin su ASP(aspServerCommand=53)
    Public Const tcp_ASP54 As Integer = 154   'Utente Blocco password su ASP(aspServerCommand=54)
    Public Const tcp_ASP55 As Integer = 155   'Utente Mezza Pwd su ASP (aspServerCommand=55)
    Public Const tcp_ASP56 As Integer = 156   'Credito insufficiente ricarica prepagata su ASP(aspServerCommand=56)
    Public Const tcp_ASP57 As Integer = 157   'Utente Login per smart card Admin errata su ASP(aspServerCommand=57)
    Public Const tcp_ASP58 As Integer = 158   'Utente login per smart card Cliente non presente su ASP(aspServerCommand=58)
    Public Const tcp_ASP59 As Integer = 159   'Utente Già in uso su ASP (aspServerCommand=59)
    Public Const tcp_ASP60 As Integer = 160   'LOGOFF su ASP (aspServerCommand=60)
    Public Const tcp_ASP61 As Integer = 161   'Utente abbonamento scaduto (aspServerCommand=61)
    Public Const tcp_ASP62 As Integer = 162   'LIBERO
    Public Const tcp_ASP63 As Integer = 163   'LIBERO
    Public Const tcp_ASP64 As Integer = 164   'LIBERO
    Public Const tcp_ASP65 As Integer = 165   'LIBERO
    Public Const tcp_ASP66 As Integer = 166   'LIBERO
    Public Const tcp_ASP67 As Integer = 167   'LIBERO

    Public Const tcp_ASPOK As Integer = 199 'Conferma ricevimento Login

    'PROTOCOLLO TCP CLIENT
    Public Const tcp_LOGIN_PWD As Integer = 201   'Login da TCP per NOME-PWD manuale
    Public Const tcp_LOGIN_SMARTCARD As Integer = 202   'Login da TCP per NOME-PWD smart card
    Public Const tcp_LOGIN_PREPAGATA As Integer = 203   'Login da TCP per prepagata
    Public Const tcp_LOGIN_PREPAGATA_NEW As Integer = 204   'Login da TCP per prepagata  Ex PPR (nuova gestione)
    Public Const tcp_LOGIN_PREPAGATA_UID As Integer = 211   'Login da TCP per prepagata  Ex PPR (uid)
    Public Const tcp_LOGIN_SBLOCCO_SALDO As Integer = 205   'Login da TCP per Sblocco consumo con credito
    Public Const tcp_LOGIN_SBLOCCO_CONSUMO As Integer = 206   'sblocco per consumo già terminato Login da TCP per Sblocco tempo navigazione
    Public Const tcp_LOGIN_BLOCCA As Integer = 207   'Login da TCP per blocca Client in login
    Public Const tcp_LOGIN_INUSO As Integer = 208 'LOgin da TCP utente già in uso
    Public Const tcp_LOGOUT As Integer = 208   'TCP di Logout
    Public Const tcp_SALDO As Integer = 209    'risposta richiesta saldo

    Public Const tcp_LOGIN_REINVIA As Integer = 210   'TCP di Richiesta LOG Login

    Public Const tcp_LOGIN_CRS_PWD As Integer = 213 'Login da TCP per NOME-PWD manuale pxCRS

    Public Const tcp_GETT_LOGIN_PWD As Integer = 215   'risposta TCP per Login NOME-PWD 
    Public Const tcp_GETT_LOGIN_SMARTCARD As Integer = 216   'risposta TCP per Login smartcard
    Public Const tcp_GETT_RICARICA As Integer = 217   'risposta TCP per Login ricarica
    Public Const tcp_GETT_UPGRADE As Integer = 218   'risposta TCP per Login upgrade

    Public Const tcp_PWD_CHIEDI As Integer = 219   'risposta TCP richiesta Pwd per prepagata

    ''' <summary>
    ''' For 201-204 the repeat code is 30 above the login it repeats, so 201 becomes 231. After that
    ''' the pairing follows meaning, not the offset: the UID login 211 repeats as 235, and 205-207
    ''' repeat as 236-238.
    ''' </summary>
    Public Const tcp_LOGIN_REINVIA_PWD As Integer = 231  'ripetiziione TCP per Login NOME-PWD 
    Public Const tcp_LOGIN_REINVIA_SMARTCARD As Integer = 232   'ripetiziione TCP per Login smartcard
    Public Const tcp_LOGIN_REINVIA_PREPAGATA As Integer = 233  'ripetiziione TCP per Login prepagata
    Public Const tcp_LOGIN_REINVIA_PREPAGATA_NEW As Integer = 234  'ripetiziione TCP per Login prepagata Ex PPR
    Public Const tcp_LOGIN_REINVIA_PREPAGATA_UID As Integer = 235  'ripetiziione TCP per Login prepagata Ex PPR
    Public Const tcp_LOGIN_REINVIA_SBLOCCO_SALDO As Integer = 236   'ripetiziione TCP per  Login da TCP per Sblocco consumo con credito
    Public Const tcp_LOGIN_REINVIA_SBLOCCO_CONSUMO As Integer = 237  'ripetiziione TCP per Login da TCP per Sblocco tempo navigazione
    Public Const tcp_LOGIN_REINVIA_BLOCCA As Integer = 238  'ripetiziione TCP per blocca Client in login


    Public Const tcp_LOGIN_CAMBIA_PASSWORD As Integer = 239   'risposta CAMBIO password fatto da ASP

    Public Const tcp_LOGIN_PREPAGATA_WIFI As Integer = 240   'Login da TCP per prepagata collegamento wifi normale
    Public Const tcp_LOGIN_ABBONAMENTO_SCADUTO As Integer = 241   'sblocco per  consumo con abbbonamento SCADUTO

    ''' <summary>
    ''' This value belongs with the 2xx client logins even though it is declared after 241.
    ''' </summary>
    Public Const tcp_RICARICA_PREPAGATA As Integer = 220   'Login da TCP per prepagata

    'PROTOCOLLO TCP SW
    'INFO SW
    Public Const tcp_NAVIGAZIONE_ON As Integer = 250   'accesso a internet abilitato
    Public Const tcp_NAVIGAZIONE_OFF As Integer = 251   'accesso a internet disabilitato
    Public Const tcp_MANUTENZIONE_ON As Integer = 252   'avvio modalità manutenzione
    Public Const tcp_MANUTENZIONE_OFF As Integer = 253   'spegnimento modalità manutenzione
    Public Const tcp_REINVIA_LOG As Integer = 254   'TCP di Richiesta LOG
    Public Const tcp_PROCESSI As Integer = 260   'TCP Lista Processi
    Public Const tcp_PROCESSI_BLOCCA As Integer = 261   'TCP Blocca Processo (solo da SW->CLI)
    Public Const tcp_INVIA_LOG_50 As Integer = 262   'TCP di Richiesta LOG
    Public Const tcp_LOGIN_A_DEBITO As Integer = 263   'TCP invio login a DEBITO

    'MASTER
    Public Const tcp_SW_CHIUDI As Integer = 301   'chiudi VelriTec
    Public Const tcp_SW_AGGIORNA As Integer = 302   'aggiorna VelriTec
    Public Const tcp_SW_SERVER As Integer = 303   'invio indirizzo server (000.001.002.003#INDIRIZZO_IP#)
    Public Const tcp_SW_SICUREZZA_OFF As Integer = 325 'disattivazione anti computrace (su SW)
    Public Const tcp_SW_SICUREZZA_ON As Integer = 326 'attivazione anti computrace (su SW)

    Public Const tcp_PC_REBOOT As Integer = 351 'richiesta riavvio
    Public Const tcp_PC_SHUTDOWN As Integer = 352 'richiesta shutdown

    Public Const tcp_MESSAGGIO As Integer = 400   'invio messaggio (da CLI->SW) (da SW->CLI) (DA SRV->SW) (SW->SRV)
    Public Const tcp_MESSAGGIO_AUTO As Integer = 401   'invio messaggio (automatico tipo WIFI su CLI)

    '501 invio addebito su ASP Conto Cliente allo stesso modo di asp00X
    Public Const tcp_ADDEBITO_CONTO As Integer = 501   '(da SW->ASP X Addebito su Conto Cliente aspClientCommand=39)
    Public Const tcp_ADDEBITO_PREPAGATA As Integer = 502   '(da SW->ASP X Addebito su Prepagata aspClientCommand=40)
    Public Const tcp_ADDEBITO_CASSA As Integer = 503   '(da SW->ASP X Addebito Manuale aspClientCommand=38)
    Public Const tcp_RECUPERA_CREDITO As Integer = 504   '(da SW->ASP X Recupera Credito Cliente (tipo=45))
    Public Const tcp_RECUPERA_TXT As Integer = 505   'Invio comando STAMPA TXT
    Public Const tcp_RICARICA_PREPAGATA_STAMPA As Integer = 506   'invio comando stampa ricarica e conferma
    '507 invio addebito su ASP Prepagata allo stesso modo di asp00X
    Public Const tcp_RECUPERA_CREDITO_PREPAGATA As Integer = 507   '(da SW->ASP X Recupera Credito PREPAGA (tipo=46))
    Public Const tcp_RICARICA_PREPAGATA_PREPAGATA As Integer = 508   'Invio stampa Conferma ricarica  (da SW->ASP X ricarica PREPAGA (tipo=46))

    '509 evento particolare per stampa conferma Messaggio richiesto ASP invio messaggio cliente (da SRV->SW->CLI)
    Public Const tcp_MESSAGGIO_CLIENTE_STAMPA As Integer = 509  'invio messaggio (da ASP->SW->CLI)
    Public Const tcp_CONNESSO As Integer = 510 'stato connesso
    Public Const tcp_EXTRA As Integer = 511 'visualizza eventi extra prepagata
    Public Const tcp_STAMPA_CONFERMA As Integer = 512 'invio messaggio X stampa Conferma (da SW->ASP X Richiesta Message X Cliente)

    ''' <summary>
    ''' The printer choice is 520 plus the printer number, for example printer 03 is 523.
    ''' </summary>
    Public Const tcp_STAMPA_PRINTER_01 As Integer = 521 'Scelta Stampante 01
    Public Const tcp_STAMPA_PRINTER_02 As Integer = 522 'Scelta Stampante 02
    Public Const tcp_STAMPA_PRINTER_03 As Integer = 523 'Scelta Stampante 03
    Public Const tcp_STAMPA_PRINTER_04 As Integer = 524 'Scelta Stampante 04
    Public Const tcp_STAMPA_PRINTER_05 As Integer = 525 'Scelta Stampante 05


    'COMANDI TCP LPASWIFI
    Public Const tcp_WIFI_LOGIN As Integer = 601 'Invio dati LOGIN WIFI

    'COMANDI SUPERAUTOREMOTO
    Public Const tcp_REINVIO_LOGIN_OK As Integer = 701  'richiesta ponte ripetizione Conferma Login

End Class
