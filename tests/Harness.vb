Imports System.IO
Imports System.Linq
Imports System.Threading
Imports NetworkMonitor

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Gives a test its own data and event-log folders and the main form as the program makes it: the
''' default instance, which frmPing also writes its log through. Answers the dialogs and message
''' boxes that the handlers open, and deletes the options the test set.
''' </summary>
Public Class Harness
    Implements IDisposable

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "netmon-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly DataFile As String = Path.Combine(Folder, "milabex.be", "computers.dat")
    Public ReadOnly OptionsSet As New List(Of String)

    Public Sub New()
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Folder)
        Environment.SetEnvironmentVariable("MONO_EVENTLOG_TYPE", "local:" & Path.Combine(Folder, "eventlog"))
    End Sub

    ''' <summary>
    ''' Writes computers.dat in the layout saveList writes; each entry is ip, owner, mac, notify.
    ''' </summary>
    Public Sub WriteList(ParamArray entries()() As String)
        Directory.CreateDirectory(Path.GetDirectoryName(DataFile))
        Dim list = <computerlist>
                       <%= From e In entries Select <computer><ip><%= e(0) %></ip><owner><%= e(1) %></owner><mac><%= e(2) %></mac><notify><%= e(3) %></notify></computer> %>
                   </computerlist>
        File.WriteAllText(DataFile, list.ToString())
    End Sub

    Public Function DataText() As String
        Return File.ReadAllText(DataFile)
    End Function

    ''' <summary>
    ''' Shows a new main form and waits for the monitoring pass that its Load starts.
    ''' </summary>
    Public Function Start() As frmMain
        Global.NetworkMonitor.My.MyProject.Forms.frmMain = Nothing
        Dim frm As frmMain = Global.NetworkMonitor.My.MyProject.Forms.frmMain
        frm.Show()
        WaitForPass(frm)
        Return frm
    End Function

    Public Shared Sub WaitForPass(ByVal frm As frmMain)
        Pump(Function() Not frm.ThreadWorker.IsBusy)
    End Sub

    ''' <summary>
    ''' Runs one monitoring pass as Timer1 starts it.
    ''' </summary>
    Public Shared Sub Pass(ByVal frm As frmMain)
        frm.ThreadWorker.RunWorkerAsync(Computers(frm))
        WaitForPass(frm)
    End Sub

    Public Shared Sub Pump(ByVal done As Func(Of Boolean))
        Dim deadline As DateTime = Now.AddSeconds(20)
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop Until done() OrElse Now > deadline
        Application.DoEvents()
        Assert.True(done(), "timed out")
    End Sub

    Public Shared Function Computers(ByVal frm As frmMain) As Collection
        Return CType(GetType(frmMain).GetField("computers", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm), Collection)
    End Function

    ''' <summary>
    ''' Each row's Computer, Owner and Status columns.
    ''' </summary>
    Public Shared Function Rows(ByVal frm As frmMain) As String()
        Return (From item As ListViewItem In frm.lstComputers.Items
                Select String.Join("|", From s As ListViewItem.ListViewSubItem In item.SubItems Skip 1 Take 3 Select s.Text)).ToArray()
    End Function

    Public Shared Sub SelectRow(ByVal frm As frmMain, ByVal index As Integer)
        frm.lstComputers.Items(index).Selected = True
        Application.DoEvents()
    End Sub

    Public Shared Function Balloons() As String()
        Return (From f As Form In Application.OpenForms Where f.GetType().Name = "BalloonWindow" AndAlso f.Visible Select f.Text).ToArray()
    End Function

    ''' <summary>
    ''' Runs answer on the first open form that pick accepts, from a timer that ticks inside the
    ''' modal loop that the handler under test opens.
    ''' </summary>
    Public Sub Answer(ByVal pick As Func(Of Form, Boolean), ByVal answer As Action(Of Form))
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim found = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso pick(f))
                                   If found Is Nothing Then Return
                                   timer.Stop()
                                   answer(found)
                               End Sub
        timer.Start()
    End Sub

    Public Sub Answer(Of T As Form)(ByVal answer As Action(Of T))
        Me.Answer(Function(f) TypeOf f Is T, Sub(f) answer(CType(f, T)))
    End Sub

    ''' <summary>
    ''' Runs the Ping Checker on the selected row through its dialog and returns the result shown.
    ''' </summary>
    Public Function CheckPing(ByVal frm As frmMain) As String
        Dim result As String = Nothing
        Answer(Of frmPing)(Sub(d)
                               d.cmdPing.PerformClick()
                               Pump(Function() Not d.Pinger.IsBusy)
                               result = d.lblResult.Text
                               d.cmdClose.PerformClick()
                           End Sub)
        frm.mnuPingHost.PerformClick()
        Assert.True(frm.Enabled)
        Return result
    End Function

    ''' <summary>
    ''' Answers the next message box with the button named, and records its caption and text.
    ''' </summary>
    Public Sub AnswerMessage(ByVal button As String, ByVal seen As List(Of String))
        Me.Answer(Function(f) f.GetType().Name = "MessageBoxForm",
                  Sub(f)
                      seen.Add(f.Text & ": " & CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                      f.Controls.OfType(Of Button)().First(Function(b) b.Text = button).PerformClick()
                  End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Global.NetworkMonitor.My.MyProject.Forms.frmMain = Nothing
        For Each key As String In OptionsSet
            DeleteSetting("Network Monitor", "Settings", key)
        Next
        Try
            Directory.Delete(Folder, True)
        Catch ex As IOException
        End Try
    End Sub
End Class
