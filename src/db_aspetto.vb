''' <summary>
''' Maps one row of the table db_aspetto, mostly long text columns, onto public fields and moves it
''' through sub_db. The fifteen fields pair by position with the fifteen entries of dbCampiInt, and
''' dbValori and dbAssegna walk the fields in the order GetFields gives. Every load resets the
''' fields first, so the object never mixes values from two rows.
''' </summary>
Public Class db_aspetto
    Public Id As Integer
    Public Nome As String
    Public Accesso As String
    Public Aspetto As String
    Public Descrizioni As String
    Public WalletGarden As String
    Public Processi As String
    Public Img_Logo As String
    Public Img_Sfondo As String
    Public Img_Desktop As String
    Public Processo_Avvio As String
    Public OnOff As Integer
    Public Ip_ping As String
    ''' <summary>
    ''' Its column is spelled Messaggio_Logout_Client, and the link holds only because both sit
    ''' fourteenth in their lists.
    ''' </summary>
    Public Messaggio_Logout_Cliente As String
    Public Messaggio_Logout_Server As String
    ''Costruttore di OOP
    Sub New()
        dbInizializza()
    End Sub
    Sub New(ByVal conn As String, ByVal recid As Integer, ByVal ogg_ole As OleDb.OleDbConnection)
        dbInizializza()
        ' Only a positive id loads from the database; otherwise the object stays at empty strings
        ' and zeros.
        If recid > 0 Then
            Me.Id = recid
            Rec_Find(conn, ogg_ole)
        End If
    End Sub
    Sub New(ByVal conn As String, ByVal filtro As String, ByVal ogg_ole As OleDb.OleDbConnection)
        dbInizializza()
        If filtro > "" Then
            Rec_FindFirst(conn, filtro, ogg_ole)
        End If
    End Sub
#Region "FUNZIONALITA' DATA BASE ************************************************"
    ''Restituisce il nome dela Tabella
    Function dbNomeInt() As String
        Return "db_aspetto"
    End Function
    Shared Function dbNome() As String
        Return "db_aspetto"
    End Function
    ''' <summary>
    ''' Builds a scratch instance so the column list can be read without a record; the constructor
    ''' only sets defaults.
    ''' </summary>
    Shared Function dbCampi(ByVal struttura As Boolean) As ArrayList
        Dim oOgg As New db_aspetto
        Return oOgg.dbCampiInt(struttura)
    End Function
    Function dbCampiInt(ByVal struttura As Boolean) As ArrayList
        Dim Arr As Collections.ArrayList = New Collections.ArrayList()
        Arr.Add("id      id")
        Arr.Add("nva 50  nome")
        Arr.Add("nva 100 accesso")
        ' ntx entries carry no length, but the prefix is still padded to 8 characters so that
        ' Mid(...,9) yields "aspetto".
        Arr.Add("ntx     aspetto")
        Arr.Add("ntx     descrizioni")
        Arr.Add("ntx     walletgarden")
        Arr.Add("ntx     processi")
        Arr.Add("ntx     img_logo")
        Arr.Add("ntx     img_sfondo")
        Arr.Add("ntx     img_desktop")
        Arr.Add("ntx     Processo_Avvio")
        Arr.Add("int     onoff")
        Arr.Add("nva 50  Ip_ping")
        Arr.Add("ntx     Messaggio_Logout_Client")
        Arr.Add("ntx     Messaggio_Logout_Server")
        If struttura = False Then
            For i As Integer = 0 To Arr.Count - 1
                Arr.Item(i) = Mid(Arr.Item(i), 9)
            Next
        End If
        Return Arr
    End Function
    Function dbValori() As ArrayList
        Dim Arr As Collections.ArrayList = New Collections.ArrayList()
        For Each info As Reflection.FieldInfo In GetType(db_aspetto).GetFields
            Arr.Add(info.GetValue(Me))
        Next
        Return Arr
    End Function
    Private Sub dbAssegna(ByVal Arr As ArrayList)
        dbInizializza()
        ' Values are copied by index; a DBNull leaves the default, and an empty list leaves every
        ' field, Id included, at its default.
        If Arr.Count > 0 Then
            Dim i As Integer = 0
            For Each info As Reflection.FieldInfo In GetType(db_aspetto).GetFields
                If Not IsDBNull(Arr(i)) Then
                    info.SetValue(Me, Arr(i))
                End If
                i = i + 1
            Next
        End If
    End Sub
    Private Sub dbInizializza()
        For Each info As Reflection.FieldInfo In GetType(db_aspetto).GetFields
            Select Case info.FieldType.Name.ToLower
                Case "int16", "int32", "int64", "single", "double"
                    info.SetValue(Me, 0)
                Case "string"
                    info.SetValue(Me, "")
                Case Else
                    ' All fields here are Integer or String, so this message shows only if a field
                    ' of another type is added.
                    MsgBox(info.FieldType.Name.ToLower)
            End Select
        Next
    End Sub
    Function Rec_Add(ByVal conn As String, ByVal risposta As Boolean, ByVal ogg_ole As OleDb.OleDbConnection) As Integer
        Id = sub_db.Rec_Add(conn, dbCampiInt(False), dbValori, dbNomeInt, risposta, ogg_ole)
        Return Id
    End Function
    Sub Rec_Mod(ByVal conn As String, ByVal ogg_ole As OleDb.OleDbConnection)
        ' Updates the row whose key is the current Id with all fifteen values, including Id
        ' itself.
        sub_db.Rec_Mod(conn, dbCampiInt(False), dbValori, dbNomeInt, Id, ogg_ole)
    End Sub
    Sub Rec_Find(ByVal conn As String, ByVal ogg_ole As OleDb.OleDbConnection)
        Dim rit As Collections.ArrayList
        rit = sub_db.Rec_Find(conn, dbCampiInt(False), dbNomeInt, Id, ogg_ole)
        dbAssegna(rit)
    End Sub
    Sub Rec_FindFirst(ByVal conn As String, ByVal filtro As String, ByVal ogg_ole As OleDb.OleDbConnection)
        Dim rit As Collections.ArrayList
        rit = sub_db.Rec_FindFirst(conn, dbCampiInt(False), dbNomeInt, filtro, ogg_ole)
        dbAssegna(rit)
    End Sub
#End Region
End Class
