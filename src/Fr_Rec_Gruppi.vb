' Edits a group's name and the set of workstations it contains. When idrec is nonzero, loading
' reads the group and turns its Postazioni string of "*"-separated ids into ar_id. It then lists
' every row of db_postazioni by client name, checking those whose id is in ar_id. On OK, the
' checked names are looked up again to rebuild the id string. The record is then updated when
' idrec is positive, or added otherwise. FrHome must be set before the form loads, since its
' connection string is used throughout.
Imports System.Data.OleDb

Public Class Fr_Rec_Gruppi
    Inherits System.Windows.Forms.Form
    Public FrHome As Fr_Home
    Public idrec As Integer
    Private ar_id As New ArrayList


    Private Sub Fr_Rec_Gruppi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        load_postazioni()
    End Sub


    '/////////////////////////////////////////////////////////////////////////////////
    '/
    '/     Caricamento dei records
    '/
    '/////////////////////////////////////////////////////////////////////////////////
    Public Sub load_postazioni()
        Dim Condizione, appo As String
        Dim flag_select As Boolean
        Dim db As Data.OleDb.OleDbConnection

        lista.Items.Clear()
        ar_id.Clear()

        db = New OleDbConnection(FrHome.var.Db_Conn)
        db.Open()
        'partecipanti
        If idrec <> 0 Then
            Dim Rec_gruppi As New db_gruppi
            Rec_gruppi.Id = idrec
            Rec_gruppi.Rec_Find(FrHome.var.Db_Conn, db)
            T_Nome.Text = Rec_gruppi.Nome
            Condizione = Rec_gruppi.Postazioni
            ' Scanning starts at the second character to skip the leading "*", and each "*" closes
            ' one id, so "*3*7*" yields "3" and "7".
            For j As Integer = 2 To Len(Condizione)
                If Mid(Condizione, j, 1) = "*" Then
                    ar_id.Add(appo)
                    appo = ""
                Else
                    appo = appo + Mid(Condizione, j, 1)
                End If
            Next j
        End If
        ' Adds a final id when the stored string does not end with "*".
        If appo <> "" And appo <> "*" Then
            ar_id.Add(appo)
            appo = ""
        End If

        Dim ds As New DataSet
        ricerca(FrHome.var.Db_Conn, ds, "SELECT * FROM db_postazioni ORDER BY client_nome", db)
        For riga As Integer = 0 To ds.Tables(0).Rows.Count - 1
            flag_select = False
            For k As Integer = 0 To ar_id.Count - 1
                ' Both sides go through Int, so ids stored as text match the numeric id column.
                If Int(ar_id(k)) = Int(ds.Tables(0).Rows(riga).Item("id")) Then
                    flag_select = True
                End If
            Next

            ' Only the name goes into the list, so Btn_Ok_Click must look ids up again by name.
            lista.Items.Add(ds.Tables(0).Rows(riga).Item("client_nome"), flag_select)
        Next riga
        db.Close()
    End Sub

    Private Sub Btn_Annulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Annulla.Click
        Close()
    End Sub


    '/////////////////////////////////////////////////////////////////////////////////
    '/
    '/     Conferma dati nel db
    '/
    '/////////////////////////////////////////////////////////////////////////////////
    Private Sub Btn_Ok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        Dim stringa As String
        Dim db As Data.OleDb.OleDbConnection

        db = New OleDbConnection(FrHome.var.Db_Conn)
        db.Open()

        ' Writes the same format that load_postazioni parses: a leading "*" and a "*" after each
        ' id, giving "*3*7*". With nothing checked, it stays "*".
        stringa = "*"
        For idx As Integer = 0 To lista.Items.Count - 1
            If lista.GetItemChecked(idx) = True Then
                Dim ds_tmp As New DataSet
                ' Single quotes are doubled for the SQL literal. If several rows share a name, all
                ' their ids are appended.
                ricerca(FrHome.var.Db_Conn, ds_tmp, "SELECT * FROM db_postazioni WHERE Client_Nome='" & Replace(CStr(lista.Items(idx)), "'", "''") & "'", db)
                For riga As Integer = 0 To ds_tmp.Tables(0).Rows.Count - 1
                    stringa = stringa & ds_tmp.Tables(0).Rows(riga).Item("id") & "*"
                Next
                ds_tmp = Nothing
            End If
        Next

        Dim Rec_gruppi As New db_gruppi
        If idrec > 0 Then
            Rec_gruppi.Id = idrec
            ' Loads the existing record first, so only Nome and Postazioni change before Rec_Mod
            ' saves it.
            Rec_gruppi.Rec_Find(FrHome.var.Db_Conn, db)
            Rec_gruppi.Nome = T_Nome.Text
            Rec_gruppi.Postazioni = stringa
            Rec_gruppi.Rec_Mod(FrHome.var.Db_Conn, db)
        Else
            Rec_gruppi.Nome = T_Nome.Text
            Rec_gruppi.Postazioni = stringa
            Rec_gruppi.Rec_Add(FrHome.var.Db_Conn, True, db)
        End If

        db.Close()
        Close()
    End Sub


End Class
