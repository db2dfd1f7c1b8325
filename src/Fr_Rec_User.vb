' Edits or creates one server user record. On load, the form lists the two status choices and,
' when idrec is above zero, reads the user through Db_User and fills the boxes and one checkbox
' per permission tag found in the decrypted Chiavi string. On OK, Record_Check validates the input
' and checks that the USERID is unique. Record_Save then lets Record_Base copy the form into a
' Db_User and either updates the loaded record or adds a new one. When the edited user is the one
' logged in, the home form's permissions and menus are reloaded.
#Region " Imports "
Imports System.Data.OleDb
Imports System.Math
Imports System.Collections.ArrayList
#End Region

Partial Public Class Fr_Rec_User
    Inherits System.Windows.Forms.Form

#Region " Dichiarazioni  "
    ''' <summary>
    ''' Must be set before the form loads, because Load_Record, Record_Check and Record_Save all use
    ''' frhome.var.Db_Conn.
    ''' </summary>
    Public frhome As Fr_Home                 'Riferimento alla form Madre
    ''' <summary>
    ''' Optional; when set, its Rec_Find is run again after a save so its list shows the change.
    ''' </summary>
    Public FrArc As Fr_Arc_User
    ''' <summary>
    ''' Set True after a save and False on cancel.
    ''' </summary>
    Public mody As Boolean = False           'Indica se il record è stato modificata o no.
    ''' <summary>
    ''' Zero means a new record; after Rec_Add it holds the id that call returned.
    ''' </summary>
    Public idrec As Integer = 0              'ID del record
    Public ArrChiavi As New ArrayList        'Chiavi associate al record
#End Region

#Region " Form - Nuovo Tavolo Blocco "
    Private Sub Fr_New_User_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor

        ' The order matters: Load_Liste must fill Co_OnOff before Load_Record sets its
        ' SelectedIndex from the stored state.
        load_Lingua()    'Carica la lingua
        Load_Liste()     'Carica le modalità
        Load_Record()    'Carica i valori del record
        T_Nome.Focus()

        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region " Caricamento Dati "
    Private Sub load_Lingua()
    End Sub
    Private Sub Load_Liste()
        Co_OnOff.Items.Clear()
        Co_OnOff.Items.Add("Inattivo")
        Co_OnOff.Items.Add("Attivo")
        ' Index 0 is inactive and 1 is active, so a new user defaults to active; the index is
        ' saved directly as OnOff.
        Co_OnOff.SelectedIndex = 1
    End Sub
    Private Sub Load_Record()
        'Carica il Record 
        If idrec > 0 Then
            Me.Text = "Modifica Utente Server"
            '--- modifica
            Dim TmpChivai As String
            Dim User As New Db_User
            User.Id = idrec
            ' Fills the user's fields from the database by the Id set just above.
            User.Rec_Find(frhome.var.Db_Conn, Nothing)
            T_Nome.Text = User.Nome
            T_Uid.Text = User.UId
            ' Password boxes stay empty when editing; leaving them blank keeps the stored password
            ' (see Record_Base).
            T_Pwd1.Text = ""
            T_Pwd2.Text = ""
            ' Permissions are stored encrypted as one string of tags such as "<abb9><cli2>".
            TmpChivai = funz_txt.DecryptString128Bit(User.Chiavi, funz_txt.TipoCri.Pwd)
            ' CompareMethod.Text makes the search case-insensitive. The closing bracket in each
            ' tag keeps "<asp9>" from matching inside "<asp10>".
            If InStr(TmpChivai, "<abb9>", CompareMethod.Text) > 0 Then
                Check_Abb9.Checked = True
            Else
                Check_Abb9.Checked = False
            End If
            If InStr(TmpChivai, "<asp9>", CompareMethod.Text) > 0 Then
                Check_Asp9.Checked = True
            Else
                Check_Asp9.Checked = False
            End If
            If InStr(TmpChivai, "<cas1>", CompareMethod.Text) > 0 Then
                Check_Cas1.Checked = True
            Else
                Check_Cas1.Checked = False
            End If
            If InStr(TmpChivai, "<cas9>", CompareMethod.Text) > 0 Then
                Check_Cas9.Checked = True
            Else
                Check_Cas9.Checked = False
            End If
            If InStr(TmpChivai, "<cli1>", CompareMethod.Text) > 0 Then
                Check_Cli1.Checked = True
            Else
                Check_Cli1.Checked = False
            End If
            If InStr(TmpChivai, "<cli2>", CompareMethod.Text) > 0 Then
                Check_Cli2.Checked = True
            Else
                Check_Cli2.Checked = False
            End If
            If InStr(TmpChivai, "<cli3>", CompareMethod.Text) > 0 Then
                Check_Cli3.Checked = True
            Else
                Check_Cli3.Checked = False
            End If
            If InStr(TmpChivai, "<cli9>", CompareMethod.Text) > 0 Then
                Check_Cli9.Checked = True
            Else
                Check_Cli9.Checked = False
            End If
            If InStr(TmpChivai, "<opz9>", CompareMethod.Text) > 0 Then
                Check_Opz9.Checked = True
            Else
                Check_Opz9.Checked = False
            End If
            If InStr(TmpChivai, "<pos9>", CompareMethod.Text) > 0 Then
                Check_Pos9.Checked = True
            Else
                Check_Pos9.Checked = False
            End If
            If InStr(TmpChivai, "<pre1>", CompareMethod.Text) > 0 Then
                Check_Pre1.Checked = True
            Else
                Check_Pre1.Checked = False
            End If
            If InStr(TmpChivai, "<reg9>", CompareMethod.Text) > 0 Then
                Check_Reg9.Checked = True
            Else
                Check_Reg9.Checked = False
            End If
            If InStr(TmpChivai, "<sic9>", CompareMethod.Text) > 0 Then
                Check_Sic9.Checked = True
            Else
                Check_Sic9.Checked = False
            End If
            If InStr(TmpChivai, "<tar9>", CompareMethod.Text) > 0 Then
                Check_Tar9.Checked = True
            Else
                Check_Tar9.Checked = False
            End If
            If InStr(TmpChivai, "<usr9>", CompareMethod.Text) > 0 Then
                Check_Usr9.Checked = True
            Else
                Check_Usr9.Checked = False
            End If
            If InStr(TmpChivai, "<ser9>", CompareMethod.Text) > 0 Then
                Check_Ser9.Checked = True
            Else
                Check_Ser9.Checked = False
            End If
            If InStr(TmpChivai, "<asp10>", CompareMethod.Text) > 0 Then
                Check_Asp10.Checked = True
            Else
                Check_Asp10.Checked = False
            End If

            'Stato utente
            Co_OnOff.SelectedIndex = User.OnOff
            '------------------------------------------------------------
            User = Nothing
        Else
            Me.Text = "Nuovo Utente Server"
            '---nuovo record 
            T_Nome.Text = ""
            T_Uid.Text = ""
            T_Pwd1.Text = ""
            T_Pwd2.Text = ""
        End If
    End Sub
#End Region

#Region " Funzioni varie "
    'Seleziona tutto il testo nella Box nel Got_focus
    Private Sub T_xxx_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T_Nome.GotFocus
        ' A length of 1000 selects the whole text of any box up to that size.
        CType(sender, TextBox).SelectionStart = 0
        CType(sender, TextBox).SelectionLength = 1000
    End Sub
    'Consente l'introduzione e la modifica delle box ALFANUMERICHE
    Private Sub T_xxx_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles T_Uid.KeyPress, T_Pwd1.KeyPress, T_Pwd2.KeyPress
        ' Keystrokes in the USERID and both password boxes are filtered through
        ' funz_base.Text_AlfaNumeric.
        funz_base.Text_AlfaNumeric(CType(sender, TextBox), e)
    End Sub
    'pulsanti
    Private Sub Btn_Ok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        ' Nothing is saved unless every check passes; on failure the form stays open with focus on
        ' the faulty box.
        If Record_Check() = True Then
            'Salva Record
            Record_Save()
            'Ricarica
            If IsNothing(FrArc) = False Then FrArc.Rec_Find()    'Esegue nuovamente l'interrogazione
            ' The archive list is requeried before this form closes.
            Me.Close()                           'Esce
        End If
    End Sub
    Private Sub Btn_Annulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Annulla.Click
        mody = False
        Me.Close()                               'Annulla Torna indietro
    End Sub
#End Region

#Region " Salva Dati "
    Private Function Record_Check() As Boolean
        If T_Nome.Text.Trim = "" Then
            ' Checks run in order and stop at the first failure, so only one message appears at a
            ' time.
            MessageBox.Show("Il campo NOME UTENTE è obbligatorio.", "Errore Inserimento", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            T_Nome.Focus()
            Return False
        ElseIf T_Uid.Text.Trim = "" Then
            MessageBox.Show("Il campo USERID è obbligatorio.", "Errore Inserimento", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            T_Uid.Focus()
            Return False
        ElseIf idrec = 0 And T_Pwd1.Text.Trim = "" Then
            MessageBox.Show("Il campo PASSWORD è obbligatorio.", "Errore Inserimento", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            T_Pwd1.Focus()
            Return False
        ElseIf T_Pwd1.Text.Trim <> T_Pwd2.Text.Trim Then
            MessageBox.Show("I campi PASSWORD non sonouguale.", "Errore Inserimento", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            T_Pwd1.Focus()
            Return False
        End If
        Dim User As New Db_User
        'verifica uid in database
        Dim QUId As String = "WHERE id <> " & idrec & " AND uid = '" & Replace(T_Uid.Text.Trim, "'", "''") & "'"
        Dim Num As Integer = sub_db.Rec_Num(frhome.var.Db_Conn, "db_user", QUId, Nothing)

        ' Any other row with the same uid blocks the save.
        If Num > 0 Then
            MessageBox.Show("la USERID inserita è già in uso per un'altro Utente Server.", "Errore Inserimento", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            T_Uid.Focus()
            Return False
        Else
            Return True
        End If
    End Function
    'Salva il record
    Private Sub Record_Save()
        Dim User As New Db_User

        If idrec > 0 Then
            ' When editing, the stored record is read first, so fields that Record_Base leaves
            ' alone, such as Pwd when no new password is typed, keep their values through Rec_Mod.
            User = New Db_User
            '--- modifica
            User.Id = idrec
            User.Rec_Find(frhome.var.Db_Conn, Nothing)
            'Record
            Call Record_Base(User)
            User.Rec_Mod(frhome.var.Db_Conn, Nothing)
            ' Editing the logged-in user changes the running session: permissions are replaced
            ' with the new decrypted tag string, then the buttons and menus are rebuilt.
            If idrec = frhome.var.Login_Id Then
                frhome.var.Login_Permessi = funz_txt.DecryptString128Bit(User.Chiavi, funz_txt.TipoCri.Pwd)
                frhome.load_Button()
                frhome.Menu_Enable()
            End If
        Else
            User = New Db_User
            '---nuovo record
            Call Record_Base(User)
            ' The new id is kept in idrec, so a later save from this form would update this record
            ' instead of adding another.
            idrec = User.Rec_Add(frhome.var.Db_Conn, True, Nothing)   'True = Nuovo record
        End If
        mody = True
        User = Nothing
    End Sub
    'Valorizza il record
    Private Sub Record_Base(ByVal Usr As Db_User)
        'Valori
        Usr.Nome = T_Nome.Text.Trim
        Usr.UId = T_Uid.Text.Trim
        ' A new user always gets an encrypted password. An edited user gets one only when text was
        ' typed.
        If idrec = 0 Then
            Usr.Pwd = funz_txt.EncryptString128Bit(T_Pwd1.Text.Trim, funz_txt.TipoCri.Pwd)
            ' Any new password expires 180 days after now, stored as an eight-digit yyyyMMdd
            ' string.
            Usr.Pwd_Scadenza = Format(DateAdd(DateInterval.Day, 180, Now), "yyyyMMdd")
        Else
            If T_Pwd1.Text.Trim > "" Then
                Usr.Pwd = funz_txt.EncryptString128Bit(T_Pwd1.Text.Trim, funz_txt.TipoCri.Pwd)
                Usr.Pwd_Scadenza = Format(DateAdd(DateInterval.Day, 180, Now), "yyyyMMdd")
            End If
        End If

        ' The tag string is rebuilt from empty each time, so unchecking a box removes its tag.
        ' With only Abb9 and Cli2 checked, it becomes "<abb9><cli2>".
        Usr.Chiavi = ""
        If Check_Abb9.Checked = True Then
            Usr.Chiavi &= "<abb9>"
        End If
        If Check_Asp9.Checked = True Then
            Usr.Chiavi &= "<asp9>"
        End If
        If Check_Cas1.Checked = True Then
            Usr.Chiavi &= "<cas1>"
        End If
        If Check_Cas9.Checked = True Then
            Usr.Chiavi &= "<cas9>"
        End If
        If Check_Cli1.Checked = True Then
            Usr.Chiavi &= "<cli1>"
        End If
        If Check_Cli2.Checked = True Then
            Usr.Chiavi &= "<cli2>"
        End If
        If Check_Cli3.Checked = True Then
            Usr.Chiavi &= "<cli3>"
        End If
        If Check_Cli9.Checked = True Then
            Usr.Chiavi &= "<cli9>"
        End If
        If Check_Opz9.Checked = True Then
            Usr.Chiavi &= "<opz9>"
        End If
        If Check_Pos9.Checked = True Then
            Usr.Chiavi &= "<pos9>"
        End If
        If Check_Pre1.Checked = True Then
            Usr.Chiavi &= "<pre1>"
        End If
        If Check_Reg9.Checked = True Then
            Usr.Chiavi &= "<reg9>"
        End If
        If Check_Sic9.Checked = True Then
            Usr.Chiavi &= "<sic9>"
        End If
        If Check_Tar9.Checked = True Then
            Usr.Chiavi &= "<tar9>"
        End If
        ' Ser9 is added before Usr9 here, unlike the load order. Load_Record searches for each tag
        ' on its own, so the order doesn't affect reading.
        If Check_Ser9.Checked = True Then
            Usr.Chiavi &= "<ser9>"
        End If
        If Check_Usr9.Checked = True Then
            Usr.Chiavi &= "<usr9>"
        End If
        If Check_Asp10.Checked = True Then
            Usr.Chiavi &= "<asp10>"
        End If
        ' Encrypted with the same TipoCri.Pwd mode that Load_Record and Record_Save use to
        ' decrypt.
        Usr.Chiavi = funz_txt.EncryptString128Bit(Usr.Chiavi, funz_txt.TipoCri.Pwd)

        Usr.Logo = L_Img.Text
        ' Stores the combo index, so 0 means inactive and 1 means active.
        Usr.OnOff = Co_OnOff.SelectedIndex
    End Sub
#End Region

End Class
