Imports System.Xml

''' <summary>
''' AddNew, reached as the user reaches it, through the main window's "Add new entry"
''' link and its file dialog.
''' </summary>
Module AddNewTests
    ''' <summary>
    ''' The file answer is queued before the link is clicked because the link opens the modal file
    ''' dialog and Dialogs hands each new dialog the next queued answer. Single throws unless
    ''' exactly one AddNew is open, so a form left open by an earlier step makes this call fail.
    ''' </summary>
    Private Function OpenAddNew(ByVal file As String) As MzStartUpManager.AddNew
        ChooseFile(file)
        Link("KryptonLinkLabel8")
        Return Application.OpenForms.OfType(Of MzStartUpManager.AddNew)().Single()
    End Function

    ''' <summary>
    ''' The language file is loaded from disk on every call, so Opens can move it away and later
    ''' calls still read it once it is back. A tag the file lacks gives Nothing from
    ''' SelectSingleNode, and reading InnerText then throws, which fails the test.
    ''' </summary>
    Private Function Text(ByVal tag As String) As String
        Dim language As New XmlDocument
        language.Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Languages", "English.xml"))
        Return language.SelectSingleNode("MzUltimateTools/MzStartUpManager/" & tag).InnerText
    End Function

    ''' <summary>
    ''' Fills AddNew and clicks "Add Now!", answering each message box that follows with OK.
    ''' </summary>
    Private Sub Add(ByVal form As MzStartUpManager.AddNew, ByVal file As String, ByVal name As String, ByVal location As Integer, ByVal key As Integer, ByVal messages As Integer)
        Find(Of TextBox)(form, "KryptonTextBox1").Text = file
        Find(Of TextBox)(form, "KryptonTextBox3").Text = name
        Find(Of ComboBox)(form, "ComboBox1").SelectedIndex = location
        Find(Of ComboBox)(form, "ComboBox2").SelectedIndex = key
        ' The replies are queued before the click because the click shows the message boxes
        ' modally. The count must match the boxes the flow opens: a spare reply would be taken by
        ' some later dialog, and a box with none is just closed.
        For answer As Integer = 1 To messages
            Reply("OK")
        Next
        Click(Find(Of Button)(form, "KryptonButton1"))
    End Sub

    Sub Opens()
        Dim form As MzStartUpManager.AddNew = OpenAddNew(Tool)
        Try
            Check(Messages.Last() = "Select file...", "the file dialog asks for the file")
            Check(form.Text = Text("addn") AndAlso Find(Of Control)(form, "KryptonLabel1").Text = Text("file") AndAlso Find(Of Control)(form, "KryptonLabel4").Text = Text("desr") AndAlso
                  Find(Of Control)(form, "KryptonLabel3").Text = Text("strl") AndAlso Find(Of Control)(form, "KryptonButton1").Text = Text("addw") AndAlso Find(Of Control)(form, "KryptonButton2").Text = Text("brws"), "the texts of the language file")
            ' "tool" is tool.sh without its extension.
            Check(Find(Of TextBox)(form, "KryptonTextBox1").Text = Win(Tool) AndAlso Find(Of TextBox)(form, "KryptonTextBox3").Text = "tool", "the path and the name without its extension")
            Dim locations As ComboBox = Find(Of ComboBox)(form, "ComboBox1"), keys As ComboBox = Find(Of ComboBox)(form, "ComboBox2")
            Check(locations.Items.Cast(Of String)().SequenceEqual({Text("curu"), Text("allu")}), "current user and all users")
            ' The ninth item, index 8, is the Startup folder choice that AddsShortcuts selects
            ' with key 8. The box's text shows the Run key, which is the key preselected when the
            ' form opens.
            Check(keys.Items.Count = 9 AndAlso keys.Text = "SOFTWARE\Microsoft\Windows\CurrentVersion\Run" AndAlso keys.Items(8) = StartupFolder(False), "eight keys and the user's Startup folder")
            ' Choosing all users must rebuild the ninth item as the All Users Startup folder while
            ' the count stays at nine.
            locations.SelectedIndex = 1
            Check(keys.Items.Count = 9 AndAlso keys.Items(8) = StartupFolder(True), "all users get the All Users Startup folder")
        Finally
            form.Close()
        End Try
        Dim language As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Languages", "English.xml")
        ' The Finally block moves the file back so that Text and every later test can load it
        ' again.
        File.Move(language, language & ".away")
        Try
            form = OpenAddNew(Tool)
            Check(Messages.Last() = "Error, loading language." AndAlso Find(Of ComboBox)(form, "ComboBox1").Items.Count = 2 AndAlso Find(Of ComboBox)(form, "ComboBox2").Items.Count = 9, "without its language file AddNew says so and still opens with its lists")
            form.Close()
        Finally
            File.Move(language & ".away", language)
        End Try
    End Sub

    ''' <summary>
    ''' The path is the one the file dialog gave; the list reads a command up to its first "/".
    ''' </summary>
    Sub AddsValues()
        ' Location 0 is the current user, checked in HKCU, and location 1 is all users, checked in
        ' HKLM. Key 5 is expected under RunOnce and key 0 under Run; for example, ("Added Once",
        ' CurrentUser, 0, 5) must appear under HKCU RunOnce.
        For Each entry As (Name As String, Hive As RegistryKey, Location As Integer, Key As Integer) In {("Added Run", Registry.CurrentUser, 0, 0), ("Added Once", Registry.CurrentUser, 0, 5), ("Added Machine", Registry.LocalMachine, 1, 0)}
            Dim form As MzStartUpManager.AddNew = OpenAddNew(Tool)
            Add(form, Find(Of TextBox)(form, "KryptonTextBox1").Text, entry.Name, entry.Location, entry.Key, 1)
            Check(Value(entry.Hive, If(entry.Key = 5, "RunOnce", "Run"), entry.Name) = Win(Tool), entry.Name & " is in the registry")
            Check(Messages.Last() = Text("lnga") AndAlso form.IsDisposed, "the message, and the dialog closes")
            Check(Row(entry.Name) IsNot Nothing, "the list shows " & entry.Name)
        Next
    End Sub

    Sub AddsShortcuts()
        For Each entry As (Name As String, Location As Integer) In {("Added Link", 0), ("Added Common", 1)}
            ' The folder is created first because WshShortcut.Save writes the file at its path and
            ' fails where the folder is missing.
            Directory.CreateDirectory(StartupFolder(entry.Location = 1))
            Add(OpenAddNew(Tool), Tool, entry.Name, entry.Location, 8, 1)
            Dim shortcut As String = Path.Combine(StartupFolder(entry.Location = 1), entry.Name & ".lnk")
            Check(File.Exists(shortcut) AndAlso File.ReadAllLines(shortcut).Contains("TargetPath=" & Tool), entry.Name & " shortcut to the file")
            Check(Row(entry.Name & ".lnk") IsNot Nothing, "the list shows " & entry.Name)
        Next
    End Sub

    Sub Checks()
        Dim form As MzStartUpManager.AddNew = OpenAddNew(Tool)
        Try
            ' After an error the form stays open, so the same form is refilled for each case. Each
            ' call queues one reply, for that case's error box.
            Add(form, "", "No Path", 0, 0, 1)
            Check(Messages.Last() = Text("lera") AndAlso Value(Registry.CurrentUser, "Run", "No Path") Is Nothing, "an empty path adds nothing")
            Add(form, Tool, "", 0, 0, 1)
            Check(Messages.Last() = Text("lera") AndAlso Not form.IsDisposed, "an empty name adds nothing")
            Dim missing As String = Path.Combine(Root, "missing.sh")
            ' Cancel is queued on its own because the missing-file question is the only box this
            ' case opens, so Add queues nothing more.
            Reply("Cancel")
            Add(form, missing, "Missing", 0, 0, 0)
            Check(Messages.Last() = Text("lerb") AndAlso Value(Registry.CurrentUser, "Run", "Missing") Is Nothing, "Cancel on a missing file adds nothing")
            For Each location As Integer In {0, 1}
                Dim folder As String = StartupFolder(location = 1)
                Directory.CreateDirectory(folder)
                ' The folder is created before it is moved so that Move always has something to
                ' move. With it gone, location 0 must give "lerc" and location 1 "lerd". The
                ' Finally block puts the folder back for AddsShortcuts and later tests.
                Directory.Move(folder, folder & ".away")
                Try
                    Add(form, Tool, "No Folder", location, 8, 1)
                    Check(Messages.Last() = Text(If(location = 0, "lerc", "lerd")) AndAlso Not form.IsDisposed, "a missing Startup folder gives its message")
                Finally
                    Directory.Move(folder & ".away", folder)
                End Try
            Next
            ' Two replies: OK for the missing-file question, then OK for the success message that
            ' closes the form. The value stored is the path exactly as typed.
            Add(form, missing, "Missing", 0, 0, 2)
            Check(Value(Registry.CurrentUser, "Run", "Missing") = missing AndAlso form.IsDisposed, "OK on a missing file adds it")
        Finally
            form.Close()
        End Try
    End Sub

    Sub Browse()
        Dim form As MzStartUpManager.AddNew = OpenAddNew(Tool)
        ' The program's own assembly is used as a second file that is certain to exist.
        Dim other As String = GetType(MzStartUpManager.Main).Assembly.Location
        ChooseFile(other)
        ' The ChooseFile answer goes to the file dialog that Browse opens. The AddNew found
        ' afterwards is a new instance, not the form that was clicked.
        Click(Find(Of Button)(form, "KryptonButton2"))
        Dim again As MzStartUpManager.AddNew = Application.OpenForms.OfType(Of MzStartUpManager.AddNew)().Single()
        Check(form.IsDisposed AndAlso Messages.Last() = "Select file...", "AddNew closes and the file dialog opens")
        Check(Find(Of TextBox)(again, "KryptonTextBox1").Text = Win(other), "the new path is in AddNew")
        again.Close()
    End Sub
End Module
