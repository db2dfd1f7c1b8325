''' <summary>
''' Maps a numeric file kind to the full path of its settings or text file in the application's
''' startup folder. Callers pass a tipo_file value as an Integer, and percorso selects the fixed
''' file name for it.
''' </summary>
Public Class class_option

    ''' <summary>
    ''' Values 1 to 14 match the Case values in percorso one for one, so a new member also needs a
    ''' matching Case there.
    ''' </summary>
    Public Enum tipo_file
        Password = 1
        Backup_Locale = 2
        Backup_Mail = 3
        Testo_Ita = 4
        Testo_Ing = 5
        Testo_Ger = 6
        Testo_Titolo_Ita = 7
        Testo_Titolo_Ing = 8
        Testo_Titolo_Ger = 9
        Stampa = 10
        Scannera = 11
        Smart_Card = 12
        Clienti_Campi_Obbligatori = 13
        Clienti_Campi_Ricerca = 14
    End Enum

    ''' <summary>
    ''' Builds Application.StartupPath plus a backslash and a fixed name, so 4 gives the startup
    ''' folder followed by \b_t_ita.doc. A number outside 1 to 14 matches no Case, and the function
    ''' returns Nothing.
    ''' </summary>
    Public Function percorso(ByVal file As Integer) As String
        Select Case file
            Case 1
                percorso = Application.StartupPath & "\b_password.dat"
            Case 2
                percorso = Application.StartupPath & "\b_b_local.dat"
            Case 3
                percorso = Application.StartupPath & "\b_b_mail.dat"
            Case 4
                percorso = Application.StartupPath & "\b_t_ita.doc"
            Case 5
                percorso = Application.StartupPath & "\b_t_ing.doc"
            Case 6
                percorso = Application.StartupPath & "\b_t_ger.doc"
            Case 7
                percorso = Application.StartupPath & "\b_t_titolo_ita.doc"
            Case 8
                percorso = Application.StartupPath & "\b_t_titolo_ing.doc"
            Case 9
                percorso = Application.StartupPath & "\b_t_titolo_ger.doc"
            Case 10
                percorso = Application.StartupPath & "\b_i_stampa.dat"
            Case 11
                percorso = Application.StartupPath & "\b_i_scanner.dat"
            Case 12
                percorso = Application.StartupPath & "\b_i_smart.dat"
            Case 13
                percorso = Application.StartupPath & "\b_c_obbligatori.dat"
            Case 14
                percorso = Application.StartupPath & "\b_c_ricerca.dat"
        End Select
    End Function

End Class
