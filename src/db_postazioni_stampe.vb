''' <summary>
''' Wraps one db_postazioni_stampe row of three fields (Id, nome, ip) and saves or loads it through
''' sub_db. Values are matched by position, so the declared fields, visited by reflection, must stay
''' in the same order as the three column names of dbCampiInt. Rec_Add stores the returned value in
''' Id, and Rec_Find and Rec_Mod use that Id.
''' </summary>
Public Class db_postazioni_stampe
    Public Id As Int32
    Public nome As String
    Public ip As String

    Sub New()
        dbInizializza()
    End Sub

    Sub New(ByVal conn As String, ByVal recid As Int32, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        dbInizializza()
        If recid > 0 Then
            Id = recid
            Rec_Find(conn, ogg_ole)
        End If
    End Sub

    ''' <summary>
    ''' A non-empty filter loads the first row sub_db returns for it; otherwise the object keeps 0
    ''' and empty strings.
    ''' </summary>
    Sub New(ByVal conn As String, ByVal filtro As String, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        dbInizializza()
        If filtro > "" Then
            Rec_FindFirst(conn, filtro, ogg_ole)
        End If
    End Sub

    Public Function dbNomeInt() As String
        Return "db_postazioni_stampe"
    End Function

    Public Shared Function dbNome() As String
        Return "db_postazioni_stampe"
    End Function

    Public Shared Function dbCampi(ByVal struttura As Boolean) As ArrayList
        Dim tmp As db_postazioni_stampe = New db_postazioni_stampe
        Return tmp.dbCampiInt(struttura)
    End Function

    ''' <summary>
    ''' Both text columns carry "nva 250 ", exactly eight characters, so Mid from position 9 leaves
    ''' "nome" and "ip".
    ''' </summary>
    Public Function dbCampiInt(ByVal struttura As Boolean) As ArrayList
        Dim ris As ArrayList = New ArrayList()

        ris.Add("id      id")
        ris.Add("nva 250 nome")
        ris.Add("nva 250 ip")

        If Not struttura Then
            For i As Int32 = 0 To ris.Count - 1
                ris.Item(i) = Mid(ris.Item(i), 9)
            Next
        End If

        Return ris
    End Function

    ''' <summary>
    ''' Returns the field values in the order GetFields reports them, expected to be Id, nome, ip,
    ''' to line up with dbCampiInt(False).
    ''' </summary>
    Public Function dbValori() As ArrayList
        Dim Arr As ArrayList = New ArrayList()
        For Each campo As Reflection.FieldInfo In GetType(db_postazioni_stampe).GetFields()
            Arr.Add(campo.GetValue(Me))
        Next
        Return Arr
    End Function

    Private Sub dbAssegna(ByVal Arr As ArrayList)
        dbInizializza()
        If Arr.Count > 0 Then
            Dim Ind As Int32 = 0
            For Each campo As Reflection.FieldInfo In GetType(db_postazioni_stampe).GetFields()
                If Not IsDBNull(Arr.Item(Ind)) Then
                    campo.SetValue(Me, Arr.Item(Ind))
                End If
                Ind = Ind + 1
            Next
        End If
    End Sub

    ''' <summary>
    ''' Resets Id to 0 and both strings to empty. dbAssegna calls this first, so values from a
    ''' previous load do not survive a reload.
    ''' </summary>
    Private Sub dbInizializza()
        For Each campo As Reflection.FieldInfo In GetType(db_postazioni_stampe).GetFields()
            Dim campoType As String = campo.FieldType.Name.ToLower()
            If campoType = "int16" OrElse campoType = "int32" OrElse campoType = "int64" OrElse campoType = "single" OrElse campoType = "double" Then
                campo.SetValue(Me, 0)
            ElseIf campoType = "string" Then
                campo.SetValue(Me, "")
            Else
                MsgBox(campo.FieldType.Name.ToLower())
            End If
        Next
    End Sub

    ''' <summary>
    ''' risposta is forwarded to sub_db.Rec_Add as is, and the returned value replaces Id.
    ''' </summary>
    Public Function Rec_Add(ByVal conn As String, ByVal risposta As Boolean, ByVal ogg_ole As System.Data.OleDb.OleDbConnection) As Int32
        ' ha aggiunto...
        Id = sub_db.Rec_Add(conn, Me.dbCampiInt(False), Me.dbValori(), Me.dbNomeInt(), risposta, ogg_ole)
        ' ritorna i codice...
        Return Id
    End Function

    Public Sub Rec_Mod(ByVal conn As String, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        sub_db.Rec_Mod(conn, Me.dbCampiInt(False), Me.dbValori(), Me.dbNomeInt(), Id, ogg_ole)
    End Sub

    ''' <summary>
    ''' The lookup result goes to dbAssegna; an empty result resets every field, Id included.
    ''' </summary>
    Public Sub Rec_Find(ByVal conn As String, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        dbAssegna(sub_db.Rec_Find(conn, Me.dbCampiInt(False), Me.dbNomeInt(), Id, ogg_ole))
    End Sub

    Public Sub Rec_FindFirst(ByVal conn As String, ByVal filtro As String, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        dbAssegna(sub_db.Rec_FindFirst(conn, Me.dbCampiInt(False), Me.dbNomeInt(), filtro, ogg_ole))
    End Sub

End Class
