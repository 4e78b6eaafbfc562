Imports System.Reflection

''' <summary>
''' The main window as a user reaches it: its controls by name, clicks on enabled controls only,
''' the rows of its list and its context menu; and the registry keys it reads.
''' </summary>
Module Window
    Friend Const CurrentVersion As String = "Software\Microsoft\Windows\CurrentVersion\"

    Friend Function Find(Of T As Control)(ByVal owner As Control, ByVal name As String) As T
        Return DirectCast(owner.Controls.Find(name, True).Single(), T)
    End Function

    Friend Function List() As ListView
        Return Find(Of ListView)(MainWindow, "ListView1")
    End Function

    Friend Function Row(ByVal name As String) As ListViewItem
        Return List().Items.Cast(Of ListViewItem)().SingleOrDefault(Function(item) item.Text = name)
    End Function

    Friend Sub Click(ByVal target As Control)
        Check(target.Enabled, target.Name & " is off")
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {EventArgs.Empty})
    End Sub

    Friend Sub Link(ByVal name As String)
        Click(Find(Of Control)(MainWindow, name))
    End Sub

    Friend Sub Refresh()
        Link("KryptonLinkLabel2")
    End Sub

    ''' <summary>
    ''' Selects the row by a click on the list.
    ''' </summary>
    Friend Sub Pick(ByVal name As String)
        Dim item As ListViewItem = Row(name)
        Check(item IsNot Nothing, "no row " & name)
        item.Selected = True
        item.Focused = True
        Click(List())
    End Sub

    ''' <summary>
    ''' Opens the list's context menu and clicks the item with that text.
    ''' </summary>
    Friend Sub Menu(ByVal text As String)
        Dim strip As ContextMenuStrip = List().ContextMenuStrip
        strip.Show(List(), New Point(20, 40))
        Dim item As ToolStripItem = strip.Items.OfType(Of ToolStripMenuItem)().SingleOrDefault(Function(i) i.Text = text)
        Check(item IsNot Nothing, "no menu item " & text)
        item.PerformClick()
        strip.Close()
    End Sub

    ''' <summary>
    ''' A path written the Windows way, as the registry holds it; Mono (MONO_IOMAP) reads it.
    ''' </summary>
    Friend Function Win(ByVal file As String) As String
        Return file.Replace("/", "\")
    End Function

    Friend Sub Put(ByVal hive As RegistryKey, ByVal key As String, ByVal name As String, ByVal value As String)
        Using opened As RegistryKey = hive.CreateSubKey(CurrentVersion & key)
            opened.SetValue(name, value)
        End Using
    End Sub

    Friend Function Value(ByVal hive As RegistryKey, ByVal key As String, ByVal name As String) As Object
        Using opened As RegistryKey = hive.OpenSubKey(CurrentVersion & key)
            Return If(opened Is Nothing, Nothing, opened.GetValue(name))
        End Using
    End Function

    ''' <summary>
    ''' The user's or the All Users Startup folder, as the main window holds it.
    ''' </summary>
    Friend Function StartupFolder(ByVal common As Boolean) As String
        Dim name As String = If(common, "start_common", "start_user")
        Return CStr(MainWindow.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(MainWindow))
    End Function
End Module
