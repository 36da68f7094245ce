' Draws a vertical locator line over the waveform picture and rebuilds a text readout of the
' signal values at the locator sample. The drawing copies WaveImage onto a new bitmap sized to
' PictureBoxWaveform, so WaveImage stays unmarked and can be reused as the background on every
' later call. The locator's sample index is mapped to a pixel column through Window_Left and
' Window_Right. The readout starts with the time, then adds raw Wave values in the slot sequence
' given by Order, an optional vector sum, and a second block of Analysis values chosen by
' Process_Type. By the labels used, rows 0 to 4 of both arrays hold acoustic, radial, vertical,
' transverse and vector sum data, and WaveImage must already hold the rendered waveform before
' this runs.
Partial Public Class Analyze_New
    Inherits System.Windows.Forms.Form

    Public Sub DrawLocator()

        ' Any drawing failure is swallowed here, such as a zero-sized picture box making the
        ' Bitmap constructor throw, so the text readout below is still rebuilt.
        Try

            Dim bitmap As Object = New Bitmap(PictureBoxWaveform.Width, _
                                              PictureBoxWaveform.Height)
            Using g As Graphics = Graphics.FromImage(bitmap)

            Dim x As Single

            ' The background is drawn first at the origin, so the locator line ends up on top of
            ' it.
            g.DrawImage(WaveImage, New Point(0, 0))

            ' The locator's position inside the visible sample window becomes a fraction of the
            ' box width. For example, a width of 800, a window of 1000 to 3000 and a locator of
            ' 1500 give 800 * (500 / 2000) = 200. A locator outside the window gives an x outside
            ' 0 to width, and the line is then not visible.
            x = PictureBoxWaveform.Width * ((locator - Window_Left) / _
                                            (Window_Right - Window_Left))
            g.DrawLine(Pens.Black, x, 0, x, PictureBoxWaveform.Height)

            ' The old image is taken before the swap so it can be released afterwards. It is
            ' disposed only when it is not WaveImage, because WaveImage is the shared background
            ' and disposing it would break the next DrawImage call.
            Dim oldImage As Image = PictureBoxWaveform.Image
            PictureBoxWaveform.Image = bitmap
            If oldImage IsNot Nothing AndAlso oldImage IsNot WaveImage Then oldImage.Dispose()


            End Using

        Catch ex As Exception

        End Try

        ' The time is measured from the trigger point in seconds. For example, locator 1500,
        ' PreTrigger 500 and SampleRate 1000 give 1.0000, and samples before the trigger give
        ' negative times. When there are 50 or fewer samples, "0" is shown instead.
        If Samples > 50 Then
            TextBoxLocator.Text = Format((locator - PreTrigger) / _
                                         SampleRate, "0.0000")
        Else
            TextBoxLocator.Text = "0"
        End If

        ' The readout is replaced here, and every later line appends to it, so the text reflects
        ' only this call.
        TextBoxLocatorData.Text = "Time = " & TextBoxLocator.Text & " Seconds" & _
            vbCrLf & vbCrLf

        ' Each of the four display slots shows the channel named by the first letter of
        ' Order(chan). The rows therefore follow Order's sequence, while the Wave row index is
        ' fixed per letter rather than taken from chan. A slot whose letter is hidden by settings
        ' or matches no letter adds nothing.
        For chan As Integer = 0 To 3

            If My.Settings.ShowAcoustic And _
                Strings.Left(Order(chan), 1) = "A" Then

                TextBoxLocatorData.Text &= "Acoustic: "

                Select Case My.Settings.AirUnits
                    Case enumAir.dB
                        ' The raw acoustic value is treated as millibar: the Pa case multiplies by
                        ' 100, the psi case by 0.0145, and 2.0E-07 mbar is the 20 µPa sound
                        ' reference. For example, 0.02 gives 20 * log10(1e5) = 100 dBL. The zero
                        ' check avoids Log10(0), which would be negative infinity.
                        If Math.Abs(Wave(0, locator)) > 0 Then
                            TextBoxLocatorData.Text &= Format(20 * Math.Log10(Math.Abs(Wave(0, locator)) / 2.0E-07), "0 dBL") & " @ " & Format(GetLocatorFrequency(0, locator), "0.0 Hz") & vbCrLf
                        Else
                            TextBoxLocatorData.Text &= " 0 dBL" & vbCrLf
                        End If

                    Case enumAir.mbar
                        TextBoxLocatorData.Text &= Format(Wave(0, locator), "0.00 Mb") & " @ " & Format(GetLocatorFrequency(0, locator), "0.0 Hz") & vbCrLf

                    Case enumAir.psi
                        TextBoxLocatorData.Text &= Format(Wave(0, locator) * 0.0145, "0.0000 PSI") & " @ " & Format(GetLocatorFrequency(0, locator), "0.0 Hz") & vbCrLf

                    Case enumAir.Pa_z
                        TextBoxLocatorData.Text &= Format(Wave(0, locator) * 100, "0 Pa") & " @ " & Format(GetLocatorFrequency(0, locator), "0.0 Hz") & vbCrLf

                End Select

            ElseIf My.Settings.ShowRadial And Strings.Left(Order(chan), 1) = "R" Then

                TextBoxLocatorData.Text &= "Radial: " & Format(Wave(1, locator), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(GetLocatorFrequency(1, locator), "0.0 Hz") & vbCrLf

            ElseIf My.Settings.ShowVertical And Strings.Left(Order(chan), 1) = "V" Then

                TextBoxLocatorData.Text &= "Vertical: " & Format(Wave(2, locator), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(GetLocatorFrequency(2, locator), "0.0 Hz") & vbCrLf

            ElseIf My.Settings.ShowTransverse And Strings.Left(Order(chan), 1) = "T" Then

                TextBoxLocatorData.Text &= "Transverse: " & Format(Wave(3, locator), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(GetLocatorFrequency(3, locator), "0.0 Hz") & vbCrLf

            End If

        Next

        ' The vector sum row shows no frequency, unlike the per-channel rows.
        If My.Settings.ShowVS Then TextBoxLocatorData.Text &= "Vector Sum: " & Format(Wave(4, locator), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & vbCrLf

        ' Process_Type picks which derived block follows, read from Analysis instead of Wave. The
        ' groups share one layout and differ only in heading and unit settings, and any other code
        ' adds nothing further.
        Select Case Process_Type
            Case 3, 31, 103, 131
                'Displacement
                TextBoxLocatorData.Text &= vbCrLf & "Displacement" & vbCrLf

                For chan As Integer = 0 To 3
                    If My.Settings.ShowRadial And Strings.Left(Order(chan), 1) = "R" Then

                        ' The derived blocks take their frequency from
                        ' GetConversionLocatorFrequency rather than GetLocatorFrequency. This
                        ' group has no acoustic row.
                        TextBoxLocatorData.Text &= "Radial: " & Format(Analysis(1, locator), My.Settings.DisplacementUnitsFormat) & " " & My.Settings.DisplacementUnitsLabel & " @ " & Format(GetConversionLocatorFrequency(1, locator), "0.0 Hz") & vbCrLf

                    ElseIf My.Settings.ShowVertical And Strings.Left(Order(chan), 1) = "V" Then

                        TextBoxLocatorData.Text &= "Vertical: " & Format(Analysis(2, locator), My.Settings.DisplacementUnitsFormat) & " " & My.Settings.DisplacementUnitsLabel & " @ " & Format(GetConversionLocatorFrequency(2, locator), "0.0 Hz") & vbCrLf

                    ElseIf My.Settings.ShowTransverse And Strings.Left(Order(chan), 1) = "T" Then

                        TextBoxLocatorData.Text &= "Transverse: " & Format(Analysis(3, locator), My.Settings.DisplacementUnitsFormat) & " " & My.Settings.DisplacementUnitsLabel & " @ " & Format(GetConversionLocatorFrequency(3, locator), "0.0 Hz") & vbCrLf

                    End If
                Next

                If My.Settings.ShowVS Then TextBoxLocatorData.Text &= "Vector Sum: " & Format(Analysis(4, locator), My.Settings.DisplacementUnitsFormat) & " " & My.Settings.DisplacementUnitsLabel & vbCrLf


            Case 4, 41, 104, 141

                'Acceleration
                TextBoxLocatorData.Text &= vbCrLf & "Acceleration" & vbCrLf


                For chan As Integer = 0 To 3

                    If My.Settings.ShowRadial And Strings.Left(Order(chan), 1) = "R" Then

                        ' This row is the same as the displacement one but uses the acceleration
                        ' format and label settings.
                        TextBoxLocatorData.Text &= "Radial: " & Format(Analysis(1, locator), My.Settings.AccelerationUnitsFormat) & " " & My.Settings.AccelerationUnitsLabel & " @ " & Format(GetConversionLocatorFrequency(1, locator), "0.0 Hz") & vbCrLf

                    ElseIf My.Settings.ShowVertical And Strings.Left(Order(chan), 1) = "V" Then

                        TextBoxLocatorData.Text &= "Vertical: " & Format(Analysis(2, locator), My.Settings.AccelerationUnitsFormat) & " " & My.Settings.AccelerationUnitsLabel & " @ " & Format(GetConversionLocatorFrequency(2, locator), "0.0 Hz") & vbCrLf

                    ElseIf My.Settings.ShowTransverse And Strings.Left(Order(chan), 1) = "T" Then

                        TextBoxLocatorData.Text &= "Transverse: " & Format(Analysis(3, locator), My.Settings.AccelerationUnitsFormat) & " " & My.Settings.AccelerationUnitsLabel & " @ " & Format(GetConversionLocatorFrequency(3, locator), "0.0 Hz") & vbCrLf

                    End If
                Next

                If My.Settings.ShowVS Then TextBoxLocatorData.Text &= "Vector Sum: " & Format(Analysis(4, locator), My.Settings.AccelerationUnitsFormat) & " " & My.Settings.AccelerationUnitsLabel & vbCrLf

            Case 51, 151
                'Response

                TextBoxLocatorData.Text &= vbCrLf & "Response" & vbCrLf

                For chan As Integer = 0 To 3
                    If My.Settings.ShowRadial And Strings.Left(Order(chan), 1) = "R" Then

                        ' Response values reuse the same UnitsFormat and UnitsLabel as the raw
                        ' readout.
                        TextBoxLocatorData.Text &= "Radial: " & Format(Analysis(1, locator), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(GetConversionLocatorFrequency(1, locator), "0.0 Hz") & vbCrLf

                    ElseIf My.Settings.ShowVertical And Strings.Left(Order(chan), 1) = "V" Then

                        TextBoxLocatorData.Text &= "Vertical: " & Format(Analysis(2, locator), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(GetConversionLocatorFrequency(2, locator), "0.0 Hz") & vbCrLf

                    ElseIf My.Settings.ShowTransverse And Strings.Left(Order(chan), 1) = "T" Then

                        TextBoxLocatorData.Text &= "Transverse: " & Format(Analysis(3, locator), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(GetConversionLocatorFrequency(3, locator), "0.0 Hz") & vbCrLf

                    End If
                Next

                If My.Settings.ShowVS Then TextBoxLocatorData.Text &= "Vector Sum: " & Format(Analysis(4, locator), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & vbCrLf

            ' Unlike the other derived groups, this one can also show an acoustic row built from
            ' Analysis(0).
            Case 10, 60, 61, 62, 110

                'Ponderated Acceleration 
                TextBoxLocatorData.Text &= vbCrLf

                ' Only codes 10 and 110 get the "Ponderation" heading; codes 60, 61 and 62 are
                ' headed "Waveform #2".
                If Process_Type = 10 Or Process_Type = 110 Then
                    TextBoxLocatorData.Text &= "Ponderation" & vbCrLf
                Else
                    TextBoxLocatorData.Text &= "Waveform #2" & vbCrLf
                End If

                For chan As Integer = 0 To 3
                    ' A per-slot Try lets an error in any one row stop further rows without losing
                    ' the text already appended.
                    Try
                        If My.Settings.ShowAcoustic And _
                            Strings.Left(Order(chan), 1) = "A" Then

                            TextBoxLocatorData.Text &= "Acoustic: "

                            Select Case My.Settings.AirUnits
                                Case enumAir.dB
                                    If Math.Abs(Analysis(0, locator)) > 0 Then
                                        ' The dB conversion matches the raw acoustic case, but the
                                        ' frequency here comes from GetLocatorFrequency on the raw
                                        ' channel, not from the conversion helper.
                                        TextBoxLocatorData.Text &= Format(20 * Math.Log10(Math.Abs(Analysis(0, locator)) / 2.0E-07), "0 dBL") & " @ " & Format(GetLocatorFrequency(0, locator), "0.0 Hz") & vbCrLf
                                    Else
                                        TextBoxLocatorData.Text &= " 0 dBL" & vbCrLf
                                    End If

                                Case enumAir.mbar
                                    TextBoxLocatorData.Text &= Format(Analysis(0, locator), "0.00 Mb") & " @ " & Format(GetLocatorFrequency(0, locator), "0.0 Hz") & vbCrLf

                                Case enumAir.psi
                                    TextBoxLocatorData.Text &= Format(Analysis(0, locator) * 0.0145, "0.0000 PSI") & " @ " & Format(GetLocatorFrequency(0, locator), "0.0 Hz") & vbCrLf

                                Case enumAir.Pa_z
                                    TextBoxLocatorData.Text &= Format(Analysis(0, locator) * 100, "0 Pa") & " @ " & Format(GetLocatorFrequency(0, locator), "0.0 Hz") & vbCrLf

                            End Select

                        ElseIf My.Settings.ShowRadial And Strings.Left(Order(chan), 1) = "R" Then

                            ' The radial, vertical and transverse rows in this group use the
                            ' general UnitsFormat and UnitsLabel, like the Response group.
                            TextBoxLocatorData.Text &= "Radial: " & Format(Analysis(1, locator), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(GetConversionLocatorFrequency(1, locator), "0.0 Hz") & vbCrLf

                        ElseIf My.Settings.ShowVertical And Strings.Left(Order(chan), 1) = "V" Then

                            TextBoxLocatorData.Text &= "Vertical: " & Format(Analysis(2, locator), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(GetConversionLocatorFrequency(2, locator), "0.0 Hz") & vbCrLf

                        ElseIf My.Settings.ShowTransverse And Strings.Left(Order(chan), 1) = "T" Then

                            TextBoxLocatorData.Text &= "Transverse: " & Format(Analysis(3, locator), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(GetConversionLocatorFrequency(3, locator), "0.0 Hz") & vbCrLf

                        End If
                    Catch ex As Exception
                        ' The first failing slot ends the loop, so later slots are skipped, while
                        ' the vector sum line below still runs.
                        Exit For
                    End Try
                Next

                ' The vector sum row is appended after the channel rows, outside the per-slot Try.
                If My.Settings.ShowVS Then TextBoxLocatorData.Text &= "Vector Sum: " & Format(Analysis(4, locator), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & vbCrLf

        End Select


    End Sub

End Class
