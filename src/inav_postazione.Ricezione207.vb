Partial Public Class inav_postazione

    ''' <summary>
    ''' Both arguments are ignored, since the empty body makes any call do nothing.
    ''' </summary>
    Public Sub ricezione_dati_207(ByVal azione As Integer, ByVal dati As String)
    End Sub
End Class
