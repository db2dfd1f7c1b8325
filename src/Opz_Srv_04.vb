Public Class Opz_Srv_04
    ''' <summary>
    ''' FrOpz must be assigned before Opzioni_Load or Opzioni_Save run, because both reach the
    ''' stored values through FrOpz.FrHome.opz.
    ''' </summary>
    Public FrOpz As Fr_Option
    Public mody As Boolean = False

    Private Sub Opz_Srv_03_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    Sub Opzioni_Load()
        ' Each decrypted value goes into both the entry box and its confirmation box, so an
        ' untouched pair matches and passes Opzioni_Check.
        T_Pws_Sblocco_1.Text = DecryptString128Bit(FrOpz.FrHome.opz.Postazioni_Sblocco, TipoCri.Pwd)
        T_Pws_Sblocco_2.Text = DecryptString128Bit(FrOpz.FrHome.opz.Postazioni_Sblocco, TipoCri.Pwd)
        T_Pws_Dati_1.Text = DecryptString128Bit(FrOpz.FrHome.opz.Postazioni_Autentificazione, TipoCri.Pwd)
        T_Pws_Dati_2.Text = DecryptString128Bit(FrOpz.FrHome.opz.Postazioni_Autentificazione, TipoCri.Pwd)
    End Sub

    Function Opzioni_Check() As Boolean
        ' The match check runs only when the first box holds non-blank text, so a blank first box
        ' passes even if the second box is filled.
        If T_Pws_Sblocco_1.Text.Trim > "" Then
            If T_Pws_Sblocco_1.Text.Trim <> T_Pws_Sblocco_2.Text.Trim Then
                MessageBox.Show("Password Sblocco non compaciano", "errore inserimento dati", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                T_Pws_Sblocco_1.Focus()
                Return False
            End If
        End If

        If T_Pws_Dati_1.Text.Trim > "" Then
            If T_Pws_Dati_1.Text.Trim <> T_Pws_Dati_2.Text.Trim Then
                MessageBox.Show("Password Autorizzazione Dati non compaciano", "errore inserimento dati", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                T_Pws_Dati_1.Focus()
                Return False
            End If
        End If

        Return True
    End Function

    Sub Opzioni_Save()
        ' Blank boxes leave the stored encrypted value unchanged, and this method does not compare
        ' the two boxes itself.
        If T_Pws_Sblocco_1.Text.Trim > "" Then
            FrOpz.FrHome.opz.Postazioni_Sblocco = EncryptString128Bit(Trim(T_Pws_Sblocco_1.Text), TipoCri.Pwd)
        End If

        If T_Pws_Dati_1.Text.Trim > "" Then
            FrOpz.FrHome.opz.Postazioni_Autentificazione = EncryptString128Bit(Trim(T_Pws_Dati_1.Text), TipoCri.Pwd)
        End If
    End Sub

    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        ' Only the home form's refresh is called here; Opzioni_Save is not invoked by this
        ' handler.
        Me.FrOpz.FrHome.aggiorna_postazioni_opt()
    End Sub
End Class
