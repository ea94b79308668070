''' <summary>
''' The start as the README gives it.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartEndsAtOnceOutsideTheTrialDates()
        NewHome()
        'src/bin/<configuration>/net48/MarkQ.exe, beside its .config, from tests/MarkQ.Tests/bin/<configuration>/net48
        Dim here As New IO.DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        ' The repository root is five levels above the test output folder, and the program's own
        ' build folder uses the same configuration folder name.
        Dim exe = IO.Path.Combine(here.Parent.Parent.Parent.Parent.Parent.FullName, "src", "bin", here.Parent.Name, "net48", "MarkQ.exe")
        ' The program must end by itself within a minute under Mono with exit code 0 or 255, and
        ' the folder under the new config home must not exist, so the run ended before creating
        ' it.
        Using p = Process.Start(New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False})
            Assert.True(p.WaitForExit(60000))
            Assert.Contains(p.ExitCode, {0, 255})
        End Using
        Assert.False(IO.Directory.Exists(IO.Path.Combine(Folder, "config", "BelteZo")))
    End Sub
End Class
