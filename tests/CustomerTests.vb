Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports VelriTec

''' <summary>
''' Customers, deposits, subscriptions, photos, card reader, prepaid cards and services, each through
''' the forms' own handlers on a temporary database.
''' </summary>
Public Class CustomerTests

    ''' <summary>A main form with the options of a fresh install and a user holding permessi.</summary>
    Private Shared Function Home(Optional ByVal permessi As String = "<cli9>") As Fr_Home
        ' Options are loaded before the default rate and security records are added, and the login
        ' id and permission string are set last, so every form a test opens afterwards runs as
        ' user 1 with the permissions passed in.
        Dim h As Fr_Home = TestDb.NuovaHome()
        ' The second test asserts the required-field mask that this call leaves in h.opz, so a
        ' change to the option defaults shows up there first.
        sw_opz.Carica(h)
        ' The default rate and security profile the first-run wizard creates.
        Call New db_tariffe With {.Nome = "Default", .Tariffa_Tipo = 1, .OnOff = 1}.Rec_Add(h.var.Db_Conn, True, Nothing)
        Call New db_sicurezza With {.Nome = "Default", .OnOff = 1}.Rec_Add(h.var.Db_Conn, True, Nothing)
        h.var.Login_Id = 1
        h.var.Login_Permessi = permessi
        Return h
    End Function

    ''' <summary>
    ''' Inserts the customer straight through the record class, without the form's checks, and uses
    ''' the value Rec_Add returns as the customer id; saldo is in cents, so 1250 is later shown as
    ''' "12,50".
    ''' </summary>
    Private Shared Function Cliente(ByVal h As Fr_Home, ByVal cognome As String, ByVal uid As String, Optional ByVal saldo As Integer = 0) As Integer
        Dim a As New db_anagrafiche With {.Cognome = cognome, .Nome = "Mario", .Login_Uid = uid, .Saldo = saldo, .OnOff = 1}
        Return a.Rec_Add(h.var.Db_Conn, True, Nothing)
    End Function

    ''' <summary>A control of the form by its name.</summary>
    Private Shared Function C(ByVal f As Control, ByVal nome As String) As Object
        ' Find searches nested containers because of True, and (0) takes the first match; a wrong
        ' name gives an empty array and an IndexOutOfRangeException. The result is Object, so
        ' callers reach Text, Checked or PerformClick late-bound.
        Return f.Controls.Find(nome, True)(0)
    End Function

    ''' <summary>Calls a private method or handler of the form.</summary>
    Private Shared Function Chiama(ByVal o As Object, ByVal nome As String, ParamArray ByVal args() As Object) As Object
        ' Instance, Public and NonPublic together let the tests reach private handlers. An unknown
        ' name makes GetMethod return Nothing, and the Invoke then throws; an overloaded name
        ' throws an AmbiguousMatchException.
        Return o.GetType().GetMethod(nome, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).Invoke(o, args)
    End Function

    Private Shared Function Saldo(ByVal h As Fr_Home, ByVal id As Integer) As Integer
        ' Reloads the record by id on every call, so the test sees what the form wrote to the
        ' database and not a value held in memory.
        Return New db_anagrafiche(h.var.Db_Conn, id, Nothing).Saldo
    End Function

    ''' <summary>
    ''' Answers every dialog of the framework (message boxes, file and print dialogs) the code opens
    ''' while it lives, and keeps their titles.
    ''' </summary>
    Private Class Risponde
        Implements IDisposable
        ''' <summary>
        ''' Captions of the closed dialogs, in the order the timer found them; tests check their
        ''' count or their exact text.
        ''' </summary>
        Public Titoli As New List(Of String)
        Private ReadOnly risposta As DialogResult
        ''' <summary>
        ''' A Windows Forms timer ticks on the UI thread's message loop, so it keeps firing while a
        ''' modal dialog runs its own loop inside a button handler.
        ''' </summary>
        Private WithEvents T As New Timer With {.Interval = 50}

        ''' <summary>
        ''' Cancel is the default; tests pass Yes or No to drive the confirmation branches.
        ''' </summary>
        Public Sub New(Optional ByVal risposta As DialogResult = DialogResult.Cancel)
            Me.risposta = risposta
            T.Start()
        End Sub

        Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs) Handles T.Tick
            ' ToList copies the open forms first because closing a form changes
            ' Application.OpenForms during the loop; the namespace test closes only framework
            ' dialogs and leaves forms of other namespaces open.
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                If f.Modal AndAlso f.GetType().Namespace = "System.Windows.Forms" Then
                    Titoli.Add(f.Text)
                    ' DialogResult is set before Close so the pending ShowDialog or message box
                    ' returns this value.
                    f.DialogResult = risposta
                    f.Close()
                End If
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Once the timer is disposed nothing answers dialogs any more, which is why each test
            ' triggers its dialogs inside the Using block.
            T.Dispose()
        End Sub
    End Class

    <Fact>
    Public Sub New_customer_is_saved_with_encrypted_password_and_cli_new_then_edited()
        Dim h As Fr_Home = Home()
        Dim f As New Fr_Rec_Clienti With {.FrHome = h}
        f.Show()
        C(f, "T_Cognome").Text = "Rossi" : C(f, "T_Nome").Text = "Mario"
        C(f, "T_Doc_Numero").Text = "AB123" : C(f, "T_Doc_Rilasc_da").Text = "Comune"
        C(f, "T_Doc_Rilasc_il").Checked = True : C(f, "T_Doc_Scadenza").Checked = True
        C(f, "T_Uid").Text = "mrossi" : C(f, "T_Pwd").Text = "segreto1"
        ' A successful save closes the non-modal form, and closing a shown form disposes it, so
        ' IsDisposed is the sign that the save went through.
        C(f, "Btn_Ok").PerformClick()
        Assert.True(f.IsDisposed)

        ' The record is read back as id 1, the first row of the new table.
        Dim r As New db_anagrafiche(h.var.Db_Conn, 1, Nothing)
        Assert.Equal("Rossi", r.Cognome)
        ' The password is checked by encrypting the plain text again with the Pwd type and
        ' comparing the stored strings, not by decrypting.
        Assert.Equal(funz_txt.EncryptString128Bit("segreto1", funz_txt.TipoCri.Pwd), r.Login_Pwd)
        Assert.Equal(1, r.OnOff)
        ' The creation movement is looked up on the archive connection, not the main one.
        Assert.Equal(1, sub_db.Rec_Num(h.var.Db_Arc_Conn, "db_mov", "WHERE tipomov = 'cli_new' AND login_id = 1 AND login_txt = 'Rossi Mario'"))

        Dim g As New Fr_Rec_Clienti With {.FrHome = h, .idrec = 1}
        g.Show()
        Assert.Equal("Modifica Cliente", g.Text)
        ' In edit mode the form shows the stored password in plain text.
        Assert.Equal("segreto1", C(g, "T_Pwd").Text)
        C(g, "T_Nome").Text = "Marco"
        C(g, "Btn_Ok").PerformClick()
        Assert.Equal("Marco", New db_anagrafiche(h.var.Db_Conn, 1, Nothing).Nome)
        ' Still one cli_new movement after the edit, so saving an existing customer writes no
        ' second creation movement.
        Assert.Equal(1, sub_db.Rec_Num(h.var.Db_Arc_Conn, "db_mov", "WHERE tipomov = 'cli_new'"))
    End Sub

    <Fact>
    Public Sub Required_fields_of_the_options_and_a_used_user_id_stop_the_save()
        Dim h As Fr_Home = Home()
        Assert.Equal("110000111110000000101", h.opz.Clienti_Obb)
        Dim f As New Fr_Rec_Clienti With {.FrHome = h}
        f.Show()
        C(f, "T_Cognome").Text = "Rossi"
        ' With only the surname filled the save is refused with exactly one dialog of this title;
        ' the form stays open and no row is written.
        Using r As New Risponde
            C(f, "Btn_Ok").PerformClick()
            Assert.Equal({"errore salvataggio cliente"}, r.Titoli)
        End Using
        Assert.False(f.IsDisposed)
        Assert.Equal(0, sub_db.Rec_Num(h.var.Db_Conn, "db_anagrafiche", ""))
        f.Close()

        ' An empty mask turns off the required-field check, so the next refusal can come only from
        ' the user id.
        h.opz.Clienti_Obb = ""
        Dim id As Integer = Cliente(h, "Rossi", "mrossi")
        Dim g As New Fr_Rec_Clienti With {.FrHome = h}
        g.Show()
        ' "MROSSI" differs from the stored "mrossi" only in case, yet it is still refused, so the
        ' duplicate check ignores case.
        C(g, "T_Cognome").Text = "Bianchi" : C(g, "T_Uid").Text = "MROSSI"
        Using r As New Risponde
            C(g, "Btn_Ok").PerformClick()
            Assert.Equal(1, r.Titoli.Count)
        End Using
        Assert.Equal(1, sub_db.Rec_Num(h.var.Db_Conn, "db_anagrafiche", ""))
        g.Close()

        ' The customer's own user id is not a duplicate of itself.
        Dim e As New Fr_Rec_Clienti With {.FrHome = h, .idrec = id}
        e.Show()
        C(e, "Btn_Ok").PerformClick()
        Assert.True(e.IsDisposed)
    End Sub

    <Fact>
    Public Sub State_generated_password_parent_and_extended_time_from_the_customer_form()
        Dim h As Fr_Home = Home()
        Dim id As Integer = Cliente(h, "Rossi", "mrossi")
        Dim f As New Fr_Rec_Clienti With {.FrHome = h, .idrec = id}
        f.Show()
        ' Deactivating writes OnOff 0 to the record and updates the label at once, with no OK
        ' needed.
        C(f, "Btn_Disattiva").PerformClick()
        Assert.Equal(0, New db_anagrafiche(h.var.Db_Conn, id, Nothing).OnOff)
        Assert.Equal("Inattivo", C(f, "L_OnOff").Text)
        C(f, "Btn_Attiva").PerformClick()
        Assert.Equal(1, New db_anagrafiche(h.var.Db_Conn, id, Nothing).OnOff)
        C(f, "Btn_Genera_pwd").PerformClick()
        ' A generated password is nine capital letters.
        Assert.Matches("^[A-Z]{9}$", C(f, "T_Pwd").Text)

        Dim p As New Fr_FindGenitore With {.Fr_Home = h}
        p.Show()
        C(p, "T_Cognome").Text = "ros"
        ' Find_Filtro must run before Find_Popola; "ros" is a partial lowercase match and finds
        ' the one customer.
        p.Find_Filtro()
        p.Find_Popola()
        Dim lista As ListView = C(p, "Li_Result")
        Assert.Equal(1, lista.Items.Count)
        lista.Items(0).Selected = True
        ' The handler is invoked with the list as sender and needs a selected item; it leaves the
        ' chosen customer's user id in genitore.
        Chiama(p, "Li_Result_DoubleClick", lista, EventArgs.Empty)
        Assert.Equal("mrossi", p.genitore)

        Dim t As New Fr_Rec_Tempo_Esteso With {.FrHome = h, .idAna = id}
        ' With no extended time stored minuti returns "0", but after a save it returns the time as
        ' "00:30:00", so the empty and filled cases differ in format.
        Assert.Equal("0", t.minuti(id))
        t.Show()
        C(t, "T_Tempo").Text = "30"
        Using r As New Risponde
            C(t, "Btn_Ok").PerformClick()
            Assert.Equal(1, r.Titoli.Count)
        End Using
        Assert.True(t.agg)
        Assert.Equal(30, t.minuti_add)
        ' A new form without idAna reads the 30 minutes back, so they reached the database and not
        ' just the first form's fields.
        Assert.Equal("00:30:00", New Fr_Rec_Tempo_Esteso With {.FrHome = h}.minuti(id))
        f.Close()
    End Sub

    <Fact>
    Public Sub Archive_finds_with_the_option_columns_exports_and_deletes_only_with_cli3()
        Dim h As Fr_Home = Home()
        Dim id As Integer = Cliente(h, "Rossi", "mrossi", 1250)
        Cliente(h, "Bianchi", "abianchi")
        Dim f As New Fr_Arc_Clienti With {.FrHome = h}
        h.FrmArcCli = f
        f.Show()
        C(f, "T_Cognome").Text = "ros"
        Chiama(f, "Find")
        Dim lista As ListView = C(f, "Li_Clienti")
        ' The list shows these five columns in this order for the option settings a fresh install
        ' has.
        Assert.Equal({"Cognome Nome", "Saldo", "Sesso", "Indirizzo", "Cap"}, lista.Columns.Cast(Of ColumnHeader).Select(Function(x) x.Text))
        Assert.Equal(1, lista.Items.Count)
        Assert.Equal("Rossi Mario", lista.Items(0).Text)
        Assert.Equal("12,50", lista.Items(0).SubItems(1).Text)
        ' A credit bound of 20 drops the customer whose balance is 12,50; clearing it and
        ' searching again restores the single row the export uses.
        C(f, "T_Credito1").Text = "20"
        Chiama(f, "Find")
        Assert.Equal(0, lista.Items.Count)
        C(f, "T_Credito1").Text = ""
        Chiama(f, "Find")

        Dim file As String = IO.Path.Combine(h.var.Db_Path, "clienti.xls")
        ' FileName is set by reflection on the non-public dialog property, so the export writes
        ' into the test's database folder.
        f.GetType().GetProperty("Save_Esporta", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f).FileName = file
        Using r As New Risponde
            Chiama(f, "Btn_Esporta_Click", Nothing, EventArgs.Empty)
        End Using
        ' Each cell ends with a tab, the last one included, and each row with CRLF; fields the
        ' customer lacks become empty cells.
        Assert.Equal("Cognome Nome" & vbTab & "Saldo" & vbTab & "Sesso" & vbTab & "Indirizzo" & vbTab & "Cap" & vbTab & vbCrLf &
                     "Rossi Mario" & vbTab & "12,50" & vbTab & vbTab & vbTab & vbTab & vbCrLf, IO.File.ReadAllText(file))

        lista.Items(0).Selected = True
        ' Without cli3 nothing is deleted and both customers remain; with cli3 and a Yes answer
        ' the delete runs and the list refreshes on ThreadFind.
        Chiama(f, "Menu_Del_Click", Nothing, EventArgs.Empty)
        Assert.Equal(2, sub_db.Rec_Num(h.var.Db_Conn, "db_anagrafiche", ""))
        h.var.Login_Permessi = "<cli9><cli3>"
        Using r As New Risponde(DialogResult.Yes)
            Chiama(f, "Menu_Del_Click", Nothing, EventArgs.Empty)
            ' Joining the search thread before End Using lets the refresh finish, so the empty
            ' list is checked after it, not during it.
            f.ThreadFind.Join()
        End Using
        Assert.Equal(0, sub_db.Rec_Num(h.var.Db_Conn, "db_anagrafiche", "WHERE id = " & id))
        Assert.Equal(0, lista.Items.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub Deposit_and_bonus_change_the_balance_write_ver_and_bonus_and_hand_the_receipt_on()
        Dim h As Fr_Home = Home()
        Dim id As Integer = Cliente(h, "Rossi", "mrossi")
        Dim v As New Fr_Rec_Versa With {.FrHome = h, .idAna = id}
        v.Show()
        Assert.Equal("Rossi Mario", C(v, "L_Nome").Text)
        C(v, "T_Valuta1").Text = "12" : C(v, "T_Valuta2").Text = "50"
        C(v, "T_Bonus1").Text = "2" : C(v, "T_Bonus2").Text = "0"
        ' Units and cents are joined: 12 and 50 give 1250, and bonus 2 and 0 gives 200, so the
        ' balance goes from 0 to 1450.
        C(v, "Btn_Ok").PerformClick()
        Assert.True(v.agg)
        Assert.Equal(1450, Saldo(h, id))
        ' The deposit and the bonus go to the main connection as two separate movements, each with
        ' its own amount.
        Assert.Equal(1, sub_db.Rec_Num(h.var.Db_Conn, "db_mov", "WHERE tipomov = 'ver' AND valore = 1250 AND login_id = " & id))
        Assert.Equal(1, sub_db.Rec_Num(h.var.Db_Conn, "db_mov", "WHERE tipomov = 'bonus' AND valore = 200 AND login_id = " & id))

        ' A minus on the units applies to the cents too; the receipt asks for the printer.
        Dim w As New Fr_Rec_Versa With {.FrHome = h, .idAna = id}
        w.Show()
        C(w, "T_Valuta1").Text = "-3" : C(w, "T_Valuta2").Text = "50"
        C(w, "T_Bonus1").Text = "0" : C(w, "T_Bonus2").Text = "0"
        ' Asking for a receipt opens one print dialog, which Risponde answers; the receipt's
        ' movement id and type are then left on the home form.
        C(w, "Chk_Stampa").Checked = True
        Using r As New Risponde
            C(w, "Btn_Ok").PerformClick()
            Assert.Equal(1, r.Titoli.Count)
        End Using
        ' The sign on -3 also covers the 50 cents, so -350 is applied: 1450 - 350 = 1100.
        Assert.Equal(1100, Saldo(h, id))
        Dim mov As New db_mov
        ' The movement is looked up by the id the deposit left on the home form, and it holds the
        ' signed amount.
        mov.Id = h.mov_id
        mov.Rec_Find(h.var.Db_Conn, Nothing)
        Assert.Equal("L", h.mov_tipo)
        Assert.Equal("ver", mov.TipoMov)
        Assert.Equal(-350, mov.Valore)
    End Sub

    <Fact>
    Public Sub Subscription_renewal_proposes_the_plan_dates_and_writes_abb_and_the_period()
        Dim h As Fr_Home = Home()
        Dim id As Integer = Cliente(h, "Rossi", "mrossi")
        For Each intervallo As Integer In {7, 30}
            ' A price of 2050 cents must show as 20 in the units box and 50 in the cents box.
            Dim t As New db_tariffe With {.Nome = "A" & intervallo, .Tariffa_Tipo = 3, .Tariffa_Intervallo = intervallo, .Tariffa_Prezzo = 2050, .OnOff = 1}
            Dim idAbb As Integer = t.Rec_Add(h.var.Db_Conn, True, Nothing)
            Dim a As New Fr_Rec_Abbonamenti_Rinnova With {.FrHome = h, .idAna = id, .idAbb = idAbb}
            a.Carica_Record()
            Assert.Equal("20", C(a, "T_Valuta1").Text)
            Assert.Equal("50", C(a, "T_Valuta2").Text)
            Using r As New Risponde
                ' With the plan's own dates registering asks nothing, which Assert.Empty checks.
                a.Registra()
                Assert.Empty(r.Titoli)
            End Using
            ' The period starts today and includes its last day: a 7-day interval ends six days
            ' on, and a 30-day one ends one month on, minus a day.
            Dim fine As Date = If(intervallo = 7, Today.AddDays(6), Today.AddMonths(1).AddDays(-1))
            Dim abb As New db_abbonamenti(h.var.Db_Conn, "WHERE abbonamento_id = " & idAbb, Nothing)
            ' Validity dates are stored as yyyyMMdd strings.
            Assert.Equal(Format(Today, "yyyyMMdd"), abb.Validita1)
            Assert.Equal(Format(fine, "yyyyMMdd"), abb.Validita2)
            ' The abb movement is written to the archive with the full price and the plan's id.
            Assert.Equal(1, sub_db.Rec_Num(h.var.Db_Arc_Conn, "db_mov", "WHERE tipomov = 'abb' AND valore = 2050 AND tariffa = " & idAbb))

            ' Another period than the plan's is asked about; answering No writes nothing.
            Dim b As New Fr_Rec_Abbonamenti_Rinnova With {.FrHome = h, .idAna = id, .idAbb = idAbb}
            b.Carica_Record()
            ' One day past the plan's end brings one question, and No leaves only the record from
            ' the first registration.
            C(b, "Data_2").Value = fine.AddDays(1)
            Using r As New Risponde(DialogResult.No)
                b.Registra()
                Assert.Equal(1, r.Titoli.Count)
            End Using
            Assert.Equal(1, sub_db.Rec_Num(h.var.Db_Conn, "db_abbonamenti", "WHERE abbonamento_id = " & idAbb))

            Dim cli As New db_anagrafiche(h.var.Db_Conn, id, Nothing)
            ' Linking the plan to the customer makes the customer form show its end date as
            ' dd/MM/yyyy.
            cli.Abbonamento = idAbb
            cli.Rec_Mod(h.var.Db_Conn)
            Dim f As New Fr_Rec_Clienti With {.FrHome = h, .idrec = id}
            f.Show()
            Assert.Equal("Scade il: " & Format(fine, "dd/MM/yyyy"), C(f, "L_Abbonamento").Text)
            f.Close()
        Next
    End Sub

    <Fact>
    Public Sub Photo_from_a_file_resized_zoomed_deleted_shown_in_the_gallery_and_scanner_ends()
        Dim h As Fr_Home = Home()
        ' A blank 300×400 bitmap, turned into the string form that L_Img holds; setting that text
        ' makes the form load it and fill the size boxes.
        Dim foto As String = funz_img.ImageToString(New Drawing.Bitmap(300, 400))
        h.opz.Server_Scanner = "1"
        Dim i As New Fr_Img With {.FrHome = h}
        i.Show()
        C(i, "L_Img").Text = foto
        Assert.Equal("300", C(i, "T_Width").Text)
        C(i, "T_Width").Text = "150" : C(i, "T_Height").Text = "200"
        C(i, "Btn_ModImg").PerformClick()
        Assert.Equal("150", C(i, "T_Width").Text)
        ' Text pasted into the width, proportions kept: the height stays as it was.
        Chiama(i, "T_Width_GotFocus", Nothing, EventArgs.Empty)
        C(i, "T_Width").Text = "dieci"
        Assert.Equal("200", C(i, "T_Height").Text)
        C(i, "Btn_Img_Del").PerformClick()
        Assert.Equal("", C(i, "L_Img").Text)
        ' Scanning is enabled by Server_Scanner; pumping messages twenty times lets the scan
        ' handling end, and the form is enabled again.
        C(i, "Btn_Scanner").PerformClick()
        For n As Integer = 1 To 20
            Application.DoEvents()
        Next
        Assert.True(i.Enabled)
        ' An oversized image, once deleted, no longer stops OK.
        C(i, "L_Img").Text = funz_img.ImageToString(New Drawing.Bitmap(1700, 10))
        C(i, "Btn_Img_Del").PerformClick()
        Using r As New Risponde()
            C(i, "Btn_Ok").PerformClick()
            Assert.Empty(r.Titoli)
        End Using
        ' OK marks the image as changed even though it was cleared.
        Assert.True(i.mody)

        Dim z As New Fr_Zoom_img With {.img_str = foto}
        z.Show()
        Dim pic As PictureBox = C(z, "pic_img")
        ' The zoom form starts at the image's width, and one zoom-in step adds a tenth: 300
        ' becomes 330.
        Assert.Equal(300, pic.Width)
        C(z, "Btn_ZoomPiu").PerformClick()
        Assert.Equal(330, pic.Width)
        z.Close()

        Dim id As Integer = Cliente(h, "Rossi", "mrossi")
        Dim img As New db_img With {.Tabella_Nome = "cli", .Tabella_Id = id}
        Dim idImg As Integer = img.Rec_Add(h.var.Db_Conn, True)
        ' Gallery files sit in immagini beside the executable, named by the image id as six
        ' zero-padded digits, so id 7 becomes "000007.png".
        Dim png As String = Application.StartupPath & "/immagini/" & Format(idImg, "000000") & ".png"
        IO.Directory.CreateDirectory(Application.StartupPath & "/immagini")
        Call New Drawing.Bitmap(130, 65).Save(png, Drawing.Imaging.ImageFormat.Png)
        Try
            Dim f As New Fr_Rec_Clienti With {.FrHome = h, .idrec = id}
            f.Show()
            ' One image record with its file on disk gives one control in the gallery panel.
            Assert.Equal(1, C(f, "Pan_Galleria").Controls.Count)
            f.Close()
        Finally
            ' The file lies outside the temporary database, so Finally deletes it even when an
            ' assertion fails.
            IO.File.Delete(png)
        End Try
    End Sub

    <Fact>
    Public Sub Card_reader_without_a_card_says_so_and_places_are_found_in_db_landelia()
        Dim h As Fr_Home = Home()
        Dim f As New Fr_Rec_Clienti With {.FrHome = h}
        f.Show()
        Using r As New Risponde
            ' With no card in the reader one message appears and the surname stays empty.
            C(f, "Btn_Crs").PerformClick()
            Assert.Equal(1, r.Titoli.Count)
        End Using
        Assert.Equal("", C(f, "T_Cognome").Text)
        f.Close()

        If Not IO.File.Exists(Application.StartupPath & "/db_landelia.mdb") Then
            ' The database is taken from the embedded resources only when no copy is beside the
            ' executable.
            Call New funz_base().EsportaResource("db_landelia.mdb", Application.StartupPath & "/db_landelia.mdb")
        End If
        Dim db As New db_landelia
        db.connessione_Apri()
        db.sql = "SELECT scomune,sprovincia FROM db_codLandeLia_01 WHERE sCodLandelia='H501'"
        ' esegui_lettura(2) reads two fields of the result into elenco_campi.
        db.esegui_lettura(2)
        Assert.Equal({"ROMA", "RM"}, db.elenco_campi.Cast(Of String))
        db.sql = "SELECT campo3,campo4 FROM db_estero WHERE campo2='Z110'"
        db.esegui_lettura(2)
        Assert.Equal("FRANCIA", db.elenco_campi(0))
        db.connessione_Chiudi()

        h.var.crs_tariffa_1 = "Default"
        Dim crs As New class_crs
        ' The default rate made in Home is returned as "1" when True is passed and by its name
        ' when False is passed; with no linked plan the subscription lookup returns "0".
        Assert.Equal("1", crs.tariffa_associata(True, h))
        Assert.Equal("Default", crs.tariffa_associata(False, h))
        Assert.Equal("0", crs.abbonamento_associata(True, h))
    End Sub

    <Fact>
    Public Sub Prepaid_card_sold_once_listed_for_disassociation_and_in_the_archive()
        Dim h As Fr_Home = Home()
        Dim id As Integer = Cliente(h, "Rossi", "mrossi")
        ' Series 12345 comes up twice: the second sale is refused with one message and mody stays
        ' False, so the message count is tied to mody.
        For Each serie As String In {"12345", "67890", "12345"}
            Dim p As New Fr_Rec_Prepagate With {.FrHome = h}
            p.Show()
            C(p, "T_Prepagata").Text = serie : C(p, "Li_Valore2").Text = "5,50"
            p.Find_Filtro()
            p.Find_Popola()
            ' The first result is the only customer, so selecting it ties each sale to that
            ' customer.
            C(p, "Li_Result").Items(0).Selected = True
            Using r As New Risponde
                C(p, "Btn_Ok").PerformClick()
                Assert.Equal(If(p.mody, 0, 1), r.Titoli.Count)
            End Using
            If Not p.IsDisposed Then p.Close()
        Next
        ' "5,50" is stored as 550; the refused repeat leaves two sale rows, one for each series.
        Assert.Equal(2, sub_db.Rec_Num(h.var.Db_Conn, "db_prepagate_vendita", "WHERE valore = 550 AND anagrafica = " & id))
        ' Only one sale movement for 12345 exists, so the refused attempt wrote nothing to the
        ' archive.
        Assert.Equal(1, sub_db.Rec_Num(h.var.Db_Arc_Conn, "db_mov", "WHERE tipomov = 'ven_pre' AND valore = 550 AND extra = '12345' AND login_txt = 'Rossi Mario'"))

        ' Card 67890 has been activated at a workstation.
        Dim att As New db_prepagate With {.Codice = "A-B-C", .Serie = "67890", .Valore = 550, .Saldo = 300, .DataAtt = "20260101120000", .OnOff = 1}
        ' Card 67890 has an activation time and a balance of 300, which keeps it out of the
        ' disassociation list below and fills the archive row.
        att.Rec_Add(h.var.Db_Conn, True, Nothing)

        Dim d As New Fr_Rec_Prepagate_Del With {.FrHome = h}
        d.Show()
        d.Find_Filtro()
        d.Find_Popola()
        Dim lista As ListView = C(d, "Li_Result")
        Assert.Equal({"12345"}, lista.Items.Cast(Of ListViewItem).Select(Function(x) x.Text))
        Assert.Equal("Rossi Mario", lista.Items(0).SubItems(1).Text)
        lista.Items(0).Selected = True
        Using r As New Risponde(DialogResult.Yes)
            ' The Yes answer confirms the disassociation, and the sale row of 12345 is removed.
            C(d, "Btn_Ok").PerformClick()
        End Using
        Assert.Equal(0, sub_db.Rec_Num(h.var.Db_Conn, "db_prepagate_vendita", "WHERE serie = '12345'"))

        Dim a As New Fr_Arc_Prepagate With {.FrHome = h}
        h.FrmArcPre = a
        a.Show()
        Chiama(a, "Find")
        Dim riga As ListViewItem = C(a, "Li_Prepagate").Items(0)
        ' Archive row: series, value 550 as "5,50", balance 300 as "3,00", the activation time
        ' formatted for display, and the customer.
        Assert.Equal({"67890", "5,50", "3,00", "01/01/2026 12:00:00", "Rossi Mario"}, riga.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(x) x.Text))
        a.Close()
    End Sub

    <Fact>
    Public Sub Service_picks_a_customer_shows_its_panel_and_the_end_writes_the_movement_and_debits()
        Dim h As Fr_Home = Home("<cli9><ser9>")
        Dim id As Integer = Cliente(h, "Rossi", "mrossi", 1950)
        Dim t As New Fr_Rec_Telefonia With {.frhome = h}
        t.Show()
        C(t, "T_Cognome").Text = "ross"
        t.Find_Filtro()
        t.Find_Popola()
        C(t, "Li_Result").Items(0).Selected = True
        ' Choosing a customer preselects the service at index 1.
        Assert.Equal(1, C(t, "Li_Servizio").SelectedIndex)
        C(t, "Btn_Ok").PerformClick()
        Assert.True(t.mody)

        Dim u As New uc_servizio With {.FrHome = h, .Cliente_Id = id, .Sessione_Servizio = uc_servizio.TipoServizio_Enum.Fonia, .Sessione_Luogo = "Cabina1"}
        ' The control is never shown; Aggiorna_pagina fills it directly, and a balance of 1950 is
        ' shown as "19,50".
        u.Aggiorna_pagina()
        Assert.Equal("Rossi Mario", C(u, "Pan").Titolo)
        Assert.Equal("19,50", C(u, "L_Credito").Text)
        Assert.Equal("Telefonia", C(u, "L_Servizio").Text)

        ' The session starts five minutes back, so its duration is 300 seconds.
        Dim inizio As Date = Now.AddMinutes(-5)
        For Each importo As String In {"30", "1"}
            Dim e As New Fr_Rec_Telefonia_Fine With {.FrHome = h, .Cliente_Id = id, .Sessione_Inizio = inizio, .Sessione_Fine = inizio.AddMinutes(5), .Sessione_Servizio = Fr_Rec_Telefonia_Fine.TipoServizio_Enum.Fonia}
            Dim fine As Date = inizio.AddMinutes(5)
            ' The labels and time boxes are filled before Show, as the form that opens this one
            ' would fill them.
            C(e, "L_Cliente").Text = "Rossi Mario" : C(e, "L_Saldo").Text = FormatNumber(Saldo(h, id) / 100, 2)
            C(e, "T_Inizio_H").Text = inizio.Hour : C(e, "T_Inizio_M").Text = inizio.Minute : C(e, "T_Inizio_S").Text = inizio.Second
            C(e, "T_Fine_H").Text = fine.Hour : C(e, "T_Fine_M").Text = fine.Minute : C(e, "T_Fine_S").Text = fine.Second
            C(e, "T_Dove").Text = "Cabina1"
            e.Show()
            ' 30,50 is more than the 19,50 balance and brings one message with nothing written;
            ' 1,50 goes through, and payment index 2 debits the balance, 1950 - 150 = 1800.
            C(e, "T_Importo_1").Text = importo : C(e, "T_Importo_2").Text = "50"
            C(e, "Li_Pagamento").SelectedIndex = 2
            Using r As New Risponde
                C(e, "Btn_Ok").PerformClick()
                Assert.Equal(If(importo = "30", 1, 0), r.Titoli.Count)
            End Using
            If Not e.IsDisposed Then e.Close()
        Next
        Assert.Equal(1800, Saldo(h, id))
        ' The call is stored in the archive with amount 150, duration 300 seconds and the place.
        Assert.Equal(1, sub_db.Rec_Num(h.var.Db_Arc_Conn, "db_mov", "WHERE tipomov = 'phone' AND valore = 150 AND durata = 300 AND pos_nome = 'Cabina1' AND login_id = " & id))
    End Sub

    <Fact>
    Public Sub Web_update_of_a_customer_posts_each_field_whole()
        Dim h As Fr_Home = Home()
        ' The notes contain &, = and +, which act as delimiters in a form body, so they show
        ' whether values arrive whole.
        Dim id As Integer = New db_anagrafiche With {.Cognome = "Rossi", .Nome = "Mario", .Annotazioni = "A&B=C+D", .OnOff = 1}.Rec_Add(h.var.Db_Conn, True, Nothing)
        ' Port 0 makes the system pick a free port; the listener is stopped at once so
        ' HttpListener can bind that port.
        Dim libera As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        libera.Start()
        h.var.websrv1 = "http://127.0.0.1:" & CType(libera.LocalEndpoint, Net.IPEndPoint).Port & "/"
        libera.Stop()
        Dim server As New Net.HttpListener()
        server.Prefixes.Add(h.var.websrv1)
        server.Start()
        Dim corpo As String = Nothing
        ' The thread serves exactly one request, keeps its body and closes the response so the
        ' posting call can return.
        Dim t As New Threading.Thread(Sub()
                                          Dim ctx As Net.HttpListenerContext = server.GetContext()
                                          corpo = New IO.StreamReader(ctx.Request.InputStream).ReadToEnd()
                                          ctx.Response.Close()
                                      End Sub)
        t.Start()
        ' webok1 must be True for the update to be posted.
        h.var.webok1 = True
        funz_html.Aggiorna_Anagrafiche1(h, 1, 1, id)
        ' Join waits until the body has been captured before the server stops.
        t.Join()
        server.Stop()
        ' Splitting on & and = and then decoding gives each field back; the note equals its
        ' original text only if the poster encoded those characters inside the value.
        Dim campi As Dictionary(Of String, String) = corpo.Split("&"c).Select(Function(c) c.Split("="c)).ToDictionary(Function(c) c(0), Function(c) Uri.UnescapeDataString(c(1).Replace("+", " ")))
        Assert.Equal("A&B=C+D", campi("note"))
        Assert.Equal("Rossi", campi("cognome"))
    End Sub
End Class
