' Exports one summary row for each checked record in DataGridView1 to a new Excel workbook, which
' is shown to the user once the export finishes. Bits of My.Settings.ShowExcelFields decide
' whether a title block is written and which columns appear. The same bits are tested again for
' every data row, so header and data columns line up. Each row's values come from shared class
' state filled by the Decompression or Decompresssum_Bar call made for that row's file. The user
' can cancel through the progress dialog, which closes the workbook unsaved.
Imports System.IO
Imports System.Globalization
Imports Telerik.WinControls.UI
Imports Telerik.WinControls
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop

Partial Public Class ReviewRecords
    Inherits Form

#Region "SendToExcel"

    ''' <summary>
    ''' Builds the sheet from top to bottom: optional title rows, one header row, then one row per
    ''' checked record. The row counter i only moves forward. The column counter l restarts at 1 for
    ''' each row and is raised before each write, so column A never holds data.
    ''' </summary>
    Public Sub SendSummaryToExcel()

        ' The form stays disabled for the whole export and is re-enabled on both exit paths, the
        ' cancel path and the normal end.
        Me.Enabled = False
        Dim xlapp As Excel.Application
        Dim Excelbook As Excel.Workbook
        Dim Excelsheet As Excel.Worksheet

        Dim i As Integer
        Dim l As Integer
        Dim k As Long
        Dim peakAmp As Single
        Dim peakHz As Single

        ' Excel is started hidden and is only made visible after every row is written, so the user
        ' never sees the sheet while it is being filled.
        xlapp = CreateObject("Excel.Application")
        xlapp.Visible = False

        Excelbook = xlapp.Workbooks.Add
        Excelsheet = Excelbook.Sheets(1)

        Me.Cursor = Cursors.WaitCursor

        'Excel controls starting point
        Dim PBar As ProgressDialog = ProgressDialog
        ' The bar's maximum is NumberSelected, and the loop below calls PerformStep once for each
        ' checked row.
        PBar.Show(Me)
        PBar.ProgressBar1.Maximum = NumberSelected
        PBar.ProgressBar1.Value = 0
        PBar.Label1.Text = "Sending Complete Summary Information for Selected Data to Excel - Please Wait."

        ' Does Excel use a comma for the thousands separator in this region?
        If InStr(CultureInfo.CurrentUICulture.ToString(), "de") <> 0 Then

        End If

        PBar = Nothing
        My.Application.DoEvents()


        'fill the first colunm (label) with desired information
        i = 1
        ' i is the sheet row being written and l is the last column used in that row.
        l = 1

        With Excelsheet

            ' Bit 1 adds three title rows: a caption, the data path and the sort description. With
            ' bit 1 set, the header lands on row 4; without it, the header is on row 1.
            If (My.Settings.ShowExcelFields And 1) <> 0 Then
                .Cells(i, 1).Value = "Selected Files"
                .Cells(i, 1).Font.Size = 12
                .Cells(i, 1).Font.Bold = True
                i = i + 1
                .Cells(i, 1).Value = My.Settings.DataPath
                .Cells(i, 1).Font.Size = 12
                .Cells(i, 1).Font.Bold = True
                Dim strsort As String = ""
                If DataGridView1.SortOrder = SortOrder.Ascending Then
                    strsort = "Ascending"
                Else
                    strsort = "Descending"
                End If
                i = i + 1
                ' Only the listed grid column indexes produce a sort label. For any other index
                ' the cell stays empty, but i still advances, so the header row remains below a
                ' blank row.
                Select Case DataGridView1.SortedColumn.Index
                    Case 1
                        Excelsheet.Cells(i, 1).Value = "Sorted by File Name - " & strsort
                    Case 2
                        Excelsheet.Cells(i, 1).Value = "Sorted by Record Number - " & strsort
                    Case 3
                        Excelsheet.Cells(i, 1).Value = "Sorted by Date and Time - " & strsort
                    Case 5
                        Excelsheet.Cells(i, 1).Value = "Sorted by PPV - " & strsort
                    Case 6
                        Excelsheet.Cells(i, 1).Value = "Sorted by Acoustic - " & strsort
                    Case 7
                        Excelsheet.Cells(i, 1).Value = "Sorted by Radial - " & strsort
                    Case 8
                        Excelsheet.Cells(i, 1).Value = "Sorted by Vertical - " & strsort
                    Case 9
                        Excelsheet.Cells(i, 1).Value = "Sorted by Transverse - " & strsort
                End Select

                ' Does Excel use a comma for the thousands separator in this region?
                If InStr(CultureInfo.CurrentUICulture.ToString(), "de") <> 0 Then

                End If
                i = i + 1

            End If

            ' The whole header row from A to Z is bolded, whatever number of header cells is
            ' actually filled.
            .Cells(i, 1).Font.Size = 12
            .Cells(i, 1).Font.Bold = True
            .Columns(1).HorizontalAlignment = 1
            l = 1
            .Columns.Range("A" & CStr(i) & ":" & "Z" & CStr(i)).Font.Bold = True
            ' Each bit from 2 to 262144 adds one header. Headers are packed left from column B in
            ' bit order. For example, ShowExcelFields = 42 (2+8+32) gives Record in B, Date in C
            ' and PPV in D.
            If (My.Settings.ShowExcelFields And 2) <> 0 Then
                l = l + 1
                .Cells(i, l).Value = "Record"
            End If
            If (My.Settings.ShowExcelFields And 4) <> 0 Then
                l = l + 1
                .Cells(i, l).Value = "Number"
            End If
            If (My.Settings.ShowExcelFields And 8) <> 0 Then
                l = l + 1
                .Cells(i, l).Value = "Date"
            End If
            If (My.Settings.ShowExcelFields And 16) <> 0 Then
                l = l + 1
                .Cells(i, l).Value = "Time"
            End If
            If (My.Settings.ShowExcelFields And 32) <> 0 Then
                l = l + 1
                .Cells(i, l).Value = "PPV"
            End If
            If (My.Settings.ShowExcelFields And 64) <> 0 Then
                l = l + 1
                .Cells(i, l).Value = "PPV Hz"
            End If
            If (My.Settings.ShowExcelFields And 128) <> 0 Then
                l = l + 1
                .Cells(i, l).Value = "Radial"
            End If
            If (My.Settings.ShowExcelFields And 256) <> 0 Then
                l = l + 1
                .Cells(i, l).Value = "Radial Hz"
            End If
            If (My.Settings.ShowExcelFields And 512) <> 0 Then
                l = l + 1
                .Cells(i, l).Value = "Vertical"
            End If
            If (My.Settings.ShowExcelFields And 1024) <> 0 Then
                l = l + 1
                .Cells(i, l).Value = "Vertical Hz"
            End If
            If (My.Settings.ShowExcelFields And 2048) <> 0 Then
                l = l + 1
                .Cells(i, l).Value = "Transverse"
            End If
            If (My.Settings.ShowExcelFields And 4096) <> 0 Then
                l = l + 1
                .Cells(i, l).Value = "Transverse Hz"
            End If
            If (My.Settings.ShowExcelFields And 8192) <> 0 Then
                l = l + 1
                .Cells(i, l).Value = "Vector Sum"
            End If
            If (My.Settings.ShowExcelFields And 16384) <> 0 Then
                l = l + 1
                .Cells(i, l).Value = "Acoustic dBL"
            End If
            If (My.Settings.ShowExcelFields And 32768) <> 0 Then
                l = l + 1
                .Cells(i, l).Value = "Seismic Trigger"
            End If
            If (My.Settings.ShowExcelFields And 65536) <> 0 Then
                l = l + 1
                .Cells(i, l).Value = "Acoustic Trigger"
            End If
            If (My.Settings.ShowExcelFields And 131072) <> 0 Then
                l = l + 1
                .Cells(i, l).Value = "Serial Number"
            End If
            If (My.Settings.ShowExcelFields And 262144) <> 0 Then
                l = l + 1
                .Cells(i, l).Value = "Voltage"
            End If

            ' Does Excel use a comma for the thousands separator in this region?
            If InStr(CultureInfo.CurrentUICulture.ToString(), "de") <> 0 Then

            End If

            ' Applies alignment value 4 to columns 2 to 20. Alignment value 1 was applied to
            ' column 1 above.
            For k = 2 To 20
                Excelsheet.Columns(k).HorizontalAlignment = 4
            Next

            i = i + 1

            ' Only rows whose first cell equals 1 are exported. All other rows are skipped, and
            ' they do not move the progress bar.
            For Each row As DataGridViewRow In DataGridView1.Rows

                If row.Cells(0).Value = 1 Then

                    l = 1
                    ' DoEvents lets pending UI events run here, so a StopProcess flag raised
                    ' during that event handling is seen before the next file is read.
                    ProgressDialog.ProgressBar1.PerformStep()
                    My.Application.DoEvents()

                    ' On cancel, the flag is reset so the next export starts fresh. The workbook
                    ' is closed without saving, and Excel is quit, so nothing partial is left
                    ' open.
                    If StopProcess = True Then
                        StopProcess = False
                        Me.Cursor = Cursors.Default
                        ProgressDialog.Close()
                        Me.Enabled = True
                        Excelbook.Close(False)
                        xlapp.Quit()
                        xlapp = Nothing
                        Excelbook = Nothing
                        Excelsheet = Nothing
                        Exit Sub
                    End If

                    ' The lowercased file name in grid cell 1 chooses how the file is read. It is
                    ' also the value written to the Record column.
                    Current_Waveform = LCase(row.Cells(1).Value)
                    JustInformation = True

                    ' A trimmed name ending in "bar" or "mbr" takes the Else branch. Every other
                    ' name is read as an event record.
                    If LCase(Strings.Right(Trim(Current_Waveform), 3)) <> "bar" And LCase(Strings.Right(Trim(Current_Waveform), 3)) <> "mbr" Then

                        ' JustInformation is set to True before this call. The values written
                        ' below are the class-level fields as they stand after this call, read
                        ' from the path in grid cell 12.
                        Decompression(FullPath(row.Cells(12).Value), True)

                        If (My.Settings.ShowExcelFields And 2) <> 0 Then
                            l = l + 1
                            .Cells(i, l).Value = Current_Waveform
                        End If
                        If (My.Settings.ShowExcelFields And 4) <> 0 Then
                            l = l + 1
                            ' The leading apostrophe makes Excel store the number as text, so it
                            ' is not converted to a numeric value.
                            .Cells(i, l).Value = "'" & EventNumber
                        End If
                        If (My.Settings.ShowExcelFields And 8) <> 0 Then
                            l = l + 1
                            .Cells(i, l).Value = Format(RecordDate, "short date")
                        End If
                        If (My.Settings.ShowExcelFields And 16) <> 0 Then
                            l = l + 1
                            .Cells(i, l).Value = Format(RecordDate, "HH:mm")
                        End If

                        ' The peak is the largest of MaxAmp(1) to MaxAmp(3), and peakHz takes the
                        ' frequency from the same index. Ties favour index 1 over 2, and index 3
                        ' over both. For example, amplitudes 0.5, 0.5 and 0.3 take MaxHz(1); with
                        ' 0.5, 0.5 and 0.5 they take MaxHz(3).
                        If MaxAmp(1) >= MaxAmp(2) Then
                            peakAmp = MaxAmp(1)
                            peakHz = MaxHz(1)
                        Else
                            peakAmp = MaxAmp(2)
                            peakHz = MaxHz(2)
                        End If

                        If MaxAmp(3) >= peakAmp Then
                            peakAmp = MaxAmp(3)
                            peakHz = MaxHz(3)
                        End If
                        If (My.Settings.ShowExcelFields And 32) <> 0 Then
                            l = l + 1
                            .Cells(i, l).Value = Format(peakAmp, My.Settings.UnitsFormat)
                        End If
                        If (My.Settings.ShowExcelFields And 64) <> 0 Then
                            l = l + 1
                            .Cells(i, l).Value = Format(peakHz, "0.0")
                        End If
                        If (My.Settings.ShowExcelFields And 128) <> 0 Then
                            l = l + 1
                            .Cells(i, l).Value = Format(MaxAmp(1), My.Settings.UnitsFormat)
                        End If
                        If (My.Settings.ShowExcelFields And 256) <> 0 Then
                            l = l + 1
                            .Cells(i, l).Value = Format(MaxHz(1), "0.0")
                        End If
                        If (My.Settings.ShowExcelFields And 512) <> 0 Then
                            l = l + 1
                            .Cells(i, l).Value = Format(MaxAmp(2), My.Settings.UnitsFormat)
                        End If
                        If (My.Settings.ShowExcelFields And 1024) <> 0 Then
                            l = l + 1
                            .Cells(i, l).Value = Format(MaxHz(2), "0.0")
                        End If
                        If (My.Settings.ShowExcelFields And 2048) <> 0 Then
                            l = l + 1
                            .Cells(i, l).Value = Format(MaxAmp(3), My.Settings.UnitsFormat)
                        End If
                        If (My.Settings.ShowExcelFields And 4096) <> 0 Then
                            l = l + 1
                            .Cells(i, l).Value = Format(MaxHz(3), "0.0")
                        End If
                        If (My.Settings.ShowExcelFields And 8192) <> 0 Then
                            l = l + 1
                            .Cells(i, l).Value = Format(MaxAmp(4), My.Settings.UnitsFormat)
                        End If

                        ' Converts MaxAmp(0) to 20·log10(MaxAmp(0)/0.0000002), rounded to a whole
                        ' number. For example, 0.0002 gives a ratio of 1000, a log of 3, and a
                        ' result of 60. A zero or negative value skips Log10 and writes "0".
                        If MaxAmp(0) > 0 Then
                            If (My.Settings.ShowExcelFields And 16384) <> 0 Then
                                l = l + 1
                                .Cells(i, l).Value = Format(20 * Math.Log10(MaxAmp(0) / 0.0000002), "0")
                            End If
                        Else
                            If (My.Settings.ShowExcelFields And 16384) <> 0 Then
                                l = l + 1
                                .Cells(i, l).Value = "0"
                            End If
                        End If

                        If (My.Settings.ShowExcelFields And 32768) <> 0 Then
                            l = l + 1
                            .Cells(i, l).Value = Format(SeisTrig, My.Settings.UnitsFormat)
                        End If
                        If (My.Settings.ShowExcelFields And 65536) <> 0 Then
                            l = l + 1
                            .Cells(i, l).Value = Format(AirTrig, "0")
                        End If
                        If (My.Settings.ShowExcelFields And 131072) <> 0 Then
                            l = l + 1
                            .Cells(i, l).Value = SN
                        End If
                        If (My.Settings.ShowExcelFields And 262144) <> 0 Then
                            l = l + 1
                            .Cells(i, l).Value = Format(Voltage, "0.0")
                        End If
                    Else

                        ' Rows read by Decompresssum_Bar write to fixed columns 2 to 6, 14, 15, 18
                        ' and 19. They do not test ShowExcelFields and do not use l.
                        Decompresssum_Bar(FullPath(row.Cells(12).Value))

                        .Cells(i, 2).Value = Current_Waveform
                        .Cells(i, 3).Value = "'" & Job_Number
                        .Cells(i, 4).Value = Format(JobStartDateTime, "short date")
                        ' The Time cell holds the job's start and end as a range, such as "08:15 -
                        ' 16:40".
                        .Cells(i, 5).Value = Format(JobStartDateTime, "HH:mm") & " - " & Format(JobEndDateTime, "HH:mm")
                        .Cells(i, 6).Value = Format(Bar_Seis, My.Settings.UnitsFormat)
                        .Cells(i, 14).Value = Format(Bar_VS, My.Settings.UnitsFormat)
                        If Bar_AirMb > 0 Then
                            .Cells(i, 15).Value = Format(20 * Math.Log10(Bar_AirMb / 0.0000002), "0")
                        Else
                            .Cells(i, 15).Value = "0"
                        End If
                        .Cells(i, 18).Value = SN
                        .Cells(i, 19).Value = Format(Voltage, "0.0")

                    End If
                    i = i + 1
                End If
                ' JustInformation is cleared after every grid row, whether or not the row was
                ' checked.
                JustInformation = False

            Next

        End With

        ' Auto-fits columns B to Z after all rows are written, so widths match the longest value
        ' in each column.
        Excelsheet.Range("B1", "Z1").EntireColumn.AutoFit()

        Me.Cursor = Cursors.Default
        ProgressDialog.Close()
        Me.Enabled = True
        ' Showing Excel hands the finished workbook to the user.
        Excelbook.Application.Visible = True

        Try
            ' Releasing the COM reference and then collecting lets this process drop its hold on
            ' Excel. Excel is not quit here, so the window stays open for the user.
            Marshal.ReleaseComObject(xlapp)
            xlapp = Nothing
        Catch ex As Exception
            xlapp = Nothing
        Finally
            GC.Collect()
        End Try

    End Sub

#End Region

End Class
