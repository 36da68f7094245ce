' Exports the analysis now shown on the form to a text file when one of eight save labels is
' clicked. The handler first names and titles a save dialog from the loaded file's extension and
' the Process_Type code. Once the user confirms, it builds the file in the shared TextFile string:
' a heading line, then SaveCommonRecordData, then the type-specific data written here or by
' SaveWaveformData, SaveFFTData, SaveCurvesData or SaveBarGraphData. StopProcess is cleared before
' saving and checked after the record data and inside the axis loops, so a stop cuts the save
' short. A progress dialog stays open during the save, and afterwards the user may open the result
' in Notepad.
Option Explicit On
Imports Microsoft.Office.Interop
Imports Seismograph_Data_Analysis.publicEvents
Partial Public Class Analyze_New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves all eight labels and never reads sender, so the label clicked does not
    ''' choose the output; only Process_Type and the loaded file's extension do.
    ''' </summary>
    Private Sub SaveAsText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelSaveText.Click, LabelSaveFFTText.Click, LabelSaveTextCurves.Click, LabelDisplacementText.Click, LabelAccelerationText.Click, LabelPVRSText.Click, LabelResponseWaveformText.Click, LabelPonderationText.Click
        Dim i, j As Integer

        With SaveFileDialog1
            .AddExtension = True
            .CheckPathExists = True
            .DefaultExt = "txt"
            ' Starts from the current waveform's path with its extension removed, so a suffix can
            ' be appended and .txt added later; for example Shot1.dat with Process_Type 1 becomes
            ' Shot1 FFT (Vel).txt.
            .FileName = IO.Path.ChangeExtension(Current_Waveform, Nothing)

            ' Bargraph files are recognised by a .bar or .mbr extension, compared
            ' case-insensitively through LCase; every other extension takes the waveform branch,
            ' where .dtsx is named as a simulation before Process_Type is consulted.
            If LCase(finf.Extension) <> ".bar" And LCase(finf.Extension) <> ".mbr" Then
                If LCase(finf.Extension) = ".dtsx" Then 'Alpha-Blast V10 Simulation
                    .FileName &= " Alpha-Blast V10 Simulation"
                    .Title = "Save Alpha-Blast Simulation"
                Else
                    ' Codes that differ by 100 or 200 share one name and one save path, while
                    ' codes such as 31, 41 and 51 pick the FFT or response variant of a base type.
                    Select Case Process_Type
                        Case 0, 100, 200
                            .FileName &= " Waveform (Vel)"
                            .Title = "Save Velocity Waveform Data"
                        Case 1, 101
                            .FileName &= " FFT (Vel)"
                            .Title = "Save Waveform FFT Data"
                        Case 2, 102
                            .FileName &= " Curves (Vel)"
                            .Title = "Save Waveform Curves Data"
                        Case 3, 103, 203
                            .FileName &= " Waveform (Dis)"
                            .Title = "Save Displacement Waveform Data"
                        Case 31, 131
                            .FileName &= " FFT (Dis)"
                            .Title = "Save Displacement FFT Data"
                        Case 4, 104
                            .FileName &= " Waveform (Acc)"
                            .Title = "Save Acceleration Waveform Data"
                        Case 41, 141
                            .FileName &= " FFT (Acc)"
                            .Title = "Save Acceleration FFT Data"
                        Case 5, 105
                            .FileName &= " Response Spectra"
                            .Title = "Save Response Spectra Data"
                        Case 51, 151
                            .FileName &= " Response Waveform"
                            .Title = "Save Response Waveform Data"
                        Case 10, 110
                            .FileName &= " Ponderation"
                            .Title = "Save Ponderation Waveform Data"
                        Case 60
                            .FileName &= " Comparison"
                            .Title = "Save Comparison Waveform Data"
                        Case 61
                            .FileName &= " Comparison FFT"
                            .Title = "Save Comparison FFT Data"
                        Case 62
                            .FileName &= " Comparison Curves"
                            .Title = "Save Comparison Curves Data"
                        ' Any code not listed ends the handler before the dialog is shown, so no
                        ' file is written and none of the state set below is touched.
                        Case Else
                            MsgBox("The Save as Text feature is not available for the current analysis.", MsgBoxStyle.Information)
                            Exit Sub
                    End Select
                End If
            Else
                .FileName &= " Bargraph"
                .Title = "Save Bargraph Data"
            End If

            ' Adds .txt to the suffixed name, so the dialog opens with, for example, Shot1
            ' Bargraph.txt already filled in.
            .FileName = IO.Path.ChangeExtension(.FileName, ".txt")

            .Filter = "Text Files (*.txt)|*.txt"
            .OverwritePrompt = True
        End With

        ' Everything below runs only when the user confirms; Cancel leaves the data and the flags
        ' as they were.
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Records the window now on screen in the Displayed fields before any saver runs; for
            ' example Window_Left 0.5 and Window_Right 2.0 give a width of 1.5.
            DisplayedWindowLeft = Window_Left
            DisplayedWindowRight = Window_Right
            DisplayedWindowWidth = Window_Right - Window_Left
            ' TextFile is the buffer all the savers share and StopProcess the shared stop flag;
            ' both are reset so nothing from an earlier save carries over.
            TextFile = ""
            StopProcess = False
            ' This test reads the last three characters of the selected record's name,
            ' case-sensitively, rather than finf.Extension, so the branch follows the record
            ' picked in NumericUpDownRecords, whose value is 1-based.
            If Not (Strings.Right(SelectedRecords(NumericUpDownRecords.Value - 1), 3) = "bar") And Not (Strings.Right(SelectedRecords(NumericUpDownRecords.Value - 1), 3) = "mbr") Then
                With ProgressDialog
                    .ProgressBar1.Style = ProgressBarStyle.Continuous
                    .ProgressBar1.Maximum = 100
                    ' Show(Me) opens the progress dialog without blocking and owned by this form,
                    ' so the save runs while it is visible; the DoEvents after each label change
                    ' lets it repaint.
                    .Show(Me)
                    If LCase(finf.Extension) = ".dtsx" Then 'Alpha-Blast V10 Simulation
                        .Label1.Text = "Saving Alpha-Blast V10 Simulation Data - " & My.Computer.FileSystem.GetName(SaveFileDialog1.FileName)
                        My.Application.DoEvents()
                        TextFile = "Alpha-Blast V10 Simulation Data File" & vbCrLf & vbCrLf
                        SaveCommonRecordData()
                        ' For a simulation, a stop leaves the handler at once, so the progress
                        ' dialog is not closed here and no Notepad prompt follows, unlike the Exit
                        ' Select used in the cases below.
                        If StopProcess Then Exit Sub
                        SaveWaveformData(SaveFileDialog1.FileName)
                    Else
                        Select Case Process_Type
                            Case 0, 100, 200
                                .Label1.Text = "Saving Velocity Waveform Data - " & My.Computer.FileSystem.GetName(SaveFileDialog1.FileName)
                                My.Application.DoEvents()
                                TextFile = "Velocity Waveform Data File" & vbCrLf & vbCrLf
                                SaveCommonRecordData()
                                ' Exit Select on a stop skips only the data part; control still
                                ' reaches the dialog close and the Notepad prompt at the end.
                                If StopProcess Then Exit Select
                                SaveWaveformData(SaveFileDialog1.FileName)

                            Case 1, 101
                                .Label1.Text = "Saving Waveform FFT Data - " & My.Computer.FileSystem.GetName(SaveFileDialog1.FileName)
                                My.Application.DoEvents()
                                TextFile = "Velocity FFT Data File" & vbCrLf & vbCrLf
                                SaveCommonRecordData()
                                If StopProcess Then Exit Select
                                ' The FFT range from settings goes into the buffer after the
                                ' record data, so it sits below them before SaveFFTData is called.
                                TextFile &= "Frequency Range: " & My.Settings.StartFFTHz & " to " & My.Settings.EndFFTHz & " Hz" & vbCrLf
                                SaveFFTData()

                            Case 2, 102
                                .Label1.Text = "Saving Waveform Curves Data"
                                My.Application.DoEvents()
                                TextFile = "Velocity Curves Data File" & vbCrLf
                                SaveCommonRecordData()
                                If StopProcess Then Exit Select
                                TextFile &= "Frequency Range: " & My.Settings.StartCurvesHz & " to " & My.Settings.EndCurvesHz & " Hz" & vbCrLf
                                ' The header is written first with append False, replacing any
                                ' existing file, and TextFile is cleared so the per-axis curves
                                ' start from an empty buffer.
                                My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, TextFile, False)
                                TextFile = ""
                                ' Walks the four Order slots and saves each axis whose first
                                ' letter matches and whose Show setting is on, passing 1, 2 or 3
                                ' for radial, vertical or transverse; with Order R, T, V and
                                ' vertical hidden, axes 1 then 3 are saved, and a slot starting
                                ' with another letter adds nothing.
                                For i = 0 To 3
                                    If StopProcess Then
                                        Exit For
                                    Else
                                        If Strings.Left(Order(i), 1) = "R" And My.Settings.ShowRadial Then
                                            SaveCurvesData(1)
                                        End If
                                        If Strings.Left(Order(i), 1) = "V" And My.Settings.ShowVertical Then
                                            SaveCurvesData(2)
                                        End If
                                        If Strings.Left(Order(i), 1) = "T" And My.Settings.ShowTransverse Then
                                            SaveCurvesData(3)
                                        End If
                                    End If
                                Next

                            Case 3, 103, 203
                                .Label1.Text = "Saving Displacement Waveform Data"
                                My.Application.DoEvents()
                                TextFile = "Displacement Waveform Data File" & vbCrLf & vbCrLf
                                SaveCommonRecordData()
                                If StopProcess Then Exit Select
                                SaveWaveformData(SaveFileDialog1.FileName)

                            Case 31, 131
                                .Label1.Text = "Saving Displacement FFT Data"
                                My.Application.DoEvents()
                                TextFile = "Displacement FFT Data File" & vbCrLf & vbCrLf
                                SaveCommonRecordData()
                                If StopProcess Then Exit Select
                                TextFile &= "Frequency Range: " & My.Settings.StartFFTHz & " to " & My.Settings.EndFFTHz & " Hz" & vbCrLf
                                SaveFFTData()

                            Case 4, 104
                                .Label1.Text = "Saving Acceleration Waveform Data"
                                My.Application.DoEvents()
                                TextFile = "Acceleration Waveform Data File" & vbCrLf & vbCrLf
                                SaveCommonRecordData()
                                If StopProcess Then Exit Select
                                SaveWaveformData(SaveFileDialog1.FileName)

                            Case 41, 141
                                .Label1.Text = "Saving Acceleration FFT Data"
                                My.Application.DoEvents()
                                TextFile = "Acceleration FFT Data File" & vbCrLf & vbCrLf
                                SaveCommonRecordData()
                                If StopProcess Then Exit Select
                                TextFile &= "Frequency Range: " & My.Settings.StartFFTHz & " to " & My.Settings.EndFFTHz & " Hz" & vbCrLf
                                SaveFFTData()

                            Case 5, 105
                                .Label1.Text = "Saving Response Spectra Data"
                                My.Application.DoEvents()
                                TextFile = "Response Spectra Data File" & vbCrLf & vbCrLf
                                SaveCommonRecordData()
                                If StopProcess Then Exit Select
                                ' Unlike the other analyses, the response spectra body is built
                                ' entirely here from Analysis, over the fixed 1 to 50 Hz range,
                                ' instead of by a separate saver.
                                TextFile += "Frequency Range: 1 to 50 Hz" & vbCrLf & vbCrLf
                                TextFile &= "The data values are in the following order:" & vbCrLf & "   Frequency (Hz)" & vbCrLf
                                ' The legend lists the shown axes in the same Order sequence used
                                ' for the columns below, so each comma-separated value can be
                                ' matched to its axis.
                                For j = 0 To 3
                                    If Strings.Left(Order(j), 1) = "R" And My.Settings.ShowRadial Then TextFile &= "   Radial" & vbCrLf
                                    If Strings.Left(Order(j), 1) = "V" And My.Settings.ShowVertical Then TextFile &= "   Vertical" & vbCrLf
                                    If Strings.Left(Order(j), 1) = "T" And My.Settings.ShowTransverse Then TextFile &= "   Transverse" & vbCrLf
                                Next
                                ' ResponseSpectra leaves the spectra in Analysis(axis, Hz), axis 1 to 3
                                ' for R, V and T: one row for each whole frequency from 1 to 50 Hz,
                                ' with the shown axes in Order sequence.
                                For i = 1 To 50
                                    ' Each row starts with the frequency, then one value per shown
                                    ' axis formatted with UnitsFormat; with all three shown in
                                    ' order R, V, T, row 7 reads 7 followed by Analysis(1, 7),
                                    ' Analysis(2, 7) and Analysis(3, 7).
                                    TextFile &= i
                                    For j = 0 To 3
                                        If Strings.Left(Order(j), 1) = "R" And My.Settings.ShowRadial Then TextFile &= ", " & Format(Analysis(1, i), My.Settings.UnitsFormat)
                                        If Strings.Left(Order(j), 1) = "V" And My.Settings.ShowVertical Then TextFile &= ", " & Format(Analysis(2, i), My.Settings.UnitsFormat)
                                        If Strings.Left(Order(j), 1) = "T" And My.Settings.ShowTransverse Then TextFile &= ", " & Format(Analysis(3, i), My.Settings.UnitsFormat)
                                    Next
                                    TextFile &= vbCrLf
                                Next
                                ' The whole spectra file goes out in one write that replaces any
                                ' existing file; StopProcess is not checked inside these loops.
                                My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, TextFile, False)

                            Case 51, 151
                                .Label1.Text = "Saving Response Waveform Data"
                                My.Application.DoEvents()
                                TextFile = "Response Waveform Data File" & vbCrLf & vbCrLf
                                SaveCommonRecordData()
                                If StopProcess Then Exit Select
                                SaveWaveformData(SaveFileDialog1.FileName)

                            Case 10, 110
                                .Label1.Text = "Saving Ponderation Waveform Data"
                                My.Application.DoEvents()
                                TextFile = "Ponderation Waveform Data File" & vbCrLf & vbCrLf
                                SaveCommonRecordData()
                                If StopProcess Then Exit Select
                                SaveWaveformData(SaveFileDialog1.FileName)

                            Case 60
                                .Label1.Text = "Saving Comparison Waveform Data - " & My.Computer.FileSystem.GetName(SaveFileDialog1.FileName)
                                My.Application.DoEvents()
                                TextFile = "Comparison Waveform Data File" & vbCrLf & vbCrLf
                                SaveCommonRecordData()
                                If StopProcess Then Exit Select
                                SaveWaveformData(SaveFileDialog1.FileName)

                            Case 61
                                .Label1.Text = "Saving Comparison FFT Data"
                                My.Application.DoEvents()
                                TextFile = "Comparison FFT Data File" & vbCrLf & vbCrLf
                                SaveCommonRecordData()
                                If StopProcess Then Exit Select
                                TextFile &= "Frequency Range: " & My.Settings.StartFFTHz & " to " & My.Settings.EndFFTHz & " Hz" & vbCrLf
                                SaveFFTData()

                            Case 62
                                .Label1.Text = "Saving Comparison Curves Data"
                                My.Application.DoEvents()
                                TextFile = "Comparison Curves Data File" & vbCrLf & vbCrLf
                                TextFile &= "Waveform #1" & vbCrLf
                                ' Process_Type is 2 while the first waveform's record data and
                                ' curves are saved, and it is set back to 62 on every way out of
                                ' this block, including both stop exits.
                                Process_Type = 2
                                SaveCommonRecordData()
                                If StopProcess Then Process_Type = 62 : Exit Select
                                TextFile &= "Frequency Range: " & My.Settings.StartCurvesHz & " to " & My.Settings.EndCurvesHz & " Hz" & vbCrLf & vbCrLf
                                ' The first waveform's header replaces the file, while the second
                                ' waveform's header further down is appended, so both sections end
                                ' up in one file.
                                My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, TextFile, False)
                                TextFile = ""
                                For j = 0 To 3
                                    ' A stop here leaves the whole Select, so the second waveform
                                    ' is not saved, but only after the comparison code is
                                    ' restored.
                                    If StopProcess Then
                                        Process_Type = 62
                                        Exit Select
                                    Else
                                        If Strings.Left(Order(j), 1) = "R" And My.Settings.ShowRadial Then
                                            SaveCurvesData(1)
                                            ' TextFile is left holding one line break after each
                                            ' saved axis, ready for the next call.
                                            TextFile = vbCrLf
                                        End If
                                        If Strings.Left(Order(j), 1) = "V" And My.Settings.ShowVertical Then
                                            SaveCurvesData(2)
                                            TextFile = vbCrLf
                                        End If
                                        If Strings.Left(Order(j), 1) = "T" And My.Settings.ShowTransverse Then
                                            SaveCurvesData(3)
                                            TextFile = vbCrLf
                                        End If
                                    End If
                                Next
                                ' Restored before the second waveform, so its record data are
                                ' saved under the comparison code.
                                Process_Type = 62
                                ' The second waveform gets a fresh buffer with its own heading,
                                ' which replaces the line break left by the last axis.
                                TextFile = vbCrLf & "Waveform #2" & vbCrLf
                                SaveCommonRecordData()
                                If StopProcess Then Exit Select
                                TextFile &= "Frequency Range: " & My.Settings.StartCurvesHz & " to " & My.Settings.EndCurvesHz & " Hz" & vbCrLf & vbCrLf
                                ' Append is True here, so the second header follows what the first
                                ' waveform already put in the file instead of replacing it.
                                My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, TextFile, True)
                                TextFile = ""
                                ' Unlike the first loop, a stop here only leaves the loop, since
                                ' Process_Type is already back at 62.
                                For j = 0 To 3
                                    If StopProcess Then
                                        Exit For
                                    Else
                                        If Strings.Left(Order(j), 1) = "R" And My.Settings.ShowRadial Then
                                            SaveCurvesData(1)
                                            TextFile = vbCrLf
                                        End If
                                        If Strings.Left(Order(j), 1) = "V" And My.Settings.ShowVertical Then
                                            SaveCurvesData(2)
                                            TextFile = vbCrLf
                                        End If
                                        If Strings.Left(Order(j), 1) = "T" And My.Settings.ShowTransverse Then
                                            SaveCurvesData(3)
                                            TextFile = vbCrLf
                                        End If
                                    End If
                                Next
                        End Select
                    End If
                End With
            Else
                With ProgressDialog
                    .Label1.Text = "Saving Bargraph Data"
                    .ProgressBar1.Style = ProgressBarStyle.Continuous
                    ' The progress maximum is 100 for each bar type shown: with acoustic and
                    ' seismic shown but VS hidden, i is 200, and with none shown it is 0.
                    i = 0
                    If My.Settings.ShowBarAcoustic Then i = i + 100
                    If My.Settings.ShowBarSeismic Then i = i + 100
                    If My.Settings.ShowBarVS Then i = i + 100
                    .ProgressBar1.Maximum = i
                    .Show(Me)
                End With
                Cursor = Cursors.WaitCursor
                My.Application.DoEvents()
                TextFile = "Bargraph Data File" & vbCrLf & vbCrLf
                ' The bargraph saver gets the chosen path and starts from the heading already in
                ' TextFile.
                SaveBarGraphData(SaveFileDialog1.FileName)
            End If

            ' Reached by every path except the simulation stop exit; the dialog is closed and the
            ' wait cursor, which only the bargraph path sets, is cleared.
            ProgressDialog.Close()
            Cursor = Cursors.Default

            If MsgBox("The data are saved.  Do you want to view the contents with Notepad?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' The path is wrapped in quotes so Notepad receives it as one argument even when
                ' it holds spaces, as the suggested names do.
                Shell("notepad.exe """ & SaveFileDialog1.FileName & """", AppWinStyle.NormalFocus)
            End If
        End If
    End Sub
End Class
