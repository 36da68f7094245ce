' Redraws the waveform display with a vertical locator line at the current scroll position, and
' writes a text readout of the signal values at that sample. The picture is built on a fresh
' bitmap over the cached WaveImage. The scroll value is mapped into the visible sample window
' (Window_Left to Window_Right) to get a pixel column. The readout then reads the same sample
' index from Wave and, depending on Process_Type, from Analysis. Channel rows follow the Order
' array and the Show settings in My.Settings, and each row's frequency comes from
' GetLocatorFrequency or GetConversionLocatorFrequency.
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.Styles


Partial Public Class Analyze
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' HScrollLocator.Value is used directly as the second index into Wave and Analysis for every
    ''' readout line. Only the drawing step sits inside a Try, so an index outside those arrays
    ''' raises an exception from the text section to the caller.
    ''' </summary>
    Public Sub DrawLocator()
        Dim e As Graphics
        Dim i As Integer
        Dim LocatorX As Single

        Try
            ' Bitmap for Waveform
            Dim MyBitmap As New Bitmap(PictureBoxWaveform.Width, PictureBoxWaveform.Height)
            ' Drawing onto a new bitmap rather than onto WaveImage leaves the cached waveform
            ' unmarked, so each call starts from a clean background and no earlier locator line
            ' remains.
            e = Graphics.FromImage(MyBitmap)

            e.DrawImage(WaveImage, New Point(0, 0))

            ' The locator's position within the visible window becomes a fraction of the picture
            ' width. For example, with a width of 800, a window of 1000 to 3000 and a scroll value
            ' of 1500, the line is at 800 * (500 / 2000) = 200. VB's / operator gives a floating
            ' result, so the fraction is not truncated. A value outside the window puts the line
            ' off the bitmap.
            LocatorX = PictureBoxWaveform.Width * ((HScrollLocator.Value - Window_Left) / (Window_Right - Window_Left))
            e.DrawLine(Pens.Black, LocatorX, 0, LocatorX, PictureBoxWaveform.Height)

            ' Attach it to the control
            Dim OldImage As Image = PictureBoxWaveform.Image
            ' The new bitmap is assigned before the old image is released, so the control never
            ' holds a disposed image.
            PictureBoxWaveform.Image = MyBitmap
            ' WaveImage is skipped because it is reused as the background on every redraw.
            ' Disposing it would break later calls.
            If (OldImage IsNot Nothing AndAlso OldImage IsNot WaveImage) Then OldImage.Dispose()

            ' Dispose of the graphics object
            e.Dispose()

        Catch ex As Exception

        End Try

        ' The time is measured from the trigger point. For example, with a scroll value of 1500, a
        ' PreTrigger of 500 and a SampleRate of 1000, the time is 1.0000 s. Samples before the
        ' trigger give negative times. Captures of 50 samples or fewer show 0.
        If (Samples > 50) Then
            WaveformTextBoxLocator.Text = Format((HScrollLocator.Value - PreTrigger) / SampleRate, "0.0000")
        Else
            WaveformTextBoxLocator.Text = "0"
        End If

        ' Assigning, not appending, resets the readout, and every line below is appended to this
        ' header.
        TextBoxLocatorData.Text = "Time = " & WaveformTextBoxLocator.Text & " Seconds" & vbCrLf & vbCrLf
        ' The first letter of each of the four Order entries picks a channel and a fixed Wave row:
        ' A uses 0, R uses 1, V uses 2 and T uses 3. Rows therefore print in Order's sequence. An
        ' entry whose letter matches no branch, or whose Show setting is off, adds nothing.
        For i = 0 To 3
            If (My.Settings.ShowAcoustic And (Strings.Left(Order(i), 1) = "A")) Then
                TextBoxLocatorData.Text &= "Acoustic: "
                ' An AirUnits value outside 0 to 3 leaves "Acoustic: " with no value and no line
                ' break, so the next row continues on the same line.
                Select Case My.Settings.AirUnits
                    Case 0
                        ' A zero sample is handled separately because Log10 of zero is negative
                        ' infinity. Otherwise the level is 20·log10 of the magnitude over
                        ' 0.0002/1000. For example, a sample of 0.0002 gives a ratio of 1000 and
                        ' 20 * 3 = 60 dBL.
                        If (Abs(Wave(0, HScrollLocator.Value)) > 0) Then
                            TextBoxLocatorData.Text &= Format(20 * Math.Log10(Abs(Wave(0, HScrollLocator.Value)) / (0.0002 / 1000)), "0 dBL") & " @ " & Format(GetLocatorFrequency(0, HScrollLocator.Value), "0.0 Hz") & vbCrLf
                        Else
                            TextBoxLocatorData.Text &= " 0 dBL" & vbCrLf
                        End If
                    Case 1
                        ' The raw sample is printed unscaled. Cases 2 and 3 multiply it by 0.0145
                        ' and 100, so a sample of 2 shows as 0.0290 PSI or 200 Pa.
                        TextBoxLocatorData.Text &= Format(Wave(0, HScrollLocator.Value), "0.00 Mb") & " @ " & Format(GetLocatorFrequency(0, HScrollLocator.Value), "0.0 Hz") & vbCrLf
                    Case 2
                        TextBoxLocatorData.Text &= Format((Wave(0, HScrollLocator.Value) * 0.0145), "0.0000 PSI") & " @ " & Format(GetLocatorFrequency(0, HScrollLocator.Value), "0.0 Hz") & vbCrLf
                    Case 3
                        TextBoxLocatorData.Text &= Format((Wave(0, HScrollLocator.Value) * 100), "0 Pa") & " @ " & Format(GetLocatorFrequency(0, HScrollLocator.Value), "0.0 Hz") & vbCrLf
                End Select
            ElseIf (My.Settings.ShowRadial And (Strings.Left(Order(i), 1) = "R")) Then
                TextBoxLocatorData.Text &= "Radial: " & Format(Wave(1, HScrollLocator.Value), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(GetLocatorFrequency(1, HScrollLocator.Value), "0.0 Hz") & vbCrLf
            ElseIf (My.Settings.ShowVertical And (Strings.Left(Order(i), 1) = "V")) Then
                TextBoxLocatorData.Text &= "Vertical: " & Format(Wave(2, HScrollLocator.Value), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(GetLocatorFrequency(2, HScrollLocator.Value), "0.0 Hz") & vbCrLf
            ElseIf (My.Settings.ShowTransverse And (Strings.Left(Order(i), 1) = "T")) Then
                TextBoxLocatorData.Text &= "Transverse: " & Format(Wave(3, HScrollLocator.Value), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(GetLocatorFrequency(3, HScrollLocator.Value), "0.0 Hz") & vbCrLf
            End If
        Next
        ' Row 4 of Wave holds the vector sum. It has no frequency column.
        If (My.Settings.ShowVS) Then
            TextBoxLocatorData.Text &= "Vector Sum: " & Format(Wave(4, HScrollLocator.Value), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & vbCrLf
        End If
        ' Process_Type chooses a second block built from Analysis instead of Wave, with
        ' frequencies from GetConversionLocatorFrequency. Any value not listed adds nothing after
        ' the vector sum.
        Select Case Process_Type
            ' Types 3 and 31 list only the R, V and T channels, using the displacement format and
            ' label.
            Case 3, 31
                TextBoxLocatorData.Text &= vbCrLf
                TextBoxLocatorData.Text &= "Displacement" & vbCrLf
                For i = 0 To 3
                    If (My.Settings.ShowRadial And (Strings.Left(Order(i), 1) = "R")) Then
                        TextBoxLocatorData.Text &= "Radial: " & Format(Analysis(1, HScrollLocator.Value), My.Settings.DisplacementUnitsFormat) & " " & My.Settings.DisplacementUnitsLabel & " @ " & Format(GetConversionLocatorFrequency(1, HScrollLocator.Value), "0.0 Hz") & vbCrLf
                    ElseIf (My.Settings.ShowVertical And (Strings.Left(Order(i), 1) = "V")) Then
                        TextBoxLocatorData.Text &= "Vertical: " & Format(Analysis(2, HScrollLocator.Value), My.Settings.DisplacementUnitsFormat) & " " & My.Settings.DisplacementUnitsLabel & " @ " & Format(GetConversionLocatorFrequency(2, HScrollLocator.Value), "0.0 Hz") & vbCrLf
                    ElseIf (My.Settings.ShowTransverse And (Strings.Left(Order(i), 1) = "T")) Then
                        TextBoxLocatorData.Text &= "Transverse: " & Format(Analysis(3, HScrollLocator.Value), My.Settings.DisplacementUnitsFormat) & " " & My.Settings.DisplacementUnitsLabel & " @ " & Format(GetConversionLocatorFrequency(3, HScrollLocator.Value), "0.0 Hz") & vbCrLf
                    End If
                Next
                If (My.Settings.ShowVS) Then
                    TextBoxLocatorData.Text &= "Vector Sum: " & Format(Analysis(4, HScrollLocator.Value), My.Settings.DisplacementUnitsFormat) & " " & My.Settings.DisplacementUnitsLabel & vbCrLf
                End If
            ' This block matches the one above but uses the acceleration format and label.
            Case 4, 41
                TextBoxLocatorData.Text &= vbCrLf
                TextBoxLocatorData.Text &= "Acceleration" & vbCrLf
                For i = 0 To 3
                    If (My.Settings.ShowRadial And (Strings.Left(Order(i), 1) = "R")) Then
                        TextBoxLocatorData.Text &= "Radial: " & Format(Analysis(1, HScrollLocator.Value), My.Settings.AccelerationUnitsFormat) & " " & My.Settings.AccelerationUnitsLabel & " @ " & Format(GetConversionLocatorFrequency(1, HScrollLocator.Value), "0.0 Hz") & vbCrLf
                    ElseIf (My.Settings.ShowVertical And (Strings.Left(Order(i), 1) = "V")) Then
                        TextBoxLocatorData.Text &= "Vertical: " & Format(Analysis(2, HScrollLocator.Value), My.Settings.AccelerationUnitsFormat) & " " & My.Settings.AccelerationUnitsLabel & " @ " & Format(GetConversionLocatorFrequency(2, HScrollLocator.Value), "0.0 Hz") & vbCrLf
                    ElseIf (My.Settings.ShowTransverse And (Strings.Left(Order(i), 1) = "T")) Then
                        TextBoxLocatorData.Text &= "Transverse: " & Format(Analysis(3, HScrollLocator.Value), My.Settings.AccelerationUnitsFormat) & " " & My.Settings.AccelerationUnitsLabel & " @ " & Format(GetConversionLocatorFrequency(3, HScrollLocator.Value), "0.0 Hz") & vbCrLf
                    End If
                Next
                If (My.Settings.ShowVS) Then
                    TextBoxLocatorData.Text &= "Vector Sum: " & Format(Analysis(4, HScrollLocator.Value), My.Settings.AccelerationUnitsFormat) & " " & My.Settings.AccelerationUnitsLabel & vbCrLf
                End If
            ' Type 51 uses the general units format and label, the same ones as the first block.
            Case 51
                TextBoxLocatorData.Text &= vbCrLf
                TextBoxLocatorData.Text &= "Response" & vbCrLf
                For i = 0 To 3
                    If (My.Settings.ShowRadial And (Strings.Left(Order(i), 1) = "R")) Then
                        TextBoxLocatorData.Text &= "Radial: " & Format(Analysis(1, HScrollLocator.Value), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(GetConversionLocatorFrequency(1, HScrollLocator.Value), "0.0 Hz") & vbCrLf
                    ElseIf (My.Settings.ShowVertical And (Strings.Left(Order(i), 1) = "V")) Then
                        TextBoxLocatorData.Text &= "Vertical: " & Format(Analysis(2, HScrollLocator.Value), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(GetConversionLocatorFrequency(2, HScrollLocator.Value), "0.0 Hz") & vbCrLf
                    ElseIf (My.Settings.ShowTransverse And (Strings.Left(Order(i), 1) = "T")) Then
                        TextBoxLocatorData.Text &= "Transverse: " & Format(Analysis(3, HScrollLocator.Value), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(GetConversionLocatorFrequency(3, HScrollLocator.Value), "0.0 Hz") & vbCrLf
                    End If
                Next
                If (My.Settings.ShowVS) Then
                    TextBoxLocatorData.Text &= "Vector Sum: " & Format(Analysis(4, HScrollLocator.Value), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & vbCrLf
                End If
            ' Only these types include the acoustic channel from Analysis row 0. Type 10 gets its
            ' own heading, and the others are labelled as a second waveform.
            Case 10, 60, 61, 62
                TextBoxLocatorData.Text &= vbCrLf
                If (Process_Type = 10) Then
                    TextBoxLocatorData.Text &= "Ponderation" & vbCrLf
                Else
                    TextBoxLocatorData.Text &= "Waveform #2" & vbCrLf
                End If

                For i = 0 To 3
                    ' Each entry is guarded so that a failure stops the loop and keeps the rows
                    ' already appended, instead of losing the whole readout.
                    Try
                        If (My.Settings.ShowAcoustic And (Strings.Left(Order(i), 1) = "A")) Then
                            TextBoxLocatorData.Text &= "Acoustic: "
                            Select Case My.Settings.AirUnits
                                Case 0
                                    If (Abs(Analysis(0, HScrollLocator.Value)) > 0) Then
                                        ' This repeats the dBL conversion above with the same
                                        ' reference. The acoustic frequency still comes from
                                        ' GetLocatorFrequency, not the conversion variant.
                                        TextBoxLocatorData.Text &= Format(20 * Math.Log10(Abs(Analysis(0, HScrollLocator.Value)) / (0.0002 / 1000)), "0 dBL") & " @ " & Format(GetLocatorFrequency(0, HScrollLocator.Value), "0.0 Hz") & vbCrLf
                                    Else
                                        TextBoxLocatorData.Text &= " 0 dBL" & vbCrLf
                                    End If
                                Case 1
                                    TextBoxLocatorData.Text &= Format(Analysis(0, HScrollLocator.Value), "0.00 Mb") & " @ " & Format(GetLocatorFrequency(0, HScrollLocator.Value), "0.0 Hz") & vbCrLf
                                Case 2
                                    TextBoxLocatorData.Text &= Format((Analysis(0, HScrollLocator.Value) * 0.0145), "0.0000 PSI") & " @ " & Format(GetLocatorFrequency(0, HScrollLocator.Value), "0.0 Hz") & vbCrLf
                                Case 3
                                    TextBoxLocatorData.Text &= Format((Analysis(0, HScrollLocator.Value) * 100), "0 Pa") & " @ " & Format(GetLocatorFrequency(0, HScrollLocator.Value), "0.0 Hz") & vbCrLf
                            End Select
                        ElseIf (My.Settings.ShowRadial And (Strings.Left(Order(i), 1) = "R")) Then
                            TextBoxLocatorData.Text &= "Radial: " & Format(Analysis(1, HScrollLocator.Value), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(GetConversionLocatorFrequency(1, HScrollLocator.Value), "0.0 Hz") & vbCrLf
                        ElseIf (My.Settings.ShowVertical And (Strings.Left(Order(i), 1) = "V")) Then
                            TextBoxLocatorData.Text &= "Vertical: " & Format(Analysis(2, HScrollLocator.Value), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(GetConversionLocatorFrequency(2, HScrollLocator.Value), "0.0 Hz") & vbCrLf
                        ElseIf (My.Settings.ShowTransverse And (Strings.Left(Order(i), 1) = "T")) Then
                            TextBoxLocatorData.Text &= "Transverse: " & Format(Analysis(3, HScrollLocator.Value), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(GetConversionLocatorFrequency(3, HScrollLocator.Value), "0.0 Hz") & vbCrLf
                        End If
                    Catch ex As Exception
                        ' Leaving the loop skips the remaining Order entries but still reaches the
                        ' vector-sum line below.
                        Exit For
                    End Try
                Next
                ' This line is outside the per-entry Try, so a failure reading Analysis row 4 goes
                ' to the caller.
                If (My.Settings.ShowVS) Then
                    TextBoxLocatorData.Text &= "Vector Sum: " & Format(Analysis(4, HScrollLocator.Value), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & vbCrLf
                End If
        End Select
    End Sub

End Class
