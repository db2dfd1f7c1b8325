''' <summary>
''' Drives a smart-card reader through the external SCardComand function, which takes text commands
''' such as "Card,Info" and returns zero on success. The reader's reply text is parsed into a
''' ScStatoEnum value. Write and Format only touch card memory after Pin succeeds, and return -1
''' otherwise. Write stores its value encrypted through funz_txt with TipoCri.Sc, so reading it back
''' needs the decrypt with the same type.
''' </summary>
Public Class funz_sc
#Region "Dim costanti"
    Private Const _MCW_EW As Integer = &H8001F
    Private Const _EM_INVALID As Integer = &H10

#End Region

#Region "Declare funzioni API"

    ''' <summary>
    ''' Output strings must be preallocated by the caller, like the Space buffers below, because the
    ''' reply is written into them.
    ''' </summary>
    Declare Function SCardComand Lib "SCARD32" (ByRef handle As Integer, ByVal cmd As String, ByRef cmdLen As Integer, ByVal dataIn As String, ByRef dataInLen As Integer, ByVal dataOut As String, ByRef dataOutLen As Integer) As Integer
    Private Declare Function _controlfp Lib "msvcrt.dll" (ByVal IN_New As Integer, ByVal IN_Mask As Integer) As Integer

#End Region

#Region "Enum"
    Enum ScStatoEnum
        ErroreDll = -1
        LettoreAssente = 0
        LettorePronto = 1
        SmartCardOk = 2
    End Enum


#End Region

#Region "Funzioni"
    ''' <summary>
    ''' The first reply line is checked for "error" before "active", so a line containing both
    ''' yields LettoreAssente. A non-zero status also gives LettoreAssente, and any exception, such
    ''' as the library failing to load, gives ErroreDll.
    ''' </summary>
    Shared Function Stato() As ScStatoEnum
        Dim ret As Integer
        Dim azs As String = Space(200)
        Dim out As Array

        Try


            ret = SCardComand(0, "Card,Info", 0, 0, 0, azs, 200)
            If ret = 0 Then
                out = Split(azs, vbCrLf)
                If InStr(out(0), "error") > 0 Then
                    Return ScStatoEnum.LettoreAssente
                ElseIf InStr(out(0), "active") > 0 Then
                    Return (ScStatoEnum.SmartCardOk)
                Else
                    Return (ScStatoEnum.LettorePronto)
                End If
            Else
                Return (ScStatoEnum.LettoreAssente)
            End If
        Catch ex As Exception
            Return ScStatoEnum.ErroreDll
        End Try

    End Function

    ''' <summary>
    ''' A built-in PIN is tried first. Otherwise the six characters after "&lt;pin:" are used, found
    ''' case-insensitively, so "x&lt;PIN:123456&gt;" sends "Card,MemVerifyPin,123456".
    ''' </summary>
    Shared Function Pin(ByVal servizi As String) As Boolean
        Dim ret As Integer
        Dim pinCode As String
        Dim pin_Index As Integer


        ret = (SCardComand(0, "Card,MemVerifyPin,999191", 0, 0, 0, 0, 0))
        If ret = 0 Then
            Return (True)
        End If

        pin_Index = InStr(servizi, "<pin:", CompareMethod.Text)
        If pin_Index > 0 Then 'cerca il pin
            pinCode = Mid(servizi, pin_Index + 5, 6)
            ret = (SCardComand(0, "Card,MemVerifyPin," & pinCode, 0, 0, 0, 0, 0))
            If ret = 0 Then
                Return (True)
            Else
                Return (False)
            End If
        Else
            Return (False)
        End If

    End Function

    Shared Function Read() As String
        Dim ret As Integer
        Dim azs As String = Space(224)

        ret = SCardComand(0, "Card,MemRead,32,224", 0, 0, 0, azs, 224)
        If ret = 0 Then
            Return Trim(azs)
        Else
            Return ""
        End If
    End Function

    Shared Function Write(ByVal codice As String, ByVal servizi As String) As Integer
        Dim ret As String
        Dim num As String
        Dim testo As String


        If Pin(servizi) Then
            ' The area is first filled with 224 spaces so a shorter encrypted value leaves no old
            ' bytes behind. A failure here is returned in place of the second write's status.
            num = SCardComand(0, "Card,MemWrite,32,224", 0, Space(224), 224, 0, 0)
            testo = funz_txt.EncryptString128Bit(codice, VelriTec.funz_txt.TipoCri.Sc)

            ret = SCardComand(0, "Card,MemWrite,32," & Len(testo), 0, testo, Len(testo), 0, 0)
            If num = 0 Then
                Return CInt(ret)
            Else
                Return CInt(num)
            End If
        Else
            Return -1
        End If

    End Function

    Shared Function Format(ByVal servizi As String) As Integer
        Dim num As String
        Dim spazio As String = Space(224)

        If Pin(servizi) Then
            num = SCardComand(0, "Card,MemWrite,32,224", 0, spazio, Len(spazio), 0, 0)
            If num = 0 Then
                Return 0
            Else
                Return CInt(num)
            End If
        Else
            Return -1
        End If

    End Function

    Public Shared Sub FixFPU()
        Dim rtn As Integer
        ' Passes _MCW_EW as the new value under the _EM_INVALID mask, so only the
        ' invalid-operation bit changes and that exception becomes masked. The returned control
        ' word is unused.
        rtn = _controlfp(_MCW_EW, _EM_INVALID)
    End Sub

#End Region

End Class
