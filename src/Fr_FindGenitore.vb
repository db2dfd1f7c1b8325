' Searches the active records of db_anagrafiche by partial surname and name, lists the matches,
' and lets the user pick one by double-click. Find_Filtro must run before Find_Popola: it builds
' the WHERE text and the parameter list that Find_Popola binds. Double-clicking a row loads that
' record, stores its Login_Uid in genitore, and closes the form, so the caller reads genitore
' afterwards.
Imports System.Data.OleDb
Imports System.Web.HttpUtility

Partial Public Class Fr_FindGenitore
    Inherits System.Windows.Forms.Form

    Public Fr_Home As Fr_Home
    Dim DbFiltro As String
    ''' <summary>
    ''' Values sit in the same order as the ? markers in DbFiltro, because OleDb binds parameters by
    ''' position, not by name.
    ''' </summary>
    Dim DbParametri As New List(Of String)
    Public genitore As String

#Region " Codice generato da Progettazione Windows Form "

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent

    End Sub

#End Region

    Private Sub Btn_Find_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Find.Click

        Find_Filtro()
        Find_Popola()

    End Sub

    Public Sub Find_Filtro()

        DbFiltro = ""
        DbParametri = New List(Of String)
        If T_Cognome.Text > "" Then
            DbFiltro = DbFiltro & "AND cognome LIKE ? "
            ' Wrapping the text in % lets LIKE match it anywhere in the field, so "ros" finds
            ' "Rossi".
            DbParametri.Add("%" & T_Cognome.Text & "%")
        End If
        If T_Nome.Text > "" Then
            DbFiltro = DbFiltro & "AND nome LIKE ? "
            DbParametri.Add("%" & T_Nome.Text & "%")
        End If
        DbFiltro += "AND onoff = 1 "

        ' The onoff condition is always added, so the filter is never empty; Mid from character 4
        ' drops the leading "AND", turning "AND onoff = 1 " into "WHERE  onoff = 1 ".
        If DbFiltro > "" Then DbFiltro = "WHERE " & Mid(DbFiltro, 4)

    End Sub

    Public Sub Find_Popola()

        Dim ix As Double = DateAndTime.Timer
        Dim Item As ListViewItem

        Me.Cursor = Cursors.WaitCursor

        Li_Result.Items.Clear()

        Dim Db_Conn As New OleDbConnection(Fr_Home.var.Db_Conn)
        Dim Db_Reader As OleDbDataReader = Nothing
        Try
        Db_Conn.Open()
        Dim Db_Command As New OleDbCommand("SELECT * FROM db_anagrafiche " & DbFiltro & " ORDER BY cognome, nome", Db_Conn)
        For Each Valore As String In DbParametri
            Db_Command.Parameters.AddWithValue("?", Valore)
        Next
        Db_Reader = Db_Command.ExecuteReader(CommandBehavior.SingleResult)
        Do While Db_Reader.Read()

            Item = New ListViewItem
            ' The record id kept in Tag is what the double-click handler reads back.
            Item.Tag = Db_Reader("id")
            Item.Text = Db_Reader("cognome") & " " & Db_Reader("nome")
            Item.SubItems.Add(Db_Reader("Login_Uid"))
            Li_Result.Items.Add(Item)

        Loop
        Finally
            ' Runs even when the query fails, closing the reader before the connection and
            ' restoring the cursor.
            If Db_Reader IsNot Nothing Then Db_Reader.Close()
            Db_Conn.Close()
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub Li_Result_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Li_Result.SelectedIndexChanged
    End Sub

    Private Sub Li_Result_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Li_Result.DoubleClick
        Dim Cm_Id As Integer
        Dim tb_genitore As db_anagrafiche

        Cm_Id = Li_Result.SelectedItems(0).Tag

        Dim Db_Conn As New OleDbConnection(Fr_Home.var.Db_Conn)
        Db_Conn.Open()

        tb_genitore = New db_anagrafiche
        tb_genitore.Id = Cm_Id
        tb_genitore.Rec_Find(Fr_Home.var.Db_Conn, Db_Conn)

        genitore = tb_genitore.Login_Uid
        Db_Conn.Close()
        Close()

    End Sub

    Private Sub Fr_FindGenitore_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
