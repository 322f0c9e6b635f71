' The uninstall tracker tr: one uninstall report posted to the tracker (its stand-in on this machine), or written to a local file when __x.dat lies beside it.
Public Class TrackerTests

    <Fact>
    Public Sub TrPostsOneUninstallReportOrWritesItLocallyWhenOptedOut()
        Dim posts As String = NewFolder()
        Dim listenerExe As String = Path.Combine(ProgramFolder(), "..", "stubs", "tracker", "bin", "Debug", "tracker.exe")
        Using listener As Process = Process.Start(New ProcessStartInfo("mono", """" & listenerExe & """ --out """ & posts & """ --count 1") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' The stand-in writes its first line once it listens.
            listener.StandardOutput.ReadLine()
            RunProgram("tr.exe", "")
            Assert.True(listener.WaitForExit(20000), "no report reached the tracker")
        End Using
        Dim report As String = File.ReadAllText(Directory.GetFiles(posts, "post-*.txt").Single())
        Assert.Contains("event=uninstall&", report)
        Assert.Contains("&cpus=" & Environment.ProcessorCount & "&", report)

        Dim optOut As String = Path.Combine(ProgramFolder(), "__x.dat")
        Dim localFolder As String = CommonApplicationDataPath() & "util"
        Directory.CreateDirectory(localFolder)
        Dim before As Integer = Directory.GetFiles(localFolder, "*.v").Length
        File.WriteAllText(optOut, "")
        Try
            RunProgram("tr.exe", "")
        Finally
            File.Delete(optOut)
        End Try
        Assert.Equal(before + 1, Directory.GetFiles(localFolder, "*.v").Length)
    End Sub

End Class
