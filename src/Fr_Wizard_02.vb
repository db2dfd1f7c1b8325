''' <summary>
''' Collects an administrator user id and password plus two further confirmed passwords, checks
''' them, and stores them. Btn_Next validates each field and its confirmation box in turn, stopping
''' at the first failure, and only when all pass asks the owning FrWiz to show the next step; Back
''' and Cancel also just hand a step number to FrWiz. save_Valori writes one user record and three
''' option rows through FrHome.var.Db_Conn, so FrHome and FrWiz must be assigned before these
''' methods run. Each write updates the record when its loaded Id is above zero and otherwise adds a
''' new one.
''' </summary>
Public Class Fr_Wizard_02
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region

    Public FrHome As Fr_Home
    Public FrWiz As Fr_Wizard

    ''' <summary>
    ''' Fixed position of this page in the wizard; Next and Back send 3 and 1 from it.
    ''' </summary>
    Private _step As Integer = 2

    Private Sub Fr_Wizard_05_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub load_Valori()
        ' PASSWORDz
        T_UserId.Text = "Admin"
        ' Moves the cursor into the user id box so the preset value can be edited at once.
        T_UserId.Focus()


    End Sub
    Public Sub save_Valori()

        Dim objX As db_option
        ' Loaded with the key 1; an Id above zero is taken to mean that record exists and is
        ' updated, otherwise a new one is added below.
        Dim oUsr As New db_user(FrHome.var.Db_Conn, 1, Nothing)


        If oUsr.Id > 0 Then
            oUsr.Nome = "Amministratore"
            oUsr.UId = T_UserId.Text.Trim
            oUsr.Pwd = EncryptString128Bit(Trim(T_Pwd.Text), funz_txt.TipoCri.Pwd)
            ' Expiry falls four months after the current time, stored as eight-digit yyyyMMdd
            ' text.
            oUsr.Pwd_Scadenza = Format(DateAdd(DateInterval.Month, 4, Now), "yyyyMMdd")
            oUsr.Chiavi = "<pos9><reg9><cas9><pre1><usr9><cli9><sic9><tar9><abb9><opz9><asp9><ser9>"
            ' Overwrites the literal key string with its encrypted form, so only the encrypted
            ' text reaches Rec_Mod.
            oUsr.Chiavi = EncryptString128Bit(oUsr.Chiavi, funz_txt.TipoCri.Pwd)
            oUsr.OnOff = 1

            oUsr.Rec_Mod(FrHome.var.Db_Conn, Nothing)
        Else

            ' A fresh object replaces the failed lookup so Rec_Add starts from an empty record;
            ' the field values match the update branch.
            oUsr = New db_user()
            oUsr.Nome = "Amministratore"
            oUsr.UId = T_UserId.Text.Trim
            oUsr.Pwd = EncryptString128Bit(Trim(T_Pwd.Text), funz_txt.TipoCri.Pwd)
            oUsr.Pwd_Scadenza = Format(DateAdd(DateInterval.Month, 4, Now), "yyyyMMdd")
            oUsr.Chiavi = "<pos9><reg9><cas9><pre1><usr9><cli9><sic9><tar9><abb9><opz9><asp9><ser9>"
            oUsr.Chiavi = EncryptString128Bit(oUsr.Chiavi, funz_txt.TipoCri.Pwd)
            oUsr.OnOff = 1
            oUsr.Rec_Add(FrHome.var.Db_Conn, True, Nothing)

        End If

        '--- parametri ---------------------------------------------------------------------------------
        objX = New db_option(FrHome.var.Db_Conn, "WHERE titolo = 'postazioni_sblocco'", Nothing)
        ' Same update-or-add pattern as the user, keyed by the titolo value in the WHERE clause.
        If objX.Id > 0 Then
            objX.Valore = EncryptString128Bit(T_PwdClient.Text.Trim, funz_txt.TipoCri.Pwd)
            objX.Rec_Mod(FrHome.var.Db_Conn, Nothing)
        Else
            objX = New db_option()
            objX.Titolo = "postazioni_sblocco"
            objX.Valore = EncryptString128Bit(T_PwdClient.Text.Trim, funz_txt.TipoCri.Pwd)
            objX.Rec_Add(FrHome.var.Db_Conn, False, Nothing)
        End If
        objX = New db_option(FrHome.var.Db_Conn, "WHERE titolo = 'postazioni_consentidati'", Nothing)
        If objX.Id > 0 Then
            ' Unlike the other two options, this value is stored unencrypted as the number 1.
            objX.Valore = 1
            objX.Rec_Mod(FrHome.var.Db_Conn, Nothing)
        Else
            objX = New db_option()
            objX.Titolo = "postazioni_consentidati"
            objX.Valore = 1
            objX.Rec_Add(FrHome.var.Db_Conn, False, Nothing)
        End If
        objX = New db_option(FrHome.var.Db_Conn, "WHERE titolo = 'postazioni_dati'", Nothing)
        If objX.Id > 0 Then
            objX.Valore = EncryptString128Bit(T_PwdDati.Text.Trim, funz_txt.TipoCri.Pwd)
            objX.Rec_Mod(FrHome.var.Db_Conn, Nothing)
        Else
            objX = New db_option()
            objX.Titolo = "postazioni_dati"
            objX.Valore = EncryptString128Bit(T_PwdDati.Text.Trim, funz_txt.TipoCri.Pwd)
            objX.Rec_Add(FrHome.var.Db_Conn, False, Nothing)
        End If


    End Sub

    Private Sub Btn_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Next.Click
        '------------------------------------------------------
        If Len(Trim(T_UserId.Text)) < 5 Or Len(Trim(T_UserId.Text)) > 16 Then
            MessageBox.Show("La UserId contiene caratteri non validi, il valore deve essere un testo AlfaNumerico (0-9; A-Z; a-z)", "Velritec.2006", MessageBoxButtons.OK)
            T_UserId.Focus()
            Exit Sub
        End If
        If Len(Trim(T_Pwd.Text)) < 5 Or Len(Trim(T_Pwd.Text)) > 16 Then
            MessageBox.Show("La Password contiene caratteri non validi, il valore deve essere un testo AlfaNumerico (0-9; A-Z; a-z)", "Velritec.2006", MessageBoxButtons.OK)
            T_Pwd.Focus()
            Exit Sub
        Else
            ' The confirmation is compared only once the length check passes, and both sides are
            ' trimmed, so a trailing space typed in one box does not cause a mismatch.
            If Not Trim(T_Pwd.Text) = Trim(T_Pwd2.Text) Then
                MsgBox("Le Password Amministratore digitate non corrispondono, Ridigitate le Password in entrambe le caselle.")
                T_Pwd.Focus()
                Exit Sub
            End If
        End If
        If Len(Trim(T_PwdClient.Text)) < 5 Or Len(Trim(T_PwdClient.Text)) > 16 Then
            MessageBox.Show("La Password di Sblocco Client deve avere minimo 5 e massiimo 16caratteri", "Velritec.2006", MessageBoxButtons.OK)
            T_PwdClient.Focus()
            Exit Sub
        Else
            If Not Trim(T_PwdClient.Text) = Trim(T_PwdClient2.Text) Then
                MsgBox("Le Password di Sblocco Client digitate non corrispondono, Ridigitate le Password in entrambe le caselle.")
                T_PwdClient.Focus()
                Exit Sub
            End If
        End If
        If Len(Trim(T_PwdDati.Text)) < 5 Or Len(Trim(T_PwdDati.Text)) > 16 Then
            MessageBox.Show("La Password di Autentificazione Dati deve avere minimo 5 e massiimo 16caratteri", "Velritec.2006", MessageBoxButtons.OK)
            T_PwdDati.Focus()
            Exit Sub
        Else
            If Not Trim(T_PwdDati.Text) = Trim(T_PwdDati2.Text) Then
                MsgBox("Le Password di Autentificazione Dati digitate non corrispondono, Ridigitate le Password in entrambe le caselle.")
                T_PwdDati.Focus()
                Exit Sub
            End If
        End If

        ' Sets the wizard's step and shows it with the same value, 3, keeping FrWiz's counter in
        ' line with the displayed page.
        FrWiz._step = Me._step + 1
        FrWiz._ViewStep(Me._step + 1)
    End Sub

    Private Sub Btn_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Back.Click
        FrWiz._step = Me._step - 1
        FrWiz._ViewStep(Me._step - 1)
    End Sub

    Private Sub Btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cancel.Click
        ' Cancel sends 99 instead of a neighbouring step number.
        FrWiz._step = 99
        FrWiz._ViewStep(99)
    End Sub


    Private Sub T_UserId_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T_UserId.TextChanged

    End Sub
    ''' <summary>
    ''' One handler serves all seven text boxes, passing each keystroke's sender and arguments to
    ''' Text_AlfaNumeric.
    ''' </summary>
    Private Sub T_xxx_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles T_Pwd.KeyPress, T_UserId.KeyPress, T_PwdClient.KeyPress, T_Pwd2.KeyPress, T_PwdClient2.KeyPress, T_PwdDati2.KeyPress, T_PwdDati.KeyPress

        Text_AlfaNumeric(sender, e)

    End Sub
End Class
