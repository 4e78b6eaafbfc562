' Stand-in for one member of the Visual Basic runtime as Mono ships it: there,
' My.Computer.FileSystem.DeleteFile(file, UIOption, RecycleOption) looks for a folder of that
' name and throws. My.Computer.FileSystem is shadowed by this class, which holds only the members
' the program calls on it and hands each on to Microsoft.VisualBasic.FileIO.FileSystem, whose
' DeleteFile works there. It is compiled into the program, as My.MyComputer is the program's own.
Namespace My

    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property FileSystem As New MyFileSystem
    End Class

    Friend Class MyFileSystem
        Public ReadOnly Property CurrentDirectory As String
            Get
                Return Microsoft.VisualBasic.FileIO.FileSystem.CurrentDirectory
            End Get
        End Property

        Public Sub DeleteFile(ByVal file As String)
            Microsoft.VisualBasic.FileIO.FileSystem.DeleteFile(file)
        End Sub

        Public Sub DeleteFile(ByVal file As String, ByVal showUI As Microsoft.VisualBasic.FileIO.UIOption, ByVal recycle As Microsoft.VisualBasic.FileIO.RecycleOption)
            Microsoft.VisualBasic.FileIO.FileSystem.DeleteFile(file, showUI, recycle)
        End Sub

        Public Function DirectoryExists(ByVal directory As String) As Boolean
            Return Microsoft.VisualBasic.FileIO.FileSystem.DirectoryExists(directory)
        End Function

        Public Function FileExists(ByVal file As String) As Boolean
            Return Microsoft.VisualBasic.FileIO.FileSystem.FileExists(file)
        End Function

        Public Function GetFileInfo(ByVal file As String) As IO.FileInfo
            Return Microsoft.VisualBasic.FileIO.FileSystem.GetFileInfo(file)
        End Function

        Public Function GetFiles(ByVal directory As String) As ObjectModel.ReadOnlyCollection(Of String)
            Return Microsoft.VisualBasic.FileIO.FileSystem.GetFiles(directory)
        End Function

        Public Sub MoveFile(ByVal sourceFileName As String, ByVal destinationFileName As String)
            Microsoft.VisualBasic.FileIO.FileSystem.MoveFile(sourceFileName, destinationFileName)
        End Sub
    End Class

End Namespace
