''' <summary>
''' The Message dialog as the ABW Advanced button shows it when more than one signature is
''' selected, unless My.Settings.AdvancedMessage says it is not wanted. Cancel stops the advanced
''' parameters.
''' </summary>
Public Class AdvancedMessage
    Inherits Message

    Private Sub AdvancedMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Advanced Parameters"
        LabelMessage.Text = "More than one signature is selected." & vbCrLf & vbCrLf &
            "The advanced parameters (load, confinement index, decay rate and propagation velocity) are applied in the same way to every selected signature. " &
            "Only the coordinates of each signature and its distance from the blast are entered separately." & vbCrLf & vbCrLf &
            "Click OK to enter the advanced parameters or Cancel to stop."
    End Sub

    Protected Overrides Sub SaveShowSetting()
        ' AdvancedMessage True means the warning is not shown again.
        If CheckBoxDoNotShow.Checked Then
            My.Settings.AdvancedMessage = True
            My.Settings.Save()
        End If
    End Sub

End Class
