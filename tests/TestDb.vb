Imports VelriTec

' The tests share forms and files beside the program: they run one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helper: a main form (not shown) whose four databases are new files in a temporary folder,
''' created and checked the way Fr_Splash.load_Db_Test does it at start.
''' </summary>
Public Class TestDb

    Public Shared Function NuovaHome() As Fr_Home
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "velritec-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        Dim h As New Fr_Home
        h.var.Db_Path = dir
        h.var.Db_Conn = Funz_Db.ConnectionString_OleDb(dir, "db_velritec.mdb", "")
        h.var.Db_Arc_Conn = Funz_Db.ConnectionString_OleDb(dir, "db_velritec_arc.mdb", "")
        h.var.Db_hotSpot = Funz_Db.ConnectionString_OleDb(dir, "db_hotspot.mdb", "")
        h.var.Db_Stampe = Funz_Db.ConnectionString_OleDb(dir, "db_stampe.mdb", "")
        For Each f As String In {"db_velritec.mdb", "db_velritec_arc.mdb", "db_hotspot.mdb", "db_stampe.mdb"}
            Funz_Db.Test_Database_OleDb(dir, f, "")
        Next
        Funz_Db.Test_Tabelle_OleDb_Principale(h.var.Db_Conn)
        Funz_Db.Test_Tabelle_OleDb_Archivio(h.var.Db_Arc_Conn)
        Funz_Db.Test_Tabelle_OleDb_Hsp(h.var.Db_hotSpot)
        Funz_Db.Test_Tabelle_OleDb_Stp(h.var.Db_Stampe)
        Funz_Db.Record_Base(h.var.Db_Conn)
        Return h
    End Function
End Class
