Imports Xunit
Imports VelriTec

Public Class funz_txtTests

    <Fact>
    Public Sub Encrypt_then_decrypt_gives_the_text_back_for_each_key()
        ' Round-trips one text through every TipoCri key, and checks that the encrypted text
        ' differs from the plain one.
        For Each tipo As funz_txt.TipoCri In [Enum].GetValues(GetType(funz_txt.TipoCri))
            Dim cifrato As String = funz_txt.EncryptString128Bit("Mario Rossi 123", tipo)
            Assert.NotEqual("Mario Rossi 123", cifrato)
            Assert.Equal("Mario Rossi 123", funz_txt.DecryptString128Bit(cifrato, tipo))
        Next
    End Sub
End Class
