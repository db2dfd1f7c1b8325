''' <summary>
''' A user control that shows one client's running service session and lets the user end it. The
''' host sets FrHome, Cliente_Id and the Sessione_* fields, then calls Aggiorna_pagina, which loads
''' the client record through FrHome's connection to show name and credit, plus service, place and
''' start time. Ending the session copies these values into an end dialog. If that dialog reports a
''' change, kiuso is set and the home form refreshes its services.
''' </summary>
Public Class uc_servizio
    Public FrHome As Fr_Home
    Public kiuso As Boolean = False
    Public Cliente_Id As Integer
    Public Sessione_RecId As Integer = 0
    Public Sessione_Inizio As DateTime = Now
    Public Sessione_Fine As String = ""
    Public Enum TipoServizio_Enum
        No = 0
        Fonia = 50
        Wifi = 51
        PostoAssegnato = 52
        Altro = 90
    End Enum
    Public Sessione_Servizio As TipoServizio_Enum = TipoServizio_Enum.No
    Public Sessione_Luogo As String = ""
    ' ---------------- inizializzazione del Componente
    Public Sub New()

        ' Chiamata richiesta da Progettazione componenti.
        InitializeComponent()

    End Sub

    Public Sub Aggiorna_pagina()
        ' Without a positive client id no record is loaded, the title shows an error and the stop
        ' button is hidden.
        If Cliente_Id > 0 Then
            Dim Clt As New db_anagrafiche(FrHome.var.Db_Conn, Cliente_Id, Nothing)
            Pan.Titolo = Clt.Cognome & " " & Clt.Nome
            ' Saldo is divided by 100 and shown with two decimals, so 1250 displays as 12.50.
            L_Credito.Text = FormatNumber(Clt.Saldo / 100, 2)
            L_Luogo.Text = Sessione_Luogo
            Select Case Sessione_Servizio
                ' With no service the stop button is hidden and L_Servizio keeps its previous
                ' text.
                Case TipoServizio_Enum.No : Btn_Stop.Visible = False
                Case TipoServizio_Enum.Fonia : L_Servizio.Text = "Telefonia"
                Case TipoServizio_Enum.PostoAssegnato : L_Servizio.Text = "Posto Ass."
                Case TipoServizio_Enum.Wifi : L_Servizio.Text = "Wi-Fi"
                Case TipoServizio_Enum.Altro : L_Servizio.Text = "Altro"
            End Select
            L_Time_Inizio.Text = Format(Sessione_Inizio, "HH:mm:ss")
        Else
            Pan.Titolo = "Errore Cliente"
            Btn_Stop.Visible = False
        End If
    End Sub

    Private Sub Btn_Scheda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scheda.Click
        If Cliente_Id > 0 Then
            Fr_Home.Form_Clienti(FrHome, Cliente_Id)
        End If
    End Sub

    Private Sub Btn_Stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Stop.Click
        Dim x As New Fr_Rec_Telefonia_Fine
        ' Now is read only once, so the end time stored and the three end fields below all match.
        Dim Fine As DateTime = Now
        x.FrHome = FrHome
        x.Cliente_Id = Cliente_Id
        x.Sessione_Fine = Fine
        x.Sessione_Inizio = Sessione_Inizio
        x.Sessione_Luogo = Sessione_Luogo
        x.Sessione_RecId = Sessione_RecId
        x.Sessione_Servizio = Sessione_Servizio
        x.L_Cliente.Text = Pan.Titolo.Trim
        x.L_Saldo.Text = L_Credito.Text
        ' The numbers become text without zero padding, so 9:05 gives "9" and "5".
        x.T_Inizio_H.Text = Sessione_Inizio.Hour
        x.T_Inizio_M.Text = Sessione_Inizio.Minute
        x.T_Inizio_S.Text = Sessione_Inizio.Second
        x.L_Servizio.Text = L_Servizio.Text
        x.L_Luogo.Text = L_Luogo.Text
        x.T_Dove.Text = L_Luogo.Text
        x.T_Fine_H.Text = Fine.Hour
        x.T_Fine_M.Text = Fine.Minute
        x.T_Fine_S.Text = Fine.Second
        x.ShowDialog()
        ' mody is read before Dispose, since the dialog is closed but not yet released.
        If x.mody = True Then
            kiuso = True
            FrHome.Aggiorna_Servizi()
        End If
        x.Dispose()
    End Sub


End Class
