<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The start as the program makes it: Form1 run by Application.Run on a thread of its own, from a
''' working folder that holds a folder named C:\ for drive C:. Neither the licence server nor the
''' banner server is reachable, so the start shows its licence notice and closes without an error.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartShowsTheLicenceNoticeAndCloses()
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim workingFolder = Environment.CurrentDirectory
        Directory.CreateDirectory(Path.Combine(folder, "C:\"))
        Environment.CurrentDirectory = folder
        Dim answer As MessageBoxAnswer = Nothing
        Dim form As Form1 = Nothing
        Dim failure As Exception = Nothing
        Dim start As New Thread(
            Sub()
                AddHandler Application.ThreadException, Sub(sender, e) failure = e.Exception
                Try
                    answer = New MessageBoxAnswer(DialogResult.OK)
                    form = New Form1()
                    Application.Run(form)
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub)
        start.Start()
        Dim ended = start.Join(TimeSpan.FromMinutes(2))
        Environment.CurrentDirectory = workingFolder
        Directory.Delete(folder, True)

        Assert.True(ended)
        Assert.Null(failure)
        Assert.Equal("网络连接出错，请重新打开再试！", answer.Message)
        Assert.True(form.IsDisposed)
    End Sub
End Class
