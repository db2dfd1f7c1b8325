' Edits three backup schedules (local folder, remote host and e-mail), each kept on
' FrOpz.FrHome.opz as one tab-separated string in which an empty value means the schedule is off.
' Opzioni_Load splits those strings into the checkboxes and text boxes. Opzioni_Check validates
' only the enabled sections and stops at the first problem. Opzioni_Save joins the trimmed fields
' back into the same format. The checkbox handlers enable or disable each section's panel.
Option Explicit On 

Imports System.Data.OleDb

Public Class Opz_Srv_02
    ''' <summary>
    ''' Route to the shared options object; it must be assigned before Opzioni_Load or Opzioni_Save
    ''' runs, since both dereference it.
    ''' </summary>
    Public FrOpz As VelriTec.Fr_Option
    Public mody As Boolean = False

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub Opz_Srv_02_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub Opzioni_Load()
        Dim x As Array
        Dim y As Array
        Dim z As Array
        ' Any non-empty string compares greater than "", so this branch runs only when a local
        ' schedule is stored.
        If FrOpz.FrHome.opz.BackUp_Locale > "" Then
            ' Opzioni_Save ends every field with a tab, so "8\t30\tD:\Bak\t" splits into four
            ' items with an empty last one. A stored string with fewer than three fields would
            ' make x(2) fail.
            x = Split(FrOpz.FrHome.opz.BackUp_Locale, "" & Chr(9) & "")

            Check_Locale.Checked = True
            If IsNumeric(x(0)) Then
                ' Adding 0 turns the numeric text into a number, so "8" is shown as "08". A
                ' non-numeric hour is shown blank rather than rejected.
                T_Locale_H.Text = Format((0 + x(0)), "00")
            Else
                T_Locale_H.Text = ""
            End If
            If IsNumeric(x(1)) Then
                T_Locale_M.Text = Format((0 + x(1)), "00")
            Else
                T_Locale_M.Text = ""
            End If
            T_Locale_Path.Text = x(2)
        Else
            Check_Locale.Checked = False
            T_Locale_H.Text = ""
            T_Locale_M.Text = ""
            T_Locale_Path.Text = ""
        End If

        If FrOpz.FrHome.opz.BackUp_Remoto > "" Then
            y = Split(FrOpz.FrHome.opz.BackUp_Remoto, "" & Chr(9) & "")

            Check_Remote.Checked = True
            If IsNumeric(y(0)) Then
                T_Remoto_H.Text = Format((0 + y(0)), "00")
            Else
                T_Remoto_H.Text = ""
            End If
            If IsNumeric(y(1)) Then
                T_Remoto_M.Text = Format((0 + y(1)), "00")
            Else
                T_Remoto_M.Text = ""
            End If

            ' Unlike the e-mail branch, this split is not padded, so all five fields must be
            ' present for y(4) to exist.
            T_Remoto_Host.Text = y(2)
            T_Remoto_UId.Text = y(3)
            T_Remoto_Pwd.Text = y(4)
        Else
            Check_Remote.Checked = False
            T_Remoto_H.Text = ""
            T_Remoto_M.Text = ""
            T_Remoto_Host.Text = ""
            T_Remoto_UId.Text = ""
            T_Remoto_Pwd.Text = ""
        End If

        If FrOpz.FrHome.opz.BackUp_eMail > "" Then
            ' An extra tab is appended before splitting, so a value with only three fields, such
            ' as "8\t30\ta@b", still yields an empty z(3).
            z = Split(FrOpz.FrHome.opz.BackUp_eMail & Chr(9), Chr(9))

            Check_Mail.Checked = True
            If IsNumeric(z(0)) Then
                T_Mail_H.Text = Format((0 + z(0)), "00")
            Else
                T_Mail_H.Text = ""
            End If
            If IsNumeric(z(1)) Then
                T_Mail_M.Text = Format((0 + z(1)), "00")
            Else
                T_Mail_M.Text = ""
            End If

            T_Mail_Mail.Text = z(2)
            T_Mail_Smtp.Text = z(3)
        Else
            Check_Mail.Checked = False
            T_Mail_H.Text = ""
            T_Mail_M.Text = ""
            T_Mail_Mail.Text = ""
            T_Mail_Smtp.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when every enabled section passes. The first failure shows a message,
    ''' focuses the offending box and returns False. Disabled sections and the SMTP field are not
    ''' checked.
    ''' </summary>
    Public Function Opzioni_Check() As Boolean
        If Check_Locale.Checked Then
            ' Through the line continuation, MsgBox, Focus and Return all sit on the If's single
            ' line, so they run only when the condition holds.
            If T_Locale_Path.Text.Trim = "" Then _
            MsgBox("Nessun PERCORSO LOCALE impostato", MsgBoxStyle.Critical) : T_Locale_Path.Focus() : Return False
            ' A time is accepted if "1/1/2000 H:M" parses as a date, e.g. "8" and "30" pass while
            ' "25" for the hour fails.
            If Not IsDate("1/1/2000 " & T_Locale_H.Text.Trim & ":" & T_Locale_M.Text.Trim) Then MsgBox("Ora non valida", MsgBoxStyle.Critical) : _
            T_Locale_H.Focus() : Return False
        End If
        If Check_Remote.Checked Then
            If T_Remoto_Host.Text.Trim = "" Then _
            MsgBox("Nessun HOST impostato", MsgBoxStyle.Critical) : T_Remoto_Host.Focus() : Return False
            If T_Remoto_UId.Text.Trim = "" Then _
            MsgBox("Nessun USER ID impostato", MsgBoxStyle.Critical) : T_Remoto_UId.Focus() : Return False
            If T_Remoto_Pwd.Text.Trim = "" Then _
            MsgBox("Nessun PASSWORD impostato", MsgBoxStyle.Critical) : T_Remoto_Pwd.Focus() : Return False
            If Not IsDate("1/1/2000 " & T_Remoto_H.Text.Trim & ":" & T_Remoto_M.Text.Trim) Then _
            MsgBox("Ora non valida", MsgBoxStyle.Critical) : T_Remoto_H.Focus() : Return False
        End If
        If Check_Mail.Checked Then
            If T_Mail_Mail.Text.Trim = "" Then _
            MsgBox("Nessun E-MAIL impostata", MsgBoxStyle.Critical) : T_Mail_Mail.Focus() : Return False
            If Not IsDate("1/1/2000 " & T_Mail_H.Text.Trim & ":" & T_Mail_M.Text.Trim) Then _
            MsgBox("Ora non valida", MsgBoxStyle.Critical) : T_Mail_H.Focus() : Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Writes without validating, so call it after Opzioni_Check returns True. An unchecked section
    ''' is stored as "", which Opzioni_Load reads as disabled.
    ''' </summary>
    Public Sub Opzioni_Save()
        If Check_Locale.Checked Then
            ' Example: "8", "30" and "D:\Bak" become "8\t30\tD:\Bak\t", matching the split in
            ' Opzioni_Load.
            FrOpz.FrHome.opz.BackUp_Locale = _
            T_Locale_H.Text.Trim & "" & Chr(9) & "" & T_Locale_M.Text.Trim & "" & Chr(9) & "" & T_Locale_Path.Text.Trim & "" & Chr(9) & ""
        Else : FrOpz.FrHome.opz.BackUp_Locale = ""
        End If
        If Check_Remote.Checked Then
            ' The password is stored in the same tab-separated string as the other remote fields.
            FrOpz.FrHome.opz.BackUp_Remoto = _
            T_Remoto_H.Text.Trim & "" & Chr(9) & _
            "" & T_Remoto_M.Text.Trim & "" & Chr(9) & _
            "" & T_Remoto_Host.Text.Trim & "" & Chr(9) & _
            "" & T_Remoto_UId.Text.Trim & "" & Chr(9) & _
            "" & T_Remoto_Pwd.Text.Trim & "" & Chr(9) & ""
        Else : FrOpz.FrHome.opz.BackUp_Remoto = ""
        End If

        If Check_Mail.Checked Then
            FrOpz.FrHome.opz.BackUp_eMail = _
            T_Mail_H.Text.Trim & "" & Chr(9) & _
            "" & T_Mail_M.Text.Trim & "" & Chr(9) & _
            "" & T_Mail_Mail.Text.Trim & "" & Chr(9) & _
            "" & T_Mail_Smtp.Text.Trim & "" & Chr(9) & ""
        Else : FrOpz.FrHome.opz.BackUp_eMail = ""
        End If

    End Sub

    Private Sub Btn_Locale_Sfoglia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Locale_Sfoglia.Click
        With FolderBrowserDialog1
            Select Case .ShowDialog()
                ' Only OK or Yes replaces the path; cancelling leaves the current text.
                Case Windows.Forms.DialogResult.OK, Windows.Forms.DialogResult.Yes
                    T_Locale_Path.Text = .SelectedPath
            End Select
        End With
    End Sub

    Private Sub Check_Locale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check_Locale.CheckedChanged
        ' Fires only when Checked actually changes, including when Opzioni_Load sets it.
        Pan_Locale.Enabled = Check_Locale.Checked
    End Sub

    Private Sub Check_Remote_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check_Remote.CheckedChanged
        Pan_Remote.Enabled = Check_Remote.Checked
    End Sub

    Private Sub Check_Mail_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check_Mail.CheckedChanged
        Pan_Mail.Enabled = Check_Mail.Checked
    End Sub
End Class
