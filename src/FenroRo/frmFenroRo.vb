' Drives a tray-resident folder backup tool: the user lists source folders and a backup folder,
' and each backup either copies every source into a folder named after the current minute or hands
' them all to a user-chosen 7z executable that writes one archive with that name. Settings live in
' Backup.conf.xml beside the program; mkConfig writes them and Load reads them back. Load also
' queries a table for a newer version and may hand over to an updater. A one-off backup runs on
' BackgroundWorker1, while BackgroundWorker2 loops through the continuous, daily or weekly
' schedule for as long as the shared setTimer flag stays True. Both workers change labels and
' status only through Invoke, and mkLog makes their writes to the daily log file take turns
' through logLock. subBackupDel prunes dated backups older than the keep term and logs older than
' 30 days, at start, at close and before backups.
Imports System
Imports System.IO
Imports System.Xml
Imports System.Xml.Linq
Imports System.Threading.Thread
Imports System.Linq
Imports Microsoft.Win32

Public Class frmFenroRo

    ''' <summary>
    ''' Shared on/off switch for the schedule: BackgroundWorker2 loops only while it is True, and
    ''' the worker clears it itself once the continuous end time is reached. Stop, closing and a
    ''' click on radio1 set it False. radioInit sets it True, so clicks on radio2 and radio3 leave a
    ''' running schedule going, and btnBackupPlan sets it True before it starts the worker.
    ''' </summary>
    Dim setTimer As Boolean = True
    Dim logLock As New Object ' mkLog's turn on the log file

    ''' <summary>
    ''' Runs in a fixed order: list columns and icon, then the version check (which can end the
    ''' form), then the configuration file, then the start checks. The schedule worker, the pruning
    ''' and the connection log start only when at least one source is listed and the target folder
    ''' exists.
    ''' </summary>
    Private Sub backup_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        '환경변수 설정
        Dim qry As String
        ''--------------------환경설정
        Call listInit() 'ListSrc 설정
        Call subIconShow(Me) ''Icon show setting

        lbVersion.Text = "Ver " & gVerNo

        '최신버전 가져옴
        qry = "SELECT TOP 1 latestVersion FROM FenroRoInfo WHERE flag='Y' ORDER BY addDt DESC"
        gLatestVer = gSqlAFieldValue(qry)

        ' An empty result, or one equal to gVerNo, skips the prompt. Any other text counts as a
        ' new version, whether it is older or newer, because only inequality is tested.
        If gLatestVer <> "" And gLatestVer <> gVerNo Then
            Dim rtn As Integer
            rtn = MessageBox.Show("FenroRo 최신 버전(ver. " & gLatestVer & ")을 설치하시겠습니까?", "FenroRo", MessageBoxButtons.YesNo)
            If rtn = DialogResult.No Then
                ' No goes on with the start: the settings are loaded and the schedule runs.
            ElseIf rtn = DialogResult.Yes Then
                ' Outside Windows NT 5 the updater is started through the shell with the runas
                ' verb, which asks for elevation. A failure to start, such as a declined prompt,
                ' is shown in a message box, and the form still closes below. On NT 5 the plain
                ' Shell call starts the updater without that verb.
                If Mid(os.ToString(), 1, 22) <> "Microsoft Windows NT 5" Then
                    Try
                        Dim vPsi As New ProcessStartInfo
                        vPsi.UseShellExecute = True
                        vPsi.FileName = Application.StartupPath & "/updateFenroRo.exe"
                        vPsi.WorkingDirectory = String.Empty
                        vPsi.Verb = "runas"
                        Process.Start(vPsi)
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                Else
                    Shell(Application.StartupPath() & "/updateFenroRo.exe", AppWinStyle.NormalFocus, False, -1)
                End If
                ' Once the updater has been launched, or the attempt failed, the tray icon is
                ' hidden and the form is disposed. No settings are loaded, no schedule starts and
                ' nothing is logged for this run.
                NotifyIcon.Visible = False
                Dispose()
                Exit Sub
            End If
        End If

        '--------------------환경설정 (file 불러 오기)
        If IO.File.Exists(Application.StartupPath & "/Backup.conf.xml") Then
            ' Any exception from here on is swallowed by the empty Catch. A malformed file leaves
            ' every control not yet set in its designer state, and the radio fallback at the end
            ' of the block is skipped too.
            Try
                Dim doc As XDocument = XDocument.Load(Application.StartupPath & "/Backup.conf.xml")

                ' Each query collects every element of that name anywhere in the file. Only the
                ' first value is used below, and FirstOrDefault gives Nothing when the element is
                ' absent, so the If(...) keeps the control's current text.
                Dim target = From t In doc.Descendants("Target") Select t.Value
                Dim interval = From t In doc.Descendants("Interval") Select t.Value
                Dim setTime1 = From t In doc.Descendants("SetTime1") Select t.Value
                Dim setTime2 = From t In doc.Descendants("SetTime2") Select t.Value
                Dim setTime3 = From t In doc.Descendants("SetTime3") Select t.Value

                Dim day1 = From t In doc.Descendants("Day1") Select t.Value
                Dim day2 = From t In doc.Descendants("Day2") Select t.Value
                Dim day3 = From t In doc.Descendants("Day3") Select t.Value
                Dim day4 = From t In doc.Descendants("Day4") Select t.Value
                Dim day5 = From t In doc.Descendants("Day5") Select t.Value
                Dim day6 = From t In doc.Descendants("Day6") Select t.Value
                Dim day7 = From t In doc.Descendants("Day7") Select t.Value
                Dim terms = From t In doc.Descendants("Terms") Select t.Value
                Dim z7 = From t In doc.Descendants("Z7") Select t.Value
                Dim winStart = From t In doc.Descendants("WinStart") Select t.Value
                Dim radioCheck = From t In doc.Descendants("RadioCheck") Select t.Value

                '환경설정 세팅
                ' An element missing from the file leaves its control as it is (a box keeps its
                ' designer default) and the rest of the file, the sources too, is still read.
                txtTarget.Text = If(target.FirstOrDefault, txtTarget.Text)
                txtInterval.Text = If(interval.FirstOrDefault, txtInterval.Text)
                tpSetTime1.Text = If(setTime1.FirstOrDefault, tpSetTime1.Text)
                tpSetTime2.Text = If(setTime2.FirstOrDefault, tpSetTime2.Text)
                tpSetTime3.Text = If(setTime3.FirstOrDefault, tpSetTime3.Text)
                ' The day boxes and the start-up box are only switched on here, never off, so a
                ' False in the file leaves the designer state.
                If day1.FirstOrDefault = "True" Then
                    chk1.Checked = True
                End If
                If day2.FirstOrDefault = "True" Then
                    chk2.Checked = True
                End If
                If day3.FirstOrDefault = "True" Then
                    chk3.Checked = True
                End If
                If day4.FirstOrDefault = "True" Then
                    chk4.Checked = True
                End If
                If day5.FirstOrDefault = "True" Then
                    chk5.Checked = True
                End If
                If day6.FirstOrDefault = "True" Then
                    chk6.Checked = True
                End If
                If day7.FirstOrDefault = "True" Then
                    chk7.Checked = True
                End If
                ' Setting Checked in code does not raise the Click handlers, so loading does not
                ' apply the enable states that radioInit and the radio handlers set. A RadioCheck
                ' other than 1, 2 or 3 checks nothing here.
                If radioCheck.FirstOrDefault = "1" Then
                    radio1.Checked = True
                ElseIf radioCheck.FirstOrDefault = "2" Then
                    radio2.Checked = True
                ElseIf radioCheck.FirstOrDefault = "3" Then
                    radio3.Checked = True
                End If
                txtTerms.Text = If(terms.FirstOrDefault, txtTerms.Text)
                txt7Z.Text = If(z7.FirstOrDefault, txt7Z.Text)
                If winStart.FirstOrDefault = "True" Then
                    chkStartup.Checked = True
                End If

                ' txt7Z is filled before chkZip is checked, so the CheckedChanged handler sees a
                ' path and does not open the file dialog. The caret moves to the end so that the
                ' file name at the end of a long path stays visible.
                If txt7Z.Text <> "" Then
                    chkZip.Checked = True
                    txt7Z.Select(txt7Z.Text.Length, 0)
                End If


                'ListSrc
                Using doc2 = XmlReader.Create(Application.StartupPath & "/Backup.conf.xml")
                    ' Reads the file a second time as a stream to collect every src element in
                    ' order. ReadElementString returns the folder path and moves past the element,
                    ' while any other node is stepped over with one extra Read.
                    Do While doc2.Read()
                        If doc2.NodeType = XmlNodeType.Element AndAlso doc2.Name = "src" Then
                            Dim vDir As String
                            Dim vDirSize As Double
                            vDir = doc2.ReadElementString
                            ' Sizes are measured from disk on every load. A source folder that no
                            ' longer exists stays in the list at 0KB, so the next save keeps it.
                            vDirSize = If(IO.Directory.Exists(vDir), Me.DirectorySize(New DirectoryInfo(vDir), True), 0)
                            ' DirectorySize returns bytes, so dividing by 1024 gives KB, which the
                            ' format rounds to a whole number with thousands separators. For
                            ' example, 5,242,880 bytes become 5120 and show as 5,120KB.
                            vDirSize = vDirSize / 1024
                            Call addListSrc(vDir, Format(vDirSize, "##,##0") & "KB")
                        Else
                            doc2.Read()
                        End If
                    Loop
                    ' Recomputes the total label from the KB strings just added to the list.
                    Call getTotalSize()
                End Using

                ' When the file named no valid mode, daily (radio2) is the default. This matches
                ' mkConfig, which writes 2 unless radio1 or radio3 is checked.
                If radio1.Checked = False And radio2.Checked = False And radio3.Checked = False Then
                    radio2.Checked = True
                End If
            Catch ex As Exception

            End Try
        End If


        '백업 폴더 생성
        If ListSrc.Items.Count = 0 Or IO.Directory.Exists(txtTarget.Text) = False Then
            ' Reached when no source was loaded or the target folder is missing, which includes a
            ' first run with no configuration file. In that case the schedule worker is not
            ' started and old backups are not pruned.
            MsgBox("먼저 소스 폴더와 백업 폴더를 설정해 주세요.")
            Exit Sub
        Else
            ''예약백업 자동 실행
            BackgroundWorker2.RunWorkerAsync()

            ''오래된 백업 삭제
            Call subBackupDel()

            '7z기능사용여부 체크
            Call check7Zip()

            ''접속 로그
            Dim addr As String
            ' The address and the version go into FenroRoLog with each single quote doubled, so a
            ' quote inside a value cannot end the SQL string literal.
            addr = getMacAddr()
            qry = "INSERT INTO FenroRoLog(mac, version) VALUES('" & addr.Replace("'", "''") & "','" & gVerNo.Replace("'", "''") & "')"
            Call gSubSaveAction(qry, "")

            '로그 기록
            Call mkLog(">>> 시스템 시작 >>>")
        End If
    End Sub

    ''' <summary>
    ''' Asks first, and No cancels the close. Yes clears setTimer, hides the tray icon, saves the
    ''' settings, prunes old backups, logs the shutdown and disposes the form. The schedule worker
    ''' sees the cleared flag at its next check, after its current sleep or backup.
    ''' </summary>
    Private Sub backup_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim rtn As Integer
        rtn = MessageBox.Show("FenroRo을 종료 하시겠습니까?", "FenroRo", MessageBoxButtons.YesNo)
        If rtn = DialogResult.No Then
            e.Cancel = True
        ElseIf rtn = DialogResult.Yes Then
            setTimer = False
            NotifyIcon.Visible = False
            '환경설정 저장
            Call mkConfig()

            '오래된 백업 삭제
            Call subBackupDel()
            '로그 기록
            Call mkLog("<<< 시스템 종료 <<<") : Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Minimising sends the form to the tray: the window is hidden and the tray icon shows a
    ''' balloon tip. Double-clicking the icon reverses this. Any exception while doing so is
    ''' ignored.
    ''' </summary>
    Private Sub backup_Resize(sender As Object, e As System.EventArgs) Handles MyBase.Resize
        Try
            If Me.WindowState = FormWindowState.Minimized Then
                Me.Visible = False
                Me.NotifyIcon.Visible = True
                Me.NotifyIcon.ShowBalloonTip(1, "FenroRo-Zenmerex", "백업중입니다....", ToolTipIcon.Info)
            End If
        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

    '종료
    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    '찾기-원본폴더 
    Private Sub btnFindSrc_Click(sender As System.Object, e As System.EventArgs) Handles btnFindSrc.Click

        If FolderBrowserDlgSrc.ShowDialog = DialogResult.OK Then
            Dim dirSize As Long

            ' The chosen folder's size is measured at once so that the list and the total show it.
            ' Because dirSize is a Long, the result of the division is rounded to a whole KB on
            ' assignment, before formatting.
            dirSize = Me.DirectorySize(New DirectoryInfo(FolderBrowserDlgSrc.SelectedPath), True)
            dirSize = dirSize / 1024

            '백업 원본 폴더 리스트에 추가
            Call addListSrc(FolderBrowserDlgSrc.SelectedPath, Format(dirSize, "##,##0") & "KB") : Call getTotalSize()
        Else
            Exit Sub
        End If
    End Sub

    '찾기-백업폴더
    Private Sub btnFindTarget_Click(sender As System.Object, e As System.EventArgs) Handles btnFindTarget.Click
        If FolderBrowserDlgTarget.ShowDialog = DialogResult.OK Then
            txtTarget.Text = FolderBrowserDlgTarget.SelectedPath
        Else
            Exit Sub
        End If
    End Sub

    '지금 백업 실행
    Private Sub btnBackupNow_Click(sender As System.Object, e As System.EventArgs) Handles btnBackupNow.Click

        ' Three checks run before starting: at least one source, an existing target folder, and no
        ' one-off backup already running. A BackgroundWorker cannot be started again while it is
        ' busy.
        If ListSrc.Items.Count = 0 Then
            MsgBox("소스 폴더가 지정된 곳이 없습니다.")
            btnFindSrc.Focus()
            Exit Sub
        End If

        If IO.Directory.Exists(txtTarget.Text) = False Then
            MsgBox("백업 폴더를 찾을 수 없습니다.")
            btnFindTarget.Focus()
            Exit Sub
        Else
            If BackgroundWorker1.IsBusy = True Then
                MsgBox("현재 지금백업실행이 진행되고 있습니다.")
                Exit Sub
            Else
                ' The message box appears right after the start, while the copy runs on the worker
                ' thread. When the worker ends, it shows the form again.
                BackgroundWorker1.RunWorkerAsync()
                MsgBox("백업이 시작되었습니다")
            End If
        End If
    End Sub

    '윈도우창 감추기
    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        ' Hides the window to the tray while the schedule keeps running on its worker.
        Me.Visible = False : Me.NotifyIcon.Visible = True
        Me.NotifyIcon.ShowBalloonTip(1, "FenroRo-Zenmerex", "예약 백업 작동중입니다....", ToolTipIcon.Info)
    End Sub

    Private Sub 보이기ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 보이기ToolStripMenuItem.Click
        Me.Show()
    End Sub

    '완전종료
    Private Sub 종료ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 종료ToolStripMenuItem.Click
        '환경설정 저장
        NotifyIcon.Visible = False
        ' Saves the settings and disposes the form at once, without the confirmation that
        ' FormClosing asks for.
        Call mkConfig() : Dispose()
    End Sub

    '예약백업실행
    Private Sub btnBackupPlan_Click(sender As System.Object, e As System.EventArgs) Handles btnBackupPlan.Click

        Dim msg As String = ""
        ' setTimer is raised first, so a schedule that was stopped, or paused by a radio1 click,
        ' can run again.
        setTimer = True

        If ListSrc.Items.Count = 0 Then
            MsgBox("소스 폴더가 지정된 곳이 없습니다.")
            btnFindSrc.Focus()
            Exit Sub
        End If

        If IO.Directory.Exists(txtTarget.Text) = False Then
            MsgBox("백업 폴더를 찾을 수 없습니다.")
            btnFindTarget.Focus()
            Exit Sub
        Else
            If radio1.Checked Then
                ' In continuous mode the end time must still lie ahead. Both times become HHmm
                ' integers: an end time of 18:30 becomes 1830 and a current time of 14:15 becomes
                ' 1415, so the check passes. This relies on the picker text being in HH:mm form.
                If CInt(tpSetTime1.Text.Replace(":", "")) < CInt(Now.ToString("HHmm")) Then
                    MsgBox("지속 백업 종료 시간을 현재 이후의 시간으로 설정해 주세요.")
                    Exit Sub
                End If
            End If

            ' A worker that is already busy is not restarted; its outer loop reads the current
            ' radio choice on its next pass. The settings are saved in either case.
            If BackgroundWorker2.IsBusy = False Then
                BackgroundWorker2.RunWorkerAsync()
            End If

            ''환경설정 저장
            Call mkConfig()

            If radio1.Checked Then
                msg = "예약 백업(지속)이 설정되었습니다."
            ElseIf radio2.Checked Then
                msg = "예약 백업(일간)이 설정되었습니다."
            ElseIf radio3.Checked Then
                msg = "예약 백업(주간)이 설정되었습니다."
            End If
            MsgBox(msg)
        End If

    End Sub

    '예약백업중지
    Private Sub btnBackupStop_Click(sender As System.Object, e As System.EventArgs) Handles btnBackupStop.Click
        ' Clearing setTimer ends the schedule loop after its current sleep or step. When
        ' compression is on, every running process named 7z is killed, which ends an archive being
        ' written by either worker. A plain folder copy that is already in progress runs to its
        ' end.
        setTimer = False
        If chkZip.Checked Then
            Dim psProcess As Process
            For Each psProcess In Process.GetProcesses
                If psProcess.ProcessName = "7z" Then
                    psProcess.Kill()
                End If
            Next
        End If

        MsgBox("예약 백업이 중지 되었습니다")

    End Sub

    ''ico double click
    Private Sub NotifyIcon_DoubleClick(sender As System.Object, e As System.EventArgs) Handles NotifyIcon.DoubleClick
        ' Restores the window from the tray and hides the icon. Any exception is ignored.
        Try
            Me.Visible = True
            Me.WindowState = FormWindowState.Normal
            Me.NotifyIcon.Visible = False
        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

    '백업 폴더 열기
    Private Sub btnOpenFolder_Click(sender As System.Object, e As System.EventArgs) Handles btnOpenFolder.Click
        ' Only an empty path is stopped here. Otherwise the folder is opened through the shell.
        If txtTarget.Text = "" Then
            MsgBox("먼저 백업 폴더를 지정해 주세요") : btnFindTarget.Focus()
            Exit Sub
        Else
            Process.Start(txtTarget.Text)
        End If

    End Sub

    '홈페이지 이동
    Private Sub PictureBox_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox.Click
        Process.Start("http://cafe.example/backuphelp/14")
    End Sub

    '\7z 사용 체크
    Private Sub chkZip_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkZip.CheckedChanged
        ' Checking the box with no 7z path asks for one and opens the file dialog. FileOk fills
        ' txt7Z, and check7Zip then disables the box if the path is still empty or the file is
        ' missing. Unchecking clears the path, so mkConfig saves an empty Z7 and the next load
        ' leaves compression off.
        If chkZip.Checked = True Then
            If txt7Z.Text = "" Then
                MsgBox("7z.exe 를 설정해주세요!" & vbCrLf & "이 기능은 7z이 설지되어 있지 않으면 사용이 불가능 합니다.")
                OpenFileDlg.ShowDialog()
                Call check7Zip()
            End If
        Else
            txt7Z.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Runs only when the dialog is confirmed, so cancelling keeps the old path.
    ''' </summary>
    Private Sub OpenFileDlg_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDlg.FileOk
        txt7Z.Text = OpenFileDlg.FileName
        txt7Z.Select(txt7Z.Text.Length, 0)
    End Sub
    ''' <summary>
    ''' Always opens the file dialog, with a reminder first when no path is set yet.
    ''' </summary>
    Private Sub btnOpen7Z_Click(sender As System.Object, e As System.EventArgs) Handles btnOpen7Z.Click
        If txt7Z.Text = "" Then
            MsgBox("7z.exe 를 설정해주세요!" & vbCrLf & "이 기능은 7z이 설지되어 있지 않으면 사용이 불가능 합니다.")
        End If
        OpenFileDlg.ShowDialog()
    End Sub


    '제외
    Private Sub btnExceptSrc_Click(sender As System.Object, e As System.EventArgs) Handles btnExceptSrc.Click
        ' Walks the items from the last index down, so removing one does not shift the items not
        ' yet checked. The total is then recomputed from what remains.
        For i As Integer = ListSrc.Items.Count - 1 To 0 Step -1
            If ListSrc.Items(i).Selected Then
                ListSrc.Items.RemoveAt(i)
            End If
        Next
        Call getTotalSize()
    End Sub
    '제외 더블클릭
    Private Sub ListSrc_DoubleClick(sender As Object, e As System.EventArgs) Handles ListSrc.DoubleClick
        ' Double-clicking removes the selected sources the same way btnExceptSrc does.
        For i As Integer = ListSrc.Items.Count - 1 To 0 Step -1
            If ListSrc.Items(i).Selected Then
                ListSrc.Items.RemoveAt(i)
            End If
        Next
        Call getTotalSize()
    End Sub

    ''' <summary>
    ''' Only Click is handled, not CheckedChanged, so the registry changes when the user clicks the
    ''' box and not when Load sets it from the file. By the time Click fires, the box already shows
    ''' its new state, which startup reads.
    ''' </summary>
    Private Sub chkStartup_Click(sender As System.Object, e As System.EventArgs) Handles chkStartup.Click
        Call Startup() ''windows 시작시 자동실행 설정
    End Sub

    Private Sub btnVersion_Click(sender As System.Object, e As System.EventArgs) Handles btnVersion.Click
        frmVersion.Show()
    End Sub

    Private Sub btnLog_Click(sender As System.Object, e As System.EventArgs) Handles btnLog.Click
        frmLog.Show()
    End Sub

    '라디오 선택 이벤트
    Private Sub radio1_Click(sender As System.Object, e As System.EventArgs) Handles radio1.Click
        ' radioInit sets setTimer True and this line then sets it False. Choosing continuous mode
        ' therefore stops a running schedule until btnBackupPlan restarts it after checking the
        ' end time.
        Call radioInit()
        setTimer = False
        Call mkLog("[BGW2] - (예약백업실행-지속) 설정되고 (예약백업실행)은 중지 되었습니다.")
        lbCom1.Enabled = True
        tpSetTime1.Enabled = True
        txtInterval.Enabled = True
    End Sub
    Private Sub radio2_Click(sender As System.Object, e As System.EventArgs) Handles radio2.Click
        Call radioInit()
        Call mkLog("[BGW2] - (예약백업실행-일간) 설정 되었습니다.")
        lbCom2.Enabled = True
        tpSetTime2.Enabled = True
    End Sub
    ''' <summary>
    ''' Weekly mode enables the time picker and the seven day boxes chk1 to chk7, which checkPlanDay
    ''' matches against Weekday numbers.
    ''' </summary>
    Private Sub radio3_Click(sender As System.Object, e As System.EventArgs) Handles radio3.Click
        Call radioInit()
        lbCom3.Enabled = True
        Call mkLog("[BGW2] - (예약백업실행-주간) 설정 되었습니다.")
        tpSetTime3.Enabled = True
        chk1.Enabled = True
        chk2.Enabled = True
        chk3.Enabled = True
        chk4.Enabled = True
        chk5.Enabled = True
        chk6.Enabled = True
        chk7.Enabled = True
    End Sub
#Region "sub-function"

    'set listSrc
    Private Sub listInit()
        ' Column 0 holds the folder path and column 1 a size string such as 1,234KB. getTotalSize
        ' parses column 1 back, and mkConfig saves only column 0.
        ListSrc.ShowItemToolTips = True
        ListSrc.View = View.Details
        ListSrc.Columns.Clear()
        ListSrc.Columns.Add("이름", 290, HorizontalAlignment.Left)
        ListSrc.Columns.Add("크기", 87, HorizontalAlignment.Right)
        ListSrc.Items.Clear()
        lbSize.Text = "0KB"
    End Sub

    ''list add function1
    Private Sub addListSrc(ByVal dir As String, ByVal dirSize As String)
        ' A path is dropped when it equals the text of an existing item exactly, so paths that
        ' differ only in case or in a trailing backslash count as different.
        Dim i As Integer
        Dim add As Boolean = True
        If ListSrc.Items.Count > 0 Then
            For i = ListSrc.Items.Count - 1 To 0 Step -1
                If ListSrc.Items(i).Text = dir Then
                    add = False
                End If
            Next
        End If
        If add Then
            Dim datas(1) As String
            datas(0) = dir
            datas(1) = dirSize
            Dim lvi As New ListViewItem(datas)
            ListSrc.Items.Add(lvi)
        End If
    End Sub

    '윈도우 시작시 자동실행
    Private Sub startup()
        ' The Run value named FenroRo holds the path of FenroRo.exe in the start-up folder.
        Const ApplicationName As String = "FenroRo"
        Dim execPath As String
        execPath = Application.StartupPath & "/FenroRo.exe"

        Dim reg As RegistryKey
        ' Writes the machine-wide Run key under HKLM, so the value applies to every user of the
        ' machine. A user without the rights to write it is told why, and the box goes back.
        Try
            reg = Registry.LocalMachine.OpenSubKey("Software\Microsoft\windows\CurrentVersion\Run", True)
        Catch ex As Exception
            MsgBox(ex.Message) : chkStartup.Checked = Not chkStartup.Checked
            Exit Sub
        End Try

        If chkStartup.Checked Then
            ' An existing value is left as it is, whatever it holds, and reported as already
            ' registered.
            If reg.GetValue(ApplicationName) = Nothing Then
                reg.SetValue(ApplicationName, execPath, RegistryValueKind.String)
                MsgBox("윈도우즈 시작시 실행이 등록 되었습니다.")
            Else
                MsgBox("이미 등록 되었습니다.")
            End If
        Else
            ' Unchecking deletes the value. The False argument keeps DeleteValue from throwing
            ' when the value is already absent.
            reg.DeleteValue(ApplicationName, False)
            MsgBox("윈도우즈 시작시 실행이 해제 되었습니다.")
        End If
        reg.Close()
    End Sub
    ''' <summary>
    ''' Runs the one-off backup off the UI thread. Saving the settings and writing the first log
    ''' line go through Invoke, which blocks until the delegate returns, so both finish before the
    ''' copying starts.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Me.Invoke(Sub()
                      mkConfig() ''환경설정 저장
                      mkLog("[BGW1] - (지금백업실행) 시작")
                  End Sub)

        Call subBackupDel() ''오래된 백업 삭제

        Me.Invoke(Sub()
                      lbBakcupStatus.Text = "* 지금 백업이 진행중 입니다....!"
                      subPlay("start")
                  End Sub)

        Dim curDt As String ''현재 시간 문자열
        ' curDt names this run's folder or archive in the yyMMdd-HHmm form that subBackupDel later
        ' matches with ######-####. Two runs within the same minute share one name, and the second
        ' copies over the first.
        curDt = Now.ToString("yyMMdd-HHmm")

        Try
            ''ListSrc, ListTarget 구하기
            Dim tarStr As String = "", srcStr As String = ""
            ' The source list is read on the UI thread and handed back as two pipe-joined strings:
            ' the full paths in srcStr and, through getRootFolder, each path's last segment in
            ' tarStr. Every entry ends with a pipe, so Split gives one empty last element, which
            ' the copy loop skips because Directory.Exists of an empty string is False.
            Me.Invoke(Sub()
                          Dim strTar As String = "", strSrc As String = ""
                          For i As Integer = 0 To ListSrc.Items.Count - 1
                              Try
                                  strSrc = strSrc & ListSrc.Items(i).SubItems(0).Text & "|"
                                  strTar = strTar & getRootFolder(ListSrc.Items(i).SubItems(0).Text) & "|"
                              Catch ex As Exception
                                  MsgBox(ex.Message)
                              End Try
                          Next
                          srcStr = strSrc : tarStr = strTar
                      End Sub)

            Dim arrTar() As String = tarStr.Split("|")
            Dim arrSrc() As String = srcStr.Split("|")

            If chkZip.Checked Then      '7z 으로 압축 기능 사용 함
                Try
                    Dim str7Zip As String
                    ' Builds 7-Zip's path arguments from srcStr, where every source ends in "|".
                    ' For srcStr C:\A|D:\B| the replace gives C:\A" "D:\B" ", the outer quotes
                    ' wrap that, and the next line removes the trailing space and empty quote
                    ' pair, leaving "C:\A" "D:\B". A backslash before a closing quote would
                    ' escape the quote where the arguments are split by shell rules, as under Mono.
                    str7Zip = """" & srcStr.Replace("|", """ """) & """"
                    str7Zip = str7Zip.Replace(" """"", "")
                    ' Runs the chosen 7z executable with a -tzip, writing all sources into the
                    ' single archive target/curDt.7z. The worker waits for it to exit, so the end
                    ' log line follows the finished archive.
                    Dim vPsi As New ProcessStartInfo(txt7Z.Text)
                    vPsi.Arguments = " a -tzip """ & txtTarget.Text & "/" & curDt & ".7z"" " & str7Zip
                    vPsi.UseShellExecute = True
                    vPsi.WindowStyle = ProcessWindowStyle.Hidden
                    mkLog("[BGW1] -   " & txt7Z.Text & " a -tzip """ & txtTarget.Text & "/" & curDt & ".7z"" " & str7Zip)
                    Dim vProc As Process = Process.Start(vPsi)
                    vProc.WaitForExit()
                Catch ex As Exception
                    Call mkLog("[BGW1] - Error : (지금백업실행) - 7z백업 에러")
                    MsgBox(ex.Message)
                End Try
            Else ''무압축
                ''backup 폴더 생성
                For i = 0 To (arrSrc.Count - 1)
                    ' Without compression, each existing source is copied with overwrite into
                    ' target/curDt/<last segment>; for example, C:\Data\Docs in a run at 14:05
                    ' goes to a Docs folder inside a folder ending in -1405. A missing source is
                    ' skipped without a log line.
                    If IO.Directory.Exists(arrSrc(i)) Then
                        My.Computer.FileSystem.CopyDirectory(arrSrc(i), txtTarget.Text & "/" & curDt & "/" & arrTar(i), True)
                        Call mkLog("[BGW1] -   " & arrSrc(i) & " --> " & txtTarget.Text & "/" & curDt & "/" & arrTar(i))
                    End If
                Next
            End If
            ''backup 로그 생성
            Call mkLog("[BGW1] - (지금백업실행) 종료")
        Catch ex As Exception
            Call mkLog("[BGW1] - Error : (지금백업실행) 에러발생")
            MsgBox(ex.Message & vbCrLf & _
                   "다음의 사항을 확인해 보세요!" & vbCrLf & _
                   " 1. 소스 폴더가 정확한지 확인해 주세요." & vbCrLf & _
                   " 2. 백업 폴더가 정확한지 확인해 주세요." & vbCrLf & _
                   " 3. 백업 폴더가 위치한 하드디스크의 저장공간을 확인해 주세요.")
        End Try

        ' Shows the window again and hides the tray icon when the one-off backup ends, whether it
        ' succeeded or failed.
        Me.Invoke(Sub()
                      Me.Visible = True
                      NotifyIcon.Visible = False
                  End Sub)
    End Sub
    ''' <summary>
    ''' Reports the schedule state once, then repeats while setTimer is True: it reads the sources
    ''' on the UI thread and handles whichever mode's radio is checked. Continuous mode stays in its
    ''' own inner loop until setTimer falls. Daily and weekly modes check the clock once per pass
    ''' and sleep about a second.
    ''' </summary>
    Private Sub BackgroundWorker2_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork

        If setTimer = True Then
            Me.Invoke(Sub()
                          lbBakcupStatus.Text = "* 예약 백업이 설정되었습니다.."
                          mkLog("[BGW2] - (예약백업실행) 시작")
                          subPlay("start")
                      End Sub)
        Else
            Me.Invoke(Sub()
                          lbBakcupStatus.Text = "* 예약 백업이 미설정 되어 있습니다.."
                          subPlay("stop")
                      End Sub)
        End If

        While setTimer
            ''ListSrc, ListTarget 구하기 
            Dim tarStr As String = "", srcStr As String = ""
            Me.Invoke(Sub()
                          Dim strTar As String = "", strSrc As String = ""
                          For i As Integer = 0 To ListSrc.Items.Count - 1
                              Try
                                  strSrc = strSrc & ListSrc.Items(i).SubItems(0).Text & "|"
                                  strTar = strTar & getRootFolder(ListSrc.Items(i).SubItems(0).Text) & "|"
                              Catch ex As Exception
                                  MsgBox(ex.Message)
                              End Try
                          Next
                          srcStr = strSrc : tarStr = strTar
                      End Sub)

            Dim arrSrc() As String = srcStr.Split("|")
            Dim arrTar() As String = tarStr.Split("|")

            ''지속 설정 ---------------------------------------------------------------
            If radio1.Checked Then
                ' In continuous mode, old backups are pruned once on entering the branch, not
                ' before each interval's backup.
                Call subBackupDel()

                ''time 설정
                Dim backupTime As Date
                ' The first continuous backup falls one interval after the worker enters this
                ' branch. With Interval 30 and a start at 14:10, planTime is "14:40". It is
                ' compared with the clock once a second; a planned time that went by during a
                ' backup and its pause runs at the next check.
                backupTime = DateAdd(Microsoft.VisualBasic.DateInterval.Minute, CInt(txtInterval.Text), Now)

                Dim planTime As String = backupTime.ToString("HH:mm")
                Call mkLog("[BGW2] - * 예약 백업(지속)이 설정되었습니다.")

                ' Each turn checks the end time first. Once it is reached, setTimer goes False,
                ' this turn still finishes, and both loops end. The check compares HHmm integers,
                ' so an end time of 18:00 stops the loop at 18:00 whatever the date.
                Do While setTimer
                    ''backup 체크
                    If CInt(tpSetTime1.Text.Replace(":", "")) <= CInt(Now.ToString("HHmm")) Then
                        setTimer = False
                    End If

                    Dim curDt As String
                    curDt = Now.ToString("yyMMdd-HHmm")

                    Try
                        ' A backup runs when the clock shows the planned minute or the planned
                        ' moment has passed, and the next one is planned from the moment this one
                        ' starts. After a backup the loop sleeps 60 seconds so the same minute
                        ' cannot match again; otherwise it checks every second.
                        If planTime = Now.ToString("HH:mm") OrElse backupTime < Now Then
                            Call mkLog("[BGW2] - (예약백업실행-지속)  수행 시작")
                            backupTime = DateAdd(Microsoft.VisualBasic.DateInterval.Minute, CInt(txtInterval.Text), Now)

                            planTime = backupTime.ToString("HH:mm")
                            ''backup time set
                            Me.Invoke(Sub()
                                          lbBakcupStatus.Text = "* 예약 백업(지속)이 진행중 입니다.....!"
                                          subPlay("start")
                                          lbBackupTitle.Text = "백업시작"
                                      End Sub)

                            ' The backup body matches BackgroundWorker1's, with the mode written
                            ' into each log line.
                            If chkZip.Checked Then      '7z 으로 압축 기능 사용 함
                                Try
                                    Dim str7Zip As String
                                    str7Zip = """" & srcStr.Replace("|", """ """) & """"
                                    str7Zip = str7Zip.Replace(" """"", "")
                                    Dim psi As New ProcessStartInfo(txt7Z.Text)
                                    psi.Arguments = " a -tzip """ & txtTarget.Text & "/" & curDt & ".7z"" " & str7Zip
                                    psi.UseShellExecute = True
                                    psi.WindowStyle = ProcessWindowStyle.Hidden
                                    mkLog("[BGW2] -   지속 : " & txt7Z.Text & " a -tzip """ & txtTarget.Text & "/" & curDt & ".7z"" " & str7Zip)
                                    Dim proc As Process = Process.Start(psi)
                                    proc.WaitForExit()
                                Catch ex As Exception
                                    Call mkLog("[BGW2] - Error : (예약백업실행-지속) - 7z백업 에러")
                                    MsgBox(ex.Message)
                                End Try
                            Else
                                For i = 0 To (arrSrc.Count - 1)
                                    If IO.Directory.Exists(arrSrc(i)) Then
                                        My.Computer.FileSystem.CopyDirectory(arrSrc(i), txtTarget.Text & "/" & curDt & "/" & arrTar(i), True)
                                        Call mkLog("[BGW2] -   지속 : " & arrSrc(i) & " --> " & txtTarget.Text & "/" & curDt & "/" & arrTar(i))
                                    End If
                                Next
                            End If
                            Call mkLog("[BGW2] - (예약백업실행-지속) 종료")
                            sleep(60000)
                        Else
                            sleep(1000)
                        End If
                        ' The clock label and the status lamp are refreshed on the UI thread after
                        ' each check or backup.
                        Me.Invoke(Sub()
                                      subPlay("start")
                                      lbBackupTitle.Text = "현재시간"
                                      lbCurTm.Text = Now.ToString("HH:mm:ss / yyyy.MM.dd")
                                  End Sub)
                    Catch ex As Exception
                        ' An error is logged and shown, and the loop goes on to its next turn. The
                        ' MsgBox blocks this worker thread until it is dismissed.
                        Call mkLog("[BGW2] - Error : (예약백업실행-지속) 에러발생")
                        MsgBox(ex.Message & vbCrLf & _
                               "다음의 사항을 확인해 보세요!" & vbCrLf & _
                               " 1. 소스 폴더가 정확한지 확인해 주세요." & vbCrLf & _
                               " 2. 백업 폴더가 정확한지 확인해 주세요." & vbCrLf & _
                               " 3. 백업 폴더가 위치한 하드디스크의 저장공간을 확인해 주세요.")
                    End Try
                Loop
            ElseIf radio2.Checked Then
                ''일간 설정 ---------------------------------------------------------------
                If tpSetTime2.Text = Now.ToString("HH:mm") Then
                    ' Daily mode fires when the picker text equals the current HH:mm. After a
                    ' backup, the 60-second sleep moves the clock past that minute so it runs once
                    ' a day. The setTimer check lets a stop that came during this pass skip the
                    ' backup, and old backups are pruned before each daily run.
                    Call mkLog("[BGW2] - (예약백업실행-일간)  수행 시작")
                    If setTimer = True Then
                        Call subBackupDel()

                        ''backup time set
                        Me.Invoke(Sub()
                                      lbBakcupStatus.Text = "* 예약 백업(일간)이 진행중 입니다.....!"
                                      subPlay("start")
                                      lbBackupTitle.Text = "백업시작"
                                  End Sub)

                        Dim curDt As String
                        curDt = Now.ToString("yyMMdd-HHmm")

                        Try
                            If chkZip.Checked Then      '7z 으로 압축 기능 사용 함
                                Try
                                    Dim str7Zip As String
                                    str7Zip = """" & srcStr.Replace("|", """ """) & """"
                                    str7Zip = str7Zip.Replace(" """"", "")
                                    Dim psi As New ProcessStartInfo(txt7Z.Text)
                                    psi.Arguments = " a -tzip """ & txtTarget.Text & "/" & curDt & ".7z"" " & str7Zip
                                    psi.UseShellExecute = True
                                    psi.WindowStyle = ProcessWindowStyle.Hidden
                                    mkLog("[BGW2] -   일간 : " & txt7Z.Text & " a -tzip """ & txtTarget.Text & "/" & curDt & ".7z"" " & str7Zip)
                                    Dim proc As Process = Process.Start(psi)
                                    proc.WaitForExit()
                                Catch ex As Exception
                                    Call mkLog("[BGW2] - Error : (예약백업실행-일간) - 7z백업 에러")
                                    MsgBox(ex.Message)
                                End Try
                            Else
                                For i = 0 To (arrSrc.Count - 1)
                                    If IO.Directory.Exists(arrSrc(i)) Then
                                        My.Computer.FileSystem.CopyDirectory(arrSrc(i), txtTarget.Text & "/" & curDt & "/" & arrTar(i), True)
                                        Call mkLog("[BGW2] -   일간 : " & arrSrc(i) & " --> " & txtTarget.Text & "/" & curDt & "/" & arrTar(i))
                                    End If
                                Next
                            End If
                            'backup log 생성  
                            Call mkLog("[BGW2] - (예약백업실행-일간) 종료")
                            sleep(60000)
                        Catch ex As Exception
                            Call mkLog("[BGW2] - Error : (예약백업실행-일간) 에러발생")
                            MsgBox(ex.Message & vbCrLf & _
                                   "다음의 사항을 확인해 보세요!" & vbCrLf & _
                                   " 1. 소스 폴더가 정확한지 확인해 주세요." & vbCrLf & _
                                   " 2. 백업 폴더가 정확한지 확인해 주세요." & vbCrLf & _
                                   " 3. 백업 폴더가 위치한 하드디스크의 저장공간을 확인해 주세요.")
                        End Try
                    End If
                End If
                ' Each pass sleeps one second and refreshes the labels, so the minute is compared
                ' about once a second.
                sleep(1000)
                Me.Invoke(Sub()
                              lbBakcupStatus.Text = "* 예약 백업(일간)이 설정되었습니다."
                              subPlay("start")
                              lbBackupTitle.Text = "현재시간"
                              lbCurTm.Text = Now.ToString("HH:mm:ss / yyyy.MM.dd")
                          End Sub)
            ElseIf radio3.Checked Then
                ''주간 설정 ---------------------------------------------------------------
                If tpSetTime3.Text = Now.ToString("HH:mm") Then
                    ' Weekday counts from Sunday as 1 by default, so chk1 stands for Sunday and
                    ' chk7 for Saturday. checkPlanDay sets gWeekFlag when today's box is checked,
                    ' and only then are old backups pruned and the backup run.
                    Call checkPlanDay(Weekday(Now))
                    If setTimer = True And gWeekFlag = True Then
                        Call subBackupDel()

                        Call mkLog("[BGW2] - (예약백업실행-주간)  수행 시작")
                        ''backup time set
                        Me.Invoke(Sub()
                                      lbBakcupStatus.Text = "* 예약 백업(주간)이 진행중 입니다.....!"
                                      subPlay("start")
                                      lbBackupTitle.Text = "백업시작"
                                  End Sub)

                        Dim curDt As String
                        curDt = Now.ToString("yyMMdd-HHmm")

                        Try
                            If chkZip.Checked Then      '7z 으로 압축 기능 사용 함
                                Try
                                    Dim str7Zip As String
                                    str7Zip = """" & srcStr.Replace("|", """ """) & """"
                                    str7Zip = str7Zip.Replace(" """"", "")
                                    Dim psi As New ProcessStartInfo(txt7Z.Text)
                                    psi.Arguments = " a -tzip """ & txtTarget.Text & "/" & curDt & ".7z"" " & str7Zip
                                    psi.UseShellExecute = True
                                    psi.WindowStyle = ProcessWindowStyle.Hidden
                                    mkLog("[BGW2] -   주간 : " & txt7Z.Text & " a -tzip """ & txtTarget.Text & "/" & curDt & ".7z"" " & str7Zip)
                                    Dim proc As Process = Process.Start(psi)
                                    proc.WaitForExit()
                                Catch ex As Exception
                                    Call mkLog("[BGW2] - Error : (예약백업실행-주간) - 7z백업 에러")
                                    MsgBox(ex.Message)
                                End Try
                            Else
                                For i = 0 To (arrSrc.Count - 1)
                                    If IO.Directory.Exists(arrSrc(i)) Then
                                        My.Computer.FileSystem.CopyDirectory(arrSrc(i), txtTarget.Text & "/" & curDt & "/" & arrTar(i), True)
                                        Call mkLog("[BGW2] -   주간 : " & arrSrc(i) & " --> " & txtTarget.Text & "/" & curDt & "/" & arrTar(i))
                                    End If
                                Next
                            End If
                            'backup log 생성  
                            Call mkLog("[BGW2] - (예약백업실행-주간) 종료")
                            ' Sleeping a minute moves past the matched minute, so each chosen day
                            ' runs once.
                            sleep(60000)
                        Catch ex As Exception
                            Call mkLog("[BGW2] - Error : (예약백업실행-주간) 에러발생")
                            MsgBox(ex.Message & vbCrLf & _
                                   "다음의 사항을 확인해 보세요!" & vbCrLf & _
                                   " 1. 소스 폴더가 정확한지 확인해 주세요." & vbCrLf & _
                                   " 2. 백업 폴더가 정확한지 확인해 주세요." & vbCrLf & _
                                   " 3. 백업 폴더가 위치한 하드디스크의 저장공간을 확인해 주세요.")
                        End Try
                    End If
                End If
                Me.Invoke(Sub()
                              lbBakcupStatus.Text = "* 예약 백업(주간)이 설정되었습니다."
                              subPlay("start")
                              lbBackupTitle.Text = "현재시간"
                              lbCurTm.Text = Now.ToString("HH:mm:ss / yyyy.MM.dd")
                          End Sub)

                sleep(1000)
            End If
        End While

        ' The loop ends by Stop, by closing, by a radio1 click or at the continuous end time. The
        ' status then shows the schedule as off and the end is logged.
        If setTimer = False Then
            Me.Invoke(Sub()
                          lbBakcupStatus.Text = "* 예약 백업이 미설정 되어 있습니다.."
                          mkLog("[BGW2] - (예약백업실행) 종료.")
                          subPlay("stop")
                      End Sub)
        End If

    End Sub

#End Region

#Region "src size info func"
    '//this gets the total current size at any time in KB
    Private Sub getTotalSize()
        ' Sums the size column, which holds KB strings such as 12,345KB, by stripping the unit and
        ' the separators. A value that does not parse is reported and left out of the total.
        Dim fldSize As String = "" : Dim folderSize As Double = 0
        For i As Integer = 0 To ListSrc.Items.Count - 1
            Try
                fldSize = ListSrc.Items(i).SubItems(1).Text.Replace("KB", "")
                folderSize = folderSize + CDbl(fldSize.Replace(",", ""))
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Next

        ' Picks the unit from the size in KB: above 1,073,741,824 it shows TB, above 1,048,576 GB,
        ' above 1,024 MB, otherwise KB. For 2,097,152 KB the GB branch divides by 1,048,576 and
        ' shows 2 with the GB suffix.
        If folderSize > 1073741824 Then
            folderSize = folderSize / 1073741824
            lbSize.Text = Format(folderSize, "##,###.#0") & "TB"
        ElseIf folderSize > 1048576 Then
            folderSize = folderSize / 1048576
            lbSize.Text = Format(folderSize, "##,###.#0") & "GB"
        ElseIf folderSize > 1024 Then
            folderSize = folderSize / 1024
            lbSize.Text = Format(folderSize, "##,###.#0") & "MB"
        Else
            lbSize.Text = Format(folderSize, "##,##0") & "KB"
        End If

    End Sub

#End Region

#Region "main func"
    ''환경설정 파일 생성
    Private Sub mkConfig()
        ''config file make
        Dim writer As New XmlTextWriter(Application.StartupPath & "/" & "Backup.conf.xml", System.Text.Encoding.UTF8)

        ' Overwrites Backup.conf.xml in the start-up folder with the current controls: a Config
        ' root holding BackupInfo, which contains the Source list of src paths followed by one
        ' element per setting. Load reads these same element names back, so renaming one here
        ' stops that setting from loading.
        Dim day1, day2, day3, day4, day5, day6, day7 As String
        Dim target, terms, setTime1, setTime2, setTime3, interval, winStart As String
        Dim radio As Integer, _
            addr As New List(Of String)
        ' RadioCheck is 2, daily, unless radio1 or radio3 is checked.
        radio = 2
        Try

            writer.WriteStartDocument(True)
            writer.Formatting = Formatting.Indented
            writer.Indentation = 2
            writer.WriteStartElement("Config")

            'source
            For i As Integer = 0 To ListSrc.Items.Count - 1
                Try

                    ' Only column 0, the path, is kept; sizes are measured again on load.
                    addr.Add(ListSrc.Items(i).SubItems(0).Text)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            Next
            'target
            target = txtTarget.Text
            ''term (기간)
            terms = txtTerms.Text
            '' Time (시간)
            setTime1 = tpSetTime1.Text
            setTime2 = tpSetTime2.Text
            setTime3 = tpSetTime3.Text
            interval = txtInterval.Text


            ''WinStart setting (Windows 시작시 자동실행)
            If chkStartup.Checked Then
                winStart = "True"
            Else
                winStart = "False"
            End If

            ' Each day box is written as the text True or False, and Load compares against the
            ' exact string True.
            day1 = "False" : day2 = "False" : day3 = "False" : day4 = "False" : day5 = "False" : day6 = "False" : day7 = "False"
            If chk1.Checked Then
                day1 = "True"
            End If
            If chk2.Checked Then
                day2 = "True"
            End If
            If chk3.Checked Then
                day3 = "True"
            End If
            If chk4.Checked Then
                day4 = "True"
            End If
            If chk5.Checked Then
                day5 = "True"
            End If
            If chk6.Checked Then
                day6 = "True"
            End If
            If chk7.Checked Then
                day7 = "True"
            End If


            ''Radio 선택
            If radio1.Checked Then
                radio = 1
            ElseIf radio3.Checked Then
                radio = 3
            Else
                radio = 2
            End If

            ''Backup 설정
            writer.WriteStartElement("BackupInfo")

            ''src
            writer.WriteStartElement("Source")
            For i = 0 To (addr.Count - 1)
                writer.WriteStartElement("src")
                writer.WriteString(addr.Item(i))
                writer.WriteEndElement()
            Next
            writer.WriteEndElement()
            ''target
            Call createNodeSingle("Target", target, writer)
            Call createNodeSingle("Interval", interval, writer)
            Call createNodeSingle("SetTime1", setTime1, writer)
            Call createNodeSingle("SetTime2", setTime2, writer)
            Call createNodeSingle("SetTime3", setTime3, writer)
            Call createNodeSingle("Day1", day1, writer)
            Call createNodeSingle("Day2", day2, writer)
            Call createNodeSingle("Day3", day3, writer)
            Call createNodeSingle("Day4", day4, writer)
            Call createNodeSingle("Day5", day5, writer)
            Call createNodeSingle("Day6", day6, writer)
            Call createNodeSingle("Day7", day7, writer)
            Call createNodeSingle("Terms", terms, writer)
            Call createNodeSingle("Z7", txt7Z.Text, writer)
            Call createNodeSingle("WinStart", winStart, writer)
            ' radio is an Integer passed where a String is expected, so it is written as 1, 2 or
            ' 3.
            Call createNodeSingle("RadioCheck", radio, writer)

            ' WriteEndDocument closes every element still open, BackupInfo and Config included,
            ' before Close flushes and releases the file.
            writer.WriteEndDocument()
            writer.Close()
        Catch ex As Exception
            MsgBox("일시적 오류 : " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Writes one element holding val as text, so the writer escapes characters such as &amp; and
    ''' &lt; in paths.
    ''' </summary>
    Private Sub createNodeSingle(ByVal str As String, ByVal val As String, ByVal writer As System.Xml.XmlTextWriter)

        'set
        writer.WriteStartElement(str)
        writer.WriteString(val)
        writer.WriteEndElement()

    End Sub

    ''오래된 백업파일 삭제
    Private Sub subBackupDel()
        ' Deletes backups older than txtTerms days from the target folder, then logs older than 30
        ' days. Backup pruning is skipped when the target or the term box is empty or the folder
        ' is missing, but log pruning runs every time. txtTerms must hold an integer, or CInt
        ' throws to the caller.
        Dim val As Integer, targetDelDate As String
        Dim backupDir As IO.DirectoryInfo, backupDirs As IO.DirectoryInfo(), backupFiles As IO.FileInfo()
        Dim log As IO.DirectoryInfo, logFiles As IO.FileInfo(), logDelDate As String

        If txtTarget.Text <> "" And txtTerms.Text <> "" And IO.Directory.Exists(txtTarget.Text) Then
            backupDir = New IO.DirectoryInfo(txtTarget.Text)
            backupDirs = backupDir.GetDirectories
            backupFiles = backupDir.GetFiles

            ' The cutoff is today minus the term. With a term of 7, a backup dated 8 or more days
            ' ago sorts below the cutoff and is deleted, while one exactly 7 days old is kept
            ' because the comparison is strict. A term of 0 removes every dated backup from before
            ' today.
            val = -1 * CInt(txtTerms.Text)
            targetDelDate = DateAdd("d", val, Date.Today).ToString("yyyy-MM-dd")   '폴더 삭제시점=현재일-보관기간
            ' The date is written as yyyy-MM-dd whatever the system's date format. Taking
            ' characters from position 3 after removing the dashes then gives yyMMdd, the same
            ' shape as the first six characters of curDt.
            targetDelDate = Mid(targetDelDate.Replace("-", ""), 3, 8)
            For Each delDir In backupDirs
                ' Compares the first six characters of each name as text against the yyMMdd
                ' cutoff. A backup folder or archive named yyMMdd-HHmm from before the cutoff
                ' sorts lower and is deleted. Other entries in the backup folder are the user's
                ' and stay.
                If Mid(delDir.Name, 1, 6) < targetDelDate And delDir.Name Like "######-####" Then
                    Directory.Delete(txtTarget.Text & "/" & delDir.Name, True)
                End If
            Next
            ' Archives are matched by the yyMMdd-HHmm.7z name the backups give them and deleted by
            ' the same date rule.
            For Each delFile In backupFiles
                If Mid(delFile.Name, 1, 6) < targetDelDate And delFile.Name Like "######-####.7z" Then
                    File.Delete(txtTarget.Text & "/" & delFile.Name)
                End If
            Next delFile
        End If

        log = New IO.DirectoryInfo(Application.StartupPath & "/logs")
        logFiles = If(log.Exists, log.GetFiles, New IO.FileInfo() {}) ' no folder until mkLog's first line
        ' mkLog names files Log_yyyyMMdd.log, so characters 5 to 12 of the name give yyyyMMdd.
        ' That is compared as text with today minus 30 days, written in the same form.
        logDelDate = DateAdd("d", -30, Date.Today).ToString("yyyy-MM-dd")
        logDelDate = Mid(logDelDate.Replace("-", ""), 1, 8)
        For Each delLogFile In logFiles
            If Mid(delLogFile.Name, 5, 8) < logDelDate Then
                File.Delete(Application.StartupPath & "/logs/" & delLogFile.Name)
            End If
        Next
    End Sub

    ''icon set
    Private Sub subIconShow(ByVal obj As Object)
        ' Sets the form's icon unless the text of os starts with Microsoft Windows NT 5. obj is
        ' late-bound, so ShowIcon and Icon are resolved at run time.
        If Mid(os.ToString(), 1, 22) <> "Microsoft Windows NT 5" Then
            obj.ShowIcon = True
            obj.Icon = My.Resources.TELVOVIO
        End If
    End Sub

    ''' <summary>
    ''' Returns the size in bytes of the files directly in dInfo and, when includeSubDir is set, of
    ''' every folder beneath it, by recursing into each subfolder. A folder with a 1,000-byte file
    ''' and a subfolder holding a 500-byte file gives 1,500.
    ''' </summary>
    Private Function DirectorySize(ByVal dInfo As IO.DirectoryInfo, ByVal includeSubDir As Boolean) As Double
        ' Enumerate all the files
        Dim totalSize As Long = dInfo.EnumerateFiles().Sum(Function(file) file.Length)

        ' If included sub dirs, enumerate them as well
        If includeSubDir Then
            totalSize += dInfo.EnumerateDirectories().Sum(Function(dir) DirectorySize(dir, True))
        End If
        Return totalSize
    End Function

    ''' <summary>
    ''' Returns the last segment after splitting on backslash, used as the folder name inside each
    ''' backup: C:\Data\Docs gives Docs. A drive root such as D:\ gives an empty string, so its copy
    ''' lands straight in the dated folder.
    ''' </summary>
    Private Function getRootFolder(ByVal dir As String) As String
        Dim tmp As String() = dir.Split("\")
        getRootFolder = tmp(tmp.Count - 1)
    End Function

    '\7z.exe 체크
    Private Sub check7Zip()
        ' Disables the compression box when no 7z path is set or the file is not there; nothing
        ' here enables it again.
        If txt7Z.Text = "" Then
            chkZip.Enabled = False
        Else
            If IO.File.Exists(txt7Z.Text) = False Then
                chkZip.Enabled = False
            End If
        End If
    End Sub

    '라디오 선택시 초기화
    Private Sub radioInit()
        ' Disables every schedule input so that the clicked radio's handler can enable only its
        ' own. Setting setTimer True lets the schedule keep running through a switch to daily or
        ' weekly.
        lbCom1.Enabled = False
        lbCom2.Enabled = False
        lbCom3.Enabled = False
        tpSetTime1.Enabled = False
        tpSetTime2.Enabled = False
        tpSetTime3.Enabled = False
        txtInterval.Enabled = False
        chk1.Enabled = False
        chk2.Enabled = False
        chk3.Enabled = False
        chk4.Enabled = False
        chk5.Enabled = False
        chk6.Enabled = False
        chk7.Enabled = False
        setTimer = True
    End Sub

    '주간 백업 설정에 따른 요일 체크
    Private Sub checkPlanDay(ByVal dayNo As Integer)
        ' Starts False and becomes True only when dayNo matches a checked box. The weekly branch
        ' of BackgroundWorker2 reads it straight after this call.
        gWeekFlag = False
        If chk1.Checked Then
            If dayNo = 1 Then
                gWeekFlag = True
            End If
        End If
        If chk2.Checked Then
            If dayNo = 2 Then
                gWeekFlag = True
            End If
        End If
        If chk3.Checked Then
            If dayNo = 3 Then
                gWeekFlag = True
            End If
        End If

        If chk4.Checked Then
            If dayNo = 4 Then
                gWeekFlag = True
            End If
        End If
        If chk5.Checked Then
            If dayNo = 5 Then
                gWeekFlag = True
            End If
        End If
        If chk6.Checked Then
            If dayNo = 6 Then
                gWeekFlag = True
            End If
        End If
        If chk7.Checked Then
            If dayNo = 7 Then
                gWeekFlag = True
            End If
        End If

    End Sub

    '활성화 비활성화 세팅
    Private Sub subPlay(ByVal flag As String)
        ' Any flag other than start shows the stopped state.
        If flag = "start" Then
            lbStart.Enabled = True
            lbStop.Enabled = False
        Else
            lbStart.Enabled = False
            lbStop.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Builds a desktop shortcut named test.lnk to FenroRo.exe in the start-up folder through the
    ''' late-bound WScript.Shell COM object. ExpandEnvironmentStrings resolves any %...% variables
    ''' in the two paths.
    ''' </summary>
    Public Sub create_shortcut()
        Dim vShell, vShortcut, vDesktop

        vShell = CreateObject("WScript.Shell")    ' 개체 생성


        vDesktop = vShell.SpecialFolders("Desktop")

        vShortcut = vShell.CreateShortcut(vDesktop & "\test.lnk")    ' 바로가기 작성

        vShortcut.TargetPath = vShell.ExpandEnvironmentStrings(Application.StartupPath & "\FenroRo.exe")    ' 대상 경로 지정
        vShortcut.WorkingDirectory = vShell.ExpandEnvironmentStrings(Application.StartupPath & "\")    ' 시작 위치 지정
        vShortcut.WindowStyle = 4    ' 윈도우 실행방식 지정
        vShortcut.IconLocation = "%SystemRoot%\system32\SHELL32.dll,44"    ' 아이콘 지정

        vShortcut.Save()
    End Sub

    ''log 기록
    Private Sub mkLog(ByVal logStr As String)
        ' Adds one timestamped line to the day's file, logs/Log_yyyyMMdd.log, and creates the
        ' folder on first use. Each calendar day gets its own file, which subBackupDel removes
        ' after 30 days.
        Dim log As String
        log = Application.StartupPath & "/logs/" & "Log_" & Now.ToString("yyyyMMdd") & ".log"
        logStr = "[" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "] " & logStr

        If Not IO.Directory.Exists(Application.StartupPath & "/logs") Then
            IO.Directory.CreateDirectory(Application.StartupPath & "/logs")
        End If

        ' The schedule worker logs from its own thread too, so two writes to the file take turns.
        SyncLock logLock
            ' Both branches open, write, flush and close the file for a single line, so no handle
            ' stays open between calls.
            If Not IO.File.Exists(log) Then
                Dim sw As IO.StreamWriter = IO.File.CreateText(log)
                sw.WriteLine(logStr) : sw.Flush() : sw.Close()
            Else
                Dim sw As IO.StreamWriter = IO.File.AppendText(log)
                sw.WriteLine(logStr) : sw.Flush() : sw.Close()
            End If
        End SyncLock
    End Sub

#End Region
End Class
