Imports System.Drawing.Printing

Partial Public Class AutoReceive
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Activated runs every time this window regains focus, not only when it first opens, including
    ''' after its own print and save dialogs close. Each time, the password box is reloaded from
    ''' My.Settings unless the user has edited it, so text typed there and not yet saved is kept.
    ''' </summary>
    Private Sub AutoReceive_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        'load email password in the case of updating the password that way you don't have to close and re-open the program
        If Not TextBoxEmailPassword.Modified Then
            TextBoxEmailPassword.Text = My.Settings.EmailPassword
        End If
        ' This also runs on every activation, so whichever ribbon tab the user had open on the
        ' main window is switched back to Communication. The string must match the ribbon tab's
        ' Name exactly; renaming that tab breaks this lookup.
        MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.SelectedTab = MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.Items("RadRibbonBarCommandTabCommunication")
    End Sub
End Class
