' Stand-in for IWshRuntimeLibrary, the Windows Script Host object model that the program reaches
' through COM on Windows. WshShortcut.Save writes the shortcut as a small text file at its path,
' one line a value, and fails as any file write fails where the folder is missing.
Namespace IWshRuntimeLibrary

    Public Class WshShell
        Public Function CreateShortcut(ByVal PathLink As String) As WshShortcut
            Return New WshShortcut(PathLink)
        End Function
    End Class

    Public Class WshShortcut
        Private ReadOnly link As String
        Public Property TargetPath As String
        Public Property WindowStyle As Integer
        Public Property Description As String
        Public Property WorkingDirectory As String

        Public Sub New(ByVal link As String)
            Me.link = link
        End Sub

        Public Sub Save()
            IO.File.WriteAllLines(link, {"TargetPath=" & TargetPath, "WindowStyle=" & WindowStyle, "Description=" & Description, "WorkingDirectory=" & WorkingDirectory})
        End Sub
    End Class

End Namespace
