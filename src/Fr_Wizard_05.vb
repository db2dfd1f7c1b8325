' Wizard step five: it lets the user tick operating systems and drives and stores them as one
' security setting. load_Valori fills both checklists and the parallel ArrOs and ArrDrive lists,
' and save_Valori reads the ticked positions back through those lists, so it needs load_Valori to
' have run first. The buttons set the owning wizard's step and ask it to show that step.
Imports System.Data.OleDb
Partial Public Class Fr_Wizard_05
    Inherits System.Windows.Forms.Form
    Public FrHome As Fr_Home
    Public FrWiz As Fr_Wizard

    ''' <summary>
    ''' This form's place in the wizard; Next and Back move to 6 and 4.
    ''' </summary>
    Dim _step As Integer = 5

    'Database
    Dim ArrOs As New ArrayList
    Dim ArrDrive As New ArrayList

#Region " Codice generato da Progettazione Windows Form "

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

    End Sub

#End Region


    Private Sub Fr_Wizard_04_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Sub load_Valori()
        L_Desc.Text = "Ad ogni cliente, che desidera utilizzare una postazione, dovrà essere associata una impostazione di sicurezza." & _
                      vbCrLf & "Potranno essere create infinite impostazioni di sicurezza."

        'Carica OS e Drive 
        funz_sicurezza.load_Os(ArrOs, Check_Os)
        funz_sicurezza.load_Drive(ArrDrive, Check_Drive)

    End Sub

    Sub save_Valori()
        'passa i valori al database
        Dim my_Sicurezza As New db_sicurezza(FrHome.var.Db_Conn, 1, Nothing)
        ' Id 0 means the new object found no stored record, so the new one gets the name Default.
        If my_Sicurezza.Id = 0 Then my_Sicurezza.Nome = "Default"
        'os attivi
        my_Sicurezza.Attivi = ""
        Dim i As Integer
        ' Ticked positions index ArrOs directly. Ticking items 0 and 2 appends ArrOs(0) then
        ' ArrOs(2), with no separator.
        For i = 0 To Check_Os.Items.Count - 1
            If Check_Os.GetItemChecked(i) = True Then
                my_Sicurezza.Attivi &= ArrOs(i)
            End If
        Next
        'unità attive
        Dim X As Integer
        For X = 0 To Check_Drive.Items.Count - 1
            If Check_Drive.GetItemChecked(X) = True Then
                my_Sicurezza.Attivi &= ArrDrive(X)
            End If
        Next
        'software
        my_Sicurezza.Software = "0"
        my_Sicurezza.OnOff = 1

        'salva o modifica record
        If my_Sicurezza.Id > 0 Then my_Sicurezza.Rec_Mod(FrHome.var.Db_Conn, Nothing) Else my_Sicurezza.Rec_Add(FrHome.var.Db_Conn, False, Nothing)
    End Sub

    Private Sub Btn_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Next.Click
        FrWiz._step = _step + 1
        FrWiz._ViewStep(_step + 1)
    End Sub

    Private Sub Btn_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Back.Click
        FrWiz._step = _step - 1
        FrWiz._ViewStep(_step - 1)
    End Sub

    Private Sub Btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cancel.Click
        FrWiz._step = 99
        FrWiz._ViewStep(99)
    End Sub
End Class
