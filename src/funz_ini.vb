''' <summary>
''' Reads and writes the settings file velritec.ini in the program folder. Salva writes one
''' key=value per line; Carica reads keys by name, so the section headers only group lines for a
''' reader.
''' </summary>
Public Class funz_ini

    ''' <summary>
    ''' Applies saved window geometry and per-form column and layout settings to Fr and its var
    ''' arrays. When Fr.isKiosk is set, every window size, position and state step is skipped, so
    ''' only the var values change; the column lists are read in kiosk mode too. Salva writes the
    ''' file this method reads, and the list parsing here relies on the trailing ";" format that
    ''' Salva produces.
    ''' </summary>
    Public Shared Sub Carica(ByVal Fr As Fr_Home)
        'imposto dim iniziali
        'se non kiosk
        If Not Fr.isKiosk Then
            ' Defaults are set before the file check, so a missing velritec.ini leaves the form
            ' normal, 780 by 550, in the top-left corner; keys read later overwrite them one at a
            ' time.
            Fr.WindowState = FormWindowState.Normal
            Fr.Width = 780
            Fr.Height = 550
            Fr.Left = 0
            Fr.Top = 0
        End If

        'carico il file
        If Not System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\velritec.ini") Then
            ' With no file, Fr.var is left untouched.
            Exit Sub
        End If
        Dim sr As IO.StreamReader = IO.File.OpenText(System.Windows.Forms.Application.StartupPath & "\velritec.ini")
        ' Lines are split on CR LF, the separator Salva writes. The loop below runs to UBound - 1,
        ' so the last piece is never parsed: for "winwidth=800" CR LF "[fine file ini]" the split
        ' has two items, UBound is 1, and only index 0 is read. Salva always ends the file with
        ' the "[fine file ini]" marker and no trailing line break, which keeps every real key
        ' inside the loop's range.
        Dim vettIni As Array = Split(sr.ReadToEnd(), vbNewLine, -1)
        sr.Close()

        'ciclo per tutte le linee dell'ini
        For cont As Integer = 0 To UBound(vettIni) - 1

            'cerco la posiz dell'uguale
            Dim pos_ug As Integer = InStr(vettIni(cont), "=", vbTextCompare)
            ' InStr returns the 1-based position of the first "=", or 0. Section headers and blank
            ' lines have no "=" and are skipped. For "winleft=12", pos_ug is 8, the key is the 7
            ' characters before it, and Mid from 9 returns "12"; any later "=" stays in the value.
            If pos_ug > 0 Then
                Dim testo As String = Left(vettIni(cont), pos_ug - 1)
                ' Keys not listed here are ignored. If a key appears twice, the later line wins
                ' because each match simply overwrites.
                Select Case testo
                    'winstate
                    Case "winstate"
                        If Not Fr.isKiosk Then
                            ' Only the exact text "0" restores a normal window; any other value,
                            ' including an empty one, maximizes.
                            If Mid(vettIni(cont), pos_ug + 1) = "0" Then
                                Fr.WindowState = FormWindowState.Normal
                            Else
                                Fr.WindowState = FormWindowState.Maximized
                            End If
                        End If

                        'winwidth
                    Case "winwidth"
                        If Not Fr.isKiosk Then
                            ' Unlike possch, pospri and pospriw, these values are not checked with
                            ' IsNumeric. A non-numeric value makes CInt throw, which stops the
                            ' load partway and leaves the earlier keys applied.
                            Fr.Width = CInt(Mid(vettIni(cont), pos_ug + 1))
                        End If

                        'winheight
                    Case "winheight"
                        If Not Fr.isKiosk Then
                            Fr.Height = CInt(Mid(vettIni(cont), pos_ug + 1))
                        End If

                        'winleft
                    Case "winleft"
                        If Not Fr.isKiosk Then
                            Fr.Left = CInt(Mid(vettIni(cont), pos_ug + 1))
                        End If

                        'wintop
                    Case "wintop"
                        If Not Fr.isKiosk Then
                            Fr.Top = CInt(Mid(vettIni(cont), pos_ug + 1))
                        End If

                        'Fr_Home - Postazioni
                    Case "poscol"
                        ' Salva writes each element followed by ";", so "10;20;30;" splits into
                        ' four items with an empty last one; the loop to UBound - 1 reads the
                        ' three values and drops the empty tail. Values map by position, item n
                        ' into index n of the array, and a non-numeric item leaves that index
                        ' unchanged.
                        Dim vett As Array = Split(Mid(vettIni(cont), pos_ug + 1), ";")
                        For cont2 As Integer = 0 To UBound(vett) - 1
                            If IsNumeric(vett(cont2)) Then
                                Fr.var.pos_col(cont2) = vett(cont2)
                            End If
                        Next

                    Case "possch"
                        ' An empty or non-numeric value resets pos_scheda to 0 rather than keeping
                        ' its prior value. And evaluates both sides, so IsNumeric runs even when
                        ' the text is empty.
                        If Mid(vettIni(cont), pos_ug + 1) <> "" And IsNumeric(Mid(vettIni(cont), pos_ug + 1)) Then
                            Fr.var.pos_scheda = CInt(Mid(vettIni(cont), pos_ug + 1))
                        Else
                            Fr.var.pos_scheda = 0
                        End If

                    Case "pospri"
                        If Mid(vettIni(cont), pos_ug + 1) <> "" And IsNumeric(Mid(vettIni(cont), pos_ug + 1)) Then
                            Fr.var.pos_print = CInt(Mid(vettIni(cont), pos_ug + 1))
                        Else
                            Fr.var.pos_print = 0
                        End If

                    Case "pospriw"
                        If Mid(vettIni(cont), pos_ug + 1) <> "" And IsNumeric(Mid(vettIni(cont), pos_ug + 1)) Then
                            Fr.var.pos_print_width = CInt(Mid(vettIni(cont), pos_ug + 1))
                        Else
                            ' pos_print_width falls back to 150 on a bad value, while pos_scheda
                            ' and pos_print fall back to 0.
                            Fr.var.pos_print_width = 150
                        End If

                        'Fr_Home - Utenti
                    Case "usrcol"
                        ' This uses the same positional ";" list format as poscol, as does every
                        ' *col and *frm key below. The number of items read equals the number
                        ' Salva wrote for the same array, since both stop one short of UBound.
                        Dim vett As Array = Split(Mid(vettIni(cont), pos_ug + 1), ";")
                        For cont2 As Integer = 0 To UBound(vett) - 1
                            If IsNumeric(vett(cont2)) Then
                                Fr.var.usr_col(cont2) = vett(cont2)
                            End If
                        Next

                    Case "usrfrm"
                        Dim vett As Array = Split(Mid(vettIni(cont), pos_ug + 1), ";")
                        For cont2 As Integer = 0 To UBound(vett) - 1
                            If IsNumeric(vett(cont2)) Then
                                Fr.var.usr_frm(cont2) = vett(cont2)
                            End If
                        Next

                        'Fr_Home - Clienti
                    Case "clicol"
                        Dim vett As Array = Split(Mid(vettIni(cont), pos_ug + 1), ";")
                        For cont2 As Integer = 0 To UBound(vett) - 1
                            If IsNumeric(vett(cont2)) Then
                                Fr.var.cli_col(cont2) = vett(cont2)
                            End If
                        Next

                    Case "clifrm"
                        Dim vett As Array = Split(Mid(vettIni(cont), pos_ug + 1), ";")
                        For cont2 As Integer = 0 To UBound(vett) - 1
                            If IsNumeric(vett(cont2)) Then
                                Fr.var.cli_frm(cont2) = vett(cont2)
                            End If
                        Next

                        'Fr_Home - Tariffe
                    Case "tarcol"
                        Dim vett As Array = Split(Mid(vettIni(cont), pos_ug + 1), ";")
                        For cont2 As Integer = 0 To UBound(vett) - 1
                            If IsNumeric(vett(cont2)) Then
                                Fr.var.tar_col(cont2) = vett(cont2)
                            End If
                        Next

                    Case "tarfrm"
                        Dim vett As Array = Split(Mid(vettIni(cont), pos_ug + 1), ";")
                        For cont2 As Integer = 0 To UBound(vett) - 1
                            If IsNumeric(vett(cont2)) Then
                                Fr.var.tar_frm(cont2) = vett(cont2)
                            End If
                        Next

                        'Fr_Home - Abbonamenti
                    Case "abbcol"
                        Dim vett As Array = Split(Mid(vettIni(cont), pos_ug + 1), ";")
                        For cont2 As Integer = 0 To UBound(vett) - 1
                            If IsNumeric(vett(cont2)) Then
                                Fr.var.abb_col(cont2) = vett(cont2)
                            End If
                        Next

                    Case "abbfrm"
                        Dim vett As Array = Split(Mid(vettIni(cont), pos_ug + 1), ";")
                        For cont2 As Integer = 0 To UBound(vett) - 1
                            If IsNumeric(vett(cont2)) Then
                                Fr.var.abb_frm(cont2) = vett(cont2)
                            End If
                        Next

                        'Fr_Home - HappyHour
                    Case "hhcol"
                        Dim vett As Array = Split(Mid(vettIni(cont), pos_ug + 1), ";")
                        For cont2 As Integer = 0 To UBound(vett) - 1
                            If IsNumeric(vett(cont2)) Then
                                Fr.var.hh_col(cont2) = vett(cont2)
                            End If
                        Next

                    Case "hhfrm"
                        Dim vett As Array = Split(Mid(vettIni(cont), pos_ug + 1), ";")
                        For cont2 As Integer = 0 To UBound(vett) - 1
                            If IsNumeric(vett(cont2)) Then
                                Fr.var.hh_frm(cont2) = vett(cont2)
                            End If
                        Next

                        'Fr_Home - Sicurezza
                    Case "siccol"
                        Dim vett As Array = Split(Mid(vettIni(cont), pos_ug + 1), ";")
                        For cont2 As Integer = 0 To UBound(vett) - 1
                            If IsNumeric(vett(cont2)) Then
                                Fr.var.sic_col(cont2) = vett(cont2)
                            End If
                        Next

                    Case "sicfrm"
                        Dim vett As Array = Split(Mid(vettIni(cont), pos_ug + 1), ";")
                        For cont2 As Integer = 0 To UBound(vett) - 1
                            If IsNumeric(vett(cont2)) Then
                                Fr.var.sic_frm(cont2) = vett(cont2)
                            End If
                        Next

                        'Fr_Home - Servizi
                    Case "sercol"
                        Dim vett As Array = Split(Mid(vettIni(cont), pos_ug + 1), ";")
                        For cont2 As Integer = 0 To UBound(vett) - 1
                            If IsNumeric(vett(cont2)) Then
                                Fr.var.ser_col(cont2) = vett(cont2)
                            End If
                        Next

                    Case "serfrm"
                        Dim vett As Array = Split(Mid(vettIni(cont), pos_ug + 1), ";")
                        For cont2 As Integer = 0 To UBound(vett) - 1
                            If IsNumeric(vett(cont2)) Then
                                Fr.var.ser_frm(cont2) = vett(cont2)
                            End If
                        Next

                        'Fr_Home - Registro
                    Case "regcol"
                        Dim vett As Array = Split(Mid(vettIni(cont), pos_ug + 1), ";")
                        For cont2 As Integer = 0 To UBound(vett) - 1
                            If IsNumeric(vett(cont2)) Then
                                Fr.var.reg_col(cont2) = vett(cont2)
                            End If
                        Next

                    Case "regfrm"
                        Dim vett As Array = Split(Mid(vettIni(cont), pos_ug + 1), ";")
                        For cont2 As Integer = 0 To UBound(vett) - 1
                            If IsNumeric(vett(cont2)) Then
                                Fr.var.reg_frm(cont2) = vett(cont2)
                            End If
                        Next

                        'Fr_Home - Cassa
                    Case "cascol"
                        Dim vett As Array = Split(Mid(vettIni(cont), pos_ug + 1), ";")
                        For cont2 As Integer = 0 To UBound(vett) - 1
                            If IsNumeric(vett(cont2)) Then
                                Fr.var.cas_col(cont2) = vett(cont2)
                            End If
                        Next

                    Case "casfrm"
                        Dim vett As Array = Split(Mid(vettIni(cont), pos_ug + 1), ";")
                        For cont2 As Integer = 0 To UBound(vett) - 1
                            If IsNumeric(vett(cont2)) Then
                                Fr.var.cas_frm(cont2) = vett(cont2)
                            End If
                        Next

                        'Fr_Home - Statistiche
                    Case "stacol"
                        Dim vett As Array = Split(Mid(vettIni(cont), pos_ug + 1), ";")
                        For cont2 As Integer = 0 To UBound(vett) - 1
                            If IsNumeric(vett(cont2)) Then
                                Fr.var.sta_col(cont2) = vett(cont2)
                            End If
                        Next

                    Case "stafrm"
                        Dim vett As Array = Split(Mid(vettIni(cont), pos_ug + 1), ";")
                        For cont2 As Integer = 0 To UBound(vett) - 1
                            If IsNumeric(vett(cont2)) Then
                                Fr.var.sta_frm(cont2) = vett(cont2)
                            End If
                        Next

                End Select
            End If
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds velritec.ini from scratch from the current form state and Fr.var, replacing the
    ''' previous file. Sections are written in a fixed order, each with a header line and a blank
    ''' line after it; Carica ignores both, so the order matters only to a human reader. Each list
    ''' key is written as values each followed by ";", the form that Carica's list parsing expects.
    ''' </summary>
    Public Shared Sub Salva(ByVal Fr As Fr_Home)

        Dim cont As Integer
        Dim objStreamWriter As IO.StreamWriter
        ' 500 is only the starting capacity; the builder grows as sections are appended.
        Dim sb As New System.Text.StringBuilder("", 500)


        sb.Append("[Windows]" & vbNewLine)
        ' Minimized and Normal both write 0, so a window closed while minimized reopens as normal.
        ' Maximized writes 1, which matches Carica, since it maximizes for any value other than 0.
        If Fr.WindowState = FormWindowState.Maximized Then
            sb.Append("winstate=1" & vbNewLine)
        ElseIf Fr.WindowState = FormWindowState.Minimized Then
            sb.Append("winstate=0" & vbNewLine)
        ElseIf Fr.WindowState = FormWindowState.Normal Then
            sb.Append("winstate=0" & vbNewLine)
        End If
        ' The current size and position are written whatever the window state. CStr of an Integer
        ' gives plain digits, which Carica's CInt reads back.
        sb.Append("winwidth=" & CStr(Fr.Width) & vbNewLine)
        sb.Append("winheight=" & CStr(Fr.Height) & vbNewLine)
        sb.Append("winleft=" & CStr(Fr.Left) & vbNewLine)
        sb.Append("wintop=" & CStr(Fr.Top) & vbNewLine)
        sb.Append(vbNewLine)

        'Postazioni
        sb.Append("[Form Postazioni]" & vbNewLine)
        sb.Append("poscol=")

        ' Indices 0 to UBound - 1 are written, so the array's last element is not saved: a pos_col
        ' with UBound 5 writes indices 0 to 4 as "a;b;c;d;e;". Carica reads those same five back
        ' and never loads into the last slot either.
        For cont = 0 To UBound(Fr.var.pos_col) - 1
            sb.Append(CStr(Fr.var.pos_col(cont)) & ";")
        Next
        ' The line break closes the list. Without it the next key would be joined to the list's
        ' last ";" and Carica would not find it.
        sb.Append(vbNewLine)
        ' These three values are single numbers, not lists, and Carica reads them with its
        ' IsNumeric fallbacks.
        sb.Append("possch=" & CStr(Fr.var.pos_scheda) & vbNewLine)
        sb.Append("pospri=" & CStr(Fr.var.pos_print) & vbNewLine)
        sb.Append("pospriw=" & CStr(Fr.var.pos_print_width) & vbNewLine)
        sb.Append(vbNewLine)

        'Utenti
        sb.Append("[Form Utenti]" & vbNewLine)
        sb.Append("usrcol=")
        ' This uses the same list pattern as poscol, and every *col and *frm array below is
        ' written the same way.
        For cont = 0 To UBound(Fr.var.usr_col) - 1
            sb.Append(CStr(Fr.var.usr_col(cont)) & ";")
        Next
        sb.Append(vbNewLine)
        sb.Append("usrfrm=")
        For cont = 0 To UBound(Fr.var.usr_frm) - 1
            sb.Append(CStr(Fr.var.usr_frm(cont)) & ";")
        Next
        sb.Append(vbNewLine)
        sb.Append(vbNewLine)

        'Clienti
        sb.Append("[Form Clienti]" & vbNewLine)
        sb.Append("clicol=")
        For cont = 0 To UBound(Fr.var.cli_col) - 1
            sb.Append(CStr(Fr.var.cli_col(cont)) & ";")
        Next
        sb.Append(vbNewLine)
        sb.Append("clifrm=")
        For cont = 0 To UBound(Fr.var.cli_frm) - 1
            sb.Append(CStr(Fr.var.cli_frm(cont)) & ";")
        Next
        sb.Append(vbNewLine)
        sb.Append(vbNewLine)

        'Tariffe
        sb.Append("[Form Tariffe]" & vbNewLine)
        sb.Append("tarcol=")
        For cont = 0 To UBound(Fr.var.tar_col) - 1
            sb.Append(CStr(Fr.var.tar_col(cont)) & ";")
        Next
        sb.Append(vbNewLine)
        sb.Append("tarfrm=")
        For cont = 0 To UBound(Fr.var.tar_frm) - 1
            sb.Append(CStr(Fr.var.tar_frm(cont)) & ";")
        Next
        sb.Append(vbNewLine)
        sb.Append(vbNewLine)

        'Abbonamenti
        sb.Append("[Form Abbonamenti]" & vbNewLine)
        sb.Append("abbcol=")
        For cont = 0 To UBound(Fr.var.abb_col) - 1
            sb.Append(CStr(Fr.var.abb_col(cont)) & ";")
        Next
        sb.Append(vbNewLine)
        sb.Append("abbfrm=")
        For cont = 0 To UBound(Fr.var.abb_frm) - 1
            sb.Append(CStr(Fr.var.abb_frm(cont)) & ";")
        Next
        sb.Append(vbNewLine)
        sb.Append(vbNewLine)

        'HappyHour
        sb.Append("[Form HappyHour]" & vbNewLine)
        sb.Append("hhcol=")
        For cont = 0 To UBound(Fr.var.hh_col) - 1
            sb.Append(CStr(Fr.var.hh_col(cont)) & ";")
        Next
        sb.Append(vbNewLine)
        sb.Append("hhfrm=")
        For cont = 0 To UBound(Fr.var.hh_frm) - 1
            sb.Append(CStr(Fr.var.hh_frm(cont)) & ";")
        Next
        sb.Append(vbNewLine)
        sb.Append(vbNewLine)

        'Sicurezza
        sb.Append("[Form Sicurezza]" & vbNewLine)
        sb.Append("siccol=")
        For cont = 0 To UBound(Fr.var.sic_col) - 1
            sb.Append(CStr(Fr.var.sic_col(cont)) & ";")
        Next
        sb.Append(vbNewLine)
        sb.Append("sicfrm=")
        For cont = 0 To UBound(Fr.var.sic_frm) - 1
            sb.Append(CStr(Fr.var.sic_frm(cont)) & ";")
        Next
        sb.Append(vbNewLine)
        sb.Append(vbNewLine)

        'Servizi
        sb.Append("[Form Servizi]" & vbNewLine)
        sb.Append("sercol=")
        For cont = 0 To UBound(Fr.var.ser_col) - 1
            sb.Append(CStr(Fr.var.ser_col(cont)) & ";")
        Next
        sb.Append(vbNewLine)
        sb.Append("serfrm=")
        For cont = 0 To UBound(Fr.var.ser_frm) - 1
            sb.Append(CStr(Fr.var.ser_frm(cont)) & ";")
        Next
        sb.Append(vbNewLine)
        sb.Append(vbNewLine)

        'Registro
        sb.Append("[Form Registro]" & vbNewLine)
        sb.Append("regcol=")
        For cont = 0 To UBound(Fr.var.reg_col) - 1
            sb.Append(CStr(Fr.var.reg_col(cont)) & ";")
        Next
        sb.Append(vbNewLine)
        sb.Append("regfrm=")
        For cont = 0 To UBound(Fr.var.reg_frm) - 1
            sb.Append(CStr(Fr.var.reg_frm(cont)) & ";")
        Next
        sb.Append(vbNewLine)
        sb.Append(vbNewLine)

        'Cassa
        sb.Append("[Form Cassa]" & vbNewLine)
        sb.Append("cascol=")
        For cont = 0 To UBound(Fr.var.cas_col) - 1
            sb.Append(CStr(Fr.var.cas_col(cont)) & ";")
        Next
        sb.Append(vbNewLine)
        sb.Append("casfrm=")
        For cont = 0 To UBound(Fr.var.cas_frm) - 1
            sb.Append(CStr(Fr.var.cas_frm(cont)) & ";")
        Next
        sb.Append(vbNewLine)
        sb.Append(vbNewLine)

        'Statistiche
        sb.Append("[Form Statistiche]" & vbNewLine)
        sb.Append("stacol=")
        For cont = 0 To UBound(Fr.var.sta_col) - 1
            sb.Append(CStr(Fr.var.sta_col(cont)) & ";")
        Next
        sb.Append(vbNewLine)
        sb.Append("stafrm=")
        For cont = 0 To UBound(Fr.var.sta_frm) - 1
            sb.Append(CStr(Fr.var.sta_frm(cont)) & ";")
        Next
        sb.Append(vbNewLine)
        sb.Append(vbNewLine)

        'ini separation line
        sb.Append(vbNewLine)
        sb.Append(vbNewLine)
        ' No line break follows the marker, so it is the last item after Carica's split and the
        ' one its loop leaves out.
        sb.Append("[fine file ini]")
        ' This StreamWriter constructor creates the file in the program folder, or overwrites it
        ' if it exists, and writes UTF-8.
        objStreamWriter = New IO.StreamWriter(System.Windows.Forms.Application.StartupPath & "\velritec.ini")
        ' Trim strips whitespace only at the two ends. The text already starts with "[Windows]"
        ' and ends with the marker, so the layout between them is written unchanged.
        objStreamWriter.Write(sb.ToString.Trim)
        ' Close flushes the buffered text and releases the file, so Carica can open it later.
        objStreamWriter.Close()
    End Sub

    ''' <summary>
    ''' With default enum numbering, Server is 0 and Kiosk is 1.
    ''' </summary>
    Public Enum TipoServerEnum
        Server
        Kiosk
    End Enum

End Class
