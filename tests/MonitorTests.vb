Imports System.Linq
Imports NetworkMonitor

''' <summary>
''' Checks the monitoring pass: statuses, last-change times, balloon alerts, the alert flag and the
''' options that steer the timer, plus event log entries written into the Harness folder. Tests
''' force a status change by calling setIP on a loaded Computer and then running one pass with
''' Harness.Pass, or by waiting for the timer through Harness.Pump. Computers come from the form's
''' private Collection, which is 1-based, so item 1 is the first row.
''' </summary>
Public Class MonitorTests

    <Fact>
    Public Sub PassMarksStatusLastChangeAndAlertsOnce()
        Using h As New Harness
            ' Only the first entry has notify true, so only its change should raise a balloon.
            h.WriteList({"127.0.0.1", "Local host", "NULL", "true"}, {"nohost.invalid", "Nobody", "NULL", "false"})
            Dim frm As frmMain = h.Start()
            Assert.Equal({"127.0.0.1|Local host|online", "nohost.invalid|Nobody|offline"}, Harness.Rows(frm))
            ' SubItems(4) holds the last status change as hh:mm; the offline host never changed,
            ' so its cell stays empty.
            Assert.Matches("^\d\d:\d\d$", frm.lstComputers.Items(0).SubItems(4).Text)
            Assert.Equal("", frm.lstComputers.Items(1).SubItems(4).Text)
            Assert.Equal({"The status of the computers has changed: " & vbCrLf & vbCrLf & "Local host is online"}, Harness.Balloons())
            ' Once the alert is shown, getAlertToShow is expected cleared so the same change is
            ' not announced twice.
            Assert.False(CType(Harness.Computers(frm)(1), Computer).getAlertToShow)

            ' ToList copies OpenForms first, because closing a form changes that collection while
            ' it is walked.
            For Each balloon In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "BalloonWindow").ToList()
                balloon.Close()
            Next
            ' A second pass with no status change must show no balloon.
            Harness.Pass(frm)
            Assert.Empty(Harness.Balloons())

            ' Pointing the online entry at an unresolvable name makes the next pass see it go
            ' offline.
            CType(Harness.Computers(frm)(1), Computer).setIP("nohost.invalid")
            Harness.Pass(frm)
            Assert.Equal({"The status of the computers has changed: " & vbCrLf & vbCrLf & "Local host is offline"}, Harness.Balloons())
            ' getEnableAlert stays true after alerting, unlike getAlertToShow.
            Assert.True(CType(Harness.Computers(frm)(1), Computer).getEnableAlert)
        End Using
    End Sub

    <Fact>
    Public Sub AlerterEnabledFlipsAndSavesTheFlag()
        Using h As New Harness
            h.WriteList({"nohost.invalid", "Nobody", "NULL", "false"})
            Dim frm As frmMain = h.Start()
            Harness.SelectRow(frm, 0)
            ' The toggle acts on the selected row: notify flips from false to true, the item is
            ' checked and the list is saved at once.
            frm.ToggleFlagToolStripMenuItem.PerformClick()
            Assert.True(CType(Harness.Computers(frm)(1), Computer).getEnableAlert)
            Assert.True(frm.ToggleFlagToolStripMenuItem.Checked)
            Assert.Contains("<notify>true</notify>", h.DataText())
        End Using
    End Sub

    <Fact>
    Public Sub OptionsAreKeptAndTheTimerPingsOfflineComputersOnly()
        Using h As New Harness
            ' Listed so Dispose deletes them and settings written through the menus do not reach
            ' other tests.
            h.OptionsSet.AddRange({"Interval", "startInTray", "IntelliPing", "EventLogging"})
            h.WriteList({"127.0.0.1", "Local host", "NULL", "false"}, {"nohost.invalid", "Nobody", "NULL", "false"})
            Dim frm As frmMain = h.Start()
            frm.sec5.PerformClick()
            frm.StartInSystemTrayToolStripMenuItem.PerformClick()
            frm.PingOfflineOnlyToolStripMenuItem.PerformClick()
            frm.WriteToEventloggerToolStripMenuItem.PerformClick()

            ' The second Start reads the options back; with startInTray set, the new form is
            ' expected to stay hidden.
            frm = h.Start()
            Assert.Equal({"5 Seconds"}, From item In frm.PingIntervalToolStripMenuItem.DropDownItems.OfType(Of ToolStripMenuItem)() Where item.Checked Select item.Text)
            Assert.True(frm.StartInSystemTrayToolStripMenuItem.Checked)
            Assert.False(frm.Visible)
            Assert.True(frm.PingOfflineOnlyToolStripMenuItem.Checked)
            Assert.True(frm.WriteToEventloggerToolStripMenuItem.Checked)

            ' Row 1 now cannot answer and row 2 now can; with offline-only pinging on a 5-second
            ' timer, only row 2 should flip to online, which Pump waits up to 20 seconds for.
            CType(Harness.Computers(frm)(1), Computer).setIP("nohost.invalid")
            CType(Harness.Computers(frm)(2), Computer).setIP("127.0.0.1")
            Harness.Pump(Function() Harness.Rows(frm)(1).EndsWith("online"))
            ' Row 0 still shows online despite its unresolvable name, showing the timer skipped
            ' computers already online.
            Assert.Equal("nohost.invalid|Local host|online", Harness.Rows(frm)(0))
        End Using
    End Sub

    <Fact>
    Public Sub StatusChangesAndPingChecksGoToTheEventLog()
        Using h As New Harness
            h.OptionsSet.Add("EventLogging")
            ' Set before Start so the first pass already logs.
            SaveSetting("Network Monitor", "Settings", "EventLogging", "True")
            h.WriteList({"127.0.0.1", "Local host", "NULL", "false"})
            Dim frm As frmMain = h.Start()
            CType(Harness.Computers(frm)(1), Computer).setIP("nohost.invalid")
            Harness.Pass(frm)
            Harness.SelectRow(frm, 0)
            h.CheckPing(frm)

            Dim log As New EventLog("bvNetmon")
            Assert.Equal({1L, 2L, 4L}, From entry As EventLogEntry In log.Entries Select entry.InstanceId)
            Assert.Equal("Computer 127.0.0.1 (Local host) is now online", log.Entries(0).Message)
        End Using
    End Sub

End Class
