Imports System.Text
Imports System
Imports System.IO
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports System.Net
Imports System.Management


Public Class funz_api
    Public Const MAX_PATH As Integer = 256
    ' Declare the GetSystemDirectory function.
    Private Declare Unicode Function GetSystemDirectory Lib "KERNEL32.DLL" _
        Alias "GetSystemDirectoryW" (ByVal Buffer As StringBuilder, _
            ByVal Size As Integer) As Long

    ''' <summary>
    ''' Returns the Windows system folder path; the buffer holds up to MAX_PATH characters.
    ''' </summary>
    Public Shared Function System_Directory() As String

        ' Set up a StringBuilder of adequate length.
        Dim dirPath As New StringBuilder(MAX_PATH)

        ' If successful, the system directory will be in the buffer.
        GetSystemDirectory(dirPath, MAX_PATH)

        ' Return the system directory.
        Return dirPath.ToString()
    End Function

    Public Shared Function Cookies_Directory() As String

        ' Set up a StringBuilder of adequate length.
        Dim dirPath As New StringBuilder(MAX_PATH)

        ' If successful, the system directory will be in the buffer.
        GetSystemDirectory(dirPath, MAX_PATH)

        ' Return the cookies directory.
        Return Environment.GetFolderPath(Environment.SpecialFolder.Cookies)
    End Function
    Public Shared Function IpAddress() As String
        Dim s As String
        s = Dns.GetHostName
        Dim ip As IPHostEntry = Dns.GetHostByName(s)
        Dim ipa() As IPAddress = Nothing
        ipa = ip.AddressList
        ' Takes the first address the resolver lists for this host; an empty list throws here.
        Return ipa(0).ToString
    End Function
    Public Shared Function MacAddress() As String
        Try

            Dim objClass As New ManagementClass("Win32_NetworkAdapterConfiguration")
            Dim objCol As ManagementObjectCollection = objClass.GetInstances 'abilito a fare una ricerca dei dati dal WMI 
            For Each objItem As ManagementObject In objCol
                ' Only adapters with IP enabled count; the first one WMI enumerates wins.
                If objItem("IPEnabled") = True Then
                    Return objItem("MacAddress").ToString
                End If

            Next

            ' No IP-enabled adapter gives an empty string.
            Return ""
        Catch ex As Exception
            ' Any failure, such as WMI being unavailable, returns this fixed text instead of
            ' throwing, so callers must check for it.
            Return "errore MacAddress"
        End Try

    End Function

End Class
