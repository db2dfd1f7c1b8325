''' <summary>
''' Maps one db_postazioni_wifi row onto fourteen public fields that mirror db_postazioni field for
''' field, and reads or writes it through sub_db under its own table name. Reflection in dbValori
''' and dbAssegna pairs the fields with the dbCampiInt columns by position. Loading goes through the
''' Id or filter constructors, or through Rec_Find and Rec_FindFirst. Rec_Add writes the row and
''' sets Id, and Rec_Mod writes it back using Id.
''' </summary>
Public Class db_postazioni_wifi
    Public Id As Int32
    Public Client_Id As Int32
    Public Client_Nome As String
    Public Pc_IP As String
    Public Pc_MacAdd As String
    Public Pc_Nome As String
    Public Pc_Versione As String
    Public Pc_Os As String
    Public Pc_Info As String
    Public Pc_Tipo As Int32
    Public Pc_Stile As Int32
    Public OnOff As Int32
    Public ora_avvio As String
    Public ora_fine As String

    Sub New()
        dbInizializza()
    End Sub

    Sub New(ByVal conn As String, ByVal recid As Int32, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        dbInizializza()
        ' Rec_Find takes the key from Id, so Id is assigned just before the call.
        If recid > 0 Then
            Id = recid
            Rec_Find(conn, ogg_ole)
        End If
    End Sub

    Sub New(ByVal conn As String, ByVal filtro As String, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        dbInizializza()
        If filtro > "" Then
            Rec_FindFirst(conn, filtro, ogg_ole)
        End If
    End Sub

    Public Function dbNomeInt() As String
        Return "db_postazioni_wifi"
    End Function

    Public Shared Function dbNome() As String
        Return "db_postazioni_wifi"
    End Function

    ''' <summary>
    ''' The temporary object is a db_postazioni, so the list comes from that class. Its entries are
    ''' identical to this class's own dbCampiInt, so the result is the same.
    ''' </summary>
    Public Shared Function dbCampi(ByVal struttura As Boolean) As ArrayList
        Dim tmp As db_postazioni = New db_postazioni
        Return tmp.dbCampiInt(struttura)
    End Function

    ''' <summary>
    ''' Uses the same fourteen descriptors, so dbCampiInt(False) returns names such as "client_id"
    ''' from "int     client_id".
    ''' </summary>
    Public Function dbCampiInt(ByVal struttura As Boolean) As ArrayList
        Dim ris As ArrayList = New ArrayList()

        ris.Add("id      id")
        ris.Add("int     client_id")
        ris.Add("nva 50  client_nome")
        ris.Add("nva 50  pc_ip")
        ris.Add("nva 50  pc_macadd")
        ris.Add("nva 50  pc_nome")
        ris.Add("nva 50  pc_versione")
        ris.Add("nva 50  pc_os")
        ris.Add("nva 50  pc_info")
        ris.Add("int     pc_tipo")
        ris.Add("int     pc_stile")
        ris.Add("int     onoff")
        ris.Add("nva 50  ora_avvio")
        ris.Add("nva 50  ora_fine")

        If Not struttura Then
            For i As Int32 = 0 To ris.Count - 1
                ris.Item(i) = Mid(ris.Item(i), 9)
            Next
        End If

        Return ris
    End Function

    Public Function dbValori() As ArrayList
        Dim Arr As ArrayList = New ArrayList()
        For Each campo As Reflection.FieldInfo In GetType(db_postazioni_wifi).GetFields()
            Arr.Add(campo.GetValue(Me))
        Next
        Return Arr
    End Function

    ''' <summary>
    ''' Clears all fields, then copies value Ind into field Ind, skipping DBNull. A non-empty list
    ''' must hold one item per field, fourteen in column order.
    ''' </summary>
    Private Sub dbAssegna(ByVal Arr As ArrayList)
        dbInizializza()
        If Arr.Count > 0 Then
            Dim Ind As Int32 = 0
            For Each campo As Reflection.FieldInfo In GetType(db_postazioni_wifi).GetFields()
                If Not IsDBNull(Arr.Item(Ind)) Then
                    campo.SetValue(Me, Arr.Item(Ind))
                End If
                Ind = Ind + 1
            Next
        End If
    End Sub

    ''' <summary>
    ''' Every field here is Int32 or String, so only the 0 and empty-string branches run.
    ''' </summary>
    Private Sub dbInizializza()
        For Each campo As Reflection.FieldInfo In GetType(db_postazioni_wifi).GetFields()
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

    Public Function Rec_Add(ByVal conn As String, ByVal risposta As Boolean, ByVal ogg_ole As System.Data.OleDb.OleDbConnection) As Int32
        ' ha aggiunto...
        Id = sub_db.Rec_Add(conn, Me.dbCampiInt(False), Me.dbValori(), Me.dbNomeInt(), risposta, ogg_ole)
        ' ritorna i codice...
        Return Id
    End Function

    ''' <summary>
    ''' Passes Id along with all values; a new object still holds 0 until a load or Rec_Add sets it.
    ''' </summary>
    Public Sub Rec_Mod(ByVal conn As String, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        sub_db.Rec_Mod(conn, Me.dbCampiInt(False), Me.dbValori(), Me.dbNomeInt(), Id, ogg_ole)
    End Sub

    Public Sub Rec_Find(ByVal conn As String, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        dbAssegna(sub_db.Rec_Find(conn, Me.dbCampiInt(False), Me.dbNomeInt(), Id, ogg_ole))
    End Sub

    Public Sub Rec_FindFirst(ByVal conn As String, ByVal filtro As String, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        dbAssegna(sub_db.Rec_FindFirst(conn, Me.dbCampiInt(False), Me.dbNomeInt(), filtro, ogg_ole))
    End Sub

End Class
