''' <summary>
''' Exit ends the whole process at once, so it is tried in a process of its own: this test
''' assembly, started by Mono from its build folder (not the runner's shadow copy), makes Form1
''' and clicks Button2 in Main.
''' </summary>
Public Class ExitTests
    <Fact>
    Public Sub ExitEndsTheProgram()
        Using program = Process.Start(New ProcessStartInfo("mono", """" & New Uri(GetType(ExitTests).Assembly.CodeBase).LocalPath & """") With {.UseShellExecute = False})
            Assert.True(program.WaitForExit(60000))
            Assert.Equal(0, program.ExitCode)
        End Using
    End Sub

    ' Exits with 1 where the click leaves the program running.
    Public Shared Sub Main()
        MonitorTests.Raise(New Form1().Button2, "OnClick", EventArgs.Empty)
        Environment.Exit(1)
    End Sub
End Class
