''' <summary>
''' Holds one row of the db_sicurezza table in six public fields and reads or writes it through
''' sub_db. dbCampiInt lists the column names and dbValori lists the field values in matching order.
''' dbAssegna fills the fields back from a list in that same order. Callers load a record either by
''' setting Id and calling Rec_Find or by passing a filter to Rec_FindFirst, and the constructors
''' wrap both after resetting the fields.
''' </summary>
Public Class db_sicurezza

    Public Id As Integer
    Public Nome As String
    Public Attivi As String
    Public Software As String
    Public Perc As Integer
    Public OnOff As Integer

#Region "STANDARD"
    Public Sub New()
        dbInizializza()
    End Sub
    Public Sub New(ByVal conn As String, ByVal recid As Integer, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        dbInizializza()
        ' An Id of 0 or below skips the lookup and leaves an empty object with Id 0.
        If recid > 0 Then
            Id = recid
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
        Return "db_sicurezza"
    End Function
    Public Shared Function dbNome() As String
        Return "db_sicurezza"
    End Function


    ''' <summary>
    ''' Creates a scratch instance just to call dbCampiInt, so callers can get the column list
    ''' without an object of their own.
    ''' </summary>
    Public Shared Function dbCampi(ByVal struttura As Boolean) As ArrayList
        Dim x As New db_sicurezza
        Return x.dbCampiInt(struttura)
    End Function
    Public Function dbCampiInt(ByVal struttura As Boolean) As ArrayList
        Dim riga As String
        Dim arr As New ArrayList
        riga = "id      id"
        arr.Add(riga)
        riga = "nva 50  nome"
        arr.Add(riga)
        riga = "ntx     attivi"
        arr.Add(riga)
        riga = "ntx     software"
        arr.Add(riga)
        riga = "int     perc"
        arr.Add(riga)
        riga = "int     onoff"
        arr.Add(riga)

        Dim i As Integer
        ' Strips the first eight characters, the padded type part, so "int     perc" becomes
        ' "perc". These bare names are what sub_db receives.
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
        For Each item In GetType(db_sicurezza).GetFields
            arr.Add(item.GetValue(Me))
        Next
        Return arr
    End Function

    'ROUTINE PER LA GESTIONE DEGLI INDICI
    Private Sub dbAssegna(ByVal Arr As ArrayList)
        dbInizializza()
        ' An empty list, as when no record matches, skips assignment, so the object keeps the
        ' defaults set just above.
        If Arr.Count > 0 Then
            Dim i As Integer = 0
            Dim campo As Reflection.FieldInfo
            For Each campo In GetType(db_sicurezza).GetFields
                ' The list must hold at least one entry per public field, six here, or indexing
                ' past its end throws.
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
        For Each campo In GetType(db_sicurezza).GetFields
            tipo_db = campo.FieldType.Name.ToLower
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
        Call sub_db.Rec_Mod(conn, dbCampiInt(False), dbValori(), dbNomeInt(), Id, ogg_ole)
    End Sub
    Public Sub Rec_Find(ByVal conn As String, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        ' The lookup key is the current Id. A caller must set it first, and an unmatched Id comes
        ' back reset to 0 by dbAssegna.
        Dim Arr As ArrayList = sub_db.Rec_Find(conn, dbCampiInt(False), dbNomeInt(), Id, ogg_ole)
        dbAssegna(Arr)
    End Sub
    Public Sub Rec_FindFirst(ByVal conn As String, ByVal filtro As String, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        Dim Arr As ArrayList = sub_db.Rec_FindFirst(conn, dbCampiInt(False), dbNomeInt(), filtro, ogg_ole)
        dbAssegna(Arr)
    End Sub
#End Region


End Class
