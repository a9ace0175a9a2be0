Imports System.Linq
Imports NetworkMonitor

''' <summary>
''' Drives the main window through its buttons and menus against a list written to a temporary data
''' folder, then checks the rows shown, the message boxes answered and the computers.dat text saved
''' back. Each test builds a Harness, writes the list, starts the form and waits for the first
''' monitoring pass, so a row's status already reads online or offline when asserted. Every dialog
''' answer is registered on a Harness timer before the click that opens the dialog, because that
''' click blocks in a modal loop until the answer closes it.
''' </summary>
Public Class MainWindowTests

    ''' <summary>
    ''' Loopback answers ping, so this entry is expected online after the first pass; its MAC is in
    ''' the dashed form the MAC rule accepts.
    ''' </summary>
    Private Shared ReadOnly LocalHost() As String = {"127.0.0.1", "Local host", "00-23-44-12-D2-A5", "true"}
    ''' <summary>
    ''' The .invalid top-level name never resolves, so this host stays offline; "NULL" marks no MAC
    ''' and is read back as an empty field.
    ''' </summary>
    Private Shared ReadOnly NoHost() As String = {"nohost.invalid", "Nobody", "NULL", "false"}
    ''' <summary>
    ''' Ampersand and angle brackets check that the XML round trip keeps the owner text intact.
    ''' </summary>
    Private Shared ReadOnly Ampersand() As String = {"nohost.invalid", "Smith & Sons <lab>", "NULL", "false"}

    <Fact>
    Public Sub StartShowsTheSavedComputers()
        Using h As New Harness
            h.WriteList(LocalHost, NoHost)
            Dim frm As frmMain = h.Start()
            Assert.Equal("milabex - Network Monitor", frm.Text)
            ' Each row string joins the Computer, Owner and Status columns; statuses come from the
            ' pass that Start waits for.
            Assert.Equal({"127.0.0.1|Local host|online", "nohost.invalid|Nobody|offline"}, Harness.Rows(frm))
            Assert.Equal({"&File", "&Options", "&About"}, frm.MenuStrip1.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text))
        End Using
    End Sub

    <Fact>
    Public Sub FirstStartWithoutAListShowsNoComputers()
        Using h As New Harness
            ' With no computers.dat written at all, the start is expected to show an empty list
            ' rather than fail.
            Assert.Empty(Harness.Rows(h.Start()))
        End Using
    End Sub

    <Fact>
    Public Sub AddComputer()
        Using h As New Harness
            h.WriteList(LocalHost)
            Dim frm As frmMain = h.Start()
            Dim messages As New List(Of String)
            ' Read right after the first OK, since the dialog is expected to stay open when the
            ' MAC is rejected.
            Dim stayedOpen As Boolean
            h.Answer(Of frmAdd)(Sub(d)
                                    d.inpComputer.Text = "nohost.invalid"
                                    d.inpDescription.Text = "Printer"
                                    ' Colons fail the six-dash-pair rule, so the first OK raises
                                    ' exactly one message box.
                                    d.inpMAC.Text = "00:23:44:12:D2:A5"
                                    d.chkStatusAlert.Checked = True
                                    h.AnswerMessage("OK", messages)
                                    d.cmdOk.PerformClick()
                                    stayedOpen = d.Visible
                                    ' The second attempt with a dashed MAC closes the dialog and
                                    ' adds the computer as the second row.
                                    d.inpMAC.Text = "00-23-44-12-D2-A6"
                                    d.cmdOk.PerformClick()
                                End Sub)
            frm.cmdAdd.PerformClick()
            Assert.True(stayedOpen)
            Assert.Contains("invalid MAC address", Assert.Single(messages))
            Assert.Equal("nohost.invalid|Printer|offline", Harness.Rows(frm)(1))
            ' CR is stripped so the check holds whether the saved XML uses CRLF or LF line ends.
            Assert.Contains("<ip>nohost.invalid</ip>" & vbLf & "<owner>Printer</owner>" & vbLf & "<mac>00-23-44-12-D2-A6</mac>" & vbLf & "<notify>true</notify>", h.DataText().Replace(vbCr, ""))

            ' Cancel must add nothing and leave the main form enabled.
            h.Answer(Of frmAdd)(Sub(d) d.cmdCancel.PerformClick())
            frm.cmdAdd.PerformClick()
            Assert.Equal(2, Harness.Rows(frm).Length)
            Assert.True(frm.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ModifyComputer()
        Using h As New Harness
            h.WriteList(LocalHost, NoHost)
            Dim frm As frmMain = h.Start()
            Harness.SelectRow(frm, 1)
            Dim shown As String = Nothing
            h.Answer(Of frmAdd)(Sub(d)
                                    shown = d.inpComputer.Text & "|" & d.inpDescription.Text & "|" & d.inpMAC.Text
                                    d.inpDescription.Text = "Old printer"
                                    d.cmdOk.PerformClick()
                                End Sub)
            frm.cmdModify.PerformClick()
            ' The empty last field is the NULL MAC, shown as a blank MAC box.
            Assert.Equal("nohost.invalid|Nobody|", shown)
            Assert.True(frm.Enabled)
            Assert.Equal("nohost.invalid|Old printer|offline", Harness.Rows(frm)(1))
            Assert.Contains("<owner>Old printer</owner>", h.DataText())
        End Using
    End Sub

    <Fact>
    Public Sub DeleteComputerAsksFirst()
        Using h As New Harness
            h.WriteList(LocalHost, NoHost)
            Dim frm As frmMain = h.Start()
            Dim messages As New List(Of String)
            Harness.SelectRow(frm, 1)
            ' "No" must leave both the row and the saved entry in place.
            h.AnswerMessage("No", messages)
            frm.cmdDelete.PerformClick()
            Assert.Equal(2, Harness.Rows(frm).Length)
            Assert.Contains("nohost.invalid", h.DataText())

            h.AnswerMessage("Yes", messages)
            ' The context menu Delete goes through the same confirmation as the button.
            frm.DeleteToolStripMenuItem.PerformClick()
            Assert.Equal({"127.0.0.1|Local host|online"}, Harness.Rows(frm))
            Assert.DoesNotContain("nohost.invalid", h.DataText())
            ' messages(0) is the declined prompt; both prompts carry the same caption and text.
            Assert.Equal("Delete computer?: Are you sure you want to delete this computer?", messages(0))
        End Using
    End Sub

    <Fact>
    Public Sub SavedListIsReadBackWhole()
        Using h As New Harness
            h.WriteList(LocalHost, Ampersand, NoHost)
            ' saveList rewrites the file from the loaded collection and the second Start reads
            ' that file back, so the assertion covers a full save-and-load cycle.
            h.Start().saveList()
            Dim read = From c As Computer In Harness.Computers(h.Start())
                       Select String.Join("|", c.getIP, c.getOwner, c.getMac, c.getEnableAlert)
            ' The owner with & and <> survives unchanged and NULL MACs load as empty strings,
            ' while the file still holds the literal NULL.
            Assert.Equal({"127.0.0.1|Local host|00-23-44-12-D2-A5|True", "nohost.invalid|Smith & Sons <lab>||False", "nohost.invalid|Nobody||False"}, read)
            Assert.Contains("<mac>NULL</mac>", h.DataText())
        End Using
    End Sub

    <Fact>
    Public Sub RefreshListAndAbout()
        Using h As New Harness
            h.WriteList(LocalHost)
            Dim frm As frmMain = h.Start()
            ' Clearing the rows by hand checks that ToolStripMenuItem2 rebuilds them from the
            ' computers held in memory.
            frm.lstComputers.Items.Clear()
            frm.ToolStripMenuItem2.PerformClick()
            Assert.Equal({"127.0.0.1|Local host|online"}, Harness.Rows(frm))

            Dim messages As New List(Of String)
            h.AnswerMessage("OK", messages)
            frm.AboutNetworkMonitorToolStripMenuItem.PerformClick()
            Assert.StartsWith("About Network Monitor: Network Monitor is written By", Assert.Single(messages))
        End Using
    End Sub

    <Fact>
    Public Sub ClosingHidesToTheTrayAndTheExitItemsEndTheProgram()
        Using h As New Harness
            Dim frm As frmMain = h.Start()
            ' Closing is expected to hide the window, not dispose it, so the tray Open item can
            ' show it again.
            frm.Close()
            Application.DoEvents()
            Assert.False(frm.Visible)
            Assert.False(frm.IsDisposed)
            frm.OpenToolStripMenuItem.PerformClick()
            Assert.True(frm.Visible)
            frm.QuitProgramToolStripMenuItem.PerformClick()
            Assert.True(frm.IsDisposed)

            ' A fresh Start gives a new default instance, since the first was disposed by Quit.
            frm = h.Start()
            frm.ExitApplicationToolStripMenuItem.PerformClick()
            Assert.True(frm.IsDisposed)
        End Using
    End Sub

End Class
