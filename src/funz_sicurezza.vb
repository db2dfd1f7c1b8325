Imports Microsoft.Win32
Imports System.Windows.Forms

''' <summary>
''' Builds the option lists for a settings screen, each as two parallel collections.
''' </summary>
Public Class funz_sicurezza

#Region "Proprietà generali"

    ''' <summary>
    ''' Clears and refills both lists so that item i of check shows the caption for tag arr(i), and
    ''' readers of the choices must keep the two in step. Every item starts unchecked.
    ''' </summary>
    Public Shared Sub load_Os(ByVal arr As ArrayList, ByVal check As CheckedListBox)

        arr.Clear()
        check.Items.Clear()

        arr.Add("<NoControlPanel>")
        Call check.Items.Add("Sistema - Nascondi Pannello di Controllo", False)

        arr.Add("<NoFolderOptions>")
        Call check.Items.Add("Sistema - Nascondi Opzioni Cartelle", False)

        arr.Add("<NoMyComputer>")
        Call check.Items.Add("Start Menu - Nascondi Risorse del Computer", False)

        arr.Add("<NoStartMenuMorePrograms>")
        Call check.Items.Add("Start Menu - Nascondi Tutti i Programmi", False)

        arr.Add("<NoStartMenuMFUprogramsList>")
        Call check.Items.Add("Start Menu - Nascondi Programmi utilizzati più di frequente", False)

        arr.Add("<NoTrayItemsDisplay>")
        Call check.Items.Add("Barra di Stato - Nascondi Icone di Notifica", False)

        arr.Add("<HideClock>")
        Call check.Items.Add("Barra di Stato - Nascondi Orologio di Sistema", False)

        arr.Add("<NoTrayContextMenu>")
        Call check.Items.Add("Barra di Stato - Disabilita Menu a Comparsa", False)

        arr.Add("<NoViewContextMenu>")
        Call check.Items.Add("Desktop - Disabilita Tasto destro su Desktop", False)

        arr.Add("<NoFileMenu>")
        Call check.Items.Add("IExplorer - Nascondi Menu File", False)

        arr.Add("<NoBrowserSaveAs>")
        Call check.Items.Add("IExplorer - Nascondi File -> Salva con Nome", False)

        ' These two tags are numbers rather than names, but they pair with captions by index like
        ' the rest.
        arr.Add("<1803>")
        Call check.Items.Add("IExplorer - Blocca Download", False)

        arr.Add("<1001>")
        Call check.Items.Add("IExplorer - Blocca Installazione ActiveX", False)

    End Sub
    ''' <summary>
    ''' Character codes 65 to 90 give the letters A to Z, so both lists end with 26 entries, from
    ''' "&lt;dri_A&gt;" to "&lt;dri_Z&gt;".
    ''' </summary>
    Public Shared Sub load_Drive(ByVal arr As ArrayList, ByVal check As CheckedListBox)
        Dim t As Integer

        check.Items.Clear()
        arr.Clear()

        'carica unità
        For t = 65 To 90
            arr.Add("<dri_" & Chr(t) & ">")
            ' Only A and C get a description in the caption; the tag keeps the same form for every
            ' drive.
            If t = 65 Then
                Call check.Items.Add(Chr(t) & " - Floppy", False)
            ElseIf t = 67 Then
                Call check.Items.Add(Chr(t) & " - HD", False)
            Else
                Call check.Items.Add(Chr(t), False)
            End If
        Next
    End Sub

#End Region

End Class
