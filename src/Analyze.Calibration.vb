' Draws calibration-pulse traces and amplitude labels for the Analyze form onto a caller-supplied
' Graphics, saves edited headings back into the current record file, and runs the form's startup
' and record-compare steps. SeismicCalibration and SeismicCalibration2 share one algorithm: they
' plot 40 samples near the end of a trace, take their peak-to-peak value and label it OK, LO or
' HI. They differ only in their source: Wave with Samples, or Analysis with Samples2.
' ConversionAmplitudes labels Xmax for the trace in units chosen by Process_Type.
' ButtonSaveHeadings_Click picks a save path from the file extension, and Compare loads a second
' file under Process_Type 60 before drawing it.
Option Strict Off
Option Explicit On

Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Docking
Imports System.Drawing.Printing
Imports Telerik.WinControls

Partial Public Class Analyze
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each caller passes TraceZero, the channel's zero line in pixels, and ChannelSpacing, the
    ''' pixel height that one full-scale CalSensitivity maps to.
    ''' </summary>
    Public Sub SeismicCalibration(ByVal gfx As Graphics, ByVal Trace As Integer, ByVal TraceColor As Color, ByVal ChannelSpacing As Single, ByVal TraceZero As Single)
        Dim CalValue As Single
        Dim CalSensitivity As Single
        Dim a As Single
        Dim LabelFont As Object
        Dim textBrush As Brush
        LabelFont = New Font(My.Settings.ReportGraphFont.FontFamily, 8, My.Settings.ReportGraphFont.Style)
        textBrush = New SolidBrush(TraceColor)
        Dim calPen1 As New Pen(TraceColor, 1)
        Dim LastPoint As Point, CurrentPoint As Point
        Dim stringFormat As New StringFormat()
        stringFormat.Alignment = StringAlignment.Center
        'Find Cal Value
        Dim MaxCal As Single = 0
        Dim MinCal As Single = 0
        ' CalSensitivity is 0.5 when Units is 0 and 12.7 otherwise, so the CalBand factor below is
        ' 1 or 25.4.
        If My.Settings.Units = 0 Then
            CalSensitivity = 0.5
        Else
            CalSensitivity = 12.7
        End If
        ' The polyline starts at x 0 on the zero line, so the first segment runs from there to
        ' width/20, which is the x value for a = 1.
        LastPoint = New Point(0, TraceZero)
        a = 1
        ' Reads indices Samples - 49 (a = 1) through Samples - 10 (a = 40), so Samples must leave
        ' at least 49 samples below it in Wave's second dimension.
        Do While a <= 40
            CurrentPoint.X = (a + 1) / 40 * PictureBoxCals.Width
            ' In range, a sample moves the point by value / CalSensitivity * ChannelSpacing, e.g.
            ' 0.25 with Units 0 gives TraceZero + 0.5 * ChannelSpacing. Samples whose magnitude is
            ' CalSensitivity or more are pinned exactly one ChannelSpacing from TraceZero.
            If Math.Abs(Wave(Trace, Samples - 50 + a)) / CalSensitivity < 1 Then
                CurrentPoint.Y = TraceZero + Wave(Trace, Samples - 50 + a) / CalSensitivity * ChannelSpacing
            Else
                If Wave(Trace, Samples - 50 + a) < 0 Then
                    CurrentPoint.Y = TraceZero + ChannelSpacing
                Else
                    CurrentPoint.Y = TraceZero - ChannelSpacing
                End If
            End If
            gfx.DrawLine(calPen1, LastPoint.X, LastPoint.Y, CurrentPoint.X, CurrentPoint.Y)
            LastPoint = CurrentPoint
            ' MaxCal and MinCal start at 0, so the peak-to-peak always includes zero: samples all
            ' between 0.2 and 0.5 give CalValue 0.5, not 0.3.
            If Wave(Trace, Samples - 50 + a) > MaxCal Then MaxCal = Wave(Trace, Samples - 50 + a)
            If Wave(Trace, Samples - 50 + a) < MinCal Then MinCal = Wave(Trace, Samples - 50 + a)
            a = a + 1
        Loop
        CalValue = MaxCal - MinCal
        ' With StringAlignment.Center, the label is centered on the box's midline at the top of
        ' the channel's band.
        LastPoint.X = PictureBoxCals.Width / 2
        LastPoint.Y = TraceZero - ChannelSpacing
        ' The OK band is 0.47 to 0.53, that is 0.5 ± 0.03, scaled by CalSensitivity / 0.5 for the Units setting.
        Dim CalBand As Single = CalSensitivity / 0.5
        ' With Units 0 the OK band is 0.47 to 0.53, e.g. 0.49 is OK and 0.40 is LO. With other
        ' Units it is 11.938 to 13.462.
        If CalValue >= 0.47 * CalBand And CalValue <= 0.53 * CalBand Then
            gfx.DrawString("Cal " & Format(CalValue, My.Settings.UnitsFormat & " OK"), LabelFont, textBrush, LastPoint.X, LastPoint.Y, stringFormat)
        Else
            If CalValue < 0.47 * CalBand Then
                gfx.DrawString("Cal " & Format(CalValue, My.Settings.UnitsFormat & " LO"), LabelFont, textBrush, LastPoint.X, LastPoint.Y, stringFormat)
            Else
                gfx.DrawString("Cal " & Format(CalValue, My.Settings.UnitsFormat & " HI"), LabelFont, textBrush, LastPoint.X, LastPoint.Y, stringFormat)
            End If
        End If
        ' Only the objects created here are disposed; gfx belongs to the caller.
        CType(LabelFont, Font).Dispose() : textBrush.Dispose() : calPen1.Dispose() : stringFormat.Dispose()
    End Sub

    ''' <summary>
    ''' Same drawing, clipping and OK/LO/HI logic as SeismicCalibration, but it reads the Analysis
    ''' array and counts back from Samples2 instead of Samples.
    ''' </summary>
    Public Sub SeismicCalibration2(ByVal gfx As Graphics, ByVal Trace As Integer, ByVal TraceColor As Color, ByVal ChannelSpacing As Single, ByVal TraceZero As Single)
        Dim CalValue As Single
        Dim CalSensitivity As Single
        Dim a As Single
        Dim LabelFont As Object
        Dim textBrush As Brush
        LabelFont = New Font(My.Settings.ReportGraphFont.FontFamily, 8, My.Settings.ReportGraphFont.Style)
        textBrush = New SolidBrush(TraceColor)
        Dim calPen1 As New Pen(TraceColor, 1)
        Dim LastPoint As Point, CurrentPoint As Point
        Dim stringFormat As New StringFormat()
        stringFormat.Alignment = StringAlignment.Center
        'Find Cal Value
        Dim MaxCal As Single = 0
        Dim MinCal As Single = 0
        If My.Settings.Units = 0 Then
            CalSensitivity = 0.5
        Else
            CalSensitivity = 12.7
        End If
        LastPoint = New Point(0, TraceZero)
        a = 1
        Do While a <= 40
            CurrentPoint.X = (a + 1) / 40 * PictureBoxCals.Width
            ' Indices run from Samples2 - 49 to Samples2 - 10, so Samples2 needs the same
            ' 49-sample margin.
            If Math.Abs(Analysis(Trace, Samples2 - 50 + a)) / CalSensitivity < 1 Then
                CurrentPoint.Y = TraceZero + Analysis(Trace, Samples2 - 50 + a) / CalSensitivity * ChannelSpacing
            Else
                If Analysis(Trace, Samples2 - 50 + a) < 0 Then
                    CurrentPoint.Y = TraceZero + ChannelSpacing
                Else
                    CurrentPoint.Y = TraceZero - ChannelSpacing
                End If
            End If
            gfx.DrawLine(calPen1, LastPoint.X, LastPoint.Y, CurrentPoint.X, CurrentPoint.Y)
            LastPoint = CurrentPoint
            If Analysis(Trace, Samples2 - 50 + a) > MaxCal Then MaxCal = Analysis(Trace, Samples2 - 50 + a)
            If Analysis(Trace, Samples2 - 50 + a) < MinCal Then MinCal = Analysis(Trace, Samples2 - 50 + a)
            a = a + 1
        Loop
        ' The peak-to-peak again includes zero, because MaxCal and MinCal start at 0.
        CalValue = MaxCal - MinCal
        LastPoint.X = PictureBoxCals.Width / 2
        LastPoint.Y = TraceZero - ChannelSpacing
        Dim CalBand As Single = CalSensitivity / 0.5
        If CalValue >= 0.47 * CalBand And CalValue <= 0.53 * CalBand Then
            gfx.DrawString("Cal " & Format(CalValue, My.Settings.UnitsFormat & " OK"), LabelFont, textBrush, LastPoint.X, LastPoint.Y, stringFormat)
        Else
            If CalValue < 0.47 * CalBand Then
                gfx.DrawString("Cal " & Format(CalValue, My.Settings.UnitsFormat & " LO"), LabelFont, textBrush, LastPoint.X, LastPoint.Y, stringFormat)
            Else
                gfx.DrawString("Cal " & Format(CalValue, My.Settings.UnitsFormat & " HI"), LabelFont, textBrush, LastPoint.X, LastPoint.Y, stringFormat)
            End If
        End If
        CType(LabelFont, Font).Dispose() : textBrush.Dispose() : calPen1.Dispose() : stringFormat.Dispose()
    End Sub

    ''' <summary>
    ''' Draws one label per call, centered horizontally. It is lifted by half the height of "T" so
    ''' the text sits vertically centered on TraceZero. Process_Type values outside the three
    ''' branches draw nothing.
    ''' </summary>
    Public Sub ConversionAmplitudes(ByVal gfx As Graphics, ByVal Trace As Integer, ByVal TraceColor As Color, ByVal ChannelSpacing As Single, ByVal TraceZero As Single)
        Dim textBrush As Brush
        Dim LabelFont As Object = New Font(My.Settings.ReportGraphFont.FontFamily, 8, My.Settings.ReportGraphFont.Style)
        textBrush = New SolidBrush(TraceColor)
        Dim calPen As New Pen(TraceColor)
        Dim stringFormat As New StringFormat()
        stringFormat.Alignment = StringAlignment.Center
        ' Types 3 and 31 use the displacement format and label, types 4 and 41 use the
        ' acceleration ones, and 10, 60, 61 and 62 use the acoustic branch.
        If Process_Type = 3 Or Process_Type = 31 Then 'intregrated
            gfx.DrawString(Format(Xmax(Trace), My.Settings.DisplacementUnitsFormat) & " " & My.Settings.DisplacementUnitsLabel, CType(LabelFont, Font), textBrush, CSng(PictureBoxCals.Width / 2), TraceZero - gfx.MeasureString("T", CType(LabelFont, Font)).Height / 2, stringFormat)
        ElseIf Process_Type = 4 Or Process_Type = 41 Then 'derived
            gfx.DrawString(Format(Xmax(Trace), My.Settings.AccelerationUnitsFormat) & " " & My.Settings.AccelerationUnitsLabel, CType(LabelFont, Font), textBrush, CSng(PictureBoxCals.Width / 2), TraceZero - gfx.MeasureString("T", CType(LabelFont, Font)).Height / 2, stringFormat)
        ElseIf Process_Type = 10 Or Process_Type = 60 Or Process_Type = 61 Or Process_Type = 62 Then 'acoustic
            ' In the acoustic branch only trace 0 follows AirUnits; every other trace uses the
            ' general UnitsFormat and UnitsLabel.
            If Trace = 0 Then
                ' The Xmax > 0 test keeps Log10 from getting zero or a negative value. Example:
                ' Xmax 0.002 gives 20 * log10(10000) = 80, shown as "80 dBL".
                If My.Settings.AirUnits = 0 And Xmax(0) > 0 Then
                    gfx.DrawString(Format(20 * Math.Log10(Xmax(Trace) / 0.0000002), "0") & " dBL", CType(LabelFont, Font), textBrush, CSng(PictureBoxCals.Width / 2), TraceZero - gfx.MeasureString("T", CType(LabelFont, Font)).Height / 2, stringFormat)
                ElseIf My.Settings.AirUnits = 0 Then
                    ' Any non-positive Xmax with AirUnits 0 shows a fixed "0 dBL".
                    gfx.DrawString("0 dBL", CType(LabelFont, Font), textBrush, CSng(PictureBoxCals.Width / 2), TraceZero - gfx.MeasureString("T", CType(LabelFont, Font)).Height / 2, stringFormat)
                End If
                If My.Settings.AirUnits = 1 Then 'MB
                    gfx.DrawString(Format(Xmax(Trace), "0.00 Mb"), CType(LabelFont, Font), textBrush, CSng(PictureBoxCals.Width / 2), TraceZero - gfx.MeasureString("T", CType(LabelFont, Font)).Height / 2, stringFormat)
                End If
                If My.Settings.AirUnits = 2 Then 'PSI
                    ' Xmax is multiplied by 0.0145, so 1.0 shows as "0.0145 PSI". An AirUnits
                    ' value outside 0 to 3 draws no label on trace 0.
                    gfx.DrawString(Format(Xmax(Trace) * 0.0145, "0.0000 PSI"), CType(LabelFont, Font), textBrush, CSng(PictureBoxCals.Width / 2), TraceZero - gfx.MeasureString("T", CType(LabelFont, Font)).Height / 2, stringFormat)
                End If
                If My.Settings.AirUnits = 3 Then 'Pascals
                    ' Xmax is multiplied by 100, so 0.5 shows as "50 Pa".
                    gfx.DrawString(Format(100 * Xmax(Trace), "0 Pa"), CType(LabelFont, Font), textBrush, CSng(PictureBoxCals.Width / 2), TraceZero - gfx.MeasureString("T", CType(LabelFont, Font)).Height / 2, stringFormat)
                End If
            Else
                gfx.DrawString(Format(Xmax(Trace), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel, CType(LabelFont, Font), textBrush, CSng(PictureBoxCals.Width / 2), TraceZero - gfx.MeasureString("T", CType(LabelFont, Font)).Height / 2, stringFormat)
            End If
        End If
        CType(LabelFont, Font).Dispose() : textBrush.Dispose() : calPen.Dispose() : stringFormat.Dispose()
    End Sub



    Private Sub ButtonSaveHeadings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveHeadings.Click
        Dim fileByteArray() As Byte
        Dim OriginalText As String
        Dim Junk2 As Double
        Dim NewV10Info As String
        Dim K As Integer

        ' If the user answers No here, no Exit Sub runs, and control falls through to the generic
        ' comment-rewrite path at the end of the method.
        If LCase(finf.Extension) = ".dts" Then
            If MsgBox("To modify the headings in a V9 Alpha-Blast simulation file it is better to use notepad.  Do you want to do this?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' FileClose closes every file opened with FileOpen before notepad gets the record.
                FileClose()
                Junk2 = Shell("notepad.exe """ & Current_Waveform & """", AppWinStyle.NormalFocus)
                Exit Sub
            End If
        ElseIf LCase(finf.Extension) = ".dtsx" Then
            ' Builds the .dtsx text one value per line. The order is: headings, an "End Headings"
            ' marker, the event number, date and time, then max amplitude and frequency for
            ' channels 1 to 3. After those come the post-trigger sample count, the air trigger as
            ' an integer, the seismic trigger, voltage, SN and a fixed 1024.
            NewV10Info = ""
            NewV10Info = NewV10Info & RichTextBoxHeadings.Text & vbCrLf
            NewV10Info = NewV10Info & "End Headings" & vbCrLf
            NewV10Info = NewV10Info & EventNumber & vbCrLf
            NewV10Info = NewV10Info & Format(RecordDate, "short date") & vbCrLf
            NewV10Info = NewV10Info & Format(RecordDate, "HH:mm") & vbCrLf
            NewV10Info = NewV10Info & Format(MaxAmp(1), My.Settings.UnitsFormat) & vbCrLf
            NewV10Info = NewV10Info & Format(MaxHz(1), "0.0") & vbCrLf
            NewV10Info = NewV10Info & Format(MaxAmp(2), My.Settings.UnitsFormat) & vbCrLf
            NewV10Info = NewV10Info & Format(MaxHz(2), "0.0") & vbCrLf
            NewV10Info = NewV10Info & Format(MaxAmp(3), My.Settings.UnitsFormat) & vbCrLf
            NewV10Info = NewV10Info & Format(MaxHz(3), "0.0") & vbCrLf
            NewV10Info = NewV10Info & CStr(Samples - PreTrigger) & vbCrLf
            NewV10Info = NewV10Info & CStr(CInt(AirTrig)) & vbCrLf
            NewV10Info = NewV10Info & CStr(SeisTrig) & vbCrLf
            NewV10Info = NewV10Info & Voltage & vbCrLf
            NewV10Info = NewV10Info & SN & vbCrLf
            NewV10Info = NewV10Info & CStr(1024) & vbCrLf
            Dim j As Integer = 512
            ' Writes channels 1 to 4 from index 513 (the first after the pre-trigger, where the
            ' reader puts the first sample back) to the upper bound of Wave, four lines per sample.
            For K = j + 1 To Wave.GetUpperBound(1)
                NewV10Info = NewV10Info & Format(Wave(1, K), My.Settings.UnitsFormat) & vbCrLf
                NewV10Info = NewV10Info & Format(Wave(2, K), My.Settings.UnitsFormat) & vbCrLf
                NewV10Info = NewV10Info & Format(Wave(3, K), My.Settings.UnitsFormat) & vbCrLf
                NewV10Info = NewV10Info & Format(Wave(4, K), My.Settings.UnitsFormat) & vbCrLf
            Next K
            ' Encrypt receives the whole text and the target path. This path exits without the
            ' confirmation message shown for other formats.
            Encrypt(NewV10Info, Current_Waveform)
            Exit Sub
        End If
        ' Code page 28591 maps each byte to one character and back, so bytes outside the comment
        ' section are written back unchanged.
        fileByteArray = My.Computer.FileSystem.ReadAllBytes(Current_Waveform)
        OriginalText = System.Text.Encoding.GetEncoding(28591).GetString(fileByteArray)
        ' Everything from an existing "#Comments" marker (with its preceding CRLF) or
        ' "#V10Comments" marker onward is cut. Repeated saves therefore replace the section rather
        ' than add to it, and "#Comments" is checked first.
        If InStr(OriginalText, vbCrLf & "#Comments") > 0 Then
            OriginalText = Microsoft.VisualBasic.Left(OriginalText, InStr(OriginalText, vbCrLf & "#Comments") - 1)
        ElseIf InStr(OriginalText, "#V10Comments") > 0 Then
            OriginalText = Microsoft.VisualBasic.Left(OriginalText, InStr(OriginalText, "#V10Comments") - 1)
        End If
        ' The new section is the marker, the raw RichTextBox text and a lone carriage return.
        OriginalText = OriginalText & "#V10Comments" & RichTextBoxHeadings.Text & vbCr
        fileByteArray = System.Text.Encoding.GetEncoding(28591).GetBytes(OriginalText)
        ' Passing False to WriteAllBytes overwrites the file instead of appending to it.
        My.Computer.FileSystem.WriteAllBytes(Current_Waveform, fileByteArray, False)
        MsgBox("The headings have been saved with the record.", MsgBoxStyle.Information)
    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabling the timer first makes this startup work run on a single tick.
        Timer1.Enabled = False
        Me.WindowState = FormWindowState.Maximized
        ' The spinner's maximum is the count of SelectedRecords, one more than the upper bound of
        ' its first dimension.
        NumericUpDownRecords.Maximum = SelectedRecords.GetUpperBound(0) + 1

        NumericUpDownRecords.Value = 1


        ' FormLoaded is set only after the spinner values are assigned; GetRecord then loads
        ' record 1.
        FormLoaded = True
        GetRecord()

        Me.Focus()

        GroupBoxLocatorData.Left = CInt(Me.Width / 2)
        GroupBoxLocatorData.Top = CInt(Me.Height / 2)
        GroupBoxLocatorData.BringToFront()

        CheckBoxShowLocator.Checked = My.Settings.ShowLocatorData
        WaveformReSized = True
        ' Keeps PictureBoxCals in a 127-pixel strip at the form's right edge after maximizing.
        PictureBoxCals.Left = Me.Width - 127

    End Sub

    Private Sub ButtonModifyBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The bar record is redrawn only when the dialog closes with OK; cancelling leaves the
        ' display as it was.
        If ModifyBarParameters.ShowDialog() = Windows.Forms.DialogResult.OK Then
            DrawBarRecord()
        End If
    End Sub

    Public Sub Compare(ByVal MyFile As String)
        ' Process_Type 60 is set before Decompression runs. ConversionAmplitudes also treats 60 as
        ' acoustic.
        Process_Type = 60
        Current_Waveform2 = MyFile
        ' msg is cleared first, so a "Failed" left from an earlier call cannot abort this one.
        msg = ""
        Decompression(MyFile, False)
        If msg = "Failed" Then
            ' On failure the type goes back to DataType.Standard, and nothing is drawn or
            ' summarized.
            Process_Type = DataType.Standard
            Exit Sub
        End If
        DrawRecord()
        ShowRecordSummary2()
    End Sub

End Class
