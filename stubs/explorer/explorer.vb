' Stand-in for explorer, the Windows shell program that the main window runs as
' explorer "<folder>" to open a folder: it prints the folder it was given and lists its files.
Module Explorer
    Sub Main(ByVal args As String())
        Dim folder As String = String.Join(" ", args)
        Console.WriteLine(folder)
        For Each file As String In IO.Directory.GetFiles(folder)
            Console.WriteLine(IO.Path.GetFileName(file))
        Next
    End Sub
End Module
