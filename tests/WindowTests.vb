Imports System.IO
Imports Xunit

''' <summary>The window itself: hiding to the tray, exit, opening the backup folder, the 7-Zip path and the desktop shortcut (jobs 16 to 18, 20, 23).</summary>
Public Class WindowTests
    <Fact>
    Public Sub HiddenWindowComesBackFromTheTrayAndItsExitSaves()
        Using ui As New Ui
            Dim main As frmFenroRo = ui.Start()
            ' btnClose hides the window to the tray instead of closing it.
            main.btnClose.PerformClick()
            Assert.False(main.Visible)
            Assert.True(main.NotifyIcon.Visible)
            main.보이기ToolStripMenuItem.PerformClick()
            Assert.True(main.Visible)
            main.btnClose.PerformClick()
            ' A double click on the tray icon is the second way back, and the window must come
            ' back in Normal state.
            ui.Click(main.NotifyIcon, "OnDoubleClick")
            Assert.True(main.Visible)
            Assert.Equal(FormWindowState.Normal, main.WindowState)
            ' The tray menu's exit ends the program with no reply queued, and the configuration
            ' file must exist afterwards.
            main.종료ToolStripMenuItem.PerformClick()
            Assert.True(main.IsDisposed)
            Assert.True(File.Exists(Ui.Conf))
        End Using
    End Sub

    <Fact>
    Public Sub ExitAsksFirstAndYesStopsSavesAndLogs()
        Using ui As New Ui
            WriteConf({NewSource(10)}, NewFolder(), 2)
            Dim main As frmFenroRo = ui.Start()
            ' Deleting the file after start means the later File.Exists proves that the exit wrote
            ' it again.
            File.Delete(Ui.Conf)
            ' With no reply queued the question is not answered Yes, so the window stays.
            main.btnExit.PerformClick()
            Assert.Equal({"FenroRo을 종료 하시겠습니까?"}, ui.Messages)
            Assert.True(main.Visible)
            ui.Replies.Enqueue(DialogResult.Yes)
            main.btnExit.PerformClick()
            Assert.True(main.IsDisposed)
            Assert.True(File.Exists(Ui.Conf))
            Assert.Contains("<<< 시스템 종료 <<<", Ui.TodayLog)
            ' Waits up to 5 for BackgroundWorker2 to finish so it does not outlive the test.
            Assert.True(Ui.WaitFor(Function() Not main.BackgroundWorker2.IsBusy, 5))
        End Using
    End Sub

    <Fact>
    Public Sub ExitWhileAContinuousScheduleWaitsEndsTheProgramAtOnce()
        Using ui As New Ui
            WriteConf({NewSource(10)}, NewFolder(), 1)
            ' Moving SetTime1 from 17:00 to 23:59 keeps the continuous schedule waiting when exit
            ' is clicked.
            File.WriteAllText(Ui.Conf, File.ReadAllText(Ui.Conf).Replace("<SetTime1>17:00<", "<SetTime1>23:59<"))
            ' The program as its own process, so that its own start code ends it.
            Dim program As Process = Process.Start(New ProcessStartInfo("mono", "FenroRo.exe") With {.WorkingDirectory = Ui.Dir, .UseShellExecute = False})
            Try
                ' The log line shows the program is up before xdotool looks for its button.
                Assert.True(Ui.WaitFor(Function() Ui.TodayLog.Contains("예약 백업(지속)이 설정되었습니다."), 30))
                ' Mono puts a window's UTF-8 name into WM_NAME, where xdotool reads it as Latin-1.
                Dim exitButton As String = Text.Encoding.GetEncoding("iso-8859-1").GetString(Text.Encoding.UTF8.GetBytes("종료"))
                Xdotool("search --sync --name ""^" & exitButton & "$"" mousemove --window %1 5 5 click 1")
                ' Answers Yes in the exit question.
                Xdotool("search --sync --name ""^Yes$"" mousemove --window %1 5 5 click 1")
                Assert.True(program.WaitForExit(10000))
            Finally
                If Not program.HasExited Then program.Kill()
            End Try
            ' EndsWith proves the exit line is the last thing logged.
            Assert.EndsWith("<<< 시스템 종료 <<<", Ui.TodayLog.TrimEnd())
        End Using
    End Sub

    <Fact>
    Public Sub OpeningTheBackupFolderWithoutOneSaysSo()
        Using ui As New Ui
            Dim main As frmFenroRo = ui.Start()
            main.btnOpenFolder.PerformClick()
            Assert.Equal("먼저 백업 폴더를 지정해 주세요", ui.Messages.Last())
        End Using
    End Sub

    <Fact>
    Public Sub SevenZipPathIsAskedForClearedAndCheckedAtStart()
        Using ui As New Ui
            WriteConf({NewSource(10)}, NewFolder(), 2, "/nonexistent/7z.exe")
            ' A 7-Zip path that does not exist leaves chkZip disabled at start.
            Assert.False(ui.Start().chkZip.Enabled)
        End Using
        Using ui As New Ui
            WriteConf({NewSource(10)}, NewFolder(), 2, "/usr/bin/7z")
            Dim main As frmFenroRo = ui.Start()
            Assert.True(main.chkZip.Enabled AndAlso main.chkZip.Checked)
            ' Unchecking clears txt7Z, and once ui.File is set the next click fills txt7Z with
            ' that path.
            ui.Click(main.chkZip)
            Assert.Equal("", main.txt7Z.Text)
            ui.File = "/usr/bin/7z"
            ui.Click(main.chkZip)
            Assert.Equal("/usr/bin/7z", main.txt7Z.Text)
            ui.File = "/bin/7z"
            main.btnOpen7Z.PerformClick()
            Assert.Equal("/bin/7z", main.txt7Z.Text)
            ' Assert.Single covers the whole test, so the prompt appears exactly once.
            Assert.Single(ui.Messages, Function(m) m.StartsWith("7z.exe 를 설정해주세요!"))
        End Using
    End Sub

    <Fact>
    Public Sub CreateShortcutWritesADesktopShortcutToFenroRo()
        Using ui As New Ui
            Dim main As frmFenroRo = ui.Start()
            Dim desktop As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            ' The Desktop folder is created first because it may not exist in the test
            ' environment.
            Directory.CreateDirectory(desktop)
            main.create_shortcut()
            Dim shortcut As String = Path.Combine(desktop, "test.lnk")
            ' The target uses a backslash, so StartupPath\FenroRo.exe is expected as written even
            ' on Mono.
            Assert.Contains("TargetPath=" & Application.StartupPath & "\FenroRo.exe", File.ReadAllLines(shortcut))
            File.Delete(shortcut)
        End Using
    End Sub
End Class
