''' <summary>
''' Shows the prepaid cards stored in db_prepagate_vendita with tipo=1, optionally filtered by
''' customer, card series and an expiry day, and lets the user delete one. On load, caricaClienti
''' fills the customer combo and ricercaTessera lists every card. Btn_Find turns the chosen customer
''' text back into an id, stores it in id_anagrafica and calls ricercaTessera, which reads that
''' field. Double-clicking a row deletes that card and reloads the list. FrHome must be set before
''' the form loads, because every query takes its connection string from FrHome.Var.Db_Conn.
''' </summary>
Public Class Fr_Rec_prepagate_assegnate
    Inherits System.Windows.Forms.Form
    Public FrHome As Fr_Home
    ''' <summary>
    ''' Id of the customer to filter by; -1 means no customer filter. Only Btn_Find changes it, so
    ''' it stays in force for later reloads, including the one after a delete.
    ''' </summary>
    Dim id_anagrafica As Single = -1

    Private Sub Fr_Rec_prepagate_assegnate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The combo must be filled first. The list is then loaded with no day or series filter,
        ' and id_anagrafica is still -1, so every card is shown.
        caricaClienti()
        ricercaTessera(-1, "")
    End Sub

    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        Me.Close()
    End Sub

    Sub caricaClienti()
        Dim Ds As DataSet, nome As String
        Dim sql As String
        Dim operatore As Integer
        Dim nomeconiuge As String
        Dim cognomeconiuge As String
        Dim Conn As OleDb.OleDbConnection
        Dim Conn1 As OleDb.OleDbConnection

        Dim D_prepvend As New db_prepagate_vendita
        Dim nomeprodotto As String
        Dim tot_prodotti As Single
        Dim tot_pagare As Single, tot_iva As Single

        Dim i As Integer
        Dim D_anagr As New db_anagrafiche

        ' A blank first entry lets the user pick "no customer", which Btn_Find treats as no
        ' filter.
        cbmCliente.Items.Clear()
        cbmCliente.Text = ""
        nome = ""
        cbmCliente.Items.Add("")

        cognomeconiuge = " "
        ' Both pieces are a single space, so each entry becomes Nome, two spaces, Cognome.
        ' Btn_Find depends on that double space to split the text again.
        nomeconiuge = " "
        Conn = New OleDb.OleDbConnection(FrHome.Var.Db_Conn)
        Conn.Open()
        Ds = New DataSet
        ' GROUP BY returns each customer who has a card only once. Each id is then looked up by
        ' reusing the same D_anagr and the open connection.
        sub_db.Ricerca(FrHome.Var.Db_Conn, Ds, "SELECT anagrafica FROM db_prepagate_vendita WHERE tipo=1 GROUP BY anagrafica", Conn)
        For i = 0 To Ds.Tables(0).Rows.Count - 1
            D_anagr.Id = Ds.Tables(0).Rows(i)("anagrafica")
            D_anagr.Rec_Find(FrHome.Var.Db_Conn, Conn)
            nome = D_anagr.Nome & nomeconiuge & cognomeconiuge
            nome = nome & D_anagr.Cognome
            cbmCliente.Items.Add(nome)
        Next
        Conn.Close()
    End Sub


    Public Sub ricercaTessera(ByVal giorni As Double, ByVal tessera As String)
        Dim Ds As DataSet, nome As String
        Dim sql As String
        Dim operatore As Integer
        Dim nomeconiuge As String
        Dim cognomeconiuge As String
        Dim Conn As OleDb.OleDbConnection
        Dim data_da As String
        Dim data_a As String

        Dim tot As Integer
        Dim D_prepvend As db_prepagate_vendita
        Dim nomeprodotto As String
        Dim tot_prodotti As Single
        Dim tot_pagare As Single, tot_iva As Single

        Dim i As Integer
        Dim intero As Single, cont As Integer
        Dim D_anagr As db_anagrafiche

        Dim n As System.Windows.Forms.ListViewItem
        lstTessera.Items.Clear()
        lstTessera.Items.Clear()
        tot = 0
        Conn = New OleDb.OleDbConnection(FrHome.Var.Db_Conn)
        Conn.Open()
        D_prepvend = New db_prepagate_vendita
        D_anagr = New db_anagrafiche
        Ds = New DataSet
        ' A giorni of -1 means no expiry filter. An empty tessera means no series filter, and an
        ' id_anagrafica of -1 means no customer filter. The eight branches cover every
        ' combination.
        If giorni = -1 Then

            If tessera = "" Then

                If id_anagrafica = -1 Then
                    sub_db.Ricerca(FrHome.Var.Db_Conn, Ds, "SELECT * FROM db_prepagate_vendita WHERE tipo=1 ORDER BY dataora", Conn)
                Else
                    sub_db.Ricerca(FrHome.Var.Db_Conn, Ds, "SELECT * FROM db_prepagate_vendita WHERE tipo=1 AND anagrafica=" & CStr(id_anagrafica) & " ORDER BY dataora", Conn)
                End If
            Else
                If id_anagrafica = -1 Then

                    ' In this branch the series comes from txtTessera rather than the tessera
                    ' parameter. That is the same text Btn_Find passes.
                    sub_db.Ricerca(FrHome.Var.Db_Conn, Ds, "SELECT * FROM db_prepagate_vendita WHERE tipo=1 AND serie='" & Replace(Me.txtTessera.Text, "'", "''") & "' ORDER BY dataora", Conn)

                Else
                    sub_db.Ricerca(FrHome.Var.Db_Conn, Ds, "SELECT * FROM db_prepagate_vendita WHERE tipo=1 AND serie='" & Replace(Me.txtTessera.Text, "'", "''") & "' AND anagrafica=" & CStr(id_anagrafica) & "  ORDER BY dataora", Conn)

                End If
            End If
        Else
            ' The expiry day is today plus giorni. The bounds span that whole day as
            ' yyyyMMddHHmmss strings, so scadenza is compared as text. With giorni=0, only cards
            ' expiring today match.
            data_da = Format(DateAdd(DateInterval.Day, giorni, Now.Date), "yyyyMMdd") & "000000"
            data_a = Format(DateAdd(DateInterval.Day, giorni, Now.Date), "yyyyMMdd") & "999999"

            If tessera = "" Then
                If id_anagrafica = -1 Then
                    sub_db.Ricerca(FrHome.Var.Db_Conn, Ds, "SELECT * FROM db_prepagate_vendita WHERE tipo=1 AND (scadenza>='" & data_da & "'AND scadenza<='" & data_a & "') ORDER BY dataora", Conn)
                Else
                    sub_db.Ricerca(FrHome.Var.Db_Conn, Ds, "SELECT * FROM db_prepagate_vendita WHERE tipo=1 AND (scadenza>='" & data_da & "'AND scadenza<='" & data_a & "') AND anagrafica=" & CStr(id_anagrafica) & " ORDER BY dataora", Conn)

                End If
            Else
                If id_anagrafica = -1 Then
                    sub_db.Ricerca(FrHome.Var.Db_Conn, Ds, "SELECT * FROM db_prepagate_vendita WHERE tipo=1 AND (scadenza>='" & data_da & "'AND scadenza<='" & data_a & "') AND serie='" & Replace(tessera, "'", "''") & "' ORDER BY dataora", Conn)
                Else
                    sub_db.Ricerca(FrHome.Var.Db_Conn, Ds, "SELECT * FROM db_prepagate_vendita WHERE tipo=1 AND (scadenza>='" & data_da & "'AND scadenza<='" & data_a & "') AND serie='" & Replace(tessera, "'", "''") & "' AND anagrafica=" & CStr(id_anagrafica) & " ORDER BY dataora", Conn)
                End If
            End If
        End If

        tot_prodotti = 0
        nomeconiuge = ""
        cognomeconiuge = ""
        cont = 0

        For i = 0 To Ds.Tables(0).Rows.Count - 1
            n = New System.Windows.Forms.ListViewItem
            n.Text = Ds.Tables(0).Rows(i)("serie")
            D_anagr.Id = Ds.Tables(0).Rows(i)("anagrafica")
            ' Each row triggers a separate customer lookup on the same open connection, which must
            ' stay open until the loop ends.
            D_anagr.Rec_Find(FrHome.Var.Db_Conn, Conn)
            n.Tag = Ds.Tables(0).Rows(i)("id")
            n.SubItems.Add(D_anagr.Nome & " " & D_anagr.Cognome)
            ' valore is stored in hundredths, so 2500 is shown as 25.00.
            n.SubItems.Add(FormatNumber(Ds.Tables(0).Rows(i)("valore") / 100, 2))
            ' dataora is a yyyyMMddHHmmss string. Characters 7–8 give the day, 5–6 the month, 1–4
            ' the year and 9–14 the time, producing dd/MM/yyyy - HH:mm:ss.
            n.SubItems.Add(Mid(Ds.Tables(0).Rows(i)("dataora"), 7, 2) & "/" & Mid(Ds.Tables(0).Rows(i)("dataora"), 5, 2) & "/" & Mid(Ds.Tables(0).Rows(i)("dataora"), 1, 4) & " - " & Mid(Ds.Tables(0).Rows(i)("dataora"), 9, 2) & ":" & Mid(Ds.Tables(0).Rows(i)("dataora"), 11, 2) & ":" & Mid(Ds.Tables(0).Rows(i)("dataora"), 13, 2))
            ' A card with no expiry gets no fifth subitem, so that column stays blank.
            If Not Ds.Tables(0).Rows(i).IsNull("scadenza") Then
                n.SubItems.Add(Mid(Ds.Tables(0).Rows(i)("scadenza"), 7, 2) & "/" & Mid(Ds.Tables(0).Rows(i)("scadenza"), 5, 2) & "/" & Mid(Ds.Tables(0).Rows(i)("scadenza"), 1, 4) & " - " & Mid(Ds.Tables(0).Rows(i)("scadenza"), 9, 2) & ":" & Mid(Ds.Tables(0).Rows(i)("scadenza"), 11, 2) & ":" & Mid(Ds.Tables(0).Rows(i)("scadenza"), 13, 2))
            End If


            lstTessera.Items.Add((n))
            tot = tot + Ds.Tables(0).Rows(i)("valore")
            cont = cont + 1
            n = Nothing
        Next
        Conn.Close()

        ' tot is still in hundredths here. It is divided by 100 only for display, next to the
        ' number of rows listed.
        Me.lblTotale.Text = "Numero tessere:" & CStr(cont) & " per un totale di € " & FormatNumber(tot / 100, 2)
    End Sub

    Private Sub Btn_Find_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Find.Click
        Dim cliente As String = ""
        Dim nome As String
        Dim cognome As String
        Dim intero As Single, cont As Integer
        ' The filter is reset on each search, so an empty combo or an unmatched name lists cards
        ' for all customers.
        id_anagrafica = -1

        If Me.cbmCliente.Text <> "" Then
            Dim s As String, c As Integer
            Dim sett As Integer
            Dim fine As Integer
            Dim temp As String
            Dim op_calce As Integer, op_frigo As Integer
            Dim note As String
            Dim Acc As DatiIniAcc
            Dim Dmext As DatiMovExtra
            Dim check As Integer
            temp = Me.cbmCliente.Text.ToString

            ' This scans up to the first pair of spaces. For "Mario  Rossi", the loop exits at c=6
            ' with "Mario" collected. If there is no double space, c ends at Len+1 and the second
            ' part stays empty.
            For c = 1 To Len(Me.cbmCliente.Text)
                If Mid(temp, c, 1) = " " And Mid(temp, c + 1, 1) = " " Then Exit For
                cognome = cognome & Mid(temp, c, 1)
            Next
            ' c+2 skips both separator spaces, so for "Mario  Rossi" the copy starts at 8 and
            ' yields "Rossi".
            sett = c + 2
            For c = sett To Len(Me.cbmCliente.Text)
                nome = nome & Mid(temp, c, 1)
            Next

            Dim Conn As OleDb.OleDbConnection
            Dim Ds As DataSet
            Dim i As Integer
            Dim Ub As db_user

            Conn = New OleDb.OleDbConnection(FrHome.Var.Db_Conn)
            Conn.Open()
            Ub = New db_user
            Ds = New DataSet

            ' The text before the double space is matched against the nome column and the text
            ' after it against cognome. This mirrors how caricaClienti built the entry.
            sub_db.Ricerca(FrHome.Var.Db_Conn, Ds, "SELECT id FROM db_anagrafiche WHERE nome='" & Replace(cognome, "'", "''") & "' AND cognome='" & Replace(nome, "'", "''") & "'", Conn)
            id_anagrafica = -1
            ' If several customers share the name, the last id returned is kept. If none match,
            ' the value stays -1.
            For i = 0 To Ds.Tables(0).Rows.Count - 1
                id_anagrafica = Ds.Tables(0).Rows(i)("id")
            Next
            Conn.Close()
        End If

        ' An empty or negative day count means no expiry filter. Val of non-numeric text is 0,
        ' which selects today's expiries.
        If Me.txtgg.Text = "" Then
            ricercaTessera(-1, Me.txtTessera.Text)
        Else
            If Val(Me.txtgg.Text) >= 0 Then
                ricercaTessera(Val(Me.txtgg.Text), Me.txtTessera.Text)
            Else
                ricercaTessera(-1, Me.txtTessera.Text)
            End If
        End If
    End Sub

    Private Sub lstTessera_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstTessera.SelectedIndexChanged

    End Sub

    Private Sub lstTessera_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstTessera.DoubleClick
        'chiedo se vuole cancellare la tessera
        If MsgBox("Vuoi cancellare la tessera " & lstTessera.Items(Me.lstTessera.SelectedIndices(0)).Text & "?", 52) = MsgBoxResult.Yes Then
            Dim c As OleDb.OleDbConnection
            c = New OleDb.OleDbConnection(FrHome.Var.Db_Conn)
            c.Open()
            ' The row's Tag holds the record id set in ricercaTessera, and that id is what gets
            ' deleted.
            sub_db.Rec_Delete(FrHome.Var.Db_Conn, "db_prepagate_vendita", lstTessera.Items(Me.lstTessera.SelectedIndices(0)).Tag, c)
            c.Close()
            ' The reload drops the day and series filters but keeps any customer filter stored in
            ' id_anagrafica.
            ricercaTessera(-1, "")
        Else

        End If
    End Sub
End Class
