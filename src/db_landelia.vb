''' <summary>
''' Opens the db_landelia.mdb file beside the executable through the Jet OLE DB provider and runs
''' the statement held in sql against it. Call connessione_Apri first, since every query method uses
''' cn, and call connessione_Chiudi afterwards. Results that are read land in elenco_campi or come
''' back as the return value of id_option or leggi_campo.
''' </summary>
Public Class db_landelia
    Public percorso As String = Application.StartupPath & "\db_landelia.mdb"
    ''' <summary>
    ''' Field initializers run in declaration order, so percorso is already set when this string is
    ''' built.
    ''' </summary>
    Public strconn As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & percorso & ";"
    Public cn As OleDb.OleDbConnection
    Public cmd As OleDb.OleDbCommand
    Public sql As String = ""
    Public elenco_campi As New ArrayList
    Public dr As OleDb.OleDbDataReader
    Sub connessione_Apri()
        cn = New OleDb.OleDbConnection(Me.strconn)
        cn.Open()
    End Sub
    Sub connessione_Chiudi()
        cn.Close()
        cn = Nothing
    End Sub
    Function esegui_query_add_mod_del() As Boolean
        Try
            If sql = "" Then
                Return False
            End If
            cmd = New OleDb.OleDbCommand(Me.sql, Me.cn)
            cmd.ExecuteNonQuery()
            Return True
        Catch Ex As Exception
            ' After the message the function ends without a Return, so it yields False.
            MsgBox(Ex.Message & " " & sql)
        End Try
    End Function
    Function esegui_lettura(ByVal numero As Integer) As Boolean
        If sql = "" Then
            Return False
        End If
        cmd = New OleDb.OleDbCommand(Me.sql, Me.cn)
        dr = cmd.ExecuteReader
        elenco_campi.Clear()
        ' Only the first row is read, and only its first numero columns; with no rows the list
        ' stays empty but the result is still True.
        While dr.Read
            For i As Integer = 0 To numero - 1
                elenco_campi.Add(dr(i))
            Next
            Exit While
        End While
        dr.Close()

        Return True
    End Function
    Function id_option() As Integer
        If sql = "" Then
            ' -2 means there is no statement and -1 means there is no row.
            id_option = -2
            Exit Function
        End If
        id_option = -1
        cmd = New OleDb.OleDbCommand(Me.sql, Me.cn)
        dr = cmd.ExecuteReader
        While dr.Read
            id_option = dr("id")
            Exit While
        End While
        dr.Close()
        Return id_option
    End Function
    Function leggi_campo(ByVal campo As String) As String
        Try
            sql = "SELECT " & campo & " FROM db_option_bck"
            cmd = New OleDb.OleDbCommand(Me.sql, Me.cn)
            dr = cmd.ExecuteReader
            While dr.Read
                leggi_campo = dr(0)
                Exit While
            End While
            dr.Close()
            Return leggi_campo
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
            MsgBox(ex.Message & " - CAMPO: " & campo)
        End Try
    End Function

End Class
