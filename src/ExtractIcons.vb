''' <summary>
''' Adds icons to an ImageList for both main windows. Each function returns the index of the icon
''' it added and throws when it cannot add one, so the caller's fallback runs.
''' </summary>
Public Class ExtractIcons
    Private Declare Function ExtractIcon Lib "shell32.dll" Alias "ExtractIconA" _
        (ByVal hInst As IntPtr, _
        ByVal lpszExeFileName As String, _
        ByVal nIconIndex As Integer) _
        As IntPtr

    ''' <summary>
    ''' Adds the icon associated with the file; a missing file or an empty name throws.
    ''' </summary>
    Public Function Extract(ByVal list As ImageList, ByVal file As String) As Integer
        list.Images.Add(Icon.ExtractAssociatedIcon(file))
        Return list.Images.Count - 1
    End Function

    ''' <summary>
    ''' Adds icon number index of the DLL; Icon.FromHandle throws for the null handle that
    ''' ExtractIcon returns when the DLL has no such icon.
    ''' </summary>
    Public Function Extract_DLL(ByVal list As ImageList, ByVal index As Integer, ByVal dll As String) As Integer
        list.Images.Add(Icon.FromHandle(ExtractIcon(IntPtr.Zero, dll, index)))
        Return list.Images.Count - 1
    End Function
End Class
