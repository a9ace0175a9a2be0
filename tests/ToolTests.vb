Imports System.Linq
Imports System.Net
Imports System.Net.Sockets
Imports NetworkMonitor

''' <summary>
''' Exercises the Ping Checker dialog, the magic-packet menu item and the MAC rule. The magic-packet
''' test points the WakeOnLanAddress setting at loopback and listens on UDP port 9 there, so the
''' packet clsWOL builds can be read back byte for byte.
''' </summary>
Public Class ToolTests

    <Fact>
    Public Sub PingCheckerTellsLanFromFailure()
        Using h As New Harness
            h.WriteList({"127.0.0.1", "Local host", "NULL", "false"}, {"nohost.invalid", "Nobody", "NULL", "false"})
            Dim frm As frmMain = h.Start()
            Harness.SelectRow(frm, 0)
            ' \r?\n accepts either line end in the result label.
            Assert.Matches("^Host belongs to the LAN\r?\n\r?\nAverage ping = \d+ ms$", h.CheckPing(frm))
            Harness.SelectRow(frm, 1)
            Assert.StartsWith("Ping failed!", h.CheckPing(frm))
        End Using
    End Sub

    <Fact>
    Public Sub SendMagicPacketWakesTheSelectedComputer()
        Using h As New Harness, listener As New UdpClient(New IPEndPoint(IPAddress.Loopback, 9))
            h.OptionsSet.Add("WakeOnLanAddress")
            SaveSetting("Network Monitor", "Settings", "WakeOnLanAddress", "127.0.0.1")
            ' The colon form fails the MAC rule, so only the first row should send a packet.
            h.WriteList({"nohost.invalid", "Nobody", "00-23-44-12-D2-A5", "false"}, {"nohost.invalid", "Colons", "00:23:44:12:D2:A5", "false"})
            Dim frm As frmMain = h.Start()
            Dim messages As New List(Of String)
            For row As Integer = 0 To 1
                Harness.SelectRow(frm, row)
                h.AnswerMessage("OK", messages)
                frm.mnuSendMagicPacket.PerformClick()
            Next

            ' Receive blocks up to 5 seconds for the one packet expected.
            listener.Client.ReceiveTimeout = 5000
            Dim from As New IPEndPoint(IPAddress.Any, 0)
            Dim packet() As Byte = listener.Receive(from)
            Dim mac() As Byte = {&H0, &H23, &H44, &H12, &HD2, &HA5}
            ' Six 0xFF bytes then the six MAC bytes repeated 16 times: 6 + 96 = 102 bytes, the
            ' size of clsWOL's packet array.
            Assert.Equal(Enumerable.Repeat(CByte(&HFF), 6).Concat(Enumerable.Repeat(mac, 16).SelectMany(Function(b) b)), packet)
            ' Nothing left after one receive shows the rejected colon MAC sent nothing.
            Assert.Equal(0, listener.Available)
            Assert.StartsWith("Magic Packet Sent: ", messages(0))
            Assert.Contains("MAC address that was set for this computer is invalid", messages(1))
        End Using
    End Sub

    <Fact>
    Public Sub MacRuleTakesSixDashedPairsOnly()
        ' Hex is accepted in either case, but only six two-digit groups joined by dashes, with no
        ' trailing separator.
        Assert.True(Computer.isMACvalid("00-23-44-12-D2-A5"))
        Assert.True(Computer.isMACvalid("aa-bb-cc-dd-ee-ff"))
        Assert.False(Computer.isMACvalid("00:23:44:12:D2:A5"))
        Assert.False(Computer.isMACvalid("00-23-44-12-D2-A5-"))
        Assert.False(Computer.isMACvalid("00-23-44-12-D2"))
        Assert.False(Computer.isMACvalid("00-23-44-12-D2-A"))
    End Sub

End Class
