' Lists the programs that start at logon and lets the user enable, disable, delete, run or locate
' them. RefreshEntries rebuilds ListView1 from eight sources: the current-user and local-machine
' Run keys, the All Users and per-user Startup folders, the matching "Run-" keys, and the Entries1
' and Entries2 folders under the current directory. Each row carries a source code from 1 to 8 in
' its fourth column. Disabling moves an entry from code 1–4 to its partner 5–8, and enabling moves
' it back. Every action ends by calling RefreshEntries. Selecting a row calls allagi, which uses
' the code to decide which buttons are enabled and shows version details and a larger icon through
' Tropopoiisi and FullOnoma.
Imports System.IO
Imports System.Resources
Namespace WindowsApplication1
Partial Public Class Form1
    ''' <summary>
    ''' Set by ToolStripButton5_Click_1 to the unquoted path of a Startup file just before that file
    ''' is moved into Entries1 or Entries2.
    ''' </summary>
    Dim xwrisast As String
    Dim fileData As FileInfo
    Dim onoma As String
    Dim fold As String
    ''' <summary>
    ''' Set by RefreshEntries from My.User.Name, so the delete and enable handlers can rebuild the
    ''' per-user Startup path. It is empty until the first refresh.
    ''' </summary>
    Dim username As String
    Dim refr As Boolean = False
    ''' <summary>
    ''' Counts the rows RefreshEntries adds. It is reset to 0 at the start of each refresh.
    ''' </summary>
    Dim Idx As Integer = 0
    ''' <summary>
    ''' Holds the ImageList1 index returned by ExIcon for the row being added.
    ''' </summary>
    Dim tmp As Integer = 0
    Dim tmp2 As Integer = 0
    ''' <summary>
    ''' Column of the last header click. RefreshEntries sorts by it, so it decides the final order
    ''' even though the action handlers first assign a column-0 sorter.
    ''' </summary>
    Dim sortColumn As Integer = 0
    ''' <summary>
    ''' Extract adds a file's icon to the given image list and returns the index that list items
    ''' use. Extract_DLL is the fallback that takes an icon by number from a DLL.
    ''' </summary>
    Dim Icons As New ExtractIcons

    Private Declare Function ExtractIcon Lib "shell32.dll" Alias "ExtractIconA" (ByVal hInst As IntPtr, ByVal lpszExeFileName As String, ByVal nIconIndex As Integer) As IntPtr

    ''' <summary>
    ''' Orders ListView rows by the text of one column, compared as strings. Numbers therefore sort
    ''' by their characters, so "10" comes before "9".
    ''' </summary>
    Public Class ListViewSorter
        Implements IComparer
        Public SortOrder As EnumSortOrder
        Public SortColumn As Integer
        Public Enum EnumSortOrder
            Ascending
            Descending
        End Enum
        Public Sub New(ByVal SortColumn As Integer, ByVal SortOrder As EnumSortOrder)
            Me.SortColumn = SortColumn
            Me.SortOrder = SortOrder
        End Sub
        ''' <summary>
        ''' Column 0 compares the item text. Other columns compare SubItems(n).ToString, which puts
        ''' the same fixed prefix before each sub-item's text, so the order is still decided by that
        ''' text. The comparison uses VB string operators and follows the Option Compare setting.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim SortVal1 As String
            Dim SortVal2 As String

            Dim ListItem1 As ListViewItem = CType(x, ListViewItem)
            Dim ListItem2 As ListViewItem = CType(y, ListViewItem)

            If (SortColumn = 0) Then
                SortVal1 = ListItem1.Text
                SortVal2 = ListItem2.Text
            Else
                SortVal1 = ListItem1.SubItems(SortColumn).ToString
                SortVal2 = ListItem2.SubItems(SortColumn).ToString
            End If

            ' Equal values give 0. Descending only flips the sign, so with "b" and "a" ascending
            ' gives 1 and descending gives -1.
            If SortVal1 = SortVal2 Then
                Return (0)
            ElseIf (SortVal1 > SortVal2) Then
                If (SortOrder = EnumSortOrder.Ascending) Then
                    Return (1)
                Else
                    Return (-1)
                End If
            ElseIf (SortVal1 < SortVal2) Then
                If (SortOrder = EnumSortOrder.Ascending) Then
                    Return (-1)
                Else
                    Return (1)
                End If
            End If
        End Function

    End Class

    ''' <summary>
    ''' Reduces a stored startup command to the executable path inside it, for icon, version and
    ''' folder lookups. Each step has its own Try, so a step that throws leaves the result as it
    ''' was. For example, a leading quote with no closing quote makes IndexOf return -1 and Remove
    ''' throw, and the text passes on unchanged.
    ''' </summary>
    Private Function Tropopoiisi(ByVal onomaarxeiou As String) As String
        Dim check As Boolean
        Dim result As String = onomaarxeiou
        check = result.StartsWith("""")
        Dim closingQuote, slashPos, dotPos, dashPos As Integer
        Dim sysDir As String
        Try
            ' Only a command that starts with a quote is cut at its closing quote, e.g.
            ' "C:\App\a.exe" /min becomes C:\App\a.exe once the leading quote is trimmed.
            If check Then
                closingQuote = result.IndexOf("""", 1)
                result = result.Remove(closingQuote)
                result = result.Trim(Chr(34))
            End If
        Catch
        End Try
        Try
            ' Any "/" cuts the rest off, so "a.exe /s" becomes "a.exe " with its space kept. A
            ' path that uses forward slashes is cut the same way.
            slashPos = result.IndexOf("/")
            If slashPos <> -1 Then
                result = result.Remove(slashPos)
            End If
        Catch
        End Try
        Try
            check = result.Contains("-")
            If check Then
                ' A dash counts as an argument only if it comes after the last dot. "my-app.exe"
                ' keeps its dash, while "b.exe -silent" becomes "b.exe " from the first dash after
                ' the dot.
                dotPos = result.LastIndexOf(".")
                dashPos = result.LastIndexOf("-")
                If Not (dotPos = -1) And dashPos > dotPos Then
                    result = result.Remove(result.IndexOf("-", dotPos))
                End If
            End If
        Catch
        End Try
        Try
            ' Contains and Replace match case exactly, so only this spelling of the variable is
            ' expanded.
            check = result.Contains("%ProgramFiles%")
            If check Then
                result = result.Replace("%ProgramFiles%", "C:\Program Files")
            End If
        Catch
        End Try
        Try
            result = result.Trim(Chr(34))
        Catch
        End Try
        Try
            ' Only the lower-case spelling "%systemroot%" is replaced. The replacement is the
            ' Windows folder that the framework reports.
            check = result.Contains("%systemroot%")
            If check Then
                sysDir = Environment.GetFolderPath(Environment.SpecialFolder.Windows)
                result = result.Replace("%systemroot%", sysDir)
            End If
        Catch
        End Try
        Try
            result = result.Trim(Chr(34))
        Catch
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Resolves a file name to a full path. FullName resolves relative names against the current
    ''' directory, but a file of the same name in c:\windows, checked first, or in
    ''' c:\windows\system32 takes precedence. For example, "notepad.exe" becomes
    ''' c:\windows\notepad.exe if that file exists. An absolute path never matches the prefixed
    ''' checks, so it stays as given. A name that GetFileInfo rejects returns "".
    ''' </summary>
    Private Function FullOnoma(ByVal fileName As String) As String
        Try
            Dim inWindows, inSystem32 As Boolean
            Dim fullName As String = My.Computer.FileSystem.GetFileInfo(fileName).FullName
            inWindows = My.Computer.FileSystem.FileExists("c:\windows\" & fileName)
            inSystem32 = My.Computer.FileSystem.FileExists("c:\windows\system32\" & fileName)
            If inWindows Then
                fullName = "c:\windows\" & fileName
            ElseIf inSystem32 Then
                fullName = "c:\windows\system32\" & fileName
            End If
            Return fullName
        Catch
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns the ImageList1 index for a file's icon. If extraction throws, it uses icon number 2
    ''' of shell32.dll instead, so every row still gets an image.
    ''' </summary>
    Private Function ExIcon(ByVal fullPath As String) As Integer
        Try
            Return Icons.Extract(ImageList1, fullPath)
        Catch
            Return Icons.Extract_DLL(ImageList1, 2, "shell32.dll")
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds both lists from scratch. Each row holds the entry name, the raw command or file
    ''' path, "Enabled" or "Disabled", and the source code 1–8 that the action handlers test. All
    ''' loops except the first wrap each entry in its own Try, so an entry that fails there is
    ''' skipped and the rest are still listed. Icons are re-extracted because ImageList1 is cleared.
    ''' </summary>
    Public Sub RefreshEntries()
        ListView1.Items.Clear()
        ListView2.Items.Clear()
        ImageList1.Images.Clear()
        tmp = 0
        Idx = 0
        ' Lets the cleared lists repaint before the slower registry and disk scan starts.
        Application.DoEvents()
        Dim allUsersStartup, curDirLength, entries1, entries2, curDir As String
        Dim cuDisabledExists, lmDisabledExists, cuRunExists, lmRunExists As Boolean
        Dim cuRun As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
        Dim lmRun As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
        allUsersStartup = "C:\Documents and Settings\All Users\Start Menu\Programs\Startup"
        Dim entries1Exists, allUsersExists, userExists, entries2Exists As Boolean
        Dim item As ListViewItem
        Dim compNameLength As Integer
        Dim userStartup As String
        Dim cuNames As Object = cuRun.GetValueNames()
        Dim lmNames As Object = lmRun.GetValueNames()
        ' The part before the backslash is the domain or the computer name.
        compNameLength = My.User.Name.IndexOf("\")
        username = My.User.Name.Remove(0, compNameLength + 1)
        userStartup = "C:\Documents and Settings\" & username & "\Start Menu\Programs\Startup"
        cuRunExists = False
        Try
            If cuRun IsNot Nothing Then
                cuRunExists = True
            End If
        Finally
            My.Computer.Registry.CurrentUser.Close()
        End Try
        Dim sorter As ListViewSorter
        Dim entryName As String
        Dim cuDisabled, lmDisabled As Microsoft.Win32.RegistryKey
        Dim cuFull, cuPath, lmFull, lmPath, auFull, auPath, usFull, usPath, cuDisFull, cuDisPath, lmDisFull, lmDisPath, en1Full, en1Path, en2Full, en2Path As String
        If cuRunExists Then
            For Each entryName In cuNames
                ' Value data is read as a string and normalized only to find the file. Column 1
                ' still receives the raw data, so enable, disable and Run work with the exact
                ' stored command.
                cuPath = CStr(cuRun.GetValue(entryName))
                cuPath = Tropopoiisi(cuPath)
                cuFull = FullOnoma(cuPath)
                tmp = ExIcon(cuFull)
                item = ListView1.Items.Add(entryName, tmp)
                item.SubItems.Add(cuRun.GetValue(entryName))
                item.SubItems.Add("Enabled")
                ' Code 1 means the current-user Run key. The other loops use 2 for the
                ' local-machine Run key, 3 and 4 for the All Users and per-user Startup folders, 5
                ' and 6 for the two "Run-" keys, and 7 and 8 for Entries1 and Entries2.
                item.SubItems.Add("1")
                Idx = Idx + 1
                tmp = tmp + 1
            Next
        End If
        lmRunExists = False
        Try
            If lmRun IsNot Nothing Then
                lmRunExists = True
            End If
        Finally
            My.Computer.Registry.CurrentUser.Close()
        End Try
        If lmRunExists Then
            For Each entryName In lmNames
                Try
                    lmPath = CStr(lmRun.GetValue(entryName))
                    lmPath = Tropopoiisi(lmPath)
                    lmFull = FullOnoma(lmPath)
                    tmp = ExIcon(lmFull)
                    item = ListView1.Items.Add(entryName, tmp)
                    item.SubItems.Add(lmRun.GetValue(entryName))
                    item.SubItems.Add("Enabled")
                    item.SubItems.Add("2")
                    Idx = Idx + 1
                    tmp = tmp + 1
                Catch
                End Try
            Next
        End If
        allUsersExists = My.Computer.FileSystem.DirectoryExists(allUsersStartup)
        If allUsersExists Then
            ' GetFiles returns full paths. The shown name drops the folder and its backslash, so
            ' "…\Startup\app.lnk" is listed as "app.lnk", which delete and enable later append to
            ' the folder path again.
            For Each entryName In My.Computer.FileSystem.GetFiles(allUsersStartup)
                Try
                    auPath = entryName
                    auPath = Tropopoiisi(auPath)
                    auFull = FullOnoma(auPath)
                    tmp = ExIcon(auFull)
                    item = ListView1.Items.Add(entryName.Remove(0, allUsersStartup.Length + 1), tmp)
                    item.SubItems.Add(entryName)
                    item.SubItems.Add("Enabled")
                    item.SubItems.Add("3")
                    Idx = Idx + 1
                    tmp = tmp + 1
                Catch
                End Try
            Next
        End If
        userExists = My.Computer.FileSystem.DirectoryExists(userStartup)
        If userExists Then
            For Each entryName In My.Computer.FileSystem.GetFiles(userStartup)
                Try
                    usPath = entryName
                    usPath = Tropopoiisi(usPath)
                    usFull = FullOnoma(usPath)
                    tmp = ExIcon(usFull)
                    item = ListView1.Items.Add(entryName.Remove(0, userStartup.Length + 1), tmp)
                    item.SubItems.Add(entryName)
                    item.SubItems.Add("Enabled")
                    item.SubItems.Add("4")
                    Idx = Idx + 1
                    tmp = tmp + 1
                Catch
                End Try
            Next
        End If
        ' These "Run-" sibling keys hold the values that ToolStripButton5_Click_1 moved out of
        ' Run. A key that does not exist yet comes back as Nothing and is skipped.
        cuDisabled = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run-")
        lmDisabled = My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run-")
        cuDisabledExists = False
        Try
            If cuDisabled IsNot Nothing Then
                cuDisabledExists = True
            End If
        Finally
            My.Computer.Registry.CurrentUser.Close()
        End Try
        If cuDisabledExists Then
            For Each entryName In cuDisabled.GetValueNames()
                Try
                    cuDisPath = CStr(cuDisabled.GetValue(entryName))
                    cuDisPath = Tropopoiisi(cuDisPath)
                    cuDisFull = FullOnoma(cuDisPath)
                    tmp = ExIcon(cuDisFull)
                    item = ListView1.Items.Add(entryName, tmp)
                    item.SubItems.Add(cuDisabled.GetValue(entryName))
                    item.SubItems.Add("Disabled")
                    item.SubItems.Add("5")
                    Idx = Idx + 1
                    tmp = tmp + 1
                Catch
                End Try
            Next
        End If
        lmDisabledExists = False
        Try
            If lmDisabled IsNot Nothing Then
                lmDisabledExists = True
            End If
        Finally
            My.Computer.Registry.CurrentUser.Close()
        End Try
        If lmDisabledExists Then
            For Each entryName In lmDisabled.GetValueNames()
                Try
                    lmDisPath = CStr(lmDisabled.GetValue(entryName))
                    lmDisPath = Tropopoiisi(lmDisPath)
                    lmDisFull = FullOnoma(lmDisPath)
                    tmp = ExIcon(lmDisFull)
                    item = ListView1.Items.Add(entryName, tmp)
                    item.SubItems.Add(lmDisabled.GetValue(entryName))
                    item.SubItems.Add("Disabled")
                    item.SubItems.Add("6")
                    Idx = Idx + 1
                    tmp = tmp + 1
                Catch
                End Try
            Next
        End If
        cuRun.Close()
        lmRun.Close()
        If cuDisabledExists Then cuDisabled.Close()
        If lmDisabledExists Then lmDisabled.Close()
        ' Entries1 and Entries2 live under the current directory, so disabled Startup files are
        ' found only while that directory stays the same.
        curDir = My.Computer.FileSystem.CurrentDirectory
        entries1 = curDir & "\Entries1"
        entries2 = curDir & "\Entries2"
        entries1Exists = My.Computer.FileSystem.DirectoryExists(entries1)
        curDirLength = My.Computer.FileSystem.CurrentDirectory.Length
        entries2Exists = My.Computer.FileSystem.DirectoryExists(entries2)
        If entries1Exists Then
            For Each entryName In My.Computer.FileSystem.GetFiles(entries1)
                Try
                    ' The 10 is the length of "\Entries1\" (1 + 8 + 1), which is also the length
                    ' of "\Entries2\". With a current directory of "D:\M" (length 4),
                    ' "D:\M\Entries1\x.lnk" loses its first 14 characters and leaves "x.lnk".
                    en1Path = entryName.Remove(0, curDirLength + 10)
                    en1Path = Tropopoiisi(en1Path)
                    en1Full = FullOnoma(en1Path)
                    tmp = ExIcon(en1Full)
                    item = ListView1.Items.Add(entryName.Remove(0, curDirLength + 10), tmp)
                    item.SubItems.Add(entryName)
                    item.SubItems.Add("Disabled")
                    item.SubItems.Add("7")
                    Idx = Idx + 1
                    tmp = tmp + 1
                Catch
                End Try
            Next
        End If
        If entries2Exists Then
            For Each entryName In My.Computer.FileSystem.GetFiles(entries2)
                Try
                    en2Path = entryName.Remove(0, curDirLength + 10)
                    en2Path = Tropopoiisi(en2Path)
                    en2Full = FullOnoma(en2Path)
                    tmp = ExIcon(en2Full)
                    item = ListView1.Items.Add(entryName.Remove(0, curDirLength + 10), tmp)
                    item.SubItems.Add(entryName)
                    item.SubItems.Add("Disabled")
                    item.SubItems.Add("8")
                    Idx = Idx + 1
                    tmp = tmp + 1
                Catch
                End Try
            Next
        End If
        ' Assigning ListViewItemSorter sorts the new rows by the remembered column, in ascending
        ' order.
        sorter = New ListViewSorter(sortColumn, ListViewSorter.EnumSortOrder.Ascending)
        ListView1.ListViewItemSorter = sorter
        ' ListView2 shows bare labels until a row is selected and allagi fills in the values.
        ListView2.Items.Add("               Product Name:")
        ListView2.Items.Add("               Product Company:")
        ListView2.Items.Add("               Product Version:")
        ListView2.Items.Add("               Copyright:")
        ListView2.Items.Add("               Comments:")
        ListView2.Items.Add("               Product Description:")
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The action buttons stay disabled until a selection lets allagi choose which of them
        ' apply.
        ToolStripButton6.Enabled = False
        ToolStripButton5.Enabled = False
        ToolStripButton2.Enabled = False
        ToolStripButton4.Enabled = False
        ToolStripButton7.Enabled = False
        RefreshEntries()
    End Sub
    ''' <summary>
    ''' KeyUp runs after arrow keys have moved the selection, so the details follow keyboard
    ''' navigation.
    ''' </summary>
    Private Sub up_(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyUp
        allagi()
    End Sub
    Private Sub Down_(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        allagi()
    End Sub
    Private Sub ListView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.Click
        allagi()
    End Sub
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        ' A column click always sorts ascending. The column is remembered so RefreshEntries keeps
        ' that order.
        Dim ListViewSorter1 As New ListViewSorter(e.Column, ListViewSorter.EnumSortOrder.Ascending)
        Me.ListView1.ListViewItemSorter = ListViewSorter1
        sortColumn = e.Column
    End Sub
    ''' <summary>
    ''' Refresh button. It resets the sorter to column 0 and rebuilds the list.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim ListViewSorter1 As New ListViewSorter(0, ListViewSorter.EnumSortOrder.Ascending)
        Me.ListView1.ListViewItemSorter = ListViewSorter1
        RefreshEntries()
    End Sub
    ''' <summary>
    ''' Deletes the selected entry according to its source code. The column text is compared with
    ''' numbers, so VB converts "1" and the like before comparing. Registry deletes pass False, so a
    ''' value that is already gone raises no error. Codes 7 and 8 delete the stored full path. With
    ''' no selection, SelectedItems(0) throws and the message appears, but the list is still
    ''' refreshed.
    ''' </summary>
    Private Sub ToolStripButton2_Click() Handles ToolStripButton2.Click
        Try
            If ListView1.SelectedItems(0).SubItems(3).Text = 1 Then
                Using runkey As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
                    runkey.DeleteValue(ListView1.SelectedItems(0).Text, False)
                End Using
            End If
            If ListView1.SelectedItems(0).SubItems(3).Text = 2 Then
                Using runkey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
                    runkey.DeleteValue(ListView1.SelectedItems(0).Text, False)
                End Using
            End If
            If ListView1.SelectedItems(0).SubItems(3).Text = 3 Then
                ' Code 3 rebuilds the path from the shown file name, which is the name
                ' RefreshEntries cut from the full path.
                My.Computer.FileSystem.DeleteFile("C:\Documents and Settings\All Users\Start Menu\Programs\Startup\" & ListView1.SelectedItems(0).Text)
            End If
            If ListView1.SelectedItems(0).SubItems(3).Text = 4 Then
                My.Computer.FileSystem.DeleteFile("C:\Documents and Settings\" & username & "\Start Menu\Programs\Startup\" & ListView1.SelectedItems(0).Text)
            End If
            If ListView1.SelectedItems(0).SubItems(3).Text = 5 Then
                Using runkey As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run-", True)
                    runkey.DeleteValue(ListView1.SelectedItems(0).Text, False)
                End Using
            End If
            If ListView1.SelectedItems(0).SubItems(3).Text = 6 Then
                Using runkey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run-", True)
                    runkey.DeleteValue(ListView1.SelectedItems(0).Text, False)
                End Using
            End If
            If ListView1.SelectedItems(0).SubItems(3).Text = 7 Then
                My.Computer.FileSystem.DeleteFile(ListView1.SelectedItems(0).SubItems(1).Text)
            End If
            If ListView1.SelectedItems(0).SubItems(3).Text = 8 Then
                My.Computer.FileSystem.DeleteFile(ListView1.SelectedItems(0).SubItems(1).Text)
            End If
        Catch
            MsgBox("Error: Please Make Sure That Have Selected An Entry First.")
        End Try
        Dim ListViewSorter1 As New ListViewSorter(0, ListViewSorter.EnumSortOrder.Ascending)
        Me.ListView1.ListViewItemSorter = ListViewSorter1
        RefreshEntries()
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        OpenFileDialog1.Title = "Select file..."
        OpenFileDialog1.Multiselect = False
        ' The dialog leaves the current directory as it was, where RefreshEntries reads Entries1
        ' and Entries2.
        OpenFileDialog1.RestoreDirectory = True
        ' Preselects a default file name in the dialog. Picking a file hands off to
        ' OpenFileDialog1_FileOk.
        OpenFileDialog1.FileName = "Gartalin StartUp Manager.exe"
        OpenFileDialog1.Filter = "All files (*.*)|*.*"
        OpenFileDialog1.ShowDialog()
    End Sub

    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        ' The chosen path is handed to AddNew through its KryptonTextBox1.
        MzStartUpManager.AddNew.KryptonTextBox1.Text = OpenFileDialog1.FileName
        MzStartUpManager.AddNew.Show()
    End Sub


    ''' <summary>
    ''' Starts the selected entry. Errors, including an empty selection, end in the message box.
    ''' </summary>
    Private Sub ToolStripButton4_Click() Handles ToolStripButton4.Click
        Try
            If ListView1.SelectedItems(0).Text <> "" Then
                ' A registry command runs as is, arguments included; a file from a Startup or an
                ' Entries folder, usually a shortcut, is opened as the shell opens it.
                If ListView1.SelectedItems(0).SubItems(3).Text = 3 Or ListView1.SelectedItems(0).SubItems(3).Text = 4 Or ListView1.SelectedItems(0).SubItems(3).Text = 7 Or ListView1.SelectedItems(0).SubItems(3).Text = 8 Then
                    Process.Start(ListView1.SelectedItems(0).SubItems(1).Text)
                Else
                    Shell(ListView1.SelectedItems(0).SubItems(1).Text, AppWinStyle.NormalFocus)
                End If
            End If
        Catch
            MsgBox("Error. Please, make sure that you have selected an item first.")
        End Try

    End Sub
    ''' <summary>
    ''' Enables the selected entry. A "Run-" value is written to Run and then removed from "Run-".
    ''' An Entries1 or Entries2 file is moved back to its Startup folder by its shown name. Codes
    ''' 1–4 are also matched, although allagi enables this button only for codes 5–8.
    ''' </summary>
    Private Sub ToolStripButton6_Click() Handles ToolStripButton6.Click
        Try
            If ListView1.SelectedItems(0).Text <> "" Then
                If ListView1.SelectedItems(0).SubItems(3).Text = 5 Or ListView1.SelectedItems(0).SubItems(3).Text = 1 Then
                    My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run", ListView1.SelectedItems(0).Text, ListView1.SelectedItems(0).SubItems(1).Text)
                    Using runkey As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run-", True)
                        runkey.DeleteValue(ListView1.SelectedItems(0).Text, False)
                    End Using
                End If
                If ListView1.SelectedItems(0).SubItems(3).Text = 6 Or ListView1.SelectedItems(0).SubItems(3).Text = 2 Then
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\Run", ListView1.SelectedItems(0).Text, ListView1.SelectedItems(0).SubItems(1).Text)
                    Using runkey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run-", True)
                        runkey.DeleteValue(ListView1.SelectedItems(0).Text, False)
                    End Using
                End If
                If ListView1.SelectedItems(0).SubItems(3).Text = 7 Or ListView1.SelectedItems(0).SubItems(3).Text = 3 Then
                    ' Entries1 pairs with the All Users Startup folder and Entries2 with the
                    ' per-user folder. Disable uses the same pairing in the opposite direction.
                    My.Computer.FileSystem.MoveFile(My.Computer.FileSystem.CurrentDirectory & "\Entries1\" & ListView1.SelectedItems(0).Text, "C:\Documents and Settings\All Users\Start Menu\Programs\Startup\" & ListView1.SelectedItems(0).Text)
                End If
                If ListView1.SelectedItems(0).SubItems(3).Text = 8 Or ListView1.SelectedItems(0).SubItems(3).Text = 4 Then
                    My.Computer.FileSystem.MoveFile(My.Computer.FileSystem.CurrentDirectory & "\Entries2\" & ListView1.SelectedItems(0).Text, "C:\Documents and Settings\" & username & "\Start Menu\Programs\Startup\" & ListView1.SelectedItems(0).Text)
                End If
            End If
        Catch
            MsgBox("Error. Please, make sure that you have selected an item first.")
        End Try
        Dim ListViewSorter1 As New ListViewSorter(0, ListViewSorter.EnumSortOrder.Ascending)
        Me.ListView1.ListViewItemSorter = ListViewSorter1
        RefreshEntries()
    End Sub
    ''' <summary>
    ''' Disables the selected entry. A Run value is copied into the "Run-" sibling key and then
    ''' deleted from Run. A Startup file is moved, from the path in column 1, into Entries1 or
    ''' Entries2 under the current directory.
    ''' </summary>
    Private Sub ToolStripButton5_Click_1() Handles ToolStripButton5.Click
        Try
            If ListView1.SelectedItems(0).Text <> "" Then
                If ListView1.SelectedItems(0).SubItems(3).Text = 5 Or ListView1.SelectedItems(0).SubItems(3).Text = 1 Then
                    My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run-", ListView1.SelectedItems(0).Text, ListView1.SelectedItems(0).SubItems(1).Text)
                    Using runkey As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
                        runkey.DeleteValue(ListView1.SelectedItems(0).Text, False)
                    End Using
                End If
                If ListView1.SelectedItems(0).SubItems(3).Text = 6 Or ListView1.SelectedItems(0).SubItems(3).Text = 2 Then
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\Run-", ListView1.SelectedItems(0).Text, ListView1.SelectedItems(0).SubItems(1).Text)
                    Using runkey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
                        runkey.DeleteValue(ListView1.SelectedItems(0).Text, False)
                    End Using
                End If
                If ListView1.SelectedItems(0).SubItems(3).Text = 7 Or ListView1.SelectedItems(0).SubItems(3).Text = 3 Then
                    ' Quotes are trimmed because the stored path may be quoted, and MoveFile needs
                    ' the bare path.
                    xwrisast = ListView1.SelectedItems(0).SubItems(1).Text.Trim(Chr(34))
                    My.Computer.FileSystem.MoveFile(xwrisast, My.Computer.FileSystem.CurrentDirectory & "\Entries1\" & ListView1.SelectedItems(0).Text)
                End If
                If ListView1.SelectedItems(0).SubItems(3).Text = 8 Or ListView1.SelectedItems(0).SubItems(3).Text = 4 Then
                    xwrisast = ListView1.SelectedItems(0).SubItems(1).Text.Trim(Chr(34))
                    My.Computer.FileSystem.MoveFile(xwrisast, My.Computer.FileSystem.CurrentDirectory & "\Entries2\" & ListView1.SelectedItems(0).Text)
                End If
            End If
        Catch
            MsgBox("Error. Please, make sure that you have selected an item first.")
        End Try
        Dim ListViewSorter1 As New ListViewSorter(0, ListViewSorter.EnumSortOrder.Ascending)
        Me.ListView1.ListViewItemSorter = ListViewSorter1
        RefreshEntries()
    End Sub

    ''' <summary>
    ''' Opens Explorer on the folder of the selected entry's executable. The path is resolved the
    ''' same way as in allagi. The folder is quoted so that paths containing spaces stay one
    ''' argument.
    ''' </summary>
    Private Sub ToolStripButton7_Click() Handles ToolStripButton7.Click
        Try
            If ListView1.SelectedItems(0).Text <> "" Then
                Dim data As String = ListView1.SelectedItems(0).SubItems(1).Text
                Dim best As String = Tropopoiisi(data)
                Dim fInfo As FileInfo = My.Computer.FileSystem.GetFileInfo(FullOnoma(best))
                Dim fol As String = fInfo.DirectoryName
                Shell("explorer " & Chr(34) & fol & Chr(34), AppWinStyle.NormalFocus)
            End If
        Catch
            MsgBox("Error. Please, make sure that you have selected an item first.")
        End Try

    End Sub
    ''' <summary>
    ''' Reacts to a new selection. Codes 1–4 enable Disable, Delete, Run and Open Folder. Codes 5–8
    ''' enable Enable instead of Disable. It then fills ListView2 and PictureBox1 for the selected
    ''' file. With no selection, the first block throws and shows its message, and the Count check
    ''' then ends the call.
    ''' </summary>
    Public Sub allagi()
        Try
            ' All buttons are reset first, so the code checks below enable only the set that fits.
            If ListView1.SelectedItems(0).Text <> "" Then
                ToolStripButton6.Enabled = False
                ToolStripButton5.Enabled = False
                ToolStripButton2.Enabled = False
                ToolStripButton4.Enabled = False
                ToolStripButton7.Enabled = False
            End If
            If ListView1.SelectedItems(0).SubItems(3).Text = 1 Or ListView1.SelectedItems(0).SubItems(3).Text = 2 Or ListView1.SelectedItems(0).SubItems(3).Text = 3 Or ListView1.SelectedItems(0).SubItems(3).Text = 4 Then
                ToolStripButton5.Enabled = True
                ToolStripButton6.Enabled = False
                ToolStripButton2.Enabled = True
                ToolStripButton4.Enabled = True
                ToolStripButton7.Enabled = True
            End If
            If ListView1.SelectedItems(0).SubItems(3).Text = 5 Or ListView1.SelectedItems(0).SubItems(3).Text = 6 Or ListView1.SelectedItems(0).SubItems(3).Text = 7 Or ListView1.SelectedItems(0).SubItems(3).Text = 8 Then
                ToolStripButton5.Enabled = False
                ToolStripButton6.Enabled = True
                ToolStripButton2.Enabled = True
                ToolStripButton4.Enabled = True
                ToolStripButton7.Enabled = True
            End If

        Catch
            MsgBox("Error.")
        End Try
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        ' The raw command in column 1 is normalized again here, because it may still carry quotes
        ' and arguments.
        Dim data As String = ListView1.SelectedItems(0).SubItems(1).Text
        Dim best As String = Tropopoiisi(data)
        ListView2.Items.Clear()

        Try
            Dim fullName As String = FullOnoma(best)
            ' Reads the file's version resource. If the path is "" or cannot be read, the catch
            ' puts back the bare labels. The padding in each label lines up the values in one
            ' column.
            Dim myFVI As FileVersionInfo = FileVersionInfo.GetVersionInfo(fullName)
            ListView2.Items.Add("               Product Name:              " & myFVI.ProductName)
            ListView2.Items.Add("               Product Company:       " & myFVI.CompanyName)
            ListView2.Items.Add("               Product Version:            " & myFVI.FileVersion)
            ListView2.Items.Add("               Copyright:                      " & myFVI.LegalCopyright)
            ListView2.Items.Add("               Comments:                    " & myFVI.Comments)
            ListView2.Items.Add("               Product Description:     " & myFVI.FileDescription)
        Catch
            ListView2.Items.Add("               Product Name:")
            ListView2.Items.Add("               Product Company:")
            ListView2.Items.Add("               Product Version:")
            ListView2.Items.Add("               Copyright:")
            ListView2.Items.Add("               Comments:")
            ListView2.Items.Add("               Product Description:")
        End Try
        Try
            Dim fullName As String = FullOnoma(best)
            ' ImageList2 is cleared so that it holds only this file's icon, and Extract then
            ' returns its index. On failure, icon number 2 of shell32.dll is shown instead.
            Me.ImageList2.Images.Clear()
            tmp2 = Icons.Extract(ImageList2, fullName)
            PictureBox1.Image = Me.ImageList2.Images.Item(tmp2)
            tmp2 = 0
        Catch
            ImageList2.Images.Clear()
            tmp2 = Icons.Extract_DLL(ImageList2, 2, "shell32.dll")
            PictureBox1.Image = ImageList2.Images.Item(tmp2)
            tmp2 = 0
        End Try
    End Sub
    ''' <summary>
    ''' Context-menu Refresh. It does the same as ToolStripButton1.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Refresh() Handles ToolStripMenuItem1.Click
        Dim ListViewSorter1 As New ListViewSorter(0, ListViewSorter.EnumSortOrder.Ascending)
        Me.ListView1.ListViewItemSorter = ListViewSorter1
        RefreshEntries()
    End Sub

    ''' <summary>
    ''' Context-menu items reuse the toolbar handlers, so they act on the same selection and refresh
    ''' afterwards.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Delete() Handles ToolStripMenuItem4.Click
        ToolStripButton2_Click()
    End Sub
    Private Sub ToolStripMenuItem5_Run(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        ToolStripButton4_Click()
    End Sub
    Private Sub ToolStripMenuItem3_OpenFolder(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        ToolStripButton7_Click()
    End Sub

    ''' <summary>
    ''' One menu item does both jobs. allagi enables ToolStripButton6 only for disabled entries, so
    ''' its state chooses between Enable and Disable.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Enable_Disable(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click

        If ToolStripButton6.Enabled = True Then
            ToolStripButton6_Click()
        Else
            ToolStripButton5_Click_1()
        End If
    End Sub

    ''' <summary>
    ''' Sets the menu item's text and image to match the action that
    ''' ToolStripMenuItem2_Enable_Disable will take.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening() Handles ContextMenuStrip1.Opening
        If ToolStripButton6.Enabled = True Then
            ToolStripMenuItem2.Image = My.Resources.Spell_Checking
            ToolStripMenuItem2.Text = "Enable"
        Else
            ToolStripMenuItem2.Image = My.Resources.Remove_Item
            ToolStripMenuItem2.Text = "Disable"
        End If
    End Sub
End Class

End Namespace
