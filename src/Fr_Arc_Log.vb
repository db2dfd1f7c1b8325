''' <summary>
''' Shows the web log text of one session movement in T_Log. The caller must set FrHome, idmov and
''' dbtipo before the form loads. On load, dbtipo picks the archive connection ("s") or the live one
''' ("l"). The db_mov record read from it gives DataOraInizio and Pos_Ip, which build the folder and
''' file name under Db_Path\sessioni. The form closes itself as soon as it loses focus.
''' </summary>
Public Class Fr_Arc_Log
    Public FrHome As Fr_Home
    Public idmov As Integer
    Public dbtipo As String

    Private Sub Fr_Arc_Log_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim path, fil As String


        ' LCase makes the code case-insensitive, so "S" and "L" also match; any other value shows
        ' "Errore Log" without reading a record.
        Select Case LCase(Me.dbtipo)
            Case "s" ' Archiviati


                Dim mov As New db_mov(Me.FrHome.var.Db_Arc_Conn, Me.idmov, Nothing)
                ' The folder name takes characters 3-4, 5-6 and 7-8 of DataOraInizio, joined by
                ' spaces, so a value starting "12345678" gives the folder "34 56 78\".
                path = FrHome.var.Db_Path & "\sessioni\" & Mid(mov.DataOraInizio, 3, 2) & " " & Mid(mov.DataOraInizio, 5, 2) & " " & Mid(mov.DataOraInizio, 7, 2) & "\"
                ' The file name joins the full DataOraInizio and the station's Pos_Ip with a dash;
                ' a missing file shows "Nessun Log presente" instead of failing.
                fil = mov.DataOraInizio & "-" & mov.Pos_Ip & ".weblog"
                If System.IO.File.Exists(path & fil) Then
                    Dim s As System.IO.StreamReader
                    s = System.IO.File.OpenText(path & fil)
                    Me.T_Log.Text = s.ReadToEnd()
                    s.Close()
                Else
                    Me.T_Log.Text = "Nessun Log presente"
                End If
            Case "l"
                Dim mov2 As New db_mov(Me.FrHome.var.Db_Conn, Me.idmov, Nothing)
                ' Same path rule as the archive branch, but the record is read through the live
                ' Db_Conn.
                path = FrHome.var.Db_Path & "\sessioni\" & Mid(mov2.DataOraInizio, 3, 2) & " " & Mid(mov2.DataOraInizio, 5, 2) & " " & Mid(mov2.DataOraInizio, 7, 2) & "\"
                fil = mov2.DataOraInizio & "-" & mov2.Pos_Ip & ".weblog"
                If System.IO.File.Exists(path & fil) Then
                    Dim s As System.IO.StreamReader
                    s = System.IO.File.OpenText(path & fil)
                    Me.T_Log.Text = s.ReadToEnd()
                    s.Close()
                Else
                    Me.T_Log.Text = "Nessun Log presente"
                End If

            Case Else
                Me.T_Log.Text = "Errore Log"
        End Select


    End Sub

    Private Sub Fr_Arc_Log_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        Me.Close()
    End Sub
End Class
