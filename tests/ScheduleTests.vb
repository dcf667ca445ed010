Imports System.IO
Imports Xunit

''' <summary>The schedule worker: continuous, daily and weekly backups, stopping it and choosing a mode (jobs 8 to 12).</summary>
Public Class ScheduleTests
    ''' <summary>Waits until at least 20 seconds of the minute remain, so that a test's "now" keeps its minute.</summary>
    Private Shared Sub FreshMinute()
        ' Now.Second below 40 leaves at least 20 seconds of the current minute. The 60-second
        ' limit always spans a point where this holds, since the condition is true at the start of
        ' every minute.
        Ui.WaitFor(Function() Now.Second < 40, 60)
    End Sub

    ''' <summary>
    ''' FreshMinute runs before the daily time is set to the current minute, so the test expects
    ''' exactly one backup folder to appear in the target within 15 seconds.
    ''' </summary>
    <Fact>
    Public Sub DailyBackupRunsAtItsTime()
        Using ui As New Ui
            Dim target As String = NewFolder()
            ' Mode 2 in the settings file is the daily plan. NewSource(10) gives one 10-byte file
            ' at the top of the source.
            WriteConf({NewSource(10)}, target, 2)
            FreshMinute()
            Dim main As frmFenroRo = ui.Start()
            main.tpSetTime2.Text = Now.ToString("HH:mm")
            main.btnBackupPlan.PerformClick()
            Assert.Contains("예약 백업(일간)이 설정되었습니다.", ui.Messages)
            Assert.True(ui.WaitFor(Function() Directory.GetDirectories(target).Length = 1, 15))
            Assert.Contains("(예약백업실행-일간)  수행 시작", Ui.TodayLog)
        End Using
    End Sub

    <Fact>
    Public Sub WeeklyBackupRunsAtItsTimeOnlyOnACheckedDay()
        Using ui As New Ui
            Dim target As String = NewFolder()
            WriteConf({NewSource(10)}, target, 3)
            FreshMinute()
            Dim main As frmFenroRo = ui.Start()
            ' Weekday counts Sunday as 1 through Saturday as 7, matching the chk1 to chk7 names,
            ' so this finds today's box.
            Dim today As CheckBox = CType(main.Controls.Find("chk" & Weekday(Now), True).Single(), CheckBox)
            For Each day As CheckBox In Enumerable.Range(1, 7).Select(Function(d) main.Controls.Find("chk" & d, True).Single())
                ' Every day except today is checked. The 4-second wait below must then see no
                ' backup, even though the time is the current minute.
                day.Checked = day IsNot today
            Next
            main.tpSetTime3.Text = Now.ToString("HH:mm")
            main.btnBackupPlan.PerformClick()
            Assert.False(ui.WaitFor(Function() Directory.GetDirectories(target).Length > 0, 4))
            ' Today's box is checked after the plan is set, without pressing the button again. The
            ' running worker is expected to pick it up within the same minute.
            today.Checked = True
            Assert.True(ui.WaitFor(Function() Directory.GetDirectories(target).Length = 1, 15))
        End Using
    End Sub

    <Fact>
    Public Sub ContinuousBackupRunsEachIntervalAndEndsAtItsEndTime()
        Using ui As New Ui
            Dim target As String = NewFolder()
            WriteConf({NewSource(10)}, target, 2)
            FreshMinute()
            Dim main As frmFenroRo = ui.Start()
            ' The settings file's mode 2 starts the worker at launch. Choosing continuous (radio1)
            ' stops it, so the test waits for BackgroundWorker2 to go idle before planning.
            main.radio1.PerformClick()
            Assert.True(ui.WaitFor(Function() Not main.BackgroundWorker2.IsBusy, 5))
            main.txtInterval.Text = "1"
            ' An end time one minute in the past must be refused with a message, leaving the
            ' worker idle.
            main.tpSetTime1.Text = Now.AddMinutes(-1).ToString("HH:mm")
            main.btnBackupPlan.PerformClick()
            Assert.Contains("지속 백업 종료 시간을 현재 이후의 시간으로 설정해 주세요.", ui.Messages)
            Assert.False(main.BackgroundWorker2.IsBusy)

            ' planned is both the end time and the expected minute of the one backup. Its folder
            ' is named in yyMMdd-HHmm form, so a run at 14:05 gives a name ending in -1405.
            Dim planned As Date = Now.AddMinutes(1)
            main.tpSetTime1.Text = planned.ToString("HH:mm")
            main.btnBackupPlan.PerformClick()
            Assert.Contains("예약 백업(지속)이 설정되었습니다.", ui.Messages)
            ' 75 seconds covers waiting up to the planned minute plus the backup itself.
            Assert.True(ui.WaitFor(Function() Directory.GetDirectories(target).Length = 1, 75))
            Assert.Equal(planned.ToString("yyMMdd-HHmm"), Path.GetFileName(Directory.GetDirectories(target).Single()))
            ' The end time has come: the worker ends after its minute's pause, with no second backup.
            Assert.True(ui.WaitFor(Function() Not main.BackgroundWorker2.IsBusy, 75))
            Assert.Single(Directory.GetDirectories(target))
            Assert.Contains("(예약백업실행) 종료.", Ui.TodayLog)
        End Using
    End Sub

    <Fact>
    Public Sub ContinuousBackupThatRunsPastItsNextMinuteRunsAgainAtOnce()
        Using ui As New Ui
            ' A 7-Zip whose first archive takes a minute: with the pause after it, the next planned
            ' minute has gone by when the worker looks at the clock again.
            Dim work As String = NewFolder(), runs As String = Path.Combine(NewFolder(), "runs")
            ' The script appends a line to runs on every call. Only while runs.1 is empty or
            ' absent does it create runs.1 and sleep 60 seconds, so only the first archive is
            ' slow.
            File.WriteAllText(Path.Combine(work, "7z"), "#!/bin/sh" & vbLf & "echo run >> " & runs & vbLf & "[ -s " & runs & ".1 ] || { echo 1 > " & runs & ".1; sleep 60; }" & vbLf)
            ' The script must be executable to be run as the archiver.
            Process.Start("chmod", "+x " & Path.Combine(work, "7z")).WaitForExit()
            WriteConf({NewSource(10)}, NewFolder(), 1, Path.Combine(work, "7z"))
            ' The text replacements rely on WriteConf's exact element values. They set the
            ' interval from 30 minutes to 1 and the end time from 17:00 to six minutes from now;
            ' mode 1 is continuous, so the worker starts at launch.
            File.WriteAllText(Ui.Conf, File.ReadAllText(Ui.Conf).Replace("<Interval>30<", "<Interval>1<").Replace("<SetTime1>17:00<", "<SetTime1>" & Now.AddMinutes(6).ToString("HH:mm") & "<"))
            Dim main As frmFenroRo = ui.Start()
            ' Two lines in runs mean the second archive ran. 200 seconds allows for the 60-second
            ' first archive, the pause after it and the next call.
            Assert.True(ui.WaitFor(Function() File.Exists(runs) AndAlso File.ReadAllLines(runs).Length = 2, 200))
            ' Stopped while the window is open, so that the worker ends at its next check.
            main.btnBackupStop.PerformClick()
            ' 70 seconds covers a pause of up to a minute before the worker next checks.
            Assert.True(ui.WaitFor(Function() Not main.BackgroundWorker2.IsBusy, 70))
        End Using
    End Sub

    <Fact>
    Public Sub StopEndsTheScheduleAndRunning7z()
        Using ui As New Ui
            WriteConf({NewSource(10)}, NewFolder(), 2, "/usr/bin/7z")
            Dim main As frmFenroRo = ui.Start()
            Assert.True(main.BackgroundWorker2.IsBusy)
            ' This 7z process blocks reading standard input and keeps running until something ends
            ' it. After Stop, the test expects it to exit within five seconds.
            Dim zip As Process = Process.Start(New ProcessStartInfo("7z", "a -si " & Path.Combine(NewFolder(), "stdin.7z")) With {.UseShellExecute = False, .RedirectStandardInput = True})
            ui.Pump(500)
            main.btnBackupStop.PerformClick()
            Assert.Contains("예약 백업이 중지 되었습니다", ui.Messages)
            Assert.True(zip.WaitForExit(5000))
            Assert.True(ui.WaitFor(Function() Not main.BackgroundWorker2.IsBusy, 5))
            Assert.Equal("* 예약 백업이 미설정 되어 있습니다..", main.lbBakcupStatus.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingAModeEnablesOnlyItsFieldsAndContinuousStopsTheSchedule()
        Using ui As New Ui
            WriteConf({NewSource(10)}, NewFolder(), 2)
            Dim main As frmFenroRo = ui.Start()
            ' The fields are the interval, the three time pickers, and the first and last day
            ' boxes as samples of all seven.
            Dim fields As Control() = {main.txtInterval, main.tpSetTime1, main.tpSetTime2, main.tpSetTime3, main.chk1, main.chk7}
            main.radio3.PerformClick()
            Assert.Equal({False, False, False, True, True, True}, fields.Select(Function(f) f.Enabled))
            main.radio2.PerformClick()
            Assert.Equal({False, False, True, False, False, False}, fields.Select(Function(f) f.Enabled))
            ' Choosing daily leaves the worker running. Choosing continuous then stops it, as the
            ' third log line below records.
            Assert.True(main.BackgroundWorker2.IsBusy)
            main.radio1.PerformClick()
            Assert.Equal({True, True, False, False, False, False}, fields.Select(Function(f) f.Enabled))
            Assert.True(ui.WaitFor(Function() Not main.BackgroundWorker2.IsBusy, 5))
            Assert.Contains("(예약백업실행-주간) 설정 되었습니다.", Ui.TodayLog)
            Assert.Contains("(예약백업실행-일간) 설정 되었습니다.", Ui.TodayLog)
            Assert.Contains("(예약백업실행-지속) 설정되고 (예약백업실행)은 중지 되었습니다.", Ui.TodayLog)
        End Using
    End Sub
End Class
