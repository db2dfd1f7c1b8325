''' <summary>
''' Edits one of two logout messages in the db_aspetto record with id 1, choosing the client or
''' server one by the client flag, which must be set before the form loads. On load the chosen
''' message fills T_Host, and Ok writes that text back and closes the form.
''' </summary>
Public Class Fr_Rec_AspettoMex

    Public Fr_Home As Fr_Home
    Public client As Boolean
    Private Sub Fr_Rec_AspettoMex_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If client Then
            Me.Text = "Messaggio Client"
        Else
            Me.Text = "Messaggio Server"
        End If

        T_Host.Text = load_mex()

    End Sub


    Public Function load_mex() As String
        Dim Db_Aspetto As New db_aspetto
        Db_Aspetto.id = 1
        ' Fr_Home must already be assigned, since the connection comes from it.
        Db_Aspetto.Rec_Find(Fr_Home.var.Db_Conn, Nothing)
        If client Then
            load_mex = Db_Aspetto.Messaggio_Logout_Cliente
        Else
            load_mex = Db_Aspetto.Messaggio_Logout_Server
        End If
        Db_Aspetto = Nothing
    End Function


    Public Sub save_mex()
        Dim Db_Aspetto As New db_aspetto
        Db_Aspetto.id = 1
        ' The record is read first, so the message not being edited keeps its stored value in the
        ' object passed to Rec_Mod.
        Db_Aspetto.Rec_Find(Fr_Home.var.Db_Conn, Nothing)

        If client Then
            Db_Aspetto.Messaggio_Logout_Cliente = T_Host.Text
        Else
            Db_Aspetto.Messaggio_Logout_Server = T_Host.Text
        End If

        Db_Aspetto.Rec_Mod(Fr_Home.var.Db_Conn, Nothing)
    End Sub

    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        save_mex()
        Me.Close()
    End Sub
End Class
