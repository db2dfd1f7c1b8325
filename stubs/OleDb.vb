' Stand-in for the Jet OLE DB provider (System.Data.OleDb), for ADOX (Catalog.Create) and for
' JRO (JetEngine.CompactDatabase). The .mdb files are SQLite databases reached through
' Mono.Data.Sqlite: the Data Source of the connection string is the SQLite file, with
' backslashes read as /. Only the members the program calls are here. The Jet SQL the program
' sends is translated in one place, OleDbCommand.Jet.
Imports Mono.Data.Sqlite
Imports System.Text.RegularExpressions

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable
        Public Property ConnectionString As String
        Friend Sq As SqliteConnection
        Friend ReadOnly Readers As New List(Of OleDbDataReader)

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ''' <summary>The file named by Data Source, e.g. "/x/bin\db.mdb" gives "/x/bin/db.mdb".</summary>
        Friend Shared Function FilePath(ByVal cs As String) As String
            For Each part As String In cs.Split(";"c)
                Dim kv() As String = part.Split(New Char() {"="c}, 2)
                If kv.Length = 2 AndAlso String.Compare(kv(0).Trim, "Data Source", True) = 0 Then
                    Return kv(1).Trim.Trim("'"c, """"c).Replace("\"c, "/"c)
                End If
            Next
            Throw New ArgumentException("No Data Source in " & cs)
        End Function

        ''' <summary>A missing file is an error, as in Jet. WAL and a busy timeout let a reader
        ''' stay open while another connection writes.</summary>
        Public Sub Open()
            If Sq IsNot Nothing Then Throw New InvalidOperationException("The connection is already open.")
            Dim c As New SqliteConnection("Data Source=" & FilePath(ConnectionString) & ";Version=3;FailIfMissing=True;Journal Mode=WAL")
            c.Open()
            Using p As SqliteCommand = c.CreateCommand()
                p.CommandText = "PRAGMA busy_timeout=10000"
                p.ExecuteNonQuery()
            End Using
            Sq = c
        End Sub

        ''' <summary>Closes the readers still open on it too, as OleDb does.</summary>
        Public Sub Close()
            For Each r As OleDbDataReader In Readers.ToArray
                r.Close()
            Next
            If Sq IsNot Nothing Then Sq.Close() : Sq = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        ''' <summary>"?" binds by position, so the name is not used.</summary>
        Public Sub AddWithValue(ByVal name As String, ByVal value As Object)
            Values.Add(If(value, DBNull.Value))
        End Sub
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        ''' <summary>The Jet dialect the program sends, in SQLite. "" when SQLite has nothing to do.</summary>
        Friend Shared Function Jet(ByVal sql As String) As String
            Dim ic As RegexOptions = RegexOptions.IgnoreCase
            ' The key is already made by INTEGER PRIMARY KEY below.
            If Regex.IsMatch(sql, "^\s*ALTER\s+TABLE\s+\S+\s+ADD\s+CONSTRAINT\s+\S+\s+PRIMARY\s+KEY", ic) Then Return ""
            ' Seed and increment are dropped: a column declared INT IDENTITY(100, 5) NOT NULL
            ' numbers its rows 1, 2, 3... here, whereas Jet would start at 100 and step by 5.
            sql = Regex.Replace(sql, "\bINT\s+IDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)(\s+NOT\s+NULL)?", "INTEGER PRIMARY KEY AUTOINCREMENT", ic)
            sql = Regex.Replace(sql, "@@IDENTITY", "last_insert_rowid()", ic)
            sql = Regex.Replace(sql, "^\s*DELETE\s+\*\s+FROM\b", "DELETE FROM", ic)
            ' Jet compares and sorts text without case.
            If Regex.IsMatch(sql, "^\s*(CREATE|ALTER)\s+TABLE\b", ic) Then
                sql = Regex.Replace(sql, "\b(N?VARCHAR\s*\(\s*\d+\s*\)|NTEXT|TEXT|MEMO)(?=\s+(NOT\s+)?NULL\b|\s*[,)]|\s*$)", "$1 COLLATE NOCASE", ic)
            End If
            Return sql
        End Function

        ''' <summary>Nothing when the statement has no SQLite counterpart.</summary>
        Private Function Prepare() As SqliteCommand
            If Connection Is Nothing OrElse Connection.Sq Is Nothing Then Throw New InvalidOperationException("The connection is not open.")
            Dim sql As String = Jet(CommandText)
            If sql.Trim = "" Then Return Nothing
            Dim c As SqliteCommand = Connection.Sq.CreateCommand()
            c.CommandText = sql
            For Each v As Object In Parameters.Values
                Dim p As New SqliteParameter()
                p.Value = v
                c.Parameters.Add(p)
            Next
            Return c
        End Function

        Public Function ExecuteNonQuery() As Integer
            Dim c As SqliteCommand = Prepare()
            If c Is Nothing Then Return 0
            Using c
                Return c.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Dim c As SqliteCommand = Prepare()
            If c Is Nothing Then Return Nothing
            Using c
                Return OleDbDataReader.Jet(c.ExecuteScalar())
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function

        ''' <summary>Of the behaviors only CloseConnection changes anything.</summary>
        Public Function ExecuteReader(ByVal behavior As CommandBehavior) As OleDbDataReader
            Dim c As SqliteCommand = Prepare()
            If c Is Nothing Then Throw New InvalidOperationException("No result from " & CommandText)
            Return New OleDbDataReader(c, Connection, (behavior And CommandBehavior.CloseConnection) <> 0)
        End Function
    End Class

    Public Class OleDbDataReader
        Private Cmd As SqliteCommand
        Private R As SqliteDataReader
        Private ReadOnly Conn As OleDbConnection
        Private ReadOnly CloseConn As Boolean

        Friend Sub New(ByVal c As SqliteCommand, ByVal conn As OleDbConnection, ByVal closeConn As Boolean)
            Cmd = c
            R = c.ExecuteReader()
            Me.Conn = conn
            Me.CloseConn = closeConn
            conn.Readers.Add(Me)
        End Sub

        ''' <summary>Jet has no 64-bit integers: ids, counts and sums come back as Int32.</summary>
        Friend Shared Function Jet(ByVal v As Object) As Object
            If TypeOf v Is Long AndAlso CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue Then Return CInt(v)
            Return v
        End Function

        Friend Shared Function Jet(ByVal t As Type) As Type
            Return If(t Is GetType(Long), GetType(Integer), t)
        End Function

        Public Function Read() As Boolean
            If R Is Nothing Then Throw New InvalidOperationException("The reader is closed.")
            Return R.Read()
        End Function

        Public Sub Close()
            If R Is Nothing Then Return
            R.Close()
            Cmd.Dispose()
            R = Nothing
            Conn.Readers.Remove(Me)
            If CloseConn Then Conn.Close()
        End Sub

        Friend ReadOnly Property FieldCount As Integer
            Get
                Return R.FieldCount
            End Get
        End Property

        Friend Function GetName(ByVal i As Integer) As String
            Return R.GetName(i)
        End Function

        Friend Function GetFieldType(ByVal i As Integer) As Type
            Return Jet(R.GetFieldType(i))
        End Function

        Default Public ReadOnly Property Item(ByVal i As Integer) As Object
            Get
                Return Jet(R.GetValue(i))
            End Get
        End Property

        ''' <summary>Column names match without case, as in Jet.</summary>
        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                For i As Integer = 0 To R.FieldCount - 1
                    If String.Compare(R.GetName(i), name, True) = 0 Then Return Item(i)
                Next
                Throw New IndexOutOfRangeException(name)
            End Get
        End Property
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand
        Friend HasBuilder As Boolean

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Function Fill(ByVal ds As DataSet) As Integer
            Return Fill(ds, "Table")
        End Function

        ''' <summary>Adds the rows to the table srcTable, made when missing. A statement that
        ''' returns no columns (a DELETE) makes no table.</summary>
        Public Function Fill(ByVal ds As DataSet, ByVal srcTable As String) As Integer
            ' Unlike DbDataAdapter.Fill, which opens a closed connection and closes it again
            ' afterwards, this needs the connection already open, since Prepare throws
            ' InvalidOperationException otherwise.
            Dim r As OleDbDataReader = SelectCommand.ExecuteReader()
            Try
                If r.FieldCount = 0 Then Return 0
                Dim t As DataTable = ds.Tables(srcTable)
                If t Is Nothing Then t = ds.Tables.Add(srcTable)
                For i As Integer = 0 To r.FieldCount - 1
                    If Not t.Columns.Contains(r.GetName(i)) Then t.Columns.Add(r.GetName(i), r.GetFieldType(i))
                Next
                Dim n As Integer = 0
                Do While r.Read()
                    Dim row As DataRow = t.NewRow()
                    For i As Integer = 0 To r.FieldCount - 1
                        row(r.GetName(i)) = r(i)
                    Next
                    t.Rows.Add(row)
                    row.AcceptChanges()
                    n += 1
                Loop
                Return n
            Finally
                r.Close()
            End Try
        End Function

        Public Function Update(ByVal ds As DataSet) As Integer
            Return Update(ds, "Table")
        End Function

        ''' <summary>Writes the deleted and changed rows back to the table of the SELECT, by id,
        ''' as the commands of an OleDbCommandBuilder would.</summary>
        Public Function Update(ByVal ds As DataSet, ByVal srcTable As String) As Integer
            If Not HasBuilder Then Throw New InvalidOperationException("Update requires an OleDbCommandBuilder.")
            Dim t As DataTable = ds.Tables(srcTable)
            Dim tabella As String = Regex.Match(SelectCommand.CommandText, "\bFROM\s+(\w+)", RegexOptions.IgnoreCase).Groups(1).Value
            Dim conn As SqliteConnection = SelectCommand.Connection.Sq
            Dim n As Integer = 0
            Using tr As SqliteTransaction = conn.BeginTransaction()
                For Each row As DataRow In t.Rows
                    Using c As SqliteCommand = conn.CreateCommand()
                        c.Transaction = tr
                        If row.RowState = DataRowState.Deleted Then
                            c.CommandText = "DELETE FROM " & tabella & " WHERE id = ?"
                        ElseIf row.RowState = DataRowState.Modified Then
                            Dim sets As New List(Of String)
                            For Each col As DataColumn In t.Columns
                                If String.Compare(col.ColumnName, "id", True) <> 0 Then
                                    sets.Add(col.ColumnName & " = ?")
                                    c.Parameters.Add(New SqliteParameter With {.Value = row(col)})
                                End If
                            Next
                            c.CommandText = "UPDATE " & tabella & " SET " & String.Join(", ", sets) & " WHERE id = ?"
                        Else
                            ' Added rows are skipped, so new rows are never inserted, whereas the
                            ' commands of a real OleDbCommandBuilder insert them too.
                            Continue For
                        End If
                        ' Rows are matched only by their original id, so a row changed or deleted
                        ' in the file meanwhile is still overwritten or removed; a real
                        ' OleDbCommandBuilder's commands also compare the original values of the
                        ' other columns.
                        c.Parameters.Add(New SqliteParameter With {.Value = row("id", DataRowVersion.Original)})
                        ' A statement that touches no row just adds 0 here, whereas
                        ' DbDataAdapter.Update throws DBConcurrencyException in that case.
                        n += c.ExecuteNonQuery()
                    End Using
                Next
                tr.Commit()
            End Using
            t.AcceptChanges()
            Return n
        End Function
    End Class

    Public Class OleDbCommandBuilder
        Public Sub New(ByVal adapter As OleDbDataAdapter)
            adapter.HasBuilder = True
        End Sub
    End Class

End Namespace

Namespace Global.ADOX

    Public Class Catalog
        ''' <summary>The connection that Create opens on the new file.</summary>
        Public Property ActiveConnection As System.Data.OleDb.OleDbConnection

        ''' <summary>Makes the empty database file; an existing file is an error, as in Jet.</summary>
        Public Function Create(ByVal connectString As String) As Object
            Dim path As String = System.Data.OleDb.OleDbConnection.FilePath(connectString)
            If System.IO.File.Exists(path) Then Throw New System.IO.IOException("Database already exists: " & path)
            SqliteConnection.CreateFile(path)
            ActiveConnection = New System.Data.OleDb.OleDbConnection(connectString)
            ActiveConnection.Open()
            ' Real ADOX returns an ADO Connection here; this stub returns the OleDbConnection it
            ' opened on the new file, which stays open until the caller closes it.
            Return ActiveConnection
        End Function
    End Class

    Public Class CatalogClass
        Inherits Catalog
    End Class

End Namespace

Namespace Global.JRO

    Public Class JetEngine
        ''' <summary>Writes a compacted copy of the source database to the destination file.</summary>
        Public Sub CompactDatabase(ByVal SourceConnection As String, ByVal Destconnection As String)
            Dim src As New System.Data.OleDb.OleDbConnection(SourceConnection)
            src.Open()
            Try
                Using c As SqliteCommand = src.Sq.CreateCommand()
                    c.CommandText = "PRAGMA wal_checkpoint(TRUNCATE)"
                    c.ExecuteNonQuery()
                    c.CommandText = "VACUUM INTO ?"
                    c.Parameters.Add(New SqliteParameter With {.Value = System.Data.OleDb.OleDbConnection.FilePath(Destconnection)})
                    c.ExecuteNonQuery()
                End Using
            Finally
                src.Close()
            End Try
        End Sub
    End Class

End Namespace
