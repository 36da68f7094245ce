' Fills the review grid with one row per record file: each file goes to a loader chosen by its
' extension, and the shared values that loader leaves behind (peaks, dates, Status, job and event
' numbers) become display text and a colour-coded alert. The file list comes either from the
' folder list box or from a FullPath array already filled by a search. RecordGraph, RecordImage
' and OtherNotes are sized to the same index range, and each row's last cell stores its index so
' the row can still reach them after sorting. The loop pumps UI events and can be cancelled
' through StopProcess. At the end the grid is sorted by date, the first row is shown, headers are
' set for standard or advanced sensors and ribbon commands are enabled.
Imports Microsoft.Office.Interop ' automation object for Microsoft Excel
Imports System.Windows.Forms.Form

Imports System.IO.Directory
Imports System.Globalization
Imports System.Deployment

Imports System.Math
Imports DAO
Imports SDAReports
Partial Public Class ReviewRecords
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads every record in FullPath into DataGridView1. It shares form-level state with the
    ''' loaders it calls (Decompresssum_Bar, LoadMergedBar, Decompression, LoadGraphic, LoadImage)
    ''' and reads their results straight after each call, so the order load, then read Status and
    ''' peaks, then build the row must be kept.
    ''' </summary>
    Public Sub LoadFiles()
        Dim maxpeak As Single
        Dim vectorpeak As Single

        ' StopProcess is cleared here and checked at the top of each loop pass; DoEvents at the
        ' loop's start lets a UI handler set it mid-load.
        StopProcess = False
        ' The form is disabled while DoEvents runs so grid clicks cannot act on a half-filled
        ' grid; it is enabled again near the end.
        Enabled = False
        DataGridView1.Rows.Clear()
        ' Column 3 holds real Date values, so the sort at the end is chronological instead of
        ' alphabetical.
        DataGridView1.Columns(3).ValueType = GetType(Date)
        Cursor = Cursors.WaitCursor
        Dim I As Long
        Dim LastMax As Integer = 0
        ' Without a prior search the paths are rebuilt from the folder list; after a search
        ' FullPath is used as it stands and the folder box is blanked.
        If UsedFind = False Then
            FileListBox1.Refresh()
            LastMax = FileListBox1.Items.Count - 1
            ReDim FullPath(LastMax)
            For I = 0 To FileListBox1.Items.Count - 1
                FullPath(I) = My.Settings.DataPath + LCase(FileListBox1.Items(I))
            Next
        Else
            TextBoxFolder.Text = ""
            LastMax = FullPath.GetUpperBound(0)
        End If
        With ProgressDialog
            .ProgressBar1.Value = 0
            ' PerformStep runs once per record, LastMax + 1 times in all; the bar stops at
            ' Maximum, so the extra step is absorbed. An empty folder gives LastMax = -1, which no
            ' bar takes.
            .ProgressBar1.Maximum = Max(LastMax, 0)
            .Show(Me)
        End With
        ReDim RecordGraph(LastMax)
        ReDim RecordImage(LastMax)
        ReDim OtherNotes(LastMax)
        ' ShowMessages and ShowMessagebox let the user silence error and corruption prompts for
        ' the rest of this load only, since they are local and start True on each call.
        Dim ShowMessages As Boolean = True
        Dim PossiblyCorrupted As Boolean = False
        Dim ShowMessagebox As Boolean = True
        Dim AlertString As String = ""
        StatusStrip1.Items(0).Text = "Records Shown: 0"
        TextBoxNotes.Text = ""
        For I = 0 To LastMax
            PossiblyCorrupted = False
            If StopProcess = True Then
                StopProcess = False
                Exit For
            End If
            Current_Waveform = My.Computer.FileSystem.GetName(FullPath(I))
            ProgressDialog.ProgressBar1.PerformStep()
            ProgressDialog.Label1.Text = "Loading Record " & CStr(I + 1) & " of " & CStr(LastMax + 1) & " [" & Current_Waveform & "]"
            My.Application.DoEvents()
            If My.Computer.FileSystem.FileExists(FullPath(I)) = True Then
                ' JustInformation is set before the loader runs and cleared after it, so graphics
                ' loading depends on LoadGraphics only during that one call.
                If My.Settings.LoadGraphics = True Then
                    JustInformation = False
                Else
                    JustInformation = True
                End If
                ' Status is read after the load, so it is reset here to keep the previous record's
                ' status from carrying over.
                Status = "OK"
                If Strings.Right(Current_Waveform, 3) = "bar" Then
                    Decompresssum_Bar(FullPath(I))
                ElseIf Strings.Right(Current_Waveform, 3) = "mbr" Then
                    LoadMergedBar(FullPath(I))
                    Job_Number = "000"
                Else
                    Decompression(FullPath(I), True)
                End If
                JustInformation = False
                AlertString = ""

                ' A 50 duration marks a calibration record, but only for files that are not .bar
                ' or .mbr.
                If Duration = 50 And
                    Not LCase(Strings.Right(Current_Waveform, 3)) = "bar" And
                    Not LCase(Strings.Right(Current_Waveform, 3)) = "mbr" Then
                    AlertString = "Calibration"
                End If
                If Status = "Data Overwritten" Then
                    If Len(AlertString) > 0 Then
                        AlertString += " - Summary Data Only"
                    Else
                        AlertString = "Summary Data Only"
                    End If
                ElseIf Status = "Bad Record" Then
                    If Len(AlertString) > 0 Then
                        AlertString += " - Bad Record"
                    Else
                        AlertString = "Bad Record"
                    End If
                ElseIf Status = "Pre-Trigger " Then
                    ' OtherNotes(I) gathers explanatory text for record I.
                    OtherNotes(I) += "The summary data and record data are in conflict. However, the conflict is in the pre-trigger only. The seismograph does not analyze pre-trigger data when determining peak values."
                    If InStr(System.Globalization.CultureInfo.CurrentUICulture.ToString(), "de") <> 0 Then
                    End If
                ElseIf Status = "Conflict" Then
                    OtherNotes(I) += "The summary data and record data are in conflict. This may be an indication of a bad download. The summary data contains the peak values as recorded by the seismograph."
                    OtherNotes(I) += " However, an analysis of the record data shows that the record data conflicts with the reported peak values."

                    If InStr(System.Globalization.CultureInfo.CurrentUICulture.ToString(), "de") <> 0 Then
                    End If
                ElseIf Status = "Pre-Trigger Conflict" Then
                    OtherNotes(I) += "The summary data and record data are in conflict in both the pre-trigger and post-trigger. This may be an indication of a bad download. The summary data contains the peak values as recorded by the seismograph."
                    OtherNotes(I) += " However, an analysis of the record data shows that the record data conflicts with the reported peak values."

                    If InStr(System.Globalization.CultureInfo.CurrentUICulture.ToString(), "de") <> 0 Then
                    End If
                End If
                ' NumberText stays empty for any record that takes none of the branches below.
                Dim NumberText As String = ""

                Try
                    ' Both .bar and .mbr end in "r", so both take this branch; for .mbr,
                    ' Job_Number was set to "000" above, which gives NumberText "000". A
                    ' non-numeric Job_Number makes CInt throw, which lands in the outer Catch and
                    ' marks the row Bad Record.
                    If LCase(Strings.Right(Current_Waveform, 1)) = "r" Then 'Event Manual Waveform
                        If msg = "Failed" Then
                            AlertString = "Summary Access Failed"
                        End If
                        NumberText = Format(CInt(Job_Number), "000")
                        vectorpeak = Bar_Seis
                        If Bar_AirMb > 0 Then
                            maxpeak = Bar_AirMb
                        Else
                            maxpeak = 0
                        End If
                    ElseIf LCase(Strings.Right(Current_Waveform, 3)) = "tsx" Then
                        AlertString = "Alpha-Blast Simulation"
                        ' vectorpeak is the largest of channels 1 to 3; for example 0.5, 1.2 and
                        ' 0.8 give 1.2.
                        If MaxAmp(1) > MaxAmp(2) Then
                            vectorpeak = MaxAmp(1)
                        Else
                            vectorpeak = MaxAmp(2)
                        End If
                        If MaxAmp(3) > vectorpeak Then vectorpeak = MaxAmp(3)
                        maxpeak = 0
                        NumberText = Format(CInt(EventNumber), "000")
                    ElseIf Not LCase(Strings.Right(Current_Waveform, 3)) = "mbr" Then 'Not event waveform
                        If msg = "Failed" Or Samples = 0 Then
                            AlertString = "Summary Access Failed"
                        End If
                        NumberText = Format(CInt(EventNumber), "000")
                        If MaxAmp(1) > MaxAmp(2) Then
                            vectorpeak = MaxAmp(1)
                        Else
                            vectorpeak = MaxAmp(2)
                        End If
                        If MaxAmp(3) > vectorpeak Then vectorpeak = MaxAmp(3)
                        ' Channel 0 is taken as the air peak here, while tsx records get no air
                        ' value.
                        maxpeak = MaxAmp(0)
                    End If

                    RecordArray(0) = "0"
                    RecordArray(1) = LCase(Current_Waveform)
                    RecordArray(2) = NumberText
                    ' When a date cannot be formatted, a fixed placeholder date keeps CDate on the
                    ' row valid.
                    Try
                        If LCase(Strings.Right(Current_Waveform, 3)) = "bar" Or LCase(Strings.Right(Current_Waveform, 3)) = "mbr" Then
                            RecordArray(3) = Format(JobStartDateTime, "short date") & " " & Format(JobStartDateTime, "HH:mm")
                            RecordArray(4) = Format(JobStartDateTime, "HH:mm") & " - " & Format(JobEndDateTime, "HH:mm")
                        Else
                            RecordArray(3) = Format(RecordDate, "short date") & " " & Format(RecordDate, "HH:mm")
                            RecordArray(4) = Format(RecordDate, "HH:mm")
                        End If
                    Catch ex As Exception
                        RecordArray(3) = "1/1/1950 00:00"
                        RecordArray(4) = "00:00"
                    End Try

                    RecordArray(5) = Format(vectorpeak, My.Settings.UnitsFormat)
                    If UseAdvancedSensors = False Then
                        ' Air peaks are in mbar. At 0.02 mbar, dB gives 20*Log10(0.02/0.0000002) =
                        ' 20*5 = 100, psi gives 0.00029 and Pa gives 2, which matches the "<" text
                        ' shown when there is no positive peak.
                        If maxpeak > 0 Then
                            If My.Settings.AirUnits = enumAir.dB Then
                                RecordArray(6) = Format(20 * Log10(maxpeak / 0.0000002), "0") & " /"
                            End If
                            If My.Settings.AirUnits = enumAir.mbar Then
                                RecordArray(6) = Format(maxpeak, "0.00") & " /"
                            End If
                            If My.Settings.AirUnits = enumAir.psi Then
                                RecordArray(6) = Format(0.0145 * maxpeak, "0.0000") & " /"
                            End If
                            If My.Settings.AirUnits = enumAir.Pa_z Then
                                RecordArray(6) = Format(100 * maxpeak, "0") & " /"
                            End If
                        Else
                            If My.Settings.AirUnits = enumAir.dB Then
                                RecordArray(6) = "<100 /"
                            End If
                            If My.Settings.AirUnits = enumAir.mbar Then
                                RecordArray(6) = "<0.02 /"
                            End If
                            If My.Settings.AirUnits = enumAir.psi Then
                                RecordArray(6) = "<0.0003 /"
                            End If
                            If My.Settings.AirUnits = enumAir.Pa_z Then
                                RecordArray(6) = "<2 /"
                            End If
                        End If
                        ' Each unit text ends in " /", and this drops those two characters; for
                        ' example "100 /" becomes "100".
                        RecordArray(6) = Strings.Left(RecordArray(6), Len(RecordArray(6)) - 2)
                        If Not LCase(Strings.Right(Current_Waveform, 1)) = "r" Then
                            RecordArray(7) = Format(MaxAmp(1), My.Settings.UnitsFormat)
                            RecordArray(8) = Format(MaxAmp(2), My.Settings.UnitsFormat)
                            RecordArray(9) = Format(MaxAmp(3), My.Settings.UnitsFormat)
                        Else
                            RecordArray(7) = ""
                            RecordArray(8) = ""
                            RecordArray(9) = ""
                        End If
                    Else
                        ' With advanced sensors, columns 6 to 9 show all four channels, each in
                        ' its own format; the headers are set to match after the loop.
                        RecordArray(6) = Format(MaxAmp(0), Channel1UnitsFormat)
                        RecordArray(7) = Format(MaxAmp(1), Channel2UnitsFormat)
                        RecordArray(8) = Format(MaxAmp(2), Channel3UnitsFormat)
                        RecordArray(9) = Format(MaxAmp(3), Channel4UnitsFormat)
                    End If
                    Try
                    Catch ex As Exception

                    End Try
                    ' A vector peak above 25 times SeisMult (English) or 635 times SeisMult
                    ' (metric) flags the record. The metric limit is 25.4 times the English one.
                    If UseAdvancedSensors = False Then
                        If My.Settings.Units = Unit.English Then
                            If vectorpeak > (25 * SeisMult) Then 'English
                                PossiblyCorrupted = True
                            End If
                        Else
                            If vectorpeak > (635.0 * SeisMult) Then 'Metric
                                PossiblyCorrupted = True
                            End If
                        End If
                    End If
                    ' Each new alert is appended after " - " so earlier alerts such as
                    ' "Calibration" are kept.
                    If Len(AlertString) > 0 And PossiblyCorrupted = True Then
                        AlertString += " - Possibly Corrupted"
                    ElseIf PossiblyCorrupted Then
                        AlertString = "Possibly Corrupted"
                    End If
                    If ShowMessagebox = True And
                            PossiblyCorrupted = True And
                            Strings.Right(Current_Waveform, 3) <> "dtsx" Then
                        If MsgBox("The record " & Current_Waveform & " may be corrupted." & vbLf & vbLf & "Do you want the program to continue showing these messages?", vbQuestion Or vbYesNo Or vbCritical) = vbNo Then
                            ShowMessagebox = False
                        End If
                    End If
                    RecordArray(10) = AlertString
                    ' Overwritten and bad records get no graph and no thumbnail; RecordImage(I) is
                    ' cleared so the row gets an empty image cell.
                    If My.Settings.LoadGraphics = True And
                      Status <> "Data Overwritten" And
                      Status <> "Bad Record" Then
                        LoadGraphic(I)
                    End If
                    If Not Status = "Data Overwritten" And
                        Not Status = "Bad Record" And
                        My.Settings.ViewThumbnails = True Then
                        LoadImage(I)
                    Else
                        RecordImage(I) = Nothing
                    End If
                Catch ex As Exception
                    ' Any failure while building the row leaves a placeholder row: event "999",
                    ' the current time and zero peaks.
                    If ShowMessages = True Then
                        If MsgBox("There was an error accessing " & Current_Waveform & ".  If possible you should download this record again.  If not it probably should be deleted." & vbLf & vbLf & ex.Message & vbLf & vbLf & "Do you want the program to continue showing these error messages?", vbQuestion Or vbYesNo Or vbCritical) = vbNo Then
                            ShowMessages = False
                        End If

                    End If
                    RecordArray(1) = Current_Waveform
                    RecordArray(2) = "999"
                    RecordArray(3) = Format(Now(), "Short Date") & " " & Format(Now(), "HH:mm")
                    RecordArray(4) = Format(Now(), "HH:mm")
                    RecordArray(5) = "0"
                    RecordArray(6) = "0"
                    RecordArray(7) = "0"
                    RecordArray(8) = "0"
                    RecordArray(9) = "0"
                    ' "Bad Record" is added only when "Bad" is not already in the alert, so a
                    ' record whose Status was already Bad Record does not show it twice.
                    If Len(AlertString) > 0 And InStr(AlertString, "Bad") = 0 Then
                        AlertString = AlertString & " - Bad Record"
                    ElseIf InStr(AlertString, "Bad") = 0 Then
                        AlertString = "Bad Record"
                    End If
                    RecordArray(10) = AlertString
                End Try

            End If
            ' The last cell stores I, the record's index into RecordGraph, RecordImage and
            ' OtherNotes, which stays correct after the grid is sorted.
            DataGridView1.Rows.Add(0, RecordArray(1), RecordArray(2), CDate(RecordArray(3)), RecordArray(4), RecordArray(5), RecordArray(6), RecordArray(7), RecordArray(8), RecordArray(9), RecordArray(10), RecordImage(I), I)
            DataGridView1.Rows(I).Height = PictureBoxImage.Height
            ' The first matching alert text decides the colour, so "Calibration - Bad Record" gets
            ' ColorBad because Bad Record is checked before Calibration.
            If InStr(RecordArray(10), "Summary Access Failed") <> 0 Then
                DataGridView1.Rows(I).DefaultCellStyle.ForeColor = Color.Gray
            ElseIf InStr(RecordArray(10), "Summary Data Only") <> 0 Then
                DataGridView1.Rows(I).DefaultCellStyle.ForeColor = My.Settings.ColorBad
            ElseIf InStr(RecordArray(10), "Bad Record") <> 0 Then
                DataGridView1.Rows(I).DefaultCellStyle.ForeColor = My.Settings.ColorBad
            ElseIf InStr(RecordArray(10), "Calibration") <> 0 Then
                DataGridView1.Rows(I).DefaultCellStyle.ForeColor = My.Settings.ColorCalibration
            Else
                DataGridView1.Rows(I).DefaultCellStyle.ForeColor = My.Settings.ColorNormal
            End If
        Next
        ' Sorting reorders the rows, so from here on only cell 12, not the row position, links a
        ' row to its arrays.
        DataGridView1.Sort(DataGridView1.Columns(3), System.ComponentModel.ListSortDirection.Ascending)
        DataGridView1.ClearSelection()
        ' Skipped when no row was added, as for an empty folder.
        If DataGridView1.Rows.Count > 0 Then
            DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells(0)
            DataGridView1.Rows(0).Selected = True

            ' The preview shows the graph of the earliest record when one was loaded.
            If RecordGraph(CInt(DataGridView1.CurrentRow.Cells(12).Value)) IsNot Nothing Then PictureBoxReview.Image = RecordGraph(CInt(DataGridView1.CurrentRow.Cells(12).Value))
        End If
        ' In advanced mode the vector column is hidden and each channel column is shown only when
        ' its multiplier is positive, with the channel's own name as header.
        If UseAdvancedSensors Then
            DataGridView1.Columns(5).Visible = False
            If Channel1Mult > 0 Then
                DataGridView1.Columns(6).HeaderText = Channel1Name
                DataGridView1.Columns(6).Visible = True
            Else
                DataGridView1.Columns(6).Visible = False
            End If
            If Channel2Mult > 0 Then
                DataGridView1.Columns(7).HeaderText = Channel2Name
                DataGridView1.Columns(7).Visible = True
            Else
                DataGridView1.Columns(7).Visible = False
            End If
            If Channel3Mult > 0 Then
                DataGridView1.Columns(8).HeaderText = Channel3Name
                DataGridView1.Columns(8).Visible = True
            Else
                DataGridView1.Columns(8).Visible = False
            End If
            If Channel4Mult > 0 Then
                DataGridView1.Columns(9).HeaderText = Channel4Name
                DataGridView1.Columns(9).Visible = True
            Else
                DataGridView1.Columns(9).Visible = False
            End If
        Else
            DataGridView1.Columns(5).Visible = True
            DataGridView1.Columns(6).HeaderText = "Acoustic"
            DataGridView1.Columns(6).Visible = True
            DataGridView1.Columns(7).HeaderText = "Radial"
            DataGridView1.Columns(7).Visible = True
            DataGridView1.Columns(8).HeaderText = "Vertical"
            DataGridView1.Columns(8).Visible = True
            DataGridView1.Columns(9).HeaderText = "Transverse"
            DataGridView1.Columns(9).Visible = True
        End If
        Enabled = True
        StatusStrip1.Items(0).Text = "Records Shown: " + DataGridView1.Rows.Count.ToString

        If InStr(System.Globalization.CultureInfo.CurrentUICulture.ToString(), "de") <> 0 Then
        End If
        ' msg is cleared so a "Failed" from this load cannot mark records in the next one.
        msg = ""
        ProgressDialog.Close()
        EnableCommands()
        DataGridView1.Focus()
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Turns off the selection, process, manage, email, properties, view and merge controls on
    ''' MainForm's ribbon.
    ''' </summary>
    Private Sub DisableCommands()

        With MainForm
            .RRBClearAll.Enabled = False
            .RRBClearHighlighted.Enabled = False
            .RRBSelectAll.Enabled = False
            .RRBSelectHighlighted.Enabled = False
            .RadRibbonBarChunkProcesses.Enabled = False
            .RadRibbonBarChunkManage.Enabled = False
            .RRBEmailCurrent.Enabled = False
            .RRBEmailSelected.Enabled = False
            .RadRibbonBarChunkProperties.Enabled = False
            .RadRibbonBarChunkView.Enabled = False
            .RRBMergeBargraph.Enabled = False
        End With
    End Sub
    ''' <summary>
    ''' After a load, selection, email-current, properties and view are enabled, while clear,
    ''' processes, manage, email-selected and merge are left disabled; nothing in this method
    ''' enables them.
    ''' </summary>
    Private Sub EnableCommands()
        With MainForm
            .RRBClearAll.Enabled = False
            .RRBClearHighlighted.Enabled = False
            .RRBSelectAll.Enabled = True
            .RRBSelectHighlighted.Enabled = True
            .RadRibbonBarChunkProcesses.Enabled = False
            .RadRibbonBarChunkManage.Enabled = False
            .RadRibbonBarChunkEmail.Enabled = True
            .RRBEmailCurrent.Enabled = True
            .RRBEmailSelected.Enabled = False
            .RadRibbonBarChunkProperties.Enabled = True
            .RadRibbonBarChunkView.Enabled = True
            .RRBMergeBargraph.Enabled = False
        End With
    End Sub
End Class
