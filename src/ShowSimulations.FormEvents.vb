' Event handlers for the simulation results window. On load, the window reads print margins from
' settings and fills the curves dropdown from an XML file. It then names one tab per signature
' path and takes over the shared Simulation arrays into its own working arrays before erasing
' them. The first activation after a load starts the timer. Printing works out the printable area
' and hands the page to the printer for the current display mode. Closing resets the shared arrays
' to one-element zero arrays and saves settings.
Imports System
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports Telerik.WinControls.UI

Partial Public Class ShowSimulations
    Inherits System.Windows.Forms.Form

    Private Sub ShowSimulations_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' With origin at the margins, the print routines draw relative to the top-left margin
        ' corner, so they can work within PrintAreaWidth and PrintAreaHeight.
        docToPrint.OriginAtMargins = True
        ' Activated fires each time the window regains focus, and Load sets FormLoaded to False,
        ' so the timer is started only on the first activation after each load.
        If FormLoaded = True Then
            Exit Sub
        End If
        FormLoaded = True
        Timer1.Interval = 500
        Timer1.Enabled = True
    End Sub
    ''' <summary>
    ''' After closing, the shared result arrays hold one zero element each rather than the previous
    ''' simulation's data.
    ''' </summary>
    Private Sub ShowSimulations_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Simulation = {{{{0}}}}
        SimulationAmplitude = {{{0}}}
        SimulationPeakAmplitude = {{0}}
        SimulationPeakHL = {{0}}
        SimulationMaximum = {0}
        SimulationMaxHL = {0}
        SimulationVS = {{0}}
        SimulationVSHz = {{0}}
        SimulationVSHL = {{0}}
        My.Settings.Save()
    End Sub
    Private Sub ShowSimulations_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\SDAV10.chm"
        FormLoaded = False
        GraphsDone = False
        ValuesDone = False
        ColorsDone = False
        Label3D.Visible = False
        Panel3d.SendToBack()
        With Me.docToPrint.DefaultPageSettings
            .Margins.Left = My.Settings.SignatureMarginLeft
            .Margins.Right = My.Settings.SignatureMarginRight
            .Margins.Bottom = My.Settings.SignatureMarginBottom
            .Margins.Top = My.Settings.SignatureMarginTop
            .Landscape = My.Settings.SignatureLandscape

        End With

        Dim LocalRows() As DataRow
        ToolStripButtonCurves.DropDownItems.Clear()
        Dim MyData As New Curves
        Try
            MyData.Clear()
            MyData.ReadXml("VFCurves.xml")
            ' Titles rows are sorted by the Index column, and column 1 of each row becomes a
            ' dropdown item's text. Any failure reading the file is caught, so the dropdown keeps
            ' whatever items were added before the failure.
            LocalRows = MyData.Titles.Select(Nothing, "Index ASC", DataViewRowState.CurrentRows)
            If LocalRows.Length > 0 Then
                For Each R As DataRow In LocalRows
                    ToolStripButtonCurves.DropDownItems.Add(CStr(R(1)), Nothing)
                Next
            End If
        Catch ex As Exception
        End Try
        '
        ' Find out how many seismographs are in this test
        '
        For I As Integer = 0 To UBound(SignaturePath)
            ' Each tab is titled with only the file name, so a path ending in sig1.dat on the
            ' first tab gives "Signature 1 - sig1.dat". The loop expects at least as many tab
            ' pages as signature paths.
            Me.TabControl1.TabPages.Item(I).Text = "Signature " & CStr(1 + I) & " - " & My.Computer.FileSystem.GetName(publicEvents.SignaturePath(I))
        Next
        ReDim MyGraphImage(UBound(SignaturePath))
        ReDim MyValuesImage(UBound(SignaturePath))
        ReDim MyColorsImage(UBound(SignaturePath))
        ' These are upper bounds, not counts: a Timing array of 10 elements gives DataPoints 9.
        ' WavePoints is read from Simulation's fourth dimension, so it must be read before
        ' Simulation is erased.
        DataPoints = UBound(Timing)
        WavePoints = UBound(Simulation, 4)
        ReDim HoleDelays(DataPoints)
        ' Each assignment makes the working array refer to the shared array.
        HoleDelays = publicEvents.SimulationHoleDelays
        ReDim RowDelays(DataPoints)
        RowDelays = publicEvents.SimulationRowDelays
        ReDim DeckDelays(DataPoints)
        DeckDelays = publicEvents.SimulationDeckDelays
        ReDim PeakAmplitude(UBound(SignaturePath), DataPoints)
        PeakAmplitude = SimulationPeakAmplitude
        ReDim Amplitude(UBound(SignaturePath), DataPoints, 2)
        Amplitude = SimulationAmplitude
        ReDim VS(UBound(SignaturePath), DataPoints)
        VS = SimulationVS
        ReDim FFTHz(UBound(SignaturePath), DataPoints, 2)
        FFTHz = SimulationFFTHz
        ReDim FFTAmplitude(UBound(SignaturePath), DataPoints)
        FFTAmplitude = SimulationFFTAmplitude
        ReDim VSHz(UBound(SignaturePath), DataPoints)
        VSHz = SimulationVSHz
        ReDim HL(UBound(SignaturePath), DataPoints, 2)
        HL = SimulationHL
        ReDim VSHL(UBound(SignaturePath), DataPoints)
        VSHL = SimulationVSHL
        ReDim Waveform(UBound(SignaturePath), DataPoints, 2, WavePoints)
        Waveform = publicEvents.Simulation
        ReDim Frequency(UBound(SignaturePath), DataPoints, 2, WavePoints)
        Frequency = SimulationFFT
        ReDim WaveformMaximum(UBound(SignaturePath))
        WaveformMaximum = SimulationMaximum
        ReDim MaxHL(UBound(SignaturePath))
        MaxHL = SimulationMaxHL
        ' Erase sets the shared variables to Nothing, so the working arrays are left as the only
        ' references to the simulation data.
        Erase SimulationHoleDelays
        Erase SimulationRowDelays
        Erase SimulationDeckDelays
        Erase SimulationPeakAmplitude
        Erase SimulationAmplitude
        Erase SimulationVS
        Erase SimulationFFTHz
        Erase SimulationFFTAmplitude
        Erase SimulationVSHz
        Erase SimulationHL
        Erase SimulationVSHL
        Erase Simulation
        Erase SimulationFFT
        Erase SimulationMaximum
        Erase SimulationMaxHL

        DataGridViewFilter.Rows.Clear()
        ResetFilter()

    End Sub
    Private Sub doctoprint_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles docToPrint.PrintPage
        With Me.docToPrint.DefaultPageSettings
            ' PaperSize gives portrait dimensions, so landscape swaps them. For 850 by 1100 paper
            ' with margins of 100, the landscape width is 1100-200=900 and the height is
            ' 850-200=650.
            If Not .Landscape Then
                PrintAreaHeight = .PaperSize.Height - .Margins.Top - .Margins.Bottom
                PrintAreaWidth = .PaperSize.Width - .Margins.Left - .Margins.Right
            Else
                PrintAreaWidth = .PaperSize.Height - .Margins.Left - .Margins.Right
                PrintAreaHeight = .PaperSize.Width - .Margins.Top - .Margins.Bottom
            End If
        End With
        ' A display setting outside 0 to 3 draws nothing on the page.
        Select Case My.Settings.SimulationResultsDisplay
            Case 0
                PrintValues(e)
            Case 1
                PrintGraphs(e)
            Case 2
                PrintColors(e)
            Case 3
                Print3DGraphs(e)
        End Select
    End Sub
End Class
