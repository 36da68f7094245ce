' Draws a single-point motion plot for each enabled axis pair at the current sample, animates that
' sample cursor across the record window, loads a second record for comparison, and shows a text
' report of that second record. The drawing routines share the form-level `locator` index. The
' animation loop advances `locator`, redraws the cursor and then either the velocity or
' displacement view, and pumps messages so the Stop button can set `StopAnimate`. `Compare` sets
' `Process_Type` and `Current_Waveform2` before `Decompression`, then checks `msg` before it
' draws. The properties handler picks its report layout from the extension held in `finf`.
Imports System.Drawing.Drawing2D
Imports System.Data.OleDb
Imports System.IO
Imports Telerik.WinControls.UI
Imports Telerik.WinControls

Partial Public Class Analyze_New
    Inherits System.Windows.Forms.Form

    'Animation Variables
    Dim StopAnimate As Boolean   'Tells the animation to Stop

    ''' <summary>
    ''' Each of the three charts is built only when both of its axis settings are on, so turning off
    ''' Vertical hides two of them. Each chart plots one point taken from column `locator` of
    ''' `Analysis`: row 1 feeds Radial, row 2 Vertical and row 3 Transverse. Each coordinate is `1 -
    ''' value / ConvertScale`. For example, a value equal to `ConvertScale / 4` plots at 0.75.
    ''' </summary>
    Public Sub DrawDisplacement()
        'Draw RV ' -------------------------------------------------------------------------

        If My.Settings.ShowRadial = True And My.Settings.ShowVertical = True Then
            Dim factory As New Super2d3dGraphLibrary.SeriesFactory
            factory.AddPoint(1 - Analysis(1, locator) / ConvertScale, 1 - Analysis(2, locator) / ConvertScale)
            With Super2d3dGraphDRV
                .LicenseeIdentifier = "YOUR-LICENSEE-ID"
                ' Each chart is one third of the picture box's width, and the three charts sit
                ' side by side: R-V at the left edge, T-V one chart-width in, and R-T
                ' right-aligned. The Double quotient is rounded when it is assigned to an Integer
                ' width, so 301 / 3 gives 100.
                .Width = PictureBoxAnalysis.Width / 3
                .Height = PictureBoxAnalysis.Height
                .MarginLeft = 10
                .MarginRight = 10
                .Location = New Point(PictureBoxAnalysis.Left, PictureBoxAnalysis.Top)
                .SeriesColor = New Color() {Color.Black}
                .Title = "2D R-V Motion Graph"
                .XAxisTitle = "Radial"
                .YAxisTitle = "Vertical"
                .Series = factory.Series

                .Visible = True
                .RefreshChart()
            End With
            factory.ApplyTo(Super2d3dGraphDRV)
            Super2d3dGraphDRV.Visible = True
        End If

        ' Draw TV ' -------------------------------------------------------------------------

        If My.Settings.ShowTransverse = True And My.Settings.ShowVertical = True Then
            Dim factory As New Super2d3dGraphLibrary.SeriesFactory
            factory.AddPoint(1 - Analysis(3, locator) / ConvertScale, 1 - Analysis(2, locator) / ConvertScale)
            With Super2d3dGraphDTV
                .LicenseeIdentifier = "YOUR-LICENSEE-ID"
                .Width = PictureBoxAnalysis.Width / 3
                .Height = PictureBoxAnalysis.Height
                .MarginLeft = 10
                .MarginRight = 10
                ' The offset uses the width already set on this chart, so the Width assignment
                ' must come before Location.
                .Location = New Point(PictureBoxAnalysis.Left + .Width, PictureBoxAnalysis.Top)
                .SeriesColor = New Color() {Color.Black}
                .Title = "2D T-V Motion Graph"
                .XAxisTitle = "Transverse"
                .YAxisTitle = "Vertical"
                .Series = factory.Series

                .Visible = True
                .RefreshChart()
            End With
            factory.ApplyTo(Super2d3dGraphDTV)
            Super2d3dGraphDTV.Visible = True
        End If

        ' Draw RT ' -------------------------------------------------------------------------

        If My.Settings.ShowRadial = True And My.Settings.ShowTransverse = True Then
            Dim factory As New Super2d3dGraphLibrary.SeriesFactory
            factory.AddPoint(1 - Analysis(1, locator) / ConvertScale, 1 - Analysis(3, locator) / ConvertScale)
            With Super2d3dGraphDRT

                .LicenseeIdentifier = "YOUR-LICENSEE-ID"
                .Width = PictureBoxAnalysis.Width / 3
                .Height = PictureBoxAnalysis.Height
                .MarginLeft = 10
                .MarginRight = 10
                ' Right-aligning against the box's right edge keeps this chart flush even when the
                ' box width is not a multiple of three.
                .Location = New Point(PictureBoxAnalysis.Left + PictureBoxAnalysis.Width - .Width, PictureBoxAnalysis.Top)
                .SeriesColor = New Color() {Color.Black}
                .Title = "2D R-T Motion Graph"
                .XAxisTitle = "Radial"
                .YAxisTitle = "Transverse"
                .Series = factory.Series

                .Visible = True
                .RefreshChart()
            End With
            factory.ApplyTo(Super2d3dGraphDRT)
            Super2d3dGraphDRT.Visible = True
        End If
        ' The animation tab is selected on every call, so each frame of the animation loop brings
        ' the tab back to the front.
        TabControlAnalysis.SelectedTab = TabPageAnimation
    End Sub

    ''' <summary>
    ''' The speed radio buttons only choose the step between drawn samples. For example, with
    ''' `Window_Left` 100, `Window_Right` 130 and Fast selected (step 10), the frames are drawn at
    ''' 100, 110, 120 and 130. The loop variable is the shared `locator`, which the drawing routines
    ''' read.
    ''' </summary>
    Private Sub ButtonAnimate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonAnimateStart.Click

        'Find out how fast the animation is supposed to run
        Dim Increment As Integer

        If RadioButtonSlowest.Checked = True Then
            Increment = 1
        ElseIf RadioButtonMedium.Checked = True Then
            Increment = 5
        Else
            Increment = 10
        End If

        ' Start is disabled while the loop runs because `DoEvents` lets further clicks through,
        ' and a second click would start a nested animation.
        ButtonAnimateStart.Enabled = False
        ButtonAnimateStop.Enabled = True

        For locator = Window_Left To Window_Right Step Increment

            DrawLocator()

            ' A `Process_Type` of 200 selects the velocity drawing; any other value redraws the
            ' displacement charts.
            If Process_Type = 200 Then

                'Draw the Record
                DrawVelocity()

            Else

                'Draw the Record
                DrawDisplacement()

            End If

            ' Pending window messages are processed here, so the Stop click handler can run and
            ' the charts can repaint between frames.
            My.Application.DoEvents()

            ' The flag is checked only after the frame is drawn, so a Stop request ends the
            ' animation once the current frame has finished.
            If StopAnimate = True Then
                Exit For
            End If

        Next locator

        ' The flag is cleared on both a normal end and a stop, so the next Start is not cancelled
        ' at once.
        StopAnimate = False
        ButtonAnimateStart.Enabled = True
        ButtonAnimateStop.Enabled = False

        ' After the animation, the cursor returns to the left edge of the window rather than
        ' staying on the last sample drawn.
        locator = Window_Left
        DrawLocator()

    End Sub

    ''' <summary>
    ''' Only the flag is set here; the loop in the Start handler notices it after its next frame.
    ''' </summary>
    Private Sub ButtonAnimateStop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonAnimateStop.Click
        StopAnimate = True
    End Sub

    Private Sub ToolStripMenuItemCompare_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemCompare.Click

        ' Records with 50 or fewer samples are refused before the file dialog opens.
        If Samples <= 50 Then
            MsgBox("The compare analysis is not available for a dynamic cal test.", vbInformation)
            Exit Sub
        End If

        With OpenFileDialog1
            .InitialDirectory = My.Settings.DataPath
            .CheckFileExists = True
            .CheckPathExists = True
            .DefaultExt = "dtb"
            ' The filter accepts .dtb, .dts and .dtsx files, and Compare runs only when the dialog
            ' returns OK.
            .Filter = ("Data Files|*.dtb;*.dts;*.dtsx")
            .FileName = ""
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Compare(OpenFileDialog1.FileName)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Public, so a caller can compare against a given path without going through the dialog.
    ''' `Process_Type` is set to 60 before decoding and stays at 60 on success; it is reset to 0
    ''' only on failure.
    ''' </summary>
    Public Sub Compare(ByVal MyFile As String)

        'Temporarily set the current file to the file to compare
        Process_Type = 60
        TabControlAnalysis.SelectedTab = TabPageCompare
        Current_Waveform2 = MyFile
        ' `msg` is cleared first so that a "Failed" left over from an earlier call is not mistaken
        ' for a failure of this file.
        msg = ""
        Decompression(MyFile, False)

        ' On failure, `DrawRecord` is skipped, and the compare tab stays selected with nothing new
        ' drawn.
        If msg = "Failed" Then
            Process_Type = 0
            Exit Sub
        End If

        DrawRecord()

    End Sub

    Private Sub LabelProperties2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelProperties2.Click

        ' Any exception ends the handler and shows its message.
        Try

            Dim Properties As String
            Dim Notes As String
            Dim n As Integer

            ' Every extension other than .bar and .mbr is reported as a waveform from the
            ' second-record fields (those ending in 2). The bargraph branch reads
            ' `Current_Waveform` and the unsuffixed fields instead.
            If LCase(finf.Extension) <> ".bar" And LCase(finf.Extension) <> ".mbr" Then

                Properties = "Record Data: " & LCase(My.Computer.FileSystem.GetName(Current_Waveform2)) & vbCrLf
                Properties = Properties & "Record Number: " & EventNumber2 & vbCrLf
                Properties = Properties & "Date: " & Format(RecordDate2, "short date") & vbCrLf
                Properties = Properties & "Time: " & Format(RecordDate2, "HH:mm") & vbLf

                If My.Settings.ShowAcoustic = True Then Properties += GetAcousticValues("Wave") & vbCrLf

                ' Peak time is counted from the trigger: `(XPeakPointer - PreTrigger) /
                ' SampleRate2`. For example, pointer 1536, pre-trigger 512 and rate 1024 give
                ' 1.0000 sec.
                If My.Settings.ShowRadial = True Then Properties += "Radial: " & Format(Xmax(1), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(XmaxHz(1), "0.0") & " Hz (" & Format((XPeakPointer(1) - PreTrigger) / SampleRate2, "0.0000") & " sec)" & vbCrLf
                If My.Settings.ShowVertical = True Then Properties += "Vertical: " & Format(Xmax(2), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(XmaxHz(2), "0.0") & " Hz (" & Format((XPeakPointer(2) - PreTrigger) / SampleRate2, "0.0000") & " sec)" & vbCrLf
                If My.Settings.ShowTransverse = True Then Properties += "Transverse: " & Format(Xmax(3), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & Format(XmaxHz(3), "0.0") & " Hz (" & Format((XPeakPointer(3) - PreTrigger) / SampleRate2, "0.0000") & " sec)" & vbCrLf
                ' Vector Sum has no frequency in its line, unlike the three single axes.
                If My.Settings.ShowVS = True Then Properties += "Vector Sum: " & Format(Xmax(4), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " (" & Format((XPeakPointer(4) - PreTrigger) / SampleRate2, "0.0000") & " sec)" & vbCrLf

                Properties = Properties & "Sample Rate: " & Format(SampleRate2, "0") & vbCrLf
                ' A `Duration2` of exactly 50 is shown to two decimals with no pre-trigger line.
                ' Any other value is shown to one decimal and adds the pre-trigger time. For
                ' example, 3072 samples at 1024 gives 3.0s.
                If Duration2 = 50 Then
                    Properties = Properties & "Duration: " & Format(Duration2 / SampleRate2, "0.00") & "s" & vbCrLf
                Else
                    Properties = Properties & "Duration " & Format(Duration2 / SampleRate2, "0.0") & "s" & vbCrLf
                    Properties = Properties & "Pre-Trigger: " & Format(PreTrigger / SampleRate2, "0.00") & "s" & vbCrLf
                End If
                Properties = Properties & "Acoustic Trigger: " & Format(AirTrig2, "0") & " dBL" & vbCrLf
                Properties = Properties & "Seismic Trigger: " & Format(SeisTrig2, My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & vbCrLf
                Properties = Properties & "Voltage: " & Format(Voltage2, "0.0") & " Volts" & vbCrLf
                Properties = Properties & "Serial Number: " & SN2 & vbCrLf
                ' Gain is shown as the reciprocal of the multiplier, so 0.125 is shown as x8.
                Properties = Properties & "Gain: x" & Format(1 / SeisMult2, "0") & vbCrLf

            Else

                'ACOUSTIC
                Properties = "Record Data: " & LCase(My.Computer.FileSystem.GetName(Current_Waveform)) & vbCrLf
                Properties = Properties & "Record Number: " & Job_Number & vbCrLf
                Properties = Properties & "Range: " & JobStartDateTime & " - " & JobEndDateTime & vbCrLf

                Properties += GetAcousticValues("Bar") & vbCrLf

                Properties = Properties & "Seismic (PPV): " & Format(Bar_Seis, My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & vbCrLf
                Properties = Properties & "Seismic (Vector Sum): " & Format(Bar_VS, My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & vbCrLf

                ' Interval codes other than 1 and 10 through 60 in steps of 10 add no line at all.
                Select Case Bar_Interval
                    Case 1
                        Properties += "Sample Interval: 6 Seconds" & vbCrLf
                    Case 10
                        Properties += "Sample Interval 1 Minute: " & vbCrLf
                    Case 20
                        Properties += "Sample Interval 2 Minutes: " & vbCrLf
                    Case 30
                        Properties += "Sample Interval 3 Minutes: " & vbCrLf
                    Case 40
                        Properties += "Sample Interval 4 Minutes: " & vbCrLf
                    Case 50
                        Properties += "Sample Interval 5 Minutes: " & vbCrLf
                    Case 60
                        Properties += "Sample Interval 6 Minutes: " & vbCrLf
                End Select

                ' The minute difference is divided by 60 to give hours. For example, 90 minutes is
                ' shown as 1.50 Hours.
                Properties = Properties & "Duration: " & Format(DateDiff("n", BarStartDateTime, BarEndDateTime) / 60, "0.00") & " Hours" & vbCrLf
                Properties = Properties & "Samples: " & Bar_Samples & vbCrLf
                Properties = Properties & "Starting Voltage: " & Format(Bar_Battery_Start, "0.0") & vbCrLf
                Properties = Properties & "Ending Voltage: " & Format(Bar_Battery_End, "0.0") & vbCrLf
                Properties = Properties & "Serial Number: " & SN & vbCrLf
                Properties = Properties & "Gain: x" & Format(1 / SeisMult, "0") & vbCrLf

            End If

            'SEISMIC--------------------------------------------------------------------------------------------------
            If LCase(finf.Extension) <> ".dts" And LCase(finf.Extension) <> ".dtsx" Then
                'Read file for CalDate
                Dim fileText As String = My.Computer.FileSystem.ReadAllText(Current_Waveform2)

                ' The whole second-record file is read as text. A "#CalDate" tag followed directly
                ' by a carriage return counts as empty. Otherwise, the 10 characters after the
                ' 8-character tag are taken as the date. A file with no tag at all gets the same
                ' "Not Stored" line as an empty tag.
                If InStr(fileText, "#CalDate" & vbCr) > 0 Then
                    Properties += "Last Calibration Date: " & "Not Stored in Record" & vbCrLf
                ElseIf InStr(fileText, "#CalDate") > 0 Then
                    Properties = Properties & "Last Calibration Date: " & Format(Mid(fileText, InStr(fileText, "#CalDate") + 8, 10), "short date") & vbCrLf
                Else
                    Properties += "Last Calibration Date: " & "Not Stored in Record" & vbCrLf
                End If
            End If

            Notes = ""

            ' All six comment slots, indexes 0 to 5, are scanned. An entry of zero or one
            ' character is skipped, and each kept entry is indented on its own line.
            For n = 0 To 5
                If Len(RecordComments2(n)) > 1 Then
                    Notes = Notes & "   " & RecordComments2(n) & vbCrLf
                End If
            Next
            ' The Comments header is added only when at least one comment was kept.
            If Notes.Length > 0 Then Properties = Properties & "Comments:" & vbLf & Notes
            Properties += vbCrLf

            Properties += "Status Information" & vbCrLf
            ' The record type comes from the same extension used above. Any extension not listed
            ' is reported as a waveform.
            If LCase(finf.Extension) = ".bar" Then
                Properties += "Type: Bargraph" & vbCrLf
            ElseIf LCase(finf.Extension) = ".dts" Or LCase(finf.Extension) = ".dtsx" Then
                Properties += "Type: Alpha-Blast Simulation" & vbCrLf
            ElseIf LCase(finf.Extension) = ".mbr" Then
                Properties += "Type: Merged Bargraph" & vbCrLf
            Else
                Properties += "Type: Waveform" & vbCrLf
            End If
            ' Only the two named `Status` values change the data status; any other value,
            ' including the two checked below, reports Okay.
            If Status = "Data Overwritten" Then
                Properties += "Data Status: Overwritten - Summary Only" & vbCrLf
            ElseIf Status = "Bad Record" Then
                Properties += "Data Status: May Be Corrupt" & vbCrLf
            Else
                Properties += "Data Status: Okay" & vbCrLf
            End If

            If Status = "Pre-Trigger" Then
                Properties += "There are values in the pre-trigger that are higher than the peak amplitudes" & vbCrLf
            ElseIf Status = "Conflict" Then
                Properties += "There are values in the record that are higher than the peak amplitudes" & vbCrLf
            End If

            ' An extra blank line is added only when the record is filtered, separating the filter
            ' lines from the status block.
            If IsFiltered = True Then Properties += vbCrLf

            ' Zero means that edge of the filter is unset. Both edges positive gives a band pass,
            ' only From gives a high pass, and only To gives a low pass; both zero adds nothing.
            ' For example, From 2 and To 0 gives "Seismic High Pass: 2 Hz".
            If SeismicFilterFrom > 0 And SeismicFilterTo > 0 Then
                Properties += "Seismic Band Pass: " & SeismicFilterFrom & " to " & SeismicFilterTo & " Hz" & vbCrLf
            ElseIf SeismicFilterFrom > 0 And SeismicFilterTo = 0 Then
                Properties += "Seismic High Pass: " & SeismicFilterFrom & " Hz" & vbCrLf
            ElseIf SeismicFilterFrom = 0 And SeismicFilterTo > 0 Then
                Properties += "Seismic Low Pass: " & SeismicFilterTo & " Hz" & vbCrLf
            End If

            ' The acoustic filter follows the same rules as the seismic one, using its own pair of
            ' edges.
            If AcousticFilterFrom > 0 And AcousticFilterTo > 0 Then
                Properties += "Acoustic Band Pass: " & AcousticFilterFrom & " to " & AcousticFilterTo & " Hz" & vbCrLf
            ElseIf AcousticFilterFrom > 0 And AcousticFilterTo = 0 Then
                Properties += "Acoustic High Pass: " & AcousticFilterFrom & " Hz" & vbCrLf
            ElseIf AcousticFilterFrom = 0 And AcousticFilterTo > 0 Then
                Properties += "Acoustic Low Pass: " & AcousticFilterTo & " Hz" & vbCrLf
            End If

            MsgBox(Properties, vbInformation, "Second Record Prperties")

        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation)
        End Try

    End Sub

End Class
