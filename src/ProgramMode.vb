' Lets the user choose a Basic, Intermediate or Advanced mode and shows a description of the
' chosen mode. On load the stored mode is read from My.Settings.ProgramMode, kept in savedMode,
' and used to check the matching radio button. Checking a radio button raises its CheckedChanged
' handler, which writes the mode name straight into the setting and fills TextBox1 with that
' mode's text. OK then calls SetMode and closes the dialog, while Cancel writes savedMode back so
' the handlers' changes are undone.
Option Explicit On

Public Class ProgramMode

    Private savedMode As String

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The radio handlers have already stored the chosen mode, so SetMode runs on the value in
        ' My.Settings.ProgramMode before the dialog closes.
        SetMode()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' The radio handlers have already written My.Settings.ProgramMode, so this path puts back
        ' the value read on load.
        My.Settings.ProgramMode = savedMode
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ProgramMode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim s As String
        s = My.Settings.ProgramMode
        ' This copy has to be taken before any radio button is checked below, because checking one
        ' runs its handler, which overwrites the setting; Cancel would then restore the new value
        ' instead of the old one.
        savedMode = s
        ' If the stored value matches none of the three names, no button is checked, TextBox1 is
        ' left as it is and the setting is not changed.
        If s = "Basic" Then
            RadioButtonBasic.Checked = True
        ElseIf s = "Intermediate" Then
            RadioButtonIntermediate.Checked = True
        ElseIf s = "Advanced" Then
            RadioButtonAdvanced.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' The text is built by appending to TextBox1.Text, and each line ends with two vbCrLf, so a
    ''' blank line separates the items.
    ''' </summary>
    Private Sub DoBasicText()
        With TextBox1
            .Text = "Simplifies the use of the program by limiting the choices to the most common needed.  Recommended for users who mainly want to download and print records.  The following features are activated in Basic Mode:" + vbCrLf + vbCrLf
            .Text = .Text + "- All of the preferences except the ability to activate Alpha-Blast." + vbCrLf + vbCrLf
            .Text = .Text + "- Simple communication by direct connection or remote access." + vbCrLf + vbCrLf
            .Text = .Text + "- Print records including an optional FFT or curves analysis." + vbCrLf + vbCrLf
            .Text = .Text + "- Summarize a selected set of records for easy review." + vbCrLf + vbCrLf
            .Text = .Text + "- Store user headings with selected records." + vbCrLf + vbCrLf
            .Text = .Text + "- Delete, copy and move selected records." + vbCrLf + vbCrLf
            .Text = .Text + "- Email records." + vbCrLf + vbCrLf

        End With
    End Sub

    ''' <summary>
    ''' This text follows the same layout as DoBasicText and describes Intermediate mode as Basic
    ''' mode plus the listed extras.
    ''' </summary>
    Private Sub DoIntermediateText()
        With TextBox1
            .Text = "Adds some additional processing features and the ability to use the Advanced Communication Terminal for more flexible seismograph communication.  Recommended for users who need the additional functionality." + vbCrLf + vbCrLf
            .Text = .Text + "The following features are activated in Intermediate Mode:" + vbCrLf + vbCrLf
            .Text = .Text + "- all of the features in Basic Mode." + vbCrLf + vbCrLf
            .Text = .Text + "- Advanced Communication Terminal." + vbCrLf + vbCrLf
            .Text = .Text + "- Upload seismograph setup parameters." + vbCrLf + vbCrLf
            .Text = .Text + "- Analyze records in greater detail, but with limited functions." + vbCrLf + vbCrLf
            .Text = .Text + "- Send a summary of information for selected records to Excel." + vbCrLf + vbCrLf
            .Text = .Text + "- Save selected records as text files." + vbCrLf + vbCrLf
            .Text = .Text + "- Merge bargraph records." + vbCrLf + vbCrLf

        End With
    End Sub
    ''' <summary>
    ''' This text describes Advanced mode as Intermediate mode plus the listed extras, using the
    ''' same layout.
    ''' </summary>
    Private Sub DoAdvancedText()
        With TextBox1
            .Text = "Enables all program features including the ability to activate the Alpha-Blast signature analysis routines.  Recommended for the power user who wants the most information from their data." + vbCrLf + vbCrLf
            .Text = .Text + "The following features are activated in Advanced Mode:" + vbCrLf + vbCrLf
            .Text = .Text + "- all of the features in Intermediate Mode." + vbCrLf + vbCrLf
            .Text = .Text + "- Auto Receive to receive calls from remote stations." + vbCrLf + vbCrLf
            .Text = .Text + "- All analysis features." + vbCrLf + vbCrLf
            .Text = .Text + "- The ability to enable Alpha-Blast for signature analysis." + vbCrLf + vbCrLf

        End With
    End Sub

    ''' <summary>
    ''' The setting is written as soon as the button changes, before OK or Cancel is pressed, so
    ''' other code that reads it meanwhile sees the new mode.
    ''' </summary>
    Private Sub RadioButtonBasic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonBasic.CheckedChanged
        My.Settings.ProgramMode = "Basic"
        DoBasicText()

    End Sub

    Private Sub RadioButtonIntermediate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonIntermediate.CheckedChanged
        My.Settings.ProgramMode = "Intermediate"
        DoIntermediateText()

    End Sub

    Private Sub RadioButtonAdvanced_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonAdvanced.CheckedChanged
        My.Settings.ProgramMode = "Advanced"
        DoAdvancedText()

    End Sub
End Class
