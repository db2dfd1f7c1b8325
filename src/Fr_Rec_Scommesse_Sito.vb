' Edits one stored record that describes how to log in to and out of a betting site: its name,
' main page, domains, frame names, form method, the names of the user and password fields, and the
' submit button type and name. Load first requires the "<cli" permission. It then fills the fixed
' choice lists and either shows the record chosen by idrec or clears every field for a new one. OK
' validates the fields, then updates or inserts the record over one OleDb connection and asks the
' calling list form to refresh itself. Closing the form by any route clears the home form's
' reference to it.
Imports System.Data.OleDb

Public Class Fr_Rec_Scommesse_Sito
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Must be set before the form loads, because Load reads the permission string and the
    ''' connection string through it.
    ''' </summary>
    Public FrHome As Fr_Home 'form chiamante
    ''' <summary>
    ''' Optional. When it is set, the list form is re-queried after a successful save.
    ''' </summary>
    Public FrArc As Fr_Rec_Scommesse 'forn chiamante
    Public mody As Boolean = False
    ''' <summary>
    ''' A value of zero or less opens a blank record for insertion, and a positive value loads that
    ''' record for editing. After an insert it holds the id that Rec_Add returned.
    ''' </summary>
    Public idrec As Integer = 0

    Private ArrTar As New ArrayList
    Private ArrAbb As New ArrayList
    Private ArrSic As New ArrayList

    Private Sub Fr_Rec_Scommesse_Sito_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor

        ' InStr returns 0 when the text is absent, and CompareMethod.Text makes the match
        ' case-insensitive, so "<CLI" also grants access.
        If InStr(FrHome.Var.Login_Permessi, "<cli", CompareMethod.Text) = 0 Then
            Me.Close()
            Exit Sub
        End If

        load_Lingua()

        ' Load_Liste must run first. Load_Record picks entries by position, so item order fixes
        ' the meaning of each index: POST=0, GET=1, and Input=0, Image=1, Form=2, then Javascript=3
        ' for login, or Redirect=3 and Javascript=4 for logout.
        Load_Liste()
        Load_Record()

        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Runs on every close, whether from OK, Annulla or the failed permission check in Load.
    ''' </summary>
    Private Sub Fr_Rec_Clienti_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        FrHome.FrmRecBet = Nothing
    End Sub

    Private Sub load_Lingua()
    End Sub

    Private Sub Load_Liste()

        Co_Login_Azione.Items.Clear()
        Co_Login_Azione.Items.Add("POST")
        Co_Login_Azione.Items.Add("GET")
        Co_Login_Azione.SelectedIndex = 0

        Co_Login_Btn.Items.Clear()
        Co_Login_Btn.Items.Add("Input")
        Co_Login_Btn.Items.Add("Image")
        Co_Login_Btn.Items.Add("Form")
        Co_Login_Btn.Items.Add("Javascript")
        Co_Login_Btn.SelectedIndex = 0

        Co_Logout_Azione.Items.Clear()
        Co_Logout_Azione.Items.Add("POST")
        Co_Logout_Azione.Items.Add("GET")
        Co_Logout_Azione.SelectedIndex = 0

        Co_Logout_Btn.Items.Clear()
        Co_Logout_Btn.Items.Add("Input")
        Co_Logout_Btn.Items.Add("Image")
        Co_Logout_Btn.Items.Add("Form")
        Co_Logout_Btn.Items.Add("Redirect")
        Co_Logout_Btn.Items.Add("Javascript")
        Co_Logout_Btn.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Fills the controls from the database record for idrec, or resets them when there is no
    ''' record. It runs after Load_Liste, so every SelectedIndex it sets already exists.
    ''' </summary>
    Private Sub Load_Record()
        If idrec > 0 Then
            Me.Text = "Wellavel - Modifica Sito Scommesse"

            Dim Bet As New db_scommesse
            Bet.Id = idrec
            Bet.Rec_Find(FrHome.Var.Db_Conn, Nothing)
            T_Nome.Text = Bet.Nome
            T_Url.Text = Bet.Url
            T_Domini.Text = Bet.Domini

            T_Login_Frame.Text = Bet.Login_Frame
            ' The stored value is lowercased before matching. For example, "GET" becomes "get" and
            ' selects index 1, and any unknown value falls back to POST at index 0.
            Select Case Bet.Login_Azione.ToLower
                Case "post"
                    Co_Login_Azione.SelectedIndex = 0
                Case "get"
                    Co_Login_Azione.SelectedIndex = 1
                Case Else
                    Co_Login_Azione.SelectedIndex = 0
            End Select

            T_Login_Uid.Text = Bet.Login_Uid
            T_Login_Pwd.Text = Bet.Login_Pwd

            ' Record_Base stores the lowercased item text, so a saved "Javascript" comes back as
            ' "javascript" and selects index 3 again.
            Select Case Bet.Login_Btn_Tipo.ToLower
                Case "input"
                    Co_Login_Btn.SelectedIndex = 0
                Case "image"
                    Co_Login_Btn.SelectedIndex = 1
                Case "form"
                    Co_Login_Btn.SelectedIndex = 2
                Case "javascript"
                    Co_Login_Btn.SelectedIndex = 3
                Case Else
                    Co_Login_Btn.SelectedIndex = 0
            End Select

            T_Login_Btn.Text = Bet.Login_Btn_Nome


            T_Logout_Frame.Text = Bet.Logout_Frame

            Select Case Bet.Logout_Azione.ToLower
                Case "post"
                    Co_Logout_Azione.SelectedIndex = 0
                Case "get"
                    Co_Logout_Azione.SelectedIndex = 1
                Case Else
                    Co_Logout_Azione.SelectedIndex = 0
            End Select

            ' The logout list has Redirect at index 3, which moves Javascript to index 4. This
            ' differs from the login list.
            Select Case Bet.Logout_Btn_Tipo.ToLower
                Case "input"
                    Co_Logout_Btn.SelectedIndex = 0
                Case "image"
                    Co_Logout_Btn.SelectedIndex = 1
                Case "form"
                    Co_Logout_Btn.SelectedIndex = 2
                Case "redirect"
                    Co_Logout_Btn.SelectedIndex = 3
                Case "javascript"
                    Co_Logout_Btn.SelectedIndex = 4
                Case Else
                    Co_Logout_Btn.SelectedIndex = 0
            End Select

            T_Logout_Btn.Text = Bet.Logout_Btn_Nome

            Bet = Nothing

        Else
            ' The combos are reset to index 0 as well, so Record_Base always finds a selected item
            ' for a new record.
            Me.Text = "Wellavel - Nuovo Sito Scommesse"

            T_Nome.Text = ""
            T_Url.Text = ""
            T_Domini.Text = ""
            T_Login_Frame.Text = ""
            Co_Login_Azione.SelectedIndex = 0
            T_Login_Uid.Text = ""
            T_Login_Pwd.Text = ""
            Co_Login_Btn.SelectedIndex = 0
            T_Login_Btn.Text = ""
            T_Logout_Frame.Text = ""
            Co_Logout_Azione.SelectedIndex = 0
            Co_Logout_Btn.SelectedIndex = 0
            T_Logout_Btn.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' If validation fails, the form stays open with focus on the first empty field. The list form
    ''' is refreshed only after Record_Save returns, so an exception from the save skips both the
    ''' refresh and the close.
    ''' </summary>
    Private Sub Btn_Ok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        If Record_Check() = True Then
            Record_Save()
            If Not IsNothing(FrArc) Then
                FrArc.Rec_Find()
            End If
            Me.Close()
        End If
    End Sub

    Private Sub Btn_Annulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Annulla.Click
        mody = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks the fields in a fixed order and stops at the first one that is empty after trimming,
    ''' so a field of only spaces counts as empty. Domini and the two frame fields may stay blank.
    ''' </summary>
    Private Function Record_Check() As Boolean

        If T_Nome.Text.Trim = "" Then
            MessageBox.Show("Il campo NOME è obbligatorio", "errore salvataggio cliente", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            T_Nome.Focus()
            Return False
        End If

        If T_Url.Text.Trim = "" Then
            MessageBox.Show("Il campo PAGINA PRINCIPALE è obbligatorio", "errore salvataggio cliente", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            T_Url.Focus()
            Return False
        End If

        If T_Login_Uid.Text.Trim = "" Then
            MessageBox.Show("Il campo LOGIN - NOME CAMPO USERID è obbligatorio", "errore salvataggio cliente", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            T_Login_Uid.Focus()
            Return False
        End If

        If T_Login_Pwd.Text.Trim = "" Then
            MessageBox.Show("Il campo LOGIN - NOME CAMPO PASSWORD è obbligatorio", "errore salvataggio cliente", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            T_Login_Pwd.Focus()
            Return False
        End If

        If T_Login_Btn.Text.Trim = "" Then
            MessageBox.Show("Il campo LOGIN - NOME BOTTONE è obbligatorio", "errore salvataggio cliente", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            T_Login_Btn.Focus()
            Return False
        End If

        If T_Logout_Btn.Text.Trim = "" Then
            MessageBox.Show("Il campo LOGOUT - NOME BOTTONE/PAGINA REDIRECT è obbligatorio", "errore salvataggio cliente", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            T_Logout_Btn.Focus()
            Return False
        End If

        Return True

    End Function
    ''' <summary>
    ''' Opens one connection and passes it to both the load and the update, or to the insert. The
    ''' Finally block closes it even when a database call throws, and the exception still reaches
    ''' Btn_Ok_Click.
    ''' </summary>
    Private Sub Record_Save()

        Dim Bet As New db_scommesse

        Dim tmp_conn As New OleDbConnection(FrHome.Var.Db_Conn)
        tmp_conn.Open()
        Try
        If idrec > 0 Then
            ' Builds the object from idrec over the shared connection before the form values are
            ' copied onto it.
            Bet = New db_scommesse(FrHome.Var.Db_Conn, idrec, tmp_conn)
            'modifica
            Record_Base(Bet)
            Bet.Rec_Mod(FrHome.Var.Db_Conn, tmp_conn)

        Else
            Bet = New db_scommesse
            'inserimento
            Record_Base(Bet)
            ' Saves the returned id so that a second save from the same form instance would update
            ' the record instead of inserting it again.
            idrec = Bet.Rec_Add(FrHome.Var.Db_Conn, True, tmp_conn)
        End If
        Bet = Nothing
        Finally
            tmp_conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the trimmed text fields onto the record. For each combo it stores the selected item's
    ''' text in lowercase, which is the form the Select Case blocks in Load_Record expect.
    ''' </summary>
    Private Sub Record_Base(ByVal Bet As db_scommesse)
        Bet.Nome = T_Nome.Text.Trim
        Bet.Url = T_Url.Text.Trim
        Bet.Domini = T_Domini.Text.Trim
        Bet.Login_Frame = T_Login_Frame.Text.Trim
        Bet.Login_Azione = Co_Login_Azione.SelectedItem.ToString.ToLower
        Bet.Login_Uid = T_Login_Uid.Text.Trim
        Bet.Login_Pwd = T_Login_Pwd.Text.Trim
        Bet.Login_Btn_Tipo = Co_Login_Btn.SelectedItem.ToString.ToLower
        Bet.Login_Btn_Nome = T_Login_Btn.Text.Trim

        Bet.Logout_Frame = T_Logout_Frame.Text.Trim
        Bet.Logout_Azione = Co_Logout_Azione.SelectedItem.ToString.ToLower
        Bet.Logout_Btn_Tipo = Co_Logout_Btn.SelectedItem.ToString.ToLower
        Bet.Logout_Btn_Nome = T_Logout_Btn.Text.Trim
    End Sub

End Class
