' Stand-in for the Windows Script Host shell objects (IWshRuntimeLibrary WshShell / IWshShortcut) used
' by frmSetup.CreateShortcut; written from how the project calls them. A real .lnk is a binary format
' and out of scope here: Save writes a plain text file at the shortcut's path,
' "[Shortcut]" then "TargetPath=<target>", creating its folder when missing.
Imports System.IO

Namespace IWshRuntimeLibrary

    Public Interface IWshShortcut
        Property TargetPath As String
        Sub Save()
    End Interface

    Public Class WshShell
        Public Function CreateShortcut(PathLink As String) As Object
            Return New WshShortcut(PathLink)
        End Function
    End Class

    Friend Class WshShortcut
        Implements IWshShortcut
        Private ReadOnly fullName As String

        Public Sub New(path As String)
            fullName = path
        End Sub

        Public Property TargetPath As String Implements IWshShortcut.TargetPath

        Public Sub Save() Implements IWshShortcut.Save
            Dim dir = Path.GetDirectoryName(Path.GetFullPath(fullName))
            If dir <> "" Then Directory.CreateDirectory(dir)
            File.WriteAllText(fullName, "[Shortcut]" & vbCrLf & "TargetPath=" & TargetPath & vbCrLf)
        End Sub
    End Class

End Namespace
