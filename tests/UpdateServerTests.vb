Imports System.Net.NetworkInformation
Imports Xunit

''' <summary>FenroRo's calls to the update server: the access record (job 1), the version check at start (job 2) and the latest version in the version window (job 21).</summary>
Public Class UpdateServerTests
    <Fact>
    Public Sub StartRecordsTheAccessWithThisMachinesMacAndVersion()
        Using ui As New Ui
            ' With no rows, the database has the schema and an empty FenroRoInfo table.
            MakeServer(Ui.Dir)
            WriteConf({NewSource(10)}, NewFolder(), 2)
            ui.Start()
            ' Interfaces without a hardware address give empty strings, which are excluded below.
            Dim macs As IEnumerable(Of String) = NetworkInterface.GetAllNetworkInterfaces().Select(Function(n) n.GetPhysicalAddress().ToString())
            ' Single requires that start wrote exactly one access row.
            Dim row As String = Query(Ui.Db, "SELECT mac || '|' || version FROM FenroRoLog").Single()
            Assert.Contains(row.Split("|"c)(0), macs.Where(Function(m) m <> ""))
            Assert.Equal(gVerNo, row.Split("|"c)(1))
        End Using
    End Sub

    <Fact>
    Public Sub AnotherLatestVersionIsOfferedAndNoGoesOn()
        Using ui As New Ui
            ' This row offers a newer version, with flag Y and a download link to port 1 on the
            ' local machine.
            MakeServer(Ui.Dir, "('9.9.9', 'msg', 'http://127.0.0.1:1/FenroRo.exe', 'Y', '2026-01-01')")
            WriteConf({NewSource(10)}, NewFolder(), 2)
            Dim main As frmFenroRo = ui.Start()
            ' No reply is queued, so Ui answers the question No, and the program must go on:
            ' visible, sources loaded and the start logged.
            Assert.Equal({"FenroRo 최신 버전(ver. 9.9.9)을 설치하시겠습니까?"}, ui.Messages)
            Assert.True(main.Visible)
            Assert.Equal(1, main.ListSrc.Items.Count)
            Assert.Contains("시스템 시작", Ui.TodayLog)
        End Using
    End Sub

    <Fact>
    Public Sub YesStartsTheUpdaterAndFenroRoEndsCleanly()
        Using ui As New Ui
            MakeServer(Ui.Dir, "('9.9.9', 'msg', 'http://127.0.0.1:1/FenroRo.exe', 'Y', '2026-01-01')")
            WriteConf({NewSource(10)}, NewFolder(), 2)
            ' A system tray on the display (Xvfb has none), as the tray icon's end depends on it.
            Dim tray As Process = Process.Start(New ProcessStartInfo("trayer") With {.UseShellExecute = False})
            Dim program As Process = Nothing
            Try
                Xdotool("search --sync --name ""^panel$""")
                ' The program runs as a separate process, so Ui's ticker cannot answer its
                ' dialogs. xdotool clicks Yes on the display instead, %1 being the first window
                ' found.
                program = Process.Start(New ProcessStartInfo("mono", "FenroRo.exe") With {.WorkingDirectory = Ui.Dir, .UseShellExecute = False})
                Xdotool("search --sync --name ""^Yes$"" mousemove --window %1 5 5 click 1")
                Assert.NotEqual("", Xdotool("search --sync --name ""^Ver 9.9.9$"""))
                ' The updater is found by the file on its command line under /proc and killed. The
                ' program must then exit by itself with code 0 within 10 seconds.
                Process.GetProcessById(ProcessRunning(IO.Path.Combine(Ui.Dir, "updateFenroRo.exe"))).Kill()
                Assert.True(program.WaitForExit(10000))
                Assert.Equal(0, program.ExitCode)
            Finally
                If program IsNot Nothing AndAlso Not program.HasExited Then program.Kill()
                tray.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub NoQuestionForTheSameVersionAnEmptyTableOrNoServer()
        ' The three cases are a row with the running version, an empty table, and no database file
        ' at all. None of them may raise a question.
        For Each rows As String() In {New String() {"('" & gVerNo & "', 'msg', 'x', 'Y', '2026-01-01')"}, New String() {}, Nothing}
            Using ui As New Ui
                If rows IsNot Nothing Then MakeServer(Ui.Dir, rows)
                WriteConf({NewSource(10)}, NewFolder(), 2)
                ui.Start()
                Assert.Empty(ui.Messages)
                Assert.Contains("시스템 시작", Ui.TodayLog)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub VersionWindowShowsTheNewestPublishedVersion()
        Using ui As New Ui
            ' Rows flagged N are not published, so 2.0 is expected even though the 3.0 row is
            ' newer.
            MakeServer(Ui.Dir, "('1.5', '', '', 'Y', '2026-01-01')", "('2.0', '', '', 'Y', '2026-03-01')", "('3.0', '', '', 'N', '2026-06-01')")
            Dim main As frmFenroRo = ui.Start()
            main.btnVersion.PerformClick()
            ui.Pump(300)
            Assert.Equal("최신 Ver. 2.0", Application.OpenForms.OfType(Of frmVersion).Single().lbLatestVer.Text)
        End Using
    End Sub
End Class
