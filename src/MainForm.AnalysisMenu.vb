' Menu and ribbon handlers on the main form for analysing the loaded record: FFT, filtering,
' comparing with another file and animating, plus one-line hand-offs to communication, bar-display
' and chart dialogs. The analysis handlers all share state on publicEvents: four-channel Wave and
' Analysis arrays, the visible window given by DisplayedWindowLeft and DisplayedWindowWidth,
' Process_Type, and FFTDataArray as the buffer passed to FFT. Each FFT pass follows the same
' order: set Process_Type, ReDim FFTDataArray, copy the window slice into it, call FFT, then read
' the buffer back or redraw through Analyze. FFT, filter, compare and animate all refuse records
' of 50 samples or fewer.
Imports Microsoft.VisualBasic.FileIO
Imports System.IO.Ports
Imports System.Security.Permissions
Imports System.Data.SqlClient

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs one or two FFT passes over the visible window, picked by the current Process_Type, then
    ''' redraws the record and the FFT view. Process_Type is not restored afterwards, so it ends as
    ''' 1, 31, 41 or 61 depending on the branch. For any type not listed no FFT runs and the redraw
    ''' still happens.
    ''' </summary>
    Private Sub RadMenuItemFFT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadMenuItemFFT.Click

        Dim X As Integer
        Dim ProcessType As Integer

        Dim L As Integer
        Dim LL As Integer
        Dim LLA As Integer
        Dim LLT As Integer
        Dim TRANSAcou As Integer

        ' A record of 50 samples or fewer is treated as a dynamic cal test, and the handler leaves
        ' before any array is touched.
        If publicEvents.Samples <= 50 Then
            MsgBox("An FFT analysis is not available for a dynamic cal test.", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Saved locally because every branch overwrites publicEvents.Process_Type before calling
        ' FFT, while the Select still needs the value that was there on entry.
        ProcessType = publicEvents.Process_Type

        Select Case ProcessType

            ' Types handled by a single pass over the Wave data, with Process_Type set to 1 for
            ' the call.
            Case 0, 1, 2, 5, 10, 51

                publicEvents.Process_Type = 1

                ' ReDim (4, Width) gives rows 0 to 4 and columns 0 to Width, which matches the
                ' inclusive loop below; row 4 is never filled here. For example, Width 1023 gives
                ' 1024 columns read from Wave columns Left to Left+1023. ReDim without Preserve
                ' discards whatever the buffer held before.
                ReDim publicEvents.FFTDataArray(4, publicEvents.DisplayedWindowWidth)

                For X = 0 To publicEvents.DisplayedWindowWidth
                    ' The source column is offset by DisplayedWindowLeft, so Wave must have at
                    ' least Left+Width+1 columns or the indexing throws.
                    publicEvents.FFTDataArray(0, X) = publicEvents.Wave(0, X + publicEvents.DisplayedWindowLeft)
                    publicEvents.FFTDataArray(1, X) = publicEvents.Wave(1, X + publicEvents.DisplayedWindowLeft)
                    publicEvents.FFTDataArray(2, X) = publicEvents.Wave(2, X + publicEvents.DisplayedWindowLeft)
                    publicEvents.FFTDataArray(3, X) = publicEvents.Wave(3, X + publicEvents.DisplayedWindowLeft)
                Next X

                publicEvents.FFT(publicEvents.DisplayedWindowWidth)

            ' Two passes: first the Wave channels with type 1, then the Analysis channels with
            ' type 31, each followed by its own FFT call.
            Case 3, 31

                publicEvents.Process_Type = 1

                ReDim publicEvents.FFTDataArray(4, publicEvents.DisplayedWindowWidth)

                For X = 0 To publicEvents.DisplayedWindowWidth
                    publicEvents.FFTDataArray(0, X) = publicEvents.Wave(0, X + publicEvents.DisplayedWindowLeft)
                    publicEvents.FFTDataArray(1, X) = publicEvents.Wave(1, X + publicEvents.DisplayedWindowLeft)
                    publicEvents.FFTDataArray(2, X) = publicEvents.Wave(2, X + publicEvents.DisplayedWindowLeft)
                    publicEvents.FFTDataArray(3, X) = publicEvents.Wave(3, X + publicEvents.DisplayedWindowLeft)
                Next X

                publicEvents.FFT(publicEvents.DisplayedWindowWidth)

                publicEvents.Process_Type = 31

                ' The second ReDim clears the first pass's buffer. Only rows 1 to 3 are copied
                ' from Analysis, so row 0 stays at its default value for the type 31 pass.
                ReDim publicEvents.FFTDataArray(4, publicEvents.DisplayedWindowWidth)

                For LL = 0 To publicEvents.DisplayedWindowWidth
                    publicEvents.FFTDataArray(1, LL) = publicEvents.Analysis(1, LL + publicEvents.DisplayedWindowLeft)
                    publicEvents.FFTDataArray(2, LL) = publicEvents.Analysis(2, LL + publicEvents.DisplayedWindowLeft)
                    publicEvents.FFTDataArray(3, LL) = publicEvents.Analysis(3, LL + publicEvents.DisplayedWindowLeft)
                Next LL

                publicEvents.FFT(publicEvents.DisplayedWindowWidth)

            ' Same two-pass pattern as the 3/31 case, with 41 used for the Analysis pass.
            Case 4, 41

                publicEvents.Process_Type = 1

                ReDim publicEvents.FFTDataArray(4, publicEvents.DisplayedWindowWidth)

                For L = 0 To publicEvents.DisplayedWindowWidth
                    publicEvents.FFTDataArray(0, L) = publicEvents.Wave(0, L + publicEvents.DisplayedWindowLeft)
                    publicEvents.FFTDataArray(1, L) = publicEvents.Wave(1, L + publicEvents.DisplayedWindowLeft)
                    publicEvents.FFTDataArray(2, L) = publicEvents.Wave(2, L + publicEvents.DisplayedWindowLeft)
                    publicEvents.FFTDataArray(3, L) = publicEvents.Wave(3, L + publicEvents.DisplayedWindowLeft)
                Next L

                publicEvents.FFT(publicEvents.DisplayedWindowWidth)

                publicEvents.Process_Type = 41

                ReDim publicEvents.FFTDataArray(4, publicEvents.DisplayedWindowWidth)

                For LLA = 0 To publicEvents.DisplayedWindowWidth
                    publicEvents.FFTDataArray(1, LLA) = publicEvents.Analysis(1, LLA + publicEvents.DisplayedWindowLeft)
                    publicEvents.FFTDataArray(2, LLA) = publicEvents.Analysis(2, LLA + publicEvents.DisplayedWindowLeft)
                    publicEvents.FFTDataArray(3, LLA) = publicEvents.Analysis(3, LLA + publicEvents.DisplayedWindowLeft)
                Next LLA

                publicEvents.FFT(publicEvents.DisplayedWindowWidth)

            ' Same two-pass pattern, except the Analysis pass uses type 61 and copies all four
            ' rows, row 0 included.
            Case 60, 61, 62

                publicEvents.Process_Type = 1

                ReDim publicEvents.FFTDataArray(4, publicEvents.DisplayedWindowWidth)

                For LLT = 0 To publicEvents.DisplayedWindowWidth
                    publicEvents.FFTDataArray(0, LLT) = publicEvents.Wave(0, LLT + publicEvents.DisplayedWindowLeft)
                    publicEvents.FFTDataArray(1, LLT) = publicEvents.Wave(1, LLT + publicEvents.DisplayedWindowLeft)
                    publicEvents.FFTDataArray(2, LLT) = publicEvents.Wave(2, LLT + publicEvents.DisplayedWindowLeft)
                    publicEvents.FFTDataArray(3, LLT) = publicEvents.Wave(3, LLT + publicEvents.DisplayedWindowLeft)
                Next LLT

                publicEvents.FFT(publicEvents.DisplayedWindowWidth)

                publicEvents.Process_Type = 61

                ReDim publicEvents.FFTDataArray(4, publicEvents.DisplayedWindowWidth)

                ' The Try around the copy handles an Analysis array shorter than Left+Width. The
                ' loop stops at the first out-of-range column, the remaining buffer columns keep
                ' their defaults, and FFT still runs over the full width.
                For TRANSAcou = 0 To publicEvents.DisplayedWindowWidth
                    Try
                        publicEvents.FFTDataArray(0, TRANSAcou) = publicEvents.Analysis(0, TRANSAcou + publicEvents.DisplayedWindowLeft)
                        publicEvents.FFTDataArray(1, TRANSAcou) = publicEvents.Analysis(1, TRANSAcou + publicEvents.DisplayedWindowLeft)
                        publicEvents.FFTDataArray(2, TRANSAcou) = publicEvents.Analysis(2, TRANSAcou + publicEvents.DisplayedWindowLeft)
                        publicEvents.FFTDataArray(3, TRANSAcou) = publicEvents.Analysis(3, TRANSAcou + publicEvents.DisplayedWindowLeft)
                    Catch EX As Exception
                        Exit For
                    End Try

                Next TRANSAcou
                publicEvents.FFT(publicEvents.DisplayedWindowWidth)

        End Select

        ' Drawing happens for every Process_Type, including values that matched no case and ran no
        ' FFT.
        Analyze.DrawRecord()
        Analyze.DrawFFTAnalysis()

    End Sub

    ''' <summary>
    ''' After the filter dialog, sends the visible window of all four Wave channels through FFT with
    ''' Process_Type 0. It writes the buffer back over Wave in place and records each channel's peak
    ''' absolute value and its absolute sample index. For types 60 to 62 it repeats this on Analysis
    ''' with type 61. It then appends the filter settings to the information box and redraws.
    ''' </summary>
    Private Sub RadMenuItemFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadMenuItemFilter.Click

        Dim X As Long
        Dim C As Integer
        Dim ProcessType As Integer

        If publicEvents.Samples <= 50 Then
            MsgBox("A filter cannot be applied to a dynamic cal test.", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Cancelling the dialog leaves every array and Process_Type unchanged, because nothing has
        ' been modified yet.
        If Filter.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

        Cursor = Cursors.WaitCursor

        ReDim publicEvents.FFTDataArray(4, publicEvents.DisplayedWindowWidth)

        ' Saved before Process_Type is set to 0, so the Analysis pass below depends on the type
        ' the record had before filtering. Process_Type is left at 0 or 61 afterwards.
        ProcessType = publicEvents.Process_Type

        publicEvents.Process_Type = 0

        For C = 0 To 3

            For X = 0 To publicEvents.DisplayedWindowWidth
                publicEvents.FFTDataArray(C, X) = publicEvents.Wave(C, X + publicEvents.DisplayedWindowLeft)
            Next X

        Next C

        publicEvents.FFT(publicEvents.DisplayedWindowWidth)

        ' Peaks reset to 0 so the strict greater-than test below finds the maximum. On ties the
        ' earliest sample wins. If every sample is zero, PeakPointer stays 0 rather than pointing
        ' at the window start.
        publicEvents.MaxAmp(0) = 0
        publicEvents.MaxAmp(1) = 0
        publicEvents.MaxAmp(2) = 0
        publicEvents.MaxAmp(3) = 0

        publicEvents.PeakPointer(0) = 0
        publicEvents.PeakPointer(1) = 0
        publicEvents.PeakPointer(2) = 0
        publicEvents.PeakPointer(3) = 0

        For X = 0 To publicEvents.DisplayedWindowWidth

            ' Only columns inside the visible window are replaced with filtered values; Wave
            ' outside the window keeps its earlier data. The pointer stores an absolute index, so
            ' with Left 200 and X 35 it records 235.
            publicEvents.Wave(0, X + publicEvents.DisplayedWindowLeft) = publicEvents.FFTDataArray(0, X)
            If Math.Abs(publicEvents.Wave(0, X + publicEvents.DisplayedWindowLeft)) > publicEvents.MaxAmp(0) Then

                publicEvents.MaxAmp(0) = Math.Abs(publicEvents.Wave(0, X + publicEvents.DisplayedWindowLeft))
                publicEvents.PeakPointer(0) = X + publicEvents.DisplayedWindowLeft

            End If


            publicEvents.Wave(1, X + publicEvents.DisplayedWindowLeft) = publicEvents.FFTDataArray(1, X)
            If Math.Abs(publicEvents.Wave(1, X + publicEvents.DisplayedWindowLeft)) > publicEvents.MaxAmp(1) Then

                publicEvents.MaxAmp(1) = Math.Abs(publicEvents.Wave(1, X + publicEvents.DisplayedWindowLeft))
                publicEvents.PeakPointer(1) = X + publicEvents.DisplayedWindowLeft

            End If

            publicEvents.Wave(2, X + publicEvents.DisplayedWindowLeft) = publicEvents.FFTDataArray(2, X)
            If Math.Abs(publicEvents.Wave(2, X + publicEvents.DisplayedWindowLeft)) > publicEvents.MaxAmp(2) Then

                publicEvents.MaxAmp(2) = Math.Abs(publicEvents.Wave(2, X + publicEvents.DisplayedWindowLeft))
                publicEvents.PeakPointer(2) = X + publicEvents.DisplayedWindowLeft

            End If

            publicEvents.Wave(3, X + publicEvents.DisplayedWindowLeft) = publicEvents.FFTDataArray(3, X)
            If Math.Abs(publicEvents.Wave(3, X + publicEvents.DisplayedWindowLeft)) > publicEvents.MaxAmp(3) Then

                publicEvents.MaxAmp(3) = Math.Abs(publicEvents.Wave(3, X + publicEvents.DisplayedWindowLeft))
                publicEvents.PeakPointer(3) = X + publicEvents.DisplayedWindowLeft

            End If

        Next X

        ' GetLocatorFrequency is given the channel and the absolute peak index, and each result
        ' goes into MaxHz for that channel.
        publicEvents.MaxHz(0) = publicEvents.GetLocatorFrequency(0, publicEvents.PeakPointer(0))
        publicEvents.MaxHz(1) = publicEvents.GetLocatorFrequency(1, publicEvents.PeakPointer(1))
        publicEvents.MaxHz(2) = publicEvents.GetLocatorFrequency(2, publicEvents.PeakPointer(2))
        publicEvents.MaxHz(3) = publicEvents.GetLocatorFrequency(3, publicEvents.PeakPointer(3))

        ' Only records of types 60 to 62 also get their Analysis channels filtered, with peaks
        ' kept separately in Xmax and XPeakPointer.
        If ProcessType = 60 Or ProcessType = 61 Or ProcessType = 62 Then

            publicEvents.Process_Type = 61

            ReDim publicEvents.FFTDataArray(4, publicEvents.DisplayedWindowWidth)

            For C = 0 To 3
                ' Math.Min keeps reads inside Analysis's last column. With upper bound 999, Left
                ' 800 and Width 300, X stops at 199, and columns 200 to 300 of the buffer keep
                ' defaults while FFT still gets the full width. If Left is past the upper bound
                ' the limit is negative and the loop is skipped.
                For X = 0 To Math.Min(publicEvents.DisplayedWindowWidth, publicEvents.Analysis.GetUpperBound(1) - publicEvents.DisplayedWindowLeft)
                    publicEvents.FFTDataArray(C, X) = publicEvents.Analysis(C, X + publicEvents.DisplayedWindowLeft)
                Next X
            Next C

            publicEvents.FFT(publicEvents.DisplayedWindowWidth)

            publicEvents.Xmax(0) = 0
            publicEvents.Xmax(1) = 0
            publicEvents.Xmax(2) = 0
            publicEvents.Xmax(3) = 0

            publicEvents.XPeakPointer(0) = 0
            publicEvents.XPeakPointer(1) = 0
            publicEvents.XPeakPointer(2) = 0
            publicEvents.XPeakPointer(3) = 0

            ' The same bound keeps the write-back inside Analysis, so buffer columns past its end
            ' are dropped.
            For X = 0 To Math.Min(publicEvents.DisplayedWindowWidth, publicEvents.Analysis.GetUpperBound(1) - publicEvents.DisplayedWindowLeft)

                publicEvents.Analysis(0, X + publicEvents.DisplayedWindowLeft) = publicEvents.FFTDataArray(0, X)
                If Math.Abs(publicEvents.Analysis(0, X + publicEvents.DisplayedWindowLeft)) > publicEvents.Xmax(0) Then

                    publicEvents.Xmax(0) = Math.Abs(publicEvents.Analysis(0, X + publicEvents.DisplayedWindowLeft))
                    publicEvents.XPeakPointer(0) = X + publicEvents.DisplayedWindowLeft

                End If


                publicEvents.Analysis(1, X + publicEvents.DisplayedWindowLeft) = publicEvents.FFTDataArray(1, X)
                If Math.Abs(publicEvents.Analysis(1, X + publicEvents.DisplayedWindowLeft)) > publicEvents.Xmax(1) Then

                    publicEvents.Xmax(1) = Math.Abs(publicEvents.Analysis(1, X + publicEvents.DisplayedWindowLeft))
                    publicEvents.XPeakPointer(1) = X + publicEvents.DisplayedWindowLeft

                End If

                publicEvents.Analysis(2, X + publicEvents.DisplayedWindowLeft) = publicEvents.FFTDataArray(2, X)
                If Math.Abs(publicEvents.Analysis(2, X + publicEvents.DisplayedWindowLeft)) > publicEvents.Xmax(2) Then

                    publicEvents.Xmax(2) = Math.Abs(publicEvents.Analysis(2, X + publicEvents.DisplayedWindowLeft))
                    publicEvents.XPeakPointer(2) = X + publicEvents.DisplayedWindowLeft

                End If

                publicEvents.Analysis(3, X + publicEvents.DisplayedWindowLeft) = publicEvents.FFTDataArray(3, X)
                If Math.Abs(publicEvents.Analysis(3, X + publicEvents.DisplayedWindowLeft)) > publicEvents.Xmax(3) Then

                    publicEvents.Xmax(3) = Math.Abs(publicEvents.Analysis(3, X + publicEvents.DisplayedWindowLeft))
                    publicEvents.XPeakPointer(3) = X + publicEvents.DisplayedWindowLeft

                End If

            Next X

            ' Frequencies for the Analysis peaks go to XmaxHz and leave MaxHz from the Wave pass
            ' untouched.
            publicEvents.XmaxHz(0) = publicEvents.GetLocatorFrequency(0, publicEvents.XPeakPointer(0))
            publicEvents.XmaxHz(1) = publicEvents.GetLocatorFrequency(1, publicEvents.XPeakPointer(1))
            publicEvents.XmaxHz(2) = publicEvents.GetLocatorFrequency(2, publicEvents.XPeakPointer(2))
            publicEvents.XmaxHz(3) = publicEvents.GetLocatorFrequency(3, publicEvents.XPeakPointer(3))

        End If

        Dim RTF As RichTextBox

        ' A zero edge is treated as unused. Both edges above zero report a band pass, only From a
        ' high pass, only To a low pass, and both zero append nothing.
        If publicEvents.SeismicFilterFrom > 0 And publicEvents.SeismicFilterTo > 0 Then
            RTF = Analyze.RichTextBoxInformation
            With RTF
                ' Text is appended, not replaced, so filtering again adds another line under the
                ' earlier ones.
                .Text &= "Seismic Band Pass: " & publicEvents.SeismicFilterFrom & " to " & publicEvents.SeismicFilterTo & " Hz" & vbCrLf
            End With
        ElseIf publicEvents.SeismicFilterFrom > 0 And publicEvents.SeismicFilterTo = 0 Then
            RTF = Analyze.RichTextBoxInformation
            With RTF
                .Text &= "Seismic High Pass: " & publicEvents.SeismicFilterFrom & " Hz" & vbCrLf
            End With
        ElseIf publicEvents.SeismicFilterFrom = 0 And publicEvents.SeismicFilterTo > 0 Then
            RTF = Analyze.RichTextBoxInformation
            With RTF
                .Text &= "Seismic Low Pass: " & publicEvents.SeismicFilterTo & " Hz" & vbCrLf
            End With
        End If

        ' Same three-way choice for the acoustic filter edges, reported independently of the
        ' seismic line.
        If publicEvents.AcousticFilterFrom > 0 And publicEvents.AcousticFilterTo > 0 Then
            RTF = Analyze.RichTextBoxInformation
            With RTF
                .Text &= "Acoustic Band Pass: " & publicEvents.AcousticFilterFrom & " to " & publicEvents.AcousticFilterTo & " Hz" & vbCrLf
            End With
        ElseIf publicEvents.AcousticFilterFrom > 0 And publicEvents.AcousticFilterTo = 0 Then
            RTF = Analyze.RichTextBoxInformation
            With RTF
                .Text &= "Acoustic High Pass: " & publicEvents.AcousticFilterFrom & " Hz" & vbCrLf
            End With
        ElseIf publicEvents.AcousticFilterFrom = 0 And publicEvents.AcousticFilterTo > 0 Then
            RTF = Analyze.RichTextBoxInformation
            With RTF
                .Text &= "Acoustic Low Pass: " & publicEvents.AcousticFilterTo & " Hz" & vbCrLf
            End With
        End If

        ' Redrawn only after Wave, Analysis and the peak fields are all updated, so the display
        ' and summary show the filtered values.
        Analyze.DrawRecord()
        Analyze.ShowRecordSummary()

        Cursor = Cursors.Default

    End Sub


    ''' <summary>
    ''' Lets the user choose a data file, starting in the configured data folder, and passes its
    ''' path to Analyze.Compare; cancelling does nothing.
    ''' </summary>
    Private Sub RadMenuItemCompare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadMenuItemCompare.Click

        If publicEvents.Samples <= 50 Then
            MsgBox("The compare analysis is not available for a dynamic cal test.", MsgBoxStyle.Information)
            Exit Sub
        End If

        With OpenFileDialog1
            .InitialDirectory = My.Settings.DataPath
            .CheckFileExists = True
            .CheckPathExists = True
            .DefaultExt = "dtb"
            .Filter = "Data Files|*.dtb;*.dts;*.dtsx"
            ' Cleared so the dialog does not preselect the file chosen last time.
            .FileName = ""
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Analyze.Compare(OpenFileDialog1.FileName)
            End If
        End With

    End Sub

    ''' <summary>
    ''' Types 0 to 2 are normalised to 0 and show velocity; 3 and 31 are normalised to 3 and show
    ''' displacement, each with the animate controls made visible. The Exit Sub in each case is what
    ''' keeps those paths from reaching the message at the end. Every other type only gets the
    ''' message, with Process_Type unchanged.
    ''' </summary>
    Private Sub RadMenuItemAnimate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadMenuItemAnimate.Click

        If publicEvents.Samples <= 50 Then
            MsgBox("The animate analysis is not available for a dynamic cal test.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Select Case publicEvents.Process_Type

            Case 0, 1, 2
                publicEvents.Process_Type = 0
                Analyze.GroupBoxAnimate.Visible = True
                Analyze.DrawVelocity()
                Exit Sub

            Case 3, 31
                publicEvents.Process_Type = 3
                Analyze.GroupBoxAnimate.Visible = True
                Analyze.DrawDisplacement()
                Exit Sub

        End Select

        MsgBox("The animation cannot be used with the current analysis.", MsgBoxStyle.Information)

    End Sub

    Private Sub RadMenuItemAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadMenuItemAbout.Click
        About.ShowDialog()
    End Sub

    ''' <summary>
    ''' This item and the five below it hand straight off to AdvancedCommunication, with no
    ''' sample-count or state check here.
    ''' </summary>
    Private Sub RadMenuItemSetupDialUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadMenuItemSetupDialUp.Click
        AdvancedCommunication.RemoteAutoCall()
    End Sub

    Private Sub RadMenuItemActivateDialUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadMenuItemActivateDialUp.Click
        AdvancedCommunication.ActivateRemoteAutoCall()
    End Sub

    Private Sub RadMenuItemActivateDirect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadMenuItemActivateDirect.Click
        AdvancedCommunication.ActivateDirectAutoCall()
    End Sub

    Private Sub RadMenuItemDeactivateReporting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadMenuItemDeactivateReporting.Click
        AdvancedCommunication.DeactivateAutoCall()
    End Sub

    Private Sub RadMenuItemIncrementCounter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadMenuItemIncrementCounter.Click
        AdvancedCommunication.IncrementCounter()
    End Sub

    Private Sub RadMenuItemResetCounter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadMenuItemResetCounter.Click
        AdvancedCommunication.ResetCounter()
    End Sub


    ''' <summary>
    ''' The bar chart is redrawn only when the parameters dialog returns OK.
    ''' </summary>
    Private Sub RRBBarParameters_Click(sender As System.Object, e As System.EventArgs) Handles RRBBarParameters.Click

        If ModifyBarParameters.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Analyze.DrawBarRecord()
        End If

    End Sub

    Private Sub RRBBarList_Click(sender As System.Object, e As System.EventArgs) Handles RRBBarList.Click

        BarDataList.ShowDialog()

    End Sub

    ''' <summary>
    ''' The setting is saved on every toggle. The redraw waits for FormLoaded, so toggles raised
    ''' before that only update the setting.
    ''' </summary>
    Private Sub RRBBarAcoustic_ToggleStateChanged(sender As System.Object, args As Telerik.WinControls.UI.StateChangedEventArgs) Handles RRBBarAcoustic.ToggleStateChanged

        My.Settings.ShowBarAcoustic = RRBBarAcoustic.IsChecked

        If FormLoaded Then
            Analyze.DrawBarRecord()
        End If

    End Sub

    ''' <summary>
    ''' Same pattern as the acoustic toggle, for the seismic bar setting.
    ''' </summary>
    Private Sub RRBBarSeismic_ToggleStateChanged(sender As System.Object, args As Telerik.WinControls.UI.StateChangedEventArgs) Handles RRBBarSeismic.ToggleStateChanged

        My.Settings.ShowBarSeismic = RRBBarSeismic.IsChecked

        If FormLoaded Then
            Analyze.DrawBarRecord()
        End If

    End Sub

    ''' <summary>
    ''' Same pattern as the acoustic toggle, for the VS bar setting.
    ''' </summary>
    Private Sub RRBBarVS_ToggleStateChanged(sender As System.Object, args As Telerik.WinControls.UI.StateChangedEventArgs) Handles RRBBarVS.ToggleStateChanged

        My.Settings.ShowBarVS = RRBBarVS.IsChecked

        If FormLoaded Then
            Analyze.DrawBarRecord()
        End If

    End Sub

    Private Sub RadButtonElement1_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Chart data loading is delegated entirely to ReviewRecords.GetGraphData.
    ''' </summary>
    Private Sub RRBChart_Click(sender As System.Object, e As System.EventArgs) Handles RRBChart.Click

        ReviewRecords.GetGraphData()

    End Sub

End Class
