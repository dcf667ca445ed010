Imports System.IO
Imports Microsoft.Win32
Imports Xunit

''' <summary>Retention, the settings file and start with Windows (jobs 13 to 15).</summary>
Public Class SettingsTests
    <Fact>
    Public Sub RetentionDeletesOnlyBackupsAndLogsOlderThanTheirDaysWhateverTheDateFormat()
        ' The thread's culture is saved here and restored in Finally, so later tests see it
        ' unchanged.
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Try
            ' The test runs once under the current culture and once under en-US, so date handling
            ' is checked under two formats. If the current culture is en-US, both runs are the
            ' same.
            For Each format As String In {culture.Name, "en-US"}
                Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(format)
                Using ui As New Ui
                    Dim target As String = NewFolder()
                    ' With WriteConf's retention of 7 days, the 8-day-old folder must go and the
                    ' 6-day-old one stay. Both are named like backup folders, yyMMdd-HHmm.
                    Dim old As String = Today.AddDays(-8).ToString("yyMMdd") & "-1200", kept As String = Today.AddDays(-6).ToString("yyMMdd") & "-1200"
                    ' Not a backup: a folder of the user's own whose name starts with an earlier date.
                    Dim other As String = "2019 사진"
                    For Each folder As String In {old, kept, other}
                        Directory.CreateDirectory(Path.Combine(target, folder))
                    Next
                    ' An archive file named after the old backup must also be removed, since only
                    ' other and kept may remain.
                    File.WriteAllText(Path.Combine(target, old & ".7z"), "")
                    ' The log limit lies between these two ages: the 31-day-old log must be
                    ' deleted and the 29-day-old one kept.
                    Dim oldLog As String = Path.Combine(Ui.Logs, "Log_" & Today.AddDays(-31).ToString("yyyyMMdd") & ".log")
                    Dim keptLog As String = Path.Combine(Ui.Logs, "Log_" & Today.AddDays(-29).ToString("yyyyMMdd") & ".log")
                    File.WriteAllText(oldLog, "")
                    File.WriteAllText(keptLog, "")
                    WriteConf({NewSource(10)}, target, 2)
                    ui.Start()
                    ' Ordinal ordering keeps the comparison independent of the culture under test.
                    Assert.Equal({other, kept}, Directory.GetFileSystemEntries(target).Select(Function(e) Path.GetFileName(e)).OrderBy(Function(e) e, StringComparer.Ordinal))
                    Assert.False(File.Exists(oldLog))
                    Assert.True(File.Exists(keptLog))
                End Using
            Next
        Finally
            ' This restores the culture even when an assertion in the loop fails.
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub StartWithoutALogsFolderPrunesAndLogs()
        Using ui As New Ui
            ' Ui's constructor creates the logs folder. Deleting it checks that start still writes
            ' its log line with the folder missing.
            Directory.Delete(Ui.Logs)
            WriteConf({NewSource(10)}, NewFolder(), 2)
            ui.Start()
            Assert.Contains(">>> 시스템 시작 >>>", Ui.TodayLog)
        End Using
    End Sub

    <Fact>
    Public Sub SettingsWrittenAtExitAreReadBackAtTheNextStart()
        Using ui As New Ui
            Dim src1 As String = NewSource(10), src2 As String = NewSource(20), target As String = NewFolder()
            WriteConf({src1}, target, 2)
            Dim main As frmFenroRo = ui.Start()
            ' Folder is the answer Ui gives the folder dialog that btnFindSrc opens, adding src2
            ' as a second source.
            ui.Folder = src2
            main.btnFindSrc.PerformClick()
            main.radio3.PerformClick()
            main.txtInterval.Text = "45"
            main.tpSetTime1.Text = "22:10"
            main.tpSetTime2.Text = "06:15"
            main.tpSetTime3.Text = "08:30"
            ' WriteConf checks only the second day. After unchecking it and checking the fifth,
            ' only the fifth must be set after restart.
            main.chk2.Checked = False
            main.chk5.Checked = True
            main.txtTerms.Text = "14"
            main.txt7Z.Text = "/usr/bin/7z"
            main.chkStartup.Checked = True
            ' The queued Yes answers the exit question, so the form closes and writes the settings
            ' that the second start reads.
            ui.Replies.Enqueue(DialogResult.Yes)
            main.btnExit.PerformClick()
            Assert.True(main.IsDisposed)

            Dim again As frmFenroRo = ui.Start()
            Assert.Equal({src1, src2}, again.ListSrc.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            Assert.Equal({target, "45", "22:10", "06:15", "08:30", "14", "/usr/bin/7z"}, {again.txtTarget.Text, again.txtInterval.Text, again.tpSetTime1.Text, again.tpSetTime2.Text, again.tpSetTime3.Text, again.txtTerms.Text, again.txt7Z.Text})
            Assert.Equal({False, False, False, False, True, False, False}, Enumerable.Range(1, 7).Select(Function(d) CType(again.Controls.Find("chk" & d, True).Single(), CheckBox).Checked))
            Assert.True(again.radio3.Checked)
            ' chkZip is never set here, yet it is expected checked after restart, with a 7z path
            ' saved.
            Assert.True(again.chkZip.Checked)
            Assert.True(again.chkStartup.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub StartWithWindowsAddsAndRemovesTheRunValue()
        Const runKey As String = "Software\Microsoft\windows\CurrentVersion\Run"
        Using ui As New Ui
            ' A value already present under this name holds a different path. The first click must
            ' leave it alone and report it as already registered.
            Registry.LocalMachine.OpenSubKey(runKey, True).SetValue("FenroRo", "elsewhere")
            Dim main As frmFenroRo = ui.Start()
            ui.Click(main.chkStartup)
            Assert.Equal("elsewhere", Registry.LocalMachine.OpenSubKey(runKey).GetValue("FenroRo"))
            ui.Click(main.chkStartup)
            Assert.Null(Registry.LocalMachine.OpenSubKey(runKey).GetValue("FenroRo"))
            ui.Click(main.chkStartup)
            ' The third click registers the program's own executable in the program's folder.
            Assert.Equal(Application.StartupPath & "/FenroRo.exe", Registry.LocalMachine.OpenSubKey(runKey).GetValue("FenroRo"))
            ' The first expected message is the start prompt for missing folders, since no
            ' settings file was written. The other three follow the three clicks in order.
            Assert.Equal({"먼저 소스 폴더와 백업 폴더를 설정해 주세요.", "이미 등록 되었습니다.", "윈도우즈 시작시 실행이 해제 되었습니다.", "윈도우즈 시작시 실행이 등록 되었습니다."}, ui.Messages)
            ' The value is removed so other tests start without it.
            Registry.LocalMachine.OpenSubKey(runKey, True).DeleteValue("FenroRo")
        End Using
    End Sub
End Class
