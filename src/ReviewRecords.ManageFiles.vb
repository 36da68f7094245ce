' Implements file and selection commands for the ReviewRecords form, working on grid rows ticked
' through column 0 (1 = ticked, 0 = clear). Column 1 holds a file name and column 12 a value
' passed to FullPath. The select and clear methods set the ticks, recount NumberSelected, rebuild
' SelectedRecords through GetSelectedRecords and switch commands on or off. ManageSelectedFiles
' and SaveAsText then act on that selection. ManageSelectedFiles deletes, moves or copies the
' files of ticked rows, and SaveAsText writes one text file per path in SelectedRecords. Both show
' ProgressDialog, pump messages with DoEvents and stop their loops when the shared StopProcess
' flag turns True. Timer1 performs the deferred first load.
Partial Public Class ReviewRecords
  Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The action is chosen by comparing sender with the three MainForm buttons, and the same
    ''' comparisons are repeated at each stage, so all three stages must test the same buttons.
    ''' </summary>
    Public Sub ManageSelectedFiles(ByVal sender As Object)

        ' destination is filled only for a move and CopyDestination only for a copy; each stays
        ' empty for the other actions.
        Dim destination As String = ""
        Dim CopyDestination As String = ""

        If sender.Equals(MainForm.RRBDelete) Then
            ' Answering No returns before anything changes; the grid and the selection stay as
            ' they were.
            If MsgBox("Delete the selected files? The files will be sent to the Recycle Bin if they need to be recovered.", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        ElseIf sender.Equals(MainForm.RRBMove) Then
            ' The folder dialog opens at the folder shown in TextBoxFolder.
            FolderBrowserDialog1.SelectedPath = TextBoxFolder.Text
            FolderBrowserDialog1.Description = "Select folder to receive files."
            If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then 'skip
            End If
            If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                destination = FolderBrowserDialog1.SelectedPath
                ' The trailing backslash lets a file name be appended directly, and it makes the
                ' comparison with DataPath work as plain string equality, e.g. "C:\Data" becomes
                ' "C:\Data\".
                If Microsoft.VisualBasic.Right(destination, 1) <> "\" Then destination = destination & "\"
                If destination = My.Settings.DataPath Then
                    MsgBox("Cannot move files.  The destination folder is the same as the current file folder.", MsgBoxStyle.Exclamation)
                    If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then 'skip
                    End If
                    Exit Sub
                End If
            Else
                ' Cancelling the folder dialog ends the command with no file or grid changes.
                Exit Sub
            End If
        ElseIf sender.Equals(MainForm.RRBCopy) Then
            FolderBrowserDialog1.SelectedPath = TextBoxFolder.Text
            FolderBrowserDialog1.Description = "Select folder to receive files."
            If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then 'skip
            End If
            If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                CopyDestination = FolderBrowserDialog1.SelectedPath
                If Microsoft.VisualBasic.Right(CopyDestination, 1) <> "\" Then CopyDestination = CopyDestination & "\"
                If CopyDestination = My.Settings.DataPath Then
                    MsgBox("Cannot copy files.  The destination folder is the same as the current file folder.", MsgBoxStyle.Exclamation)
                    If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then 'skip
                    End If
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        End If

        ' StopProcess is cleared before the loop and read after each row; it can be set to True
        ' while DoEvents runs, which halts the loop.
        StopProcess = False

        ' When SelectedRecords is Nothing, as after ClearAll, no file is touched, but the refresh
        ' and row pruning below still run.
        If SelectedRecords IsNot Nothing Then

            With ProgressDialog
                .TopMost = True
                .Show(Me)
                ' UBound gives the last index, so with 5 selected records the maximum is 4.
                .ProgressBar1.Maximum = UBound(SelectedRecords)
                If sender.Equals(MainForm.RRBDelete) Then
                    .Label1.Text = "Deleting Records"
                ElseIf sender.Equals(MainForm.RRBMove) Then
                    .Label1.Text = "Moving Records"
                ElseIf sender.Equals(MainForm.RRBCopy) Then
                    .Label1.Text = "Copying Records"
                End If

                If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then 'skip
                End If
            End With


            ' The loop walks the grid rows themselves rather than SelectedRecords; a row counts as
            ' selected only while its column 0 value equals 1.
            For Each selectedrow As DataGridViewRow In DataGridView1.Rows
                If selectedrow.Cells(0).Value = 1 Then
                    Try
                        If sender.Equals(MainForm.RRBDelete) Then
                            ' Without a find, each file sits in DataPath under the name in column
                            ' 1; after a find, its location comes from FullPath of column 12.
                            If Not UsedFind Then
                                ' Deleted files go to the Recycle Bin, and the shell shows a
                                ' dialog only on errors. UICancelOption.DoNothing means a cancel
                                ' there returns quietly instead of throwing.
                                My.Computer.FileSystem.DeleteFile(My.Settings.DataPath + selectedrow.Cells(1).Value, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                            Else
                                My.Computer.FileSystem.DeleteFile(FullPath(selectedrow.Cells(12).Value), FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                            End If
                        ElseIf sender.Equals(MainForm.RRBMove) Then
                            ' If a file of the same name already exists in the target folder, the
                            ' row is skipped without overwriting, so the source file remains and
                            ' its row survives the pruning below.
                            If Not My.Computer.FileSystem.FileExists(destination + selectedrow.Cells(1).Value) Then
                                If Not UsedFind Then
                                    My.Computer.FileSystem.MoveFile(My.Settings.DataPath + selectedrow.Cells(1).Value, destination + selectedrow.Cells(1).Value)
                                Else
                                    My.Computer.FileSystem.MoveFile(FullPath(selectedrow.Cells(12).Value), destination + selectedrow.Cells(1).Value)
                                End If
                            End If
                        ElseIf sender.Equals(MainForm.RRBCopy) Then
                            ' The copy uses the same rule as a move: an existing target file is
                            ' left alone and that row is passed over.
                            If Not My.Computer.FileSystem.FileExists(CopyDestination + selectedrow.Cells(1).Value) Then
                                If Not UsedFind Then
                                    My.Computer.FileSystem.CopyFile(My.Settings.DataPath + selectedrow.Cells(1).Value, CopyDestination + selectedrow.Cells(1).Value)
                                Else
                                    My.Computer.FileSystem.CopyFile(FullPath(selectedrow.Cells(12).Value), CopyDestination + selectedrow.Cells(1).Value)
                                End If
                            End If
                        End If

                        ' The bar advances for skipped rows as well as for completed ones, but not
                        ' for a row that threw.
                        With ProgressDialog
                            .ProgressBar1.PerformStep()
                        End With
                        ' DoEvents lets the progress dialog repaint and lets its controls change
                        ' StopProcess before the next row.
                        My.Application.DoEvents()
                    Catch ex As Exception

                        ' The first failure shows its message and ends the whole loop, so rows
                        ' after it are left untouched.
                        MsgBox(ex.Message, MsgBoxStyle.Critical)
                        Exit For

                    End Try
                End If
                If StopProcess Then Exit For
            Next

            ProgressDialog.Close()
        End If

        ' In the copy branch below, FileListBox1.Items.Count decides whether the grid is cleared.
        FileListBox1.Refresh()

        ' Only delete and move remove source files, so only they prune rows; a copy leaves the
        ' grid's rows in place.
        If Not sender.Equals(MainForm.RRBCopy) Then
            ' Rows cannot be removed while a For Each is still walking them, so each pass removes
            ' one checked row whose file is gone and restarts the scan. The Do loop ends when a
            ' full pass finds no such row; a file not deleted or moved keeps its row.
            Do
                Found = False
                For Each selectedrow As DataGridViewRow In DataGridView1.Rows
                    ' A row is removed only when it is ticked and FullPath of column 12 no longer
                    ' names an existing file.
                    If selectedrow.Cells(0).Value = 1 AndAlso Not My.Computer.FileSystem.FileExists(FullPath(selectedrow.Cells(12).Value)) Then
                        DataGridView1.Rows.Remove(selectedrow)
                        Found = True
                        Exit For
                    End If
                Next
            Loop While Found

            DataGridView1.Refresh()
            ' The status text shows the row count after pruning.
            StatusStrip1.Items.Item(0).Text = "Records Shown: " & DataGridView1.Rows.Count.ToString
            ' A row kept because its file was not deleted or moved is unticked too, so none stays
            ' selected.
            ClearAll()

        Else
            ' After a copy the grid is emptied only when FileListBox1 lists no files; RecordGraph
            ' and RecordImage are reset along with it.
            If FileListBox1.Items.Count = 0 Then
                DataGridView1.Rows.Clear()
                StatusStrip1.Items.Item(0).Text = "Records Shown: 0"
                StatusStrip1.Items.Item(1).Text = "Records Selected: 0"
                RecordGraph = Nothing
                RecordImage = Nothing
            End If
        End If

    End Sub

    ''' <summary>
    ''' SelectAll ticks every row, sets the count straight from RowCount, rebuilds SelectedRecords
    ''' and enables the commands that need a selection.
    ''' </summary>
    Public Sub SelectAll()

        Cursor = Cursors.WaitCursor

        For Each selectedrow As DataGridViewRow In DataGridView1.Rows
            selectedrow.Cells(0).Value = 1
        Next

        StatusStrip1.Items.Item(1).Text = "Records Selected: " & DataGridView1.RowCount

        If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then 'skip
        End If

        GetSelectedRecords()

        DataGridView1.Refresh()
        EnableSelectedCommands()
        Cursor = Cursors.Default
        DataGridView1.Focus()
    End Sub

    ''' <summary>
    ''' SelectHighlighted adds the highlighted rows to any rows already ticked, so the count is
    ''' recomputed over all rows. With 3 rows ticked and 2 highlighted, one of them already ticked,
    ''' the count becomes 4.
    ''' </summary>
    Public Sub SelectHighlighted()

        Cursor = Cursors.WaitCursor

        For Each selectedrow As DataGridViewRow In DataGridView1.SelectedRows
            selectedrow.Cells(0).Value = 1
        Next

        NumberSelected = 0
        For Each selectedrow As DataGridViewRow In DataGridView1.Rows
            If selectedrow.Cells(0).Value = 1 Then
                NumberSelected = NumberSelected + 1
            End If
        Next

        StatusStrip1.Items.Item(1).Text = "Records Selected: " & NumberSelected

        If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then 'skip
        End If

        ' SelectedRecords is rebuilt from the new ticks before the selection commands are enabled.
        GetSelectedRecords()
        EnableSelectedCommands()

        DataGridView1.Refresh()
        EnableSelectedCommands()
        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' ClearAll unticks every row and sets SelectedRecords to Nothing, so ManageSelectedFiles does
    ''' no file work until a new selection is made.
    ''' </summary>
    Public Sub ClearAll()

        Cursor = Cursors.WaitCursor

        For Each selectedrow As DataGridViewRow In DataGridView1.Rows
            selectedrow.Cells(0).Value = 0
        Next
        SelectedRecords = Nothing
        NumberSelected = 0

        StatusStrip1.Items.Item(1).Text = "Records Selected: " & NumberSelected

        If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then 'skip
        End If

        ' The commands are first disabled and then the general ones are enabled again, which
        ' leaves only the commands that need a selection switched off.
        DisableCommands()

        EnableCommands()
        Cursor = Cursors.Default
        DataGridView1.Focus()

    End Sub

    ''' <summary>
    ''' ClearHighlighted unticks only the highlighted rows and recounts the ticks across the whole
    ''' grid.
    ''' </summary>
    Public Sub ClearHighlighted()

        Cursor = Cursors.WaitCursor

        For Each selectedrow As DataGridViewRow In DataGridView1.SelectedRows
            selectedrow.Cells(0).Value = 0
        Next

        NumberSelected = 0
        For Each selectedrow As DataGridViewRow In DataGridView1.Rows
            If selectedrow.Cells(0).Value = 1 Then
                NumberSelected = NumberSelected + 1
            End If
        Next

        StatusStrip1.Items.Item(1).Text = "Records Selected: " & NumberSelected

        If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then 'skip
        End If

        GetSelectedRecords()
        ' Selection commands stay enabled only while at least one tick remains; otherwise the same
        ' disable-then-enable pair as in ClearAll runs.
        If NumberSelected > 0 Then
            EnableSelectedCommands()
        Else
            DisableCommands()
            EnableCommands()
        End If
        Cursor = Cursors.Default
        DataGridView1.Focus()
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' SaveAsText takes its records from the paths in SelectedRecords rather than from the grid
    ''' ticks, and writes one text file per record.
    ''' </summary>
    Public Sub SaveAsText()

        Dim file_name, text_path As String

        With FolderBrowserDialog1
            .Description = "Select the folder to hold the stored text files."
            If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then 'skip
            End If

            ' The folder dialog opens at DataPath.
            .SelectedPath = My.Settings.DataPath
        End With

        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim destination As String = FolderBrowserDialog1.SelectedPath

            If Microsoft.VisualBasic.Right(destination, 1) <> "\" Then destination = destination & "\"

            StopProcess = False
            ' The records are written as velocity waveforms, whatever analysis ran before (a
            ' summary leaves the acceleration code behind).
            Process_Type = 0

            With ProgressDialog
                .TopMost = True
                .Label1.Text = "Saving Records as Text Files"
                If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then 'skip
                End If
                ' Maximum is UBound + 1, the number of records, which gives one step per record.
                .ProgressBar1.Maximum = UBound(SelectedRecords) + 1
                .Show(Me)
            End With

            Cursor = Cursors.WaitCursor

            ' AutoFileReplace is reset at the start of each run. The duplicate dialog appears only
            ' while it is still Undefined, and once it becomes NeverReplace every later record is
            ' skipped, whether or not its text file exists.
            AutoFileReplace = DuplicateResponse.Undefined
            For x = 0 To UBound(SelectedRecords)
                ' A "Leave As Is" answer holds for this record only.
                Dim proceed As Boolean = True

                file_name = My.Computer.FileSystem.GetName(SelectedRecords(x))
                ' The saved text names the record from Current_Waveform.
                Current_Waveform = file_name
                ' The last three characters of the name are replaced with "txt", so "run01.wav"
                ' becomes "run01.txt" in the chosen folder.
                text_path = destination & Microsoft.VisualBasic.Left(file_name, Len(file_name) - 3) & "txt"

                If My.Computer.FileSystem.FileExists(text_path) And AutoFileReplace = DuplicateResponse.Undefined Then
                    DuplicateFileDialog.Label1.Text = "The file " & text_path & " already exists.  You can choose to replace the existing file or leave it as is.  You can also choose to perform the selected action with all remaining duplicate files."
                    If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then 'skip
                    End If
                    ' Cancel leaves the existing text file as it is for this record only.
                    If DuplicateFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                        proceed = False
                    End If
                End If

                If proceed And Not (AutoFileReplace = DuplicateResponse.NeverReplace) Then
                    ProgressDialog.Label1.Text = "Saving " & text_path
                    If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then 'skip
                    End If
                    ProgressDialog.ProgressBar1.PerformStep()
                    My.Application.DoEvents()

                    ' Paths ending in "bar" or "mbr" go to the bargraph branch; every other path
                    ' is decompressed as a waveform.
                    If Microsoft.VisualBasic.Right(SelectedRecords(x), 3) <> "bar" And Microsoft.VisualBasic.Right(SelectedRecords(x), 3) <> "mbr" Then
                        Decompression(SelectedRecords(x), True)
                        ' The displayed window is set to the full decoded window. With Window_Left
                        ' 100 and Window_Right 600, the width is 500.
                        DisplayedWindowLeft = Window_Left
                        DisplayedWindowRight = Window_Right
                        DisplayedWindowWidth = Window_Right - Window_Left

                        ' TextFile is restarted here, so nothing from the previous record carries
                        ' over.
                        TextFile = "Waveform Data File" + vbNewLine
                        If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then 'skip
                        End If

                        Try
                            SaveCommonRecordData()
                        Catch ex As Exception
                            ' Yes goes on with this record; No leaves SaveAsText at once.
                            If MsgBox(ex.Message + vbLf & vbLf & "Continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
                            If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then 'skip
                            End If
                        End Try

                        ' StopProcess is checked between the common data and the waveform data, so
                        ' a stop requested during SaveCommonRecordData skips writing this record's
                        ' waveform.
                        If StopProcess Then
                            ProgressDialog.Close()
                            Cursor = Cursors.Default
                            Exit For
                        End If


                        Try
                            SaveWaveformData(text_path)
                        Catch ex As Exception
                            If MsgBox(ex.Message + vbLf & vbLf & "Continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
                            If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then 'skip
                            End If
                        End Try
                    Else    'bar
                        Decompresssum_Bar(SelectedRecords(x))
                        ' SaveBarGraphData adds to TextFile and steps the bar by 100 per channel.
                        TextFile = "Bargraph Data File" & vbNewLine & vbNewLine
                        ' Maximum is changed to 300, and it stays 300 for every record after this
                        ' one in the run.
                        ProgressDialog.ProgressBar1.Maximum = 300

                        Try
                            SaveBarGraphData(text_path)
                        Catch ex As Exception
                            If MsgBox(ex.Message + vbLf & vbLf & "Continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
                            If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then 'skip
                            End If
                        End Try

                    End If

                    ' StopProcess is checked again after each saved record, for both branches,
                    ' before moving to the next record.
                    If StopProcess Then
                        ProgressDialog.Close()
                        Cursor = Cursors.Default
                        Exit For
                    End If
                Else
                    ' A skipped record still advances the bar, so the count of steps stays one per
                    ' record.
                    ProgressDialog.Label1.Text = "File Exists: Saving " & text_path & " Skipped."
                    If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then 'skip
                    End If
                    ProgressDialog.ProgressBar1.PerformStep()
                    My.Application.DoEvents()
                End If


            Next

            ProgressDialog.Close()
            Cursor = Cursors.Default
            ' The loop left Current_Waveform on the last saved file, so it is restored to the name
            ' in the grid's current row.
            Current_Waveform = DataGridView1.CurrentRow.Cells(1).Value


        End If

    End Sub


    ''' <summary>
    ''' The timer runs once, because it disables itself first, and it does the start-up work after
    ''' the form exists.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False

        WindowState = FormWindowState.Maximized

        ' And binds tighter than Or, so the view is set up and loaded when this is the form load
        ' and the list has files, or whenever UsedFind is set.
        If FormLoad And FileListBox1.Items.Count > 0 Or UsedFind Then

            ' FormLoad is cleared before SetupView and LoadFiles run.
            FormLoad = False

            SetupView()

            LoadFiles()

        Else
            DisableCommands()
        End If

    End Sub


End Class
