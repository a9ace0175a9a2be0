<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'frmMain overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ThreadWorker = New System.ComponentModel.BackgroundWorker()
        Me.lstComputers = New System.Windows.Forms.ListView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ModifyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToggleFlagToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPingHost = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSendMagicPacket = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.cmdModify = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.QuitProgramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitApplicationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PingIntervalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sec5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.sec30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.sec60 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.min5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.min10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.min30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartInSystemTrayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PingOfflineOnlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WriteToEventloggerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutNetworkMonitorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 5000
        '
        'lstComputers
        '
        Me.lstComputers.AutoArrange = False
        Me.lstComputers.FullRowSelect = True
        Me.lstComputers.GridLines = True
        Me.lstComputers.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstComputers.Location = New System.Drawing.Point(12, 31)
        Me.lstComputers.MultiSelect = False
        Me.lstComputers.Name = "lstComputers"
        Me.lstComputers.OwnerDraw = True
        Me.lstComputers.Size = New System.Drawing.Size(669, 268)
        Me.lstComputers.SmallImageList = Me.ImageList1
        Me.lstComputers.TabIndex = 0
        Me.lstComputers.UseCompatibleStateImageBehavior = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "user_silhouette.png")
        Me.ImageList1.Images.SetKeyName(1, "user.png")
        Me.ImageList1.Images.SetKeyName(2, "MISC14.ICO")
        Me.ImageList1.Images.SetKeyName(3, "MISC15.ICO")
        Me.ImageList1.Images.SetKeyName(4, "bell.png")
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModifyToolStripMenuItem, Me.DeleteToolStripMenuItem, Me.ToggleFlagToolStripMenuItem, Me.ToolStripSeparator3, Me.mnuPingHost, Me.ToolStripSeparator4, Me.mnuSendMagicPacket})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(175, 148)
        '
        'ModifyToolStripMenuItem
        '
        Me.ModifyToolStripMenuItem.Image = CType(resources.GetObject("ModifyToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ModifyToolStripMenuItem.Name = "ModifyToolStripMenuItem"
        Me.ModifyToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.ModifyToolStripMenuItem.Text = "Modify"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Image = CType(resources.GetObject("DeleteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'ToggleFlagToolStripMenuItem
        '
        Me.ToggleFlagToolStripMenuItem.CheckOnClick = True
        Me.ToggleFlagToolStripMenuItem.Image = CType(resources.GetObject("ToggleFlagToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ToggleFlagToolStripMenuItem.Name = "ToggleFlagToolStripMenuItem"
        Me.ToggleFlagToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.ToggleFlagToolStripMenuItem.Text = "Alerter Enabled"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(171, 6)
        '
        'mnuPingHost
        '
        Me.mnuPingHost.Image = CType(resources.GetObject("mnuPingHost.Image"), System.Drawing.Image)
        Me.mnuPingHost.Name = "mnuPingHost"
        Me.mnuPingHost.Size = New System.Drawing.Size(174, 22)
        Me.mnuPingHost.Text = "Ping Checker"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(171, 6)
        '
        'mnuSendMagicPacket
        '
        Me.mnuSendMagicPacket.Name = "mnuSendMagicPacket"
        Me.mnuSendMagicPacket.Size = New System.Drawing.Size(174, 22)
        Me.mnuSendMagicPacket.Text = "Send Magic Packet"
        '
        'cmdAdd
        '
        Me.cmdAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdd.Image = CType(resources.GetObject("cmdAdd.Image"), System.Drawing.Image)
        Me.cmdAdd.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdAdd.Location = New System.Drawing.Point(15, 305)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(94, 42)
        Me.cmdAdd.TabIndex = 1
        Me.cmdAdd.Text = "&Add"
        Me.cmdAdd.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'cmdModify
        '
        Me.cmdModify.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModify.Image = CType(resources.GetObject("cmdModify.Image"), System.Drawing.Image)
        Me.cmdModify.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdModify.Location = New System.Drawing.Point(115, 305)
        Me.cmdModify.Name = "cmdModify"
        Me.cmdModify.Size = New System.Drawing.Size(94, 42)
        Me.cmdModify.TabIndex = 2
        Me.cmdModify.Text = "&Modify"
        Me.cmdModify.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdModify.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdModify.UseVisualStyleBackColor = True
        '
        'cmdDelete
        '
        Me.cmdDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.Image = CType(resources.GetObject("cmdDelete.Image"), System.Drawing.Image)
        Me.cmdDelete.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdDelete.Location = New System.Drawing.Point(215, 305)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(94, 42)
        Me.cmdDelete.TabIndex = 3
        Me.cmdDelete.Text = "&Delete"
        Me.cmdDelete.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.BalloonTipText = "fff"
        Me.NotifyIcon1.BalloonTipTitle = "fff"
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip2
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.ToolStripMenuItem1, Me.QuitProgramToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(198, 54)
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.OpenToolStripMenuItem.Text = "&Open Network Monitor"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(194, 6)
        '
        'QuitProgramToolStripMenuItem
        '
        Me.QuitProgramToolStripMenuItem.Name = "QuitProgramToolStripMenuItem"
        Me.QuitProgramToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.QuitProgramToolStripMenuItem.Text = "&Exit Program"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(692, 24)
        Me.MenuStrip1.TabIndex = 4
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripSeparator2, Me.ExitApplicationToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(199, 22)
        Me.ToolStripMenuItem2.Text = "Refresh List"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(196, 6)
        '
        'ExitApplicationToolStripMenuItem
        '
        Me.ExitApplicationToolStripMenuItem.Name = "ExitApplicationToolStripMenuItem"
        Me.ExitApplicationToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.ExitApplicationToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.ExitApplicationToolStripMenuItem.Text = "&Exit Application"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PingIntervalToolStripMenuItem, Me.StartInSystemTrayToolStripMenuItem, Me.PingOfflineOnlyToolStripMenuItem, Me.WriteToEventloggerToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.OptionsToolStripMenuItem.Text = "&Options"
        '
        'PingIntervalToolStripMenuItem
        '
        Me.PingIntervalToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sec5, Me.sec30, Me.sec60, Me.ToolStripSeparator1, Me.min5, Me.min10, Me.min30})
        Me.PingIntervalToolStripMenuItem.Name = "PingIntervalToolStripMenuItem"
        Me.PingIntervalToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.PingIntervalToolStripMenuItem.Text = "&Ping Interval"
        '
        'sec5
        '
        Me.sec5.Name = "sec5"
        Me.sec5.Size = New System.Drawing.Size(133, 22)
        Me.sec5.Text = "5 Seconds"
        '
        'sec30
        '
        Me.sec30.Name = "sec30"
        Me.sec30.Size = New System.Drawing.Size(133, 22)
        Me.sec30.Text = "30 Seconds"
        '
        'sec60
        '
        Me.sec60.Name = "sec60"
        Me.sec60.Size = New System.Drawing.Size(133, 22)
        Me.sec60.Text = "60 Seconds"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(130, 6)
        '
        'min5
        '
        Me.min5.Name = "min5"
        Me.min5.Size = New System.Drawing.Size(133, 22)
        Me.min5.Text = "5 Minutes"
        '
        'min10
        '
        Me.min10.Name = "min10"
        Me.min10.Size = New System.Drawing.Size(133, 22)
        Me.min10.Text = "10 Minutes"
        '
        'min30
        '
        Me.min30.Name = "min30"
        Me.min30.Size = New System.Drawing.Size(133, 22)
        Me.min30.Text = "30 Minutes"
        '
        'StartInSystemTrayToolStripMenuItem
        '
        Me.StartInSystemTrayToolStripMenuItem.Name = "StartInSystemTrayToolStripMenuItem"
        Me.StartInSystemTrayToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.StartInSystemTrayToolStripMenuItem.Text = "&Start Minimized"
        '
        'PingOfflineOnlyToolStripMenuItem
        '
        Me.PingOfflineOnlyToolStripMenuItem.Name = "PingOfflineOnlyToolStripMenuItem"
        Me.PingOfflineOnlyToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.PingOfflineOnlyToolStripMenuItem.Text = "Ping Offline Only"
        '
        'WriteToEventloggerToolStripMenuItem
        '
        Me.WriteToEventloggerToolStripMenuItem.Name = "WriteToEventloggerToolStripMenuItem"
        Me.WriteToEventloggerToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.WriteToEventloggerToolStripMenuItem.Text = "Write to eventlogger"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutNetworkMonitorToolStripMenuItem})
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.AboutToolStripMenuItem.Text = "&About"
        '
        'AboutNetworkMonitorToolStripMenuItem
        '
        Me.AboutNetworkMonitorToolStripMenuItem.Image = CType(resources.GetObject("AboutNetworkMonitorToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AboutNetworkMonitorToolStripMenuItem.Name = "AboutNetworkMonitorToolStripMenuItem"
        Me.AboutNetworkMonitorToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.AboutNetworkMonitorToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.AboutNetworkMonitorToolStripMenuItem.Text = "About Network Monitor"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(692, 359)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdModify)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.lstComputers)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "milabex - Network Monitor"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ThreadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents lstComputers As System.Windows.Forms.ListView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdModify As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ModifyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToggleFlagToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents QuitProgramToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitApplicationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PingIntervalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sec5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sec30 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sec60 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents min5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents min10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutNetworkMonitorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents min30 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StartInSystemTrayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PingOfflineOnlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuPingHost As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WriteToEventloggerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSendMagicPacket As System.Windows.Forms.ToolStripMenuItem

End Class
