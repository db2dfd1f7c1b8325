' Shows, for each Wi-Fi workstation stored by MAC address, which prepaid card has an open session
' on it, with the customer and the remaining or elapsed time. Load reads the workstation table
' through OleDb into the parallel lists ar_mac_adress and ar_pc, then starts Tim_Find. Each tick
' asks the RADIUS tables radacct and radcheck, through cl_sql, for the open session of every MAC
' in turn. It passes each card to Prepagata_Wifi, which appends one entry per workstation to
' ar_cliente and ar_residuo and redraws Lista by index. save_postazione and del_postazione change
' the workstation table, and B_del_Click reloads the lists afterwards.
Imports system.data.oledb
Public Class Fr_Rec_Client_Mac_Address
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent

    End Sub

#End Region

    ''' <summary>
    ''' Fr_Home must be set before the form loads, since Load and the save, delete and load routines
    ''' read the OleDb connection string from Fr_Home.var.Db_Conn.
    ''' </summary>
    Public Fr_Home As Fr_Home
    Private cl_sql As New cl_mysql
    ''' <summary>
    ''' -1 means no workstation is chosen, and del_postazione does nothing while it holds -1.
    ''' </summary>
    Dim id_ch As Integer = -1
    ''' <summary>
    ''' ar_tessera, ar_residuo and ar_cliente are refilled on every tick with one entry per MAC, in
    ''' ar_mac_adress order, so index t in each refers to the same workstation as ar_pc(t).
    ''' </summary>
    Dim ar_tessera As New ArrayList
    Dim ar_residuo As New ArrayList
    Dim ar_cliente As New ArrayList
    ''' <summary>
    ''' Holds only the cards of occupied workstations, so its indices do not follow ar_pc.
    ''' </summary>
    Dim ar_tessera_tempo As New ArrayList
    Dim ar_mac_adress As New ArrayList
    Dim ar_pc As New ArrayList
    Dim db As New class_debug


    Private Sub Fr_Rec_Client_Mac_Address_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The workstation lists are loaded before the timer starts, because each tick iterates
        ' ar_mac_adress.
        load_postazione()
        cl_sql.Fr_home = Fr_Home
        Tim_Find.Enabled = True
    End Sub
    Private Sub B_Salva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_Salva.Click
        Dim f As New Fr_Rec_PosWifi
        ' The dialog receives this form through Fr_MC and uses the same icon.
        f.Fr_MC = Me
        f.Fr_MC.Icon = Me.Icon

        f.ShowDialog()
        f.Dispose() ' under Mono an undisposed dialog's finalizer touches its owner and ends the program
    End Sub
    Public Sub del_postazione()
        ' The id in id_ch goes straight into the DELETE statement as a number.
        If Not id_ch = -1 Then
            Dim conn As New OleDbConnection(Fr_Home.var.Db_Conn)
            conn.Open()
            Dim db_post As New db_postazioni_wifi
            Dim ds As New DataSet
            ricerca(Fr_Home.var.Db_Conn, ds, "DELETE * FROM db_postazioni_wifi WHERE id=" & id_ch, conn)

            MsgBox("La postazione è stata cancellata con successo!", MsgBoxStyle.Information)
        End If
    End Sub
    ''' <summary>
    ''' Works as an upsert keyed by MAC. The first row with that Pc_MacAdd is looked up; if one
    ''' exists (Id &gt; 0) it is modified with the new description, otherwise a new row is added.
    ''' </summary>
    Public Sub save_postazione(ByVal t_1 As String, ByVal desc As String)
        Dim conn As New OleDbConnection(Fr_Home.var.Db_Conn)
        conn.Open()
        Dim db_post As New db_postazioni_wifi
        Dim ds As New DataSet

        db_post.Pc_MacAdd = t_1
        db_post.Rec_FindFirst(Fr_Home.var.Db_Conn, "WHERE Pc_MacAdd='" & str_sql(db_post.Pc_MacAdd, False) & "'", conn)

        db_post.Client_Nome = desc

        If db_post.Id > 0 Then
            db_post.Pc_MacAdd = t_1
            db_post.Rec_Mod(Fr_Home.var.Db_Conn, conn)
        Else
            db_post.Pc_MacAdd = t_1
            db_post.Rec_Add(Fr_Home.var.Db_Conn, True, conn)
        End If

        conn.Close()
        db_post = Nothing
    End Sub
    ''' <summary>
    ''' Rebuilds ar_mac_adress and ar_pc from every row of db_postazioni_wifi and empties Lista,
    ''' which the next tick refills.
    ''' </summary>
    Public Sub load_postazione()
        Dim conn As New OleDbConnection(Fr_Home.var.Db_Conn)
        conn.Open()
        Dim db_post As New db_postazioni_wifi
        Lista.Items.Clear()
        Dim ds As New DataSet
        ricerca(Fr_Home.var.Db_Conn, ds, "SELECT * FROM db_postazioni_wifi", conn)
        ar_mac_adress.Clear()
        ar_pc.Clear()
        For t As Integer = 0 To ds.Tables(0).Rows.Count - 1
            ar_mac_adress.Add(ds.Tables(0).Rows(t).Item("Pc_MacAdd"))
            ar_pc.Add(ds.Tables(0).Rows(t).Item("Client_Nome"))
            db.testo = "mac address trovato: " & ds.Tables(0).Rows(t).Item("Pc_MacAdd") & " pc:" & ds.Tables(0).Rows(t).Item("Client_Nome")
            db.scrivi(Application.StartupPath + "\deb_wif.txt")
        Next
        ds = Nothing
        conn.Close()
        conn = Nothing

    End Sub

    ''' <summary>
    ''' With a non-empty card this appends its customer, time and card to the three lists, then
    ''' redraws Lista. With an empty card nothing is appended, so Tim_Find_Tick adds the
    ''' placeholders for free workstations itself.
    ''' </summary>
    Private Sub Prepagata_Wifi(ByVal tessera As String)
        Dim sms As Single = -1
        If tessera <> "" Then
            Dim col As String = tessera
            Dim col_sql As String = str_sql(col, True)

            Dim cmd_sql_1 As String = "SELECT Value FROM radcheck WHERE Attribute='Max-All-Session' AND UserName='" & col_sql & "';"
            ' Max-All-Session is the card's time allowance. Val gives 0 for a missing or
            ' non-numeric value and Int drops any fraction, so a card without a positive allowance
            ' takes the Else branch.
            Dim Sql_t_1 As Single = Int(Val(cl_sql.dettagli_tessera(cmd_sql_1)))
            Dim Sql_t_0 As Single
            Dim Sql_t_r As Single
            If Sql_t_1 > 0 Then


                cmd_sql_1 = "SELECT Sum(AcctSessionTime) AS Somma, UserName FROM radacct GROUP BY UserName HAVING UserName ='" & col_sql & "'"
                Sql_t_0 = Int(Val(cl_sql.dettagli_tessera(cmd_sql_1)))

                ' Residual is the allowance minus the session time summed over all the card's
                ' sessions. For example, 3600 allowed and 1200 used gives 2400, and use beyond the
                ' allowance gives a negative value.
                Sql_t_r = Sql_t_1 - Sql_t_0

            Else
                ' Without an allowance, the time of the session still open (stop time equal to the
                ' zero date in the query) is shown instead.
                cmd_sql_1 = "SELECT AcctSessionTime FROM radacct WHERE UserName ='" & col_sql & "' AND AcctStopTime='0000-00-00 00:00:00';"
                Sql_t_0 = Int(Val(cl_sql.dettagli_tessera(cmd_sql_1)))
                Sql_t_r = Sql_t_0
            End If
            db.testo = "TESSERA DURATA " & Sql_t_r
            db.scrivi(Application.StartupPath + "\deb.wif.txt")

            cmd_sql_1 = "SELECT anagrafica_sms FROM prepagate WHERE id='" & col_sql & "';"
            ' A non-zero anagrafica_sms id takes the name from the MySQL registry through
            ' cl_sql.anagrafica. A value of 0, which an empty result also gives, falls back to the
            ' OleDb sale record found by card serial.
            sms = Int(Val(cl_sql.dettagli_tessera(cmd_sql_1)))
            If Not sms = 0 Then
                cmd_sql_1 = "SELECT nome,cognome,res_indirizzo,res_cap,res_citta,res_prov,res_nazione,doc_desc,doc_num,doc_rilasc_il, doc_rilasc_da ,doc_scadenza, res_tel,nato_citta, nato_data " & _
              " FROM gestionale.anagrafica_sms WHERE id=" & sms & ";"
                cl_sql.anagrafica(cmd_sql_1)
                ar_cliente.Add(cl_sql.nome & " " & cl_sql.cognome)
                db.testo = "TESSERA CLIENTE " & cl_sql.nome & " " & cl_sql.cognome
            Else
                Dim conn As New OleDbConnection(Fr_Home.var.Db_Conn)
                conn.Open()
                Dim db_prep As New db_prepagate_vendita

                db_prep.Rec_FindFirst(Fr_Home.var.Db_Conn, "WHERE serie='" & str_sql(col, False) & "';", conn)

                ' The customer's name when the sale record points to a registry entry, else an
                ' empty one, so that ar_cliente stays in step with ar_pc and ar_residuo.
                If db_prep.Anagrafica > 0 Then
                    Dim db_ana As New db_anagrafiche
                    db_ana.Id = db_prep.Anagrafica
                    db_ana.Rec_Find(Fr_Home.var.Db_Conn, conn)
                    ar_cliente.Add(db_ana.Nome & " " & db_ana.Cognome)
                    db.testo = "TESSERA CLIENTE " & db_ana.Nome & " " & db_ana.Cognome
                Else
                    ar_cliente.Add("")
                End If
                conn.Close()
            End If

            ar_residuo.Add(Sql_t_r)
            ar_tessera.Add(col)
        End If
        ' The rows are rebuilt by index, one per workstation checked so far in this tick.
        Lista.Items.Clear()
        For t As Integer = 0 To Me.ar_cliente.Count - 1
            Dim List_1 As New ListViewItem
            ' ar_pc(t) labels the row because index t in ar_cliente matches workstation t.
            List_1.Text = Me.ar_pc(t)
            List_1.SubItems.Add(Me.ar_cliente(t))
            List_1.SubItems.Add(Me.ar_residuo(t))
            ' The same residual value fills both the third and fourth columns.
            List_1.SubItems.Add(Me.ar_residuo(t))
            Lista.Items.Add(List_1)
            db.testo = "ADD ALL IN LISTA"
            db.scrivi(Application.StartupPath + "\deb.wif.txt")
        Next

    End Sub
    Private Sub Tim_Find_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tim_Find.Tick
        'tramite MacAddress trovare tessera
        cl_sql.apri()
        ' This first pass adds one blank row per MAC. Those rows are cleared when Prepagata_Wifi
        ' rebuilds Lista during the second pass, which runs over the same MACs.
        For t As Integer = 0 To Me.ar_mac_adress.Count - 1
            Dim cmd_Sql_sid As String = "SELECT username FROM radacct WHERE CallingStationId='" & str_sql(Convert.ToString(Me.ar_mac_adress(t)), True) & "' AND AcctStopTime='0000-00-00 00:00:00';"
            Dim col As String = cl_sql.dettagli_tessera(cmd_Sql_sid)
            If col = "" Then
            End If
            Dim List_1 As New ListViewItem
            Lista.Items.Add(List_1)
            db.testo = "ADD ALL IN LISTA"
            db.scrivi(Application.StartupPath + "\deb.wif.txt")
        Next
        ' The per-workstation lists are emptied before the second pass, so each tick fills them
        ' again from index 0.
        ar_tessera_tempo.Clear()
        ar_residuo.Clear()
        ar_tessera.Clear()
        ar_cliente.Clear()
        db.testo = "AVVIO CONNESSIONE A SERVER"
        db.scrivi(Application.StartupPath + "\deb.wif.txt")
        For t As Integer = 0 To Me.ar_mac_adress.Count - 1
            Dim cmd_Sql_sid As String = "SELECT username FROM radacct WHERE CallingStationId='" & str_sql(Convert.ToString(Me.ar_mac_adress(t)), True) & "' AND AcctStopTime='0000-00-00 00:00:00';"
            db.testo = "CONTROLLO PER MAC " & Me.ar_mac_adress(t)
            db.scrivi(Application.StartupPath + "\deb.wif.txt")

            Dim col As String = cl_sql.dettagli_tessera(cmd_Sql_sid)
            ' A free workstation gets empty placeholders in all three lists here, keeping them
            ' aligned with ar_pc, since Prepagata_Wifi with an empty card only redraws.
            If col = "" Then
                ar_residuo.Add("")
                ar_tessera.Add("") 'tessera
                ar_cliente.Add("")
                db.testo = "STATO LIBERO"
                db.scrivi(Application.StartupPath + "\deb.wif.txt")
                Prepagata_Wifi("")

            Else
                db.testo = "TESSERA TROVATA " & col
                db.scrivi(Application.StartupPath + "\deb.wif.txt")
                ar_tessera_tempo.Add(cl_sql.dettagli_tessera(cmd_Sql_sid))
                Prepagata_Wifi(col)
            End If
        Next
        ' The cl_sql connection opened at the start of the tick is closed only after both passes.
        cl_sql.chiudi()
        db.testo = "CHIUDI CONNESSIONE"
        db.scrivi(Application.StartupPath + "\deb.wif.txt")
    End Sub

    Private Sub B_Avvia_Scan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Polls once per second; assigning 1 to Enabled converts to True.
        Tim_Find.Interval = 1000
        Tim_Find.Enabled = 1
    End Sub

    Private Sub Lista_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lista.SelectedIndexChanged

    End Sub

    Private Sub B_del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The timer is stopped around the delete and reload, and restarted only if it was running.
        ' del_postazione shows a message box, during which a tick could otherwise run against
        ' lists that load_postazione is about to rebuild.
        Dim lap As Boolean = False
        If Tim_Find.Enabled = True Then
            lap = True
            Tim_Find.Enabled = False
        End If
        del_postazione()
        load_postazione()
        If lap = True Then Tim_Find.Enabled = True
    End Sub

    'Prepara un testo da inserire tra apici in una query
    Private Function str_sql(ByVal testo As String, ByVal mysql As Boolean) As String
        ' Nothing becomes an empty string. For MySQL, backslashes are doubled as well as quotes,
        ' since MySQL treats backslash as an escape in string literals: O'Neil\x becomes
        ' O''Neil\\x, or O''Neil\x with mysql False.
        If testo Is Nothing Then Return ""
        If mysql Then testo = Replace(testo, "\", "\\")
        Return Replace(testo, "'", "''")
    End Function
End Class
