''' <summary>
''' Shows the privacy text (Options > cli_03, Italian) to the customer named by nome and cognome,
''' after a card reading has filled the customer record.
''' </summary>
Public Class Fr_Testo_Privacy
    Inherits Form

    Public nome As String = ""
    Public cognome As String = ""

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        Dim titolo As String = ""
        Dim corpo As String = ""
        For Each f As Form In Application.OpenForms
            If TypeOf f Is Fr_Home Then
                titolo = DirectCast(f, Fr_Home).opz.Clienti_Privacy_Titolo(0)
                corpo = DirectCast(f, Fr_Home).opz.Clienti_Privacy_Corpo(0)
            End If
        Next
        Text = titolo
        Size = New Size(500, 400)
        StartPosition = FormStartPosition.CenterParent
        Dim ok As New Button With {.Text = "OK", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}
        Dim testo As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Fill, .Text = cognome & " " & nome & vbCrLf & vbCrLf & corpo}
        Controls.Add(testo)
        Controls.Add(ok)
        AcceptButton = ok
        MyBase.OnLoad(e)
    End Sub
End Class
