Imports System.IO
Imports System.Text
Imports System.Drawing
Imports System.Security.Cryptography


''' <summary>
''' Encrypts and decrypts strings with RijndaelManaged, using a key built from a fixed passphrase
''' and an IV chosen by TipoCri. It also converts images to JPEG bytes.
''' </summary>
Public Class funz_txt
    'cripta e decripta stringhe AES a 128bit
    'l'IV (vettore inziale) può essere qualsiasi uguale per criptare e decriptare
    Public Enum TipoCri
        ''' <summary>
        ''' Each value selects its own IV array below, so text must be decrypted with the same
        ''' TipoCri it was encrypted with.
        ''' </summary>
        Reg_Ini_Pubblico = 1
        Reg_Ini_Private = 2
        Reg_File = 3
        Reg_Db = 4
        Sc = 5
        Pwd = 6
    End Enum
    ''' <summary>
    ''' This is the 16-byte IV for Reg_Ini_Pubblico. The Rijndael block is 16 bytes by default, so
    ''' each IV array must keep this length.
    ''' </summary>
    Private Shared byt_1() As Byte =
            {&H0, &H0, &H0, &H0, _
             &H0, &H0, &H0, &H0, _
             &H0, &H0, &H0, &H0, _
             &H0, &H0, &H0, &H0}

    ''' <summary>
    ''' byt_2 through byt_6 serve Reg_Ini_Private, Reg_File, Reg_Db, Sc and Pwd in that order, as
    ''' the Select Case blocks show.
    ''' </summary>
    Private Shared byt_2() As Byte =
            {&H0, &H0, &H0, &H0, _
             &H0, &H0, &H0, &H0, _
             &H0, &H0, &H0, &H0, _
             &H0, &H0, &H0, &H0}

    Private Shared byt_3() As Byte =
           {&H0, &H0, &H0, &H0, _
             &H0, &H0, &H0, &H0, _
             &H0, &H0, &H0, &H0, _
             &H0, &H0, &H0, &H0}

    Private Shared byt_4() As Byte =
          {&H0, &H0, &H0, &H0, _
            &H0, &H0, &H0, &H0, _
            &H0, &H0, &H0, &H0, _
            &H0, &H0, &H0, &H0}

    Private Shared byt_5() As Byte =
          {&H0, &H0, &H0, &H0, _
            &H0, &H0, &H0, &H0, _
            &H0, &H0, &H0, &H0, _
            &H0, &H0, &H0, &H0}

    Private Shared byt_6() As Byte =
          {&H0, &H0, &H0, &H0, _
            &H0, &H0, &H0, &H0, _
            &H0, &H0, &H0, &H0, _
            &H0, &H0, &H0, &H0}

    ''' <summary>
    ''' Nulls are stripped and the text is taken as ASCII, so characters outside ASCII become "?"
    ''' and cannot be recovered. The default CBC mode with PKCS7 padding rounds the output up to the
    ''' next 16-byte block. For example, 10 bytes become 16 bytes and 24 Base64 characters, while
    ''' exactly 16 bytes gain a full padding block and become 32 bytes and 44 characters.
    ''' </summary>
    Public Shared Function EncryptString128Bit(ByVal txt As String, ByVal tipo As TipoCri) As String

        Dim password As String
        Dim byt_password() As Byte
        Dim byt_testo() As Byte
        Dim byt_finale() As Byte
        Dim keyLen As Integer
        Dim paddedLen As Integer
        Dim objStream As CryptoStream
        Dim objMemStream As New MemoryStream
        Dim rijaAlg As RijndaelManaged

        password = "CHANGE_ME"

        'testo
        txt = StripNullCharacters(txt)
        byt_testo = Encoding.ASCII.GetBytes(txt.ToCharArray())

        'crypting Key (deve essere di 32 caratteri 
        keyLen = Len(password) 'lunghezza della passphrase
        ' The passphrase is forced to exactly 32 characters, giving a 32-byte key. A 9-character
        ' passphrase gets 23 "X" characters appended, and a 40-character one is cut to its first
        ' 32.
        If keyLen >= 32 Then
            password = Left(password, 32) 'solo 32 char.
        Else
            keyLen = Len(password)
            paddedLen = 32 - keyLen
            password = password & StrDup(paddedLen, "X") 'allunga
        End If
        byt_password = Encoding.ASCII.GetBytes(password.ToCharArray)

        'setta la class
        rijaAlg = New RijndaelManaged()

        ' A tipo outside the enum leaves objStream Nothing, so Write throws and the empty Catch
        ' swallows it. byt_finale then stays Nothing, and Convert.ToBase64String throws
        ' ArgumentNullException to the caller.
        Try
            'inizializza il crypt object e fa il crypt dei dati
            Select Case tipo
                Case TipoCri.Reg_Ini_Pubblico
                    objStream = New CryptoStream(objMemStream, rijaAlg.CreateEncryptor(byt_password, byt_1), CryptoStreamMode.Write)
                Case TipoCri.Reg_Ini_Private
                    objStream = New CryptoStream(objMemStream, rijaAlg.CreateEncryptor(byt_password, byt_2), CryptoStreamMode.Write)
                Case TipoCri.Reg_File
                    objStream = New CryptoStream(objMemStream, rijaAlg.CreateEncryptor(byt_password, byt_3), CryptoStreamMode.Write)
                Case TipoCri.Reg_Db
                    objStream = New CryptoStream(objMemStream, rijaAlg.CreateEncryptor(byt_password, byt_4), CryptoStreamMode.Write)
                Case TipoCri.Sc
                    objStream = New CryptoStream(objMemStream, rijaAlg.CreateEncryptor(byt_password, byt_5), CryptoStreamMode.Write)
                Case TipoCri.Pwd
                    objStream = New CryptoStream(objMemStream, rijaAlg.CreateEncryptor(byt_password, byt_6), CryptoStreamMode.Write)

            End Select
            objStream.Write(byt_testo, 0, byt_testo.Length)
            ' FlushFinalBlock writes the padded last block; without it that block would be absent
            ' from ToArray.
            objStream.FlushFinalBlock()

            byt_finale = objMemStream.ToArray()

            objMemStream.Close()
            objStream.Close()
        Catch
            'errore
        End Try

        'trasforma in string a 64bit
        Return Convert.ToBase64String(byt_finale)

    End Function

    ''' <summary>
    ''' Reverses EncryptString128Bit and needs the same TipoCri. The Base64 decode runs before the
    ''' Try, so malformed input throws FormatException to the caller.
    ''' </summary>
    Public Shared Function DecryptString128Bit(ByVal txt As String, ByVal tipo As TipoCri) As String
        Dim password As String
        Dim byt_password() As Byte
        Dim byt_testo() As Byte
        Dim byt_finale() As Byte
        Dim keyLen As Integer
        Dim paddedLen As Integer
        Dim testo As String
        Dim stream As CryptoStream
        Dim memStream As MemoryStream

        Dim rijaAlg As New RijndaelManaged
        testo = String.Empty

        'mette il testo in bytes, da base64
        byt_testo = Convert.FromBase64String(txt)

        'passphrase per derivare la chiave
        password = "CHANGE_ME"

        'mette la password in bytes, chiave per derivare la chiave
        keyLen = Len(password) 'lunghezza della passphrase
        If keyLen >= 32 Then
            password = Left(password, 32) 'solo 32 char.
        Else
            keyLen = Len(password)
            paddedLen = 32 - keyLen
            password = password & StrDup(paddedLen, "X")  'allunga
        End If
        byt_password = Encoding.ASCII.GetBytes(password.ToCharArray)

        'make an enxtra long array (un po' più lunga)
        ReDim byt_finale(byt_testo.Length)

        'inizializza il crypt object e fa il decrypt
        memStream = New MemoryStream(byt_testo)

        ' byt_finale holds Length + 1 zeroed bytes, more than the plaintext can fill, so the
        ' unused bytes stay zero and become nulls that the final strip removes. If the stream
        ' cannot be set up or read, for example because of a wrong tipo, the Catch hides the error
        ' and the result comes from the buffer as it stands.
        Try
            Select Case tipo
                Case TipoCri.Reg_Ini_Pubblico
                    stream = New CryptoStream(memStream, rijaAlg.CreateDecryptor(byt_password, byt_1), CryptoStreamMode.Read)
                Case TipoCri.Reg_Ini_Private
                    stream = New CryptoStream(memStream, rijaAlg.CreateDecryptor(byt_password, byt_2), CryptoStreamMode.Read)
                Case TipoCri.Reg_File
                    stream = New CryptoStream(memStream, rijaAlg.CreateDecryptor(byt_password, byt_3), CryptoStreamMode.Read)
                Case TipoCri.Reg_Db
                    stream = New CryptoStream(memStream, rijaAlg.CreateDecryptor(byt_password, byt_4), CryptoStreamMode.Read)
                Case TipoCri.Sc
                    stream = New CryptoStream(memStream, rijaAlg.CreateDecryptor(byt_password, byt_5), CryptoStreamMode.Read)
                Case TipoCri.Pwd
                    stream = New CryptoStream(memStream, rijaAlg.CreateDecryptor(byt_password, byt_6), CryptoStreamMode.Read)

            End Select
            stream.Read(byt_finale, 0, byt_finale.Length)
            memStream.Close()
            stream.Close()
        Catch
            'errore
        End Try

        ' Stripping loses nothing here, because encryption already removed any nulls from the
        ' original text.
        Return StripNullCharacters(Encoding.ASCII.GetString(byt_finale))

    End Function

    ''' <summary>
    ''' Removes each null by splicing around it and resumes the search at the same position. For
    ''' example, "a\0b\0" becomes "ab\0" at position 2, then "ab" at position 3; 3 then exceeds the
    ''' length, so the loop exits. An empty string is returned unchanged.
    ''' </summary>
    Private Shared Function StripNullCharacters(ByVal vstrStringWithNulls As String) As String
        'strips all the nulls out of a string
        Dim vintPosition As Integer
        'start at the 1st character
        vintPosition = 1
        StripNullCharacters = vstrStringWithNulls

        Do While vintPosition > 0
            'get the position of the next null character
            vintPosition = InStr(vintPosition, StripNullCharacters, vbNullChar)
            If vintPosition > 0 Then
                'strip it out by concatenating the Left and Right
                StripNullCharacters = Left$(StripNullCharacters, vintPosition - 1) _
                    & Right$(StripNullCharacters, Len(StripNullCharacters) - vintPosition)
            End If

            If vintPosition > StripNullCharacters.Length Then
                Exit Do
            End If

        Loop

    End Function

    ''' <summary>
    ''' Returns the image as JPEG-encoded bytes, or Nothing for a Nothing image. With no As clause,
    ''' the return type is Object.
    ''' </summary>
    Public Shared Function ImageToByte(ByVal Img As Image)
        Dim byt As Byte()
        If Not IsNothing(Img) Then
            Dim ms As MemoryStream = New MemoryStream()
            Img.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
            ' The upper bound is Length - 1, so the array holds exactly the stream's bytes.
            ' Position is reset because Save leaves it at the end, where Read would return
            ' nothing.
            ReDim byt(ms.Length - 1)
            ms.Position = 0
            ms.Read(byt, 0, byt.Length)
            ms.Close()

            Return byt
        Else
            Return Nothing
        End If

    End Function
    Public Shared Function ByteToImage(ByVal imgbyte As Byte) As Image
        Dim img As Image

        Return img
    End Function

End Class
