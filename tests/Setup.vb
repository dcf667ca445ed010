Imports System.IO
Imports System.Xml.Linq
Imports Mono.Data.Sqlite

''' <summary>Folders and settings files for the tests, made as a user would leave them.</summary>
Friend Module Setup
    ''' <summary>A new empty folder under the system's temp folder.</summary>
    Public Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "fenroro-" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>A source folder holding files of the given sizes in bytes (sparse, so large ones cost no disk), the last one in a subfolder.</summary>
    Public Function NewSource(ParamArray sizes() As Long) As String
        Dim folder As String = NewFolder()
        Directory.CreateDirectory(Path.Combine(folder, "sub"))
        For i As Integer = 0 To sizes.Length - 1
            Dim name As String = If(i = sizes.Length - 1 AndAlso i > 0, Path.Combine("sub", "f" & i & ".dat"), "f" & i & ".dat")
            Using data As New FileStream(Path.Combine(folder, name), FileMode.Create)
                data.SetLength(sizes(i))
            End Using
        Next
        Return folder
    End Function

    ''' <summary>Writes Backup.conf.xml in the program's folder, indented as mkConfig writes it.</summary>
    Public Sub WriteConf(ByVal sources As String(), ByVal target As String, ByVal radio As Integer, Optional ByVal z7 As String = "")
        Dim info As New XElement("BackupInfo", New XElement("Source", sources.Select(Function(s) New XElement("src", s))),
            New XElement("Target", target), New XElement("Interval", "30"), New XElement("SetTime1", "17:00"), New XElement("SetTime2", "17:00"), New XElement("SetTime3", "17:00"),
            Enumerable.Range(1, 7).Select(Function(d) New XElement("Day" & d, (d = 2).ToString())),
            New XElement("Terms", "7"), New XElement("Z7", z7), New XElement("WinStart", "False"), New XElement("RadioCheck", radio))
        Call New XDocument(New XElement("Config", info)).Save(Ui.Conf)
    End Sub

    ''' <summary>The update server's database in the program's folder, made from the shipped schema, with FenroRoInfo rows.</summary>
    Public Sub MakeServer(ByVal folder As String, ParamArray infoRows() As String)
        Dim schema As String = File.ReadAllText(Path.Combine(Ui.Dir, "..", "..", "sql", "backupinfo.sql"))
        Dim inserts As String = String.Join("", infoRows.Select(Function(r) "INSERT INTO FenroRoInfo(latestVersion, updateMsg, fileLink, flag, addDt) VALUES" & r & ";"))
        Query(Path.Combine(folder, "backupinfo.db"), schema & inserts)
    End Sub

    ''' <summary>Runs SQL on a SQLite file and gives the first field of each row.</summary>
    Public Function Query(ByVal db As String, ByVal sql As String) As List(Of String)
        Dim rows As New List(Of String)
        Using connection As New SqliteConnection("Data Source=" & db)
            connection.Open()
            Using reader As SqliteDataReader = New SqliteCommand(sql, connection).ExecuteReader()
                While reader.Read()
                    rows.Add(reader(0).ToString())
                End While
            End Using
        End Using
        Return rows
    End Function

    ''' <summary>
    ''' Runs xdotool on the display, for a program run as its own process, and gives what it prints. A
    ''' search that a window closing under it ends (BadWindow) runs again.
    ''' </summary>
    Public Function Xdotool(ByVal args As String) As String
        Using tool As Process = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
            If Not tool.WaitForExit(30000) Then tool.Kill()
            If tool.StandardError.ReadToEnd().Contains("BadWindow") Then Return Xdotool(args)
            Return tool.StandardOutput.ReadToEnd().Trim()
        End Using
    End Function

    ''' <summary>The id of a process whose command line runs the given file, or 0.</summary>
    Public Function ProcessRunning(ByVal file As String) As Integer
        For Each proc As String In Directory.GetDirectories("/proc")
            Dim id As Integer
            If Integer.TryParse(Path.GetFileName(proc), id) Then
                Try
                    If IO.File.ReadAllText(Path.Combine(proc, "cmdline")).Split(ChrW(0)).Contains(file) Then Return id
                Catch ex As IOException
                End Try
            End If
        Next
        Return 0
    End Function
End Module
