' Stand-in for the Windows shell's COM class WScript.Shell: CreateObject("WScript.Shell") makes this
' class of the program (it carries the ProgId). Only what Module1.CreateLink calls: CreateShortcut
' gives a shortcut whose Save writes the shortcut file where the code says, naming its target.
Imports System.IO
Imports System.Runtime.InteropServices

<ProgId("WScript.Shell")>
Public Class WScriptShell
    Public Function CreateShortcut(ByVal PathLink As String) As Object
        Return New WshShortcut With {.FullName = PathLink}
    End Function
End Class

Public Class WshShortcut
    Public Property FullName As String
    Public Property TargetPath As String

    Public Sub Save()
        File.WriteAllText(FullName, "[Verknüpfung]" & Environment.NewLine & "TargetPath=" & TargetPath & Environment.NewLine)
    End Sub
End Class
