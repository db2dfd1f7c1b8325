' Shows the file sizes of two Access databases and compacts either one on request through JRO.
' Opzioni_Load fills both size labels. Each button handler clears leftover backup files, compacts
' its database into a .bak file, swaps that file in under the .mdb name by way of a .bak2 name,
' and then refreshes its label. All the paths and connection strings come from FrOpz.FrHome.var.
Option Compare Text

Public Class Opz_Srv_03


    ''' <summary>
    ''' The handler does nothing, so the size labels stay unset until Opzioni_Load is called from
    ''' outside.
    ''' </summary>
    Private Sub Opz_Srv_03_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub Opzioni_Load()

        'Leggo Dimensione Database Principale
        Dim Finfo As New System.IO.FileInfo(FrOpz.FrHome.var.Db_Path & "\db_velritec.mdb")
        ' The byte count is shown in kilobytes with two decimals in the current culture's format,
        ' e.g. 1536 bytes gives 1.5, shown as "1.50".
        Me.L_Db1_Dimensione.Text = "Dimensione: " & FormatNumber(Finfo.Length / 1024, 2) & " kb"

        'Leggo Dimensione Database Stats
        Finfo = New System.IO.FileInfo(FrOpz.FrHome.var.Db_Path & "\db_velritec_arc.mdb")
        Me.L_Db2_Dimensione.Text = "Dimensione: " & FormatNumber(Finfo.Length / 1024, 2) & " kb"

    End Sub

    Private Sub Btn_Db1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Db1.Click

        'Creo backup esistente
        If System.IO.File.Exists(FrOpz.FrHome.var.Db_Path & "\db_velritec.bak") = True Then
            Kill(FrOpz.FrHome.var.Db_Path & "\db_velritec.bak")
        End If
        If System.IO.File.Exists(FrOpz.FrHome.var.Db_Path & "\db_velritec.bak2") = True Then
            Kill(FrOpz.FrHome.var.Db_Path & "\db_velritec.bak2")
        End If

        '4. Compatto il database MD
        Dim JJ As New JRO.JetEngine

        Dim A As String = FrOpz.FrHome.var.Db_Conn
        Dim re As String = "db_velritec.bak"
        ' The target connection string is the source one with the file name swapped, e.g.
        ' "...\db_velritec.mdb" becomes "...\db_velritec.bak", so Db_Conn must contain that name
        ' exactly.
        Dim B As String = Replace(A, "db_velritec.mdb", re)

        ' The compacted copy is written to the .bak file, and the original .mdb stays untouched
        ' until the moves below.
        JJ.CompactDatabase(FrOpz.FrHome.var.Db_Conn, B)
        JJ = Nothing

        'Elimino Backup
        System.IO.File.Move(FrOpz.FrHome.var.Db_Path & "\db_velritec.mdb", FrOpz.FrHome.var.Db_Path & "\db_velritec.bak2")
        ' The original is moved aside to .bak2 so the compacted .bak can take the .mdb name, and
        ' .bak2 is then deleted.
        System.IO.File.Move(FrOpz.FrHome.var.Db_Path & "\db_velritec.bak", FrOpz.FrHome.var.Db_Path & "\db_velritec.mdb")
        Kill(FrOpz.FrHome.var.Db_Path & "\db_velritec.bak2")

        'Leggo Dimensione Database
        Dim Finfo As New System.IO.FileInfo(FrOpz.FrHome.var.Db_Path & "\db_velritec.mdb")
        Me.L_Db1_Dimensione.Text = "Dimensione: " & FormatNumber(Finfo.Length / 1024, 2) & " kb"

    End Sub

    Private Sub Btn_Db2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Db2.Click

        'Creo backup esistente
        If System.IO.File.Exists(FrOpz.FrHome.var.Db_Path & "\db_velritec_arc.bak") = True Then
            Kill(FrOpz.FrHome.var.Db_Path & "\db_velritec_arc.bak")
        End If
        If System.IO.File.Exists(FrOpz.FrHome.var.Db_Path & "\db_velritec_arc.bak2") = True Then
            Kill(FrOpz.FrHome.var.Db_Path & "\db_velritec_arc.bak2")
        End If

        '4. Compatto il database MD
        Dim JJ As New JRO.JetEngine

        Dim A As String = FrOpz.FrHome.var.Db_Arc_Conn
        Dim re As String = "db_velritec_arc.bak"
        ' Same name swap as for the main database, so Db_Arc_Conn must contain
        ' "db_velritec_arc.mdb" exactly.
        Dim B As String = Replace(A, "db_velritec_arc.mdb", re)

        JJ.CompactDatabase(FrOpz.FrHome.var.Db_Arc_Conn, B)
        JJ = Nothing

        'Elimino Backup
        System.IO.File.Move(FrOpz.FrHome.var.Db_Path & "\db_velritec_arc.mdb", FrOpz.FrHome.var.Db_Path & "\db_velritec_arc.bak2")
        System.IO.File.Move(FrOpz.FrHome.var.Db_Path & "\db_velritec_arc.bak", FrOpz.FrHome.var.Db_Path & "\db_velritec_arc.mdb")
        Kill(FrOpz.FrHome.var.Db_Path & "\db_velritec_arc.bak2")

        'Leggo Dimensione Database
        Dim Finfo As New System.IO.FileInfo(FrOpz.FrHome.var.Db_Path & "\db_velritec_arc.mdb")
        Me.L_Db2_Dimensione.Text = "Dimensione: " & FormatNumber(Finfo.Length / 1024, 2) & " kb"

    End Sub

    ''' <summary>
    ''' It returns True unconditionally, so this panel never reports a failed check to its caller.
    ''' </summary>
    Public Function Opzioni_Check() As Boolean
        Return True
    End Function

End Class
