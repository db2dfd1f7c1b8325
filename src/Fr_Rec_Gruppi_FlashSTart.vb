' Maintains the db_flash_gruppi table of groups, each with a description and an age range, through
' a list view and three text boxes. On load the list is filled from the table and the fields are
' cleared. Selecting a row copies it into the fields and sets id_ch to its id. Saving then updates
' that row, or inserts a new one when id_ch is -1. id_ch is the state that every handler shares,
' and clearing the form or deleting a group sets it back to -1.
Imports System.Data.OleDb
Imports System.Drawing.Image
Public Class Fr_Rec_Gruppi_FlashSTart

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Fr_Home As Fr_Home
    Private Sub Fr_Rec_Gruppi_FlashSTart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        gruppo_load()
        ' Clearing runs after loading, so the form opens with empty fields and id_ch at -1, and
        ' the first save inserts a new row.
        gruppo_azzera()

    End Sub
    ''' <summary>
    ''' Both branches read the ages with CInt, so an empty or non-numeric age box raises an
    ''' exception here. The key filter still lets the user delete every digit, so an empty box can
    ''' reach this code.
    ''' </summary>
    Public Sub gruppo_salva()
        Using conn2 As New OleDbConnection(Fr_Home.var.Db_Conn)
        conn2.Open()
        Dim rs2 As New db_flash_gruppi
        Dim dsData2 As New DataSet

        If id_ch = -1 Then
            rs2.Gruppo = t_descrizione.Text
            rs2.Eta_Ini = CInt(t_Eta_ini.Text)
            rs2.Eta_Fini = CInt(t_Eta_fini.Text)

            rs2.Rec_Add(Fr_Home.var.Db_Conn, True, conn2)
        Else
            ' Loads the record for the selected id before its fields are overwritten and written
            ' back with Rec_Mod.
            rs2.Rec_FindFirst(Fr_Home.var.Db_Conn, "WHERE id=" & id_ch, conn2)
            rs2.Gruppo = t_descrizione.Text
            rs2.Eta_Ini = CInt(t_Eta_ini.Text)
            rs2.Eta_Fini = CInt(t_Eta_fini.Text)

            rs2.Rec_Mod(Fr_Home.var.Db_Conn, conn2)
        End If

        conn2.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Rebuilds the list from scratch. Each item's Tag holds the row id, which the selection
    ''' handler reads back. For example, ages 6 and 10 appear as "6 - 10" in the second column.
    ''' </summary>
    Public Sub gruppo_load()
        Dim conn2 As New OleDbConnection(Fr_Home.var.Db_Conn)
        conn2.Open()
        Dim rs2 As New db_flash_gruppi
        Lista.Items.Clear()
        Dim dsData2 As New DataSet
        sub_db.Ricerca(Fr_Home.var.Db_Conn, dsData2, "SELECT * FROM db_flash_gruppi", conn2)
        Dim p As Integer
        For p = 0 To dsData2.Tables(0).Rows.Count - 1
            Dim i As ListViewItem = New ListViewItem()
            i.Tag = dsData2.Tables(0).Rows(p)("id")
            i.Text = dsData2.Tables(0).Rows(p)("gruppo")
            i.SubItems.Add(dsData2.Tables(0).Rows(p)("eta_ini") & " - " & dsData2.Tables(0).Rows(p)("eta_fini"))
            Lista.Items.Add(i)
        Next
        dsData2 = Nothing

        conn2.Close()
        conn2 = Nothing
    End Sub
    Public Sub gruppo_del()
        ' With nothing selected (id_ch -1), nothing is deleted and no message is shown.
        If id_ch <> -1 Then
            Dim conn2 As New OleDbConnection(Fr_Home.var.Db_Conn)
            conn2.Open()
            Dim rs2 As New db_flash_gruppi
            Dim dsData2 As New DataSet
            sub_db.Ricerca(Fr_Home.var.Db_Conn, dsData2, "DELETE * FROM db_flash_gruppi WHERE id=" & id_ch, conn2)
            conn2.Close()
            MsgBox("Il gruppo è stato cancellato con successo!", MsgBoxStyle.Information)
        End If

    End Sub
    ''' <summary>
    ''' -1 means the fields hold a new group; any other value is the id of the row loaded for
    ''' editing.
    ''' </summary>
    Public id_ch As Integer
    Private Sub Lista_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lista.SelectedIndexChanged
        Try
            Using conn2 As New OleDbConnection(Fr_Home.var.Db_Conn)
            conn2.Open()
            Dim rs2 As New db_flash_gruppi
            Dim dsData2 As New DataSet
            ' When the selection is cleared, SelectedItems(0) throws. The empty Catch then leaves
            ' the fields and id_ch as they were.
            sub_db.Ricerca(Fr_Home.var.Db_Conn, dsData2, "SELECT * FROM db_flash_gruppi WHERE id=" & Lista.SelectedItems(0).Tag, conn2)

            ' Reset before the loop, so id_ch stays -1 if no row matches the id.
            id_ch = -1

            Dim i As Integer
            For i = 0 To dsData2.Tables(0).Rows.Count - 1
                t_descrizione.Text = dsData2.Tables(0).Rows(i)("gruppo")
                t_Eta_ini.Text = dsData2.Tables(0).Rows(i)("eta_ini")
                t_Eta_fini.Text = dsData2.Tables(0).Rows(i)("eta_fini")
                id_ch = CInt(Lista.SelectedItems(0).Tag)
            Next
            End Using

        Catch ex As Exception

        End Try
    End Sub
    Private Sub B_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_add.Click
        ' Only the description is checked here; the ages are converted later in gruppo_salva.
        If t_descrizione.Text = "" Then
            MsgBox("Errore, impossibile salvare un gruppo vuoto", MsgBoxStyle.Critical)
        Else
            gruppo_salva()
            gruppo_load()
        End If
    End Sub
    Public Sub gruppo_azzera()
        t_descrizione.Text = ""
        ' Assigning the number 0 to Text relies on implicit conversion to "0".
        t_Eta_fini.Text = 0
        t_Eta_ini.Text = 0
        id_ch = -1
    End Sub

    Private Sub B_del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_del.Click
        ' After the delete, the list is reloaded and the form cleared, so a following save inserts
        ' rather than updates the removed id.
        gruppo_del()
        gruppo_load()
        gruppo_azzera()
    End Sub

    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        Me.Close()
    End Sub

    Private Sub Btn_New_Cliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_New_Cliente.Click
        gruppo_azzera()
    End Sub

    Private Sub t_Eta_ini_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles t_Eta_ini.KeyDown


        ' Lets through digits from the top row and the numpad, plus Back, Delete, arrows, Home and
        ' End. Every other key press is suppressed.
        If (e.KeyCode >= Keys.D0 And e.KeyCode <= Keys.D9) Or (e.KeyCode >= Keys.NumPad0 And e.KeyCode <= Keys.NumPad9) Then

        Else

            If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Home Or e.KeyCode = Keys.End Then
            Else

                e.SuppressKeyPress = True

            End If
        End If


    End Sub

    Private Sub t_Eta_fini_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t_Eta_fini.TextChanged

    End Sub

    Private Sub t_Eta_fini_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles t_Eta_fini.KeyDown

        ' Same key filter as t_Eta_ini_KeyDown.
        If (e.KeyCode >= Keys.D0 And e.KeyCode <= Keys.D9) Or (e.KeyCode >= Keys.NumPad0 And e.KeyCode <= Keys.NumPad9) Then

        Else

            If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Home Or e.KeyCode = Keys.End Then
            Else

                e.SuppressKeyPress = True

            End If
        End If

    End Sub
End Class
