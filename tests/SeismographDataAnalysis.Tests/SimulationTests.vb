Imports System.IO
Imports Seismograph_Data_Analysis

' Blast simulation on the ABW tab. The tab needs a valid Alpha-Blast code, which is not made
' here: the ABW handlers are clicked directly, as the ribbon would (the elements exist while hidden).
' The signature data/sim/sig20hz.dtb holds 10 cycles of a 20 Hz sine (0.5 s at 1024 samples/s),
' peaks R 1.00, V 0.50, T 0.25 in/s. A second copy delayed by d ms is added d * 1.024 samples
' later (rounded), and where the two overlap the sum has amplitude 2 |cos(pi * 20 Hz * offset / 1024)|;
' where only one copy is present it stays 1. The 2-100 Hz band filter of the simulation moves the
' peaks by a few hundredths, hence the tolerances.
Public Class SimulationTests
    Private ReadOnly Main As MainForm = Global.Seismograph_Data_Analysis.My.MyProject.Forms.MainForm
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "simtests") & "/"

    Public Sub New()
        Main.Show()
        Directory.CreateDirectory(Folder)
        Dim data = Path.Combine(Path.GetDirectoryName(GetType(SimulationTests).Assembly.Location), "../../../data/sim")
        For Each f In Directory.GetFiles(data) : File.Copy(f, Folder & Path.GetFileName(f), True) : Next
        With Global.Seismograph_Data_Analysis.My.MySettings.Default
            .SignaturePath = Folder
            .ABWFilterStart = 2 : .ABWFilterEnd = 100 : .HLPivot = 10 : .Units = 0
        End With
    End Sub

    <Fact>
    Public Sub AbwTabStaysHiddenWithoutValidCode()
        ' No code has been accepted (Preferences stores only a valid one).
        Global.Seismograph_Data_Analysis.My.MySettings.Default.ABWCode = ""
        Dim tabs = Main.RadRibbonBar1.RibbonBarElement.TabStripElement
        Ui.Answering(Sub() Main.RRBMode.PerformClick(), Function(f)
                                                            Dim m = CType(f, ProgramMode)
                                                            m.RadioButtonAdvanced.Checked = True
                                                            m.OK_Button.PerformClick()
                                                            Return True
                                                        End Function)
        Assert.Equal(Telerik.WinControls.ElementVisibility.Visible, tabs.Items("RadRibbonBarCommandTabAdvanced").Visibility)
        Assert.Equal(Telerik.WinControls.ElementVisibility.Collapsed, tabs.Items("RadRibbonBarCommandTabABW").Visibility)
    End Sub

    <Fact>
    Public Sub SelectSignaturesLoadsAndDrawsTheRecord()
        Try
            SelectSignature()
            ' 1024 samples after the trigger plus 512 before: (512 + 512) / 1024 = 1 s.
            Assert.Equal(1.0F, MaxSampleTime)
            Assert.Equal(Folder & "sig20hz.dtb", SignaturePath(0))
            ' Sample 13 is sin(2 pi 20 * 13 / 1024) = 1.00 (raw 100 counts x 1/100 in/s).
            Assert.Equal(1.0F, Signature(0, 0, 13), 2)
            Assert.Equal(0.5F, Signature(0, 1, 13), 2)
            Assert.Equal(0.25F, Signature(0, 2, 13), 2)
            Dim shown = Application.OpenForms.OfType(Of ShowSignatures)().Single()
            Assert.NotNull(shown.PictureBox1.Image)
            ' The drawn spectra peak at the sine's 20 Hz.
            Assert.Equal(20.0F, SignatureFFTHz(0, 0), 1)
            Assert.True(Main.RRBEvaluateDelays.Enabled)
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub EvaluateDelaysShowsSimulatedPeaksForEachHoleDelay()
        Try
            SelectSignature()
            Dim results = EvaluateDelays(17, 53, 9)
            ' Hole delays 17, 26, 35, 44, 53 ms put the second hole 17, 27, 36, 45, 54 samples later:
            ' overlap amplitudes 1.01, 0.17 (the lone first half cycle gives 1.00), 1.19, 1.86, 1.97.
            Dim grid = results.DataGridViewValues
            Assert.Equal({17, 26, 35, 44, 53}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells("Hole").Value)))
            Dim expected = {1.01, 1.0, 1.19, 1.86, 1.97}
            For i = 0 To 4
                Assert.InRange(CDbl(grid.Rows(i).Cells("R").Value), expected(i) - 0.1, expected(i) + 0.1)
                Assert.InRange(CDbl(grid.Rows(i).Cells("V").Value), expected(i) / 2 - 0.05, expected(i) / 2 + 0.05)
            Next
            Assert.Equal(20.0F, CSng(grid.Rows(4).Cells("RHz").Value))
            ' The filter works on the columns it names: hole delays 30 to 45 keep 35 and 44.
            results.ToolStripButtonFilter.PerformClick()
            results.DataGridViewFilter.Rows(0).Cells(2).Value = 30
            results.DataGridViewFilter.Rows(0).Cells(3).Value = 45
            results.ButtonApplyFilter.PerformClick()
            Assert.Equal({35, 44}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells("Hole").Value)))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub EvaluateDelaysProgressDialogIsTheWindowThreadsAndItsCancelStopsTheRun()
        ' Hole delays 1 to 400 ms in steps of 1 give 400 scenarios, a run long enough to cancel.
        Try
            SelectSignature()
            Dim accepted = False, dialog As ProgressDialog = Nothing
            Ui.Answering(Sub() Main.RRBEvaluateDelays.PerformClick(),
                         Function(f)
                             Dim d = TryCast(f, EvaluateDelays)
                             If d Is Nothing Then Return False
                             If Not accepted Then
                                 accepted = True
                                 AcceptDelays(d, 1, 400, 1)
                             ElseIf Not d.BackgroundWorker1.IsBusy Then
                                 d.ButtonCancel.PerformClick()   ' the user closes the tool window
                             ElseIf dialog Is Nothing Then
                                 ' The progress dialog the user sees, cancelled as the user would.
                                 dialog = Application.OpenForms.OfType(Of ProgressDialog)().FirstOrDefault(Function(p) p.Visible)
                                 If dialog IsNot Nothing AndAlso Not dialog.InvokeRequired Then dialog.ButtonCancel.PerformClick()
                             End If
                             Return True
                         End Function)
            Ui.Pump(300)
            Assert.NotNull(dialog)
            Assert.False(dialog.InvokeRequired)
            Assert.Equal(400, dialog.ProgressBar1.Maximum)
            Assert.Empty(Application.OpenForms.OfType(Of ShowSimulations)())
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub SimulationViewsGraphsThreeDFftExcelAndPrint()
        Dim excel = Path.Combine(Folder, "excel")
        Dim before = Environment.GetEnvironmentVariable("EXCEL_STANDIN_DIR")
        Environment.SetEnvironmentVariable("EXCEL_STANDIN_DIR", excel)
        Try
            SelectSignature()
            Dim results = EvaluateDelays(44, 53, 9)
            results.ToolStripMenuItemGraphs.PerformClick()
            Dim graphs = results.DataGridViewGraphs
            Assert.Equal(2, graphs.RowCount)
            Assert.IsType(Of Bitmap)(graphs.Rows(0).Cells("R Wave").FormattedValue)
            results.ToolStripMenuItem3D.PerformClick()
            Assert.Equal("3D Radial Peak Velocity Graph", results.Super2d3dGraphRV.Title)
            Assert.NotNull(results.Super2d3dGraphRV.Image)
            results.ToolStripMenuItemValues.PerformClick()
            results.DataGridViewValues.CurrentCell = results.DataGridViewValues.Rows(1).Cells("Peak")
            Dim view As Form = Nothing
            Ui.Answering(Sub() results.ToolStripButtonFFT.PerformClick(), Function(f)
                                                                             view = f
                                                                             f.Close()
                                                                             Return True
                                                                         End Function)
            Assert.Equal("View Simulation FFT - Hole Delay: 53, Row Delay: 0, Deck Delay: 0", view.Text)
            If Directory.Exists(excel) Then Directory.Delete(excel, True)
            Ui.Answering(Sub() results.ToolStripButtonExcel.PerformClick())
            Dim rows = File.ReadAllLines(Directory.GetFiles(excel, "*.csv").Single())
            Assert.Contains(rows, Function(r) r.StartsWith("Hole,Row,Deck,Holes/Delay,Peak,R,V,T,VS"))
            Assert.Contains(rows, Function(r) r.StartsWith("53,0,0,1,"))
            ' Printing goes to the default queue (CUPS PDF, files in PRINT_DIR).
            Dim prints = If(Environment.GetEnvironmentVariable("PRINT_DIR"), "/tmp/sda-run/prints")
            Dim count = If(Directory.Exists(prints), Directory.GetFiles(prints).Length, 0)
            Ui.Answering(Sub() results.ToolStripButtonPrint.PerformClick(), Function(f)
                                                                               f.DialogResult = DialogResult.OK
                                                                               Return True
                                                                           End Function)
            Dim until = Date.Now.AddSeconds(20)
            Do While Date.Now < until AndAlso (Not Directory.Exists(prints) OrElse Directory.GetFiles(prints).Length = count)
                Ui.Pump(200)
            Loop
            Assert.True(Directory.GetFiles(prints).Length > count)
        Finally
            Environment.SetEnvironmentVariable("EXCEL_STANDIN_DIR", before)
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub DynamicSimulationAndItsAnimation()
        Try
            SelectSignature()
            Main.RRBDynamicSimulation.PerformClick()
            Dim sim = Activated(Of Dynamic_Simulation)()
            sim.TextBoxRows.Text = "1"
            sim.ButtonApply.PerformClick()
            ' Apply again before the rebuilt grid's hole count is entered.
            Dim seen = Ui.Answering(Sub() sim.ButtonApply.PerformClick())
            Assert.Contains(seen, Function(s) s.Contains("Each row must have at least 2 holes."))
            sim.DataGridView1.Rows(0).Cells(1).Value = 2
            sim.NumericUpDownHoles.Value = 50
            ' A change made while that run is still busy starts no second run.
            sim.NumericUpDownHoles.Value = 40
            WaitForSimulation()
            ' 50 ms is 51 samples: the copies add in phase, 2 |cos(pi 20 51 / 1024)| = 2.00.
            Assert.Equal({0, 0, 50}, Enumerable.Range(0, 3).Select(Function(i) Timing(1, i)))
            Assert.InRange(SimulationAmplitude(0, 1, 0), 1.9, 2.1)
            Assert.InRange(SimulationAmplitude(0, 1, 1), 0.95, 1.05)
            Dim shown As Animation = Nothing
            Ui.Answering(Sub() sim.ToolStripButtonAnimate.PerformClick(), Function(f)
                                                                            shown = CType(f, Animation)
                                                                            shown.ButtonClose.PerformClick()
                                                                            Return True
                                                                        End Function)
            Assert.NotNull(shown.PictureBoxHoles.Image)
            Assert.NotNull(shown.PictureBoxSimulation.Image)
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub ImportTimingThenAdvancedParameters()
        Try
            SelectSignature()
            ImportTimingFile()
            ' timing.csv: holes at N 200, E 0 and N 0, E 200, 20 units of charge each, fired at 100 and 150 ms.
            Assert.Equal("Import", SimulationType)
            Assert.Equal({0, 0, 50}, Enumerable.Range(0, 3).Select(Function(i) Timing(1, i)))
            Dim plain = SimulationAmplitude(0, 1, 0)
            Assert.InRange(plain, 1.9, 2.1)
            ' Signature recorded 100 away with a load of 10, decay rate 1: each hole is scaled by
            ' (100 / sqrt 10) / (200 / sqrt 20) = 0.7071 for its distance and by 20 / 10 for its load.
            UseAdvancedParameters()
            WaitForSimulation()
            Assert.Equal(1.414, SimulationAmplitude(0, 1, 0) / plain, 2)
        Finally
            UseAdvanced = False
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub EvaluateDelaysWithAdvancedParametersScalesEveryDelayAlike()
        Try
            SelectSignature()
            ' The holes of timing.csv and the parameters of ImportTimingThenAdvancedParameters:
            ' each hole is scaled by 1.414.
            ImportTimingFile()
            UseAdvancedParameters()
            WaitForSimulation()
            Application.OpenForms.OfType(Of Dynamic_Simulation)().Single().Close()
            ' Every hole delay gives 1.414 times the peaks of EvaluateDelaysShowsSimulatedPeaksForEachHoleDelay.
            Dim grid = EvaluateDelays(17, 53, 9).DataGridViewValues
            Dim expected = {1.01, 1.0, 1.19, 1.86, 1.97}
            For i = 0 To 4
                Assert.InRange(CDbl(grid.Rows(i).Cells("R").Value), 1.414 * expected(i) - 0.15, 1.414 * expected(i) + 0.15)
            Next
        Finally
            UseAdvanced = False
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub ImportAbwFileGivesDecksTheirHoleCoordinates()
        Try
            SelectSignature()
            ' blast.abw: one hole at E 100, N 200 with 20 units at 10 ms and a deck of 20 at 60 ms.
            Ui.Answering(Sub() Main.RRBImportABWFile.PerformClick(), FileDialog(Folder & "blast.abw"))
            Activated(Of Dynamic_Simulation)()
            WaitForSimulation()
            Assert.Equal("ABW File", SimulationType)
            Assert.Equal({0, 0, 50}, Enumerable.Range(0, 3).Select(Function(i) Timing(1, i)))
            Assert.Equal({0.0F, 100.0F, 100.0F}, ECoordinate)
            Assert.Equal({0.0F, 200.0F, 200.0F}, NCoordinate)
            Assert.InRange(SimulationAmplitude(0, 1, 0), 1.9, 2.1)
        Finally
            CloseAll()
        End Try
    End Sub

    ' Select Signatures through the ribbon: pick sig20hz.dtb in the file dialog, then Process.
    Private Sub SelectSignature()
        ReDim SignaturePath(0)
        Dim processing = False
        Ui.Answering(Sub() Main.RRBSelectSignatures.PerformClick(),
                     Function(f)
                         Dim s = TryCast(f, SelectSignatures)
                         If s Is Nothing Then Return FileDialog("sig20hz.dtb")(f)
                         If s.DataGridView1.RowCount > 0 AndAlso Not processing Then
                             processing = True
                             f.BeginInvoke(Sub() s.ToolStripButtonProcess.PerformClick())
                         End If
                         Return True
                     End Function)
        Ui.Pump(300)
    End Sub

    ' Advanced Parameters on: the signature recorded 100 away with a load of 10, decay rate 1, no confinement or velocity.
    Private Sub UseAdvancedParameters()
        Ui.Answering(Sub() Main.RRBABWAdvanced.PerformClick(),
                     Function(f)
                         Dim p = TryCast(f, AdvancedParameters)
                         If p IsNot Nothing Then
                             p.CheckBoxUseAdvanced.Checked = True
                             p.TextBoxLoad.Text = "10" : p.TextBoxDecayRate.Text = "1"
                             p.TextBoxConfinement.Text = "0" : p.TextBoxVelocity.Text = "0"
                             p.DataGridViewSignatures.Rows(0).Cells(3).Value = 100
                             p.OK_Button.PerformClick()
                         End If
                         Return p IsNot Nothing
                     End Function)
    End Sub

    ' Fills the Evaluate Delays window for one row of two holes, hole delays From To Step, and
    ' presses Accept once the caller's dialog handler has returned.
    Private Sub AcceptDelays(d As EvaluateDelays, From As Integer, [To] As Integer, [Step] As Integer)
        d.TextBoxRows.Text = "1" : d.TextBoxDecks.Text = "0"
        d.ButtonApply.PerformClick()
        d.DataGridView1.Rows(0).Cells(1).Value = 2
        d.TextBoxStartHoleDelay.Text = From : d.TextBoxEndHoleDelay.Text = [To] : d.TextBoxHoleResolution.Text = [Step]
        d.RadioButtonValues.Checked = True
        d.BeginInvoke(Sub() d.ButtonAccept.PerformClick())
    End Sub

    ' One row of two holes, hole delays From To Step; returns the results window.
    Private Function EvaluateDelays(From As Integer, [To] As Integer, [Step] As Integer) As ShowSimulations
        Dim accepted = False
        Ui.Answering(Sub() Main.RRBEvaluateDelays.PerformClick(),
                     Function(f)
                         Dim d = TryCast(f, EvaluateDelays)
                         If d Is Nothing Then Return False
                         If Not accepted Then
                             accepted = True
                             AcceptDelays(d, From, [To], [Step])
                         ElseIf Application.OpenForms.OfType(Of ShowSimulations).Any() Then
                             d.ButtonCancel.PerformClick()   ' the user closes the tool window
                         End If
                         Return True
                     End Function)
        Dim results = Activated(Of ShowSimulations)()
        Ui.Pump(1000)
        Return results
    End Function

    ' Import Timing through the ribbon: browse to timing.csv, keep the column roles offered, import.
    Private Sub ImportTimingFile()
        Dim importing = False
        Ui.Answering(Sub() Main.RRBImportTiming.PerformClick(),
                     Function(f)
                         Dim t = TryCast(f, ImportTiming)
                         If t Is Nothing Then Return FileDialog(Folder & "timing.csv")(f)
                         If importing Then Return True
                         importing = True
                         f.BeginInvoke(Sub()
                                           t.ButtonBrowse.PerformClick()
                                           t.ButtonImport.PerformClick()
                                       End Sub)
                         Return True
                     End Function)
        Activated(Of Dynamic_Simulation)()
        WaitForSimulation()
    End Sub

    ' Types the file name into Mono's file dialog and opens / saves it.
    Private Function FileDialog(name As String) As Func(Of Form, Boolean)
        Return Function(f)
                   If f.GetType().Name <> "DialogForm" Then Return False
                   Controls(f).OfType(Of ComboBox)().ElementAt(1).Text = name   ' the File name box
                   f.AcceptButton.PerformClick()
                   Return True
               End Function
    End Function

    Private Iterator Function Controls(c As Control) As IEnumerable(Of Control)
        For Each k As Control In c.Controls
            Yield k
            For Each j In Controls(k) : Yield j : Next
        Next
    End Function

    Private Function Activated(Of T As Form)() As T
        Ui.Pump(300)
        Return Application.OpenForms.OfType(Of T)().Single()
    End Function

    Private Sub WaitForSimulation()
        Dim sim = Application.OpenForms.OfType(Of Dynamic_Simulation)().Single()
        Dim until = Date.Now.AddSeconds(30)
        Do
            Ui.Pump(200)
        Loop While (sim.Timer1.Enabled OrElse sim.BackgroundWorker1.IsBusy OrElse sim.PictureBox1.Image Is Nothing) AndAlso Date.Now < until
    End Sub

    Private Sub CloseAll()
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) TypeOf x Is ShowSimulations OrElse TypeOf x Is Dynamic_Simulation OrElse TypeOf x Is ShowSignatures).ToList()
            f.Close()
        Next
        Ui.Pump(100)
    End Sub

    <Fact>
    Public Sub AnimationAddsEveryHoleFiredAtTheChosenTime()
        ' timing.csv with a third hole fired together with the second, 50 ms after the first: at
        ' 50 ms the three copies add in phase (51 samples, one cycle) to 3 times the signature.
        File.AppendAllText(Folder & "timing.csv", "100,100,20,150,0" & vbLf)
        Try
            SelectSignature()
            ImportTimingFile()
            Dim sim = Application.OpenForms.OfType(Of Dynamic_Simulation)().Single()
            Dim amplitude(,) As Single = Nothing
            Ui.Answering(Sub() sim.ToolStripButtonAnimate.PerformClick(), Function(f)
                                                                            Dim shown = CType(f, Animation)
                                                                            shown.NumericUpDownTiming.Value = 50
                                                                            amplitude = GetType(Animation).GetField("MySimulationAmplitude", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(shown)
                                                                            shown.ButtonClose.PerformClick()
                                                                            Return True
                                                                        End Function)
            Assert.InRange(amplitude(0, 0), 2.8, 3.2)
            Assert.InRange(amplitude(0, 1), 1.4, 1.6)
        Finally
            CloseAll()
        End Try
    End Sub

End Class
