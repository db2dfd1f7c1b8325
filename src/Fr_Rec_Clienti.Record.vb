' Fills the customer edit form either from an existing record or with blank defaults for a new
' one, and handles the OK and Cancel buttons. Load_Record branches on idrec. For a positive id it
' opens one OleDb connection and shares it across the data objects, may refresh the stored balance
' from a web reply, and copies the record fields into the controls. It then makes sure a smart
' card row exists when needed, and closes the connection in Finally before loading the group list.
' Combo selections are found by scanning the arrays ArrTar, ArrAbb, ArrSic and ArrGru, whose
' positions are assumed to line up with the combo items. Btn_Ok saves only after Record_Check
' passes, then asks FrArc to search again.
Imports System.Data.OleDb

Partial Public Class Fr_Rec_Clienti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The combos and their matching arrays must already be filled before this runs, because each
    ''' selection loop runs over Items.Count and indexes the array with the same i.
    ''' </summary>
    Private Sub Load_Record()

        If idrec > 0 Then ' MODY

            Me.Text = "Modifica Cliente"

            ' Open is called before the Try, so if opening fails the exception propagates and the
            ' Finally close is never reached.
            Dim myconn As New OleDbConnection(FrHome.var.Db_Conn)
            myconn.Open()
            Dim tmpFiltro As String = ""
            Try

            Dim myRec As New db_anagrafiche(FrHome.var.Db_Conn, idrec, myconn)

            ' The balance refresh runs only when the licence text contains the "<scd>" marker,
            ' matched without regard to case because of CompareMethod.Text.
            If InStr(FrHome.var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 Then
                Dim Ris As String = ""
                ' The key is the chain, branch and record id, each padded to six digits. For
                ' example, 12, 3 and 45 give "000012000003000045".
                Dim Sql As String = Format(FrHome.var.Licenza_Catena, "000000") & Format(FrHome.var.Licenza_Filiale, "000000") & Format(myRec.Id, "000000")

                ' Select Case True takes the first server flagged ok. If neither is flagged, Ris
                ' stays empty, the "wok" test fails and the stored balance is left alone.
                Select Case True
                    Case FrHome.var.webok1
                        Ris = Leggi(FrHome.var.websrv1 & "anagrafiche.asp?v200" & Sql)
                    Case FrHome.var.webok2
                        Ris = Leggi(FrHome.var.websrv2 & "anagrafiche.asp?v200" & Sql)
                End Select

                Dim res As String = Mid(Ris, 1, 3)

                If res = "wok" Then
                    ' Characters 4 to 13 of the reply are converted implicitly to Double. The
                    ' record is rewritten only when that value differs from the stored Saldo.
                    Dim ws As Double = Mid(Ris, 4, 10)
                    If (myRec.Saldo <> ws) Then
                        myRec.Saldo = ws
                        myRec.Rec_Mod(FrHome.var.Db_Conn, myconn)
                    End If
                End If
            End If

            T_Nome.Text = myRec.Nome
            T_Cognome.Text = myRec.Cognome
            Select Case myRec.Sesso
                Case "M"
                    Radio_Sesso_M.Checked = True
                    Radio_Sesso_F.Checked = False
                Case "F"
                    Radio_Sesso_M.Checked = False
                    Radio_Sesso_F.Checked = True
                Case Else
                    Radio_Sesso_M.Checked = False
                    Radio_Sesso_F.Checked = False
            End Select
            ' Dates are stored as yyyyMMdd text and rearranged to dd/MM/yyyy before assignment, so
            ' "19850312" becomes "12/03/1985". An empty value unchecks the picker instead.
            If myRec.Nato_Data > "" Then
                T_DataNascita.Checked = True
                T_DataNascita.Value = Mid(myRec.Nato_Data, 7, 2) & "/" & Mid(myRec.Nato_Data, 5, 2) & "/" & Mid(myRec.Nato_Data, 1, 4)
            Else
                T_DataNascita.Checked = False
            End If
            T_LuogoNascita.Text = myRec.Nato_Citta
            T_Nazionalita.Text = myRec.Nazionalita
            T_Note.Text = myRec.Annotazioni
            Co_Doc_Tipo.Text = myRec.Doc_Desc
            T_Doc_Numero.Text = myRec.Doc_Num
            T_Doc_Rilasc_da.Text = myRec.Doc_Rilasc_Da
            If myRec.Doc_Rilasc_il > "" Then
                T_Doc_Rilasc_il.Checked = True
                T_Doc_Rilasc_il.Value = Mid(myRec.Doc_Rilasc_il, 7, 2) & "/" & Mid(myRec.Doc_Rilasc_il, 5, 2) & "/" & Mid(myRec.Doc_Rilasc_il, 1, 4)
            Else
                T_Doc_Rilasc_il.Checked = False
            End If
            If myRec.Doc_Scadenza > "" Then
                T_Doc_Scadenza.Checked = True
                T_Doc_Scadenza.Value = Mid(myRec.Doc_Scadenza, 7, 2) & "/" & Mid(myRec.Doc_Scadenza, 5, 2) & "/" & Mid(myRec.Doc_Scadenza, 1, 4)
            Else
                T_Doc_Scadenza.Checked = False
            End If
            T_Indirizzo.Text = myRec.Res_Indirizzo
            T_Cap.Text = myRec.Res_Cap
            T_Citta.Text = myRec.Res_Citta
            T_Prov.Text = myRec.Res_Prov
            T_Nazione.Text = myRec.Res_Nazione
            T_Telefono.Text = myRec.Res_Tel
            T_EMail.Text = myRec.Res_Mail

            ' The form field tipologia is kept here because the smart card branch below tests it.
            tipologia = myRec.Tipologia

            T_Uid.Text = myRec.Login_Uid
            If myRec.Login_Pwd > "" Then
                ' The password is decrypted for display only when something is stored, so an empty
                ' value never reaches DecryptString128Bit.
                T_Pwd.Text = DecryptString128Bit(myRec.Login_Pwd, TipoCri.Pwd)
            Else
                T_Pwd.Text = ""
            End If

            ' If several entries match, the last one wins. If none match, SelectedIndex keeps
            ' whatever it held before.
            For i As Integer = 0 To Co_Tariffe.Items.Count - 1
                If ArrTar(i) = myRec.Tariffa Then
                    Co_Tariffe.SelectedIndex = i
                End If
            Next

            For i As Integer = 0 To Co_Abbonamenti.Items.Count - 1
                If ArrAbb(i) = myRec.Abbonamento Then
                    Co_Abbonamenti.SelectedIndex = i
                End If
            Next

            If myRec.Abbonamento > 0 Then
                ' The query looks for a subscription of this customer whose Validita1..Validita2
                ' window contains today, comparing yyyyMMdd strings. With newest id first, rsa.Id
                ' > 0 means a current subscription exists.
                Dim rsa As New db_abbonamenti(FrHome.var.Db_Conn, "WHERE anagrafica_id = " & myRec.Id & " AND abbonamento_id = " & myRec.Abbonamento & " AND Validita1 <= '" & Format(Now, "yyyyMMdd") & "' AND Validita2 >= '" & Format(Now, "yyyyMMdd") & "' ORDER BY id DESC", myconn)
                Debug.WriteLine("WHERE anagrafica_id = " & myRec.Id & " AND abbonamento_id = " & myRec.Abbonamento & " AND Validita1 <= '" & Format(Now, "yyyyMMdd") & "' AND Validita2 >= '" & Format(Now, "yyyyMMdd") & "'")
                If rsa.Id > 0 Then ' abbonamento in corso di validità
                    L_Abbonamento.ForeColor = Color.Green
                    L_Abbonamento.Text = "Scade il: " & Mid(rsa.Validita2, 7, 2) & "/" & Mid(rsa.Validita2, 5, 2) & "/" & Mid(rsa.Validita2, 1, 4)
                Else
                    L_Abbonamento.ForeColor = Color.Red
                    L_Abbonamento.Text = "Abbonamento Scaduto"
                End If
            Else
                L_Abbonamento.Text = ""
            End If

            For i As Integer = 0 To Co_Sicurezza.Items.Count - 1
                If ArrSic(i) = myRec.Sicurezza Then
                    Co_Sicurezza.SelectedIndex = i
                End If
            Next

            For i As Integer = 0 To Co_Gruppo.Items.Count - 1
                If ArrGru(i) = myRec.Gruppo Then
                    Co_Gruppo.SelectedIndex = i
                End If
            Next

            ' If either licence code is zero, the smart card feature is shown as disabled and all
            ' three card buttons are hidden.
            If FrHome.var.Licenza_Catena = 0 Or FrHome.var.Licenza_Filiale = 0 Then
                L_SmartCard.ForeColor = Color.Red
                L_SmartCard.Text = "Funzione Disabilitata" & vbCrLf & "Registrare la Copia"
                Btn_SmartCart.Visible = False
                Btn_SmartCardDismetti.Visible = False
                Btn_SmartCardModifica.Visible = False
            Else

                ' A card is shown when the customer already has one, or when tipologia is
                ' non-empty. In the second case a card row is created right here.
                If myRec.SmartCard > 0 Or tipologia <> "" Then ' controllo se esiste già una smart card per quell'utente

                    Dim rsSc As New db_smartcard
                    ' The new card gets deposit 0, user type 1, today as activation date, OnOff 1
                    ' and the customer's decrypted password. Its returned id is then stored on the
                    ' customer. These two writes pass Nothing instead of myconn.
                    If myRec.SmartCard = 0 Then
                        rsSc.Caparra = 0
                        rsSc.User_Tipo = 1
                        rsSc.User_Id = idrec
                        rsSc.DataAttivazione = Format(Now, "yyyyMMdd")
                        rsSc.Caparra = 0
                        If myRec.Login_Pwd = "" Then
                            rsSc.Sc_Pwd = ""
                        Else
                            rsSc.Sc_Pwd = DecryptString128Bit(myRec.Login_Pwd, TipoCri.Pwd)
                        End If
                        rsSc.OnOff = 1
                        If myRec.SmartCard = 0 Then
                            Dim sccod As Integer = rsSc.Rec_Add(FrHome.var.Db_Conn, True, Nothing)
                            myRec.SmartCard = sccod
                            myRec.Rec_Mod(FrHome.var.Db_Conn, Nothing)
                        End If
                    Else
                        ' For an existing card, the row is reloaded by id and its password is
                        ' overwritten with the customer's current login password, so the two stay
                        ' equal.
                        rsSc.Id = myRec.SmartCard
                        rsSc.Rec_Find(FrHome.var.Db_Conn, myconn)
                        rsSc.Sc_Pwd = DecryptString128Bit(myRec.Login_Pwd, TipoCri.Pwd)
                        rsSc.Rec_Mod(FrHome.var.Db_Conn, myconn)
                    End If

                    Dim Sc As New db_smartcard(FrHome.var.Db_Conn, myRec.SmartCard, myconn)
                    L_SmartCard.ForeColor = Color.Green
                    ' The card is read again to show the deposit. Caparra is held in hundredths,
                    ' so 2500 displays as 25.00.
                    L_SmartCard.Text = "Attiva (caparra: " & FormatNumber(Sc.Caparra / 100, 2) & ")"
                    Btn_SmartCart.Visible = False
                    Btn_SmartCardDismetti.Visible = True
                    Btn_SmartCardModifica.Visible = True
                    Sc = Nothing
                Else
                    L_SmartCard.ForeColor = Color.Red
                    L_SmartCard.Text = "Nessuna Smart Card"
                    Btn_SmartCart.Visible = True
                    Btn_SmartCardDismetti.Visible = False
                    Btn_SmartCardModifica.Visible = False
                End If

            End If

            T_Note_2.Text = myRec.Annotazioni_2

            comodo_id_carta = myRec.Crs_numero

            load_Immagini()

            ' Saldo uses the same hundredths scaling: a stored 1250 shows as 12.50.
            L_Val_Saldo.Text = FormatNumber(myRec.Saldo / 100, 2)

            ' OnOff 0 means inactive, and 1 or 2 both mean active. Any other value leaves the
            ' label and buttons as they were.
            Select Case myRec.OnOff
                Case 0
                    L_OnOff.ForeColor = Color.Red
                    L_OnOff.Text = "Inattivo"
                    Btn_Attiva.Visible = True
                    Btn_Disattiva.Visible = False
                Case 1, 2
                    L_OnOff.ForeColor = Color.Black
                    L_OnOff.Text = "Attivo"
                    Btn_Attiva.Visible = False
                    Btn_Disattiva.Visible = True
            End Select

            t_id_nas.Text = myRec.Id_nas
            tmpFiltro = myRec.Filtro_flash

            ' This must stay after the smart card block, because it overrides the visibility that
            ' block set when the type is CRS.
            If myRec.Tipologia = "CRS" Then
                L_SmartCard.Visible = False
                Btn_SmartCardDismetti.Visible = False
                Btn_SmartCardModifica.Visible = False
                L_Crs.Visible = True
            End If

            myRec = Nothing
            Finally
                ' The Finally closes the shared connection whether mapping the fields succeeds or
                ' throws.
                myconn.Close()
            End Try

            ' The flash filter read inside the Try is used only here, after the connection has
            ' been closed.
            gruppo_load(tmpFiltro)
        Else ' NEW
            Me.Text = "Nuovo Cliente"

            T_Nome.Text = ""
            T_Cognome.Text = ""
            Radio_Sesso_M.Checked = False
            Radio_Sesso_F.Checked = False
            T_DataNascita.Checked = False
            T_LuogoNascita.Text = ""
            T_Nazionalita.Text = ""
            ' New customers start with the first document type, and their pickers are unchecked so
            ' no date is implied.
            Co_Doc_Tipo.SelectedIndex = 0
            T_Doc_Numero.Text = ""
            T_Doc_Rilasc_da.Text = ""
            T_Doc_Rilasc_il.Checked = False
            T_Doc_Scadenza.Checked = False
            T_Indirizzo.Text = ""
            T_Cap.Text = ""
            T_Citta.Text = ""
            T_Prov.Text = ""
            T_Nazione.Text = ""
            T_Telefono.Text = ""
            T_EMail.Text = ""
            T_Uid.Text = ""
            T_Pwd.Text = ""
            ' The same licence check as the edit branch runs here. Without a card yet, only the
            ' create button is offered.
            If FrHome.var.Licenza_Catena = 0 Or FrHome.var.Licenza_Filiale = 0 Then
                L_SmartCard.ForeColor = Color.Red
                L_SmartCard.Text = "Funzione Disabilitata" & vbCrLf & "Registrare la Copia"
                Btn_SmartCart.Visible = False
                Btn_SmartCardDismetti.Visible = False
                Btn_SmartCardModifica.Visible = False
            Else
                L_SmartCard.ForeColor = Color.Red
                L_SmartCard.Text = "Nessuna Smart Card"
                Btn_SmartCart.Visible = True
                Btn_SmartCardDismetti.Visible = False
                Btn_SmartCardModifica.Visible = False
            End If

            ' The defaults are tariff id 1, subscription id 0 and security id 1, chosen by the
            ' same index scan as in edit mode.
            For i As Integer = 0 To Co_Tariffe.Items.Count - 1
                If ArrTar(i) = 1 Then
                    Co_Tariffe.SelectedIndex = i
                End If
            Next

            For i As Integer = 0 To Co_Abbonamenti.Items.Count - 1
                If ArrAbb(i) = 0 Then
                    Co_Abbonamenti.SelectedIndex = i
                End If
            Next

            For i As Integer = 0 To Co_Sicurezza.Items.Count - 1
                If ArrSic(i) = 1 Then
                    Co_Sicurezza.SelectedIndex = i
                End If
            Next

            ' The image gallery is emptied so no pictures from a previously loaded record remain.
            Pan_Galleria.Controls.Clear()

            ' Both activation buttons are hidden because there is no saved record yet to switch on
            ' or off.
            Btn_Attiva.Visible = False
            Btn_Disattiva.Visible = False

            L_Val_Saldo.Text = ""
            t_id_nas.Text = "0"
            T_Note_2.Text = ""
            comodo_id_carta = ""

            'carica il gruppo di appartenenza
            gruppo_load("")

        End If
    End Sub

    Private Sub Btn_Ok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click

        ' If Record_Check fails, nothing is saved and the form stays open for correction.
        If Record_Check() Then

            Record_Save()

            ' When a FrArc form is set, its search is rerun so it reflects the saved record.
            If Not IsNothing(FrArc) Then
                FrArc.Rec_Find()
            End If

            Me.Close()
        End If

    End Sub

    Private Sub Btn_Annulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Annulla.Click
        ' Cancel clears mody before closing, so the form is not left marked as modified.
        mody = False
        Me.Close()
    End Sub

End Class
