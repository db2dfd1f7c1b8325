' Edits one happy-hour rate row through five public string fields, which the caller sets before
' showing the form and reads back after it closes. On load, an empty txt1 means a new row and the
' controls are reset; otherwise the days, HHmm times and hundredths-scaled amounts are unpacked
' into the controls. Confirming validates, packs the controls back into the same fields and sets
' mody to True. Option Compare Text makes the string tests and InStr lookups ignore case.
Option Compare Text

Public Class Fr_Rec_PopHappyHour

    Public txt1 As String
    Public txt2 As String
    Public txt3 As String
    Public txt4 As String
    Public txt5 As String
    ''' <summary>
    ''' Tells the caller whether the fields hold a confirmed row; only a successful Add click sets
    ''' it True.
    ''' </summary>
    Public mody As Boolean = False

#Region "Gestione Popup"

    Private Sub Fr_Rec_PopHappyHour_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' An empty txt1 selects insert mode. In edit mode txt1 holds concatenated day markers such
        ' as "«lun»«ven»", each searched for separately, so their order does not matter.
        If txt1 = "" Then
            ' Aggiunta
            Me.Text = "Inserimento Nuova Riga"
            Btn_Riga_Add.Text = "Aggiungi Riga"
            Call Riga_Pulisci()
        Else
            ' Modifica
            Me.Text = "Modifica Riga"
            Btn_Riga_Add.Text = "Modifica Riga"

            If InStr(txt1, "«lun»") > 0 Then Check_Lun.Checked = True Else Check_Lun.Checked = False
            If InStr(txt1, "«mar»") > 0 Then Check_Mar.Checked = True Else Check_Mar.Checked = False
            If InStr(txt1, "«mer»") > 0 Then Check_Mer.Checked = True Else Check_Mer.Checked = False
            If InStr(txt1, "«gio»") > 0 Then Check_Gio.Checked = True Else Check_Gio.Checked = False
            If InStr(txt1, "«ven»") > 0 Then Check_Ven.Checked = True Else Check_Ven.Checked = False
            If InStr(txt1, "«sab»") > 0 Then Check_Sab.Checked = True Else Check_Sab.Checked = False
            If InStr(txt1, "«dom»") > 0 Then Check_Dom.Checked = True Else Check_Dom.Checked = False

            ' txt2 and txt3 are read as four digits HHmm, e.g. "1830" becomes 18:30 on a fixed
            ' date; text that is not in this form makes CDate throw.
            Ora_Inizio.Value = CDate("1/1/1900 " & Mid(txt2, 1, 2) & ":" & Mid(txt2, 3, 2) & ":00")
            Ora_Fine.Value = CDate("1/1/1900 " & Mid(txt3, 1, 2) & ":" & Mid(txt3, 3, 2) & ":00")

            ' Amounts are stored as integer hundredths, so a txt4 of "250" shows as 2.50.
            T_Prezzo.Text = FormatNumber((CDbl(txt4) / 100), 2)
            T_Scatto.Text = FormatNumber((CDbl(txt5) / 100), 2)
        End If

    End Sub

    Private Sub Btn_Riga_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Riga_Add.Click

        If Riga_Check() Then

            Dim tmp As String = ""

            If Check_Lun.Checked Then tmp = tmp & "«lun»"
            If Check_Mar.Checked Then tmp = tmp & "«mar»"
            If Check_Mer.Checked Then tmp = tmp & "«mer»"
            If Check_Gio.Checked Then tmp = tmp & "«gio»"
            If Check_Ven.Checked Then tmp = tmp & "«ven»"
            If Check_Sab.Checked Then tmp = tmp & "«sab»"
            If Check_Dom.Checked Then tmp = tmp & "«dom»"

            ' Markers are rebuilt in fixed Monday-to-Sunday order, the format the load step
            ' parses.
            txt1 = tmp
            txt2 = Format(Ora_Inizio.Value, "HHmm")
            txt3 = Format(Ora_Fine.Value, "HHmm")
            ' Reverse of the load scaling: 2.5 gives Int(250), stored as "250"; Int drops anything
            ' below a hundredth, so 1.239 becomes 123.
            txt4 = Int(0 + CDec(T_Prezzo.Text) * 100)
            txt5 = Int(0 + CDec(T_Scatto.Text) * 100)
            ' Set only after Riga_Check passes, so True always comes with a validated row.
            mody = True

            Me.Close()

        End If

    End Sub

    Private Sub Btn_Riga_Del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Riga_Del.Click
        ' Reports no confirmed change; the txt fields keep whatever they held before.
        mody = False
        Me.Close()
    End Sub

    Private Sub Riga_Pulisci()

        Check_Lun.Checked = 0
        Check_Mar.Checked = 0
        Check_Mer.Checked = 0
        Check_Gio.Checked = 0
        Check_Ven.Checked = 0
        Check_Sab.Checked = 0
        Check_Dom.Checked = 0
        ' Defaults span the whole day, 00:00 to 23:59, with both amounts zero.
        Ora_Inizio.Value = CDate("1/1/2000 00:00:00")
        Ora_Fine.Value = CDate("1/1/2000 23:59:00")
        T_Prezzo.Text = "0"
        T_Scatto.Text = "0"

    End Sub

    ''' <summary>
    ''' Returns True only when at least one day is checked and both amounts are numeric and not
    ''' below zero; the first failure shows a warning, focuses the field where relevant and returns
    ''' False.
    ''' </summary>
    Private Function Riga_Check() As Boolean

        Dim tmp As String = ""

        If Check_Lun.Checked Then tmp = tmp & "«lun»"
        If Check_Mar.Checked Then tmp = tmp & "«mar»"
        If Check_Mer.Checked Then tmp = tmp & "«mer»"
        If Check_Gio.Checked Then tmp = tmp & "«gio»"
        If Check_Ven.Checked Then tmp = tmp & "«ven»"
        If Check_Sab.Checked Then tmp = tmp & "«sab»"
        If Check_Dom.Checked Then tmp = tmp & "«dom»"

        If tmp = "" Then
            MessageBox.Show("Nessun GIORNO DELLA SETTIMANA selezionata.", "Errore Inserimento", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        If Not IsNumeric(T_Prezzo.Text.Trim) Or T_Prezzo.Text.Trim = "" Then
            MessageBox.Show("Il campo PREZZO ORARIO è obbligatorio e deve avere un valore numerico positivo o uguale a zero", "Errore Inserimento", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            T_Prezzo.Focus()
            Return False
        End If

        ' The sign test runs after the numeric test, so CDbl here only sees text IsNumeric
        ' accepted.
        If 0 + CDbl(T_Prezzo.Text) < 0 Then
            MessageBox.Show("Il campo PREZZO ORARIO è obbligatorio e deve avere un valore numerico positivo o uguale a zero", "Errore Inserimento", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            T_Prezzo.Focus()
            Return False
        End If

        If Not IsNumeric(T_Scatto.Text.Trim) Or T_Scatto.Text.Trim = "" Then
            MessageBox.Show("Il campo SCATTO ORARIO è obbligatorio e deve avere un valore numerico positivo o uguale a zero", "Errore Inserimento", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            T_Scatto.Focus()
            Return False
        End If

        If 0 + CDbl(T_Scatto.Text) < 0 Then
            MessageBox.Show("Il campo SCATTO ORARIO è obbligatorio e deve avere un valore numerico positivo o uguale a zero", "Errore Inserimento", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            T_Scatto.Focus()
            Return False
        End If

        Return True

    End Function


#End Region

End Class
