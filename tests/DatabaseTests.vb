Imports Xunit
Imports VelriTec

Public Class DatabaseTests

    <Fact>
    Public Sub Start_check_creates_the_tables_and_base_records_once()
        Dim h As Fr_Home = TestDb.NuovaHome()
        Assert.Equal(4, sub_db.Rec_Num(h.var.Db_Conn, "db_tariffe_prepagate", ""))
        Funz_Db.Test_Tabelle_OleDb_Principale(h.var.Db_Conn)
        Funz_Db.Record_Base(h.var.Db_Conn)
        Assert.Equal(4, sub_db.Rec_Num(h.var.Db_Conn, "db_tariffe_prepagate", ""))
        Assert.Equal(1, sub_db.Rec_Num(h.var.Db_Conn, "db_option", "WHERE titolo = 'VERSIONE'"))
    End Sub
End Class
