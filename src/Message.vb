''' <summary>
''' Information note shown before a job when its Show...Message setting is True. The caller sets
''' publicEvents.MessageType first; Cancel tells the caller to stop. Ticking "Do not show this
''' message again" clears the setting of that type.
''' </summary>
Public Class Message

    Private Sub Message_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CheckBoxDoNotShow.Checked = False
        Select Case publicEvents.MessageType
            Case "SeisSetup"
                Me.Text = "Seismograph Setup"
                LabelMessage.Text = "The program will now contact the seismograph and open the setup window, where a setup can be chosen and sent to the seismograph." & vbCrLf & vbCrLf &
                    "While a setup is being sent the seismograph stops monitoring; it starts again when the programming is finished. " &
                    "Sending a setup also sets the seismograph's clock to the date and time shown in the setup window." & vbCrLf & vbCrLf &
                    "Make sure the seismograph is connected and is not recording an event, then click OK.  Click Cancel to stop."
        End Select
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        SaveShowSetting()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' The check box is honoured on Cancel too: it is about the note, not about the job.
        SaveShowSetting()
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Protected Overridable Sub SaveShowSetting()
        If Not CheckBoxDoNotShow.Checked Then Exit Sub
        Select Case publicEvents.MessageType
            Case "SeisSetup"
                My.Settings.ShowSeisSetupMessage = False
        End Select
        My.Settings.Save()
    End Sub

End Class
