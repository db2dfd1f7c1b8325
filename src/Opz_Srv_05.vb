''' <summary>
''' Edits the report and cash-register options held in FrOpz.FrHome.opz, so FrOpz must be set before
''' Opzioni_Load or Opzioni_Save runs. Opzioni_Load copies the stored strings into the controls,
''' Opzioni_Save writes the controls back, and Opzioni_Check always accepts.
''' </summary>
Public Class Opz_Srv_05
    Inherits System.Windows.Forms.Form
    Public FrOpz As Fr_Option
    Public mody As Boolean = False

    Private Sub Opz_Srv_05_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub Opzioni_Load()
        ' REPORT 
        If FrOpz.FrHome.opz.Report_Attivo > "" Then
            Check_Report.Checked = True
            Dim cc As Array
            ' Fields are hour, minute, mail and server; reading up to cc(3) needs at least four
            ' fields, as Opzioni_Save writes.
            cc = Split(FrOpz.FrHome.opz.Report_Attivo, ChrW(9))
            If IsNumeric(cc(0)) Then
                ' Adding 0 turns the text into a number, so "7" shows as "07".
                T_Mail_H.Text = Format(0 + cc(0), "00")
            Else
                T_Mail_H.Text = ""
            End If
            If IsNumeric(cc(1)) Then
                T_Mail_M.Text = Format(0 + cc(1), "00")
            Else
                T_Mail_M.Text = ""
            End If
            T_Mail_Mail.Text = cc(2)
            T_Mail_Smtp.Text = cc(3)
        Else
            Check_Report.Checked = False
            T_Mail_H.Text = ""
            T_Mail_M.Text = ""
            T_Mail_Mail.Text = ""
            T_Mail_Smtp.Text = ""
        End If
        ' CASSA
        If FrOpz.FrHome.opz.Cassa > "" Then
            Check_Cassa.Checked = True
        Else
            Check_Cassa.Checked = False
        End If

    End Sub
    Public Function Opzioni_Check() As Boolean
        Return True
    End Function
    Public Sub Opzioni_Save()
        ' REPORT 
        If Check_Report.Checked Then
            ' Each field ends with a tab, so splitting this value gives a fifth, empty field.
            FrOpz.FrHome.opz.Report_Attivo = T_Mail_H.Text.Trim() & ChrW(9) & T_Mail_M.Text.Trim() & ChrW(9) & _
            T_Mail_Mail.Text.Trim() & ChrW(9) & T_Mail_Smtp.Text.Trim() & ChrW(9)
        Else
            FrOpz.FrHome.opz.Report_Attivo = ""
        End If
        ' CASSA
        If Check_Cassa.Checked Then
            FrOpz.FrHome.opz.Cassa = "S"
        Else
            FrOpz.FrHome.opz.Cassa = ""
        End If
    End Sub

    Private Sub Pan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pan.Click

    End Sub
End Class
