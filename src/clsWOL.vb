Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Wake-on-LAN: sends the magic packet (6 bytes FF, then the MAC address 16 times) over UDP port
''' 9. The target address is the setting wol_indirizzo of the program's .config file (the cafe's
''' broadcast address, for example 192.168.1.255); without it the packet goes to this machine.
''' </summary>
Public Class clsWOL
    Public macAddress As String = ""
    Public indirizzo As String = If(System.Configuration.ConfigurationManager.AppSettings("wol_indirizzo"), "127.0.0.1")

    Public Sub wakeIt()
        Dim mac As String = macAddress.Replace(":", "").Replace("-", "").Replace(" ", "")
        If mac.Length <> 12 Then Exit Sub
        Dim pacchetto(101) As Byte
        For i As Integer = 0 To 5
            pacchetto(i) = &HFF
        Next
        For r As Integer = 1 To 16
            For i As Integer = 0 To 5
                pacchetto(r * 6 + i) = Convert.ToByte(mac.Substring(i * 2, 2), 16)
            Next
        Next
        Dim udp As New UdpClient
        udp.EnableBroadcast = True
        udp.Send(pacchetto, pacchetto.Length, New IPEndPoint(IPAddress.Parse(indirizzo), 9))
        udp.Close()
    End Sub
End Class
