' Stand-in for Windows Script Host's WScript.Shell, which has no COM here: CreateObject("WScript.Shell")
' finds this class by its ProgId beside GarsaRia.exe. Only the members that create_shortcut calls.
' A shortcut is saved as plain text lines (Name=value) in the .lnk file.
Imports System
Imports System.IO
Imports System.Runtime.InteropServices

<ProgId("WScript.Shell")>
Public Class WshShell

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
    Public FullName, TargetPath, WorkingDirectory, IconLocation As String
    Public WindowStyle As Integer

    Public Sub Save()
        File.WriteAllLines(FullName, {"TargetPath=" & TargetPath, "WorkingDirectory=" & WorkingDirectory,
                                      "WindowStyle=" & WindowStyle, "IconLocation=" & IconLocation})
    End Sub
End Class
