''' <summary>
''' The monitoring jobs of Form1, on real files in a temporary folder. Form1 is made but not shown,
''' so Form1_Load and its licence check never run; each test does only what Form1_Load does after
''' that check, then works through the form's own controls and handlers. The watchers raise their
''' events through SynchronizingObject = Form1, so the tests pump messages while they wait.
''' </summary>
Public Class MonitorTests
    Implements IDisposable

    Private ReadOnly f As New Form1()
    Private ReadOnly root As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly culture As CultureInfo = Thread.CurrentThread.CurrentCulture

    Public Sub New()
        ' The watchers post their events to the form, which needs a handle for that.
        Dim handle = f.Handle
        Directory.CreateDirectory(Path.Combine(root, "sub"))
        f.TextBox1.Text = root
        Dim filters = {"*.exe", "*.bat", "*.com", "*.cmd", "*.reg", "*.scr", "*.vbs"}
        For i = 0 To 6
            Watchers()(i).Path = f.TextBox1.Text
            Watchers()(i).Filter = filters(i)
            Watchers()(i).EnableRaisingEvents = False
        Next
        File.Delete(LogFile())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each watcher In Watchers()
            watcher.EnableRaisingEvents = False
        Next
        f.Dispose()
        Directory.Delete(root, True)
        File.Delete(LogFile())
        Thread.CurrentThread.CurrentCulture = culture
    End Sub

    <Fact>
    Public Sub NewAndRenamedFilesOfWatchedTypesAreDeletedAndLogged()
        ' zh-CN writes a date with slashes (2026/12/15); the log file's name must hold none.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("zh-CN")
        Dim renamed = Path.Combine(root, "old.vbs")
        Dim suspect = Path.Combine(root, "sub", "d.scr")
        File.WriteAllText(Path.Combine(root, "old.txt"), "x")
        File.WriteAllText(suspect, "x")
        ClickButton1(DialogResult.Yes)
        Assert.Equal("停止软件", f.Button1.Text)

        Dim exe = Path.Combine(root, "a.exe")
        Dim bat = Path.Combine(root, "sub", "b.bat")
        Dim txt = Path.Combine(root, "c.txt")
        File.WriteAllText(exe, "x")
        File.WriteAllText(bat, "x")
        File.WriteAllText(txt, "x")
        File.Move(Path.Combine(root, "old.txt"), renamed)
        ' Mono's watcher on Linux reports a rename as Deleted and Created, so the Renamed event
        ' that Windows raises is raised here as the watcher would.
        Raise(f.File6, "OnRenamed", New RenamedEventArgs(WatcherChangeTypes.Renamed, root, Path.Combine("sub", "d.scr"), Path.Combine("sub", "d.txt")))

        Assert.True(WaitFor(Function() Not File.Exists(exe) AndAlso Not File.Exists(bat) AndAlso Not File.Exists(renamed) AndAlso Not File.Exists(suspect), 10))
        Assert.True(File.Exists(txt))
        Dim log = File.ReadAllLines(LogFile())
        For Each deleted In {exe, bat, renamed, suspect}
            Assert.Single(log, Function(line) line.EndsWith(vbTab & "删除" & deleted))
        Next
        Assert.Contains("新创建 " & exe & "已被删除 ", f.txtlog.Text)
        Assert.Contains("新创建 " & bat & "已被删除 ", f.txtlog.Text)
        Assert.Contains("可疑文件 " & suspect & "已被删除 ", f.txtlog.Text)
    End Sub

    <Fact>
    Public Sub MonitoringIsOffWhenAnsweredNoAndWhenStopped()
        ClickButton1(DialogResult.No)
        Assert.Equal("启动软件监控功能", f.Button1.Text)
        Assert.All(Watchers(), Sub(watcher) Assert.False(watcher.EnableRaisingEvents))

        ClickButton1(DialogResult.Yes)
        Assert.All(Watchers(), Sub(watcher) Assert.True(watcher.EnableRaisingEvents))
        ClickButton1(DialogResult.Yes)
        Assert.Equal("启动软件监控功能", f.Button1.Text)
        Assert.Equal("本软件目前处于停止状态！", f.txtlog.Text)
        Assert.All(Watchers(), Sub(watcher) Assert.False(watcher.EnableRaisingEvents))
        Dim exe = Path.Combine(root, "a.exe")
        File.WriteAllText(exe, "x")
        WaitFor(Function() False, 1)
        Assert.True(File.Exists(exe))
    End Sub

    <Fact>
    Public Sub DeleteAndLogBoxesGateTheirSteps()
        ClickButton1(DialogResult.Yes)
        f.chk3.Checked = False
        Dim unlogged = Path.Combine(root, "a.com")
        File.WriteAllText(unlogged, "x")
        Assert.True(WaitFor(Function() Not File.Exists(unlogged), 10))
        Assert.False(File.Exists(LogFile()))

        f.chk2.Checked = False
        f.chk3.Checked = True
        Dim kept = Path.Combine(root, "b.exe")
        File.WriteAllText(kept, "x")
        WaitFor(Function() False, 1)
        Assert.True(File.Exists(kept))
        Assert.False(File.Exists(LogFile()))
    End Sub

    <Fact>
    Public Sub ViewLogWithNoLogTodaySaysSo()
        Dim answer As New MessageBoxAnswer(DialogResult.OK)
        Raise(f.LinkLabel1, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(f.LinkLabel1.Links(0)))
        Assert.Equal("今天暂无日志,服务器运行稳定!", answer.Message)
    End Sub

    Private Function Watchers() As IO.FileSystemWatcher()
        Return {f.File1, f.File2, f.File3, f.File4, f.File5, f.File6, f.File7}
    End Function

    ' The path the handlers write, built the same way.
    Private Shared Function LogFile() As String
        Return Application.StartupPath & "\log\" & Format(Today, "yyyy-M-d") & ".txt"
    End Function

    Private Sub ClickButton1(result As DialogResult)
        Dim answer As New MessageBoxAnswer(result)
        Raise(f.Button1, "OnClick", EventArgs.Empty)
    End Sub

    ' Raises a control's or watcher's event as a click or the file system would, through the
    ' handlers that Form1 joined to it.
    Friend Shared Sub Raise(source As Object, onEvent As String, e As EventArgs)
        source.GetType().GetMethod(onEvent, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(source, {e})
    End Sub

    Private Shared Function WaitFor(condition As Func(Of Boolean), seconds As Integer) As Boolean
        Dim until = Now.AddSeconds(seconds)
        Do Until condition() OrElse Now > until
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return condition()
    End Function
End Class
