' Downloads the records listed in DownloadArray from a seismograph over the given stream, saves
' each one as a data file and shows it in the records grid. The instrument helpers (GetGo,
' GetMaintenanceMode, GetDecimalMode, GetChecksum, GetEvent) report back through module-level
' state: Found, Status, Buffer, RecordDate and the peak globals. The method reads that state after
' each call. The instrument is first switched into maintenance and decimal mode. Each record is
' then checked, downloaded, written to disk and decompressed for its peaks. GetGo is called once
' the loop ends. CancelDownload is checked after each DoEvents so a cancel from the status form
' stops the work between steps.
Imports Seismograph_Data_Analysis.ExcelExportTool
Imports Microsoft.Office.Interop
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Management
Imports System.Text

Partial Module publicEvents

#Region "Instrument Specific Methods"

    ''' <summary>
    ''' MyForm is late-bound and must expose Label1 and Refresh. stream is passed unchanged to every
    ''' instrument call.
    ''' </summary>
    Public Sub DownloadRecords(ByVal MyForm As Object, ByVal stream As Object)
        ' Start stays 0, so the loop always covers every row of DownloadArray.
        Dim Start As Integer = 0
        Dim j As Integer
        Dim StillSaving As Boolean
        Dim PeakSeis As Single
        Dim PeakAir As Single
        Counter = 0
        ' Set to True unconditionally, so the mode setup below and the closing GetGo call always
        ' run.
        NeedMaintenanceMode = True
        Dim SaveTheRecord As Boolean

        If NeedMaintenanceMode = True Then ' Put the instrument in maintenance mode.
            ' A cancel caught right after this first GetGo leaves without calling GetGo again. The
            ' later cancel checks call GetGo before exiting.
            GetGo(stream)
            Application.DoEvents()          ' This allows the form to show immediately.
            If CancelDownload = True Then Exit Sub

            GetMaintenanceMode(stream)
            ' Found is set by GetMaintenanceMode. Only the advanced communication form treats a
            ' failure as fatal. On any other form the download goes on. This Exit Sub returns
            ' without the closing GetGo.
            If GridContainerForm Is My.Forms.m_AdvancedCommunication And Found = False Then
                AdvancedCommunication.TextBox1.AppendText("Could not activate download mode - download canceled." + ControlChars.NewLine + ControlChars.NewLine)
                CancelDownload = True
                Exit Sub
            End If
            Application.DoEvents()          ' This allows the form to show immediately.
            If CancelDownload = True Then GetGo(stream) : Exit Sub

            GetDecimalMode(stream)
            If GridContainerForm Is My.Forms.m_AdvancedCommunication And Found = False Then
                AdvancedCommunication.TextBox1.AppendText("Could not activate download mode - download canceled." + ControlChars.NewLine + ControlChars.NewLine)
                CancelDownload = True
                Exit Sub
            End If
            Application.DoEvents()          ' This allows the form to show immediately.
            If CancelDownload = True Then GetGo(stream) : Exit Sub
        End If

        ' UBound with no dimension gives the upper bound of the first dimension. Column 0 holds
        ' the record number to request, and column 1 is filled with that record's date once it
        ' downloads.
        For j = Start To UBound(DownloadArray)
            ' Buffer is the text written to the file further down. Clearing it here keeps a
            ' previous record's data out of this one.
            Buffer = ""

            DownloadStatus.Label1.Text = "Downloading Record Number " & DownloadArray(j, 0)
            Application.DoEvents()
            If GridContainerForm Is My.Forms.m_AdvancedCommunication Then
                AdvancedCommunication.TextBox1.AppendText("Checking Event " & DownloadArray(j, 0) & ControlChars.NewLine)
            End If
            ' Found is set by GetChecksum. The advanced form logs a failure, while other forms
            ' show a message box. Both stop the loop, and execution then reaches the closing
            ' GetGo.
            GetChecksum(DownloadArray(j, 0), stream)
            If GridContainerForm Is My.Forms.m_AdvancedCommunication And Found = False Then
                AdvancedCommunication.TextBox1.AppendText("The event check failed - download canceled." + ControlChars.NewLine + ControlChars.NewLine)
                CancelDownload = True
                Exit For
            ElseIf Found = False Then
                MsgBox("The seismograph did not respond to the Event Check - download canceled.", MsgBoxStyle.Exclamation)
                CancelDownload = True
                Exit For
            End If

            If GridContainerForm Is My.Forms.m_AdvancedCommunication Then
                AdvancedCommunication.TextBox1.AppendText("Downloading Event " & DownloadArray(j, 0) & ControlChars.NewLine)
            End If

            GetEvent(DownloadArray(j, 0), stream)

            DownloadStatus.Label1.Text = ""
            If CancelDownload = True Then Exit For
            Application.DoEvents()

            ' Only the advanced form logs Overwritten, Conflict or Failed, and it still saves the
            ' record afterwards. A Finished status ends the loop there without saving. The Found
            ' check runs only when none of these advanced-form cases matched.
            If GridContainerForm Is My.Forms.m_AdvancedCommunication And Status = "Data Overwritten" Then
                AdvancedCommunication.TextBox1.AppendText("The event record has been overwritten in memory." & ControlChars.NewLine)
            ElseIf GridContainerForm Is My.Forms.m_AdvancedCommunication And Status = "Conflict" Then
                AdvancedCommunication.TextBox1.AppendText("The event record data are in conflict with the reported peak values." & ControlChars.NewLine)
            ElseIf GridContainerForm Is My.Forms.m_AdvancedCommunication And Status = "Failed" Then
                AdvancedCommunication.TextBox1.AppendText("The attempt to reconstruct the record failed.  The record may be corrupted." & ControlChars.NewLine)
            ElseIf GridContainerForm Is My.Forms.m_AdvancedCommunication And Status = "Finished" Then
                Exit For
            ElseIf Found = False Then
                MsgBox("The seismograph did not respond to the download - download canceled.", MsgBoxStyle.Exclamation)
                CancelDownload = True
                Exit For
            End If

            ' A Status of "000" skips saving and grid work for this record entirely.
            If Status <> "000" Then
                DownloadArray(j, 1) = RecordDate
                DownloadStatus.ProgressBar1.PerformStep()
                Application.DoEvents()

                If CancelDownload = True Then Exit For

                ' With a code typed in the advanced form, the name is that code followed by the
                ' record number. Otherwise it is the serial number, then yyyyMMdd and HHmm taken
                ' from the record date, then the record number. For example, serial 5 and record
                ' "12" give "5", eight date digits, four time digits and "12".
                If GridContainerForm Is My.Forms.m_AdvancedCommunication And Len(AdvancedCommunication.TextBoxCode.Text) > 0 Then
                    Current_Waveform = (AdvancedCommunication.TextBoxCode.Text) & DownloadArray(j, 0)
                Else
                    Current_Waveform = Format(SerialNumber, "0") & Format(Convert.ToDateTime(DownloadArray(j, 1)), "yyyyMMdd") & Format(Convert.ToDateTime(DownloadArray(j, 1)), "HHmm") & DownloadArray(j, 0)
                End If

                ' The extension comes only from OperatingMode, so every name built here ends in
                ' .dtb or .bar.
                If OperatingMode = "Wave" Then
                    Current_Waveform = Current_Waveform & ".dtb"
                Else
                    Current_Waveform = Current_Waveform & ".bar"
                End If
                SaveTheRecord = True
                StillSaving = False

                DownloadStatus.Label1.Text = "Save"
                Application.DoEvents()
                If CancelDownload = True Then Exit For

                ' AutoFileReplace 0 asks for each duplicate, 1 replaces without asking, and 2
                ' keeps the existing file without saving. StillSaving marks that a grid row for this
                ' file should already exist and be updated rather than added.
                If My.Computer.FileSystem.FileExists(My.Settings.DataPath & Current_Waveform) = True And AutoFileReplace = DuplicateResponse.Undefined Then
                    StillSaving = True

                    DuplicateFileDialog.Label1.Text = "The file " & My.Settings.DataPath & Current_Waveform & " already exists.  You can choose to replace the existing file or leave it as is.  You can also choose to perform the selected action with all remaining duplicate files."

                    ' Cancelling the dialog skips the save, but StillSaving stays True.
                    If DuplicateFileDialog.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                        SaveTheRecord = False
                    End If
                ElseIf My.Computer.FileSystem.FileExists(My.Settings.DataPath & Current_Waveform) = True And AutoFileReplace = DuplicateResponse.AlwaysReplace Then
                    StillSaving = True
                ElseIf My.Computer.FileSystem.FileExists(My.Settings.DataPath & Current_Waveform) = True And AutoFileReplace = DuplicateResponse.NeverReplace Then
                    SaveTheRecord = False
                End If
                If SaveTheRecord = True Then
                    Dim ringID As String = ""

                    MyForm.Label1.Text = "Saving " & My.Settings.DataPath & Current_Waveform   ' Put the full path in here.
                    MyForm.Refresh()


                    ' Code page 28591 (ISO-8859-1) maps each character 0–255 to one byte, so
                    ' Buffer's characters are written byte for byte. Passing False overwrites any
                    ' existing file.
                    Dim toWrite As Byte() = Encoding.GetEncoding(28591).GetBytes(Buffer)
                    My.Computer.FileSystem.WriteAllBytes(My.Settings.DataPath & Current_Waveform, toWrite, False)
                    ' The calibration line is appended after the raw record bytes, so it must come
                    ' after WriteAllBytes or the overwrite would erase it.
                    My.Computer.FileSystem.WriteAllText(My.Settings.DataPath & Current_Waveform, ControlChars.NewLine & "#CalDate" & CalibrationDateSeis & ControlChars.Cr, True)
                    Try
                        Dim DS As New DataSet1
                        DS.Clear()
                        ' Only the first headings row whose SN equals the serial number is used,
                        ' and its second column is appended as the comments line. Any error, such
                        ' as a missing headings file, is swallowed and the file simply has no
                        ' comments line.
                        DS.ReadXml(My.Settings.HeadingsPath)
                        Dim DR As DataRow() = DS.Tables(0).Select("SN = " & SerialNumber)
                        For Each Row As DataRow In DR
                            Dim comments As String = Row(1).ToString
                            My.Computer.FileSystem.WriteAllText(My.Settings.DataPath & Current_Waveform, "#V10Comments" & comments, True)
                            Exit For
                        Next
                    Catch ex As Exception

                    End Try
                    ' JustInformation is True only for the decompression call and is reset right
                    ' after it.
                    JustInformation = True
                    Application.DoEvents()
                    If CancelDownload = True Then Exit For
                    ' The dispatch is by extension: "bar" files go to Decompresssum_Bar and
                    ' everything else to Decompression. The peak values read below are taken after
                    ' this call returns.
                    If Right(Current_Waveform, 3) = "bar" Then
                        Decompresssum_Bar(My.Settings.DataPath & Current_Waveform)
                    ElseIf Right(Current_Waveform, 3) = "mbr" Then
                        LoadMergedBar(My.Settings.DataPath & Current_Waveform)
                    Else
                        Decompression(My.Settings.DataPath & Current_Waveform, True)
                    End If
                    JustInformation = False
                    Application.DoEvents()
                    If CancelDownload = True Then Exit For

                    ' For a ".bar" name, the ring ID is Job_Number padded to three digits (7
                    ' becomes "007") and the seismic peak is Bar_Seis. The air peak is kept only
                    ' if it is positive.
                    If Right(Current_Waveform, 1) = "r" Then
                        ringID = Format(CInt(Job_Number), "000")
                        PeakSeis = Bar_Seis

                        If Bar_AirMb > 0 Then
                            PeakAir = Bar_AirMb
                        Else
                            PeakAir = 0
                        End If
                    ElseIf Right(Current_Waveform, 3) = "dts" Then
                        ringID = Format(CInt(EventNumber), "000")
                        PeakSeis = Math.Max(MaxAmp(1), MaxAmp(2))
                        PeakSeis = Math.Max(PeakSeis, MaxAmp(3))
                        PeakAir = 0
                    ElseIf Right(Current_Waveform, 3) <> "mbr" Then
                        ' The seismic peak is the largest of MaxAmp 1 to 3, and the air peak is
                        ' MaxAmp(0). If this throws, PeakSeis and PeakAir keep their values from
                        ' the previous record, because they are declared outside the loop.
                        Try

                            PeakSeis = Math.Max(MaxAmp(1), MaxAmp(2))
                            PeakSeis = Math.Max(PeakSeis, MaxAmp(3))

                            PeakAir = MaxAmp(0)
                            ringID = Format(CInt(EventNumber), "000")
                        Catch ex As Exception

                        End Try

                    End If

                    ' Each branch formats to a string that is converted back into the Single. For
                    ' unit 0, 0.0002 gives 20·log10(0.0002/0.0000002) = 20·3 = 60. For unit 1,
                    ' 1.234 becomes 1.23. For unit 2, 10 becomes 0.145. For unit 3, 0.5 becomes
                    ' 50.
                    If PeakAir > 0 Then
                        If My.Settings.AirUnits = 0 Then
                            PeakAir = Format(20 * System.Math.Log10(PeakAir / 0.0000002), "0")
                        End If
                        If My.Settings.AirUnits = 1 Then
                            PeakAir = Format(PeakAir, "0.00")
                        End If
                        If My.Settings.AirUnits = 2 Then
                            PeakAir = Format(0.0145 * PeakAir, "0.0000")
                        End If
                        If My.Settings.AirUnits = 3 Then
                            PeakAir = Format(100 * PeakAir, "0")
                        End If
                    Else
                        PeakAir = 0
                    End If
                    If GridContainerForm Is My.Forms.m_AdvancedCommunication Then
                        AdvancedCommunication.TextBox1.AppendText("The record has been saved as " & My.Settings.DataPath & Current_Waveform & "." + ControlChars.NewLine + ControlChars.NewLine)
                    End If

                    ' For a replaced file, the grid row whose column 0 equals the file name is
                    ' updated in place. If no such row exists, nothing is added.
                    If StillSaving = True Then
                        For Each RowInfo As DataGridViewRow In GridContainerForm.datagridviewrecords.rows
                            If RowInfo.Cells(0).Value = Current_Waveform Then
                                RowInfo.Cells(2).Value = RecordDate
                                RowInfo.Cells(3).Value = Format(RecordDate, "HH:mm")
                                RowInfo.Cells(4).Value = Format(PeakSeis, My.Settings.UnitsFormat)
                                RowInfo.Cells(5).Value = PeakAir
                                GridContainerForm.datagridviewrecords.refresh()
                                Exit For
                            End If
                        Next
                    Else
                        ' With record data shown, the full row is added and the grid is sorted
                        ' newest date first on column 2. Otherwise only the file name is added and
                        ' the grid is sorted on column 0 descending.
                        If GridContainerForm.CheckBoxShowRecordData.Checked Then
                            GridContainerForm.DataGridViewrecords.Rows.Add(Current_Waveform, ringID, RecordDate, Format(RecordDate, "HH:mm"), Format(PeakSeis, My.Settings.UnitsFormat), PeakAir)
                            GridContainerForm.DataGridViewRecords.Sort(GridContainerForm.DataGridViewRecords.Columns(2), System.ComponentModel.ListSortDirection.Descending)
                        Else
                            GridContainerForm.DataGridViewrecords.Rows.Add(Current_Waveform)


                            GridContainerForm.DataGridViewRecords.Sort(GridContainerForm.DataGridViewRecords.Columns(0), System.ComponentModel.ListSortDirection.Descending)

                        End If
                        GridContainerForm.DataGridViewRecords.ClearSelection()
                    End If
                End If
            End If

            ' Status is cleared so the next record's checks do not see this record's result.
            Status = ""
        Next

        ' This is reached after any Exit For as well as after a full loop, but not after the Exit
        ' Sub paths above.
        If NeedMaintenanceMode = True Then GetGo(stream) 'Gets the instrument out of download mode.

    End Sub

#End Region

End Module
