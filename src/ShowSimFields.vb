''' <summary>
''' Chooses the result columns the simulation results window shows, prints and exports. Bit i of
''' My.Settings.ShowSimFields stands for the i-th name in the list (Peak = bit 0 ... VSHL = bit 12).
''' </summary>
Public Class ShowSimFields

    Private Sub ShowSimFields_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For i As Integer = 0 To CheckedListBoxFields.Items.Count - 1
            CheckedListBoxFields.SetItemChecked(i, (My.Settings.ShowSimFields And (1 << i)) <> 0)
        Next
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim Mask As Integer = 0
        For i As Integer = 0 To CheckedListBoxFields.Items.Count - 1
            If CheckedListBoxFields.GetItemChecked(i) Then Mask = Mask Or (1 << i)
        Next
        My.Settings.ShowSimFields = Mask
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
