' Test helper: runs a job the way a user would, answering the modal windows it opens.
Public Module Ui

    ''' <summary>
    ''' Runs work on the UI thread. While it runs, every modal window that opens (message boxes
    ''' included) is handed to answer, which closes it (the default presses its accept button, or
    ''' closes it with OK). Returns the captions and texts of the windows that were answered.
    ''' </summary>
    Public Function Answering(work As Action, Optional answer As Func(Of Form, Boolean) = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Dim answered As New HashSet(Of Form)
        Dim timer As New Timer With {.Interval = 150}
        AddHandler timer.Tick,
            Sub()
                answered.RemoveWhere(Function(f) Not f.Visible)
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If f.Modal AndAlso f.Visible AndAlso Not answered.Contains(f) Then
                        seen.Add(f.Text & ": " & WindowText(f))
                        If answer Is Nothing OrElse Not answer(f) Then
                            answered.Add(f)
                            If f.AcceptButton IsNot Nothing Then f.AcceptButton.PerformClick() Else f.DialogResult = DialogResult.OK
                        End If
                    End If
                Next
            End Sub
        timer.Start()
        Try
            work()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        Return seen
    End Function

    ''' <summary>The texts a window shows: its controls', and a message box's message (Mono draws it).</summary>
    Public Function WindowText(f As Form) As String
        Dim message = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim texts = f.Controls.Cast(Of Control)().Select(Function(c) c.Text).ToList()
        If message IsNot Nothing Then texts.Insert(0, CStr(message.GetValue(f)))
        Return String.Join(" ", texts)
    End Function

    ''' <summary>
    ''' Types file into a file dialog's name box and accepts it half a second later: Mono's dialog
    ''' fills its name box and lists its folder after it shows.
    ''' </summary>
    Public Sub TypeFileName(dialog As Form, file As String)
        Dim later As New Timer With {.Interval = 500}
        AddHandler later.Tick, Sub()
                                   later.Dispose()
                                   If Not dialog.Visible Then Return
                                   dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                                   dialog.AcceptButton.PerformClick()
                               End Sub
        later.Start()
    End Sub

    ''' <summary>Lets the window message loop run for a while (timers, painting, Activated).</summary>
    Public Sub Pump(Optional milliseconds As Integer = 300)
        Dim until = Date.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Date.Now < until
    End Sub

End Module
