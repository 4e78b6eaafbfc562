' Opens the Windows shell Properties dialog for a file path by filling a SHELLEXECUTEINFO record
' and passing it to ShellExecuteEx; on failure, the last Win32 error becomes a message shown in a
' Krypton message box.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports ComponentFactory.Krypton.Toolkit

Namespace MzStartUpManager
Module file_properties
    ''' <summary>
    ''' Sequential layout keeps fields in the native order, since the shell reads them by offset.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Private Structure SHELLEXECUTEINFO
        Public cbSize As Integer
        Public fMask As Integer
        Public hwnd As IntPtr
        ''' <summary>
        ''' ANSI string pointers match the Ansi default of a plain Declare.
        ''' </summary>
        <MarshalAs(UnmanagedType.LPStr)> Public lpVerb As String
        <MarshalAs(UnmanagedType.LPStr)> Public lpFile As String
        <MarshalAs(UnmanagedType.LPStr)> Public lpParameters As String
        <MarshalAs(UnmanagedType.LPStr)> Public lpDirectory As String
        Public nShow As Integer
        Public hInstApp As IntPtr
        Public lpIDList As IntPtr
        <MarshalAs(UnmanagedType.LPStr)> Public lpClass As String
        Public hkeyClass As IntPtr
        Public dwHotKey As Integer
        Public hIcon As IntPtr
        Public hProcess As IntPtr
    End Structure

    Private Const SW_SHOW As Short = 5
    ''' <summary>
    ''' Makes the shell invoke the verb through the item's context-menu handler.
    ''' </summary>
    Private Const SEE_MASK_INVOKEIDLIST As Short = 12

    Private Declare Function ShellExecuteEx Lib "shell32.dll" (ByRef lpExecInfo As SHELLEXECUTEINFO) As Boolean

    Public Sub ShowProperties(ByRef sFilename As String, ByRef hWndOwner As Integer)
        Dim info As New SHELLEXECUTEINFO()
        ' The shell checks cbSize against its expected record size.
        info.cbSize = Marshal.SizeOf(info)
        info.lpVerb = "properties"
        info.lpFile = sFilename
        info.nShow = SW_SHOW
        info.fMask = SEE_MASK_INVOKEIDLIST

        If Not ShellExecuteEx(info) Then
            Dim ex As New Win32Exception(Marshal.GetLastWin32Error())
            KryptonMessageBox.Show(ex.Message, "Gartalin StartUp Manager", MessageBoxButtons.OK, _
                MessageBoxIcon.Exclamation)
        End If
    End Sub
End Module
End Namespace
