' Login dialog that cannot be closed until a user authenticates against the db_user table.
' Pressing Enter in either text box or clicking the button runs make_login. It looks up the typed
' user id, compares the stored password with the encrypted typed one, and accepts enabled users or
' the row with Id 1. On success it fills the FrHome.var login fields, records a srv_login movement
' as the session, and closes the form, so FrHome must be set before the form loads.
Imports System.Data.OleDb

Public Class Fr_Login
    Inherits System.Windows.Forms.Form
    Public FrHome As Fr_Home

    ''' <summary>
    ''' Stays False until make_login succeeds; the Closing handler uses it to keep the form open.
    ''' </summary>
    Public login As Boolean = False
    Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent

    End Sub

    Private Sub Fr_Login_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Load_Lingua()
        Me.Text = "Accesso a " & FrHome.var.InterTitolo
    End Sub

    Private Sub Fr_Login_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If login = False Then
            ' This cancels every close attempt, including the window's close box, while no login
            ' has succeeded.
            e.Cancel = True
        End If
    End Sub

    Private Sub Fr_Login_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

    End Sub

    Private Sub Load_Lingua()

    End Sub

    Private Sub T_xxx_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T_UserId.KeyUp, T_Pwd.KeyUp

        Select Case e.KeyCode
            ' 13 is the Enter key code.
            Case 13
                make_login()
        End Select

    End Sub

    Private Sub Btn_Login_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Login.Click

        make_login()

    End Sub

    Private Sub make_login()

        login = False

        ' The status panel shows the blocked text unless a login succeeds and replaces it with the
        ' user name.
        FrHome.StPan_User.Text = "Server Bloccato"

        If T_UserId.Text.Trim = "" Or T_Pwd.Text.Trim = "" Then
            Beep()
        Else

            Dim cn As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
            cn.Open()

            Dim ds As New DataSet
            ' Single quotes are doubled so the typed id stays inside the SQL string literal.
            sub_db.Ricerca(FrHome.var.Db_Conn, ds, "SELECT * FROM db_user WHERE uid = '" & T_UserId.Text.Trim.Replace("'", "''") & "'", cn)

            Dim i As Integer
            For i = 0 To ds.Tables(0).Rows.Count - 1

                ' The check is done on encrypted values, so the typed password is encrypted in the
                ' same mode as the stored one.
                If ds.Tables(0).Rows(i).Item("Pwd") = EncryptString128Bit(T_Pwd.Text.Trim, TipoCri.Pwd) Then

                    ' The user with Id 1 is accepted even when OnOff is not 1.
                    If ds.Tables(0).Rows(i).Item("OnOff") = 1 Or ds.Tables(0).Rows(i).Item("Id") = 1 Then

                        Dim mov As New db_mov
                        mov.TipoMov = "srv_login"
                        ' Start and end both take the current time and Durata is 0, so the login
                        ' is recorded as an instant event.
                        mov.DataOraInizio = Format(Now, "yyyyMMddHHmmss")
                        mov.DataOraFine = Format(Now, "yyyyMMddHHmmss")
                        mov.Durata = 0
                        mov.Catena_Id = FrHome.var.Licenza_Catena
                        mov.Filiale_Id = FrHome.var.Licenza_Filiale
                        mov.Pos_Id = 0
                        mov.Pos_Ip = FrHome.var.srv_ip
                        mov.Pos_Nome = "server"
                        mov.User_Id = ds.Tables(0).Rows(i).Item("id")
                        mov.Login_Tipo = 0
                        mov.Login_Id = 0
                        mov.Login_Txt = ""
                        mov.Valore = 0
                        mov.Tariffa = 0
                        mov.Extra = ""
                        mov.Pagato = 0
                        mov.OnOff = 1

                        FrHome.var.Login_Id = ds.Tables(0).Rows(i).Item("id")
                        FrHome.var.Login_Nome = ds.Tables(0).Rows(i).Item("nome")

                        FrHome.StPan_User.Text = ds.Tables(0).Rows(i).Item("nome")

                        Try
                            ' If chiavi cannot be decrypted, the permissions become empty rather
                            ' than stopping the login.
                            FrHome.var.Login_Permessi = DecryptString128Bit(ds.Tables(0).Rows(i).Item("chiavi"), TipoCri.Pwd)
                        Catch ex As Exception
                            FrHome.var.Login_Permessi = ""
                        End Try

                        ' Rec_Add runs on the connection that is already open.
                        FrHome.var.Login_Session = mov.Rec_Add(FrHome.var.Db_Conn, True, cn)


                        login = True

                        cn.Close()
                        Me.Close()
                        Exit Sub

                    End If

                End If

            Next
            cn.Close()

        End If

        ' This is also reached when a field is empty, so the user hears the beep and also sees the
        ' message.
        If login = False Then
            MsgBox("Errore, username o password errati", MsgBoxStyle.Critical)
        End If

    End Sub

    Private Sub T_UserId_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T_UserId.GotFocus
        T_UserId.SelectionStart = 0
        T_UserId.SelectionLength = 100
    End Sub

    Private Sub T_Pwd_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T_Pwd.GotFocus
        T_Pwd.SelectionStart = 0
        T_Pwd.SelectionLength = 100
    End Sub

End Class
