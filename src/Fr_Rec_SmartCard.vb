' Edits a smart card's deposit as two amount boxes, whole units and hundredths. When idsc is
' positive, the load handler fills the boxes, the expiry date and the password from the
' db_smartcard record. Registra validates both boxes and joins them into caparra, counted in
' hundredths. It then sets mody to True and closes the form. Cancel sets mody to False instead, so
' mody and caparra carry the result once the form closes.
Imports System.Data.OleDb

Public Class Fr_Rec_SmartCard
    Public FrHome As Fr_Home
    Public mody As Boolean = False
    Public caparra As Integer = 0
    Public idsc As Integer = 0

    Private Sub Fr_Rec_SmartCard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.idsc > 0 Then
            ' The record is read only when idsc is positive; otherwise every box keeps its
            ' designer value.
            Dim objrecord As New db_smartcard(FrHome.Var.Db_Conn, Me.idsc, Nothing)
            If objrecord.Caparra <> 0 Then
                ' Example: 1234 gives 12 and "34". For -1234, Fix gives -12 and Abs keeps the
                ' hundredths at "34", so the sign is held only in T_Valuta1.
                Me.T_Valuta1.Text = Fix(objrecord.Caparra / 100)
                Me.T_Valuta2.Text = Format(Math.Abs(Int((objrecord.Caparra - ((0 + CDbl(Me.T_Valuta1.Text)) * 100)))), "00")
            Else
                Me.T_Valuta1.Text = "0"
                Me.T_Valuta2.Text = "0"
            End If
            If objrecord.DataScadenza > "" Then
                ' DataScadenza is read as a yyyyMMdd string and reordered to day/month/year before
                ' CDate parses it with the current culture.
                Dim tmpdat As Date = CDate(Mid(objrecord.DataScadenza, 7, 2) & "/" & Mid(objrecord.DataScadenza, 5, 2) & "/" & Mid(objrecord.DataScadenza, 1, 4))
                Me.T_Data.Text = tmpdat

            End If
            Me.T_Password.Text = objrecord.Sc_Pwd
        End If
    End Sub

    Private Sub Btn_Ok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        Me.Registra()
    End Sub

    Private Sub Btn_Annulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Annulla.Click
        mody = False
        Me.Close()
    End Sub

    Private Sub T_xxx_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles T_Valuta1.KeyPress, T_Valuta2.KeyPress
        funz_base.Text_Numeric(sender, e, True, False)
    End Sub
    Private Sub T_xxx_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T_Valuta1.GotFocus, T_Valuta2.GotFocus
        ' Muove il cursore a inizio stringa e seleziona tutte
        sender.SelectionStart = 0
        sender.SelectionLength = 1000
    End Sub
    Private Sub T_xxx_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T_Valuta1.KeyDown, T_Valuta2.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter in either amount box saves the same way as the OK button.
                Me.Registra()
        End Select
    End Sub
    Private Sub Registra()
        If Me.T_Valuta1.Text.Trim = "" Or IsNumeric(Me.T_Valuta1.Text.Trim) = False Then
            MsgBox("Importo inserito non è valido", MsgBoxStyle.Critical)
            Me.T_Valuta1.Focus()
            Exit Sub
        End If
        If Me.T_Valuta2.Text.Trim = "" Or IsNumeric(Me.T_Valuta2.Text.Trim) = False Then
            MsgBox("Importo inserito non è valido", MsgBoxStyle.Critical)
            Me.T_Valuta2.Focus()
            Exit Sub
        End If

        ' Reverses the split done on load, e.g. -12 and 34 give -1200 - 34 = -1234; the sign of
        ' the units decides whether the hundredths are added or subtracted.
        caparra = (0 + CDbl(Me.T_Valuta1.Text)) * 100
        If caparra < 0 Then
            caparra -= (0 + CDbl(Me.T_Valuta2.Text))
        Else
            caparra += (0 + CDbl(Me.T_Valuta2.Text))
        End If
        mody = True
        Me.Close()
    End Sub

    Private Sub T_Valuta1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T_Valuta1.TextChanged
    End Sub
End Class
