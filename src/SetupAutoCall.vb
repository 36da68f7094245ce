' Dialog that returns OK from its OK button, closes plainly on Cancel, and wires its help provider
' on load.
Imports Microsoft.VisualBasic
Imports System

Public Class SetupAutoCall

    Private Sub OK_Button_Click(ByVal sender As System.Object, _
           ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, _
           ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub

    Private Sub SetupAutoCall_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Path is built from the executable's folder, so the help file must sit beside it.
        Me.HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\SDAV10.chm"


    End Sub

End Class
