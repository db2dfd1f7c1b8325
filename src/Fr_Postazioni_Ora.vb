' Edits the start and end times of workstation records, each stored as a four-character
' hour-plus-minute string. On load, it reads the rows of db_postazioni sorted by client_nome and
' takes the one at position numero. It splits that row's two times into hour and minute, fills the
' four combo boxes with two-digit choices and shows the stored values. OK joins the chosen hour
' and minute text back together and saves it either to that one record by id or, when Chk_Applica
' is checked, to the records listed in Fr_Pos_impo's ListView. Fr_home must be set before the form
' loads.
Imports System.Data.OleDB
Public Class Fr_Postazioni_Ora
    Public ora_avvio As Integer
    Public min_avvio As Integer

    Public ora_fine As Integer
    Public min_fine As Integer

    Public Fr_home As Fr_Home
    Public Fr_Pos_impo As Fr_Postazioni_Impo
    Public numero As Integer

    Public id As Integer
    Private Sub Fr_Postazioni_Ora_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim CurrentConn As New OleDb.OleDbConnection(Fr_home.var.Db_Conn)
        Dim Ds As New DataSet
        CurrentConn.Open()
        sub_db.Ricerca(Fr_home.var.Db_Conn, Ds, "SELECT * FROM db_postazioni ORDER BY client_nome", CurrentConn)
        For i = 0 To Ds.Tables(0).Rows.Count - 1
            ' numero is a zero-based position in the client_nome ordering, not a record id; the
            ' matching row's id is kept so OK can save to it.
            If i = numero Then
                id = Ds.Tables(0).Rows(i).Item("id")
                ' Mid uses 1-based positions, so "0730" gives hour 7 and minute 30. A null, short
                ' or non-numeric value makes a conversion throw, and both parts fall back to 0.
                Try
                    ora_avvio = Mid(CStr(Ds.Tables(0).Rows(i).Item("ora_avvio")), 1, 2)
                    min_avvio = Mid(CStr(Ds.Tables(0).Rows(i).Item("ora_avvio")), 3, 2)
                Catch ex As Exception
                    ora_avvio = 0
                    min_avvio = 0
                End Try
                Try
                    ora_fine = Mid(CStr(Ds.Tables(0).Rows(i).Item("ora_fine")), 1, 2)
                    min_fine = Mid(CStr(Ds.Tables(0).Rows(i).Item("ora_fine")), 3, 2)
                Catch ex As Exception
                    ora_fine = 0
                    min_fine = 0
                End Try

                Exit For
            End If
        Next
        CurrentConn.Close()
        For i = 0 To 59
            If i < 10 Then
                C_Minuti_Avvio.Items.Add("0" & i)
                C_Minuti_Chiudi.Items.Add("0" & i)
            Else
                C_Minuti_Avvio.Items.Add(i)
                C_Minuti_Chiudi.Items.Add(i)
            End If
        Next
        For i = 0 To 23
            If i < 10 Then
                C_Ora_Avvio.Items.Add("0" & i)
                C_Ora_Chiudi.Items.Add("0" & i)
            Else
                C_Ora_Avvio.Items.Add(i)
                C_Ora_Chiudi.Items.Add(i)
            End If
        Next
        Dim M_avvio As String
        Dim M_fine As String
        Dim O_avvio As String
        Dim O_fine As String

        ' Values are padded to two digits so they match the combo entries, e.g. 5 becomes "05".
        If min_avvio <= 9 Then M_avvio = "0" & min_avvio Else M_avvio = min_avvio
        If ora_avvio <= 9 Then O_avvio = "0" & ora_avvio Else O_avvio = ora_avvio

        If min_fine <= 9 Then M_fine = "0" & min_fine Else M_fine = min_fine
        If ora_fine <= 9 Then O_fine = "0" & ora_fine Else O_fine = ora_fine

        C_Minuti_Avvio.Text = M_avvio
        C_Minuti_Chiudi.Text = M_fine
        C_Ora_Avvio.Text = O_avvio
        C_Ora_Chiudi.Text = O_fine
    End Sub
    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        Dim s_avvio As String
        Dim s_fine As String
        ' The hour text comes first and the minute text follows, so "08" and "05" give "0805";
        ' typed text is saved as it stands.
        s_avvio = C_Ora_Avvio.Text
        s_avvio = s_avvio & C_Minuti_Avvio.Text
        s_fine = ""
        s_fine = C_Ora_Chiudi.Text
        s_fine = s_fine & C_Minuti_Chiudi.Text
        Dim currentconn As New OleDb.OleDbConnection(Fr_home.var.Db_Conn)
        currentconn.Open()
        If Not Chk_Applica.Checked = True Then
            Dim pos As New db_postazioni
            pos.Id = id
            pos.Rec_Find(Fr_home.var.Db_Conn, currentconn)
            pos.ora_avvio = s_avvio
            pos.ora_fine = s_fine
            pos.Rec_Mod(Fr_home.var.Db_Conn, currentconn)
        Else
            For i = 0 To Fr_Pos_impo.ListView1.Items.Count - 1
                Dim pos As New db_postazioni
                ' Each item's Tag holds a record id, and Val turns a missing or non-numeric Tag
                ' into 0. Only records whose Id comes back above zero are changed.
                pos.Rec_FindFirst(Fr_home.var.Db_Conn, "WHERE id=" & CLng(Val(Fr_Pos_impo.ListView1.Items(i).Tag)) & "", currentconn)
                If pos.Id > 0 Then
                    pos.ora_avvio = s_avvio
                    pos.ora_fine = s_fine
                    pos.Rec_Mod(Fr_home.var.Db_Conn, currentconn)
                    pos = Nothing
                End If
            Next
        End If
        currentconn.Close()
        Me.Close()
    End Sub
    Private Sub Btn_Annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Annulla.Click
        Me.Close()
    End Sub
End Class
