' Searches the prepaid card archive by surname, first name and serial, and lists each card with
' its value, balance, activation time and owner. Rec_Find copies the search boxes into fields and
' starts Find on a new thread. Find builds the SQL and runs every query on one OleDb connection.
' It sends each UI change back through Invoke to Clear_List, Start_Bar, Add_Row and End_Find.
' Btn_Find and Btn_DelFind swap visibility while a search runs, and cancelling or closing aborts
' the thread.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Threading
Imports System.Text

Public Class Fr_Arc_Prepagate
    Inherits System.Windows.Forms.Form
    Public FrHome As Fr_Home
    Public ThreadFind As Thread
    ''' <summary>
    ''' Snapshots of the search boxes, filled on the UI thread by Rec_Find so the worker never reads
    ''' controls.
    ''' </summary>
    Private Find_Cognome As String
    Private Find_Nome As String
    Private Find_Serie As String
    ''' <summary>
    ''' Signatures used with Me.Invoke to pass the row count and each finished row to the UI thread.
    ''' </summary>
    Private Delegate Sub CountDelegate(ByVal Count As Integer)
    Private Delegate Sub RowDelegate(ByVal Rowset As ListViewItem, ByVal Value As Integer)


    Private Sub Fr_Arc_Prepagate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor

        Me.Cursor = Cursors.Default
   End Sub

    Private Sub Fr_Arc_Clienti_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        close_Save()

        FrHome.FrmArcPre = Nothing
    End Sub


    Private Sub load_Style()
        ' Saved left, top, width, height and panel width in cli_frm slots 0 to 4 apply only when
        ' positive; otherwise the designer layout stays.
        If FrHome.var.cli_frm(0) > 0 Then Me.Left = FrHome.var.cli_frm(0)
        If FrHome.var.cli_frm(1) > 0 Then Me.Top = FrHome.var.cli_frm(1)
        If FrHome.var.cli_frm(2) > 0 Then Me.Width = FrHome.var.cli_frm(2)
        If FrHome.var.cli_frm(3) > 0 Then Me.Height = FrHome.var.cli_frm(3)
        If FrHome.var.cli_frm(4) > 0 Then Me.Pan_Left.Width = FrHome.var.cli_frm(4)

        Li_Prepagate.SmallImageList = FrHome.Img_OnOff
    End Sub
    Private Sub load_Lingua()
        Me.Text = "VelriTec - Archivio Prepagate"
    End Sub
    Private Sub close_Save()
        If Not IsNothing(ThreadFind) Then
            ThreadFind.Abort()
            ThreadFind = Nothing
        End If
    End Sub
    Private Sub Btn_Find_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Find.Click
        Rec_Find()
    End Sub
    Private Sub T_xxx_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T_Cognome.KeyDown, T_Nome.KeyDown, T_Serie.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Rec_Find()
        End Select
    End Sub
    Sub Rec_Find()
        ' Aborts a search still running so an older thread stops adding rows before the list is
        ' cleared again.
        If Not IsNothing(ThreadFind) Then ThreadFind.Abort()
        Btn_Find.Visible = False
        Btn_DelFind.Visible = True

        Find_Cognome = T_Cognome.Text
        Find_Nome = T_Nome.Text
        Find_Serie = T_Serie.Text
        ThreadFind = New Thread(AddressOf Me.Find)
        ThreadFind.Start()
    End Sub
    Private Sub Btn_DelFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_DelFind.Click
        ThreadFind.Abort()
        ThreadFind = Nothing

        Btn_Find.Visible = True
        Btn_DelFind.Visible = False
    End Sub
    Private Sub Find()
        ' Runs on the worker thread, so every control change goes through Me.Invoke.
        Me.Invoke(New MethodInvoker(AddressOf Clear_List))

        Dim cmd1 As New OleDbConnection(FrHome.var.Db_Conn)
        cmd1.Open()
        Try

        Dim Sql As New Text.StringBuilder("", 100)
        Dim Sql_pre As New Text.StringBuilder

        ' A name filter becomes a serial filter in two steps: matching customers give sales, and
        ' each sale with filiale 0 or this licence's branch adds "OR serie = '...'". For example,
        ' customers 7 and 9 give "OR anagrafica = 7 OR anagrafica = 9 ", and Mid from position 3
        ' drops the first "OR".
        If Find_Cognome > "" Or Find_Nome > "" Then
            Dim Sql_cli As New Text.StringBuilder
            Dim Sql_pre_ana As New Text.StringBuilder

            If Find_Cognome > "" Then Sql_cli.Append(" AND cognome LIKE '%" & Replace(Find_Cognome, "'", "''") & "%'")
            If Find_Nome > "" Then Sql_cli.Append(" AND nome LIKE '%" & Replace(Find_Nome, "'", "''") & "%'")

            Dim ds_ana As New DataSet
            ' Mid from position 5 removes the leading " AND" of the first name condition.
            Ricerca(FrHome.var.Db_Conn, ds_ana, "SELECT * FROM db_anagrafiche WHERE " & Mid(Sql_cli.ToString, 5), cmd1)

            For a = 0 To ds_ana.Tables(0).Rows.Count - 1
                Sql_pre_ana.Append("OR anagrafica = " & ds_ana.Tables(0).Rows(a).Item("id") & " ")
            Next
            If Sql_pre_ana.ToString > "" Then
                Dim ds_pre As New DataSet
                Ricerca(FrHome.var.Db_Conn, ds_pre, "SELECT * FROM db_prepagate_vendita WHERE " & Mid(Sql_pre_ana.ToString, 3), cmd1)
                For b = 0 To ds_pre.Tables(0).Rows.Count - 1
                    If ds_pre.Tables(0).Rows(b).Item("filiale") = 0 Or ds_pre.Tables(0).Rows(b).Item("filiale") = FrHome.var.Licenza_Filiale Then Sql_pre.Append("OR serie = '" & Replace(ds_pre.Tables(0).Rows(b).Item("serie"), "'", "''") & "' ")
                Next
            End If
            ' A name that leads to no sale of these branches lists no card.
            If Sql_pre.ToString = "" Then Sql_pre.Append("OR 1 = 0 ")
        End If

        If Find_Serie > "" Then Sql.Append(" AND serie LIKE '%" & Replace(Find_Serie, "'", "''") & "%' ")

        ' The serial alternatives are put in parentheses so their ORs stay inside one AND
        ' condition.
        If Sql_pre.ToString > "" Then Sql.Append(" AND (" & Mid(Sql_pre.ToString, 3) & ") ")

        ' Every condition starts with " AND ". Remove(1, 4) deletes the first "AND " after the
        ' space, and Insert adds "WHERE ", so " AND serie LIKE '%12%' " becomes " WHERE serie LIKE
        ' '%12%' ". With no filters, the whole table is listed.
        If Sql.ToString.Trim > "" Then
            Sql.Remove(1, 4)
            Sql.Insert(1, "WHERE ")
        End If

        Sql.Append(" ORDER BY serie")
        Dim ds As New DataSet
        Ricerca(FrHome.var.Db_Conn, ds, "SELECT * FROM db_prepagate " & Sql.ToString, cmd1)
        ' The bar's maximum equals the row count, and Add_Row sets it to a + 1, so the last row
        ' fills it.
        Me.Invoke(New CountDelegate(AddressOf Start_Bar), ds.Tables(0).Rows.Count)

        For a = 0 To ds.Tables(0).Rows.Count - 1
            Dim Rowset As New ListViewItem

            Rowset.Tag = ds.Tables(0).Rows(a).Item("id")
            Rowset.Text = ds.Tables(0).Rows(a).Item("serie")
            ' valore and saldo are in hundredths and shown with two decimals, so 1250 becomes
            ' 12.50.
            Rowset.SubItems.Add(FormatNumber(ds.Tables(0).Rows(a).Item("valore") / 100, 2, -2, -2, -2))
            Rowset.SubItems.Add(FormatNumber(ds.Tables(0).Rows(a).Item("saldo") / 100, 2, -2, -2, -2))
            Rowset.SubItems.Add(Trasforma_DataOre(ds.Tables(0).Rows(a).Item("dataatt"), "/", ":"))

            ' The owner column is blank with no sale for the serial. It reads "Cliente di un'Altra
            ' Filiale" for another branch's sale and "Cliente non presente in archivio" when the
            ' customer id is not found.
            Dim rs_pre As New db_prepagate_vendita(FrHome.var.Db_Conn, "WHERE serie = '" & Replace(ds.Tables(0).Rows(a).Item("serie").ToString, "'", "''") & "'", cmd1)

            If rs_pre.Id > 0 Then
                If rs_pre.Filiale = 0 Or rs_pre.Filiale = FrHome.var.Licenza_Filiale Then
                    Dim rs_ana As New db_anagrafiche(FrHome.var.Db_Conn, rs_pre.Anagrafica, cmd1)

                    If rs_ana.Id > 0 Then
                        Rowset.SubItems.Add(rs_ana.Cognome & " " & rs_ana.Nome)
                    Else
                        Rowset.SubItems.Add("Cliente non presente in archivio")
                    End If
                Else
                    Rowset.SubItems.Add("Cliente di un'Altra Filiale")
                End If
            Else
                Rowset.SubItems.Add("")
            End If

            ' Rows are passed one at a time, so the list fills while the loop runs.
            Me.Invoke(New RowDelegate(AddressOf Add_Row), Rowset, a + 1)
        Next

        Finally
            ' The connection closes even if a query throws. End_Find below runs only when the
            ' block finishes without an exception.
            cmd1.Close()
        End Try

        Me.Invoke(New MethodInvoker(AddressOf End_Find))
    End Sub
    Private Sub Clear_List()
        Li_Prepagate.Items.Clear()
    End Sub
    Private Sub Start_Bar(ByVal Count As Integer)
        PBar.Minimum = 0
        PBar.Maximum = Count
        PBar.Value = 0
    End Sub
    Private Sub Add_Row(ByVal Rowset As ListViewItem, ByVal Value As Integer)
        Li_Prepagate.Items.Add(Rowset)
        PBar.Value = Value
    End Sub
    ''' <summary>
    ''' Shows the search button again and hides the cancel button once the worker is done.
    ''' </summary>
    Private Sub End_Find()
        Btn_Find.Visible = True
        Btn_DelFind.Visible = False
    End Sub
End Class
