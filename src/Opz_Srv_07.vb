''' <summary>
''' Options panel that loads and saves nine string settings, kept in an option table keyed by titolo
''' and cached in FrOpz.FrHome.var. Opzioni_Load reads the settings, fills three pairs of combo
''' boxes from db_tariffe and db_sicurezza, then selects the saved names. Opzioni_Save copies the
''' check boxes and combo texts back into var and writes each setting, updating its row or adding a
''' new one. ArrTar, ArrAbb and ArrSic hold the names in the same order as the combo items, so a
''' list index is also a combo index. FrOpz must be set before either call.
''' </summary>
Public Class Opz_Srv_07
    ''' <summary>
    ''' Owner form. Every database access gets its connection string and the cached setting values
    ''' through FrOpz.FrHome.var, so it must be assigned before loading or saving.
    ''' </summary>
    Public FrOpz As Fr_Option
    Public mody As Boolean = False
    ''' <summary>
    ''' Parallel lists of item names. Slot 0 holds a placeholder 0 for the blank first combo item,
    ''' and slot n holds the name of combo item n in both the main combo and the _osp combo of its
    ''' pair.
    ''' </summary>
    Dim ArrTar As New ArrayList
    Dim ArrAbb As New ArrayList
    Dim ArrSic As New ArrayList

    Private Sub Opz_Srv_05_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Reads the saved values first so that the selection steps at the end can match them against
    ''' the freshly loaded lists. The lists must be filled before any SelectedIndex other than 0 is
    ''' set.
    ''' </summary>
    Sub load_liste()

        Dim Db_Option As New db_option
        ' Each lookup builds a db_option filtered by titolo and copies its Valore into var,
        ' replacing whatever was cached there.
        Db_Option = New db_option(FrOpz.FrHome.var.Db_Conn, "WHERE titolo = 'crs_impo_1'", Nothing)
        FrOpz.FrHome.var.crs_impo_1 = Db_Option.Valore
        Db_Option = New db_option(FrOpz.FrHome.var.Db_Conn, "WHERE titolo = 'crs_impo_2'", Nothing)
        FrOpz.FrHome.var.crs_impo_2 = Db_Option.Valore
        Db_Option = New db_option(FrOpz.FrHome.var.Db_Conn, "WHERE titolo = 'crs_impo_3'", Nothing)
        FrOpz.FrHome.var.crs_impo_3 = Db_Option.Valore
        Db_Option = New db_option(FrOpz.FrHome.var.Db_Conn, "WHERE titolo = 'crs_sicurezza_1'", Nothing)
        FrOpz.FrHome.var.crs_sicurezza_1 = Db_Option.Valore
        Db_Option = New db_option(FrOpz.FrHome.var.Db_Conn, "WHERE titolo = 'crs_sicurezza_2'", Nothing)
        FrOpz.FrHome.var.crs_sicurezza_2 = Db_Option.Valore
        Db_Option = New db_option(FrOpz.FrHome.var.Db_Conn, "WHERE titolo = 'crs_abbonamento_1'", Nothing)
        FrOpz.FrHome.var.crs_abbonamento_1 = Db_Option.Valore
        Db_Option = New db_option(FrOpz.FrHome.var.Db_Conn, "WHERE titolo = 'crs_abbonamento_2'", Nothing)
        FrOpz.FrHome.var.crs_abbonamento_2 = Db_Option.Valore
        Db_Option = New db_option(FrOpz.FrHome.var.Db_Conn, "WHERE titolo = 'crs_tariffa_1'", Nothing)
        FrOpz.FrHome.var.crs_tariffa_1 = Db_Option.Valore
        Db_Option = New db_option(FrOpz.FrHome.var.Db_Conn, "WHERE titolo = 'crs_tariffa_2'", Nothing)
        FrOpz.FrHome.var.crs_tariffa_2 = Db_Option.Valore
        '-------------------------------------------------------------

        Dim Db_Comm As OleDb.OleDbCommand
        Dim Db_Reader As OleDb.OleDbDataReader
        Dim Db_Conn As OleDb.OleDbConnection = Nothing

        '-------------------------------------------------------------
        ' Carica lista TARIFFE
        '-------------------------------------------------------------
        Db_Conn = New OleDb.OleDbConnection(FrOpz.FrHome.var.Db_Conn)
        ' One connection serves the three queries below, and each reader is closed before the next
        ' command runs on that connection.
        Db_Conn.Open()
        ' Only rows with onoff = 1 appear, sorted by name. Rows with tariffa_tipo 3 are left out
        ' here and loaded into the subscription pair further down.
        Db_Comm = New OleDb.OleDbCommand("SELECT * FROM db_tariffe WHERE tariffa_tipo <> 3 AND onoff = 1 ORDER BY nome", Db_Conn)
        Db_Reader = Db_Comm.ExecuteReader(CommandBehavior.SingleResult)

        Co_Tariffe.Items.Clear()
        Co_Tariffe.Items.Add("")
        Co_Tariffe_Osp.Items.Clear()
        Co_Tariffe_Osp.Items.Add("")
        ' Clearing and reseeding with a 0 placeholder keeps ArrTar aligned with the combos after a
        ' reload. With names A and B, the combos hold "", A, B and ArrTar holds 0, A, B.
        ArrTar.Clear()
        ArrTar.Add(0)
        While Db_Reader.Read()
            ArrTar.Add(Db_Reader("nome"))
            Co_Tariffe.Items.Add(Db_Reader("nome"))
            Co_Tariffe_Osp.Items.Add(Db_Reader("nome"))
        End While
        ' Defaults to the blank item, and this selection stays if no saved name matches later on.
        Co_Tariffe.SelectedIndex = 0
        Co_Tariffe_Osp.SelectedIndex = 0
        Db_Reader.Close()
        
        '-------------------------------------------------------------
        ' Carica lista ABBONAMENTI
        '-------------------------------------------------------------
        Db_Comm = New OleDb.OleDbCommand("SELECT * FROM db_tariffe WHERE tariffa_tipo = 3 AND onoff = 1 ORDER BY nome", Db_Conn)
        Db_Reader = Db_Comm.ExecuteReader(CommandBehavior.SingleResult)

        Co_Abbonamenti.Items.Clear()
        Co_Abbonamenti.Items.Add("")
        Co_Abbonamenti_osp.Items.Clear()
        Co_Abbonamenti_osp.Items.Add("")
        ArrAbb.Clear()
        ArrAbb.Add(0)
        While Db_Reader.Read()
            ArrAbb.Add(Db_Reader("nome"))
            Co_Abbonamenti.Items.Add(Db_Reader("nome"))
            Co_Abbonamenti_osp.Items.Add(Db_Reader("nome"))
        End While
        Co_Abbonamenti.SelectedIndex = 0
        Co_Abbonamenti_osp.SelectedIndex = 0
        Db_Reader.Close()
        

        '-------------------------------------------------------------
        ' Carica lista SICUREZZA
        '-------------------------------------------------------------
        Db_Comm = New OleDb.OleDbCommand("SELECT * FROM db_sicurezza WHERE onoff = 1 ORDER BY nome", Db_Conn)
        Db_Reader = Db_Comm.ExecuteReader(CommandBehavior.SingleResult)

        Co_Sicurezza.Items.Clear()
        Co_Sicurezza.Items.Add("")
        Co_Sicurezza_osp.Items.Clear()
        Co_Sicurezza_osp.Items.Add("")
        ArrSic.Clear()
        ArrSic.Add(0)
        While Db_Reader.Read()
            ArrSic.Add(Db_Reader("nome"))
            Co_Sicurezza.Items.Add(Db_Reader("nome"))
            Co_Sicurezza_osp.Items.Add(Db_Reader("nome"))
        End While
        Co_Sicurezza.SelectedIndex = 0
        Co_Sicurezza_osp.SelectedIndex = 0

        Db_Reader.Close()
        Db_Conn.Close()


        ' Any stored value other than S, including an empty one, leaves the box unchecked.
        If FrOpz.FrHome.var.crs_impo_1 = "S" Then Me.Check_Crs.Checked = True Else Me.Check_Crs.Checked = False
        If FrOpz.FrHome.var.crs_impo_2 = "S" Then Me.Check_Crs_2.Checked = True Else Me.Check_Crs_2.Checked = False
        If FrOpz.FrHome.var.crs_impo_3 = "S" Then Me.Check_Crs_3.Checked = True Else Me.Check_Crs_3.Checked = False

        Dim a As Integer

        If FrOpz.FrHome.var.crs_abbonamento_1 = "" Then
            Co_Abbonamenti.SelectedIndex = 0
        Else
            ' The loop doesn't stop at the first hit, so with duplicate names the last matching
            ' index wins. A name that no longer comes back from the query leaves the blank item
            ' selected. For example, crs_abbonamento_1 = B against ArrAbb 0, A, B selects index 2.
            For a = 1 To ArrAbb.Count - 1
                If FrOpz.FrHome.var.crs_abbonamento_1 = ArrAbb.Item(a) Then Co_Abbonamenti.SelectedIndex = a
            Next
        End If

        If FrOpz.FrHome.var.crs_abbonamento_2 = "" Then
            Co_Abbonamenti_osp.SelectedIndex = 0
        Else
            For a = 1 To ArrAbb.Count - 1
                If FrOpz.FrHome.var.crs_abbonamento_2 = ArrAbb.Item(a) Then Co_Abbonamenti_osp.SelectedIndex = a
            Next
        End If

        If FrOpz.FrHome.var.crs_sicurezza_1 = "" Then
            Co_Sicurezza.SelectedIndex = 0
        Else
            For a = 1 To ArrSic.Count - 1
                If FrOpz.FrHome.var.crs_sicurezza_1 = ArrSic.Item(a) Then Co_Sicurezza.SelectedIndex = a
            Next
        End If

        If FrOpz.FrHome.var.crs_sicurezza_2 = "" Then
            Co_Sicurezza_osp.SelectedIndex = 0
        Else
            For a = 1 To ArrSic.Count - 1
                If FrOpz.FrHome.var.crs_sicurezza_2 = ArrSic.Item(a) Then Co_Sicurezza_osp.SelectedIndex = a
            Next
        End If

        If FrOpz.FrHome.var.crs_tariffa_1 = "" Then
            Co_Tariffe.SelectedIndex = 0
        Else
            ' Tariff selection uses ArrTar, which is shared by both tariff combos, so the same
            ' name gives the same index in Co_Tariffe and Co_Tariffe_Osp.
            For a = 1 To ArrTar.Count - 1
                If FrOpz.FrHome.var.crs_tariffa_1 = ArrTar.Item(a) Then Co_Tariffe.SelectedIndex = a
            Next
        End If

        If FrOpz.FrHome.var.crs_tariffa_2 = "" Then
            Co_Tariffe_Osp.SelectedIndex = 0
        Else
            For a = 1 To ArrTar.Count - 1
                If FrOpz.FrHome.var.crs_tariffa_2 = ArrTar.Item(a) Then Co_Tariffe_Osp.SelectedIndex = a
            Next
        End If
    End Sub

    Sub salva_liste()

        ' Checked boxes store S and unchecked ones store an empty string, the two values
        ' load_liste maps back to the check state.
        If Me.Check_Crs.Checked Then FrOpz.FrHome.var.crs_impo_1 = "S" Else FrOpz.FrHome.var.crs_impo_1 = ""
        If Me.Check_Crs_2.Checked Then FrOpz.FrHome.var.crs_impo_2 = "S" Else FrOpz.FrHome.var.crs_impo_2 = ""
        If Me.Check_Crs_3.Checked Then FrOpz.FrHome.var.crs_impo_3 = "S" Else FrOpz.FrHome.var.crs_impo_3 = ""

        ' The text of the selected item is saved, so the blank first item stores an empty string,
        ' which load_liste maps back to index 0.
        FrOpz.FrHome.var.crs_abbonamento_1 = Co_Abbonamenti.Text
        FrOpz.FrHome.var.crs_abbonamento_2 = Co_Abbonamenti_osp.Text
        FrOpz.FrHome.var.crs_sicurezza_1 = Co_Sicurezza.Text
        FrOpz.FrHome.var.crs_sicurezza_2 = Co_Sicurezza_osp.Text
        FrOpz.FrHome.var.crs_tariffa_1 = Co_Tariffe.Text
        FrOpz.FrHome.var.crs_tariffa_2 = Co_Tariffe_Osp.Text


        Dim Db_Conn As OleDb.OleDbConnection
        Dim Db_Option As New db_option
        ' For each setting, the row is reloaded by titolo and its name and value are set. It is
        ' then updated when Id is positive and added otherwise. Titolo is set explicitly so that a
        ' newly added row carries its key.
        Db_Option = New db_option(FrOpz.FrHome.var.Db_Conn, "WHERE titolo = 'crs_impo_1'", Nothing)
        Db_Option.Titolo = "crs_impo_1"
        Db_Option.Valore = FrOpz.FrHome.var.crs_impo_1
        If Db_Option.Id > 0 Then Db_Option.Rec_Mod(FrOpz.FrHome.var.Db_Conn, Db_Conn) Else Db_Option.Rec_Add(FrOpz.FrHome.var.Db_Conn, True, Db_Conn)
        Db_Option = New db_option(FrOpz.FrHome.var.Db_Conn, "WHERE titolo = 'crs_impo_2'", Nothing)
        Db_Option.Titolo = "crs_impo_2"
        Db_Option.Valore = FrOpz.FrHome.var.crs_impo_2
        If Db_Option.Id > 0 Then Db_Option.Rec_Mod(FrOpz.FrHome.var.Db_Conn, Db_Conn) Else Db_Option.Rec_Add(FrOpz.FrHome.var.Db_Conn, True, Db_Conn)
        Db_Option = New db_option(FrOpz.FrHome.var.Db_Conn, "WHERE titolo = 'crs_impo_3'", Nothing)
        Db_Option.Titolo = "crs_impo_3"
        Db_Option.Valore = FrOpz.FrHome.var.crs_impo_3
        If Db_Option.Id > 0 Then Db_Option.Rec_Mod(FrOpz.FrHome.var.Db_Conn, Db_Conn) Else Db_Option.Rec_Add(FrOpz.FrHome.var.Db_Conn, True, Db_Conn)
        Db_Option = New db_option(FrOpz.FrHome.var.Db_Conn, "WHERE titolo = 'crs_abbonamento_1'", Nothing)
        Db_Option.Titolo = "crs_abbonamento_1"
        Db_Option.Valore = FrOpz.FrHome.var.crs_abbonamento_1
        If Db_Option.Id > 0 Then Db_Option.Rec_Mod(FrOpz.FrHome.var.Db_Conn, Db_Conn) Else Db_Option.Rec_Add(FrOpz.FrHome.var.Db_Conn, True, Db_Conn)
        Db_Option = New db_option(FrOpz.FrHome.var.Db_Conn, "WHERE titolo = 'crs_abbonamento_2'", Nothing)
        Db_Option.Titolo = "crs_abbonamento_2"
        Db_Option.Valore = FrOpz.FrHome.var.crs_abbonamento_2
        If Db_Option.Id > 0 Then Db_Option.Rec_Mod(FrOpz.FrHome.var.Db_Conn, Db_Conn) Else Db_Option.Rec_Add(FrOpz.FrHome.var.Db_Conn, True, Db_Conn)
        Db_Option = New db_option(FrOpz.FrHome.var.Db_Conn, "WHERE titolo = 'crs_sicurezza_1'", Nothing)
        Db_Option.Titolo = "crs_sicurezza_1"
        Db_Option.Valore = FrOpz.FrHome.var.crs_sicurezza_1
        If Db_Option.Id > 0 Then Db_Option.Rec_Mod(FrOpz.FrHome.var.Db_Conn, Db_Conn) Else Db_Option.Rec_Add(FrOpz.FrHome.var.Db_Conn, True, Db_Conn)
        Db_Option = New db_option(FrOpz.FrHome.var.Db_Conn, "WHERE titolo = 'crs_sicurezza_2'", Nothing)
        Db_Option.Titolo = "crs_sicurezza_2"
        Db_Option.Valore = FrOpz.FrHome.var.crs_sicurezza_2
        If Db_Option.Id > 0 Then Db_Option.Rec_Mod(FrOpz.FrHome.var.Db_Conn, Db_Conn) Else Db_Option.Rec_Add(FrOpz.FrHome.var.Db_Conn, True, Db_Conn)
        Db_Option = New db_option(FrOpz.FrHome.var.Db_Conn, "WHERE titolo = 'crs_tariffa_1'", Nothing)
        Db_Option.Titolo = "crs_tariffa_1"
        Db_Option.Valore = FrOpz.FrHome.var.crs_tariffa_1
        If Db_Option.Id > 0 Then Db_Option.Rec_Mod(FrOpz.FrHome.var.Db_Conn, Db_Conn) Else Db_Option.Rec_Add(FrOpz.FrHome.var.Db_Conn, True, Db_Conn)
        Db_Option = New db_option(FrOpz.FrHome.var.Db_Conn, "WHERE titolo = 'crs_tariffa_2'", Nothing)
        Db_Option.Titolo = "crs_tariffa_2"
        Db_Option.Valore = FrOpz.FrHome.var.crs_tariffa_2
        If Db_Option.Id > 0 Then Db_Option.Rec_Mod(FrOpz.FrHome.var.Db_Conn, Db_Conn) Else Db_Option.Rec_Add(FrOpz.FrHome.var.Db_Conn, True, Db_Conn)

    End Sub
    Sub Opzioni_Load()
       load_liste()
    End Sub
    ''' <summary>
    ''' Performs no validation and returns True unconditionally.
    ''' </summary>
    Function Opzioni_Check() As Boolean
        Return True
    End Function

    Sub Opzioni_Save()
       salva_liste()
    End Sub

    Private Sub Pan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pan.Click

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

    End Sub
End Class
