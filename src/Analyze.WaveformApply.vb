' Two handlers on the Analyze form share the record state held in publicEvents. The Apply handler
' reads the window times, the locator time and both scales from text boxes and checks them. It
' stores them, reruns the processing chosen by Process_Type over the new window, redraws, and
' writes the values back into the boxes. Records whose name ends in "bar" or "mbr" take a shorter
' path that only changes the scales. The locator handler keeps the locator inside the displayed
' window and redraws it, so Apply must update the window fields before it moves the scroll bar.
Imports System.Data.OleDb

Partial Public Class Analyze
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each failed check shows a message and uses Exit Try to jump past End Try. The scale boxes
    ''' are then rewritten from the stored scales, which puts back the last valid values. Text that
    ''' cannot be converted to a number throws, and the error ends up in the Catch.
    ''' </summary>
    Private Sub WaveformButtonApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WaveformButtonApply.Click
        Dim NewScaleAcoustic As Single
        Dim NewScaleSeismic As Single
        Dim TempLocator As Long
        Dim TempLeft As Long
        Dim TempRight As Long
        Dim R As Long
        Dim I, J As Integer

        Try
            '===================================================================================================================
            'Apply Button Clicked
            '-------------------------------------------------------------------------------------------------------------------
            If Microsoft.VisualBasic.Right(publicEvents.SelectedRecords(NumericUpDownRecords.Value - 1), 3) <> "bar" And Microsoft.VisualBasic.Right(publicEvents.SelectedRecords(NumericUpDownRecords.Value - 1), 3) <> "mbr" Then
                'Trap Values based on Waveform Record
                '----------------------------------------------------------------------------------------------------------------
                'Window Left Values Entered
                '--------------------------
                TempLeft = CSng(WaveformTextBoxWindowFrom.Text) * publicEvents.SampleRate + publicEvents.PreTrigger
                ' A time in seconds becomes a sample index as seconds times SampleRate plus
                ' PreTrigger, rounded when stored in a Long. For example, 0.5 s at 1024 samples/s
                ' with PreTrigger 256 gives 512 + 256 = 768.
                TempRight = CSng(WaveformTextBoxWindowTo.Text) * publicEvents.SampleRate + publicEvents.PreTrigger
                ' The left edge must lie between 0 and the scroll bar maximum and must not pass
                ' the right edge.
                If TempLeft < 0 Or TempLeft > (HScrollLocator.Maximum) Or TempLeft > TempRight Then
                    MsgBox("The Starting Window Time is invalid.", MsgBoxStyle.Exclamation)
                    Exit Try
                End If

                'Window Right Values Entered
                '---------------------------
                If TempRight < 0 Or TempRight > publicEvents.Samples - 50 Or TempLeft > TempRight Then
                    ' The right edge may not go beyond Samples - 50, the same limit used by the
                    ' width arithmetic below.
                    MsgBox("The Ending Window Time is invalid.", MsgBoxStyle.Exclamation)
                    Exit Try
                End If

                'Locator Values Entered
                '----------------------
                TempLocator = CSng(WaveformTextBoxLocator.Text) * publicEvents.SampleRate + publicEvents.PreTrigger
                ' The locator uses the same seconds-to-sample conversion and is bounded only by
                ' the scroll bar range, not by the window.
                If TempLocator < 0 Or TempLocator > HScrollLocator.Maximum Then
                    MsgBox("The Locator Time is invalid.", MsgBoxStyle.Exclamation)
                    Exit Try
                End If

                'Seismic Value Entered
                '---------------------
                NewScaleSeismic = WaveformTextBoxSeismicScale.Text
                ' Assigning the text to a Single converts it implicitly, so non-numeric text
                ' throws. Zero and negative scales are rejected.
                If NewScaleSeismic <= 0 Then
                    MsgBox("The Seismic Scale is invalid.", MsgBoxStyle.Exclamation)
                    Exit Try
                End If

                'Acoustic Value Entered
                '----------------------
                Select Case My.Settings.AirUnits
                    ' Each unit is converted to the value entered in mb. For dB this is 0.0000002
                    ' × 10^(dB/20), so 140 dB gives 0.0000002 × 10^7 = 2. Likewise 0.029 psi /
                    ' 0.0145 = 2 and 200 Pa / 100 = 2.
                    Case 0  'Screen Units are db
                        NewScaleAcoustic = 0.0000002 * 10 ^ (CSng(WaveformTextBoxAcousticScale.Text) / 20)
                    Case 1  'Screen Units are mb
                        NewScaleAcoustic = WaveformTextBoxAcousticScale.Text
                    Case 2  'Screen Units are psi
                        NewScaleAcoustic = CSng(WaveformTextBoxAcousticScale.Text) / 0.0145
                    Case 3  'Screen Units are Pa
                        NewScaleAcoustic = CSng(WaveformTextBoxAcousticScale.Text) / 100
                End Select

                ' If AirUnits is outside 0 to 3, no case runs, NewScaleAcoustic stays 0 and this
                ' check rejects it.
                If NewScaleAcoustic <= 0 Then
                    MsgBox("The Acoustic Scale is invalid.", MsgBoxStyle.Exclamation)
                    Exit Try
                End If

                'All Values are OK
                '-----------------
                'Refresh the screen
                publicEvents.DisplayedWindowLeft = TempLeft
                publicEvents.DisplayedWindowRight = TempRight
                publicEvents.DisplayedWindowWidth = publicEvents.DisplayedWindowRight - publicEvents.DisplayedWindowLeft
                ' The picture is widened so that the displayed window fills the panel. With
                ' Samples - 50 = 4096 and a window width of 1024, the picture becomes four panel
                ' widths.
                PictureBoxWaveform.Width = (PanelWaveform.Width * (publicEvents.Samples - 50)) / publicEvents.DisplayedWindowWidth
                ' The left edge, as a fraction of the possible left positions, is mapped onto
                ' Maximum - LargeChange + 1, the highest value a user can scroll to. A left edge
                ' at the last possible position gives the right end of the scroll range.
                PanelWaveform.HorizontalScroll.Value = (publicEvents.DisplayedWindowLeft / (publicEvents.Samples + 1 - 50 - publicEvents.DisplayedWindowWidth)) * (PanelWaveform.HorizontalScroll.Maximum - PanelWaveform.HorizontalScroll.LargeChange + 1)

                ' The scales are stored only after every check above has passed.
                publicEvents.SeisScale = NewScaleSeismic      'Apply Values
                publicEvents.AirScale = NewScaleAcoustic

                Select Case publicEvents.Process_Type
                    Case 1
                        ' FFTDataArray has rows 0 to 4 and columns 0 to width, so it holds width +
                        ' 1 samples. Only rows 0 to 3 are copied from Wave, offset by the window's
                        ' left edge.
                        ReDim publicEvents.FFTDataArray(4, publicEvents.DisplayedWindowWidth)

                        For J = 0 To 3
                            For R = 0 To publicEvents.DisplayedWindowWidth
                                publicEvents.FFTDataArray(J, R) = publicEvents.Wave(J, R + publicEvents.DisplayedWindowLeft)
                            Next
                        Next

                        publicEvents.FFT(publicEvents.DisplayedWindowWidth)              ' Power Spec
                    Case 2
                        ' Cases 2 to 51 call their routines with no window arguments; they run
                        ' after the window fields have been updated above.
                        publicEvents.ZeroCross(0)
                    Case 3, 31
                        publicEvents.Displacement()
                    Case 4, 41
                        publicEvents.Acceleration()
                    Case 51
                        ResponseWaveform()
                    Case 10
                        ' Case 10 copies the window into FFTDataArray and runs FFT. It then stores
                        ' raw row 0 and the processed rows 1 to 4 into Analysis.
                        ReDim publicEvents.FFTDataArray(4, publicEvents.DisplayedWindowWidth)
                        For I = 0 To publicEvents.DisplayedWindowWidth            ' Extract Data from memory to array I = Loop Variable
                            publicEvents.FFTDataArray(0, I) = publicEvents.Wave(0, I + publicEvents.DisplayedWindowLeft)  ' FFT = Subroutine
                            publicEvents.FFTDataArray(1, I) = publicEvents.Wave(1, I + publicEvents.DisplayedWindowLeft)  ' Data Array of I Length F(x) Y = F(X) + 0i Form
                            publicEvents.FFTDataArray(2, I) = publicEvents.Wave(2, I + publicEvents.DisplayedWindowLeft)  ' Call FFT
                            publicEvents.FFTDataArray(3, I) = publicEvents.Wave(3, I + publicEvents.DisplayedWindowLeft)
                        Next
                        publicEvents.FFT(publicEvents.DisplayedWindowWidth)                               ' FFTTCS
                        ' Analysis is sized to the whole record but filled only over the displayed
                        ' window, each sample at its own index.
                        ReDim publicEvents.Analysis(4, UBound(publicEvents.Wave, 2))
                        For I = 0 To publicEvents.DisplayedWindowWidth
                            publicEvents.Analysis(0, I + publicEvents.DisplayedWindowLeft) = publicEvents.Wave(0, I + publicEvents.DisplayedWindowLeft)
                            publicEvents.Analysis(1, I + publicEvents.DisplayedWindowLeft) = publicEvents.FFTDataArray(1, I)
                            publicEvents.Analysis(2, I + publicEvents.DisplayedWindowLeft) = publicEvents.FFTDataArray(2, I)
                            publicEvents.Analysis(3, I + publicEvents.DisplayedWindowLeft) = publicEvents.FFTDataArray(3, I)
                            ' Row 4 of FFTDataArray is never copied in, so whatever it holds here
                            ' comes from FFT.
                            publicEvents.Analysis(4, I + publicEvents.DisplayedWindowLeft) = publicEvents.FFTDataArray(4, I)
                        Next
                    Case 61
                        ' The first FFT runs while Process_Type reads FastFourier. The value 61 is
                        ' restored before the second pass.
                        publicEvents.Process_Type = DataType.FastFourier
                        ReDim publicEvents.FFTDataArray(4, publicEvents.DisplayedWindowWidth)

                        For J = 0 To 3
                            For R = 0 To publicEvents.DisplayedWindowWidth
                                publicEvents.FFTDataArray(J, R) = publicEvents.Wave(J, R + publicEvents.DisplayedWindowLeft)
                            Next
                        Next

                        publicEvents.FFT(publicEvents.DisplayedWindowWidth)              ' Power Spec
                        publicEvents.Process_Type = 61
                        ' The second pass clears FFTDataArray and refills it from Analysis rows 0
                        ' to 3 over the same window, replacing the first FFT's output before FFT
                        ' runs again.
                        ReDim publicEvents.FFTDataArray(4, publicEvents.DisplayedWindowWidth)
                        For R = 0 To publicEvents.DisplayedWindowWidth              ' Extract Data from memory to array R = Loop Variable
                            publicEvents.FFTDataArray(0, R) = publicEvents.Analysis(0, R + publicEvents.DisplayedWindowLeft)                      ' FFT = Subroutine
                            publicEvents.FFTDataArray(1, R) = publicEvents.Analysis(1, R + publicEvents.DisplayedWindowLeft)                      ' Data Array of R Length F(x) Y = F(X) + 0i Form
                            publicEvents.FFTDataArray(2, R) = publicEvents.Analysis(2, R + publicEvents.DisplayedWindowLeft)                      ' Call FFT
                            publicEvents.FFTDataArray(3, R) = publicEvents.Analysis(3, R + publicEvents.DisplayedWindowLeft)
                        Next
                        publicEvents.FFT(publicEvents.DisplayedWindowWidth)                               ' FFTTCS
                    Case 62
                        ' Case 62 calls ZeroCross twice, with arguments 0 and 1.
                        publicEvents.ZeroCross(0)
                        publicEvents.ZeroCross(1)
                End Select

                ' Setting HScrollLocator.Value raises ValueChanged when the value changes. That
                ' handler clamps the locator to the new window and draws it, and DrawLocator then
                ' runs again here.
                DrawRecord()
                HScrollLocator.Value = TempLocator
                DrawLocator()

                ' The boxes are refilled from the window shown and the scroll bar as they stand
                ' after the redraw. Window times show two decimals and the locator shows four.
                WaveformTextBoxWindowFrom.Text = Format((publicEvents.DisplayedWindowLeft - publicEvents.PreTrigger) / publicEvents.SampleRate, "0.00")
                WaveformTextBoxWindowTo.Text = Format((publicEvents.DisplayedWindowRight - publicEvents.PreTrigger) / publicEvents.SampleRate, "0.00")
                WaveformTextBoxLocator.Text = Format((HScrollLocator.Value - publicEvents.PreTrigger) / publicEvents.SampleRate, "0.0000")
            Else
                'Seismic Value Entered
                '----------------------
                NewScaleSeismic = WaveformTextBoxSeismicScale.Text
                If NewScaleSeismic <= 0 Then
                    MsgBox("The Seismic Scale is invalid.", MsgBoxStyle.Exclamation)
                    Exit Try
                End If

                'Acoustic Value Entered
                '----------------------
                Select Case My.Settings.AirUnits
                    Case 0  'Screen Units are db
                        ' These are the same unit conversions as in the waveform branch, giving
                        ' the value in mb.
                        NewScaleAcoustic = 0.0000002 * 10 ^ (CSng(WaveformTextBoxAcousticScale.Text) / 20)
                    Case 1  'Screen Units are mb
                        NewScaleAcoustic = WaveformTextBoxAcousticScale.Text
                    Case 2  'Screen Units are psi
                        NewScaleAcoustic = CSng(WaveformTextBoxAcousticScale.Text) / 0.0145
                    Case 3  'Screen Units are Pa
                        NewScaleAcoustic = CSng(WaveformTextBoxAcousticScale.Text) / 100
                End Select

                If NewScaleAcoustic <= 0 Then
                    MsgBox("The Acoustic Scale is invalid.", MsgBoxStyle.Exclamation)
                    Exit Try
                End If

                'All Values are OK
                '-----------------
                publicEvents.SeisScale = NewScaleSeismic      'Apply Values
                publicEvents.AirScale = NewScaleAcoustic
                ' Bar records are redrawn with their own record and locator routines.
                DrawBarRecord()
                DrawBarLocator()
            End If

            '===================================================================================================================
        Catch ex As Exception
            ' This catches conversion failures and any error raised by the processing or drawing
            ' calls above.
            MsgBox("There was an error applying the values.  Check to ensure that the changes made are valid." & vbLf & vbLf & ex.Message, MsgBoxStyle.Exclamation)
        End Try

        '----------------------------------------------------------------------------------------------------------------
        'Update Scale
        '--------------
        WaveformTextBoxSeismicScale.Text = Format(publicEvents.SeisScale, My.Settings.UnitsFormat)
        ' This code runs whether the apply succeeded or failed. It converts the stored mb value
        ' back to screen units, so 2 shows as 140 dB, 0.0290 psi or 200 Pa. Any AirUnits value
        ' above 2 falls into the Pa branch.
        If My.Settings.AirUnits = 0 Then                 '0 = dB
            WaveformTextBoxAcousticScale.Text = Format((20 * Math.Log10(publicEvents.AirScale / 0.0000002)), "0")
        ElseIf My.Settings.AirUnits = 1 Then            '1 = mb
            WaveformTextBoxAcousticScale.Text = Format(publicEvents.AirScale, "0.00")
        ElseIf My.Settings.AirUnits = 2 Then            '2 = psi
            WaveformTextBoxAcousticScale.Text = Format((0.0145 * publicEvents.AirScale), "0.0000")
        Else                                                    '3 = Pa
            WaveformTextBoxAcousticScale.Text = Format((100 * publicEvents.AirScale), "0")
        End If
    End Sub

    ''' <summary>
    ''' This handler also runs when Apply sets the value. It does nothing until FormLoaded is True.
    ''' </summary>
    Private Sub HScrollLocator_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollLocator.ValueChanged
        'Exit if Form is not Loaded
        '--------------------------
        If FormLoaded = False Then Exit Sub

        'Adjust Location of Locator if it is completely off screen
        '---------------------------------------------------------
        If HScrollLocator.Value < publicEvents.DisplayedWindowLeft Then
            ' Assigning Value inside its own ValueChanged raises the event again, and the new
            ' value then passes both checks. The later redraws therefore run once for the inner
            ' call and once for this outer one.
            HScrollLocator.Value = publicEvents.DisplayedWindowLeft
        End If

        If HScrollLocator.Value > publicEvents.DisplayedWindowRight Then
            HScrollLocator.Value = publicEvents.DisplayedWindowRight
        End If

        'Redraw Locators
        '---------------
        If (Microsoft.VisualBasic.Right(publicEvents.SelectedRecords(NumericUpDownRecords.Value - 1), 3) <> "bar" And Microsoft.VisualBasic.Right(publicEvents.SelectedRecords(NumericUpDownRecords.Value - 1), 3) <> "mbr") Then
            DrawLocator()
        Else
            ' A bar position whose time is past BarEndDateTime exits before drawing. This also
            ' skips the animation redraw below.
            If publicEvents.Bar_DateTime(HScrollLocator.Value) > publicEvents.BarEndDateTime Then Exit Sub 'Beyond allowed limits
            DrawBarLocator()
        End If

        'If Animation is on...
        '---------------------
        If Animate = True And publicEvents.Process_Type < 3 Then DrawVelocity()
        ' Animation redraws velocity when Process_Type is below 3 and displacement when it is
        ' exactly 3. Other values such as 31 get no animation redraw.
        If Animate = True And publicEvents.Process_Type = 3 Then DrawDisplacement()
    End Sub
End Class
