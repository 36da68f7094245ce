' Fills a form's record grid from the data files listed on it, and deletes selected records from
' disk and from the grid. LoadFolderFiles walks the file list and runs the matching loader for
' each file. It then reads the peak values, event or job number and times left in the module's
' shared fields, converts the air peak to the chosen units and adds one grid row per file.
' DeleteRecords sends the files behind the selected rows to the Recycle Bin and removes those
' rows. Both keep a progress dialog open and poll StopProcess between items so a run can be
' cancelled.
Imports System.Math
Partial Module publicEvents
    Public JustInformation As Boolean
    Public Status As String
    ''' <summary>
    ''' ThreadStatic gives every thread its own copy of these four fields, while the other fields
    ''' here are shared by all threads.
    ''' </summary>
    <ThreadStatic()> Public Current_Waveform As String
    <ThreadStatic()> Public EventNumber As String
    <ThreadStatic()> Public RecordDate As Date
    <ThreadStatic()> Public SeisMult As Single
    Public Bar_AirMb As Single
    Public Bar_Seis As Single
    Public Job_Number As String
    Public JobStartDateTime As Date
    Public JobEndDateTime As Date
    Public Rows As Integer
    ''' <summary>
    ''' MyForm is untyped, so its members are resolved at run time and it must expose FileListBox1,
    ''' DataGridViewrecords and Cursor. Status stays "Communication" until the loop ends.
    ''' </summary>
    Public Sub LoadFolderFiles(ByVal MyForm)
        Status = "Communication"
        StopProcess = False
        MyForm.Cursor = Cursors.WaitCursor
        Dim EventNum As String = ""
        Dim descript As String = ""
        Dim TempRecord As Date
        Dim MaxGeo As Single
        Dim MaxMic As Single
        ProgressDialog.TopMost = True
        ProgressDialog.Show(MyForm)
        ProgressDialog.ProgressBar1.Maximum = MyForm.FileListBox1.Items.Count
        ProgressDialog.ProgressBar1.Value = 0
        Dim Tilt As Boolean = False

        ' Answering No to either prompt sets its flag False, which silences that kind of prompt
        ' for the rest of this load only.
        Dim DoMessageBox As Boolean = True
        Dim QuestionError As Boolean = True
        For q As Integer = 0 To MyForm.FileListBox1.Items.Count - 1
            Tilt = False
            ' StopProcess is checked before each file, so a cancel takes effect between files and
            ' rows already added stay in the grid.
            If StopProcess = True Then Exit For
            ProgressDialog.ProgressBar1.PerformStep()
            ' Names are lower-cased so the extension tests below match whatever case the list
            ' holds.
            Current_Waveform = LCase(MyForm.FileListBox1.Items(q))
            ProgressDialog.Label1.Text = "Loading Record " & q + 1 & " of " & MyForm.FileListBox1.Items.count
            My.Application.DoEvents()

            ' Files shorter than 50 bytes are not decoded and get a row holding only their name.
            If My.Computer.FileSystem.GetFileInfo(My.Settings.DataPath & Current_Waveform).Length >= 50 Then
                ' JustInformation is True only for the duration of the loader call and is reset
                ' right after it.
                JustInformation = True

                If Microsoft.VisualBasic.Right(Current_Waveform, 3) = "bar" Then
                    Decompresssum_Bar(My.Settings.DataPath & Current_Waveform)
                ElseIf Microsoft.VisualBasic.Right(Current_Waveform, 3) = "mbr" Then
                    LoadMergedBar(My.Settings.DataPath & Current_Waveform)
                Else
                    Decompression(My.Settings.DataPath & Current_Waveform, True)
                End If

                JustInformation = False


                Try
                    EventNum = ""
                    ' Any name ending in r covers both bar and mbr files, which take the job
                    ' number and the bar peak fields. dts files have no air value. Every other
                    ' file takes its air peak from MaxAmp(0) and its ground peak as the largest of
                    ' MaxAmp(1) to MaxAmp(3).
                    If Microsoft.VisualBasic.Right(Current_Waveform, 1) = "r" Then
                        EventNum = Format(CInt(Job_Number), "000")
                        MaxGeo = Bar_Seis
                        If Bar_AirMb > 0 Then
                            MaxMic = Bar_AirMb
                        Else
                            MaxMic = 0
                        End If
                    ElseIf Microsoft.VisualBasic.Right(Current_Waveform, 3) = "dts" Then
                        MaxGeo = Math.Max(MaxAmp(1), MaxAmp(2))
                        MaxGeo = Math.Max(MaxGeo, MaxAmp(3))
                        MaxMic = 0
                        EventNum = Format(CInt(EventNumber), "000")
                    ElseIf Microsoft.VisualBasic.Right(Current_Waveform, 3) <> "mbr" Then
                        EventNum = Format(CInt(EventNumber), "000")
                        MaxGeo = Math.Max(MaxAmp(1), MaxAmp(2))
                        MaxGeo = Math.Max(MaxGeo, MaxAmp(3))
                        MaxMic = MaxAmp(0)

                    End If


                    If Microsoft.VisualBasic.Right(Current_Waveform, 3) = "bar" Or Microsoft.VisualBasic.Right(Current_Waveform, 3) = "mbr" Then
                        ' Seconds are dropped by rebuilding the time from the short date and
                        ' HH:mm, so 14:05:37 becomes 14:05. Bar files describe themselves by the
                        ' job's start-to-end span.
                        TempRecord = CDate(Format(JobStartDateTime, "short date") & " " & Format(JobStartDateTime, "HH:mm"))
                        descript = Format(JobStartDateTime, "HH:mm") & " - " & Format(JobEndDateTime, "HH:mm")
                    Else
                        TempRecord = CDate(Format(RecordDate, "short date") & " " & Format(RecordDate, "HH:mm"))
                        descript = Format(RecordDate, "HH:mm")
                    End If

                    ' A timestamp later than the current time marks the record as suspect.
                    If TempRecord > Now Then
                        Tilt = True
                    End If

                    ' The metric limit of 635 is the English limit of 25 times 25.4, and both are
                    ' scaled by SeisMult.
                    If My.Settings.Units = Unit.English Then
                        If MaxGeo > 25 * SeisMult Then
                            Tilt = True
                        End If
                    Else
                        If MaxGeo > 635.0 * SeisMult Then
                            Tilt = True
                        End If
                    End If

                    If MaxMic > 0 Then
                        If My.Settings.AirUnits = enumAir.dB Then
                            ' The dB value is 20 times log10 of the ratio to 2.0E-07, rounded to a
                            ' whole number. For example, 0.002 gives a ratio of 10000 and a log of
                            ' 4, so 80.
                            MaxMic = CSng(Format(20 * Log10(MaxMic / 2.0E-07), "0"))
                        End If
                        If My.Settings.AirUnits = enumAir.mbar Then
                            ' Each formatted string is converted back to Single, so these branches
                            ' round as well as scale. With psi, 1.00 becomes 0.0145, and with
                            ' Pa_z, 0.5 becomes 50.
                            MaxMic = Format(MaxMic, "0.00")
                        End If
                        If My.Settings.AirUnits = enumAir.psi Then
                            MaxMic = Format(0.0145 * MaxMic, "0.0000")
                        End If
                        If My.Settings.AirUnits = enumAir.Pa_z Then
                            MaxMic = Format(100 * MaxMic, "0")
                        End If
                    End If


                    ' dts files never raise the corruption prompt, though their row is still
                    ' added.
                    If DoMessageBox = True And Tilt = True And Microsoft.VisualBasic.Right(Current_Waveform, 3) <> "dts" Then
                        If MsgBox("The record " & Current_Waveform & " may be corrupted." & vbLf & vbLf & "Do you want the program to continue showing these messages?", MsgBoxStyle.Question + MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                            DoMessageBox = False
                        End If
                    End If
                    MyForm.DataGridViewrecords.Rows.Add(Current_Waveform, EventNum, TempRecord, descript, Format(MaxGeo, My.Settings.UnitsFormat), MaxMic)
                Catch ex As Exception
                    If QuestionError = True Then
                        If MsgBox("There was an error accessing " & Current_Waveform & ".  If possible you should download this record again.  If not it probably should be deleted." & vbLf & vbLf & ex.Message & vbLf & vbLf & "Do you want the program to continue showing these error messages?", MsgBoxStyle.Question + MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                            QuestionError = False
                        End If
                    End If
                    ' An exception in any step above yields a row holding just the name and Bad
                    ' instead of the full row.
                    MyForm.DataGridViewrecords.Rows.Add(Current_Waveform, "Bad")
                End Try
            Else
                MyForm.DataGridViewrecords.Rows.Add(Current_Waveform)
            End If
        Next

        Status = ""
        ProgressDialog.Close()
        MyForm.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Works on the rows selected in DataGridViewRecords, where cell 0 of each row holds the file
    ''' name relative to DataPath.
    ''' </summary>
    Public Sub DeleteRecords(ByVal MyForm)
        If MsgBox("Are you sure you want to delete the highlighted records?", MsgBoxStyle.OkCancel + MsgBoxStyle.Question) = MsgBoxResult.Ok Then
            MyForm.cursor = Cursors.WaitCursor
            Dim z As Integer = 0
            ' Selected rows are counted first so the progress bar's maximum matches the number of
            ' files to delete.
            For i As Integer = 0 To MyForm.DataGridViewRecords.Rows.Count - 1
                If MyForm.DataGridViewRecords.Rows(i).Selected = True Then
                    z = z + 1
                End If
            Next

            StopProcess = False
            ProgressDialog.TopMost = True
            ProgressDialog.ProgressBar1.Maximum = z
            ProgressDialog.Show(MyForm)
            Try
                z = 0
                For i As Integer = 0 To MyForm.DataGridViewRecords.Rows.Count - 1
                    If StopProcess = True Then
                        ProgressDialog.Close()
                        MyForm.cursor = Cursors.Default
                        MsgBox("The process of deleting records was canceled.  The records that were already deleted may be found in the Recycle Bin and if so, can be restored.", vbInformation)
                        ' Rows from the current one onward are deselected, so the SelectedRows
                        ' pass below removes only rows whose files were already sent to the
                        ' Recycle Bin.
                        For j As Integer = i To MyForm.DataGridViewRecords.Rows.Count - 1
                            MyForm.DataGridViewRecords.Rows(j).Selected = False
                        Next
                        Exit For
                    End If
                    If MyForm.DataGridViewRecords.Rows(i).Selected = True Then
                        ProgressDialog.Label1.Text = "Deleting " + MyForm.DataGridViewRecords.Rows(i).Cells(0).Value
                        ProgressDialog.ProgressBar1.PerformStep()
                        My.Application.DoEvents()
                        ' Files go to the Recycle Bin rather than being removed outright, and only
                        ' error dialogs are shown.
                        My.Computer.FileSystem.DeleteFile(My.Settings.DataPath + MyForm.DataGridViewRecords.Rows(i).Cells(0).Value, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                        z = z + 1
                    End If
                Next
                ' Grid rows are removed only after the file loop, so row indexes stay stable while
                ' the files are being deleted.
                For Each Row As DataGridViewRow In MyForm.datagridviewrecords.selectedrows
                    MyForm.datagridviewrecords.rows.remove(Row)
                Next
                ProgressDialog.Close()
                MyForm.cursor = Cursors.WaitCursor
            Catch ex As Exception
                MsgBox("There was an error deleting the records." & vbLf & vbLf & ex.Message, MsgBoxStyle.Exclamation)
            End Try
            MyForm.cursor = Cursors.Default
        End If
    End Sub

End Module
