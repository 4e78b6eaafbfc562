Imports System.Reflection

''' <summary>
''' The main window from the program's start: the list and each action on a row.
''' </summary>
Module MainWindowTests
    ''' <summary>
    ''' A script that leaves a marker file beside itself when it runs.
    ''' </summary>
    Friend Tool As String

    ''' <summary>
    ''' These libc calls let OpenFolder point descriptor 1, standard output, at a file and restore
    ''' it afterwards.
    ''' </summary>
    Private Declare Function dup Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function dup2 Lib "libc" (ByVal fd As Integer, ByVal fd2 As Integer) As Integer
    Private Declare Function open Lib "libc" (ByVal path As String, ByVal flags As Integer, ByVal mode As Integer) As Integer
    Private Declare Function close Lib "libc" (ByVal fd As Integer) As Integer

    ''' <summary>
    ''' BeforeStart runs before the program's entry point, so the program's first listing already
    ''' holds StartTool. Start depends on that.
    ''' </summary>
    Sub BeforeStart()
        Tool = Path.Combine(Root, "tools", "tool.sh")
        Directory.CreateDirectory(Path.GetDirectoryName(Tool))
        ' The script touches a marker at the path of the original tool.sh, quoted so that paths
        ' with spaces work. Copies placed elsewhere therefore still create that same
        ' "tool.sh.ran".
        File.WriteAllText(Tool, "#!/bin/sh" & vbLf & "touch """ & Tool & ".ran""" & vbLf)
        ' WaitForExit makes sure the script is executable before any test runs it.
        Process.Start("chmod", "+x """ & Tool & """").WaitForExit()
        Put(Registry.CurrentUser, "Run", "StartTool", Win(Tool))
    End Sub

    Sub Start()
        Dim rows As ListViewItem() = List().Items.Cast(Of ListViewItem)().ToArray()
        ' The row's sub-items are read by index: 2 is the path, 3 the source tag and 4 the stored
        ' command.
        Check(rows.Length = 1 AndAlso rows(0).Text = "StartTool" AndAlso rows(0).Checked, "one ticked row for the value")
        Check(rows(0).SubItems(2).Text = Tool AndAlso rows(0).SubItems(3).Text = "User" AndAlso rows(0).SubItems(4).Text = Win(Tool), "the row's path, source and command")
        ' Link 8 is absent from this list because it opens AddNew, which AddNewTests use with no
        ' row selected.
        For Each number As Integer In {3, 4, 5, 6, 7, 9}
            Check(Not Find(Of Control)(MainWindow, "KryptonLinkLabel" & number).Enabled, "action link " & number & " starts off")
        Next
    End Sub

    Sub ListsEverySource()
        Dim expected As New List(Of (Name As String, Tag As String, Ticked As Boolean))
        For Each hive As (Key As RegistryKey, Tag As String) In {(Registry.CurrentUser, "User"), (Registry.LocalMachine, "Machine")}
            For Each key As String In {"Run", "Run-", "RunOnce", "RunOnce-"}
                Dim name As String = "List " & hive.Tag & " " & key
                Put(hive.Key, key, name, Win(Tool))
                ' The expected tag is "User" or "Machine", with "1" added for the RunOnce keys. A
                ' key ending in "-" is expected unticked; for example, HKLM RunOnce- gives tag
                ' "Machine1", unticked.
                expected.Add((name, hive.Tag & If(key.StartsWith("RunOnce"), "1", ""), Not key.EndsWith("-")))
            Next
        Next
        ' Files in either Startup folder are expected ticked. Files in Entries1 and Entries2 under
        ' the work folder are expected unticked. All four rows carry the tag "Directory".
        For Each folder As (Path As String, Name As String, Ticked As Boolean) In {(StartupFolder(True), "common.sh", True), (StartupFolder(False), "user.sh", True),
                            (Path.Combine(Root, "work", "Entries1"), "entries1.sh", False), (Path.Combine(Root, "work", "Entries2"), "entries2.sh", False)}
            Directory.CreateDirectory(folder.Path)
            File.Copy(Tool, Path.Combine(folder.Path, folder.Name))
            expected.Add((folder.Name, "Directory", folder.Ticked))
        Next
        Refresh()
        For Each entry In expected
            Dim item As ListViewItem = Row(entry.Name)
            Check(item IsNot Nothing AndAlso item.SubItems(3).Text = entry.Tag AndAlso item.Checked = entry.Ticked, "row " & entry.Name)
        Next
    End Sub

    Sub DetailsFollowSelection()
        ' The program's own assembly is used so that the product name and a 32 px icon are known
        ' in advance.
        Put(Registry.CurrentUser, "Run", "Details On", Win(GetType(MzStartUpManager.Main).Assembly.Location))
        Put(Registry.CurrentUser, "Run-", "Details Off", Win(Tool))
        Menu("Refresh")
        Pick("Details On")
        Dim details As ListBox = Find(Of ListBox)(MainWindow, "KryptonListBox1")
        Check(details.Items.Count = 4 AndAlso details.Items(0).ToString().EndsWith("MzStartUpManager"), "the product name of the selected file")
        Dim icon As Image = Find(Of PictureBox)(MainWindow, "PictureBox1").Image
        Check(icon IsNot Nothing AndAlso icon.Width = 32, "the file's 32 px icon")
        Check(Not Find(Of Control)(MainWindow, "KryptonLinkLabel3").Enabled AndAlso Find(Of Control)(MainWindow, "KryptonLinkLabel4").Enabled, "a ticked row offers Disable")
        Row("Details Off").Selected = True
        ' OnKeyUp is protected, so reflection raises it the way a released Down key would. The
        ' links must then follow the newly selected unticked row.
        GetType(Control).GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(List(), {New KeyEventArgs(Keys.Down)})
        Check(Find(Of Control)(MainWindow, "KryptonLinkLabel3").Enabled AndAlso Not Find(Of Control)(MainWindow, "KryptonLinkLabel4").Enabled, "an unticked row offers Enable")
    End Sub

    Sub EnableDisableValues()
        ' Each value is switched by a different route: the links (3 enables, 4 disables), the
        ' context menu, or the row's tick. Disable runs first, because the value starts under its
        ' live key.
        For Each entry As (Hive As RegistryKey, Key As String, Way As String) In {(Registry.CurrentUser, "Run", "link"), (Registry.LocalMachine, "Run", "menu"),
                           (Registry.CurrentUser, "RunOnce", "tick"), (Registry.LocalMachine, "RunOnce", "link")}
            ' Adding the hive's name keeps the names apart across HKCU and HKLM.
            Dim name As String = "Switch " & entry.Hive.Name & " " & entry.Key
            Put(entry.Hive, entry.Key, name, Win(Tool))
            Refresh()
            For Each enable As Boolean In {False, True}
                Select Case entry.Way
                    Case "link"
                        Pick(name)
                        Link(If(enable, "KryptonLinkLabel3", "KryptonLinkLabel4"))
                    Case "menu"
                        Pick(name)
                        Menu(If(enable, "Enable", "Disable"))
                    Case Else
                        Row(name).Checked = enable
                End Select
                Dim live As Object = Value(entry.Hive, entry.Key, name), off As Object = Value(entry.Hive, entry.Key & "-", name)
                ' A disabled value must be under Key & "-" only, and an enabled value under the
                ' live key only. Value gives Nothing where the value is missing.
                Check(If(enable, live, off) = Win(Tool) AndAlso If(enable, off, live) Is Nothing, name & If(enable, " enabled", " disabled") & " by " & entry.Way)
                Check(Row(name).Checked = enable, name & " row tick")
            Next
        Next
        ' The menu's Enable with no row selected must leave the list and window unchanged.
        MenuWithNoRow("Enable")
    End Sub

    Sub EnableDisableFiles()
        ' Entries1 pairs with the common Startup folder and Entries2 with the user's. Disabling a
        ' file must move it to work\EntriesN, and enabling must move it back. Both folders exist
        ' because ListsEverySource created them.
        For Each entry As (Folder As String, Common As Boolean, Way As String) In {("Entries1", True, "link"), ("Entries2", False, "tick")}
            Dim name As String = "moved " & entry.Folder & ".sh"
            Dim started As String = Path.Combine(StartupFolder(entry.Common), name), stopped As String = Path.Combine(Root, "work", entry.Folder, name)
            File.Copy(Tool, started)
            Refresh()
            For Each enable As Boolean In {False, True}
                If entry.Way = "link" Then
                    Pick(name)
                    Link(If(enable, "KryptonLinkLabel3", "KryptonLinkLabel4"))
                Else
                    Row(name).Checked = enable
                End If
                Check(File.Exists(If(enable, started, stopped)) AndAlso Not File.Exists(If(enable, stopped, started)), name & " moved to " & If(enable, "its Startup folder", entry.Folder))
                Check(Row(name).Checked = enable, name & " row tick")
            Next
        Next
    End Sub

    Sub Delete()
        Put(Registry.CurrentUser, "Run-", "Asked", Win(Tool))
        Refresh()
        Pick("Asked")
        ' Cancel is queued before the link because the link asks for confirmation. The menu's
        ' Delete below queues no reply.
        Reply("Cancel")
        Link("KryptonLinkLabel5")
        Check(Value(Registry.CurrentUser, "Run-", "Asked") IsNot Nothing AndAlso Row("Asked") IsNot Nothing, "Cancel keeps the value")
        Pick("Asked")
        Reply("OK")
        Link("KryptonLinkLabel5")
        ' The expected question matches the program's text word for word, spelling included.
        Check(Messages.Last() = "Are you sure you want to delete this entrie?", "the link asks first")
        Check(Value(Registry.CurrentUser, "Run-", "Asked") Is Nothing AndAlso Row("Asked") Is Nothing, "OK deletes the value")
        For Each hive As RegistryKey In {Registry.CurrentUser, Registry.LocalMachine}
            For Each key As String In {"Run", "Run-", "RunOnce", "RunOnce-"}
                Dim name As String = "Gone " & hive.Name & " " & key
                Put(hive, key, name, Win(Tool))
                Refresh()
                Pick(name)
                Menu("Delete")
                Check(Value(hive, key, name) Is Nothing AndAlso Row(name) Is Nothing, name & " deleted")
            Next
        Next
        For Each entry As (Folder As String, Way As String) In {(Path.Combine(Root, "work", "Entries2"), "link"), (StartupFolder(False), "menu")}
            Dim name As String = "gone by " & entry.Way & ".sh"
            File.Copy(Tool, Path.Combine(entry.Folder, name))
            Refresh()
            Pick(name)
            If entry.Way = "link" Then
                Reply("OK")
                Link("KryptonLinkLabel5")
            Else
                Menu("Delete")
            End If
            ' The window must still be open after a file is deleted.
            Check(Not File.Exists(Path.Combine(entry.Folder, name)) AndAlso Row(name) Is Nothing AndAlso Not MainWindow.IsDisposed, name & " deleted")
        Next
        MenuWithNoRow("Delete")
    End Sub

    ''' <summary>
    ''' The row count is taken after the selection is cleared. It must not change, and the window
    ''' must stay open.
    ''' </summary>
    Private Sub MenuWithNoRow(ByVal text As String)
        List().SelectedItems.Clear()
        Dim rows As Integer = List().Items.Count
        Menu(text)
        Check(List().Items.Count = rows AndAlso Not MainWindow.IsDisposed, "the menu's " & text & " with no row selected does nothing")
    End Sub

    ''' <summary>
    ''' A command's switches, after "/" or "-", and a quoted path's arguments are left out of the
    ''' path that runs; %systemroot% is the Windows folder on the system drive.
    ''' </summary>
    Sub RunProgram()
        ' The system32 folder sits under Root\drive, which RunInFreshRoot sets as SystemDrive, so
        ' %systemroot%\system32\tool.sh resolves to a copy placed there. The "my-tools" folder
        ' puts a dash inside the path itself, before the " -q" switch.
        Dim system32 As String = Path.Combine(Root, "drive", "Windows", "system32"), dashed As String = Path.Combine(Root, "my-tools")
        For Each folder As String In {system32, dashed}
            Directory.CreateDirectory(folder)
            ' Each copy touches the original tool's marker, so one WaitFor condition serves every
            ' entry.
            File.Copy(Tool, Path.Combine(folder, "tool.sh"))
        Next
        ' "Runner" appears twice, once run by the link and once by the menu; Put writes the same
        ' value again.
        For Each entry As (Name As String, Command As String, Way As String) In {("Runner", Win(Tool), "link"), ("Runner", Win(Tool), "menu"), ("Slash Switch", Win(Tool) & " /s", "link"), ("Dash Switch", Win(Tool) & " -q", "link"),
                           ("Dash Folder", Win(Path.Combine(dashed, "tool.sh")) & " -q", "link"), ("Quoted Argument", """" & Win(Tool) & """ ""log.txt""", "link"), ("System Root", "%systemroot%\system32\tool.sh", "link")}
            Put(Registry.CurrentUser, "Run", entry.Name, entry.Command)
            Refresh()
            ' The old marker is removed so that an earlier run cannot satisfy the wait.
            File.Delete(Tool & ".ran")
            Pick(entry.Name)
            If entry.Way = "link" Then Link("KryptonLinkLabel6") Else Menu("Run")
            WaitFor(Function() File.Exists(Tool & ".ran"), entry.Name & " to run by " & entry.Way)
        Next
    End Sub

    ''' <summary>
    ''' The explorer stand-in prints the folder it is given on the standard output it inherits, so
    ''' that output goes to a file while the folder is opened by the link and by the menu.
    ''' </summary>
    Sub OpenFolder()
        Dim captured As String = Path.Combine(Root, "explorer.txt")
        ' dup saves the current standard output so it can be restored. dup2 then makes the capture
        ' file descriptor 1, which the explorer process started by the program inherits.
        Dim saved As Integer = dup(1), file As Integer = open(captured, &H241, &O644)
        dup2(file, 1)
        Try
            Pick("StartTool")
            Link("KryptonLinkLabel7")
            Menu("Open folder")
            ' The folder must appear twice in the file: once for the link and once for the menu.
            WaitFor(Function() IO.File.ReadAllLines(captured).Count(Function(line) line = Path.GetDirectoryName(Tool)) = 2, "explorer to get the folder twice")
        Finally
            ' Descriptor 1 is restored before the saved and file descriptors are closed, so the
            ' console works again for the PASS and FAIL lines.
            dup2(saved, 1)
            close(file)
            close(saved)
        End Try
    End Sub
End Module
