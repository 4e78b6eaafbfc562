Imports System.Reflection

''' <summary>
''' Runs the tests inside the program's own start. Called bare, it runs itself again in a fresh
''' folder that stands for HOME (Mono's HKCU), the machine registry, the system drive and the
''' working folder. There it calls the program's entry point, and once the main window's message
''' loop is idle the tests drive the window as a user does; then the window is closed.
''' </summary>
Module Runner
    ''' <summary>
    ''' Root is TESTS_ROOT, which is set only in the relaunched process.
    ''' </summary>
    Friend Root As String
    Friend MainWindow As MzStartUpManager.Main
    Private passed, failed As Integer

    ''' <summary>
    ''' The tests run in this order against one window, and their state carries over. Start expects
    ''' only BeforeStart's value, and EnableDisableFiles and Delete use the Entries1 and Entries2
    ''' folders that ListsEverySource creates.
    ''' </summary>
    Private ReadOnly Tests As (Name As String, Run As Action)() = {
        ("start lists an HKCU Run value with the action links off", AddressOf MainWindowTests.Start),
        ("refresh lists every source with its tick", AddressOf MainWindowTests.ListsEverySource),
        ("details and links follow the selected row", AddressOf MainWindowTests.DetailsFollowSelection),
        ("enable and disable move values between the live and the - keys", AddressOf MainWindowTests.EnableDisableValues),
        ("disable and enable move files between the Startup folders and Entries1 and Entries2", AddressOf MainWindowTests.EnableDisableFiles),
        ("delete removes files, and values from the live or the - key; Cancel keeps them", AddressOf MainWindowTests.Delete),
        ("run program runs the resolved path without its switches", AddressOf MainWindowTests.RunProgram),
        ("open folder hands the folder to explorer", AddressOf MainWindowTests.OpenFolder),
        ("add new entry opens AddNew with its texts, name and lists", AddressOf AddNewTests.Opens),
        ("AddNew adds registry values and the list shows them", AddressOf AddNewTests.AddsValues),
        ("AddNew adds shortcuts to both Startup folders", AddressOf AddNewTests.AddsShortcuts),
        ("AddNew checks the path, the name, the file and the folder", AddressOf AddNewTests.Checks),
        ("browse closes AddNew and opens the file dialog again", AddressOf AddNewTests.Browse)}

    Function Main() As Integer
        Root = Environment.GetEnvironmentVariable("TESTS_ROOT")
        ' With no TESTS_ROOT, this process only relaunches itself and returns the child's exit
        ' code.
        If Root Is Nothing Then Return RunInFreshRoot()
        Directory.CreateDirectory(Path.Combine(Root, "work"))
        ' The working folder is work, so Entries1 and Entries2 are read relative to it.
        Directory.SetCurrentDirectory(Path.Combine(Root, "work"))
        MainWindowTests.BeforeStart()
        ' The handler is added before the entry point runs, so the program's first idle moment
        ' starts the tests.
        AddHandler Application.Idle, AddressOf RunTests
        GetType(MzStartUpManager.Main).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
        Console.WriteLine(passed & " passed, " & failed & " failed")
        ' Any failure gives exit code 1.
        Return If(failed = 0, 0, 1)
    End Function

    Private Function RunInFreshRoot() As Integer
        Dim fresh As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        ' The same runtime executable is started with this assembly's path, quoted.
        ' UseShellExecute must be False for EnvironmentVariables to apply.
        Dim start As New ProcessStartInfo(Process.GetCurrentProcess().MainModule.FileName, """" & Assembly.GetExecutingAssembly().Location & """") With {.UseShellExecute = False}
        start.EnvironmentVariables("TESTS_ROOT") = fresh
        start.EnvironmentVariables("HOME") = fresh
        start.EnvironmentVariables("MONO_REGISTRY_PATH") = Path.Combine(fresh, "machine")
        start.EnvironmentVariables("SystemDrive") = Path.Combine(fresh, "drive")
        start.EnvironmentVariables("MONO_IOMAP") = "all"
        ' The explorer build folder comes first in PATH, so an explorer started by the program
        ' resolves there.
        start.EnvironmentVariables("PATH") = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/explorer/bin")) & ":" & Environment.GetEnvironmentVariable("PATH")
        Using child As Process = Process.Start(start)
            child.WaitForExit()
            ' The fresh folder is deleted only after the child has exited.
            Directory.Delete(fresh, True)
            Return child.ExitCode
        End Using
    End Function

    Private Sub RunTests(ByVal sender As Object, ByVal e As EventArgs)
        ' The handler is removed first, because WaitFor's DoEvents raises Idle again and would
        ' otherwise run the tests a second time.
        RemoveHandler Application.Idle, AddressOf RunTests
        MainWindow = Application.OpenForms.OfType(Of MzStartUpManager.Main)().Single()
        Dialogs.Watch.Start()
        For Each test In Tests
            Try
                test.Run()
                passed += 1
                Console.WriteLine("PASS " & test.Name)
            Catch ex As Exception
                ' Exceptions thrown through reflection's Invoke arrive wrapped, so the inner
                ' exception's message is printed instead.
                If TypeOf ex Is TargetInvocationException Then ex = ex.InnerException
                failed += 1
                Console.WriteLine("FAIL " & test.Name & ": " & ex.Message)
            End Try
        Next
        ' The window is closed once every test has run, whether it passed or failed.
        MainWindow.Close()
    End Sub

    Friend Sub Check(ByVal condition As Boolean, ByVal what As String)
        ' The thrown message is the description RunTests prints after FAIL. The first failing
        ' Check ends that test.
        If Not condition Then Throw New Exception(what)
    End Sub

    ''' <summary>
    ''' Lets the message loop run until the condition holds, for at most 20 seconds.
    ''' </summary>
    Friend Sub WaitFor(ByVal condition As Func(Of Boolean), ByVal what As String)
        ' Each round pumps messages and then sleeps 50 ms, about 400 rounds in 20 seconds. The
        ' condition is tested before the deadline, so a condition that holds at the last moment
        ' still passes.
        Dim timeout As Date = Date.Now.AddSeconds(20)
        While Not condition()
            Check(Date.Now < timeout, "timed out waiting: " & what)
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
    End Sub
End Module
