''' <summary>
''' Fills an about box when it loads and leaves it on Ok. The title comes from
''' FrHome.var.InterTitolo and is reused in the window caption, the body comes from FrHome.pers_2,
''' and the link label opens a support web page. FrHome must be assigned before the form loads,
''' because Load reads it directly.
''' </summary>
Public Class Fr_VelriTec
    Public FrHome As Fr_Home

    Private Sub Fr_VelriTec_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        T_Titolo.Text = FrHome.var.InterTitolo
        Me.Text = "Informazioni su " & T_Titolo.Text

        ' A String compared with > "" is True for any non-empty value, so a Nothing or empty
        ' pers_2 falls back to the built-in notice and contact block.
        If FrHome.pers_2 > "" Then
            T_Info.Text = FrHome.pers_2
        Else
            T_Info.Text = "Avviso: questo programma è tutelato dalle leggi sul copyright e dalle disposizioni dei trattati internazionali. La riproduzione o distribuzione non autorizzata di questo programma, o di parte di esso, sarà perseguibile civilmente e penalmente." & vbCrLf & vbCrLf
            T_Info.Text &= "Esempio srl" & vbCrLf
            T_Info.Text &= "via Esempio 1" & vbCrLf
            T_Info.Text &= "00000 Città (XX) - Italy" & vbCrLf
            T_Info.Text &= "Tel: +39 000.0000000" & vbCrLf
            T_Info.Text &= "Fax: +39 000.0000001 " & vbCrLf
        End If
        ' Zero-length selections at position 0 keep either box from opening with its text
        ' highlighted.
        T_Titolo.SelectionStart = 0
        T_Titolo.SelectionLength = 0
        T_Info.SelectionStart = 0
        T_Info.SelectionLength = 0
    End Sub

    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("http://supporto.softhouse.example")
    End Sub
End Class
