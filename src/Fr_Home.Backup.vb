' Runs scheduled database backups from a form timer. Each tick compares the current hour and
' minute with tab-separated schedule settings: hour, minute, then per-kind destination fields. On
' a match, the tick stores the destinations in form fields and starts one worker thread per backup
' kind. The local worker copies database files and a sessions archive into a folder per day. The
' mail worker copies four databases to .bak files beside the executable and mails them as
' attachments. The workers read only the fields the tick sets, so those fields must be written
' before the threads start.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.Threading
Imports System.IO

Partial Public Class Fr_Home
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Matching uses only the hour and minute, so every tick that falls inside the matching minute
    ''' triggers again. For example, "22&lt;tab&gt;30&lt;tab&gt;D:\Bak" fires throughout 22:30. An
    ''' error in this first block jumps to its empty Catch and skips the remaining steps of the
    ''' block, including Salva_Sessione. One such error is a setting with too few fields, which
    ''' makes tmparray(2) fail.
    ''' </summary>
    Private Sub Timer_Bak_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Bak.Tick
        Dim cFunzBase As funz_base
        Dim n_xc_shell As Process

        Dim tmparray As Array

        Try

            ' Leftover .bak files in the startup folder are removed before anything is scheduled
            ' for this tick.
            If System.IO.File.Exists(Application.StartupPath & "\velritec.bak") Then
                System.IO.File.Delete(Application.StartupPath & "\velritec.bak")
            End If

            If System.IO.File.Exists(Application.StartupPath & "\velritecstat.bak") Then
                System.IO.File.Delete(Application.StartupPath & "\velritecstat.bak")
            End If


            ' Clearing the destinations each tick means a thread starts only for a kind whose time
            ' matches in this very tick. fai_smtp is not cleared, but it is only read together
            ' with fai_mail, which is.
            Me.fai_locale = ""
            Me.fai_remoto(0) = ""
            Me.fai_remoto(1) = ""
            Me.fai_remoto(2) = ""
            Me.fai_mail = ""

            If opz.BackUp_Locale > "" Then
                tmparray = Split(opz.BackUp_Locale, vbTab)
                ' The IsNumeric guard makes a nonnumeric hour or minute skip this kind silently
                ' instead of raising.
                If IsNumeric(tmparray(0)) = True And IsNumeric(tmparray(1)) = True Then
                    ' The helper starts three minutes before the configured local time, so a
                    ' setting of 22:30 launches it at 22:27, and 0:01 launches it at 23:58.
                    If Today.AddMinutes((0 + tmparray(0)) * 60 + tmparray(1) - 3).Hour = Now.Hour And Today.AddMinutes((0 + tmparray(0)) * 60 + tmparray(1) - 3).Minute = Now.Minute Then
                        'backup locale
                        cFunzBase = New funz_base
                        ' Writes an embedded resource out as an executable beside the application,
                        ' then launches it. Process.Start does not wait, so the tick continues at
                        ' once.
                        Call cFunzBase.EsportaResource("do_bck_velritec.exe", Application.StartupPath & "\do_bck_velritec.exe")
                        cFunzBase = Nothing
                        n_xc_shell = New Process
                        Process.Start(Application.StartupPath & "\do_bck_velritec.exe")
                    End If
                End If
            End If

            'backup compatto
            If opz.BackUp_Locale > "" Then
                tmparray = Split(opz.BackUp_Locale, vbTab)
                If IsNumeric(tmparray(0)) = True And IsNumeric(tmparray(1)) = True Then
                    ' With Option Strict Off, 0 + tmparray(0) converts the text field to a number
                    ' for the comparison, so "07" matches hour 7.
                    If 0 + tmparray(0) = Now.Hour And 0 + tmparray(1) = Now.Minute Then

                        'backup locale
                        Me.fai_locale = tmparray(2)

                    End If
                End If
            End If


            If opz.BackUp_Remoto > "" Then
                tmparray = Split(opz.BackUp_Remoto, vbTab)
                If IsNumeric(tmparray(0)) = True And IsNumeric(tmparray(1)) = True Then
                    If 0 + tmparray(0) = Now.Hour And 0 + tmparray(1) = Now.Minute Then

                        ' Fields 2 to 4 of the remote setting go to fai_remoto. Only fai_remoto(0)
                        ' decides below whether the remote thread starts.
                        Me.fai_remoto(0) = tmparray(2)
                        Me.fai_remoto(1) = tmparray(3)
                        Me.fai_remoto(2) = tmparray(4)

                    End If
                End If
            End If

            If opz.BackUp_eMail > "" Then
                tmparray = Split(opz.BackUp_eMail, vbTab)
                If IsNumeric(tmparray(0)) = True And IsNumeric(tmparray(1)) = True Then
                    If 0 + tmparray(0) = Now.Hour And 0 + tmparray(1) = Now.Minute Then

                        Me.fai_mail = tmparray(2)
                        Me.fai_smtp = tmparray(3)

                    End If
                End If
            End If


            ' Each kind runs on its own thread, so copying and mailing do not block the form.
            If Me.fai_locale > "" Then
                Me.ThreadBakLocale = New Thread(AddressOf Me.Bak_Locale)
                Me.ThreadBakLocale.Start()
            End If

            If Me.fai_remoto(0) > "" Then
                Me.ThreadBakRemoto = New Thread(AddressOf Me.Bak_Remoto)
                Me.ThreadBakRemoto.Start()
            End If

            If Me.fai_mail > "" Then
                Me.ThreadBakMail = New Thread(AddressOf Me.Bak_Mail)
                Me.ThreadBakMail.Start()
            End If

            Call Salva_Sessione()

        Catch exc As Exception

        End Try

        'BACK-UP REPORT


        Try

            ' The report setting uses the same hour/minute layout. If Report_Attivo is empty or
            ' short, indexing throws and the Catch below absorbs it, so no report is sent for this
            ' tick.
            tmparray = Split(opz.Report_Attivo, vbTab)

            Me.mail_mail = ""
            Me.mail_smtp = ""

            If IsNumeric(tmparray(0)) = True And IsNumeric(tmparray(1)) = True Then

                If 0 + tmparray(0) = Now.Hour And 0 + tmparray(1) = Now.Minute Then

                    Me.mail_mail = tmparray(2)
                    Me.mail_smtp = tmparray(3)

                End If

            End If

            If Me.mail_mail > "" Then
                ' ThreadBakMail is reused here. If the mail backup started in the same tick, the
                ' field then refers to the report thread, and the earlier thread keeps running
                ' without a reference.
                Me.ThreadBakMail = New Thread(AddressOf Me.Bak_Mail_Report)
                Me.ThreadBakMail.Start()
            End If

        Catch exc As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Copies four databases and the sessions archive from var.Db_Path into a per-day folder under
    ''' fai_locale. The folder is named Velritec_ plus day, month and two-digit year. If either
    ''' folder cannot be created, the method ends with nothing copied.
    ''' </summary>
    Private Sub Bak_Locale()

		Dim copysuccess_data As Integer
		Dim copysuccess_landelia As Integer
		Dim copysuccess_sessioni As Integer

		Dim copysuccess_data_arc As Integer
		Dim copysuccess_hotspot As Integer

        Dim checkfile_data As Boolean = False
        Dim checkfile_data_arc As Boolean = False
        Dim checkfile_hotspot As Boolean = False
        Dim checkfile_landelia As Boolean = False
        Dim checkfile_sessioni As Boolean = False

        copysuccess_data = 0
        copysuccess_data_arc = 0
        copysuccess_hotspot = 0
        copysuccess_landelia = 0
        copysuccess_sessioni = 0

        Try
            If Not System.IO.Directory.Exists(Me.fai_locale) Then System.IO.Directory.CreateDirectory(Me.fai_locale)
        Catch exc As Exception
            Exit Sub
        End Try

        Dim mycartella As String
        ' Windows paths accept both the "/" and "\" separators mixed here.
        mycartella = Me.fai_locale & "/Velritec_" & Format(Now, "ddMMyy")

        Try
            If Not System.IO.Directory.Exists(mycartella) Then System.IO.Directory.CreateDirectory(mycartella)
        Catch exc As Exception
            Exit Sub
        End Try


        'copio il database db_velritec.mdb
        Do
            ' A file already in the day's folder counts as done without copying. The same holds in
            ' all five loops, so a later run on the same day keeps the first copy rather than
            ' overwriting it.
            Try
                If Not System.IO.File.Exists(mycartella & "\db_velritec.mdb") Then
                    System.IO.File.Copy(var.Db_Path & "\db_velritec.mdb", mycartella & "\db_velritec.mdb", True)
                    checkfile_data = True
                Else
                    checkfile_data = True
                End If
            Catch exc As Exception

            End Try
            ' All five loops share this retry rule: after a failed copy, wait 500 ms and try
            ' again. The counter reaches 11 on the eleventh failure. Each file therefore gets at
            ' most 11 attempts and about 5.5 seconds of waiting before it is skipped and the next
            ' file is tried.
            If checkfile_data = False Then
                Thread.Sleep(500)
                copysuccess_data = copysuccess_data + 1
                If copysuccess_data < 11 Then
                    'rientro nel loop
                Else
                    Exit Do
                End If
            Else
                Exit Do
            End If
        Loop

        'copio il database db_velritec_arc.mdb
        Do
            Try
                If Not System.IO.File.Exists(mycartella & "\db_velritec_arc.mdb") Then
                    System.IO.File.Copy(var.Db_Path & "\db_velritec_arc.mdb", mycartella & "\db_velritec_arc.mdb", True)
                    checkfile_data_arc = True
                Else
                    checkfile_data_arc = True
                End If
            Catch exc As Exception

            End Try
            If checkfile_data_arc = False Then
                Thread.Sleep(500)
                copysuccess_data_arc = copysuccess_data_arc + 1
                If copysuccess_data_arc < 11 Then
                    'rientro nel loop
                Else
                    Exit Do
                End If
            Else
                Exit Do
            End If
        Loop

        'copio il database db_hotspot.mdb
        Do
            Try
                If Not System.IO.File.Exists(mycartella & "\db_hotspot.mdb") Then
                    System.IO.File.Copy(var.Db_Path & "\db_hotspot.mdb", mycartella & "\db_hotspot.mdb", True)
                    checkfile_hotspot = True
                Else
                    checkfile_hotspot = True
                End If
            Catch exc As Exception

            End Try
            If checkfile_hotspot = False Then
                Thread.Sleep(500)
                copysuccess_hotspot = copysuccess_hotspot + 1
                If copysuccess_hotspot < 11 Then
                    'rientro nel loop
                Else
                    Exit Do
                End If
            Else
                Exit Do
            End If
        Loop

        'copio il database db_landelia.mdb
        Do
            Try
                If Not System.IO.File.Exists(mycartella & "\db_landelia.mdb") Then
                    System.IO.File.Copy(var.Db_Path & "\db_landelia.mdb", mycartella & "\db_landelia.mdb", True)
                    checkfile_landelia = True
                Else
                    checkfile_landelia = True
                End If
            Catch exc As Exception

            End Try
            If checkfile_landelia = False Then
                Thread.Sleep(500)
                copysuccess_landelia = copysuccess_landelia + 1
                If copysuccess_landelia < 11 Then
                    'rientro nel loop
                Else
                    Exit Do
                End If
            Else
                Exit Do
            End If
        Loop

        'copio il file delle sessioni 
        Do
            Try
                ' The sessions archive is copied here but is not among the files Bak_Mail sends.
                If Not System.IO.File.Exists(mycartella & "\sessioni.zip") Then
                    System.IO.File.Copy(var.Db_Path & "\sessioni.zip", mycartella & "\sessioni.zip", True)
                    checkfile_sessioni = True
                Else
                    checkfile_sessioni = True
                End If
            Catch exc As Exception

            End Try
            If checkfile_sessioni = False Then
                Thread.Sleep(500)
                copysuccess_sessioni = copysuccess_sessioni + 1
                If copysuccess_sessioni < 11 Then
                    'rientro nel loop
                Else
                    Exit Do
                End If
            Else
                Exit Do
            End If
        Loop

	End Sub

    Private Sub Bak_Remoto()

    End Sub

    ''' <summary>
    ''' Copies four databases to .bak files in the startup folder and mails them to fai_mail. The
    ''' startup folder is the staging place for the attachments.
    ''' </summary>
    Private Sub Bak_Mail()

        Dim copyresult As Boolean = False
		Dim copysuccess_data As Integer

		copysuccess_data = 0

        ' Old .bak copies are deleted first, so the existence checks below cannot mistake a
        ' previous run's file for a fresh copy.
        If System.IO.File.Exists(Application.StartupPath & "\db_velritec.bak") Then Kill(Application.StartupPath & "\db_velritec.bak")
        If System.IO.File.Exists(Application.StartupPath & "\db_velritec_arc.bak") Then Kill(Application.StartupPath & "\db_velritec_arc.bak")
        If System.IO.File.Exists(Application.StartupPath & "\db_hotspot.bak") Then Kill(Application.StartupPath & "\db_hotspot.bak")
        If System.IO.File.Exists(Application.StartupPath & "\db_landelia.bak") Then Kill(Application.StartupPath & "\db_landelia.bak")

        Do
            Try
                ' All four copies share one Try, so if one fails, the rest of this pass is
                ' skipped. Files already copied stay, and the existence checks keep them from
                ' being copied again on the next pass.
                If Not System.IO.File.Exists(Application.StartupPath & "\db_velritec.bak") Then System.IO.File.Copy(var.Db_Path & "\db_velritec.mdb", Application.StartupPath & "\db_velritec.bak", True)
                If Not System.IO.File.Exists(Application.StartupPath & "\db_velritec_arc.bak") Then System.IO.File.Copy(var.Db_Path & "\db_velritec_arc.mdb", Application.StartupPath & "\db_velritec_arc.bak", True)
                If Not System.IO.File.Exists(Application.StartupPath & "\db_hotspot.bak") Then System.IO.File.Copy(var.Db_Path & "\db_hotspot.mdb", Application.StartupPath & "\db_hotspot.bak", True)
                If Not System.IO.File.Exists(Application.StartupPath & "\db_landelia.bak") Then System.IO.File.Copy(var.Db_Path & "\db_landelia.mdb", Application.StartupPath & "\db_landelia.bak", True)

                copyresult = True
            Catch exc As Exception
                copyresult = False
            End Try

            ' Mail is sent only once all four copies exist. After 11 failed passes, with about 5.5
            ' seconds of waits, the method gives up without sending.
            If copyresult = True Then
                'sono riuscito a registrare il databse nella cartella temporanea

                Dim msg As System.Web.Mail.MailMessage

                msg = New System.Web.Mail.MailMessage
                ' From and To are the same configured address, so the backup arrives in the
                ' sender's own mailbox.
                msg.From = Me.fai_mail
                msg.To = Me.fai_mail
                ' The subject carries var.InterTitolo and the running assembly's major.minor.build
                ' version.
                msg.Subject = var.InterTitolo & " " & System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.Major & "." & System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.Minor & "." & System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.Build & " - BackUp Database "
                msg.Body = "In allegato trovate le copie dei vostri database, l'estensione è stata modificata in .bak."

                msg.Cc = ""

                msg.Attachments.Add(New System.Web.Mail.MailAttachment(System.Windows.Forms.Application.StartupPath & "\db_velritec.bak"))
                msg.Attachments.Add(New System.Web.Mail.MailAttachment(System.Windows.Forms.Application.StartupPath & "\db_velritec_arc.bak"))
                msg.Attachments.Add(New System.Web.Mail.MailAttachment(System.Windows.Forms.Application.StartupPath & "\db_hotspot.bak"))
                msg.Attachments.Add(New System.Web.Mail.MailAttachment(System.Windows.Forms.Application.StartupPath & "\db_landelia.bak"))

                ' SmtpMail.SmtpServer is a shared property of System.Web.Mail. The value set here
                ' therefore applies to any later send in the process.
                If fai_smtp > "" Then
                    System.Web.Mail.SmtpMail.SmtpServer = Me.fai_smtp.Trim
                Else
                    System.Web.Mail.SmtpMail.SmtpServer = "127.0.0.1"
                End If
                Try
                    ' Send failures are swallowed, and the loop ends after this single attempt.
                    ' The .bak files stay in the startup folder until the next run deletes them.
                    System.Web.Mail.SmtpMail.Send(msg)
                Catch exc As Exception

                End Try
                Exit Do

            Else

                Thread.Sleep(500)
                copysuccess_data = copysuccess_data + 1
                If copysuccess_data < 11 Then
                    'rientro nel loop
                Else
                    Exit Do
                End If

            End If

        Loop

	End Sub

End Class
