''' <summary>
''' Loads option records, each keyed by its titolo, from the database behind f.var.Db_Conn into the
''' form's controls, and writes them back when OK is pressed. Load and Btn_Ok_Click use the same six
''' keys. Saving reuses one db_option object: each key is looked up with Rec_FindFirst, then updated
''' with Rec_Mod when Id is positive or added with Rec_Add otherwise. After saving, some values are
''' copied into f.var and f.load_Impo_wifi runs before the form closes. f must be assigned before
''' the form loads, because both handlers read through it.
''' </summary>
Public Class Fr_Opt_hsp
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Owning home form, the source of the database connection and the shared variables in f.var.
    ''' </summary>
    Public f As Fr_Home

    Private Sub cmdSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub Fr_Opt_hsp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim c As db_option
        Dim Rs As System.Data.OleDb.OleDbConnection

        ' The list is cleared first so reopening the form never duplicates the two fixed entries.
        Co_server.Items.Clear()
        Co_server.Items.Add("Server - Spottone")
        Co_server.Items.Add("Server - Wifi")

        c = New db_option

        ' The filtered constructor loads the 'nas' record, and its Valore fills the name box.
        c = New db_option(f.var.Db_Conn, "WHERE titolo = 'nas'", Nothing)
        T_nas_name.Text = c.Valore

        c.Rec_FindFirst(f.var.Db_Conn, "WHERE titolo='server_nas'", Rs)
        ' When server_nas is empty, the first list entry is shown as the default.
        If c.Valore = "" Then
            Co_server.Text = "Server - Spottone"
        Else
            Co_server.Text = c.Valore
        End If

        c.Rec_FindFirst(f.var.Db_Conn, "WHERE titolo='login_client_nas'", Rs)
        ' The box is ticked only for an exact "SI". Any other stored value, including "NO" or
        ' empty, leaves it unticked.
        If c.Valore = "SI" Then
            ch_Prepagate_wifi.Checked = True
        Else
            ch_Prepagate_wifi.Checked = False
        End If

        c.Rec_FindFirst(f.var.Db_Conn, "WHERE titolo='login_client_pwd'", Rs)
        T_Nas_Pwd.Text = c.Valore

        c.Rec_FindFirst(f.var.Db_Conn, "WHERE titolo='condivisione_anagrafiche'", Rs)
        If c.Valore = "SI" Then
            chk_Condivisione.Checked = True
        Else
            chk_Condivisione.Checked = False
        End If

        c.Rec_FindFirst(f.var.Db_Conn, "WHERE titolo='condivisione_host'", Rs)
        TextBox2.Text = c.Valore
    End Sub

    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        Dim c As db_option
        Dim Rs As System.Data.OleDb.OleDbConnection

        c = New db_option

        c = New db_option(f.var.Db_Conn, "WHERE titolo = 'nas'", Nothing)
        c.Titolo = "nas"
        c.Valore = T_nas_name.Text

        ' A positive Id means the lookup found an existing record, so it is updated in place.
        ' Otherwise a new record is added.
        If c.Id > 0 Then
            c.Rec_Mod(f.var.Db_Conn, Rs)
        Else
            c.Rec_Add(f.var.Db_Conn, True, Rs)
        End If

        c.Rec_FindFirst(f.var.Db_Conn, "WHERE titolo='server_nas'", Rs)
        ' Titolo and Valore are set after the lookup, so the record written carries this key and
        ' the control's current value.
        c.Titolo = "server_nas"
        c.Valore = Co_server.Text
        If c.Id > 0 Then
            c.Rec_Mod(f.var.Db_Conn, Rs)
        Else
            c.Rec_Add(f.var.Db_Conn, True, Rs)
        End If

        c.Rec_FindFirst(f.var.Db_Conn, "WHERE titolo='login_client_nas'", Rs)

        c.Titolo = "login_client_nas"
        If ch_Prepagate_wifi.Checked = True Then
            c.Valore = "SI"
            ' In memory the flag is "SI" or empty, while the database stores "SI" or "NO".
            f.var.login_prepagate = "SI"
        Else
            c.Valore = "NO"
            f.var.login_prepagate = ""
        End If
        If c.Id > 0 Then
            c.Rec_Mod(f.var.Db_Conn, Rs)
        Else
            c.Rec_Add(f.var.Db_Conn, True, Rs)
        End If

        c.Rec_FindFirst(f.var.Db_Conn, "WHERE titolo='login_client_pwd'", Rs)
        c.Titolo = "login_client_pwd"
        c.Valore = T_Nas_Pwd.Text

        If c.Id > 0 Then
            c.Rec_Mod(f.var.Db_Conn, Rs)
        Else
            c.Rec_Add(f.var.Db_Conn, True, Rs)
        End If

        ' Updating f.var lets the home form use the new values without reading them back from the
        ' database.
        f.var.nome_nas = T_nas_name.Text
        f.var.nome_server = Co_server.Text
        f.var.nome_pwd = T_Nas_Pwd.Text

        ' *** Condivisione Anagrafiche MySql
        c.Rec_FindFirst(f.var.Db_Conn, "WHERE titolo='condivisione_anagrafiche'", Rs)
        c.Titolo = "condivisione_anagrafiche"
        If chk_Condivisione.Checked = True Then
            c.Valore = "SI"
        Else
            c.Valore = "NO"
        End If
        If c.Id > 0 Then
            c.Rec_Mod(f.var.Db_Conn, Rs)
        Else
            c.Rec_Add(f.var.Db_Conn, True, Rs)
        End If

        ' *** Condivisione Anagrafiche Host MySql
        c.Rec_FindFirst(f.var.Db_Conn, "WHERE titolo='condivisione_host'", Rs)
        c.Titolo = "condivisione_host"
        c.Valore = TextBox2.Text
        If c.Id > 0 Then
            c.Rec_Mod(f.var.Db_Conn, Rs)
        Else
            c.Rec_Add(f.var.Db_Conn, True, Rs)
        End If

        ' Runs only after every key has been written.
        f.load_Impo_wifi()

        Me.Close()

    End Sub

    Private Sub B_Test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_Test.Click
        Dim ObjMysql As cl_mysql

        ObjMysql = New cl_mysql

        ObjMysql.cond_host = TextBox2.Text
        ' Only the host comes from the form. The database name is fixed and pooling is off.
        ObjMysql.cond_conn_string = String.Format("server={0};user id={1}; password={2}; database=db_velritec; pooling=false", ObjMysql.cond_host, "", "")

        ' The connection is closed right after a successful open, because only reachability is
        ' being tested.
        If ObjMysql.cond_apri Then
            ObjMysql.cond_chiudi()
            MsgBox("Test effettuato con successo", MsgBoxStyle.Information)
        Else
            MsgBox("Impossibile trovare l'host", MsgBoxStyle.Critical)
        End If

        ObjMysql = Nothing

    End Sub
End Class
