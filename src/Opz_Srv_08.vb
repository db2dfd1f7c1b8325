''' <summary>
''' Edits a stored IPv4 address and an on/off flag, shown as four octet text boxes and a checkbox,
''' through the settings object reached via FrOpz.FrHome.opz. Opzioni_Load splits the stored address
''' into the boxes, Opzioni_Check validates each box in order, and Opzioni_Save joins the boxes back
''' into one dotted string. FrOpz must be assigned before Opzioni_Load or Opzioni_Save is called.
''' </summary>
Public Class Opz_Srv_08
    Public FrOpz As Fr_Option
    Public mody As Boolean = False

    Public Function Opzioni_Check() As Boolean
        If Len(Ip_1.Text) > 3 Then
            MsgBox("Errore - ip non valido", 48)
            Ip_1.Focus()
            Opzioni_Check = False
            Exit Function
        End If

        ' The length test runs first, so this only sees up to three characters: "256" fails on
        ' value, "1a" fails the pattern, and an empty box passes because Val gives 0 and the
        ' pattern needs one character.
        If Val(Ip_1.Text) > 255 Or Ip_1.Text Like "*[!0-9]*" Then
            MsgBox("Errore - ip non valido, impostare tra 0 e 255", 48)
            Ip_1.Focus()
            Opzioni_Check = False
            Exit Function
        End If

        If Len(Ip_2.Text) > 3 Then
            MsgBox("Errore - ip non valido", 48)
            Ip_2.Focus()
            Opzioni_Check = False
            Exit Function
        End If

        If Val(Ip_2.Text) > 255 Or Ip_2.Text Like "*[!0-9]*" Then
            MsgBox("Errore - ip non valido, impostare tra 0 e 255", 48)
            Ip_2.Focus()
            Opzioni_Check = False
            Exit Function
        End If

        If Len(Ip_3.Text) > 3 Then
            MsgBox("Errore - ip non valido", 48)
            Ip_3.Focus()
            Opzioni_Check = False
            Exit Function
        End If

        If Val(Ip_3.Text) > 255 Or Ip_3.Text Like "*[!0-9]*" Then
            MsgBox("Errore - ip non valido, impostare tra 0 e 255", 48)
            Ip_3.Focus()
            Opzioni_Check = False
            Exit Function
        End If

        If Len(Ip_4.Text) > 3 Then
            MsgBox("Errore - ip non valido", 48)
            Ip_4.Focus()
            Opzioni_Check = False
            Exit Function
        End If

        If Val(Ip_4.Text) > 255 Or Ip_4.Text Like "*[!0-9]*" Then
            MsgBox("Errore - ip non valido, impostare tra 0 e 255", 48)
            Ip_4.Focus()
            Opzioni_Check = False
            Exit Function
        End If

        ' Reached only when all four boxes pass; otherwise the first failing box gets focus.
        Opzioni_Check = True

    End Function

    Public Sub Opzioni_Save()
        If Check_Filtro.Checked Then
            ' "S" is the only value Opzioni_Load treats as checked.
            FrOpz.FrHome.opz.flash_stato = "S"
        Else
            FrOpz.FrHome.opz.flash_stato = ""
        End If

        FrOpz.FrHome.opz.flash_ip = Ip_1.Text & "." & Ip_2.Text & "." & Ip_3.Text & "." & Ip_4.Text

    End Sub

    Public Sub Opzioni_Load()

        ' The checkbox is only ever set to checked here, never cleared.
        If FrOpz.FrHome.opz.flash_stato = "S" Then
            Check_Filtro.Checked = True
        End If

        If FrOpz.FrHome.opz.flash_ip > "" Then
            Dim cont As Integer = 0
            Dim Appo As String = ""
            For i As Integer = 1 To Len(FrOpz.FrHome.opz.flash_ip)

                ' Each dot moves the collected text into the next box; a fourth or later dot has
                ' no case, so the text before it is dropped.
                If Mid(FrOpz.FrHome.opz.flash_ip, i, 1) = "." Then
                    Select Case cont
                        Case 0
                            Ip_1.Text = Appo
                        Case 1
                            Ip_2.Text = Appo
                        Case 2
                            Ip_3.Text = Appo
                    End Select
                    cont = cont + 1
                    Appo = ""
                Else
                    Appo = Appo & Mid(FrOpz.FrHome.opz.flash_ip, i, 1)
                End If

            Next i
            Ip_4.Text = Appo
        End If

    End Sub

    Private Sub Opz_Srv_08_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
End Class
