' Saves the analysis on screen to a text file, shows the bargraph settings in the information box,
' and decides whether the enlarge dialog may open. SaveAsText first derives a default file name
' and dialog title from the loaded file's extension and Process_Type. After the user confirms, it
' starts the shared TextFile string with a title line and calls SaveCommonRecordData. It then
' checks the shared StopProcess flag before calling the writer for that analysis type. A progress
' dialog stays open for the whole save, and afterwards the user is offered the file in Notepad.
Imports System.IO

Partial Public Class Analyze
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves five save buttons and menu items, so the output depends only on the
    ''' form's state (finf, Process_Type, the selected record), not on which control was clicked.
    ''' </summary>
    Private Sub SaveAsText(ByVal sender As Object, ByVal e As System.EventArgs) Handles FFTButtonSave.Click, CurvesButtonSave.Click, ConvertoolStripButtonText.Click, ResponseButtonSave.Click, ToolStripMenuItemText.Click

        ' The headings text is copied before the dialog opens, so RecordHeadings is updated even
        ' when the user then cancels or the analysis type has no text export.
        RecordHeadings = RichTextBoxHeadings.Text

        With Me.SaveFileDialog1
            .AddExtension = True
            .CheckPathExists = True
            .DefaultExt = "txt"
            ' Passing Nothing strips the extension, so a waveform path such as C:\data\shot12.dtsx
            ' becomes C:\data\shot12 before a descriptive suffix is added.
            .FileName = Path.ChangeExtension(Current_Waveform, Nothing)
            ' Both sides are lower-cased, so .BAR and .Mbr files also take the bargraph naming
            ' branch.
            If LCase(finf.Extension) <> ".bar" And LCase(finf.Extension) <> ".mbr" Then
                ' The .dtsx test comes before Process_Type, so such files always get the
                ' Alpha-Blast name whatever analysis is selected; the save step below follows the
                ' same precedence.
                If LCase(finf.Extension) = ".dtsx" Then 'ALPHA V10
                    .FileName &= " Alpha-Blast V10 Simulation"
                    .Title = "Save Alpha-Blast Simulation"
                Else
                    Select Case Process_Type

                        Case 0 'WAVEFORM DATA

                            .FileName &= " Waveform (Vel)"
                            .Title = "Save Velocity Waveform Data"

                        Case 1 'FFT

                            .FileName &= " FFT (Vel)"
                            .Title = "Save Waveform FFT Data"

                        Case 2 'CURVES

                            .FileName &= " Curves (Vel)"
                            .Title = "Save Waveform Curves Data"

                        Case 3 'Displacement Waveform Data

                            .FileName &= " Waveform (Dis)"
                            .Title = "Save Displacement Waveform Data"

                        Case 31 'Displacement FFT

                            .FileName &= " FFT (Dis)"
                            .Title = "Save Displacement FFT Data"

                        Case 4 'ACCELERATION WAVEFORM DATA

                            .FileName &= " Waveform (Acc)"
                            .Title = "Save Acceleration Waveform Data"

                        Case 41 'ACCELERATION FFT DATA

                            .FileName &= " FFT (Acc)"
                            .Title = "Save Acceleration FFT Data"

                        Case 5 'RESPONSE SPECTRA

                            .FileName &= " Response Spectra"
                            .Title = "Save Response Spectra Data"

                        Case 51 'RESPONSE WAVEFORM

                            .FileName &= " Response Waveform"
                            .Title = "Save Response Waveform Data"

                        Case 10 'PONDERATION WAVEFORM

                            .FileName &= " Ponderation"
                            .Title = "Save Ponderation Waveform Data"

                        Case 60 'Comparison Waveform

                            .FileName &= " Comparison"
                            .Title = "Save Comparison Waveform Data"

                        Case 61 'Comparison FFT

                            .FileName &= " Comparison FFT"
                            .Title = "Save Comparison FFT Data"

                        Case 62 'Comparison Curves

                            .FileName &= " Comparison Curves"
                            .Title = "Save Comparison Curves Data"

                        ' Unlisted analysis types leave before the dialog is shown, so nothing is
                        ' written and the form state is unchanged.
                        Case Else

                            MsgBox("The Save as Text feature is not available for the current analysis.", MsgBoxStyle.Information)
                            Exit Sub

                    End Select
                End If
            Else
                .FileName &= " Bargraph"
                .Title = "Save Bargraph Data"
            End If
            ' Continuing the example, C:\data\shot12 FFT (Vel) becomes C:\data\shot12 FFT
            ' (Vel).txt; none of the suffixes contain a dot, so ChangeExtension only appends .txt.
            .FileName = Path.ChangeExtension(.FileName, ".txt")
            .Filter = "Text Files (*.txt)|*.txt"
            .OverwritePrompt = True
        End With

        ' A cancelled dialog skips everything below; no file is touched and no progress dialog
        ' appears.
        If SaveFileDialog1.ShowDialog = DialogResult.OK Then

            ' Both shared values are reset here so text or a stop request left over from an
            ' earlier save cannot leak into this one.
            TextFile = ""
            StopProcess = False

            ' The save branch is chosen from the selected record's name, while the dialog above
            ' used finf. NumericUpDownRecords is 1-based, hence the minus 1. The three-character
            ' comparison here ignores case, like the LCase checks on finf.
            If LCase(Microsoft.VisualBasic.Right(SelectedRecords(CInt(NumericUpDownRecords.Value - 1)), 3)) <> "bar" And LCase(Microsoft.VisualBasic.Right(SelectedRecords(CInt(NumericUpDownRecords.Value - 1)), 3)) <> "mbr" Then

                ' The non-bargraph paths use a fixed 0 to 100 progress range; the bargraph path
                ' below sizes its range itself.
                With ProgressDialog
                    .ProgressBar1.Style = ProgressBarStyle.Continuous
                    .ProgressBar1.Maximum = 100
                    .Show(Me)
                End With

                If LCase(finf.Extension) = ".dtsx" Then 'ALPHA V10
                    ProgressDialog.Label1.Text = "Saving Alpha-Blast V10 Simulation Data - " & My.Computer.FileSystem.GetName(SaveFileDialog1.FileName)
                    Application.DoEvents()

                    TextFile = "Alpha-Blast V10 Simulation Data File" & vbCrLf & vbCrLf
                    SaveCommonRecordData()
                    ' Exit Sub closes the progress dialog and resets the cursor, then returns
                    ' before the Notepad prompt is shown. The Exit Select exits in the other cases
                    ' still reach those steps below.
                    If StopProcess Then ProgressDialog.Close() : Cursor = Cursors.Default : Exit Sub

                    ' Alpha-Blast simulations always use the waveform writer, which is handed the
                    ' chosen path.
                    SaveWaveformData(SaveFileDialog1.FileName)
                Else

                    Select Case Process_Type

                        Case 0 'Velocity WAVEFORM DATA

                            ProgressDialog.Label1.Text = "Saving Velocity Waveform Data - " & My.Computer.FileSystem.GetName(SaveFileDialog1.FileName)
                            Application.DoEvents()

                            ' Each case starts TextFile with = rather than &=, so the title line
                            ' is always the first text, followed by the shared record data.
                            TextFile = "Velocity Waveform Data File" & vbCrLf & vbCrLf
                            SaveCommonRecordData()
                            If StopProcess Then Exit Select

                            SaveWaveformData(SaveFileDialog1.FileName)

                        Case 1 'FFT Velocity

                            ProgressDialog.Label1.Text = "Saving Waveform FFT Data - " & My.Computer.FileSystem.GetName(SaveFileDialog1.FileName)
                            Application.DoEvents()

                            TextFile = "Velocity FFT Data File" & vbCrLf & vbCrLf
                            SaveCommonRecordData()
                            If StopProcess Then Exit Select

                            ' The FFT cases add the frequency limits from the user settings after
                            ' the common record data and before the FFT values.
                            TextFile &= "Frequency Range: " & My.Settings.StartFFTHz & " to " & My.Settings.EndFFTHz & " Hz" & vbCrLf
                            SaveFFTData()

                        Case 2 'CURVES

                            ProgressDialog.Label1.Text = "Saving Waveform Curves Data"
                            Application.DoEvents()

                            TextFile = "Velocity Curves Data File" & vbCrLf
                            SaveCommonRecordData()
                            If StopProcess Then Exit Select

                            TextFile &= "Frequency Range: " & My.Settings.StartCurvesHz & " to " & My.Settings.EndCurvesHz & " Hz" & vbCrLf
                            ' Unlike the waveform cases, the curves case writes the header to disk
                            ' itself, overwriting any existing file (append False), and then
                            ' empties TextFile before the per-channel output.
                            My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, TextFile, False)
                            TextFile = ""

                            ' Order has four entries examined in turn; the first letter R, V or T
                            ' selects channel 1, 2 or 3, and only channels enabled in the settings
                            ' are written. With Order starting V, R, T the file holds vertical,
                            ' then radial, then transverse; entries with any other first letter
                            ' write nothing.
                            For ctr As Integer = 0 To 3
                                If StopProcess Then Exit For

                                If Microsoft.VisualBasic.Left(Order(ctr), 1) = "R" And My.Settings.ShowRadial Then
                                    SaveCurvesData(1)
                                End If
                                If Microsoft.VisualBasic.Left(Order(ctr), 1) = "V" And My.Settings.ShowVertical Then
                                    SaveCurvesData(2)
                                End If
                                If Microsoft.VisualBasic.Left(Order(ctr), 1) = "T" And My.Settings.ShowTransverse Then
                                    SaveCurvesData(3)
                                End If
                            Next

                        Case 3 'Displacement WAVEFORM DATA

                            ProgressDialog.Label1.Text = "Saving Displacement Waveform Data"
                            Application.DoEvents()

                            TextFile = "Displacement Waveform Data File" & vbCrLf & vbCrLf
                            SaveCommonRecordData()
                            If StopProcess Then Exit Select

                            SaveWaveformData(SaveFileDialog1.FileName)

                        Case 31 'FFT Displacement

                            ProgressDialog.Label1.Text = "Saving Displacement FFT Data"
                            Application.DoEvents()

                            TextFile = "Displacement FFT Data File" & vbCrLf & vbCrLf
                            SaveCommonRecordData()
                            If StopProcess Then Exit Select

                            TextFile &= "Frequency Range: " & My.Settings.StartFFTHz & " to " & My.Settings.EndFFTHz & " Hz" & vbCrLf

                            SaveFFTData()

                        Case 4 'ACCELERATION WAVEFORM DATA

                            ProgressDialog.Label1.Text = "Saving Acceleration Waveform Data"
                            Application.DoEvents()

                            TextFile = "Acceleration Waveform Data File" & vbCrLf & vbCrLf
                            SaveCommonRecordData()
                            If StopProcess Then Exit Select

                            SaveWaveformData(SaveFileDialog1.FileName)

                        Case 41 'ACCELERATION FFT DATA

                            ProgressDialog.Label1.Text = "Saving Acceleration FFT Data"
                            Application.DoEvents()

                            TextFile = "Acceleration FFT Data File" & vbCrLf & vbCrLf
                            SaveCommonRecordData()
                            If StopProcess Then Exit Select

                            TextFile &= "Frequency Range: " & My.Settings.StartFFTHz & " to " & My.Settings.EndFFTHz & " Hz" & vbCrLf

                            SaveFFTData()

                        Case 5 'RESPONSE SPECTRA

                            ProgressDialog.Label1.Text = "Saving Response Spectra Data"
                            Application.DoEvents()

                            TextFile = "Response Spectra Data File" & vbCrLf & vbCrLf
                            SaveCommonRecordData()
                            If StopProcess Then Exit Select

                            ' The response spectra range is fixed text here rather than read from
                            ' the settings.
                            TextFile &= "Frequency Range: 1 to 50 Hz"

                            SaveResponseSpectra()

                        Case 51 'RESPONSE WAVEFORM

                            ProgressDialog.Label1.Text = "Saving Response Waveform Data"
                            Application.DoEvents()

                            TextFile = "Response Waveform Data File" & vbCrLf & vbCrLf
                            SaveCommonRecordData()
                            If StopProcess Then Exit Select

                            SaveWaveformData(SaveFileDialog1.FileName)

                        Case 10 'PONDERATION WAVEFORM DATA

                            ProgressDialog.Label1.Text = "Saving Ponderation Waveform Data"
                            Application.DoEvents()

                            TextFile = "Ponderation Waveform Data File" & vbCrLf & vbCrLf
                            SaveCommonRecordData()
                            If StopProcess Then Exit Select

                            SaveWaveformData(SaveFileDialog1.FileName)

                        Case 60 'Comparison Waveform

                            ProgressDialog.Label1.Text = "Saving Comparison Waveform Data - " & My.Computer.FileSystem.GetName(SaveFileDialog1.FileName)
                            Application.DoEvents()

                            TextFile = "Comparison Waveform Data File" & vbCrLf & vbCrLf
                            SaveCommonRecordData()
                            If StopProcess Then Exit Select

                            SaveWaveformData(SaveFileDialog1.FileName)

                        Case 61 'Comparison FFT

                            ProgressDialog.Label1.Text = "Saving Comparison FFT Data"
                            Application.DoEvents()

                            TextFile = "Comparison FFT Data File" & vbCrLf & vbCrLf
                            SaveCommonRecordData()
                            If StopProcess Then Exit Select

                            TextFile &= "Frequency Range: " & My.Settings.StartFFTHz & " to " & My.Settings.EndFFTHz & " Hz" & vbCrLf

                            SaveFFTData()

                        Case 62 'Comparisons Curves

                            ProgressDialog.Label1.Text = "Saving Comparison Curves Data"
                            Application.DoEvents()

                            TextFile = "Comparison Curves Data File" & vbCrLf & vbCrLf

                            ' The comparison curves file holds two complete sections, each with
                            ' its own record data, frequency range and channel curves.
                            TextFile &= "Waveform #1" & vbCrLf
                            ' Process_Type is temporarily 2 for the first waveform and is set back
                            ' to 62 before the second. An exit in between also sets it back to 62.
                            Process_Type = 2
                            SaveCommonRecordData()
                            If StopProcess Then Process_Type = 62 : Exit Select

                            TextFile &= "Frequency Range: " & My.Settings.StartCurvesHz & " to " & My.Settings.EndCurvesHz & " Hz" & vbCrLf & vbCrLf
                            ' The first section overwrites the file (append False), so the second
                            ' section must be appended.
                            My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, TextFile, False)
                            TextFile = ""

                            'Waveform #1

                            For ctr As Integer = 0 To 3
                                ' Exit Select leaves both the loop and the Select in one step,
                                ' going straight to the dialog close below.
                                If StopProcess Then Process_Type = 62 : Exit Select

                                If Microsoft.VisualBasic.Left(Order(ctr), 1) = "R" And My.Settings.ShowRadial Then
                                    SaveCurvesData(1)
                                    ' After each channel TextFile is left holding a single line
                                    ' break before the next channel is saved.
                                    TextFile = vbCrLf
                                End If
                                If Microsoft.VisualBasic.Left(Order(ctr), 1) = "V" And My.Settings.ShowVertical Then
                                    SaveCurvesData(2)
                                    TextFile = vbCrLf
                                End If
                                If Microsoft.VisualBasic.Left(Order(ctr), 1) = "T" And My.Settings.ShowTransverse Then
                                    SaveCurvesData(3)
                                    TextFile = vbCrLf
                                End If
                            Next

                            'Waveform #2

                            Process_Type = 62

                            ' Assigned, not appended, so the line break left by the loop is
                            ' replaced by a header that starts with its own blank line.
                            TextFile = vbCrLf & "Waveform #2" & vbCrLf
                            SaveCommonRecordData()
                            If StopProcess Then Exit Select

                            TextFile &= "Frequency Range: " & My.Settings.StartCurvesHz & " to " & My.Settings.EndCurvesHz & " Hz" & vbCrLf & vbCrLf
                            ' Append True adds the second header after the first waveform's curves
                            ' instead of replacing the file.
                            My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, TextFile, True)
                            TextFile = ""

                            For ctr As Integer = 0 To 3
                                ' Process_Type is already back at 62 here, so this loop only needs
                                ' Exit For on a stop.
                                If StopProcess Then Exit For

                                If Microsoft.VisualBasic.Left(Order(ctr), 1) = "R" And My.Settings.ShowRadial Then
                                    SaveCurvesData(1)
                                    TextFile = vbCrLf
                                End If
                                If Microsoft.VisualBasic.Left(Order(ctr), 1) = "V" And My.Settings.ShowVertical Then
                                    SaveCurvesData(2)
                                    TextFile = vbCrLf
                                End If
                                If Microsoft.VisualBasic.Left(Order(ctr), 1) = "T" And My.Settings.ShowTransverse Then
                                    SaveCurvesData(3)
                                    TextFile = vbCrLf
                                End If
                            Next

                    End Select
                End If

            Else

                'BARGRAPH DATA

                With ProgressDialog
                    .Label1.Text = "Saving Bargraph Data"
                    .ProgressBar1.Style = ProgressBarStyle.Continuous

                    ' The bar progress range gets 100 steps for each enabled series: with acoustic
                    ' and seismic on and VS off, max is 200; with none on, it is 0.
                    Dim max As Integer = 0

                    If My.Settings.ShowBarAcoustic Then
                        max += 100
                    End If
                    If My.Settings.ShowBarSeismic Then
                        max += 100
                    End If
                    If My.Settings.ShowBarVS Then
                        max += 100
                    End If

                    .ProgressBar1.Maximum = max
                    .Show(Me)
                End With

                Cursor = Cursors.WaitCursor
                Application.DoEvents()

                TextFile = "Bargraph Data File" & vbCrLf & vbCrLf

                ' Bargraph data is written by a single call that receives the chosen path, after
                ' the title line has been placed in TextFile.
                SaveBarGraphData(SaveFileDialog1.FileName)

            End If

            ProgressDialog.Close()
            Cursor = Cursors.Default

            ' The path is wrapped in quotes because the generated names contain spaces (for
            ' example "shot12 FFT (Vel).txt"), which would otherwise split it into several Notepad
            ' arguments.
            If MsgBox("The data are saved.  Do you want to view the contents with Notepad?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Dim result As Double = Shell("notepad.exe """ & SaveFileDialog1.FileName & """", AppWinStyle.NormalFocus)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Opens the curves data list as a modal dialog; this form waits until it closes.
    ''' </summary>
    Private Sub CurvesButtonList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurvesButtonList.Click

        CurvesDataList.ShowDialog()

    End Sub

    ''' <summary>
    ''' Rebuilds the information box from the shared bargraph fields, starting from BarInformation
    ''' so earlier text is replaced rather than extended.
    ''' </summary>
    Public Sub ShowBarParameters()

        With RichTextBoxInformation
            .Text = BarInformation
            .Text &= "Start: " & BarStartDateTime & vbCrLf
            .Text &= "End: " & BarEndDateTime & vbCrLf
            ' Indexes 0 to 10 map to interval labels, so index 4 adds "Time Marks: 1 Hour"; any
            ' other index adds no Time Marks line at all.
            Select Case BarTimeMarkIndex
                Case 0
                    .Text &= "Time Marks: 1 Minute" & vbCrLf
                Case 1
                    .Text &= "Time Marks: 15 Minutes" & vbCrLf
                Case 2
                    .Text &= "Time Marks: 30 Minutes" & vbCrLf
                Case 3
                    .Text &= "Time Marks: 45 Minutes" & vbCrLf
                Case 4
                    .Text &= "Time Marks: 1 Hour" & vbCrLf
                Case 5
                    .Text &= "Time Marks: 2 Hours" & vbCrLf
                Case 6
                    .Text &= "Time Marks: 4 Hours" & vbCrLf
                Case 7
                    .Text &= "Time Marks: 6 Hours" & vbCrLf
                Case 8
                    .Text &= "Time Marks: 12 Hours" & vbCrLf
                Case 9
                    .Text &= "Time Marks: 1 Day" & vbCrLf
                Case 10
                    .Text &= "Time Marks: 1 Week" & vbCrLf
            End Select
            .Text &= "Time Marks Start: " & BarTimeMarkStart & vbCrLf
            ' A skip value of 0 is shown as every 1 sample; any other value is printed as it is,
            ' for example 5 gives "Show Peaks Every: 5 Samples".
            If BarSkipSamples = 0 Then
                .Text &= "Show Peaks Every: 1 Sample" & vbCrLf
            Else
                .Text &= "Show Peaks Every: " & BarSkipSamples & " Samples" & vbCrLf
            End If
            .Text &= "Show Seismic >: " & BarSeisThreshold & vbCrLf
            ' The acoustic line has no trailing line break, so it is the last line of the box.
            .Text &= "Show Acoustic >: " & BarAirThreshold
        End With

    End Sub

    Private Sub ToolStripMenuItemEnlarge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemEnlarge.Click

        ' A record of 50 samples or fewer is treated as a calibration response test; this check
        ' comes first, so it wins even for bargraph files.
        If Samples <= 50 Then
            MsgBox("The enlarge option is not available for a calibration response test.", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Bargraph files are refused before Process_Type is looked at; for other files only the
        ' standard, FFT and curves analyses (types 0, 1 and 2) open the enlarge dialog.
        If LCase(finf.Extension) <> ".bar" And LCase(finf.Extension) <> ".mbr" Then
            Select Case Process_Type
                Case 0, 1, 2
                    Analyze_Enlarge.ShowDialog()
                Case Else
                    MsgBox("The enlarge option is only available for a standard, FFT or curves analysis.", MsgBoxStyle.Information)
            End Select
        Else
            MsgBox("The enlarge option is not available for bargraph data.", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub RadioButtonSlowest_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonSlowest.CheckedChanged

    End Sub

    Private Sub RadioButtonMedium_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonMedium.CheckedChanged

    End Sub

    Private Sub RadioButtonFastest_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonFastest.CheckedChanged

    End Sub

End Class
