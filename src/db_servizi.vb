''' <summary>
''' Maps one row of the db_servizi table onto four public fields and passes it to and from sub_db.
''' The column names from dbCampiInt and the values from dbValori travel as two parallel lists, so
''' entry i of one goes with entry i of the other. dbAssegna copies a returned list back into the
''' fields by the same position. Each constructor resets the fields to 0 or an empty string before
''' any optional load.
''' </summary>
Public Class db_servizi

    Public Id As Integer
    Public Nome As String
    Public Descrizione As String
    Public OnOff As Integer

#Region "STANDARD"
    Public Sub New()
        dbInizializza()
    End Sub
    Public Sub New(ByVal conn As String, ByVal recid As Integer, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        dbInizializza()
        If recid > 0 Then
            Id = recid
            Rec_Find(conn, ogg_ole)
        End If
    End Sub
    Public Sub New(ByVal conn As String, ByVal filtro As String, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        dbInizializza()
        ' Any non-empty filter compares greater than the empty string, so an empty or Nothing
        ' filter skips the lookup.
        If filtro > "" Then
            Rec_FindFirst(conn, filtro, ogg_ole)
        End If
    End Sub

    'FUNZIONI DI INIZIALIZZAZIONE
    Public Function dbNomeInt() As String
        Return "db_servizi"
    End Function
    Public Shared Function dbNome() As String
        Return "db_servizi"
    End Function


    Public Shared Function dbCampi(ByVal struttura As Boolean) As ArrayList
        Dim x As New db_servizi
        Return x.dbCampiInt(struttura)
    End Function
    Public Function dbCampiInt(ByVal struttura As Boolean) As ArrayList
        Dim riga As String
        Dim arr As New ArrayList
        riga = "id      id"
        arr.Add(riga)
        riga = "nva 20  nome"
        arr.Add(riga)
        riga = "ntx     descrizione"
        arr.Add(riga)
        riga = "int     onoff"
        arr.Add(riga)

        Dim i As Integer
        ' Mid is 1-based, so starting at character 9 drops the eight-character type prefix: "nva
        ' 20  nome" becomes "nome". With struttura True the prefix stays.
        If struttura = False Then
            For i = 0 To arr.Count - 1
                arr(i) = Mid(arr(i), 9)
            Next
        End If
        Return arr
    End Function


    Public Function dbValori() As ArrayList
        Dim item As Reflection.FieldInfo
        Dim arr As New ArrayList
        For Each item In GetType(db_servizi).GetFields
            arr.Add(item.GetValue(Me))
        Next
        Return arr
    End Function

    'ROUTINE PER LA GESTIONE DEGLI INDICI
    Private Sub dbAssegna(ByVal Arr As ArrayList)
        ' Resetting first means an empty result leaves every field at its default, Id included,
        ' and a DBNull column leaves its field at 0 or an empty string.
        dbInizializza()
        If Arr.Count > 0 Then
            Dim i As Integer = 0
            Dim campo As Reflection.FieldInfo
            For Each campo In GetType(db_servizi).GetFields
                If IsDBNull(Arr(i)) = False Then

                    campo.SetValue(Me, Arr(i))

                End If
                i = i + 1
            Next
        End If
    End Sub

    Private Sub dbInizializza()
        Dim campo As Reflection.FieldInfo
        Dim tipo_db As String
        For Each campo In GetType(db_servizi).GetFields
            tipo_db = campo.FieldType.Name.ToLower
            ' Every field here is Integer or String, so the current fields never reach the message
            ' box branch.
            If tipo_db = "int16" Or tipo_db = "int32" Or tipo_db = "int64" Or tipo_db = "single" Or tipo_db = "double" Then
                campo.SetValue(Me, 0)
            ElseIf tipo_db = "string" Then
                campo.SetValue(Me, "")
            Else
                MsgBox(campo.FieldType.Name.ToLower)
            End If
        Next
    End Sub


    Public Function Rec_Add(ByVal conn As String, ByVal risposta As Boolean, ByVal ogg_ole As System.Data.OleDb.OleDbConnection) As Integer
        ' The current Id goes out as the first value, paired with the id column, and is then
        ' replaced by what sub_db.Rec_Add returns.
        Id = sub_db.Rec_Add(conn, dbCampiInt(False), dbValori, dbNomeInt(), risposta, ogg_ole)
        Return Id
    End Function
    Public Sub Rec_Mod(ByVal conn As String, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        Call sub_db.Rec_Mod(conn, dbCampiInt(False), dbValori(), dbNomeInt(), Id, ogg_ole)
    End Sub
    Public Sub Rec_Find(ByVal conn As String, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        Dim Arr As ArrayList = sub_db.Rec_Find(conn, dbCampiInt(False), dbNomeInt(), Id, ogg_ole)
        dbAssegna(Arr)
    End Sub
    Public Sub Rec_FindFirst(ByVal conn As String, ByVal filtro As String, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        Dim Arr As ArrayList = sub_db.Rec_FindFirst(conn, dbCampiInt(False), dbNomeInt(), filtro, ogg_ole)
        dbAssegna(Arr)
    End Sub
#End Region


End Class
