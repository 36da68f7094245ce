' Drives the record review screen: choosing a data folder, drawing each record's full-size graph
' and thumbnail, filling the notes box, and tracking which grid rows are checked. When a grid row
' is entered, the record is loaded into shared publicEvents state such as Wave, MaxAmp, Bar_Data
' and Status. LoadGraphic and LoadImage then draw that state through DrawTraces or DrawBarTraces
' and cache the bitmaps in RecordGraph and RecordImage, keyed by the record index in grid column
' 12. A waveform name ending in "r" selects bar drawing; any other name selects full waveform
' drawing. Checkbox toggles recount the checked rows and switch the MainForm ribbon commands.
Imports System.Globalization
Imports Telerik.WinControls.UI
Partial Public Class ReviewRecords
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns on the MainForm ribbon commands that act on checked records. The selection handlers
    ''' call it only when at least one row is checked; otherwise they call DisableCommands and then
    ''' EnableCommands.
    ''' </summary>
    Private Sub EnableSelectedCommands()
        With MainForm
            .RRBClearAll.Enabled = True
            .RRBClearHighlighted.Enabled = True
            .RRBSelectAll.Enabled = True
            .RRBSelectHighlighted.Enabled = True
            .RadRibbonBarChunkProcesses.Enabled = True
            .RadRibbonBarChunkManage.Enabled = True
            .RRBEmailCurrent.Enabled = True
            .RRBEmailSelected.Enabled = True
            .RadRibbonBarChunkProperties.Enabled = True
            .RadRibbonBarChunkView.Enabled = True
            .RRBMergeBargraph.Enabled = True
        End With
    End Sub

    ''' <summary>
    ''' When the list came from a Find, switching folders drops those results, so the user must
    ''' confirm first. Answering No leaves the folder, the grid and the settings unchanged.
    ''' </summary>
    Private Sub ButtonBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBrowse.Click
        ' This changes the Data Path
        If publicEvents.UsedFind Then
            publicEvents.msg = "You are currently reviewing records obtained from a Find Records operation.  If you choose a new folder " & _
                "these records will no longer be displayed.  Continue?"
            If InStr(CultureInfo.CurrentUICulture.ToString, "de") Then
            End If
            If MsgBox(publicEvents.msg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        ' The dialog opens at the folder currently shown.
        FolderBrowserDialog1.SelectedPath = TextBoxFolder.Text
        FolderBrowserDialog1.Description = "Select folder to look for files."
        If InStr(CultureInfo.CurrentUICulture.ToString, "de") Then
        End If
        If FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Picking a folder clears the Find and advanced-sensor modes, so the list reflects
            ' only the new folder's files.
            publicEvents.UseAdvancedSensors = False
            publicEvents.UsedFind = False
            TextBoxFolder.Text = FolderBrowserDialog1.SelectedPath
            ' DataPath is always stored with a trailing backslash, so "C:\Data" becomes "C:\Data\"
            ' while "C:\Data\" is kept as is.
            If Microsoft.VisualBasic.Right(TextBoxFolder.Text, 1) = "\" Then
                My.Settings.DataPath = TextBoxFolder.Text
            Else
                My.Settings.DataPath = TextBoxFolder.Text & "\"
            End If

            FileListBox1.Path = My.Settings.DataPath
            ' Clears the old graph so a record from the previous folder is not left on screen.
            PictureBoxReview.Image = Nothing

            ' If the folder has files, the selection count is reset and LoadFiles repopulates the
            ' grid. Otherwise the grid, notes and counts are emptied and commands are disabled.
            If FileListBox1.Items.Count > 0 Then
                publicEvents.NumberSelected = 0
                StatusStrip1.Items(1).Text = "Records Selected: " & CStr(publicEvents.NumberSelected)
                LoadFiles()
            Else
                StatusStrip1.Items(0).Text = "Records Shown: 0"
                publicEvents.NumberSelected = 0
                StatusStrip1.Items(1).Text = "Records Selected: " & CStr(publicEvents.NumberSelected)
                If InStr(CultureInfo.CurrentUICulture.ToString, "de") Then
                End If
                TextBoxNotes.Text = ""
                DataGridView1.Rows.Clear()
                DisableCommands()
            End If      'Filelistbox.ListCount > 0

        End If      'FolderBrowserDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Draws the full-size graph into a new bitmap sized to PictureBoxReview and caches it in
    ''' RecordGraph at ArrayIndex. The caller must already have loaded the record into publicEvents;
    ''' the header line uses RecordArray fields 1 and 3.
    ''' </summary>
    Private Sub LoadGraphic(ByVal ArrayIndex As Integer)
        Dim g As Graphics
        Dim drawFont As New Font("Times New Roman", 8, FontStyle.Regular)

        PictureBoxReview.Image = New Bitmap(PictureBoxReview.Width, PictureBoxReview.Height)
        g = Graphics.FromImage(PictureBoxReview.Image)

        g.Clear(Color.White)
        g.DrawString("Record: " & RecordArray(1) & "   Date & Time: " & RecordArray(3), drawFont, Brushes.Black, 0, 0)
        If InStr(CultureInfo.CurrentUICulture.ToString, "de") Then
        End If
        ' Each label sits just above its channel's baseline. The four waveform rows use fifths of
        ' the height, the same baselines DrawTraces computes, so a 250-pixel box has baselines at
        ' 50, 100, 150 and 200.
        If Microsoft.VisualBasic.Right(publicEvents.Current_Waveform, 1) <> "r" Then
            g.DrawString(publicEvents.Order(0), drawFont, Brushes.Black, 0, PictureBoxReview.Height / 5 - drawFont.Height)
            g.DrawString(publicEvents.Order(1), drawFont, Brushes.Black, 0, 2 * PictureBoxReview.Height / 5 - drawFont.Height)
            g.DrawString(publicEvents.Order(2), drawFont, Brushes.Black, 0, 3 * PictureBoxReview.Height / 5 - drawFont.Height)
            g.DrawString(publicEvents.Order(3), drawFont, Brushes.Black, 0, 4 * PictureBoxReview.Height / 5 - drawFont.Height)
            ' Overwritten or bad records get the header and labels but no traces.
            If publicEvents.Status <> "Data Overwritten" And publicEvents.Status <> "Bad Record" Then
                DrawTraces(g, PictureBoxReview)
            End If
        Else
            ' Bar records use three rows spaced by Height/3.2, matching DrawBarTraces, so a
            ' 320-pixel box has baselines at 100, 200 and 300.
            g.DrawString("Acoustic", drawFont, Brushes.Black, 0, PictureBoxReview.Height / 3.2 - drawFont.Height)
            g.DrawString("Seismic", drawFont, Brushes.Black, 0, 2 * PictureBoxReview.Height / 3.2 - drawFont.Height)
            g.DrawString("Vector Sum", drawFont, Brushes.Black, 0, 3 * PictureBoxReview.Height / 3.2 - drawFont.Height)
            If InStr(CultureInfo.CurrentUICulture.ToString, "de") Then
            End If
            If publicEvents.Status <> "Data Overwritten" And publicEvents.Status <> "Bad Record" Then
                DrawBarTraces(g, PictureBoxReview)
            End If
        End If

        ' Only the Graphics and Font are released; the bitmap itself stays in use as the cached
        ' graph.
        g.Dispose()
        drawFont.Dispose()
        RecordGraph(ArrayIndex) = PictureBoxReview.Image

    End Sub

    ''' <summary>
    ''' Builds the thumbnail in PictureBoxImage and caches it in RecordImage. For overwritten or bad
    ''' records it returns early, leaving the cache entry empty.
    ''' </summary>
    Private Sub LoadImage(ByVal ArrayIndex As Integer)

        'Load thumbnails
        Dim g As Graphics

        If publicEvents.Status = "Data Overwritten" Or publicEvents.Status = "Bad Record" Then
            Exit Sub
        End If

        PictureBoxImage.Image = New Bitmap(PictureBoxImage.Width, PictureBoxImage.Height)
        g = Graphics.FromImage(PictureBoxImage.Image)
        g.Clear(Color.White)

        If Microsoft.VisualBasic.Right(publicEvents.Current_Waveform, 1) <> "r" Then
            ' Reloads the record when no thumbnail is cached, so the shared wave data matches this
            ' record before drawing.
            If RecordImage(ArrayIndex) Is Nothing Then
                publicEvents.Decompression(publicEvents.FullPath(ArrayIndex), True)
            End If
            DrawTraces(g, PictureBoxImage)
        Else
            ' Bar records are told apart by suffix. "bar" goes through Decompresssum_Bar, and
            ' "mbr" goes through LoadMergedBar followed by setting Job_Number to "000".
            If RecordImage(ArrayIndex) Is Nothing And Microsoft.VisualBasic.Right(publicEvents.Current_Waveform, 3) = "bar" Then
                publicEvents.Decompresssum_Bar(publicEvents.FullPath(ArrayIndex))
            ElseIf RecordImage(ArrayIndex) Is Nothing And Microsoft.VisualBasic.Right(publicEvents.Current_Waveform, 3) = "mbr" Then
                publicEvents.LoadMergedBar(publicEvents.FullPath(ArrayIndex))
                publicEvents.Job_Number = "000"
            End If
            DrawBarTraces(g, PictureBoxImage)
        End If

        g.Dispose()
        RecordImage(ArrayIndex) = PictureBoxImage.Image
    End Sub


    ''' <summary>
    ''' Fills the notes box from the status text in column 10 of the given row. Summary and Bad rows
    ''' get only a fixed explanation. Other rows may get a sensor-test or simulated-record
    ''' explanation, followed by that row's OtherNotes.
    ''' </summary>
    Private Sub GetNotes(ByVal rowIndex As Integer)
        Dim drawFont As New Font("Times New Roman", 8, FontStyle.Regular)
        TextBoxNotes.Clear()
        ' The tests are substring matches checked in order. A status containing "Summary" never
        ' reaches the Bad, Cal or Alpha branches.
        If InStr(CStr(DataGridView1.Rows(rowIndex).Cells(10).Value), "Summary") Then
            Me.Cursor = Cursors.Default
            TextBoxNotes.Text = "Summary Data Only means that there is no record data to display. " & _
                "This usually means that the record data for the event was overwritten. Record data can "
            TextBoxNotes.Text &= "be overwritten when the memory is exceeded, the instrument is turned off while processing a trigger or if multiple triggers are received in sequence."
            If InStr(CultureInfo.CurrentUICulture.ToString, "de") Then
            End If
        ElseIf InStr(CStr(DataGridView1.Rows(rowIndex).Cells(10).Value), "Bad") Then
            Me.Cursor = Cursors.Default
            TextBoxNotes.Text = "A Bad Record usually means that the record did not download properly. It is also possible that the data in the instrument's memory became corrupted."
            If InStr(CultureInfo.CurrentUICulture.ToString, "de") Then
            End If
        Else
            If InStr(CStr(DataGridView1.Rows(rowIndex).Cells(10).Value), "Cal") Then
                TextBoxNotes.Text = "This is a sensor response test record. It shows how the sensors responded to a fixed input. The test " & _
                        "does not calibrate the sensors."
                TextBoxNotes.Text &= " It is simply an indication of whether or not the sensors are probably functioning within tolerance. Under normal conditions"
                If InStr(CultureInfo.CurrentUICulture.ToString, "de") Then
                End If
                ' The expected seismic range is quoted in the unit system chosen in settings.
                If My.Settings.Units = Unit.English Then
                    TextBoxNotes.Text &= " the test levels should be from Seismic: 0.47 to 0.53 ips, Acoustic 133 to 135 dBL. "
                    If InStr(CultureInfo.CurrentUICulture.ToString, "de") Then
                    End If
                Else
                    TextBoxNotes.Text &= " the test levels should be from Seismic: 12.0 to 13.5 mmps, Acoustic 133 to 135 dBL. "
                    If InStr(CultureInfo.CurrentUICulture.ToString, "de") Then
                    End If
                End If
            ElseIf InStr(CStr(DataGridView1.Rows(rowIndex).Cells(10).Value), "Alpha") Then
                TextBoxNotes.Text &= "This is a simulated record created with Alpha-Blast."
            End If

            ' OtherNotes is indexed by the grid row position passed in. Its text follows a blank
            ' line.
            If Len(OtherNotes(rowIndex)) > 0 Then
                TextBoxNotes.Text &= vbLf & vbLf & OtherNotes(rowIndex)
            End If
        End If
        drawFont.Dispose()

    End Sub

    ''' <summary>
    ''' Draws four channels of publicEvents.Wave as step traces on g, scaled to PicBox. It also
    ''' rebuilds publicEvents.Status from a scan of the samples against the peak amplitudes in
    ''' MaxAmp.
    ''' </summary>
    Private Sub DrawTraces(ByVal g As Graphics, ByVal PicBox As PictureBox)
        Dim osum As Single
        Dim OldPoint As Point, NewPoint As Point
        Dim mb As Single
        Dim sum As Single
        Dim i As Long, Y As Single, displaygain As Single
        Dim j As Integer, Old As Single
        Dim pen As New Pen(Color.Black)
        Dim validdata As Boolean


        'Check for 5 second records
        If publicEvents.MaxAmp(1) >= publicEvents.MaxAmp(2) Then
            sum = publicEvents.MaxAmp(1)
        Else
            sum = publicEvents.MaxAmp(2)
        End If
        If publicEvents.MaxAmp(3) >= sum Then
            sum = publicEvents.MaxAmp(3)
        End If

        ' Status is rebuilt from scratch. A sample in rows 1 to 3 above sum at index below 513
        ' adds "Pre-Trigger" once. One at 513 or later appends "Conflict" and ends that row's
        ' scan. The final 50 array entries are not scanned, and the outer loop stops early only
        ' when Status is exactly "Conflict".
        publicEvents.Status = ""
        For j = 1 To 3
            For i = 1 To UBound(publicEvents.Wave, 2) - 50
                If Math.Abs(publicEvents.Wave(j, i)) > sum Then
                    If i < 513 Then
                        If InStr(publicEvents.Status, "Pre-Trigger") = 0 Then publicEvents.Status = "Pre-Trigger " & publicEvents.Status
                    Else
                        publicEvents.Status = publicEvents.Status & "Conflict"
                        Exit For
                    End If
                End If
            Next i
            If publicEvents.Status = "Conflict" Then
                Exit For
            End If
        Next j


        'Add this next piece of code to adjust the scale factor
        For j = 1 To 1000
            If sum <= j * 0.2 * publicEvents.SeisMult Then
                sum = j * 0.2 * publicEvents.SeisMult
                Exit For
            End If
        Next

        ' Runs the same pre-trigger and conflict scan on row 0 against MaxAmp(0).
        mb = publicEvents.MaxAmp(0)
        For i = 1 To UBound(publicEvents.Wave, 2) - 50
            If Math.Abs(publicEvents.Wave(0, i)) > mb Then
                If i < 513 Then
                    If InStr(publicEvents.Status, "Pre-Trigger") = 0 Then publicEvents.Status = "Pre-Trigger " & publicEvents.Status
                Else
                    publicEvents.Status = publicEvents.Status & "Conflict"
                    Exit For
                End If
            End If
        Next


        ' Rounds the acoustic scale up to a multiple of 0.2, so 0.31 becomes 0.4.
        For j = 1 To 1000
            If mb <= j * 0.2 Then
                mb = j * 0.2
                Exit For
            End If
        Next

        validdata = True
        ' Row j has its baseline at (j+1)/5 of the height, and Order(j) picks its colour and
        ' scale. Acoustic uses mb and the seismic names use sum. A sample equal to osum rises one
        ' fifth of the height; with height 250, osum 0.6 and value 0.3, the point sits 25 pixels
        ' above the baseline.
        For j = 0 To 3
            Y = ((j + 1) * PicBox.Height) / 5
            OldPoint.X = 0
            OldPoint.Y = Y
            Select Case publicEvents.Order(j)
                Case "Acoustic"
                    displaygain = publicEvents.MaxAmp(0)
                    osum = mb
                    pen.Color = My.Settings.ColorAcoustic
                Case "Radial"
                    displaygain = publicEvents.MaxAmp(1)
                    osum = sum
                    pen.Color = My.Settings.ColorRadial
                Case "Vertical"
                    displaygain = publicEvents.MaxAmp(2)
                    osum = sum
                    pen.Color = My.Settings.ColorVertical
                Case "Transverse"
                    displaygain = publicEvents.MaxAmp(3)
                    osum = sum
                    pen.Color = My.Settings.ColorTransverse
            End Select


            ' The starting value of 999 makes the first sample count as a change. A repeated value
            ' sets validdata False, so nothing is drawn and the level carries forward until the
            ' value changes. A change draws a horizontal segment, then a vertical one, giving the
            ' step shape.
            Old = 999
            For i = 1 To publicEvents.Samples
                NewPoint.X = (i / publicEvents.Samples) * PicBox.Width
                If displaygain > 0 And publicEvents.Wave(j, i) <> Old Then
                    validdata = True
                    NewPoint.Y = (PicBox.Height / 5) * (-publicEvents.Wave(j, i) / osum) + Y
                    Old = publicEvents.Wave(j, i)
                ElseIf displaygain > 0 And publicEvents.Wave(j, i) = Old Then
                    validdata = False
                Else
                    g.DrawLine(pen, 0, Y, PicBox.Width, Y)
                    Exit For
                End If
                If validdata Then
                    g.DrawLine(pen, OldPoint.X, OldPoint.Y, NewPoint.X, OldPoint.Y)
                    OldPoint.X = NewPoint.X
                    g.DrawLine(pen, OldPoint.X, OldPoint.Y, NewPoint.X, NewPoint.Y)
                    OldPoint.Y = NewPoint.Y
                End If
            Next i
            ' Extends the last level out to the last X reached.
            g.DrawLine(pen, OldPoint.X, OldPoint.Y, NewPoint.X, OldPoint.Y)
        Next j   '(each channel)
        pen.Dispose()
    End Sub

    ''' <summary>
    ''' Draws three rows of vertical bars from Bar_Data: acoustic, seismic and vector sum. Each scan
    ''' for a value above its peak appends "Conflict" separately, so Status can end up as
    ''' "ConflictConflict".
    ''' </summary>
    Private Sub DrawBarTraces(ByVal g As Graphics, ByVal PicBox As PictureBox)
        Dim OldPoint As Point
        Dim mb As Single
        Dim sum As Single
        Dim osum As Single
        Dim i As Long, Y As Single, displaygain As Single
        Dim j As Integer
        Dim pen As New Pen(Color.Black)

        'Check for 5 second records
        publicEvents.Status = ""
        For i = 1 To publicEvents.Bar_Samples
            If publicEvents.Bar_Data(2, i) > publicEvents.Bar_VS Then
                publicEvents.Status = publicEvents.Status & "Conflict"
                Exit For
            End If
        Next i

        ' The seismic and vector sum rows share sum, which is Bar_VS rounded up to a multiple of
        ' 0.2 times SeisMult.
        sum = publicEvents.Bar_VS
        For j = 1 To 1000
            If sum <= j * 0.2 * publicEvents.SeisMult Then
                sum = j * 0.2 * publicEvents.SeisMult
                Exit For
            End If
        Next

        mb = publicEvents.Bar_AirMb
        For i = 1 To publicEvents.Bar_Samples
            If publicEvents.Bar_Data(0, i) > mb Then
                publicEvents.Status = publicEvents.Status & "Conflict"
                Exit For
            End If
        Next

        For j = 1 To 1000
            If mb <= j * 0.2 Then
                mb = j * 0.2
                Exit For
            End If
        Next

        For j = 0 To 2
            ' Bars rise by Height/3 per osum from a baseline at Height/3.2 steps. With height 320,
            ' osum 0.4 and value 0.2, the bar runs from 100 up to about 47.
            Y = ((j + 1) * PicBox.Height) / 3.2

            If j = 0 Then
                displaygain = publicEvents.Bar_AirMb
                osum = mb
                pen.Color = My.Settings.ColorBarAcoustic
            ElseIf j = 1 Then
                displaygain = publicEvents.Bar_Seis
                osum = sum
                pen.Color = My.Settings.ColorBarSeismic
            Else
                displaygain = publicEvents.Bar_VS
                osum = sum
                pen.Color = My.Settings.ColorBarVS
            End If
            ' The baseline is drawn even when the row's gain is zero.
            g.DrawLine(pen, 0, Y, PicBox.Width, Y)
            For i = 1 To publicEvents.Bar_Samples
                OldPoint.X = (i / publicEvents.Bar_Samples) * PicBox.Width
                If displaygain > 0 Then
                    OldPoint.Y = (PicBox.Height / 3) * (-publicEvents.Bar_Data(j, i) / osum) + Y
                    g.DrawLine(pen, OldPoint.X, Y, OldPoint.X, OldPoint.Y)
                End If
            Next i
        Next j
        pen.Dispose()
    End Sub

    ''' <summary>
    ''' Enter flips the current row's column-0 value between 0 and 1. It then recounts every row
    ''' valued 1 instead of adjusting the count, so the total stays exact after any sequence of
    ''' toggles. Finally it refreshes the selected records and the ribbon commands.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        Dim row As DataGridViewRow
        'use the enter key to select the row
        If e.KeyData = Keys.Enter Then

            'check/ uncheck the cell.
            DataGridView1.CurrentRow.Cells(0).Value = 1 - DataGridView1.CurrentRow.Cells(0).Value
            'reset the number selected count
            publicEvents.NumberSelected = 0
            For Each row In DataGridView1.Rows
                If row.Cells(0).Value = 1 Then
                    publicEvents.NumberSelected = publicEvents.NumberSelected + 1
                End If
            Next
            StatusStrip1.Items(1).Text = "Records Selected: " & CStr(publicEvents.NumberSelected)
            If InStr(CultureInfo.CurrentUICulture.ToString, "de") Then
            End If
            GetSelectedRecords()
            If publicEvents.NumberSelected > 0 Then
                EnableSelectedCommands()
            Else
                ' DisableCommands runs before EnableCommands, so the base commands end up on and
                ' the selection commands off.
                DisableCommands()
                EnableCommands()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Column 1 holds the waveform name and column 10 the status text. Column 12 indexes FullPath,
    ''' RecordGraph and RecordImage, and column 11 receives the thumbnail. The record is loaded and
    ''' drawn only when no graph is cached and the row is not Summary. Any exception is shown in a
    ''' message box, which can leave state partly updated.
    ''' </summary>
    Private Sub DataGridView1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.RowEnter
        Try
            publicEvents.Current_Waveform = DataGridView1.Rows(e.RowIndex).Cells(1).Value
            publicEvents.Status = ""
            If RecordGraph(CInt(DataGridView1.Rows(e.RowIndex).Cells(12).Value)) Is Nothing _
            And InStr(CStr(DataGridView1.Rows(e.RowIndex).Cells(10).Value), "Summary") = 0 Then
                PictureBoxReview.Image = Nothing
                If Microsoft.VisualBasic.Right(publicEvents.Current_Waveform, 1) <> "r" Then
                    publicEvents.Decompression(publicEvents.FullPath(CInt(DataGridView1.Rows(e.RowIndex).Cells(12).Value)), True)
                ElseIf Microsoft.VisualBasic.Right(publicEvents.Current_Waveform, 3) = "bar" Then
                    publicEvents.Decompresssum_Bar(publicEvents.FullPath(CInt(DataGridView1.Rows(e.RowIndex).Cells(12).Value)))
                ElseIf Microsoft.VisualBasic.Right(publicEvents.Current_Waveform, 3) = "mbr" Then
                    publicEvents.LoadMergedBar(publicEvents.FullPath(CInt(DataGridView1.Rows(e.RowIndex).Cells(12).Value)))
                    publicEvents.Job_Number = "000"
                End If
                LoadGraphic(CInt(DataGridView1.Rows(e.RowIndex).Cells(12).Value))
            End If
            ' Thumbnails are built only when enabled, not yet cached, and the row is not Summary.
            If My.Settings.ViewThumbnails And RecordImage(CInt(DataGridView1.Rows(e.RowIndex).Cells(12).Value)) Is Nothing _
            And InStr(CStr(DataGridView1.Rows(e.RowIndex).Cells(10).Value), "Summary") = 0 Then
                LoadImage(CInt(DataGridView1.Rows(e.RowIndex).Cells(12).Value))
                DataGridView1.Rows(e.RowIndex).Cells(11).Value = RecordImage(CInt(DataGridView1.Rows(e.RowIndex).Cells(12).Value))
            End If
            ' For a row with no cached graph, such as a Summary row, this assigns Nothing and
            ' clears the picture.
            PictureBoxReview.Image = RecordGraph(CInt(DataGridView1.Rows(e.RowIndex).Cells(12).Value))
            GetNotes(e.RowIndex)
        Catch olderr As Exception
            MsgBox(olderr.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles and recounts exactly as the Enter handler does. The e.RowIndex test ignores header
    ''' clicks, but the toggle acts on CurrentRow.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        Dim row As DataGridViewRow
        'Cell Content Click doesn't allow you able to toggle the checkbox
        'Instead check the column and row, then toggle the checkbox
        If e.ColumnIndex = 0 And e.RowIndex >= 0 Then
            DataGridView1.CurrentRow.Cells(0).Value = 1 - DataGridView1.CurrentRow.Cells(0).Value
            'reset the number selected count
            publicEvents.NumberSelected = 0
            For Each row In DataGridView1.Rows
                If row.Cells(0).Value = 1 Then
                    publicEvents.NumberSelected = publicEvents.NumberSelected + 1
                End If
            Next
            StatusStrip1.Items(1).Text = "Records Selected: " & CStr(publicEvents.NumberSelected)
            If InStr(CultureInfo.CurrentUICulture.ToString, "de") Then
            End If
            GetSelectedRecords()
            If publicEvents.NumberSelected > 0 Then
                EnableSelectedCommands()
            Else
                DisableCommands()
                EnableCommands()
            End If
        End If
    End Sub

End Class
