Imports System.IO
Imports System.Reflection

''' <summary>
''' Drives the real forms on the test's own thread as a person would: answers every message box and
''' common dialog that opens (Yes/No questions from Replies, No when it is empty; a folder dialog
''' with Folder; a file dialog by typing File and pressing its button) and pumps messages while a
''' test waits. The program's folder is the test's output folder, emptied of settings, logs and
''' database before each test.
''' </summary>
Friend Class Ui
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Replies As New Queue(Of DialogResult)
    Public Folder As String
    Public File As String
    Private ReadOnly answered As New HashSet(Of Form)
    Private ReadOnly shownAt As New Dictionary(Of Form, Date)
    Private ReadOnly started As New List(Of frmFenroRo)
    Private WithEvents ticker As New Timer With {.Interval = 50, .Enabled = True}

    Public Shared ReadOnly Dir As String = Application.StartupPath
    Public Shared ReadOnly Conf As String = Path.Combine(Dir, "Backup.conf.xml")
    Public Shared ReadOnly Logs As String = Path.Combine(Dir, "logs")
    Public Shared ReadOnly Db As String = Path.Combine(Dir, "backupinfo.db")

    Public Sub New()
        IO.File.Delete(Conf)
        IO.File.Delete(Db)
        If Directory.Exists(Logs) Then Directory.Delete(Logs, True)
        Directory.CreateDirectory(Logs)
    End Sub

    ''' <summary>The running frmFenroRo, shown as the program shows its main form.</summary>
    Public Function Start() As frmFenroRo
        WaitForWorkers()
        Dim main As New frmFenroRo
        started.Add(main)
        main.Show()
        Pump(300)
        Return main
    End Function

    Public Shared ReadOnly Property TodayLog As String
        Get
            Dim log As String = Path.Combine(Logs, "Log_" & Now.ToString("yyyyMMdd") & ".log")
            Return If(IO.File.Exists(log), IO.File.ReadAllText(log), "")
        End Get
    End Property

    ''' <summary>
    ''' A closed window's schedule worker ends at its next check, up to a minute after a backup, and
    ''' logs as it ends: that line must not land in the next window's log.
    ''' </summary>
    Private Sub WaitForWorkers()
        WaitFor(Function() started.All(Function(m) Not m.BackgroundWorker1.IsBusy AndAlso Not m.BackgroundWorker2.IsBusy), 70)
    End Sub

    ''' <summary>Pumps messages until the condition holds or the time runs out.</summary>
    Public Shared Function WaitFor(ByVal condition As Func(Of Boolean), ByVal seconds As Integer) As Boolean
        Dim deadline As Date = Now.AddSeconds(seconds)
        Do Until condition()
            If Now > deadline Then Return False
            Pump(50)
        Loop
        Return True
    End Function

    Public Shared Sub Pump(ByVal milliseconds As Integer)
        Dim deadline As Date = Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Now < deadline
    End Sub

    ''' <summary>A click (or with "OnDoubleClick", a double-click) on a control or tray icon that has no PerformClick.</summary>
    Public Sub Click(ByVal target As Object, Optional ByVal raise As String = "OnClick")
        target.GetType().GetMethod(raise, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {EventArgs.Empty})
        Pump(100)
    End Sub

    Private Shared Function Field(ByVal target As Object, ByVal name As String) As Object
        Dim t As Type = target.GetType()
        Do Until t.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance) IsNot Nothing
            t = t.BaseType
        Loop
        Return t.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target)
    End Function

    Private Sub ticker_Tick(sender As Object, e As EventArgs) Handles ticker.Tick
        For Each dialog As Form In Application.OpenForms.Cast(Of Form).ToList()
            If answered.Contains(dialog) OrElse Not dialog.Visible Then Continue For
            If dialog.GetType().Name = "MessageBoxForm" Then
                answered.Add(dialog)
                Messages.Add(CStr(Field(dialog, "msgbox_text")))
                If CType(Field(dialog, "msgbox_buttons"), MessageBoxButtons) = MessageBoxButtons.YesNo Then
                    dialog.DialogResult = If(Replies.Count > 0, Replies.Dequeue(), DialogResult.No)
                Else
                    dialog.DialogResult = DialogResult.OK
                End If
            ElseIf dialog.GetType().Name = "DialogForm" Then
                ' Mono's dialog loads the folder on worker threads that end the process if it closes
                ' first: answer it, as a person would, once it has been visible for a second.
                If Not shownAt.ContainsKey(dialog) Then shownAt(dialog) = Now
                If Now < shownAt(dialog).AddSeconds(1) Then Continue For
                shownAt.Remove(dialog)
                ' A common dialog shows its one form again each time: answer it again once it hides.
                answered.Add(dialog)
                AddHandler dialog.VisibleChanged, Sub() If Not dialog.Visible Then answered.Remove(dialog)
                Dim owner As Object = Field(dialog, "owner")
                If TypeOf owner Is FolderBrowserDialog Then
                    CType(owner, FolderBrowserDialog).SelectedPath = Folder
                    dialog.DialogResult = DialogResult.None ' Mono keeps the last answer on a dialog shown again
                    dialog.DialogResult = If(Folder Is Nothing, DialogResult.Cancel, DialogResult.OK)
                Else
                    CType(Field(owner, "fileNameComboBox"), ComboBox).Text = File
                    CType(Field(owner, "openSaveButton"), Button).PerformClick()
                End If
            End If
        Next
    End Sub

    ''' <summary>Ends the program as a person would: 종료, answered Yes; then closes what is left open.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Replies.Clear()
        For Each main As frmFenroRo In Application.OpenForms.OfType(Of frmFenroRo).ToList()
            Replies.Enqueue(DialogResult.Yes)
            main.Close()
        Next
        WaitFor(Function() Application.OpenForms.OfType(Of frmFenroRo).Count() = 0, 5)
        For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
            open.Dispose()
        Next
        WaitForWorkers()
        ticker.Dispose()
    End Sub
End Class
