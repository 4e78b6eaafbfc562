Imports System.Reflection

''' <summary>
''' Answers the modal dialogs that a flow opens: each queued answer takes the next dialog, and a
''' dialog with no answer queued is closed. Messages keeps each message box's text, or for another
''' dialog its title, in the order they opened.
''' </summary>
Module Dialogs
    Friend ReadOnly Messages As New List(Of String)
    Friend WithEvents Watch As New Timer With {.Interval = 50}
    Private ReadOnly answers As New Queue(Of Action(Of Form))
    Private ReadOnly seen As New HashSet(Of Form)

    Friend Sub Reply(ByVal button As String)
        answers.Enqueue(Sub(dialog) Press(dialog, button))
    End Sub

    ''' <summary>
    ''' Types the file into the file dialog's name box and opens it once this answer returns, so
    ''' that a dialog opening after it is answered too.
    ''' </summary>
    Friend Sub ChooseFile(ByVal file As String)
        answers.Enqueue(Sub(dialog)
                            dialog.Controls.OfType(Of ComboBox)().First(Function(box) box.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                            dialog.BeginInvoke(Sub() Press(dialog, "Open"))
                        End Sub)
    End Sub

    Private Sub Press(ByVal dialog As Form, ByVal button As String)
        Click(dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = button))
    End Sub

    Private Sub Watch_Tick() Handles Watch.Tick
        For Each dialog As Form In Application.OpenForms.OfType(Of Form)().Where(Function(f) f.Modal AndAlso Not seen.Contains(f)).ToArray()
            seen.Add(dialog)
            ' A dialog component shows the same form each time it opens.
            AddHandler dialog.VisibleChanged, Sub() If Not dialog.Visible Then seen.Remove(dialog)
            Dim text As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Messages.Add(If(text Is Nothing, dialog.Text, CStr(text.GetValue(dialog))))
            If answers.Count > 0 Then answers.Dequeue()(dialog) Else dialog.Close()
        Next
    End Sub
End Module
