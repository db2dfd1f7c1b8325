''' <summary>
''' Holds one row of the db_stampe table in eight public fields and exchanges it with the database
''' through sub_db. The class name ends in an underscore, but dbNomeInt and dbNome both return
''' "db_stampe", and that string is the table name given to sub_db. Column names and field values go
''' out as two position-matched lists. dbAssegna copies a returned list back into the fields by the
''' same position.
''' </summary>
Public Class db_stampe_

    Public Id As Integer
    Public Nome_Stampante As String
    Public Nome_PC As String
    Public Stampa_Stato As String
    Public Stampa_Job As String
    Public Stampa_Pag As String
    Public Stampa_Data As String
    Public Id_Cliente As Integer

#Region "STANDARD"
    Public Sub New()
        dbInizializza()
    End Sub
    Public Sub New(ByVal conn As String, ByVal recid As Integer, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        dbInizializza()
        If recid > 0 Then
            Id = recid
            ' Rec_Find uses the Id just set. If no record matches, the fields, Id included, stay
            ' at 0 or an empty string.
            Rec_Find(conn, ogg_ole)
        End If
    End Sub
    Public Sub New(ByVal conn As String, ByVal filtro As String, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        dbInizializza()
        If filtro > "" Then
            Rec_FindFirst(conn, filtro, ogg_ole)
        End If
    End Sub

    'FUNZIONI DI INIZIALIZZAZIONE
    Public Function dbNomeInt() As String
        Return "db_stampe"
    End Function
    Public Shared Function dbNome() As String
        Return "db_stampe"
    End Function


    Public Shared Function dbCampi(ByVal struttura As Boolean) As ArrayList
        ' dbCampi needs no instance from the caller: it builds one, which also runs dbInizializza,
        ' and asks it for the list.
        Dim x As New db_stampe_
        Return x.dbCampiInt(struttura)
    End Function
    Public Function dbCampiInt(ByVal struttura As Boolean) As ArrayList
        Dim riga As String
        Dim arr As New ArrayList
        riga = "id      id"
        arr.Add(riga)
        riga = "nva 100 Nome_Stampante"
        arr.Add(riga)
        riga = "nva 100 Nome_PC"
        arr.Add(riga)
        riga = "nva 5   Stampa_Stato"
        arr.Add(riga)
        riga = "nva 10  Stampa_Job"
        arr.Add(riga)
        riga = "nva 10  Stampa_Pag"
        arr.Add(riga)
        riga = "nva 100 Stampa_Data"
        arr.Add(riga)
        riga = "int     Id_Cliente"
        arr.Add(riga)

        Dim i As Integer
        If struttura = False Then
            For i = 0 To arr.Count - 1
                ' Cutting from character 9 removes the padded type text, so "nva 100
                ' Nome_Stampante" becomes "Nome_Stampante" for sub_db.
                arr(i) = Mid(arr(i), 9)
            Next
        End If
        Return arr
    End Function


    Public Function dbValori() As ArrayList
        Dim item As Reflection.FieldInfo
        Dim arr As New ArrayList
        For Each item In GetType(db_stampe_).GetFields
            arr.Add(item.GetValue(Me))
        Next
        Return arr
    End Function

    'ROUTINE PER LA GESTIONE DEGLI INDICI
    Private Sub dbAssegna(ByVal Arr As ArrayList)
        dbInizializza()
        If Arr.Count > 0 Then
            Dim i As Integer = 0
            Dim campo As Reflection.FieldInfo
            For Each campo In GetType(db_stampe_).GetFields
                ' A DBNull column is skipped and keeps the default set by dbInizializza. i still
                ' advances, so later columns stay aligned with their fields.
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
        For Each campo In GetType(db_stampe_).GetFields
            tipo_db = campo.FieldType.Name.ToLower
            ' The check uses the lowercased type name, so Integer's name Int32 becomes "int32".
            ' Every field here is Integer or String.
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
        ' risposta is only forwarded, and the returned value becomes the new Id.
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
        ' filtro is handed to sub_db as given, and the list that comes back replaces all eight
        ' fields.
        Dim Arr As ArrayList = sub_db.Rec_FindFirst(conn, dbCampiInt(False), dbNomeInt(), filtro, ogg_ole)
        dbAssegna(Arr)
    End Sub
#End Region


End Class
