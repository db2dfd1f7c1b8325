' Lets the user load an image from a file, a TWAIN scanner or a webcam, then preview, resize and
' print it. Every source ends by storing the image as a base64 string in L_Img.Text, and
' L_Img_TextChanged decodes that string to redraw the preview and record the original size in imgw
' and imgh. Scanning runs through Scansiona, which registers the form as a message filter, and
' PreFilterMessage, which handles the transfer with ShowMe and GetPixelInfo before EndingScan
' unregisters it. Webcam capture creates a child capture window in startPreview, and every exit
' path must disconnect and destroy that window. Btn_Ok and Btn_Annulla set mody before closing.
Imports System.IO
Imports System.IO.Stream
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Public Class Fr_Img
    Inherits System.Windows.Forms.Form
    Implements System.Windows.Forms.IMessageFilter

#Region " Sezione Dichiarazioni "

    ''' <summary>
    ''' Must be set before the form loads, because load_Scanner reads its options; the print handler
    ''' and the zoom form also use it.
    ''' </summary>
    Public FrHome As Fr_Home

    'sezione Twain---------------------------------------------------------
    Private tw As VelriTec.TwainLib.Twain
    ''' <summary>
    ''' True only while the form is registered as a message filter, so the filter is never added
    ''' twice and EndingScan removes it just once.
    ''' </summary>
    Private msgfilter As Boolean
    ''' <summary>
    ''' Sequential layout mirrors the header at the start of a locked DIB, so PtrToStructure fills
    ''' the fields in declaration order; their order and sizes must not change.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Friend Class BITMAPINFOHEADER
        Public biSize As Int32
        Public biWidth As Int32
        Public biHeight As Int32
        Public biPlanes As Int16
        Public biBitCount As Int16
        Public biCompression As Int32
        Public biSizeImage As Int32
        Public biXPelsPerMeter As Int32
        Public biYPelsPerMeter As Int32
        Public biClrUsed As Int32
        Public biClrImportant As Int32
    End Class
    Private bmi As BITMAPINFOHEADER
    Private bmprect As Rectangle
    ''' <summary>
    ''' dibhand is the transferred DIB handle, bmpptr the locked pointer to its header, and pixptr
    ''' the address where its pixel bits begin.
    ''' </summary>
    Private dibhand, bmpptr, pixptr As IntPtr
    ''' <summary>
    ''' Pixel size of the current original image, or 0 when there is none; the resize handlers and
    ''' the OK size limit use these values.
    ''' </summary>
    Private imgw, imgh As Integer

    ''' <summary>
    ''' Turns the global memory handle of a transferred DIB into a pointer to its bytes.
    ''' </summary>
    Friend Declare Function GlobalLock Lib "kernel32.dll" (ByVal handle As IntPtr) As IntPtr

    '-----webcam-----------
    Public mody As Boolean = False
    ''' <summary>
    ''' Driver index passed to connect and disconnect; it matches the list position because
    ''' Load_WebCam adds the drivers in index order.
    ''' </summary>
    Private iDevice As Integer = 0
    ''' <summary>
    ''' Handle of the capture window made by startPreview, the target of all capture messages until
    ''' it is destroyed.
    ''' </summary>
    Private hHwnd As Integer

#End Region

#Region " Sezione Codice Windows Form "

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent

    End Sub

#End Region

#Region " Sezione Load Form "
    Private Sub Fr_Img_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        Panel_WebCam.Visible = False
        Pan_Img.Visible = True
        load_Lingua()
        load_Scanner()
        Load_WebCam()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub load_Lingua()

    End Sub

    Private Sub load_Scanner()
        ' The scanner button is offered only when the option is exactly "1".
        If FrHome.opz.Server_Scanner = "1" Then
            Btn_Scanner.Enabled = True
            Btn_Scanner.Visible = True
        Else
            Btn_Scanner.Enabled = False
            Btn_Scanner.Visible = False
        End If
    End Sub

    Private Sub Load_WebCam()
        Dim vret As Boolean
        ' The driver query fills these 100-character buffers, so Trim drops the padding before a
        ' name is listed.
        Dim szname As String = Space(100)
        Dim szversion As String = Space(100)
        Dim icount As Integer = 0
        Li_WebCam.Items.Clear()
        ' Drivers are queried from index 0 upward until the first failure, so only the drivers
        ' before any gap get listed.
        Do
            vret = VelriTec.capture.capGetDriverDescriptionA(CShort(icount), szname, 100, szversion, 100)
            If vret = True Then Li_WebCam.Items.Add(szname.Trim)
            icount = icount + 1
        Loop Until vret = False

        If Li_WebCam.Items.Count > 0 Then
            Li_WebCam.SelectedIndex = 0
            ' With no driver found the webcam button stays hidden.
            Btn_WebCam.Visible = True
        Else
            Btn_WebCam.Visible = False
        End If
    End Sub

#End Region

#Region " Per Inviare Immagini Messaggio Interno "
    Private Sub Btn_Scanner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scanner.Click
        Scansiona()
    End Sub

    Sub Scansiona()
        'sezione Twain---------------------------------------------------------
        'initialise twain.dll with a parent window handle
        tw = New VelriTec.TwainLib.Twain
        ' A new Twain object is created for each scan, tied to this window's handle.
        tw.Init(Me.Handle)
        'display user control to allow user to select which capture source to use 
        tw.Select()
        'prevent Twain from eating all Windows messages
        If Not msgfilter Then
            ' The form is disabled and added as a filter before Acquire, so the messages the
            ' source posts during acquisition reach PreFilterMessage.
            Me.Enabled = False
            msgfilter = True
            Application.AddMessageFilter(Me)
        End If
        'Tell Twain to get ready to take an image
        tw.Acquire()

    End Sub

    ''' <summary>
    ''' Called for every application message while registered. Non-TWAIN messages return False and
    ''' are processed normally; TWAIN messages return True, which consumes them.
    ''' </summary>
    Public Function PreFilterMessage(ByRef m As System.Windows.Forms.Message) As Boolean Implements System.Windows.Forms.IMessageFilter.PreFilterMessage
        'sezione Twain---------------------------------------------------------
        'function called by Twain
        'examine images and respond
        Dim cmd As VelriTec.TwainLib.TwainCommand = tw.PassMessage(m)
        'if true, message was from twain
        If cmd = VelriTec.TwainLib.TwainCommand.Not Then
            'was not a Twain message
            Return False
        End If
        Select Case cmd
            ' A close request and a successful close both end the scan before the source is
            ' closed; DeviceEvent is consumed with no action.
            Case VelriTec.TwainLib.TwainCommand.CloseRequest
                EndingScan()
                tw.CloseSrc()

            Case VelriTec.TwainLib.TwainCommand.CloseOk
                EndingScan()
                tw.CloseSrc()

            Case VelriTec.TwainLib.TwainCommand.DeviceEvent

            Case VelriTec.TwainLib.TwainCommand.TransferReady
                'transfer images and then close the data source
                Dim pics As ArrayList = tw.TransferPictures()
                EndingScan()
                tw.CloseSrc()
                'we're finished with the Twain data source
                'at this point we have the images in our Picture ArrayList
                'show the images on screen
                If pics.Count > 0 Then

                    ' Only the first transferred picture is used. This local shadows the field,
                    ' and ShowMe copies it into the field.
                    Dim dibhand As IntPtr = pics(0)
                    ShowMe(dibhand)

                    ' The DIB is written to a temporary file and read back as a Bitmap to build
                    ' the base64 string. The Bitmap is disposed before the delete because a
                    ' file-backed Bitmap keeps its file locked.
                    Gdip.SaveDIB((Application.StartupPath & "\scanner.jpg"), bmpptr, pixptr)

                    Dim b As Image
                    b = New Bitmap(Application.StartupPath & "\scanner.jpg")
                    L_Img.Text = funz_img.ImageToString(b)

                    b.Dispose()
                    File.Delete(Application.StartupPath & "\scanner.jpg")
                End If

        End Select
        Return True
    End Function

    ''' <summary>
    ''' Locks the DIB and sets bmpptr and pixptr, which SaveDIB then needs.
    ''' </summary>
    Sub ShowMe(ByVal dibhandp As IntPtr)
        bmprect = Nothing
        dibhand = dibhandp
        bmpptr = GlobalLock(dibhand)
        pixptr = GetPixelInfo(bmpptr)
    End Sub

    ''' <summary>
    ''' Works out where the pixel bits start after the header and colour table, and fills
    ''' biSizeImage when the source left it zero.
    ''' </summary>
    Protected Function GetPixelInfo(ByVal bmpptr As IntPtr) As IntPtr
        bmi = New BITMAPINFOHEADER
        Marshal.PtrToStructure(bmpptr, bmi)
        bmprect.X = bmprect.Y = Nothing
        bmprect.Width = bmi.biWidth
        bmprect.Height = bmi.biHeight
        If bmi.biSizeImage = Nothing Then
            ' Each row is padded to a 4-byte boundary. For example, width 101 at 24 bits gives
            ' 2424 bits, plus 31 is 2455, masked down to 2432, so 304 bytes per row; that is
            ' multiplied by the height.
            bmi.biSizeImage = ((((bmi.biWidth * bmi.biBitCount) + 31) And Not 31) >> 3) * bmi.biHeight
        End If
        Dim cols As Int32 = bmi.biClrUsed
        ' When the colour count is zero, images of 8 bits or fewer get a full table, 2 to the bit
        ' count. Deeper images add no table offset.
        If cols = Nothing AndAlso bmi.biBitCount <= 8 Then
            cols = 1 << bmi.biBitCount
        End If
        ' Each table entry takes 4 bytes. For example, an 8-bit DIB with a 40-byte header starts
        ' its pixels 256*4+40 = 1064 bytes past bmpptr.
        cols = (cols * 4) + bmi.biSize + bmpptr.ToInt32
        Dim pixptr As New IntPtr(cols)
        Return pixptr
    End Function

    ''' <summary>
    ''' Undoes what Scansiona set up. The guard makes repeated close messages harmless, and Activate
    ''' brings the form back to the front.
    ''' </summary>
    Private Sub EndingScan()
        If msgfilter Then
            Application.RemoveMessageFilter(Me)
            msgfilter = False
            Me.Enabled = True
            Me.Activate()
        End If
    End Sub

    Private Sub Btn_Img_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Img.Click
        OpenFileDialog1.Title = "Seleziona Immagine"
        OpenFileDialog1.Filter = "File immagine|*.bmp;*.jpg;*.gif;*.png"

        Dim result As DialogResult = OpenFileDialog1.ShowDialog()
        Select Case result
            Case DialogResult.Cancel
            Case DialogResult.OK

                ' Rejects an empty file name; every result other than OK does nothing.
                If OpenFileDialog1.FileName = "" Then
                    MsgBox("Impossibile completare l'inserimento del logo ufficio, non è stata selezionata nessuna immagine.!", MsgBoxStyle.Critical)
                    Exit Sub
                Else
                    Dim oimg As Image
                    oimg = New Bitmap(OpenFileDialog1.FileName)

                    ' Setting the text fires L_Img_TextChanged, which builds the preview.
                    L_Img.Text = funz_img.ImageToString(oimg)

                End If
            Case DialogResult.Yes
            Case DialogResult.No
            Case DialogResult.Retry
        End Select
    End Sub

    Private Sub L_Img_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L_Img.Click

    End Sub

    Private Sub L_Img_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L_Img.TextChanged
        ' Any non-empty text counts as an image and is decoded from base64.
        If L_Img.Text > "" Then
            Btn_Img.Visible = False
            Btn_Img_Del.Visible = True

            Dim vimg As Image
            Dim mstream As New MemoryStream(System.Convert.FromBase64String(L_Img.Text))

            vimg = New Bitmap(mstream)

            Dim vimg2 As Image
            Dim halve_img As Double
            Dim halve_img_w, halve_img_h As Double
            'calcolo Proporzioni immagine --------------------------------------
            halve_img_w = vimg.Width / (Pan_Img.Width - 10)
            halve_img_h = vimg.Height / (Pan_Img.Height - 60)
            If halve_img_w > halve_img_h Then
                halve_img = halve_img_w
            Else
                halve_img = halve_img_h
            End If
            If halve_img < 1 Then halve_img = 1
            vimg2 = vimg.GetThumbnailImage(Int(vimg.Width / halve_img), Int(vimg.Height / halve_img), Nothing, Nothing)
            ' These record the original size, not the thumbnail's size.
            imgw = vimg.Width : imgh = vimg.Height
            T_Width.Text = vimg.Width
            T_Height.Text = vimg.Height
            Pan_Img.Titolo = "Anteprima (" & Int(100 / halve_img) & " %)"
            L_Originale.Text = imgw & " x " & imgh
            Pic_Foto.Size = New System.Drawing.Size(Int(vimg2.Width), Int(vimg2.Height))
            ' Centres the thumbnail horizontally. In the example above, 5 + Int((510-400-10)/2) =
            ' 55.
            Pic_Foto.Location = New System.Drawing.Point(5 + Int((Pan_Img.Width - vimg2.Width - 10) / 2), 25)
            Pic_Foto.Image = vimg2

            Pic_Foto.Visible = True
            T_Width.Text = vimg.Width
            T_Height.Text = vimg.Height
            Pan_Mod.Enabled = True
        Else
            Btn_Img.Visible = True
            Btn_Img_Del.Visible = False
            Pic_Foto.Image = Nothing
            Pic_Foto.Visible = False
            Pan_Mod.Enabled = False
            ' Clearing the text resets the size to 0, which disables resizing.
            imgw = 0 : imgh = 0
        End If
    End Sub

    Private Sub Btn_Img_Del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Img_Del.Click
        L_Img.Text = ""
    End Sub

    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        ' With no image imgw and imgh are 0, so OK passes this check.
        If imgw > 1600 Or imgh > 1200 Then
            MessageBox.Show("La dimensione massima per una immagine è 1600 x 1200", "errore immagine", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        mody = True
        Me.Close()
    End Sub

    Private Sub Btn_Annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Annulla.Click
        mody = False
        Me.Close()
    End Sub

#End Region

#Region " Ridimensiona Immagine "
    Private Sub T_Width_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T_Width.GotFocus
        ' The Tag marks which box the user is editing, so the other box's handler ignores the text
        ' written into it programmatically and the two do not keep updating each other.
        T_Width.Tag = "ok" : T_Height.Tag = ""
    End Sub

    Private Sub T_Width_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T_Width.TextChanged
        If Check_Proporzioni.Checked Then
            ' IsNumeric also skips pasted text, which Text_Numeric's key filter never sees.
            If IsNumeric(T_Width.Text.Trim) And T_Width.Tag = "ok" Then

                Dim vproporz As Single
                vproporz = imgw / CDbl(T_Width.Text.Trim)
                T_Height.Text = Int(imgh / vproporz)
            End If
        End If
    End Sub

    Private Sub T_Height_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T_Height.GotFocus
        T_Width.Tag = "" : T_Height.Tag = "ok"
    End Sub

    Private Sub T_Height_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T_Height.TextChanged
        If Check_Proporzioni.Checked Then
            If IsNumeric(T_Height.Text.Trim) And T_Height.Tag = "ok" Then
                Dim vproporz As Single
                vproporz = imgh / CDbl(T_Height.Text.Trim)
                T_Width.Text = Int(imgw / vproporz)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both size boxes share one key filter, Text_Numeric, with both flags set.
    ''' </summary>
    Private Sub T_xxx_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles T_Height.KeyPress, T_Width.KeyPress
        Text_Numeric(sender, e, True, True)
    End Sub

    Private Sub Btn_ModImg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ModImg.Click
        ' Both boxes must be filled before anything happens.
        If T_Height.Text.Trim > "" And T_Width.Text.Trim > "" Then
            If Not IsNumeric(T_Width.Text.Trim) Then MessageBox.Show("Il valore LUNGHEZZA non è corretto.", "errore modifica immagine", MessageBoxButtons.OK) : Exit Sub
            If Not IsNumeric(T_Height.Text.Trim) Then MessageBox.Show("Il valore ALTEZZA non è corretto.", "errore modifica immagine", MessageBoxButtons.OK) : Exit Sub

            Dim vimg As Image
            ' The resize starts from the stored image, not from the preview thumbnail.
            Dim mstream As New MemoryStream(System.Convert.FromBase64String(L_Img.Text))

            vimg = New Bitmap(mstream)

            Dim dim_w, dim_h As Integer
            dim_w = 0 : dim_h = 0

            If T_Width.Text.Trim > "" Then
                If T_Height.Text.Trim > "" Then
                    ' Assigning a Double to an Integer rounds to the nearest whole number, so
                    ' 400.6 becomes 401.
                    dim_w = CDbl(T_Width.Text.Trim)
                    dim_h = CDbl(T_Height.Text.Trim)
                Else
                    ' difende proprozioni
                    Dim vproporz As Single
                    vproporz = imgw / CDbl(T_Width.Text.Trim)
                    dim_w = Int(T_Width.Text.Trim)
                    dim_h = Int(imgh / vproporz)
                End If
            Else
                If T_Height.Text.Trim > "" Then
                    ' difende proprozioni
                    Dim vproporz As Single
                    vproporz = imgw / CDbl(T_Width.Text.Trim)
                    dim_w = Int(imgw / vproporz)
                    dim_h = Int(T_Height.Text.Trim)
                End If
            End If

            ' The result replaces L_Img.Text, and TextChanged then sets imgw and imgh to the new
            ' size.
            If dim_w > 0 And dim_h > 0 Then
                L_Img.Text = funz_img.ImageToString(vimg.GetThumbnailImage(dim_w, dim_h, Nothing, Nothing))
                mody = True
            End If
        End If
    End Sub

#End Region

#Region " Register WEB CAM "


    Private Sub Btn_WebCam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WebCam.Click
        Panel_WebCam.Visible = True
        Pan_Img.Visible = False
        'force load webcam

        If Li_WebCam.Items.Count = 1 Then
            iDevice = Li_WebCam.SelectedIndex
            Btn_WebCam_Go.Visible = False
            Btn_WebCam_Stop.Visible = True
            Btn_WebCam_Cattura.Visible = True
            Btn_WebCam_Annulla.Visible = True
            startPreview()
        End If

    End Sub

    Private Sub Btn_WebCam_Go_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WebCam_Go.Click
        iDevice = Li_WebCam.SelectedIndex
        Btn_WebCam_Go.Visible = False
        Btn_WebCam_Stop.Visible = True
        Btn_WebCam_Cattura.Visible = True
        Btn_WebCam_Annulla.Visible = True
        startPreview()
    End Sub

    Private Sub Btn_WebCam_Stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WebCam_Stop.Click
        ' The driver is disconnected before its window is destroyed, and the buttons return to the
        ' idle state.
        VelriTec.capture.SendMessage(hHwnd, VelriTec.capture.WM_CAP_DRIVER_DISCONNECT, iDevice, 0)
        VelriTec.capture.DestroyWindow(hHwnd)
        Btn_WebCam_Go.Visible = True
        Btn_WebCam_Stop.Visible = False
        Btn_WebCam_Cattura.Visible = False
        Btn_WebCam_Annulla.Visible = False
    End Sub

    Private Sub startPreview()

        Dim ipich As Integer = Pic_WebCam.Height
        Dim ipicw As Integer = Pic_WebCam.Width

        ' The capture window is created as a visible child of Pic_WebCam, named by the device
        ' index.
        hHwnd = VelriTec.capture.capCreateCaptureWindowA(CStr(iDevice), VelriTec.capture.WS_VISIBLE + VelriTec.capture.WS_CHILD, 0, 0, 640, CShort(480), Pic_WebCam.Handle.ToInt32, 0)

        ' Scaling is switched on, preview frames come every 66 milliseconds, and the window is
        ' then sized to the picture box without moving it or changing its z-order.
        If VelriTec.capture.SendMessage(hHwnd, VelriTec.capture.WM_CAP_DRIVER_CONNECT, iDevice, 0) Then
            VelriTec.capture.SendMessage(hHwnd, VelriTec.capture.WM_CAP_SET_SCALE, -1, 0)
            VelriTec.capture.SendMessage(hHwnd, VelriTec.capture.WM_CAP_SET_PREVIEWRATE, 66, 0)
            VelriTec.capture.SendMessage(hHwnd, VelriTec.capture.WM_CAP_SET_PREVIEW, -1, 0)
            VelriTec.capture.SetWindowPos(hHwnd, VelriTec.capture.HWND_BOTTOM, 0, 0, ipicw, ipich, VelriTec.capture.SWP_NOMOVE + VelriTec.capture.SWP_NOZORDER)
        Else
            ' No driver connected: Avvia again or Annulla, but no Cattura of a frame never written.
            VelriTec.capture.DestroyWindow(hHwnd)
            Btn_WebCam_Go.Visible = True
            Btn_WebCam_Stop.Visible = False
            Btn_WebCam_Cattura.Visible = False
        End If
    End Sub

    Private Sub Btn_WebCam_Cattura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WebCam_Cattura.Click

        ' The bitmap is then loaded from the same path given in the message, so the frame must
        ' already be on disk when SendMessage returns.
        VelriTec.capture.SendMessage(hHwnd, 1049, 0, Application.StartupPath & "\webcam.jpg")
        Dim b As Image
        b = New Bitmap(Application.StartupPath & "\webcam.jpg")
        L_Img.Text = funz_img.ImageToString(b)
        b.Dispose()
        File.Delete(Application.StartupPath & "\webcam.jpg")


        ' Capture ends the session the same way Stop does, then returns to the image panel.
        VelriTec.capture.SendMessage(hHwnd, VelriTec.capture.WM_CAP_DRIVER_DISCONNECT, iDevice, 0)
        VelriTec.capture.DestroyWindow(hHwnd)
        Btn_WebCam_Go.Visible = True
        Btn_WebCam_Stop.Visible = False
        Btn_WebCam_Cattura.Visible = False
        Btn_WebCam_Annulla.Visible = False

        Panel_WebCam.Visible = False
        Pan_Img.Visible = True
    End Sub

    Sub saveImage()


    End Sub


#End Region

    Private Sub Btn_WebCam_Annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WebCam_Annulla.Click
        ' Annulla is shown while the preview runs, or once it failed to start: it is stopped as
        ' Stop does.
        Btn_WebCam_Stop_Click(sender, e)
        Panel_WebCam.Visible = False
        Pan_Img.Visible = True
    End Sub

    Private Sub Pic_Foto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pic_Foto.Click

    End Sub

    Private Sub Pic_Foto_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pic_Foto.DoubleClick
        ' Opens a modal zoom view that receives the base64 string and the home form.
        Dim form_zoom As New Fr_Zoom_img

        form_zoom.img_str = L_Img.Text
        form_zoom.FrHome = FrHome
        form_zoom.ShowDialog()
        form_zoom.Icon = Icon
        form_zoom = Nothing
    End Sub

#Region " Gestisce la stampa "

    Private Sub Btn_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Print.Click

        ' Uses the home form's print dialog with this form's document, in portrait, with print to
        ' file disabled. Any exception from Print is swallowed.
        FrHome.PrintDialog1.Document = Print_Cassa
        FrHome.PrintDialog1.Document.DefaultPageSettings.Landscape = False
        FrHome.PrintDialog1.AllowPrintToFile = False
        If FrHome.PrintDialog1.ShowDialog() = DialogResult.OK Then
            Try
                FrHome.PrintDialog1.Document.Print()

            Catch ex As Exception
                Exit Sub
            End Try
        Else
            Exit Sub
        End If
    End Sub

    Private Sub Print_Cassa_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles Print_Cassa.PrintPage

        Dim vimg2 As Image
        Dim halve_img As Double
        Dim halve_img_w, halve_img_h As Double

        ' With millimetre units, the image fits a 190x250 mm box drawn 15 mm from the corner. A
        ' 1600x1200 image gives ratios of 8.42 and 4.8, so it is drawn 190 by 142.5 mm. Because
        ' the ratio is floored at 1, a 100x80 image is drawn 100 by 80 mm.
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        Select Case e.PageSettings.Landscape
            Case False

            Case True

        End Select

        'calcolo Proporzioni immagine --------------------------------------
        Dim mstream As New MemoryStream(System.Convert.FromBase64String(L_Img.Text))
        vimg2 = New Bitmap(mstream)

        halve_img_w = vimg2.Width / 190
        halve_img_h = vimg2.Height / 250
        If halve_img_w > halve_img_h Then
            halve_img = halve_img_w
        Else
            halve_img = halve_img_h
        End If
        If halve_img < 1 Then halve_img = 1
        Dim Width As Single
        Dim Height As Single
        Width = vimg2.Width / halve_img
        Height = vimg2.Height / halve_img


        e.Graphics.DrawImage(vimg2, 15, 15, Width, Height)

        ' The image always fits on a single page.
        e.HasMorePages = False

    End Sub

#End Region

End Class
