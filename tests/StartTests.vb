Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports Xunit
Imports VelriTec

''' <summary>
''' The tests drive the start-up forms of one temporary database each: the trial check, the
''' first-run wizard, the login and the settings saved at exit. Reflection helpers at the end reach
''' the forms' non-public members.
''' </summary>
Public Class StartTests

    ' ---- the trial check at the splash -------------------------------------------------------

    <Fact>
    Public Sub Trial_counts_from_the_oldest_stored_date_and_keeps_Entra_off_when_expired_or_set_back()
        ' The machine lock is taken and the original stores are captured before Prova changes
        ' anything; Dispose restores them and releases the lock even when an assertion fails.
        Using m As New ProvaMacchina()
            Dim h As Fr_Home = TestDb.NuovaHome()
            Dim s As New Fr_Splash With {.FrHome = h}

            ' First use: nothing stored anywhere.
            Prova(h, Nothing, Nothing, Nothing, Nothing)
            ' With no date anywhere, day 0 is returned, all 30 days remain and Entra stays
            ' enabled.
            Assert.Equal(0, Splash(s, m, "Versione di Prova - mancano 30 giorni", True))

            ' 40 days in the registry alone: a new database does not start the trial again.
            Prova(h, Now.AddDays(-40), Now, Nothing, Nothing)
            ' The registry's date alone drives the count: 40 days against a 30-day trial means
            ' expired and Entra disabled.
            Assert.Equal(40, Splash(s, m, "Versione di Prova è Scaduta", False))

            ' Three days in the database, last seen an hour ago.
            Prova(h, Nothing, Nothing, Now.AddDays(-3), Now.AddHours(-1))
            ' Three days used leaves 30 − 3 = 27 days.
            Assert.Equal(3, Splash(s, m, "Versione di Prova - mancano 27 giorni", True))

            ' The clock is now two days behind the last start.
            Prova(h, Nothing, Nothing, Now.AddDays(-3), Now.AddDays(2))
            ' A last start two days ahead of the clock makes Evalue_Day −1 and leaves Entra
            ' disabled, whatever the first date says.
            Assert.Equal(-1, Splash(s, m, "Versione di Prova Scaduta", False))
        End Using
    End Sub

    ''' <summary>
    ''' Runs the splash's licence check and its end, as load_Attivita does. The first-use date goes
    ''' to all three stores; the machine-wide ones are put back at once for the other starts.
    ''' </summary>
    Private Shared Function Splash(ByVal s As Fr_Splash, ByVal m As ProvaMacchina, ByVal testo As String, ByVal entra As Boolean) As Integer
        ' load_Licenza runs the trial check. When no date is stored, it writes the first-use date
        ' to the registry, the hidden file and the database.
        s.load_Licenza()
        ' Reg_Test2 holds the first date, decrypted with the registry's key type.
        Dim primo As String = funz_txt.DecryptString128Bit(ChiaveProva().GetValue("Reg_Test2"), funz_txt.TipoCri.Reg_Ini_Pubblico)
        ' The hidden file is decrypted with its own key type, and its first line must equal the
        ' registry's date.
        Dim nascosto As String = funz_txt.DecryptString128Bit(File.ReadAllText(ProvaMacchina.FileProva), funz_txt.TipoCri.Reg_File)
        m.Ripristina()
        Assert.StartsWith(primo & vbNewLine, nascosto)
        ' The database copy, evalue_data1, must decrypt to the same first date.
        Assert.Equal(primo, funz_txt.DecryptString128Bit(sw_opz.CaricaInav(s.FrHome, "evalue_data1", ""), funz_txt.TipoCri.Reg_Db))
        ' load_End sets the splash's text and the Entra button from the check's result.
        Chiama(s, "load_End")
        ' The licence switch stays at 0 in every trial case, expired ones included.
        Assert.Equal(0, s.FrHome.var.Licenza_OnOff)
        Assert.Equal(testo, Ctl(s, "L_Attivita").Text)
        Assert.Equal(entra, Ctl(s, "Btn_Entra").Enabled)
        Return s.FrHome.var.Evalue_Day
    End Function

    ''' <summary>Sets the three stores of the trial dates (Nothing: empty).</summary>
    Private Shared Sub Prova(ByVal h As Fr_Home, ByVal reg1 As Date?, ByVal reg2 As Date?, ByVal db1 As Date?, ByVal db2 As Date?)
        ' Each pair holds an option title and its encrypted date. A Nothing date gives an empty
        ' value, and for it the row is only deleted, so no row is left rather than an empty one.
        For Each o As String() In {New String() {"evalue_data1", Cifra(db1, funz_txt.TipoCri.Reg_Db)}, New String() {"evalue_data2", Cifra(db2, funz_txt.TipoCri.Reg_Db)}}
            Dim rec As New db_option(h.var.Db_Conn, "WHERE titolo = '" & o(0) & "'", Nothing)
            ' Any existing row is removed first, so each title has at most one row after the call.
            If rec.Id > 0 Then sub_db.Rec_Delete(h.var.Db_Conn, "db_option", rec.Id, Nothing)
            If o(1) = "" Then Continue For
            rec = New db_option With {.Titolo = o(0), .Valore = o(1)}
            rec.Rec_Add(h.var.Db_Conn, False, Nothing)
        Next
        Using k As RegistryKey = ChiaveProva()
            ' Unlike the database rows, the registry values are written as empty strings when the
            ' date is Nothing, not deleted.
            k.SetValue("Reg_Test2", Cifra(reg1, funz_txt.TipoCri.Reg_Ini_Pubblico))
            k.SetValue("Reg_Test3", Cifra(reg2, funz_txt.TipoCri.Reg_Ini_Pubblico))
        End Using
        ' The hidden file is removed every time, so only the registry and database values feed the
        ' next check.
        File.Delete(ProvaMacchina.FileProva)
    End Sub

    Private Shared Function Cifra(ByVal d As Date?, ByVal tipo As funz_txt.TipoCri) As String
        ' Dates are stored as 14-digit local timestamps, year first down to seconds, encrypted
        ' with the store's key type.
        Return If(d.HasValue, funz_txt.EncryptString128Bit(Format(d.Value, "yyyyMMddHHmmss"), tipo), "")
    End Function

    Private Shared Function ChiaveProva() As RegistryKey
        ' CreateSubKey opens the key when it exists and creates it otherwise. Writing under
        ' HKEY_LOCAL_MACHINE needs the rights to do so.
        Return Registry.LocalMachine.CreateSubKey("SOFTWARE\Obleza\VelriTec 1.x")
    End Function

    ''' <summary>
    ''' The trial dates also live where every start on this machine reads them (the registry values,
    ''' the hidden file in the system folder): the test locks out a parallel run of itself and puts
    ''' them back as it found them after each check.
    ''' </summary>
    Private Class ProvaMacchina
        Implements IDisposable
        ''' <summary>
        ''' The hidden file's path in the system folder.
        ''' </summary>
        Public Shared ReadOnly FileProva As String = funz_api.System_Directory() & "/dintmek.dll"
        ''' <summary>
        ''' The lock file lives in the shared temp folder, so every run on this machine sees it.
        ''' </summary>
        Private ReadOnly blocco As String = Path.Combine(Path.GetTempPath(), "velritec-prova.lock")
        Private ReadOnly reg(1) As Object
        Private ReadOnly nascosto As Byte()

        Public Sub New()
            ' CreateNew throws an IOException while another run holds the lock. The loop tries 601
            ' times, 100 ms apart, about a minute, and then goes on either way.
            For i As Integer = 0 To 600
                Try
                    File.Open(blocco, FileMode.CreateNew).Close()
                    Exit For
                Catch ex As IOException
                    ' A lock file untouched for over two minutes is deleted, so the next attempt
                    ' can create it.
                    If File.GetLastWriteTime(blocco) < Now.AddMinutes(-2) Then File.Delete(blocco)
                    Threading.Thread.Sleep(100)
                End Try
            Next
            Using k As RegistryKey = ChiaveProva()
                ' A Nothing value here means the registry value was absent; Ripristina then
                ' deletes it instead of writing it.
                reg(0) = k.GetValue("Reg_Test2")
                reg(1) = k.GetValue("Reg_Test3")
            End Using
            ' nascosto stays Nothing when the file did not exist, and Ripristina then removes any
            ' file the test created.
            If File.Exists(FileProva) Then nascosto = File.ReadAllBytes(FileProva)
        End Sub

        Public Sub Ripristina()
            Using k As RegistryKey = ChiaveProva()
                For i As Integer = 0 To 1
                    ' Index 0 maps to Reg_Test2 and index 1 to Reg_Test3. DeleteValue with False
                    ' does not throw when the value is already absent.
                    If reg(i) Is Nothing Then k.DeleteValue("Reg_Test" & (i + 2), False) Else k.SetValue("Reg_Test" & (i + 2), reg(i))
                Next
            End Using
            If nascosto Is Nothing Then File.Delete(FileProva) Else File.WriteAllBytes(FileProva, nascosto)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Ripristina()
            ' The lock is removed only after the stores are restored, so a waiting run never
            ' captures the test's values as the originals.
            File.Delete(blocco)
        End Sub
    End Class

    ' ---- first-run wizard ----------------------------------------------------------------------

    <Fact>
    Public Sub Wizard_stores_its_pages_once_and_the_next_start_skips_it_while_Cancel_stores_nothing()
        Dim h As Fr_Home = TestDb.NuovaHome()
        ' A language row already there (saved options) is updated with the language's code.
        sw_opz.SalvaInav(h, "server_lingua", "eng")
        Dim w As New Fr_Wizard With {.FrHome = h}
        ' _CaricaPanel builds the wizard's pages, so Ctl can find their controls before any page
        ' is shown.
        Chiama(w, "_CaricaPanel")
        ' Index 1 of the currency list is the entry saved as "usd".
        CType(Ctl(w, "Co_Valuta"), ComboBox).SelectedIndex = 1
        For Each c As String() In {New String() {"T_Pwd", "segreto1"}, New String() {"T_Pwd2", "segreto1"}, New String() {"T_PwdClient", "sblocco1"},
                                   New String() {"T_PwdDati", "datidati"}, New String() {"T_Riga1", "Internet Cafe"}, New String() {"T_Riga2", "Via Roma 1"},
                                   New String() {"L_Img", Logo}, New String() {"T_TariffaOraria", "2,50"}, New String() {"T_Porta", "19400"}, New String() {"T_Chiave", "k1"}}
            Ctl(w, c(0)).Text = c(1)
        Next
        CType(Ctl(w, "Check_Prepagate"), CheckBox).Checked = True
        ' Index 1 of the printer list is saved as "server".
        CType(Ctl(w, "Co_Printer"), ComboBox).SelectedIndex = 1
        ' Moving to step 8 saves every page; _exit True marks the wizard as completed.
        w._ViewStep(8)
        Assert.True(w._exit)

        Dim conn As String = h.var.Db_Conn
        ' Row 1 is the administrator the wizard creates.
        Dim u As New db_user(conn, 1, Nothing)
        Assert.Equal("Admin", u.UId)
        ' The encryption gives the same text for the same input, so stored ciphertexts can be
        ' compared directly.
        Assert.Equal(funz_txt.EncryptString128Bit("segreto1", funz_txt.TipoCri.Pwd), u.Pwd)
        Assert.Contains("<usr9>", funz_txt.DecryptString128Bit(u.Chiavi, funz_txt.TipoCri.Pwd))
        Assert.Equal(1, u.OnOff)
        Assert.Equal("usd", sw_opz.CaricaInav(h, "server_valuta", ""))
        Assert.Equal("ita", sw_opz.CaricaInav(h, "server_lingua", ""))
        Assert.Equal(funz_txt.EncryptString128Bit("sblocco1", funz_txt.TipoCri.Pwd), sw_opz.CaricaInav(h, "postazioni_sblocco", ""))
        Assert.Equal("19400", sw_opz.CaricaInav(h, "server_porta", ""))
        Assert.Equal("k1", sw_opz.CaricaInav(h, "server_chiave", ""))
        Assert.Equal("server", sw_opz.CaricaInav(h, "printer", ""))
        Assert.Equal(250, New db_tariffe(conn, 1, Nothing).Tariffa_Prezzo)
        Assert.Equal("Default", New db_sicurezza(conn, 1, Nothing).Nome)
        Dim asp As New db_aspetto(conn, 1, Nothing)
        Assert.Equal("<up><lc><srv0>", asp.Accesso)
        ' Each description line is stored followed by a tab.
        Assert.Equal("Internet Cafe" & vbTab & "Via Roma 1" & vbTab, asp.Descrizioni)
        Assert.Equal(Logo, asp.Img_Logo)

        ' The next start: the splash finds the wizard done and does not show it (it would block).
        Assert.Equal(1, sub_db.Rec_Num(conn, "db_option", "WHERE titolo = 'Wizard'"))
        ' load_Wizard returns False when a Wizard option row exists, so the splash does not open
        ' the wizard.
        Assert.False(CBool(Chiama(New Fr_Splash With {.FrHome = h}, "load_Wizard")))

        Dim h2 As Fr_Home = TestDb.NuovaHome()
        Dim w2 As New Fr_Wizard With {.FrHome = h2}
        Chiama(w2, "_CaricaPanel")
        ' Step 99 leaves without saving: _exit stays False and neither users nor the Wizard row
        ' are written.
        w2._ViewStep(99)
        Assert.False(w2._exit)
        Assert.Equal(0, sub_db.Rec_Num(h2.var.Db_Conn, "db_user", ""))
        Assert.Equal(0, sub_db.Rec_Num(h2.var.Db_Conn, "db_option", "WHERE titolo = 'Wizard'"))
    End Sub

    ''' <summary>A 1x1 PNG, as Fr_Img hands the logo back.</summary>
    Private Const Logo As String = "iVBORw0KGgoAAAANSUhEUgAAAAEAAAABCAYAAAAfFcSJAAAADUlEQVR42mP8z8BQDwAEhQGAhKmMIQAAAABJRU5ErkJggg=="

    ' ---- login ------------------------------------------------------------------------------------

    <Fact>
    Public Sub Login_refuses_a_wrong_password_and_a_disabled_user_and_lets_user_1_in_with_its_menus()
        Dim h As Fr_Home = TestDb.NuovaHome()
        ' Both users start disabled (OnOff 0); only user 1 may still log in.
        Utente(h, "Admin", "segreto1", "<usr9><cli9><opz9><reg9>", 0)
        Utente(h, "Mario", "mario123", "<cli1><cas1>", 0)

        Assert.False(Accedi(h, "Admin", "sbagliata"))
        ' A disabled user other than 1 is refused even with the right password, and the status bar
        ' reports the server as blocked.
        Assert.False(Accedi(h, "Mario", "mario123"))
        Assert.Equal("Server Bloccato", CType(Membro(h, "StPan_User"), StatusBarPanel).Text)
        ' No srv_login movement is written for a refused login.
        Assert.Equal(0, sub_db.Rec_Num(h.var.Db_Conn, "db_mov", "WHERE tipomov = 'srv_login'"))

        ' User 1 gets in even when disabled; the login is a srv_login movement, the session id.
        Assert.True(Accedi(h, "Admin", "segreto1"))
        ' Login_Session is the id of the srv_login movement the login writes, so the record can be
        ' loaded by it.
        Assert.Equal(1, h.var.Login_Id)
        Dim mov As New db_mov(h.var.Db_Conn, h.var.Login_Session, Nothing)
        Assert.Equal("srv_login", mov.TipoMov)
        Assert.Equal(1, mov.User_Id)
        ' Menu_Enable applies the logged-in user's keys to the menus, so it must run after each
        ' login.
        h.Menu_Enable()
        Assert.True(CType(Membro(h, "Menu_New_User"), MenuItem).Enabled)
        Assert.True(CType(Membro(h, "Menu_Strumenti_Opzioni"), MenuItem).Enabled)
        Assert.Equal("Disconnetti Admin", CType(Membro(h, "Menu_File_Disconnetti"), MenuItem).Text)

        ' An enabled user sees only what its keys allow.
        Dim m As New db_user(h.var.Db_Conn, 2, Nothing) With {.OnOff = 1}
        m.Rec_Mod(h.var.Db_Conn, Nothing)
        Assert.True(Accedi(h, "Mario", "mario123"))
        h.Menu_Enable()
        ' With the keys cli1 and cas1, the customer archive and the till are enabled, while new
        ' customer, users, options and the log are not.
        For Each c As Object() In {New Object() {"Menu_Arc_Clienti", True}, New Object() {"Menu_Strumenti_Cassa", True}, New Object() {"Menu_New_Cliente", False},
                                   New Object() {"Menu_Arc_User", False}, New Object() {"Menu_Strumenti_Opzioni", False}, New Object() {"Menu_Strumenti_Registro", False}}
            ' The comparison is late-bound between an Object and a Boolean. The menu's name is the
            ' failure message, so a failing row names its menu.
            Assert.True(c(1) = CType(Membro(h, CStr(c(0))), MenuItem).Enabled, CStr(c(0)))
        Next
    End Sub

    Private Shared Sub Utente(ByVal h As Fr_Home, ByVal uid As String, ByVal pwd As String, ByVal chiavi As String, ByVal onoff As Integer)
        ' The expiry and logo are given empty strings, and the password and keys are stored
        ' encrypted with the Pwd key type, as the login compares them.
        Dim u As New db_user With {.Nome = uid, .UId = uid, .OnOff = onoff, .Pwd_Scadenza = "", .Logo = "",
            .Pwd = funz_txt.EncryptString128Bit(pwd, funz_txt.TipoCri.Pwd), .Chiavi = funz_txt.EncryptString128Bit(chiavi, funz_txt.TipoCri.Pwd)}
        u.Rec_Add(h.var.Db_Conn, True, Nothing)
    End Sub

    ''' <summary>Types into Fr_Login and presses Login; a refusal's message box is closed.</summary>
    Private Shared Function Accedi(ByVal h As Fr_Home, ByVal uid As String, ByVal pwd As String) As Boolean
        Dim f As New Fr_Login With {.FrHome = h}
        Ctl(f, "T_UserId").Text = uid
        Ctl(f, "T_Pwd").Text = pwd
        Dim messaggi As Integer = 0
        ' make_login blocks inside a refusal's modal loop. This timer's ticks run there, close the
        ' first modal form per tick and count it.
        Dim t As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each a As Form In Application.OpenForms
                                   If a.Modal Then messaggi += 1 : a.Close() : Exit For
                               Next
                           End Sub
        t.Start()
        Chiama(f, "make_login")
        t.Dispose()
        ' A successful login must show no message, and a refused one exactly one.
        Assert.Equal(If(f.login, 0, 1), messaggi)
        Return f.login
    End Function

    ' ---- settings saved at exit ------------------------------------------------------------------

    <Fact>
    Public Sub Options_and_window_settings_saved_at_exit_are_read_back_at_the_next_start()
        Dim h As Fr_Home = TestDb.NuovaHome()
        ' Carica first, so the options not set below keep their stored values through the save.
        sw_opz.Carica(h)
        h.opz.Server_Porta = 19401
        h.opz.Server_Chiave = "abc"
        h.opz.Server_Printer = "server"
        h.opz.Clienti_Obb = "1010"
        h.var.Licenza_Codice = "ABCD-1234"
        h.var.pos_scheda = 1
        h.var.pos_print = 1
        h.var.pos_print_width = 222
        h.var.pos_col(2) = 150
        ' The window size is not an option: it is written to the ini file and read back from it.
        h.Size = New Size(900, 600)
        ' funz_ini.Salva writes this file in the startup folder. It is deleted in Finally, so no
        ' later test starts with these window settings.
        Dim ini As String = Path.Combine(Application.StartupPath, "velritec.ini")
        Try
            ' Options go to the database and window and column settings to the ini file; both
            ' stores are needed for the checks below.
            sw_opz.Salva(h)
            funz_ini.Salva(h)
            Dim h2 As New Fr_Home With {.isKiosk = False}
            ' h2 shares only the connection, so every value below is read back from the stores,
            ' not copied from h.
            h2.var.Db_Conn = h.var.Db_Conn
            sw_opz.Carica(h2)
            funz_ini.Carica(h2)
            Assert.Equal(19401, h2.opz.Server_Porta)
            Assert.Equal("abc", h2.opz.Server_Chiave)
            Assert.Equal("server", h2.opz.Server_Printer)
            Assert.Equal("1010", h2.opz.Clienti_Obb)
            Assert.Equal("ABCD-1234", h2.var.Licenza_Codice)
            Assert.Equal(1, h2.var.pos_scheda)
            Assert.Equal(1, h2.var.pos_print)
            Assert.Equal(222, h2.var.pos_print_width)
            Assert.Equal(150, h2.var.pos_col(2))
            Assert.Equal(New Size(900, 600), h2.Size)
        Finally
            File.Delete(ini)
        End Try
    End Sub

    ' ---- reflection on the forms' Friend controls and Private handlers ------------------------------

    Private Shared Function Membro(ByVal o As Object, ByVal nome As String) As Object
        ' Looks up a non-public or public instance property by name. Designer menu items and
        ' status bar panels are reached this way.
        Return o.GetType().GetProperty(nome, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(o)
    End Function

    Private Shared Function Ctl(ByVal f As Form, ByVal nome As String) As Control
        ' Searches the form's whole control tree and takes the first match. A missing name throws
        ' IndexOutOfRangeException.
        Return f.Controls.Find(nome, True)(0)
    End Function

    Private Shared Function Chiama(ByVal o As Object, ByVal nome As String) As Object
        ' Invokes a parameterless instance method, public or not, and returns its result, for
        ' example load_Wizard's Boolean.
        Return o.GetType().GetMethod(nome, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).Invoke(o, Nothing)
    End Function
End Class
