' Wizard page that collects the server port, key, behaviour when the server goes down and printer
' choice, and writes them to the database. load_Valori fills the two combo boxes and the parallel
' ArrayLists whose entries are read by the same SelectedIndex. save_Valori then stores everything
' through FrHome.Var.Db_Conn, so load_Valori must run first. The navigation buttons only set the
' host wizard's step number and ask it to show that page.
Imports System.Data.OleDb

Public Class Fr_Wizard_07
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Supplies the shared database connection through Var.Db_Conn that save_Valori uses for every
    ''' read and write.
    ''' </summary>
    Public FrHome As Fr_Home
    Public FrWiz As Fr_Wizard
    ''' <summary>
    ''' Position of this page in the wizard; Next and Back move the host to one step after or before
    ''' it.
    ''' </summary>
    Private _step As Integer = 7

    ''' <summary>
    ''' Holds the values saved for each Co_ServerDown entry, matched by index, so both lists must
    ''' keep the same order and length.
    ''' </summary>
    Public ArrDwn As New ArrayList
    Public ArrPrinter As New ArrayList

#Region " Codice generato da Progettazione Windows Form "

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent

    End Sub

#End Region

    Private Sub Fr_Wizard_07_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub load_Valori()
        ArrDwn.Clear()
        ' Index 0 pairs "0" with the first combo entry, index 1 pairs "0.1" with the second, and
        ' so on down to "60" at index 6.
        ArrDwn.Add("0")
        ArrDwn.Add("0.1")
        ArrDwn.Add("1")
        ArrDwn.Add("5")
        ArrDwn.Add("10")
        ArrDwn.Add("30")
        ArrDwn.Add("60")
        Co_ServerDown.Items.Clear()
        Co_ServerDown.Items.Add("Continuare a far navigare i clienti")
        Co_ServerDown.Items.Add("Disconnettersi Subito")
        Co_ServerDown.Items.Add("Disconnettersi dopo 1 minuto")
        Co_ServerDown.Items.Add("Disconnettersi dopo 5 minuti")
        Co_ServerDown.Items.Add("Disconnettersi dopo 10 minuti")
        Co_ServerDown.Items.Add("Disconnettersi dopo 30 minuti")
        Co_ServerDown.Items.Add("Disconnettersi dopo 1 ora")
        ' Selecting an entry here keeps SelectedIndex at 0 or above, so the ArrayList lookups in
        ' save_Valori have a valid index.
        Co_ServerDown.SelectedIndex = 0

        ArrPrinter.Clear()
        ArrPrinter.Add("")
        ArrPrinter.Add("server")
        ArrPrinter.Add("postazioni")
        Co_Printer.Items.Clear()
        Co_Printer.Items.Add("No")
        Co_Printer.Items.Add("Server")
        Co_Printer.SelectedIndex = 0
    End Sub

    Public Sub save_Valori()
        Dim rec_OP As New db_option

        ' Each option is an upsert keyed by titolo: an Id above zero means a row was found and is
        ' updated, otherwise a new row is added.
        rec_OP = New db_option(FrHome.Var.Db_Conn, "WHERE titolo = 'server_porta'", Nothing)
        If rec_OP.Id > 0 Then
            ' A string compared with "" using > is true for any non-empty text, so a blank or
            ' all-space port falls back to "9074".
            If T_Porta.Text.Trim > "" Then
                rec_OP.Valore = T_Porta.Text.Trim
            Else
                rec_OP.Valore = "9074"
            End If
            rec_OP.Rec_Mod(FrHome.Var.Db_Conn, Nothing)
        Else
            rec_OP = New db_option
            rec_OP.Titolo = "server_porta"
            If T_Porta.Text.Trim > "" Then
                rec_OP.Valore = T_Porta.Text.Trim
            Else
                rec_OP.Valore = "9074"
            End If
            rec_OP.Rec_Add(FrHome.Var.Db_Conn, False, Nothing)
        End If

        rec_OP = New db_option(FrHome.Var.Db_Conn, "WHERE titolo = 'server_chiave'", Nothing)
        If rec_OP.Id > 0 Then
            rec_OP.Valore = T_Chiave.Text.Trim
            rec_OP.Rec_Mod(FrHome.Var.Db_Conn, Nothing)
        Else
            rec_OP = New db_option
            rec_OP.Titolo = "server_chiave"
            rec_OP.Valore = T_Chiave.Text.Trim
            rec_OP.Rec_Add(FrHome.Var.Db_Conn, False, Nothing)
        End If

        ' Loads the aspetto record with id 1.
        Dim rs_asp As New db_aspetto(FrHome.Var.Db_Conn, 1, Nothing)
        If rs_asp.Id > 0 Then
            ' Appends a tag built from the chosen value, for example the third entry gives
            ' "<srv1>", to the text already stored in Accesso.
            rs_asp.Accesso += "<srv" & ArrDwn.Item(Co_ServerDown.SelectedIndex) & ">"
            rs_asp.Rec_Mod(FrHome.Var.Db_Conn, Nothing)
        Else
            rs_asp = New db_aspetto
            rs_asp.Nome = "Default"
            rs_asp.Accesso = ""
            rs_asp.Accesso += "<srv" & ArrDwn.Item(Co_ServerDown.SelectedIndex) & ">"
            ' A new default record stores its appearance and descriptions as tab-separated fields.
            rs_asp.Aspetto = "img" & vbTab & "blu" & vbTab & "dx" & vbTab
            rs_asp.Descrizioni = vbTab & vbTab
            rs_asp.Img_Logo = ""
            rs_asp.Img_Sfondo = ""
            rs_asp.Img_Desktop = ""
            rs_asp.WalletGarden = vbTab & vbTab
            rs_asp.OnOff = 1
            rs_asp.Rec_Add(FrHome.Var.Db_Conn, False, Nothing)
        End If

        rec_OP = New db_option(FrHome.Var.Db_Conn, "WHERE titolo = 'printer'", Nothing)
        If rec_OP.Id > 0 Then
            rec_OP.Valore = ArrPrinter.Item(Co_Printer.SelectedIndex)
            rec_OP.Rec_Mod(FrHome.Var.Db_Conn, Nothing)
        Else
            rec_OP = New db_option
            rec_OP.Titolo = "printer"
            rec_OP.Valore = ArrPrinter.Item(Co_Printer.SelectedIndex)
            rec_OP.Rec_Add(FrHome.Var.Db_Conn, False, Nothing)
        End If

    End Sub

    Private Sub Btn_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Next.Click
        ' The host keeps its own step counter, so it is set before _ViewStep is called.
        FrWiz._step = _step + 1
        FrWiz._ViewStep(_step + 1)
    End Sub

    Private Sub Btn_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Back.Click
        FrWiz._step = _step - 1
        FrWiz._ViewStep(_step - 1)
    End Sub

    Private Sub Btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cancel.Click
        ' Step 99 is the value the host receives when the wizard is cancelled.
        FrWiz._step = 99
        FrWiz._ViewStep(99)
    End Sub

    Private Sub T_Porta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T_Porta.TextChanged

    End Sub

    Private Sub T_Porta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles T_Porta.KeyPress
        ' Text_Numeric decides, from the key pressed, what reaches the port box.
        Text_Numeric(sender, e, True, True)
    End Sub
End Class
