Imports System.IO
Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>Sources, the backup folder and backup now, plain and compressed (jobs 3 to 7).</summary>
Public Class BackupTests
    <Fact>
    Public Sub SourcesAreListedOnceRemovedAndTotalledInTheirUnit()
        Using ui As New Ui
            Dim main As frmFenroRo = ui.Start()
            ' The sizes are 1024 bytes (1KB), 2<<20 = 2,097,152 bytes (2,048KB) and 2<<30 =
            ' 2,147,483,648 bytes (2,097,152KB). Small is offered twice to check that a duplicate
            ' folder is listed only once.
            Dim small As String = NewSource(1024), medium As String = NewSource(2L << 20), large As String = NewSource(2L << 30)
            For Each folder As String In {small, small, medium, large}
                ui.Folder = folder
                main.btnFindSrc.PerformClick()
            Next
            ' Each row shows the folder and its size in whole KB with thousands separators, in the
            ' order the folders were added.
            Assert.Equal({small & " 1KB", medium & " 2,048KB", large & " 2,097,152KB"}, main.ListSrc.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & " " & i.SubItems(1).Text))
            Assert.Equal("2.00GB", main.lbSize.Text)
            main.ListSrc.Items(2).Selected = True
            main.btnExceptSrc.PerformClick()
            ' Removing the large folder leaves 1,024 + 2,097,152 bytes, which rounds to 2.00MB, so
            ' the total's unit follows the remaining size.
            Assert.Equal("2.00MB", main.lbSize.Text)
            main.ListSrc.Items(1).Selected = True
            ' A double-click on the selected row removes it just like btnExceptSrc, and the total
            ' drops back to KB.
            ui.Click(main.ListSrc, "OnDoubleClick")
            Assert.Equal({small}, main.ListSrc.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            Assert.Equal("1KB", main.lbSize.Text)
        End Using
    End Sub

    <Fact>
    Public Sub BackupNowCopiesEverySourceIntoOneTimestampFolder()
        Using ui As New Ui
            ' The asserted paths below expect src1 to hold sub/f1.dat and src2 to hold f0.dat.
            Dim src1 As String = NewSource(100, 200), src2 As String = NewSource(300), target As String = NewFolder()
            ' The backup folder in the config is left empty so that it must come from the
            ' btnFindTarget picker.
            WriteConf({src1, src2}, "", 2)
            Dim main As frmFenroRo = ui.Start()
            ui.Folder = target
            main.btnFindTarget.PerformClick()
            Assert.Equal(target, main.txtTarget.Text)
            main.btnBackupNow.PerformClick()
            ' The copy runs on BackgroundWorker1, so the test waits for it to finish before
            ' checking any files.
            Assert.True(ui.WaitFor(Function() Not main.BackgroundWorker1.IsBusy, 30))
            Assert.Contains("백업이 시작되었습니다", ui.Messages)
            ' Exactly one folder is created per run, named with six digits, a dash and four
            ' digits.
            Dim stamp As String = Directory.GetDirectories(target).Single()
            Assert.Matches("^\d{6}-\d{4}$", Path.GetFileName(stamp))
            ' getRootFolder gives the text after the last backslash: under Mono the whole path.
            Assert.True(File.Exists(stamp & "/" & src1 & "/sub/f1.dat"))
            Assert.True(File.Exists(stamp & "/" & src2 & "/f0.dat"))
            ' The folder chosen by the picker is written back to the config file.
            Assert.Contains("<Target>" & target & "</Target>", File.ReadAllText(Ui.Conf))
            Assert.Contains("[BGW1] -   " & src2 & " --> " & target & "/" & Path.GetFileName(stamp) & "/" & src2, Ui.TodayLog)
        End Using
    End Sub

    <Fact>
    Public Sub BackupNowIsRefusedWithoutASourceOrABackupFolder()
        Using ui As New Ui
            Dim main As frmFenroRo = ui.Start()
            main.btnBackupNow.PerformClick()
            ui.Folder = NewSource(10)
            main.btnFindSrc.PerformClick()
            main.txtTarget.Text = "/nonexistent/backup"
            main.btnBackupNow.PerformClick()
            ' The first click fails because nothing is set. After a source is added, the second
            ' click fails on the missing backup folder, and the messages appear in that order.
            Assert.Equal({"먼저 소스 폴더와 백업 폴더를 설정해 주세요.", "소스 폴더가 지정된 곳이 없습니다.", "백업 폴더를 찾을 수 없습니다."}, ui.Messages)
            Assert.False(main.BackgroundWorker1.IsBusy)
            ' The retention at exit reads the backup folder, which is not there.
            ui.Replies.Enqueue(DialogResult.Yes)
            main.btnExit.PerformClick()
            Assert.True(main.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub CompressedBackupNowMakesOneArchiveOfAllSources()
        Using ui As New Ui
            Dim src1 As String = NewSource(100), src2 As String = NewSource(200, 300), target As String = NewFolder()
            ' Passing the 7z path turns on chkZip at start-up, as the next assertion checks.
            WriteConf({src1, src2}, target, 2, "/usr/bin/7z")
            Dim main As frmFenroRo = ui.Start()
            Assert.True(main.chkZip.Checked)
            main.btnBackupNow.PerformClick()
            Assert.True(ui.WaitFor(Function() Not main.BackgroundWorker1.IsBusy, 60))
            ' A compressed run leaves a single stamp-named .7z archive and no plain folder.
            Dim archive As String = Directory.GetFileSystemEntries(target).Single()
            Assert.Matches("^\d{6}-\d{4}\.7z$", Path.GetFileName(archive))
            Dim list As Process = Process.Start(New ProcessStartInfo("7z", "l """ & archive & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim listing As String = list.StandardOutput.ReadToEnd()
            ' Inside the archive each source is stored under its last folder name, not its full
            ' path.
            Assert.Matches(Regex.Escape(Path.GetFileName(src1) & "/f0.dat"), listing)
            Assert.Matches(Regex.Escape(Path.GetFileName(src2) & "/sub/f1.dat"), listing)
        End Using
    End Sub
End Class
