' A Windows Forms dialog holding a person's details: surname, name, nationality, sex, birth date
' and place, e-mail, phone and address fields, with confirm and cancel buttons. Public fields hold
' references to other forms and an edit flag and record id that callers can set, and private lists
' and scalars hold working state.
Partial Public Class Fr_Rec_Clienti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These public references start as Nothing, and nothing shown here assigns them.
    ''' </summary>
    Public FrHome As Fr_Home
    Public FrArc As Fr_Arc_Clienti
    Public FrTel As Fr_Rec_Telefonia
    Public FrPre As Fr_Rec_Prepagate
    Public FrSbl As Fr_Sblocca
    ''' <summary>
    ''' mody starts False and idrec starts 0, and no shown code changes either.
    ''' </summary>
    Public mody As Boolean = False
    Public idrec As Integer = 0

    ''' <summary>
    ''' The four lists are created empty with the form, and no shown code fills them.
    ''' </summary>
    Dim ArrTar As New ArrayList
    Dim ArrAbb As New ArrayList
    Dim ArrSic As New ArrayList
    Dim ArrGru As New ArrayList
    Dim tipologia As String = ""
    ''' <summary>
    ''' comodo_id_carta has no initializer, so it starts as Nothing, unlike tipologia, which starts
    ''' as an empty string.
    ''' </summary>
    Dim comodo_id_carta As String
    Dim indice_privacy As Integer = 0
    ''' <summary>
    ''' doc_pag and doc_rig start at 0.
    ''' </summary>
    Dim doc_pag As Integer
    Dim doc_rig As Integer

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The components container is disposed only when disposing is True and it exists, and the base
    ''' Dispose always runs last.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to each control's events.
    ''' </summary>
    Friend WithEvents Btn_Ok As VelriTec.FxButton
    Friend WithEvents T_Citta As System.Windows.Forms.TextBox
    Friend WithEvents T_Cognome As System.Windows.Forms.TextBox
    Friend WithEvents L_CampiObbligatori As System.Windows.Forms.Label
    Friend WithEvents L_Cognome As System.Windows.Forms.Label
    Friend WithEvents T_Nome As System.Windows.Forms.TextBox
    Friend WithEvents T_Nazionalita As System.Windows.Forms.TextBox
    Friend WithEvents L_Nazionalita As System.Windows.Forms.Label
    Friend WithEvents Radio_Sesso_F As System.Windows.Forms.RadioButton
    Friend WithEvents Radio_Sesso_M As System.Windows.Forms.RadioButton
    Friend WithEvents L_Sesso As System.Windows.Forms.Label
    Friend WithEvents T_DataNascita As System.Windows.Forms.DateTimePicker
    Friend WithEvents Btn_Annulla As VelriTec.FxButton
    Friend WithEvents T_LuogoNascita As System.Windows.Forms.TextBox
    Friend WithEvents L_Nascita_Luogo As System.Windows.Forms.Label
    Friend WithEvents L_Nascita_Data As System.Windows.Forms.Label
    Friend WithEvents L_Nome As System.Windows.Forms.Label
    Friend WithEvents T_EMail As System.Windows.Forms.TextBox
    Friend WithEvents L_Rec_EMail As System.Windows.Forms.Label
    Friend WithEvents T_Telefono As System.Windows.Forms.TextBox
    Friend WithEvents L_Rec_Telefono As System.Windows.Forms.Label
    Friend WithEvents L_Res_Indirizzo As System.Windows.Forms.Label
    Friend WithEvents T_Nazione As System.Windows.Forms.TextBox
    Friend WithEvents L_Res_Nazione As System.Windows.Forms.Label
    Friend WithEvents T_Prov As System.Windows.Forms.TextBox
    Friend WithEvents T_Cap As System.Windows.Forms.TextBox
#End Region

End Class
