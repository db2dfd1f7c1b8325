' Lists every row of db_postazioni in ListView1, sorted by client name, with its start time, end
' time and a "Sì"/"No" flag. The user can toggle flags, edit a station's times in a dialog, and
' send shutdown or wake-on-LAN to the flagged stations. The flags live in two parallel ArrayLists
' of ids and states, which load_postazioni rebuilds on every reload so they follow the table's
' current rows and order. The bulk commands read those flags by position against
' Fr_Home.var.ArrPos, so they rely on ArrPos holding stations in the same order as the list.
Imports System.Data.OleDb

Public Class Fr_Postazioni_Impo
    Inherits System.Windows.Forms.Form
    Public Fr_Home As Fr_Home
    ''' <summary>
    ''' Parallel to pos_cli_stato: index k holds the id of the station whose flag is
    ''' pos_cli_stato(k).
    ''' </summary>
    Private pos_cli_id As New ArrayList
    Private pos_cli_stato As New ArrayList

    Private Sub Fr_Postazioni_Impo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        load_postazioni(-1, "")
    End Sub

    ''' <summary>
    ''' Reloads the whole list from the database each time it is called; neither argument is read.
    ''' </summary>
    Public Sub load_postazioni(ByVal i As Integer, ByVal tt As String)


        ListView1.Items.Clear()

        Dim va_add As Boolean = False
        ' Flags are built only on the first load, all "Sì". Later reloads reuse the stored flags
        ' by id, and a station added afterwards starts at "Sì".
        If pos_cli_id.Count = 0 Then va_add = True
        Dim new_id As New ArrayList
        Dim new_stato As New ArrayList

        Dim db_conn As New OleDbConnection(Fr_Home.var.Db_Conn)
        db_conn.Open()
        Dim ds As New DataSet
        Try
            sub_db.Ricerca(Fr_Home.var.Db_Conn, ds, "SELECT * FROM db_postazioni ORDER BY client_nome", db_conn)
        Finally
            db_conn.Close()
        End Try


        Dim ora_avvio, ora_fine As String
        ' Each row's Tag is its database id, which the flag lookup and Menu_Seleziona use to find
        ' its entry.
        For n As Integer = 0 To ds.Tables(0).Rows.Count - 1
            Dim lvwitem As New ListViewItem
            lvwitem.Tag = ds.Tables(0).Rows(n)("id")
            lvwitem.Text = ds.Tables(0).Rows(n)("client_nome")
            ' Times are stored as four characters, so "0830" becomes "08:30"; any failure reading
            ' or slicing the field falls back to "00:00".
            Try
                ora_avvio = Mid(ds.Tables(0).Rows(n)("ora_avvio"), 1, 2) + ":" + Mid(ds.Tables(0).Rows(n)("ora_avvio"), 3, 2)
            Catch ex As Exception
                ora_avvio = "00:00"
            End Try
            Try
                ora_fine = Mid(ds.Tables(0).Rows(n)("ora_fine"), 1, 2) + ":" + Mid(ds.Tables(0).Rows(n)("ora_fine"), 3, 2)
            Catch ex As Exception
                ora_fine = "00:00"
            End Try
            Try
                lvwitem.SubItems.Add(ora_avvio)
                lvwitem.SubItems.Add(ora_fine)
            Catch ex As Exception

            End Try

            If va_add = True Then
                lvwitem.SubItems.Add("Sì")
                pos_cli_id.Add(lvwitem.Tag)
                pos_cli_stato.Add("Sì")
            Else
                Dim stato As String = "Sì"
                ' The loop keeps scanning after a match, so with duplicate ids the last stored
                ' flag wins.
                For i2 As Integer = 0 To pos_cli_id.Count - 1
                    If Int(lvwitem.Tag) = Int(pos_cli_id.Item(i2)) Then
                        stato = pos_cli_stato.Item(i2)
                    End If
                Next
                lvwitem.SubItems.Add(stato)
                new_id.Add(lvwitem.Tag)
                new_stato.Add(stato)
            End If

            ListView1.Items.Add(lvwitem)
            lvwitem = Nothing

        Next

        ' Swapping in the rebuilt lists drops ids no longer in the table and puts the flags in the
        ' list's current order.
        If va_add = False Then
            pos_cli_id = new_id
            pos_cli_stato = new_stato
        End If


    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Passes the clicked row's position, not its id, to the dialog, then reloads so changed times
    ''' show while flags carry over by id.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Dim fr As New Fr_Postazioni_Ora
        fr.Fr_home = Fr_Home
        fr.numero = ListView1.SelectedIndices(0)
        fr.Fr_Pos_impo = Me
        fr.Icon = Icon
        fr.ShowDialog()
        load_postazioni(-1, "")
    End Sub

    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        Me.Close()
    End Sub

    Private Sub B_Spegni_all_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_Spegni_all.Click

        For i As Integer = 0 To Fr_Home.var.ArrPos.Count - 1
            If pos_cli_stato.Item(i) = "Sì" Then
                ' Sends command 352 only to stations whose connection is neither closing nor
                ' disconnected, or whose state value is below 1.
                If (Fr_Home.var.ArrPos(i).Stato_Connessione <> inav_postazione.StatoConn_Enum.Chiusura AndAlso Fr_Home.var.ArrPos(i).Stato_Connessione <> inav_postazione.StatoConn_Enum.Disconnesso) Or Fr_Home.var.ArrPos(i).Stato_Connessione < 1 Then
                    Fr_Home.var.ArrPos(i).Invia_Dati(352, "")
                End If
            End If
        Next

    End Sub

    Private Sub B_Avvia_all_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_Avvia_all.Click

        ' Only the selected stations are woken, as Spegni reads the flags, and each gets four
        ' wake requests.
        For j As Integer = 0 To 3
            For i As Integer = 0 To Fr_Home.var.ArrPos.Count - 1
                If pos_cli_stato.Item(i) = "Sì" Then
                    ' The shared wol object is given each station's MAC address just before
                    ' wakeIt, so these two calls must stay in this order.
                    Fr_Home.wol.macAddress = Fr_Home.var.ArrPos(i).Postazione_MacAdd
                    Fr_Home.wol.wakeIt()
                End If
            Next
        Next

    End Sub

    Private Sub Menu_Seleziona_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Seleziona.Click

        Dim cliid As Integer
        Try
            ' With nothing selected this throws, and the empty Catch makes the click do nothing.
            cliid = ListView1.SelectedItems(0).Tag
            For i As Integer = 0 To pos_cli_id.Count - 1
                If Int(cliid) = Int(pos_cli_id.Item(i)) Then
                    If pos_cli_stato.Item(i) = "Sì" Then
                        pos_cli_stato.Item(i) = "No"
                    Else
                        pos_cli_stato.Item(i) = "Sì"
                    End If
                End If
            Next
            ' Reloading redraws the flag column from the toggled list.
            load_postazioni(-1, "")
        Catch ex As Exception

        End Try


    End Sub
End Class
