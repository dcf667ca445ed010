''' <summary>
''' Shows the running version and the latestVersion value of the newest row flagged 'Y' in
''' FenroRoInfo, fetched through gSqlAFieldValue and kept in gLatestVer and gLatestVersion. Clicking
''' the link opens a web page with the system's default handler.
''' </summary>
Public Class frmVersion

    Private Sub frmVersion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lbVersion.Text = gVersion
        Dim sql As String = "SELECT TOP 1 latestVersion FROM FenroRoInfo WHERE flag='Y' ORDER BY addDt DESC"
        gLatestVer = gSqlAFieldValue(sql)
        gLatestVersion = "최신 Ver. " + gLatestVer
        lbLatestVer.Text = gLatestVersion

        lbLatestVer.Refresh()
    End Sub

    Private Sub LinkLabel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel.LinkClicked
        Dim target As String
        target = "http://cafe.example/backupsupport"
        System.Diagnostics.Process.Start(target)
    End Sub
End Class
