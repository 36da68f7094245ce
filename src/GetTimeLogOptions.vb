''' <summary>
''' Lets the user pick a time-log output target: OK stores "Terminal", "File" or "Printer" in
''' publicEvents.msg and closes the dialog, while Cancel closes it without changing msg.
''' </summary>
Public Class GetTimeLogOptions

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.OK
        If RadioButtonTerminal.Checked Then
            publicEvents.msg = "Terminal"
        ElseIf RadioButtonFile.Checked Then
            publicEvents.msg = "File"
        Else
            ' Any state other than the terminal or file button being checked yields "Printer",
            ' including no button checked.
            publicEvents.msg = "Printer"
        End If
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
