''' <summary>
''' Form for creating or editing one happy-hour record and choosing which tariffs it applies to. On
''' load it fills the tariff checklist and, when idrec is above zero, reads the record and splits
''' its tab-separated Descrizione into ArrHH, a flat list of five values per schedule row. The add,
''' edit and delete handlers change ArrHH through the popup form, and AggiornaHappyHour redraws the
''' list from it. OK validates the input, writes the record, then adds or removes this record's «id»
''' marker in each tariff, refreshes the archive form and sets mody to True.
''' </summary>
Public Class Fr_Rec_HappyHour
    Inherits System.Windows.Forms.Form

    Public frhome As Fr_Home
    Public FrArc As Fr_Arc_HappyHour
    ''' <summary>
    ''' Set to True only after a successful save, and to False on cancel.
    ''' </summary>
    Public mody As Boolean = False
    Public idrec As Integer = 0
    Dim ArrTar As New ArrayList
    ''' <summary>
    ''' Row k of the schedule sits at indices 5k to 5k+4: days string, start HHMM, end HHMM, price
    ''' in cents, then a fifth value.
    ''' </summary>
    Dim ArrHH As New ArrayList


    Private Sub Fr_Rec_HappyHour_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor = Cursors.WaitCursor
        load_Lingua()
        ' Runs before Load_Record. It reads idrec, which the caller sets before showing the form.
        Load_Liste()
        Load_Record()

        T_NomeHappyHour.Focus()
        Cursor = Cursors.Default
    End Sub
    Private Sub load_Lingua()
    End Sub

    Private Sub Load_Liste()
        Dim ct As OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        Dim rec As OleDb.OleDbDataReader
        Dim I As Integer
        '--
        ct = New OleDb.OleDbConnection(frhome.var.Db_Conn)
        ct.Open()
        Try
        cmd = New OleDb.OleDbCommand("SELECT * FROM db_tariffe WHERE tariffa_tipo = 1 ORDER BY nome", ct)
        ' CloseConnection closes ct when the reader closes; the Finally block also closes ct if
        ' the command fails.
        rec = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        Check_Tariffe.Items.Clear()
        ArrTar.Clear()
        Do While rec.Read
            ArrTar.Add(rec("id"))
            ' Each tariff's happyhour field holds «id» markers. With idrec 12, the marker «12» is
            ' searched, and the delimiters stop it matching inside «112».
            If InStr(rec("happyhour"), "«" & idrec & "»", CompareMethod.Text) > 0 Then
                Check_Tariffe.Items.Add(rec("nome"), True)
            Else
                Check_Tariffe.Items.Add(rec("nome"), False)

            End If
        Loop
        Finally
            If rec IsNot Nothing Then rec.Close()
            ct.Close()
        End Try
    End Sub
    Private Sub Load_Record()
        If idrec > 0 Then
            '--Modifica
            Text = "Modifica HappyHour"
            Dim rec As New db_happyhour
            Dim arr As Array, I As Integer
            rec.Id = idrec
            rec.Rec_Find(frhome.var.Db_Conn, Nothing)
            '--
            T_NomeHappyHour.Text = rec.Nome
            ArrHH.Clear()
            ' Record_Base writes a tab after every value, so "a<tab>b<tab>" splits into a, b and
            ' an empty last element. Stopping at UBound - 1 drops that empty element.
            arr = Split(rec.Descrizione, vbTab)
            For I = 0 To UBound(arr) - 1
                ArrHH.Add(arr(I))
            Next
            ''
            AggiornaHappyHour()
        Else
            '--Nuovo
            Text = "Nuovo HappyHour"
            T_NomeHappyHour.Text = ""
        End If
    End Sub
    Private Sub AggiornaHappyHour()
        Dim I As Integer, S As String, temp As String
        Dim litem As ListViewItem
        Dim indexNum As Integer = 0
        Li_HappyHour.Items.Clear()
        '--
        S = ""
        ' Steps five entries at a time, one list row per schedule row.
        For I = 0 To ArrHH.Count - 1 Step 5
            S = ""
            temp = ArrHH(I)
            If InStr(temp, "«lun»", CompareMethod.Text) > 0 Then S += "Lu, "
            If InStr(temp, "«mar»", CompareMethod.Text) > 0 Then S += "Ma, "
            If InStr(temp, "«mer»", CompareMethod.Text) > 0 Then S += "Me, "
            If InStr(temp, "«gio»", CompareMethod.Text) > 0 Then S += "Gi, "
            If InStr(temp, "«ven»", CompareMethod.Text) > 0 Then S += "Ve, "
            If InStr(temp, "«sab»", CompareMethod.Text) > 0 Then S += "Sa, "
            If InStr(temp, "«dom»", CompareMethod.Text) > 0 Then S += "Do, "
            ' Drops the trailing ", ", so «lun»«mer» becomes "Lu, Me". A days string with no
            ' markers leaves S empty.
            If S > "" Then S = Mid(S, 1, Len(S) - 2)
            '
            litem = New ListViewItem
            litem.Text = S
            ' Turns HHMM text into HH:MM, e.g. "1830" becomes "18:30".
            litem.SubItems.Add(Mid(ArrHH(I + 1), 1, 2) & ":" & Mid(ArrHH(I + 1), 3, 2))
            litem.SubItems.Add(Mid(ArrHH(I + 2), 1, 2) & ":" & Mid(ArrHH(I + 2), 3, 2))
            ' The price is stored in cents: "250" is shown as 2.50, formatted with two decimals.
            litem.SubItems.Add("€ " & FormatNumber(0 + (ArrHH(I + 3) / 100), 2))
            litem.SubItems.Add(0 + ArrHH(I + 4))
            Li_HappyHour.Items.Add(litem)
        Next
    End Sub

    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        If Record_Check() Then
            Record_Save()
            If Not IsNothing(FrArc) Then FrArc.Rec_Find()
            Me.Close()
        End If
    End Sub
    Private Sub Btn_Annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Annulla.Click
        mody = False
        Me.Close()
    End Sub
    '-------CONTROLLO & SALVATAGGIO---------------------------------------------------------------------------
    Private Function Record_Check() As Boolean
        If Trim(T_NomeHappyHour.Text) = "" Then
            MessageBox.Show("Il campo NOME HAPPYHOUR è obbligatorio", "Errore Inserimento", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            T_NomeHappyHour.Focus()
            Return False
        End If
        ' Counts other records that already have this name. The record's own id is left out, so
        ' editing without renaming passes. A new record has idrec 0. Doubling the quotes keeps the
        ' name a valid SQL literal.
        If sub_db.Rec_Num(frhome.var.Db_Conn, "db_happyhour", "WHERE id <> " & idrec & " AND nome = '" & Replace(T_NomeHappyHour.Text.Trim, "'", "''") & "'", Nothing) > 0 Then
            MessageBox.Show("Il NOME HAPPYHOUR inserito è già in uso per un'altro happyhour.", "Errore Inserimento", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            T_NomeHappyHour.Focus()
            Return False
        End If
        '--
        If Li_HappyHour.Items.Count = 0 Then
            MessageBox.Show("Nessuna RIGA inserita nella struttura HappyHour", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        '--
        Return True
    End Function
    Private Sub Record_Save()
        '------INSERIMENTO DB----------------------------------------
        Dim rec As New db_happyhour
        '--Modifica
        If idrec > 0 Then
            rec = New db_happyhour
            rec.Id = idrec
            rec.Rec_Find(frhome.var.Db_Conn, Nothing)
            '--
            Record_Base(rec)
            rec.Rec_Mod(frhome.var.Db_Conn, Nothing)
        Else
            '--Inserimento
            rec = New db_happyhour
            Record_Base(rec)
            ' Rec_Add returns the new id, which is stored in idrec before Record_Tariffe runs, so
            ' the tariff markers use the real id and not 0.
            idrec = rec.Rec_Add(frhome.var.Db_Conn, True, Nothing)
        End If
        '--
        Record_Tariffe()
        ' Read by the caller after the form closes, to tell whether anything was saved.
        mody = True
        rec = Nothing
    End Sub
    Private Sub Record_Base(ByVal HH As db_happyhour)
        Dim I As Integer
        '--
        HH.Nome = T_NomeHappyHour.Text.Trim
        HH.Descrizione = ""
        ' Rebuilds the tab-terminated string that Load_Record splits back into ArrHH.
        For I = 0 To ArrHH.Count - 1
            HH.Descrizione += ArrHH(I) & vbTab
        Next
        HH.OnOff = 1
    End Sub
    Private Sub Record_Tariffe()
        Dim rec As New db_tariffe
        Dim I As Integer
        ' Rewrites every listed tariff: checked ones gain the «idrec» marker once, unchecked ones
        ' lose it. This also removes markers left by an earlier save.
        For I = 0 To Check_Tariffe.Items.Count - 1
            rec.Id = ArrTar(I)
            rec.Rec_Find(frhome.var.Db_Conn, Nothing)
            If Check_Tariffe.GetItemChecked(I) Then
                If InStr(rec.HappyHour, "«" & idrec & "»") = 0 Then rec.HappyHour += "«" & idrec & "»"
            Else
                rec.HappyHour = Replace(rec.HappyHour, "«" & idrec & "»", "", , , CompareMethod.Text)
            End If
            ' Replace on an empty string can give Nothing, so the field is reset to an empty
            ' string before Rec_Mod.
            If IsNothing(rec.HappyHour) Then rec.HappyHour = ""
            rec.Rec_Mod(frhome.var.Db_Conn, Nothing)
        Next
    End Sub
    '--------------MENU HH------------------------------------------------------------------------------------
    Private Sub Menu_HH_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_HH.Popup
        ' Edit and delete start disabled and are enabled only when the menu opens over the list
        ' with a row selected.
        Me.Menu_HH_Mod.Enabled = False
        Me.Menu_HH_Del.Enabled = False
        '--
        Select Case CType(sender, ContextMenu).SourceControl.Name
            Case Li_HappyHour.Name
                If Li_HappyHour.SelectedItems.Count > 0 Then
                    Me.Menu_HH_Mod.Enabled = True
                    Me.Menu_HH_Del.Enabled = True
                End If
        End Select
    End Sub
    Private Sub Menu_HH_Mod_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_HH_Mod.Click
        If Li_HappyHour.SelectedItems.Count > 0 Then
            Dim myindex As Integer = Li_HappyHour.SelectedItems.Item(0).Index
            Dim f As New Fr_Rec_PopHappyHour
            ' List index myindex maps to ArrHH entries myindex*5 through myindex*5+4.
            f.txt1 = ArrHH(0 + myindex * 5)
            f.txt2 = ArrHH(1 + myindex * 5)
            f.txt3 = ArrHH(2 + myindex * 5)
            f.txt4 = ArrHH(3 + myindex * 5)
            f.txt5 = ArrHH(4 + myindex * 5)
            f.ShowDialog()
            ' ArrHH is written back only when the popup reports a confirmed change, so cancelling
            ' leaves the row as it was.
            If f.mody Then
                ArrHH(0 + myindex * 5) = f.txt1
                ArrHH(1 + myindex * 5) = f.txt2
                ArrHH(2 + myindex * 5) = f.txt3
                ArrHH(3 + myindex * 5) = f.txt4
                ArrHH(4 + myindex * 5) = f.txt5
                AggiornaHappyHour()
            End If
        End If
    End Sub
    Private Sub Menu_HH_Del_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_HH_Del.Click
        If Li_HappyHour.SelectedItems.Count > 0 Then
            Dim myindex As Integer = Li_HappyHour.SelectedItems.Item(0).Index
            Dim r As DialogResult = MessageBox.Show("Volete Eliminare la riga selezionata?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If r = DialogResult.Yes Then
                ' Each RemoveAt shifts the later entries down, so removing at the same index five
                ' times deletes the whole row.
                ArrHH.RemoveAt(myindex * 5)
                ArrHH.RemoveAt(myindex * 5)
                ArrHH.RemoveAt(myindex * 5)
                ArrHH.RemoveAt(myindex * 5)
                ArrHH.RemoveAt(myindex * 5)
                AggiornaHappyHour()
            End If
        End If
        '--
    End Sub

    Private Sub Btn_AddRiga_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_AddRiga.Click
        Dim f As New Fr_Rec_PopHappyHour
        f.txt1 = ""
        f.txt2 = ""
        f.ShowDialog()
        If f.mody Then
            ' The five popup values are appended in row order, creating a new row at the end of
            ' ArrHH.
            ArrHH.Add(f.txt1)
            ArrHH.Add(f.txt2)
            ArrHH.Add(f.txt3)
            ArrHH.Add(f.txt4)
            ArrHH.Add(f.txt5)
            AggiornaHappyHour()
        End If
    End Sub

    Private Sub Li_HappyHour_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Li_HappyHour.DoubleClick
        ' Double-clicking edits the selected row in the same way as the Modifica menu item.
        If Li_HappyHour.SelectedItems.Count > 0 Then
            Dim myindex As Integer = Li_HappyHour.SelectedItems.Item(0).Index
            Dim f As New Fr_Rec_PopHappyHour
            f.txt1 = ArrHH(0 + myindex * 5)
            f.txt2 = ArrHH(1 + myindex * 5)
            f.txt3 = ArrHH(2 + myindex * 5)
            f.txt4 = ArrHH(3 + myindex * 5)
            f.txt5 = ArrHH(4 + myindex * 5)
            f.ShowDialog()
            If f.mody Then
                ArrHH(0 + myindex * 5) = f.txt1
                ArrHH(1 + myindex * 5) = f.txt2
                ArrHH(2 + myindex * 5) = f.txt3
                ArrHH(3 + myindex * 5) = f.txt4
                ArrHH(4 + myindex * 5) = f.txt5
                AggiornaHappyHour()
            End If
        End If
    End Sub
End Class
