' Main window of the program, started by its own Main. Main builds one Fr_Home and runs the
' message loop on it. The constructor calls the base constructor, then field initializers run,
' then InitializeComponent builds the controls. Dispose frees the designer's component container
' before the base form. The fields hold helper objects, references to archive and record forms,
' menu, status bar and timer controls, and state for backup threads and mail sending, all shared
' across the partial class.
#Region "Inizio class"
#Region "Imports"
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
#End Region

Partial Public Class Fr_Home
    Inherits System.Windows.Forms.Form

#Region " Codice generato da Progettazione Windows Form "

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on the UI thread so that COM-based dialogs
    ''' such as OpenFileDialog and PrintDialog work.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        ' Declared outside the Try so the exception filter below can still test whether this form
        ' was disposed.
        Dim home As New Fr_Home()
        Try
            ' Run blocks until the form closes. The When filter catches a NullReferenceException
            ' only if home is already disposed; any other exception, or one raised while the form
            ' is alive, still propagates.
            System.Windows.Forms.Application.Run(home)
        Catch ex As NullReferenceException When home.IsDisposed
            ' Under Mono, Run goes on creating the window that its Load closed (Esci on the
            ' splash, Annulla in the wizard): the program ends as asked.
        End Try
    End Sub

    Public Sub New()
        ' Instance field initializers run right after this call, so sc receives Me before any
        ' control exists.
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, never from finalization.
        If disposing Then
            ' components stays Nothing when the designer added no non-visual components, hence the
            ' check.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Always called, whatever disposing is, so the base form can release its window handle.
        MyBase.Dispose(disposing)
    End Sub

    'Associazioni
#Region "Associazioni"

    'Form Locali
    Public var As New sw_var
    Public con As New sw_con
    Public opz As New sw_opz
    ''' <summary>
    ''' class_sc gets a reference to this form while the form is still being constructed.
    ''' </summary>
    Public sc As New class_sc(Me)

    'Oggetti
    Public isTest As Boolean = True
    ''' <summary>
    ''' Both flags start True, and nothing here changes them.
    ''' </summary>
    Public isKiosk As Boolean = True
    Public pers_1 As String = ""
    Public pers_2 As String = ""
    Private time_rebbot1 As Integer = 0
    ''' <summary>
    ''' Starts at the moment the form object is created, not when it is shown.
    ''' </summary>
    Private time_rebbot2 As Date = Now
    Private server_ping As Integer = 0
    Public rimuovi_stampa As Boolean
    Public wol As New clsWOL
    Public cl_extra_stampa As Integer


    Public flash_start As New db_flash_start

    ''' <summary>
    ''' These form references stay Nothing until something assigns them. FrmArcAbb and FrmArcTar
    ''' share the type Fr_Arc_Tariffe but can hold separate instances.
    ''' </summary>
    Public FrmArcCli As Fr_Arc_Clienti
    Public FrmArcAbb As Fr_Arc_Tariffe
    Public FrmArcSer As Fr_Arc_Servizi
    Public FrmArcHH As Fr_Arc_HappyHour
    Public FrmArcPre As Fr_Arc_Prepagate
    Public FrmArcSic As Fr_Arc_Sicurezza
    Public FrmArcTar As Fr_Arc_Tariffe
    Public FrmArcUsr As Fr_Arc_User
    Public FrmRecCli As Fr_Rec_Clienti
    Public FrmRecVer As Fr_Rec_Versa
    Public FrmBet As Fr_Rec_Scommesse
    Public FrmRecBet As Fr_Rec_Scommesse_Sito
    Public FrmArcReg As Fr_Arc_Registro
    Public FrmArcCas As Fr_Arc_Cassa
    Public FrmAsp As Fr_Rec_Aspetto
    Public FrmOpz As Fr_Option
    ''' <summary>
    ''' Unlike the references above, this form is instantiated together with Fr_Home.
    ''' </summary>
    Public FrmPosWif As New Fr_Rec_Client_Mac_Address

    Private col As Boolean = False
    ''' <summary>
    ''' Public size defaults that other code may read or overwrite.
    ''' </summary>
    Public SchW As Integer = 245
    Public SchH As Integer = 125
    ''' <summary>
    ''' Untyped lists, so each item comes back as Object and needs a cast.
    ''' </summary>
    Private ArrBtnMenu As New System.Collections.ArrayList
    Private ArrBtnMenuNew As New System.Collections.ArrayList
    Private GoBtn As Integer = 0
    Private GoBtnPos As Integer = 0
    Public mov_tipo As String
    Public mov_id As Integer

    ''' <summary>
    ''' Private and Nothing until assigned elsewhere in the class.
    ''' </summary>
    Private UcSerPop As uc_servizio
    Public report_cliente As String
    Public report_ora As String
    Public report_numeropagine As Integer


    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls, and assigning a new instance moves
    ''' the handlers to it.
    ''' </summary>
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Arc_Statistiche As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Strumenti_ImpoStampanti As System.Windows.Forms.MenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents pDoc As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents Pan_Top As System.Windows.Forms.Panel
    Friend WithEvents StBar As System.Windows.Forms.StatusBar
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents StPan_User As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StPan_Licenza As System.Windows.Forms.StatusBarPanel
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents StPan_Internet As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StPan_Ip As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StPan_Mac As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Pan_Postazione As System.Windows.Forms.Panel
    Friend WithEvents Pan_Server As System.Windows.Forms.Panel
    Friend WithEvents Uc_Colonne1 As Uc_Colonne
    Friend WithEvents Pan_Sch As System.Windows.Forms.Panel
    Friend WithEvents Pan_List As System.Windows.Forms.Panel
    Friend WithEvents Split_Service As System.Windows.Forms.Splitter
    Friend WithEvents Pan_Servizi As System.Windows.Forms.Panel
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents Menu_File As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_File_Exit As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_File_Disconnetti As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Strumenti As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Strumenti_Registro As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Strumenti_Cassa As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Strumenti_Postazione As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Strumenti_Formatta As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Strumenti_Pin As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Strumenti_Pin_Line As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Strumenti_Opzioni As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_New_User As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_New_Cliente As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_New_Sicurezza As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_New_Tariffa As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_New_Abbonamento As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_File_New_HappyHour As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_File_New_Programmi As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_New_Servizi As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Arc_User As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Arc_Clienti As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Arc_Sicurezza As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Arc_Tariffe As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Arc_Abbonamenti As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Arc_HappyHour As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Arc_Servizi As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Help_Licenza As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Help_Registra As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Help_Info As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Test As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Test_Img As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Test_Kiosk As System.Windows.Forms.MenuItem
    Friend WithEvents Pan_Menu As System.Windows.Forms.Panel
    Friend WithEvents Img_OnOff As System.Windows.Forms.ImageList
    Friend WithEvents Print_Ricevuta As System.Drawing.Printing.PrintDocument
    Friend WithEvents Menu_Strumenti_Aggiorna As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread, so their handlers can touch controls
    ''' directly.
    ''' </summary>
    Friend WithEvents Timer_Ping As System.Windows.Forms.Timer
    Friend WithEvents Timer_Scatto As System.Windows.Forms.Timer
    Friend WithEvents Menu_Importa As System.Windows.Forms.MenuItem
    Friend WithEvents Timer_Bak As System.Windows.Forms.Timer
#End Region


#End Region

    ''' <summary>
    ''' One field per backup job, each Nothing until a thread is created and stored here.
    ''' </summary>
    Private ThreadBakLocale As Threading.Thread
    Private ThreadBakRemoto As Threading.Thread
    Private ThreadBakMail As Threading.Thread
    Private ThreadBakMailReport As Threading.Thread
    Private fai_locale As String = ""
    ''' <summary>
    ''' Declares four elements, indices 0 through 3, each initially Nothing rather than an empty
    ''' string.
    ''' </summary>
    Private fai_remoto(3) As String
    Private fai_mail As String = ""
    Private fai_smtp As String = ""
    Private mail_mail As String = ""
    Private mail_smtp As String = ""


    ''' <summary>
    ''' Container the designer fills with non-visual components. Dispose frees it, so anything added
    ''' to it is released with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

End Class
#End Region
