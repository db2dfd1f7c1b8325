''' <summary>
''' Maps one row of the table db_abbonamenti onto public fields and hands all SQL work to sub_db.
''' The column list from dbCampiInt and the field values from dbValori are paired purely by
''' position, so a field's place in the class must match its column's place in the list. Loads come
''' back through dbAssegna, which resets every field before copying the row in. Saves send the
''' current fields through Rec_Add or Rec_Mod.
''' </summary>
Public Class db_abbonamenti
    Public Id As Integer
    Public Anagrafica_Id As Integer
    Public Abbonamento_Id As Integer
    Public Valore As Integer
    Public DataAttivazione As String
    Public Validita1 As String
    Public Validita2 As String
    Public OnOff As Integer
    ''Costruttore di OOP
    Public Sub New()
        dbInizializza()
    End Sub
    Public Sub New(ByVal conn As String, ByVal recid As Integer, ByVal ogg_ole As OleDb.OleDbConnection)
        dbInizializza()
        ' Only a positive id triggers a load; zero or a negative id leaves the defaults.
        If recid > 0 Then
            Me.Id = recid
            Rec_Find(conn, ogg_ole)
        End If
    End Sub
    Public Sub New(ByVal conn As String, ByVal filtro As String, ByVal ogg_ole As OleDb.OleDbConnection)
        dbInizializza()
        ' Any non-empty filter compares greater than the empty string, so only an empty filter
        ' skips the search.
        If filtro > "" Then
            Me.Rec_FindFirst(conn, filtro, ogg_ole)
        End If
    End Sub
#Region "FUNZIONALITA' DATA BASE ************************************************"
    ''Restituisce il nome dela Tabella
    Public Function dbNomeInt() As String
        Return "db_abbonamenti"
    End Function
    Shared Function dbNome() As String
        Return "db_abbonamenti"
    End Function
    Shared Function dbCampi(ByVal struttura As Boolean) As ArrayList
        Dim oOgg As New db_abbonamenti
        Return oOgg.dbCampiInt(struttura)
    End Function
    Function dbCampiInt(ByVal struttura As Boolean) As ArrayList
        Dim Arr As Collections.ArrayList = New Collections.ArrayList()
        ' Each entry is an 8-character type and length prefix plus the column name; Mid(...,9)
        ' below cuts the prefix, so "nva 8   validita1" becomes "validita1".
        Arr.Add("id      id")
        Arr.Add("int     anagrafica_id")
        Arr.Add("int     abbonamento_id")
        Arr.Add("int     valore")
        ' The column spelled dataativazione feeds DataAttivazione only because it sits in the same
        ' position.
        Arr.Add("nva 8   dataativazione")
        Arr.Add("nva 8   validita1")
        Arr.Add("nva 8   validita2")
        Arr.Add("int     onoff")
        If struttura = False Then
            For i As Integer = 0 To Arr.Count - 1
                Arr.Item(i) = Mid(Arr.Item(i), 9)
            Next
        End If
        Return Arr
    End Function
    Function dbValori() As ArrayList
        Dim Arr As Collections.ArrayList = New Collections.ArrayList()
        For Each info As Reflection.FieldInfo In GetType(db_abbonamenti).GetFields
            Arr.Add(info.GetValue(Me))
        Next
        Return Arr
    End Function
    Private Sub dbAssegna(ByVal Arr As ArrayList)
        dbInizializza()
        If Arr.Count > 0 Then
            Dim i As Integer = 0
            ' A DBNull keeps the default set just above, and an empty list leaves the whole record
            ' at defaults, with Id at 0.
            For Each info As Reflection.FieldInfo In GetType(db_abbonamenti).GetFields
                If Not IsDBNull(Arr(i)) Then
                    info.SetValue(Me, Arr(i))
                End If
                i = i + 1
            Next
        End If
    End Sub
    Private Sub dbInizializza()
        For Each info As Reflection.FieldInfo In GetType(db_abbonamenti).GetFields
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
        ' dbValori is read before Id is overwritten, so the values sent carry the current Id in
        ' the id slot; the value sub_db.Rec_Add returns then becomes the new Id.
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

    Sub Rec_FindFirst(ByVal conn As String, ByVal filtro As String, Optional ByVal ogg_ole As OleDb.OleDbConnection = Nothing)
        Dim rit As Collections.ArrayList
        rit = sub_db.Rec_FindFirst(conn, dbCampiInt(False), dbNomeInt, filtro, ogg_ole)
        dbAssegna(rit)
    End Sub
#End Region
End Class
