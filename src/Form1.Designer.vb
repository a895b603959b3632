Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '窗体重写 dispose 以清理组件列表。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    Friend WithEvents File1 As System.IO.FileSystemWatcher
    Friend WithEvents File2 As System.IO.FileSystemWatcher
    Friend WithEvents File3 As System.IO.FileSystemWatcher
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents txtlx As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtlog As System.Windows.Forms.RichTextBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Chk1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk3 As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents File4 As System.IO.FileSystemWatcher
    Friend WithEvents File5 As System.IO.FileSystemWatcher
    Friend WithEvents File6 As System.IO.FileSystemWatcher
    Friend WithEvents File7 As System.IO.FileSystemWatcher
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.File1 = New System.IO.FileSystemWatcher
        Me.File2 = New System.IO.FileSystemWatcher
        Me.File3 = New System.IO.FileSystemWatcher
        Me.File4 = New System.IO.FileSystemWatcher
        Me.File5 = New System.IO.FileSystemWatcher
        Me.File6 = New System.IO.FileSystemWatcher
        Me.File7 = New System.IO.FileSystemWatcher
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.txtlx = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Chk1 = New System.Windows.Forms.CheckBox
        Me.chk2 = New System.Windows.Forms.CheckBox
        Me.chk3 = New System.Windows.Forms.CheckBox
        Me.txtlog = New System.Windows.Forms.RichTextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        CType(Me.File1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.File2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.File3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.File4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.File5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.File6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.File7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'File1
        '
        Me.File1.EnableRaisingEvents = True
        Me.File1.IncludeSubdirectories = True
        Me.File1.SynchronizingObject = Me
        '
        'File2
        '
        Me.File2.EnableRaisingEvents = True
        Me.File2.IncludeSubdirectories = True
        Me.File2.SynchronizingObject = Me
        '
        'File3
        '
        Me.File3.EnableRaisingEvents = True
        Me.File3.IncludeSubdirectories = True
        Me.File3.SynchronizingObject = Me
        '
        'File4
        '
        Me.File4.EnableRaisingEvents = True
        Me.File4.IncludeSubdirectories = True
        Me.File4.SynchronizingObject = Me
        '
        'File5
        '
        Me.File5.EnableRaisingEvents = True
        Me.File5.IncludeSubdirectories = True
        Me.File5.SynchronizingObject = Me
        '
        'File6
        '
        Me.File6.EnableRaisingEvents = True
        Me.File6.IncludeSubdirectories = True
        Me.File6.SynchronizingObject = Me
        '
        'File7
        '
        Me.File7.EnableRaisingEvents = True
        Me.File7.IncludeSubdirectories = True
        Me.File7.SynchronizingObject = Me
        '
        'TextBox1
        '
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(136, 96)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(256, 21)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Text = "C:\"
        '
        'txtlx
        '
        Me.txtlx.Enabled = False
        Me.txtlx.Location = New System.Drawing.Point(136, 128)
        Me.txtlx.Name = "txtlx"
        Me.txtlx.Size = New System.Drawing.Size(256, 21)
        Me.txtlx.TabIndex = 1
        Me.txtlx.Text = ".exe|.com|.vbs|.bat|.cmd|.reg|.scr"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(48, 98)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "当前监控位置:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(48, 130)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "当前监控类型:"
        '
        'Chk1
        '
        Me.Chk1.Checked = True
        Me.Chk1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk1.Location = New System.Drawing.Point(48, 152)
        Me.Chk1.Name = "Chk1"
        Me.Chk1.Size = New System.Drawing.Size(224, 24)
        Me.Chk1.TabIndex = 4
        Me.Chk1.Text = "取消所有新写入文件的权限"
        '
        'chk2
        '
        Me.chk2.Checked = True
        Me.chk2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk2.Location = New System.Drawing.Point(48, 176)
        Me.chk2.Name = "chk2"
        Me.chk2.Size = New System.Drawing.Size(440, 24)
        Me.chk2.TabIndex = 5
        Me.chk2.Text = "直接删除这类新写入文件(在安装补丁，软件到C盘前必须关闭此功能。)"
        '
        'chk3
        '
        Me.chk3.Checked = True
        Me.chk3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk3.Location = New System.Drawing.Point(48, 200)
        Me.chk3.Name = "chk3"
        Me.chk3.Size = New System.Drawing.Size(144, 24)
        Me.chk3.TabIndex = 6
        Me.chk3.Text = "记录操作日志"
        '
        'txtlog
        '
        Me.txtlog.Location = New System.Drawing.Point(24, 232)
        Me.txtlog.Name = "txtlog"
        Me.txtlog.Size = New System.Drawing.Size(520, 184)
        Me.txtlog.TabIndex = 7
        Me.txtlog.Text = ""
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(160, 424)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(144, 23)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "启动软件监控功能"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(352, 424)
        Me.Button2.Name = "Button2"
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "退出"
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(570, 80)
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(216, 208)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(54, 17)
        Me.LinkLabel1.TabIndex = 11
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "查看日志"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(296, 208)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(91, 17)
        Me.LinkLabel2.TabIndex = 12
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "访问星辰网络"
        '
        'PictureBox2
        '
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox2.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(570, 80)
        Me.PictureBox2.TabIndex = 13
        Me.PictureBox2.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(568, 453)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.chk3)
        Me.Controls.Add(Me.chk2)
        Me.Controls.Add(Me.Chk1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtlx)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtlog)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "星辰服务器杀马工具(简化版) www.vendor.example"
        CType(Me.File1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.File2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.File3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.File4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.File5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.File6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.File7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
