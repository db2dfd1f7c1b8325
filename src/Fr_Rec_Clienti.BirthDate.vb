Partial Public Class Fr_Rec_Clienti
    Inherits System.Windows.Forms.Form

    '###############################################################################
    '#                                                                             #
    '#      Rilevamento data Nascita                                               #
    '#                                                                             #
    '###############################################################################
    Private Sub T_DataNascita_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T_DataNascita.ValueChanged
        Dim gruppo As Integer
        ' DateDiff by year counts calendar years crossed, not full years lived, so one year is
        ' taken off while this year's birthday has not yet been reached.
        gruppo = DateDiff(DateInterval.Year, T_DataNascita.Value, Now)
        If T_DataNascita.Value.Date.AddYears(gruppo) > Now.Date Then gruppo -= 1
        Co_Filtri.Text = gruppo_nome(gruppo)
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim frFind As Fr_FindGenitore
        frFind = New Fr_FindGenitore
        frFind.Fr_Home = FrHome
        frFind.Icon = Me.FrHome.Icon
        frFind.ShowDialog()
        Dim nome_genitore As String
        nome_genitore = frFind.genitore
        ' Only a non-empty choice replaces the note. Closing the search without picking keeps the
        ' existing text.
        If nome_genitore > "" Then
            T_Note_2.Text = frFind.genitore
        End If
        frFind.Dispose()
    End Sub
End Class
