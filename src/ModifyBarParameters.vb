''' <summary>
''' Dialog for editing the bar-graph settings held in shared variables. On Load, it copies those
''' variables into its controls. Each Validating handler rejects a bad entry, restores the last
''' accepted value and keeps focus on the field. On OK, the typed From and To times are matched to
''' indices in the shared Bar_DateTime sample array, so the displayed window starts and ends on
''' recorded samples. The other values are then written back, and the Analyze form is told to
''' redisplay them before the dialog closes.
''' </summary>
Public Class ModifyBarParameters

    'TextBoxFrom  The starting  date and time of the bar graph

    'TextBoxTo    The ending  date and time of the bar graph

    'ListBoxBarTimeMarks Lists a choice of time marks to show on the bar graph.  
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim I As Integer

        ' Scans forward for the first sample at or after the From time. For example, with samples
        ' at 10:00, 10:05 and 10:10 and From 10:03, this picks index 1 (10:05). If no sample
        ' qualifies, the previous start and left edge stay as they were.
        For I = 0 To Bar_Samples 'Finds the starting date and time of the bar graph
            If DateTime.Compare(Bar_DateTime(I), TextBoxFrom.Text) >= 0 Then
                BarStartDateTime = Bar_DateTime(I)
                DisplayedWindowLeft = I
                Exit For
            End If
        Next

        ' Scans backward for the last sample at or before the To time. With the same samples and
        ' To 10:08, this gives index 1 (10:05). Both loops read index Bar_Samples, so the array
        ' holds Bar_Samples + 1 entries.
        For I = Bar_Samples To 0 Step -1 'Finds the ending date and time of the bar graph
            If DateTime.Compare(Bar_DateTime(I), TextBoxTo.Text) <= 0 Then
                BarEndDateTime = Bar_DateTime(I)
                DisplayedWindowRight = I
                Exit For
            End If
        Next

        BarTimeMarkIndex = ListBoxBarTimeMarks.SelectedIndex 'Time marks listed in list box on Analysis form
        BarTimeMarkStart = TextBoxStartMarks.Text 'Shows Time Mark starting time
        ' CInt rounds the up-down's Decimal value to a whole sample count.
        BarSkipSamples = CInt(NumericUpDown1.Value)
        ' Both thresholds were checked with IsNumeric in their Validating handlers before this
        ' conversion.
        BarSeisThreshold = CSng(TextBoxSeismic.Text)
        BarAirThreshold = CSng(TextBoxAcoustic.Text)
        UseFixedTimeMarks = False 'Dynamic interval time marks are used instead of fixed time interval
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

        ' Runs before Close so that the Analyze form reads the values just stored.
        Analyze.ShowBarParameters()
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ModifyBarParameters_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The help file is expected in the application's own folder.
        HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\" & "SDAV10.chm"
        TextBoxFrom.Text = BarStartDateTime
        TextBoxTo.Text = BarEndDateTime
        ' The stored index must lie within the list's items, because an out-of-range SelectedIndex
        ' throws.
        ListBoxBarTimeMarks.SelectedIndex = BarTimeMarkIndex
        TextBoxStartMarks.Text = BarTimeMarkStart
        NumericUpDown1.Value = CDec(BarSkipSamples)
        TextBoxSeismic.Text = CStr(BarSeisThreshold)
        TextBoxAcoustic.Text = CStr(BarAirThreshold)

        ' Any Units setting other than English is labelled metric.
        If My.Settings.Units = Unit.English Then
            LabelIPS.Text = "in/sec"
        Else
            LabelIPS.Text = "mm/sec"
        End If

        ' If AirUnits matches none of these four cases, the label keeps its designer text.
        If My.Settings.AirUnits = enumAir.dB Then
            LabeldB.Text = "dB"
        ElseIf My.Settings.AirUnits = enumAir.mbar Then
            LabeldB.Text = "Mb"
        ElseIf My.Settings.AirUnits = enumAir.psi Then
            LabeldB.Text = "psi"
        ElseIf My.Settings.AirUnits = enumAir.Pa_z Then
            LabeldB.Text = "Pa"
        End If

    End Sub

    Private Sub TextBoxFrom_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBoxFrom.Validating
        If IsDate(TextBoxFrom.Text) = False Then
            MsgBox("The starting window value is not a valid date and time.", MsgBoxStyle.Exclamation)
            TextBoxFrom.Text = BarStartDateTime
            e.Cancel = True
        End If

        ' On an invalid date the text was already restored above, so CDate here parses a valid
        ' value.
        If CDate(TextBoxFrom.Text) > JobEndDateTime Then
            MsgBox("The starting window value is after the end of the bar graph job.", MsgBoxStyle.Exclamation)
            TextBoxFrom.Text = BarStartDateTime
            e.Cancel = True
        End If

    End Sub

    Private Sub TextBoxTo_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBoxTo.Validating
        If IsDate(TextBoxTo.Text) = False Then
            MsgBox("The ending window value is not a valid date and time.", MsgBoxStyle.Exclamation)
            TextBoxTo.Text = BarEndDateTime
            e.Cancel = True
        End If

        ' Mirrors the start check: an end time before the job start is rejected and the previous
        ' end restored.
        If CDate(TextBoxTo.Text) < JobStartDateTime Then
            MsgBox("The ending window value is before the start of the bar graph job.", MsgBoxStyle.Exclamation)
            TextBoxTo.Text = BarEndDateTime
            e.Cancel = True
        End If
    End Sub

    Private Sub TextBoxStartMarks_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBoxStartMarks.Validating
        If IsDate(TextBoxStartMarks.Text) = False Then
            MsgBox("The Time Marks Starting at value is not a valid date and time.", MsgBoxStyle.Exclamation)
            TextBoxStartMarks.Text = BarTimeMarkStart
            e.Cancel = True
        End If
    End Sub

    Private Sub TextBoxSeismic_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBoxSeismic.Validating
        If IsNumeric(TextBoxSeismic.Text) = False Then
            MsgBox("The Seismic Threshold value is not a valid number.", MsgBoxStyle.Exclamation)
            ' Resets the field to the last accepted threshold.
            TextBoxSeismic.Text = BarSeisThreshold
            e.Cancel = True
        End If
    End Sub

    Private Sub TextBoxAcoustic_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBoxAcoustic.Validating
        If IsNumeric(TextBoxAcoustic.Text) = False Then
            MsgBox("The Acoustic Threshold value is not a valid number.", MsgBoxStyle.Exclamation)
            TextBoxAcoustic.Text = BarAirThreshold
            e.Cancel = True
        End If
    End Sub
End Class
