#Region " Imports "
Imports System
Imports System.IO
Imports System.Data.OleDb

#End Region

Public Class Fr_Wizard_03
    Inherits System.Windows.Forms.Form

#Region " Form Designer "

#End Region

#Region " Dichiarazione Variabili "
    ''' <summary>
    ''' Position of this page in the wizard; the Next and Back handlers compute the neighbouring
    ''' step numbers from it.
    ''' </summary>
    Private _step As Integer = 3
    Public FrHome As Fr_Home
    Public FrWiz As Fr_Wizard
#End Region

#Region " Costruttore  Loader"

#End Region

#Region " Personalizzazione Controlli "
    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

    End Sub

#End Region

#Region " Gestione della Form "

    Private Sub Fr_Wizard_02_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

#End Region

#Region " Caricamento e salvataggio Risorse "
    ' Load Risorse
    Public Sub load_Valori()


    End Sub
    ' Save Risorse
    Public Sub save_Valori()
        ' When the loaded record has a positive Id it is updated in place; otherwise a new record
        ' named Default is filled with starting values and added.
        Dim Bkg As New db_aspetto(FrHome.Var.Db_Conn, 1, Nothing)
        If Bkg.Id > 0 Then
            ' Both text lines are stored in one field, each followed by a tab.
            Bkg.Descrizioni = T_Riga1.Text.Trim & vbTab & T_Riga2.Text.Trim & vbTab
            Bkg.Img_Logo = L_Img.Text.Trim()
            Bkg.OnOff = 1
            Bkg.Rec_Mod(FrHome.Var.Db_Conn, Nothing)
        Else
            Bkg = New db_aspetto
            Bkg.Nome = "Default"
            Bkg.Accesso = ""
            ' Aspetto holds three tab-terminated fields in fixed order.
            Bkg.Aspetto = "img" & vbTab & "blu" & vbTab & "dx" & vbTab
            Bkg.Descrizioni = T_Riga1.Text.Trim & vbTab & T_Riga2.Text.Trim & vbTab
            Bkg.Img_Logo = L_Img.Text.Trim()
            Bkg.Img_Sfondo = ""
            Bkg.Img_Desktop = ""
            Bkg.WalletGarden = vbTab & vbTab
            ' Processi is a list of executable names, each terminated by CrLf.
            Bkg.Processi = "soffice.exe" & vbCrLf & "icqlite.exe" & vbCrLf & "msnmsgr.exe" & vbCrLf & "aim.exe" & vbCrLf & "c6messenger.exe" & vbCrLf & _
                            "notepad.exe" & vbCrLf
            Bkg.OnOff = 1
            Bkg.Rec_Add(FrHome.Var.Db_Conn, False, Nothing)
        End If
    End Sub

#End Region

#Region " Gestione Avanti Indietro "
    Private Sub Btn_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Next.Click
        ' The wizard's step is set before _ViewStep is called with the same value, so from step 3
        ' both receive 4.
        FrWiz._step = _step + 1
        FrWiz._ViewStep(_step + 1)
    End Sub

    Private Sub Btn_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Back.Click
        FrWiz._step = _step - 1
        FrWiz._ViewStep(_step - 1)
    End Sub

    Private Sub Btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cancel.Click
        ' Cancel uses 99 as the step value instead of a neighbouring step.
        FrWiz._step = 99
        FrWiz._ViewStep(99)
    End Sub

#End Region

#Region " Caricamento Immagini "
    'Gestione Immagine
    Private Sub Btn_Logo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Logo.Click
        ' The picker dialog starts from the current image text, and the result is copied back only
        ' when it reports mody as True; that assignment raises L_Img.TextChanged, which refreshes
        ' the preview.
        Dim myimg As New Fr_Img
        myimg.FrHome = FrHome
        myimg.L_Img.Text = L_Img.Text
        myimg.ShowDialog()
        If myimg.mody = True Then
            L_Img.Text = myimg.L_Img.Text
        End If
    End Sub    'CLICK

    Private Sub L_Img_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles L_Img.Click
    End Sub    'CLICK

    Private Sub L_Img_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles L_Img.TextChanged
        ' L_Img.Text holds the image as Base64 text; a non-empty string compares greater than "".
        If L_Img.Text > "" Then
            Dim _Img As Bitmap
            Dim _Ms As New MemoryStream(Convert.FromBase64String(L_Img.Text))
            _Img = New Bitmap(_Ms)
            Dim mgImg As Image
            Dim rapp As Double
            Dim rapp_w As Double
            Dim rapp_h As Double

            ' The larger ratio drives the scale so the image fits both ways: an 800x400 image in a
            ' 200x200 panel gives 4 and 2, so rapp is 4 and the thumbnail is 200x100.
            rapp_w = _Img.Width / Pan_Img.Width
            rapp_h = _Img.Height / Pan_Img.Height


            If rapp_w > rapp_h Then
                rapp = rapp_w
            Else
                rapp = rapp_h
            End If

            ' Clamping to 1 keeps images smaller than the panel at their own size instead of
            ' enlarging them.
            If rapp < 1 Then
                rapp = 1
            End If


            mgImg = _Img.GetThumbnailImage(CInt(Int(_Img.Width / rapp)), CInt(Int(_Img.Height / rapp)), Nothing, Nothing)
            _Img.Dispose()
            _Ms.Dispose()
            Pic_Foto.Size = New System.Drawing.Size(Int(mgImg.Width), Int(mgImg.Height))
            ' Centres the picture in the panel, giving a top offset of (200-100)/2 = 50 in the
            ' example above.
            Pic_Foto.Location = New System.Drawing.Point(CInt(Int((Pan_Img.Width - mgImg.Width) / 2)), CInt(Int((Pan_Img.Height - mgImg.Height) / 2)))
            ' The previous preview image is disposed before it is replaced.
            If Pic_Foto.Image IsNot Nothing Then Pic_Foto.Image.Dispose()
            Pic_Foto.Image = mgImg
            Pic_Foto.Visible = True
        Else
            If Pic_Foto.Image IsNot Nothing Then Pic_Foto.Image.Dispose()
            Pic_Foto.Image = Nothing
            Pic_Foto.Visible = False

        End If

    End Sub
#End Region

End Class
