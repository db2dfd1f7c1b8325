Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports VelriTec

''' <summary>
''' The Crea and Archivi jobs of the program's tables, run through the forms' own load, OK and
''' delete handlers (as the clicks call them) on a temporary database.
''' </summary>
Public Class TableTests

    ''' <summary>
    ''' Flags for every reflection lookup here, so private designer fields, private handlers and
    ''' protected methods such as OnLoad are found as well as public members.
    ''' </summary>
    Const Tutti As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>A control or menu item of a form, by its designer name.</summary>
    Private Shared Function M(o As Object, nome As String) As Object
        ' A property of that name wins; otherwise the field is used. If neither exists, GetField
        ' returns Nothing and GetValue throws, so a misspelt control name fails the test here.
        ' Callers use the result late-bound, as in M(f, "T_Nome").Text.
        Dim p As PropertyInfo = o.GetType().GetProperty(nome, Tutti)
        If p IsNot Nothing Then Return p.GetValue(o)
        Return o.GetType().GetField(nome, Tutti).GetValue(o)
    End Function

    ''' <summary>Calls a form's handler or method as its event would.</summary>
    Private Shared Sub Chiama(o As Object, nome As String, ParamArray args() As Object)
        ' Click handlers take a sender and an EventArgs, so a name ending in _Click called with no
        ' arguments gets Nothing and EventArgs.Empty. Any other method, such as Find, gets exactly
        ' the arguments passed.
        If args.Length = 0 AndAlso nome.EndsWith("_Click") Then args = {Nothing, EventArgs.Empty}
        Try
            ' Looked up by name alone, so the method must not be overloaded, or GetMethod throws
            ' AmbiguousMatchException.
            o.GetType().GetMethod(nome, Tutti).Invoke(o, args)
        Catch ex As TargetInvocationException
            ' Reflection wraps whatever the handler throws; rethrowing the inner exception makes a
            ' failed assertion or error inside the form show with its own type.
            Throw ex.InnerException
        End Try
    End Sub

    ''' <summary>Raises a form's Load, as showing it does.</summary>
    Private Shared Sub Carica(f As Form)
        ' OnLoad is protected and is reached through Tutti; it raises Load and runs the form's
        ' load handlers without showing the form.
        Chiama(f, "OnLoad", EventArgs.Empty)
    End Sub

    ''' <summary>Answers the next modal window of the given class (a MessageBox by default) as the user would.</summary>
    Private Shared Sub Rispondi(azione As Action(Of Form), Optional tipo As String = "MessageBoxForm")
        ' A Forms timer ticks on the UI thread through the message loop, which keeps running while
        ' a modal window is open. Rispondi must therefore be called before the call that opens the
        ' window; the tick then finds and answers it every 50 ms until it appears.
        Dim t As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   ' Matching by type name reaches classes the test cannot name,
                                   ' such as the MessageBox window; the Visible check skips a form
                                   ' of that class that exists but is not shown yet.
                                   If f.GetType().Name = tipo AndAlso f.Visible Then
                                       ' Stopped before acting, so one Rispondi answers one window
                                       ' only; a window opened from inside the answer needs its
                                       ' own Rispondi, as the wallet delete does.
                                       t.Stop()
                                       azione(f)
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
    End Sub

    Private Shared Sub Si(f As Form)
        ' Setting DialogResult on a modal form closes it and makes ShowDialog return Yes, as
        ' clicking Yes would.
        f.DialogResult = DialogResult.Yes
    End Sub

    ''' <summary>Selects the row whose Tag is the record id, as a click on it does.</summary>
    Private Shared Sub Seleziona(lv As ListView, id As Integer)
        ' Reading Handle creates the list's native window first, so the Selected flags set below
        ' go through the control as on a shown form; the value itself is not used.
        Dim h As IntPtr = lv.Handle
        For Each it As ListViewItem In lv.Items
            ' Each row's Tag must convert to an Integer. Every other row is deselected, so an
            ' earlier selection never adds to the count checked below.
            it.Selected = (CInt(it.Tag) = id)
        Next
        Assert.Equal(1, lv.SelectedItems.Count)
    End Sub

    ''' <summary>Runs an archive's delete on the row of id, answering Yes, and waits for its reload.</summary>
    Private Shared Sub Elimina(arc As Form, lista As String, id As Integer)
        ' Find fills the list, so the record's row exists before it is selected on a freshly built
        ' archive form.
        Chiama(arc, "Find")
        Seleziona(M(arc, lista), id)
        ' Armed before the delete click because the confirmation it opens is modal and would
        ' otherwise block the test.
        Rispondi(AddressOf Si)
        Chiama(arc, "Menu_Del_Click")
        ' If the delete started a background reload, joining it lets the assertions that follow
        ' see the finished list and database; when the field is Nothing there is nothing to wait
        ' for.
        Dim t As Threading.Thread = M(arc, "ThreadFind")
        If t IsNot Nothing Then t.Join()
    End Sub

    ''' <summary>
    ''' Adds an active customer with one Integer property, named by campo, set through CallByName,
    ''' and returns the new id from Rec_Add, so a test can check what deleting the linked record
    ''' does to that customer.
    ''' </summary>
    Private Shared Function Cliente(h As Fr_Home, campo As String, valore As Integer) As Integer
        Dim a As New db_anagrafiche
        a.Nome = "Cliente"
        a.OnOff = 1
        CallByName(a, campo, CallType.Let, valore)
        Return a.Rec_Add(h.var.Db_Conn, True, Nothing)
    End Function

    <Fact>
    Public Sub Operatore_saved_encrypted_keys_honoured_at_login_edited_and_deleted()
        Dim h As Fr_Home = TestDb.NuovaHome()
        Dim admin As New db_user With {.Nome = "Amministratore", .UId = "admin", .OnOff = 1}
        admin.Rec_Add(h.var.Db_Conn, True, Nothing)
        Dim f As New Fr_Rec_User With {.frhome = h}
        Carica(f)
        M(f, "T_Nome").Text = "Mario Rossi"
        M(f, "T_Uid").Text = "mario"
        M(f, "T_Pwd1").Text = "segreto1"
        M(f, "T_Pwd2").Text = "segreto1"
        M(f, "Check_Cli1").Checked = True
        M(f, "Check_Tar9").Checked = True
        Chiama(f, "Btn_Ok_Click")
        Dim u As New db_user(h.var.Db_Conn, "WHERE uid = 'mario'", Nothing)
        ' The stored password equals the plain text run through EncryptString128Bit, and differs
        ' from the plain text itself.
        Assert.Equal(funz_txt.EncryptString128Bit("segreto1", funz_txt.TipoCri.Pwd), u.Pwd)
        Assert.NotEqual("segreto1", u.Pwd)
        Assert.Equal("<cli1><tar9>", funz_txt.DecryptString128Bit(u.Chiavi, funz_txt.TipoCri.Pwd))

        Dim l As New Fr_Login With {.FrHome = h}
        M(l, "T_UserId").Text = "mario"
        M(l, "T_Pwd").Text = "segreto1"
        Chiama(l, "Btn_Login_Click")
        ' Logging in sets Login_Id; Menu_Enable is then called by hand to apply the keys. With
        ' only cli1 and tar9, the customer and rate archives are enabled and the new-user and
        ' new-customer items stay disabled.
        Assert.Equal(u.Id, h.var.Login_Id)
        h.Menu_Enable()
        Assert.True(M(h, "Menu_Arc_Tariffe").Enabled)
        Assert.True(M(h, "Menu_Arc_Clienti").Enabled)
        Assert.False(M(h, "Menu_New_User").Enabled)
        Assert.False(M(h, "Menu_New_Cliente").Enabled)

        Dim g As New Fr_Rec_User With {.frhome = h, .idrec = u.Id}
        Carica(g)
        Assert.Equal("mario", M(g, "T_Uid").Text)
        Assert.True(M(g, "Check_Cli1").Checked)
        M(g, "T_Pwd1").Text = "nuova1"
        M(g, "T_Pwd2").Text = "nuova2"
        Rispondi(Sub(x) x.Close())
        Chiama(g, "Btn_Ok_Click")
        u.Rec_Find(h.var.Db_Conn, Nothing)
        Assert.Equal(funz_txt.EncryptString128Bit("segreto1", funz_txt.TipoCri.Pwd), u.Pwd)
        ' With both fields empty the save keeps the stored password and still writes the changed
        ' keys: unchecking Check_Cli1 leaves "<tar9>".
        M(g, "T_Pwd1").Text = ""
        M(g, "T_Pwd2").Text = ""
        M(g, "Check_Cli1").Checked = False
        Chiama(g, "Btn_Ok_Click")
        u.Rec_Find(h.var.Db_Conn, Nothing)
        Assert.Equal("<tar9>", funz_txt.DecryptString128Bit(u.Chiavi, funz_txt.TipoCri.Pwd))
        Assert.Equal(funz_txt.EncryptString128Bit("segreto1", funz_txt.TipoCri.Pwd), u.Pwd)

        ' Deleting through the users archive removes the row, counted by uid.
        Elimina(New Fr_Arc_User With {.FrHome = h}, "Li_User", u.Id)
        Assert.Equal(0, sub_db.Rec_Num(h.var.Db_Conn, "db_user", "WHERE uid = 'mario'"))
    End Sub

    Private Shared Function Profilo(h As Fr_Home, nome As String, Optional idrec As Integer = 0) As Fr_Rec_Sicurezza
        Dim f As New Fr_Rec_Sicurezza With {.FrHome = h, .idrec = idrec}
        Carica(f)
        M(f, "T_NomeSicurezza").Text = nome
        Return f
    End Function

    <Fact>
    Public Sub Profilo_saved_reloaded_and_deleted_moving_its_customers_to_profile_1()
        Dim h As Fr_Home = TestDb.NuovaHome()
        Chiama(Profilo(h, "Default"), "Btn_Ok_Click")
        Dim f As Fr_Rec_Sicurezza = Profilo(h, "Studenti")
        M(f, "Check_Os").SetItemChecked(0, True)
        M(f, "Check_Drive").SetItemChecked(2, True)
        M(f, "Co_Processi").SelectedIndex = 1
        M(f, "T_Programmi").Text = "notepad"
        Chiama(f, "Btn_Ok_Click")
        Dim s As New db_sicurezza(h.var.Db_Conn, "WHERE nome = 'Studenti'", Nothing)
        Assert.Equal(2, s.Id)
        ' First box of Check_Os and third box of Check_Drive give "<NoControlPanel><dri_C>";
        ' Co_Processi index 1 with "notepad" gives Software "1notepad".
        Assert.Equal("<NoControlPanel><dri_C>", s.Attivi)
        Assert.Equal("1notepad", s.Software)

        Dim g As Fr_Rec_Sicurezza = Profilo(h, "Studenti", s.Id)
        Assert.True(M(g, "Check_Os").GetItemChecked(0))
        Assert.True(M(g, "Check_Drive").GetItemChecked(2))
        Assert.Equal(1, M(g, "Co_Processi").SelectedIndex)
        Assert.Equal("notepad", M(g, "T_Programmi").Text)
        ' A customer linked to profile 2, to check where deleting the profile moves it.
        Dim c As Integer = Cliente(h, "Sicurezza", s.Id)
        Dim arc As New Fr_Arc_Sicurezza With {.FrHome = h}
        ' With FrArc set, saving the edit refreshes that archive on ThreadFind, which is joined
        ' before its second row is read.
        g.FrArc = arc
        M(g, "T_NomeSicurezza").Text = "Ospiti"
        Chiama(g, "Btn_Ok_Click")
        arc.ThreadFind.Join()
        Assert.Equal("Ospiti", M(arc, "Li_Sicurezza").Items(1).Text)
        Assert.Equal("1", M(arc, "Li_Sicurezza").Items(1).SubItems(2).Text)
        Elimina(arc, "Li_Sicurezza", s.Id)
        Assert.Equal(0, sub_db.Rec_Num(h.var.Db_Conn, "db_sicurezza", "WHERE nome = 'Ospiti'"))
        ' After the delete the customer points at profile 1.
        Assert.Equal(1, New db_anagrafiche(h.var.Db_Conn, c).Sicurezza)
    End Sub

    Private Shared Function Tariffa(h As Fr_Home, nome As String, Optional idrec As Integer = 0) As Fr_Rec_Tariffe
        Dim f As New Fr_Rec_Tariffe With {.FrHome = h, .idrec = idrec}
        Carica(f)
        M(f, "T_NomeTariffa").Text = nome
        ' Comma decimal: "2,50" is stored as Tariffa_Prezzo 250, and "1,15" later as 115.
        M(f, "T_Prezzo").Text = "2,50"
        Return f
    End Function

    <Fact>
    Public Sub Tariffa_saved_with_its_prepaid_cards_and_deleted_moving_its_customers_to_rate_1()
        Dim h As Fr_Home = TestDb.NuovaHome()
        Chiama(Tariffa(h, "Standard"), "Btn_Ok_Click")
        Dim f As Fr_Rec_Tariffe = Tariffa(h, "Studenti")
        ' Index 4 is stored as Tariffa_Intervallo 5; the second prepaid card, the row with valore
        ' 500, is linked to this rate, id 2.
        M(f, "Co_Intervallo").SelectedIndex = 4
        M(f, "Check_Prepagate").SetItemChecked(1, True)
        Chiama(f, "Btn_Ok_Click")
        Dim t As New db_tariffe(h.var.Db_Conn, "WHERE nome = 'Studenti'", Nothing)
        Assert.Equal(2, t.Id)
        Assert.Equal(1, t.Tariffa_Tipo)
        Assert.Equal(250, t.Tariffa_Prezzo)
        Assert.Equal(5, t.Tariffa_Intervallo)
        Assert.Equal(2, New db_tariffe_prepagate(h.var.Db_Conn, "WHERE valore = 500", Nothing).Tariffa)

        Dim g As Fr_Rec_Tariffe = Tariffa(h, "Studenti", t.Id)
        Assert.Equal(4, M(g, "Co_Intervallo").SelectedIndex)
        Assert.True(M(g, "Check_Prepagate").GetItemChecked(1))
        ' Unchecking the card on edit moves the valore 500 row back to rate 1 rather than leaving
        ' it on rate 2.
        M(g, "Check_Prepagate").SetItemChecked(1, False)
        M(g, "T_Prezzo").Text = "1,15"
        Chiama(g, "Btn_Ok_Click")
        Assert.Equal(115, New db_tariffe(h.var.Db_Conn, "WHERE nome = 'Studenti'", Nothing).Tariffa_Prezzo)
        Assert.Equal(1, New db_tariffe_prepagate(h.var.Db_Conn, "WHERE valore = 500", Nothing).Tariffa)

        Dim c As Integer = Cliente(h, "Tariffa", t.Id)
        ' tipo 1 opens the archive on rates; the customer on the deleted rate is moved to rate 1.
        Elimina(New Fr_Arc_Tariffe With {.FrHome = h, .tipo = 1}, "Li_Tariffe", t.Id)
        Assert.Equal(0, sub_db.Rec_Num(h.var.Db_Conn, "db_tariffe", "WHERE nome = 'Studenti'"))
        Assert.Equal(1, New db_anagrafiche(h.var.Db_Conn, c).Tariffa)
    End Sub

    <Fact>
    Public Sub Abbonamento_saved_reloaded_and_deleted_clearing_it_from_its_customers()
        Dim h As Fr_Home = TestDb.NuovaHome()
        Dim f As New Fr_Rec_Abbonamento With {.FrHome = h}
        Carica(f)
        M(f, "T_NomeAbbonamento").Text = "Mensile"
        ' "30" becomes Tariffa_Prezzo 3000 and Co_Periodo index 3 becomes Tariffa_Intervallo 30,
        ' with Tariffa_Tipo 3.
        M(f, "T_Prezzo").Text = "30"
        M(f, "Co_Periodo").SelectedIndex = 3
        M(f, "Check_Dom").Checked = False
        ' Check_Lun sits on the first child control of Pan_Orari, so it is reached through
        ' Controls(0) rather than on the form.
        M(M(f, "Pan_Orari").Controls(0), "Check_Lun").Checked = True
        Chiama(f, "Btn_Ok_Click")
        Dim t As New db_tariffe(h.var.Db_Conn, "WHERE nome = 'Mensile'", Nothing)
        Assert.Equal(3, t.Tariffa_Tipo)
        Assert.Equal(3000, t.Tariffa_Prezzo)
        Assert.Equal(30, t.Tariffa_Intervallo)
        ' Day tokens are kept in order from «lun»; with Check_Dom off, no «dom» token is written
        ' at all.
        Assert.StartsWith("«lun»«lun:all»«mar»", t.Tariffa_Temporale)
        Assert.DoesNotContain("«dom»", t.Tariffa_Temporale)

        Dim g As New Fr_Rec_Abbonamento With {.FrHome = h, .idrec = t.Id}
        Carica(g)
        Assert.Equal(3, M(g, "Co_Periodo").SelectedIndex)
        Assert.False(M(g, "Check_Dom").Checked)
        Assert.True(M(M(g, "Pan_Orari").Controls(0), "Check_Lun").Checked)

        Dim c As Integer = Cliente(h, "Abbonamento", t.Id)
        ' tipo 3 opens the archive on subscriptions; deleting clears the customer's Abbonamento to
        ' 0 instead of moving it.
        Elimina(New Fr_Arc_Tariffe With {.FrHome = h, .tipo = 3}, "Li_Tariffe", t.Id)
        Assert.Equal(0, sub_db.Rec_Num(h.var.Db_Conn, "db_tariffe", "WHERE nome = 'Mensile'"))
        Assert.Equal(0, New db_anagrafiche(h.var.Db_Conn, c).Abbonamento)
    End Sub

    <Fact>
    Public Sub HappyHour_rows_and_rates_saved_and_deleted_removing_its_token_from_every_rate()
        Dim h As Fr_Home = TestDb.NuovaHome()
        ' Two rates are saved, ids 1 and 2, for the happy hour's Check_Tariffe list.
        Chiama(Tariffa(h, "Standard"), "Btn_Ok_Click")
        Chiama(Tariffa(h, "Studenti"), "Btn_Ok_Click")
        Dim f As New Fr_Rec_HappyHour With {.frhome = h}
        Carica(f)
        M(f, "T_NomeHappyHour").Text = "Mattina"
        ' The popup opened by Btn_AddRiga_Click is filled and its row added; days Mon and Sat show
        ' as "Lu, Sa" in the list.
        Rispondi(Sub(p)
                     M(p, "Check_Lun").Checked = True
                     M(p, "Check_Sab").Checked = True
                     M(p, "T_Prezzo").Text = "1,50"
                     Chiama(p, "Btn_Riga_Add_Click")
                 End Sub, "Fr_Rec_PopHappyHour")
        Chiama(f, "Btn_AddRiga_Click")
        Assert.Equal("Lu, Sa", M(f, "Li_HappyHour").Items(0).Text)
        M(f, "Check_Tariffe").SetItemChecked(0, True)
        M(f, "Check_Tariffe").SetItemChecked(1, True)
        Chiama(f, "Btn_Ok_Click")
        Dim hh As New db_happyhour(h.var.Db_Conn, "WHERE nome = 'Mattina'", Nothing)
        ' One row is stored tab-separated: day tokens, 0000, 2359, price 150 from "1,50", then 0,
        ' each field followed by a tab.
        Assert.Equal("«lun»«sab»" & vbTab & "0000" & vbTab & "2359" & vbTab & "150" & vbTab & "0" & vbTab, hh.Descrizione)
        ' Each rate checked for the happy hour gets its id as a «id» token in its HappyHour field;
        ' rate 2 holds only that token.
        Assert.Equal("«" & hh.Id & "»", New db_tariffe(h.var.Db_Conn, 2, Nothing).HappyHour)

        Dim g As New Fr_Rec_HappyHour With {.frhome = h, .idrec = hh.Id}
        Carica(g)
        Assert.Equal("€ 1,50", M(g, "Li_HappyHour").Items(0).SubItems(3).Text)
        Assert.True(M(g, "Check_Tariffe").GetItemChecked(0))

        Elimina(New Fr_Arc_HappyHour With {.FrHome = h}, "Li_HappyHour", hh.Id)
        Assert.Equal(0, sub_db.Rec_Num(h.var.Db_Conn, "db_happyhour", ""))
        ' After the delete no happy hour row remains, and no rate still holds a « token.
        Assert.Equal(0, sub_db.Rec_Num(h.var.Db_Conn, "db_tariffe", "WHERE happyhour LIKE '%«%'"))
    End Sub

    Private Shared Function Servizio(h As Fr_Home, nome As String, Optional idrec As Integer = 0) As Fr_Rec_Servizi
        Dim f As New Fr_Rec_Servizi With {.FrHome = h, .idrec = idrec}
        Carica(f)
        M(f, "T_NomeServizio").Text = nome
        Return f
    End Function

    <Fact>
    Public Sub Servizio_saved_with_prices_and_rates_and_deleted_from_them()
        Dim h As Fr_Home = TestDb.NuovaHome()
        Chiama(Tariffa(h, "Standard"), "Btn_Ok_Click")
        ' "Fax" takes id 1, so "Fotocopie" becomes id 2.
        Chiama(Servizio(h, "Fax"), "Btn_Ok_Click")
        Dim f As Fr_Rec_Servizi = Servizio(h, "Fotocopie")
        M(f, "T_A4Bn_1").Text = "1"
        M(f, "T_A4Bn_2").Text = "15"
        M(f, "Check_Tariffe").SetItemChecked(0, True)
        Chiama(f, "Btn_Ok_Click")
        Dim sv As New db_servizi(h.var.Db_Conn, "WHERE nome = 'Fotocopie'", Nothing)
        Assert.Equal(2, sv.Id)
        ' The two A4 fields, "1" and "15", are stored together as 115 after the a4b key.
        Assert.Contains("a4b" & vbTab & "115" & vbTab, sv.Descrizione)
        ' Rate 1 lists the service as «2»; after the delete its Servizi is empty.
        Assert.Equal("«2»", New db_tariffe(h.var.Db_Conn, 1, Nothing).Servizi)

        Dim g As Fr_Rec_Servizi = Servizio(h, "Fotocopie", sv.Id)
        Assert.Equal("1", M(g, "T_A4Bn_1").Text)
        Assert.Equal("15", M(g, "T_A4Bn_2").Text)
        Assert.True(M(g, "Check_Tariffe").GetItemChecked(0))

        Elimina(New Fr_Arc_Servizi With {.FrHome = h}, "Li_Servizi", sv.Id)
        Assert.Equal(0, sub_db.Rec_Num(h.var.Db_Conn, "db_servizi", "WHERE nome = 'Fotocopie'"))
        Assert.Equal("", New db_tariffe(h.var.Db_Conn, 1, Nothing).Servizi)
    End Sub

    <Fact>
    Public Sub Gruppo_saved_with_its_stations_deleted_and_its_closing_leaves_other_forms_alone()
        Dim h As Fr_Home = TestDb.NuovaHome()
        ' Two stations; checking index 1 on each group stores the second station as "*2*".
        For Each nome As String In {"PC1", "PC2"}
            Dim p As New db_postazioni With {.Client_Nome = nome}
            p.Rec_Add(h.var.Db_Conn, True, Nothing)
        Next
        For Each nome As String In {"Tutte", "Sala"}
            Dim f As New Fr_Rec_Gruppi With {.FrHome = h}
            Carica(f)
            M(f, "T_Nome").Text = nome
            M(f, "lista").SetItemChecked(1, True)
            Chiama(f, "Btn_Ok_Click")
        Next
        Dim gr As New db_gruppi(h.var.Db_Conn, "WHERE nome = 'Sala'", Nothing)
        Assert.Equal("*2*", gr.Postazioni)
        Dim g As New Fr_Rec_Gruppi With {.FrHome = h, .idrec = gr.Id}
        Carica(g)
        Assert.Equal("Sala", M(g, "T_Nome").Text)
        Assert.False(M(g, "lista").GetItemChecked(0))
        Assert.True(M(g, "lista").GetItemChecked(1))

        Dim arc As New Fr_Arc_gruppi With {.FrHome = h}
        ' The group archive's list is named Li_Servizi, so that name is used here.
        Elimina(arc, "Li_Servizi", gr.Id)
        Assert.Equal(0, sub_db.Rec_Num(h.var.Db_Conn, "db_gruppi", "WHERE nome = 'Sala'"))
        ' Closing the group archive must leave FrmArcSer, another form's reference on the home
        ' form, unchanged.
        h.FrmArcSer = New Fr_Arc_Servizi
        Chiama(arc, "OnClosing", New System.ComponentModel.CancelEventArgs)
        Assert.NotNull(h.FrmArcSer)
    End Sub

    Private Shared Function Aspetto(h As Fr_Home, idrec As Integer) As Fr_Rec_Aspetto
        Dim f As New Fr_Rec_Aspetto With {.FrHome = h, .idrec = idrec}
        Carica(f)
        Return f
    End Function

    <Fact>
    Public Sub Aspetto_saved_with_logo_logout_messages_and_wallet_garden()
        Dim h As Fr_Home = TestDb.NuovaHome()
        Dim f As Fr_Rec_Aspetto = Aspetto(h, 0)
        M(f, "T_NomeAspetto").Text = "Sala"
        M(f, "Check_UidPwd").Checked = True
        Chiama(f, "Btn_Ok_Click")
        ' The first record saved by Aspetto gets id 1, and reloading it restores the name and
        ' Check_UidPwd.
        Dim g As Fr_Rec_Aspetto = Aspetto(h, 1)
        Assert.Equal("Sala", M(g, "T_NomeAspetto").Text)
        Assert.True(M(g, "Check_UidPwd").Checked)
        Dim png As String = funz_img.ImageToString(New Drawing.Bitmap(8, 4))
        ' The image window takes the picture as the string of L_Img; an 8 by 4 bitmap is enough to
        ' check that the logo is stored as the same string.
        Rispondi(Sub(i)
                     M(i, "L_Img").Text = png
                     Chiama(i, "Btn_Ok_Click")
                 End Sub, "Fr_Img")
        Chiama(g, "Btn_Logo_Click")
        M(g, "Check_Report").Checked = True
        Chiama(g, "Btn_Ok_Click")
        Dim a As New db_aspetto(h.var.Db_Conn, 1, Nothing)
        Assert.Equal(png, a.Img_Logo)
        ' Check_UidPwd and Check_Report give Accesso "<up><pr><srv0>", and saving also sets
        ' stampa_report on the home form.
        Assert.Equal("<up><pr><srv0>", a.Accesso)
        Assert.True(h.var.stampa_report)

        Rispondi(Sub(x)
                     M(x, "T_Host").Text = "Arrivederci"
                     Chiama(x, "Btn_Ok_Click")
                 End Sub, "Fr_Rec_AspettoMex")
        Chiama(g, "B_Mex_Client_Click")
        Assert.Equal("Arrivederci", New db_aspetto(h.var.Db_Conn, 1, Nothing).Messaggio_Logout_Cliente)

        ' Adding one entry writes "News=news.it;" into wallet_garden on OK.
        Rispondi(Sub(w)
                     M(w, "t_descrizione").Text = "News"
                     M(w, "t_url").Text = "news.it"
                     Chiama(w, "B_add_Click")
                     Chiama(w, "Btn_Ok_Click")
                 End Sub, "Fr_Rec_Aspetto_web")
        Chiama(g, "Btn_wallet_Click")
        Assert.Equal("News=news.it;", h.var.wallet_garden)
        Rispondi(Sub(w)
                     Seleziona(M(w, "Lista"), 1)
                     ' The outer timer is already stopped, so this nested Rispondi answers the
                     ' delete confirmation with OK; afterwards both wallet_garden and its table
                     ' are empty.
                     Rispondi(Sub(mb) mb.DialogResult = DialogResult.OK)
                     Chiama(w, "B_del_Click")
                     Chiama(w, "Btn_Ok_Click")
                 End Sub, "Fr_Rec_Aspetto_web")
        Chiama(g, "Btn_wallet_Click")
        Assert.Equal("", h.var.wallet_garden)
        Assert.Equal(0, sub_db.Rec_Num(h.var.Db_Conn, "db_wallet_garden", ""))
    End Sub

    <Fact>
    Public Sub Prezzo_stampante_saved_with_its_pause_flag_in_db_stampanti()
        Dim h As Fr_Home = TestDb.NuovaHome()
        ' The menu item's text carries the printer name before " [", which becomes the row's nome
        ' "PDF".
        Dim voce As New MenuItem("PDF [ 0,00 / pag ]")
        ' Two rounds on the same item: the first adds the row, the second updates it, so exactly
        ' one db_stampanti row remains, with the last price, pause flag and text.
        For Each caso As String() In {New String() {"12", "S"}, New String() {"20", "N"}}
            Rispondi(Sub(i)
                         M(i, "T_Importo_2").Text = caso(0)
                         M(i, "chk_Pausa").Checked = (caso(1) = "S")
                         Chiama(i, "Btn_Ok_Click")
                     End Sub, "Fr_Importo")
            Chiama(h, "Menu_Print_Item_Click", voce, EventArgs.Empty)
            Dim st As New db_stampanti(h.var.Db_Conn, "WHERE nome = 'PDF'", Nothing)
            Assert.Equal(CInt(caso(0)), st.Importo)
            Assert.Equal(caso(1), st.pausa)
            ' The item's text is rewritten with the new price, for example "12" gives "PDF [ 0,12
            ' / pag ]".
            Assert.Equal("PDF [ 0," & caso(0) & " / pag ]", voce.Text)
        Next
        Assert.Equal(1, sub_db.Rec_Num(h.var.Db_Conn, "db_stampanti", ""))
    End Sub

    Private Shared Function Sito(h As Fr_Home, arc As Fr_Rec_Scommesse, idrec As Integer) As Fr_Rec_Scommesse_Sito
        Dim f As New Fr_Rec_Scommesse_Sito With {.FrHome = h, .FrArc = arc, .idrec = idrec}
        Carica(f)
        Return f
    End Function

    <Fact>
    Public Sub Scommesse_option_and_sites_saved_edited_and_deleted()
        Dim h As Fr_Home = TestDb.NuovaHome()
        ' Permissions are set before the form loads, since the archive reads them when it is built
        ' and loaded.
        h.var.Login_Permessi = "<cli9>"
        Dim arc As New Fr_Rec_Scommesse With {.frhome = h}
        Carica(arc)
        arc.ThreadFind.Join()
        Assert.Equal("NO", New db_option(h.var.Db_Conn, "WHERE titolo = 'scommesse'", Nothing).Valore)
        ' Checking Radio_Si writes the option straight away: the row becomes "SI" and
        ' var.Scommesse "si", with no OK click.
        M(arc, "Radio_Si").Checked = True
        Assert.Equal("SI", New db_option(h.var.Db_Conn, "WHERE titolo = 'scommesse'", Nothing).Valore)
        Assert.Equal("si", h.var.Scommesse)

        Dim f As Fr_Rec_Scommesse_Sito = Sito(h, arc, 0)
        For Each c As String() In {New String() {"T_Nome", "Bet"}, New String() {"T_Url", "bet.it"}, New String() {"T_Login_Uid", "u"},
                                   New String() {"T_Login_Pwd", "p"}, New String() {"T_Login_Btn", "entra"}, New String() {"T_Logout_Btn", "esci"}}
            M(f, c(0)).Text = c(1)
        Next
        ' Co_Login_Azione index 1 shows as "get - input - entra" in the list's third column, with
        ' the login button text at the end.
        M(f, "Co_Login_Azione").SelectedIndex = 1
        Chiama(f, "Btn_Ok_Click")
        arc.ThreadFind.Join()
        Assert.Equal("get - input - entra", M(arc, "Li_Scommesse").Items(0).SubItems(2).Text)
        ' Saving rebuilds Scommesse_txt as name=url pairs, one per site.
        Assert.Equal("Bet=bet.it;", h.var.Scommesse_txt)

        Dim g As Fr_Rec_Scommesse_Sito = Sito(h, arc, CInt(M(arc, "Li_Scommesse").Items(0).Tag))
        Assert.Equal(1, M(g, "Co_Login_Azione").SelectedIndex)
        M(g, "T_Url").Text = "bet2.it"
        Chiama(g, "Btn_Ok_Click")
        arc.ThreadFind.Join()
        Assert.Equal("bet2.it", M(arc, "Li_Scommesse").Items(0).SubItems(1).Text)
        ' Closing the site form must leave the home form's FrmRecCli reference in place.
        h.FrmRecCli = New Fr_Rec_Clienti
        Chiama(g, "OnClosing", New System.ComponentModel.CancelEventArgs)
        Assert.NotNull(h.FrmRecCli)

        Dim id As Integer = CInt(M(arc, "Li_Scommesse").Items(0).Tag)
        ' The archive is already loaded, so the delete follows Elimina's steps without Find and
        ' joins its reload directly.
        Seleziona(M(arc, "Li_Scommesse"), id)
        Rispondi(AddressOf Si)
        Chiama(arc, "Menu_Del_Click")
        arc.ThreadFind.Join()
        Assert.Equal(0, sub_db.Rec_Num(h.var.Db_Conn, "db_scommesse", ""))
    End Sub
End Class
