''' <summary>
''' Warning shown by the ABW Advanced button when more than one signature is selected, unless
''' My.Settings.AdvancedMessage says it is not wanted. Cancel stops the advanced parameters.
''' </summary>
Public Class AdvancedMessage

    Private Sub AdvancedMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CheckBoxDoNotShow.Checked = False
        LabelMessage.Text = "More than one signature is selected." & vbCrLf & vbCrLf &
            "The advanced parameters (load, confinement index, decay rate and propagation velocity) are applied in the same way to every selected signature. " &
            "Only the coordinates of each signature and its distance from the blast are entered separately." & vbCrLf & vbCrLf &
            "Click OK to enter the advanced parameters or Cancel to stop."
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        SaveShowSetting()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        SaveShowSetting()
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub SaveShowSetting()
        ' AdvancedMessage True means the warning is not shown again.
        If CheckBoxDoNotShow.Checked Then
            My.Settings.AdvancedMessage = True
            My.Settings.Save()
        End If
    End Sub

End Class
