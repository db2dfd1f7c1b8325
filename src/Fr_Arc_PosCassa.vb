' Lists a station's cash movements in a popup, where the operator can mark one paid, print its
' receipt or write a till-slip file. The caller fills Arr_Cassa with db_mov rows, fills
' Arr_CassaDb with one database prefix per row, and sets UcPos. Load turns each pair into a
' ListViewItem whose Tag is that prefix followed by the record Id. The context-menu popup copies
' the selected Tag into cas_id. Each menu handler splits the Tag back into its first character,
' where "L" selects Db_Conn and "A" selects Db_Arc_Conn, and the numeric Id. The form closes on
' deactivate unless chiudi has been cleared.
Imports System.Data.OleDb
Imports System.Threading

Public Class Fr_Arc_PosCassa
    ''' <summary>
    ''' Read in step with Arr_CassaDb by index, so Arr_CassaDb needs at least as many entries as
    ''' this list or Load throws.
    ''' </summary>
    Public Arr_Cassa As New ArrayList
    Public Arr_CassaDb As New ArrayList
    Public UcPos As inav_postazione
    ''' <summary>
    ''' Cleared by Menu_Print_Click, so focus moving to the print dialog does not close the form
    ''' mid-print.
    ''' </summary>
    Public chiudi As Boolean = True

    Private Sub FrPop_Cassa_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The till-slip menu appears only when the cash option is exactly "S".
        If Me.UcPos.FrHome.opz.Cassa = "S" Then
            Menu_Scontrino.Visible = True
        Else
            Menu_Scontrino.Visible = False
        End If

        Dim x As Integer
        Dim item As ListViewItem
        Dim db_row As db_mov
        Li_Cassa.Items.Clear()

        For x = 0 To Me.Arr_Cassa.Count - 1


            db_row = CType(Arr_Cassa(x), db_mov)
            item = New ListViewItem()
            ' Only Pagato = 0 colours the row; a value such as 2 leaves the row uncoloured and the
            ' status column blank.
            If db_row.Pagato = 0 Then
                item.BackColor = Color.LightSalmon
            End If

            ' For example, prefix "A" and Id 42 give the Tag "A42", which the menu handlers later
            ' read back as database "A" and record 42.
            item.Tag = Me.Arr_CassaDb(x) & db_row.Id
            ' Characters 9-14 of DataOraInizio become the time, so "...153045" shows as
            ' "15:30:45".
            item.Text = Mid(db_row.DataOraInizio, 9, 2) & ":" & Mid(db_row.DataOraInizio, 11, 2) & ":" & Mid(db_row.DataOraInizio, 13, 2)
            If db_row.Pagato = 1 Then
                item.SubItems.Add("Pagato")
            Else
                item.SubItems.Add("")
            End If
            item.SubItems.Add(db_row.Login_Txt)
            ' Valore is kept in hundredths, so 1250 shows as 12.50, using the current locale's
            ' separator.
            item.SubItems.Add(FormatNumber(db_row.Valore / 100, 2))
            If db_row.TipoMov = "print" Then
                item.SubItems.Add("Stampa")
            Else
                item.SubItems.Add("Navigazione")
            End If


            Li_Cassa.Items.Add(item)

        Next
    End Sub

    Private Sub CMenu_Cassa_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMenu_Cassa.Popup
        If Li_Cassa.SelectedItems.Count > 0 Then
            Me.cas_id = CStr(Li_Cassa.SelectedItems(0).Tag)
            ' Marking paid is offered only while the status column is blank, that is, while Pagato
            ' is not 1.
            If Li_Cassa.SelectedItems(0).SubItems(1).Text = "" Then
                Menu_Pagato.Enabled = True
            Else
                Menu_Pagato.Enabled = False
            End If
            Menu_Print.Enabled = True
        Else
            Me.cas_id = ""
            Menu_Pagato.Enabled = False
            Menu_Print.Enabled = False
        End If

    End Sub
    Private cas_id As String
    Private Sub Menu_Pagato_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Pagato.Click
        Dim anag As New db_anagrafiche
        ' A string comparison, true for any non-empty id.
        If Me.cas_id > "" Then
            Dim mov As New db_mov
            Select Case Mid(cas_id, 1, 1)
                Case "L"
                    mov.Id = CInt(Mid(cas_id, 2))
                    mov.Rec_Find(Me.UcPos.FrHome.var.Db_Conn, Nothing)
                    anag.Id = mov.User_Id
                    anag.Rec_Find(Me.UcPos.FrHome.var.Db_Conn, Nothing)
                    ' The customer record always lives in Db_Conn. Its Saldo grows by the
                    ' movement's Valore before the movement itself is flagged as paid.
                    anag.Saldo = anag.Saldo + mov.Valore
                    anag.Rec_Mod(Me.UcPos.FrHome.var.Db_Conn, Nothing)
                    If mov.Id > 0 Then
                        mov.Pagato = 1
                        mov.Rec_Mod(Me.UcPos.FrHome.var.Db_Conn, Nothing)
                    End If

                Case "A"
                    mov.Id = CInt(Mid(cas_id, 2))
                    ' Archived movements are read and updated through Db_Arc_Conn, but their
                    ' customer is still looked up on the live connection.
                    mov.Rec_Find(Me.UcPos.FrHome.var.Db_Arc_Conn, Nothing)
                    anag.Id = mov.User_Id
                    anag.Rec_Find(Me.UcPos.FrHome.var.Db_Conn, Nothing)
                    anag.Saldo = anag.Saldo + mov.Valore
                    anag.Rec_Mod(Me.UcPos.FrHome.var.Db_Conn, Nothing)

                    If mov.Id > 0 Then
                        mov.Pagato = 1
                        mov.Rec_Mod(Me.UcPos.FrHome.var.Db_Arc_Conn, Nothing)
                    End If

            End Select
            Thread.Sleep(100)
            ' The parent's cash list is reloaded so it shows the new paid state before this popup
            ' closes.
            Me.UcPos.Carica_Sessione_Cassa()
            ' Closed after the menu's click returns: Mono's ListView goes on with the mouse event
            ' that opened the menu.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        End If

    End Sub

    Private Sub Fr_Arc_PosCassa_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        If chiudi Then
            Me.Close()
        End If
    End Sub


    Private Sub Menu_Print_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Print.Click

        ' The form is closed at the end through BeginInvoke instead, whether or not anything was
        ' printed.
        chiudi = False

        If Li_Cassa.SelectedItems.Count > 0 Then
            Select Case Mid(cas_id, 1, 1)
                Case "L"

                    ' FrHome.mov_tipo and mov_id are set just before Print_Ricevuta is printed, so
                    ' they describe the movement being printed.
                    Me.UcPos.FrHome.mov_tipo = "L"
                    Me.UcPos.FrHome.mov_id = CInt(Mid(cas_id, 2))
                    Me.UcPos.FrHome.PrintDialog1.Document = Me.UcPos.FrHome.Print_Ricevuta
                    Me.UcPos.FrHome.PrintDialog1.Document.DefaultPageSettings.Landscape = False
                    Me.UcPos.FrHome.PrintDialog1.AllowPrintToFile = False
                    If Me.UcPos.FrHome.PrintDialog1.ShowDialog() = DialogResult.OK Then
                        Me.UcPos.FrHome.PrintDialog1.Document.Print()
                    End If
                Case "A"

                    ' The archive prefix "A" is passed on as mov_tipo "S", the same letter
                    ' Fr_Arc_Log uses for archived movements.
                    Me.UcPos.FrHome.mov_tipo = "S"
                    Me.UcPos.FrHome.mov_id = CInt(Mid(cas_id, 2))
                    Me.UcPos.FrHome.PrintDialog1.Document = Me.UcPos.FrHome.Print_Ricevuta
                    Me.UcPos.FrHome.PrintDialog1.Document.DefaultPageSettings.Landscape = False
                    Me.UcPos.FrHome.PrintDialog1.AllowPrintToFile = False
                    If Me.UcPos.FrHome.PrintDialog1.ShowDialog() = DialogResult.OK Then
                        Me.UcPos.FrHome.PrintDialog1.Document.Print()
                    End If
            End Select
        End If
        Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))

    End Sub

    Private Sub Li_Cassa_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Li_Cassa.SelectedIndexChanged

    End Sub

    Private Sub Menu_Scontrino_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Scontrino.Click

        Dim mov_p As New db_mov
        Dim c As class_debug

        Dim prezzo As Integer

        ' When nothing is selected, prezzo stays 0 and the slip is still written with PREZZO=0.
        If Li_Cassa.SelectedItems.Count > 0 Then
            Select Case Mid(cas_id, 1, 1)
                Case "L"

                    ' A dedicated connection is opened only for this lookup, passed to Rec_Find,
                    ' and closed once Valore has been read.
                    Dim conn As New OleDbConnection(Me.UcPos.FrHome.var.Db_Conn)
                    conn.Open()
                    mov_p.Id = CInt(Mid(CStr(Li_Cassa.SelectedItems(0).Tag), 2))

                    mov_p.Rec_Find(Me.UcPos.FrHome.var.Db_Conn, conn)
                    prezzo = mov_p.Valore
                    conn.Close()

                Case "A"
                    Dim conn2 As New OleDbConnection(Me.UcPos.FrHome.var.Db_Arc_Conn)
                    conn2.Open()
                    mov_p.Id = CInt(Mid(CStr(Li_Cassa.SelectedItems(0).Tag), 2))
                    mov_p.Rec_Find(Me.UcPos.FrHome.var.Db_Arc_Conn, conn2)
                    prezzo = mov_p.Valore
                    conn2.Close()

            End Select
        End If


        c = New class_debug
        ' killa is called on scontrino.txt in the startup folder. scrivi then writes four command
        ' lines in order, each after setting testo.
        c.killa(Application.StartupPath & "\scontrino.txt")
        c.testo = "CLEAR"
        c.scrivi(Application.StartupPath & "\scontrino.txt")


        c.testo = "CHIAVE REG"
        c.scrivi(Application.StartupPath & "\scontrino.txt")

        ' The price is the raw Valore in hundredths, not divided as in the list, so a movement
        ' shown as 12.50 writes PREZZO=1250.
        c.testo = "VEND REP=1,PREZZO=" & prezzo
        c.scrivi(Application.StartupPath & "\scontrino.txt")

        c.testo = "CHIUS T=1"
        c.scrivi(Application.StartupPath & "\scontrino.txt")

    End Sub


End Class
