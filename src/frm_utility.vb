' Two Windows forms. Fr_Sblocca searches the active records of db_anagrafiche by surname and name
' and lists each match with its city, address and balance. It then passes the selected record's id
' to UcPos in one of two ways, chosen in Li_TipoSblocco. Find_Filtro must run before Find_Popola,
' because the query reads the WHERE clause that Find_Filtro leaves in DbFiltro. Fr_Stampa prints
' one page holding a Base64-encoded image read from Fr_Home.var.
Imports System.Data.OleDb
Imports System.IO
Imports System.Net.Mail
Imports System.Web


Public Class Fr_Sblocca

    Public UcPos As inav_postazione
    Public FrHome As Fr_Home
    Public IdCli As Integer
    Public Impostazione As Integer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Shared between Find_Filtro, which builds the WHERE clause, and Find_Popola, which appends it
    ''' to the SELECT.
    ''' </summary>
    Private DbFiltro As String = ""

    ''' <summary>
    ''' Index 0 selects the balance path in sblocca and index 1 the consumption path, which is the
    ''' default.
    ''' </summary>
    Private Sub FrPop_Sblocca_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Li_TipoSblocco.Items.Clear()
        Me.Li_TipoSblocco.Items.Add("Usa Saldo")
        Me.Li_TipoSblocco.Items.Add("A Consumo")
        Me.Li_TipoSblocco.SelectedIndex = 1
    End Sub

    Private Sub Btn_Find_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Find.Click
        Call Find_Filtro()
        Call Find_Popola()
    End Sub

    ''' <summary>
    ''' Each condition starts with "AND", and quotes are doubled so typed text stays inside the SQL
    ''' literal; for example, "D'Amico" becomes '%D''Amico%'.
    ''' </summary>
    Public Sub Find_Filtro()
        DbFiltro = ""
        If Me.T_Cognome.Text > "" Then DbFiltro = DbFiltro & "AND cognome LIKE '%" & Replace(Me.T_Cognome.Text, "'", "''") & "%'"
        If Me.T_Nome.Text > "" Then DbFiltro = DbFiltro & "AND nome LIKE '%" & Replace(Me.T_Nome.Text, "'", "''") & "%'"
        DbFiltro = DbFiltro & "AND onoff = 1 "
        ' The onoff condition is always appended, so this always runs; Mid from character 4 drops
        ' the leading "AND" of the first condition.
        If DbFiltro > "" Then DbFiltro = "WHERE " & Mid(DbFiltro, 4)
    End Sub
    ''' <summary>
    ''' Needs FrHome set, since the connection string comes from FrHome.var. There is no Catch, so a
    ''' failed query reaches the caller after the Finally block.
    ''' </summary>
    Public Sub Find_Popola()
        Dim nTime As Double = DateAndTime.Timer
        Dim Dr As OleDbDataReader = Nothing, Li As ListViewItem
        Dim Conn As OleDbConnection = Nothing
        Dim Sql As String
        Dim Cm As OleDbCommand

        Cursor = Cursors.WaitCursor
        Li_Result.Items.Clear()
        Try
        Conn = New OleDbConnection(FrHome.var.Db_Conn)
        Conn.Open()
        Sql = "SELECT * FROM db_anagrafiche " & DbFiltro & " ORDER BY cognome, nome"
        Cm = New OleDbCommand(Sql, Conn)
        Dr = Cm.ExecuteReader(CommandBehavior.SingleResult)
        While Dr.Read
            Li = New ListViewItem

            ' The record id kept in Tag is what sblocca later reads back with CInt.
            Li.Tag = Dr.Item("id")
            Li.Text = CStr(Dr.Item("cognome") & " " & Dr.Item("nome"))
            Li.SubItems.Add(Trim(CStr(Dr.Item("Res_Citta") & " " & Dr.Item("Res_Indirizzo"))))
            ' Saldo is stored in hundredths; for example, 1250 is shown as 12.50 in the current
            ' locale's number format.
            Li.SubItems.Add(FormatNumber(Dr.Item("saldo") / 100, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault))

            Li_Result.Items.Add(Li)

        End While
        Finally
            ' The reader is closed before its connection, and the cursor is restored even when the
            ' query fails.
            If Dr IsNot Nothing Then Dr.Close()
            If Conn IsNot Nothing Then Conn.Close()
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub Btn_Sblocca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Sblocca.Click
        Me.sblocca()
    End Sub
    Public Sub sblocca()
        Select Case Me.Li_TipoSblocco.SelectedIndex
            Case 0
                If Me.Li_Result.SelectedItems.Count = 0 Then
                    MessageBox.Show("Non avete selezionato un CLIENTE.")
                    Me.Li_Result.Focus()
                Else
                    ' Converts the third column's text back to a number. This relies on the text
                    ' having been produced by FormatNumber in the same culture.
                    Dim Saldo As Single = 0 + Me.Li_Result.SelectedItems(0).SubItems(2).Text.Trim
                    ' Only an exact zero balance is refused here.
                    If Saldo = 0 And Me.Li_TipoSblocco.SelectedIndex = 0 Then
                        MessageBox.Show("Il cliente selezionato non ha CREDITO sufficiente.")
                        Me.Li_Result.Focus()
                    Else
                        Dim id_Cli As Integer = CInt(Me.Li_Result.SelectedItems(0).Tag)
                        ' Selects the customer by id, still requiring onoff > 0. The form closes
                        ' once the call returns.
                        UcPos.login_Cliente_Conto("WHERE id = " & id_Cli & " AND onoff > 0", 205, inav_postazione.TipoLoginEnum.SbloccoManualeSaldo, False, 0)
                        Me.Close()
                    End If
                End If
            Case 1
                ' The consumption path needs only a selected row, not a balance.
                If Me.Li_Result.SelectedItems.Count > 0 Then
                    Dim id_Cli As Integer = CInt(Me.Li_Result.SelectedItems(0).Tag)
                    UcPos.login_Cliente_A_Debito(id_Cli, False, 0)
                    Me.Close()
                Else
                    MessageBox.Show("Non avete selezionato un CLIENTE.")
                    Me.Li_Result.Focus()
                End If
        End Select
    End Sub

    Private Sub Btn_AddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_AddNew.Click
        ' Opens the customer record form for a new record (idrec 0), with FrSbl pointing back to
        ' this form. It is shown modeless.
        Dim FrP As New Fr_Rec_Clienti
        FrP.FrHome = FrHome
        FrP.FrSbl = Me
        FrP.Icon = Icon
        FrP.idrec = 0
        FrP.Show()
    End Sub

    Private Sub T_Cognome_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T_Cognome.TextChanged
    End Sub
    ''' <summary>
    ''' Pressing Enter runs the same search as Btn_Find.
    ''' </summary>
    Private Sub T_Cognome_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T_Cognome.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Call Find_Filtro()
                Call Find_Popola()
        End Select
    End Sub
    Private Sub T_Nome_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T_Nome.TextChanged
    End Sub
    Private Sub T_Nome_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T_Nome.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Call Find_Filtro()
                Call Find_Popola()
        End Select
    End Sub

    ''' <summary>
    ''' A double-click has the same effect as Btn_Sblocca.
    ''' </summary>
    Private Sub Li_Result_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Li_Result.DoubleClick
        Me.sblocca()
    End Sub

    Private Sub Li_Result_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Li_Result.SelectedIndexChanged
    End Sub
End Class
Public Class Fr_Stampa

    ''' <summary>
    ''' Must be set before printing, because PrintPage decodes the image from
    ''' Fr_Home.var.stampa_testo_new.
    ''' </summary>
    Public Fr_Home As Fr_Home

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub pDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pDoc.PrintPage

        Dim img As Image
        Dim mimg As MemoryStream

        ' Millimetre units make the 210 x 297 rectangle drawn below cover an A4 page from the
        ' origin.
        e.Graphics.PageUnit = GraphicsUnit.Millimeter

        Select Case e.PageSettings.Landscape
            Case False
            Case True
        End Select
        mimg = New MemoryStream(System.Convert.FromBase64String(Fr_Home.var.stampa_testo_new))
        img = New Bitmap(mimg)
        ' The bitmap is disposed before its stream, which the bitmap needs for as long as it
        ' exists.
        Try
            e.Graphics.DrawImage(img, 0, 0, 210, 297)
        Finally
            img.Dispose()
            mimg.Dispose()
        End Try
        ' Each print job produces exactly one page.
        e.HasMorePages = False


    End Sub

End Class
