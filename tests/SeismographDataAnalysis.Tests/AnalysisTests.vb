' Analysing records, run as a user does: Review a folder of records made
' here, tick some, Analyze, then the Analyze ribbon tab and the Analyze form's own tools.
Public Class AnalysisTests
    Implements IDisposable

    Private Shared ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "sda-analysis") & "/"
    Private ReadOnly Main As Seismograph_Data_Analysis.MainForm = Global.Seismograph_Data_Analysis.My.MyProject.Forms.MainForm

    Private Shared ReadOnly Property Settings As Global.Seismograph_Data_Analysis.My.MySettings
        Get
            Return Global.Seismograph_Data_Analysis.My.MySettings.Default
        End Get
    End Property

    Private Shared ReadOnly Property Analyze As Seismograph_Data_Analysis.Analyze
        Get
            Return Global.Seismograph_Data_Analysis.My.MyProject.Forms.Analyze
        End Get
    End Property

    ''' <summary>A 10 Hz sine of 0.50 in/s on the radial channel for the whole event.</summary>
    Private Shared Function Sine10(ch As Integer, n As Integer) As Integer
        If ch <> 1 Or n <= 512 Or n > 1536 Then Return 0
        Return CInt(Math.Round(50 * Math.Sin(2 * Math.PI * 10 * (n - 512) / 1024)))
    End Function

    ''' <summary>
    ''' Writes a waveform record as the seismograph stores it: 1024 samples/s,
    ''' 512 pre-trigger samples, Duration after them, 50 calibration samples, serial 1234,
    ''' 05/17/2024 14:30. counts(ch, n) is the raw value of channel ch (0 air at 0.02 mb, 1-3 radial,
    ''' vertical, transverse at 0.01 in/s) at sample n; the header peaks are the largest of them.
    ''' Values are 8-bit differences; a run of equal values is a repeat escape (0x80, count).
    ''' </summary>
    Private Shared Function MakeRecord(name As String, counts As Func(Of Integer, Integer, Integer), Optional duration As Integer = 1024, Optional number As String = "001") As String
        Dim samples = duration + 562
        Dim s(48) As Byte
        s(7) = 1 : s(37) = 62 : s(38) = 5 : s(39) = 17 : s(40) = 24 : s(41) = 14 : s(42) = 30
        s(45) = 1234 \ 256 : s(46) = 1234 Mod 256 : s(47) = duration \ 256 : s(48) = duration Mod 256
        For ch = 0 To 3
            Dim peak = 0
            For n = 513 To samples - 50 : peak = Math.Max(peak, Math.Abs(counts(ch, n))) : Next
            s(If(ch = 0, 9, 9 + 2 * ch)) = peak \ 256 : s(If(ch = 0, 10, 10 + 2 * ch)) = peak Mod 256
        Next
        Dim body As New List(Of Byte)(Text.Encoding.ASCII.GetBytes("#" & number & " "))
        body.AddRange(s) : body.Add(13) : body.Add(10)
        Dim value = Function(ch As Integer, n As Integer) If(ch = 4, 0, counts(ch, n))
        Dim prev(4), skip(4) As Integer
        For n = 1 To samples - 1
            For ch = 0 To 4
                If skip(ch) > 0 Then skip(ch) -= 1 : Continue For
                Dim v = value(ch, n)
                If n > 1 AndAlso v = prev(ch) Then
                    Dim run = 0
                    While run < 127 AndAlso n + run + 1 < samples AndAlso value(ch, n + run + 1) = v : run += 1 : End While
                    body.Add(&H80) : body.Add(CByte(run)) : skip(ch) = run
                Else
                    body.Add(CByte(If(n = 1, If(v = 0, 0, v + 128), (v - prev(ch)) And 255)))
                End If
                prev(ch) = v
            Next
        Next
        body.AddRange(Text.Encoding.ASCII.GetBytes(New String(" "c, 240) & "OK" & vbCrLf & vbCrLf & "#CalDate05/01/2024" & vbCr))
        IO.File.WriteAllBytes(Folder & name, body.ToArray())
        Return Folder & name
    End Function

    Public Sub New()
        If IO.Directory.Exists(Folder) Then IO.Directory.Delete(Folder, True)
        IO.Directory.CreateDirectory(Folder)
        Settings.DataPath = Folder
        Settings.AnalysisForm = "Old"
        Settings.MultiRecord = "1x1"
        Settings.ReportLandscape = False
        Settings.Units = 0
        Settings.ShowVS = False
        Settings.ShowRadial = True : Settings.ShowVertical = True : Settings.ShowTransverse = True
        Main.Show()
    End Sub

    ''' <summary>Reviews the folder, ticks the named records and clicks Analyze.</summary>
    Private Sub OpenAnalyze(ParamArray names() As String)
        Main.RRBReview.PerformClick()
        Dim review = Global.Seismograph_Data_Analysis.My.MyProject.Forms.ReviewRecords
        For i = 1 To 20
            Ui.Pump(200)
            If review.DataGridView1.Rows.Count > 0 Then Exit For
        Next
        If review.DataGridView1.Rows.Count = 0 Then review.LoadFiles()
        For Each row As DataGridViewRow In review.DataGridView1.Rows
            row.Cells(0).Value = If(names.Contains(CStr(row.Cells(1).Value)), 1, 0)
        Next
        Main.RRBAnalyze.PerformClick()
        ' The form loads its first record on a timer.
        For i = 1 To 50
            Ui.Pump(200)
            If Analyze.FormLoaded Or Application.OpenForms.OfType(Of Seismograph_Data_Analysis.Analyze_New)().Any() Then Exit For
        Next
        Ui.Pump(200)
    End Sub

    ' A sine record a.dtb opened in the new analysis form.
    Private Function OpenAnalyzeNew() As Seismograph_Data_Analysis.Analyze_New
        MakeRecord("a.dtb", AddressOf Sine10)
        Settings.AnalysisForm = "New"
        OpenAnalyze("a.dtb")
        Return Global.Seismograph_Data_Analysis.My.MyProject.Forms.Analyze_New
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing Analyze shows the review list again, so the other windows are closed after it.
        Ui.Answering(Sub()
                         For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Name.StartsWith("Analyze")).ToList()
                             f.Close()
                         Next
                         Ui.Pump(200)
                         For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot Main).ToList()
                             f.Close()
                         Next
                         Ui.Pump(200)
                     End Sub)
    End Sub

    <Fact>
    Public Sub A1_AnalyzeOpensOnTheTickedRecordsAndStepsThroughThem()
        MakeRecord("a.dtb", AddressOf Sine10, number:="007")
        MakeRecord("b.dtb", Function(ch, n) If(ch = 3 And n > 512 And n <= 1536, 30, 0), number:="008")
        MakeRecord("c.dtb", AddressOf Sine10)
        OpenAnalyze("a.dtb", "b.dtb")
        Assert.True(Analyze.Visible)
        Assert.Equal(2D, Analyze.NumericUpDownRecords.Maximum)
        Assert.Equal("007", publicEvents.EventNumber)
        Assert.Equal(0.5F, publicEvents.MaxAmp(1))
        Analyze.NumericUpDownRecords.Value = 2
        Ui.Pump(200)
        Assert.Equal("008", publicEvents.EventNumber)
        Assert.Equal(0.3F, publicEvents.MaxAmp(3))
        Assert.Equal(0.3F, publicEvents.Wave(3, 600), 3)
        Assert.Contains("Transverse: 0.30 in/sec", Analyze.RichTextBoxRecord.Text)
    End Sub

    <Fact>
    Public Sub A1_AnalyzeNewOpensWhenTheSettingSaysNew()
        MakeRecord("a.dtb", AddressOf Sine10, number:="007")
        MakeRecord("b.dtb", Function(ch, n) If(ch = 3 And n > 512 And n <= 1536, 30, 0), number:="008")
        Settings.AnalysisForm = "New"
        OpenAnalyze("a.dtb", "b.dtb")
        Dim form = Global.Seismograph_Data_Analysis.My.MyProject.Forms.Analyze_New
        Assert.True(form.Visible)
        Assert.Equal("007", publicEvents.EventNumber)
        form.NumericUpDownRecords.Value = 2
        Ui.Pump(200)
        Assert.Equal("008", publicEvents.EventNumber)
        Assert.Equal(0.3F, publicEvents.MaxAmp(3))
    End Sub

    ' Stored comment lines with a lowercase z (a printable character) are shown with the record.
    <Fact>
    Public Sub A1_StoredCommentsWithALowercaseZAreShown()
        Dim file = MakeRecord("a.dtb", AddressOf Sine10)
        ' The six 40-character comment lines end just before the last "OK" CR.
        Dim data = IO.File.ReadAllBytes(file)
        Dim ok = Text.Encoding.ASCII.GetString(data).LastIndexOf("OK" & vbCr)
        Text.Encoding.ASCII.GetBytes("Blast zone 4").CopyTo(data, ok - 200)
        IO.File.WriteAllBytes(file, data)
        OpenAnalyze("a.dtb")
        Assert.Contains("Blast zone 4", Analyze.RichTextBoxRecord.Text)
    End Sub

    ''' <summary>Raises a mouse event on a control as a click or drag there would.</summary>
    Private Shared Sub Mouse(c As Control, name As String, x As Integer, y As Integer, Optional button As MouseButtons = MouseButtons.Left)
        GetType(Control).GetMethod("On" & name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(c, {New MouseEventArgs(button, 1, x, y, 0)})
    End Sub

    <Fact>
    Public Sub A2_WindowZoomLocatorAndItsBox()
        MakeRecord("a.dtb", AddressOf Sine10)
        OpenAnalyze("a.dtb")
        ' Window 0 to 0.5 s after the trigger: samples 512 to 512 + 512.
        Analyze.WaveformTextBoxWindowFrom.Text = "0"
        Analyze.WaveformTextBoxWindowTo.Text = "0.5"
        Analyze.WaveformTextBoxSeismicScale.Text = "0.80"
        Ui.Answering(Sub() Analyze.WaveformButtonApply.PerformClick())
        Assert.Equal(512, publicEvents.DisplayedWindowLeft)
        Assert.Equal(1024, publicEvents.DisplayedWindowRight)
        Assert.Equal(0.8F, publicEvents.SeisScale)
        ' A right click halves the zoom (1024 samples shown), a left click doubles it back (512).
        Mouse(Analyze.PictureBoxWaveform, "MouseDown", 10, 10, MouseButtons.Right)
        Assert.InRange(publicEvents.DisplayedWindowRight, 1535, 1537)
        Mouse(Analyze.PictureBoxWaveform, "MouseDown", 10, 10)
        Assert.InRange(publicEvents.DisplayedWindowRight, 1023, 1025)
        ' The radial sine peaks a quarter period (25.6 samples) after the trigger: sample 538.
        Analyze.HScrollLocator.Value = 538
        Assert.Contains("Time = 0.0254 Seconds", Analyze.TextBoxLocatorData.Text)
        Assert.Contains("Radial: 0.50", Analyze.TextBoxLocatorData.Text)
        ' The box follows the mouse dragged from (10, 10) to (30, 25).
        Dim box = Analyze.GroupBoxLocatorData, was = box.Location
        Mouse(box, "MouseDown", 10, 10)
        Mouse(box, "MouseMove", 30, 25)
        Assert.Equal(New Point(was.X + 20, was.Y + 15), box.Location)
    End Sub

    <Fact>
    Public Sub A2_AnAcousticScaleEnteredInPascalsIsKeptAndShownAsEntered()
        Settings.AirUnits = 3
        Try
            MakeRecord("a.dtb", AddressOf Sine10)
            OpenAnalyze("a.dtb")
            Analyze.WaveformTextBoxAcousticScale.Text = "200"
            Ui.Answering(Sub() Analyze.WaveformButtonApply.PerformClick())
            ' 200 Pa is 2 mb, the unit the scale is kept in.
            Assert.Equal(2.0F, publicEvents.AirScale, 4)
            Assert.Equal("200", Analyze.WaveformTextBoxAcousticScale.Text)
        Finally
            Settings.AirUnits = 0
        End Try
    End Sub

    ''' <summary>Radial 0.50 in/s at 10 Hz for the first half second, then 0.20 in/s at 20 Hz.</summary>
    Private Shared Function TwoPart(ch As Integer, n As Integer) As Integer
        If ch <> 1 Or n <= 512 Or n > 1536 Then Return 0
        Dim t = (n - 512) / 1024
        Return CInt(Math.Round(If(t <= 0.5, 50 * Math.Sin(2 * Math.PI * 10 * t), 20 * Math.Sin(2 * Math.PI * 20 * t))))
    End Function

    <Fact>
    Public Sub A3_StandardDrawsTheVelocityTracesOfTheWindow()
        MakeRecord("a.dtb", AddressOf TwoPart)
        OpenAnalyze("a.dtb")
        Main.RadMenuItemFFT.PerformClick()
        Analyze.WaveformTextBoxWindowFrom.Text = "0.6"
        Analyze.WaveformTextBoxWindowTo.Text = "1.0"
        Ui.Answering(Sub() Analyze.WaveformButtonApply.PerformClick())
        Main.RadMenuItemStandard.PerformClick()
        Assert.Equal(0, publicEvents.Process_Type)
        ' In 0.6-1.0 s only the 20 Hz part is shown: its peak, 0.20 in/s, is the window's.
        Assert.Equal(0.2F, publicEvents.MaxAmpRange(1), 3)
        Assert.Equal(0.5F, publicEvents.MaxAmp(1))
        ' The radial trace is drawn in its colour.
        Assert.True(Shows(Settings.ColorRadial))
    End Sub

    <Fact>
    Public Sub A4_FFTFindsTheSineFrequency()
        MakeRecord("a.dtb", AddressOf Sine10)
        OpenAnalyze("a.dtb")
        Main.RadMenuItemFFT.PerformClick()
        ' 1536 samples are transformed over 2048 points: 0.5 Hz per bin, the peak at 10 Hz.
        Assert.Equal(1, publicEvents.Process_Type)
        Assert.Equal(10.0F, publicEvents.Hzmax(1))
        Assert.True(Analyze.ToolStripFFT.Visible)
    End Sub

    <Fact>
    Public Sub A4_FFTToolsShowBetweenTheWaveformAndTheAnalysisGraphWhenMaximised()
        MakeRecord("a.dtb", AddressOf Sine10)
        OpenAnalyze("a.dtb")
        Assert.Equal(FormWindowState.Maximized, Analyze.WindowState)
        Main.RadMenuItemFFT.PerformClick()
        ' In the gap between the waveform and the analysis graph (the designer overlaps the graph 2 pixels).
        Assert.InRange(Analyze.ToolStripFFT.Top, Analyze.PanelWaveform.Bottom, Analyze.PanelAnalysis.Top - Analyze.ToolStripFFT.Height + 2)
    End Sub

    <Fact>
    Public Sub A5_CurvesPlotEachHalfCycleAgainstTheChosenCriterion()
        Settings.SelectedCurve = "OSM CFR 30"
        MakeRecord("a.dtb", AddressOf Sine10)
        OpenAnalyze("a.dtb")
        Main.RadMenuItemCurves.PerformClick()
        Assert.Equal(2, publicEvents.Process_Type)
        Assert.Equal(1, publicEvents.Criteria_Index)
        ' Every half cycle of the sine is 51.2 samples (about 10 Hz) with a peak of 0.50 in/s.
        Dim points = Enumerable.Range(1, publicEvents.CurvesAmplitude.GetUpperBound(1)).Where(Function(i) publicEvents.CurvesAmplitude(1, i) > 0).ToList()
        Assert.InRange(points.Count, 18, 20)
        Assert.All(points, Sub(i) Assert.InRange(publicEvents.CurvesAnalysis(1, i), 9.8F, 10.1F))
        Assert.All(points, Sub(i) Assert.Equal(0.5F, publicEvents.CurvesAmplitude(1, i), 3))
    End Sub

    <Fact>
    Public Sub A5_CurvesDataListOpenedTwiceListsEachRowOnce()
        Dim form = OpenAnalyzeNew()
        Dim list = Global.Seismograph_Data_Analysis.My.MyProject.Forms.CurvesDataList
        form.ToolStripMenuItemCurves.DropDownItems(0).PerformClick()
        Ui.Answering(Sub() Mouse(form.LabelCurvesListResults, "Click", 0, 0))
        Dim once = list.DataGridViewR.Rows.Count
        Ui.Answering(Sub() Mouse(form.LabelCurvesListResults, "Click", 0, 0))
        Assert.InRange(once, 17, 20)
        Assert.Equal(once, list.DataGridViewR.Rows.Count)
        Assert.Equal("Curves Data List - " & publicEvents.Current_Waveform, list.Text)
    End Sub

    <Fact>
    Public Sub A5_CurvesDataListGridsShowTheirRows()
        ' A sine on each channel: 10, 20 and 30 Hz.
        MakeRecord("a.dtb", Function(ch, n) If(n > 512 And n <= 1536, CInt(Math.Round(50 * Math.Sin(2 * Math.PI * 10 * ch * (n - 512) / 1024))), 0))
        OpenAnalyze("a.dtb")
        Main.RadMenuItemCurves.PerformClick()
        Dim shown As New List(Of Integer)
        Ui.Answering(Sub() Analyze.CurvesButtonList.PerformClick(),
                     Function(f)
                         Dim list = TryCast(f, Seismograph_Data_Analysis.CurvesDataList)
                         If list IsNot Nothing Then shown.AddRange({list.DataGridViewR, list.DataGridViewV, list.DataGridViewT}.Select(Function(g) g.DisplayedRowCount(False)))
                         Return False
                     End Function)
        ' Each grid fills the window below its label and shows at least ten of its rows.
        Assert.Equal(3, shown.Count)
        Assert.All(shown, Sub(count) Assert.InRange(count, 10, 100))
    End Sub

    ''' <summary>Answers a file dialog with path typed into its file name box.</summary>
    Private Shared Function FileAnswer(path As String) As Func(Of Form, Boolean)
        Return Function(f)
                   Dim box = f.Controls.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                   If box IsNot Nothing Then box.Text = path
                   Return False
               End Function
    End Function

    <Fact>
    Public Sub A6_LowPassFilterRemovesTheHighTone()
        ' 0.50 in/s at 10 Hz plus 0.20 in/s at 100 Hz; a 30 Hz low pass leaves the 10 Hz sine.
        MakeRecord("a.dtb", Function(ch, n) If(ch = 1 And n > 512 And n <= 1536, CInt(Math.Round(50 * Math.Sin(2 * Math.PI * 10 * (n - 512) / 1024) + 20 * Math.Sin(2 * Math.PI * 100 * (n - 512) / 1024))), 0))
        OpenAnalyze("a.dtb")
        Assert.InRange(publicEvents.MaxAmp(1), 0.6F, 0.7F)
        Ui.Answering(Sub() Main.RadMenuItemFilter.PerformClick(), LowPass30())
        Assert.InRange(publicEvents.MaxAmp(1), 0.48F, 0.53F)
        Assert.Contains("Seismic Low Pass: 30 Hz", Analyze.RichTextBoxInformation.Text)
    End Sub

    <Fact>
    Public Sub A7_CompareShowsTheSecondRecordAndBothRecordsCurves()
        MakeRecord("a.dtb", AddressOf Sine10)
        ' The second record: 0.30 in/s on the transverse channel for half a second.
        Dim second = MakeRecord("b.dtb", Function(ch, n) If(ch = 3 And n > 512 And n <= 1024, 30, 0), number:="008")
        OpenAnalyze("a.dtb")
        Ui.Answering(Sub() Main.RadMenuItemCompare.PerformClick(), FileAnswer(second))
        Assert.Equal(60, publicEvents.Process_Type)
        Assert.Equal("008", publicEvents.EventNumber2)
        Assert.Equal(0.3F, publicEvents.Analysis(3, 600), 3)
        Assert.Equal(0.5F, publicEvents.MaxAmp(1))
        Assert.True(Analyze.RichTextBoxRecord2.Visible)
        ' Curves after a comparison take both records: the second's one half cycle is 0.30 in/s.
        Main.RadMenuItemCurves.PerformClick()
        Assert.Equal(62, publicEvents.Process_Type)
        Assert.Equal(0.5F, publicEvents.CurvesAmplitude(1, 1), 3)
        Assert.Equal(0.3F, publicEvents.CurvesSpecialAmplitude(3, 1), 3)
    End Sub

    ''' <summary>The value a gauge shows: the one value of its series.</summary>
    Private Shared Function GaugeValue(graph As Super2d3dGraphLibrary.Super2d3dGraph) As Single
        Dim values = GetType(Super2d3dGraphLibrary.SeriesFactory).GetField("Values", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return CType(values.GetValue(graph.Series), List(Of Single))(0)
    End Function

    <Fact>
    Public Sub A8_AnimateShowsTheVelocityAtTheLocatorOnGauges()
        MakeRecord("a.dtb", AddressOf Sine10)
        OpenAnalyze("a.dtb")
        Main.RadMenuItemAnimate.PerformClick()
        Assert.True(Analyze.GroupBoxAnimate.Visible)
        Assert.True(Analyze.Super2d3dGraphVR.Visible)
        Assert.Equal(0.5F, Analyze.Super2d3dGraphVR.YAxisScaleMaximum)
        ' Sample 538 is the crest of the 0.50 in/s sine; sample 563 (51 after the trigger) is
        ' 50·sin(2π·10·51/1024) = 0.6 counts, shown as 0.01 in/s.
        Analyze.HScrollLocator.Value = 538
        Assert.Equal(0.5F, GaugeValue(Analyze.Super2d3dGraphVR), 3)
        Analyze.HScrollLocator.Value = 563
        Assert.Equal(0.01F, GaugeValue(Analyze.Super2d3dGraphVR), 3)
    End Sub

    <Fact>
    Public Sub A9_DisplacementIntegratesTheVelocity()
        ' Radial velocity 0.50·cos(2π·10·t) in/s moves 0.50 / (2π·10) = 0.0080 in either way.
        MakeRecord("a.dtb", Function(ch, n) If(ch = 1 And n > 512 And n <= 1536, CInt(Math.Round(50 * Math.Cos(2 * Math.PI * 10 * (n - 512) / 1024))), 0))
        OpenAnalyze("a.dtb")
        Main.RadMenuItemDisplacement.PerformClick()
        Assert.Equal(3, publicEvents.Process_Type)
        Assert.InRange(publicEvents.Xmax(1), 0.0076F, 0.0088F)
        Assert.Equal(0.0F, publicEvents.Xmax(2))
        Assert.Contains("Displacement", Analyze.TextBoxLocatorData.Text)
    End Sub

    <Fact>
    Public Sub A10_AccelerationDifferentiatesTheVelocity()
        ' A triangle: the radial velocity rises 1 count (0.01 in/s) per sample for 50 samples,
        ' then falls as fast, five times.
        MakeRecord("a.dtb", Function(ch, n) If(ch = 1 And n > 512 And n <= 1012, 50 - Math.Abs((n - 512) Mod 100 - 50), 0))
        Settings.AccelerationUnits = 0
        OpenAnalyze("a.dtb")
        Main.RadMenuItemAcceleration.PerformClick()
        ' 0.01 in/s per 1/1024 s is 10.24 in/s², or 10.24 / 386.4 = 0.0265 g.
        Assert.Equal(4, publicEvents.Process_Type)
        Assert.Equal(0.0265F, publicEvents.Xmax(1), 4)
        Assert.Equal(0.0265F, publicEvents.Analysis(1, 540), 4)
        Assert.Equal(-0.0265F, publicEvents.Analysis(1, 580), 4)
    End Sub

    <Fact>
    Public Sub A10_AccelerationAfterPonderationGivesItsOwnVectorSumPeak()
        ' The same triangle: ponderation leaves a velocity vector sum, acceleration then finds 0.0265 g.
        MakeRecord("a.dtb", Function(ch, n) If(ch = 1 And n > 512 And n <= 1012, 50 - Math.Abs((n - 512) Mod 100 - 50), 0))
        Settings.AccelerationUnits = 0
        OpenAnalyze("a.dtb")
        Main.RadMenuItemPonderation.PerformClick()
        Main.RadMenuItemAcceleration.PerformClick()
        Assert.Equal(0.0265F, publicEvents.Xmax(4), 4)
    End Sub

    <Fact>
    Public Sub A11_ResponseSpectraPeakAtTheShakingFrequency()
        MakeRecord("a.dtb", AddressOf Sine10)
        OpenAnalyze("a.dtb")
        Ui.Answering(Sub() Main.RadMenuItemResponseSpectra.PerformClick())
        Assert.Equal(5, publicEvents.Process_Type)
        ' A 10 Hz shake drives the 10 Hz oscillator hardest; the others are still.
        Assert.Equal(10.0F, publicEvents.Hzmax(1))
        Assert.Equal(0.0F, publicEvents.Hzamp(2))
        Assert.Contains("Response Spectra Data", Analyze.RichTextBoxRecord2.Text)
    End Sub

    <Fact>
    Public Sub A11_ResponseSpectraApplyRecomputesTheSpectraWithTheNewDamping()
        MakeRecord("a.dtb", AddressOf Sine10)
        OpenAnalyze("a.dtb")
        Ui.Answering(Sub() Main.RadMenuItemResponseSpectra.PerformClick())
        Dim peak = publicEvents.Hzamp(1)
        Analyze.ResponseToolStripTextBoxDamping.Text = "20"
        Ui.Answering(Sub() Analyze.ResponseToolStripButtonApply.PerformClick())
        ' The spectra stay, and a more damped oscillator responds less.
        Assert.Equal(5, publicEvents.Process_Type)
        Assert.Equal(10.0F, publicEvents.Hzmax(1))
        Assert.InRange(publicEvents.Hzamp(1), 0.0F, peak * 0.9F)
    End Sub

    <Fact>
    Public Sub A12_ResponseWaveformRespondsOnTheShakenChannel()
        MakeRecord("a.dtb", AddressOf Sine10)
        Settings.NaturalFrequency = 10
        Settings.Damping = 5
        OpenAnalyze("a.dtb")
        Ui.Answering(Sub() Main.RadMenuItemResponseWaveform.PerformClick())
        Assert.Equal(51, publicEvents.Process_Type)
        ' Only the radial channel shakes, so only the radial oscillator moves, at 10 Hz.
        Assert.True(publicEvents.Xmax(1) > 0.5F)
        Assert.Equal(0.0F, publicEvents.Xmax(2))
        Assert.Equal(0.0F, publicEvents.Xmax(3))
        Assert.InRange(publicEvents.XmaxHz(1), 9.5F, 10.5F)
    End Sub

    <Fact>
    Public Sub A13_PonderationKeepsTheMiddleBandAndHalvesSixtyHertz()
        ' 0.40 in/s at 10 Hz on the radial channel, 0.40 in/s at 60 Hz on the vertical.
        MakeRecord("a.dtb", Function(ch, n) If((ch = 1 Or ch = 2) And n > 512 And n <= 1536, CInt(Math.Round(40 * Math.Sin(2 * Math.PI * If(ch = 1, 10, 60) * (n - 512) / 1024))), 0))
        OpenAnalyze("a.dtb")
        ' From 0.05 s (sample 563): each result stays at its own sample, e.g. the crest at 640.
        Analyze.WaveformTextBoxWindowFrom.Text = "0.05"
        Ui.Answering(Sub() Analyze.WaveformButtonApply.PerformClick())
        Main.RadMenuItemPonderation.PerformClick()
        Assert.Equal(10, publicEvents.Process_Type)
        Assert.InRange(publicEvents.Analysis(1, 640), 0.36F, 0.44F)
        ' Weights: 1 between 5 and 30 Hz, 30 / f above, so 60 Hz is halved (the burst's edges
        ' add a little).
        Assert.InRange(publicEvents.Xmax(1), 0.36F, 0.46F)
        Assert.InRange(publicEvents.Xmax(2), 0.17F, 0.24F)
    End Sub

    <Fact>
    Public Sub A14_HeadingsAreSavedIntoTheRecordAndReadBack()
        Dim file = MakeRecord("a.dtb", AddressOf Sine10)
        MakeRecord("b.dtb", AddressOf Sine10)
        OpenAnalyze("a.dtb", "b.dtb")
        Dim size = New IO.FileInfo(file).Length
        For Each heading In {"Old Quarry", "North Quarry" & vbLf & "Shot 17"}
            Analyze.RichTextBoxHeadings.Text = heading
            Ui.Answering(Sub() Analyze.ButtonSaveHeadings.PerformClick())
        Next
        ' The second save replaces the first: the record ends "#V10Comments<headings>" CR.
        Dim saved = IO.File.ReadAllText(file, System.Text.Encoding.GetEncoding(28591))
        Assert.Equal(size + 12 + 20 + 1, saved.Length)
        Assert.EndsWith("#V10Comments" & "North Quarry" & vbLf & "Shot 17" & vbCr, saved)
        Analyze.NumericUpDownRecords.Value = 2
        Ui.Pump(100)
        Assert.Equal("", Analyze.RichTextBoxHeadings.Text)
        Analyze.NumericUpDownRecords.Value = 1
        Ui.Pump(100)
        Assert.Equal("North Quarry" & vbLf & "Shot 17", Analyze.RichTextBoxHeadings.Text)
    End Sub

    Private Shared ReadOnly Prints As String = If(Environment.GetEnvironmentVariable("PRINT_DIR"), "/tmp/sda-run/prints")

    ''' <summary>Runs a print (answering its dialogs) and returns the pages drawn, once the PDF printer queue has made a new file.</summary>
    Private Shared Function PagesPrinted(work As Action, Optional answer As Func(Of Form, Boolean) = Nothing) As Integer
        Dim before = IO.Directory.GetFiles(Prints)
        Dim pages = PagesDrawn(work, answer)
        For i = 1 To 150
            If IO.Directory.GetFiles(Prints).Except(before).Any() Then Return pages
            Threading.Thread.Sleep(200)
        Next
        Return 0
    End Function

    ''' <summary>The Analyze form's own print document.</summary>
    Private Shared Function AnalyzeDocument() As Drawing.Printing.PrintDocument
        Return CType(GetType(Seismograph_Data_Analysis.Analyze).GetProperty("docToPrint", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Analyze), Drawing.Printing.PrintDocument)
    End Function

    ''' <summary>Runs work and counts the pages the Analyze form draws while it answers the dialogs.</summary>
    Private Shared Function PagesDrawn(work As Action, Optional answer As Func(Of Form, Boolean) = Nothing) As Integer
        Dim pages = 0, done = False
        Dim start As Drawing.Printing.PrintEventHandler = Sub() pages = 0
        Dim count As Drawing.Printing.PrintPageEventHandler = Sub() pages += 1
        Dim finish As Drawing.Printing.PrintEventHandler = Sub() done = True
        Dim document = AnalyzeDocument()
        AddHandler document.BeginPrint, start
        AddHandler document.PrintPage, count
        AddHandler document.EndPrint, finish
        ' The preview is closed once its pages are made (a preview may make them more than once).
        Ui.Answering(work, Function(f) If(TypeOf f Is PrintPreviewDialog, Not done, answer IsNot Nothing AndAlso answer(f)))
        RemoveHandler document.BeginPrint, start
        RemoveHandler document.PrintPage, count
        RemoveHandler document.EndPrint, finish
        Return pages
    End Function

    <Fact>
    Public Sub A15_PrintAndPreviewOneRecord()
        MakeRecord("a.dtb", AddressOf Sine10)
        MakeRecord("b.dtb", AddressOf Sine10)
        OpenAnalyze("a.dtb", "b.dtb")
        Assert.Equal(1, PagesDrawn(Sub() Analyze.ToolStripMenuItemPreview.PerformClick()))
        Assert.Equal(1, PagesPrinted(Sub() Analyze.ToolStripMenuItemPrint.PerformClick()))
    End Sub

    ' A Preview after a Print on the same window previews and sends nothing more to the printer
    ' (the print and preview test above previews first, and the preview puts back the document's own print controller).
    <Fact>
    Public Sub A15_PreviewAfterAPrintPrintsNothingMore()
        MakeRecord("a.dtb", AddressOf Sine10)
        OpenAnalyze("a.dtb")
        Assert.Equal(1, PagesPrinted(Sub() Analyze.ToolStripMenuItemPrint.PerformClick()))
        Assert.Equal(0, PagesPrinted(Sub() Analyze.ToolStripMenuItemPreview.PerformClick()))
    End Sub

    ''' <summary>Answers PrintSetup choosing to print the waveform records only.</summary>
    Private Shared Function WaveOnly(f As Form) As Boolean
        Dim setup = TryCast(f, Seismograph_Data_Analysis.PrintSetup)
        If setup Is Nothing Then Return False
        If Not setup.RadioButtonPrintWave.Checked Then
            setup.RadioButtonPrintWave.Checked = True
            setup.BeginInvoke(New Action(AddressOf setup.OK_Button.PerformClick))
        End If
        Return True
    End Function

    <Fact>
    Public Sub A16_PageSetupRecordsPerPageAndMultiRecordPrint()
        For Each name In {"a.dtb", "b.dtb", "c.dtb"} : MakeRecord(name, AddressOf Sine10) : Next
        MakeBar("d.bar", {5, 10, 50})
        OpenAnalyze("a.dtb", "b.dtb", "c.dtb", "d.bar")
        ' Three waveform records two to a page make two pages.
        Main.RadMenuItem1x2.PerformClick()
        Assert.Equal("1x2", Settings.MultiRecord)
        Assert.True(Main.RadMenuItem1x2.IsChecked)
        Assert.Equal(2, PagesDrawn(Sub() Main.RRBPreview.PerformClick(), AddressOf WaveOnly))
        Assert.Equal(2, PagesPrinted(Sub() Main.RRBAnalyzePrint.PerformClick(), AddressOf WaveOnly))
        ' Page set-up: landscape chosen is kept for the next prints.
        Ui.Answering(Sub() Main.RRBPageSetup.PerformClick(),
                     Function(f)
                         For Each radio In f.Controls.OfType(Of GroupBox)().SelectMany(Function(g) g.Controls.OfType(Of RadioButton)())
                             If radio.Text.Replace("&", "") = "Landscape" Then radio.Checked = True
                         Next
                         Return False
                     End Function)
        Assert.True(Settings.ReportLandscape)
    End Sub

    ''' <summary>
    ''' Answers Print Setup with Selected and the given rows ticked by clicking their check cells, then OK;
    ''' left open after the message (nothing counted as ticked), it is cancelled.
    ''' </summary>
    Private Shared Function SelectedInPrintSetup(ParamArray rows As Integer()) As Func(Of Form, Boolean)
        Return Function(f As Form)
                   Dim setup = TryCast(f, Seismograph_Data_Analysis.PrintSetup)
                   If setup Is Nothing Then Return False
                   If Not setup.RadioButtonPrintSelected.Checked Then
                       setup.RadioButtonPrintSelected.Checked = True
                       For Each row In rows
                           Dim cell = setup.DataGridViewRecords.GetCellDisplayRectangle(0, row, False)
                           For Each name In {"MouseDown", "MouseUp", "MouseClick"}
                               Mouse(setup.DataGridViewRecords, name, cell.X + cell.Width \ 2, cell.Y + cell.Height \ 2)
                           Next
                       Next
                       setup.OK_Button.Focus()
                       setup.BeginInvoke(New Action(AddressOf setup.OK_Button.PerformClick))
                   ElseIf Application.OpenForms.Cast(Of Form)().Count(Function(x) x.Modal AndAlso x.Visible) = 1 Then
                       setup.BeginInvoke(New Action(AddressOf setup.Cancel_Button.PerformClick))
                   End If
                   Return True
               End Function
    End Function

    ' Selected with no record ticked gives its message, and neither prints nor previews.
    <Fact>
    Public Sub A16_PrintSetupWithNoRecordTickedPrintsNothing()
        MakeRecord("a.dtb", AddressOf Sine10)
        OpenAnalyze("a.dtb")
        For Each button In {Main.RRBAnalyzePrint, Main.RRBPreview}
            Assert.Equal(0, PagesDrawn(Sub() button.PerformClick(), SelectedInPrintSetup()))
        Next
    End Sub

    ' Selected with two records ticked by clicking their check cells prints and previews those two only.
    <Fact>
    Public Sub A16_PrintSetupPrintsTheTickedRecordsOnly()
        For Each n In {"001", "002", "003"} : MakeRecord(n & ".dtb", AddressOf Sine10, number:=n) : Next
        OpenAnalyze("001.dtb", "002.dtb", "003.dtb")
        Dim printed As New List(Of String)
        Dim document = AnalyzeDocument()
        Dim page As Drawing.Printing.PrintPageEventHandler = Sub() printed.Add(publicEvents.EventNumber)
        AddHandler document.PrintPage, page
        Assert.Equal(2, PagesDrawn(Sub() Main.RRBPreview.PerformClick(), SelectedInPrintSetup(1, 2)))
        Assert.Equal({"002", "003"}, printed.Distinct())
        printed.Clear()
        Assert.Equal(2, PagesPrinted(Sub() Main.RRBAnalyzePrint.PerformClick(), SelectedInPrintSetup(1, 2)))
        RemoveHandler document.PrintPage, page
        Assert.Equal({"002", "003"}, printed)
    End Sub

    <Fact>
    Public Sub A17_ImageOfTheShownRecordInEachFormat()
        MakeRecord("a.dtb", AddressOf Sine10)
        MakeRecord("b.dtb", Function(ch, n) If(ch = 3 And n > 512 And n <= 1536, 30, 0))
        OpenAnalyze("a.dtb", "b.dtb")
        Analyze.NumericUpDownRecords.Value = 2
        Ui.Pump(100)
        Dim paper = New Drawing.Printing.PrintDocument().DefaultPageSettings.PaperSize.Width
        For Each item In {Main.RadMenuItemBMP, Main.RadMenuItemEMF, Main.RadMenuItemEXIF, Main.RadMenuItemGIF, Main.RadMenuItemJPEG, Main.RadMenuItemPNG, Main.RadMenuItemTIFF, Main.RadMenuItemWMF}
            Dim file = Folder & "image." & item.Text.ToLower()
            publicEvents.Current_Waveform = ""
            ' A fresh save dialog, as Ui answers each dialog window once.
            Analyze.SaveFileDialog1 = New SaveFileDialog()
            Ui.Answering(Sub() item.PerformClick(), FileAnswer(file))
            ' The page drawn is the record shown, on the printer's paper plus both margins.
            Assert.EndsWith("b.dtb", publicEvents.Current_Waveform)
            Using picture = Drawing.Image.FromFile(file)
                Assert.Equal(paper + Settings.ReportMarginLeft + Settings.ReportMarginRight, picture.Width)
            End Using
        Next
    End Sub

    ''' <summary>Answers a file dialog with path and a question with No.</summary>
    Private Shared Function FileThenNo(path As String) As Func(Of Form, Boolean)
        Return Function(f)
                   Dim no = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "No")
                   If no Is Nothing Then Return FileAnswer(path)(f)
                   no.PerformClick()
                   Return True
               End Function
    End Function

    <Fact>
    Public Sub A18_SaveAsTextWritesEverySampleOfTheWindow()
        MakeRecord("a.dtb", AddressOf Sine10)
        OpenAnalyze("a.dtb")
        Dim file = Folder & "a.txt"
        Ui.Answering(Sub() Analyze.ToolStripMenuItemText.PerformClick(), FileThenNo(file))
        Dim lines = IO.File.ReadAllLines(file)
        ' Sample 538 is 26/1024 s after the trigger: acoustic 0, radial 0.50, vertical and
        ' transverse 0 (in the channel order of the settings).
        Assert.Contains("0.0253906,0,0.5000000,0.0000000,0.0000000", lines)
        Assert.Contains("-0.5000000,0,0.0000000,0.0000000,0.0000000", lines)
        ' Samples 0 to 1536 of the window, then the 50 calibration samples.
        Assert.Equal(1537 + 50, lines.Count(Function(l) l.Split(","c).Length = 5))
        ' Compared with a record of 0.30 in/s transverse, both records' rows are saved.
        Dim second = MakeRecord("b.dtb", Function(ch, n) If(ch = 3 And n > 512 And n <= 1024, 30, 0))
        Ui.Answering(Sub() Main.RadMenuItemCompare.PerformClick(), FileAnswer(second))
        Ui.Answering(Sub() Analyze.ToolStripMenuItemText.PerformClick(), FileThenNo(Folder & "b.txt"))
        lines = IO.File.ReadAllLines(Folder & "b.txt")
        Assert.Contains("0.0253906,0,0.5000000,0.0000000,0.0000000", lines)
        Assert.Contains("0.0253906,0,0.00,0.00,0.30", lines)
    End Sub

    <Fact>
    Public Sub A18_SaveAsTextOfADisplacementGivesItsDisplacementPeaks()
        ' The record of the displacement test above: the radial moves 0.0080 in either way, at a velocity peak of 0.50 in/s.
        MakeRecord("a.dtb", Function(ch, n) If(ch = 1 And n > 512 And n <= 1536, CInt(Math.Round(50 * Math.Cos(2 * Math.PI * 10 * (n - 512) / 1024))), 0))
        OpenAnalyze("a.dtb")
        Main.RadMenuItemDisplacement.PerformClick()
        Dim file = Folder & "a.txt"
        Ui.Answering(Sub() Analyze.ToolStripMenuItemText.PerformClick(), FileThenNo(file))
        Dim radial = IO.File.ReadAllLines(file).Single(Function(l) l.StartsWith("Radial: "))
        Assert.StartsWith("Radial: " & Format(publicEvents.Xmax(1), Settings.DisplacementUnitsFormat) & " " & Settings.DisplacementUnitsLabel & " @ ", radial)
    End Sub

    <Fact>
    Public Sub A18_SaveAsTextOfABarGraphOfThreeIntervals()
        MakeBar("d.bar", {5, 10, 50})
        Settings.ShowBarSeismic = True
        OpenAnalyze("d.bar")
        Dim file = Folder & "d.txt"
        Ui.Answering(Sub() Analyze.ToolStripMenuItemText.PerformClick(), FileThenNo(file))
        Dim lines = IO.File.ReadAllLines(file).SkipWhile(Function(l) Not l.StartsWith("Sample Date and Time, Seismic")).Skip(1)
        Assert.Equal(3, lines.TakeWhile(Function(l) l <> "").Count())
    End Sub

    <Fact>
    Public Sub A19_EnlargeStepsItsLocatorWithTheArrowKeys()
        MakeRecord("a.dtb", AddressOf Sine10)
        OpenAnalyze("a.dtb")
        Analyze.WaveformTextBoxWindowFrom.Text = "0"
        Ui.Answering(Sub() Analyze.WaveformButtonApply.PerformClick())
        Dim shown = ""
        Ui.Answering(Sub() Analyze.ToolStripMenuItemEnlarge.PerformClick(),
                     Function(f)
                         Dim enlarge = TryCast(f, Seismograph_Data_Analysis.Analyze_Enlarge)
                         If enlarge Is Nothing Then Return False
                         ' From the window's first sample, 512: two steps of 10 and six of 1 reach 538.
                         Dim press = GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                         For Each key In {Keys.Right Or Keys.Shift, Keys.Right Or Keys.Shift, Keys.Right, Keys.Right, Keys.Right, Keys.Right, Keys.Right, Keys.Right}
                             press.Invoke(enlarge, {New KeyEventArgs(key)})
                         Next
                         shown = enlarge.TextBoxLocator.Text
                         Return False
                     End Function)
        Assert.Contains("Time = 0.0254 Seconds", shown)
        Assert.Contains("Radial: 0.50", shown)
    End Sub

    ''' <summary>Whether the waveform picture shows any pixel of the colour.</summary>
    Private Shared Function Shows(colour As Color) As Boolean
        Dim image = CType(Analyze.PictureBoxWaveform.Image, Bitmap)
        Return Enumerable.Range(0, image.Width).Any(Function(x) Enumerable.Range(0, image.Height).Any(Function(y) image.GetPixel(x, y).ToArgb() = colour.ToArgb()))
    End Function

    <Fact>
    Public Sub A20_ChannelTogglesApplyResetColoursAndFonts()
        MakeRecord("a.dtb", AddressOf Sine10)
        OpenAnalyze("a.dtb")
        Main.RRBRadial.IsChecked = False
        Main.RRBApply.PerformClick()
        Assert.False(Settings.ShowRadial)
        Assert.False(Shows(Settings.ColorRadial))
        Main.RRBRadial.IsChecked = True
        Main.RRBRefresh.PerformClick()
        Assert.True(Shows(Settings.ColorRadial))
        ' Reset shows the whole record again after a zoom.
        Mouse(Analyze.PictureBoxWaveform, "MouseDown", 10, 10)
        Assert.Equal(768, publicEvents.DisplayedWindowRight)
        Main.RRBReset.PerformClick()
        Assert.Equal(1536, publicEvents.DisplayedWindowRight)
        ' Colours: the radial colour picked in Preferences draws the trace. (Preferences opens
        ' on headings and remote stations files; empty ones are made for it.)
        Settings.HeadingsPath = Folder & "headings.xml" : IO.File.WriteAllText(Settings.HeadingsPath, "<DataSet1 />")
        Settings.RemotePath = Folder & "remote.xml" : IO.File.WriteAllText(Settings.RemotePath, "<Remote />")
        Ui.Answering(Sub() Main.RRBSetColors.PerformClick(),
                     Function(f)
                         Dim preferences = TryCast(f, Seismograph_Data_Analysis.Preferences)
                         If preferences Is Nothing OrElse preferences.RadioButtonRadial.Checked Then Return False
                         preferences.RadioButtonRadial.Checked = True
                         preferences.ColorDialog1.Color = Color.Orange
                         preferences.BeginInvoke(New Action(AddressOf preferences.ButtonColor.PerformClick))
                         Return True
                     End Function)
        Assert.Equal(Color.Orange.ToArgb(), Settings.ColorRadial.ToArgb())
        Assert.True(Shows(Color.Orange))
        ' Fonts: the headings font chosen is the headings box's.
        Ui.Answering(Sub() Main.RadMenuItemHeading.PerformClick())
        Assert.Equal(Settings.ReportHeadingsFont, Analyze.RichTextBoxHeadings.Font)
    End Sub

    ''' <summary>
    ''' Writes a bar-graph record: job 007, serial 1234, from 05/17/2024 08:00, one
    ''' sample a minute, 0.10 mb air throughout; seismic(k - 1) is sample k's seismic and vector-sum
    ''' count (0.01 in/s).
    ''' </summary>
    Private Shared Sub MakeBar(name As String, seismic As Integer())
        Dim h(49) As Byte
        h(4) = 5 : h(5) = 17 : h(6) = 24 : h(7) = 8 : h(11) = 212 : h(12) = 204 : h(18) = 5
        h(24) = CByte(seismic.Max()) : h(30) = h(24) : h(37) = 1 : h(44) = 1234 \ 256 : h(45) = 1234 Mod 256 : h(47) = CByte(seismic.Length)
        Dim body As New List(Of Byte)(System.Text.Encoding.ASCII.GetBytes("#HDR007" & vbCrLf))
        body.AddRange(h)
        For Each s In seismic : body.AddRange({5, 0, CByte(s), 0, CByte(s)}) : Next
        body.AddRange(System.Text.Encoding.ASCII.GetBytes(New String(" "c, 240) & "OK" & vbCrLf & vbCrLf & "#CalDate05/01/2024" & vbCr))
        IO.File.WriteAllBytes(Folder & name, body.ToArray())
    End Sub

    ''' <summary>Answers Preferences by picking a colour for the item of the radio button named.</summary>
    Private Shared Function PickColour(radio As String, colour As Color) As Func(Of Form, Boolean)
        Return Function(f)
                   Dim preferences = TryCast(f, Seismograph_Data_Analysis.Preferences)
                   If preferences Is Nothing Then Return False
                   Dim button = CType(preferences.Controls.Find(radio, True)(0), RadioButton)
                   If button.Checked Then Return False
                   button.Checked = True
                   preferences.ColorDialog1.Color = colour
                   preferences.BeginInvoke(New Action(AddressOf preferences.ButtonColor.PerformClick))
                   Return True
               End Function
    End Function

    <Fact>
    Public Sub A21_BarGraphTogglesColoursParametersAndPeakList()
        MakeBar("d.bar", {5, 10, 50, 10, 5, 20, 30, 10, 5, 5})
        Settings.HeadingsPath = Folder & "headings.xml" : IO.File.WriteAllText(Settings.HeadingsPath, "<DataSet1 />")
        Settings.RemotePath = Folder & "remote.xml" : IO.File.WriteAllText(Settings.RemotePath, "<Remote />")
        OpenAnalyze("d.bar")
        Assert.True(Main.RRBBarList.Enabled)
        Assert.True(Shows(Settings.ColorBarAcoustic))
        Main.RRBBarAcoustic.IsChecked = False
        Assert.False(Settings.ShowBarAcoustic)
        Assert.False(Shows(Settings.ColorBarAcoustic))
        Main.RRBBarAcoustic.IsChecked = True
        Ui.Answering(Sub() Main.RRBBarColors.PerformClick(), PickColour("RadioButtonBarSeismic", Color.Orange))
        Assert.Equal(Color.Orange.ToArgb(), Settings.ColorBarSeismic.ToArgb())
        Assert.True(Shows(Color.Orange))
        ' Peaks every 5 samples over 0.10 in/s: 0.50 at sample 3 (08:03), 0.30 at sample 7 (08:07).
        Ui.Answering(Sub() Main.RRBBarParameters.PerformClick(),
                     Function(f)
                         Dim parameters = TryCast(f, Seismograph_Data_Analysis.ModifyBarParameters)
                         If parameters Is Nothing OrElse parameters.NumericUpDown1.Value = 5 Then Return parameters IsNot Nothing
                         parameters.NumericUpDown1.Value = 5
                         parameters.TextBoxSeismic.Text = "0.1"
                         parameters.BeginInvoke(New Action(AddressOf parameters.OK_Button.PerformClick))
                         Return True
                     End Function)
        Assert.Equal(5, publicEvents.BarSkipSamples)
        Dim peaks As New List(Of String)
        Ui.Answering(Sub() Main.RRBBarList.PerformClick(),
                     Function(f)
                         Dim list = TryCast(f, Seismograph_Data_Analysis.BarDataList)
                         If list IsNot Nothing Then peaks = list.DataGridViewS.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CDate(r.Cells(0).Value).ToString("HH:mm") & " " & CSng(r.Cells(1).Value).ToString("0.00")).ToList()
                         Return False
                     End Function)
        Assert.Equal({"08:03 0.50", "08:07 0.30"}, peaks)
    End Sub

    <Fact>
    Public Sub FilterRoundTripKeepsEachSampleInPlace()
        ' A unit impulse at sample 100 through the forward and inverse transform of a filter that
        ' only removes the lowest bins stays at sample 100 (1 less 1/1024 of DC removed).
        publicEvents.Process_Type = 0 : publicEvents.SampleRate = 1024 : publicEvents.IsSimulation = False
        publicEvents.IsFiltered = True : publicEvents.DisplayedWindowWidth = 1023
        ReDim publicEvents.FFTDataArray(4, 1023)
        publicEvents.FFTDataArray(1, 100) = 1
        publicEvents.FFT(1023)
        publicEvents.IsFiltered = False
        Assert.Equal(100, publicEvents.XPeakPointer(1))
        Assert.InRange(publicEvents.FFTDataArray(1, 100), 0.99F, 1.0F)
    End Sub

    <Fact>
    Public Sub BandPassKeepsTheToneInsideTheBandAndRemovesTheOneOutside()
        ' A 5 to 30 Hz band on one second of 1.0 at 6 Hz plus 0.5 at 31 Hz leaves the 6 Hz sine whole.
        publicEvents.Process_Type = 0 : publicEvents.SampleRate = 1024 : publicEvents.IsSimulation = False
        publicEvents.SeismicFilterFrom = 5 : publicEvents.SeismicFilterTo = 30
        publicEvents.IsFiltered = True : publicEvents.DisplayedWindowWidth = 1024
        ReDim publicEvents.FFTDataArray(4, 1024)
        For n = 1 To 1024
            publicEvents.FFTDataArray(1, n) = CSng(Math.Sin(2 * Math.PI * 6 * n / 1024) + 0.5 * Math.Sin(2 * Math.PI * 31 * n / 1024))
        Next
        publicEvents.FFT(1024)
        publicEvents.SeismicFilterFrom = 0 : publicEvents.SeismicFilterTo = 0 : publicEvents.IsFiltered = False
        For n = 1 To 1024
            Assert.InRange(publicEvents.FFTDataArray(1, n) - Math.Sin(2 * Math.PI * 6 * n / 1024), -0.01, 0.01)
        Next
    End Sub

    <Fact>
    Public Sub SimulationWrittenByTheProgramIsReadBack()
        ' Three samples after the 512 of pre-trigger, written by Encrypt as a saved simulation is.
        Dim lines = {"North Quarry", "End Headings", "005", "05/17/2024", "14:30", "0.3", "10", "0", "0", "0", "0", "3", "120", "0.05", "6.2", "1234", "1024",
                     "0.1", "0", "0", "0.1", "0.2", "0", "0", "0.2", "-0.3", "0", "0", "0.3"}
        publicEvents.Encrypt(String.Join(vbCrLf, lines) & vbCrLf, Folder & "s.dtsx")
        publicEvents.Decompression(Folder & "s.dtsx", True)
        Assert.Equal("005", publicEvents.EventNumber)
        Assert.Equal("North Quarry" & vbCrLf, publicEvents.RecordHeadings)
        Assert.Equal(515, publicEvents.Samples)
        Assert.Equal({0.1F, 0.2F, -0.3F}, {publicEvents.Wave(1, 513), publicEvents.Wave(1, 514), publicEvents.Wave(1, 515)})
        Assert.Equal(0.3F, publicEvents.MaxAmp(4))
    End Sub

    <Fact>
    Public Sub AWaveformRecordAfterASimulationHasItsPreTriggerAgain()
        ' A V9 simulation (.dts) has no pre-trigger; the waveform record after it has 512 samples.
        Dim dts As New Text.StringBuilder("""H1"",""H2"",""H3"",""H4"",""H5"",""H6"",""004"",#2024-05-17#,""14:30"",0.1,10,0,0,0,0,0.1,60,120,0.05,6.2,""1234"",1024" & vbCrLf)
        For n = 1 To 60 : dts.AppendLine("0.1,0,0,0.1") : Next
        IO.File.WriteAllText(Folder & "s.dts", dts.ToString())
        MakeRecord("t.dtb", AddressOf Sine10)
        OpenAnalyze("s.dts", "t.dtb")
        Assert.Equal(0, publicEvents.PreTrigger)
        Analyze.NumericUpDownRecords.Value = 2
        Ui.Pump(100)
        Assert.Equal(512, publicEvents.PreTrigger)
        Assert.Equal("-0.50", Analyze.WaveformTextBoxWindowFrom.Text)
    End Sub

    ' Each run gives the record's own values, with no crash. The curves (in Curves and Compare) come
    ' from the curves file that ships with the program (the tests run in the program's folder).

    ''' <summary>Answers the Filter dialog with a 30 Hz seismic low pass (the form keeps its boxes).</summary>
    Private Shared Function LowPass30() As Func(Of Form, Boolean)
        Dim done = False
        Return Function(f)
                   Dim filter = TryCast(f, Seismograph_Data_Analysis.Filter)
                   If filter Is Nothing Then Return False
                   If done Then Return True
                   done = True
                   filter.RadioButtonLowPass.Checked = True
                   filter.TextBoxLowPassSeismic.Text = "30"
                   filter.BeginInvoke(New Action(AddressOf filter.ButtonAccept.PerformClick))
                   Return True
               End Function
    End Function

    <Fact>
    Public Sub A6_AFilterStaysWithItsRecordAndApplyKeepsTheFFT()
        ' Record b: 0.30 in/s at 60 Hz on the vertical channel, above the low pass used on a.
        MakeRecord("a.dtb", AddressOf Sine10)
        MakeRecord("b.dtb", Function(ch, n) If(ch = 2 And n > 512 And n <= 1536, CInt(Math.Round(30 * Math.Sin(2 * Math.PI * 60 * (n - 512) / 1024))), 0))
        OpenAnalyze("a.dtb", "b.dtb")
        Ui.Answering(Sub() Main.RadMenuItemFilter.PerformClick(), LowPass30())
        Main.RadMenuItemFFT.PerformClick()
        Assert.Empty(Ui.Answering(Sub() Analyze.WaveformButtonApply.PerformClick()))
        Analyze.NumericUpDownRecords.Value = 2
        Ui.Pump(100)
        Assert.Equal(60.0F, publicEvents.Hzmax(2))
        Assert.Empty(Ui.Answering(Sub() Analyze.WaveformButtonApply.PerformClick()))
    End Sub

    <Fact>
    Public Sub A7_CompareKeepsTheFirstRecordsAcousticLine()
        ' Record a has no air pressure, record b 0.60 mb (30 counts): 130 dBL.
        MakeRecord("a.dtb", AddressOf Sine10)
        Dim second = MakeRecord("b.dtb", Function(ch, n) If(ch = 0 And n > 512 And n <= 1024, 30, 0))
        OpenAnalyze("a.dtb")
        Ui.Answering(Sub() Main.RadMenuItemCompare.PerformClick(), FileAnswer(second))
        Assert.Contains("Acoustic: <100 dBL", Analyze.RichTextBoxRecord.Text)
        Assert.Contains("Acoustic: 130 dBL", Analyze.RichTextBoxRecord2.Text)
    End Sub

    <Fact>
    Public Sub A2_ApplyMovesTheLocatorAndShowsTheWindowApplied()
        MakeRecord("a.dtb", AddressOf Sine10)
        OpenAnalyze("a.dtb")
        Analyze.WaveformTextBoxWindowFrom.Text = "0"
        Analyze.WaveformTextBoxWindowTo.Text = "0.5"
        Analyze.WaveformTextBoxLocator.Text = "0.0254"
        Ui.Answering(Sub() Analyze.WaveformButtonApply.PerformClick())
        ' 0.0254 s after the trigger is sample 538, the crest of the radial sine.
        Assert.Equal(538, Analyze.HScrollLocator.Value)
        Assert.Contains("Radial: 0.50", Analyze.TextBoxLocatorData.Text)
        Assert.Equal({"0.00", "0.50"}, {Analyze.WaveformTextBoxWindowFrom.Text, Analyze.WaveformTextBoxWindowTo.Text})
    End Sub

    <Fact>
    Public Sub A17_ImageOfAVectorSumDisplacementOnALandscapePage()
        Settings.ReportLandscape = True
        Settings.ShowVS = True
        MakeRecord("a.dtb", AddressOf Sine10)
        OpenAnalyze("a.dtb")
        Main.RadMenuItemDisplacement.PerformClick()
        Dim file = Folder & "a.png"
        Ui.Answering(Sub() Main.RadMenuItemPNG.PerformClick(), FileAnswer(file))
        ' The page is turned: the paper's height across, plus both margins.
        Dim paper = New Drawing.Printing.PrintDocument().DefaultPageSettings.PaperSize.Height
        Using picture = Drawing.Image.FromFile(file)
            Assert.Equal(paper + Settings.ReportMarginLeft + Settings.ReportMarginRight, picture.Width)
        End Using
    End Sub

    <Fact>
    Public Sub A1_AnalyzeNewShowsABarRecordsOwnNumber()
        MakeRecord("a.dtb", AddressOf Sine10, number:="008")
        MakeBar("d.bar", {5, 10, 50})
        Settings.AnalysisForm = "New"
        OpenAnalyze("a.dtb", "d.bar")
        Dim form = Global.Seismograph_Data_Analysis.My.MyProject.Forms.Analyze_New
        form.NumericUpDownRecords.Value = 2
        Ui.Pump(200)
        Assert.Contains("Record Number: 007", form.TextBoxRecordData.Text)
    End Sub

    <Fact>
    Public Sub A22_AnalyzeNewRefusesAnEmptyCurvesRangeWithItsMessage()
        Dim form = OpenAnalyzeNew()
        form.ToolStripMenuItemCurves.DropDownItems(0).PerformClick()
        form.CurvesTextBoxTo.Text = ""
        Dim shown = String.Join(vbLf, Ui.Answering(Sub() form.ButtonCurvesApply.PerformClick()))
        Assert.Contains("The curves frequency range is invalid", shown)
    End Sub

    <Fact>
    Public Sub A23_AnalyzeNewRefusesAnEmptyFFTRangeWithItsMessage()
        Dim form = OpenAnalyzeNew()
        form.ToolStripMenuItemFFT.PerformClick()
        form.FFTTextBoxFrom.Text = ""
        Dim shown = String.Join(vbLf, Ui.Answering(Sub() form.ButtonFFTApply.PerformClick()))
        Assert.Contains("The FFT range is invalid", shown)
    End Sub

    ' An image is made, with no crash, whichever seismic channels are shown.

    <Fact>
    Public Sub A17_ImageOfTheCurvesWithNoSeismicChannelShown()
        MakeRecord("a.dtb", AddressOf Sine10)
        OpenAnalyze("a.dtb")
        Main.RadMenuItemCurves.PerformClick()
        Main.RRBRadial.IsChecked = False
        Main.RRBVertical.IsChecked = False
        Main.RRBTransverse.IsChecked = False
        Main.RRBApply.PerformClick()
        Dim file = Folder & "c.png"
        Ui.Answering(Sub() Main.RadMenuItemPNG.PerformClick(), FileAnswer(file))
        Assert.True(IO.File.Exists(file))
    End Sub

    <Fact>
    Public Sub A17_ImageOfADisplacementShowingOnlyTheVectorSum()
        MakeRecord("a.dtb", AddressOf Sine10)
        OpenAnalyze("a.dtb")
        Main.RRBRadial.IsChecked = False
        Main.RRBVertical.IsChecked = False
        Main.RRBTransverse.IsChecked = False
        Main.RRBVectorSum.IsChecked = True
        Main.RRBApply.PerformClick()
        Main.RadMenuItemDisplacement.PerformClick()
        Dim file = Folder & "d.png"
        Ui.Answering(Sub() Main.RadMenuItemPNG.PerformClick(), FileAnswer(file))
        Assert.True(IO.File.Exists(file))
    End Sub

    <Fact>
    Public Sub A22_ResponseWaveformApplyWarnsOfADampingThatIsNoNumber()
        MakeRecord("a.dtb", AddressOf Sine10)
        Settings.NaturalFrequency = 10
        Settings.Damping = 5
        OpenAnalyze("a.dtb")
        Ui.Answering(Sub() Main.RadMenuItemResponseWaveform.PerformClick())
        Analyze.ResponseToolStripTextBoxDamping.Text = "five"
        Dim shown = Ui.Answering(Sub() Analyze.ResponseToolStripButtonApply.PerformClick())
        Assert.Contains(shown, Function(text) text.Contains("The damping value is invalid."))
        Assert.Equal(5, Settings.Damping)
    End Sub

    <Fact>
    Public Sub A23_CurvesWithNoGroundChannelShownDrawOnlyTheTitle()
        MakeRecord("a.dtb", AddressOf Sine10)
        OpenAnalyze("a.dtb")
        Main.RRBRadial.IsChecked = False
        Main.RRBVertical.IsChecked = False
        Main.RRBTransverse.IsChecked = False
        Main.RadMenuItemCurves.PerformClick()
        Assert.Equal(2, publicEvents.Process_Type)
        Assert.True(Analyze.ToolStripCurves.Visible)
    End Sub

    ' Analyze_New draws the curves with no ground channel shown: the title alone, and no crash.
    <Fact>
    Public Sub A24_AnalyzeNewCurvesWithNoGroundChannelShownDrawOnlyTheTitle()
        Settings.ShowRadial = False : Settings.ShowVertical = False : Settings.ShowTransverse = False
        Dim form = OpenAnalyzeNew()
        form.ToolStripMenuItemCurves.DropDownItems(0).PerformClick()
        Assert.Equal(2, publicEvents.Process_Type)
        Assert.Same(form.TabPageCurves, form.TabControlAnalysis.SelectedTab)
    End Sub

    ' Analyze_New saves the response spectra it shows: one row for each whole hertz.
    <Fact>
    Public Sub A18_AnalyzeNewSavesTheResponseSpectraAsText()
        Dim form = OpenAnalyzeNew()
        Ui.Answering(Sub() form.ToolStripMenuItemResponseSpectra.PerformClick())
        Assert.Equal(5, publicEvents.Process_Type)
        Dim file = Folder & "a.txt"
        Ui.Answering(Sub() Mouse(form.LabelPVRSText, "Click", 0, 0), FileThenNo(file))
        Dim lines = IO.File.ReadAllLines(file)
        ' 1 to 50 Hz; at 10 Hz the radial peak, the vertical and transverse still.
        Assert.Equal(50, lines.Count(Function(l) l.Split(","c).Length = 4))
        Dim zero = Format(0, Settings.UnitsFormat)
        Assert.Contains("10, " & Format(publicEvents.Hzamp(1), Settings.UnitsFormat) & ", " & zero & ", " & zero, lines)
    End Sub

    ' Analyze_New saves the waveform as text with a filter applied.
    <Fact>
    Public Sub A18_AnalyzeNewSavesAFilteredWaveformAsText()
        Dim form = OpenAnalyzeNew()
        form.ToolStripMenuItemFilter.PerformClick()
        form.RadioButtonLowPass.Checked = True
        form.TextBoxLowPassSeismic.Text = "30"
        Ui.Answering(Sub() form.ButtonApplyFilter.PerformClick())
        Assert.Equal(100, publicEvents.Process_Type)
        Dim file = Folder & "a.txt"
        Ui.Answering(Sub() Mouse(form.LabelSaveText, "Click", 0, 0), FileThenNo(file))
        ' Every sample of the window, then the 50 calibration samples.
        Dim rows = IO.File.ReadAllLines(file).Count(Function(l) l.Split(","c).Length = 5)
        Assert.Equal(publicEvents.DisplayedWindowWidth + 1 + 50, rows)
    End Sub

End Class
