' Measures the round-trip time to one computer and reports whether it looks local or remote. A
' click starts a background worker that sends five pings. It stores each time, or -1 for a
' failure, in a shared array. When the worker finishes, the completed handler averages the
' successful times, shows a verdict and writes a log entry through frmMain. setPc must be called
' before a ping starts, and the form refuses user closes while the worker runs.
Imports System.ComponentModel
Imports System.Net.NetworkInformation

Public Class frmPing
    'par contre je fais cet appel qui permet de définir une PC pour pinger un host
    Private pc As Computer
    ''' <summary>
    ''' Only indices 0 to 4 are filled by a run, and -1 marks a lost or failed ping. Each run
    ''' overwrites those slots, so earlier results never mix in.
    ''' </summary>
    Private pingTimes(5) As Integer

    Public Sub setPc(ByVal pc As Computer)
        Me.pc = pc
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        If Pinger.IsBusy Then
            'no close event when busy
            MsgBox("You have to wait until the ping process is done!", MsgBoxStyle.Information, "Impossible to close form")
        Else
            ' Closing, not hiding, ends the dialog: Mono enables the main window again only on close.
            Me.Close()
        End If
    End Sub

    Private Sub frmPing_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only closes started by the user are cancelled. Closes for other reasons, such as
        ' application shutdown, still go through during a ping.
        If Pinger.IsBusy And e.CloseReason = CloseReason.UserClosing Then
            'on informe l'utilisateur qu'il ne peut pas fermer la fenetre pendant le ping
            MsgBox("You have to wait until the ping process is done!", MsgBoxStyle.Information, "Impossible to close form")

            e.Cancel = True
        End If
    End Sub

    Private Sub frmPing_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblResult.Text = "Please perform a test first!"

    End Sub

    Private Sub cmdPing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPing.Click
        If Pinger.IsBusy Then
            MsgBox("The Pingprocess is already started!", MsgBoxStyle.Information, "Ping already started")
        Else
            Me.lblResult.Text = "Test in progress..."
            ' The label is set before the worker starts, so it shows progress until the completed
            ' handler replaces it.
            Pinger.RunWorkerAsync()
        End If
    End Sub

    Private Sub Pinger_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Pinger.DoWork
        ' This loop runs on the worker thread and sends five pings, each waiting up to 1000 ms for
        ' a reply.
        For k = 0 To UBound(pingTimes) - 1
            Try
                Using ping As New System.Net.NetworkInformation.Ping()
                    Dim reply As PingReply = ping.Send(pc.getIP, 1000)
                    If (reply.Status = IPStatus.Success) Then
                        pingTimes(k) = reply.RoundtripTime
                    Else
                        pingTimes(k) = -1
                        'Host is offline or blocking ICMP packets
                    End If
                End Using

            Catch ex As Exception
                ' Any exception, such as an unresolvable address, is recorded the same way as a
                ' lost reply.
                pingTimes(k) = -1
            End Try
        Next
    End Sub

    Private Sub Pinger_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Pinger.RunWorkerCompleted
        Dim successPing As Integer = 0
        Dim totalPingTime As Integer = 0
        For j = 0 To UBound(pingTimes) - 1
            ' A 0 ms reply still counts as a success, because only the -1 marker is excluded.
            If pingTimes(j) > -1 Then
                'successful Ping
                successPing = successPing + 1
                totalPingTime = totalPingTime + pingTimes(j)
            End If
        Next

        If successPing > 0 Then
            ' Int floors the average. For example, times 3, 4, 5 and 6 with one -1 give 18 / 4 =
            ' 4.5, which is shown as 4 ms and judged LAN because it is below 12.
            Dim averagePing As Integer = Int(totalPingTime / successPing)
            'There was at least 1 successful ping
            If averagePing < 12 Then
                'host is on LAn
                Me.lblResult.Text = "Host belongs to the LAN" & vbNewLine & vbNewLine & "Average ping = " & averagePing & " ms"
                frmMain.writeLogFile(pc.getIP, "Host " & pc.getIP & " pinged. Average pingtime=" & averagePing & " ms" & vbNewLine & "Conclusion: Host belongs to the LAN", log_ping_success)
            Else
                'host not on lan
                Me.lblResult.Text = "Host seems to be connected through" & vbNewLine & "a WAN/Internet/VPN connection." & vbNewLine & vbNewLine & "Average ping = " & averagePing & " ms"
                frmMain.writeLogFile(pc.getIP, "Host " & pc.getIP & " pinged. Average pingtime=" & averagePing & " ms" & vbNewLine & "Conclusion: Host belongs to a WAN/Internet/VPN Connection", log_ping_success)
            End If
        Else
            ' With no successful reply the average is never computed, so there is no division by
            ' zero.
            Me.lblResult.Text = "Ping failed!" & vbNewLine & vbNewLine & "host offline or blocking ICMP Ping"
            frmMain.writeLogFile(pc.getIP, "Host " & pc.getIP & " pinged. But no reply was received!" & vbNewLine & "Conclusion: Host is offline or blocking the ICMP packets", log_ping_failure)
        End If
    End Sub

End Class
