' Writes analysis results as comma-separated text to the file chosen in SaveFileDialog1, lets the
' locator data group box be dragged with the left mouse button, and draws a short acoustic
' calibration trace with an OK, LO or HI verdict. The save routines share the form-level TextFile
' string. SaveFFTData and SaveResponseSpectra first overwrite the file with whatever TextFile
' holds on entry, then rebuild TextFile as a header and rows and append it, while SaveCurvesData
' only appends its own section. Columns follow the channel sequence in Order, filtered by the Show
' settings, and the long loops drive ProgressDialog and call DoEvents.
Imports System.Math

Imports Microsoft.Office.Tools.Excel
Imports System.Deployment.Application
Imports System.Drawing.Drawing2D

Partial Public Class Analyze
    Inherits System.Windows.Forms.Form

#Region "Saves"

    ''' <summary>
    ''' ArrayIndex 1, 2 or 3 picks the heading and the row read from the curve arrays; any other
    ''' value writes no heading but still reads that row. Process_Type 2 reads CurvesAnalysis and
    ''' CurvesAmplitude, any other value reads the Special arrays.
    ''' </summary>
    Private Sub SaveCurvesData(ByVal ArrayIndex As Integer)
        Dim i As Integer
        Dim tempX() As Single
        Dim tempY() As Single

        TextFile = vbNewLine

        If ArrayIndex = 1 Then
            TextFile = TextFile & "Radial (Frequency, Velocity)" & vbNewLine
        ElseIf ArrayIndex = 2 Then
            TextFile = TextFile & "Vertical (Frequency, Velocity)" & vbNewLine
        ElseIf ArrayIndex = 3 Then
            TextFile = TextFile & "Transverse (Frequency, Velocity)" & vbNewLine
        End If

        ReDim tempX(0)
        ReDim tempY(0)
        If Process_Type = 2 Then
            ReDim tempX(UBound(CurvesAnalysis, 2))
            ReDim tempY(UBound(CurvesAnalysis, 2))
            For i = 0 To UBound(CurvesAnalysis, 2)
                tempX(i) = CurvesAnalysis(ArrayIndex, i)
                tempY(i) = CurvesAmplitude(ArrayIndex, i)
            Next
        Else
            ReDim tempX(UBound(CurvesSpecialHz, 2))
            ReDim tempY(UBound(CurvesSpecialHz, 2))
            For i = 0 To UBound(CurvesSpecialHz, 2)
                tempX(i) = CurvesSpecialHz(ArrayIndex, i)
                tempY(i) = CurvesSpecialAmplitude(ArrayIndex, i)
            Next
        End If


        ' Array.Sort with two arrays sorts tempX ascending and moves each tempY entry with its
        ' key, so frequency and amplitude pairs stay matched and rows come out in rising
        ' frequency.
        Array.Sort(tempX, tempY)

        ' Starting at 1 leaves out element 0 after the sort, and the test drops zero or negative
        ' frequencies; e.g. tempX {0, 12.3, 0, 5.0} sorts to {0, 0, 5.0, 12.3}, and only 5.0 and
        ' 12.3 are written.
        For i = 1 To UBound(tempX)
            If tempX(i) > 0 Then
                TextFile = TextFile & Format(tempX(i), "0.0") & ", " & Format(tempY(i), My.Settings.UnitsFormat) & vbNewLine
            End If
        Next

        ' Append mode, so this section lands after whatever the file already holds.
        My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, TextFile, True)

    End Sub

    Private Sub SaveFFTData()
        Dim TabSpot As Integer = 0

        ' Passing False replaces any existing file with TextFile's content on entry, so the header
        ' built below follows it in a fresh file.
        My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, TextFile, False)

        TextFile = vbNewLine
        TextFile = TextFile & "The data values are in the following order:" & vbNewLine
        TextFile = TextFile & "   Frequency (Hz)" & vbNewLine
        ' HzFactor turns hertz into an array index: with FFTduration 2048 and SampleRate 1024 it
        ' is 2, so 10 Hz is index 20 and index i prints as i / 2 Hz.
        Dim HzFactor As Single = FFTduration / SampleRate

        Dim i As Long
        Dim j As Integer
        Dim MinFreq As Long
        Dim MaxFreq As Long

        ' Process_Type 1 reads FFTAnalysis rows 0 to 3, acoustic included; any other value reads
        ' XFFTAnalysis rows 1 to 3 only.
        If Process_Type = 1 Then 'Time
            ' The header names are listed by walking Order in the same sequence as the row loop
            ' below, matched on the first letter, so header order and column order agree.
            For i = 0 To 3
                If My.Settings.ShowAcoustic And Strings.Left(Order(i), 1) = "A" Then
                    TextFile = TextFile & "   Acoustic" & vbNewLine
                End If
                If My.Settings.ShowRadial And Strings.Left(Order(i), 1) = "R" Then
                    TextFile = TextFile & "   Radial" & vbNewLine
                End If
                If My.Settings.ShowVertical And Strings.Left(Order(i), 1) = "V" Then
                    TextFile = TextFile & "   Vertical" & vbNewLine
                End If
                If My.Settings.ShowTransverse And Strings.Left(Order(i), 1) = "T" Then
                    TextFile = TextFile & "   Transverse" & vbNewLine
                End If
            Next i
            ' Assigning the Single product to Long rounds to the nearest index, so the range ends
            ' on whole indices.
            MinFreq = My.Settings.StartFFTHz * HzFactor
            MaxFreq = My.Settings.EndFFTHz * HzFactor
            For i = MinFreq To MaxFreq
                TabSpot = TabSpot + 1
                ' Progress is the current index as a share of the end index, capped at 100; index
                ' 50 of an end index of 200 shows 25.
                ProgressDialog.ProgressBar1.Value = Min(100, 100 * i / (My.Settings.EndFFTHz * HzFactor))
                ' DoEvents lets the progress bar repaint during the long string build, and it also
                ' lets other queued form events run mid-save.
                My.Application.DoEvents()
                TextFile = TextFile & Format(i / HzFactor, "0.00")
                For j = 0 To 3
                    ' With FFTPower on each value is squared before formatting; otherwise the
                    ' stored value is written as is.
                    If My.Settings.FFTPower Then
                        If My.Settings.ShowAcoustic And Strings.Left(Order(j), 1) = "A" Then
                            TextFile = TextFile & ", " & Format(FFTAnalysis(j, i) ^ 2, "0.00")
                        End If
                        If My.Settings.ShowRadial And Strings.Left(Order(j), 1) = "R" Then
                            TextFile = TextFile & ", " & Format(FFTAnalysis(j, i) ^ 2, "0.00")
                        End If
                        If My.Settings.ShowVertical And Strings.Left(Order(j), 1) = "V" Then
                            TextFile = TextFile & ", " & Format(FFTAnalysis(j, i) ^ 2, "0.00")
                        End If
                        If My.Settings.ShowTransverse And Strings.Left(Order(j), 1) = "T" Then
                            TextFile = TextFile & ", " & Format(FFTAnalysis(j, i) ^ 2, "0.00")
                        End If
                    Else
                        If My.Settings.ShowAcoustic And Strings.Left(Order(j), 1) = "A" Then
                            TextFile = TextFile & ", " & Format(FFTAnalysis(j, i), "0.00")
                        End If
                        If My.Settings.ShowRadial And Strings.Left(Order(j), 1) = "R" Then
                            TextFile = TextFile & ", " & Format(FFTAnalysis(j, i), "0.00")
                        End If
                        If My.Settings.ShowVertical And Strings.Left(Order(j), 1) = "V" Then
                            TextFile = TextFile & ", " & Format(FFTAnalysis(j, i), "0.00")
                        End If
                        If My.Settings.ShowTransverse And Strings.Left(Order(j), 1) = "T" Then
                            TextFile = TextFile & ", " & Format(FFTAnalysis(j, i), "0.00")
                        End If
                    End If
                Next j
                TextFile = TextFile & vbNewLine
            Next i
        Else 'Freq
            MinFreq = My.Settings.StartFFTHz * HzFactor
            MaxFreq = My.Settings.EndFFTHz * HzFactor

            ' This loop starts at 1, so Order(0) is never consulted and no acoustic line or column
            ' appears in this branch.
            For i = 1 To 3
                If My.Settings.ShowRadial And Strings.Left(Order(i), 1) = "R" Then
                    TextFile = TextFile & "   Radial" & vbNewLine
                End If
                If My.Settings.ShowVertical And Strings.Left(Order(i), 1) = "V" Then
                    TextFile = TextFile & "   Vertical" & vbNewLine
                End If
                If My.Settings.ShowTransverse And Strings.Left(Order(i), 1) = "T" Then
                    TextFile = TextFile & "   Transverse" & vbNewLine
                End If
            Next i
            For i = MinFreq To MaxFreq
                TabSpot = TabSpot + 1
                ProgressDialog.ProgressBar1.Value = Min(100, 100 * i / (My.Settings.EndFFTHz * HzFactor))
                My.Application.DoEvents()
                TextFile = TextFile & Format(i / HzFactor, "0.00")
                For j = 1 To 3
                    If My.Settings.FFTPower Then
                        If My.Settings.ShowRadial And Strings.Left(Order(j), 1) = "R" Then
                            TextFile = TextFile & ", " & Format(XFFTAnalysis(j, i) ^ 2, "0.00")
                        End If
                        If My.Settings.ShowVertical And Strings.Left(Order(j), 1) = "V" Then
                            TextFile = TextFile & ", " & Format(XFFTAnalysis(j, i) ^ 2, "0.00")
                        End If
                        If My.Settings.ShowTransverse And Strings.Left(Order(j), 1) = "T" Then
                            TextFile = TextFile & ", " & Format(XFFTAnalysis(j, i) ^ 2, "0.00")
                        End If
                    Else
                        If My.Settings.ShowRadial And Strings.Left(Order(j), 1) = "R" Then
                            TextFile = TextFile & ", " & Format(XFFTAnalysis(j, i), "0.00")
                        End If
                        If My.Settings.ShowVertical And Strings.Left(Order(j), 1) = "V" Then
                            TextFile = TextFile & ", " & Format(XFFTAnalysis(j, i), "0.00")
                        End If
                        If My.Settings.ShowTransverse And Strings.Left(Order(j), 1) = "T" Then
                            TextFile = TextFile & ", " & Format(XFFTAnalysis(j, i), "0.00")
                        End If
                    End If
                Next j
                TextFile = TextFile & vbNewLine
            Next i
        End If

        My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, TextFile, True)
    End Sub


    ''' <summary>
    ''' Rows are the whole numbers 1 to 50, each used both as the printed frequency and as the
    ''' column index into Analysis, with one value per shown channel in Order sequence.
    ''' </summary>
    Private Sub SaveResponseSpectra()
        Dim j, i As Integer

        ' As in SaveFFTData, the file is recreated from TextFile's content on entry before the
        ' header and rows are appended.
        My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, TextFile, False)

        TextFile = vbNewLine
        TextFile = TextFile & "The data values are in the following order:" & vbNewLine
        TextFile = TextFile & "   Frequency (Hz)" & vbNewLine

        For i = 0 To 3
            If My.Settings.ShowRadial And Strings.Left(Order(i), 1) = "R" Then
                TextFile = TextFile & "   Radial" & vbNewLine
            End If
            If My.Settings.ShowVertical And Strings.Left(Order(i), 1) = "V" Then
                TextFile = TextFile & "   Vertical" & vbNewLine
            End If
            If My.Settings.ShowTransverse And Strings.Left(Order(i), 1) = "T" Then
                TextFile = TextFile & "   Transverse" & vbNewLine
            End If
        Next i

        For i = 1 To 50
            ' Progress reaches 100 exactly at the last row; row 25 shows 50.
            ProgressDialog.ProgressBar1.Value = 100 * i / 50
            My.Application.DoEvents()
            ' The row label is the bare integer, with no frequency formatting.
            TextFile = TextFile & i
            For j = 0 To 3
                If My.Settings.ShowRadial And Strings.Left(Order(j), 1) = "R" Then
                    TextFile = TextFile & ", " & Format(Analysis(j, i), My.Settings.UnitsFormat)
                End If
                If My.Settings.ShowVertical And Strings.Left(Order(j), 1) = "V" Then
                    TextFile = TextFile & ", " & Format(Analysis(j, i), My.Settings.UnitsFormat)
                End If
                If My.Settings.ShowTransverse And Strings.Left(Order(j), 1) = "T" Then
                    TextFile = TextFile & ", " & Format(Analysis(j, i), My.Settings.UnitsFormat)
                End If
            Next j
            TextFile = TextFile & vbNewLine
        Next i

        My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, TextFile, True)

    End Sub

#End Region

    '   This section allows the box for the DADS to slide by the mouse.
    Private Sub GroupBoxLocatorData_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles GroupBoxLocatorData.MouseHover
        ' The cursor is set on the whole form, so MouseLeave must restore it or the hand stays.
        Me.Cursor = Cursors.Hand
    End Sub
    Private Sub GroupBoxLocatorData_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles GroupBoxLocatorData.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub
    ' The grab point is kept so MouseMove/MouseUp move the box without it jumping.
    Private Sub GroupBoxLocatorData_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GroupBoxLocatorData.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            Me.GroupBoxOffSet = e.Location
            Me.GroupBoxLocatorData.BringToFront()
        End If
    End Sub
    Private Sub GroupBoxLocatorData_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GroupBoxLocatorData.MouseMove
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ' The box moves by how far the pointer has drifted from the grab point inside it;
            ' grabbed at (10, 5) and now at (14, 5), it moves 4 pixels right. e.X and e.Y are
            ' relative to the box, so after the move the pointer sits on the grab point again.
            Me.GroupBoxLocatorData.Location = New Point((Me.GroupBoxLocatorData.Location.X + e.X - Me.GroupBoxOffSet.X), (Me.GroupBoxLocatorData.Location.Y + e.Y - Me.GroupBoxOffSet.Y))
        End If
    End Sub
    Private Sub GroupBoxLocatorData_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GroupBoxLocatorData.MouseUp
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ' The same shift is applied on release so the final position matches the last pointer
            ' position.
            Me.GroupBoxLocatorData.Location = New Point((Me.GroupBoxLocatorData.Location.X + e.X - Me.GroupBoxOffSet.X), (Me.GroupBoxLocatorData.Location.Y + e.Y - Me.GroupBoxOffSet.Y))
        End If
    End Sub


    ''' <summary>
    ''' Draws 41 segments from channel 0 of Wave, indices Samples - 50 to Samples - 10, across
    ''' PictureBoxCals, scaled so one CalMult of signal spans one ChannelSpacing. It then compares
    ''' the peak-to-peak value with CalMult.
    ''' </summary>
    Private Sub AcousticCalibration(ByVal gfx As Graphics, ByVal TraceColor As Color, ByVal ChannelSpacing As Single, ByVal TraceZero As Single)

        Dim Max As Single
        Dim Min As Single
        Dim Cal, i As Single
        Dim Loc As Point

        Dim FontText As New Font(My.Settings.ReportGraphFont.FontFamily, 8, My.Settings.ReportGraphFont.Style)
        Dim brush1 = New SolidBrush(TraceColor)

        Dim gPen1 As New Pen(TraceColor, 1)
        Dim sf As New StringFormat()
        sf.Alignment = StringAlignment.Center

        ' Both extremes start at 0, so zero is always inside the range; if every sample is
        ' positive, Min stays 0 and Cal equals the largest sample.
        Max = 0
        Min = 0
        ' Loc.Y starts at TraceZero, so the first segment rises from the baseline and each later
        ' one starts where the previous ended.
        Loc = New Point(0, TraceZero)

        For i = 0 To 40
            ' i runs 0 to 40 over the width; the last segment ends at 41/40 of the width, just
            ' past the right edge.
            Loc.X = (i / 40 * PictureBoxCals.Width)
            ' A sample equal to CalMult plots one ChannelSpacing below TraceZero, since screen Y
            ' grows downward.
            gfx.DrawLine(gPen1, Loc.X, Loc.Y, (i + 1) / 40 * PictureBoxCals.Width, TraceZero + Wave(0, Samples - 50 + i) / CalMult * ChannelSpacing)
            Loc.Y = TraceZero + Wave(0, Samples - 50 + i) / CalMult * ChannelSpacing
            If Wave(0, Samples - 50 + i) > Max Then Max = Wave(0, Samples - 50 + i)
            If Wave(0, Samples - 50 + i) < Min Then Min = Wave(0, Samples - 50 + i)
        Next
        Cal = Max - Min

        ' Center alignment in sf puts the label's middle at half the width, one ChannelSpacing
        ' above the trace baseline.
        Loc.X = PictureBoxCals.Width / 2
        Loc.Y = TraceZero - ChannelSpacing

        ' Within 6 percent of CalMult counts as OK: with CalMult 1, Cal 0.97 shows OK, 0.90 shows
        ' LO and 1.10 shows HI. The letters in the format string are written literally after the
        ' number.
        If Cal >= 0.94 * CalMult And Cal <= 1.06 * CalMult Then
            gfx.DrawString("Cal " & Format(Cal, "0.00 OK"), FontText, brush1, Loc.X, Loc.Y, sf)
        ElseIf Cal < 0.94 * CalMult Then
            gfx.DrawString("Cal " & Format(Cal, "0.00 LO"), FontText, brush1, Loc.X, Loc.Y, sf)
        Else
            gfx.DrawString("Cal " & Format(Cal, "0.00 HI"), FontText, brush1, Loc.X, Loc.Y, sf)
        End If


        ' Only the GDI objects made here are disposed; gfx belongs to the caller and stays open.
        FontText.Dispose()
        brush1.Dispose()
        gPen1.Dispose()
        sf.Dispose()
    End Sub

    ''' <summary>
    ''' Same trace and verdict as AcousticCalibration, but it reads channel 0 of Analysis, indices
    ''' Samples2 - 50 to Samples2 - 10, instead of Wave.
    ''' </summary>
    Private Sub AcousticCalibration2(ByVal gfx As Graphics, ByVal TraceColor As Color, ByVal ChannelSpacing As Single, ByVal TraceZero As Single)

        Dim Max As Single
        Dim Min As Single
        Dim Cal, i As Single
        Dim Loc As Point

        Dim FontText As New Font(My.Settings.ReportGraphFont.FontFamily, 8, My.Settings.ReportGraphFont.Style)
        Dim brush1 = New SolidBrush(TraceColor)

        Dim gPen1 As New Pen(TraceColor, 1)
        Dim sf As New StringFormat()
        sf.Alignment = StringAlignment.Center

        ' As above, the extremes start at 0, so Cal never spans less than the distance from zero
        ' to the farthest sample.
        Max = 0
        Min = 0
        Loc = New Point(0, TraceZero)

        For i = 0 To 40
            Loc.X = (i / 40 * PictureBoxCals.Width)
            gfx.DrawLine(gPen1, Loc.X, Loc.Y, (i + 1) / 40 * PictureBoxCals.Width, TraceZero + Analysis(0, Samples2 - 50 + i) / CalMult * ChannelSpacing)
            Loc.Y = TraceZero + Analysis(0, Samples2 - 50 + i) / CalMult * ChannelSpacing
            If Analysis(0, Samples2 - 50 + i) > Max Then Max = Analysis(0, Samples2 - 50 + i)
            If Analysis(0, Samples2 - 50 + i) < Min Then Min = Analysis(0, Samples2 - 50 + i)
        Next
        Cal = Max - Min

        Loc.X = PictureBoxCals.Width / 2
        Loc.Y = TraceZero - ChannelSpacing

        ' Same 0.94 to 1.06 CalMult window for OK as in AcousticCalibration.
        If Cal >= 0.94 * CalMult And Cal <= 1.06 * CalMult Then
            gfx.DrawString("Cal " & Format(Cal, "0.00 OK"), FontText, brush1, Loc.X, Loc.Y, sf)
        ElseIf Cal < 0.94 * CalMult Then
            gfx.DrawString("Cal " & Format(Cal, "0.00 LO"), FontText, brush1, Loc.X, Loc.Y, sf)
        Else
            gfx.DrawString("Cal " & Format(Cal, "0.00 HI"), FontText, brush1, Loc.X, Loc.Y, sf)
        End If


        FontText.Dispose()
        brush1.Dispose()
        gPen1.Dispose()
        sf.Dispose()
    End Sub

End Class
