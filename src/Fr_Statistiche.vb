' Statistics form that reads movement records for the period set in Data_1 and Data_2 from both
' the current and the archive database. It resolves each record's login_id to a person through
' db_anagrafiche, fills ListView1 with one row per record, and writes a total to L_Risultato. The
' three navigation buttons share navigazioni_ore, which varies only by the age filter it applies
' and uses anni_compiuti to get each user's age on the session date. Every handler reads its
' connection strings through frhome, so the caller must assign it before any button is clicked.
Imports System.Management
Imports System.Data.SqlClient
Imports System.Data.OleDb
Public Class Fr_Statistiche
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
    End Sub

#End Region
    ''' <summary>
    ''' Supplies var.Db_Conn and var.Db_Arc_Conn; it is dereferenced without a check in every query.
    ''' </summary>
    Public frhome As Fr_Home
    ''' <summary>
    ''' Used here only to turn the summed durata values into the text shown in L_Risultato.
    ''' </summary>
    Dim funzz As New funz_base
    ''' <summary>
    ''' Lists users with 'cli_new' movements in the chosen period, archive rows first and then
    ''' current ones; uu counts both loops, so the label total equals the number of list rows.
    ''' </summary>
    Private Sub Btn_Totale_Iscritti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Totale_Iscritti.Click
        ListView1.Items.Clear()
        L_Risultato.Text = ""
        Dim anagr As db_anagrafiche
        Dim wh_tmp As String
        Dim orario_inizio As String
        Dim orario_fine As String
        Dim i As Integer
        wh_tmp = " WHERE tipomov='cli_new'"
        ' Bounds are compared as strings against the 14-character timestamps; appending 000000 to
        ' the start day and 999999 to the end day puts the whole of both days inside, since no
        ' time suffix sorts above 999999.
        orario_inizio = Format(Me.Data_1.Value, "yyyyMMdd") & "000000"
        orario_fine = Format(Me.Data_2.Value, "yyyyMMdd") & "999999"
        ' The dataorafine > '' term drops movements whose end value is empty.
        wh_tmp = wh_tmp & " AND (dataorainizio >= '" & orario_inizio & "' AND dataorafine <= '" & orario_fine & "' AND dataorafine > '')"
        Dim ds_tmp As DataSet
        ' This open connection is reused for the current-database query and for every Rec_Find
        ' lookup; the archive query gets Nothing, and its connection handling is left to Ricerca.
        Dim dc As New System.Data.OleDb.OleDbConnection(frhome.var.Db_Conn)
        dc.Open()
        ds_tmp = New DataSet
        Ricerca(frhome.var.Db_Conn, ds_tmp, "SELECT * FROM db_mov " & wh_tmp, dc)

        Dim ds_tmp2 As DataSet

        ds_tmp2 = New DataSet
        Ricerca(frhome.var.Db_Arc_Conn, ds_tmp2, "SELECT * FROM db_mov " & wh_tmp, Nothing)
        Dim uu As Integer = 0
        Dim lvi As ListViewItem
        ' A single db_anagrafiche instance is reused across both loops, refilled by Rec_Find for
        ' each row's login_id.
        anagr = New db_anagrafiche
        For i = 0 To ds_tmp2.Tables(0).Rows.Count - 1
            uu += 1

            anagr.Id = ds_tmp2.Tables(0).Rows(i)("login_id")
            anagr.Rec_Find(frhome.var.Db_Conn, dc)

            lvi = New ListViewItem
            ' An empty Nome after the lookup means the login_id was not found in the current
            ' anagrafiche; only this archive loop substitutes the placeholder, while the
            ' current-database loop shows the name as found.
            If anagr.Nome = "" Then
                anagr.Nome = "<<cancellato>>"
                anagr.Cognome = "<<cancellato>>"
            End If

            lvi.Text = anagr.Nome
            lvi.SubItems.Add(anagr.Cognome)
            ' The third column is fixed at 0 in this listing; navigazioni_ore uses it for the age.
            lvi.SubItems.Add("0")
            ListView1.Items.Add(lvi)
            lvi = Nothing
        Next
        For i = 0 To ds_tmp.Tables(0).Rows.Count - 1
            uu += 1

            anagr.Id = ds_tmp.Tables(0).Rows(i)("login_id")
            anagr.Rec_Find(frhome.var.Db_Conn, dc)


            lvi = New ListViewItem
            lvi.Text = anagr.Nome
            lvi.SubItems.Add(anagr.Cognome)
            lvi.SubItems.Add("0")
            ListView1.Items.Add(lvi)
            lvi = Nothing
        Next

        dc.Close()
        L_Risultato.Text = "Utenti trovati: " & uu

    End Sub


    ''' <summary>
    ''' act selects the age filter: 0 keeps users strictly older than 18, 1 keeps users strictly
    ''' younger than 18, and 2 keeps everyone. Archive 'nav' rows are processed before current ones
    ''' with the same logic, and each kept row adds name, surname and age to the list and its durata
    ''' to ris_ore.
    ''' </summary>
    Function navigazioni_ore(ByVal act As Integer)

        ListView1.Items.Clear()
        L_Risultato.Text = ""

        Dim anagr As db_anagrafiche
        Dim wh_tmp As String
        Dim orario_inizio As String
        Dim orario_fine As String
        Dim i As Integer
        Dim data_nascita As Date
        Dim data_navigazione As Date
        Dim ris_ore As Single
        Dim diff_ore As Integer
        wh_tmp = " WHERE tipomov='nav'"
        orario_inizio = Format(Me.Data_1.Value, "yyyyMMdd") & "000000"
        orario_fine = Format(Me.Data_2.Value, "yyyyMMdd") & "999999"
        wh_tmp = wh_tmp & " AND (dataorainizio >= '" & orario_inizio & "' AND dataorafine <= '" & orario_fine & "' AND dataorafine > '')"
        Dim ds_tmp As DataSet
        Dim dc As New System.Data.OleDb.OleDbConnection(frhome.var.Db_Conn)
        dc.Open()
        ' The Try makes sure dc is closed in Finally even if a query or lookup throws.
        Try
        ds_tmp = New DataSet
        Ricerca(frhome.var.Db_Conn, ds_tmp, "SELECT * FROM db_mov " & wh_tmp, dc)

        Dim ds_tmp2 As DataSet

        ds_tmp2 = New DataSet
        Ricerca(frhome.var.Db_Arc_Conn, ds_tmp2, "SELECT * FROM db_mov " & wh_tmp, Nothing)
        Dim uu As Integer = 0
        Dim lvi As ListViewItem
        anagr = New db_anagrafiche
        For i = 0 To ds_tmp2.Tables(0).Rows.Count - 1


            anagr.Id = ds_tmp2.Tables(0).Rows(i)("login_id")
            anagr.Rec_Find(frhome.var.Db_Conn, dc)
            ' Only users found in anagrafiche go through the age filter below.
            If anagr.Nome > "" Then
                diff_ore = 0
                ' When Nato_Data is empty the age stays 0, so such users pass the under-18 filter
                ' (act 1) and fail the adult one (act 0).
                If anagr.Nato_Data > "" Then
                    ' Nato_Data and dataorainizio start with yyyyMMdd; Mid picks out day, month
                    ' and year to build a dd/MM/yyyy string, which is implicitly converted to
                    ' Date.
                    data_nascita = (Mid(anagr.Nato_Data, 7, 2) & "/" & (Mid(anagr.Nato_Data, 5, 2)) & "/" & (Mid(anagr.Nato_Data, 1, 4)))
                    data_navigazione = (Mid(ds_tmp2.Tables(0).Rows(i)("dataorainizio"), 7, 2) & "/" & (Mid(ds_tmp2.Tables(0).Rows(i)("dataorainizio"), 5, 2)) & "/" & (Mid(ds_tmp2.Tables(0).Rows(i)("dataorainizio"), 1, 4)))
                    ' The age is the number of completed years on the day of the session.
                    diff_ore = anni_compiuti(data_nascita, data_navigazione)


                End If

                Select Case act
                    Case 0
                        ' An age of exactly 18 passes neither this test nor the < 18 test in case
                        ' 1, so it is listed only when act is 2.
                        If diff_ore > 18 Then
                            lvi = New ListViewItem
                            lvi.Text = anagr.Nome
                            lvi.SubItems.Add(anagr.Cognome)
                            lvi.SubItems.Add(diff_ore)
                            ListView1.Items.Add(lvi)
                            lvi = Nothing
                            uu += 1
                            ris_ore += ds_tmp2.Tables(0).Rows(i)("durata")
                        End If
                    Case 1
                        If diff_ore < 18 Then
                            lvi = New ListViewItem
                            lvi.Text = anagr.Nome
                            lvi.SubItems.Add(anagr.Cognome)
                            lvi.SubItems.Add(diff_ore)
                            ListView1.Items.Add(lvi)
                            lvi = Nothing
                            uu += 1
                            ris_ore += ds_tmp2.Tables(0).Rows(i)("durata")
                        End If
                    Case 2
                        lvi = New ListViewItem
                        lvi.Text = anagr.Nome
                        lvi.SubItems.Add(anagr.Cognome)
                        lvi.SubItems.Add(diff_ore)
                        ListView1.Items.Add(lvi)
                        lvi = Nothing
                        uu += 1
                        ris_ore += ds_tmp2.Tables(0).Rows(i)("durata")
                End Select
            Else
                ' Users not found in anagrafiche appear only in the act 2 listing, with
                ' placeholder names and age 0, and their durata still counts toward the total.
                If act = 2 Then
                    diff_ore = 0
                    If anagr.Nome = "" Then
                        anagr.Nome = "<<cancellato>>"
                        anagr.Cognome = "<<cancellato>>"
                    Else
                        If anagr.Nato_Data > "" Then
                            data_nascita = (Mid(anagr.Nato_Data, 7, 2) & "/" & (Mid(anagr.Nato_Data, 5, 2)) & "/" & (Mid(anagr.Nato_Data, 1, 4)))
                            data_navigazione = (Mid(ds_tmp2.Tables(0).Rows(i)("dataorainizio"), 7, 2) & "/" & (Mid(ds_tmp2.Tables(0).Rows(i)("dataorainizio"), 5, 2)) & "/" & (Mid(ds_tmp2.Tables(0).Rows(i)("dataorainizio"), 1, 4)))
                            diff_ore = anni_compiuti(data_nascita, data_navigazione)
                        End If
                    End If
                    lvi = New ListViewItem
                    lvi.Text = anagr.Nome
                    lvi.SubItems.Add(anagr.Cognome)
                    lvi.SubItems.Add(diff_ore)
                    ListView1.Items.Add(lvi)
                    lvi = Nothing
                    uu += 1
                    ris_ore += ds_tmp2.Tables(0).Rows(i)("durata")
                End If
            End If

        Next
        ' Current-database rows go through the same filter and placeholder rules as the archive
        ' rows above.
        For i = 0 To ds_tmp.Tables(0).Rows.Count - 1


            anagr.Id = ds_tmp.Tables(0).Rows(i)("login_id")
            anagr.Rec_Find(frhome.var.Db_Conn, dc)
            If anagr.Nome > "" Then
                diff_ore = 0
                If anagr.Nato_Data > "" Then
                    data_nascita = (Mid(anagr.Nato_Data, 7, 2) & "/" & (Mid(anagr.Nato_Data, 5, 2)) & "/" & (Mid(anagr.Nato_Data, 1, 4)))
                    data_navigazione = (Mid(ds_tmp.Tables(0).Rows(i)("dataorainizio"), 7, 2) & "/" & (Mid(ds_tmp.Tables(0).Rows(i)("dataorainizio"), 5, 2)) & "/" & (Mid(ds_tmp.Tables(0).Rows(i)("dataorainizio"), 1, 4)))
                    diff_ore = anni_compiuti(data_nascita, data_navigazione)
                End If
                Select Case act
                    Case 0
                        If diff_ore > 18 Then
                            lvi = New ListViewItem
                            lvi.Text = anagr.Nome
                            lvi.SubItems.Add(anagr.Cognome)
                            lvi.SubItems.Add(diff_ore)
                            ListView1.Items.Add(lvi)
                            lvi = Nothing
                            uu += 1
                            ris_ore += ds_tmp.Tables(0).Rows(i)("durata")
                        End If
                    Case 1
                        If diff_ore < 18 Then
                            lvi = New ListViewItem
                            lvi.Text = anagr.Nome
                            lvi.SubItems.Add(anagr.Cognome)
                            lvi.SubItems.Add(diff_ore)
                            ListView1.Items.Add(lvi)
                            lvi = Nothing
                            uu += 1
                            ris_ore += ds_tmp.Tables(0).Rows(i)("durata")
                        End If
                    Case 2
                        lvi = New ListViewItem
                        lvi.Text = anagr.Nome
                        lvi.SubItems.Add(anagr.Cognome)
                        lvi.SubItems.Add(diff_ore)
                        ListView1.Items.Add(lvi)
                        lvi = Nothing
                        uu += 1
                        ris_ore += ds_tmp.Tables(0).Rows(i)("durata")
                End Select
            Else
                If act = 2 Then
                    diff_ore = 0
                    If anagr.Nome = "" Then
                        anagr.Nome = "<<cancellato>>"
                        anagr.Cognome = "<<cancellato>>"
                    Else
                        If anagr.Nato_Data > "" Then
                            data_nascita = (Mid(anagr.Nato_Data, 7, 2) & "/" & (Mid(anagr.Nato_Data, 5, 2)) & "/" & (Mid(anagr.Nato_Data, 1, 4)))
                            data_navigazione = (Mid(ds_tmp.Tables(0).Rows(i)("dataorainizio"), 7, 2) & "/" & (Mid(ds_tmp.Tables(0).Rows(i)("dataorainizio"), 5, 2)) & "/" & (Mid(ds_tmp.Tables(0).Rows(i)("dataorainizio"), 1, 4)))
                            diff_ore = anni_compiuti(data_nascita, data_navigazione)
                        End If
                    End If
                    lvi = New ListViewItem
                    lvi.Text = anagr.Nome
                    lvi.SubItems.Add(anagr.Cognome)
                    lvi.SubItems.Add(diff_ore)
                    ListView1.Items.Add(lvi)
                    lvi = Nothing
                    uu += 1
                    ris_ore += ds_tmp.Tables(0).Rows(i)("durata")
                End If
            End If

        Next


        ' uu counts added list rows, so it matches ListView1's item count; the summed durata is
        ' formatted by funzz.ora_secondi.
        L_Risultato.Text = "Trovate " & uu & " navigazioni per un totale di " & funzz.ora_secondi(ris_ore) & "."
        Finally
            dc.Close()
        End Try
    End Function
    ''' <summary>
    ''' DateDiff with DateInterval.Year counts calendar-year boundaries, so it is one too high when
    ''' the birthday has not yet come round in the reference year. Adding that many years to nascita
    ''' and comparing corrects this. Example: born in November, reference in March eighteen calendar
    ''' years later; DateDiff gives 18, nascita.AddYears(18) falls after the reference, so 17 is
    ''' returned.
    ''' </summary>
    Private Function anni_compiuti(ByVal nascita As Date, ByVal riferimento As Date) As Integer
        Dim anni As Integer = DateDiff(DateInterval.Year, nascita, riferimento)
        If riferimento < nascita.AddYears(anni) Then anni -= 1
        Return anni
    End Function
    ''' <summary>
    ''' Each navigation button only chooses the act value: 1 for minors, 0 for adults, 2 for
    ''' everyone.
    ''' </summary>
    Private Sub Btn_Navigazioni_Minori_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Navigazioni_Minori.Click
        navigazioni_ore(1)
    End Sub

    Private Sub Btn_Navigazioni_Adulti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Navigazioni_Adulti.Click
        navigazioni_ore(0)
    End Sub

    Private Sub Btn_Navigazioni_All_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Navigazioni_All.Click
        navigazioni_ore(2)
    End Sub

    Private Sub Pan_Intervallo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pan_Intervallo.Click

    End Sub

    Private Sub Fr_Statistiche_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
