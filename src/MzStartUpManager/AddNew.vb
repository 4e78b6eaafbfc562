' Implements the dialog that registers a program to start automatically, either as a named value
' under a chosen Run-style registry key or as a .lnk shortcut in a folder. On load it applies
' translated strings from an XML language file, prefills the entry name from the chosen file path
' and fills both combo boxes. The scope combo decides whether registry writes go to
' HKEY_CURRENT_USER or HKEY_LOCAL_MACHINE, and which folder entry ends the key list. Confirming
' validates the inputs, writes the entry, closes the form and then calls Main.form2Add.
Imports Microsoft.Win32
Imports System.Xml
Namespace MzStartUpManager
Public Class AddNew
#Region "Language Vars"
    ''' <summary>
    ''' These defaults stay in use when the language file fails to load; Translation runs before
    ''' Load_ inserts them into ComboBox1.
    ''' </summary>
    Private Lang_All_Users As String = "All users"
    Private Lang_Current_Users As String = "Current user"
    Private Lang_Added As String
    ''' <summary>
    ''' Slots 1 to 4 hold the texts for the empty-field error, the missing-file prompt and the two
    ''' shortcut failures.
    ''' </summary>
    Private Lang_(4) As String
#End Region
    Private xmlDoc As New XmlDocument
    Private Sub Load_() Handles MyBase.Load
        'load language:
        Translation(Main.Language)
        ' The entry name defaults to the file name without its extension, so C:\Tools\app.exe
        ' gives app; a name with no extension is used unchanged.
        Dim extension As String = My.Computer.FileSystem.GetFileInfo(KryptonTextBox1.Text).Extension
        If extension = "" Then
            KryptonTextBox3.Text = My.Computer.FileSystem.GetFileInfo(KryptonTextBox1.Text).Name
        Else
            KryptonTextBox3.Text = IO.Path.GetFileNameWithoutExtension(My.Computer.FileSystem.GetFileInfo(KryptonTextBox1.Text).Name)
        End If
        ComboBox1.Items.Insert(0, Lang_Current_Users)
        ComboBox1.Items.Insert(1, Lang_All_Users)
        ' Moving from no selection to index 0 may already raise SelectedIndexChanged and fill
        ' ComboBox2; the explicit call below fills it either way.
        ComboBox1.SelectedIndex = 0
        Users_ComboBox1()
        ComboBox2.SelectedIndex = 0
    End Sub
    Private Sub Users_ComboBox1() Handles ComboBox1.SelectedIndexChanged
        ComboBox2.Items.Clear()
        ComboBox2.Items.Insert(0, "SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
        ComboBox2.Items.Insert(1, "SOFTWARE\Microsoft\Windows\CurrentVersion\RunEx")
        ComboBox2.Items.Insert(2, "SOFTWARE\Microsoft\Windows\CurrentVersion\RunOnce\Setup")
        ComboBox2.Items.Insert(3, "SOFTWARE\Microsoft\Windows\CurrentVersion\RunServices")
        ComboBox2.Items.Insert(4, "SOFTWARE\Microsoft\Windows\CurrentVersion\Policies\Explorer\Run")
        ComboBox2.Items.Insert(5, "SOFTWARE\Microsoft\Windows\CurrentVersion\RunOnce")
        ComboBox2.Items.Insert(6, "SOFTWARE\Microsoft\Windows\CurrentVersion\RunOnceEx")
        ComboBox2.Items.Insert(7, "SOFTWARE\Microsoft\Windows\CurrentVersion\RunServicesOnce")
        ' Index 8 is the only entry that is not a registry key, and its folder depends on the
        ' scope; Add_To_StartUp relies on this position to choose a shortcut over a registry
        ' value.
        If ComboBox1.SelectedIndex = 0 Then
            ComboBox2.Items.Insert(8, Main.start_user)
        Else
            ComboBox2.Items.Insert(8, Main.start_common)
        End If
        ComboBox2.SelectedIndex = 0
    End Sub
    Private Sub Add_To_StartUp() Handles KryptonButton1.Click
        ' A missing target file only prompts, so after OK a path that does not exist yet can still
        ' be registered.
        If String.IsNullOrEmpty(KryptonTextBox1.Text) Or String.IsNullOrEmpty(KryptonTextBox3.Text) Then
            MsgBox(Lang_(1), MsgBoxStyle.Critical, Main.Text)
            Exit Sub
        Else
            If My.Computer.FileSystem.FileExists(KryptonTextBox1.Text) = False Then
                If MessageBox.Show(Lang_(2), Main.Text, MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If
        If ComboBox1.SelectedIndex = 0 Then
            'current user
            If ComboBox2.SelectedIndex < 8 Then
                ' Writes a string value named after the description, with the program path as its
                ' data; SetValue creates the key if it is absent.
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER" & "\" & ComboBox2.Text, KryptonTextBox3.Text, KryptonTextBox1.Text)
            Else
                Try
                    Create_ShortCut()
                Catch
                    MsgBox(Lang_(3), MsgBoxStyle.Critical, Main.Text)
                    Exit Sub
                End Try
            End If
        Else
            'all users
            If ComboBox2.SelectedIndex < 8 Then
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE" & "\" & ComboBox2.Text, KryptonTextBox3.Text, KryptonTextBox1.Text)
            Else
                Try
                    Create_ShortCut()
                Catch
                    MsgBox(Lang_(4), MsgBoxStyle.Critical, Main.Text)
                    Exit Sub
                End Try
            End If
        End If
        ' This is reached only after a successful write, and the form closes before Main.form2Add
        ' runs.
        MsgBox(Lang_Added, MsgBoxStyle.Information, Main.Text)
        Me.Close()
        Main.form2Add()
    End Sub
    Private Sub Create_ShortCut()
        Dim shell As New IWshRuntimeLibrary.WshShell
        Dim Shortcut As IWshRuntimeLibrary.WshShortcut
        ' The folder from ComboBox2 and the entry name are joined, so folder X and name app give
        ' X\app.lnk.
        Shortcut = shell.CreateShortcut(ComboBox2.Text & "\" & KryptonTextBox3.Text & ".lnk")
        Shortcut.TargetPath = KryptonTextBox1.Text
        ' Window style 1 opens the target in a normal window.
        Shortcut.WindowStyle = 1
        Shortcut.Description = "Shortcut created by Gartalin StartUp Manager"
        ' The working directory is the target's folder; GetFileInfo still yields it when the file
        ' does not exist.
        Shortcut.WorkingDirectory = My.Computer.FileSystem.GetFileInfo(KryptonTextBox1.Text).Directory.FullName
        Shortcut.Save()
    End Sub
    Private Sub Browse_() Handles KryptonButton2.Click
        ' Closes this dialog before handing control to Main.OpenFile_Click.
        Me.Close()
        Main.OpenFile_Click()
    End Sub
    Private Sub Translation(ByVal language As Object)
        Try
            ' The language value becomes part of the path, so en loads Languages\en.xml under the
            ' application folder.
            Dim path As String = Application.StartupPath & "\Languages\" & language & ".xml"
            ' With no resolver, external DTDs and entities are not fetched while loading.
            xmlDoc.XmlResolver = Nothing
            xmlDoc.Load(path)
            ' Each matching node overwrites the same fields, so the last one wins; a missing child
            ' element makes Item return Nothing and throws, which lands in the catch with the
            ' earlier assignments kept.
            For Each _xml As XmlNode In xmlDoc.SelectNodes("MzUltimateTools/MzStartUpManager")
                Lang_All_Users = _xml.Item("allu").InnerText
                Lang_Current_Users = _xml.Item("curu").InnerText
                Lang_Added = _xml.Item("lnga").InnerText
                Lang_(1) = _xml.Item("lera").InnerText
                Lang_(2) = _xml.Item("lerb").InnerText
                Lang_(3) = _xml.Item("lerc").InnerText
                Lang_(4) = _xml.Item("lerd").InnerText
                Me.Text = _xml.Item("addn").InnerText
                KryptonLabel1.Text = _xml.Item("file").InnerText
                KryptonLabel4.Text = _xml.Item("desr").InnerText
                KryptonLabel3.Text = _xml.Item("strl").InnerText
                KryptonButton1.Text = _xml.Item("addw").InnerText
                KryptonButton2.Text = _xml.Item("brws").InnerText
            Next
        Catch
            MsgBox("Error, loading language.", MsgBoxStyle.Critical, "Gartalin StartUp Manager")
        End Try
    End Sub
End Class
End Namespace
