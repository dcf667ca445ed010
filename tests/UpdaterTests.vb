Imports System.IO
Imports System.Net
Imports Xunit

''' <summary>
''' The updater (jobs 24, 25), run as its own process in a folder laid out as installed, with the
''' new FenroRo.exe served on a loopback HTTP listener. xdotool reads its labels and answers its
''' message box.
''' </summary>
Public Class UpdaterTests
    <Fact>
    Public Sub UpdaterShowsTheVersionInstallsTheDownloadKeepsTheOldAndStartsIt()
        Dim layout As String = NewFolder()
        ' Directory.GetFiles gives full paths while the three added names are bare, so
        ' Path.Combine keeps a full path as it is and prefixes a bare name with Ui.Dir, and
        ' Path.GetFileName leaves just the name for the copy in the new folder.
        For Each file As String In Directory.GetFiles(Ui.Dir, "*.dll").Concat({"updateFenroRo.exe", "updateFenroRo.exe.config", "FenroRo.exe.config"})
            IO.File.Copy(Path.Combine(Ui.Dir, file), Path.Combine(layout, Path.GetFileName(file)))
        Next
        ' The markers "old" and "older" let the checks below tell the files apart: afterwards
        ' FenroRo_old.exe must hold "old", so the previous program replaced the older backup.
        IO.File.WriteAllText(Path.Combine(layout, "FenroRo.exe"), "old")
        IO.File.WriteAllText(Path.Combine(layout, "FenroRo_old.exe"), "older")
        Dim newExe As Byte() = IO.File.ReadAllBytes(Path.Combine(Ui.Dir, "FenroRo.exe"))

        Dim port As Integer = FreePort()
        Using http As New HttpListener
            http.Prefixes.Add("http://127.0.0.1:" & port & "/")
            http.Start()
            ' BeginGetContext is called once, so the listener serves a single request; a path
            ' other than /FenroRo.exe gets a response with an empty body.
            http.BeginGetContext(Sub(result)
                                     Dim context As HttpListenerContext = http.EndGetContext(result)
                                     If context.Request.Url.AbsolutePath = "/FenroRo.exe" Then context.Response.OutputStream.Write(newExe, 0, newExe.Length)
                                     context.Response.Close()
                                 End Sub, Nothing)
            ' The row carries version '2.0', which the updater's window title is checked for, and
            ' the URL of the listener's one served path.
            MakeServer(layout, "('2.0', '새 기능', 'http://127.0.0.1:" & port & "/FenroRo.exe', 'Y', '2026-01-01')")

            Dim updater As Process = Process.Start(New ProcessStartInfo("mono", "updateFenroRo.exe") With {.WorkingDirectory = layout, .UseShellExecute = False})
            Try
                ' With --sync xdotool waits until a window titled exactly "Ver 2.0" exists, so a
                ' non-empty result is its window id.
                Assert.NotEqual("", Xdotool("search --sync --name ""^Ver 2.0$"""))
                Xdotool("search --sync --name ""^OK$"" mousemove --window %1 5 5 click 1")
                Assert.True(updater.WaitForExit(30000))
            Finally
                If Not updater.HasExited Then updater.Kill()
            End Try
        End Using

        Assert.Equal(newExe, IO.File.ReadAllBytes(Path.Combine(layout, "FenroRo.exe")))
        Assert.Equal("old", IO.File.ReadAllText(Path.Combine(layout, "FenroRo_old.exe")))
        Assert.False(IO.File.Exists(Path.Combine(layout, "FenroRo_new.exe")))
        Dim started As Integer = 0
        ' ProcessRunning gives a process id or 0; the id is kept outside the lambda so the started
        ' program can be killed.
        Assert.True(Ui.WaitFor(Function()
                                         started = ProcessRunning(Path.Combine(layout, "FenroRo.exe"))
                                         Return started <> 0
                                     End Function, 20))
        Process.GetProcessById(started).Kill()
    End Sub

    Private Shared Function FreePort() As Integer
        ' Port 0 lets the system pick a free loopback port, and the probe stops so HttpListener
        ' can bind it.
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
    End Function
End Class
