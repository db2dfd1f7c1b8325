' Prepares the client record form when it opens. A check on the logged-in user's permission string
' can close the form at once; otherwise the mandatory-field markers, the combo-box lists and the
' action buttons are set up before Load_Record runs. The rate, subscription, security and group
' lists are read over one OleDb connection. Each list is paired with an id list (ArrTar, ArrAbb,
' ArrSic, ArrGru) whose positions match the combo-box positions, and both start with a blank entry
' whose id is 0. gruppo_load and gruppo_nome read db_flash_gruppi to refill the filter combo and
' to look up a group name by age.
Imports System.Data.OleDb

Partial Public Class Fr_Rec_Clienti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The combo boxes and button visibility are all set before Load_Record is called at the end.
    ''' </summary>
    Private Sub Fr_Rec_Clienti_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Cursor = Cursors.WaitCursor

        ' InStr with CompareMethod.Text ignores case and returns 0 when the text is absent. Any
        ' tag starting with "<cli", such as "<cli2>" or "<cli9>", passes this check. Exit Sub
        ' stops the rest of the setup once the form is closing.
        If InStr(FrHome.var.Login_Permessi, "<cli", CompareMethod.Text) = 0 Then
            Me.Close()
            Exit Sub
        End If

        load_Lingua()
        load_CampiObbligatori()

        Load_Liste()

        With New sw_opz
            .load_nas(FrHome)
        End With

        ' There are three tiers: "<cli9>" shows every action button and the image link, "<cli2>"
        ' shows only Btn_Versa, and anything else hides them all. "<cli9>" is tested first, so a
        ' string holding both tags gets the full set.
        If InStr(FrHome.var.Login_Permessi, "<cli9>", CompareMethod.Text) > 0 Then

            Link_Image.Visible = True

            Btn_Attiva.Visible = True
            Btn_Disattiva.Visible = True
            Btn_Abbonamento.Visible = True
            Btn_SmartCardModifica.Visible = True
            Btn_SmartCardDismetti.Visible = True
            Btn_SmartCart.Visible = True
            Btn_Versa.Visible = True
            Btn_Ok.Visible = True

        Else

            If InStr(FrHome.var.Login_Permessi, "<cli2>", CompareMethod.Text) > 0 Then

                Link_Image.Visible = False

                Btn_Attiva.Visible = False
                Btn_Disattiva.Visible = False
                Btn_Abbonamento.Visible = False
                Btn_SmartCardModifica.Visible = False
                Btn_SmartCardDismetti.Visible = False
                Btn_SmartCart.Visible = False
                Btn_Versa.Visible = True
                Btn_Ok.Visible = False

            Else

                Link_Image.Visible = False

                Btn_Attiva.Visible = False
                Btn_Disattiva.Visible = False
                Btn_Abbonamento.Visible = False
                Btn_SmartCardModifica.Visible = False
                Btn_SmartCardDismetti.Visible = False
                Btn_SmartCart.Visible = False
                Btn_Versa.Visible = False
                Btn_Ok.Visible = False

            End If

        End If

        Load_Record()

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Clears FrHome's reference to this form so it no longer points at a closed instance.
    ''' </summary>
    Private Sub Fr_Rec_Clienti_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        FrHome.FrmRecCli = Nothing

    End Sub

    Private Sub load_Lingua()
    End Sub

    ''' <summary>
    ''' Replaces Co_Filtri's items, including the fixed entries from Load_Liste, with a blank
    ''' followed by every "gruppo" value in db_flash_gruppi. nome is selected only when it equals
    ''' one of those values; otherwise the selection is blank.
    ''' </summary>
    Public Sub gruppo_load(ByVal nome As String)

        Dim gruppi As db_flash_gruppi
        Dim d_set As DataSet
        Dim conn As OleDbConnection
        Dim i As Integer

        Dim f As Boolean = False

        Co_Filtri.Items.Clear()
        Co_Filtri.Items.Add("")

        ' The connection is opened before Try. The Finally block then closes it even when the
        ' query or the loop throws.
        conn = New OleDbConnection(FrHome.var.Db_Conn)
        conn.Open()
        Try

        gruppi = New db_flash_gruppi()
        d_set = New DataSet()

        'RICERCA
        'Execute Query
        sub_db.Ricerca(FrHome.var.Db_Conn, d_set, "SELECT * FROM db_flash_gruppi", conn)

        For i = 0 To d_set.Tables(0).Rows.Count - 1
            Co_Filtri.Items.Add(d_set.Tables(0).Rows(i).Item("gruppo"))
            ' Every row is still added after a match; f only records that nome was found, so the
            ' text is set once the list is complete.
            If d_set.Tables(0).Rows(i).Item("gruppo") = nome Then
                f = True
            End If
        Next i

        d_set = Nothing

        Finally
        conn.Close()
        conn = Nothing
        End Try

        If f Then
            Co_Filtri.Text = nome
        Else
            Co_Filtri.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Returns the "gruppo" of the row whose Eta_Ini to Eta_Fini range contains eta, counting both
    ''' ends. Every row is checked and a later match overwrites an earlier one, so with overlapping
    ''' ranges the last matching row wins. With no match the function returns Nothing. For example,
    ''' with rows 0–17 and 18–99, eta 18 falls in the second row and eta 17 in the first.
    ''' </summary>
    Public Function gruppo_nome(ByVal eta As Integer) As String

        Dim gruppi As db_flash_gruppi
        Dim d_set As DataSet
        Dim conn As OleDbConnection = New OleDbConnection(FrHome.var.Db_Conn)
        Dim i As Integer

        conn.Open()
        Try

        gruppi = New db_flash_gruppi()
        d_set = New DataSet()

        'RICERCA
        'Execute Query
        sub_db.Ricerca(FrHome.var.Db_Conn, d_set, "SELECT * FROM db_flash_gruppi", conn)

        For i = 0 To d_set.Tables(0).Rows.Count - 1
            ' The And here is not short-circuit, so both bounds are converted with Int for every
            ' row.
            If eta >= Int(d_set.Tables(0).Rows(i).Item("Eta_Ini")) And
               eta <= Int(d_set.Tables(0).Rows(i).Item("Eta_Fini")) Then
                gruppo_nome = d_set.Tables(0).Rows(i).Item("gruppo")
            End If
        Next i

        d_set = Nothing

        Finally
        conn.Close()
        conn = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Clienti_Obb is read position by position: a "1" at position n shows the nth mandatory-field
    ''' marker, and any other character hides it. Mid returns an empty string past the end, so a
    ''' short string hides the remaining markers. For example, "1100" shows only the name and
    ''' surname markers.
    ''' </summary>
    Private Sub load_CampiObbligatori()


        If Mid(FrHome.opz.Clienti_Obb, 1, 1) = "1" Then
            L_Obb_Nome.Visible = True
        Else
            L_Obb_Nome.Visible = False
        End If

        If Mid(FrHome.opz.Clienti_Obb, 2, 1) = "1" Then
            L_Obb_Cognome.Visible = True
        Else
            L_Obb_Cognome.Visible = False
        End If

        If Mid(FrHome.opz.Clienti_Obb, 3, 1) = "1" Then
            L_Obb_Sesso.Visible = True
        Else
            L_Obb_Sesso.Visible = False
        End If

        If Mid(FrHome.opz.Clienti_Obb, 4, 1) = "1" Then
            L_Obb_NascitaData.Visible = True
        Else
            L_Obb_NascitaData.Visible = False
        End If

        If Mid(FrHome.opz.Clienti_Obb, 5, 1) = "1" Then
            L_Obb_NascitaLuogo.Visible = True
        Else
            L_Obb_NascitaLuogo.Visible = False
        End If

        If Mid(FrHome.opz.Clienti_Obb, 6, 1) = "1" Then
            L_Obb_Nazionalita.Visible = True
        Else
            L_Obb_Nazionalita.Visible = False
        End If

        If Mid(FrHome.opz.Clienti_Obb, 7, 1) = "1" Then
            L_Obb_Doc_Tipologia.Visible = True
        Else
            L_Obb_Doc_Tipologia.Visible = False
        End If

        If Mid(FrHome.opz.Clienti_Obb, 8, 1) = "1" Then
            L_Obb_Doc_Numero.Visible = True
        Else
            L_Obb_Doc_Numero.Visible = False
        End If

        If Mid(FrHome.opz.Clienti_Obb, 9, 1) = "1" Then
            L_Obb_Doc_Da.Visible = True
        Else
            L_Obb_Doc_Da.Visible = False
        End If

        If Mid(FrHome.opz.Clienti_Obb, 10, 1) = "1" Then
            L_Obb_Doc_Il.Visible = True
        Else
            L_Obb_Doc_Il.Visible = False
        End If

        If Mid(FrHome.opz.Clienti_Obb, 11, 1) = "1" Then
            L_Obb_Doc_Scadenza.Visible = True
        Else
            L_Obb_Doc_Scadenza.Visible = False
        End If

        If Mid(FrHome.opz.Clienti_Obb, 12, 1) = "1" Then
            L_Obb_Indirizzo.Visible = True
        Else
            L_Obb_Indirizzo.Visible = False
        End If

        If Mid(FrHome.opz.Clienti_Obb, 13, 1) = "1" Then
            L_Obb_Cap.Visible = True
        Else
            L_Obb_Cap.Visible = False
        End If

        If Mid(FrHome.opz.Clienti_Obb, 14, 1) = "1" Then
            L_Obb_Citta.Visible = True
        Else
            L_Obb_Citta.Visible = False
        End If

        If Mid(FrHome.opz.Clienti_Obb, 15, 1) = "1" Then
            L_Obb_Pr.Visible = True
        Else
            L_Obb_Pr.Visible = False
        End If

        If Mid(FrHome.opz.Clienti_Obb, 16, 1) = "1" Then
            L_Obb_Nazione.Visible = True
        Else
            L_Obb_Nazione.Visible = False
        End If

        If Mid(FrHome.opz.Clienti_Obb, 17, 1) = "1" Then
            L_Obb_Telefono.Visible = True
        Else
            L_Obb_Telefono.Visible = False
        End If

        If Mid(FrHome.opz.Clienti_Obb, 18, 1) = "1" Then
            L_Obb_EMail.Visible = True
        Else
            L_Obb_EMail.Visible = False
        End If

        If Mid(FrHome.opz.Clienti_Obb, 19, 1) = "1" Then
            L_Obb_Tariffa.Visible = True
        Else
            L_Obb_Tariffa.Visible = False
        End If

        If Mid(FrHome.opz.Clienti_Obb, 20, 1) = "1" Then
            L_Obb_Abbonamento.Visible = True
        Else
            L_Obb_Abbonamento.Visible = False
        End If

        If Mid(FrHome.opz.Clienti_Obb, 21, 1) = "1" Then
            L_Obb_Sicurezza.Visible = True
        Else
            L_Obb_Sicurezza.Visible = False
        End If

        ' Position 22 controls two markers, password and user id, together.
        If Mid(FrHome.opz.Clienti_Obb, 22, 1) = "1" Then
            L_Obb_Pwd.Visible = True
            L_Obb_UserId.Visible = True
        Else
            L_Obb_Pwd.Visible = False
            L_Obb_UserId.Visible = False
        End If


    End Sub

    ''' <summary>
    ''' Fills every selection list. The document types are fixed, and the other lists come from the
    ''' database.
    ''' </summary>
    Private Sub Load_Liste()

        Co_Doc_Tipo.Items.Clear()
        Co_Doc_Tipo.Items.Add("Carta d'Identità")
        Co_Doc_Tipo.Items.Add("Passaporto")
        Co_Doc_Tipo.Items.Add("Patente")
        Co_Doc_Tipo.Items.Add("Perm. di Soggiorno")
        Co_Doc_Tipo.Items.Add("Attestato d'Identità")
        Co_Doc_Tipo.SelectedIndex = 0

        Dim comm As OleDbCommand
        Dim dwd As OleDbDataReader
        Dim conn As OleDbConnection = New OleDbConnection(FrHome.var.Db_Conn)

        conn.Open()

        ' Only active rows (onoff = 1) are loaded, sorted by nome. Rates exclude tariffa_tipo 3,
        ' and the next query loads exactly those rows as subscriptions.
        comm = New OleDbCommand("SELECT * FROM db_tariffe WHERE tariffa_tipo <> 3 AND onoff = 1 ORDER BY nome", conn)
        ' Each reader is closed before the next command runs on the same connection.
        dwd = comm.ExecuteReader(CommandBehavior.SingleResult)

        Co_Tariffe.Items.Clear()
        Co_Tariffe.Items.Add("")
        ' ArrTar(k) holds the id of the item at index k in Co_Tariffe, and index 0 is the blank
        ' entry with id 0. For example, the second rate by name sits at index 2 with its id in
        ' ArrTar(2). The same rule holds for ArrAbb, ArrSic and ArrGru below.
        ArrTar.Clear()
        ArrTar.Add(0)
        Do While dwd.Read()
            ArrTar.Add(dwd.Item("id"))
            Co_Tariffe.Items.Add(dwd.Item("nome"))
        Loop
        Co_Tariffe.SelectedIndex = 0
        dwd.Close()

        comm = New OleDbCommand("SELECT * FROM db_tariffe WHERE tariffa_tipo = 3 AND onoff = 1 ORDER BY nome", conn)
        dwd = comm.ExecuteReader(CommandBehavior.SingleResult)

        Co_Abbonamenti.Items.Clear()
        Co_Abbonamenti.Items.Add("")
        ArrAbb.Clear()
        ArrAbb.Add(0)
        Do While dwd.Read()
            ArrAbb.Add(dwd.Item("id"))
            Co_Abbonamenti.Items.Add(dwd.Item("nome"))
        Loop
        Co_Abbonamenti.SelectedIndex = 0
        dwd.Close()

        comm = New OleDbCommand("SELECT * FROM db_sicurezza WHERE onoff = 1 ORDER BY nome", conn)
        dwd = comm.ExecuteReader(CommandBehavior.SingleResult)

        Co_Sicurezza.Items.Clear()
        Co_Sicurezza.Items.Add("")
        ArrSic.Clear()
        ArrSic.Add(0)
        Do While dwd.Read()
            ArrSic.Add(dwd.Item("id"))
            Co_Sicurezza.Items.Add(dwd.Item("nome"))
        Loop
        Co_Sicurezza.SelectedIndex = 0
        dwd.Close()

        ' Groups are not filtered on onoff, so all of them are listed.
        comm = New OleDbCommand("SELECT * FROM db_gruppi ORDER BY nome", conn)
        dwd = comm.ExecuteReader(CommandBehavior.SingleResult)

        Co_Gruppo.Items.Clear()
        Co_Gruppo.Items.Add("")
        ArrGru.Clear()
        ArrGru.Add(0)
        Do While dwd.Read()
            ArrGru.Add(dwd.Item("id"))
            Co_Gruppo.Items.Add(dwd.Item("nome"))
        Loop
        Co_Gruppo.SelectedIndex = 0
        dwd.Close()

        conn.Close()

        ' These fixed filter entries stay until gruppo_load replaces them, and no selection is set
        ' here.
        Co_Filtri.Items.Clear()
        Co_Filtri.Items.Add("")
        Co_Filtri.Items.Add("Adulto")
        Co_Filtri.Items.Add("Minore")
        Co_Filtri.Items.Add("Navigazione Libera")

    End Sub

End Class
