' Lets an operator add extra browsing minutes for one registry record (idAna) and shows how much
' time that record has left today. On load, minuti adds today's extensions to the tariff's maximum
' and subtracts today's logged durations from both the live and the archive movement tables. On
' OK, a db_tempo_esteso row stamped with the current time is written, agg and minuti_add are set
' for the caller to read after the form closes, and the form closes. FrHome must be assigned
' before the form loads, because both paths read its connection strings.
Imports System.Data.OleDb
Imports System.Math


Public Class Fr_Rec_Tempo_Esteso
    Inherits System.Windows.Forms.Form
    Public FrHome As Fr_Home
    Public mody As Boolean = False
    Public idrec As Integer = 0
    Public agg As Boolean = False
    Public idAna As Integer = 0
    Public idSc As Integer = 0
    Public idCat As Integer = 0
    Public idFil As Integer = 0
    Public navigazione As Boolean = False
    Public id_postazione As Integer = -1
    Public minuti_add As Integer

    Private Sub Fr_Rec_Tempo_Esteso_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblMinutiAttuali.Text = "Minuti Attuali di navigazione: " & Me.minuti(Me.idAna)
    End Sub

    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        Dim tempo_esteso As New db_tempo_esteso
        tempo_esteso.Anagrafica_Id = Me.idAna
        ' Val yields 0 for text that is not numeric, so a zero-minute extension is still recorded.
        tempo_esteso.Tempo = Val(Me.T_Tempo.Text)
        ' This 14-digit layout is what the day-range string comparison in minuti relies on.
        tempo_esteso.DataAttivazione = Format(Now, "yyyyMMddHHmmss")
        tempo_esteso.Rec_Add(Me.FrHome.var.Db_Conn, False, Nothing)
        tempo_esteso.OnOff = 0
        Me.agg = True
        Me.minuti_add = Val(Me.T_Tempo.Text)
        MsgBox("Hai esteso il tempo di navigazione per " & Me.T_Tempo.Text & " minuti.", MsgBoxStyle.Exclamation)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns the remaining time as text, or "0" once the allowance is used up.
    ''' </summary>
    Public Function minuti(ByVal id_utente As Integer) As String
        Dim conn As New OleDbConnection(Me.FrHome.var.Db_Conn)
        conn.Open()

        Dim ana As New db_anagrafiche

        ana.Id = id_utente

        ana.Rec_Find(Me.FrHome.var.Db_Conn, conn)

        Dim tar As New db_tariffe

        ' The record's Abbonamento is used as the tariff Id whose Tariffa_TimeMax is the daily
        ' base allowance.
        tar.Id = ana.Abbonamento

        tar.Rec_Find(Me.FrHome.var.Db_Conn, conn)

        Dim min As Integer = tar.Tariffa_TimeMax
        Dim min_estesi As Integer = 0
        Dim min_usati As Integer = 0

        Dim min_str As String

        Dim data_da, data_a As String

        data_da = Format(DateTime.Now, "yyyyMMdd") & "000000"
        ' As a string bound, 999999 sorts at or above every HHmmss of the same day, so the range
        ' covers the whole date.
        data_a = Format(DateTime.Now, "yyyyMMdd") & "999999"

        Dim cmd As OleDbCommand

        Dim sql As String = "SELECT tempo FROM db_tempo_esteso WHERE (dataativazione>='" & data_da & "' AND dataativazione<='" & data_a & "') AND Anagrafica_Id=" & ana.Id & ";"

        cmd = New OleDbCommand(sql, conn)

        Dim rec As OleDbDataReader

        rec = cmd.ExecuteReader()

        While rec.Read
            min_estesi += rec("tempo")
        End While

        rec.Close()

        Dim cmd2 As OleDbCommand

        cmd2 = New OleDbCommand("SELECT * FROM db_mov WHERE (Login_Tipo = 1 OR Login_Tipo = 2 OR Login_Tipo = 8 OR Login_Tipo = 9) AND (filiale_id = 0 OR filiale_id = " & Me.FrHome.var.Licenza_Filiale & ") AND Login_Id = " & ana.Id & " AND dataorainizio LIKE '" & Format(Now, "yyyyMMdd") & "%' AND onoff = 1", conn)
        Dim rec2 As OleDbDataReader

        rec2 = cmd2.ExecuteReader()

        While rec2.Read
            min_usati += rec2("durata")
        End While

        rec2.Close()

        Dim conn_arc As New OleDbConnection(Me.FrHome.var.Db_Arc_Conn)
        conn_arc.Open()

        Dim cmd3 As OleDbCommand

        ' The archive query counts any onoff of 1 or more, while the live query counts only onoff
        ' = 1.
        cmd3 = New OleDbCommand("SELECT * FROM db_mov WHERE (Login_Tipo = 1 OR Login_Tipo = 2 OR  Login_Tipo=8 OR Login_Tipo = 9) AND (filiale_id = 0 OR filiale_id = " & Me.FrHome.var.Licenza_Filiale & " ) AND Login_Id = " & ana.Id & " AND dataorainizio LIKE '" & Format(Now, "yyyyMMdd") & "%' AND onoff >= 1", conn_arc)
        Dim rec3 As OleDbDataReader

        rec3 = cmd3.ExecuteReader()

        While rec3.Read
            min_usati += rec3("durata")
        End While
        rec3.Close()

        conn_arc.Close()

        conn.Close()

        min += min_estesi

        ' Durations are subtracted as seconds: a 60-minute tariff with 30 extended minutes gives
        ' 5400, and 3600 used leaves 1800.
        Dim stot_sec As Integer = (min * 60) - min_usati

        Dim f As New funz_base

        If stot_sec <= 0 Then
            min_str = 0
        Else
            min_str = f.ora_secondi(stot_sec)
        End If

        Return min_str

    End Function
End Class
