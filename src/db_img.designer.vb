Option Explicit On
Option Strict On
Public Class db_img
    '---------------------------------------------------------->
    ' DICHIARAZIONI DEFINITE DAL PROGRAMMATORE
    '---------------------------------------------------------->
    '<RichiesteRiga_DbImg>
    '</RichiesteRiga_DbImg>
    '<RichiesteGenerali_DbImg>
    '</RichiesteGenerali_DbImg>
    '<RichiesteAggiuntive_DbImg>

    '</RichiesteAggiuntive_DbImg>
    '<CostantiCampi_DbImg>
    '</CostantiCampi_DbImg>
    '<CostantiDb_DbImg>
    '</CostantiDb_DbImg>
    '---------------------------------------------------------->
    ' DICHIARAZIONI GENERATE AUTOMATICAMENTE
    '---------------------------------------------------------->
    '<AZGENERATE>--------------------------- NON SCRIVERE SOTTO
    Public Id As Integer
    Public Tabella_Nome As String
    Public Tabella_Id As Integer
    Public OnOff As Integer
    '--------------------------- NON SCRIVERE SOPRA </AZGENERATE>
    '---------------------------------------------------------->
    ' DICHIARAZIONI PER GENERALE
    '---------------------------------------------------------->
    '<AZGENERALE>
    Public Sub New()
        dbInizializza()
    End Sub
    Public Sub New(ByVal conn As String, ByVal recid As Integer, ByVal ogg_ole As OleDb.OleDbConnection)
        dbInizializza()
        If recid > 0 Then
            Me.Id = recid
            Rec_Find(conn, ogg_ole)
        End If
    End Sub
    Public Sub New(ByVal conn As String, ByVal filtro As String, ByVal ogg_ole As OleDb.OleDbConnection)
        dbInizializza()
        If filtro > "" Then
            Rec_FindFirst(conn, filtro, ogg_ole)
        End If
    End Sub
    '---------------------------------------------------------->
    ' FUNZIONI PER TABELLA
    '---------------------------------------------------------->
    Function dbNomeInt() As String
        Return "db_img"
    End Function
    Shared Function dbNome() As String
        Return "db_img"
    End Function
    Shared Function dbCampi(ByVal struttura As Boolean) As ArrayList
        Dim x As New db_img
        Return x.dbCampiInt(struttura)
    End Function
    Function dbCampiInt(ByVal struttura As Boolean) As ArrayList
        Dim Arr As New ArrayList
        Arr.Add("id      id")
        Arr.Add("nva 50  tabella_nome")
        Arr.Add("int     tabella_id")
        Arr.Add("int     onoff")
        If struttura = False Then
            For i As Integer = 0 To Arr.Count - 1
                Arr.Item(i) = Mid(CStr(Arr.Item(i)), 9)
            Next
        End If
        Return Arr
    End Function
    Function dbValori() As ArrayList
        Dim Arr As New ArrayList
        For Each fld As Reflection.FieldInfo In GetType(db_img).GetFields
            Arr.Add(fld.GetValue(Me))
        Next
        Return Arr
    End Function
    Private Sub dbAssegna(ByVal Arr As ArrayList)
        Dim i As Integer
        Dim f As Reflection.FieldInfo
        dbInizializza()
        If Arr.Count > 0 Then
            i = 0
            For Each f In GetType(db_img).GetFields
                If IsDBNull(Arr.Item(i)) = False Then
                    f.SetValue(Me, Arr.Item(i))
                End If
                i += 1
            Next
        End If
    End Sub
    Private Sub dbInizializza()
        Dim f As Reflection.FieldInfo
        Dim s As String
        For Each f In GetType(db_img).GetFields
            s = CType(f.FieldType, Type).Name.ToLower
            If s = "int16" OrElse s = "int32" OrElse s = "int64" Then
                f.SetValue(Me, 0)
            ElseIf s = "single" OrElse s = "double" Then
                f.SetValue(Me, 0)
            ElseIf s = "string" Then
                f.SetValue(Me, "")
            Else
                MsgBox(CType(f.FieldType, Type).Name.ToLower)
            End If
        Next
    End Sub
    Public Function Rec_Add(ByVal conn As String, ByVal risposta As Boolean, Optional ByVal ogg_ole As OleDb.OleDbConnection = Nothing) As Integer
        Me.Id = sub_db.Rec_Add(conn, Me.dbCampiInt(False), Me.dbValori(), Me.dbNomeInt(), risposta, ogg_ole)
        Return Me.Id
    End Function
    Public Sub Rec_Mod(ByVal conn As String, ByVal ogg_ole As OleDb.OleDbConnection)
        sub_db.Rec_Mod(conn, Me.dbCampiInt(False), Me.dbValori(), Me.dbNomeInt(), Me.Id, ogg_ole)
    End Sub
    Public Sub Rec_Find(ByVal conn As String, ByVal ogg_ole As OleDb.OleDbConnection)
        Dim Arr As ArrayList
        Arr = sub_db.Rec_Find(conn, Me.dbCampiInt(False), Me.dbNomeInt(), Me.Id, ogg_ole)
        dbAssegna(Arr)
    End Sub
    Public Sub Rec_FindFirst(ByVal conn As String, ByVal filtro As String, ByVal ogg_ole As OleDb.OleDbConnection)
        Dim Arr As ArrayList
        Arr = sub_db.Rec_FindFirst(conn, Me.dbCampiInt(False), Me.dbNomeInt(), filtro, ogg_ole)
        dbAssegna(Arr)
    End Sub
    '</AZGENERALE>
End Class
