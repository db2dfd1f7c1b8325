' Shows the automatic messages (rows of db_messaggi with tipo 'A') in a list view and mirrors them
' into four parallel lists on Fr_Home.var: hour, minute, text and a sent flag. Fr_Home must be set
' before the form loads, because loadMessaggi reads the connection string and those lists from it.
' The send button and a double-click both open Fr_Messaggio_Automatico modally, then reload
' everything once it closes.
Imports System.Data.OleDb
Public Class Fr_Messaggio_Automatico_Arc
    Inherits System.Windows.Forms.Form

    Public Fr_Home As Fr_Home

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

    End Sub

    Private Sub Btn_Send_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Send.Click
        Dim FrMsg As New Fr_Messaggio_Automatico
        FrMsg.Fr_Home = Me.Fr_Home
        FrMsg.id_messaggio = 0
        FrMsg.Icon = Me.Icon
        FrMsg.ShowDialog()
        loadMessaggi()
    End Sub

    Private Sub Fr_Messaggio_Automatico_Arc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadMessaggi()
    End Sub

    Public Sub loadMessaggi()
        Dim ds As DataSet
        Dim Db_Conn As OleDb.OleDbConnection
        Dim i As Integer
        Dim Item As ListViewItem
        Dim invio As String = ""
        ' ====================================================================
        lista.Items.Clear()
        ' All four lists are cleared and refilled together so that index i means the same message
        ' in each of them and in lista.
        Me.Fr_Home.var.ar_messaggio_minuto.Clear()
        Me.Fr_Home.var.ar_messaggio_ora.Clear()
        Me.Fr_Home.var.ar_messaggio_testo.Clear()
        Me.Fr_Home.var.ar_messaggio_inviato.Clear()
        ' ==================================================================== 

        Db_Conn = New OleDb.OleDbConnection(Me.Fr_Home.var.Db_Conn)
        Db_Conn.Open()

        ds = New Data.DataSet

        sub_db.Ricerca(Me.Fr_Home.var.Db_Conn, ds, "SELECT * FROM db_messaggi WHERE tipo='A'", Db_Conn)
        For i = 0 To ds.Tables(0).Rows.Count - 1
            Item = New ListViewItem
            Item.Tag = ds.Tables(0).Rows(i)("id")
            Try
                ' If invio cannot be read as a string, for example when it is null, the time falls
                ' back to "00:00".
                invio = ds.Tables(0).Rows(i)("invio")
            Catch ex As Exception
                invio = "00:00"
            End Try
            Item.Text = invio

            Item.SubItems.Add(ds.Tables(0).Rows(i)("messaggio"))
            lista.Items.Add(Item)
            ' Expects invio as "HH:MM": for "08:30", Mid from position 4 gives minute "30" and Mid
            ' from position 1 gives hour "08".
            Me.Fr_Home.var.ar_messaggio_minuto.Add(Mid(invio, 4, 2))
            Me.Fr_Home.var.ar_messaggio_ora.Add(Mid(invio, 1, 2))
            ' Every reload marks each message as not sent again.
            Me.Fr_Home.var.ar_messaggio_inviato.Add("ko")
            Me.Fr_Home.var.ar_messaggio_testo.Add(ds.Tables(0).Rows(i)("messaggio"))
        Next
        Db_Conn.Close()
    End Sub

    Private Sub lista_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lista.SelectedIndexChanged

    End Sub

    Private Sub lista_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lista.DoubleClick
        ' Apertura messaggio selezionato
        Dim FrMsg As New Fr_Messaggio_Automatico
        FrMsg.Fr_Home = Me.Fr_Home
        ' The Tag holds the row id stored by loadMessaggi, so the dialog opens that record.
        FrMsg.id_messaggio = lista.SelectedItems(0).Tag
        FrMsg.Icon = Me.Icon
        FrMsg.ShowDialog()
        loadMessaggi()
    End Sub

    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        Me.Close()
    End Sub
End Class
