''' <summary>
''' Edits one subscription tariff stored through db_tariffe: a new one when idrec is 0, or an
''' existing one when idrec holds its Id. On load, Load_Liste builds the option lists and a grid of
''' 49 uc_abbonamento rows (an all-day row plus 48 half-hour slots), and Load_Record then fills them
''' from the stored record. OK runs Record_Check, then Record_Save, which copies the form into a
''' db_tariffe through Record_Base, adds or updates it, sets mody and refreshes FrArc when one is
''' attached. Load_Record and Record_Base mirror each other. Combo indexes map to stored numbers
''' through ArrPer, arrPex and a fixed minutes table, and the weekday and slot ticks map to tokens
''' such as «lun», «lun:all» and «lun:16» in Tariffa_Temporale. FrHome must be set before any
''' database call, because each call takes its connection from FrHome.Var.Db_Conn.
''' </summary>
Public Class Fr_Rec_Abbonamento
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Supplies Var.Db_Conn to Rec_Find, Rec_Num, Rec_Mod and Rec_Add. Record_Check uses it on
    ''' every OK, so it must be set even when a new record is being created.
    ''' </summary>
    Public FrHome As Fr_Home
    ''' <summary>
    ''' Optional. When it is not Nothing, Btn_Ok_Click calls its Rec_Find after a successful save.
    ''' </summary>
    Public FrArc As Fr_Arc_Tariffe

    ''' <summary>
    ''' Starts False for each form instance. A save sets it True, and Annulla forces it back to
    ''' False.
    ''' </summary>
    Public mody As Boolean = False

    ''' <summary>
    ''' A value above 0 selects edit mode in Load_Record, Record_Check and Record_Save, and 0 means
    ''' a new record. After an insert, Record_Save stores the Id returned by Rec_Add here, so a
    ''' later save on the same instance takes the update path instead of adding another row.
    ''' </summary>
    Public idrec As Integer = 0

    ''' <summary>
    ''' Day counts for Co_Periodo, index for index. Record_Base stores the entry at
    ''' Co_Periodo.SelectedIndex in Tariffa_Intervallo, and Load_Record searches the list to get the
    ''' index back.
    ''' </summary>
    Dim ArrPer As New ArrayList
    Dim ArrDay As New ArrayList
    Dim ArrWeek As New ArrayList
    ''' <summary>
    ''' Plays the same role as ArrPer, but for Co_Periodo2 and Tar.Ex_Monte, with a shorter set of
    ''' periods: 0, 1, 7, 30 and 365.
    ''' </summary>
    Dim arrPex As New ArrayList


    ''' <summary>
    ''' Loading order matters: Load_Liste fills the lists and the slot rows that Load_Record then
    ''' indexes into, so Load_Record must run after it.
    ''' </summary>
    Private Sub Fr_Rec_Abbonamento_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The wait cursor covers both the building of the 49 slot rows and the database read in
        ' Load_Record.
        Cursor = Cursors.WaitCursor

        Call load_Lingua()

        Call Load_Liste()

        Call Load_Record()

        'posizione del cursore
        T_NomeAbbonamento.Focus()

        Cursor = Cursors.Default
    End Sub

    Private Sub load_Lingua()


    End Sub

    ''' <summary>
    ''' Builds the option lists, sets every weekday on and rebuilds the slot grid. Each ArrayList
    ''' runs in parallel with its combo: the item at index i of the list is the value stored for the
    ''' combo entry at index i.
    ''' </summary>
    Private Sub Load_Liste()
        Dim i As Integer

        ' The list and the combo are cleared together, so a second call rebuilds them with
        ' matching indexes instead of appending a second copy.
        ArrPer.Clear()
        Co_Periodo.Items.Clear()
        ' Index 0 is the blank entry and stores 0. Record_Check rejects it for Co_Periodo. Keep
        ' ArrPer and Co_Periodo.Items in the same order, e.g. "Mensile" sits at index 3 and stores
        ' 30.
        ArrPer.Add(0)
        Co_Periodo.Items.Add("")
        ArrPer.Add(1)
        Co_Periodo.Items.Add("Giornaliera")
        ArrPer.Add(7)
        Co_Periodo.Items.Add("Settimanale")
        ArrPer.Add(30)
        Co_Periodo.Items.Add("Mensile")
        ArrPer.Add(60)
        Co_Periodo.Items.Add("Bimestrale")
        ArrPer.Add(90)
        Co_Periodo.Items.Add("Trimestrale")
        ArrPer.Add(120)
        Co_Periodo.Items.Add("Quadrimestrale")
        ArrPer.Add(180)
        Co_Periodo.Items.Add("Semestrale")
        ArrPer.Add(365)
        Co_Periodo.Items.Add("Annuale")
        ' Index 0 is the blank entry, which Record_Check refuses, so a new plan cannot be saved
        ' until a period is picked.
        Co_Periodo.SelectedIndex = 0

        'tempo massimo
        Co_TempoMax.Items.Clear()
        ' Item order must match the index-to-minutes tables in Load_Record and Record_Base, e.g.
        ' index 9 "1h 30'" is 90.
        Co_TempoMax.Items.Add("NO")
        Co_TempoMax.Items.Add("10'")
        Co_TempoMax.Items.Add("15'")
        Co_TempoMax.Items.Add("20'")
        Co_TempoMax.Items.Add("30'")
        Co_TempoMax.Items.Add("40'")
        Co_TempoMax.Items.Add("45'")
        Co_TempoMax.Items.Add("50'")
        Co_TempoMax.Items.Add("1h")
        Co_TempoMax.Items.Add("1h 30'")
        Co_TempoMax.Items.Add("2h")
        Co_TempoMax.Items.Add("2h 30'")
        Co_TempoMax.Items.Add("3h")
        Co_TempoMax.Items.Add("3h 30'")
        Co_TempoMax.Items.Add("4h")
        Co_TempoMax.Items.Add("4h 30'")
        Co_TempoMax.Items.Add("5h")
        ' Index 0, "NO", maps to 0 minutes in both the load table and the save table.
        Co_TempoMax.SelectedIndex = 0

        'periodo sforamento minuti
        arrPex.Clear()
        Co_Periodo2.Items.Clear()
        ' Same parallel scheme for Co_Periodo2. Its SelectedIndex is set only by Load_Record,
        ' never here.
        arrPex.Add(0)
        Co_Periodo2.Items.Add("")
        arrPex.Add(1)
        Co_Periodo2.Items.Add("Giornaliera")
        arrPex.Add(7)
        Co_Periodo2.Items.Add("Settimanale")
        arrPex.Add(30)
        Co_Periodo2.Items.Add("Mensile")
        arrPex.Add(365)
        Co_Periodo2.Items.Add("Annuale")

        'giorni della settimana
        Check_Lun.Checked = True
        ' The day boxes are set before Pan_Orari is cleared and rebuilt below. Any CheckedChanged
        ' handler fired here loops only over the rows that exist at this moment, and the new rows
        ' keep their own initial Enabled state.
        Check_Mar.Checked = True
        Check_Mer.Checked = True
        Check_Gio.Checked = True
        Check_Ven.Checked = True
        Check_Sab.Checked = True
        Check_Dom.Checked = True

        'fasce orarie
        With Pan_Orari
            ' Clearing first keeps the count at exactly 49 rows, which the slot index arithmetic
            ' in Load_Record and Record_Base depends on.
            .Controls.Clear()
        End With

        ' Builds 49 rows. The first row added (Tag -1, y = 0) is the "all day" row and stays
        ' Controls(0). Rows 1 to 48 carry Tags 0 to 47, one per half-hour slot, and are read back
        ' as slot number = control index - 1. The rows are stacked 20 px apart, so the last one
        ' sits at y = 960, and Pan_Orari scrolls.
        For i = -1 To 47
            Dim NewOrari As New uc_abbonamento
            With NewOrari
                .Tag = i
                .Location = New Point(0, (i + 1) * 20)
            End With
            ' Rows are added in Tag order, so each row's position in Pan_Orari.Controls is its Tag
            ' plus 1. For example, the row for slot 20 (Tag 20, y = 420) is Controls(21).
            Pan_Orari.Controls.Add(NewOrari)
        Next

    End Sub


    ''' <summary>
    ''' With idrec &gt; 0, fills the form from the stored record. Otherwise it resets the fields for
    ''' a new plan.
    ''' </summary>
    Private Sub Load_Record()
        Dim i, find As Integer

        'check modifica
        If idrec > 0 Then
            ' In edit mode the caption changes and every field below is taken from the record
            ' whose Id is idrec.
            Me.Text = "Modifica Abbonamento"

            'carica i dati solo se = scegli 2 x modificare
            Dim Tar As New db_tariffe
            Tar.Id = idrec
            ' Rec_Find fills Tar's fields from the row matching Tar.Id, and every value read below
            ' comes from that call.
            Call Tar.Rec_Find(FrHome.Var.Db_Conn, Nothing)

            T_NomeAbbonamento.Text = Tar.Nome

            'prezzo
            T_Prezzo.Text = FormatNumber(Tar.Tariffa_Prezzo / 100, 2, , , )

            'periodo
            For i = 0 To ArrPer.Count - 1
                ' The loop visits every entry and keeps the last match. If the stored interval
                ' matches none, Co_Periodo stays at index 0 from Load_Liste, and Record_Check then
                ' asks for a period again.
                If ArrPer.Item(i) = Tar.Tariffa_Intervallo Then
                    Co_Periodo.SelectedIndex = i
                End If
            Next

            'periodo sforamento
            For i = 0 To arrPex.Count - 1
                ' Debug.WriteLine runs only in builds with DEBUG defined, so release builds skip
                ' these two lines.
                System.Diagnostics.Debug.WriteLine(Tar.Ex_Monte)
                System.Diagnostics.Debug.WriteLine(arrPex.Item(i))
                If arrPex.Item(i) = Tar.Ex_Monte Then
                    Co_Periodo2.SelectedIndex = i
                End If
                T_Extra_Ore.Text = Tar.Ex_Tempo
            Next

            'tempo massimo
            Select Case Tar.Tariffa_TimeMax
                Case 0
                    ' This is the inverse of the index-to-minutes table in Record_Base, e.g. a
                    ' stored 90 selects index 9, "1h 30'". A stored value missing from the table
                    ' leaves index 0 ("NO"), so a save would then write 0.
                    Co_TempoMax.SelectedIndex = 0
                Case 10
                    Co_TempoMax.SelectedIndex = 1
                Case 15
                    Co_TempoMax.SelectedIndex = 2
                Case 20
                    Co_TempoMax.SelectedIndex = 3
                Case 30
                    Co_TempoMax.SelectedIndex = 4
                Case 40
                    Co_TempoMax.SelectedIndex = 5
                Case 45
                    Co_TempoMax.SelectedIndex = 6
                Case 50
                    Co_TempoMax.SelectedIndex = 7
                Case 60
                    Co_TempoMax.SelectedIndex = 8
                Case 90
                    Co_TempoMax.SelectedIndex = 9
                Case 120
                    Co_TempoMax.SelectedIndex = 10
                Case 150
                    Co_TempoMax.SelectedIndex = 11
                Case 180
                    Co_TempoMax.SelectedIndex = 12
                Case 210
                    Co_TempoMax.SelectedIndex = 13
                Case 240
                    Co_TempoMax.SelectedIndex = 14
                Case 270
                    Co_TempoMax.SelectedIndex = 15
                Case 300
                    Co_TempoMax.SelectedIndex = 16
            End Select

            'giorni della settimana
            If InStr(Tar.Tariffa_Temporale, "«lun»", CompareMethod.Text) > 0 Then
                ' InStr with CompareMethod.Text matches without regard to case. The closing »
                ' keeps «lun» from matching «lun:all» or «lun:5», which have a colon after the
                ' day. Each assignment that changes a box fires that day's CheckedChanged handler,
                ' and because the rows already exist, a day found off greys out its slot column.
                Check_Lun.Checked = True
            Else
                Check_Lun.Checked = False
            End If
            If InStr(Tar.Tariffa_Temporale, "«mar»", CompareMethod.Text) > 0 Then
                Check_Mar.Checked = True
            Else
                Check_Mar.Checked = False
            End If
            If InStr(Tar.Tariffa_Temporale, "«mer»", CompareMethod.Text) > 0 Then
                Check_Mer.Checked = True
            Else
                Check_Mer.Checked = False
            End If
            If InStr(Tar.Tariffa_Temporale, "«gio»", CompareMethod.Text) > 0 Then
                Check_Gio.Checked = True
            Else
                Check_Gio.Checked = False
            End If
            If InStr(Tar.Tariffa_Temporale, "«ven»", CompareMethod.Text) > 0 Then
                Check_Ven.Checked = True
            Else
                Check_Ven.Checked = False
            End If
            If InStr(Tar.Tariffa_Temporale, "«sab»", CompareMethod.Text) > 0 Then
                Check_Sab.Checked = True
            Else
                Check_Sab.Checked = False
            End If
            If InStr(Tar.Tariffa_Temporale, "«dom»", CompareMethod.Text) > 0 Then
                Check_Dom.Checked = True
            Else
                Check_Dom.Checked = False
            End If

            'carica fasce orarie
            If InStr(Tar.Tariffa_Temporale, "«lun:all»", CompareMethod.Text) > 0 Then
                ' When «lun:all» is present, only the all-day row is ticked. The 48 slot rows keep
                ' the state they were built with, and their tokens are not read.
                CType(Me.Pan_Orari.Controls(0), uc_abbonamento).Check_Lun.Checked = True
            Else
                CType(Me.Pan_Orari.Controls(0), uc_abbonamento).Check_Lun.Checked = False
                ' Row i carries slot i - 1. The » in the search text keeps short numbers from
                ' matching longer ones, e.g. Controls(2) looks for «lun:1», which is not found
                ' inside «lun:10». The six day blocks below repeat this one with their own token
                ' prefix.
                For i = 1 To Me.Pan_Orari.Controls.Count - 1
                    If InStr(Tar.Tariffa_Temporale, "«lun:" & i - 1 & "»", CompareMethod.Text) > 0 Then
                        CType(Me.Pan_Orari.Controls(i), uc_abbonamento).Check_Lun.Checked = True
                    Else
                        CType(Me.Pan_Orari.Controls(i), uc_abbonamento).Check_Lun.Checked = False
                    End If
                Next
            End If

            If InStr(Tar.Tariffa_Temporale, "«mar:all»", CompareMethod.Text) > 0 Then
                CType(Me.Pan_Orari.Controls(0), uc_abbonamento).Check_Mar.Checked = True
            Else
                CType(Me.Pan_Orari.Controls(0), uc_abbonamento).Check_Mar.Checked = False
                For i = 1 To Me.Pan_Orari.Controls.Count - 1
                    If InStr(Tar.Tariffa_Temporale, "«mar:" & i - 1 & "»", CompareMethod.Text) > 0 Then
                        CType(Me.Pan_Orari.Controls(i), uc_abbonamento).Check_Mar.Checked = True
                    Else
                        CType(Me.Pan_Orari.Controls(i), uc_abbonamento).Check_Mar.Checked = False
                    End If
                Next
            End If

            If InStr(Tar.Tariffa_Temporale, "«mer:all»", CompareMethod.Text) > 0 Then
                CType(Me.Pan_Orari.Controls(0), uc_abbonamento).Check_Mer.Checked = True
            Else
                CType(Me.Pan_Orari.Controls(0), uc_abbonamento).Check_Mer.Checked = False
                For i = 1 To Me.Pan_Orari.Controls.Count - 1
                    If InStr(Tar.Tariffa_Temporale, "«mer:" & i - 1 & "»", CompareMethod.Text) > 0 Then
                        CType(Me.Pan_Orari.Controls(i), uc_abbonamento).Check_Mer.Checked = True
                    Else
                        CType(Me.Pan_Orari.Controls(i), uc_abbonamento).Check_Mer.Checked = False
                    End If
                Next
            End If

            If InStr(Tar.Tariffa_Temporale, "«gio:all»", CompareMethod.Text) > 0 Then
                CType(Me.Pan_Orari.Controls(0), uc_abbonamento).Check_Gio.Checked = True
            Else
                CType(Me.Pan_Orari.Controls(0), uc_abbonamento).Check_Gio.Checked = False
                For i = 1 To Me.Pan_Orari.Controls.Count - 1
                    If InStr(Tar.Tariffa_Temporale, "«gio:" & i - 1 & "»", CompareMethod.Text) > 0 Then
                        CType(Me.Pan_Orari.Controls(i), uc_abbonamento).Check_Gio.Checked = True
                    Else
                        CType(Me.Pan_Orari.Controls(i), uc_abbonamento).Check_Gio.Checked = False
                    End If
                Next
            End If

            If InStr(Tar.Tariffa_Temporale, "«ven:all»", CompareMethod.Text) > 0 Then
                CType(Me.Pan_Orari.Controls(0), uc_abbonamento).Check_Ven.Checked = True
            Else
                CType(Me.Pan_Orari.Controls(0), uc_abbonamento).Check_Ven.Checked = False
                For i = 1 To Me.Pan_Orari.Controls.Count - 1
                    If InStr(Tar.Tariffa_Temporale, "«ven:" & i - 1 & "»", CompareMethod.Text) > 0 Then
                        CType(Me.Pan_Orari.Controls(i), uc_abbonamento).Check_Ven.Checked = True
                    Else
                        CType(Me.Pan_Orari.Controls(i), uc_abbonamento).Check_Ven.Checked = False
                    End If
                Next
            End If

            If InStr(Tar.Tariffa_Temporale, "«sab:all»", CompareMethod.Text) > 0 Then
                CType(Me.Pan_Orari.Controls(0), uc_abbonamento).Check_Sab.Checked = True
            Else
                CType(Me.Pan_Orari.Controls(0), uc_abbonamento).Check_Sab.Checked = False
                For i = 1 To Me.Pan_Orari.Controls.Count - 1
                    If InStr(Tar.Tariffa_Temporale, "«sab:" & i - 1 & "»", CompareMethod.Text) > 0 Then
                        CType(Me.Pan_Orari.Controls(i), uc_abbonamento).Check_Sab.Checked = True
                    Else
                        CType(Me.Pan_Orari.Controls(i), uc_abbonamento).Check_Sab.Checked = False
                    End If
                Next
            End If

            If InStr(Tar.Tariffa_Temporale, "«dom:all»", CompareMethod.Text) > 0 Then
                CType(Me.Pan_Orari.Controls(0), uc_abbonamento).Check_Dom.Checked = True
            Else
                CType(Me.Pan_Orari.Controls(0), uc_abbonamento).Check_Dom.Checked = False
                For i = 1 To Me.Pan_Orari.Controls.Count - 1
                    If InStr(Tar.Tariffa_Temporale, "«dom:" & i - 1 & "»", CompareMethod.Text) > 0 Then
                        CType(Me.Pan_Orari.Controls(i), uc_abbonamento).Check_Dom.Checked = True
                    Else
                        CType(Me.Pan_Orari.Controls(i), uc_abbonamento).Check_Dom.Checked = False
                    End If
                Next
            End If

            'carica extra
            find = InStr(Tar.Extra, "«eta:", CompareMethod.Text)
            ' find is the position of "«eta:", and the number starts 5 characters later. For Extra
            ' "«eta:18»", find is 1 and the next » is at 8, so the length is 8 - 1 - 5 = 2 and Mid
            ' returns "18".
            If find > 0 Then
                Dim find2 As Integer
                find2 = InStr(find, Tar.Extra, "»", CompareMethod.Text)
                ' A missing » makes find2 0 and the length negative, and "«eta:»" gives a length
                ' of 0. Both cases fall through to "0".
                If (find2 - find - 5) > 0 Then
                    Try
                        ' Adding 0 to the Double and assigning it back to Text normalises the
                        ' number shown, e.g. "018" is shown as 18. Text that will not convert
                        ' lands in the Catch and shows "0".
                        Me.T_Extra_Eta.Text = 0 + CType(Mid(Tar.Extra, find + 5, find2 - find - 5), Double)
                    Catch ex As Exception
                        Me.T_Extra_Eta.Text = "0"
                    End Try
                Else
                    Me.T_Extra_Eta.Text = "0"
                End If
            Else
                Me.T_Extra_Eta.Text = "0"
            End If

            Tar = Nothing

        Else
            ' For a new record, the weekday boxes keep the all-on state from Load_Liste and the
            ' slot rows keep the state they were built with.
            Me.Text = "Nuovo Abbonamento"
            'nuovo record
            T_NomeAbbonamento.Text = ""
            T_Prezzo.Text = "0"
            Co_Periodo.SelectedIndex = 0
            Co_TempoMax.SelectedIndex = 0
            T_Extra_Eta.Text = "0"
            T_Extra_Ore.Text = "0"
            Co_Periodo2.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' T_Extra_Ore is not routed through this filter.
    ''' </summary>
    Private Sub T_xxx_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles T_Prezzo.KeyPress, T_Extra_Eta.KeyPress
        Call Text_Numeric(CType(sender, TextBox), e, False, True)
    End Sub

    ''' <summary>
    ''' Greys out Monday's column in every slot row, including the "all" row, without clearing its
    ''' ticks. Record_Base ignores the slot ticks of a day that is off.
    ''' </summary>
    Private Sub Check_Lun_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check_Lun.CheckedChanged
        Dim i As Integer
        For i = 0 To Me.Pan_Orari.Controls.Count - 1
            CType(Me.Pan_Orari.Controls(i), uc_abbonamento).Check_Lun.Enabled = Me.Check_Lun.Checked
        Next
    End Sub

    ''' <summary>
    ''' Works like the Monday handler, for Tuesday's column. The Wednesday to Sunday handlers below
    ''' follow the same pattern.
    ''' </summary>
    Private Sub Check_Mar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check_Mar.CheckedChanged
        Dim i As Integer
        For i = 0 To Me.Pan_Orari.Controls.Count - 1
            CType(Me.Pan_Orari.Controls(i), uc_abbonamento).Check_Mar.Enabled = Me.Check_Mar.Checked
        Next
    End Sub

    Private Sub Check_Mer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check_Mer.CheckedChanged
        Dim i As Integer
        For i = 0 To Me.Pan_Orari.Controls.Count - 1
            CType(Me.Pan_Orari.Controls(i), uc_abbonamento).Check_Mer.Enabled = Me.Check_Mer.Checked
        Next
    End Sub

    Private Sub Check_Gio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check_Gio.CheckedChanged
        Dim i As Integer
        For i = 0 To Me.Pan_Orari.Controls.Count - 1
            CType(Me.Pan_Orari.Controls(i), uc_abbonamento).Check_Gio.Enabled = Me.Check_Gio.Checked
        Next
    End Sub

    Private Sub Check_Ven_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check_Ven.CheckedChanged
        Dim i As Integer
        For i = 0 To Me.Pan_Orari.Controls.Count - 1
            CType(Me.Pan_Orari.Controls(i), uc_abbonamento).Check_Ven.Enabled = Me.Check_Ven.Checked
        Next
    End Sub

    Private Sub Check_Sab_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check_Sab.CheckedChanged
        Dim i As Integer
        For i = 0 To Me.Pan_Orari.Controls.Count - 1
            CType(Me.Pan_Orari.Controls(i), uc_abbonamento).Check_Sab.Enabled = Me.Check_Sab.Checked
        Next
    End Sub

    Private Sub Check_Dom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check_Dom.CheckedChanged
        Dim i As Integer
        For i = 0 To Me.Pan_Orari.Controls.Count - 1
            CType(Me.Pan_Orari.Controls(i), uc_abbonamento).Check_Dom.Enabled = Me.Check_Dom.Checked
        Next
    End Sub

    ''' <summary>
    ''' Saves first so that FrArc.Rec_Find reloads a list that already holds this record. FrArc is
    ''' Nothing when the form is opened without an archive window.
    ''' </summary>
    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click

        ' On a failed check, Record_Check has already shown its warning and focused the field, and
        ' the form stays open with the user's input in place.
        If Record_Check() = True Then
            Call Record_Save()

            If (Not IsNothing(FrArc)) Then
                Call FrArc.Rec_Find()
            End If
            Me.Close()
        End If

    End Sub


    Private Sub Btn_Annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Annulla.Click
        ' mody stays False when nothing is saved. Record_Save is the only place that sets it True.
        mody = False
        Me.Close()
    End Sub


    ''' <summary>
    ''' Returns False, after a warning and moving focus to the field, at the first failed rule.
    ''' Checks run in screen order.
    ''' </summary>
    Private Function Record_Check() As Boolean

        ' Trim makes a name made only of spaces count as empty. Record_Base saves the trimmed
        ' name, which matches what the duplicate check below compares.
        If Trim(Me.T_NomeAbbonamento.Text) = "" Then
            MessageBox.Show("Il campo NOME ABBONAMENTO è obbligatorio", "Errore Inserimento", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.T_NomeAbbonamento.Focus()
            Return False
        End If

        'check nome duplicato
        If Rec_Num(FrHome.Var.Db_Conn, "db_tariffe", "WHERE id <> " & Me.idrec & " AND nome = '" & Replace(Me.T_NomeAbbonamento.Text.Trim(), "'", "''") & "'", Nothing) > 0 Then
            MessageBox.Show("Il NOME ABBONAMENTO inserito è già in uso per un'altra tariffa.", "Errore Inserimento", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.T_NomeAbbonamento.Focus()
            Return False
        End If

        'check periodo
        If Me.Co_Periodo.SelectedIndex <= 0 Then
            ' The test is <= 0, so both the blank entry (0) and no selection (-1) are refused.
            MessageBox.Show("Non è stato selezionato il PERIODO", "Errore Inserimento", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Co_Periodo.Focus()
            Return False
        End If

        ' Record_Base converts this text to Decimal with no guard of its own, so this check has to
        ' pass before Record_Save runs.
        If Not IsNumeric(Me.T_Prezzo.Text.Trim()) Or Me.T_Prezzo.Text.Trim() = "" Then
            MessageBox.Show("Il campo PREZZO PERIODO è obbligatorio e deve avere un valore numerico positivo", "Errore Inserimento", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.T_Prezzo.Focus()
            Return False
        End If

        ' The > "" string comparison means the field is not empty. An empty or non-numeric age
        ' passes here and Record_Base saves it as «eta:0».
        If IsNumeric(Me.T_Extra_Eta.Text.Trim()) And Me.T_Extra_Eta.Text.Trim() > "" Then
            ' This is reached only when the text is non-empty and IsNumeric has accepted it, so
            ' the Double conversion does not meet an empty string.
            If (0 + CType(Me.T_Extra_Eta.Text, Double)) < 0 Then
                MessageBox.Show("Il campo LIMITE DI ETA' se inserito deve avere un valore numerico positivo o uguale a zero", "Errore Inserimento", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.T_Extra_Eta.Focus()
                Return False
            End If
        End If

        Return True

    End Function

    ''' <summary>
    ''' When editing, the stored record is loaded before Record_Base so that fields this form does
    ''' not set keep their saved values.
    ''' </summary>
    Private Sub Record_Save()
        Dim oTar As New db_tariffe

        ' Rec_Find, Record_Base and Rec_Mod must run in this order. Record_Base only overwrites
        ' fields on the loaded object, and Rec_Mod writes back whatever Tar holds at that point.
        If idrec > 0 Then
            oTar = New db_tariffe
            oTar.Id = idrec
            Call oTar.Rec_Find(FrHome.Var.Db_Conn, Nothing)
            Call Record_Base(oTar)
            Call oTar.Rec_Mod(FrHome.Var.Db_Conn, Nothing)
        Else
            'inserisce
            oTar = New db_tariffe

            Call Record_Base(oTar)

            'temp ID
            idrec = oTar.Rec_Add(FrHome.Var.Db_Conn, True, Nothing)
        End If

        ' This is set after either path completes. If Rec_Add or Rec_Mod throws, the line is not
        ' reached and mody keeps its earlier value.
        mody = True

        oTar = Nothing
    End Sub

    ''' <summary>
    ''' Copies the form into Tar. Combo indexes are turned into stored values through ArrPer, arrPex
    ''' and the minutes table, so those must stay in step with Load_Liste.
    ''' </summary>
    Private Sub Record_Base(ByVal Tar As db_tariffe)
        Dim i As Integer

        ' The name is trimmed here, matching the name that Record_Check tests for duplicates.
        Tar.Nome = Me.T_NomeAbbonamento.Text.Trim

        ' Every record saved here gets type 3 and Tariffa_Scatto 0, whatever the loaded record
        ' held in those fields.
        Tar.Tariffa_Tipo = 3

        ' Int truncates the hundredths, e.g. "12.345" becomes 1234.
        Tar.Tariffa_Prezzo = Int(0 + CType(Me.T_Prezzo.Text, Decimal) * 100)

        'scatto 
        Tar.Tariffa_Scatto = 0

        'intervallo
        Tar.Tariffa_Intervallo = ArrPer.Item(Me.Co_Periodo.SelectedIndex)

        'time max
        Select Case Me.Co_TempoMax.SelectedIndex
            ' Mirrors the Select Case in Load_Record, e.g. index 12 ("3h") stores 180. A
            ' SelectedIndex outside 0 to 16 matches no Case and leaves Tariffa_TimeMax as it was.
            Case 0
                Tar.Tariffa_TimeMax = 0
            Case 1
                Tar.Tariffa_TimeMax = 10
            Case 2
                Tar.Tariffa_TimeMax = 15
            Case 3
                Tar.Tariffa_TimeMax = 20
            Case 4
                Tar.Tariffa_TimeMax = 30
            Case 5
                Tar.Tariffa_TimeMax = 40
            Case 6
                Tar.Tariffa_TimeMax = 45
            Case 7
                Tar.Tariffa_TimeMax = 50
            Case 8
                Tar.Tariffa_TimeMax = 60
            Case 9
                Tar.Tariffa_TimeMax = 90
            Case 10
                Tar.Tariffa_TimeMax = 120
            Case 11
                Tar.Tariffa_TimeMax = 150
            Case 12
                Tar.Tariffa_TimeMax = 180
            Case 13
                Tar.Tariffa_TimeMax = 210
            Case 14
                Tar.Tariffa_TimeMax = 240
            Case 15
                Tar.Tariffa_TimeMax = 270
            Case 16
                Tar.Tariffa_TimeMax = 300
        End Select

        'durata min e max
        Tar.Tariffa_Min = 0
        ' Both duration limits are forced to 0 on every save, so any values a loaded record held
        ' there are not kept.
        Tar.Tariffa_Max = 0

        'costruisce temporale
        Tar.Tariffa_Temporale = ""

        ' Monday on, its all-day box off and slots 16 and 17 ticked gives "«lun»«lun:16»«lun:17»".
        ' A day that is off writes no token, so its slot ticks are dropped. With the all-day box
        ' ticked, only «lun»«lun:all» is written and the single slots are skipped. Load_Record
        ' finds tokens with InStr, so the order of the days in the string does not matter.
        If Me.Check_Lun.Checked Then
            Tar.Tariffa_Temporale += "«lun»"
            If CType(Me.Pan_Orari.Controls(0), uc_abbonamento).Check_Lun.Checked Then
                Tar.Tariffa_Temporale += "«lun:all»"
            Else
                For i = 1 To Me.Pan_Orari.Controls.Count - 1
                    If CType(Me.Pan_Orari.Controls(i), uc_abbonamento).Check_Lun.Checked = True Then
                        Tar.Tariffa_Temporale += "«lun:" & i - 1 & "»"
                    End If
                Next
            End If
        End If

        If Me.Check_Mar.Checked Then
            Tar.Tariffa_Temporale += "«mar»"
            If CType(Me.Pan_Orari.Controls(0), uc_abbonamento).Check_Mar.Checked Then
                Tar.Tariffa_Temporale += "«mar:all»"
            Else
                For i = 1 To Me.Pan_Orari.Controls.Count - 1
                    If CType(Me.Pan_Orari.Controls(i), uc_abbonamento).Check_Mar.Checked = True Then
                        Tar.Tariffa_Temporale += "«mar:" & i - 1 & "»"
                    End If
                Next
            End If
        End If

        If Me.Check_Mer.Checked Then
            Tar.Tariffa_Temporale += "«mer»"
            If CType(Me.Pan_Orari.Controls(0), uc_abbonamento).Check_Mer.Checked Then
                Tar.Tariffa_Temporale += "«mer:all»"
            Else
                For i = 1 To Me.Pan_Orari.Controls.Count - 1
                    If CType(Me.Pan_Orari.Controls(i), uc_abbonamento).Check_Mer.Checked = True Then
                        Tar.Tariffa_Temporale += "«mer:" & i - 1 & "»"
                    End If
                Next
            End If
        End If

        If Me.Check_Gio.Checked Then
            Tar.Tariffa_Temporale += "«gio»"
            If CType(Me.Pan_Orari.Controls(0), uc_abbonamento).Check_Gio.Checked Then
                Tar.Tariffa_Temporale += "«gio:all»"
            Else
                For i = 1 To Me.Pan_Orari.Controls.Count - 1
                    If CType(Me.Pan_Orari.Controls(i), uc_abbonamento).Check_Gio.Checked = True Then
                        Tar.Tariffa_Temporale += "«gio:" & i - 1 & "»"
                    End If
                Next
            End If
        End If

        If Me.Check_Ven.Checked Then
            Tar.Tariffa_Temporale += "«ven»"
            If CType(Me.Pan_Orari.Controls(0), uc_abbonamento).Check_Ven.Checked Then
                Tar.Tariffa_Temporale += "«ven:all»"
            Else
                For i = 1 To Me.Pan_Orari.Controls.Count - 1
                    If CType(Me.Pan_Orari.Controls(i), uc_abbonamento).Check_Ven.Checked = True Then
                        Tar.Tariffa_Temporale += "«ven:" & i - 1 & "»"
                    End If
                Next
            End If
        End If

        If Me.Check_Sab.Checked Then
            Tar.Tariffa_Temporale += "«sab»"
            If CType(Me.Pan_Orari.Controls(0), uc_abbonamento).Check_Sab.Checked Then
                Tar.Tariffa_Temporale += "«sab:all»"
            Else
                For i = 1 To Me.Pan_Orari.Controls.Count - 1
                    If CType(Me.Pan_Orari.Controls(i), uc_abbonamento).Check_Sab.Checked = True Then
                        Tar.Tariffa_Temporale += "«sab:" & i - 1 & "»"
                    End If
                Next
            End If
        End If

        If Me.Check_Dom.Checked Then
            Tar.Tariffa_Temporale += "«dom»"
            If CType(Me.Pan_Orari.Controls(0), uc_abbonamento).Check_Dom.Checked Then
                Tar.Tariffa_Temporale += "«dom:all»"
            Else
                For i = 1 To Me.Pan_Orari.Controls.Count - 1
                    If CType(Me.Pan_Orari.Controls(i), uc_abbonamento).Check_Dom.Checked = True Then
                        Tar.Tariffa_Temporale += "«dom:" & i - 1 & "»"
                    End If
                Next
            End If
        End If

        'extra
        Tar.Extra = ""
        ' An «eta:…» token is always written, so Load_Record always finds one. "0" is the no-limit
        ' value shown on the form.
        If Me.T_Extra_Eta.Text.Trim() > "" And IsNumeric(Me.T_Extra_Eta.Text.Trim()) Then
            ' Extra was rebuilt from an empty string just above, so after a save it holds only
            ' this token, and any other token the loaded record kept in Extra is lost. The age is
            ' stored as typed, e.g. "18", and Load_Record converts it back to a Double.
            Tar.Extra += "«eta:" & Me.T_Extra_Eta.Text.Trim() & "»"
        Else
            Tar.Extra += "«eta:0»"
        End If

        ' Every save, new or edited, writes OnOff as 1.
        Tar.OnOff = 1

        'extra ore
        If Not IsNumeric(Me.T_Extra_Ore.Text) Then
            ' Empty or non-numeric text saves 0. The KeyPress filter does not cover this box, so
            ' any text can reach this point.
            Tar.Ex_Tempo = 0
        Else
            ' CInt rounds to the nearest whole number, and a value exactly halfway goes to the
            ' even neighbour.
            Tar.Ex_Tempo = CInt(Me.T_Extra_Ore.Text)
        End If

        'extra perdiodo
        Tar.Ex_Monte = arrPex.Item(Me.Co_Periodo2.SelectedIndex)

    End Sub

    Private Sub T_Prezzo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T_Prezzo.TextChanged

    End Sub

End Class
