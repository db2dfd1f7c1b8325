' Keeps a list of print jobs that the pPrinter queue watcher reports as deleted; only the
' JobDeleted handler has a body, while the load, click and other job event handlers are empty.
Imports PrinterQueueWatch

Public Class uc_printer
    Public FrHome As Fr_Home
    ''' <summary>
    ''' Untyped list that the JobDeleted handler fills with PrintJob objects; nothing here removes
    ''' them.
    ''' </summary>
    Public Arr_Job As New ArrayList
    Public importo_printer As Integer
    Private Sub uc_printer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub pPrinter_JobAdded(ByVal sender As Object, ByVal e As System.EventArgs) Handles pPrinter.JobAdded

    End Sub

    Private Sub pPrinter_JobDeleted(ByVal sender As Object, ByVal e As System.EventArgs) Handles pPrinter.JobDeleted
        ' DirectCast throws if the event args are not a PrintJobEventArgs.
        Dim Printer As PrintJob = DirectCast(e, PrintJobEventArgs).PrintJob
        Arr_Job.Add(Printer)
    End Sub

    Private Sub pPrinter_JobSet(ByVal sender As Object, ByVal e As System.EventArgs) Handles pPrinter.JobSet

    End Sub

    Private Sub pPrinter_JobWritten(ByVal sender As Object, ByVal e As System.EventArgs) Handles pPrinter.JobWritten

    End Sub

    Private Sub Pan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pan.Click

    End Sub
End Class
