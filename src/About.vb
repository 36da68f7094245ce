''' <summary>
''' Program name and version, from the assembly (My.Application.Info).
''' </summary>
Public Class About

    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ApplicationTitle As String = My.Application.Info.Title
        ' An empty assembly title falls back to the assembly name, with any text after its last
        ' dot removed.
        If ApplicationTitle = "" Then ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        Me.Text = "About " & ApplicationTitle
        LabelProductName.Text = ApplicationTitle
        LabelVersion.Text = "Version " & My.Application.Info.Version.ToString
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The caller of ShowDialog receives OK.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
