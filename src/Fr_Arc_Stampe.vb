' Manages a queue of print requests and a list of print workstations in one form. Print rows in
' state 'A' are read from the Db_Stampe database into lista and refreshed on every timer tick. A
' context menu sets the selected row's state to 'CC' or 'NN', so the row drops out of the list on
' the next reload. Workstations are read from the Db_Conn database into listapos and copied into
' two parallel lists on frhome.var. Each context-menu popup stores the selected id in a field
' before a menu click uses it, and every workstation action reloads the list afterwards.
Imports System
Imports System.Management
Imports System.Data.OleDb

Partial Public Class Fr_Arc_Stampe

	''' <summary>
	''' Must be set before the form loads, because both loaders read their connection strings from
	''' frhome.var.
	''' </summary>
	Public frhome As Fr_Home
    ''' <summary>
    ''' selid is the print row captured at the lista popup, selpos is the workstation captured at
    ''' the listapos popup, and selid2 is the workstation loaded for editing.
    ''' </summary>
    Private selid, selid2, selpos As Integer
    Private seltipo As String

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

	Private Sub Fr_Arc_Stampe_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        load_elenco_stampa()
        load_postazioni()
    End Sub

    ''' <summary>
    ''' Each call opens its own connection and rebuilds lista from scratch. Each item's Tag holds
    ''' the row id that CMenu_Cassa_Popup reads back, and the columns are printer name, PC name and
    ''' state.
    ''' </summary>
    Function load_elenco_stampa()
        Dim con As New OleDbConnection(frhome.var.Db_Stampe)
        con.Open()
        Dim ds As New DataSet
        ' Rows that aggiorna_db has moved to 'CC' or 'NN' no longer match this filter, so they
        ' vanish on the next refresh.
        Call sub_db.Ricerca(frhome.var.Db_Stampe, ds, "SELECT * FROM db_stampe WHERE stampa_stato='A'", con)
        lista.Items.Clear()

        For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
            Dim li As New ListViewItem
            li.Tag = ds.Tables(0).Rows(i)("id")
            li.Text = ds.Tables(0).Rows(i)("Nome_Stampante")
            li.SubItems.Add(ds.Tables(0).Rows(i)("Nome_PC"))
            li.SubItems.Add(ds.Tables(0).Rows(i)("Stampa_Stato"))
            lista.Items.Add(li)
        Next
        con.Close()
    End Function

    Function load_postazioni()
        Dim con As New OleDbConnection(frhome.var.Db_Conn)
        con.Open()
        Dim ds As New DataSet
        Call sub_db.Ricerca(frhome.var.Db_Conn, ds, "SELECT * FROM db_postazioni_stampe", con)
        listapos.Items.Clear()
        ' Both shared lists are cleared and then filled in the same loop, so index i in each list
        ' refers to the same row, in the same order as listapos.
        frhome.var.ar_stampe_ok_ip.Clear()
        frhome.var.ar_stampe_ok_nome.Clear()
        For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
            Dim li As New ListViewItem
            li.Tag = ds.Tables(0).Rows(i)("id")
            li.Text = ds.Tables(0).Rows(i)("nome")
            listapos.Items.Add(li)
            frhome.var.ar_stampe_ok_ip.Add(ds.Tables(0).Rows(i)("ip"))
            frhome.var.ar_stampe_ok_nome.Add(ds.Tables(0).Rows(i)("nome"))
        Next
        con.Close()
    End Function

    ''' <summary>
    ''' act 0 saves the text boxes, adding a new row when id is 0 and otherwise modifying row id.
    ''' act 1 fills the text boxes from row id, and act 2 deletes after confirmation. The list is
    ''' reloaded in every case, including a declined delete.
    ''' </summary>
    Function gestione_postazioni(ByVal act As Integer, ByVal id As Integer)
        Dim con As New OleDbConnection(frhome.var.Db_Conn)
        con.Open()
        Dim dp As New db_postazioni_stampe
        Select Case act
            Case 0 ' add/mod
                dp.nome = T_Nome.Text
                dp.ip = T_IP.Text
                If id = 0 Then
                    dp.Rec_Add(frhome.var.Db_Conn, False, con)
                Else
                    dp.Id = id
                    dp.Rec_Mod(frhome.var.Db_Conn, con)
                End If
            Case 1 ' load dati per modifica
                dp.Id = id
                dp.Rec_Find(frhome.var.Db_Conn, con)
                T_Nome.Text = dp.nome
                T_IP.Text = dp.ip
                selid = id
            Case 2 ' del
                If MessageBox.Show("Sei sicuro di voler aliminare questa riga cassa?", "Eliminazione Riga", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Call sub_db.Rec_Delete(frhome.var.Db_Conn, "db_postazioni_stampe", id, con)
                End If
        End Select
        con.Close()
        load_postazioni()
    End Function


    Private Sub CMenu_Cassa_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMenu_Cassa.Popup
        Try
            If lista.SelectedItems.Count > 0 Then
                ' If the Tag cannot be converted, the exception is swallowed and selid keeps its
                ' previous value.
                selid = CType(lista.SelectedItems.Item(0).Tag, Integer)
            Else
                selid = 0
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Menu_Avvia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Avvia.Click
        aggiorna_db(selid, True)
        load_elenco_stampa()
    End Sub

    Private Sub Menu_Del_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Del.Click
        aggiorna_db(selid, False)
        load_elenco_stampa()
    End Sub

    ''' <summary>
    ''' The row is first loaded by id, so the record written back is the stored row with only its
    ''' state replaced. For example, autorizza True stores "CC" and autorizza False stores "NN".
    ''' </summary>
    Function aggiorna_db(ByVal id As Integer, ByVal autorizza As Boolean)
        Dim con As New OleDbConnection(frhome.var.Db_Stampe)
        con.Open()
        Dim sv As New db_stampe
        sv.Id = id
        sv.Rec_Find(frhome.var.Db_Stampe, con)
        If autorizza Then
            sv.Stampa_Stato = "CC"
        Else
            sv.Stampa_Stato = "NN"
        End If
        sv.Rec_Mod(frhome.var.Db_Stampe, con)
        con.Close()
    End Function

    Private Sub CMenu_Pos_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMenu_Pos.Popup
        Try
            If listapos.SelectedItems.Count > 0 Then
                selpos = CType(listapos.SelectedItems.Item(0).Tag, Integer)
            Else
                selpos = 0
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Menu_Del_pos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Del_pos.Click
        aggiorna_db_pos(selpos, 2)
    End Sub

    Private Sub Menu_Mod_Pos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Mod_Pos.Click
        aggiorna_db_pos(selpos, 1)
    End Sub

    ''' <summary>
    ''' The menu handlers call this with act 1 to load a workstation for Modifica and with act 2 to
    ''' delete one, using the id captured in selpos.
    ''' </summary>
    Function aggiorna_db_pos(ByVal id As Integer, ByVal act As Byte)
        Dim con As New OleDbConnection(frhome.var.Db_Conn)
        con.Open()
        Dim dp As New db_postazioni_stampe
        Select Case act
            Case 0 'inserisci/modifica
                dp.Id = selid2
                dp.Rec_Find(frhome.var.Db_Conn, con)
                dp.ip = T_IP.Text
                dp.nome = T_Nome.Text
                If id <> 0 Then
                    dp.Rec_Add(frhome.var.Db_Conn, False, con)
                Else
                    dp.Rec_Mod(frhome.var.Db_Conn, con)
                End If
                selid2 = 0
            ' selid2 takes the loaded row's id here, so the next OK press passes this non-zero id
            ' and modifies the loaded row.
            Case 1 'carica per la modifica
                selid2 = id
                dp.Id = id
                dp.Rec_Find(frhome.var.Db_Conn, con)
                T_IP.Text = dp.ip
                T_Nome.Text = dp.nome
            Case 2 'cancella riga
                If MessageBox.Show("Sei sicuro di voler aliminare questa postazione?", "Eliminazione Postazione", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Call sub_db.Rec_Delete(frhome.var.Db_Conn, "db_postazioni_stampe", id, con)
                End If
                ' Clearing selid2 here means a following OK press adds a new row instead of
                ' targeting the deleted one.
                selid2 = 0
        End Select
        con.Close()
        load_postazioni()
    End Function

   
    ''' <summary>
    ''' Each tick clears and refills lista. A menu click still acts on the id stored at popup time,
    ''' even if the list was rebuilt in between.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        load_elenco_stampa()
    End Sub

    ''' <summary>
    ''' selid2 is 0 unless a workstation was loaded with Modifica, so 0 adds a new row and any other
    ''' value modifies that row once.
    ''' </summary>
    Private Sub Btn_Ok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        gestione_postazioni(0, selid2)
        selid2 = 0
    End Sub

    Private Sub FxPanel1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FxPanel1.Click

    End Sub

    Private Sub listapos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listapos.SelectedIndexChanged

    End Sub
End Class
