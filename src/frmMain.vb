' Runs a tray-resident Windows Forms monitor that keeps a list of computers, pings them in the
' background and reports when their reachability changes. The list lives in the computers
' collection. It is loaded from and saved to a tag-per-line file in the per-user local application
' data folder. It is shown by rebuilding the owner-drawn list view from the collection, so after
' each rebuild row i matches collection item i+1. Timer1 counts ticks up to the chosen cycle count
' and then starts ThreadWorker, whose DoWork updates each Computer's state and alert flag off the
' UI thread; its completion handler refreshes the list and shows one balloon for all flagged
' changes. Options are stored with SaveSetting/GetSetting and mirrored in checked menu items that
' the other handlers read.
Imports System
Imports System.ComponentModel
Imports System.Threading
Imports System.IO

Public Class frmMain

    ''' <summary>
    ''' Monitored Computer objects in display order. VB Collection indexes from 1, so every lookup
    ''' by list-view index adds 1.
    ''' </summary>
    Dim computers As New Collection
    ''' <summary>
    ''' Zero-based index of the selected list row, or -1 when nothing is selected; set by the
    ''' selection and right-click handlers and read by the menu commands.
    ''' </summary>
    Dim selectedIndex As Integer
    ''' <summary>
    ''' Set to True before Application.Exit so FormClosing lets the window really close instead of
    ''' hiding it.
    ''' </summary>
    Dim exitCommandGiven As Boolean
    Dim interval As String
    ''' <summary>
    ''' cycles is how many Timer1 ticks pass between ping passes, and cycleCount counts ticks since
    ''' the last pass; both are set by loadInterval.
    ''' </summary>
    Dim cycles, cycleCount As Integer

#Region " System Management "

    Function App_Path() As String
        Return System.AppDomain.CurrentDomain.BaseDirectory()
    End Function
    Sub saveList()
        Try
            Dim sr As StreamWriter
            ' Writes one element per line in the order ip, owner, mac, notify, which readList
            ' relies on when it walks the nodes by fixed steps.
            sr = New StreamWriter(getDataDirectory() & "computers.dat")
            sr.WriteLine("<computerlist>")
            For Each tpc As Computer In computers
                sr.WriteLine("<computer>")
                sr.WriteLine("<ip>" & Security.SecurityElement.Escape(tpc.getIP()) & "</ip>")
                sr.WriteLine("<owner>" & Security.SecurityElement.Escape(tpc.getOwner()) & "</owner>")
                ' An empty MAC is written as NULL so the mac element always holds a text node,
                ' keeping readList's node count in step; readList turns NULL back into "".
                If tpc.getMac = "" Then sr.WriteLine("<mac>NULL</mac>") Else sr.WriteLine("<mac>" & tpc.getMac() & "</mac>")
                sr.WriteLine("<notify>" & IIf(tpc.getEnableAlert(), "true", "false") & "</notify>")
                sr.WriteLine("</computer>")
            Next
            sr.WriteLine("</computerlist>")
            sr.Close()
        Catch ex As Exception
            MsgBox("An error occured while saving your settings!", MsgBoxStyle.Information, "Error while saving")
        End Try
    End Sub
    ''' <summary>
    ''' Returns the data folder under local application data with a trailing backslash, creating it
    ''' on first use, or "" when it can't, in which case callers fall back to a bare file name
    ''' relative to the current directory.
    ''' </summary>
    Private Function getDataDirectory() As String


        Dim path As String
        path = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)

        If Directory.Exists(path) Then
            If Not Directory.Exists(path & "\milabex.be") Then
                Try
                    Directory.CreateDirectory(path & "\milabex.be")
                    Return path & "\milabex.be\"
                Catch ex As Exception
                    Return ""
                End Try
            Else
                Return path & "\milabex.be\"
            End If
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' Rebuilds the collection from the file that saveList writes.
    ''' </summary>
    Sub readList()

        ' The old entries are dropped before parsing, so a failed read leaves the list with only
        ' the computers read before the failure.
        computers.Clear()

        Dim xmlReader As Xml.XmlTextReader
        xmlReader = New Xml.XmlTextReader(getDataDirectory() & "computers.dat")

        Try

            ' With whitespace skipped, each Read lands on the next element start, text or end
            ' node, which is what the fixed Read counts below assume.
            xmlReader.XmlResolver = Nothing
            xmlReader.WhitespaceHandling = Xml.WhitespaceHandling.None
            ' Consumes the computerlist start tag, so each pass of the loop starts on a computer
            ' start tag.
            xmlReader.Read()

            ' For one entry the steps are: computer, ip, ip text, /ip, owner, owner text, /owner,
            ' mac, mac text, /mac, notify, notify text, then /notify and /computer at the bottom.
            ' This only holds when every element has text, as saveList's NULL placeholder ensures
            ' for mac.
            Do While xmlReader.Read

                Dim ipvalue, ownerValue, macvalue As String
                Dim notification As Boolean

                xmlReader.Read()
                xmlReader.Read()
                ipvalue = xmlReader.Value
                xmlReader.Read()
                xmlReader.Read()
                xmlReader.Read()
                ownerValue = xmlReader.Value
                xmlReader.Read()
                xmlReader.Read()
                xmlReader.Read()
                macvalue = xmlReader.Value
                If macvalue = "NULL" Then macvalue = ""
                xmlReader.Read()
                xmlReader.Read()
                xmlReader.Read()
                If xmlReader.Value = "true" Then notification = True Else notification = False

                ' At the closing computerlist tag the reads run past the end and the values are
                ' empty, so this check stops a blank entry from being added.
                If ownerValue <> "" And ipvalue <> "" Then
                    Dim newpc As New Computer(ownerValue, ipvalue)
                    newpc.setMac(macvalue)
                    newpc.enableAlert(notification)
                    computers.Add(newpc)
                End If

                xmlReader.Read()
                xmlReader.Read()

            Loop
            xmlReader.Close()

            updateList()

        Catch ex As Exception
            ' Any parse error or missing file ends the read quietly; entries already added stay in
            ' the collection.
            xmlReader.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Closing only hides the window to the tray, unless Windows is shutting down or logging off.
    ''' The exit menu items set exitCommandGiven first, and the tray icon is then removed so it
    ''' doesn't linger.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Not exitCommandGiven And e.CloseReason <> CloseReason.WindowsShutDown Then
            e.Cancel = True
            Me.Visible = False
            Me.Hide()
        Else
            NotifyIcon1.Visible = False
        End If
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A second instance flags an exit first so that FormClosing does not cancel the close and
        ' hide it in the tray.
        If AlreadyRunning() Then
            exitCommandGiven = True
            Application.Exit()
            Return
        End If
        exitCommandGiven = False
        With lstComputers
            .View = View.Details
            .GridLines = True
            .FullRowSelect = True
            .Columns.Add("", 25, HorizontalAlignment.Left)
            .Columns.Add("Computer", 120, HorizontalAlignment.Left)
            .Columns.Add("Owner", 180, HorizontalAlignment.Left)
            .Columns.Add("Status", 80, HorizontalAlignment.Left)
            .Columns.Add("Last Change", 200, HorizontalAlignment.Left)
            .Columns.Add("Alert?", 50, HorizontalAlignment.Left)
        End With

        Dim pingOfflineOnly, eventLogging, startInTray As String
        ' The stored values are the text of Booleans saved by the menu handlers ("True"/"False");
        ' the lowercase "false" default never equals "True", so a missing setting leaves the
        ' option off.
        startInTray = "" & GetSetting("Network Monitor", "Settings", "startInTray", "false")
        pingOfflineOnly = "" & GetSetting("Network Monitor", "Settings", "IntelliPing", "false")
        If pingOfflineOnly = "True" Then PingOfflineOnlyToolStripMenuItem.Checked = True
        eventLogging = "" & GetSetting("Network Monitor", "Settings", "EventLogging", "false")
        If eventLogging Then WriteToEventloggerToolStripMenuItem.Checked = True

        ' The list is loaded before loadInterval sets cycles, and a first ping pass starts right
        ' away rather than waiting for the timer.
        readList()
        loadInterval()
        updateList()
        ThreadWorker.RunWorkerAsync(computers)
        testLog()

        If startInTray = "True" Then
            StartInSystemTrayToolStripMenuItem.Checked = True
            Me.Visible = False
            Me.Hide()
        End If

    End Sub

    ''' <summary>
    ''' Mouse-button-down and set-cursor messages sent to the form itself are turned into message 0
    ''' before the base handler runs, so the form's own handling of them is skipped.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Select Case m.Msg
            Case 32 ' WM_SETCURSOR
                m.Msg = 0
            Case 513 ' WM_LBUTTONDOWN
                m.Msg = 0
        End Select
        MyBase.WndProc(m)
    End Sub
#End Region

#Region " List management "

    ''' <summary>
    ''' Rebuilds every row from the collection in order, keeping row i paired with item i+1 as the
    ''' draw handlers and menu commands expect.
    ''' </summary>
    Private Sub updateList()

        Dim selected As Integer = -1
        ' The selection is remembered by position and restored after the rebuild if that row still
        ' exists; after a delete, the row that moves into that position becomes selected.
        If lstComputers.SelectedItems.Count > 0 Then selected = lstComputers.SelectedItems.Item(0).Index

        lstComputers.Items.Clear()

        For Each tpc As Computer In computers

            With lstComputers.Items.Add("")
                .SubItems.Add(tpc.getIP)
                .SubItems.Add(tpc.getOwner)
                .SubItems.Add(IIf(tpc.getOnline, "online", "offline"))

                Dim td As DateTime = tpc.getLastChange

                ' Year 1 is DateTime's default value, meaning no change has been recorded yet, so
                ' the cell stays blank.
                If td.Year = 1 Then
                    .SubItems.Add("")
                Else
                    ' A change made today shows just HH:mm, and anything else shows
                    ' dd/MM/yyyy HH:mm.
                    If td.Date = Now.Date Then
                        ' For example, a change at 14:05 today shows as "14:05", and the same time
                        ' yesterday shows the full date before 14:05.
                        .SubItems.Add(Format(td, "HH:mm"))
                    Else
                        .SubItems.Add(Format(td, "dd/MM/yyyy HH:mm"))
                    End If
                End If

                ' The Alert column holds no text; lstComputers_DrawSubItem paints a bell there
                ' instead.
                .SubItems.Add("")

                If tpc.getOnline Then .ImageIndex = 1 Else .ImageIndex = 0
            End With
        Next
        If selected > -1 And selected < lstComputers.Items.Count Then
            lstComputers.Items.Item(selected).Selected = True
            lstComputers.Select()

        End If
    End Sub

    ''' <summary>
    ''' DefaultButton3 makes Cancel the default. The list is saved even when the user answers No.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click, cmdDelete.Click
        If selectedIndex > -1 And selectedIndex < computers.Count Then
            Dim answer As MsgBoxResult = MsgBox("Are you sure you want to delete this computer?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.DefaultButton3, "Delete computer?")
            If answer = MsgBoxResult.Yes Then
                ' Collection.Remove is 1-based, hence the +1 on the zero-based row index.
                computers.Remove(selectedIndex + 1)
                updateList()
            End If
            saveList()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' With cycles = 6, the sixth tick starts a pass and resets the count, so passes are six
        ' ticks apart. If no interval item matched in loadInterval, cycles is still 0 and a count
        ' that starts at 1 does not equal it.
        cycleCount += 1
        If cycleCount = cycles Then
            cycleCount = 0
            ' A tick that lands while a pass is still running is dropped, and the next pass waits
            ' another full cycle count.
            If Not ThreadWorker.IsBusy Then ThreadWorker.RunWorkerAsync(computers)
        End If
    End Sub

    ''' <summary>
    ''' Runs on a worker thread. It writes state straight into the shared Computer objects and
    ''' leaves the UI work to RunWorkerCompleted.
    ''' </summary>
    Private Sub ThreadWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ThreadWorker.DoWork
        ' This local copy of the collection passed by RunWorkerAsync shadows the field of the same
        ' name.
        Dim computers As Collection = e.Argument
        For Each tpc As Computer In computers
            Dim oldState As Boolean = tpc.getOnline
            Dim newState As Boolean
            Try
                If Not PingOfflineOnlyToolStripMenuItem.Checked Then
                    'pingAlways
                    newState = My.Computer.Network.Ping(tpc.getIP, 1000)
                Else
                    'pingOfflineOnly
                    newState = tpc.getOnline
                    If Not tpc.getOnline Then
                        newState = My.Computer.Network.Ping(tpc.getIP, 1000)
                    End If
                End If
                tpc.setOnline(newState)
                ' Only a change of state stamps the time, logs and raises an alert, so repeated
                ' results are silent.
                If oldState <> newState Then
                    tpc.setLastChange(Now)
                    writeLogFile(tpc.getIP, "Computer " & tpc.getIP & " (" & tpc.getOwner & ") is now " & IIf(tpc.getOnline, "online", "offline"), IIf(tpc.getOnline, log_user_online, log_user_offline))
                    If tpc.getEnableAlert Then tpc.setAlertToShow(True)
                End If
            Catch ex As Exception
                ' A ping that throws, such as for a name that can't be resolved, marks the host
                ' offline.
                newState = False
                tpc.setOnline(False)
                ' The pending alert is cleared first and then set again only if this failure is a
                ' real change from online.
                tpc.setAlertToShow(False)
                If oldState <> newState Then
                    tpc.setLastChange(Now)
                    writeLogFile(tpc.getIP, "Computer " & tpc.getIP & " (" & tpc.getOwner & ") is now " & IIf(tpc.getOnline, "online", "offline"), IIf(tpc.getOnline, log_user_online, log_user_offline))
                    If tpc.getEnableAlert Then tpc.setAlertToShow(True)
                End If
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after the pass, so it can touch the list view and tray icon.
    ''' </summary>
    Private Sub ThreadWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ThreadWorker.RunWorkerCompleted
        updateList()

        Dim msgstring As String = ""

        'collect all notifiers
        For Each tpc As Computer In computers
            ' Each flag is cleared as it is reported, so every change appears in exactly one
            ' balloon. For two changes the text is the header line followed by lines such as
            ' "owner A is offline" and "owner B is online".
            If tpc.getAlertToShow Then
                msgstring &= vbCrLf & tpc.getOwner & " is " & IIf(tpc.getOnline(), "online", "offline")
                tpc.setAlertToShow(False)
            End If
        Next
        If msgstring <> "" Then
            msgstring = "The status of the computers has changed: " & vbCrLf & msgstring
            NotifyIcon1.ShowBalloonTip(2500, "Network Monitor", msgstring, ToolTipIcon.Info)
        End If

    End Sub

#End Region

#Region " GUI "

    Private Sub lstComputers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstComputers.Click

    End Sub
    Private Sub lstComputers_columnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangedEventArgs) Handles lstComputers.ColumnWidthChanged

    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        Me.Show()
        WindowState = FormWindowState.Normal
    End Sub
    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        NotifyIcon1.Visible = False
    End Sub

    Private Sub lstComputers_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstComputers.MouseUp
        ' Right-click records the row under the selection and sets up the context menu for that
        ' computer before showing it at the mouse position.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            selectedIndex = -1
            If lstComputers.SelectedItems.Count > 0 Then selectedIndex = lstComputers.SelectedItems.Item(0).Index
            If selectedIndex > -1 Then
                ToggleFlagToolStripMenuItem.Checked = True
                Dim selectedComputer As Computer = computers.Item(selectedIndex + 1)
                ToggleFlagToolStripMenuItem.Checked = selectedComputer.getEnableAlert
                ' Wake-on-LAN is offered only when a MAC address is stored for the computer.
                If selectedComputer.getMac = "" Then mnuSendMagicPacket.Enabled = False Else mnuSendMagicPacket.Enabled = True
                ContextMenuStrip1.Show(lstComputers, New System.Drawing.Point(e.X, e.Y))
            End If
        End If
    End Sub

    Private Sub ToggleFlagToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToggleFlagToolStripMenuItem.Click
        ' Uses the selectedIndex recorded when the context menu was opened.
        Dim selectedComputer As Computer = computers.Item(selectedIndex + 1)
        selectedComputer.enableAlert(Not selectedComputer.getEnableAlert)
        ToggleFlagToolStripMenuItem.Checked = selectedComputer.getEnableAlert
        updateList()
        saveList()
    End Sub

    ''' <summary>
    ''' The dialog edits a placeholder computer. A Nothing result from getPC means nothing is added,
    ''' and the list is saved either way.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim FRM As New frmAdd
        Dim dpc As New Computer("owner", "127.0.0.1")
        FRM.setPC(dpc)
        FRM.ShowDialog(Me)
        dpc = FRM.getPC
        If dpc Is Nothing Then
            'do nothing
        Else
            computers.Add(dpc)
            updateList()
        End If
        saveList()
    End Sub

    Private Sub ModifyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModifyToolStripMenuItem.Click, cmdModify.Click
        If selectedIndex > -1 And selectedIndex < computers.Count Then
            Dim selectedComputer As Computer = computers.Item(selectedIndex + 1)
            Dim FRM As New frmAdd
            FRM.setPC(selectedComputer)
            FRM.ShowDialog(Me)
            ' The collection entry is not replaced with the returned object, so edits take effect
            ' only through the object that was passed to setPC.
            selectedComputer = FRM.getPC
            If selectedComputer Is Nothing Then
                'do nothing
            Else
                updateList()
            End If
            saveList()
        End If
    End Sub

    Private Sub chkOnlyOnline_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        updateList()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        saveList()
    End Sub

    Private Sub frmMain_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If WindowState = FormWindowState.Minimized Then

        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Visible = False
        Me.Hide()
    End Sub

    Private Sub ContextMenuStrip2_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip2.Opening

    End Sub

    Private Sub QuitProgramToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuitProgramToolStripMenuItem.Click
        exitCommandGiven = True
        Application.Exit()
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        Me.Show()
        WindowState = FormWindowState.Normal
    End Sub

    Private Sub AboutNetworkMonitorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutNetworkMonitorToolStripMenuItem.Click
        MsgBox("Network Monitor is written By Galsazo Daltavia" & vbCrLf & vbCrLf & "Copyright (c) 2009-2011   Galsazo Daltavia" & vbCrLf & vbCrLf & "Terms: this program can be used for free. No warranties are provided!", MsgBoxStyle.Information, "About Network Monitor")
    End Sub

    Private Sub ExitApplicationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitApplicationToolStripMenuItem.Click
        exitCommandGiven = True
        Application.Exit()
    End Sub

    ''' <summary>
    ''' All six interval items share this handler. It checks only the clicked item, stores its menu
    ''' text as the setting, and lets loadInterval turn that text into a tick count.
    ''' </summary>
    Private Sub interval_changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles sec5.Click, sec30.Click, sec60.Click, min5.Click, min10.Click, min30.Click
        sec5.Checked = False
        sec30.Checked = False
        sec60.Checked = False
        min5.Checked = False
        min10.Checked = False
        min30.Checked = False
        Dim miS As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        miS.Checked = True
        SaveSetting("Network Monitor", "Settings", "Interval", miS.Text)
        loadInterval()
    End Sub

    ''' <summary>
    ''' Matches the stored text against each interval item's Text, so changing an item's caption
    ''' makes older stored values match nothing.
    ''' </summary>
    Private Sub loadInterval()
        Dim timeout As String = GetSetting("Network Monitor", "Settings", "Interval", "60 Seconds")
        Dim item As ToolStripMenuItem
        sec5.Checked = False
        sec30.Checked = False
        sec60.Checked = False
        min5.Checked = False
        min10.Checked = False
        min30.Checked = False

        'checked
        Dim col As Collection = New Collection()
        col.Add(sec5)
        col.Add(sec30)
        col.Add(sec60)
        col.Add(min5)
        col.Add(min10)
        col.Add(min30)

        For Each item In col
            If item.Text = timeout Then item.Checked = True
        Next
        ' Tick counts 1, 6, 12, 60, 120 and 360 belong to the six items in order. If no item
        ' matched, cycles keeps its previous value.
        If sec5.Checked Then cycles = 1
        If sec30.Checked Then cycles = 6
        If sec60.Checked Then cycles = 12
        If min5.Checked Then cycles = 60
        If min10.Checked Then cycles = 120
        If min30.Checked Then cycles = 360
        ' Restarting the count means a new interval takes full effect from the next tick.
        cycleCount = 0
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        updateList()
    End Sub

#Region " drawing "

    ''' <summary>
    ''' Owner-drawn header: the header text is drawn with the default background, left-aligned and
    ''' vertically centred.
    ''' </summary>
    Private Sub lstComputers_DrawColumnHeader(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewColumnHeaderEventArgs) Handles lstComputers.DrawColumnHeader
        Using sf As New StringFormat
            e.DrawBackground()
            sf.Alignment = StringAlignment.Near
            sf.LineAlignment = StringAlignment.Center
            Using textFont As New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular)
                e.Graphics.DrawString(e.Header.Text, _
                                      textFont, _
                                      Brushes.Black, _
                                      e.Bounds, _
                                      sf)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Fills the row background, CornflowerBlue when selected and White otherwise; the cell
    ''' contents are left to DrawSubItem.
    ''' </summary>
    Private Sub lstComputers_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewItemEventArgs) Handles lstComputers.DrawItem 'lstComputers
        If (e.State And ListViewItemStates.Selected) <> 0 Then
            e.Graphics.FillRectangle(Brushes.CornflowerBlue, e.Bounds)
        Else
            e.Graphics.FillRectangle(Brushes.White, e.Bounds)
        End If
        e.DrawText()
    End Sub

    Private Sub lstComputers_DrawSubItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewSubItemEventArgs) Handles lstComputers.DrawSubItem
        ' Looks up the Computer by row position, which only holds because updateList builds rows
        ' in collection order.
        Dim c As Computer = computers.Item(e.ItemIndex + 1)
        Select Case e.ColumnIndex
            Case 0
                If c.getOnline Then
                    ' Image 1 marks an online host and image 0 an offline one, matching the
                    ' ImageIndex set in updateList.
                    e.Graphics.DrawImage(ImageList1.Images(1), e.SubItem.Bounds.Location)
                Else
                    e.Graphics.DrawImage(ImageList1.Images(0), e.SubItem.Bounds.Location)
                End If
            Case 5
                If c.getEnableAlert Then
                    Dim sb As Rectangle = e.SubItem.Bounds
                    Dim bellImage As Image = ImageList1.Images(4)
                    ' Centres using half the bell's width and then shifts 5 pixels left. For a
                    ' 50-pixel column and a 16-pixel image, half width is 8, (50 - 8) / 2 = 21,
                    ' and the bell is drawn at left + 16.
                    Dim ImageWidth As Integer = Int(bellImage.Width / 2)
                    Dim ImageLocationX As Integer = (sb.Right - sb.Left - ImageWidth) / 2
                    Dim ImageLocation As PointF = e.SubItem.Bounds.Location
                    ImageLocation.X = ImageLocation.X + ImageLocationX - 5
                    e.Graphics.DrawImage(bellImage, ImageLocation)
                End If
            Case Else
                Using sf As New StringFormat
                    sf.Alignment = StringAlignment.Near
                    Using textFont As New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular)
                        ' All text columns are drawn left-aligned in black, whatever the row's
                        ' selection colour.
                        e.Graphics.DrawString(e.SubItem.Text, textFont, Brushes.Black, e.Bounds, sf)
                    End Using
                End Using
        End Select
    End Sub

#End Region

    Private Sub lstComputers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstComputers.SelectedIndexChanged
        selectedIndex = -1
        If lstComputers.SelectedItems.Count > 0 Then selectedIndex = lstComputers.SelectedItems.Item(0).Index
    End Sub

    Private Sub StartInSystemTrayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartInSystemTrayToolStripMenuItem.Click
        StartInSystemTrayToolStripMenuItem.Checked = Not StartInSystemTrayToolStripMenuItem.Checked
        SaveSetting("Network Monitor", "Settings", "startInTray", StartInSystemTrayToolStripMenuItem.Checked)
    End Sub

    Dim paintedAlready As Boolean
    Private Sub frmMain_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Runs its body on the first paint only, hiding the window once at startup when the
        ' start-in-tray option is on.
        If paintedAlready Then Return
        paintedAlready = True
        If StartInSystemTrayToolStripMenuItem.Checked Then
            Me.Visible = False
            Me.Hide()
        End If
    End Sub

    Private Sub PingOfflineOnlyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PingOfflineOnlyToolStripMenuItem.Click
        PingOfflineOnlyToolStripMenuItem.Checked = Not PingOfflineOnlyToolStripMenuItem.Checked
        SaveSetting("Network Monitor", "Settings", "IntelliPing", PingOfflineOnlyToolStripMenuItem.Checked)
    End Sub

#End Region

    Private Sub mnuPingHost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPingHost.Click
        ' Opens the ping dialog modally for the computer chosen through the context menu.
        Dim selectedComputer As Computer = computers.Item(selectedIndex + 1)
        Dim frm As New frmPing
        frm.setPc(selectedComputer)
        frm.ShowDialog(Me)
        selectedComputer = Nothing
        frm = Nothing
    End Sub

    Private Sub WriteToEventloggerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WriteToEventloggerToolStripMenuItem.Click
        WriteToEventloggerToolStripMenuItem.Checked = Not WriteToEventloggerToolStripMenuItem.Checked
        SaveSetting("Network Monitor", "Settings", "EventLogging", WriteToEventloggerToolStripMenuItem.Checked)
    End Sub

    ''' <summary>
    ''' Creates the event source when event logging is on and the source is missing. Creating a
    ''' source usually needs administrative rights, and any failure is swallowed.
    ''' </summary>
    Sub testLog()
        If Not WriteToEventloggerToolStripMenuItem.Checked Then Exit Sub
        Try
            If Not EventLog.SourceExists("bvNetmon") Then
                EventLog.CreateEventSource("bvNetmon", "bvNetmon")
                Return
            End If
        Catch ex As Exception

        End Try
    End Sub

    'source is the computer ip or owner
    'message is a descriptive message
    'eventid is a Networkmonitor enumartion
    Sub writeLogFile(ByVal source As String, ByVal message As String, ByVal eventID As Integer)

        ' This is also called from the worker thread. eventID is a log_ constant of public_declares, and
        ' failures are swallowed so logging never stops a ping pass.
        If Not WriteToEventloggerToolStripMenuItem.Checked Then Exit Sub

        Try

            testLog()
            ' The bvNetmon log is opened and closed for each entry, so no handle is held between
            ' ping passes.
            Dim elog As New EventLog("bvNetmon")
            elog.Source = "bvNetmon"
            elog.WriteEntry(message, EventLogEntryType.Information, eventID)
            elog.Close()
            elog = Nothing

        Catch ex As Exception
            'do nothing
        End Try

    End Sub

    Private Sub mnuSendMagicPacket_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSendMagicPacket.Click

        ' Indexes by the row recorded when the context menu was opened, and checks the stored MAC
        ' before building the wake request.
        Dim selectedComputer As Computer = computers.Item(selectedIndex + 1)
        If selectedComputer Is Nothing Then Return

        If Not Computer.isMACvalid(selectedComputer.getMac) Then
            MsgBox("The MAC address that was set for this computer is invalid! " & vbNewLine & "Edit the settings for this computer and enter a correct MAC.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim wol As New clsWOL
        wol.macAddress = selectedComputer.getMac
        wol.wakeIt()

        MsgBox("The magic packet was sent. The requested computer should start immediately...", MsgBoxStyle.Information, "Magic Packet Sent")

    End Sub

    ''' <summary>
    ''' Among processes with this executable's name, only an instance that finds an earlier-started
    ''' one returns True. With two running, the second sees the first's earlier start time and
    ''' exits, while the first finds none earlier.
    ''' </summary>
    Private Function AlreadyRunning() As Boolean
        Dim processIndex As Integer
        ' Save the current process information.
        Dim CurThisProcess As Process = Process.GetCurrentProcess()
        ' Retrieve the process name.
        Dim CurThisProcessName As String = CurThisProcess.ProcessName
        ' Retrieve all the processes with the same name.
        Dim CurRunningProcess() As Process = Process.GetProcessesByName(CurThisProcessName)
        ' Return true if there is more than one instance of the process running.
        If CurRunningProcess.Length = 1 Then
            Return False
        Else
            For processIndex = 0 To CurRunningProcess.Length - 1
                ' The current process is in the list too, but its own start time is not earlier
                ' than itself, so it never matches. When the loop finds nothing, the function ends
                ' and returns False, the Boolean default.
                If CurRunningProcess(processIndex).StartTime < CurThisProcess.StartTime Then
                    Return True
                End If
            Next
        End If
    End Function

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub

End Class
