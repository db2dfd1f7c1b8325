''' <summary>
''' Collects two amounts and reports the outcome in the public mody flag: Registra sets it True and
''' closes only when both boxes hold numbers, Annulla sets it False, and closing the window any
''' other way leaves it unchanged.
''' </summary>
Public Class Fr_Importo
    Public FrHome As Fr_Home
    Public mody As Boolean

    Private Sub Fr_Importo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        Registra()
    End Sub

    Private Sub Btn_Annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Annulla.Click
        mody = False
        Me.Close()
    End Sub

    Private Sub Registra()

        ' An empty or non-numeric entry shows an error, refocuses that box and keeps the form
        ' open; the second box is checked only once the first passes.
        If T_Importo_1.Text.Trim = "" Or Not IsNumeric(T_Importo_1.Text.Trim) Then
            MsgBox("Importo inserito non è valido", 16)
            T_Importo_1.Focus()
            Exit Sub
        End If

        If T_Importo_2.Text.Trim = "" Or Not IsNumeric(T_Importo_2.Text.Trim) Then
            MsgBox("Importo inserito non è valido", 16)
            T_Importo_2.Focus()
            Exit Sub
        End If

        mody = True
        Me.Close()
    End Sub

    Private Sub T_xxx_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles T_Importo_2.KeyPress, T_Importo_1.KeyPress
        funz_base.Text_Numeric(sender, e, False, True)
    End Sub
End Class
