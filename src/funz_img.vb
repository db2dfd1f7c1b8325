''' <summary>
''' Writes an image to a file in a chosen format through the GDI+ encoders, and also serialises
''' images to PNG bytes or Base64. A caller sets Source, Destination, Format, Quality or
''' Compression, Overwrite and DeleteAfter, then calls Convert. Each Convert overload first corrects
''' the destination extension with CheckExtension and maps Format to a MIME type with GetMime. It
''' then saves with the encoder found by GetEncoderInfo and the settings from GetEncoderParameters.
''' Only the file-based Convert checks that Source exists and can delete it afterwards.
''' </summary>
Public Class funz_img
    Private mSource As String = String.Empty
    Private mDestination As String = String.Empty
    ''' <summary>
    ''' Passed as a Long to the encoder's Quality setting; the JPEG encoder uses the 0 to 100 range.
    ''' </summary>
    Private mQuality As Integer = 100
    ''' <summary>
    ''' Read only when the output is TIFF.
    ''' </summary>
    Private mCompression As System.Drawing.Imaging.EncoderValue = System.Drawing.Imaging.EncoderValue.CompressionLZW
    Private mDelete As Boolean = False
    Private mOverwrite As Boolean = False
    ''' <summary>
    ''' Jpeg by default, so a caller that never sets Format gets ".jpg" files.
    ''' </summary>
    Private mFormat As System.Drawing.Imaging.ImageFormat = System.Drawing.Imaging.ImageFormat.Jpeg


    Public Property Overwrite() As Boolean
        Get
            Return mOverwrite
        End Get
        Set(ByVal Value As Boolean)
            mOverwrite = Value
        End Set
    End Property

    Public Property DeleteAfter() As Boolean
        Get
            Return mDelete
        End Get
        Set(ByVal Value As Boolean)
            mDelete = Value
        End Set
    End Property

    Public Property Source() As String
        Get
            Return mSource
        End Get
        Set(ByVal Value As String)
            mSource = Value
        End Set
    End Property

    Public Property Destination() As String
        Get
            Return mDestination
        End Get
        Set(ByVal Value As String)
            mDestination = Value
        End Set
    End Property

    Public Property Quality() As Integer
        Get
            Return mQuality
        End Get
        Set(ByVal Value As Integer)
            mQuality = Value
        End Set
    End Property

    Public Property Compression() As System.Drawing.Imaging.EncoderValue
        Get
            Return mCompression
        End Get
        Set(ByVal Value As System.Drawing.Imaging.EncoderValue)
            mCompression = Value
        End Set
    End Property

    Public Property Format() As System.Drawing.Imaging.ImageFormat
        Get
            Return mFormat
        End Get
        Set(ByVal Value As System.Drawing.Imaging.ImageFormat)
            mFormat = Value
        End Set
    End Property

    ''' <summary>
    ''' Checks the source first and then corrects the extension. The overwrite test therefore runs
    ''' against the final path: Destination "out" with Png checks "out.png". mDestination itself is
    ''' rewritten, so Destination returns the corrected path afterwards.
    ''' </summary>
    Public Sub Convert()


        If Not System.IO.File.Exists(mSource) Then
            Throw New System.Exception("File not found. Source: '" & mSource & "'")
        End If

        'add proper extension
        mDestination = CheckExtension(mDestination, Format)

        If Not mOverwrite And System.IO.File.Exists(mDestination) Then
            Throw New System.Exception("File already exists. Destination: '" & mDestination & "'")
        End If

        Dim img As System.Drawing.Image
        Dim mime As String = GetMime(Format)
        ' Image.FromFile keeps the source file locked until Dispose. Disposing in Finally before
        ' Delete lets the source removal succeed, and releases the lock even when Save throws.
        img = System.Drawing.Image.FromFile(mSource)
        Try
            img.Save(mDestination, GetEncoderInfo(mime), GetEncoderParameters(mime))
        Finally
            img.Dispose()
        End Try

        ' Delete catches its own failure and only writes it to debug output, so a source that
        ' cannot be removed does not fail the conversion.
        If mDelete Then
            Me.Delete()
        End If
    End Sub


    ''' <summary>
    ''' The argument is ignored; this runs the file-based conversion from Source.
    ''' </summary>
    Public Sub Convert(ByVal obj As Object)
        Me.Convert()
    End Sub

    ''' <summary>
    ''' Saves a caller-owned image. Source is neither checked nor deleted, and the image is not
    ''' disposed here.
    ''' </summary>
    Public Sub Convert(ByVal img As System.Drawing.Image)
        'add proper extension
        mDestination = CheckExtension(mDestination, Format)

        If Not mOverwrite And System.IO.File.Exists(mDestination) Then
            Throw New System.Exception("File already exists. Destination: '" & mDestination & "'")
        End If

        'save image
        Dim mime As String = GetMime(Format)
        img.Save(mDestination, GetEncoderInfo(mime), GetEncoderParameters(mime))
    End Sub

    ''' <summary>
    ''' Bitmap arguments bind here rather than to the Image overload; the save is identical.
    ''' </summary>
    Public Sub Convert(ByVal bmp As System.Drawing.Bitmap)
        mDestination = CheckExtension(mDestination, Format)

        If Not mOverwrite And System.IO.File.Exists(mDestination) Then
            Throw New System.Exception("File already exists. Destination: '" & mDestination & "'")
        End If

        'save image
        Dim mime As String = GetMime(Format)
        bmp.Save(mDestination, GetEncoderInfo(mime), GetEncoderParameters(mime))
    End Sub


    ''' <summary>
    ''' TIFF gets two settings: the chosen compression (LZW by default) and a 24-bit colour depth
    ''' passed as Long. JPEG and every other MIME type get one Quality setting taken from mQuality.
    ''' </summary>
    Private Function GetEncoderParameters(ByVal mimeType As String) As System.Drawing.Imaging.EncoderParameters
        Dim ecodeInfo As System.Drawing.Imaging.ImageCodecInfo = GetEncoderInfo(mimeType)
        Dim eParams As System.Drawing.Imaging.EncoderParameters
        Dim eValue As System.Drawing.Imaging.Encoder

        Select Case mimeType
            Case "image/tiff"
                'tiff: two parameters
                eParams = New System.Drawing.Imaging.EncoderParameters(2)
                eValue = System.Drawing.Imaging.Encoder.Compression
                eParams.Param(0) = New System.Drawing.Imaging.EncoderParameter(eValue, mCompression)
                eValue = System.Drawing.Imaging.Encoder.ColorDepth
                eParams.Param(1) = New System.Drawing.Imaging.EncoderParameter(eValue, CType(24, Long))

            Case "image/jpeg"
                'jpeg: one parameter
                eParams = New System.Drawing.Imaging.EncoderParameters(1)
                eValue = System.Drawing.Imaging.Encoder.Quality
                eParams.Param(0) = New System.Drawing.Imaging.EncoderParameter(eValue, CType(mQuality, Long))

            Case Else
                'others
                eParams = New System.Drawing.Imaging.EncoderParameters(1)
                eValue = System.Drawing.Imaging.Encoder.Quality
                eParams.Param(0) = New System.Drawing.Imaging.EncoderParameter(eValue, CType(mQuality, Long))

        End Select

        Return eParams
    End Function

    ''' <summary>
    ''' Linear scan of the installed encoders for an exact, case-sensitive MIME match. It returns
    ''' Nothing when none matches, including when GetMime returned Nothing.
    ''' </summary>
    Private Function GetEncoderInfo(ByVal mimeType As String) As System.Drawing.Imaging.ImageCodecInfo
        Dim I As Integer
        Dim j As System.Drawing.Imaging.ImageCodecInfo()

        j = System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders()

        For I = 0 To j.Length - 1
            If j(I).MimeType = mimeType Then
                GetEncoderInfo = j(I)
                Return GetEncoderInfo
            End If
        Next I

        GetEncoderInfo = Nothing
    End Function

    ''' <summary>
    ''' Compares lower-cased extensions. "photo.JPG" as Jpeg is returned unchanged with its case
    ''' kept, while "photo.jpeg" becomes "photo.jpg". A format outside the five listed makes
    ''' GetExtension return Nothing, and the ToLower call then throws.
    ''' </summary>
    Private Function CheckExtension(ByVal Path As String, ByVal IFormat As System.Drawing.Imaging.ImageFormat) As String
        'extracts extension
        Dim CurrentExtension As String = System.IO.Path.GetExtension(Path).ToLower
        'retrieve proper extension
        Dim MustBe As String = GetExtension(IFormat).ToLower

        If (CurrentExtension.Length = 0) Then
            ' The format name, e.g. "Jpeg", has no leading dot and never equals MustBe. Its only
            ' effect is to force the branch below, so "photo" becomes "photo.jpg".
            CurrentExtension = IFormat.ToString()
        End If

        If (CurrentExtension <> MustBe) Then
            'if filename contains current extension, replace it
            Return System.IO.Path.ChangeExtension(Path, MustBe)
        Else
            'OK
            Return Path
        End If
    End Function

    ''' <summary>
    ''' Matches by the format's lower-cased name. Tiff maps to the three-letter ".tif", so
    ''' "scan.tiff" is renamed to "scan.tif".
    ''' </summary>
    Private Function GetExtension(ByVal IFormat As System.Drawing.Imaging.ImageFormat) As String
        Dim Format As String = IFormat.ToString().ToLower()

        If (Format = System.Drawing.Imaging.ImageFormat.Bmp.ToString().ToLower()) Then
            Return ".bmp"
        ElseIf (Format = System.Drawing.Imaging.ImageFormat.Png.ToString().ToLower()) Then
            Return ".png"
        ElseIf (Format = System.Drawing.Imaging.ImageFormat.Jpeg.ToString().ToLower()) Then
            Return ".jpg"
        ElseIf (Format = System.Drawing.Imaging.ImageFormat.Gif.ToString().ToLower()) Then
            Return ".gif"
        ElseIf (Format = System.Drawing.Imaging.ImageFormat.Tiff.ToString().ToLower()) Then
            Return ".tif"
        End If

    End Function


    ''' <summary>
    ''' Returns the MIME strings GetEncoderInfo searches for, so they must equal
    ''' ImageCodecInfo.MimeType exactly; other formats return Nothing.
    ''' </summary>
    Private Function GetMime(ByVal IFormat As System.Drawing.Imaging.ImageFormat) As String
        Dim Format As String = IFormat.ToString().ToLower()

        If (Format = System.Drawing.Imaging.ImageFormat.Bmp.ToString().ToLower()) Then
            Return "image/bmp"
        ElseIf (Format = System.Drawing.Imaging.ImageFormat.Png.ToString().ToLower()) Then
            Return "image/png"
        ElseIf (Format = System.Drawing.Imaging.ImageFormat.Jpeg.ToString().ToLower()) Then
            Return "image/jpeg"
        ElseIf (Format = System.Drawing.Imaging.ImageFormat.Gif.ToString().ToLower()) Then
            Return "image/gif"
        ElseIf (Format = System.Drawing.Imaging.ImageFormat.Tiff.ToString().ToLower()) Then
            Return "image/tiff"
        End If
    End Function

    Private Sub Delete()
        Try
            System.IO.File.Delete(mSource)
        Catch ex As System.Exception
            System.Diagnostics.Debug.WriteLine(ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Returns the image as PNG bytes, or Nothing for Nothing. The array's upper bound is Length -
    ''' 1, so it holds exactly Length bytes.
    ''' </summary>
    Public Shared Function ImageToByte(ByVal Img As System.Drawing.Image) As Byte()
        If IsNothing(Img) = False Then
            Dim Stream As New IO.MemoryStream
            Img.Save(Stream, Imaging.ImageFormat.Png)

            'Return Value
            ImageToByte = New Byte(CInt(Stream.Length - 1L)) {}
            ' Save leaves the stream position at the end; without this seek Read would copy zero
            ' bytes.
            Stream.Seek(0, IO.SeekOrigin.Begin)
            Stream.Read(ImageToByte, 0, Stream.Length)
        Else
            ImageToByte = Nothing
        End If
    End Function
    ''' <summary>
    ''' Same PNG capture as ImageToByte, returned as Base64 text; Nothing gives an empty string.
    ''' </summary>
    Public Shared Function ImageToString(ByVal img As System.Drawing.Image) As String
        If Not IsNothing(img) Then
            Dim Stream As New IO.MemoryStream
            Dim ImageToByte As Byte()

            img.Save(Stream, Imaging.ImageFormat.Png)

            'Return Value
            ImageToByte = New Byte(CInt(Stream.Length - 1L)) {}
            Stream.Seek(0, IO.SeekOrigin.Begin)
            Stream.Read(ImageToByte, 0, Stream.Length)
            Return System.Convert.ToBase64String(ImageToByte, 0, ImageToByte.Length) ' Convert Byte() To String

        Else
            Return ""
        End If
    End Function

    Public Shared Function ByteToImage(ByVal imgbyte As Byte) As System.Drawing.Image
        Return Nothing
    End Function


End Class
