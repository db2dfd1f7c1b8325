Imports Xunit
Imports VelriTec

Public Class Funz_DbTests

    <Fact>
    Public Sub Struttura_turns_a_field_list_into_Jet_columns()
        Assert.Equal("id INT IDENTITY(1, 1) NOT NULL, titolo NVARCHAR(50) NULL, valore NTEXT NULL",
                     Funz_Db.Struttura(db_option.dbCampi(True)))
        Dim campi As New ArrayList From {"int     n", "flo     f", "sin     s", "rea     r", "xyz     ignorato"}
        ' The three-letter types map to Jet types, sin and rea both to REAL; the unknown xyz drops
        ' its field, and the trailing separator stays.
        Assert.Equal("n INT NULL, f FLOAT NULL, s REAL NULL, r REAL NULL, ", Funz_Db.Struttura(campi))
    End Sub

    <Fact>
    Public Sub Storico_prefixes_action_time_and_user_and_cuts_at_240()
        Dim s As String = Funz_Db.Storico("testo", Funz_Db.EnumStorico.Modifica, 7)
        ' Action letter, twelve digits of time, the user padded to three digits, then the text.
        Assert.Matches("^M\d{12}007testo$", s)
        Assert.StartsWith("?", Funz_Db.Storico("", CType(9, Funz_Db.EnumStorico), 1))
        ' 300 characters are cut so the whole string, prefix included, is 240 long.
        Assert.Equal(240, Funz_Db.Storico(New String("x"c, 300), Funz_Db.EnumStorico.Aggiungi, 1).Length)
    End Sub
End Class
