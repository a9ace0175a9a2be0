Imports System.Net
Imports System.Net.Sockets

Public Class clsWOL

    ''' <summary>
    ''' Six dash-separated hex groups, such as 00-23-44-12-D2-A5, as Computer.isMACvalid accepts.
    ''' </summary>
    Public macAddress As String

    ''' <summary>
    ''' Sends the magic packet, 6 bytes 0xFF then the MAC 16 times, to UDP port 9 of the
    ''' WakeOnLanAddress setting, the broadcast address by default.
    ''' </summary>
    Sub wakeIt()
        Dim mac_array() As String = macAddress.Split("-"c)
        Dim packet(101) As Byte
        For i As Integer = 0 To 5
            packet(i) = &HFF
        Next
        For i As Integer = 6 To 101
            packet(i) = Convert.ToByte(mac_array((i - 6) Mod 6), 16)
        Next

        Dim address As String = GetSetting("Network Monitor", "Settings", "WakeOnLanAddress", "255.255.255.255")
        Using client As New UdpClient()
            client.EnableBroadcast = True
            client.Send(packet, packet.Length, New IPEndPoint(IPAddress.Parse(address), 9))
        End Using
    End Sub

End Class
