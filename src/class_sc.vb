''' <summary>
''' Polls a smart-card reader on a background thread and handles card insertion and removal on
''' Fr_Home's UI thread. load_SmartCard sets SmartCard_on from the licence numbers and the reader
''' state, then starts the loop. While SmartCard_on is True, the loop checks the reader every half
''' second and marshals SmartCard_Inserita or SmartVard_Tolta through Invoke. An inserted card is
''' read, decrypted and split into Catena, Filiale, Cliente and SmartCard numbers, which decide
''' whether a client form, a new-client form or a Fr_Rec_Versa form opens. Removal closes those
''' forms.
''' </summary>
Public Class class_sc
    Private FrHome As Fr_Home
    Private FrRecCli As Fr_Rec_Clienti
    Public Delegate Sub FormCliente()
    Private ThreadShell As Threading.Thread
    Private fine As Boolean = False

    Public SmartCard_Catena As Integer = 0
    Public SmartCard_Filiale As Integer = 0
    Public SmartCard_Cliente As Integer = 0
    Public SmartCard_SmartCard As Integer = 0
    Public SmartCard_on As Boolean = False
    Public SmartCard_tx As String = ""

    Public Sub New(ByVal f As Fr_Home)
        FrHome = f
    End Sub

    Public Sub Avvia()
        If IsNothing(ThreadShell) Then
            fine = False
            ThreadShell = New Threading.Thread(AddressOf Loop_SmartCard)
            ThreadShell.Start()
        End If
    End Sub

    Public Sub Arresta()
        If Not IsNothing(ThreadShell) Then
            ThreadShell.Abort()
            ThreadShell = Nothing
        End If
        fine = True
    End Sub

    ''' <summary>
    ''' Does nothing while FrHome.opz.Server_SmartCard is non-empty. Invoke waits for the UI handler
    ''' to finish, so a message box raised there holds the loop until it is answered. While a card
    ''' stays in, SmartCard_Inserita is invoked again on every pass.
    ''' </summary>
    Private Sub Loop_SmartCard()
        Do While fine = False
            If FrHome.opz.Server_SmartCard = "" Then
                If SmartCard_on = True Then
                    Select Case funz_sc.Stato()
                        Case funz_sc.ScStatoEnum.SmartCardOk
                            Dim d0 As New FormCliente(AddressOf SmartCard_Inserita)
                            FrHome.Invoke(d0)
                        Case funz_sc.ScStatoEnum.LettorePronto
                            Dim d0 As New FormCliente(AddressOf SmartVard_Tolta)
                            FrHome.Invoke(d0)
                    End Select
                    ' At second zero, load_SmartCard re-evaluates SmartCard_on. With 500 ms sleeps
                    ' this can happen twice in that second, and its Avvia call does nothing
                    ' because the thread already exists.
                    If Now.Second = 0 Then Me.load_SmartCard()
                Else
                    If Now.Second = 0 Then Me.load_SmartCard()
                End If
            End If
            Threading.Thread.Sleep(500)
        Loop
    End Sub

    ''' <summary>
    ''' SmartCard_on becomes False when either licence number is 0, when Stato reports ErroreDll, or
    ''' when Stato throws; otherwise it becomes True. FixFPU and Avvia run in every case, so the
    ''' polling thread starts even with the reader off.
    ''' </summary>
    Public Sub load_SmartCard()
        If FrHome.var.Licenza_Catena = 0 Or FrHome.var.Licenza_Filiale = 0 Then
            With FrHome
                .sc.SmartCard_on = False
            End With
        Else
            Try
                If funz_sc.Stato() = funz_sc.ScStatoEnum.ErroreDll Then
                    With FrHome
                        .sc.SmartCard_on = False
                    End With
                Else
                    FrHome.sc.SmartCard_on = True
                End If
            Catch ex As Exception
                FrHome.sc.SmartCard_on = False
            End Try
        End If
        funz_sc.FixFPU()
        Avvia()
    End Sub

    Private Sub SmartVard_Tolta()
        SmartCard_tx = ""
        Me.Clicnte_Chiudi()
    End Sub

    ''' <summary>
    ''' Returns at once while a client form or a Fr_Rec_Versa form is open. This is what keeps the
    ''' half-second polling from opening them again.
    ''' </summary>
    Private Sub SmartCard_Inserita()
        If Not IsNothing(FrHome.FrmRecCli) Then
            Exit Sub
        End If
        If Not IsNothing(FrHome.FrmRecVer) Then
            Exit Sub
        End If
        If SmartCard_tx = "" Then
            ' NUL characters are removed and the text is cut at the first space, so "AB CD"
            ' becomes "AB".
            SmartCard_tx = Replace(funz_sc.Read, Chr(0), "")
            If (InStr(SmartCard_tx, " ")) > 0 Then SmartCard_tx = Mid$(SmartCard_tx, 1, InStr(SmartCard_tx, " ") - 1)
            Try
                If SmartCard_tx = "" Then
                    Me.SmartCard_Catena = 0
                    Me.SmartCard_Filiale = 0
                    Me.SmartCard_Cliente = 0
                    Me.SmartCard_SmartCard = 0
                Else
                    Dim tx As String = funz_txt.DecryptString128Bit(SmartCard_tx, funz_txt.TipoCri.Sc)
                    ' The first four decrypted characters select the layout. "0000" takes Catena
                    ' and Filiale from the licence, and Cliente and SmartCard from characters
                    ' 29–36 and 37–44. "v001" reads all four from 5–14, 15–24, 25–32 and 33–40.
                    ' Any other prefix keeps the previous values. A non-numeric slice makes 0 +
                    ' Mid$ throw, which leads to the format prompt.
                    Select Case Mid$(tx, 1, 4)
                        Case "0000"
                            Me.SmartCard_Catena = FrHome.var.Licenza_Catena
                            Me.SmartCard_Filiale = FrHome.var.Licenza_Filiale
                            Me.SmartCard_Cliente = 0 + Mid$(tx, 29, 8)
                            Me.SmartCard_SmartCard = 0 + Mid$(tx, 37, 8)
                        Case "v001"
                            Me.SmartCard_Catena = 0 + Mid$(tx, 5, 10)
                            Me.SmartCard_Filiale = 0 + Mid$(tx, 15, 10)
                            Me.SmartCard_Cliente = 0 + Mid$(tx, 25, 8)
                            Me.SmartCard_SmartCard = 0 + Mid$(tx, 33, 8)
                    End Select
                End If
            Catch ex As Exception
                Select Case MessageBox.Show("Questa Smart Card ha generato un errore durante la lettura." & vbNewLine & "Volete Formattare la Smart Card?", "errore smart card", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    Case Windows.Forms.DialogResult.Yes
                        funz_sc.Format(FrHome.var.Licenza_ServOnLine)
                        Me.SmartCard_Catena = 0
                        Me.SmartCard_Filiale = 0
                        Me.SmartCard_Cliente = 0
                        Me.SmartCard_SmartCard = 0
                End Select
            End Try
        Else
            ' A card already read gets all-zero numbers. These pass both checks below and lead to
            ' the class_crs lookup.
            Me.SmartCard_Catena = 0
            Me.SmartCard_Filiale = 0
            Me.SmartCard_Cliente = 0
            Me.SmartCard_SmartCard = 0
        End If
        'verifica che la smart card sia della stessa catena e della stessa filiale
        If FrHome.var.Licenza_Catena = Me.SmartCard_Catena Or Me.SmartCard_Catena = 0 Then
            ' A 0 Catena or Filiale on the card counts as a match. A card with a matching Catena
            ' but another Filiale opens Cliente_Versa, but only when it carries a client.
            If FrHome.var.Licenza_Filiale = Me.SmartCard_Filiale Or Me.SmartCard_Filiale = 0 Then
                If Me.SmartCard_Cliente > 0 Then
                    'cliente
                    Dim DB_anagrafiche As New db_anagrafiche(FrHome.var.Db_Conn, Me.SmartCard_Cliente, Nothing)
                    ' A record loaded by id whose Id differs from the card's client is treated as
                    ' a deleted client.
                    If DB_anagrafiche.Id = Me.SmartCard_Cliente Then
                        Cliente_Mod()
                    Else
                        Select Case MessageBox.Show("Questa Smart Card è associata ad un Cliente che è stato Eliminato." & vbNewLine & "Volete Formattare la Smart Card?", "errore smart card", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                            Case Windows.Forms.DialogResult.Yes
                                funz_sc.Format(FrHome.var.Licenza_ServOnLine)
                                Cliente_New()
                        End Select
                    End If
                Else
                    'al momento non posso leggere informazioni a bordo della smart card se non quella iniziale
                    Dim cl As New class_crs
                    ' Without a client number, the code looks for a CRS record whose Doc_Num
                    ' equals the fiscal code or whose Crs_numero equals the card id. A match opens
                    ' that client; otherwise a new-client form opens.
                    If cl.recupera_dati Then
                        Dim b As New System.Data.OleDb.OleDbConnection(FrHome.var.Db_Conn)
                        b.Open()
                        Dim anag As New db_anagrafiche
                        Try
                            anag.Rec_FindFirst(FrHome.var.Db_Conn, "WHERE (Doc_Num='" & Replace(cl.codFiscale, "'", "''") & "' OR Crs_numero='" & Replace(cl.recupera_id_carta(), "'", "''") & "') AND Tipologia='CRS'", b)
                        Finally
                            b.Close()
                        End Try
                        If anag.Id > 0 Then
                            Me.SmartCard_Cliente = anag.Id
                            Cliente_Mod()
                        Else
                            Cliente_New()
                        End If
                    Else
                        Cliente_New()
                    End If
                End If
            Else
                'verifica che la smart card sia della stessa catena  e che non sia un eliminato
                If Me.SmartCard_Cliente > 0 Then
                    Cliente_Versa()
                End If
            End If
        Else
            ' SmartCard_on is False only while the question is shown and returns to True whatever
            ' the answer. SmartCard_tx is cleared only after Yes, and a Format result of -1 adds
            ' the PIN warning.
            Me.SmartCard_on = False
            Select Case MessageBox.Show("Smart Card non compatibile, volete formattarla?", "errore smart card", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                Case Windows.Forms.DialogResult.Yes
                    If funz_sc.Format(FrHome.var.Licenza_ServOnLine) = -1 Then
                        MessageBox.Show("Il Pin della Smart Card non è corretto oppure la smart card è dismessa." & vbNewLine & "Al terzo tentativo di controllo pin la carta sarà dismessa.", "errore pin smart card", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Me.SmartCard_tx = ""
            End Select
            Me.SmartCard_on = True
        End If

    End Sub


    ''' <summary>
    ''' Opens the client form only if this object has not already opened one. It keeps
    ''' FrHome.FrmRecCli so that removal can close it.
    ''' </summary>
    Private Sub Cliente_Mod()
        If IsNothing(FrRecCli) Then
            Fr_Home.Form_Clienti(FrHome, Me.SmartCard_Cliente)
            FrRecCli = FrHome.FrmRecCli
        End If
    End Sub

    Private Sub Cliente_New()
        If IsNothing(FrRecCli) Then
            Fr_Home.Form_Clienti(FrHome, 0)
            FrRecCli = FrHome.FrmRecCli
        End If
    End Sub


    ''' <summary>
    ''' Creates and shows a new Fr_Rec_Versa non-modally with the card's numbers. The check in
    ''' SmartCard_Inserita stops a second one opening while FrHome.FrmRecVer is set.
    ''' </summary>
    Private Sub Cliente_Versa()
        FrHome.FrmRecVer = New Fr_Rec_Versa
        FrHome.FrmRecVer.FrHome = FrHome
        FrHome.FrmRecVer.Icon = FrHome.Icon
        FrHome.FrmRecVer.idrec = 0
        FrHome.FrmRecVer.idSc = Me.SmartCard_SmartCard
        FrHome.FrmRecVer.idCat = Me.SmartCard_Catena
        FrHome.FrmRecVer.idFil = Me.SmartCard_Filiale
        FrHome.FrmRecVer.idAna = Me.SmartCard_Cliente
        FrHome.FrmRecVer.Show()
    End Sub

    ''' <summary>
    ''' Closes the client form only if this object opened it, and any Fr_Rec_Versa form regardless.
    ''' Both FrHome references are cleared so that the next insertion passes the early exits.
    ''' </summary>
    Private Sub Clicnte_Chiudi()
        If Not IsNothing(FrRecCli) Then
            If Not IsNothing(FrHome.FrmRecCli) Then
                FrHome.FrmRecCli.Close()
                FrHome.FrmRecCli = Nothing
            End If
        End If
        FrRecCli = Nothing

        If Not IsNothing(FrHome.FrmRecVer) Then
            FrHome.FrmRecVer.Close()
            FrHome.FrmRecVer = Nothing
        End If
    End Sub

End Class
