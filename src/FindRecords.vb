' Runs a record search from a form: it reads the filter choices, walks the chosen folder (and
' optionally every subfolder) for record files, and decodes each one through shared routines. It
' keeps the paths whose serial number, name, heading, comments, date, time and peak levels pass
' every active filter. The search runs on the UI thread inside the Start handler and pumps
' messages between files, so the Cancel button can set the flag that the loops poll. Matches
' collect in an array bounded by the maximum-records setting. At the end the trimmed list goes to
' the shared FullPath array and the review window is shown.
Imports Microsoft.Office.Interop
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.ComponentModel

Public Class FindRecords
    Dim bw As New BackgroundWorker
    ''' <summary>
    ''' Holds matched paths in the order found; it is sized from the maximum-records setting here
    ''' and again on each Start, so a changed limit takes effect on the next search.
    ''' </summary>
    Dim FilesFound(My.Settings.MaxFindRecords - 1) As String
    Dim fileCount As Integer
    Dim strTypeFiles As String() = New String() {"*.dtb"}
    ''' <summary>
    ''' Set by Cancel and polled by both search loops after each DoEvents; cleared at the start of
    ''' every search.
    ''' </summary>
    Dim cancelFind As Boolean

    ''' <summary>
    ''' Persists the settings written by the handlers below, including the folder picked by Browse
    ''' and the limit accepted by validation.
    ''' </summary>
    Private Sub FindRecords_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        My.Settings.Save()
    End Sub

    Private Sub FindRecords_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load


        Me.HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\SDAV10.chm"

        Me.TextBoxMaxRecords.Text = My.Settings.MaxFindRecords
        ' An empty saved folder falls back to the program's own folder, and that choice is kept in
        ' settings.
        If My.Settings.SearchFolder.Length = 0 Then My.Settings.SearchFolder = My.Application.Info.DirectoryPath
        Me.TextBoxFolder.Text = My.Settings.SearchFolder
        Me.CheckBoxWaveform.Checked = My.Settings.SearchWave
        Me.CheckBoxBargraph.Checked = My.Settings.SearchBar
        Me.CheckBoxSubdirectories.Checked = My.Settings.SearchSubdirectories

        bw.WorkerSupportsCancellation = True
        bw.WorkerReportsProgress = True

        Me.ButtonStart.Enabled = True
        Me.ButtonCancel.Enabled = False

        ' Each range's text boxes are usable only while its From option is checked; the All
        ' handlers below keep this in step afterwards.
        Me.TextBoxDateFrom.Enabled = Me.RadioButtonDateFrom.Checked
        Me.TextBoxDateTo.Enabled = Me.RadioButtonDateFrom.Checked
        Me.TextBoxTimeFrom.Enabled = Me.RadioButtonTimeFrom.Checked
        Me.TextBoxTimeTo.Enabled = Me.RadioButtonTimeFrom.Checked
        Me.TextBoxSeismicFrom.Enabled = Me.RadioButtonSeismicFrom.Checked
        Me.TextBoxSeismicTo.Enabled = Me.RadioButtonSeismicFrom.Checked
        Me.TextBoxAcousticFrom.Enabled = Me.RadioButtonAcousticFrom.Checked
        Me.TextBoxAcousticTo.Enabled = Me.RadioButtonAcousticFrom.Checked

    End Sub

    Private Sub ButtonStart_Click(sender As System.Object, e As System.EventArgs) Handles ButtonStart.Click
        ' Without this check the pattern list built later would still fall back to searching bar
        ' files when neither family is chosen.
        If Me.CheckBoxWaveform.Checked = False And Me.CheckBoxBargraph.Checked = False Then
            MsgBox("There is no file type checked.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim StartSeismicFrom, EndSeismicFrom As Single
        Dim StartAcousticFrom, EndAcousticFrom As Single
        Dim StartDate, EndDate As Date
        ' Each range follows one pattern: a non-empty box that does not parse stops the search
        ' with a message, an empty box takes a wide default, and otherwise the text is converted.
        ' Bounds stay unset under the All option because the matching filter below is skipped too.
        If Me.RadioButtonDateFrom.Checked = True Then
            If IsDate(Me.TextBoxDateFrom.Text) = False And Me.TextBoxDateFrom.TextLength > 0 Then
                MsgBox("The starting date range is invalid.", MsgBoxStyle.Information)
                Exit Sub
            End If
            If IsDate(Me.TextBoxDateFrom.Text) = False And Me.TextBoxDateFrom.TextLength = 0 Then
                StartDate = Format(#1/1/1900#, "short date")
            Else
                StartDate = CDate(Me.TextBoxDateFrom.Text)
            End If
            If IsDate(Me.TextBoxDateTo.Text) = False And Me.TextBoxDateTo.TextLength > 0 Then
                MsgBox("The ending date range is invalid.", MsgBoxStyle.Information)
                Exit Sub
            End If
            If IsDate(Me.TextBoxDateTo.Text) = False And Me.TextBoxDateTo.TextLength = 0 Then
                ' An empty To box ends at today, and dates are compared without their time below,
                ' so every record from today passes.
                EndDate = DateValue(Now)
            Else
                EndDate = CDate(Me.TextBoxDateTo.Text)
            End If
        End If
        Dim StartTime, EndTime As Date
        If Me.RadioButtonTimeFrom.Checked = True Then
            If IsDate(Me.TextBoxTimeFrom.Text) = False And Me.TextBoxTimeFrom.TextLength > 0 Then
                MsgBox("The starting time range is invalid.", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' An empty From box leaves StartTime at its default midnight, so the window opens at
            ' 00:00.
            If IsDate(Me.TextBoxTimeFrom.Text) = False And Me.TextBoxTimeFrom.TextLength = 0 Then
            Else
                Try
                    StartTime = CDate(Me.TextBoxTimeFrom.Text)
                Catch ex As Exception

                End Try
            End If

            If IsDate(Me.TextBoxTimeTo.Text) = False And Me.TextBoxTimeTo.TextLength > 0 Then
                MsgBox("The ending time range is invalid.", MsgBoxStyle.Information)
                Exit Sub
            End If
            If IsDate(Me.TextBoxTimeTo.Text) = False And Me.TextBoxTimeTo.TextLength = 0 Then
                ' Records are compared at minute precision, so 23:59 takes in the whole last
                ' minute of the day.
                EndTime = #11:59:00 PM#
            Else
                Try
                    EndTime = CDate(Me.TextBoxTimeTo.Text)
                Catch ex As Exception

                End Try
            End If
        End If
        If Me.RadioButtonSeismicFrom.Checked = True Then
            If IsNumeric(Me.TextBoxSeismicFrom.Text) = False And Me.TextBoxSeismicFrom.TextLength > 0 Then
                MsgBox("The starting seismic range is invalid.", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Empty bounds become 0 and 1000; for example, From 0.5 with an empty To keeps peaks
            ' from 0.5 through 1000 inclusive.
            If IsNumeric(Me.TextBoxSeismicFrom.Text) = False And Me.TextBoxSeismicFrom.TextLength = 0 Then
                StartSeismicFrom = 0
            Else
                StartSeismicFrom = Me.TextBoxSeismicFrom.Text
            End If
            If IsNumeric(Me.TextBoxSeismicTo.Text) = False And Me.TextBoxSeismicTo.TextLength > 0 Then
                MsgBox("The ending seismic range is invalid.", MsgBoxStyle.Information)
                Exit Sub
            End If
            If IsNumeric(Me.TextBoxSeismicTo.Text) = False And Me.TextBoxSeismicTo.TextLength = 0 Then
                EndSeismicFrom = 1000
            Else
                EndSeismicFrom = Me.TextBoxSeismicTo.Text
            End If
        End If
        If Me.RadioButtonAcousticFrom.Checked = True Then
            ' Acoustic bounds are in the unit chosen in settings, because each record's value is
            ' converted before it is compared.
            If IsNumeric(Me.TextBoxAcousticFrom.Text) = False And Me.TextBoxAcousticFrom.TextLength > 0 Then
                MsgBox("The starting acoustic range is invalid.", MsgBoxStyle.Information)
                Exit Sub
            End If
            If IsNumeric(Me.TextBoxAcousticFrom.Text) = False And Me.TextBoxAcousticFrom.TextLength = 0 Then
                StartAcousticFrom = 0
            Else
                StartAcousticFrom = Me.TextBoxAcousticFrom.Text
            End If
            If IsNumeric(Me.TextBoxAcousticTo.Text) = False And Me.TextBoxAcousticTo.TextLength > 0 Then
                MsgBox("The ending acoustic range is invalid.", MsgBoxStyle.Information)
                Exit Sub
            End If
            If IsNumeric(Me.TextBoxAcousticTo.Text) = False And Me.TextBoxAcousticTo.TextLength = 0 Then
                EndAcousticFrom = 1000
            Else
                EndAcousticFrom = Me.TextBoxAcousticTo.Text
            End If
        End If
        cancelFind = False
        Me.Cursor = Cursors.WaitCursor
        Me.ButtonStart.Enabled = False
        Me.ButtonCancel.Enabled = True
        Me.TextBox1.Clear()
        ' Recreating the array clears earlier matches and applies the current limit.
        ReDim FilesFound(My.Settings.MaxFindRecords - 1)
        Dim strTypeFiles As String() = New String() {"*.dta", "*.dtb", "*.dte", "*.dts", "*.dtsx", "*.bar"}
        ' Keeping indexes 0 to 4 drops the bar pattern; with only bar files chosen, the list is
        ' replaced by that single pattern.
        If Not Me.CheckBoxBargraph.Checked Then ReDim Preserve strTypeFiles(4)
        If Not Me.CheckBoxWaveform.Checked Then strTypeFiles = New String() {"*.bar"}

        'get the directory paths
        Dim strDirectories As String()
        If Me.CheckBoxSubdirectories.Checked = True Then
            ' A missing folder, or a subfolder that denies access, is reported and leaves the
            ' search as Cancel does.
            Try
                strDirectories = System.IO.Directory.GetDirectories(Me.TextBoxFolder.Text, "*", System.IO.SearchOption.AllDirectories)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                ButtonCancel_Click(sender, e)
                Exit Sub
            End Try
            ' The root folder is added as one extra last entry; with no subfolders, the empty
            ' result (upper bound -1) grows to one slot holding the root.
            ReDim Preserve strDirectories(strDirectories.GetUpperBound(0) + 1)
            strDirectories(strDirectories.GetUpperBound(0)) = Me.TextBoxFolder.Text
        Else
            ReDim strDirectories(0)
            strDirectories(0) = Me.TextBoxFolder.Text
        End If
        ' Index of the last stored match, shared across all folders so the limit applies to the
        ' whole search; -1 means none yet.
        Dim LastMatch As Integer = -1
        For Each StartDirectory As String In strDirectories
            Me.TextBox1.AppendText("Searching " & StartDirectory)
            ' Lets queued clicks, including Cancel, run between folders, because the search holds
            ' the UI thread.
            My.Application.DoEvents()
            If cancelFind = True Then
                Me.TextBox1.AppendText("Process canceled by user." & vbCrLf)
                Exit Sub
            End If
            Dim ListOfWaveForms As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
            Try
                ' Each folder is listed at its top level only, since subfolders are already
                ' separate entries; a failure ends the search as Cancel does.
                ListOfWaveForms = My.Computer.FileSystem.GetFiles(StartDirectory, FileIO.SearchOption.SearchTopLevelOnly, strTypeFiles)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                ButtonCancel_Click(sender, e)
                Exit Sub
            End Try
            Me.TextBox1.AppendText(" - " & ListOfWaveForms.Count & " files found. ")
            Dim count As Integer = 0
            ' UseStoredHeadings is forced True while this folder's files are read and restored
            ' after the loop, or on a cancel.
            Dim UseStored As Boolean = UseStoredHeadings
            If UseStoredHeadings = False Then UseStoredHeadings = True
            For Each StartFile In ListOfWaveForms
                My.Application.DoEvents()
                If cancelFind = True Then
                    Me.TextBox1.AppendText("Process canceled by user." & vbCrLf)
                    UseStoredHeadings = UseStored
                    Exit Sub
                End If
                ' The flag is raised only around decoding and lowered before filtering or
                ' skipping, so the decoders see it set just for this call.
                JustInformation = True
                ' The lower-cased path picks the decoder by its last three characters, so .BAR and
                ' .bar both go to the bar reader.
                Current_Waveform = LCase(StartFile)
                If Microsoft.VisualBasic.Right(Current_Waveform, 3) <> "bar" Then
                    Decompression(Current_Waveform, True)
                Else
                    Decompresssum_Bar(Current_Waveform)
                    ' A bar record with no samples (an empty or cut-off file) is skipped and the
                    ' search goes on.
                    If Bar_Samples = 0 Then
                        JustInformation = False
                        Continue For
                    End If
                End If

                JustInformation = False
                Dim Seismic As Single
                Dim Acoustic As Single
                ' Waveform peaks come from MaxAmp as filled by the decoder: entry 0 is the
                ' acoustic value and the largest of entries 1 to 3 is the seismic value.
                If Microsoft.VisualBasic.Right(Current_Waveform, 3) <> "bar" Then
                    ' find peak seismic overall value
                    Seismic = Math.Max(MaxAmp(1), MaxAmp(2))
                    Seismic = Math.Max(Seismic, MaxAmp(3))
                    Acoustic = MaxAmp(0)
                Else
                    Seismic = Bar_Seis
                    ' A non-positive bar acoustic value is taken as 0, which the dB case below
                    ' leaves at 0 because the log is only taken of positive values.
                    If Bar_AirMb > 0 Then
                        Acoustic = Bar_AirMb
                    Else
                        Acoustic = 0
                    End If
                End If
                ' convert acoustic value as appropriate
                Select Case My.Settings.AirUnits
                    Case enumAir.dB  ' convert mb to dB
                        If Acoustic > 0 Then
                            ' Example: 1 gives 20 × log10(1 / 0.0000002) = 20 × 6.699 ≈ 133.98,
                            ' which CInt rounds to 134.
                            Acoustic = CInt(20 * (Math.Log10(Acoustic / 0.0000002)))
                        End If
                    Case enumAir.psi  ' convert mb to psi
                        ' Example: 10 becomes 0.145; the remaining case scales by 100, and any
                        ' other setting leaves the value unchanged.
                        Acoustic = Acoustic * 0.0145
                    Case enumAir.Pa_z  '  convert mb to mm of ground motion
                        Acoustic = Acoustic * 100
                End Select

                ' msg starts as a pass and any failing filter blanks it, so all active filters
                ' must agree; it is shared state assigned afresh for each file.
                msg = "OK"
                'check against filters
                'Serial Number
                If Me.TextBoxSN.TextLength > 0 Then
                    ' The record's serial number must occur somewhere in the typed text, so
                    ' several numbers typed in one box can each match.
                    If InStr(Me.TextBoxSN.Text, SN) = 0 Then msg = ""
                End If
                'File Name
                If Me.TextBoxFileName.TextLength > 0 Then
                    ' A case-insensitive substring test against the whole path, so folder names
                    ' can match as well as file names.
                    If InStr(LCase(Current_Waveform), LCase(Me.TextBoxFileName.Text)) = 0 Then msg = ""
                End If
                'Job Heading
                If Me.TextBoxHeading.TextLength > 0 Then
                    If InStr(LCase(RecordHeadings), LCase(Me.TextBoxHeading.Text)) = 0 Then msg = ""
                End If
                'Comments
                If Me.TextBoxComments.TextLength > 0 Then
                    Found = False
                    ' A match in any one of the six comment lines is enough.
                    For i = 0 To 5
                        If InStr(LCase(RecordComments(i)), LCase(Me.TextBoxComments.Text)) > 0 Then
                            Found = True
                            Exit For
                        End If
                    Next
                    If Found = False Then msg = ""
                End If
                'Date Range
                If Me.RadioButtonDateFrom.Checked = True Then
                    ' Formatting as a short date and parsing it back drops the time, so both ends
                    ' of the date range include the whole day.
                    If CDate(Format(RecordDate, "short date")) < StartDate Then msg = ""
                    If CDate(Format(RecordDate, "short date")) > EndDate Then msg = ""
                End If
                'Time Range
                If Me.RadioButtonTimeFrom.Checked = True Then
                    ' Formatting as HH:mm keeps only the hour and minute, so a record at 14:30:45
                    ' compares as 14:30 against the time bounds.
                    If CDate(Format(RecordDate, "HH:mm")) < StartTime Then msg = ""
                    If CDate(Format(RecordDate, "HH:mm")) > EndTime Then msg = ""

                End If
                'Seismic Range
                If Me.RadioButtonSeismicFrom.Checked = True Then
                    If Seismic < StartSeismicFrom Then msg = ""
                    If Seismic > EndSeismicFrom Then msg = ""
                End If
                'Acoustic Range
                If Me.RadioButtonAcousticFrom.Checked = True Then
                    If Acoustic < StartAcousticFrom Then msg = ""
                    If Acoustic > EndAcousticFrom Then msg = ""
                End If
                If msg.Length > 0 Then
                    count += 1
                    LastMatch += 1
                    FilesFound(LastMatch) = StartFile
                    ' Example: with a limit of 10, the tenth match sets LastMatch to 9, the last
                    ' slot, and this folder's loop stops.
                    If LastMatch = My.Settings.MaxFindRecords - 1 Then Exit For
                End If
            Next
            UseStoredHeadings = UseStored
            Me.TextBox1.AppendText(count & " files satisfied the search criteria." & vbCrLf)
            Dim res As Integer
            ' At the limit the user chooses: Yes resets the form for new criteria, No keeps the
            ' matches so far and skips any remaining folders, and Cancel closes the form without
            ' opening the review.
            If LastMatch >= My.Settings.MaxFindRecords - 1 Then
                res = MsgBox("The search has returned the specified limit of passing files. Would you like to narrow the search criteria? Click Yes to cancel this search in order to change the criteria. Click No to process the 1,000 files that passed the current criteria. Click Cancel to stop searching and close the form.", _
                            vbQuestion + vbYesNoCancel)
                Select Case res
                    Case MsgBoxResult.Yes
                        Me.Cursor = Cursors.Default
                        Me.TextBox1.Clear()
                        Me.ButtonStart.Enabled = True
                        Me.ButtonCancel.Enabled = False
                        Exit Sub
                    Case MsgBoxResult.No
                        Exit For
                    Case MsgBoxResult.Cancel
                        Me.Cursor = Cursors.Default
                        Me.Close()
                        Exit Sub
                End Select

            End If
        Next
        ' An empty result leaves the form open with Start enabled again, so new criteria can be
        ' tried.
        If LastMatch < 0 Then
            MsgBox("No files passed the selection criteria.", vbInformation)
            Me.ButtonStart.Enabled = True
            Me.ButtonCancel.Enabled = False
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' Trimming to LastMatch + 1 entries keeps empty slots out of the list that the review
        ' reads.
        ReDim Preserve FilesFound(LastMatch)
        ReDim FullPath(FilesFound.GetUpperBound(0))
        ' FullPath then refers to this array, so the review works from the matches just found.
        FullPath = FilesFound
        Me.Cursor = Cursors.Default
        Me.Close()
        ' The review tab on the main ribbon is made visible and selected before the review window
        ' is shown.
        MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.Items("RadRibbonBarCommandTabReview").Visibility = Telerik.WinControls.ElementVisibility.Visible
        MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.SelectedTab = MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.Items("RadRibbonBarCommandTabReview")
        UsedFind = True
        ReviewRecords.MdiParent = MainForm
        ' A Review window loads its records only when first shown, so an open one is reloaded here.
        If ReviewRecords.Visible Then ReviewRecords.LoadFiles()
        ReviewRecords.Show()
        ReviewRecords.BringToFront()
    End Sub

    Private Sub ButtonBrowse_Click(sender As System.Object, e As System.EventArgs) Handles ButtonBrowse.Click
        With Me.FolderBrowserDialog1
            .Description = "Select the root folder to begin the search."
            .SelectedPath = My.Settings.SearchFolder
            ' Only a confirmed choice updates the box and the saved folder.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.TextBoxFolder.Text = .SelectedPath
                My.Settings.SearchFolder = .SelectedPath
            End If
        End With
    End Sub

    Private Sub CheckBoxWaveform_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBoxWaveform.CheckedChanged
        ' Stored at once, so the choice is restored on the next open even if Start is never
        ' clicked.
        My.Settings.SearchWave = Me.CheckBoxWaveform.Checked
    End Sub

    Private Sub CheckBoxBargraph_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBoxBargraph.CheckedChanged
        My.Settings.SearchBar = Me.CheckBoxBargraph.Checked
    End Sub

    ''' <summary>
    ''' Only sets the flag and resets the buttons; a running search stops at its next check after
    ''' DoEvents. The Start handler also calls this directly when listing folders or files fails.
    ''' </summary>
    Private Sub ButtonCancel_Click(sender As System.Object, e As System.EventArgs) Handles ButtonCancel.Click
        cancelFind = True
        Me.Cursor = Cursors.Default
        Me.ButtonStart.Enabled = True
        Me.ButtonCancel.Enabled = False
    End Sub

    ''' <summary>
    ''' Runs when the All option is checked or cleared, and enables the date boxes only while From
    ''' is checked.
    ''' </summary>
    Private Sub RadioButtonDateAll_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButtonDateAll.CheckedChanged
        Me.TextBoxDateFrom.Enabled = Me.RadioButtonDateFrom.Checked
        Me.TextBoxDateTo.Enabled = Me.RadioButtonDateFrom.Checked
    End Sub

    Private Sub RadioButtonTimeAll_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButtonTimeAll.CheckedChanged
        Me.TextBoxTimeFrom.Enabled = Me.RadioButtonTimeFrom.Checked
        Me.TextBoxTimeTo.Enabled = Me.RadioButtonTimeFrom.Checked
    End Sub

    Private Sub RadioButtonSeismicAll_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButtonSeismicAll.CheckedChanged
        Me.TextBoxSeismicFrom.Enabled = Me.RadioButtonSeismicFrom.Checked
        Me.TextBoxSeismicTo.Enabled = Me.RadioButtonSeismicFrom.Checked
    End Sub

    Private Sub RadioButtonAcousticAll_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButtonAcousticAll.CheckedChanged
        Me.TextBoxAcousticFrom.Enabled = Me.RadioButtonAcousticFrom.Checked
        Me.TextBoxAcousticTo.Enabled = Me.RadioButtonAcousticFrom.Checked
    End Sub

    Private Sub CheckBoxSubdirectories_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBoxSubdirectories.CheckedChanged
        My.Settings.SearchSubdirectories = Me.CheckBoxSubdirectories.Checked
    End Sub

    ''' <summary>
    ''' Non-numeric text or a value under 10 keeps focus in the box. An accepted value is rounded by
    ''' CInt, so 12.5 becomes 12, and it takes effect when the next search starts.
    ''' </summary>
    Private Sub TextBoxMaxRecords_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles TextBoxMaxRecords.Validating
        If IsNumeric(Me.TextBoxMaxRecords.Text) = False Then
            MsgBox("The Maximum Number of Records is not valid.", MsgBoxStyle.Exclamation)
            e.Cancel = True
        ElseIf CDbl(Me.TextBoxMaxRecords.Text) < 10 Then
            MsgBox("The Maximum Number of Records should be at least 10.", MsgBoxStyle.Exclamation)
            e.Cancel = True
        Else
            My.Settings.MaxFindRecords = CInt(Me.TextBoxMaxRecords.Text)
        End If
    End Sub

End Class
