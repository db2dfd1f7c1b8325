' Wizard step that picks how users may access the system and stores the choice in the default
' appearance record of the database. The owning wizard calls load_Valori to preset the check boxes
' and save_Valori to write them, reaching the connection through FrHome.Var.Db_Conn. Next, Back
' and Cancel move the wizard by setting its _step and calling _ViewStep with the same number.
Imports System.Data.OleDb
Public Class Fr_Wizard_06
    Public FrHome As Fr_Home
    Public FrWiz As Fr_Wizard
    ''' <summary>
    ''' Position of this form in the wizard; navigation derives its neighbours from it, so Next
    ''' shows 7 and Back shows 5.
    ''' </summary>
    Private _step As Integer = 6

    Private Sub Fr_Wizard_06_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Presets only three check boxes, with user id and password as the one checked option; the
    ''' other boxes keep their current state.
    ''' </summary>
    Public Sub load_Valori()

        Check_Prepagate.Checked = False
        Check_SmartCard.Checked = False
        Check_UidPwd.Checked = True
    End Sub

    Public Sub save_Valori()
        'prima rec aspetto di default
        Dim Rec_Aspetto As New db_aspetto(FrHome.Var.Db_Conn, 1, Nothing)
        If Rec_Aspetto.Id > 0 Then
            ' Accesso is rebuilt from empty, with one tag appended per checked box in a fixed
            ' order, so checking smart card and user/password gives "<sc><up>".
            Rec_Aspetto.Accesso = ""
            If Check_SmartCard.Checked = True Then Rec_Aspetto.Accesso += "<sc>"
            If Check_UidPwd.Checked = True Then Rec_Aspetto.Accesso += "<up>"
            If Check_Prepagate.Checked = True Then Rec_Aspetto.Accesso += "<lc>"
            If Check_Ricarica.Checked = True Then Rec_Aspetto.Accesso += "<ri>"
            If Check_PreAnonime.Checked = True Then Rec_Aspetto.Accesso += "<an>"
            If Check_Riavvio.Checked = True Then Rec_Aspetto.Accesso += "<rb>"
            If Check_Blocca.Checked = True Then Rec_Aspetto.Accesso += "<lk>"
            ' Only Accesso, Processi and OnOff are overwritten here; every other stored field of
            ' the existing record keeps its value.
            Rec_Aspetto.Processi = "msnmsgr" & vbCrLf & _
                                  "wdfmgr" & vbCrLf & _
                                  "ICQLite" & vbCrLf & _
                                  "soffice" & vbCrLf & _
                                  "aim" & vbCrLf & _
                                  "c6Messenger" & vbCrLf & _
                                  "YahooMessenger" & vbCrLf & _
                                  "mirc" & vbCrLf & _
                                  "notepad"

            Rec_Aspetto.OnOff = 1
            Rec_Aspetto.Rec_Mod(FrHome.Var.Db_Conn, Nothing)
        Else
            ' A fresh record is named "Default" and filled with tab-separated blank defaults for
            ' the remaining fields before it is added.
            Rec_Aspetto = New db_aspetto()
            Rec_Aspetto.Nome = "Default"
            Rec_Aspetto.Accesso = ""
            If Check_SmartCard.Checked = True Then Rec_Aspetto.Accesso += "<sc>"
            If Check_UidPwd.Checked = True Then Rec_Aspetto.Accesso += "<up>"
            If Check_Prepagate.Checked = True Then Rec_Aspetto.Accesso += "<lc>"
            If Check_Ricarica.Checked = True Then Rec_Aspetto.Accesso += "<ri>"
            If Check_PreAnonime.Checked = True Then Rec_Aspetto.Accesso += "<an>"
            If Check_Riavvio.Checked = True Then Rec_Aspetto.Accesso += "<rb>"
            If Check_Blocca.Checked = True Then Rec_Aspetto.Accesso += "<lk>"
            Rec_Aspetto.Aspetto = "img" & vbTab & "blu" & vbTab & "dx" & vbTab
            Rec_Aspetto.Descrizioni = vbTab & vbTab
            Rec_Aspetto.Img_Logo = ""
            Rec_Aspetto.Img_Sfondo = ""
            Rec_Aspetto.Img_Desktop = ""
            Rec_Aspetto.WalletGarden = vbTab & vbTab
            Rec_Aspetto.Processi = "msmsgr" & vbCrLf & _
                                   "msnmsgr" & vbCrLf & _
                                  "wdfmgr" & vbCrLf & _
                                  "ICQLite" & vbCrLf & _
                                  "soffice" & vbCrLf & _
                                  "aim" & vbCrLf & _
                                  "c6Messenger" & vbCrLf & _
                                  "YahooMessenger" & vbCrLf & _
                                  "mirc" & vbCrLf & _
                                  "notepad" & vbCrLf & _
                                  "Ymsgr_tray" & vbCrLf & _
                                  "soffice.bin" & vbCrLf
            Rec_Aspetto.OnOff = 1
            Rec_Aspetto.Rec_Add(FrHome.Var.Db_Conn, False, Nothing)
        End If

    End Sub

    Private Sub Btn_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Next.Click
        ' _step and the shown step must be set together so the wizard stays in sync.
        FrWiz._step = _step + 1
        FrWiz._ViewStep(_step + 1)
    End Sub

    Private Sub Btn_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Back.Click
        FrWiz._step = _step - 1
        FrWiz._ViewStep(_step - 1)
    End Sub

    Private Sub Btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cancel.Click
        ' 99 is the step number this form uses for cancelling the wizard.
        FrWiz._step = 99
        FrWiz._ViewStep(99)
    End Sub

End Class
