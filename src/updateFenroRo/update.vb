Imports System.Data.OleDb

Public Class update
    ''' <summary>
    ''' Shared by dbSqlConnection and sqlAFieldValue, which open it before each query and close it
    ''' after the fill, so only one query uses it at a time.
    ''' </summary>
    Public dbConnSQL As New OleDbConnection
    Public dbSrc As String

    ''' <summary>
    ''' Downloads the newest flagged build next to the current executable, moves the current
    ''' executable to the _old backup name, then renames the download into its place. Progress
    ''' starts at 5 and rises through the addLog steps to 90 and then 100.
    ''' </summary>
    Private Sub runUpdate()
        ProgressBar.Value = 5

        Dim client As System.Net.WebClient = New System.Net.WebClient()
        Dim query As String = ""
        Dim fileLink As String = ""

        addLog("업데이트를 시작합니다......", 1000)
        addLog("업데이트 서버에 접속 ...... [OK]", 1000)

        query = "SELECT TOP 1 fileLink FROM FenroRoInfo WHERE flag='Y' ORDER BY addDt DESC"
        fileLink = sqlAFieldValue(query)
        addLog("업데이트 파일 검색 ...... [OK]", 1000)

        ' The download finishes before any rename, so if it throws, the existing executable is
        ' left as it was.
        client.DownloadFile(fileLink, Application.StartupPath + "\FenroRo_new.exe")
        addLog("업데이트 파일 다운로드 ...... [OK]", 1000)

        Try
            My.Computer.FileSystem.RenameFile(Application.StartupPath + "\FenroRo.exe", "FenroRo_old.exe")
            txtResult.Text += "이전 버전 파일 백업 ...... [OK]" + vbCrLf
            System.Threading.Thread.Sleep(1000)
        Catch ex As Exception
            ' If an earlier backup is already present, it is deleted and the rename is tried
            ' again. Any other rename failure is only logged, and the update carries on.
            If My.Computer.FileSystem.FileExists(Application.StartupPath + "\FenroRo_old.exe") Then
                addLog("이전 버전 파일이 이미 존재하여 삭제후 이전 버전 파일 백업 ... [OK]", 1000)
                My.Computer.FileSystem.DeleteFile(Application.StartupPath + "\FenroRo_old.exe")
                My.Computer.FileSystem.RenameFile(Application.StartupPath + "\FenroRo.exe", "FenroRo_old.exe")
            Else
                addLog("이전 버전 파일 백업 ...... [FAIL] " + ex.Message, 1000)
            End If
        End Try

        Try
            ProgressBar.Value = 90
            ' This works only if the current executable was moved away above. Otherwise the target
            ' name is still taken, and the failure message box is shown.
            My.Computer.FileSystem.RenameFile(Application.StartupPath + "\FenroRo_new.exe", "FenroRo.exe")
            txtResult.Text += "업데이트 완료 ...... [OK]"

            ProgressBar.Value = 100
            MsgBox("업데이트가 완료 되었습니다")
            ProgressBar.Value = 0
        Catch ex As Exception
            MsgBox("업데이트에 실패 하였습니다" + vbCrLf + ex.Message)
        End Try
        ' Disposing the form raises Disposed, and its handler relaunches the executable whether
        ' the update succeeded or failed.
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Repaints before the blocking sleep so each line shows at once. Four calls in runUpdate move
    ''' the bar from 5 to 65, and the backup-retry branch adds another 15.
    ''' </summary>
    Private Sub addLog(ByVal msg As String, ByVal interval As Integer)
        txtResult.Text += msg + vbCrLf
        txtResult.Refresh()
        System.Threading.Thread.Sleep(interval)
        ProgressBar.Value += 15
    End Sub

    ''' <summary>
    ''' Returns the first column of the first row as text. The connection is closed even if Fill
    ''' throws, and an empty result raises on Rows(0).
    ''' </summary>
    Private Function sqlAFieldValue(ByVal query As String) As String
        dbSqlConnection()
        Dim ds As New DataSet
        Dim dsAdapter As New OleDbDataAdapter(query, dbConnSQL)
        Try
            dsAdapter.Fill(ds, "aFieldValue")
        Finally
            dbConnSQL.Close()
        End Try
        Return ds.Tables("aFieldValue").Rows(0)(0).ToString()
    End Function

    ''' <summary>
    ''' Must be paired with a Close before the next call, because calling Open on a connection that
    ''' is already open throws.
    ''' </summary>
    Private Sub dbSqlConnection()
        dbSrc = "provider=sqloledb;server=updateserver.example;database=backupinfo;uid=updater;pwd=YOUR_PASSWORD;"
        dbConnSQL.ConnectionString = dbSrc
        dbConnSQL.Open()
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        runUpdate()
    End Sub

    Private Sub update_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        ' After a successful run, this starts the newly renamed download, without giving it focus.
        Shell(Application.StartupPath + "/FenroRo.exe", AppWinStyle.NormalNoFocus)
    End Sub

    Private Sub update_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load


    End Sub

    ''' <summary>
    ''' Both queries use the same filter and sort, so the message and version come from the same
    ''' newest flagged row. The update then starts on its own after a one-second pause.
    ''' </summary>
    Private Sub update_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Dim query As String
        Dim latestVersion As String
        Dim updateMsg As String

        query = "SELECT TOP 1 updateMsg FROM FenroRoInfo WHERE flag='Y' ORDER BY addDt DESC"
        updateMsg = sqlAFieldValue(query)

        query = "SELECT TOP 1 latestVersion FROM FenroRoInfo WHERE flag='Y' ORDER BY addDt DESC"
        latestVersion = sqlAFieldValue(query)

        lbVersion.Text = "Ver " + latestVersion
        lbVersion.Refresh()
        Label1.Refresh()
        Label2.Refresh()
        gBxUpdateProgress.Text = " [업데이트 진행] "
        gBxUpdateProgress.Refresh()

        StatusStrip1.Refresh()

        txtUpdateMsg.Text = vbCrLf + updateMsg + vbCrLf
        txtUpdateMsg.Refresh()

        System.Threading.Thread.Sleep(1000)
        runUpdate()
    End Sub
End Class
