' Keeps one MySQL connection to db_flashstart, with a single command and reader shared by every
' query. Callers open it with apri, then use elenco_gruppi to load group data into Fr_Home.var or
' add_log to insert a login row, and release it with chiudi.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Public Class db_flash_start
    Public connessione As String = "server=" & "127.0.0.1" & ";user id=" & _
                          "root" & "; password=" & _
                          "PASSWORD_PLACEHOLDER" & "; database=db_flashstart" & "; pooling=false"
    Public sql As String
    Private cn As New MySqlConnection()
    Private mycm As New MySqlCommand()
    Private myrd As MySqlDataReader
    Public Fr_Home As Fr_Home
    ''' <summary>
    ''' Returns False instead of throwing when opening fails, so callers must check the result
    ''' before querying.
    ''' </summary>
    Public Function apri() As Boolean

        Try
            cn.ConnectionString = connessione
            cn.Open()
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' The mode is chosen by priority: a positive id fetches one description; otherwise a non-empty
    ''' nome fetches its id; otherwise all descriptions are listed. For example, id=0 and
    ''' nome="Admin" gives mode 2. A Nothing nome compares equal to "", so it also lists all.
    ''' Fr_Home must be assigned first.
    ''' </summary>
    Public Sub elenco_gruppi(ByVal id As Integer, ByVal nome As String)
        sql = ""
        Dim tipo As Byte
        If id > 0 Then
            sql = "SELECT descrizione FROM db_gruppi WHERE id=" & id & ";"
            tipo = 1
        ElseIf nome > "" Then
            sql = "SELECT id FROM db_gruppi WHERE descrizione=@descrizione;"
            tipo = 2
        End If

        If sql = "" Then
            sql = "SELECT descrizione FROM db_gruppi ORDER BY descrizione"
            tipo = 3
        End If

        mycm.Connection = cn
        mycm.CommandText = sql
        ' The command is shared, so parameters left by add_log would otherwise stay attached.
        mycm.Parameters.Clear()
        If tipo = 2 Then
            mycm.Parameters.AddWithValue("@descrizione", nome)
        End If
        mycm.ExecuteNonQuery()

        myrd = mycm.ExecuteReader
        While myrd.Read
            Select Case tipo
                Case 1
                    Fr_Home.var.gruppi_descrizione = CStr(myrd.Item(0))
                Case 2
                    Fr_Home.var.gruppi_id = DirectCast(myrd.Item(0), UInteger)
                Case 3
                    ' Nothing here empties the list first, so repeated mode-3 calls append the
                    ' names again.
                    Fr_Home.var.ar_gruppi_flash.Add(myrd.Item(0))
            End Select
        End While
        myrd.Close()

    End Sub

    ''' <summary>
    ''' Any failure, including a closed connection, makes this return False.
    ''' </summary>
    Function add_log(ByVal ip_connesso As String, ByVal id_gruppo As Integer, ByVal ora_login As String, ByVal nome_txt As String, ByVal id_velritec As Integer) As Boolean
        sql = "INSERT INTO db_internet_point (ip_connesso,id_gruppo,ora_login,nome_txt,id_velritec) VALUES "
        sql &= "(@ip_connesso,"
        sql &= "@id_gruppo,"
        sql &= "@ora_login,"
        sql &= "@nome_txt,"
        sql &= "@id_velritec);"
        Debug.WriteLine(sql)
        Try
            mycm.Connection = cn
            mycm.CommandText = sql
            mycm.Parameters.Clear()
            mycm.Parameters.AddWithValue("@ip_connesso", ip_connesso)
            mycm.Parameters.AddWithValue("@id_gruppo", id_gruppo)
            mycm.Parameters.AddWithValue("@ora_login", ora_login)
            mycm.Parameters.AddWithValue("@nome_txt", nome_txt)
            mycm.Parameters.AddWithValue("@id_velritec", id_velritec)
            mycm.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function chiudi() As Boolean

        Try
            cn.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
