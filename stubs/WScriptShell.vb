' Stand-in for the WScript.Shell COM object (there is no COM off Windows), with only what
' frmFenroRo.create_shortcut calls. CreateObject("WScript.Shell") finds it by its ProgId. Save
' writes the shortcut's values as name=value lines to the shortcut's path.
Imports System.Runtime.InteropServices

<ProgId("WScript.Shell")>
Public Class WScriptShell
    Public Function SpecialFolders(ByVal name As String) As String
        Return Environment.GetFolderPath(CType([Enum].Parse(GetType(Environment.SpecialFolder), name), Environment.SpecialFolder))
    End Function

    Public Function ExpandEnvironmentStrings(ByVal text As String) As String
        Return Environment.ExpandEnvironmentVariables(text)
    End Function

    Public Function CreateShortcut(ByVal path As String) As WshShortcut
        Return New WshShortcut With {.FullName = path}
    End Function
End Class

Public Class WshShortcut
    Public Property FullName As String
    Public Property TargetPath As String
    Public Property WorkingDirectory As String
    Public Property WindowStyle As Integer
    Public Property IconLocation As String

    Public Sub Save()
        IO.File.WriteAllLines(FullName, {"TargetPath=" & TargetPath, "WorkingDirectory=" & WorkingDirectory, "WindowStyle=" & WindowStyle, "IconLocation=" & IconLocation})
    End Sub
End Class
