''' <summary>
''' Edits the client options kept in FrOpz.FrHome.opz: a privacy title and body in three languages
''' (slot 0 Italian, 1 English, 2 German), a card flag and the righe_pwd value. The owner must set
''' FrOpz before calling Opzioni_Load, which copies the stored values into the controls.
''' Opzioni_Check then guards Opzioni_Save, which writes the controls back. The three radio buttons
''' show one language's title and body at a time. The restore button overwrites the stored texts
''' with sw_opz defaults and reloads the form.
''' </summary>
Public Class Opz_Cli_03
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Every method that reads or writes options goes through FrOpz.FrHome.opz, so this must be
    ''' assigned before any of them runs.
    ''' </summary>
    Public FrOpz As Fr_Option
    Public mody As Boolean = False

#Region " Codice generato da Progettazione Windows Form "

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

    End Sub

#End Region

    Private Sub Opz_Cli_03_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    Public Sub Opzioni_Load()
        ' Setting Checked raises CheckedChanged only when the value changes, so the visibility
        ' lines below still set the Italian view when the button was already checked.
        Radio_Ita.Checked = True
        T_PrivacyTitolo_Ita.Text = FrOpz.FrHome.opz.Clienti_Privacy_Titolo(0)
        T_Privacy_Ita.Text = FrOpz.FrHome.opz.Clienti_Privacy_Corpo(0)

        T_PrivacyTitolo_Ing.Text = FrOpz.FrHome.opz.Clienti_Privacy_Titolo(1)
        T_Privacy_Ing.Text = FrOpz.FrHome.opz.Clienti_Privacy_Corpo(1)

        T_PrivacyTitolo_Ger.Text = FrOpz.FrHome.opz.Clienti_Privacy_Titolo(2)
        T_Privacy_Ger.Text = FrOpz.FrHome.opz.Clienti_Privacy_Corpo(2)

        T_PrivacyTitolo_Ita.Visible = True
        T_Privacy_Ita.Visible = True
        T_PrivacyTitolo_Ing.Visible = False
        T_Privacy_Ing.Visible = False
        T_PrivacyTitolo_Ger.Visible = False
        T_Privacy_Ger.Visible = False


        ' Only the exact value "S" ticks the box; any other value, empty included, leaves it
        ' clear.
        If FrOpz.FrHome.opz.Clienti_Tessera = "S" Then Chk_tessera.Checked = True Else Chk_tessera.Checked = False

        ' An empty stored value is replaced with 280 in the options themselves before it is shown.
        If FrOpz.FrHome.opz.righe_pwd = "" Then FrOpz.FrHome.opz.righe_pwd = 280

        T_Righe.Text = FrOpz.FrHome.opz.righe_pwd
    End Sub

    ''' <summary>
    ''' Only the Italian title and body are required, and the first empty one gets the focus. The
    ''' English and German fields may stay blank.
    ''' </summary>
    Public Function Opzioni_Check() As Boolean
        'controllo sui campi
        If T_PrivacyTitolo_Ita.Text.Trim = "" Then
            MessageBox.Show("Il TITOLO PRIVACY non è stato inserito", "errore salvataggio cliente", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            T_PrivacyTitolo_Ita.Focus()
            Return False
        End If

        If T_Privacy_Ita.Text.Trim = "" Then
            MessageBox.Show("Il Testo Privacy non è stato inserito", "errore salvataggio cliente", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            T_Privacy_Ita.Focus()
            Return False
        End If

        Return True
    End Function

    Public Sub Opzioni_Save()

        ' A blank Italian field keeps the previously stored text instead of saving an empty one.
        If T_PrivacyTitolo_Ita.Text.Trim > "" Then FrOpz.FrHome.opz.Clienti_Privacy_Titolo(0) = T_PrivacyTitolo_Ita.Text.Trim
        If T_Privacy_Ita.Text.Trim > "" Then FrOpz.FrHome.opz.Clienti_Privacy_Corpo(0) = T_Privacy_Ita.Text.Trim

        If T_PrivacyTitolo_Ita.Text.Trim > "" Then FrOpz.FrHome.opz.Clienti_Privacy_Titolo(1) = T_PrivacyTitolo_Ing.Text.Trim
        If T_Privacy_Ita.Text.Trim > "" Then FrOpz.FrHome.opz.Clienti_Privacy_Corpo(1) = T_Privacy_Ing.Text.Trim

        If T_PrivacyTitolo_Ita.Text.Trim > "" Then FrOpz.FrHome.opz.Clienti_Privacy_Titolo(2) = T_PrivacyTitolo_Ger.Text.Trim
        If T_Privacy_Ita.Text.Trim > "" Then FrOpz.FrHome.opz.Clienti_Privacy_Corpo(2) = T_Privacy_Ger.Text.Trim


        ' Writes "S" or an empty string, the same values that Opzioni_Load reads back.
        If Chk_tessera.Checked Then
            FrOpz.FrHome.opz.Clienti_Tessera = "S"
        Else
            FrOpz.FrHome.opz.Clienti_Tessera = ""
        End If

        ' The text is stored exactly as typed, and Opzioni_Check does not look at it.
        FrOpz.FrHome.opz.righe_pwd = T_Righe.Text
    End Sub

    ''' <summary>
    ''' The defaults go straight into the options without waiting for a save. The reload also
    ''' re-reads the card flag and righe_pwd, so unsaved edits in those controls are lost.
    ''' </summary>
    Private Sub Btn_Ripristina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ripristina.Click
        FrOpz.FrHome.opz.Clienti_Privacy_Titolo(0) = sw_opz.Testo_Privacy_Titolo_Ita()
        FrOpz.FrHome.opz.Clienti_Privacy_Corpo(0) = sw_opz.Testo_Privacy_Corpo_Ita()

        FrOpz.FrHome.opz.Clienti_Privacy_Titolo(1) = sw_opz.Testo_Privacy_Titolo_Ing()
        FrOpz.FrHome.opz.Clienti_Privacy_Corpo(1) = sw_opz.Testo_Privacy_Corpo_Ing()

        FrOpz.FrHome.opz.Clienti_Privacy_Titolo(2) = sw_opz.Testo_Privacy_Titolo_Ger()
        FrOpz.FrHome.opz.Clienti_Privacy_Corpo(2) = sw_opz.Testo_Privacy_Corpo_Ger()

        ' Reloads the controls with the restored texts and switches the view back to Italian.
        Opzioni_Load()
    End Sub

    ''' <summary>
    ''' Each radio handler acts only when its own button becomes checked. The event from the button
    ''' being unchecked does nothing, so exactly one language pair stays visible.
    ''' </summary>
    Private Sub Radio_Ita_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio_Ita.CheckedChanged
        If Radio_Ita.Checked = True Then
            T_PrivacyTitolo_Ita.Visible = True
            T_Privacy_Ita.Visible = True
            T_PrivacyTitolo_Ing.Visible = False
            T_Privacy_Ing.Visible = False
            T_PrivacyTitolo_Ger.Visible = False
            T_Privacy_Ger.Visible = False
        End If
    End Sub

    Private Sub Radio_Ing_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio_Ing.CheckedChanged
        If Radio_Ing.Checked = True Then
            T_PrivacyTitolo_Ita.Visible = False
            T_Privacy_Ita.Visible = False
            T_PrivacyTitolo_Ing.Visible = True
            T_Privacy_Ing.Visible = True
            T_PrivacyTitolo_Ger.Visible = False
            T_Privacy_Ger.Visible = False
        End If
    End Sub

    Private Sub Radio_Ger_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio_Ger.CheckedChanged
        If Radio_Ger.Checked = True Then
            T_PrivacyTitolo_Ita.Visible = False
            T_Privacy_Ita.Visible = False
            T_PrivacyTitolo_Ing.Visible = False
            T_Privacy_Ing.Visible = False
            T_PrivacyTitolo_Ger.Visible = True
            T_Privacy_Ger.Visible = True
        End If
    End Sub

End Class
