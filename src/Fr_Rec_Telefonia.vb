' Lets the user search active records in db_anagrafiche by surname and name, pick one person and a
' service type, and close with a flag saying whether the choice was confirmed. The Find button
' first builds a WHERE clause with positional placeholders, then runs the query and fills
' Li_Result. OK validates before setting mody, while Cancel clears it. frhome must be assigned
' before a search, because the connection string is read from it.
Imports System.Data.OleDb

Partial Public Class Fr_Rec_Telefonia
    Inherits System.Windows.Forms.Form

    Public frhome As Fr_Home

    ''' <summary>
    ''' Becomes True only when the form is closed through OK after Rec_Check passes, so the caller
    ''' reads it after the form closes.
    ''' </summary>
    Public mody As Boolean = False

    Public idrec As Integer = 0
    Public IdMov As Integer = 0
    Dim DbFiltro As String = ""
    ''' <summary>
    ''' Holds one value per ? placeholder in DbFiltro, in the same order, because OleDb binds
    ''' parameters by position.
    ''' </summary>
    Dim DbParametri As New List(Of String)

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub Fr_Rec_Servizio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Liste()
    End Sub

    Private Sub Liste()
        Li_Servizio.Items.Clear()
        Li_Servizio.Items.Add("Seleziona Servizio")
        Li_Servizio.Items.Add("Servizi Telefonia")
        Li_Servizio.Items.Add("Wi FI")
        Li_Servizio.Items.Add("Posto Assegnato")
        Li_Servizio.Items.Add("Altro")
        ' Index 0 is a placeholder that Rec_Check rejects, so the list opens on the first real
        ' service.
        Li_Servizio.SelectedIndex = 1
    End Sub

    Private Sub Btn_Find_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Find.Click
        Call Find_Filtro()
        Call Find_Popola()
    End Sub

    Sub Find_Filtro()
        DbFiltro = ""
        DbParametri.Clear()
        ' Whitespace-only text passes this test and, once trimmed, becomes "%%", which matches
        ' every non-null surname.
        If T_Cognome.Text > "" Then
            DbFiltro = DbFiltro & "AND cognome LIKE ? "
            DbParametri.Add("%" & T_Cognome.Text.Trim & "%")
        End If
        If T_Nome.Text > "" Then
            DbFiltro = DbFiltro & "AND nome LIKE ? "
            DbParametri.Add("%" & T_Nome.Text.Trim & "%")
        End If
        ' This condition is always appended, so DbFiltro is never empty and the WHERE prefix is
        ' always added.
        DbFiltro = DbFiltro & "AND onoff = 1 "

        If DbFiltro > "" Then
            ' Mid from position 4 drops the leading "AND", so "AND onoff = 1 " becomes "WHERE
            ' onoff = 1 ".
            DbFiltro = "WHERE " & Mid(DbFiltro, 4)
        End If
    End Sub

    Sub Find_Popola()
        Dim timer1 As Double = Microsoft.VisualBasic.DateAndTime.Timer
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        Dim MyLi As ListViewItem
        Dim Cmd As OleDbCommand
        Dim Dr As OleDbDataReader = Nothing
        Dim Cn As OleDbConnection = Nothing

        Li_Result.Items.Clear()

        Try
        Cn = New OleDbConnection(frhome.var.Db_Conn)
        Cn.Open()
        Cmd = New OleDbCommand("SELECT * FROM db_anagrafiche " & DbFiltro & " ORDER BY cognome, nome", Cn)
        For Each Parametro As String In DbParametri
            Cmd.Parameters.AddWithValue("?", Parametro)
        Next
        Dr = Cmd.ExecuteReader(CommandBehavior.SingleResult)
        While Dr.Read
            MyLi = New ListViewItem
            ' Keeps the record id on the item so the selected row can be identified later.
            MyLi.Tag = Dr("id")
            MyLi.Text = Dr("cognome") & " " & Dr("nome")
            MyLi.SubItems.Add(Trim(Dr("Res_Citta") & " " & Dr("Res_Indirizzo")))
            ' saldo is divided by 100 for display, so a stored 12345 is shown as 123.45 in the
            ' regional number format.
            MyLi.SubItems.Add(FormatNumber(Dr("saldo") / 100, 2))

            Li_Result.Items.Add(MyLi)
        End While
        Finally
            ' Runs even if the query throws, so the reader and connection are closed and the
            ' cursor is reset before the exception propagates.
            If Dr IsNot Nothing Then Dr.Close()
            If Cn IsNot Nothing Then Cn.Close()

            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    Private Function Rec_Check() As Boolean
        If Li_Servizio.SelectedIndex = 0 Then
            MessageBox.Show("Il campo TIPO SERVIZIO è obbligatorio")
            Call Li_Servizio.Focus()
            Return False
        End If
        If Li_Result.SelectedItems.Count = 0 Then
            MessageBox.Show("Nessun utente SELEZIONATO")
            Call Li_Result.Focus()
            Return False
        End If

        Return True
    End Function

    Private Sub Btn_AddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_AddNew.Click
        Dim fr As New Fr_Rec_Clienti
        fr.FrHome = frhome
        fr.FrTel = Me
        fr.Icon = Me.Icon
        fr.idrec = 0
        Call fr.Show()
    End Sub

    Private Sub Btn_Ok_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        If Rec_Check() Then
            mody = True
            Call Me.Close()
        End If
    End Sub

    Private Sub Btn_Annulla_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Annulla.Click
        mody = False
        Call Me.Close()
    End Sub
End Class
