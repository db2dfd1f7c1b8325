''' <summary>
''' On load, fills the time label from Tag: -1 shows "Sempre" with every weekday checked, any other
''' value is a half-hour slot index.
''' </summary>
Public Class uc_abbonamento
    Private Sub uc_abbonamento_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.Tag = -1 Then : Me.L_Time.Text = "Sempre"
            Me.Check_Lun.Checked = True
            Me.Check_Mar.Checked = True
            Me.Check_Mer.Checked = True
            Me.Check_Gio.Checked = True
            Me.Check_Ven.Checked = True
            Me.Check_Sab.Checked = True
            Me.Check_Dom.Checked = True
        Else
            Dim DaTime As DateTime = CDate("1/1/2000 00:00:00")
            Dim ATime As DateTime = CDate("1/1/2000 00:00:00")
            ' Tag 3 gives 90 minutes, so the label reads "01:30 - 02:00"; Tag 47 ends at midnight
            ' and shows "23:30 - 00:00".
            DaTime = DateAdd(DateInterval.Minute, Me.Tag * 30, DaTime)
            ATime = DateAdd(DateInterval.Minute, 30, DaTime)
            Me.L_Time.Text = Format(DaTime, "HH:mm") & " - " & Format(ATime, "HH:mm")
        End If
    End Sub
End Class
