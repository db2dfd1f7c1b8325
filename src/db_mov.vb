''' <summary>
''' Maps one row of the db_mov table onto public fields and moves it to and from the database
''' through sub_db. Three things stay aligned by position: the declared fields, the reflection walks
''' in dbValori and dbAssegna over those fields, and the column list from dbCampiInt. To load,
''' Rec_Find (by Id), Rec_FindFirst (by filter) or the matching constructors send the stripped
''' column names to sub_db and pass the returned value list to dbAssegna. To save, Rec_Add and
''' Rec_Mod send the same names together with dbValori. Rec_Add keeps the returned value in Id,
''' which Rec_Find and Rec_Mod then use.
''' </summary>
Public Class db_mov
    ''' <summary>
    ''' Field order matters: the nth declared field pairs with the nth entry of dbCampiInt, so a new
    ''' field needs a column entry at the same position.
    ''' </summary>
    Public Id As Int32
    Public IdOld As Int32
    Public TipoMov As String
    Public DataOraInizio As String
    Public DataOraFine As String
    Public Durata As Int32
    Public Catena_Id As Int32
    Public Filiale_Id As Int32
    Public Pos_Id As Int32
    Public Pos_Ip As String
    Public Pos_Nome As String
    Public User_Id As Int32
    Public Login_Tipo As Int32
    Public Login_Id As Int32
    Public Login_Txt As String
    Public Valore As Int32
    Public Tariffa As Int32
    Public Extra As String
    Public Pagato As Int32
    Public OnOff As Int32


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

    Sub New(ByVal conn As String, ByVal filtro As String, ByVal ogg_ole As System.Data.OleDb.OleDbConnection)
        dbInizializza()
        ' Only a non-empty filter triggers Rec_FindFirst; an empty one leaves a blank object.
        If filtro > "" Then
            Rec_FindFirst(conn, filtro, ogg_ole)
        End If
    End Sub

    Public Function dbNomeInt() As String
        Return "db_mov"
    End Function

    Public Shared Function dbNome() As String
        Return "db_mov"
    End Function

    Public Shared Function dbCampi(ByVal struttura As Boolean) As ArrayList
        Dim tmp As db_mov = New db_mov
        Return tmp.dbCampiInt(struttura)
    End Function

    ''' <summary>
    ''' Each entry holds an eight-character type descriptor followed by the column name. With
    ''' struttura False, Mid from position 9 drops the descriptor, so "nva 10  tipomov" becomes
    ''' "tipomov" and "id      id" becomes "id".
    ''' </summary>
    Public Function dbCampiInt(ByVal struttura As Boolean) As ArrayList
        Dim ris As ArrayList = New ArrayList()

        ris.Add("id      id")
        ris.Add("int     idold")
        ris.Add("nva 10  tipomov")
        ris.Add("nva 16  dataorainizio")
        ris.Add("nva 16  dataorafine")
        ris.Add("int     durata")
        ris.Add("int     catena_id")
        ris.Add("int     filiale_id")
        ris.Add("int     pos_id")
        ris.Add("nva 32  pos_ip")
        ris.Add("nva 50  pos_nome")
        ris.Add("int     user_id")
        ris.Add("int     login_tipo")
        ris.Add("int     login_id")
        ris.Add("nva 50  login_txt")
        ris.Add("int     valore")
        ris.Add("int     tariffa")
        ris.Add("nva 250 extra")
        ris.Add("int     pagato")
        ris.Add("int     onoff")

        If Not struttura Then
            For i As Int32 = 0 To ris.Count - 1
                ris.Item(i) = Mid(ris.Item(i), 9)
            Next
        End If

        Return ris
    End Function

    Public Function dbValori() As ArrayList
        Dim Arr As ArrayList = New ArrayList()
        For Each campo As Reflection.FieldInfo In GetType(db_mov).GetFields()
            Arr.Add(campo.GetValue(Me))
        Next
        Return Arr
    End Function

    ''' <summary>
    ''' Every field is reset first, so an empty value list, or a DBNull in any slot, leaves those
    ''' fields at 0 or an empty string, and that includes Id. Otherwise value Ind goes to the Ind-th
    ''' field, and each non-null value must already match the field's type for FieldInfo.SetValue to
    ''' accept it.
    ''' </summary>
    Private Sub dbAssegna(ByVal Arr As ArrayList)
        dbInizializza()
        If Arr.Count > 0 Then
            Dim Ind As Int32 = 0
            For Each campo As Reflection.FieldInfo In GetType(db_mov).GetFields()
                If Not IsDBNull(Arr.Item(Ind)) Then
                    campo.SetValue(Me, Arr.Item(Ind))
                End If
                Ind = Ind + 1
            Next
        End If
    End Sub

    Private Sub dbInizializza()
        For Each campo As Reflection.FieldInfo In GetType(db_mov).GetFields()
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
    ''' The value sub_db.Rec_Add returns becomes Id, so later Rec_Mod and Rec_Find calls on this
    ''' object use it.
    ''' </summary>
    Public Function Rec_Add(ByVal conn As String, ByVal risposta As Boolean, Optional ByVal ogg_ole As System.Data.OleDb.OleDbConnection = Nothing) As Int32
        ' ha aggiunto...
        Id = sub_db.Rec_Add(conn, Me.dbCampiInt(False), Me.dbValori(), Me.dbNomeInt(), risposta, ogg_ole)
        ' ritorna i codice...
        Return Id
    End Function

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
