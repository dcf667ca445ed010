Imports System.IO
Imports System.Xml.Linq
Imports Xunit

''' <summary>Job 1, the start, and the version and log windows it opens (jobs 21, 22).</summary>
Public Class StartTests
    <Fact>
    Public Sub StartWithoutSettingsAsksForThemAndLogsNothing()
        Using ui As New Ui
            ' Ui's constructor deleted the settings file, so start finds no settings.
            Dim main As frmFenroRo = ui.Start()
            Assert.Equal({"먼저 소스 폴더와 백업 폴더를 설정해 주세요."}, ui.Messages)
            Assert.Equal("Ver " & gVerNo, main.lbVersion.Text)
            Assert.Equal({"이름", "크기"}, main.ListSrc.Columns.Cast(Of ColumnHeader).Select(Function(c) c.Text))
            ' TodayLog gives an empty string when today's log file does not exist, so this asserts
            ' nothing was logged.
            Assert.Equal("", Ui.TodayLog)
        End Using
    End Sub

    <Fact>
    Public Sub StartLoadsSettingsMeasuresSourcesAndLogsTheStart()
        Using ui As New Ui
            Dim src1 As String = NewSource(2048)
            ' The 1024-byte file sits at the top and the 2048-byte one in sub. The expected 3KB
            ' therefore counts subfolders, and the total is 2KB + 3KB = 5KB.
            Dim src2 As String = NewSource(1024, 2048)
            WriteConf({src1, src2}, NewFolder(), 3)
            Dim main As frmFenroRo = ui.Start()
            Assert.Empty(ui.Messages)
            Assert.Equal({src1 & " 2KB", src2 & " 3KB"}, main.ListSrc.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & " " & i.SubItems(1).Text))
            Assert.Equal("5KB", main.lbSize.Text)
            Assert.True(main.radio3.Checked)
            ' WriteConf checks only the second day.
            Assert.True(main.chk2.Checked)
            Assert.Contains(">>> 시스템 시작 >>>", Ui.TodayLog)
        End Using
    End Sub

    <Fact>
    Public Sub StartKeepsEverySourceWhenOneIsGoneOrASettingIsAbsent()
        Using ui As New Ui
            ' gone is never created, so one listed source does not exist at start.
            Dim src1 As String = NewSource(1024), gone As String = Path.Combine(NewFolder(), "gone"), src2 As String = NewSource(2048)
            WriteConf({src1, gone, src2}, NewFolder(), 2)
            Dim main As frmFenroRo = ui.Start()
            ' The missing source stays in its place with a size of 0KB instead of being dropped.
            Assert.Equal({src1 & " 1KB", gone & " 0KB", src2 & " 2KB"}, main.ListSrc.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & " " & i.SubItems(1).Text))
            ui.Replies.Enqueue(DialogResult.Yes)
            main.btnExit.PerformClick()
            ' Exiting with Yes saves all three sources in their order, including the missing one.
            Assert.Equal({src1, gone, src2}, XDocument.Load(Ui.Conf).Descendants("src").Select(Function(s) s.Value))
        End Using
        Using ui As New Ui
            Dim src1 As String = NewSource(1024), src2 As String = NewSource(2048)
            WriteConf({src1, src2}, NewFolder(), 3)
            Dim conf As XDocument = XDocument.Load(Ui.Conf)
            ' With RadioCheck removed, start is expected to fall back to the daily mode, radio2.
            conf.Descendants("RadioCheck").Remove()
            conf.Save(Ui.Conf)
            Dim main As frmFenroRo = ui.Start()
            Assert.Equal({src1, src2}, main.ListSrc.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            Assert.True(main.radio2.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub VersionWindowShowsTheRunningVersion()
        Using ui As New Ui
            Dim main As frmFenroRo = ui.Start()
            main.btnVersion.PerformClick()
            ui.Pump(300)
            ' Single requires exactly one version window to be open.
            Dim version As frmVersion = Application.OpenForms.OfType(Of frmVersion).Single()
            Assert.Equal(gVersion, version.lbVersion.Text)
            Assert.Contains(gVerNo, version.lbVersion.Text)
        End Using
    End Sub

    <Fact>
    Public Sub LogWindowListsLogFilesAndShowsTheChosenOne()
        Using ui As New Ui
            File.WriteAllLines(Path.Combine(Ui.Logs, "Log_20261201.log"), {"first", "second", "third"})
            File.WriteAllLines(Path.Combine(Ui.Logs, "Log_20261202.log"), {"other"})
            Dim main As frmFenroRo = ui.Start()
            main.btnLog.PerformClick()
            ui.Pump(300)
            Dim log As frmLog = Application.OpenForms.OfType(Of frmLog).Single()
            Dim files As List(Of String) = log.listLogs.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToList()
            ' The list's order is not assumed, so the file names are sorted before comparing.
            Assert.Equal({"Log_20261201.log", "Log_20261202.log"}, files.OrderBy(Function(f) f))
            log.listLogs.Items(files.IndexOf("Log_20261201.log")).Selected = True
            ' Selecting an item does not raise a click, so Ui.Click raises OnClick to load the
            ' chosen file.
            ui.Click(log.listLogs)
            Assert.Equal({"first", "second", "third"}, log.listDetail.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            ' btnGetLog is expected to reread the file, picking up the appended fourth line.
            File.AppendAllText(Path.Combine(Ui.Logs, "Log_20261201.log"), "fourth" & vbLf)
            log.btnGetLog.PerformClick()
            Assert.Equal(4, log.listDetail.Items.Count)
        End Using
    End Sub
End Class
