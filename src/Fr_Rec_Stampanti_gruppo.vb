' When the form loads, its printer list is filled with the name of each printer installed on the
' machine.
Imports System.Drawing.Printing
Public Class Fr_Rec_Stampanti_gruppo
    Inherits System.Windows.Forms.Form
    Public Fr_Home As Fr_Home

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    Private Sub Fr_Rec_Stampanti_gruppo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        load_stampanti()
    End Sub
    ''' <summary>
    ''' Appends to whatever Co_Stampanti already holds, so each call adds the full installed-printer
    ''' list again.
    ''' </summary>
    Public Sub load_stampanti()
        For Each i As String In PrinterSettings.InstalledPrinters
            Co_Stampanti.Items.Add(i.ToString)
        Next
    End Sub

    Public Sub load_postazioni()

    End Sub

End Class
