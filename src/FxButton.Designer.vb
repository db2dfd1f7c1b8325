Partial Class FxButton
    Inherits System.Windows.Forms.Button

    ' Metodo Dispose dell'override per eseguire la pulitura prevista
    ' dopo la rimozione del componente.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' Richiesto da Progettazione di Windows.Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione di Windows.Forms
    'Può essere modificata utilizzando Progettazione di Windows.Forms. 
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
    End Sub

End Class
