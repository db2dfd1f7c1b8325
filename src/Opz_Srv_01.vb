''' <summary>
''' Moves server settings between FrOpz.FrHome.opz and the panel's combo boxes, text boxes and check
''' boxes. Opzioni_Load fills each combo together with a parallel ArrayList of stored codes and
''' selects the item matching the current setting. Opzioni_Save reads each combo's SelectedIndex
''' back through the same list, so Opzioni_Load has to run first or those lookups fail. FrOpz must
''' be assigned before either is called, and Opzioni_Check always returns True.
''' </summary>
Public Class Opz_Srv_01

    Public FrOpz As Fr_Option
    Public mody As Boolean = False

    ''' <summary>
    ''' ArrLng, ArrVal, ArrPng and ArrPrinter each hold stored codes in the same order as their
    ''' combo's items, so entry i is the code for item i.
    ''' </summary>
    Public ArrLng As New ArrayList
    Public ArrVal As New ArrayList
    Public ArrPng As New ArrayList
    Public ArrPrinter As New ArrayList

    Private Sub Opz_Srv_01_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub Opzioni_Load()

        ' LINGUA -----------------------------------------------------------
        ArrLng.Clear()
        ArrLng.Add("ita")
        Co_Lingua.Items.Clear()
        Co_Lingua.Items.Add("Italiano")
        ' The only language entry is added, so it is always selected whatever Server_Lingua holds.
        Co_Lingua.SelectedIndex = 0

        ' VALUTA -----------------------------------------------------------
        ArrVal.Clear()
        ArrVal.Add("eur")
        ArrVal.Add("usd")
        ArrVal.Add("gbp")
        ArrVal.Add("chf")
        ArrVal.Add("jpy")
        ArrVal.Add("xxx")
        Co_Valuta.Items.Clear()
        Co_Valuta.Items.Add("EUR - Euro [€]")
        Co_Valuta.Items.Add("USD - Dollaro Americano [$]")
        Co_Valuta.Items.Add("GBP - Sterlina Inglese [£]")
        Co_Valuta.Items.Add("CHF - Franco Svizzero")
        Co_Valuta.Items.Add("JPY - Yen Giapponese")
        Co_Valuta.Items.Add("Altro")
        ' Turns the stored code into a combo position; for example "chf" gives index 3. An unknown
        ' or empty code falls back to index 0, so the next save writes "eur".
        Select Case FrOpz.FrHome.opz.Server_Valuta
            Case "eur"
                Co_Valuta.SelectedIndex = 0
            Case "usd"
                Co_Valuta.SelectedIndex = 1
            Case "gbp"
                Co_Valuta.SelectedIndex = 2
            Case "chf"
                Co_Valuta.SelectedIndex = 3
            Case "jpy"
                Co_Valuta.SelectedIndex = 4
            Case "xxx"
                Co_Valuta.SelectedIndex = 5
            Case Else
                Co_Valuta.SelectedIndex = 0
        End Select

        ' INTERVALLO PING --------------------------------------------------
        ArrPng.Clear()
        ArrPng.Add("1")
        ArrPng.Add("2")
        ArrPng.Add("3")
        ArrPng.Add("4")
        ArrPng.Add("5")
        ArrPng.Add("6")
        ArrPng.Add("7")
        ArrPng.Add("8")
        Co_Ping.Items.Clear()
        Co_Ping.Items.Add("1")
        Co_Ping.Items.Add("2")
        Co_Ping.Items.Add("3")
        Co_Ping.Items.Add("4")
        Co_Ping.Items.Add("5")
        Co_Ping.Items.Add("6")
        Co_Ping.Items.Add("7")
        Co_Ping.Items.Add("8")
        ' Server_Ping is compared to the integers 1 to 8, and a value n selects index n-1. Any
        ' other value selects index 5, the "6" item, which is then saved as "6".
        Select Case FrOpz.FrHome.opz.Server_Ping
            Case 1
                Co_Ping.SelectedIndex = 0
            Case 2
                Co_Ping.SelectedIndex = 1
            Case 3
                Co_Ping.SelectedIndex = 2
            Case 4
                Co_Ping.SelectedIndex = 3
            Case 5
                Co_Ping.SelectedIndex = 4
            Case 6
                Co_Ping.SelectedIndex = 5
            Case 7
                Co_Ping.SelectedIndex = 6
            Case 8
                Co_Ping.SelectedIndex = 7
            Case Else
                Co_Ping.SelectedIndex = 5
        End Select

        ' PORTA ------------------------------------------------------------
        If FrOpz.FrHome.opz.Server_Porta > 0 Then
            If FrOpz.FrHome.opz.Server_Porta <> 9074 Then
                T_Porta.Text = FrOpz.FrHome.opz.Server_Porta
            End If
        End If

        ' CHIAVE DI SICUREZZA ----------------------------------------------
        T_Chiave.Text = FrOpz.FrHome.opz.Server_Chiave

        ' CONTROLLO STAMPE -------------------------------------------------
        ArrPrinter.Clear()
        ' The empty code pairs with the "No" item. Co_Printer gets only two items, so only the
        ' first two codes can be chosen and saved.
        ArrPrinter.Add("")
        ArrPrinter.Add("server")
        ArrPrinter.Add("postazioni")
        ArrPrinter.Add("Client - scalo saldo automatico")
        ArrPrinter.Add("Server - scalo saldo automatico")
        Co_Printer.Items.Clear()
        Co_Printer.Items.Add("No")
        Co_Printer.Items.Add("Server")
        Co_Printer.SelectedIndex = 0
        Select Case FrOpz.FrHome.opz.Server_Printer
            Case "server"
                Co_Printer.SelectedIndex = 1
            Case Else
                Co_Printer.SelectedIndex = 0
        End Select

        ' SCANNER ----------------------------------------------------------
        If FrOpz.FrHome.opz.Server_Scanner = "1" Then
            Check_Scanner.Checked = True
        Else
            Check_Scanner.Checked = False
        End If

        ' SMART CARD -------------------------------------------------------
        If FrOpz.FrHome.opz.Server_SmartCard = "" Then
            Check_SmartCard.Checked = False
        Else
            Check_SmartCard.Checked = True
        End If

    End Sub

    Public Function Opzioni_Check() As Boolean

        Return True

    End Function

    Public Sub Opzioni_Save()

        ' LINGUA PREDEFINITO -----------------------------------------------
        FrOpz.FrHome.opz.Server_Lingua = ArrLng.Item(Co_Lingua.SelectedIndex)

        ' VALUTA -----------------------------------------------------------
        FrOpz.FrHome.opz.Server_Valuta = ArrVal.Item(Co_Valuta.SelectedIndex)

        ' PORTA ------------------------------------------------------------
        If T_Porta.Text.Trim > "" Then
            FrOpz.FrHome.opz.Server_Porta = T_Porta.Text.Trim
        Else
            FrOpz.FrHome.opz.Server_Porta = 9074
        End If

        ' CHIAVE DI SICUREZZA ----------------------------------------------
        FrOpz.FrHome.opz.Server_Chiave = T_Chiave.Text.Trim

        ' PING -------------------------------------------------------------
        FrOpz.FrHome.opz.Server_Ping = ArrPng.Item(Co_Ping.SelectedIndex)

        ' STAMPE -----------------------------------------------------------
        FrOpz.FrHome.opz.Server_Printer = ArrPrinter.Item(Co_Printer.SelectedIndex)

        ' SCANNER ----------------------------------------------------------
        If Check_Scanner.Checked Then
            FrOpz.FrHome.opz.Server_Scanner = "1"
        Else
            FrOpz.FrHome.opz.Server_Scanner = ""
        End If

        ' SMART CARD -------------------------------------------------------
        If Check_SmartCard.Checked Then
            FrOpz.FrHome.opz.Server_SmartCard = "Lock"
        Else
            FrOpz.FrHome.opz.Server_SmartCard = ""
        End If

    End Sub

    Private Sub T_Porta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T_Porta.TextChanged

    End Sub

    Private Sub T_xxx_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles T_Porta.KeyPress

        funz_base.Text_Numeric(sender, e, True, True)

    End Sub

    Private Sub T_xxx_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T_Porta.GotFocus

        ' sender is late-bound, which needs Option Strict Off. The large length is meant to select
        ' the whole entry, so typing replaces the old port.
        sender.SelectionStart = 0
        sender.SelectionLength = 1000

    End Sub

    Private Sub Co_Printer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Co_Printer.SelectedIndexChanged

    End Sub

End Class
