' Windows form that gives a prepaid wifi card to a customer. The operator searches the customer
' register over OLE DB, selects a row, types the card number and confirms. Confirmation first runs
' assegna_prepagate, which in one MySQL transaction finds the selling nas and its chain, reads the
' card, marks it sold and writes the FreeRADIUS radcheck, radreply and usergroup rows that let the
' card log in. Rec_Save then records the sale and a matching movement through db_prepagate_vendita
' and db_mov. Fields such as codice, minuti_tot, giorni, id_nas and gr carry values from the
' reading methods to the writing ones, so the readers must run first. FrHome must be assigned
' before the form loads, because its var object supplies the connection strings, the nas name and
' the licence data.
Option Strict Off
Option Explicit On

Imports System
Imports System.Linq
Imports System.Xml.XPath
Imports System.Text
Imports System.Data
Imports System.Data.OleDb
Imports System.Threading
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports System.Data.Common
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data.SqlClient

Public Class Fr_Opt_hsp_01
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' MySQL connection shared by recupera_prepagate, Btn_Ok_Click and assegna_prepagate; each one
    ''' replaces it with a new instance before using it.
    ''' </summary>
    Dim conn As MySqlConnection
    Dim data As DataTable
    Dim da As MySqlDataAdapter

    Dim cb As MySqlCommandBuilder
    Dim sql As String
    ''' <summary>
    ''' Set from FrHome.var.Db_mysql only inside assegna_prepagate; recupera_prepagate declares its
    ''' own local variable with the same name.
    ''' </summary>
    Dim connStr As String

    ''' <summary>
    ''' Card values shared between methods. assegna_prepagate or LeggiPrepagata fills them from the
    ''' prepagate row; Rec_Save and Rec_Check read them. In assegna_prepagate, minuti_tot "-1" marks
    ''' a card that was not found or was already sold.
    ''' </summary>
    Dim minuti_tot As String
    Dim codice As String
    ''' <summary>
    ''' Company id of the selling nas, read from gestionale.societa; assegna_prepagate and Rec_Check
    ''' write it as sold_by_id.
    ''' </summary>
    Dim id_nas As Integer
    ''' <summary>
    ''' Validity in days, held as text. assegna_prepagate sets it and Rec_Save converts it with
    ''' CDbl, so it must hold a number before Rec_Save runs.
    ''' </summary>
    Dim giorni As String
    Dim stato As String
    ''' <summary>
    ''' Filled from ccat_id of gestionale.catene_nas. assegna_prepagate uses it to match the card's
    ''' roaming column and as a second usergroup.
    ''' </summary>
    Public gr As String
    Public cl_debug As New class_debug
    Public n_nas As String
    ''' <summary>
    ''' Tag of the selected Li_Result row, or -1 after a selection change leaves no row selected.
    ''' Btn_Ok_Click_1 stops while it is not positive, and that includes the initial 0.
    ''' </summary>
    Public id_user As Integer
    Public FrHome As Fr_Home


    ''' <summary>
    ''' Set to True by the OK handlers only after a card is assigned. Both cancel handlers set it
    ''' back to False.
    ''' </summary>
    Public mody As Boolean = False
    Public IdPre As Integer = 0


    ''' <summary>
    ''' WHERE clause that Find_Filtro builds and Find_Popola appends to the customer query, so
    ''' Find_Filtro must run first.
    ''' </summary>
    Dim DbFiltro As String = ""

    ''' <summary>
    ''' attiva runs first and decides which fields can be edited. FrHome must already be set here,
    ''' because the nas name is read from FrHome.var.
    ''' </summary>
    Private Sub Fr_Opt_hsp_01_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.attiva()
        n_nas = FrHome.var.nome_nas
        Me.Label1.Text = "Elenco prepagate nas: " & n_nas
        Call Liste()

    End Sub
    ''' <summary>
    ''' Refills Li_Valore with a blank entry followed by four fixed amounts and selects the blank
    ''' one.
    ''' </summary>
    Private Sub Liste()

        Li_Valore.Items.Clear()
        Li_Valore.Items.Add("")
        Li_Valore.Items.Add("3,00")
        Li_Valore.Items.Add("5,00")
        Li_Valore.Items.Add("10,00")
        Li_Valore.Items.Add("21,00")
        Li_Valore.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' Reads the db_option row whose titolo is 'wifi_personalizza'. Only the value "S" enables the
    ''' duration, validity and activation fields; these fields feed assegna_prepagate when a card
    ''' has stato 'S' or chk_attiva is checked.
    ''' </summary>
    Public Function attiva() As String

        Dim Impostazioni As New db_option
        Dim f As New Fr_Home

        Impostazioni = New db_option(f.var.Db_Conn, "WHERE titolo = 'wifi_personalizza'", Nothing)

        If Impostazioni.Valore = "S" Then
            Me.T_durata.Enabled = True
            Me.T_validita.Enabled = True
            Me.chk_attiva.Enabled = True

        Else
            Me.T_durata.Enabled = False
            Me.T_validita.Enabled = False
            Me.chk_attiva.Enabled = False

        End If

    End Function

    ''' <summary>
    ''' Prints to the console the id of each active card (stato 'A') whose gruppo contains the given
    ''' nas. The single ?nas value fills both placeholders, and the reader and connection are closed
    ''' even when reading fails.
    ''' </summary>
    Public Function recupera_prepagate(ByVal nas As String) As String
        If conn IsNot Nothing Then
            conn.Close()
        End If
        Dim connStr As String
        Dim f As New Fr_Home
        connStr = f.var.Db_mysql

        sql = "SELECT id,stato FROM prepagate WHERE (gruppo LIKE CONCAT('%', ?nas, '%') OR gruppo LIKE CONCAT(?nas, '%')) AND stato='A'"

        conn = New MySqlConnection(connStr)
        conn.Open()

        Dim command As MySqlCommand = New MySqlCommand(sql, conn)
        command.Parameters.Add(New MySqlParameter("?nas", nas & ""))

        Dim reader As MySqlDataReader = command.ExecuteReader()
        Try
            ' read data from the result row
            While reader.Read() = True
                Console.WriteLine(reader.GetString(0))
            End While
        Finally
            reader.Close()
            conn.Close()
        End Try
    End Function


    ''' <summary>
    ''' The filter must be rebuilt before the list is reloaded, because Find_Popola reads DbFiltro
    ''' as it stands.
    ''' </summary>
    Private Sub Btn_Find_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Find.Click
        Call Find_Filtro()
        Call Find_Popola()
    End Sub

    ''' <summary>
    ''' Each non-empty name box adds a LIKE condition, with single quotes doubled. For example,
    ''' surname "Rossi" with an empty first name gives "AND cognome LIKE '%Rossi%'AND onoff = 1 ",
    ''' which the last step turns into "WHERE  cognome LIKE '%Rossi%'AND onoff = 1 ".
    ''' </summary>
    Public Sub Find_Filtro()
        DbFiltro = ""

        If T_Cognome.Text > "" Then
            DbFiltro = DbFiltro & "AND cognome LIKE '%" & Replace(T_Cognome.Text.Trim, "'", "''") & "%'"
        End If
        If T_Nome.Text > "" Then
            DbFiltro = DbFiltro & "AND nome LIKE '%" & Replace(T_Nome.Text.Trim, "'", "''") & "%'"
        End If

        ' This condition is always added, so DbFiltro is never empty and the WHERE branch below
        ' always runs. With both boxes empty the result is "WHERE  onoff = 1 ".
        DbFiltro = DbFiltro & "AND onoff = 1 "

        If DbFiltro > "" Then
            ' Mid from position 4 drops the first three characters, which are "AND" of the first
            ' condition, and keeps the space after them.
            DbFiltro = "WHERE " & Mid(DbFiltro, 4)
        End If
    End Sub

    ''' <summary>
    ''' Reloads Li_Result with the customers that match DbFiltro, sorted by surname and then first
    ''' name. Each row stores the customer id in Tag, the full name as its text, and address and
    ''' balance as subitems.
    ''' </summary>
    Public Sub Find_Popola()
        Dim Item As ListViewItem
        Dim myConn As OleDbConnection
        Dim myCmd As OleDbCommand
        Dim myReader As OleDbDataReader

        Me.Cursor = Cursors.WaitCursor

        Li_Result.Items.Clear()

        myConn = New OleDbConnection(FrHome.var.Db_Conn)
        Try
        myConn.Open()
        myCmd = New OleDbCommand("SELECT * FROM db_anagrafiche " & DbFiltro & " ORDER BY cognome, nome", myConn)
        myReader = myCmd.ExecuteReader(CommandBehavior.SingleResult)

        Do While myReader.Read
            Item = New ListViewItem()

            ' Li_Result_SelectedIndexChanged and Rec_Save read this Tag as the customer id.
            Item.Tag = myReader("id")
            Item.Text = myReader("cognome") & " " & myReader("nome")
            Item.SubItems.Add(Trim(myReader("Res_Citta") & " " & myReader("Res_Indirizzo")))

            ' saldo is stored in hundredths, so 1250 is shown as 12.50, with the decimal sign of
            ' the current culture.
            Item.SubItems.Add(FormatNumber(myReader("saldo") / 100, 2))

            Li_Result.Items.Add(Item)

        Loop

        Finally
        ' myReader is still Nothing when Open or ExecuteReader throws, hence the check. The wait
        ' cursor is cleared on every path.
        If myReader IsNot Nothing Then myReader.Close()
        myConn.Close()

        Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub Btn_New_Cliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim F_Rec As New Fr_Rec_Clienti
        F_Rec.FrHome = FrHome
        F_Rec.Icon = Me.Icon
        F_Rec.idrec = 0
        F_Rec.Show()

    End Sub

    Private Sub Btn_Annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        mody = False
        Me.Close()

    End Sub

    ''' <summary>
    ''' Looks up the chosen card through LeggiPrepagata, which fills codice and minuti_tot, and then
    ''' saves the sale with Rec_Save.
    ''' </summary>
    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.cbmPrepagate.Text = "" Then
            MsgBox("Seleziona una tessera dall'elenco", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        conn = New MySqlConnection(connStr)
        sql = "SELECT id,stato,codice,gruppo,minuti_tot FROM prepagate WHERE (gruppo LIKE CONCAT('%', ?nas, '%') OR gruppo LIKE CONCAT(?nas, '%')) AND stato='A' AND id=?id"

        Dim command As MySqlCommand = New MySqlCommand(sql, conn)
        command.Parameters.Add(New MySqlParameter("?nas", FrHome.var.nome_nas & ""))
        command.Parameters.Add(New MySqlParameter("?id", Me.cbmPrepagate.Text))
        Call LeggiPrepagata(command)


        If Rec_Save() Then
            mody = True
            MsgBox("Tessera assegnata con successo", MsgBoxStyle.OkOnly)

            Me.Close()

        End If
    End Sub

    ''' <summary>
    ''' Writes the sale row to FrHome.var.Db_Conn and the movement row to FrHome.var.Db_Arc_Conn. It
    ''' needs a selected Li_Result row and a numeric giorni. Btn_Ok_Click_1 calls it only after
    ''' assegna_prepagate succeeds.
    ''' </summary>
    Private Function Rec_Save() As Boolean

        Dim giorni_val As Double

        ' CDbl throws when giorni is not numeric; in Btn_Ok_Click_1 that exception ends in its
        ' Catch.
        giorni_val = CDbl(Me.giorni)

        ' 1 Preparo l'oggetto
        Dim Rec_Prepagate_Vendita As New db_prepagate_vendita

        ' Sale time as a 14-digit yyyyMMddHHmmss string. The expiry below uses the same form,
        ' giorni days later, and the movement reuses this value for both its start and its end.
        Rec_Prepagate_Vendita.DataOra = Format(Now, "yyyyMMddHHmmss")
        Rec_Prepagate_Vendita.Serie = Me.cbmPrepagate.Text.Trim
        Rec_Prepagate_Vendita.Catena = FrHome.var.Licenza_Catena
        Rec_Prepagate_Vendita.Filiale = FrHome.var.Licenza_Filiale
        ' SelectedItems(0) throws when no row is selected, so a customer must still be
        ' highlighted.
        Rec_Prepagate_Vendita.Anagrafica = Me.Li_Result.SelectedItems(0).Tag
        'SCADENZA
        Rec_Prepagate_Vendita.scadenza = Format(DateAdd(DateInterval.Day, giorni_val, Now), "yyyyMMddHHmmss")

        Rec_Prepagate_Vendita.tipo = 1 ' wifi
        Dim valore As Integer
        If Me.T_Valore.Text = "" Then
            valore = 0
        Else
            ' CDbl follows the current culture and the result is stored in hundredths. With a
            ' comma decimal culture, "5,00" becomes 500 and "5,5" becomes 550; an empty box stores
            ' 0.
            valore = CDbl(Me.T_Valore.Text) * 100
        End If

        Rec_Prepagate_Vendita.Valore = valore

        'Movimenti
        Rec_Prepagate_Vendita.Rec_Add(FrHome.var.Db_Conn, True, Nothing)


        ' 2 Preparo l'oggetto
        Dim Rec_Movimenti_Off As New db_mov


        ' Movement for the card sale: zero duration, server as the point of sale, marked paid. The
        ' card serial goes in Extra and the amount matches the sale.
        Rec_Movimenti_Off.TipoMov = "ven_pre"
        Rec_Movimenti_Off.DataOraInizio = Rec_Prepagate_Vendita.DataOra
        Rec_Movimenti_Off.DataOraFine = Rec_Prepagate_Vendita.DataOra
        Rec_Movimenti_Off.Durata = 0
        Rec_Movimenti_Off.Catena_Id = FrHome.var.Licenza_Catena
        Rec_Movimenti_Off.Filiale_Id = FrHome.var.Licenza_Filiale
        Rec_Movimenti_Off.Pos_Id = 0
        Rec_Movimenti_Off.Pos_Ip = FrHome.var.srv_ip
        Rec_Movimenti_Off.Pos_Nome = "server"
        Rec_Movimenti_Off.User_Id = FrHome.var.Login_Id
        Rec_Movimenti_Off.Login_Tipo = 0
        Rec_Movimenti_Off.Pagato = 1

        Rec_Movimenti_Off.Login_Id = Me.Li_Result.SelectedItems(0).Tag
        ' The customer name is cut to its first 50 characters before trimming.
        Rec_Movimenti_Off.Login_Txt = Trim(Mid(Me.Li_Result.SelectedItems(0).Text, 1, 50))

        Rec_Movimenti_Off.Pagato = 1
        Rec_Movimenti_Off.Valore = valore
        Rec_Movimenti_Off.Tariffa = 0
        Rec_Movimenti_Off.Extra = Rec_Prepagate_Vendita.Serie
        Rec_Movimenti_Off.OnOff = 1

        Rec_Movimenti_Off.Rec_Add(FrHome.var.Db_Arc_Conn, False, Nothing)

        ' Joins the movement fields with "[-]" in a fixed order and ends the row with "[br]".
        Dim sb As New StringBuilder("")

        sb.Append(Rec_Movimenti_Off.Id & "[-]")
        sb.Append(Rec_Movimenti_Off.TipoMov & "[-]")
        sb.Append(Rec_Movimenti_Off.DataOraInizio & "[-]")
        sb.Append(Rec_Movimenti_Off.DataOraFine & "[-]")
        sb.Append(Rec_Movimenti_Off.Durata & "[-]")
        sb.Append(Rec_Movimenti_Off.Catena_Id & "[-]")
        sb.Append(Rec_Movimenti_Off.Filiale_Id & "[-]")
        sb.Append(Rec_Movimenti_Off.Pos_Ip & "[-]")
        sb.Append(Rec_Movimenti_Off.Pos_Nome & "[-]")
        sb.Append(Rec_Movimenti_Off.User_Id & "[-]")
        sb.Append(Rec_Movimenti_Off.Login_Tipo & "[-]")
        sb.Append(Rec_Movimenti_Off.Login_Id & "[-]")
        sb.Append(Rec_Movimenti_Off.Login_Txt & "[-]")
        sb.Append(Rec_Movimenti_Off.Valore & "[-]")
        sb.Append(Rec_Movimenti_Off.Tariffa & "[-]")
        sb.Append(Rec_Movimenti_Off.Extra & "[-]")
        sb.Append(Rec_Movimenti_Off.Pagato & "[-]")
        sb.Append("[br]")


    End Function


    ''' <summary>
    ''' Activates the card typed in cbmPrepagate on the RADIUS database inside one transaction and
    ''' returns True only after the commit. It returns False when the card is not found, is already
    ''' sold ('U'), or when any step throws, in which case the transaction is rolled back. The value
    ''' passed in is written to anagrafica_sms.
    ''' </summary>
    Public Function assegna_prepagate(ByVal id_cliente As Integer) As Boolean

        connStr = FrHome.var.Db_mysql
        conn = New MySqlConnection(connStr)
        Dim cmd As MySqlCommand
        Dim giorni_val As Integer
        Dim data_scadenza As String
        Dim reader As MySqlDataReader
        Dim tempo_giorn_max As String
        Dim ora_acquisto As String
        Dim scadenza As String
        Dim trans As MySqlTransaction
        Try
            conn.Open()

            If conn.State = ConnectionState.Open Then

                'recupero l'id_nas che ha venduto la scheda
                sql = "SELECT id_societa FROM gestionale.societa WHERE nas_shortname=?nas;"
                Dim cmd_id As MySqlCommand = New MySqlCommand(sql, conn)
                ' Every statement below runs on this transaction. Rollback in the Catch undoes
                ' every statement that ran before a failure.
                trans = conn.BeginTransaction()
                cmd_id.Transaction = trans
                ' One command object serves the whole method (cmd_id, cmd_catene and cmd refer to
                ' it), so parameters accumulate. ?nas, ?gr and ?id stay bound for the later
                ' inserts, and each of ?scadenza, ?minuti, ?codice and ?tempo is added at most
                ' once.
                cmd_id.Parameters.Add(New MySqlParameter("?nas", Me.n_nas & ""))

                Dim reader_id As MySqlDataReader = cmd_id.ExecuteReader()

                While reader_id.Read() = True
                    ' When several rows match, the last one read wins; when none match, id_nas
                    ' keeps its previous value.
                    id_nas = reader_id(0)
                End While
                reader_id.Close()
                Dim cmd_catene As MySqlCommand
                cmd_catene = cmd_id
                ' Reuses the same command and the ?nas parameter already bound to n_nas.
                cmd_catene.CommandText = "SELECT ccat_id  FROM gestionale.catene_nas WHERE cnas_id=?nas"
                reader_id = cmd_catene.ExecuteReader()
                While reader_id.Read() = True
                    gr = reader_id(0)
                End While
                reader_id.Close()

                sql = "SELECT id,stato,codice,gruppo,minuti_tot,scadenza,tempo_giornaliero_max,data_scadenza FROM radius.prepagate WHERE (roaming LIKE CONCAT('%', ?gr, '%') OR roaming LIKE CONCAT(?gr, '%')) AND id=?id"

                cmd = cmd_catene
                cmd.CommandText = sql
                cmd.Parameters.Add(New MySqlParameter("?gr", gr & ""))
                cmd.Parameters.Add(New MySqlParameter("?id", Me.cbmPrepagate.Text))
                reader = cmd.ExecuteReader()

                ' Defaults for a card that is not found. minuti_tot stays "-1" unless a row is
                ' read.
                codice = ""
                minuti_tot = "-1"
                giorni = 0
                stato = ""


                While (reader.Read())
                    codice = reader.GetString(2)
                    minuti_tot = reader.GetString(4)
                    giorni = reader.GetString(5)
                    stato = reader.GetString(1)
                    tempo_giorn_max = reader.GetString(6)
                    data_scadenza = reader.GetString(7)
                End While
                reader.Close()

                ' A card already sold is treated like a missing one and stops below with "Tessera
                ' non trovata".
                If stato = "U" Then
                    minuti_tot = "-1" 'Se tessera già acquistata
                End If
                If stato = "S" Then
                    ' Cards with stato 'S' take duration, value and validity from the form:
                    ' T_durata "2" gives 120, and the row is set to 'A' with the new values before
                    ' it is sold below.
                    minuti_tot = Val(Me.T_durata.Text) * 60
                    sql = "UPDATE radius.prepagate SET  stato='A'  where id=?id"
                    cmd = cmd_catene
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()


                    ' Val stops at the first comma, so "5,00" stores 5 and an empty box stores 0.
                    sql = "UPDATE radius.prepagate SET  valore=" & Int(Val(Me.T_Valore.Text)) & "  where  id=?id"
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()

                    sql = "UPDATE radius.prepagate SET  scadenza=" & Int(Val(Me.T_validita.Text)) & "  where  id=?id"
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()

                    sql = "UPDATE radius.prepagate SET  minuti_tot=" & Int(minuti_tot) & "   where  id=?id"
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()

                    ' Overrides the database values with the form values, so the RADIUS limits and
                    ' the expiry use what was typed.
                    minuti_tot = Val(Me.T_durata.Text) * 60
                    giorni = Val(Me.T_validita.Text)


                End If
                ' Cards in 'A' or 'M', and any other stato of a row that was read, keep the
                ' duration and validity read from the database.
                If stato = "A" Or stato = "M" Then
                    GoTo salta_update
                End If
salta_update:
                ' CInt throws when scadenza held text that is not numeric; the Catch then rolls
                ' back the transaction.
                giorni_val = CInt(giorni)


                ' On this path no update has run, because stato was not 'S'.
                If minuti_tot = "-1" Then
                    MsgBox("Tessera non trovata", MsgBoxStyle.OkOnly)
                    conn.Close()


                    cl_debug.testo = System.DateTime.Now.ToString & "--> Chiusra connessione - tessera non trovata"
                    cl_debug.scrivi(Application.StartupPath + "\debug_wif.txt")

                    Return False
                End If
                'SCADENZA TESSERA **inizio **
                ora_acquisto = CStr(System.DateTime.Now.Year) + "-" + CStr(System.DateTime.Now.Month) + "-" + CStr(System.DateTime.Now.Day) + " " + CStr(System.DateTime.Now.Hour) + ":" + CStr(System.DateTime.Now.Minute) + ":" + CStr(System.DateTime.Now.Second)

                ' Builds the expiry as yyyy-MM-ddTHH:mm:ss with zero padding: month 3, day 7,
                ' 9:05:03 gives "-03-07T09:05:03". ora_acquisto above is not padded, so the same
                ' moment appears there as "3-7 9:5:3".
                Dim dt_scadenza As DateTime = System.DateTime.Now.AddDays(giorni_val)
                scadenza = CStr(dt_scadenza.Year)
                If dt_scadenza.Month <= 9 Then
                    scadenza = scadenza + "-0" + CStr(dt_scadenza.Month)
                Else
                    scadenza = scadenza + "-" + CStr(dt_scadenza.Month)
                End If
                If dt_scadenza.Day <= 9 Then
                    scadenza = scadenza + "-0" + CStr(dt_scadenza.Day)
                Else
                    scadenza = scadenza + "-" + CStr(dt_scadenza.Day)
                End If
                scadenza = scadenza + "T"
                If dt_scadenza.Hour <= 9 Then
                    scadenza = scadenza + "0" + CStr(dt_scadenza.Hour)
                Else
                    scadenza = scadenza + CStr(dt_scadenza.Hour)
                End If
                If dt_scadenza.Minute <= 9 Then
                    scadenza = scadenza + ":0" + CStr(dt_scadenza.Minute)
                Else
                    scadenza = scadenza + ":" + CStr(dt_scadenza.Minute)
                End If
                If dt_scadenza.Second <= 9 Then
                    scadenza = scadenza + ":0" + CStr(dt_scadenza.Second)
                Else
                    scadenza = scadenza + ":" + CStr(dt_scadenza.Second)
                End If



                cmd = cmd_catene
                ' These updates mark the card as sold and record when, by which nas, and for which
                ' customer.
                cmd.CommandText = "UPDATE radius.prepagate SET stato='U' WHERE id=?id"
                cmd.ExecuteNonQuery()

                cmd.CommandText = "UPDATE radius.prepagate SET ora_acquisto ='" & ora_acquisto & "' WHERE id=?id"
                cmd.ExecuteNonQuery()

                cmd.CommandText = "UPDATE radius.prepagate SET sold_by_id =" & id_nas & " WHERE id=?id"
                cmd.ExecuteNonQuery()
                sql = "UPDATE radius.prepagate SET  anagrafica_sms=" & id_cliente & "  where  id=?id"
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()

                ' FreeRADIUS reply attribute keyed by the card id, which acts as the login name;
                ' it closes idle sessions after 600 seconds.
                cmd.CommandText = "Insert into radius.radreply (username, attribute,op,value) VALUES (?id, 'Idle-Timeout',':=','600')"
                cmd.ExecuteNonQuery()

                ' When checked, the expiry is the computed date, giorni days from now. Otherwise
                ' only a card with an absolute expiry date gets a session end time.
                If Me.chk_attiva.Checked = True Then
                    cmd.Parameters.Add(New MySqlParameter("?scadenza", scadenza))
                    cmd.CommandText = "Insert into radius.radreply (username, attribute,op,value) VALUES (?id, 'WISPr-Session-Terminate-Time',':=',?scadenza)"
                    cmd.ExecuteNonQuery()

                Else
                    ' controllo che abbia la scadenza assoluta
                    If data_scadenza <> "00/00/0000" Then
                        ' Rearranges a dd/mm/yyyy value, taking characters 7-10 as year, 4-5 as
                        ' month and 1-2 as day, into yyyy-mm-dd with the end of that day.
                        scadenza = Mid(data_scadenza, 7, 4) + "-" + Mid(data_scadenza, 4, 2) + "-" + Mid(data_scadenza, 1, 2) + "T23:59:59"
                        cmd.Parameters.Add(New MySqlParameter("?scadenza", scadenza))
                        cmd.CommandText = "Insert into radius.radreply (username, attribute,op,value) VALUES (?id, 'WISPr-Session-Terminate-Time',':=',?scadenza)"
                        cmd.ExecuteNonQuery()
                    End If
                End If

                ' A total time of "0" adds no Max-All-Session row, so the session time is not
                ' capped. Any other value is stored as it stands.
                If minuti_tot <> "0" Then
                    cmd.Parameters.Add(New MySqlParameter("?minuti", minuti_tot))
                    cmd.CommandText = "Insert into radius.radcheck (username, attribute,op,value) VALUES (?id, 'Max-All-Session',':=',?minuti)"
                    cmd.ExecuteNonQuery()

                End If
                ' The card code becomes the password checked for the card id.
                cmd.Parameters.Add(New MySqlParameter("?codice", codice))
                cmd.CommandText = "Insert into radius.radcheck (username, attribute,op,value) VALUES (?id, 'User-Password','==',?codice)"
                cmd.ExecuteNonQuery()
                ' The card joins two groups: the nas short name and the chain value read above.
                cmd.CommandText = "Insert into radius.usergroup (UserName, GroupName) VALUES (?id,?nas)"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "Insert into radius.usergroup (UserName, GroupName) VALUES (?id,?gr)"
                cmd.ExecuteNonQuery()

                ' Daily cap, taken from tempo_giornaliero_max; "0" adds no row.
                If tempo_giorn_max <> "0" Then
                    cmd.Parameters.Add(New MySqlParameter("?tempo", tempo_giorn_max & ""))
                    cmd.CommandText = "Insert into radius.radcheck (username, attribute,op,value) VALUES (?id, 'Max-Daily-Session',':=',?tempo)"
                    cmd.ExecuteNonQuery()
                End If

                ' Nothing is visible to RADIUS until this commit.
                trans.Commit()
                conn.Close()


                Return True

            End If

        Catch ex As Exception
            ' Any failure, including a failed Open, ends here. The function then returns False, so
            ' Btn_Ok_Click_1 does not call Rec_Save.
            MsgBox("Impossibile connettersi al server hotspot", MsgBoxStyle.Critical)
            If reader IsNot Nothing AndAlso Not reader.IsClosed Then reader.Close()
            If trans IsNot Nothing Then
                Try
                    trans.Rollback()
                Catch
                End Try
            End If
            conn.Close()


        End Try


    End Function

    ''' <summary>
    ''' Runs the given query through LeggiPrepagata. myConnection must be closed, because
    ''' LeggiPrepagata opens it.
    ''' </summary>
    Public Sub CreateMySqlDataReader(ByVal mySelectQuery As String, ByVal myConnection As MySqlConnection)

        Call LeggiPrepagata(New MySqlCommand(mySelectQuery, myConnection))

    End Sub

    ''' <summary>
    ''' Opens the command's connection, copies codice (column 2) and minuti_tot (column 4) from the
    ''' last row read, and always closes the reader and the connection. With no rows, both fields
    ''' keep their earlier values.
    ''' </summary>
    Private Sub LeggiPrepagata(ByVal myCommand As MySqlCommand)

        Dim myConnection As MySqlConnection = myCommand.Connection

        myConnection.Open()


        Dim myReader As MySqlDataReader = myCommand.ExecuteReader()
        Try
            While myReader.Read()

                codice = myReader.GetString(2)
                minuti_tot = myReader.GetString(4)

            End While

        Finally
            myReader.Close()
            myConnection.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Fills id_nas from column 0 of the given query, then reuses the command to read gr from
    ''' catene_nas for FrHome.var.nome_nas. Each step is logged to debug_wif.txt in the startup
    ''' folder. The first query runs before any parameter is added, so it must not need one.
    ''' </summary>
    Public Sub CreateMySqlDataReader2(ByVal mySelectQuery As String, ByVal myConnection As MySqlConnection)

        Dim myCommand As MySqlCommand = New MySqlCommand(mySelectQuery, myConnection)
        ' The loop body runs once: success leaves the loop and failure rethrows to the caller.
        While 1 = 1
            Try
                myConnection.Open()
                cl_debug.testo = System.DateTime.Now.ToString & "--> Apertura connessione"
                cl_debug.scrivi(Application.StartupPath + "\debug_wif.txt")
                Exit While
            Catch ex As Exception
                Throw
            End Try
        End While

        cl_debug.testo = System.DateTime.Now.ToString & "--> Apertura tabella"
        cl_debug.scrivi(Application.StartupPath + "\debug_wif.txt")

        Dim myReader As MySqlDataReader = myCommand.ExecuteReader()
        Try
            ' read data from the result row
            While myReader.Read()
                id_nas = myReader(0)
            End While
            myReader.Close()

            ' Unqualified table name, resolved in the default database of the connection.
            myCommand.CommandText = "SELECT ccat_id  FROM catene_nas WHERE cnas_id=?nas"
            myCommand.Parameters.Add(New MySqlParameter("?nas", FrHome.var.nome_nas & ""))
            myReader = myCommand.ExecuteReader()
            ' read data from the result row
            While myReader.Read()

                gr = myReader(0)

            End While


        Finally
            cl_debug.testo = System.DateTime.Now.ToString & "--> Chiusura tabella"
            cl_debug.scrivi(Application.StartupPath + "\debug_wif.txt")
            myConnection.Close()
            cl_debug.testo = System.DateTime.Now.ToString & "--> Chiusura connessione"
            cl_debug.scrivi(Application.StartupPath + "\debug_wif.txt")

        End Try

    End Sub


    ''' <summary>
    ''' Sells the card in cbmPrepagate on the database of myConnString and returns True only after
    ''' the commit. It uses id_nas, minuti_tot and codice as already filled, for example by
    ''' CreateMySqlDataReader2 and LeggiPrepagata, so those must run first. Unlike assegna_prepagate
    ''' it adds no expiry, group or daily rows.
    ''' </summary>
    Public Function Rec_Check(ByVal myConnString As String) As Boolean

        Dim esito As Boolean = False

        Dim myConnection As MySqlConnection
        Dim myTrans As MySqlTransaction
        Dim cmd As MySqlCommand

        Dim ora_acquisto As String

        ora_acquisto = CStr(System.DateTime.Now.Year) + "-" + CStr(System.DateTime.Now.Month) + "-" + CStr(System.DateTime.Now.Day) + " " + CStr(System.DateTime.Now.Hour) + ":" + CStr(System.DateTime.Now.Minute) + ":" + CStr(System.DateTime.Now.Second)


        myConnection = New MySqlConnection(myConnString)

        ' Open is outside the Try, so connection failures reach the caller instead of returning
        ' False.
        myConnection.Open()


        ' Start a local transaction
        cmd = myConnection.CreateCommand
        myTrans = myConnection.BeginTransaction()
        ' Assign transaction object for a pending local transaction
        cmd.Connection = myConnection
        cmd.Transaction = myTrans

        Try
            cmd.Parameters.Add(New MySqlParameter("?id", Me.cbmPrepagate.Text))
            'aggiorno lo stato della prepagata
            cmd.CommandText = "UPDATE prepagate SET stato='U' WHERE id=?id"
            cmd.ExecuteNonQuery()
            'aggiorno l'ora_acquisto della prepagata
            cmd.CommandText = "UPDATE prepagate SET ora_acquisto ='" & ora_acquisto & "' WHERE id=?id"
            cmd.ExecuteNonQuery()
            'aggiorno l'id del nas dove è stata venduta la prepagata
            cmd.CommandText = "UPDATE prepagate SET sold_by_id =" & id_nas & " WHERE id=?id"
            cmd.ExecuteNonQuery()
            'forzo nuova connessione dopo 600 secondi in cui non invia keep alive
            cmd.CommandText = "Insert into radreply (username, attribute,op,value) VALUES (?id, 'Idle-Timeout',':=','600')"
            cmd.ExecuteNonQuery()

            If minuti_tot <> "0" Then
                cmd.Parameters.Add(New MySqlParameter("?minuti", minuti_tot & ""))
                cmd.CommandText = "Insert into radcheck (username, attribute,op,value) VALUES (?id, 'Max-All-Session',':=',?minuti)"
                cmd.ExecuteNonQuery()

            End If
            cmd.Parameters.Add(New MySqlParameter("?codice", codice & ""))
            cmd.CommandText = "Insert into radcheck (username, attribute,op,value) VALUES (?id, 'User-Password','==',?codice)"
            cmd.ExecuteNonQuery()

            myTrans.Commit()
            esito = True
        Catch ex As Exception
            Try
                myTrans.Rollback()
            Catch sqlex As MySqlException
                If Not myTrans.Connection Is Nothing Then
                    Console.WriteLine("An exception of type " & sqlex.GetType().ToString() & " was encountered while attempting to roll back the transaction.")
                End If
            End Try

            Console.WriteLine("An exception of type " & ex.GetType().ToString() & "was encountered while inserting the data.")
            Console.WriteLine("Neither record was written to database.")
        Finally
            myConnection.Close()
        End Try

        Return esito


    End Function

    ''' <summary>
    ''' Opens the customer form with idrec 0 without waiting for it; Li_Result is not reloaded, so a
    ''' new customer appears only after another search.
    ''' </summary>
    Private Sub Btn_New_Cliente_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_New_Cliente.Click
        Dim F_Rec As New Fr_Rec_Clienti
        F_Rec.FrHome = FrHome
        F_Rec.Icon = Me.Icon
        F_Rec.idrec = 0
        F_Rec.Show()
    End Sub

    ''' <summary>
    ''' The order matters: the card number and customer are checked, the customer record is loaded,
    ''' the card is activated on RADIUS, and only then is the sale saved locally.
    ''' </summary>
    Private Sub Btn_Ok_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click

        Try
            If cbmPrepagate.Text = "" Then
                MsgBox("Inserisci il numero della tessera", MsgBoxStyle.Exclamation)
                Exit Sub
            End If


            If Me.T_Valore.Text = "" Then
            End If


            If id_user <= 0 Then
                MsgBox("Ricerca e seleziona un cliente", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            Dim Rec_Cliente As New db_anagrafiche
            Dim myConn As New OleDbConnection(FrHome.var.Db_Conn)
            myConn.Open()
            ' Loads the db_anagrafiche record of the selected row by its Tag id; its Id_nas is
            ' passed to assegna_prepagate.
            Rec_Cliente.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE id=" & Me.Li_Result.SelectedItems(0).Tag, myConn)
            myConn.Close()
            If assegna_prepagate(Rec_Cliente.Id_nas) = True Then

                ' Runs only after the RADIUS transaction has committed.
                Call Rec_Save()
                mody = True
                MsgBox("Tessera assegnata con successo", MsgBoxStyle.OkOnly + vbInformation)
                Me.Close()

            End If

        Catch ex As Exception

            ' Every failure in this handler ends here: with no row selected in the list (a new
            ' search keeps id_user), the selection is asked for; any other failure is named, as
            ' one in Rec_Save comes after the card was activated on the hotspot.
            If Li_Result.SelectedItems.Count = 0 Then
                MsgBox("Errore, devi selezionare un cliente", MsgBoxStyle.Critical)
            Else
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Closing with mody False tells the caller that no card was assigned.
    ''' </summary>
    Private Sub Btn_Annulla_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Annulla.Click
        mody = False
        Me.Close()
    End Sub

    Private Sub Li_Valore_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Li_Valore.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' id_user is reset first because deselecting fires this event with no selected item.
    ''' SelectedItems(0) then throws, the exception is swallowed, and id_user stays -1.
    ''' </summary>
    Private Sub Li_Result_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Li_Result.SelectedIndexChanged
        id_user = -1
        Try
            id_user = Me.Li_Result.SelectedItems(0).Tag
        Catch ex As Exception

        End Try


    End Sub
End Class
