' Maintains the db_wallet_garden table of site descriptions and addresses through a list view and
' two text boxes, and builds from it a wallet_garden string that OK hands back to fr_home. id_ch
' is the shared selection state: -1 means the text boxes describe a new site, and any other value
' is the id of the row picked in Lista. Selecting a row loads it and sets id_ch. Add saves by
' inserting or updating according to id_ch, and delete removes by id_ch. Both then reload, and
' each reload ends in azzera_all, resetting id_ch to -1. fr_home must be assigned before the form
' loads, since every database call reads its connection string.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Public Class Fr_Rec_Aspetto_web
    Inherits System.Windows.Forms.Form
    Public fr_home As Fr_Home

    Public mody As Boolean = False
    ''' <summary>
    ''' Selected record id, or -1 for none; only azzera_all and Lista_SelectedIndexChanged set it.
    ''' </summary>
    Private id_ch As Integer

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub Fr_Rec_Aspetto_web_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        load_sitiweb()
    End Sub

    ''' <summary>
    ''' This is the only path that writes the string built by load_sitiweb back to fr_home; Annulla
    ''' closes without doing so.
    ''' </summary>
    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        fr_home.var.wallet_garden = T_Wallet_2.Text
        mody = False
        Me.Close()

    End Sub

    Private Sub Btn_Annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Annulla.Click
        mody = False
        Me.Close()
    End Sub


    Public Sub save_sitiweb()
        Dim MyConn As New System.Data.OleDb.OleDbConnection(fr_home.var.Db_Conn)
        MyConn.Open()

        Dim Rec As New db_wallet_garden
        Dim Rec_DataSet As New DataSet

        ' -1 inserts a new row; otherwise the row with that id is fetched, given the new texts and
        ' updated.
        If id_ch = -1 Then
            Rec.descrizione_web = t_descrizione.Text
            Rec.indirizzo_web = t_url.Text
            Rec.Rec_Add(fr_home.var.Db_Conn, True, MyConn)
        Else
            Rec.Rec_FindFirst(fr_home.var.Db_Conn, "WHERE id=" & id_ch, MyConn)
            Rec.descrizione_web = t_descrizione.Text
            Rec.indirizzo_web = t_url.Text
            Rec.Rec_Mod(fr_home.var.Db_Conn, MyConn)


        End If
        MyConn.Close()
    End Sub

    Public Sub load_sitiweb()
        'carica i siti nella lista 
        Dim MyConn As New System.Data.OleDb.OleDbConnection(fr_home.var.Db_Conn)
        MyConn.Open()
        Dim campo As String

        Dim Rec As New db_wallet_garden
        Dim Lis As ListViewItem
        Lista.Items.Clear()
        Dim Rec_DataSet As New DataSet
        sub_db.Ricerca(fr_home.var.Db_Conn, Rec_DataSet, "SELECT * FROM db_wallet_garden", MyConn)

        For i As Integer = 0 To Rec_DataSet.Tables(0).Rows.Count - 1
            Lis = New ListViewItem
            Lis.Tag = Rec_DataSet.Tables(0).Rows(i).Item("id")
            Lis.Text = Rec_DataSet.Tables(0).Rows(i).Item("descrizione_web")
            Lis.SubItems.Add(Rec_DataSet.Tables(0).Rows(i).Item("indirizzo_web"))
            Lista.Items.Add(Lis)
            'compilo la stringa per il wallet garden 
            campo = campo & Rec_DataSet.Tables(0).Rows(i).Item("descrizione_web") & "=" & Rec_DataSet.Tables(0).Rows(i).Item("indirizzo_web") & ";"
        Next
        Rec_DataSet = Nothing

        MyConn.Close()

        MyConn = Nothing
        T_Wallet_2.Text = campo
        ' Clears the inputs and id_ch, so after any reload the next save inserts.
        azzera_all()
    End Sub


    Public Sub del_sitiweb()
        ' With nothing selected no delete runs, but B_del_Click still reloads.
        If id_ch <> -1 Then
            Dim MyConn As New System.Data.OleDb.OleDbConnection(fr_home.var.Db_Conn)
            MyConn.Open()

            Dim Rec As New db_wallet_garden
            Dim Rec_DataSet As New DataSet
            sub_db.Ricerca(fr_home.var.Db_Conn, Rec_DataSet, "DELETE * FROM db_wallet_garden WHERE id=" & id_ch, MyConn)
            MyConn.Close()
            MsgBox("Il sito è stato cancellato con successo!", MsgBoxStyle.Information)
        End If


    End Sub

    Private Sub B_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_add.Click
        save_sitiweb()
        load_sitiweb()
        azzera_all()
    End Sub


    Public Sub azzera_all()
        t_url.Text = ""
        t_descrizione.Text = ""
        id_ch = -1
    End Sub
    ''' <summary>
    ''' If the selection is cleared, SelectedItems(0) throws before id_ch changes, and the empty
    ''' Catch leaves the text boxes and id_ch as they were.
    ''' </summary>
    Private Sub Lista_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lista.SelectedIndexChanged
        Try


            Using MyConn As New System.Data.OleDb.OleDbConnection(fr_home.var.Db_Conn)
            MyConn.Open()

            Dim Rec As New db_wallet_garden
            Dim Rec_DataSet As New DataSet
            sub_db.Ricerca(fr_home.var.Db_Conn, Rec_DataSet, "SELECT * FROM db_wallet_garden WHERE id=" & Lista.SelectedItems(0).Tag, MyConn)
            ' id_ch becomes the selected id only when the query returns a row; Option Strict Off
            ' lets the Object Tag be assigned to the Integer.
            id_ch = -1
            For i As Integer = 0 To Rec_DataSet.Tables(0).Rows.Count - 1
                t_descrizione.Text = Rec_DataSet.Tables(0).Rows(i).Item("descrizione_web")
                t_url.Text = Rec_DataSet.Tables(0).Rows(i).Item("indirizzo_web")
                id_ch = Lista.SelectedItems(0).Tag
            Next
            End Using


        Catch ex As Exception

        End Try

    End Sub

    Private Sub B_del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_del.Click
        del_sitiweb()
        load_sitiweb()
    End Sub

    Private Sub Btn_New_Cliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_New_Cliente.Click
        azzera_all()
    End Sub

    Private Sub Pan_Wallet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pan_Wallet.Click

    End Sub
End Class
