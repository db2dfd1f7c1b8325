''' <summary>
''' Holds one row of db_flash_gruppi, a group text and two integers, and moves it to and from the
''' database through sub_db. The four public fields pair by position with the four entries of
''' dbCampiInt. Loads reset the fields and copy the returned values in order. Saves send all four
''' values, with Id as the update key.
''' </summary>
Public Class db_flash_gruppi
    Public Id As Integer
    Public Gruppo As String
    Public Eta_Ini As Integer
    Public Eta_Fini As Integer
    ''Costruttore di OOP
    Sub New()
        dbInizializza()
    End Sub
    Sub New(ByVal conn As String, ByVal recid As Integer, ByVal ogg_ole As OleDb.OleDbConnection)
        dbInizializza()
        ' A zero or negative id skips the load and leaves Gruppo empty and the other fields at 0.
        If recid > 0 Then
            Me.Id = recid
            Rec_Find(conn, ogg_ole)
        End If
    End Sub
    Sub New(ByVal conn As String, ByVal filtro As String, ByVal ogg_ole As OleDb.OleDbConnection)
        dbInizializza()
        ' Any non-empty filter text runs Rec_FindFirst; an empty one leaves the defaults.
        If filtro > "" Then
            Rec_FindFirst(conn, filtro, ogg_ole)
        End If
    End Sub

#Region "FUNZIONALITA' DATA BASE ************************************************"
    ''Restituisce il nome dela Tabella
    Function dbNomeInt() As String
        Return "db_flash_gruppi"
    End Function
    Shared Function dbNome() As String
        Return "db_flash_gruppi"
    End Function
    Shared Function dbCampi(ByVal struttura As Boolean) As ArrayList
        Dim oOgg As New db_flash_gruppi
        Return oOgg.dbCampiInt(struttura)
    End Function
    Function dbCampiInt(ByVal struttura As Boolean) As ArrayList
        Dim Arr As Collections.ArrayList = New Collections.ArrayList()
        Arr.Add("id      id")
        ' The text column is 250 wide; with struttura False the prefix "nva 250 " is cut and
        ' "Gruppo" remains.
        Arr.Add("nva 250 Gruppo")
        Arr.Add("int     eta_ini")
        Arr.Add("int     eta_fini")
        If struttura = False Then
            For i As Integer = 0 To Arr.Count - 1
                Arr.Item(i) = Mid(Arr.Item(i), 9)
            Next
        End If
        Return Arr
    End Function
    Function dbValori() As ArrayList
        Dim Arr As Collections.ArrayList = New Collections.ArrayList()
        ' Field order from GetFields must match the column list: Id, Gruppo, Eta_Ini and Eta_Fini
        ' against id, Gruppo, eta_ini and eta_fini.
        For Each info As Reflection.FieldInfo In GetType(db_flash_gruppi).GetFields
            Arr.Add(info.GetValue(Me))
        Next
        Return Arr
    End Function
    Private Sub dbAssegna(ByVal Arr As ArrayList)
        dbInizializza()
        If Arr.Count > 0 Then
            Dim i As Integer = 0
            For Each info As Reflection.FieldInfo In GetType(db_flash_gruppi).GetFields
                ' DBNull columns keep the defaults set just above, and an empty list leaves Id at
                ' 0.
                If Not IsDBNull(Arr(i)) Then
                    info.SetValue(Me, Arr(i))
                End If
                i = i + 1
            Next
        End If
    End Sub
    Private Sub dbInizializza()
        For Each info As Reflection.FieldInfo In GetType(db_flash_gruppi).GetFields
            Select Case info.FieldType.Name.ToLower
                Case "int16", "int32", "int64", "single", "double"
                    info.SetValue(Me, 0)
                Case "string"
                    info.SetValue(Me, "")
                Case Else
                    MsgBox(info.FieldType.Name.ToLower)
            End Select
        Next
    End Sub

    Function Rec_Add(ByVal conn As String, ByVal risposta As Boolean, ByVal ogg_ole As OleDb.OleDbConnection) As Integer
        ' Values are built before Id is reassigned, so the current Id is sent in the id slot and
        ' then replaced by what sub_db.Rec_Add returns.
        Id = sub_db.Rec_Add(conn, dbCampiInt(False), dbValori, dbNomeInt, risposta, ogg_ole)
        Return Id
    End Function
    Sub Rec_Mod(ByVal conn As String, ByVal ogg_ole As OleDb.OleDbConnection)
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
