''' <summary>
''' Represents one row of the db_smartcard table as nine public fields and moves it to and from the
''' database through sub_db. Writes send dbCampiInt's column names alongside dbValori's field
''' values. Reads hand a value list to dbAssegna, which assigns it to the fields by position.
''' Because of that, the order of the column list and the order of the declared fields decide which
''' value lands where. Rec_Add, Rec_Mod and Rec_Find take the connection object as optional,
''' defaulting to Nothing, while Rec_FindFirst requires it.
''' </summary>
Public Class db_smartcard

    Public Id As Integer
    Public User_Tipo As Integer
    Public User_Id As Integer
    Public Caparra As Integer
    Public DataAttivazione As String
    Public DataScadenza As String
    Public Sc_Pwd As String
    Public Tipo_carta As Integer
    Public OnOff As Integer

#Region "STANDARD"
    Public Sub New()
        dbInizializza()
    End Sub
    Public Sub New(ByVal conn As String, ByVal recid As Integer, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        dbInizializza()
        ' Only a positive record number triggers a lookup. The Id is stored before Rec_Find
        ' because Rec_Find reads it.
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
        Return "db_smartcard"
    End Function
    Public Shared Function dbNome() As String
        Return "db_smartcard"
    End Function


    Public Shared Function dbCampi(ByVal struttura As Boolean) As ArrayList
        Dim x As New db_smartcard
        Return x.dbCampiInt(struttura)
    End Function
    Public Function dbCampiInt(ByVal struttura As Boolean) As ArrayList
        Dim riga As String
        Dim arr As New ArrayList
        riga = "id      id"
        arr.Add(riga)
        riga = "int     user_id"
        arr.Add(riga)
        riga = "int     user_tipo"
        arr.Add(riga)
        riga = "int     caparra"
        arr.Add(riga)
        riga = "nva 8   dataativazione"
        arr.Add(riga)
        riga = "nva 8   datascadenza"
        arr.Add(riga)
        riga = "nva 50  sc_pwd"
        arr.Add(riga)
        riga = "int     Tipo_carta"
        arr.Add(riga)
        riga = "int     onoff"
        arr.Add(riga)

        Dim i As Integer
        ' Mid from position 9 cuts the padded type prefix and leaves just the column name, so "nva
        ' 50  sc_pwd" becomes "sc_pwd".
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
        ' Values come out in the order GetFields returns the public fields, and each value is
        ' whatever the field holds at the moment of the call.
        For Each item In GetType(db_smartcard).GetFields
            arr.Add(item.GetValue(Me))
        Next
        Return arr
    End Function

    'ROUTINE PER LA GESTIONE DEGLI INDICI
    Private Sub dbAssegna(ByVal Arr As ArrayList)
        ' Clearing first ensures that a field whose column is DBNull holds 0 or an empty string
        ' rather than a value left from an earlier load.
        dbInizializza()
        If Arr.Count > 0 Then
            Dim i As Integer = 0
            Dim campo As Reflection.FieldInfo
            For Each campo In GetType(db_smartcard).GetFields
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
        For Each campo In GetType(db_smartcard).GetFields
            tipo_db = campo.FieldType.Name.ToLower
            ' All nine fields are Integer or String, so only the first two branches run for this
            ' class.
            If tipo_db = "int16" Or tipo_db = "int32" Or tipo_db = "int64" Or tipo_db = "single" Or tipo_db = "double" Then
                campo.SetValue(Me, 0)
            ElseIf tipo_db = "string" Then
                campo.SetValue(Me, "")
            Else
                MsgBox(campo.FieldType.Name.ToLower)
            End If
        Next
    End Sub


    Public Function Rec_Add(ByVal conn As String, ByVal risposta As Boolean, Optional ByVal ogg_ole As System.Data.OleDb.OleDbConnection = Nothing) As Integer
        ' Id takes whatever sub_db.Rec_Add returns, and the same value is returned to the caller.
        Id = sub_db.Rec_Add(conn, dbCampiInt(False), dbValori, dbNomeInt(), risposta, ogg_ole)
        Return Id
    End Function
    Public Sub Rec_Mod(ByVal conn As String, Optional ByVal ogg_ole As System.Data.OleDb.OleDbConnection = Nothing)
        Call sub_db.Rec_Mod(conn, dbCampiInt(False), dbValori(), dbNomeInt(), Id, ogg_ole)
    End Sub
    Public Sub Rec_Find(ByVal conn As String, Optional ByVal ogg_ole As System.Data.OleDb.OleDbConnection = Nothing)
        Dim Arr As ArrayList = sub_db.Rec_Find(conn, dbCampiInt(False), dbNomeInt(), Id, ogg_ole)
        dbAssegna(Arr)
    End Sub
    Public Sub Rec_FindFirst(ByVal conn As String, ByVal filtro As String, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        Dim Arr As ArrayList = sub_db.Rec_FindFirst(conn, dbCampiInt(False), dbNomeInt(), filtro, ogg_ole)
        dbAssegna(Arr)
    End Sub
#End Region


End Class
