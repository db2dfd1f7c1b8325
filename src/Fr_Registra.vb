Imports System.Windows.Forms

Public Class Fr_Registra
    Inherits System.Windows.Forms.Form
    Public FrHome As Fr_Home
    ''' <summary>
    ''' Set True after a registration attempt ends, whether it succeeded or failed, but not on
    ''' Cancel, so the caller can tell the two apart.
    ''' </summary>
    Public mody As Boolean = False
#Region " Codice generato da Progettazione Windows Form "

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent()

    End Sub

#End Region

    Private Sub FrPop_Registra_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Registra copia di " & FrHome.var.InterTitolo
        T_Codice.Text = ""
    End Sub

    Private Sub Btn_Registra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Registra.Click
        ' At least one of the two web servers must be flagged as reachable, or no request is made.
        If FrHome.var.webok1 = False And FrHome.var.webok2 = False Then
            MessageBox.Show("Il computer non è collegato ad internet, impossibile effettuare la registrazione", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            T_Codice.Focus()
            Exit Sub
        End If
        If T_Codice.Text.Trim = "" Then
            MessageBox.Show("Inserire un codice valido", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            T_Codice.Focus()
            Exit Sub
        End If

        Dim Webstr_L As String = ""
        ' Server 1 is preferred, and server 2 is used only when server 1 is not flagged as
        ' reachable.
        If FrHome.var.webok1 Then
            Webstr_L = FrHome.var.websrv1
        ElseIf FrHome.var.webok2 Then
            Webstr_L = FrHome.var.websrv2
        End If

        ' The trimmed code is appended straight after the "v100" query text, and the reply is read
        ' as plain text.
        Dim Appo As String = funz_html.Leggi(Webstr_L & "licenza.asp?v100" & T_Codice.Text.Trim)

        ' Only a reply whose first two characters are "ok" counts as success; any other reply,
        ' including an empty one, takes the failure branch.
        Select Case Mid(Appo, 1, 2)
            Case "ok"
                ' License text and codes are appended one line each, so repeated registrations
                ' accumulate rather than replace earlier ones.
                FrHome.var.Licenza_Txt &= Mid(Appo, 3) & vbCrLf
                ' The part of the reply after "ok" must hold at least seven tab-separated fields,
                ' because indexes 1, 2, 4, 5 and 6 are read.
                Dim AppoValori() As String = Split(Mid(Appo, 3), vbTab)
                FrHome.var.Licenza_Catena = AppoValori(1)
                FrHome.var.Licenza_Filiale = AppoValori(2)
                FrHome.var.Licenza_ServOnLine = AppoValori(4)
                FrHome.var.Licenza_Codice &= T_Codice.Text.Trim & vbCrLf
                ' Options are saved before the status label and menus are updated.
                sw_opz.Salva(FrHome)
                ' The license label shows field 5, followed by a space and field 6 when field 6 is
                ' not empty.
                If AppoValori(6) <> "" Then
                    FrHome.StPan_Licenza.Text = AppoValori(5) & " " & AppoValori(6)
                Else
                    FrHome.StPan_Licenza.Text = AppoValori(5)
                End If
                FrHome.Menu_Enable()
                mody = True
                MessageBox.Show("Complimenti, il programma è stato registrato con successo." & vbCrLf & "Per poter attivare smartcard è necessario riavviare il server.", "Registrazione Completata", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Close()
            Case Else
                MessageBox.Show("Licenza non attivata", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' mody is set on failure too, since the attempt still reached the server.
                mody = True
                Me.Close()
        End Select

    End Sub

    Private Sub Btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cancel.Click
        Me.Close()
    End Sub

End Class
