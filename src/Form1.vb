' Runs a form that checks rows in a SQL Server table at start-up and then watches a folder tree,
' deleting any newly created or renamed file with one of seven executable or script extensions.
' Form1_Load queries the servershama table and may close the program. If it continues, it points
' seven watchers at the path in TextBox1, gives each one extension, and leaves them all disabled.
' Button1 switches all seven on or off and uses its own caption as the on/off state. When chk2 is
' checked, each Created and Renamed handler deletes the file named by the event, writes a line to
' a per-day log file first when chk3 is checked, and appends a line to txtlog.
Imports System.Data.SqlClient '加载引用命名空间'
Imports System.Net '加载IP地址'
Public Class Form1

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化
    End Sub

    ''' <summary>
    ''' Only Form1_Load reads this, and it assigns the value to sqlConn just before opening the
    ''' connection.
    ''' </summary>
    Dim connectionString As String = "User ID=<db-user>;password=<db-password>;Initial Catalog=<database>;Data Source=db.vendor.example"
    ''' <summary>
    ''' The connection is held as a field, but it is opened and closed only inside Form1_Load, and
    ''' no other method in this class uses it.
    ''' </summary>
    Dim sqlConn As New SqlConnection()
    ''' <summary>
    ''' End stops the process at once, so the form's closing events do not run and the watchers stop
    ''' along with the process.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        End
    End Sub

    ''' <summary>
    ''' The order is fixed: the database checks run first and can end start-up, then a remote
    ''' picture is loaded, then the watchers are configured. Because of this, the watchers are set
    ''' up only when both queries succeed.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            sqlConn.ConnectionString = connectionString
            sqlConn.Open()
            Dim dsMdi As New DataSet()
            ' Only the number of rows matters here; no column of the returned rows is read
            ' afterwards.
            Dim sqlQuery As String = "select * from servershama where shouquan='1'"
            Dim sqlAdapter As New SqlDataAdapter(sqlQuery, sqlConn)
            sqlAdapter.Fill(dsMdi)
            ' With zero matching rows, the Else branch shows a message, opens a web page and
            ' closes the form.
            If dsMdi.Tables(0).Rows.Count > 0 Then
                Try
                    ' Fill executes this statement. It has no WHERE clause, so each start raises
                    ' shu by one on every row of the table; a row holding 4 becomes 5. An UPDATE
                    ' returns no result set, so dsMdi gains nothing, and the empty Catch lets
                    ' start-up go on even if the update fails.
                    sqlQuery = "update servershama set shu=shu + 1"
                    sqlAdapter = New SqlDataAdapter(sqlQuery, sqlConn)
                    sqlAdapter.Fill(dsMdi)
                    sqlAdapter.Dispose()
                Catch ex As Exception
                End Try
            Else : MsgBox("该版本软件已停用，请登录<<星辰网络 www.vendor.example>>下载新版本使用！", 64, "提示")
                ' Process.Start hands the address to the shell, which opens it in the default
                ' browser before the form is closed.
                Process.Start("http://www.vendor.example")
                Me.Close()
                Application.Exit()
            End If
            '检测更新程序'
            Dim dsupdate As New DataSet()
            ' This check is independent of the one above. A row with shengji set to '1' only shows
            ' a notice, and start-up continues either way.
            Dim sqlqueryupdate As String = "select * from servershama where shengji='1'"
            Dim sqldataadapterupdate As New SqlDataAdapter(sqlqueryupdate, sqlConn)
            sqldataadapterupdate.Fill(dsupdate)
            If dsupdate.Tables(0).Rows.Count > 0 Then
                MsgBox("服务器杀马工具已有新版本发布，可登录《星辰网络 www.vendor.example 》下载使用！", MsgBoxStyle.Information, "提示")
            End If
            ' The connection is closed only on this success path, after both queries have run.
            sqlConn.Close()
        Catch exp As Exception
            ' Any exception from opening, querying or filling ends up here, for example when the
            ' server cannot be reached. Exit Sub keeps the picture and watcher setup below from
            ' running.
            MsgBox("网络连接出错，请重新打开再试！", 64, "提示")
            Me.Close()
            Application.Exit()
            Exit Sub
        End Try
        '域名解析'
        Dim rootIP As System.Net.IPAddress() = System.Net.Dns.GetHostByName(System.Net.Dns.GetHostName()).AddressList
        For i As Integer = 0 To UBound(rootIP)
            If rootIP(0).ToString() <> "203.0.113.62" And rootIP(0).ToString() <> "192.168.99.60" Then
            End If
        Next

        '加载网络图片'
        Dim req As WebRequest = WebRequest.Create("http://img.vendor.example/pic/shama.jpg")
        ' These lines run after the Try block has ended, so an exception from the request, or from
        ' reading the response as an image, is not handled inside this method.
        Dim res As WebResponse = req.GetResponse()
        Dim pic As New Bitmap(res.GetResponseStream())
        PictureBox2.Image = pic
        ' All seven watchers take TextBox1's text as it stands at load. Path is set nowhere else,
        ' so editing TextBox1 later does not move them.
        Me.File1.Path = TextBox1.Text
        Me.File2.Path = TextBox1.Text
        Me.File3.Path = TextBox1.Text
        Me.File4.Path = TextBox1.Text
        Me.File5.Path = TextBox1.Text
        Me.File6.Path = TextBox1.Text
        Me.File7.Path = TextBox1.Text
        ' Each watcher takes a single extension pattern, so seven watchers cover seven extensions.
        ' Adding an extension means adding a watcher together with its own Created and Renamed
        ' handlers.
        Me.File1.Filter = "*.exe"
        Me.File2.Filter = "*.bat"
        Me.File3.Filter = "*.com"
        Me.File4.Filter = "*.cmd"
        Me.File5.Filter = "*.reg"
        Me.File6.Filter = "*.scr"
        Me.File7.Filter = "*.vbs"

        '初始化系统为停止状态'
        Me.File1.EnableRaisingEvents = False
        Me.File2.EnableRaisingEvents = False
        Me.File3.EnableRaisingEvents = False
        Me.File4.EnableRaisingEvents = False
        Me.File5.EnableRaisingEvents = False
        Me.File6.EnableRaisingEvents = False
        Me.File7.EnableRaisingEvents = False
        ' With subdirectories included, a matching file at any depth below the path raises events,
        ' not just files directly in the folder.
        Me.File1.IncludeSubdirectories = True
        Me.File2.IncludeSubdirectories = True
        Me.File3.IncludeSubdirectories = True
        Me.File4.IncludeSubdirectories = True
        Me.File5.IncludeSubdirectories = True
        Me.File6.IncludeSubdirectories = True
        Me.File7.IncludeSubdirectories = True
        ' This text is the same as the text Button1_Click writes when it stops the watchers, so
        ' the box reads the same before the first start as after a stop.
        txtlog.Text = "本软件目前处于停止状态！"
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' This path must match the one built in the Created and Renamed handlers. The file name is
        ' Today in the fixed form yyyy-M-d, which holds no slash in any culture, so there is one
        ' log file per day.
        If IO.File.Exists(Application.StartupPath & "\log\" & Format(Today, "yyyy-M-d") & ".txt") = True Then
            ' The shell opens the log in whatever program is associated with .txt files.
            System.Diagnostics.Process.Start(Application.StartupPath & "\log\" & Format(Today, "yyyy-M-d") & ".txt")
        Else
            ' This message appears when no file exists for today, including when chk3 was off and
            ' nothing was logged.
            MsgBox("今天暂无日志,服务器运行稳定!", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    ''' <summary>
    ''' The four Changed handlers are empty, so edits to an existing file lead to nothing; only
    ''' creation and renaming lead to deletion.
    ''' </summary>
    Private Sub File1_Changed(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles File1.Changed
    End Sub

    ''' <summary>
    ''' This handler deletes new files matching File1's *.exe filter. The seven Created handlers
    ''' repeat the same steps and differ only in their watcher, so a change to one has to be made to
    ''' all seven.
    ''' </summary>
    Private Sub File1_Created(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles File1.Created
        ' chk2 gates the whole action. chk3 only adds the log line, so with chk2 off nothing is
        ' logged or deleted even when chk3 is checked.
        If chk2.Checked = True Then
            Try
                If chk3.Checked = True Then
                    ' Logging and deletion share one Try, and the log line is written first. If
                    ' the log write throws, the file is not deleted, while a failed delete still
                    ' leaves its log entry. The log folder is made again if it is missing, and
                    ' FileMode.Append creates the day's file.
                    IO.Directory.CreateDirectory(Application.StartupPath & "\log")
                    ' Today is read again for each event, so an event after midnight starts a new
                    ' day's file.
                    Dim fs As New System.IO.FileStream(Application.StartupPath & "\log\" & Format(Today, "yyyy-M-d") & ".txt", System.IO.FileMode.Append)
                    Dim sw As New System.IO.StreamWriter(fs)
                    ' vbTab separates the timestamp from the path, giving one tab-separated line
                    ' per deletion.
                    sw.WriteLine(Now & vbTab & "删除" & e.FullPath)
                    sw.Close()
                    fs.Close()
                End If
                ' A delete that throws, for example on a file still held open by its writer, jumps
                ' to the empty Catch. No txtlog line is then added, and the event is not retried.
                IO.File.Delete(e.FullPath)
                ' vbCr separates entries in txtlog, and this text keeps growing for as long as
                ' the form is open.
                txtlog.Text = txtlog.Text & "新创建 " & e.FullPath & "已被删除 " & vbCr
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Empty like the other Changed handlers, so *.com files are acted on only when created or
    ''' renamed.
    ''' </summary>
    Private Sub File3_Changed(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles File3.Changed
    End Sub
    ''' <summary>
    ''' Same steps as File1_Created, applied to *.com files from File3.
    ''' </summary>
    Private Sub File3_Created(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles File3.Created
        If chk2.Checked = True Then
            Try
                If chk3.Checked = True Then
                    IO.Directory.CreateDirectory(Application.StartupPath & "\log")
                    Dim fs As New System.IO.FileStream(Application.StartupPath & "\log\" & Format(Today, "yyyy-M-d") & ".txt", System.IO.FileMode.Append)
                    Dim sw As New System.IO.StreamWriter(fs)
                    sw.WriteLine(Now & vbTab & "删除" & e.FullPath)
                    sw.Close()
                    fs.Close()
                End If
                IO.File.Delete(e.FullPath)
                txtlog.Text = txtlog.Text & "新创建 " & e.FullPath & "已被删除 " & vbCr
            Catch ex As Exception
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Same steps as File1_Created, applied to *.bat files from File2.
    ''' </summary>
    Private Sub File2_Created(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles File2.Created
        If chk2.Checked = True Then
            Try
                If chk3.Checked = True Then
                    IO.Directory.CreateDirectory(Application.StartupPath & "\log")
                    Dim fs As New System.IO.FileStream(Application.StartupPath & "\log\" & Format(Today, "yyyy-M-d") & ".txt", System.IO.FileMode.Append)
                    Dim sw As New System.IO.StreamWriter(fs)
                    sw.WriteLine(Now & vbTab & "删除" & e.FullPath)
                    sw.Close()
                    fs.Close()
                End If
                IO.File.Delete(e.FullPath)
                txtlog.Text = txtlog.Text & "新创建 " & e.FullPath & "已被删除 " & vbCr
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same steps as File1_Created, applied to *.cmd files from File4.
    ''' </summary>
    Private Sub File4_Created(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles File4.Created
        If chk2.Checked = True Then
            Try
                If chk3.Checked = True Then
                    IO.Directory.CreateDirectory(Application.StartupPath & "\log")
                    Dim fs As New System.IO.FileStream(Application.StartupPath & "\log\" & Format(Today, "yyyy-M-d") & ".txt", System.IO.FileMode.Append)
                    Dim sw As New System.IO.StreamWriter(fs)
                    sw.WriteLine(Now & vbTab & "删除" & e.FullPath)
                    sw.Close()
                    fs.Close()
                End If
                IO.File.Delete(e.FullPath)
                txtlog.Text = txtlog.Text & "新创建 " & e.FullPath & "已被删除 " & vbCr
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same steps as File1_Created, applied to *.reg files from File5.
    ''' </summary>
    Private Sub File5_Created(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles File5.Created
        If chk2.Checked = True Then
            Try
                If chk3.Checked = True Then
                    IO.Directory.CreateDirectory(Application.StartupPath & "\log")
                    Dim fs As New System.IO.FileStream(Application.StartupPath & "\log\" & Format(Today, "yyyy-M-d") & ".txt", System.IO.FileMode.Append)
                    Dim sw As New System.IO.StreamWriter(fs)
                    sw.WriteLine(Now & vbTab & "删除" & e.FullPath)
                    sw.Close()
                    fs.Close()
                End If
                IO.File.Delete(e.FullPath)
                txtlog.Text = txtlog.Text & "新创建 " & e.FullPath & "已被删除 " & vbCr
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same steps as File1_Created, applied to *.scr files from File6.
    ''' </summary>
    Private Sub File6_Created(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles File6.Created
        If chk2.Checked = True Then
            Try
                If chk3.Checked = True Then
                    IO.Directory.CreateDirectory(Application.StartupPath & "\log")
                    Dim fs As New System.IO.FileStream(Application.StartupPath & "\log\" & Format(Today, "yyyy-M-d") & ".txt", System.IO.FileMode.Append)
                    Dim sw As New System.IO.StreamWriter(fs)
                    sw.WriteLine(Now & vbTab & "删除" & e.FullPath)
                    sw.Close()
                    fs.Close()
                End If
                IO.File.Delete(e.FullPath)
                txtlog.Text = txtlog.Text & "新创建 " & e.FullPath & "已被删除 " & vbCr
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same steps as File1_Created, applied to *.vbs files from File7.
    ''' </summary>
    Private Sub File7_Created(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles File7.Created
        If chk2.Checked = True Then
            Try
                If chk3.Checked = True Then
                    IO.Directory.CreateDirectory(Application.StartupPath & "\log")
                    Dim fs As New System.IO.FileStream(Application.StartupPath & "\log\" & Format(Today, "yyyy-M-d") & ".txt", System.IO.FileMode.Append)
                    Dim sw As New System.IO.StreamWriter(fs)
                    sw.WriteLine(Now & vbTab & "删除" & e.FullPath)
                    sw.Close()
                    fs.Close()
                End If
                IO.File.Delete(e.FullPath)
                txtlog.Text = txtlog.Text & "新创建 " & e.FullPath & "已被删除 " & vbCr
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The button's caption is the only record of whether monitoring is on. The Yes path sets it to
    ''' the stop caption, and the stop path sets it back to the start caption.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The caption has to match this literal exactly. Any other caption, whatever its source,
        ' falls to the stop branch.
        If Button1.Text = "启动软件监控功能" Then
            ' Only Yes starts the watchers.
            Dim answer As MsgBoxResult = MsgBox("启动软件会强行删除新写入的exe类文件或更改这类文件的权限，因此，请您在操作系统正常情况下启用本软件，" _
                                             & vbLf & "同时关闭系统自动装补丁或自动升级软件的程序，请您确认后再选择，另外本版本须在运行状态下才会工作，" _
                                             & vbLf & "关闭软件后监控无效。", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation, "提示")
            ' Any answer other than Yes leaves the caption and all watchers as they were.
            If answer = MsgBoxResult.Yes Then
                Button1.Text = "停止软件"
                File1.EnableRaisingEvents = True
                File2.EnableRaisingEvents = True
                File3.EnableRaisingEvents = True
                File4.EnableRaisingEvents = True
                File5.EnableRaisingEvents = True
                File6.EnableRaisingEvents = True
                File7.EnableRaisingEvents = True
                ' The text is assigned rather than appended, so starting clears every deletion
                ' line listed before.
                txtlog.Text = Now & "软件成功启动监控！"
            Else
            End If
        Else : Button1.Text = "启动软件监控功能"
            ' Disabling only stops events. Path, filter and subdirectory settings stay in place,
            ' so the next start watches the same tree again.
            File1.EnableRaisingEvents = False
            File2.EnableRaisingEvents = False
            File3.EnableRaisingEvents = False
            File4.EnableRaisingEvents = False
            File5.EnableRaisingEvents = False
            File6.EnableRaisingEvents = False
            File7.EnableRaisingEvents = False
            txtlog.Text = "本软件目前处于停止状态！"
        End If
    End Sub

    ''' <summary>
    ''' The shell opens this address in the default browser, the same address used by LinkLabel2 and
    ''' PictureBox2.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Process.Start("http://www.vendor.example")
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Process.Start("http://www.vendor.example")
    End Sub
    '修改文件名监控'
    Private Sub File1_Renamed(ByVal sender As Object, ByVal e As System.IO.RenamedEventArgs) Handles File1.Renamed
        ' For a rename, e.FullPath holds the new name, so the file is deleted under the name it
        ' was renamed to. The log line is the same as in the Created handlers, and only the txtlog
        ' wording differs.
        If chk2.Checked = True Then
            Try
                If chk3.Checked = True Then
                    IO.Directory.CreateDirectory(Application.StartupPath & "\log")
                    Dim fs As New System.IO.FileStream(Application.StartupPath & "\log\" & Format(Today, "yyyy-M-d") & ".txt", System.IO.FileMode.Append)
                    Dim sw As New System.IO.StreamWriter(fs)
                    sw.WriteLine(Now & vbTab & "删除" & e.FullPath)
                    sw.Close()
                    fs.Close()
                End If
                IO.File.Delete(e.FullPath)
                txtlog.Text = txtlog.Text & "可疑文件 " & e.FullPath & "已被删除 " & vbCr
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same steps as File1_Renamed, for *.bat files from File2; the seven Renamed handlers have to
    ''' be kept in step.
    ''' </summary>
    Private Sub File2_Renamed(ByVal sender As Object, ByVal e As System.IO.RenamedEventArgs) Handles File2.Renamed
        If chk2.Checked = True Then
            Try
                If chk3.Checked = True Then
                    IO.Directory.CreateDirectory(Application.StartupPath & "\log")
                    Dim fs As New System.IO.FileStream(Application.StartupPath & "\log\" & Format(Today, "yyyy-M-d") & ".txt", System.IO.FileMode.Append)
                    Dim sw As New System.IO.StreamWriter(fs)
                    sw.WriteLine(Now & vbTab & "删除" & e.FullPath)
                    sw.Close()
                    fs.Close()
                End If
                IO.File.Delete(e.FullPath)
                txtlog.Text = txtlog.Text & "可疑文件 " & e.FullPath & "已被删除 " & vbCr
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same steps as File1_Renamed, for *.com files from File3.
    ''' </summary>
    Private Sub File3_Renamed(ByVal sender As Object, ByVal e As System.IO.RenamedEventArgs) Handles File3.Renamed
        If chk2.Checked = True Then
            Try
                If chk3.Checked = True Then
                    IO.Directory.CreateDirectory(Application.StartupPath & "\log")
                    Dim fs As New System.IO.FileStream(Application.StartupPath & "\log\" & Format(Today, "yyyy-M-d") & ".txt", System.IO.FileMode.Append)
                    Dim sw As New System.IO.StreamWriter(fs)
                    sw.WriteLine(Now & vbTab & "删除" & e.FullPath)
                    sw.Close()
                    fs.Close()
                End If
                IO.File.Delete(e.FullPath)
                txtlog.Text = txtlog.Text & "可疑文件 " & e.FullPath & "已被删除 " & vbCr
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same steps as File1_Renamed, for *.cmd files from File4.
    ''' </summary>
    Private Sub File4_Renamed(ByVal sender As Object, ByVal e As System.IO.RenamedEventArgs) Handles File4.Renamed
        If chk2.Checked = True Then
            Try
                If chk3.Checked = True Then
                    IO.Directory.CreateDirectory(Application.StartupPath & "\log")
                    Dim fs As New System.IO.FileStream(Application.StartupPath & "\log\" & Format(Today, "yyyy-M-d") & ".txt", System.IO.FileMode.Append)
                    Dim sw As New System.IO.StreamWriter(fs)
                    sw.WriteLine(Now & vbTab & "删除" & e.FullPath)
                    sw.Close()
                    fs.Close()
                End If
                IO.File.Delete(e.FullPath)
                txtlog.Text = txtlog.Text & "可疑文件 " & e.FullPath & "已被删除 " & vbCr
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same steps as File1_Renamed, for *.reg files from File5.
    ''' </summary>
    Private Sub File5_Renamed(ByVal sender As Object, ByVal e As System.IO.RenamedEventArgs) Handles File5.Renamed
        If chk2.Checked = True Then
            Try
                If chk3.Checked = True Then
                    IO.Directory.CreateDirectory(Application.StartupPath & "\log")
                    Dim fs As New System.IO.FileStream(Application.StartupPath & "\log\" & Format(Today, "yyyy-M-d") & ".txt", System.IO.FileMode.Append)
                    Dim sw As New System.IO.StreamWriter(fs)
                    sw.WriteLine(Now & vbTab & "删除" & e.FullPath)
                    sw.Close()
                    fs.Close()
                End If
                IO.File.Delete(e.FullPath)
                txtlog.Text = txtlog.Text & "可疑文件 " & e.FullPath & "已被删除 " & vbCr
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same steps as File1_Renamed, for *.scr files from File6.
    ''' </summary>
    Private Sub File6_Renamed(ByVal sender As Object, ByVal e As System.IO.RenamedEventArgs) Handles File6.Renamed
        If chk2.Checked = True Then
            Try
                If chk3.Checked = True Then
                    IO.Directory.CreateDirectory(Application.StartupPath & "\log")
                    Dim fs As New System.IO.FileStream(Application.StartupPath & "\log\" & Format(Today, "yyyy-M-d") & ".txt", System.IO.FileMode.Append)
                    Dim sw As New System.IO.StreamWriter(fs)
                    sw.WriteLine(Now & vbTab & "删除" & e.FullPath)
                    sw.Close()
                    fs.Close()
                End If
                IO.File.Delete(e.FullPath)
                txtlog.Text = txtlog.Text & "可疑文件 " & e.FullPath & "已被删除 " & vbCr
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Empty, so edits to existing *.scr files lead to nothing.
    ''' </summary>
    Private Sub File6_Changed(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles File6.Changed
    End Sub

    ''' <summary>
    ''' Empty, so edits to existing *.vbs files lead to nothing.
    ''' </summary>
    Private Sub File7_Changed(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles File7.Changed

    End Sub

    ''' <summary>
    ''' Same steps as File1_Renamed, for *.vbs files from File7.
    ''' </summary>
    Private Sub File7_Renamed(ByVal sender As Object, ByVal e As System.IO.RenamedEventArgs) Handles File7.Renamed
        If chk2.Checked = True Then
            Try
                If chk3.Checked = True Then
                    IO.Directory.CreateDirectory(Application.StartupPath & "\log")
                    Dim fs As New System.IO.FileStream(Application.StartupPath & "\log\" & Format(Today, "yyyy-M-d") & ".txt", System.IO.FileMode.Append)
                    Dim sw As New System.IO.StreamWriter(fs)
                    sw.WriteLine(Now & vbTab & "删除" & e.FullPath)
                    sw.Close()
                    fs.Close()
                End If
                IO.File.Delete(e.FullPath)
                txtlog.Text = txtlog.Text & "可疑文件 " & e.FullPath & "已被删除 " & vbCr
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Clicking the picture loaded in Form1_Load opens the same address as PictureBox1 and
    ''' LinkLabel2.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Process.Start("http://www.vendor.example")
    End Sub
End Class
