' Validates and saves the customer record edited on this form, and starts the privacy printouts.
' Record_Check enforces the mandatory fields switched on by a flag string in the options, and
' rejects a login id already used by another record. Record_Save then updates the loaded row or
' inserts a new one, copying control values through Record_Base. For new rows it also writes a
' "cli_new" movement through Record_Mov, and it stores the password on the matching smartcard row.
' The field idrec is shared state: a value above zero means an existing record, and after an
' insert it holds the id Rec_Add returned. The privacy menu handlers call check and save before
' showing the print dialog, and set indice_privacy just before printing.
Option Explicit On 

Imports System.Data.OleDb
Imports System.Math
Imports System
Imports System.Collections
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.Web.HttpServerUtility
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports VelriTec.funz_txt
Imports VelriTec.funz_file
Imports VelriTec.funz_html
Imports VelriTec.Sub_db
Imports itextsharp
Imports itextsharp.text.pdf
Imports itextsharp.text
Imports System.IO.StringReader


Partial Public Class Fr_Rec_Clienti
    Inherits System.Windows.Forms.Form


#Region " salva dati in database "


    ''' <summary>
    ''' Each character position n of FrHome.opz.Clienti_Obb, read with Mid, turns on the check for
    ''' one field when it is "1", for example "01" skips the name and requires the surname.
    ''' Positions past the end of the string make Mid return "", so those checks are skipped. Checks
    ''' run in a fixed order, and the first failure shows a message, focuses the control and returns
    ''' False; True is returned only after every check passes.
    ''' </summary>
    Private Function Record_Check() As Boolean
        If Mid(FrHome.opz.Clienti_Obb, 1, 1) = "1" Then
            If T_Nome.Text.Trim = "" Then
                MessageBox.Show("Il campo " & UCase(L_Nome.Text.Trim) & " è obbligatorio", "errore salvataggio cliente", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                T_Nome.Focus()
                Record_Check = False
                Exit Function
            End If

        End If

        If Mid(FrHome.opz.Clienti_Obb, 2, 1) = "1" Then
            If T_Cognome.Text.Trim = "" Then
                MessageBox.Show("Il campo " & UCase(L_Cognome.Text.Trim) & " è obbligatorio", "errore salvataggio cliente", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                T_Cognome.Focus()
                Record_Check = False
                Exit Function
            End If
        End If

        If Mid(FrHome.opz.Clienti_Obb, 3, 1) = "1" Then
            ' The sex check passes when either radio button is checked, and no focus is set
            ' because the choice spans two controls.
            If (Radio_Sesso_M.Checked = False And Radio_Sesso_F.Checked = False) Then
                MessageBox.Show("Il campo " & UCase(L_Sesso.Text.Trim) & " è obbligatorio", "errore salvataggio cliente", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Record_Check = False
                Exit Function
            End If
        End If

        If Mid(FrHome.opz.Clienti_Obb, 4, 1) = "1" Then
            ' A cleared date check box means no date was entered, and Record_Base stores such
            ' dates as empty strings.
            If T_DataNascita.Checked = False Then
                MessageBox.Show("Il campo " & UCase(L_Nascita_Data.Text.Trim) & " è obbligatorio", "errore salvataggio cliente", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                T_DataNascita.Focus()
                Record_Check = False
                Exit Function
            End If
        End If
        If Mid(FrHome.opz.Clienti_Obb, 5, 1) = "1" Then
            If T_LuogoNascita.Text.Trim = "" Then
                MessageBox.Show("Il campo " & UCase(L_Nascita_Luogo.Text.Trim) & " è obbligatorio", "errore salvataggio cliente", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                T_LuogoNascita.Focus()
                Record_Check = False
                Exit Function
            End If
        End If
        If Mid(FrHome.opz.Clienti_Obb, 6, 1) = "1" Then
            If T_Nazionalita.Text.Trim = "" Then
                MessageBox.Show("Il campo " & UCase(L_Nazionalita.Text.Trim) & " è obbligatorio", "errore salvataggio cliente", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                T_Nazionalita.Focus()
                Record_Check = False
                Exit Function
            End If

        End If
        If Mid(FrHome.opz.Clienti_Obb, 7, 1) = "1" Then
            If Co_Doc_Tipo.Text.Trim = "" Then
                MessageBox.Show("Il campo " & UCase(L_Doc_Tipo.Text.Trim) & " è obbligatorio", "errore salvataggio cliente", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Co_Doc_Tipo.Focus()
                Record_Check = False
                Exit Function
            End If
        End If
        If Mid(FrHome.opz.Clienti_Obb, 8, 1) = "1" Then
            If T_Doc_Numero.Text.Trim = "" Then
                MessageBox.Show("Il campo " & UCase(L_Doc_Numero.Text.Trim) & " è obbligatorio", "errore salvataggio cliente", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                T_Doc_Numero.Focus()
                Record_Check = False
                Exit Function
            End If
        End If
        If Mid(FrHome.opz.Clienti_Obb, 9, 1) = "1" Then
            If T_Doc_Rilasc_da.Text.Trim = "" Then
                MessageBox.Show("Il campo " & UCase(L_Doc_Rilasc_da.Text.Trim) & " è obbligatorio", "errore salvataggio cliente", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                T_Doc_Rilasc_da.Focus()
                Record_Check = False
                Exit Function
            End If

        End If
        If Mid(FrHome.opz.Clienti_Obb, 10, 1) = "1" Then
            If T_Doc_Rilasc_il.Checked = False Then
                MessageBox.Show("Il campo " & UCase(L_Doc_Rilasc_il.Text.Trim) & " è obbligatorio", "errore salvataggio cliente", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                T_Doc_Rilasc_il.Focus()
                Record_Check = False
                Exit Function
            End If
        End If
        If Mid(FrHome.opz.Clienti_Obb, 11, 1) = "1" Then
            If T_Doc_Scadenza.Checked = False Then
                MessageBox.Show("Il campo " & UCase(L_Doc_Scadenza.Text.Trim) & " è obbligatorio", "errore salvataggio cliente", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                T_Doc_Scadenza.Focus()
                Record_Check = False
                Exit Function
            End If
        End If
        If Mid(FrHome.opz.Clienti_Obb, 12, 1) = "1" Then
            If T_Indirizzo.Text.Trim = "" Then
                MessageBox.Show("Il campo " & UCase(L_Res_Indirizzo.Text.Trim) & " è obbligatorio", "errore salvataggio cliente", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                T_Indirizzo.Focus()
                Record_Check = False
                Exit Function
            End If
        End If
        If Mid(FrHome.opz.Clienti_Obb, 13, 1) = "1" Then
            If T_Cap.Text.Trim = "" Then
                ' CAP, city and province messages use fixed text instead of a label caption.
                MessageBox.Show("Il campo " & UCase("CAP") & " è obbligatorio", "errore salvataggio cliente", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                T_Cap.Focus()
                Record_Check = False
                Exit Function
            End If

        End If
        If Mid(FrHome.opz.Clienti_Obb, 14, 1) = "1" Then
            If T_Citta.Text.Trim = "" Then
                MessageBox.Show("Il campo " & UCase("città") & " è obbligatorio", "errore salvataggio cliente", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                T_Citta.Focus()
                Record_Check = False
                Exit Function
            End If
        End If
        If Mid(FrHome.opz.Clienti_Obb, 15, 1) = "1" Then
            If T_Prov.Text.Trim = "" Then
                MessageBox.Show("Il campo " & UCase("Provincia") & " è obbligatorio", "errore salvataggio cliente", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                T_Prov.Focus()
                Record_Check = False
                Exit Function
            End If
        End If
        If Mid(FrHome.opz.Clienti_Obb, 16, 1) = "1" Then
            If T_Nazione.Text.Trim = "" Then
                MessageBox.Show("Il campo " & UCase(L_Res_Nazione.Text.Trim) & " è obbligatorio", "errore salvataggio cliente", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                T_Nazione.Focus()
                Record_Check = False
                Exit Function
            End If
        End If
        If Mid(FrHome.opz.Clienti_Obb, 17, 1) = "1" Then
            If T_Telefono.Text.Trim = "" Then
                MessageBox.Show("Il campo " & UCase(L_Rec_Telefono.Text.Trim) & " è obbligatorio", "errore salvataggio cliente", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                T_Telefono.Focus()
                Record_Check = False
                Exit Function
            End If
        End If
        If Mid(FrHome.opz.Clienti_Obb, 18, 1) = "1" Then
            If T_EMail.Text.Trim = "" Then
                MessageBox.Show("Il campo " & UCase(L_Rec_EMail.Text.Trim) & " è obbligatorio", "errore salvataggio cliente", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                T_EMail.Focus()
                Record_Check = False
                Exit Function
            End If

        End If
        If Mid(FrHome.opz.Clienti_Obb, 19, 1) = "1" Then
            ' For the three lookup combos, index 0 counts as no choice, matching Record_Base,
            ' which maps only indexes above 0 through ArrTar, ArrAbb and ArrSic.
            If Co_Tariffe.SelectedIndex = 0 Then
                MessageBox.Show("Il campo " & UCase(L_Tariffe.Text.Trim) & " è obbligatorio", "errore salvataggio cliente", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Co_Tariffe.Focus()
                Record_Check = False
                Exit Function
            End If
        End If
        If Mid(FrHome.opz.Clienti_Obb, 20, 1) = "1" Then
            If Co_Abbonamenti.SelectedIndex = 0 Then
                MessageBox.Show("Il campo " & UCase(L_Abbonamenti.Text.Trim) & " è obbligatorio", "errore salvataggio cliente", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Co_Abbonamenti.Focus()
                Record_Check = False
                Exit Function
            End If
        End If
        If Mid(FrHome.opz.Clienti_Obb, 21, 1) = "1" Then
            If Co_Sicurezza.SelectedIndex = 0 Then
                MessageBox.Show("Il campo " & UCase(L_Sicurezza.Text.Trim) & " è obbligatorio", "errore salvataggio cliente", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Co_Sicurezza.Focus()
                Record_Check = False
                Exit Function
            End If
        End If
        ' Position 22 makes both login id and password mandatory, checked in that order.
        If Mid(FrHome.opz.Clienti_Obb, 22, 1) = "1" Then
            If T_Uid.Text.Trim = "" Then
                MessageBox.Show("Il campo " & UCase(L_Log_UserId.Text.Trim) & " è obbligatorio", "errore salvataggio cliente", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                T_Uid.Focus()
                Record_Check = False
                Exit Function

            End If
            If T_Pwd.Text.Trim = "" Then
                MessageBox.Show("Il campo " & UCase(L_Log_Password.Text.Trim) & " è obbligatorio", "errore salvataggio cliente", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                T_Pwd.Focus()
                Record_Check = False
                Exit Function
            End If
        End If

        ' This uniqueness test runs whatever the flags say: a non-empty login id must not appear
        ' on any other row of db_anagrafiche. Single quotes are doubled so the value stays inside
        ' the SQL literal, and "id <> idrec" keeps an edited record from clashing with its own
        ' stored login id.
        If T_Uid.Text.Trim > "" Then
            If Rec_Num(FrHome.[Var].Db_Conn, "db_anagrafiche", "WHERE Login_Uid = '" & Replace(T_Uid.Text.Trim, "'", "''") & "' AND id <> " & idrec, Nothing) > 0 Then
                MessageBox.Show("Il campo " & UCase(L_Log_UserId.Text.Trim) & " è già in uso per un'altro cliente", "errore salvataggio cliente", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                T_Uid.Focus()
                Record_Check = False
                Exit Function

            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Expects Record_Check to have passed; the menu handlers below call it only then.
    ''' </summary>
    Private Sub Record_Save()
        Dim cli As New db_anagrafiche
        Dim cmd As System.Data.OleDb.OleDbConnection = New System.Data.OleDb.OleDbConnection(FrHome.[Var].Db_Conn)
        cmd.Open()
        ' When editing, the constructor loads the row by idrec over the open connection,
        ' Record_Base overwrites its fields and Rec_Mod writes them back.
        If idrec > 0 Then
            cli = New db_anagrafiche(FrHome.[Var].Db_Conn, idrec, cmd)
            Record_Base(cli)
            cli.Rec_Mod(FrHome.[Var].Db_Conn, cmd)
        Else
            cli = New db_anagrafiche
            Record_Base(cli)
            ' Set after Record_Base, so a new record always starts with pwd_change 0 and OnOff 1,
            ' whatever Record_Base chose for pwd_change.
            cli.pwd_change = 0
            cli.OnOff = 1
            ' The returned id is kept in idrec, so a later save from this form updates this row
            ' instead of inserting again; only inserts log a movement.
            idrec = cli.Rec_Add(FrHome.[Var].Db_Conn, True, cmd)
            Record_Mov(cli)
        End If
        ' The smartcard and sync steps below pass Nothing and the connection string instead of
        ' this connection.
        cmd.Close()

        Dim sc As New db_smartcard
        ' The smartcard row is found by user_tipo equal to the record id, and receives the
        ' password text as typed, without the trimming applied in Record_Base.
        sc.Rec_FindFirst(FrHome.[Var].Db_Conn, "WHERE user_tipo=" & idrec, Nothing)
        sc.Sc_Pwd = T_Pwd.Text
        sc.Rec_Mod(FrHome.[Var].Db_Conn, Nothing)
        ' The online sync runs only when the licence string contains "<scd>", matched
        ' case-insensitively through CompareMethod.Text, and at least one of webok1 and webok2 is
        ' True. It sends the chain and branch ids with a filter on this record's id.
        If InStr(FrHome.Var.Licenza_ServOnLine, "<scd>", CompareMethod.Text) > 0 Then
            If FrHome.Var.webok1 = True Or FrHome.Var.webok2 = True Then
                Aggiorna_Anagrafiche_All(FrHome, FrHome.[Var].Licenza_Catena, FrHome.[Var].Licenza_Filiale, "WHERE id = " & cli.Id)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the controls into Cli without saving anything. Texts are trimmed and then cut with
    ''' Mid to a fixed maximum, for example a 60-character surname keeps its first 50 and a CAP
    ''' keeps 5 characters.
    ''' </summary>
    Private Sub Record_Base(ByVal Cli As db_anagrafiche)

        Cli.Nome = Mid(T_Nome.Text.Trim, 1, 50)
        Cli.Cognome = Mid(T_Cognome.Text.Trim, 1, 50)
        ' If neither radio button is checked, Sesso keeps the value the object already had.
        If Radio_Sesso_F.Checked = True Then Cli.Sesso = "F"
        If Radio_Sesso_M.Checked = True Then Cli.Sesso = "M"
        If T_DataNascita.Checked Then
            ' Dates are stored as yyyyMMdd strings, so 5 March 1990 becomes "19900305".
            Cli.Nato_Data = Format(T_DataNascita.Value, "yyyyMMdd")
        Else
            Cli.Nato_Data = ""
        End If
        Cli.Nato_Citta = Mid(T_LuogoNascita.Text.Trim, 1, 100)
        Cli.Nazionalita = Mid(T_Nazionalita.Text.Trim, 1, 50)
        Cli.Annotazioni = T_Note.Text.Trim
        Cli.Annotazioni_2 = T_Note_2.Text.Trim

        'Carta identita
        Cli.Doc_Desc = Mid(Co_Doc_Tipo.Text.Trim, 1, 20)
        Cli.Doc_Num = Mid(T_Doc_Numero.Text.Trim, 1, 20)
        Cli.Doc_Rilasc_Da = Mid(T_Doc_Rilasc_da.Text.Trim, 1, 30)

        If T_Doc_Rilasc_il.Checked Then
            Cli.Doc_Rilasc_il = Format(T_Doc_Rilasc_il.Value, "yyyyMMdd")
        Else
            Cli.Doc_Rilasc_il = ""
        End If
        If T_Doc_Scadenza.Checked Then
            Cli.Doc_Scadenza = Format(T_Doc_Scadenza.Value, "yyyyMMdd")
        Else
            Cli.Doc_Scadenza = ""

        End If

        Cli.Res_Indirizzo = Mid(T_Indirizzo.Text.Trim, 1, 50)
        Cli.Res_Cap = Mid(T_Cap.Text.Trim, 1, 5)
        Cli.Res_Citta = Mid(T_Citta.Text.Trim, 1, 100)
        Cli.Res_Prov = Mid(T_Prov.Text.Trim, 1, 3)
        Cli.Res_Nazione = Mid(T_Nazione.Text.Trim, 1, 50)
        Cli.Res_Tel = Mid(T_Telefono.Text.Trim, 1, 50)
        Cli.Res_Mail = Mid(T_EMail.Text.Trim, 1, 100)

        If T_Uid.Text.Trim > "" Then
            Cli.Login_Uid = T_Uid.Text.Trim
        Else
            Cli.Login_Uid = ""
        End If
        If T_Pwd.Text.Trim > "" Then
            ' A new password is compared with the stored one in encrypted form. If it differs,
            ' pwd_change is reset to 0; if it matches, pwd_change is left as loaded. An empty
            ' password clears Login_Pwd and sets pwd_change to 1.
            If Cli.Login_Pwd <> EncryptString128Bit(T_Pwd.Text.Trim, TipoCri.Pwd) Then
                Cli.pwd_change = 0
            End If
            Cli.Login_Pwd = EncryptString128Bit(T_Pwd.Text.Trim, TipoCri.Pwd)
        Else
            Cli.pwd_change = 1
            Cli.Login_Pwd = ""
        End If
        ' Tariffa, Sicurezza and Gruppo keep their previous values when index 0 is selected, while
        ' Abbonamento is reset to 0.
        If Co_Tariffe.SelectedIndex > 0 Then Cli.Tariffa = CInt(ArrTar(Co_Tariffe.SelectedIndex))

        If Co_Abbonamenti.SelectedIndex > 0 Then
            Cli.Abbonamento = CInt(ArrAbb(Co_Abbonamenti.SelectedIndex))
        Else
            Cli.Abbonamento = 0
        End If
        If Co_Sicurezza.SelectedIndex > 0 Then Cli.Sicurezza = CInt(ArrSic(Co_Sicurezza.SelectedIndex))
        If Co_Gruppo.SelectedIndex > 0 Then Cli.Gruppo = CInt(ArrGru(Co_Gruppo.SelectedIndex))
        Cli.Extra = ""
        Cli.Tipologia = tipologia
        ' Val reads only the leading number, so "12a" gives 12 and non-numeric text gives 0.
        Cli.Id_nas = Val(t_id_nas.Text)
        Cli.Crs_numero = comodo_id_carta
        Cli.Filtro_flash = Co_Filtri.Text

    End Sub


    ''' <summary>
    ''' Writes one movement row on the archive connection, Db_Arc_Conn, recording the creation.
    ''' Start and end are both the current time, duration and value are 0, and the position fields
    ''' name the server and its IP. It needs cli.Id, so Record_Save calls it only after Rec_Add.
    ''' </summary>
    Private Sub Record_Mov(ByVal cli As db_anagrafiche)
        Dim mov As New db_mov
        mov.TipoMov = "cli_new"
        mov.DataOraInizio = Format(Now(), "yyyyMMddHHmmss")
        mov.DataOraFine = Format(Now(), "yyyyMMddHHmmss")
        mov.Durata = 0
        mov.Catena_Id = FrHome.[Var].Licenza_Catena
        mov.Filiale_Id = FrHome.[Var].Licenza_Filiale
        mov.Pos_Id = 0
        mov.Pos_Ip = FrHome.[Var].srv_ip
        mov.Pos_Nome = "server"
        mov.User_Id = FrHome.[Var].Login_Id
        mov.Login_Tipo = 0
        mov.Login_Id = cli.Id
        ' Mid cuts "Cognome Nome" to 50 characters before Trim, so an empty surname or name leaves
        ' no stray space.
        mov.Login_Txt = Trim(Mid(cli.Cognome & " " & cli.Nome, 1, 50))
        mov.Valore = 0
        mov.Tariffa = 0
        mov.Extra = ""
        mov.Pagato = 1
        mov.OnOff = 1
        mov.Rec_Add(FrHome.[Var].Db_Arc_Conn, False, Nothing)
    End Sub

#End Region

    ''' <summary>
    ''' Opens the button's context menu 5 pixels in from its top-right corner instead of printing
    ''' directly. The language menu items below do the printing.
    ''' </summary>
    Private Sub Btn_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Print.Click
        Dim sndMnu As ContextMenu = Btn_Print.ContextMenu
        Dim oControl As Windows.Forms.Control = CType(sender, Windows.Forms.Control)
        Dim oPoint As Point = New Point(sender.width - 5, 5)
        sndMnu.Show(oControl, oPoint)
    End Sub

    ''' <summary>
    ''' The record is saved only when the checks pass, but the print dialog opens either way.
    ''' indice_privacy is set only after OK and before Print, so the print handler of Print_Privacy
    ''' can read it; this item uses 0.
    ''' </summary>
    Private Sub Menu_Privacy_Ita_Click(sender As Object, e As System.EventArgs) Handles Menu_Privacy_Ita.Click
        If Record_Check() Then
            Record_Save()
        End If
        PrintDialog1.Document = Print_Privacy
        PrintDialog1.Document.DefaultPageSettings.Landscape = False
        PrintDialog1.AllowPrintToFile = False
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            indice_privacy = 0
            PrintDialog1.Document.Print()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the previous item, with indice_privacy 1.
    ''' </summary>
    Private Sub Menu_Privacy_Ing_Click(sender As Object, e As System.EventArgs) Handles Menu_Privacy_Ing.Click
        If Record_Check() Then
            Record_Save()
        End If
        PrintDialog1.Document = Print_Privacy
        PrintDialog1.Document.DefaultPageSettings.Landscape = False
        PrintDialog1.AllowPrintToFile = False
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            indice_privacy = 1
            PrintDialog1.Document.Print()
        End If
    End Sub

    Private Sub Menu_Privacy_Ger_Click(sender As Object, e As System.EventArgs) Handles Menu_Privacy_Ger.Click
        ' Only this handler resets doc_rig to 0 before printing; otherwise it follows the same
        ' flow, with indice_privacy 2.
        doc_rig = 0
        If Record_Check() Then
            Record_Save()
        End If
        PrintDialog1.Document = Print_Privacy
        PrintDialog1.Document.DefaultPageSettings.Landscape = False
        PrintDialog1.AllowPrintToFile = False
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            indice_privacy = 2
            PrintDialog1.Document.Print()
        End If
    End Sub

End Class
