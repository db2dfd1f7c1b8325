' Edits one service record in an OleDb database, along with the links between that service and the
' tariffs. On load, the form fills a checklist of all tariffs. When idrec is positive it also
' shows the record's name and the amount pairs decoded from its Descrizione field; when idrec is
' zero it starts with defaults. Each amount is stored as a whole number of hundredths and shown as
' an integer box plus a two-digit box. Saving validates the name, writes the record, then rewrites
' each tariff's servizi field so it holds the «id» marker when its box is checked and drops it
' when not, and sets mody for the caller.
Imports System.Data.OleDb

Public Class Fr_Rec_Servizi
    ''' <summary>
    ''' Parent form supplying var.Db_Conn, the OleDb connection string passed to every database call
    ''' here; it must be set before the form loads.
    ''' </summary>
    Public FrHome As Fr_Home
    ''' <summary>
    ''' Optional list form; when set, its Rec_Find is called after a successful save.
    ''' </summary>
    Public FrArc As Fr_Arc_Servizi
    ''' <summary>
    ''' Set True by Record_Save and False by Cancel, so the caller can read it after the form closes
    ''' to know whether data was written.
    ''' </summary>
    Public mody As Boolean = False
    ''' <summary>
    ''' Id of the service being edited; 0 means a new record, and Record_Save replaces 0 with the id
    ''' returned by Rec_Add.
    ''' </summary>
    Public idrec As Integer = 0
    ''' <summary>
    ''' Tariff ids in the same order as the Check_Tariffe items, so item index a maps to ArrTar(a);
    ''' Load_Liste fills both in one loop.
    ''' </summary>
    Dim ArrTar As ArrayList = New ArrayList

    Private Sub Fr_Rec_Servizi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor

        load_Lingua()
        Load_Liste()
        Load_Record()
        T_NomeServizio.Focus()

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub load_Lingua()

    End Sub

    Private Sub Load_Liste()
        Dim Db_conn As New OleDb.OleDbConnection(FrHome.var.Db_Conn)
        Db_conn.Open()
        Dim appcmd As New OleDbCommand("SELECT * FROM db_tariffe ORDER BY nome", Db_conn)
        Dim AppDTR As OleDbDataReader = appcmd.ExecuteReader(CommandBehavior.CloseConnection)
        Check_Tariffe.Items.Clear()
        ArrTar.Clear()
        Do While AppDTR.Read
            ArrTar.Add(AppDTR("id"))
            ' Looks for this service's marker in the tariff's servizi text. The guillemets delimit
            ' the id, so with idrec 7 the text "«3»«7»" matches but "«17»" does not. For a new
            ' record idrec is 0, so a box starts ticked only if a «0» marker is present.
            If InStr(AppDTR("servizi"), "«" & idrec & "»", CompareMethod.Text) > 0 Then
                Check_Tariffe.Items.Add(AppDTR("nome"), True)
            Else
                Check_Tariffe.Items.Add(AppDTR("nome"), False)
            End If
        Loop
        Db_conn.Close()
    End Sub

    Private Sub Load_Record()
        If idrec > 0 Then
            Me.Text = "InterBiblio - Modifica Servizio"
            Dim Ser As New db_servizi
            Ser.Id = idrec
            Ser.Rec_Find(FrHome.var.Db_Conn, Nothing)
            T_NomeServizio.Text = Ser.Nome

            ' Descrizione holds key TAB value TAB pairs as written by Record_Base. The trailing
            ' tab makes Split yield an extra empty last element, and stopping at UBound-1 keeps
            ' arr(a+1) in range. For example, "a3b" TAB "150" TAB splits into {"a3b","150",""},
            ' UBound is 2, and only a=0 is visited.
            Dim arr As Array = Split(Ser.Descrizione, vbTab, -1, CompareMethod.Text)
            For a As Integer = 0 To UBound(arr) - 1 Step 2
                ' Keys are matched case-insensitively, and unknown keys are ignored. Boxes whose
                ' key is absent are not set by this loop.
                Select Case LCase(arr(a))
                    Case "a3c"
                        ' The value is in hundredths: its last two digits go to the _2 box and the
                        ' rest to the _1 box. Lengths 0 to 2 mean less than one unit, so _1 is "0"
                        ' and _2 is zero-padded to two digits; for example, "5" shows as 0 and 05.
                        Select Case Len(arr(a + 1))
                            Case 0
                                T_A3C_1.Text = "0"
                                T_A3C_2.Text = "00"
                            Case 1
                                T_A3C_1.Text = "0"
                                T_A3C_2.Text = "0" & arr(a + 1)
                            Case 2
                                T_A3C_1.Text = "0"
                                T_A3C_2.Text = arr(a + 1)
                            Case Else
                                ' For example, "1250" gives Mid(...,1,2) = "12" for T_A3C_1 and
                                ' Mid(...,3,2) = "50" for T_A3C_2. Adding 0.0 turns the leading
                                ' part into a number before it goes back to text, so leading zeros
                                ' are dropped.
                                T_A3C_1.Text = 0.0 + Mid(arr(a + 1), 1, Len(arr(a + 1)) - 2)
                                T_A3C_2.Text = Mid(arr(a + 1), Len(arr(a + 1)) - 1, 2)
                        End Select
                    Case "a3b"
                        ' The same split is repeated for each remaining key, each writing its own
                        ' pair of boxes.
                        Select Case Len(arr(a + 1))
                            Case 0
                                T_A3Bn_1.Text = "0"
                                T_A3Bn_2.Text = "00"
                            Case 1
                                T_A3Bn_1.Text = "0"
                                T_A3Bn_2.Text = "0" & arr(a + 1)
                            Case 2
                                T_A3Bn_1.Text = "0"
                                T_A3Bn_2.Text = arr(a + 1)
                            Case Else
                                T_A3Bn_1.Text = 0.0 + Mid(arr(a + 1), 1, Len(arr(a + 1)) - 2)
                                T_A3Bn_2.Text = Mid(arr(a + 1), Len(arr(a + 1)) - 1, 2)
                        End Select
                    Case "a4c"
                        Select Case Len(arr(a + 1))
                            Case 0
                                T_A4C_1.Text = "0"
                                T_A4C_2.Text = "00"
                            Case 1
                                T_A4C_1.Text = "0"
                                T_A4C_2.Text = "0" & arr(a + 1)
                            Case 2
                                T_A4C_1.Text = "0"
                                T_A4C_2.Text = arr(a + 1)
                            Case Else
                                T_A4C_1.Text = 0.0 + Mid(arr(a + 1), 1, Len(arr(a + 1)) - 2)
                                T_A4C_2.Text = Mid(arr(a + 1), Len(arr(a + 1)) - 1, 2)
                        End Select
                    Case "a4b"
                        Select Case Len(arr(a + 1))
                            Case 0
                                T_A4Bn_1.Text = "0"
                                T_A4Bn_2.Text = "00"
                            Case 1
                                T_A4Bn_1.Text = "0"
                                T_A4Bn_2.Text = "0" & arr(a + 1)
                            Case 2
                                T_A4Bn_1.Text = "0"
                                T_A4Bn_2.Text = arr(a + 1)
                            Case Else
                                T_A4Bn_1.Text = 0.0 + Mid(arr(a + 1), 1, Len(arr(a + 1)) - 2)
                                T_A4Bn_2.Text = Mid(arr(a + 1), Len(arr(a + 1)) - 1, 2)
                        End Select
                    Case "a5c"
                        Select Case Len(arr(a + 1))
                            Case 0
                                T_A5C_1.Text = "0"
                                T_A5C_2.Text = "00"
                            Case 1
                                T_A5C_1.Text = "0"
                                T_A5C_2.Text = "0" & arr(a + 1)
                            Case 2
                                T_A5C_1.Text = "0"
                                T_A5C_2.Text = arr(a + 1)
                            Case Else
                                T_A5C_1.Text = 0.0 + Mid(arr(a + 1), 1, Len(arr(a + 1)) - 2)
                                T_A5C_2.Text = Mid(arr(a + 1), Len(arr(a + 1)) - 1, 2)
                        End Select
                    Case "a5b"
                        Select Case Len(arr(a + 1))
                            Case 0
                                T_A5Bn_1.Text = "0"
                                T_A5Bn_2.Text = "00"
                            Case 1
                                T_A5Bn_1.Text = "0"
                                T_A5Bn_2.Text = "0" & arr(a + 1)
                            Case 2
                                T_A5Bn_1.Text = "0"
                                T_A5Bn_2.Text = arr(a + 1)
                            Case Else
                                T_A5Bn_1.Text = 0.0 + Mid(arr(a + 1), 1, Len(arr(a + 1)) - 2)
                                T_A5Bn_2.Text = Mid(arr(a + 1), Len(arr(a + 1)) - 1, 2)
                        End Select
                    Case "ax"
                        Select Case Len(arr(a + 1))
                            Case 0
                                T_Ax_1.Text = "0"
                                T_Ax_2.Text = "00"
                            Case 1
                                T_Ax_1.Text = "0"
                                T_Ax_2.Text = "0" & arr(a + 1)
                            Case 2
                                T_Ax_1.Text = "0"
                                T_Ax_2.Text = arr(a + 1)
                            Case Else
                                T_Ax_1.Text = 0.0 + Mid(arr(a + 1), 1, Len(arr(a + 1)) - 2)
                                T_Ax_2.Text = Mid(arr(a + 1), Len(arr(a + 1)) - 1, 2)
                        End Select
                End Select
            Next
            Ser = Nothing
        Else
            ' For a new record every amount pair starts at 0 and 00, which Record_Base would store
            ' as 0.
            Me.Text = "VelriTec - Nuovo Servizio"
            T_NomeServizio.Text = ""
            T_A3C_1.Text = "0"
            T_A3C_2.Text = "00"
            T_A3Bn_1.Text = "0"
            T_A3Bn_2.Text = "00"
            T_A4C_1.Text = "0"
            T_A4C_2.Text = "00"
            T_A4Bn_1.Text = "0"
            T_A4Bn_2.Text = "00"
            T_A5C_1.Text = "0"
            T_A5C_2.Text = "00"
            T_A5Bn_1.Text = "0"
            T_A5Bn_2.Text = "00"
            T_Ax_1.Text = "0"
            T_Ax_2.Text = "00"
        End If
    End Sub

    Private Sub T_xxx_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles T_A3C_1.KeyPress, _
                  T_A3C_2.KeyPress, T_A3Bn_1.KeyPress, T_A3Bn_2.KeyPress, T_A4C_1.KeyPress, _
                  T_A4C_2.KeyPress, T_A4Bn_1.KeyPress, T_A4Bn_2.KeyPress, T_A5C_1.KeyPress, _
                  T_A5C_2.KeyPress, T_A5Bn_1.KeyPress, T_A5Bn_2.KeyPress, T_Ax_1.KeyPress, T_Ax_2.KeyPress
        ' All fourteen amount boxes share one key filter through the Text_Numeric helper.
        Text_Numeric(sender, e, False, True)
    End Sub

    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        ' The record is saved only if validation passes; otherwise the form stays open with focus
        ' on the name box.
        If Record_Check() = True Then
            Record_Save()
            ' The list is refreshed after the save so that it reads the new data.
            If Not IsNothing(FrArc) Then FrArc.Rec_Find()
            Me.Close()
        End If
    End Sub

    Private Sub Btn_Annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Annulla.Click
        ' Cancel reports no change to the caller.
        mody = False
        Me.Close()
    End Sub

    Private Function Record_Check() As Boolean
        ' The name is required after trimming surrounding spaces.
        If Trim(T_NomeServizio.Text) = "" Then
            MessageBox.Show("Il campo NOME SERVIZIO è obbligatorio", "Errore Inserimento", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            T_NomeServizio.Focus()
            Return False
        Else
            ' Counts other services with the same trimmed name; excluding id = idrec lets an
            ' edited record keep its own name. Single quotes are doubled so the name fits inside
            ' the SQL string literal.
            If Rec_Num(FrHome.var.Db_Conn, "db_servizi", "WHERE id <> " & idrec & " AND nome = '" & Replace(T_NomeServizio.Text.Trim, "'", "''") & "'", Nothing) > 0 Then
                MessageBox.Show("Il NOME SERVIZIO inserito è già in uso per un'altra tariffa.", "Errore Inserimento", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                T_NomeServizio.Focus()
                Return False
            End If
        End If
        Return True
    End Function

    Private Sub Record_Save()
        Dim Ser As New db_servizi
        ' The edit path starts from the stored record rather than a blank object before Rec_Mod
        ' writes it back.
        If idrec > 0 Then
            Ser = New db_servizi
            Ser.Id = idrec
            Ser.Rec_Find(FrHome.var.Db_Conn, Nothing)
            Record_Base(Ser)
            Ser.Rec_Mod(FrHome.var.Db_Conn, Nothing)
        Else
            Ser = New db_servizi
            Record_Base(Ser)
            ' Rec_Add's return value becomes idrec, which Record_Tariffe then uses to build the
            ' markers, so this must happen before Record_Tariffe runs.
            idrec = Ser.Rec_Add(FrHome.var.Db_Conn, True, Nothing)
        End If
        ' Runs on both paths, so the tariff links follow the checklist after every save.
        Record_Tariffe()
        mody = True

        Ser = Nothing
    End Sub

    Private Sub Record_Base(ByVal Ser As db_servizi)
        Ser.Nome = T_NomeServizio.Text.Trim
        Ser.Descrizione = ""
        Dim Riga As Single

        ' The integer and fraction boxes are joined with a comma as the decimal separator, so
        ' IsNumeric and CDbl read the result under the current culture's rules. Text that does not
        ' parse is stored as 0 instead.
        If IsNumeric(T_A3Bn_1.Text & "," & T_A3Bn_2.Text) = True Then
            ' The whole joined text is what gets converted into Riga.
            ' For example, "1" and "50" give 1,50, which becomes 150 hundredths.
            Riga = 0.0 + CDbl(T_A3Bn_1.Text & "," & T_A3Bn_2.Text)
            ' Int drops anything below one hundredth, so fraction digits beyond the second are
            ' lost: 1 and 505 give 1.505, which is stored as 150.
            Riga = Int(Riga * 100)
            ' Every key and value is followed by a tab, which is why Load_Record's loop stops one
            ' short of UBound.
            Ser.Descrizione &= "a3b" & vbTab & Riga & vbTab
        Else
            Ser.Descrizione &= "a3b" & vbTab & 0 & vbTab
        End If
        ' The same conversion is repeated for each remaining amount. Keys are written in the order
        ' a3b, a3c, a4b, a4c, a5b, a5c, ax, but Load_Record does not depend on that order.
        If IsNumeric(T_A3C_1.Text & "," & T_A3C_2.Text) = True Then
            Riga = 0.0 + CDbl(T_A3C_1.Text & "," & T_A3C_2.Text)
            Riga = Int(Riga * 100)
            Ser.Descrizione &= "a3c" & vbTab & Riga & vbTab
        Else
            Ser.Descrizione &= "a3c" & vbTab & 0 & vbTab
        End If
        If IsNumeric(T_A4Bn_1.Text & "," & T_A4Bn_2.Text) = True Then
            Riga = 0.0 + CDbl(T_A4Bn_1.Text & "," & T_A4Bn_2.Text)
            Riga = Int(Riga * 100)
            Ser.Descrizione &= "a4b" & vbTab & Riga & vbTab
        Else
            Ser.Descrizione &= "a4b" & vbTab & 0 & vbTab
        End If
        If IsNumeric(T_A4C_1.Text & "," & T_A4C_2.Text) = True Then
            Riga = 0.0 + CDbl(T_A4C_1.Text & "," & T_A4C_2.Text)
            Riga = Int(Riga * 100)
            Ser.Descrizione &= "a4c" & vbTab & Riga & vbTab
        Else
            Ser.Descrizione &= "a4c" & vbTab & 0 & vbTab
        End If
        If IsNumeric(T_A5Bn_1.Text & "," & T_A5Bn_2.Text) = True Then
            Riga = 0.0 + CDbl(T_A5Bn_1.Text & "," & T_A5Bn_2.Text)
            Riga = Int(Riga * 100)
            Ser.Descrizione &= "a5b" & vbTab & Riga & vbTab
        Else
            Ser.Descrizione &= "a5b" & vbTab & 0 & vbTab
        End If
        If IsNumeric(T_A5C_1.Text & "," & T_A5C_2.Text) = True Then
            Riga = 0.0 + CDbl(T_A5C_1.Text & "," & T_A5C_2.Text)
            Riga = Int(Riga * 100)
            Ser.Descrizione &= "a5c" & vbTab & Riga & vbTab
        Else
            Ser.Descrizione &= "a5c" & vbTab & 0 & vbTab
        End If
        If IsNumeric(T_Ax_1.Text & "," & T_Ax_2.Text) = True Then
            Riga = 0.0 + CDbl(T_Ax_1.Text & "," & T_Ax_2.Text)
            Riga = Int(Riga * 100)
            Ser.Descrizione &= "ax" & vbTab & Riga & vbTab
        Else
            Ser.Descrizione &= "ax" & vbTab & 0 & vbTab
        End If

        ' OnOff is set to 1 on every save, for new and edited records alike.
        Ser.OnOff = 1
    End Sub

    Private Sub Record_Tariffe()
        Dim Tar As New db_tariffe
        ' Every tariff in the list is loaded and written back, whether or not its box changed.
        For a As Integer = 0 To Check_Tariffe.Items.Count - 1
            ' This relies on ArrTar being in the same order as the checklist items.
            Tar.Id = ArrTar(a)
            Tar.Rec_Find(FrHome.var.Db_Conn, Nothing)
            If Check_Tariffe.GetItemChecked(a) = True Then
                ' The marker is added only if it is missing, so saving twice never duplicates it;
                ' with idrec 7, Servizi "«3»" becomes "«3»«7»".
                If InStr(Tar.Servizi, "«" & idrec & "»", CompareMethod.Binary) = 0 Then
                    Tar.Servizi &= "«" & idrec & "»"
                End If
            Else
                ' An unchecked box removes every occurrence of the marker; if none is present, the
                ' text stays unchanged.
                Tar.Servizi = Replace(Tar.Servizi, "«" & idrec & "»", "", , , CompareMethod.Text)
            End If
            Tar.Rec_Mod(FrHome.var.Db_Conn, Nothing)
        Next
    End Sub

    Private Sub T_A3C_1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T_A3C_1.TextChanged

    End Sub
End Class
