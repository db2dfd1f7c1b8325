' Adds one public method, tick2, to the partial class inav_postazione; it hands all of its work to
' Salva_Sessione_Navigazione. The many regions in this part of the class hold no code, so tick2 is
' the only member declared here. tick2 takes no input, keeps no state of its own and returns
' nothing, so callers see only the effects of that delegated call.
Imports System.Drawing.Printing
Imports System.Management
Imports System.IO
Imports System.IO.Ports
Imports System.Web
Imports System.Diagnostics.Process
Imports System.Threading
Imports System.Xml
Imports System.Windows.Forms.ListBox
Imports VelriTec.velnenex.IO
Imports MySql.Data
Imports MySql.Data.Types
Imports MySql.Data.MySqlClient
Imports MySql.Data.MySqlClient.MySqlException

Partial Public Class inav_postazione



#Region " Windows Form Designer generated code "

#End Region


#Region " Gestione voci DB su F8 "

#Region " Gestione Apertura da F8 "


#End Region


#End Region


#Region " Variabili F10 "



#End Region


#Region "Login/LogOut Utenti"


#Region "Gestione Utenti/Scrivanie"

#End Region

#Region "Gestione Utente Master: DB"

#End Region

#Region "Gestione Blocco Raggruppamenti per permessi Groups della Directory Servizi"

#End Region

#End Region


#Region " Invia Mail "

#End Region

#Region " Gestione Send either audio or video compression files "


#End Region


#Region " Timer TICK "
#Region " SESSION SAVING "

    ''' <summary>
    ''' Being Public and parameterless, tick2 can be invoked by any code holding a reference to the
    ''' form, and repeated calls need no setup or ordering from the caller. Any failure raised by
    ''' the delegated call is not caught here and passes straight back to whoever called tick2.
    ''' </summary>
    Public Sub tick2()

        ' Every call passes the same literal arguments, an empty string and False, so any
        ' difference between one call and the next comes from state that
        ' Salva_Sessione_Navigazione reads for itself, never from tick2. Changing these two
        ' literals changes the behaviour of every caller of tick2 at once.
        Salva_Sessione_Navigazione("", False)

    End Sub


#End Region

#Region " Salvataggio/Modifica Contesto "

#End Region

#Region " TimeStamped Layer "



#End Region

#End Region

#Region " Terminale Interrogazioni "


#End Region

#Region " ToolBar "

#End Region

#Region " oggetto imposta_data "

#End Region

#Region " File System explorer "

#End Region

#Region " TOOLBOX PANEL "

#Region "  MENU "
#End Region
#End Region

#Region "Preferitii"

#Region " Privacy Utente "

#End Region

#Region " Prelevamento dati "

#End Region

#End Region


#Region " PANNELLO SHELL PER DLL "

#Region "attuat considerazioni"
#End Region

#End Region

#Region "COLLABORAZIONE:NOTICE"

#End Region


#Region " PANNELLO DEL DBASE - secondario "

#End Region

#Region " DBASE BROWSER "

#End Region

#Region " PANNELLO DI AUTENTICAZIONE per MODIFICHE - WEB-COMMERCE SPOOLING "

#End Region

#Region " PANNELLO DEL BROWSER "

#Region "Creazione Incrocio DBase"
#End Region


#End Region


#Region " PANNELLO MOUSE FORM X Y "
#End Region

#Region " PANNELLO VOCE DI SPESA DB Fornitori"


#End Region

#Region " PANNELLO OCR "

#Region "Focus e testo"

#Region "Click"

#End Region
#End Region

#Region "Utilities specializzate; campi contrassegnati, etc."


#End Region

#Region "spostamento campi singoli per ora con minimum movingSpeed"


#End Region


#End Region


#Region " XML MODIFY"

#End Region


#Region " PANNELLO ORGANIGRAMMA"

#End Region

#Region "GESTIONE UTENZE DOCUMENTI"


#End Region


#Region " PANNELLO DESCRIZIONI TABELLARI I.Tool-L3 "

#Region "INSERT"


#End Region


#End Region


#Region " EXEC TIMER "


#Region "Libreria Dati TOOL-L3"

#End Region

#End Region


#Region " PROGRAMMAZIONE TERMINALE-SERVER"

#End Region

#Region " CTK card smart "


#End Region

#Region "Trasferimento Istanze"
#End Region


#Region "OGGETTI TO BE CREATED LOOK"
#End Region

#Region "Mozilla Internet Cache browse "

#End Region

#Region " GESTIONE SPOOLING PROPRIO "

#End Region

#Region "ENTI: Regioni Provincie Comuni Banche Poste "


#End Region


#Region " editing WEB page HTML  : salvataggio da Form in parallelo al salvataggio nel database campo Pagina "
#End Region


#Region " COMMENTOVOCE DB "

#End Region

#Region " IP/BANK REFERENCE"

#End Region


#Region " Galleria Service Components "


#End Region


#Region " BROWSER INTERNO: Ricerche su Database arct "
#End Region

#Region " detection indirizzi IP sul cavo di rete "

#End Region

#Region "COM SET su CHIAVETTE-RESET"
#End Region

#Region "Etichette: Commento a Carico su DBlocale"

#End Region


#Region " Xml WinX/ WORD "

#End Region


#Region " IP/ICONE "
#End Region

End Class
