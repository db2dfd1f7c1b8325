' Dialog that creates or edits one db_sicurezza security setting. On load it fills the OS and
' drive checklists together with the parallel token lists ArrOs and ArrDri, and the program-policy
' combo. When idrec is positive it then reads that record into the controls. Ok validates the
' name, saves (update or insert), sets mody, refreshes FrArc if one is set, and closes. FrHome
' must be assigned before loading an existing record or pressing Ok, because both use its database
' connection.
Option Strict Off
Option Explicit On 

Public Class Fr_Rec_Sicurezza
    Inherits System.Windows.Forms.Form

    Public FrHome As Fr_Home
    Public FrArc As Fr_Arc_Sicurezza
    ''' <summary>
    ''' Set to True after a successful save and False on cancel.
    ''' </summary>
    Public mody As Boolean = False
    ''' <summary>
    ''' Zero means a new record; a positive value selects the record to edit. After an insert it
    ''' holds the new id.
    ''' </summary>
    Public idrec As Int32 = 0
    ''' <summary>
    ''' Each token sits at the same index as its item in Check_Os (ArrDri matches Check_Drive), so
    ''' both lists must stay aligned.
    ''' </summary>
    Private ArrOs As New ArrayList
    Private ArrDri As New ArrayList

    Private Sub Fr_Rec_Sicurezza_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor = Cursors.WaitCursor
        load_Lingua()
        ' Lists load before the record because Load_Record checks checklist items and sets the
        ' combo index.
        Load_Liste()
        Load_Record()
        T_NomeSicurezza.Focus()
        Cursor = Cursors.Default
    End Sub

    Private Sub load_Lingua()
    End Sub

    Private Sub Load_Liste()
        load_Os(ArrOs, Check_Os)
        load_Drive(ArrDri, Check_Drive)
        Co_Processi.Items.Clear()
        ' Each item's position is saved as the first character of Software, so reordering these
        ' items changes the meaning of stored records.
        Co_Processi.Items.Add("Consenti tutti i Programmi")
        Co_Processi.Items.Add("Consenti tutti i Programmi Eccetto:")
        Co_Processi.Items.Add("Consenti solo i Seguenti Programmi:")
        Co_Processi.SelectedIndex = 0
    End Sub

    Private Sub Load_Record()
        If idrec > 0 Then
            Text = "Modifica Impostazione di Sicurezza"

            Dim Sic As New db_sicurezza
            Sic.Id = idrec
            Sic.Rec_Find(FrHome.Var.Db_Conn, Nothing)

            '----- Valorizzo Pannello Generico
            T_NomeSicurezza.Text = Sic.Nome
            Dim i As Integer, x As Integer
            For i = 0 To Check_Os.Items.Count - 1
                ' A case-insensitive substring search: an item is checked when its token appears
                ' anywhere in Attivi.
                If InStr(Sic.Attivi, ArrOs(i), CompareMethod.Text) > 0 Then
                    Check_Os.SetItemChecked(i, True)
                Else
                    Check_Os.SetItemChecked(i, False)
                End If
            Next

            For x = 0 To Check_Drive.Items.Count - 1
                If InStr(Sic.Attivi, ArrDri(x), CompareMethod.Text) > 0 Then
                    Check_Drive.SetItemChecked(x, True)
                Else
                    Check_Drive.SetItemChecked(x, False)
                End If
            Next

            ' Software holds the policy index followed by the program list. For example,
            ' "1notepad.exe" selects item 1 and shows "notepad.exe". A non-digit first character
            ' falls back to item 0 but still drops that character.
            If IsNumeric(Mid(Sic.Software, 1, 1)) Then
                Co_Processi.SelectedIndex = CInt(Mid(Sic.Software, 1, 1))
                T_Programmi.Text = Mid(Sic.Software, 2)
            Else
                Co_Processi.SelectedIndex = 0
                T_Programmi.Text = Mid(Sic.Software, 2)
            End If

            Sic = Nothing
        Else
            Text = "Nuova Impostazione di Sicurezza"

            T_NomeSicurezza.Text = ""
            T_Programmi.Text = ""

        End If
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

    Private Function Record_Check() As Boolean
        If Trim(T_NomeSicurezza.Text) = "" Then
            MessageBox.Show("Il campo NOME IMPOSTAZIONE DI SICUREZZA è obbligatorio", "Errore Inserimento", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            T_NomeSicurezza.Focus()
            Return False
        Else
            ' The search excludes the current id, so a record can keep its own name. For a new
            ' record idrec is 0, so every row is compared. Single quotes are doubled for the SQL
            ' literal.
            If Rec_Num(FrHome.Var.Db_Conn, "db_sicurezza", "WHERE id <> " & idrec & " AND nome = '" & Replace(T_NomeSicurezza.Text.Trim, "'", "''") & "'", Nothing) > 0 Then
                MessageBox.Show("Il NOME IMPOSTAZIONE DI SICUREZZA inserito è già in uso per un'altra tariffa.", "Errore Inserimento", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                T_NomeSicurezza.Focus()
                Return False
            Else
                Return True
            End If
        End If
    End Function

    Private Sub Record_Save()
        Dim Sic As New db_sicurezza

        If idrec > 0 Then
            Sic = New db_sicurezza
            Sic.Id = idrec
            Sic.Rec_Find(FrHome.Var.Db_Conn, Nothing)
            Record_Base(Sic)
            Sic.Rec_Mod(FrHome.Var.Db_Conn, Nothing)
        Else
            Sic = New db_sicurezza
            Record_Base(Sic)
            ' Keeping the returned id means any later save updates this row instead of inserting a
            ' duplicate.
            idrec = Sic.Rec_Add(FrHome.Var.Db_Conn, True, Nothing)
        End If
        mody = True
        Sic = Nothing
    End Sub

    Private Sub Record_Base(ByVal Sic As db_sicurezza)

        '----- Valorizzo Pannello Generico
        Sic.Nome = T_NomeSicurezza.Text.Trim

        ' Attivi is rebuilt from the checked tokens, OS first and then drives, joined with no
        ' separator.
        Sic.Attivi = ""
        Dim i As Integer, x As Integer
        For i = 0 To Check_Os.Items.Count - 1
            If Check_Os.GetItemChecked(i) Then
                Sic.Attivi &= ArrOs(i)
            End If
        Next
        For x = 0 To Check_Drive.Items.Count - 1
            If Check_Drive.GetItemChecked(x) Then
                Sic.Attivi &= ArrDri(x)
            End If
        Next

        ' For example, index 2 with "a.exe" gives "2a.exe", which Load_Record splits back apart.
        Sic.Software = Co_Processi.SelectedIndex & T_Programmi.Text.Trim

        Sic.OnOff = 1
    End Sub

    Private Sub Co_Processi_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Co_Processi.SelectedIndexChanged
        Select Case Co_Processi.SelectedIndex
            Case 0
                ' Disabling the box keeps its text, and Record_Base still saves that text.
                T_Programmi.Enabled = False
            Case 1, 2
                T_Programmi.Enabled = True
        End Select
    End Sub

End Class
