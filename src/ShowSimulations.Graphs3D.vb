' Builds six 3D surface charts for the selected simulation: peak velocity on the left and peak
' frequency on the right, with one row each for the radial, vertical and transverse components.
' Each chart is built the same way. The shared hotspots array is filled with one tooltip list per
' hole delay value, and ThreeDIndex is set to the component. A SeriesFactory then samples the
' hole-delay by row-delay grid through a value callback, and the chart control is configured,
' parented to the current simulation's tab and shown. Tooltip values are read from Amplitude and
' FFTHz by a running point index that walks the same grid in hole-major order.
Option Explicit On
Imports Telerik.WinChart
Imports Telerik.WinControls
Imports System.Drawing.Printing
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.Data
Imports Telerik.WinControls.Export
Imports Telerik.WinControls.Styles
Imports Super2d3dGraphLibrary
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic.Compatibility

Partial Public Class ShowSimulations
    Inherits System.Windows.Forms.Form

#Region "3D Printing"

#Region "3D Graphs"
    ''' <summary>
    ''' Lays the charts out as a two-column, three-row grid on the tab page of SimulationIndex. The
    ''' wait cursor stays up until all six charts have been refreshed.
    ''' </summary>
    Public Sub Print3D()
        Cursor = Cursors.WaitCursor
        Dim sf As New SeriesFactory
        Dim Index As Integer
        Dim RowIndex As Integer
        Dim HoleIndex As Integer
        Dim PointIndex As Integer

        ' ThreeDIndex is set before each AddPoints call, so it always holds the component number
        ' (0, 1 or 2) that matches the third index used for that chart's tooltips.
        ThreeDIndex = 0
        ' This first pass only counts hole delay steps, leaving Index at count minus one. For
        ' example, a start of 0, an end of 100 and a step of 25 visit 0, 25, 50, 75 and 100, so
        ' Index ends at 4. The resolution settings must be nonzero, or the For loop never ends.
        Index = -1
        PointIndex = 0
        For HoleIndex = My.Settings.SignatureHoleDelayStart To My.Settings.SignatureHoleDelayEnd Step My.Settings.SignatureHoleDelayResolution
            Index += 1
        Next
        ' Makes one slot per hole delay value. If the start is past the end, Index stays -1 and
        ' ReDim gives a zero-length array.
        ReDim hotspots(Index)
        Index = -1
        ' The outer loop runs over hole delays and the inner loop over row delays. The resulting
        ' tooltip layout is hotspots(holeStep)(rowStep).
        For HoleIndex = My.Settings.SignatureHoleDelayStart To My.Settings.SignatureHoleDelayEnd Step My.Settings.SignatureHoleDelayResolution
            Index += 1
            hotspots(Index) = New System.Collections.ArrayList
            For RowIndex = My.Settings.SignatureRowDelayStart To My.Settings.SignatureRowDelayEnd Step My.Settings.SignatureRowDelayResolution
                ' PointIndex is incremented before use, so the first grid point reads index 1, and
                ' it runs hole-major. With 3 row values, hole step 1 and row step 2 give
                ' PointIndex = 1 * 3 + 2 + 1 = 6.
                PointIndex += 1
                ' Velocity tooltips show two decimals. The frequency charts further down use one.
                hotspots(Index).Add("Hole Delay = " & HoleIndex & ", Row Delay = " & RowIndex & ", Value = " & Format(Amplitude(SimulationIndex, PointIndex, 0), "0.00"))
            Next
        Next
        ' AddPoints receives the same start, end and resolution settings as the tooltip loops, so
        ' the sampled surface and the tooltip lists cover the same grid.
        sf.AddPoints(My.Settings.SignatureHoleDelayStart, My.Settings.SignatureHoleDelayEnd, My.Settings.SignatureHoleDelayResolution, My.Settings.SignatureRowDelayStart, My.Settings.SignatureRowDelayEnd, My.Settings.SignatureRowDelayResolution, AddressOf _3DValues)
        With Super2d3dGraphRV
            .LicenseeIdentifier = "YOUR-LICENSEE-ID"
            .Style = Super2d3dGraphLibrary.STYLE2D3D.SURFACE
            .BorderStyle = BorderStyle.None
            .BorderColor = Color.White
            ' The chart moves onto the tab page of the current simulation, while its size and
            ' position are measured from TabPage1.
            .Parent = TabControl1.TabPages(SimulationIndex)
            .Location = New System.Drawing.Point(0, 0)
            ' The / operator yields a Double, which is converted to whole pixels. A 1000 by 600
            ' page gives each chart 500 by 200.
            .Width = TabPage1.Width / 2
            .Height = TabPage1.Height / 3
            .Title = "3D Radial Peak Velocity Graph"
            ' The vertical axis is fixed from 0 to this simulation's waveform maximum. All three
            ' velocity charts therefore share one scale and can be compared directly.
            .YAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.CUSTOM_RANGE
            .YAxisScaleMinimum = 0
            .YAxisScaleMaximum = WaveformMaximum(SimulationIndex)
            .XAxisNumericFormat = "0"
            .ZAxisNumericFormat = "0"
            .MarginLeft = 30
            .MarginRight = 30
            .MarginTop = 10
            .MarginBottom = 10
            ' The chart is handed the array object that hotspots refers to at this point. The
            ' ReDim before each later chart allocates a new array, so this chart keeps its own
            ' tooltips.
            .HotSpotTooltips = hotspots
            .HotSpotOutlineEnabled = True
            ' The series is applied after all properties are set, and RefreshChart then redraws
            ' with the new data and settings.
            sf.ApplyTo(Super2d3dGraphRV)
            .RefreshChart()
            .BringToFront()
            .Visible = True
        End With

        ' The vertical velocity chart repeats the radial steps using component 1 of Amplitude and
        ' its own SeriesFactory.
        sfv = New SeriesFactory
        ThreeDIndex = 1
        ' Index still holds the last hole step from the previous loop, which is the same count
        ' minus one, so the new array has the same length.
        ReDim hotspots(Index)
        Index = -1
        PointIndex = 0
        For HoleIndex = My.Settings.SignatureHoleDelayStart To My.Settings.SignatureHoleDelayEnd Step My.Settings.SignatureHoleDelayResolution
            Index += 1
            hotspots(Index) = New System.Collections.ArrayList
            For RowIndex = My.Settings.SignatureRowDelayStart To My.Settings.SignatureRowDelayEnd Step My.Settings.SignatureRowDelayResolution
                PointIndex += 1
                hotspots(Index).Add("Hole Delay = " & HoleIndex & ", Row Delay = " & RowIndex & ", Value = " & Format(Amplitude(SimulationIndex, PointIndex, 1), "0.00"))
            Next
        Next
        sfv.AddPoints(My.Settings.SignatureHoleDelayStart, My.Settings.SignatureHoleDelayEnd, My.Settings.SignatureHoleDelayResolution, My.Settings.SignatureRowDelayStart, My.Settings.SignatureRowDelayEnd, My.Settings.SignatureRowDelayResolution, AddressOf _3DValues)
        With Super2d3dGraphVV
            .LicenseeIdentifier = "YOUR-LICENSEE-ID"
            .Style = Super2d3dGraphLibrary.STYLE2D3D.SURFACE
            .BorderStyle = BorderStyle.None
            .BorderColor = Color.White
            .Parent = TabControl1.TabPages(SimulationIndex)
            ' Second row: the top edge is one third of the page height, 200 for a 600-pixel page.
            .Location = New System.Drawing.Point(0, TabPage1.Height / 3)
            .Width = TabPage1.Width / 2
            .Height = TabPage1.Height / 3
            .Title = "3D Vertical Peak Velocity Graph"
            .YAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.CUSTOM_RANGE
            .YAxisScaleMinimum = 0
            .YAxisScaleMaximum = WaveformMaximum(SimulationIndex)
            .XAxisNumericFormat = "0"
            .ZAxisNumericFormat = "0"
            .MarginLeft = 30
            .MarginRight = 30
            .MarginTop = 10
            .MarginBottom = 10
            .HotSpotTooltips = hotspots
            .HotSpotOutlineEnabled = True
            sfv.ApplyTo(Super2d3dGraphVV)
            .RefreshChart()
            .BringToFront()
            .Visible = True
        End With

        ' The transverse velocity chart uses component 2 and fills the bottom-left cell.
        sft = New SeriesFactory
        ThreeDIndex = 2
        ReDim hotspots(Index)
        Index = -1
        PointIndex = 0
        For HoleIndex = My.Settings.SignatureHoleDelayStart To My.Settings.SignatureHoleDelayEnd Step My.Settings.SignatureHoleDelayResolution
            Index += 1
            hotspots(Index) = New System.Collections.ArrayList
            For RowIndex = My.Settings.SignatureRowDelayStart To My.Settings.SignatureRowDelayEnd Step My.Settings.SignatureRowDelayResolution
                PointIndex += 1
                hotspots(Index).Add("Hole Delay = " & HoleIndex & ", Row Delay = " & RowIndex & ", Value = " & Format(Amplitude(SimulationIndex, PointIndex, 2), "0.00"))
            Next
        Next
        sft.AddPoints(My.Settings.SignatureHoleDelayStart, My.Settings.SignatureHoleDelayEnd, My.Settings.SignatureHoleDelayResolution, My.Settings.SignatureRowDelayStart, My.Settings.SignatureRowDelayEnd, My.Settings.SignatureRowDelayResolution, AddressOf _3DValues)
        With Super2d3dGraphTV
            .LicenseeIdentifier = "YOUR-LICENSEE-ID"
            .Style = Super2d3dGraphLibrary.STYLE2D3D.SURFACE
            .BorderStyle = BorderStyle.None
            .BorderColor = Color.White
            .Parent = TabControl1.TabPages(SimulationIndex)
            ' Third row: 2 * 600 / 3 puts the top edge at 400 for a 600-pixel page.
            .Location = New System.Drawing.Point(0, 2 * TabPage1.Height / 3)
            .Width = TabPage1.Width / 2
            .Height = TabPage1.Height / 3
            .Title = "3D Transverse Peak Velocity Graph"
            .YAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.CUSTOM_RANGE
            .YAxisScaleMinimum = 0
            .YAxisScaleMaximum = WaveformMaximum(SimulationIndex)
            .XAxisNumericFormat = "0"
            .ZAxisNumericFormat = "0"
            .MarginLeft = 30
            .MarginRight = 30
            .MarginTop = 10
            .MarginBottom = 10
            .HotSpotTooltips = hotspots
            .HotSpotOutlineEnabled = True
            sft.ApplyTo(Super2d3dGraphTV)
            .RefreshChart()
            .BringToFront()
            .Visible = True
        End With

        ' The frequency charts start again at component 0 and take their values from FFTHz through
        ' the _3DFValues callback.
        ThreeDIndex = 0
        sfrf = New SeriesFactory
        ReDim hotspots(Index)
        Index = -1
        PointIndex = 0
        For HoleIndex = My.Settings.SignatureHoleDelayStart To My.Settings.SignatureHoleDelayEnd Step My.Settings.SignatureHoleDelayResolution
            Index += 1
            hotspots(Index) = New System.Collections.ArrayList
            For RowIndex = My.Settings.SignatureRowDelayStart To My.Settings.SignatureRowDelayEnd Step My.Settings.SignatureRowDelayResolution
                PointIndex += 1
                ' Frequency tooltips use one decimal place and the same hole-major point numbering
                ' as the velocity charts.
                hotspots(Index).Add("Hole Delay = " & HoleIndex & ", Row Delay = " & RowIndex & ", Value = " & Format(FFTHz(SimulationIndex, PointIndex, 0), "0.0"))
            Next
        Next
        sfrf.AddPoints(My.Settings.SignatureHoleDelayStart, My.Settings.SignatureHoleDelayEnd, My.Settings.SignatureHoleDelayResolution, My.Settings.SignatureRowDelayStart, My.Settings.SignatureRowDelayEnd, My.Settings.SignatureRowDelayResolution, AddressOf _3DFValues)
        With Super2d3dGraphRF
            .LicenseeIdentifier = "YOUR-LICENSEE-ID"
            .Style = Super2d3dGraphLibrary.STYLE2D3D.SURFACE
            .BorderStyle = BorderStyle.None
            .BorderColor = Color.White
            .Parent = TabControl1.TabPages(SimulationIndex)
            ' The right column starts at half the page width, 500 for a 1000-pixel page.
            .Location = New System.Drawing.Point(TabPage1.Width / 2, 0)
            .Width = TabPage1.Width / 2
            .Height = TabPage1.Height / 3
            .Title = "3D Radial Peak Frequency Graph"
            .YAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.CUSTOM_RANGE
            .YAxisScaleMinimum = 0
            ' Frequency axes run from 0 to the ABWFilterEnd setting rather than to a
            ' per-simulation maximum, so all three frequency charts share that scale.
            .YAxisScaleMaximum = My.Settings.ABWFilterEnd
            .XAxisNumericFormat = "0"
            ' Only the frequency charts set a whole-number format for the vertical axis.
            .YAxisNumericFormat = "0"
            .ZAxisNumericFormat = "0"
            .MarginLeft = 30
            .MarginRight = 30
            .MarginTop = 10
            .MarginBottom = 10
            .HotSpotTooltips = hotspots
            .HotSpotOutlineEnabled = True
            sfrf.ApplyTo(Super2d3dGraphRF)
            .RefreshChart()
            .BringToFront()
            .Visible = True
        End With

        ' The vertical frequency chart uses component 1 of FFTHz and sits in the middle-right
        ' cell.
        sfvf = New SeriesFactory
        ThreeDIndex = 1
        ReDim hotspots(Index)
        Index = -1
        PointIndex = 0
        For HoleIndex = My.Settings.SignatureHoleDelayStart To My.Settings.SignatureHoleDelayEnd Step My.Settings.SignatureHoleDelayResolution
            Index += 1
            hotspots(Index) = New System.Collections.ArrayList
            For RowIndex = My.Settings.SignatureRowDelayStart To My.Settings.SignatureRowDelayEnd Step My.Settings.SignatureRowDelayResolution
                PointIndex += 1
                hotspots(Index).Add("Hole Delay = " & HoleIndex & ", Row Delay = " & RowIndex & ", Value = " & Format(FFTHz(SimulationIndex, PointIndex, 1), "0.0"))
            Next
        Next
        sfvf.AddPoints(My.Settings.SignatureHoleDelayStart, My.Settings.SignatureHoleDelayEnd, My.Settings.SignatureHoleDelayResolution, My.Settings.SignatureRowDelayStart, My.Settings.SignatureRowDelayEnd, My.Settings.SignatureRowDelayResolution, AddressOf _3DFValues)
        With Super2d3dGraphVF
            .LicenseeIdentifier = "YOUR-LICENSEE-ID"
            .Style = Super2d3dGraphLibrary.STYLE2D3D.SURFACE
            .BorderStyle = BorderStyle.None
            .BorderColor = Color.White
            .Parent = TabControl1.TabPages(SimulationIndex)
            .Location = New System.Drawing.Point(TabPage1.Width / 2, TabPage1.Height / 3)
            .Width = TabPage1.Width / 2
            .Height = TabPage1.Height / 3
            .Title = "3D Vertical Peak Frequency Graph"
            .YAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.CUSTOM_RANGE
            .YAxisScaleMinimum = 0
            .YAxisScaleMaximum = My.Settings.ABWFilterEnd
            .XAxisNumericFormat = "0"
            .YAxisNumericFormat = "0"
            .ZAxisNumericFormat = "0"
            .MarginLeft = 30
            .MarginRight = 30
            .MarginTop = 10
            .MarginBottom = 10
            .HotSpotTooltips = hotspots
            .HotSpotOutlineEnabled = True
            sfvf.ApplyTo(Super2d3dGraphVF)
            .RefreshChart()
            .BringToFront()
            .Visible = True
        End With

        ' The transverse frequency chart uses component 2 of FFTHz and fills the bottom-right
        ' cell.
        sftf = New SeriesFactory
        ThreeDIndex = 2
        ReDim hotspots(Index)
        Index = -1
        PointIndex = 0
        For HoleIndex = My.Settings.SignatureHoleDelayStart To My.Settings.SignatureHoleDelayEnd Step My.Settings.SignatureHoleDelayResolution
            Index += 1
            hotspots(Index) = New System.Collections.ArrayList
            For RowIndex = My.Settings.SignatureRowDelayStart To My.Settings.SignatureRowDelayEnd Step My.Settings.SignatureRowDelayResolution
                PointIndex += 1
                hotspots(Index).Add("Hole Delay = " & HoleIndex & ", Row Delay = " & RowIndex & ", Value = " & Format(FFTHz(SimulationIndex, PointIndex, 2), "0.0"))
            Next
        Next
        sftf.AddPoints(My.Settings.SignatureHoleDelayStart, My.Settings.SignatureHoleDelayEnd, My.Settings.SignatureHoleDelayResolution, My.Settings.SignatureRowDelayStart, My.Settings.SignatureRowDelayEnd, My.Settings.SignatureRowDelayResolution, AddressOf _3DFValues)
        With Super2d3dGraphTF
            .LicenseeIdentifier = "YOUR-LICENSEE-ID"
            .Style = Super2d3dGraphLibrary.STYLE2D3D.SURFACE
            .BorderStyle = BorderStyle.None
            .BorderColor = Color.White
            .Parent = TabControl1.TabPages(SimulationIndex)
            .Location = New System.Drawing.Point(TabPage1.Width / 2, 2 * TabPage1.Height / 3)
            .Width = TabPage1.Width / 2
            .Height = TabPage1.Height / 3
            .Title = "3D Transverse Peak Frequency Graph"
            .YAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.CUSTOM_RANGE
            .YAxisScaleMinimum = 0
            .YAxisScaleMaximum = My.Settings.ABWFilterEnd
            .XAxisNumericFormat = "0"
            .YAxisNumericFormat = "0"
            .ZAxisNumericFormat = "0"
            .MarginLeft = 30
            .MarginRight = 30
            .MarginTop = 10
            .MarginBottom = 10
            .HotSpotTooltips = hotspots
            .HotSpotOutlineEnabled = True
            sftf.ApplyTo(Super2d3dGraphTF)
            .RefreshChart()
            .BringToFront()
            .Visible = True
        End With

        ' The cursor is restored only after all six charts have been built and refreshed.
        Label3D.Visible = True
        Cursor = Cursors.Default
        ' The three data grids are hidden so that only the 3D view stays visible.
        DataGridViewValues.Visible = False
        DataGridViewGraphs.Visible = False
        DataGridViewColors.Visible = False
        ' Panel3d is brought forward first and the six charts after it. Each BringToFront call
        ' puts its control on top, so the charts end up above the panel.
        Panel3d.BringToFront()
        Super2d3dGraphRV.BringToFront()
        Super2d3dGraphVV.BringToFront()
        Super2d3dGraphTV.BringToFront()
        Super2d3dGraphRF.BringToFront()
        Super2d3dGraphVF.BringToFront()
        Super2d3dGraphTF.BringToFront()
    End Sub

#End Region

#End Region

End Class
