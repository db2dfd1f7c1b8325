''' <summary>
''' Edits one automatic message, chosen by id_messaggio, in the db_messaggi table. Load fills the
''' fields when id_messaggio is above zero. Send inserts or updates the record and Cancel deletes
''' it, and each path opens and closes its own OleDb connection from Fr_Home.var.Db_Conn. The time
''' is kept as a fixed "HH:MM" string, so loading can slice it back into hour and minute. A second
''' pair of functions keeps the text and time in option rows titled msg_testo and msg_ora and copies
''' them into Fr_Home.var. Fr_Home and id_messaggio must therefore be set before the form is shown.
''' </summary>
Public Class Fr_Messaggio_Automatico
    Inherits System.Windows.Forms.Form
    Public Fr_Home As Fr_Home
    Public id_messaggio As Integer

    Private Sub Fr_Messaggio_Automatico_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadMessaggio()
    End Sub
    Sub saveMessaggio()
        Dim Adoc As db_messaggi
        Dim ora As String

        Dim h As Integer
        ' Val reads the leading number and gives 0 for empty or non-numeric text, so a blank hour
        ' is saved as "00".
        h = Val(Me.T_Locale_H.Text)
        Dim m As Integer
        m = Val(Me.T_Locale_M.Text)

        If h > 23 Then
            MsgBox("L'orario inserito non è corretto", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If m > 59 Then
            MsgBox("L'orario inserito non è corretto", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' The hour and minute are zero-padded to two digits so loadMessaggio can slice by
        ' position, e.g. h=7, m=5 gives "07:05" and h=14, m=30 gives "14:30".
        If h <= 9 Then
            ora = "0" & h & ":"
        Else
            ora = h & ":"
        End If
        If m <= 9 Then
            ora = ora & "0" & m
        Else
            ora = ora & m
        End If

        Dim connect As New OleDb.OleDbConnection(Fr_Home.var.Db_Conn)
        connect.Open()

        Adoc = New db_messaggi
        ' An id of 0 means a new record, and type "A" is set only on insert. Otherwise the
        ' existing row is looked up by Id, and only its text and time are overwritten before
        ' Rec_Mod.
        If Me.id_messaggio = 0 Then
            Adoc.Messaggio = Me.T_Messaggio.Text
            Adoc.Invio = ora
            Adoc.Tipo = "A"
            Adoc.Rec_Add(Fr_Home.var.Db_Conn, True, connect)
        Else
            Adoc.Id = Me.id_messaggio
            Adoc.Rec_Find(Fr_Home.var.Db_Conn, connect)
            Adoc.Messaggio = Me.T_Messaggio.Text
            Adoc.Invio = ora
            Adoc.Rec_Mod(Fr_Home.var.Db_Conn, connect)
        End If
        connect.Close()
        Me.Close()
    End Sub
    Sub loadMessaggio()
        ' With id 0 the fields stay blank for a new message.
        If Me.id_messaggio > 0 Then
            Dim Adoc As db_messaggi
            Dim connect As New OleDb.OleDbConnection(Fr_Home.var.Db_Conn)
            connect.Open()

            Adoc = New db_messaggi
            Adoc.Id = Me.id_messaggio
            Adoc.Rec_Find(Fr_Home.var.Db_Conn, connect)
            Me.T_Messaggio.Text = Adoc.Messaggio
            ' Characters 1-2 are the hour and 4-5 the minute, skipping the colon at position 3,
            ' e.g. "07:05" gives "07" and "05".
            Me.T_Locale_H.Text = Mid(Adoc.Invio, 1, 2)
            Me.T_Locale_M.Text = Mid(Adoc.Invio, 4, 2)

            connect.Close()

        End If
    End Sub
    Sub delMessagio()
        Dim connect As New OleDb.OleDbConnection(Fr_Home.var.Db_Conn)
        connect.Open()
        ' Deletes the row of db_messaggi whose id is id_messaggio, then closes the form. Cancel
        ' uses this path, so it removes the message rather than only closing.
        sub_db.Rec_Delete(Fr_Home.var.Db_Conn, "db_messaggi", Me.id_messaggio, connect)
        connect.Close()
        Me.Close()
    End Sub
    Private Function messaggio_testo() As String
        Dim Rec_Option As New db_option
        ' Reads the single option row whose titolo is msg_testo and returns its Valore.
        Rec_Option = New db_option(Fr_Home.var.Db_Conn, "WHERE titolo = 'msg_testo'", Nothing)
        messaggio_testo = Rec_Option.Valore
        messaggio_testo = messaggio_testo
    End Function
    Private Function messaggio_ora() As String
        Dim Rec_ora As New db_option
        Rec_ora = New db_option(Fr_Home.var.Db_Conn, "WHERE titolo = 'msg_ora'", Nothing)
        messaggio_ora = Rec_ora.Valore
    End Function
    Public Function messaggio_salva() As Boolean
        Dim h As Integer
        h = Val(Me.T_Locale_H.Text)
        Dim m As Integer
        m = Val(Me.T_Locale_M.Text)
        Dim connect As OleDb.OleDbConnection

        If h > 23 Then
            MsgBox("L'orario inserito non è corretto", MsgBoxStyle.Critical)
            Exit Function
        End If
        If m > 59 Then
            MsgBox("L'orario inserito non è corretto", MsgBoxStyle.Critical)
            Exit Function
        End If

        Dim Rec_Option As New db_option
        Dim Rec_ora As New db_option


        Rec_Option = New db_option(Fr_Home.var.Db_Conn, "WHERE titolo = 'msg_testo'", Nothing)
        Rec_Option.Titolo = "msg_testo"
        ' Single quotes are doubled as SQL string literals need. The copy put into
        ' Fr_Home.var.msg_testo below keeps the text as typed.
        Rec_Option.Valore = Replace(Me.T_Messaggio.Text, "'", "''")
        ' Id above zero means the lookup found an existing row, so it is updated. Otherwise a new
        ' row is added.
        If Rec_Option.Id > 0 Then
            Rec_Option.Rec_Mod(Fr_Home.var.Db_Conn, connect)
        Else
            Rec_Option.Rec_Add(Fr_Home.var.Db_Conn, True, connect)
        End If
        Rec_Option = Nothing


        Rec_ora = New db_option(Fr_Home.var.Db_Conn, "WHERE titolo = 'msg_ora'", Nothing)
        Rec_ora.Titolo = "msg_ora"
        ' Uses the same zero-padding as saveMessaggio, so messaggio_load can slice the value by
        ' position.
        If h <= 9 Then
            Rec_ora.Valore = "0" & h & ":"
        Else
            Rec_ora.Valore = h & ":"
        End If
        If m <= 9 Then
            Rec_ora.Valore = Rec_ora.Valore & "0" & m
        Else
            Rec_ora.Valore = Rec_ora.Valore & m
        End If
        If Rec_ora.Id > 0 Then
            Rec_ora.Rec_Mod(Fr_Home.var.Db_Conn, connect)
        Else
            Rec_ora.Rec_Add(Fr_Home.var.Db_Conn, True, connect)
        End If

        Fr_Home.var.msg_testo = Me.T_Messaggio.Text

        ' Hour and minute are copied as typed and only when not empty, so a blank field keeps the
        ' previous value.
        If Me.T_Locale_M.Text <> "" Then Fr_Home.var.msg_ora_min = Me.T_Locale_M.Text
        If Me.T_Locale_H.Text <> "" Then Fr_Home.var.msg_ora_ora = Me.T_Locale_H.Text

        Fr_Home.var.msg_inviato = False
        Me.Close()
    End Function
    Public Function messaggio_load()
        ' Any failure while reading the options ends the load silently, and fields filled before
        ' the error keep their new text.
        Try
            Dim Rec_Option As New db_option
            Dim Rec_ora As New db_option

            Rec_Option = New db_option(Fr_Home.var.Db_Conn, "WHERE titolo = 'msg_testo'", Nothing)
            Me.T_Messaggio.Text = Rec_Option.Valore


            Rec_ora = New db_option(Fr_Home.var.Db_Conn, "WHERE titolo = 'msg_ora'", Nothing)
            Me.T_Locale_H.Text = Mid(Rec_ora.Valore, 1, 2)
            Me.T_Locale_M.Text = Mid(Rec_ora.Valore, 4, 2)
            Fr_Home.var.msg_testo = Me.T_Messaggio.Text
            Fr_Home.var.msg_ora_min = Me.T_Locale_M.Text
            Fr_Home.var.msg_ora_ora = Me.T_Locale_H.Text

        Catch ex As Exception
            Exit Function
        End Try
    End Function



    Private Sub Btn_Send_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Send.Click
        saveMessaggio()
    End Sub

    Private Sub FxPanel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FxPanel1.Click

    End Sub

    Private Sub Btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cancel.Click
        delMessagio()
    End Sub
End Class
