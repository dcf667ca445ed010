' Shows the files in the logs folder under the application's startup path in one list, and the
' lines of the chosen file in a second list. On load, the form sets up both lists' columns and
' then fills the file list. Clicking a file name reads that file line by line into the detail list
' and scrolls to its end. The chosen name is kept in logFile so the refresh button can read the
' same file again and pick up lines added since.
Imports System.IO

Public Class frmLog
    Dim logFile As String

    Private Sub frmLog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        listInit()
        logListup()
    End Sub

    Private Sub listInit()
        ' List init
        listLogs.ShowItemToolTips = True    ' 마우스 오버시 전체텍스트 표시
        listLogs.View = View.Details
        listLogs.Columns.Clear()
        listLogs.Columns.Add("로그", 150, HorizontalAlignment.Left)
        listLogs.Items.Clear()

        listDetail.ShowItemToolTips = True    ' 마우스 오버시 전체텍스트 표시
        listDetail.View = View.Details
        listDetail.Columns.Clear()
        listDetail.Columns.Add("로그상세", 1500, HorizontalAlignment.Left)
        listDetail.Items.Clear()
    End Sub

    Private Sub getLog(ByVal logs As String)
        ' ListView 초기화
        listDetail.Items.Clear()

        logFile = logs

        Try
            Dim sr As System.IO.StreamReader
            sr = New System.IO.StreamReader(Application.StartupPath + "/logs/" + logs)
            While sr.Peek <> -1
                listDetail.Items.Add(sr.ReadLine())
            End While
            sr.Close()
        Catch ex As Exception
            ' A read error is shown in a message box, and any lines read before it stay in the
            ' list.
            MessageBox.Show("Error reading file." + ex.Message)
        End Try

        If listDetail.Items.Count > 0 Then
            ' Scrolls to the last line so the end of the file is in view.
            listDetail.EnsureVisible(listDetail.Items.Count - 1)
        End If
    End Sub

    Private Sub btnGetLog_Click(sender As Object, e As EventArgs) Handles btnGetLog.Click
        getLog(logFile)
    End Sub

    Private Sub logListup()

        listLogs.Items.Clear()

        Dim fileArray As String() = Directory.GetFiles(Application.StartupPath + "/logs/")
        ' Reversed so the entries GetFiles returns last appear at the top of the list.
        Array.Reverse(fileArray)
        listLogs.Items.Clear()
        For Each myfile As String In fileArray
            Dim onlyFilename As String = Path.GetFileName(myfile)
            listLogs.Items.Add(onlyFilename)
        Next
    End Sub

    Private Sub listLogs_Click(sender As Object, e As EventArgs) Handles listLogs.Click
        For i As Integer = listLogs.Items.Count - 1 To 0 Step -1
            If listLogs.Items(i).Selected Then
                getLog(listLogs.SelectedItems(0).SubItems(0).Text)
            End If
        Next
    End Sub
End Class
