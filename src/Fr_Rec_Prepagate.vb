''' <summary>
''' Sells a prepaid card series to an existing customer. Btn_Find builds a parameterised filter in
''' Find_Filtro, and Find_Popola uses it to fill Li_Result with customers whose database id sits in
''' each item's Tag. Btn_Ok runs Rec_Check and then Rec_Save, which writes a sale row through
''' Db_Conn and a movement row through Db_Arc_Conn. FrHome must be set before the search or the save
''' runs, because both connection strings and the licence ids come from FrHome.var. mody tells the
''' caller whether a sale was saved.
''' </summary>
Public Class Fr_Rec_Prepagate
    Public FrHome As Fr_Home
    Public mody As Boolean = False ' false = non modificati i dati, true = modificati
    Public IdPre As Integer = 0

#Region "Apertura/Chiusura"
    Private Sub FrPop_Prepagate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Liste()
    End Sub

    Private Sub Liste()
        'carico lista valori
        Li_Valore.Items.Clear()
        ' The blank first entry is what gets selected, so no amount is preselected.
        Li_Valore.Items.Add("")
        Li_Valore.Items.Add("3,00")
        Li_Valore.Items.Add("5,00")
        Li_Valore.Items.Add("10,00")
        Li_Valore.SelectedIndex = 0

    End Sub

#End Region

    '>---------------------------------< Ricerca Cliente >--------------------------------------<
#Region "Ricerca Cliente"
    Private DbFiltro As String = ""
    Private DbParametri As New List(Of String)

    Private Sub Btn_Find_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Find.Click
        Find_Filtro()
        Find_Popola()
    End Sub

    ''' <summary>
    ''' Every clause starts with "AND " and its value goes into DbParametri in the same order,
    ''' because OleDb binds "?" placeholders by position.
    ''' </summary>
    Public Sub Find_Filtro()
        DbFiltro = ""
        DbParametri.Clear()
        ' Text made only of spaces passes this test but trims to "%%", which matches every row.
        If T_Cognome.Text > "" Then
            DbFiltro = DbFiltro & "AND cognome LIKE ? "
            DbParametri.Add("%" & T_Cognome.Text.Trim & "%")
        End If
        If T_Nome.Text > "" Then
            DbFiltro = DbFiltro & "AND nome LIKE ? "
            DbParametri.Add("%" & T_Nome.Text.Trim & "%")
        End If
        DbFiltro = DbFiltro & "AND onoff = 1 "
        ' onoff is always appended, so WHERE is always added; Mid from position 4 drops the first
        ' "AND". For example, surname "Ros" gives "WHERE  cognome LIKE ? AND onoff = 1 " with the
        ' parameter "%Ros%".
        If DbFiltro > "" Then DbFiltro = "WHERE " & Mid(DbFiltro, 4)
    End Sub

    Public Sub Find_Popola()
        Me.Cursor = Cursors.WaitCursor
        Li_Result.Items.Clear()

        Dim Oitem As ListViewItem
        Dim conn As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
        Dim comm As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        conn.Open()

        ' The result depends on DbFiltro and DbParametri, so Find_Filtro must run first.
        comm = New OleDb.OleDbCommand("SELECT * FROM db_anagrafiche " & DbFiltro & " ORDER BY cognome, nome", conn)
        For Each parametro As String In DbParametri
            comm.Parameters.AddWithValue("?", parametro)
        Next
        reader = comm.ExecuteReader(CommandBehavior.SingleResult)

        Do While reader.Read
            Oitem = New ListViewItem
            ' Rec_Save later reads this id back as the chosen customer.
            Oitem.Tag = reader.Item("id")
            Oitem.Text = reader.Item("cognome") & " " & reader.Item("nome")
            Oitem.SubItems.Add(Trim(reader.Item("Res_Citta") & " " & reader.Item("Res_Indirizzo")))
            ' saldo is stored in hundredths, so 1250 is shown as 12,50.
            Oitem.SubItems.Add(FormatNumber(reader.Item("saldo") / 100, 2))
            Li_Result.Items.Add(Oitem)
        Loop
        reader.Close()
        conn.Close()

        Me.Cursor = Cursors.Default
    End Sub

#End Region


#Region "Funzioni"
    Private Sub T_xxx_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        funz_base.Text_Numeric(sender, e, True, True)
    End Sub

    Private Sub Btn_New_Cliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_New_Cliente.Click
        ' Opens the customer form without blocking, with idrec 0 and this form passed as FrPre.
        Dim FRPCliete As New Fr_Rec_Clienti
        FRPCliete.FrHome = FrHome
        FRPCliete.FrPre = Me
        FRPCliete.Icon = Me.Icon
        FRPCliete.idrec = 0
        FRPCliete.Show()
    End Sub

    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        If Rec_Save() Then
            ' mody becomes True only after a successful save; if the checks fail, the form stays
            ' open for correction.
            mody = True
            Me.Close()
        End If
    End Sub

    Private Sub Btn_Annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Annulla.Click
        mody = False
        Me.Close()
    End Sub
#End Region

    '>-------------------< Gestione Record annullo >--------------------------------------------<
#Region "Gestione Record"
    Private Function Rec_Check() As Boolean
        ' The checks run in order: series, series not already sold, numeric value, selected
        ' customer. The first failure shows a message, moves focus to that field and returns
        ' False.
        If T_Prepagata.Text.Trim = "" Then
            MessageBox.Show("Il campo CODICE SERIE PREPAGATA è obbligatorio")
            T_Prepagata.Focus()
            Return False
        Else
            Dim dbCarta As New db_prepagate_vendita
            ' Single quotes are doubled so the series code can be placed inside the SQL literal;
            ' an Id above 0 means a sale with this series already exists.
            dbCarta.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE serie = '" & Replace(T_Prepagata.Text.Trim, "'", "''") & "'", Nothing)
            If dbCarta.Id > 0 Then
                MessageBox.Show("la CODICE SERIE PREPAGATA è già associata ad un cliente.")
                T_Prepagata.Focus()
                Return False
            End If
            If Not IsNumeric(Li_Valore2.Text) Then
                MessageBox.Show("Il campo VALORE è obbligatorio")
                Li_Valore2.Focus()
                Return False
            End If
            If Li_Result.SelectedItems.Count = 0 Then
                MessageBox.Show("Nessun utente SELEZIONATO")
                Li_Result.Focus()
                Return False
            End If

            Return True
        End If
    End Function


    Private Function Rec_Save() As Boolean
        If Rec_Check() = True Then
            'salvataggio tabella db_recariche
            Dim pre As New db_prepagate_vendita

            ' This is a 14-digit local timestamp, and the movement row reuses it as both its start
            ' and its end time.
            pre.DataOra = Format(Now(), "yyyyMMddHHmmss")
            pre.Serie = T_Prepagata.Text.Trim
            pre.Catena = FrHome.var.Licenza_Catena
            pre.Filiale = FrHome.var.Licenza_Filiale
            pre.Anagrafica = CInt(Li_Result.SelectedItems(0).Tag)
            ' The amount is stored in hundredths. CDbl follows the current culture, so with a
            ' comma decimal separator "3,00" becomes 3 and is stored as 300.
            pre.Valore = CDbl(Li_Valore2.Text) * 100
            pre.Rec_Add(FrHome.var.Db_Conn, True, Nothing)

            'salvataggio tabella mov
            Dim dbArc As New db_mov
            dbArc.TipoMov = "ven_pre"
            dbArc.DataOraInizio = pre.DataOra
            dbArc.DataOraFine = pre.DataOra
            dbArc.Durata = 0
            dbArc.Catena_Id = FrHome.var.Licenza_Catena
            dbArc.Filiale_Id = FrHome.var.Licenza_Filiale
            dbArc.Pos_Id = 0
            dbArc.Pos_Ip = FrHome.var.srv_ip
            dbArc.Pos_Nome = "server"
            dbArc.User_Id = FrHome.var.Login_Id
            dbArc.Login_Tipo = 0
            dbArc.Pagato = 1
            ' The movement is booked to the same selected customer as the sale, and Login_Txt
            ' keeps at most the first 50 characters of the displayed name.
            dbArc.Login_Id = CInt(Me.Li_Result.SelectedItems(0).Tag)
            dbArc.Login_Txt = Trim(Mid(Me.Li_Result.SelectedItems(0).Text, 1, 50))
            dbArc.Pagato = 1
            dbArc.Valore = CDbl(Li_Valore2.Text) * 100
            dbArc.Tariffa = 0
            dbArc.Extra = pre.Serie
            dbArc.OnOff = 1
            ' This row goes to the archive connection, not to Db_Conn, so the sale and the
            ' movement are two separate writes.
            dbArc.Rec_Add(FrHome.var.Db_Arc_Conn, False, Nothing)

            'genero riga per s_mov_gui
            Dim riga_scritta As New System.Text.StringBuilder("")
            ' dbArc.Id is read after Rec_Add. The line holds 17 fields, each followed by "[-]",
            ' and ends with "[br]".
            riga_scritta.Append(dbArc.Id & "[-]")
            riga_scritta.Append(dbArc.TipoMov & "[-]")
            riga_scritta.Append(dbArc.DataOraInizio & "[-]")
            riga_scritta.Append(dbArc.DataOraFine & "[-]")
            riga_scritta.Append(dbArc.Durata & "[-]")
            riga_scritta.Append(dbArc.Catena_Id & "[-]")
            riga_scritta.Append(dbArc.Filiale_Id & "[-]")
            riga_scritta.Append(dbArc.Pos_Ip & "[-]")
            riga_scritta.Append(dbArc.Pos_Nome & "[-]")
            riga_scritta.Append(dbArc.User_Id & "[-]")
            riga_scritta.Append(dbArc.Login_Tipo & "[-]")
            riga_scritta.Append(dbArc.Login_Id & "[-]")
            riga_scritta.Append(dbArc.Login_Txt & "[-]")
            riga_scritta.Append(dbArc.Valore & "[-]")
            riga_scritta.Append(dbArc.Tariffa & "[-]")
            riga_scritta.Append(dbArc.Extra & "[-]")
            riga_scritta.Append(dbArc.Pagato & "[-]")
            riga_scritta.Append("[br]")

            ' True is returned only after both rows have been added.
            Return True
        Else
            Return False
        End If

    End Function

 
#End Region

End Class
