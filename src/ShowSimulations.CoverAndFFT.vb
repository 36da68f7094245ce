' Prints the header block of the signature analysis report and plots the frequency spectra of one
' selected simulation point. PrintReportCover draws centred text lines at the class-level Xpoint
' and Ypoint and moves Ypoint down as it goes, so whatever is printed next starts below the cover.
' ToolStripButtonFFT_Click finds the data point whose hole, row and deck delays match the selected
' grid row. It then draws the radial, vertical and transverse spectra into three new bitmaps and
' passes each one to ReplaceImage. It finally shows ViewSimulationFFT as a modal dialog.
Imports System.Drawing.Printing

Partial Public Class ShowSimulations
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads Ypoint as the starting y and leaves it just below the last line drawn. Flag True
    ''' prints the full 12 pt cover, with the sort note, the hole layout and the filter parameters.
    ''' Flag False prints a compact 8 pt header without the sort note or filters, and it resets
    ''' Xpoint to 0 for whatever is drawn next.
    ''' </summary>
    Private Sub PrintReportCover(ByVal g As System.Drawing.Graphics, ByVal Flag As Boolean)
        Dim Index As Integer
        Dim br As New SolidBrush(Color.Black)
        Dim sf As New StringFormat
        Dim drow As DataGridViewRow
        Dim face As Font
        Dim SortNote As String = ""

        sf.Alignment = System.Drawing.StringAlignment.Center


        If Flag = True Then
            face = New Font("MS Sans Serif", 12, FontStyle.Bold)

            ' PrintableArea is in hundredths of an inch, so Xpoint is the horizontal centre of the
            ' printable area. Because the alignment is Center, each string is centred on that x.
            Xpoint = docToPrint.DefaultPageSettings.PrintableArea.Width / 2
            sf.Alignment = StringAlignment.Center

            ' A heading is printed only if it has more than one character. After the heading's own
            ' height, one extra line of height is added as a blank spacer.
            If TextBoxHeading.TextLength > 1 Then
                g.DrawString(TextBoxHeading.Text, face, br, Xpoint, Ypoint, sf)
                Ypoint += g.MeasureString(TextBoxHeading.Text, face).Height
                Ypoint += g.MeasureString("I", face).Height
            End If

            If SignatureHeading(SimulationIndex).Length > 1 Then
                g.DrawString(SignatureHeading(SimulationIndex), face, br, Xpoint, Ypoint, sf)
                Ypoint += g.MeasureString(SignatureHeading(SimulationIndex), face).Height
                Ypoint += g.MeasureString("I", face).Height
            End If
            ' The note appears only when the values grid has been sorted, for example " [Sorted by
            ' X Ascending]". The order word comes from SortOrder.ToString.
            If Not DataGridViewValues.SortedColumn Is Nothing Then
                SortNote = " [Sorted by " & DataGridViewValues.SortedColumn.HeaderText & " " & DataGridViewValues.SortOrder.ToString & "]"
            End If
            g.DrawString("Signature Analysis Values - Signature: " & My.Computer.FileSystem.GetName(SignaturePath(SimulationIndex)) & SortNote, face, br, Xpoint, Ypoint, sf)
            Ypoint += 2 * g.MeasureString("T", face).Height

            Dim HolesText As String = ""
            ' The row count is the upper bound plus one. For example, SignatureHolesperRow = {10,
            ' 12} gives "2 Rows   Row 1: 10 Holes   Row 2: 12 Holes   ". A single row gives the
            ' singular "1 Row". The decks count is appended only when it is positive.
            If SignatureHolesperRow.GetUpperBound(0) > 0 Then
                HolesText = HolesText & SignatureHolesperRow.GetUpperBound(0) + 1 & " Rows   "
            Else
                HolesText = HolesText & SignatureHolesperRow.GetUpperBound(0) + 1 & " Row   "
            End If
            For Index = 0 To SignatureHolesperRow.GetUpperBound(0)
                HolesText = HolesText & "Row " & Index + 1 & ": " & SignatureHolesperRow(Index) & " Holes   "
            Next
            If My.Settings.SignatureDecks > 0 Then
                HolesText = HolesText & "Decks: " & My.Settings.SignatureDecks
            End If
            g.DrawString(HolesText, face, br, Xpoint, Ypoint, sf)
            Ypoint += 2 * g.MeasureString("T", face).Height

            g.DrawString("Filter Parameters", face, br, Xpoint, Ypoint, sf)
            Ypoint += g.MeasureString("T", face).Height
            Index = 0
            ' The first three filter rows are always printed, with their limits converted by CInt.
            ' Each later row is printed, with its limits converted by CSng, only when its bit in
            ' ShowSimFields is set. Index counts from 0 at the fourth row, so the fourth row tests
            ' bit value 1 and the sixth row tests 4. Index still advances for rows that are
            ' skipped.
            For Each drow In DataGridViewFilter.Rows
                If drow.Index <= 2 Then
                    g.DrawString(drow.Cells(0).Value & " >= '" & CInt(drow.Cells(2).Value) & "' AND " & drow.Cells(0).Value & " <= '" & CInt(drow.Cells(3).Value) & "'", My.Settings.SignatureFont, br, Xpoint, Ypoint, sf)
                    Ypoint += g.MeasureString("T", face).Height
                Else
                    If (2 ^ Index) And My.Settings.ShowSimFields Then
                        g.DrawString(drow.Cells(0).Value & " >= '" & CSng(drow.Cells(2).Value) & "' AND " & drow.Cells(0).Value & " <= '" & CSng(drow.Cells(3).Value) & "'", My.Settings.SignatureFont, br, Xpoint, Ypoint, sf)
                        Ypoint += g.MeasureString("T", face).Height
                    End If
                    Index += 1
                End If
            Next
        Else
            ' The compact branch repeats the heading, signature and hole lines in 8 pt, but adds
            ' no sort note and no filter parameters.
            face = New Font("MS Sans Serif", 8, FontStyle.Bold)
            Xpoint = docToPrint.DefaultPageSettings.PrintableArea.Width / 2
            sf.Alignment = StringAlignment.Center


            If TextBoxHeading.TextLength > 1 Then
                g.DrawString(TextBoxHeading.Text, face, br, Xpoint, Ypoint, sf)

                Ypoint += g.MeasureString(TextBoxHeading.Text, face).Height
                Ypoint += g.MeasureString("I", face).Height
            End If
            If SignatureHeading(SimulationIndex).Length > 1 Then
                g.DrawString(SignatureHeading(SimulationIndex), face, br, Xpoint, Ypoint, sf)
                Ypoint += g.MeasureString(SignatureHeading(SimulationIndex), face).Height
                Ypoint += g.MeasureString("I", face).Height
            End If
            g.DrawString("Signature Analysis Values - Signature: " & My.Computer.FileSystem.GetName(SignaturePath(SimulationIndex)), face, br, Xpoint, Ypoint, sf)
            Ypoint += g.MeasureString("T", face).Height

            Dim HolesText As String = ""
            If SignatureHolesperRow.GetUpperBound(0) > 0 Then
                HolesText = HolesText & SignatureHolesperRow.GetUpperBound(0) + 1 & " Rows   "
            Else
                HolesText = HolesText & SignatureHolesperRow.GetUpperBound(0) + 1 & " Row   "
            End If
            For Index = 0 To SignatureHolesperRow.GetUpperBound(0)
                HolesText = HolesText & "Row " & Index + 1 & ": " & SignatureHolesperRow(Index) & " Holes   "
            Next
            If My.Settings.SignatureDecks > 0 Then
                HolesText = HolesText & "Decks: " & My.Settings.SignatureDecks
            End If
            g.DrawString(HolesText, face, br, Xpoint, Ypoint, sf)
            ' After the hole line, Ypoint advances by the taller of the two heading heights plus
            ' one text line. It then resets Xpoint to 0, so drawing that follows starts at the
            ' left edge.
            Ypoint += System.Math.Max(g.MeasureString(TextBoxHeading.Text, face).Height, g.MeasureString(SignatureHeading(SimulationIndex), face).Height)
            Ypoint += g.MeasureString("T", face).Height
            Xpoint = 0
        End If
    End Sub

    ''' <summary>
    ''' The new image is installed before the old one is disposed, so the PictureBox is never left
    ''' showing a disposed image. The box keeps img, and the next call to this method disposes it.
    ''' </summary>
    Private Sub ReplaceImage(ByVal pb As System.Windows.Forms.PictureBox, ByVal img As Image)
        Dim old As Image = pb.Image
        pb.Image = img
        If old IsNot Nothing Then old.Dispose()
    End Sub

    Private Sub Panel3d_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel3d.DoubleClick

    End Sub

    ''' <summary>
    ''' Finds the simulated data point that matches the selected row, using cells 1, 2 and 3 as the
    ''' hole, row and deck delays. It then draws one spectrum per component and shows the FFT
    ''' dialog. Display mode 3 is rejected, and so is a grid with no current row.
    ''' </summary>
    Private Sub ToolStripButtonFFT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonFFT.Click
        Dim DataPointIndex As Integer
        Dim Index As Integer
        Dim bmp_DisplayCV As Bitmap
        Dim gDisplayCV As Graphics
        Dim pn As Pen
        Dim sf As New StringFormat


        ' Modes 0, 1 and 2 each read the current row of their own grid. For any other mode
        ' DataPointIndex stays 0.
        If My.Settings.SimulationResultsDisplay = 3 Then
            MsgBox("This option cannot be used with the 3D Graphs annalysis.", MsgBoxStyle.Information)
            Exit Sub
        Else
            Select Case My.Settings.SimulationResultsDisplay
                Case 0
                    If DataGridViewValues.CurrentRow Is Nothing Then
                        MsgBox("Click on a row in the grid to use this analysis.", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                    ' The dialog title is set from the selected row before the search, so it shows
                    ' the chosen delays even when no data point matches.
                    ViewSimulationFFT.Text = "View Simulation FFT - Hole Delay: " & DataGridViewValues.CurrentRow.Cells(1).Value.ToString & ", Row Delay: " & DataGridViewValues.CurrentRow.Cells(2).Value.ToString & ", Deck Delay: " & DataGridViewValues.CurrentRow.Cells(3).Value.ToString

                    ' The search runs to DataPoints inclusive, so the delay arrays need DataPoints
                    ' + 1 entries. If nothing matches, DataPointIndex stays 0 and the first data point
                    ' is graphed.
                    For Index = 0 To DataPoints ' Loop until record found
                        ' All three delays must match, and the first matching index wins.
                        If HoleDelays(Index) = DataGridViewValues.CurrentRow.Cells(1).Value And RowDelays(Index) = DataGridViewValues.CurrentRow.Cells(2).Value And DeckDelays(Index) = DataGridViewValues.CurrentRow.Cells(3).Value Then
                            DataPointIndex = Index
                            Exit For
                        End If
                    Next
                Case 1
                    If DataGridViewGraphs.CurrentRow Is Nothing Then
                        MsgBox("Click on a row in the grid to use this analysis.", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                    ViewSimulationFFT.Text = "View Simulation FFT - Hole Delay: " & DataGridViewGraphs.CurrentRow.Cells(1).Value.ToString & ", Row Delay: " & DataGridViewGraphs.CurrentRow.Cells(2).Value.ToString & ", Deck Delay: " & DataGridViewGraphs.CurrentRow.Cells(3).Value.ToString

                    For Index = 0 To DataPoints ' Loop until record found
                        If HoleDelays(Index) = DataGridViewGraphs.CurrentRow.Cells(1).Value And RowDelays(Index) = DataGridViewGraphs.CurrentRow.Cells(2).Value And DeckDelays(Index) = DataGridViewGraphs.CurrentRow.Cells(3).Value Then
                            DataPointIndex = Index
                            Exit For
                        End If
                    Next
                Case 2
                    If DataGridViewColors.CurrentRow Is Nothing Then
                        MsgBox("Click on a row in the grid to use this analysis.", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                    ViewSimulationFFT.Text = "View Simulation FFT - Hole Delay: " & DataGridViewColors.CurrentRow.Cells(1).Value.ToString & ", Row Delay: " & DataGridViewColors.CurrentRow.Cells(2).Value.ToString & ", Deck Delay: " & DataGridViewColors.CurrentRow.Cells(3).Value.ToString

                    For Index = 0 To DataPoints ' Loop until record found
                        If HoleDelays(Index) = DataGridViewColors.CurrentRow.Cells(1).Value And RowDelays(Index) = DataGridViewColors.CurrentRow.Cells(2).Value And DeckDelays(Index) = DataGridViewColors.CurrentRow.Cells(3).Value Then
                            DataPointIndex = Index
                            Exit For
                        End If
                    Next
            End Select
        End If


        ' A point with no positive peak amplitude is skipped without any message. The check also
        ' keeps the division by FFTAmplitude below from using zero.
        If FFTAmplitude(SimulationIndex, DataPointIndex) > 0 Then

            Dim EndY As Single ' pixels
            Dim EndX As Single ' amplitude
            Dim LastX As Single
            Dim LastY As Single
            Dim PlotHeight As Object
            Dim PlotTop As Object
            sf.Alignment = System.Drawing.StringAlignment.Center

            ' Use dots to differentiate
            pn = Pens.Black

            ' Here Index selects the component: 0 is radial, 1 is vertical and 2 is transverse. It
            ' is also the third subscript of Frequency. All three bitmaps take their size from
            ' PictureBoxR.
            For Index = 0 To 2
                bmp_DisplayCV = New Bitmap(ViewSimulationFFT.PictureBoxR.Width, ViewSimulationFFT.PictureBoxR.Height)
                gDisplayCV = Graphics.FromImage(bmp_DisplayCV)
                gDisplayCV.Clear(Color.White)

                ' The top margin is 20 px and the plot height is the bitmap height less 50. The
                ' baseline at PlotTop + PlotHeight therefore sits 30 px above the bottom, leaving room for
                ' tick labels and the axis title.
                PlotTop = 20
                PlotHeight = bmp_DisplayCV.Height - 50
                Dim labelFont As New Font("Arial", 8, FontStyle.Regular)
                If Index = 0 Then
                    ' Each component gets a new pen in its colour from settings. The pen is
                    ' disposed at the end of the pass.
                    pn = New Pen(My.Settings.ColorRadial)
                    gDisplayCV.DrawString("Radial", labelFont, Brushes.Black, bmp_DisplayCV.Width / 2, 0, sf)
                ElseIf Index = 1 Then
                    pn = New Pen(My.Settings.ColorVertical)
                    gDisplayCV.DrawString("Vertical", labelFont, Brushes.Black, bmp_DisplayCV.Width / 2, 0, sf)
                ElseIf Index = 2 Then
                    pn = New Pen(My.Settings.ColorTransverse)
                    gDisplayCV.DrawString("Transverse", labelFont, Brushes.Black, bmp_DisplayCV.Width / 2, 0, sf)
                End If
                'Need to convert from pixels to amplitude.
                Dim BinsPerHz As Single
                ' Bins per Hz, taking the last bin to be ABWFilterEnd. For example, an upper bound
                ' of 1000 with ABWFilterEnd 100 gives BinsPerHz = 10, so 25 Hz is bin 250.
                BinsPerHz = UBound(Frequency, 4) / My.Settings.ABWFilterEnd

                LastX = 0
                EndX = 0
                ' LastX and EndX hold x, while LastY and EndY hold y.
                ' The first segment therefore starts at the bottom-left corner.
                LastY = bmp_DisplayCV.Height
                EndY = PlotHeight
                ' The axis title sits one text line above the bottom edge, in the space below the
                ' baseline.
                gDisplayCV.DrawString("Frequency (Hz)", labelFont, Brushes.Black, bmp_DisplayCV.Width / 2, bmp_DisplayCV.Height - (gDisplayCV.MeasureString("F", labelFont).Height), sf)
                ' The baseline is drawn solid before the pen switches to dots for the grid lines.
                gDisplayCV.DrawLine(pn, 0, PlotTop + PlotHeight, bmp_DisplayCV.Width, PlotTop + PlotHeight)
                pn.DashStyle = Drawing2D.DashStyle.Dot
                ' Grid lines fall every tenth of ABWFilterEnd. For example, ABWFilterEnd 100 gives
                ' a step of 10 and eleven lines, at x = Width × i / 100 for i = 0, 10, …, 100.
                For i As Integer = 0 To My.Settings.ABWFilterEnd Step CInt(My.Settings.ABWFilterEnd / 10)
                    gDisplayCV.DrawLine(pn, CInt(bmp_DisplayCV.Width * i / My.Settings.ABWFilterEnd), PlotTop + PlotHeight, CInt(bmp_DisplayCV.Width * i / My.Settings.ABWFilterEnd), PlotTop)
                    ' Each label is centred under its grid line and formatted with one decimal, so
                    ' 10 prints as "10.0".
                    gDisplayCV.DrawString(Format(i, "0.0"), labelFont, Brushes.Black, bmp_DisplayCV.Width * i / My.Settings.ABWFilterEnd, PlotTop + PlotHeight, sf)
                Next
                labelFont.Dispose()
                ' The pen returns to solid so the spectrum trace is not dotted.
                pn.DashStyle = Drawing2D.DashStyle.Solid
                ' The x axis spreads the bins from ABWFilterStart to ABWFilterEnd across the full
                ' width. The y value divides the amplitude by FFTAmplitude and multiplies by PlotHeight,
                ' so an amplitude equal to FFTAmplitude reaches the top margin PlotTop.
                For i As Integer = My.Settings.ABWFilterStart * BinsPerHz To My.Settings.ABWFilterEnd * BinsPerHz
                    'convert to pixel in y coordinate
                    EndX = ((i - (My.Settings.ABWFilterStart * BinsPerHz)) / ((My.Settings.ABWFilterEnd * BinsPerHz) - (My.Settings.ABWFilterStart * BinsPerHz))) * bmp_DisplayCV.Width ' range x coordinates 1 to X Height of Screen
                    ' Need to scale the frequencty data
                    EndY = PlotTop + PlotHeight - (Frequency(SimulationIndex, DataPointIndex, Index, i) / FFTAmplitude(SimulationIndex, DataPointIndex)) * PlotHeight
                    ' Worked example: with ABWFilterStart 0, ABWFilterEnd 100 and BinsPerHz 10,
                    ' bin 500 gives EndX = 500 / 1000 × Width, which is half the width. An
                    ' amplitude of half FFTAmplitude gives EndY = PlotTop + PlotHeight / 2.
                    gDisplayCV.DrawLine(pn, LastX, LastY, EndX, EndY)

                    ' The end point becomes the start of the next segment, so the segments join
                    ' into one continuous line.
                    LastX = EndX
                    LastY = EndY
                Next
                ' The graphics and the pen are released here. The bitmap is not disposed, because
                ' the picture box keeps it for display.
                gDisplayCV.Dispose()
                pn.Dispose()
                If Index = 0 Then ReplaceImage(ViewSimulationFFT.PictureBoxR, bmp_DisplayCV)
                If Index = 1 Then ReplaceImage(ViewSimulationFFT.PictureBoxV, bmp_DisplayCV)
                If Index = 2 Then ReplaceImage(ViewSimulationFFT.PictureBoxT, bmp_DisplayCV)
            Next
            ' The form is hidden first because ShowDialog throws if the form is already visible.
            ' ShowDialog then blocks until the user closes it.
            ViewSimulationFFT.Visible = False
            ViewSimulationFFT.ShowDialog()
        End If
    End Sub


End Class
