Imports System.Data.OleDb

''' <summary>
''' The regional services card (CRS/CNS) of a customer: the data read from the card, and the
''' subscription, rate and security profile that Options > CNS/CRS assigns to card holders.
''' Reading the card needs a smart-card reader and its driver, which this machine doesn't have:
''' that part (recupera_dati, recupera_id_carta, pin) is a device stand-in that finds no card.
''' </summary>
Public Class class_crs
    Public cognome As String = ""
    Public nome As String = ""
    Public sesso As String = ""
    Public codFiscale As String = ""
    ''' <summary>Dates as the card gives them: ddMMyyyy.</summary>
    Public dataDiNascita As String = ""
    Public dataEmissione As String = ""
    Public dataScadenza As String = ""
    ''' <summary>Cadastral codes of the birthplace and of the residence, looked up in db_landelia.</summary>
    Public codLandeliaNasc As String = ""
    Public codLandeliaRes As String = ""

    ''' <summary>Device stand-in: no reader, so no card is read and the fields stay empty.</summary>
    Public Function recupera_dati() As Boolean
        Return False
    End Function

    ''' <summary>Device stand-in: no card, so no serial number.</summary>
    Public Function recupera_id_carta() As String
        Return ""
    End Function

    ''' <summary>Device stand-in: no card to check the PIN against.</summary>
    Public Function pin(ByVal codice As String) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' The subscription set for card holders in the options: its id (0 when none) when come_id,
    ''' else its name.
    ''' </summary>
    Public Function abbonamento_associata(ByVal come_id As Boolean, ByVal FrHome As Fr_Home) As String
        Return Associata(come_id, FrHome, FrHome.var.crs_abbonamento_1, "SELECT id FROM db_tariffe WHERE tariffa_tipo = 3 AND nome = ?")
    End Function

    ''' <summary>The rate set for card holders: its id (0 when none) when come_id, else its name.</summary>
    Public Function tariffa_associata(ByVal come_id As Boolean, ByVal FrHome As Fr_Home) As String
        Return Associata(come_id, FrHome, FrHome.var.crs_tariffa_1, "SELECT id FROM db_tariffe WHERE tariffa_tipo <> 3 AND nome = ?")
    End Function

    ''' <summary>The security profile set for card holders: its id (0 when none) when come_id, else its name.</summary>
    Public Function sicurezza_associata(ByVal come_id As Boolean, ByVal FrHome As Fr_Home) As String
        Return Associata(come_id, FrHome, FrHome.var.crs_sicurezza_1, "SELECT id FROM db_sicurezza WHERE nome = ?")
    End Function

    Private Function Associata(ByVal come_id As Boolean, ByVal FrHome As Fr_Home, ByVal nome_opzione As String, ByVal sql As String) As String
        If Not come_id Then Return nome_opzione
        If nome_opzione = "" Then Return "0"
        Dim cn As New OleDbConnection(FrHome.var.Db_Conn)
        cn.Open()
        Dim cmd As New OleDbCommand(sql, cn)
        cmd.Parameters.AddWithValue("@nome", nome_opzione)
        Dim id As Object = cmd.ExecuteScalar()
        cn.Close()
        Return If(id Is Nothing OrElse IsDBNull(id), "0", CStr(id))
    End Function
End Class
