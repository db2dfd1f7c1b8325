''' <summary>
''' Balance events sent to a workstation while a customer browses; the values are the sw_con
''' codes sent in the same cases (209 balance answer, 207 lock when the credit ends).
''' </summary>
Public Enum EVENTO_TASTIERINO
    Saldo_Attuale = sw_con.tcp_SALDO
    Saldo_Esaurito = sw_con.tcp_LOGIN_BLOCCA
End Enum
