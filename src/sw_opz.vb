' Holds the server's general settings as public fields of one object reached through the home
' form, and moves them to and from a key/value options table. Carica reads each setting by key
' through CaricaInav, which falls back to a built-in default when no row exists. Salva writes them
' back through SalvaInav, which updates the matching row or inserts a new one. Licence values are
' decrypted as they are read, and the licence text and code are encrypted before they are written.
' The Testo_Privacy functions supply default consent texts, and load_nas and load_crs copy further
' option rows into the form's shared variables.
Imports System.Data.OleDb

''' <summary>
''' Every field is public and is read or written directly by other code through Fr.opz. Carica and
''' Salva are Shared, so they always work on the instance held by the form passed in, never on Me.
''' </summary>
Public Class sw_opz

    ''' <summary>
    ''' These initializers apply only until Carica runs. Carica overwrites each field with the
    ''' stored value or with its own default, and the defaults it passes for language, currency and
    ''' port match the ones here.
    ''' </summary>
    Public Server_Lingua As String = "ita"
    Public Server_Valuta As String = "EUR"
    ''' <summary>
    ''' Carica assigns the String returned by CaricaInav to this Integer by implicit conversion, so
    ''' the stored server_porta value must be numeric text. Salva turns it back into text the same
    ''' way.
    ''' </summary>
    Public Server_Porta As Integer = 9074
    Public Server_Chiave As String = ""

    ''' <summary>
    ''' Like Server_Porta, both are filled from text by implicit conversion, with defaults of 5 and
    ''' 0 when no row exists.
    ''' </summary>
    Public Server_Ping As Integer = 5
    Public Server_Down As Integer = 0

    ''' <summary>
    ''' The printer, scanner and smartcard names stay empty when the options table has no row for
    ''' them.
    ''' </summary>
    Public Server_Printer As String = ""
    Public Server_Scanner As String = ""
    Public Server_SmartCard As String = ""

    ''' <summary>
    ''' These three have no initializer, so they are Nothing until Carica runs. After Carica they
    ''' hold at least the empty-string default.
    ''' </summary>
    Public Postazioni_Sblocco As String
    Public Postazioni_Autentificazione As String
    Public Postazioni_ConsentiDati As String

    Public BackUp_Locale As String
    Public BackUp_eMail As String
    Public BackUp_Remoto As String

    ''' <summary>
    ''' Both are digit strings whose defaults are set in Carica. This class neither parses them nor
    ''' checks their length.
    ''' </summary>
    Public Clienti_Obb As String
    Public Clienti_Col As String
    ''' <summary>
    ''' VB sizes (3) as four slots, 0 to 3. Carica and Salva pair title and body by index: slot 0
    ''' for the Italian default texts, 1 for English and 2 for German.
    ''' </summary>
    Public Clienti_Privacy_Titolo(3) As String
    Public Clienti_Privacy_Corpo(3) As String

    Public Report_Attivo As String = ""
    Public Clienti_Tessera As String
    Public Cassa As String
    Public flash_stato As String = ""


    Public flash_ip As String = ""
    Public righe_pwd As String = ""

    ''' <summary>
    ''' carica le impostazioni generali del server
    ''' </summary>

    Public Shared Sub Carica(ByVal Fr As Fr_Home)

        ' Each CaricaInav call is a separate lookup by key, and a missing row yields the third
        ' argument. On an empty options table every field therefore ends at these defaults; for
        ' example Server_Ping becomes 5 from the text "5".
        Fr.opz.Server_Lingua = CaricaInav(Fr, "server_lingua", "ita")
        Fr.opz.Server_Valuta = CaricaInav(Fr, "server_valuta", "EUR")
        Fr.opz.Server_Porta = CaricaInav(Fr, "server_porta", "9074")
        Fr.opz.Server_Chiave = CaricaInav(Fr, "server_chiave", "")

        Fr.opz.Server_Ping = CaricaInav(Fr, "server_ping", "5")
        Fr.opz.Server_Down = CaricaInav(Fr, "server_down", "0")

        Fr.opz.Server_Printer = CaricaInav(Fr, "printer", "")
        Fr.opz.Server_Scanner = CaricaInav(Fr, "scanner", "")
        Fr.opz.Server_SmartCard = CaricaInav(Fr, "smartcard", "")

        Fr.opz.Postazioni_Sblocco = CaricaInav(Fr, "postazioni_sblocco", "")
        ' Postazioni_Autentificazione is stored under the key postazioni_dati, not under its own
        ' name. Salva uses the same key, so the two places must be changed together.
        Fr.opz.Postazioni_Autentificazione = CaricaInav(Fr, "postazioni_dati", "")
        Fr.opz.Postazioni_ConsentiDati = CaricaInav(Fr, "postazioni_consentidati", "")

        Fr.opz.BackUp_Locale = CaricaInav(Fr, "backup_locale", "")
        Fr.opz.BackUp_eMail = CaricaInav(Fr, "backup_email", "")
        Fr.opz.BackUp_Remoto = CaricaInav(Fr, "backup_remoto", "")

        Fr.opz.Report_Attivo = CaricaInav(Fr, "report_attivo", "")

        ' The default digit strings, 21 and 10 characters long, apply only when the clienti_obb or
        ' clienti_col rows are absent.
        Fr.opz.Clienti_Obb = CaricaInav(Fr, "clienti_obb", "110000111110000000101")
        Fr.opz.Clienti_Col = CaricaInav(Fr, "clienti_col", "1000000111")

        ' The default argument is evaluated before CaricaInav runs. Each Testo_Privacy function is
        ' therefore called, and the Italian and German ones check the file system, even when a
        ' stored text exists.
        Fr.opz.Clienti_Privacy_Titolo(0) = CaricaInav(Fr, "clienti_prytit", Testo_Privacy_Titolo_Ita())
        Fr.opz.Clienti_Privacy_Corpo(0) = CaricaInav(Fr, "clienti_pry", Testo_Privacy_Corpo_Ita())

        Fr.opz.Clienti_Privacy_Titolo(1) = CaricaInav(Fr, "clienti_prytit_eng", Testo_Privacy_Titolo_Ing())
        Fr.opz.Clienti_Privacy_Corpo(1) = CaricaInav(Fr, "clienti_pry_eng", Testo_Privacy_Corpo_Ing())

        Fr.opz.Clienti_Privacy_Titolo(2) = CaricaInav(Fr, "clienti_prytit_ger", Testo_Privacy_Titolo_Ger())
        Fr.opz.Clienti_Privacy_Corpo(2) = CaricaInav(Fr, "clienti_pry_ger", Testo_Privacy_Corpo_Ger())

        ' Licence values are stored encrypted with the Reg_Db key type and decrypted here. They go
        ' into Fr.var rather than Fr.opz.
        Fr.var.Licenza_Codice = funz_txt.DecryptString128Bit(CaricaInav(Fr, "licenza_codice", ""), funz_txt.TipoCri.Reg_Db)

        Dim w As String = ""
        ' w is reused as scratch space for the three decrypted numeric licence values below.
        Fr.var.Licenza_Txt = funz_txt.DecryptString128Bit(CaricaInav(Fr, "licenza_txt", ""), funz_txt.TipoCri.Reg_Db)

        w = funz_txt.DecryptString128Bit(CaricaInav(Fr, "licenza_catena", ""), funz_txt.TipoCri.Reg_Db)
        ' IsNumeric guards the CInt conversion: a decrypted "12" gives 12, while any text that is
        ' not numeric gives 0.
        If IsNumeric(w) Then
            Fr.var.Licenza_Catena = CInt(w)
        Else
            Fr.var.Licenza_Catena = 0
        End If

        ' Licenza_Filiale follows the same pattern as Licenza_Catena: a numeric decrypted string
        ' becomes its Integer value, and anything else becomes 0.
        w = funz_txt.DecryptString128Bit(CaricaInav(Fr, "licenza_filiale", ""), funz_txt.TipoCri.Reg_Db)
        If IsNumeric(w) Then
            Fr.var.Licenza_Filiale = CInt(w)
        Else
            Fr.var.Licenza_Filiale = 0
        End If

        ' Unlike the two values above, a numeric result is assigned as the decrypted text itself
        ' rather than through CInt. The fallback is 0.
        w = funz_txt.DecryptString128Bit(CaricaInav(Fr, "licenza_servizi", ""), funz_txt.TipoCri.Reg_Db)
        If IsNumeric(w) Then
            Fr.var.Licenza_ServOnLine = w
        Else
            Fr.var.Licenza_ServOnLine = 0
        End If

        ' The key clienti_Tessera has an upper-case T, and Salva writes the same spelling, so both
        ' places must stay identical.
        Fr.opz.Clienti_Tessera = CaricaInav(Fr, "clienti_Tessera", "")
        Fr.opz.Cassa = CaricaInav(Fr, "cassa", "")


        Fr.opz.flash_stato = CaricaInav(Fr, "flash_stato", "")
        Fr.opz.flash_ip = CaricaInav(Fr, "flash_ip", "")

        Fr.opz.righe_pwd = CaricaInav(Fr, "righe_pwd", "")

    End Sub

    ''' <summary>
    ''' salva le impostazioni generali del server
    ''' </summary>

    Public Shared Sub Salva(ByVal Fr As Fr_Home)

        ' Each field is written by its own SalvaInav call, and each call opens and closes its own
        ' connection. The settings are therefore saved one row at a time, not as a single
        ' transaction.
        SalvaInav(Fr, "server_lingua", Fr.opz.Server_Lingua)
        SalvaInav(Fr, "server_valuta", Fr.opz.Server_Valuta)
        ' The Integer fields are passed where SalvaInav expects a String, so they are written as
        ' decimal text; for example 9074 becomes "9074", which Carica can convert back.
        SalvaInav(Fr, "server_porta", Fr.opz.Server_Porta)
        SalvaInav(Fr, "server_chiave", Fr.opz.Server_Chiave)

        SalvaInav(Fr, "server_ping", Fr.opz.Server_Ping)
        SalvaInav(Fr, "server_down", Fr.opz.Server_Down)

        SalvaInav(Fr, "printer", Fr.opz.Server_Printer)
        SalvaInav(Fr, "scanner", Fr.opz.Server_Scanner)
        SalvaInav(Fr, "smartcard", Fr.opz.Server_SmartCard)

        SalvaInav(Fr, "backup_locale", Fr.opz.BackUp_Locale)
        SalvaInav(Fr, "backup_email", Fr.opz.BackUp_eMail)
        SalvaInav(Fr, "backup_remoto", Fr.opz.BackUp_Remoto)

        SalvaInav(Fr, "clienti_obb", Fr.opz.Clienti_Obb)
        SalvaInav(Fr, "clienti_col", Fr.opz.Clienti_Col)

        SalvaInav(Fr, "clienti_prytit", Fr.opz.Clienti_Privacy_Titolo(0))
        SalvaInav(Fr, "clienti_pry", Fr.opz.Clienti_Privacy_Corpo(0))

        SalvaInav(Fr, "clienti_prytit_eng", Fr.opz.Clienti_Privacy_Titolo(1))
        SalvaInav(Fr, "clienti_pry_eng", Fr.opz.Clienti_Privacy_Corpo(1))

        SalvaInav(Fr, "clienti_prytit_ger", Fr.opz.Clienti_Privacy_Titolo(2))
        SalvaInav(Fr, "clienti_pry_ger", Fr.opz.Clienti_Privacy_Corpo(2))

        SalvaInav(Fr, "report_attivo", Fr.opz.Report_Attivo)

        SalvaInav(Fr, "postazioni_sblocco", Fr.opz.Postazioni_Sblocco)
        SalvaInav(Fr, "postazioni_dati", Fr.opz.Postazioni_Autentificazione)
        SalvaInav(Fr, "postazioni_consentidati", Fr.opz.Postazioni_ConsentiDati)

        ' The licence text and code are encrypted with the same Reg_Db key type that Carica
        ' decrypts with. They are written only when non-empty, so an empty or Nothing value leaves
        ' any stored row unchanged, because VB compares Nothing as an empty string here.
        If Fr.var.Licenza_Txt > "" Then
            SalvaInav(Fr, "licenza_txt", funz_txt.EncryptString128Bit(Fr.var.Licenza_Txt, funz_txt.TipoCri.Reg_Db))
        End If

        If Fr.var.Licenza_Codice > "" Then
            SalvaInav(Fr, "licenza_codice", funz_txt.EncryptString128Bit(Fr.var.Licenza_Codice, funz_txt.TipoCri.Reg_Db))
        End If

        SalvaInav(Fr, "clienti_Tessera", Fr.opz.Clienti_Tessera)
        SalvaInav(Fr, "cassa", Fr.opz.Cassa)

        SalvaInav(Fr, "flash_stato", Fr.opz.flash_stato)
        SalvaInav(Fr, "flash_ip", Fr.opz.flash_ip)

        SalvaInav(Fr, "righe_pwd", Fr.opz.righe_pwd)

    End Sub


    ''' <summary>
    ''' legge un parametro generale
    ''' </summary>

    Public Shared Function CaricaInav(ByVal Fr As Fr_Home, ByVal titolo As String, ByVal def As String) As String

        ' Each lookup uses a freshly constructed db_option, so values found for an earlier key
        ' cannot appear in this result.
        Dim db_o As New db_option
        ' Single quotes in the key are doubled before it goes into the SQL text, so a key such as
        ' a'b becomes the literal 'a''b'. None of the keys used in this class contain quotes.
        db_o.Rec_FindFirst(Fr.var.Db_Conn, "WHERE titolo = '" & Replace(titolo, "'", "''") & "'", Nothing)

        ' An Id above 0 means a row was found. Otherwise the caller's default is returned,
        ' including an empty default such as "", so the caller cannot tell a missing row from an
        ' empty stored value.
        If db_o.Id > 0 Then
            Return db_o.Valore
        Else
            Return def
        End If

    End Function

    ''' <summary>
    ''' salva un parametro generale o lo crea
    ''' </summary>

    Public Shared Sub SalvaInav(ByVal Fr As Fr_Home, ByVal titolo As String, ByVal valore As String)

        ' One connection is opened here and passed to both the lookup and the write, so the find
        ' and the following update or insert run on the same connection.
        Dim Conn As New OleDbConnection(Fr.var.Db_Conn)
        Conn.Open()

        Dim db_o As New db_option

        db_o.Rec_FindFirst(Fr.var.Db_Conn, "WHERE titolo = '" & Replace(titolo, "'", "''") & "'", Conn)

        ' This is an upsert by key. An existing row keeps its Id and only Valore changes, while a
        ' missing key creates a new row with Titolo and Valore set, so repeated saves of a key the
        ' lookup finds never add duplicates.
        If db_o.Id > 0 Then
            db_o.Valore = valore
            db_o.Rec_Mod(Fr.var.Db_Conn, Conn)
        Else
            ' A fresh object is built for the insert, so nothing left from the unsuccessful lookup
            ' is carried into the new row.
            db_o = New db_option
            db_o.Titolo = titolo
            db_o.Valore = valore
            db_o.Rec_Add(Fr.var.Db_Conn, False, Conn)
        End If

        Conn.Close()

    End Sub


    ''' <summary>
    ''' The title and body functions choose between two texts by whether a file named
    ''' interbiblio.dll exists in the application's startup folder. The result is only a default,
    ''' used by Carica when no stored text exists for that key.
    ''' </summary>
    Public Shared Function Testo_Privacy_Titolo_Ita() As String

        If IO.File.Exists(Application.StartupPath & "\interbiblio.dll") Then
            Return "REGOLAMENTI ACCESSO AL SERVIZIO"
        End If

        Return "REGOLAMENTI ACCESSO AL SERVIZIO SMART CARD e PREPAGATA"

    End Function

    ''' <summary>
    ''' Builds the Italian consent body. With the file present it is assembled by appending sections
    ''' to buf with vbCrLf breaks; otherwise it is one concatenated literal.
    ''' </summary>
    Public Shared Function Testo_Privacy_Corpo_Ita() As String

        Dim buf As String

        If IO.File.Exists(Application.StartupPath & "\interbiblio.dll") Then

            buf = "Ho preso visione delle Procedure operative di organizzazione del Servizio Internet offerto dalla Biblioteca e ne accetto totalmente i contenuti impegnandomi al loro rispetto. Dichiaro espressamente di essere a conoscenza della normativa L. 155/2005 (norme urgenti per il contrasto del terrorismo internazionale) e della legge relativa alla pedofilia on-line e mi impegno ad evitare siti e chat a contenuto pedo-pornografico e a non scaricare per nessun motivo foto e quant’altro per cui la detenzione e il download è proibito dalla legge."
            buf += "Sottoscrivendo il presente modulo io sottoscritto riconosco espressamente e accetto che sarò ritenuto unico e solo responsabile di qualsiasi atto posto in essere, utilizzando la postazione di volta in volta identificata, in violazione delle regole stabilite dal presente accordo, dalle Procedure operative di organizzazione del Servizio Internet presso la Biblioteca Civica e dalla normativa vigente in generale. A tal fine io sottoscritto esonero espressamente il Comune, fornitore del servizio, da qualsiasi responsabilità in relazione a tutte le attività e agli atti compiuti durante l’uso della postazione."
            buf += vbCrLf
            buf += "Quindi io sottoscritto mi impegno a:" & vbCrLf
            buf += "•	utilizzare la postazione in conformità alla normativa italiana e internazionale vigente evitando di arrecare danni e pregiudizi di qualsivoglia natura ad alcuno;" & vbCrLf
            buf += "•	tenere un comportamento rispettoso delle regole di decenza, di morale e di buon uso dei servizi della rete evitando atti o comportamenti che possano recare offesa a cose, persone o istituzioni presenti o meno sulla rete o che si trovano nei locali del Comune e della biblioteca;" & vbCrLf
            buf += "•	riconoscere che il Comune non è responsabile per il contenuto, la qualità e la validità di qualsiasi informazione reperita o inserita in rete;" & vbCrLf
            buf += "•	sollevare il Comune - Biblioteca Civica e il suo personale da qualsiasi responsabilità per qualsiasi evento subito in proprio o arrecato a terzi durante o a seguito dell’utilizzazione della postazione/collegamento Internet assumendomi in generale ogni responsabilità derivante dall’uso del servizio Internet in oggetto;" & vbCrLf
            buf += "•	riconoscere che il non rispetto delle Procedure operative di organizzazione del Servizio Internet presso la Biblioteca Civica comporterà l’applicazione di sanzioni nei miei confronti quali, tra l’altro, l’esclusione dal servizio;" & vbCrLf
            buf += "•	comunicare subitaneamente al Comune la variazione dei dati personali e di recapito forniti per l’iscrizione." & vbCrLf
            buf += vbCrLf
            buf += "IL(SOTTOSCRITTO)"
            buf += vbCrLf
            buf += vbCrLf
            buf += "Informativa Legge 196/03, art. 13" & vbCrLf
            buf += "Si informa che i dati dichiarati saranno utilizzati dagli uffici esclusivamente per l’iscrizione al servizio provinciale di pubblica lettura e al servizio Internet del Comune e per le finalità connesse e per esclusivo uso della Pubblica Amministrazione. Il trattamento dei dati è effettuato con strumenti  sia cartacei che informatici e sarà svolto nel rispetto delle misure di sicurezza stabilite nel regolamento comunale e nelle determinazioni e deliberazioni assunte in materia. I dati non verranno comunicati a terzi. Il conferimento dei dati è obbligatorio. Il responsabile del trattamento dei dati è il Dirigente preposto al Settore, mentre delegato al trattamento è il personale presso la Biblioteca. Il sottoscritto in ogni momento può esercitare i diritti di accesso, rettifica, aggiornamento, integrazione e/o cancellazione dei dati come previsto dall'art. 13 della Legge 196/2003. I dati personali collegati alla navigazione verranno conservati secondo la normativa vigente e la L.155/2005 su server centrale di proprietà del Comune." & vbCrLf
            buf += vbCrLf
            buf += "DICHIARAZIONE SOSTITUTIVA DELL’ATTO DI NOTORIETA’" & vbCrLf
            buf += "(art. 47 D.P.R. 445/2000-T.U. disposizioni legislative e regolamentari in materia di documentazione amministrativa)" & vbCrLf
            buf += vbCrLf

        Else
            ' Without the file, the body is a single expression joined with line continuations,
            ' and the doubled quotes inside it produce literal quote characters.
            buf = "Con la sottoscrizione del presente e con il seguente ritiro della carta, dichiara di accettare quanto segue:" & vbCrLf & vbCrLf & _
                "Condizioni del servizio:" & vbCrLf & _
                "La carta consente l’uso delle postazioni internet e/o giochi con credito prepagato a scalare " & vbCrLf & _
                "La carta è nominativa e non è cedibile a terzi. " & vbCrLf & _
                "In caso di furto o smarrimento è obbligatorio a comunicare tempestivamente mediante a/r, e-mail o fax l’avvenuto smarrimento all’emittente che si riserva di emettere una nuova carta con lo stesso importo precaricato. " & vbCrLf & _
                "La postazione va utilizzata in conformità alla normativa italiana ed internazionale vigente evitando di arrecare danni o pregiudizi di qualsivoglia natura ad alcuno. " & vbCrLf & _
                "Dopo il primo utilizzo il codice è valido per sei mesi. " & vbCrLf & _
                "L'utente con la sottoscrizione del presente accordo dichiara espressamente di essere a conoscenza della normativa LEGGE 31 luglio 2005, n.155 recante le  urgenti per il contrasto del terrorismo internazionale nonché della legge relativa alla pedofilia on-line e si obbliga ad evitare siti e chat a contenuto pedo pornografico e a non scaricare per nessun motivo foto per le quali la detenzione e il download è proibito dalla legge " & vbCrLf & vbCrLf & _
                "Responsabilità:" & vbCrLf & _
                "L’utente sottoscrivendo il presente accordo riconosce espressamente ed accetta che sarà ritenuto solo ed unico responsabile di qualsiasi atto posto in essere, utilizzando la postazione di volta in volta identificata, in violazione delle regole stabilite dal presente accordo e dalla normativa vigente in generale. A tal fine l’utente esonera espressamente la società fornitrice del servizio di qualsiasi responsabilità in relazione a tutte le attività e agli atti compiuti durante l’uso della postazione." & vbCrLf & vbCrLf & _
                "INFORMATIVA ex art. 13 d.LGS. 196/2003 (trattamento dei dati personali)" & vbCrLf & _
                "Desideriamo informarla che il D.lgs. n. 196 del 30 giugno 2003 (""Codice in materia di protezione dei dati personali"") prevede la tutela delle persone e di altri soggetti rispetto al trattamento dei dati personali." & vbCrLf & _
                "Secondo la normativa indicata , tale trattamento sarà improntato ai principi di correttezza , liccità e trasparenza e di tutela della Sua riservatezza e dei Suoi diritti." & vbCrLf & vbCrLf & _
                "Ai sensi dell’articolo 13 del D.Igs n. 196/2003, pertanto, Le forniamo le seguenti informazioni:" & vbCrLf & _
                "1.  i dati da Lei forniti verranno trattati esclusivamente per le seguenti finalità: svolgimento della attività specifiche dell’ Internet - point, e non saranno comunicati a terzi senza la Sua espressa autorizzazione, fatta eccezione  per eventuali comunicazione alle Autorità competenti nel caso di richiesta specifica delle stesse;" & vbCrLf & _
                "2.  il trattamento sarà effettuato con le seguenti modalità: manuale ed informatizzato;" & vbCrLf & _
                "3.  il conferimento dei dati è obbligatorio (necessari per un’eventuale comunicazione) e l’eventuale rifiuto comporta la mancanza prosecuzione del rapporto;" & vbCrLf & _
                "4.  i dati da Lei forniti non saranno comunicati ad altri soggetti, né saranno oggetto di diffusione in alcun modo;" & vbCrLf & _
                "5.  il fornitore del servizio (Internet - point) si impegna a garantire e salvaguardare la riservatezza dei dati da Lei forniti." & vbCrLf & vbCrLf & _
                "Sottoscrivendo la presente si da espressamente il consenso al trattamento dei dati come sopra previsto e si dichiara di aver preso visione (per Sua comodità una copia è disponibile presso il banco dell’Internet-Point) dell’Art  7 del D.lgs. 196/2003, recante il ""Diritto di accesso ai dati personali ed altri diritti""." & vbCrLf & vbCrLf & _
                "Foro competente:" & vbCrLf & _
                "Per ogni eventuale controversia derivante dal presente accordo tra le parti si conviene che il foro avente competenza sia quello competente territorialmente in base all’ubicazione dell’internet point/phone center." & vbCrLf & vbCrLf & _
                "Ai sensi e per gli effetti di cui agli art. 1341 e 1342 del codice civile, si dichiara di approvare specificatamente ed espressamente le clausole relative alle condizioni del servizio, all’uso e responsabilità, al trattamento dei dati e al foro competente. " & vbCrLf

        End If

        Return buf

    End Function

    ''' <summary>
    ''' The English title and body do no file check and always return the same text.
    ''' </summary>
    Public Shared Function Testo_Privacy_Titolo_Ing() As String

        Return "REGULATIONS FOR ACCESS TO SERVICES SMART CARD and PREPAID CARD"

    End Function

    Public Shared Function Testo_Privacy_Corpo_Ing() As String

        Dim buf As String

        buf = "Conditions:" & vbCrLf & vbCrLf & _
              "The card consents the use of Internet and/or games with the prepaid credit card;" & vbCrLf & _
              "The card is valid only for the person identified on the card;" & vbCrLf & _
              "After using the card, the code is valid for six months;" & vbCrLf & _
              "In case of loss or theft, it is obligatory to report immediately the loss and the manager reserves the right to replace the prepaid card with the  remaining amount;" & vbCrLf & _
              "The(user) 's rights must comply with the Italian and International regulations and must refrain from creating any damages or prejudices of any nature to anyone involved;" & vbCrLf & _
              "The owner of the card declares to be aware of the Italian and international law and regulations and is obliged to refrain from visiting websites and chats which contain paedophile pornography and must not under any circumstances download any photos as per international law." & vbCrLf & vbCrLf & _
              "Responsibilities:" & vbCrLf & _
              "The user upon agreeing to this contract is fully aware and accepts that he/she is the only person held responsible for whatever act used and identified as a violation to the agreed accord and the general normatives.  " & vbCrLf & _
              "The user does not hold management responsible for whatever activity he has used during the use of the card." & vbCrLf & vbCrLf & _
              "Information for the art. 13d.I.GS, 196/3 (Personal information procedures)" & vbCrLf & _
              "We wish to inform the client  that  the law of June 30, 2003 (Protection code for of personal data information) is a law  which protects their rights to preserving information regarding his/her personal identification." & vbCrLf & _
              "As per the normatives  indicated, these procedures will be fully respected and all rights will be maintained." & vbCrLf & _
              "As per the article 13 del D.lgs. n. 196/2003 we would inform the client of the following information:" & vbCrLf & _
              "The information furnished to the management with  be used specifically for the use of the internet point and will not be given out to other establishments without the consent of the client,  unless  requested by law for legal purposes. " & vbCrLf & _
              "The personal information is obligatory and service to the internet point will be refused if the information is not communicated." & vbCrLf & _
              "This information will not be distributed to other companies in any way." & vbCrLf & _
              "The Internet point guarantees that this information will not be passed on and will keep all information in trust." & vbCrLf & _
              "The undersigned agrees that he understands and consents the use of his/her identification as per art.  7 del Dlgs. 196/2003 (a copy is available for the client at the Internet point desk)" & vbCrLf & vbCrLf & _
              "Discrepancies and Legal Territories" & vbCrLf & _
              "Should there be a discrepancy between the parities (management and client) the legal consequences with be dealt with by the competence of the law in the actual territory." & vbCrLf & _
              "As per the Civil Code art. 1341 and 1342, the client agrees to all the clauses specifically those related to the service conditions, the responsibilities and the procedures for the privacy act,  as well as the established l territories for any legal discrepancies between management and client. " & vbCrLf

        Return buf

    End Function

    ''' <summary>
    ''' With interbiblio.dll present, the German slot gets an Italian title, which matches the
    ''' Italian body that Testo_Privacy_Corpo_Ger returns in that case.
    ''' </summary>
    Public Shared Function Testo_Privacy_Titolo_Ger() As String

        If IO.File.Exists(Application.StartupPath & "\interbiblio.dll") Then
            Return "REGOLAMENTO ACCESSO SERVIZIO - MINORI"
        End If

        Return "BESTIMMUNGEN FÜR DIE INTERNETZUGANGS DIENSTE"

    End Function


    Public Shared Function Testo_Privacy_Corpo_Ger() As String

        Dim buf As String

        ' The branch taken when the file is present repeats the Italian text from
        ' Testo_Privacy_Corpo_Ita word for word, so a change to one should be copied to the other.
        ' Only the other branch is in German.
        If IO.File.Exists(Application.StartupPath & "\interbiblio.dll") Then

            buf = "Ho preso visione delle Procedure operative di organizzazione del Servizio Internet offerto dalla Biblioteca e ne accetto totalmente i contenuti impegnandomi al loro rispetto. Dichiaro espressamente di essere a conoscenza della normativa L. 155/2005 (norme urgenti per il contrasto del terrorismo internazionale) e della legge relativa alla pedofilia on-line e mi impegno ad evitare siti e chat a contenuto pedo-pornografico e a non scaricare per nessun motivo foto e quant’altro per cui la detenzione e il download è proibito dalla legge."
            buf += "Sottoscrivendo il presente modulo io sottoscritto riconosco espressamente e accetto che sarò ritenuto unico e solo responsabile di qualsiasi atto posto in essere, utilizzando la postazione di volta in volta identificata, in violazione delle regole stabilite dal presente accordo, dalle Procedure operative di organizzazione del Servizio Internet presso la Biblioteca Civica e dalla normativa vigente in generale. A tal fine io sottoscritto esonero espressamente il Comune, fornitore del servizio, da qualsiasi responsabilità in relazione a tutte le attività e agli atti compiuti durante l’uso della postazione."
            buf += vbCrLf
            buf += "Quindi io sottoscritto mi impegno a:" & vbCrLf
            buf += "•	utilizzare la postazione in conformità alla normativa italiana e internazionale vigente evitando di arrecare danni e pregiudizi di qualsivoglia natura ad alcuno;" & vbCrLf
            buf += "•	tenere un comportamento rispettoso delle regole di decenza, di morale e di buon uso dei servizi della rete evitando atti o comportamenti che possano recare offesa a cose, persone o istituzioni presenti o meno sulla rete o che si trovano nei locali del Comune e della biblioteca;" & vbCrLf
            buf += "•	riconoscere che il Comune non è responsabile per il contenuto, la qualità e la validità di qualsiasi informazione reperita o inserita in rete;" & vbCrLf
            buf += "•	sollevare il Comune - Biblioteca Civica e il suo personale da qualsiasi responsabilità per qualsiasi evento subito in proprio o arrecato a terzi durante o a seguito dell’utilizzazione della postazione/collegamento Internet assumendomi in generale ogni responsabilità derivante dall’uso del servizio Internet in oggetto;" & vbCrLf
            buf += "•	riconoscere che il non rispetto delle Procedure operative di organizzazione del Servizio Internet presso la Biblioteca Civica comporterà l’applicazione di sanzioni nei miei confronti quali, tra l’altro, l’esclusione dal servizio;" & vbCrLf
            buf += "•	comunicare subitaneamente al Comune la variazione dei dati personali e di recapito forniti per l’iscrizione." & vbCrLf
            buf += vbCrLf
            buf += "IL(SOTTOSCRITTO)"
            buf += vbCrLf
            buf += vbCrLf
            buf += "Informativa Legge 196/03, art. 13" & vbCrLf
            buf += "Si informa che i dati dichiarati saranno utilizzati dagli uffici esclusivamente per l’iscrizione al servizio provinciale di pubblica lettura e al servizio Internet del Comune e per le finalità connesse e per esclusivo uso della Pubblica Amministrazione. Il trattamento dei dati è effettuato con strumenti  sia cartacei che informatici e sarà svolto nel rispetto delle misure di sicurezza stabilite nel regolamento comunale e nelle determinazioni e deliberazioni assunte in materia. I dati non verranno comunicati a terzi. Il conferimento dei dati è obbligatorio. Il responsabile del trattamento dei dati è il Dirigente preposto al Settore, mentre delegato al trattamento è il personale presso la Biblioteca. Il sottoscritto in ogni momento può esercitare i diritti di accesso, rettifica, aggiornamento, integrazione e/o cancellazione dei dati come previsto dall'art. 13 della Legge 196/2003. I dati personali collegati alla navigazione verranno conservati secondo la normativa vigente e la L.155/2005 su server centrale di proprietà del Comune." & vbCrLf
            buf += vbCrLf
            buf += "DICHIARAZIONE SOSTITUTIVA DELL’ATTO DI NOTORIETA’" & vbCrLf
            buf += "(art. 47 D.P.R. 445/2000-T.U. disposizioni legislative e regolamentari in materia di documentazione amministrativa)" & vbCrLf
            buf += vbCrLf

        Else
            buf = "BEGLAUBIGE MIT DER UNTERSCHRIFT UND DEM EINZUG DER INTERNET-CARD FOLGENDES" & vbCrLf & vbCrLf & _
                  "VERTRAGSVERHÄLTNIS()" & vbCrLf & _
                  "DIE INTERNET-CARD ERLAUBT IHNEN DIE BENTZUNG DER INTERNET POSTEN MIT ABZUG DER VORBEZAHLTEN INTERNET-CARD" & vbCrLf & _
                  "DIE CARD IST NUR PERSÖNLICH" & vbCrLf & _
                  "NACH DER ERSTEN BENUTZUNG GILT DER CODE 6 MONATE" & vbCrLf & _
                  "SOLLTE DIE CARD VERLOREN GEHEN ODER GESTOHLEN WERDEN, WIRD SIE SOFORT ERSETZT, NACH DER MELDUNG DES VERLUSTES AN DEN EIGENTÜMER" & vbCrLf & _
                  "DER INTERNET-ANSCHLUSS  MUSS UNTER DEN ITALIENISCHEN UND INTERNATIONALEN REGELN BENUTZT WERDEN." & vbCrLf & _
                  "DER KUNDE VERPFLICHTET SICH, DIE FOLGENDEN BEDINGUNGEN ZU ERFÜLLEN:" & vbCrLf & _
                  "KEINE MISSVERSTÄNDNISSE, BELEIDIGUNGEN, ANSTÖSSIGKEITEN, KEINE PORNOGRAPHIE ODER GEWALTVERHERRLICHUNG." & vbCrLf & vbCrLf & _
                  "VERANTWORTUNG()" & vbCrLf & _
                  "MIT DER UNTERSCHRIFT ERKENNE ICH DIE VERANTWORTUNG DES BENUTZTEN INTERNET– ANSCHLUSS AN." & vbCrLf & vbCrLf & _
                  "INFORMATION ART. 13 d.LGS. 196/2003 (BENUTZUNG DER PERSÖNLICHEN DATEN)" & vbCrLf & _
                  "DIESES GESETZ SCHÜTZT SIE VOR MISSBRAUCH DER PERSONALDATEN." & vbCrLf & _
                  "MTNDERYÄHRIGE DÜRFEN DEN DIENST NUR MIT ZUSTIMMUNG DER ERZIEHUNGSBERECHTIGTEN NUTZEN." & vbCrLf & vbCrLf & _
                  "EVENTUELLE VERSTÖSSE WERDEN NACH DEN ITALIENISCHEN GESETZEN (Art. 1341 E Art. 1342) GEREGELT." & vbCrLf
        End If
        Return buf

    End Function

    ''' <summary>
    ''' Unlike the Shared methods, load_nas and load_crs are instance methods. They read from the
    ''' options table and write only into frHome.var, not into this object's fields.
    ''' </summary>
    Public Sub load_nas(ByVal frHome As Fr_Home)

        Dim Conn As OleDbConnection
        Dim db_o As New db_option
        ' The constructor that takes a WHERE clause looks up the nas row directly, and its Valore
        ' is copied to nome_nas.
        db_o = New db_option(frHome.var.Db_Conn, "WHERE titolo = 'nas'", Nothing)
        frHome.var.nome_nas = db_o.Valore
        ' The same db_option object is reused for the next lookups, so each check reads whatever
        ' Valore Rec_FindFirst leaves after searching for the new key.
        db_o.Rec_FindFirst(frHome.var.Db_Conn, "WHERE titolo='server_nas'", Conn)
        ' Host choice: an empty server_nas value and one specific named value both select the
        ' first host, and any other value selects the second.
        If db_o.Valore = "" Then
            frHome.var.nome_server_ip = "radius-main.example"
        ElseIf (db_o.Valore = "Server - Spottone") Then
            frHome.var.nome_server_ip = "radius-main.example"
        Else
            frHome.var.nome_server_ip = "radius-wifi.example"
        End If
        ' If with two arguments returns the first one when it is not Nothing. A server_hotspot
        ' entry in the application configuration therefore overrides the host chosen from the
        ' table, and without that entry the table's choice stands.
        frHome.var.nome_server_ip = If(System.Configuration.ConfigurationManager.AppSettings("server_hotspot"), frHome.var.nome_server_ip)
        ' Only the exact value S turns wifi on; any other value, including an empty one, stores N.
        db_o.Rec_FindFirst(frHome.var.Db_Conn, "WHERE titolo='wifi_attivo'", Conn)
        If db_o.Valore = "S" Then
            frHome.var.wifi = "S"
        Else
            frHome.var.wifi = "N"
        End If
        ' This must run after the configuration override so that the chosen host is used. The
        ' connection string targets the radius database on that host with pooling disabled, so
        ' each connection opened with it is a new one.
        frHome.var.Db_mysql = String.Format("server={0};user id={1}; password={2}; database=radius; pooling=false", frHome.var.nome_server_ip, "remoteuser", "YOUR_DB_PASSWORD")
    End Sub

    ''' <summary>
    ''' Copies three stored values, under the keys crs_impo_1 to crs_impo_3, into the matching
    ''' frHome.var fields, each through a new db_option built from its WHERE clause. No default is
    ''' supplied, so a field receives whatever Valore the object holds when its key is absent.
    ''' </summary>
    Public Sub load_crs(ByVal frHome As Fr_Home)

        Dim Conn As OleDbConnection
        Dim db_o As New db_option

        db_o = New db_option(frHome.var.Db_Conn, "WHERE titolo = 'crs_impo_1'", Nothing)
        frHome.var.crs_impo_1 = db_o.Valore

        db_o = New db_option(frHome.var.Db_Conn, "WHERE titolo = 'crs_impo_2'", Nothing)
        frHome.var.crs_impo_2 = db_o.Valore

        db_o = New db_option(frHome.var.Db_Conn, "WHERE titolo = 'crs_impo_3'", Nothing)
        frHome.var.crs_impo_3 = db_o.Valore

    End Sub

End Class
