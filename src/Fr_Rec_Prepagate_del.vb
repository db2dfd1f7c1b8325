' Lets the user search sold prepaid cards by series, delete one of them, and tell the caller
' whether a change was made. Btn_Find first runs Find_Filtro to build the shared DbFiltro clause
' and then runs Find_Popola, which reads that clause to fill Li_Result. Only rows that match the
' licensed chain and branch are listed. A row is also listed only if no db_prepagate record exists
' for its series. On OK, Rec_Check requires a selected row, and Rec_Save asks for confirmation and
' then deletes that row from db_prepagate_vendita by the id stored in its Tag.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc
Imports System.Data.OleDb
Public Class Fr_Rec_Prepagate_Del
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Must be assigned before a search, because Find_Popola reads the connection string and the
    ''' licence chain and branch from it.
    ''' </summary>
    Public FrHome As Fr_Home
    ''' <summary>
    ''' Set True by OK and False by Annulla, so the caller can read it after the form closes.
    ''' </summary>
    Public mody As Boolean = False
    Public IdPre As Integer = 0
    '***************************************************************************************************
    ' Procedure di FORM LOAD
    '***************************************************************************************************
    Private Sub Fr_Rec_Prepagate_Del_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
    '***************************************************************************************************
    ' RICERCA PREPAGATA
    '***************************************************************************************************
    Private Sub Btn_Find_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Find.Click
        Call Find_Filtro()
        Call Find_Popola()
    End Sub
    Dim DbFiltro As String = ""
    Public Sub Find_Filtro()
        DbFiltro = ""
        ' Quotes in the input are doubled before it goes into the LIKE pattern, and an empty box
        ' adds no condition.
        If T_Prepagata.Text > "" Then DbFiltro &= "AND serie LIKE '%" & Replace((T_Prepagata.Text.Trim()), "'", "''") & "%'"
        ' Mid from position 4 drops the leading "AND". For example, typing AB gives "WHERE  serie
        ' LIKE '%AB%'".
        If DbFiltro > "" Then DbFiltro = "WHERE " & Mid(DbFiltro, 4)
    End Sub
    Public Sub Find_Popola()
        Dim myitem As ListViewItem
        Cursor = Cursors.WaitCursor
        Li_Result.Items.Clear()
        Dim DbConn As New OleDbConnection(FrHome.var.Db_Conn)
        Dim DbConn2 As OleDbConnection = Nothing
        Dim ReadDati As OleDbDataReader = Nothing
        Try
        DbConn.Open()
        Dim DbCmd As New OleDbCommand("SELECT * FROM db_prepagate_vendita " & DbFiltro & " ORDER BY serie", DbConn)
        ReadDati = DbCmd.ExecuteReader(CommandBehavior.SingleResult)
        ' Lookups run on this second connection because DbConn stays busy with the open reader for
        ' the whole loop.
        DbConn2 = New OleDbConnection(FrHome.var.Db_Conn)
        DbConn2.Open()
        Do While ReadDati.Read()
            ' The chain and branch filter is applied here in code, so the SQL still returns rows
            ' for every branch.
            If FrHome.var.Licenza_Catena = ReadDati("catena") And FrHome.var.Licenza_Filiale = ReadDati("filiale") Then
                Dim DbDati As New db_prepagate
                Call DbDati.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE serie = '" & Replace(CStr(ReadDati("serie")), "'", "''") & "'", DbConn2)
                ' The row is listed only when the lookup for its series yields an Id of zero or
                ' less.
                If DbDati.Id <= 0 Then
                    Dim rec_an As New db_anagrafiche
                    rec_an.Id = CInt(ReadDati("anagrafica"))
                    rec_an.Rec_Find(FrHome.var.Db_Conn, DbConn2)
                    myitem = New ListViewItem
                    ' Rec_Save later passes this id to the delete.
                    myitem.Tag = ReadDati("id")
                    myitem.Text = ReadDati("serie")
                    myitem.SubItems.Add(rec_an.Cognome & " " & rec_an.Nome)
                    ' Reads dataora as a digit string and rearranges it. Characters 7-8, 5-6 and
                    ' 1-4 become day/month/year, and characters 9-14 become hh:mm:ss.
                    myitem.SubItems.Add( _
                                       (Mid(CStr(ReadDati("dataora")), 7, 2) & "/") & _
                                       (Mid(CStr(ReadDati("dataora")), 5, 2) & "/") & _
                                       Mid(CStr(ReadDati("dataora")), 1, 4) & " " & _
                                       Mid(CStr(ReadDati("dataora")), 9, 2) & ":" & _
                                       Mid(CStr(ReadDati("dataora")), 11, 2) & ":" & _
                                       Mid(CStr(ReadDati("dataora")), 13, 2) _
                    )
                    ' The value is stored in hundredths, so 1250 shows as 12.50. The -2 arguments
                    ' leave leading zero, parentheses and grouping to the regional defaults.
                    myitem.SubItems.Add(FormatNumber(ReadDati("valore") / 100, 2, -2, -2, -2))
                    Li_Result.Items.Add(myitem)
                End If
            End If
        Loop
        Finally
        ' The reader is closed before its connection, and DbConn2 may still be Nothing if an error
        ' came before it was created.
        If ReadDati IsNot Nothing Then ReadDati.Close()
        DbConn.Close()
        If DbConn2 IsNot Nothing Then DbConn2.Close()
        Cursor = Cursors.Default
        End Try
    End Sub
    '***************************************************************************************************
    ' RECORD: Pulsante OK
    '***************************************************************************************************
    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        If Rec_Save() = True Then
            mody = True
            Me.Close()
        End If
    End Sub

    '***************************************************************************************************
    ' RECORD: Pulsante ANNULLA
    '***************************************************************************************************
    Private Sub Btn_Annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Annulla.Click
        mody = False
        Me.Close()
    End Sub
    '***************************************************************************************************
    ' RECORD: Save
    '***************************************************************************************************
    Private Function Rec_Save() As Boolean
        If Rec_Check() = True Then
            If MessageBox.Show("Sei sicuro di voler disassociare questa prepagata?", "Conferma", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                sub_db.Rec_Delete(FrHome.var.Db_Conn, "db_prepagate_vendita", CInt(Li_Result.SelectedItems(0).Tag), Nothing)
            End If
            ' Returns True whether or not the user confirms, so OK closes the form with mody set
            ' to True in both cases.
            Return True
        Else
            Return False
        End If
    End Function
    '***************************************************************************************************
    ' RECORD: CHECK
    '***************************************************************************************************
    Private Function Rec_Check() As Boolean
        If Li_Result.SelectedItems.Count = 0 Then
            MessageBox.Show("Nessuna riga SELEZIONATO")
            Li_Result.Focus()
            Return False
        End If
        Return True
    End Function

End Class
