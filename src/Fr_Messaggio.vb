''' <summary>
''' Lets the user send a text message to chosen stations and keeps a list of saved messages in the
''' db_messaggi table. On load it lists the stations in FrHome.Var.ArrPos whose connection state is
''' Navigazione or Manutenzione. It pre-checks either all of them or only the one matching IpPos,
''' and records each station's index so checklist rows map back to the shared array. Picking a saved
''' message copies its text into the box. Send can store new text, sends the text with code 400 to
''' every checked station that is still in a sendable state, and closes the form. FrHome and IpPos
''' must be set before the form loads.
''' </summary>
Public Class Fr_Messaggio
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub
#End Region

    Public FrHome As Fr_Home
    Public IpPos As String

    ''' <summary>
    ''' Holds one entry per checklist row, in the same order: the station's index in
    ''' FrHome.Var.ArrPos. For example, if only stations 0 and 2 qualify, this holds {0, 2}, so row
    ''' 1 maps to station 2.
    ''' </summary>
    Public ArrPos As New ArrayList

    Private Sub Fr_Messaggio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        Check_Postazioni.Items.Clear()

        'ripesco l'array delle postazioni collegate e in nav...
        For i = 0 To FrHome.Var.ArrPos.Count - 1
            Select Case CType(FrHome.Var.ArrPos.Item(i), inav_postazione).Stato_Connessione
                Case inav_postazione.StatoConn_Enum.Navigazione, inav_postazione.StatoConn_Enum.Manutenzione

                    Dim Check As Boolean
                    Check = False
                    ' The value "all" checks every listed station; any other value checks only the
                    ' station whose IP equals IpPos.
                    If IpPos = "all" Then
                        Check = True
                    Else
                        If CType(FrHome.Var.ArrPos.Item(i), inav_postazione).Postazione_Ip = IpPos Then Check = True
                    End If
                    Check_Postazioni.Items.Add(CType(FrHome.Var.ArrPos.Item(i), inav_postazione).Postazione_Ip & " " & CType(FrHome.Var.ArrPos.Item(i), inav_postazione).Postazione_NomePcPers, Check)
                    Me.ArrPos.Add(i)
            End Select
        Next i
        load_Messaggi()
    End Sub
    Private Sub load_Messaggi()
        Dim Cn As New Data.OleDb.OleDbConnection(FrHome.Var.Db_Conn)
        Cn.Open()
        Dim ds As New DataSet
        Call sub_db.Ricerca(FrHome.Var.Db_Conn, ds, "SELECT * FROM db_messaggi ORDER BY messaggio ", Cn)

        Dim li As ListViewItem

        Li_Messaggi.Items.Clear()
        For x As Integer = 0 To ds.Tables(0).Rows.Count - 1
            li = New ListViewItem
            ' The record id goes in Tag so that Menu_Del_Click can pass it to Rec_Delete.
            li.Tag = ds.Tables(0).Rows(x).Item("id")
            li.Text = ds.Tables(0).Rows(x).Item("messaggio")
            Li_Messaggi.Items.Add(li)
        Next
        Cn.Close()
    End Sub

    'seleziona tutte le postazioni
    Private Sub Btn_All_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_All.Click
        Dim i As Integer
        For i = 0 To Check_Postazioni.Items.Count - 1
            Check_Postazioni.SetItemChecked(i, True)
        Next i
    End Sub
    'deseleziona tutte le postazioni
    Private Sub Btn_None_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_None.Click
        Dim i As Integer
        For i = 0 To Check_Postazioni.Items.Count - 1
            Check_Postazioni.SetItemChecked(i, False)
        Next i
    End Sub
    'Invia messaggio
    Private Sub Btn_Send_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Send.Click
        ' Blank or whitespace-only text does nothing and leaves the form open.
        If T_Messaggio.Text.Trim > "" Then
            If Check_Aggiungi.Checked Then
                Dim messa As New db_messaggi
                messa.Messaggio = T_Messaggio.Text.Trim
                messa.Rec_Add(FrHome.Var.Db_Conn, False, Nothing)
            End If
            Dim i As Integer
            For i = 0 To Check_Postazioni.Items.Count - 1
                If Check_Postazioni.GetItemChecked(i) = True Then
                    ' The state is read again at send time, so a station that disconnected after
                    ' loading is skipped. Connesso is accepted here even though it is not listed
                    ' on load.
                    Select Case CType(FrHome.Var.ArrPos.Item(ArrPos(i)), inav_postazione).Stato_Connessione
                        Case inav_postazione.StatoConn_Enum.Navigazione, inav_postazione.StatoConn_Enum.Connesso, inav_postazione.StatoConn_Enum.Manutenzione
                            Call CType(FrHome.Var.ArrPos.Item(ArrPos(i)), inav_postazione).Invia_Dati(400, T_Messaggio.Text)
                            ' Each send is followed by a 100 ms pause on the UI thread, so sending
                            ' to five stations blocks the form for about half a second.
                            System.Threading.Thread.Sleep(100)
                    End Select
                End If
            Next i

            'alla fine...
            Me.Close()
        End If
    End Sub

    Private Sub Menu_Del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Del.Click
        If Li_Messaggi.SelectedItems.Count > 0 Then
            If MessageBox.Show("Sei sicuro di voler eliminare questo Messaggio?", "Eliminazione Messaggio", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' Only the first selected item is deleted, and the list is then reloaded from the
                ' database.
                Call sub_db.Rec_Delete(FrHome.Var.Db_Conn, "db_messaggi", CInt(Li_Messaggi.SelectedItems(0).Tag), Nothing)
                Call load_Messaggi()
            End If
        End If
    End Sub

    Private Sub Li_Messaggi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Li_Messaggi.SelectedIndexChanged
        If Li_Messaggi.SelectedItems.Count > 0 Then
            T_Messaggio.Text = Li_Messaggi.SelectedItems(0).Text
            ' Setting the text above already raised TextChanged, which enabled the checkbox. These
            ' lines run afterwards, so the checkbox ends up disabled, because the saved text is
            ' already in the table. Typing again re-enables it.
            Check_Aggiungi.Checked = False
            Check_Aggiungi.Enabled = False
        End If
    End Sub
    'abilito o disabilito il check del messaggio..
    Private Sub T_Messaggio_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T_Messaggio.TextChanged
        Check_Aggiungi.Enabled = True
    End Sub
End Class
