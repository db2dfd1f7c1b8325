''' <summary>
''' Appends lines of text to a file: used for debug logs and for the receipt printer's command
''' file (scontrino.txt). Set testo, then call scrivi with the file's path.
''' </summary>
Public Class class_debug
    Public testo As String = ""

    ''' <summary>Appends testo as one line to the file, creating it when missing.</summary>
    Public Sub scrivi(ByVal percorso As String)
        Dim sw As New IO.StreamWriter(percorso, True)
        sw.WriteLine(testo)
        sw.Close()
    End Sub

    ''' <summary>Deletes the file, if it exists.</summary>
    Public Sub killa(ByVal percorso As String)
        If IO.File.Exists(percorso) Then IO.File.Delete(percorso)
    End Sub
End Class
