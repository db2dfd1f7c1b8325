' Lists the records of db_scommesse and keeps a stored option row titled 'scommesse' in step with
' two radio buttons. Load reads that row, creating it as NO when absent, checks the matching
' button, then starts a background thread that runs Find to refill Li_Scommesse and afterwards
' calls frhome.load_Scommesse. The radio handlers write SI or NO back to the row and mirror it in
' frhome.var.Scommesse. New, edit and double-click open Fr_Rec_Scommesse_Sito, and delete removes
' the selected row and searches again. Closing aborts any running search thread and clears
' frhome.FrmBet.
Imports System.Data.OleDb
Imports System.Threading
Public Class Fr_Rec_Scommesse
    Inherits System.Windows.Forms.Form
    Public frhome As Fr_Home
    Public ThreadFind As System.Threading.Thread

    Private Sub Fr_Rec_Scommesse_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        load_Style()
        load_Colonne()
        load_Lingua()
        Load_Liste()

        Dim Conn As OleDbConnection = New OleDbConnection(frhome.var.Db_Conn)
        Conn.Open()
        Dim myRec As New db_option
        myRec.Rec_FindFirst(frhome.var.Db_Conn, "WHERE titolo = 'scommesse'", Conn)
        ' An Id above zero is taken to mean the row exists. Valore is lower-cased before the test,
        ' so "SI" or "si" checks Radio_Si, and any other value checks Radio_No.
        If myRec.Id > 0 Then
            Dim myStr As String = myRec.Valore.ToLower
            If myStr = "si" Then
                ' Setting Checked here raises the CheckedChanged handlers below, so the checked
                ' button's value is written back to the row and to frhome.var.Scommesse during
                ' Load.
                Radio_Si.Checked = True
                Radio_No.Checked = False
            Else
                Radio_No.Checked = True
                Radio_Si.Checked = False
            End If
        Else
            ' No row was found, so one is created with NO and Radio_No is checked to match.
            myRec = New db_option
            myRec.Titolo = "scommesse"
            myRec.Valore = "NO"
            myRec.Rec_Add(frhome.var.Db_Conn, False, Conn)
            Radio_No.Checked = True
            Radio_Si.Checked = False
        End If
        Conn.Close()

        ' The search runs on its own thread, so Load restores the cursor without waiting for the
        ' list to be filled.
        Rec_Find()
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub Fr_Rec_Scommesse_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        close_Save()
        frhome.FrmBet = Nothing
    End Sub

    Private Sub load_Style()
    End Sub

    Private Sub load_Lingua()
        Me.Text = "Modulo Scommesse"
    End Sub

    Private Sub load_Colonne()
    End Sub

    Private Sub Load_Liste()
    End Sub

    ''' <summary>
    ''' Aborts and drops the search thread only when one has been started.
    ''' </summary>
    Private Sub close_Save()
        If Not IsNothing(ThreadFind) Then
            ThreadFind.Abort()
            ThreadFind = Nothing
        End If
    End Sub

    Private Sub MonthCalendar1_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs)
    End Sub


    ''' <summary>
    ''' Runs the same unfiltered search again, since the query in Find does not use the selected
    ''' date.
    ''' </summary>
    Private Sub MonthCalendar1_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs)

        Rec_Find()

    End Sub

    ''' <summary>
    ''' Any earlier search thread is aborted before a new one starts, so ThreadFind always refers to
    ''' the latest search.
    ''' </summary>
    Sub Rec_Find()

        'Avvia Thread per la ricerca
        If Not IsNothing(ThreadFind) Then ThreadFind.Abort()
        ThreadFind = New Thread(AddressOf Find)
        ThreadFind.Start()

    End Sub

    Sub Find()
        'Ricerca i record nel db
        Dim Conn As OleDbConnection = New OleDbConnection(frhome.var.Db_Conn)
        Dim ds As New DataSet
        Dim i As Integer
        Try
            Conn.Open()
            ' The connection is closed in Finally even when the query throws. In that case the
            ' exception leaves Find before the list is cleared.
            sub_db.Ricerca(frhome.var.Db_Conn, ds, "SELECT * FROM db_scommesse ORDER BY nome ", Conn)
        Finally
            Conn.Close()
        End Try

        Li_Scommesse.Items.Clear()

        ' Each row's id goes into Tag for edit and delete. The login and logout columns join three
        ' fields with " - ". For example, "click", "button" and "ok" show as "click - button -
        ' ok".
        For i = 0 To ds.Tables(0).Rows.Count - 1
            Dim item As New ListViewItem
            item.Tag = ds.Tables(0).Rows(i)("id")
            item.Text = ds.Tables(0).Rows(i)("nome")
            item.SubItems.Add(ds.Tables(0).Rows(i)("url"))
            item.SubItems.Add(ds.Tables(0).Rows(i)("login_azione") & " - " & ds.Tables(0).Rows(i)("login_btn_tipo") & " - " & ds.Tables(0).Rows(i)("login_btn_nome"))
            item.SubItems.Add(ds.Tables(0).Rows(i)("logout_azione") & " - " & ds.Tables(0).Rows(i)("logout_btn_tipo") & " - " & ds.Tables(0).Rows(i)("logout_btn_nome"))
            Li_Scommesse.Items.Add(item)
        Next

        ' frhome.load_Scommesse is called only after the list has been refilled.
        frhome.load_Scommesse()

    End Sub

    ''' <summary>
    ''' Acts only when the button becomes checked, so unchecking the other button writes nothing.
    ''' The row stores "SI" in upper case, while frhome.var.Scommesse gets "si".
    ''' </summary>
    Private Sub Radio_Si_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio_Si.CheckedChanged
        If Radio_Si.Checked Then
            Dim Conn As OleDbConnection = New OleDbConnection(frhome.var.Db_Conn)
            Conn.Open()
            Dim myRec As New db_option
            myRec.Rec_FindFirst(frhome.var.Db_Conn, "WHERE titolo = 'scommesse'", Conn)
            If myRec.Id > 0 Then
                myRec.Valore = "SI"
                myRec.Rec_Mod(frhome.var.Db_Conn, Conn)
            Else
                myRec = New db_option
                myRec.Titolo = "scommesse"
                myRec.Valore = "SI"
                myRec.Rec_Add(frhome.var.Db_Conn, False, Conn)
            End If
            frhome.var.Scommesse = "si"
            Conn.Close()
        End If
    End Sub

    ''' <summary>
    ''' Mirrors Radio_Si_CheckedChanged, storing "NO" in the row and "no" in frhome.var.Scommesse.
    ''' </summary>
    Private Sub Radio_No_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio_No.CheckedChanged
        If Radio_No.Checked Then
            Dim Conn As OleDbConnection = New OleDbConnection(frhome.var.Db_Conn)
            Conn.Open()
            Dim myRec As New db_option
            myRec.Rec_FindFirst(frhome.var.Db_Conn, "WHERE titolo = 'scommesse'", Conn)
            If myRec.Id > 0 Then
                myRec.Valore = "NO"
                myRec.Rec_Mod(frhome.var.Db_Conn, Conn)
            Else
                myRec = New db_option
                myRec.Titolo = "scommesse"
                myRec.Valore = "NO"
                myRec.Rec_Add(frhome.var.Db_Conn, False, Conn)
            End If
            frhome.var.Scommesse = "no"
            Conn.Close()
        End If
    End Sub
    ''' <summary>
    ''' An idrec of 0 opens the site form for a new record. The icon here comes from frhome, while
    ''' the edit paths use this form's icon.
    ''' </summary>
    Private Sub Btn_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_New.Click
        Dim Fr As New Fr_Rec_Scommesse_Sito
        Fr.FrHome = frhome
        Fr.FrArc = Me
        Fr.Icon = frhome.Icon
        Fr.idrec = 0
        Fr.Show()
    End Sub

    ''' <summary>
    ''' Edit and delete are enabled only while a list item is selected.
    ''' </summary>
    Private Sub CMenu_Scommesse_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMenu_Scommesse.Popup
        If Li_Scommesse.SelectedItems.Count > 0 Then
            Menu_Mod.Enabled = True
            Menu_Del.Enabled = True
        Else
            Menu_Mod.Enabled = False
            Menu_Del.Enabled = False
        End If
    End Sub

    Private Sub Menu_Mod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Mod.Click
        If Li_Scommesse.SelectedItems.Count > 0 Then
            Dim Fr As New Fr_Rec_Scommesse_Sito
            Fr.FrHome = frhome
            Fr.FrArc = Me
            Fr.Icon = Me.Icon
            ' The Tag set in Find supplies the record id to edit.
            Fr.idrec = CInt(Li_Scommesse.SelectedItems(0).Tag)
            Fr.Show()
            Fr = Nothing
        End If
    End Sub

    Private Sub Menu_Del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Del.Click
        If Li_Scommesse.SelectedItems.Count > 0 Then
            ' The connection is closed only if Apri_Connessione returned one. Rec_Find runs after
            ' either answer, so the list is reloaded even when the deletion is declined.
            If System.Windows.Forms.MessageBox.Show("Siete sicuri di voler eliminare questa scommessa?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
                Dim Conn As OleDbConnection
                Conn = Funz_Db.Apri_Connessione(frhome.var.Db_Conn)
                sub_db.Rec_Delete(frhome.var.Db_Conn, "db_scommesse", CInt(Li_Scommesse.SelectedItems(0).Tag), Conn)
                If Not IsNothing(Conn) Then Conn.Close()
            End If
            Rec_Find()
        End If
    End Sub

    ''' <summary>
    ''' Behaves the same as Menu_Mod_Click for the first selected item.
    ''' </summary>
    Private Sub Li_Scommesse_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Li_Scommesse.DoubleClick
        If Li_Scommesse.SelectedItems.Count > 0 Then
            Dim Fr As New Fr_Rec_Scommesse_Sito
            Fr.FrHome = frhome
            Fr.FrArc = Me
            Fr.Icon = Me.Icon
            Fr.idrec = CInt(Li_Scommesse.SelectedItems(0).Tag)
            Fr.Show()
            Fr = Nothing
        End If

    End Sub

End Class
