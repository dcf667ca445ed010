Imports System.Data.OleDb
Imports System.Net.NetworkInformation

Module modFenroRo
    ' 현재 버전
    Public gVerNo As String = "1.0.0"
    ''' <summary>
    ''' gVersion is built once from gVerNo when the module initialises, so changing gVerNo at run
    ''' time leaves this text unchanged.
    ''' </summary>
    Public gVersion As String = "현재버전 : " & gVerNo
    ' 최신 버전 (업데이트 서버)
    Public gLatestVer As String = ""
    Public gLatestVersion As String = ""
    ' 주간백업 요일 체크 결과
    Public gWeekFlag As Boolean = False
    Public os As OperatingSystem = Environment.OSVersion

    Public dbSrc As String = "provider=sqloledb;server=updateserver.example;database=backupinfo;uid=updater;pwd=YOUR_PASSWORD;"

    ''업데이트 서버 접속
    Private Function dbSqlConnection() As OleDbConnection
        ' The result is returned by assigning to the function name. Every call opens a fresh
        ' connection that the caller must close, and a failed Open throws into the caller's Try.
        dbSqlConnection = New OleDbConnection
        dbSqlConnection.ConnectionString = dbSrc
        dbSqlConnection.Open()
    End Function

    ''첫 행의 첫 필드 값, 행이 없거나 서버에 접속할 수 없으면 ""
    Public Function gSqlAFieldValue(ByVal query As String) As String
        Try
            Dim dbConnSQL As OleDbConnection = dbSqlConnection()
            Dim ds As New DataSet
            Dim dsAdapter As New OleDbDataAdapter(query, dbConnSQL)
            ' Fill loads every row the query returns, but only the first field of the first row is
            ' read.
            dsAdapter.Fill(ds, "aFieldValue")
            dbConnSQL.Close()
            If ds.Tables("aFieldValue").Rows.Count = 0 Then
                Return ""
            End If
            ' A null first field comes back as "" through DBNull.ToString, just like an empty
            ' result or a failed connection.
            Return ds.Tables("aFieldValue").Rows(0)(0).ToString()
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''업데이트 서버에 저장
    Public Sub gSubSaveAction(ByVal query As String, ByVal msg As String)
        Try
            Dim dbConnSQL As OleDbConnection = dbSqlConnection()
            Dim cmd As New OleDbCommand(query, dbConnSQL)
            cmd.ExecuteNonQuery()
            dbConnSQL.Close()
            ' An empty msg means a silent save. Because the Catch swallows every exception, a
            ' failed statement shows no message and the caller is not told.
            If msg <> "" Then
                MsgBox(msg)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''MAC 주소
    Public Function getMacAddr() As String
        For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
            ' The loop returns the first non-loopback interface that has a hardware address, in
            ' enumeration order. PhysicalAddress.ToString gives the hex digits with no separators,
            ' and "" is returned when no interface qualifies.
            If nic.NetworkInterfaceType <> NetworkInterfaceType.Loopback AndAlso nic.GetPhysicalAddress().ToString() <> "" Then
                Return nic.GetPhysicalAddress().ToString()
            End If
        Next
        Return ""
    End Function
End Module
