''' <summary>
''' Maps a db_stampanti row onto six public fields and sends or fetches it via sub_db. The column
''' list built by dbCampiInt and the value list built by dbValori are paired by position. dbAssegna
''' reverses the trip by writing a returned list into the fields in the same order. Every load
''' starts by resetting the fields, so a missing record or a DBNull column shows up as 0 or an empty
''' string.
''' </summary>
Public Class db_stampanti

    Public Id As Integer
    Public Nome As String
    Public Importo As Integer
    Public OnOff As Integer
    Public pausa As String
    Public client As String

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
        ' A non-empty filter string is passed to Rec_FindFirst unchanged, and an empty string
        ' skips the lookup.
        If filtro > "" Then
            Rec_FindFirst(conn, filtro, ogg_ole)
        End If
    End Sub

    'FUNZIONI DI INIZIALIZZAZIONE
    Public Function dbNomeInt() As String
        Return "db_stampanti"
    End Function
    Public Shared Function dbNome() As String
        Return "db_stampanti"
    End Function


    Public Shared Function dbCampi(ByVal struttura As Boolean) As ArrayList
        Dim x As New db_stampanti
        Return x.dbCampiInt(struttura)
    End Function
    Public Function dbCampiInt(ByVal struttura As Boolean) As ArrayList
        Dim riga As String
        Dim arr As New ArrayList
        riga = "id      id"
        arr.Add(riga)
        riga = "nva 150 nome"
        arr.Add(riga)
        riga = "int     importo"
        arr.Add(riga)
        riga = "int     onoff"
        arr.Add(riga)
        riga = "nva 1   pausa"
        arr.Add(riga)
        riga = "nva 250 client"
        arr.Add(riga)

        Dim i As Integer
        If struttura = False Then
            ' Keeps only what follows the eighth character: "nva 250 client" becomes "client" and
            ' "nva 1   pausa" becomes "pausa".
            For i = 0 To arr.Count - 1
                arr(i) = Mid(arr(i), 9)
            Next
        End If
        Return arr
    End Function


    Public Function dbValori() As ArrayList
        Dim item As Reflection.FieldInfo
        Dim arr As New ArrayList
        For Each item In GetType(db_stampanti).GetFields
            arr.Add(item.GetValue(Me))
        Next
        Return arr
    End Function

    'ROUTINE PER LA GESTIONE DEGLI INDICI
    Private Sub dbAssegna(ByVal Arr As ArrayList)
        dbInizializza()
        ' An Arr.Count of 0 means nothing was loaded. Otherwise Arr must have at least one entry
        ' per public field, six here.
        If Arr.Count > 0 Then
            Dim i As Integer = 0
            Dim campo As Reflection.FieldInfo
            For Each campo In GetType(db_stampanti).GetFields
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
        For Each campo In GetType(db_stampanti).GetFields
            tipo_db = campo.FieldType.Name.ToLower
            ' Integer fields get 0 and String fields get an empty string. Any other field type
            ' only triggers a message box and keeps its language default.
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
        Id = sub_db.Rec_Add(conn, dbCampiInt(False), dbValori, dbNomeInt(), risposta, ogg_ole)
        Return Id
    End Function
    Public Sub Rec_Mod(ByVal conn As String, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        ' Id is passed both as the record key and, through dbValori, as the first value.
        Call sub_db.Rec_Mod(conn, dbCampiInt(False), dbValori(), dbNomeInt(), Id, ogg_ole)
    End Sub
    Public Sub Rec_Find(ByVal conn As String, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        Dim Arr As ArrayList = sub_db.Rec_Find(conn, dbCampiInt(False), dbNomeInt(), Id, ogg_ole)
        dbAssegna(Arr)
    End Sub
    Public Sub Rec_FindFirst(ByVal conn As String, ByVal filtro As String, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        ' The fields are refreshed from the returned list. With an empty result every field, Id
        ' included, returns to its default.
        Dim Arr As ArrayList = sub_db.Rec_FindFirst(conn, dbCampiInt(False), dbNomeInt(), filtro, ogg_ole)
        dbAssegna(Arr)
    End Sub
#End Region


End Class
