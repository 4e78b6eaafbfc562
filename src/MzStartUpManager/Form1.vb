' Lists the programs Windows starts at logon, from the common and per-user Startup folders and
' from the Run and RunOnce registry keys of both hives, and lets the user enable, disable, delete,
' run, locate or search for each one. RefreshEntries rebuilds the ListView through GetEntriesDir
' and GetEntriesReg, which turn each raw command into a file path with Tropopoiisi and FullOnoma.
' Each row stores five columns: name, folder, resolved path, source tag and raw entry. Disabling
' moves a folder entry into Entries1 or Entries2 under the current directory, or moves a registry
' value into a sibling key whose name ends in a hyphen; enabling moves it back. Enable_, Disable_
' and Delete_ find the source from those columns and then call RefreshEntries, and listReady keeps
' the checkbox handlers idle during the rebuild.
Imports System.IO
Imports Microsoft.Win32
Namespace MzStartUpManager
Public Class Main

    ''' <summary>
    ''' Root of the system drive with a trailing backslash, e.g. "C:\", set in Form1_Load; every
    ''' path here appends directly to it, so the backslash has to stay.
    ''' </summary>
    Private sysdir As String
    ''' <summary>
    ''' Account name with any domain prefix removed; it builds the per-user Startup folder and lets
    ''' Disable_ recognise rows that came from it.
    ''' </summary>
    Private username As String
    ''' <summary>
    ''' Name of the file under Languages, beside the exe, that AddNew reads its texts from.
    ''' </summary>
    Friend Language As String = "English"

    ''' <summary>
    ''' The current user's and the All Users startup folders that RefreshEntries scans; AddNew
    ''' offers them for its shortcuts.
    ''' </summary>
    Friend ReadOnly Property start_user As String
        Get
            Return sysdir + "Documents and Settings\" + username + "\Start Menu\Programs\Startup"
        End Get
    End Property
    Friend ReadOnly Property start_common As String
        Get
            Return sysdir + "Documents and Settings\All Users\Start Menu\Programs\Startup"
        End Get
    End Property

    ''' <summary>
    ''' False while RefreshEntries rebuilds the list, so the ItemChecked handlers ignore the Checked
    ''' values set on new rows.
    ''' </summary>
    Dim listReady As Boolean = False
    ''' <summary>
    ''' One extractor fills both ImageList1, which holds the row icons, and ImageList2, which holds
    ''' the single preview icon shown by allagi.
    ''' </summary>
    Dim Icons As New ExtractIcons
    Private Declare Function ExtractIcon Lib "shell32.dll" Alias "ExtractIconA" _
        (ByVal hInst As IntPtr, _
        ByVal lpszExeFileName As String, _
        ByVal nIconIndex As Integer) _
        As IntPtr

    'fernei to onoma tou aproparktou arxeiou 
    Private Function Tropopoiisi(ByVal onomaarxeiou) As String
        ' Turns a startup command into a bare file path in steps: it drops a quoted path's
        ' trailing arguments, then cuts at the first "/", then cuts at a "-" after the last dot,
        ' expands %ProgramFiles% and %systemroot% against sysdir, and trims quotes and spaces.
        ' Each step has its own Try, so a step that fails leaves the text unchanged and the next
        ' step still runs. Example: ""C:\Program Files\App\app.exe" /min" is cut at the closing
        ' quote and loses its opening quote, giving C:\Program Files\App\app.exe.
        Dim name As String = onomaarxeiou
        Dim check As Boolean = name.StartsWith(Chr(34))
        Try
            If check = True Then
                ' The second quote closes the quoted path; everything after it, arguments included,
                ' is dropped.
                Dim closingQuote As Integer = name.IndexOf("""", 1)

                ' Without a closing quote IndexOf gives -1 and Remove throws, so the Catch keeps
                ' the whole text and only the later trims take off the opening quote.
                name = name.Remove(closingQuote)
                name = name.Trim(Chr(34))

            End If
        Catch

        End Try
        Try
            ' Any "/" counts as the start of a switch, e.g. "C:\Windows\foo.exe /s" becomes
            ' "C:\Windows\foo.exe " and the final Trim removes the trailing space.
            Dim slashPos As Integer = name.IndexOf("/")

            If slashPos <> -1 Then
                name = name.Remove(slashPos)
            End If
        Catch

        End Try

        Try
            check = name.Contains("-")

            If check = True Then


                Dim dotPos As Integer = name.LastIndexOf(".")
                Dim dashPos As Integer = name.LastIndexOf("-")
                ' Cuts at the first hyphen after the last dot, so hyphens in folder names stay,
                ' e.g. "C:\my-tools\app.exe -q" is cut before "-q".
                If dotPos <> -1 And dashPos > dotPos Then name = name.Remove(name.IndexOf("-", dotPos))

            End If
        Catch

        End Try
        Try
            ' String.Replace is case-sensitive, so only this exact spelling is expanded; with
            ' sysdir "C:\", "%ProgramFiles%\App\a.exe" becomes "C:\Program Files\App\a.exe".
            check = name.Contains("%ProgramFiles%")

            If check = True Then

                name = name.Replace("%ProgramFiles%", sysdir + "Program Files")

            End If
        Catch

        End Try
        Try
            name = name.Trim(Chr(34))
        Catch

        End Try

        Try
            ' Also case-sensitive: "%SystemRoot%" in other casing passes through unchanged.
            check = name.Contains("%systemroot%")

            If check = True Then

                name = name.Replace("%systemroot%", sysdir + "Windows")

            End If
        Catch

        End Try
        Try
            ' Spaces left before a cut switch are removed here along with any remaining quotes.
            name = name.Trim(Chr(34), " "c)
        Catch

        End Try
        Return name
    End Function
    ''' <summary>
    ''' Turns a path from Tropopoiisi into a full path. GetFileInfo resolves a relative name against
    ''' the current directory, but a file of that name in the Windows or system32 folder under
    ''' sysdir wins, Windows first; for "notepad.exe" with sysdir "C:\" it checks
    ''' C:\Windows\notepad.exe and then C:\Windows\system32\notepad.exe. If neither exists, the
    ''' value already assigned to FullOnoma is returned. A name GetFileInfo rejects, such as an
    ''' empty string, gives "", and so does any failure in the second step.
    ''' </summary>
    Private Function FullOnoma(ByVal fileName) As String
        Try

            FullOnoma = My.Computer.FileSystem.GetFileInfo(fileName).FullName
        Catch
            FullOnoma = ""
        End Try

        Try

            Dim inWindows As Boolean = My.Computer.FileSystem.FileExists(sysdir + "Windows\" & fileName)
            Dim inSystem32 As Boolean = My.Computer.FileSystem.FileExists(sysdir + "Windows\system32\" & fileName)
            If inWindows = True Then

                Return sysdir + "Windows\" & fileName

            End If
            If inSystem32 = True Then

                Return sysdir + "Windows\system32\" & fileName

            End If


        Catch
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Returns the ImageList1 index to use as the row's image; if extraction throws, the
    ''' shell32.dll icon at index 2 is used, so every row still gets an image.
    ''' </summary>
    Private Function ExIcon(ByVal fullPath) As Integer
        Try
            Return Icons.Extract(ImageList1, fullPath)

        Catch
            Return Icons.Extract_DLL(ImageList1, 2, "shell32.dll")
        End Try
    End Function
    ''' <summary>
    ''' Adds one row per file in the folder Onoma, checked when Enabled is "Enabled". The columns
    ''' are the resolved file's name, its folder, the resolved path, the tag "Directory" and the
    ''' file's own path, which is what Delete_ deletes. Enable_ and Disable_ move the file by the
    ''' name in column 0 and judge its source by column 1. A file that fails to resolve is skipped
    ''' on its own, and a missing folder adds nothing.
    ''' </summary>
    Private Sub GetEntriesDir(ByVal Onoma, ByVal Enabled) 'Onoma einai to the path tou fakelou

        Try
            For Each entry As String In My.Computer.FileSystem.GetFiles(Onoma)
                Try
                    ' Mono gives the path with "/", which Tropopoiisi takes for a switch; on Windows
                    ' the path has none.
                    Dim fullPath As String = entry.Replace("/", "\")
                    fullPath = Tropopoiisi(fullPath)
                    fullPath = FullOnoma(fullPath)
                    ' RefreshEntries empties ImageList1 before this runs, so the index from ExIcon
                    ' matches the rows added in this pass.
                    Dim lvi As ListViewItem = Listview1.Items.Add((My.Computer.FileSystem.GetFileInfo(fullPath).Name), ExIcon(fullPath))

                    lvi.SubItems.Add(My.Computer.FileSystem.GetFileInfo(fullPath).Directory.FullName.Replace("/", "\"))
                    lvi.SubItems.Add(fullPath)
                    lvi.SubItems.Add("Directory")
                    lvi.SubItems.Add(entry)
                    If Enabled = "Enabled" Then
                        lvi.Checked = True
                    Else
                        lvi.Checked = False
                    End If
                Catch
                End Try
            Next

        Catch

        End Try
    End Sub
    ''' <summary>
    ''' Adds one row per value of the subkey Onoma. The current-user hive is read for the tags
    ''' "User" and "User1", and the local-machine hive for any other tag. Onoma is the path under
    ''' the hive, used to list names; RegKey is the same key with its hive prefix, used by
    ''' Registry.GetValue. The columns are value name, folder, resolved path, RegRoot tag and raw
    ''' command, which Enable_ and Disable_ write back. OpenSubKey gives Nothing for a key that does
    ''' not exist, so GetValueNames throws and that key adds no rows, as with a hyphen key before
    ''' anything is disabled.
    ''' </summary>
    Private Sub GetEntriesReg(ByVal Onoma, ByVal RegRoot, ByVal RegKey, ByVal Enabled) '

        If RegRoot = "User" Or RegRoot = "User1" Then
            Try
                Dim key As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey(Onoma)
                For Each entryName As String In key.GetValueNames()
                    Try

                        Dim fullPath As String = Tropopoiisi(My.Computer.Registry.GetValue(RegKey, entryName, ""))
                        fullPath = FullOnoma(fullPath)
                        ' The folder is read before the row is added, so a command that cannot be
                        ' resolved adds no row.
                        Dim folder As String = My.Computer.FileSystem.GetFileInfo(fullPath).Directory.FullName
                        Dim lvi As ListViewItem = Listview1.Items.Add(entryName, ExIcon(fullPath))
                        lvi.SubItems.Add(folder)
                        lvi.SubItems.Add(fullPath)
                        lvi.SubItems.Add(RegRoot)
                        lvi.SubItems.Add(My.Computer.Registry.GetValue(RegKey, entryName, ""))
                        ' Delete_ later picks the plain or hyphen key from this Checked value.
                        If Enabled = "Enabled" Then
                            lvi.Checked = True
                        Else
                            lvi.Checked = False
                        End If

                    Catch
                    End Try

                Next
                key.Close()

            Catch
            End Try

        Else
            Try
                ' Mirrors the current-user branch for HKEY_LOCAL_MACHINE; rows keep the caller's
                ' tag, "Machine" or "Machine1".
                Dim key As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey(Onoma)
                For Each entryName As String In key.GetValueNames()

                    Try
                        Dim fullPath As String = Tropopoiisi(My.Computer.Registry.GetValue(RegKey, entryName, ""))
                        fullPath = FullOnoma(fullPath)
                        Dim folder As String = My.Computer.FileSystem.GetFileInfo(fullPath).Directory.FullName
                        Dim lvi As ListViewItem = Listview1.Items.Add(entryName, ExIcon(fullPath))
                        lvi.SubItems.Add(folder)
                        lvi.SubItems.Add(fullPath)
                        lvi.SubItems.Add(RegRoot)
                        lvi.SubItems.Add(My.Computer.Registry.GetValue(RegKey, entryName, ""))
                        If Enabled = "Enabled" Then
                            lvi.Checked = True
                        Else
                            lvi.Checked = False
                        End If


                    Catch
                    End Try

                Next
                key.Close()
            Catch
            End Try
        End If
    End Sub
    Private Sub KryptonLinkLabel2_Refresh() Handles KryptonLinkLabel2.LinkClicked
        RefreshEntries()
    End Sub
    ''' <summary>
    ''' Both key events refresh the details: on KeyDown an arrow key has not yet moved the
    ''' selection, so KeyUp is what shows the newly selected row.
    ''' </summary>
    Private Sub up_() Handles Listview1.KeyUp


        ' allagi receives 0 from every caller here, which sends it to its selection-based path.
        allagi(0)
    End Sub
    Private Sub Down_() Handles Listview1.KeyDown


        allagi(0)
    End Sub
    ''' <summary>
    ''' A mouse click on a row shows its details in the same way.
    ''' </summary>
    Private Sub Listview1_Click() Handles Listview1.Click

        allagi(0)


    End Sub
    ''' <summary>
    ''' The chosen path goes to AddNew's text box before AddNew is shown.
    ''' </summary>
    Private Sub OpenFileDialog1_FileOk() Handles OpenFileDialog1.FileOk
        ' Mono gives the path with "/", which the list takes for a switch; on Windows it has none.
        AddNew.KryptonTextBox1.Text = OpenFileDialog1.FileName.Replace("/", "\")

        AddNew.Show()
    End Sub
    ''' <summary>
    ''' With no selected row, SelectedItems(0) throws and nothing happens; an error inside Enable_
    ''' is dropped too, leaving the list as it was.
    ''' </summary>
    Private Sub EnableButton() Handles KryptonLinkLabel3.Click
        Try
            Enable_(Listview1.SelectedItems(0).Index)

        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Same as EnableButton but for Disable_.
    ''' </summary>
    Private Sub DisableButton() Handles KryptonLinkLabel4.Click
        Try
            Disable_(Listview1.SelectedItems(0).Index)

        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Nothing is deleted unless the user picks OK; for a folder entry the file itself is removed
    ''' permanently.
    ''' </summary>
    Private Sub Delete_Item() Handles KryptonLinkLabel5.Click
        If MessageBox.Show("Are you sure you want to delete this entrie?", "Gartalin StartUp Manager", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then

            Try
                Delete_(Listview1.SelectedItems(0).Index)

            Catch
            End Try


        End If
    End Sub
    Private Sub RunFile_Click() Handles KryptonLinkLabel6.Click
        Try


            ' The resolved path is opened as the shell opens a file, so a shortcut in a Startup
            ' folder runs too; the entry's arguments are left out.
            Process.Start(Listview1.SelectedItems(0).SubItems(2).Text)

        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Friend, so code elsewhere in the assembly can open the same picker; a chosen file raises
    ''' FileOk, which hands the path to AddNew.
    ''' </summary>
    Friend Sub OpenFile_Click() Handles KryptonLinkLabel8.Click
        OpenFileDialog1.Title = "Select file..."
        OpenFileDialog1.Multiselect = False
        ' The dialog leaves the current directory as it was, where RefreshEntries reads Entries1 and
        ' Entries2.
        OpenFileDialog1.RestoreDirectory = True

        OpenFileDialog1.FileName = "Gartalin StartUp Manager.exe"
        OpenFileDialog1.Filter = "All files (*.*)|*.*"
        OpenFileDialog1.ShowDialog()
    End Sub
    ''' <summary>
    ''' Opens Explorer on column 1, the folder of the resolved path; the quotes keep a folder name
    ''' with spaces as one argument.
    ''' </summary>
    Private Sub OpenFolder_Click() Handles KryptonLinkLabel7.Click
        Try


            Shell("explorer """ + Listview1.SelectedItems(0).SubItems(1).Text + """", AppWinStyle.NormalFocus)

        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Runs a Google search for column 0, the entry or file name; EscapeDataString stops spaces,
    ''' "&amp;" and "#" from breaking the query string.
    ''' </summary>
    Private Sub KryptonLinkLabel9_GoogleIt() Handles KryptonLinkLabel9.LinkClicked

        Try
            System.Diagnostics.Process.Start("http://www.google.com/search?hl=en&q=" + Uri.EscapeDataString(Listview1.SelectedItems(0).Text) + "&btnG=Google+Search")
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Context-menu copy of KryptonLinkLabel9's search.
    ''' </summary>
    Private Sub ToolStripMenuItem6_Googleit() Handles ToolStripMenuItem6.Click
        Try
            System.Diagnostics.Process.Start("http://www.google.com/search?hl=en&q=" + Uri.EscapeDataString(Listview1.SelectedItems(0).Text) + "&btnG=Google+Search")
        Catch
        End Try
    End Sub
    Private Sub ToolStripMenuItem1_Refresh() Handles ToolStripMenuItem1.Click

        RefreshEntries()
    End Sub
    ''' <summary>
    ''' The context menu reuses the link handlers, so both behave the same.
    ''' </summary>
    Private Sub ToolStripMenuItem5_Run() Handles ToolStripMenuItem5.Click

        RunFile_Click()

    End Sub
    Private Sub ToolStripMenuItem3_OpenFolder() Handles ToolStripMenuItem3.Click
        OpenFolder_Click()
    End Sub
    ''' <summary>
    ''' KryptonLinkLabel4 is the Disable link, and allagi turns it on only for a checked row, so
    ''' when it is off the item offers Enable; with no selection both links are off and the item
    ''' also reads Enable.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening() Handles ContextMenuStrip1.Opening
        If KryptonLinkLabel4.Enabled = False Then

            ToolStripMenuItem2.Image = My.Resources.Spell_Checking

            ToolStripMenuItem2.Text = "Enable"


        Else
            ToolStripMenuItem2.Image = My.Resources.Remove_Item
            ToolStripMenuItem2.Text = "Disable"
        End If
    End Sub
    ''' <summary>
    ''' Acts on the text set in ContextMenuStrip1_Opening instead of checking the row again.
    ''' </summary>
    Private Sub ContextMenuStrip_Enable() Handles ToolStripMenuItem2.Click

        Try
            If ToolStripMenuItem2.Text = "Enable" Then
                Enable_(Listview1.SelectedItems(0).Index)
            Else
                Disable_(Listview1.SelectedItems(0).Index)

            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Unlike Delete_Item, the menu deletes without asking.
    ''' </summary>
    Private Sub DeleteMenustrip() Handles ToolStripMenuItem4.Click
        Try
            Delete_(Listview1.SelectedItems(0).Index)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Counts running processes named MzStartUpManager, this one included, and closes the form once
    ''' a second one is found.
    ''' </summary>
    Private Sub Form1_Load() Handles MyBase.Load
        Dim instances As Integer = 0
        For Each p As Process In Process.GetProcesses

            If p.ProcessName = "MzStartUpManager" Then
                If instances + 1 > 1 Then Me.Close()
                instances = instances + 1

            End If
        Next p

        ' e.g. "C:" becomes "C:\". Under Mono the folder may be given with "/".
        sysdir = Environment.GetEnvironmentVariable("SystemDrive").Replace("/", "\") + "\"
        username = My.User.Name
        Try
            Dim backslash As Integer = username.IndexOf("\")
            username = username.Remove(0, backslash + 1)
        Catch
        End Try
        ' The action links stay off until allagi sees a selected row.
        KryptonLinkLabel3.Enabled = False
        KryptonLinkLabel4.Enabled = False
        KryptonLinkLabel5.Enabled = False
        KryptonLinkLabel6.Enabled = False
        KryptonLinkLabel7.Enabled = False
        KryptonLinkLabel9.Enabled = False


        RefreshEntries()
    End Sub
    ''' <summary>
    ''' Rebuilds the whole list from scratch. listReady is cleared first so the ItemChecked handlers
    ''' stay idle. ImageList1 is cleared together with the rows so the icon indices from ExIcon
    ''' start again at the first image. Folders are read before the registry, each enabled source
    ''' before its disabled store. Entries1 and Entries2 are taken relative to the current
    ''' directory, so that directory has to stay the same while the program runs.
    ''' </summary>
    Private Sub RefreshEntries()

        listReady = False
        Me.Listview1.Items.Clear()
        KryptonListBox1.Items.Clear()
        ImageList1.Images.Clear()
        PictureBox1.Image = Nothing


        GetEntriesDir(start_common, "Enabled")
        GetEntriesDir(start_user, "Enabled")
        GetEntriesDir(My.Computer.FileSystem.CurrentDirectory + "\Entries1", "Disabled")
        GetEntriesDir(My.Computer.FileSystem.CurrentDirectory + "\Entries2", "Disabled")

        ' Each pair of calls reads one key in both hives. The tag gives the hive and whether the
        ' key is Run ("User", "Machine") or RunOnce ("User1", "Machine1"), and the hyphen keys
        ' hold the disabled copies.
        GetEntriesReg("Software\Microsoft\Windows\CurrentVersion\Run", "User", "HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run", "Enabled")
        GetEntriesReg("Software\Microsoft\Windows\CurrentVersion\Run", "Machine", "HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\Run", "Enabled")
        GetEntriesReg("Software\Microsoft\Windows\CurrentVersion\Run-", "User", "HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run-", "Disabled")
        GetEntriesReg("Software\Microsoft\Windows\CurrentVersion\Run-", "Machine", "HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\Run-", "Disabled")
        GetEntriesReg("Software\Microsoft\Windows\CurrentVersion\RunOnce", "User1", "HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\RunOnce", "Enabled")
        GetEntriesReg("Software\Microsoft\Windows\CurrentVersion\RunOnce", "Machine1", "HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\RunOnce", "Enabled")
        GetEntriesReg("Software\Microsoft\Windows\CurrentVersion\RunOnce-", "User1", "HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\RunOnce-", "Disabled")
        GetEntriesReg("Software\Microsoft\Windows\CurrentVersion\RunOnce-", "Machine1", "HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\RunOnce-", "Disabled")
        ' Blank detail labels until a row is selected.
        KryptonListBox1.Items.Add("     Product Name:")
        KryptonListBox1.Items.Add("     Product Company:")
        KryptonListBox1.Items.Add("     Product Version:")
        KryptonListBox1.Items.Add("     Product Description:")
        ' Checked values are settled now, so clicks on checkboxes act again.
        listReady = True
    End Sub
    ''' <summary>
    ''' Shows the selected row's state, version details and icon. rowIndex is compared with
    ''' Nothing, which for an Integer is 0, so the first block runs only for a nonzero index. With
    ''' no selection SelectedItems(0) throws and the links keep their previous state.
    ''' </summary>
    Private Sub allagi(ByVal rowIndex As Integer)

        Try
            ' A selected row with text first turns every link off; the next block turns on the
            ' ones that fit its state.
            If Me.Listview1.SelectedItems(0).Text <> "" Then

                KryptonLinkLabel3.Enabled = False
                KryptonLinkLabel4.Enabled = False
                KryptonLinkLabel5.Enabled = False
                KryptonLinkLabel6.Enabled = False
                KryptonLinkLabel6.Enabled = False
                KryptonLinkLabel7.Enabled = False
                KryptonLinkLabel9.Enabled = False


            End If
            ' A checked (enabled) row offers Disable but not Enable, and an unchecked row the
            ' reverse; Delete, Run, Open folder and search are on in both cases.
            If Listview1.SelectedItems(0).Checked Then

                KryptonLinkLabel3.Enabled = False
                KryptonLinkLabel4.Enabled = True
                KryptonLinkLabel5.Enabled = True
                KryptonLinkLabel6.Enabled = True
                KryptonLinkLabel7.Enabled = True
                KryptonLinkLabel9.Enabled = True
            Else
                KryptonLinkLabel3.Enabled = True
                KryptonLinkLabel4.Enabled = False
                KryptonLinkLabel5.Enabled = True
                KryptonLinkLabel6.Enabled = True
                KryptonLinkLabel7.Enabled = True
                KryptonLinkLabel9.Enabled = True
            End If
        Catch
        End Try
        KryptonListBox1.Items.Clear()
        If rowIndex <> Nothing Then

            Try
                ImageList2.Images.Clear()
                Icons.Extract(ImageList2, Listview1.Items(rowIndex).SubItems(2).Text)
                PictureBox1.Image = ImageList2.Images(0)
                Dim myFileInfo As FileVersionInfo
                myFileInfo = FileVersionInfo.GetVersionInfo(Listview1.Items(rowIndex).SubItems(2).Text)
                KryptonListBox1.Items.Add("     Product Name:              " + (myFileInfo.ProductName))
                KryptonListBox1.Items.Add("     Product Company:       " + (myFileInfo.CompanyName))
                KryptonListBox1.Items.Add("     Product Version:            " + (myFileInfo.FileVersion))
                KryptonListBox1.Items.Add("     Product Description:     " + (myFileInfo.FileDescription))
            Catch
                GoTo selectedRow
            End Try
            Exit Sub
        End If
selectedRow:
        Try


            Dim myFileInfo As FileVersionInfo
            ' Version details come from the resolved path in column 2; a file without version data
            ' gives empty fields, and a missing path throws and leaves the blank labels.
            myFileInfo = FileVersionInfo.GetVersionInfo(Listview1.SelectedItems(0).SubItems(2).Text)
            KryptonListBox1.Items.Add("     Product Name:              " + (myFileInfo.ProductName))
            KryptonListBox1.Items.Add("     Product Company:       " + (myFileInfo.CompanyName))
            KryptonListBox1.Items.Add("     Product Version:            " + (myFileInfo.FileVersion))
            KryptonListBox1.Items.Add("     Product Description:     " + (myFileInfo.FileDescription))
        Catch
            KryptonListBox1.Items.Add("     Product Name:")
            KryptonListBox1.Items.Add("     Product Company:")
            KryptonListBox1.Items.Add("     Product Version:")
            KryptonListBox1.Items.Add("     Product Description:")
        End Try
        Try

            ' ImageList2 is emptied first so the extracted icon sits at index 0; if that fails,
            ' the shell32.dll icon at index 2 is shown instead.
            ImageList2.Images.Clear()
            Icons.Extract(ImageList2, Listview1.SelectedItems(0).SubItems(2).Text)
            PictureBox1.Image = ImageList2.Images(0)

        Catch
            Icons.Extract_DLL(ImageList2, 2, "Shell32.dll")
            PictureBox1.Image = ImageList2.Images(0)
        End Try

    End Sub
    ''' <summary>
    ''' Puts the row's entry back where it runs, choosing by the tag in column 3. A folder entry
    ''' moves by its name from Entries1 to the All Users Startup folder, or from Entries2 to the
    ''' user's folder. A registry entry is written to Run or RunOnce with the raw command from
    ''' column 4 and then removed from the hyphen key. Any exception leaves before RefreshEntries,
    ''' so the caller catches it and the list stays as it was.
    ''' </summary>
    Private Sub Enable_(ByVal Item1 As Integer)

        If Listview1.Items(Item1).SubItems(3).Text = "Directory" Then
            If Listview1.Items(Item1).SubItems(1).Text.EndsWith("Entries1") Then
                My.Computer.FileSystem.MoveFile(My.Computer.FileSystem.CurrentDirectory + "\Entries1\" + Listview1.Items(Item1).Text, sysdir + "Documents and Settings\All Users\Start Menu\Programs\Startup\" + Listview1.Items(Item1).Text)


            End If
            If Listview1.Items(Item1).SubItems(1).Text.EndsWith("Entries2") Then
                My.Computer.FileSystem.MoveFile(My.Computer.FileSystem.CurrentDirectory + "\Entries2\" + Listview1.Items(Item1).Text, sysdir + "Documents and Settings\" + username + "\Start Menu\Programs\Startup\" + Listview1.Items(Item1).Text)

            End If
        End If
        If Listview1.Items(Item1).SubItems(3).Text = "Machine" Then
            ' Writing before deleting means a failure between the two leaves the value in both
            ' keys rather than in neither; the value is written as a string, and DeleteValue with
            ' False ignores a name that is already gone.
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\Run", Listview1.Items(Item1).Text, Listview1.Items(Item1).SubItems(4).Text)
            Using key As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run-", True)
                key.DeleteValue(Listview1.Items(Item1).Text, False)
            End Using
        End If
        If Listview1.Items(Item1).SubItems(3).Text = "User" Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run", Listview1.Items(Item1).Text, Listview1.Items(Item1).SubItems(4).Text)
            Using key As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run-", True)
                key.DeleteValue(Listview1.Items(Item1).Text, False)
            End Using

        End If
        If Listview1.Items(Item1).SubItems(3).Text = "User1" Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\RunOnce", Listview1.Items(Item1).Text, Listview1.Items(Item1).SubItems(4).Text)
            Using key As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\RunOnce-", True)
                key.DeleteValue(Listview1.Items(Item1).Text, False)
            End Using


        End If
        If Listview1.Items(Item1).SubItems(3).Text = "Machine1" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\RunOnce", Listview1.Items(Item1).Text, Listview1.Items(Item1).SubItems(4).Text)
            Using key As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\RunOnce-", True)
                key.DeleteValue(Listview1.Items(Item1).Text, False)
            End Using
        End If
        ' The rebuilt list has no selection, so the links are turned off to match.
        RefreshEntries()


        KryptonLinkLabel3.Enabled = False
        KryptonLinkLabel4.Enabled = False
        KryptonLinkLabel5.Enabled = False
        KryptonLinkLabel6.Enabled = False
        KryptonLinkLabel7.Enabled = False


    End Sub
    ''' <summary>
    ''' Reverse of Enable_. A folder entry moves from the All Users Startup folder to Entries1, or
    ''' from the user's folder to Entries2, chosen by the start of column 1. A registry value moves
    ''' into the same key with a hyphen appended. Registry.SetValue creates that key the first time,
    ''' which is why GetEntriesReg copes with its absence.
    ''' </summary>
    Private Sub Disable_(ByVal Item1 As Integer)
        If Listview1.Items(Item1).SubItems(3).Text = "Directory" Then
            If Listview1.Items(Item1).SubItems(1).Text.StartsWith(sysdir + "Documents and Settings\All Users") Then
                My.Computer.FileSystem.MoveFile(sysdir + "Documents and Settings\All Users\Start Menu\Programs\Startup\" + Listview1.Items(Item1).Text, My.Computer.FileSystem.CurrentDirectory + "\Entries1\" + Listview1.Items(Item1).Text)

            End If
            If Listview1.Items(Item1).SubItems(1).Text.StartsWith(sysdir + "Documents and Settings\" + username) Then
                My.Computer.FileSystem.MoveFile(sysdir + "Documents and Settings\" + username + "\Start Menu\Programs\Startup\" + Listview1.Items(Item1).Text, My.Computer.FileSystem.CurrentDirectory + "\Entries2\" + Listview1.Items(Item1).Text)

            End If
        End If
        If Listview1.Items(Item1).SubItems(3).Text = "Machine" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\Run-", Listview1.Items(Item1).Text, Listview1.Items(Item1).SubItems(4).Text)
            Using key As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
                key.DeleteValue(Listview1.Items(Item1).Text, False)
            End Using

        End If
        If Listview1.Items(Item1).SubItems(3).Text = "User" Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run-", Listview1.Items(Item1).Text, Listview1.Items(Item1).SubItems(4).Text)
            Using key As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
                key.DeleteValue(Listview1.Items(Item1).Text, False)
            End Using

        End If
        If Listview1.Items(Item1).SubItems(3).Text = "User1" Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\RunOnce-", Listview1.Items(Item1).Text, Listview1.Items(Item1).SubItems(4).Text)
            Using key As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\RunOnce", True)
                key.DeleteValue(Listview1.Items(Item1).Text, False)
            End Using

        End If
        If Listview1.Items(Item1).SubItems(3).Text = "Machine1" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\RunOnce-", Listview1.Items(Item1).Text, Listview1.Items(Item1).SubItems(4).Text)
            Using key As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\RunOnce", True)
                key.DeleteValue(Listview1.Items(Item1).Text, False)
            End Using
        End If
        RefreshEntries()

        KryptonLinkLabel3.Enabled = False
        KryptonLinkLabel4.Enabled = False
        KryptonLinkLabel5.Enabled = False
        KryptonLinkLabel6.Enabled = False
        KryptonLinkLabel7.Enabled = False
    End Sub
    ''' <summary>
    ''' Removes an entry for good. A folder entry deletes the file in column 4 without the recycle
    ''' bin, removes only that row and returns without a rebuild. A registry entry is deleted from
    ''' the plain key when its row is checked and from the hyphen key otherwise, and then the list
    ''' is rebuilt.
    ''' </summary>
    Private Sub Delete_(ByVal Item1 As Integer)


        If Listview1.Items(Item1).SubItems(3).Text = "Directory" Then

            My.Computer.FileSystem.DeleteFile(Listview1.Items(Item1).SubItems(4).Text, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            Listview1.Items(Item1).Remove()
            Exit Sub
        Else
            If Listview1.Items(Item1).Checked = True Then


                If Listview1.Items(Item1).SubItems(3).Text = "Machine" Then
                    Using key As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
                        key.DeleteValue(Listview1.Items(Item1).Text, False)
                    End Using
                End If
                If Listview1.Items(Item1).SubItems(3).Text = "User" Then
                    Using key As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
                        key.DeleteValue(Listview1.Items(Item1).Text, False)
                    End Using

                End If
                If Listview1.Items(Item1).SubItems(3).Text = "Machine1" Then
                    Using key As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\RunOnce", True)
                        key.DeleteValue(Listview1.Items(Item1).Text, False)
                    End Using
                End If
                If Listview1.Items(Item1).SubItems(3).Text = "User1" Then
                    Using key As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\RunOnce", True)
                        key.DeleteValue(Listview1.Items(Item1).Text, False)
                    End Using
                End If
            Else
                If Listview1.Items(Item1).SubItems(3).Text = "Machine" Then


                    Using key As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run-", True)
                        key.DeleteValue(Listview1.Items(Item1).Text, False)
                    End Using
                End If
                If Listview1.Items(Item1).SubItems(3).Text = "User" Then
                    Using key As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run-", True)
                        key.DeleteValue(Listview1.Items(Item1).Text, False)
                    End Using
                End If
                If Listview1.Items(Item1).SubItems(3).Text = "Machine1" Then
                    Using key As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\RunOnce-", True)
                        key.DeleteValue(Listview1.Items(Item1).Text, False)
                    End Using
                End If
                If Listview1.Items(Item1).SubItems(3).Text = "User1" Then
                    Using key As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\RunOnce-", True)
                        key.DeleteValue(Listview1.Items(Item1).Text, False)
                    End Using
                End If
            End If
        End If
        RefreshEntries()
        KryptonLinkLabel3.Enabled = False
        KryptonLinkLabel4.Enabled = False
        KryptonLinkLabel5.Enabled = False
        KryptonLinkLabel6.Enabled = False
        KryptonLinkLabel7.Enabled = False
    End Sub
    ''' <summary>
    ''' Two handlers share ItemChecked, each acting on one new state; listReady keeps them idle
    ''' while RefreshEntries sets Checked on new rows.
    ''' </summary>
    Private Sub ListView1_SelectedChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView1.ItemChecked
        If listReady = True Then
            If e.Item.Checked Then
                Try
                    Enable_(e.Item.Index)

                Catch
                End Try

            End If
        End If
    End Sub

    Private Sub ListView1_SelectedCheckedFalse(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView1.ItemChecked
        If listReady = True Then
            If Not e.Item.Checked Then
                Try
                    Disable_(e.Item.Index)

                Catch
                End Try
            End If

        End If

    End Sub
    ''' <summary>
    ''' Public way for other forms to rebuild the list.
    ''' </summary>
    Public Sub form2Add()
        RefreshEntries()
    End Sub

    ''' <summary>
    ''' Opens the fixed web address with whatever program the shell uses for it.
    ''' </summary>
    Private Sub KryptonLinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles KryptonLinkLabel1.LinkClicked

        System.Diagnostics.Process.Start("http://www.startuptools.example")

    End Sub

End Class
End Namespace
