' Builds the colour-coded analysis grid for the simulations and handles the results toolbar:
' switching the display mode, printing, page setup, saving grid values to text and enlarging 3D
' graphs. DoColors loads rows into the first table of ABWValues, shows them through
' ValuesBindingSource and tints each cell with GetColor, GetHzColor or GetHLColor. All three
' colour functions scale against the simulation at SimulationIndex.
' My.Settings.SimulationResultsDisplay holds the mode (0 values, 1 graphs, 2 colours, 3 3D). The
' menu items set it and call DoAnalysis, and tab changes dispatch on it. Print and preview reset
' the shared paging counters before handing docToPrint to a dialog.
Imports Microsoft.Office.Interop
Imports System.Drawing.Printing

Partial Public Class ShowSimulations
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Grid that DoColors binds to ValuesBindingSource and keeps hidden while it fills and colours
    ''' the cells.
    ''' </summary>
    Public WithEvents DataGridViewColors As System.Windows.Forms.DataGridView

    ''' <summary>
    ''' Fills the values table once for every signature, then binds, formats and colours the grid,
    ''' and finally closes the progress dialog.
    ''' </summary>
    Private Sub DoColors()
        Dim Data() As Object
        Dim PercentDone As Integer
        Dim column As DataGridViewColumn

        ' GetColor and GetHLColor divide by WaveformMaximum(SimulationIndex) and
        ' MaxHL(SimulationIndex), so all colouring here is scaled to the first simulation.
        SimulationIndex = 0
        ' Fill the Values datagridview for each FFT value
        For Sim As Integer = 0 To UBound(SignaturePath)
            DataGridViewColors.Visible = False
            DataGridViewColors.ColumnHeadersDefaultCellStyle.Font = My.Settings.SignatureFont
            DataGridViewColors.DefaultCellStyle.Font = My.Settings.SignatureFont
            ProgressDialog.Label1.Text = "Generating Analysis Colors - " & My.Computer.FileSystem.GetName(SignaturePath(Sim))
            ' When ValuesDone is True the table already holds its rows, and each pass only resets
            ' the fonts and the progress label.
            If ValuesDone = False Then
                Counter = 0
                ' Hole runs from 0 to DataPoints inclusive, so each simulation visits DataPoints +
                ' 1 holes.
                For Hole As Integer = 0 To DataPoints
                    Counter += 1
                    ' update the progress bar
                    PercentDone = (CSng(Counter) / CSng((UBound(SignaturePath) + 1) * DataPoints + 1)) * 100
                    ProgressDialog.ProgressBar1.Value = PercentDone
                    ' Lets the progress dialog repaint during the long loop.
                    My.Application.DoEvents()
                    ' Only holes with a positive FFT amplitude get a row; zero or negative
                    ' amplitudes add nothing.
                    If FFTAmplitude(Sim, Hole) > 0 Then
                        ' The 18 slots follow the table's column order: simulation number, the
                        ' delay and holes-per-delay columns, the amplitude values at 5–9, then
                        ' frequency/HL pairs at 10–17. LoadDataRow updates a row whose primary key
                        ' matches, or else adds one, and True accepts the change.
                        ReDim Data(17)
                        Data(0) = Sim
                        Data(1) = HoleDelays(Hole)
                        Data(2) = RowDelays(Hole)
                        Data(3) = DeckDelays(Hole)
                        Data(4) = HolesPerDelay(Hole)
                        Data(5) = PeakAmplitude(Sim, Hole)
                        Data(6) = Amplitude(Sim, Hole, 0)
                        Data(7) = Amplitude(Sim, Hole, 1)
                        Data(8) = Amplitude(Sim, Hole, 2)
                        Data(9) = VS(Sim, Hole)
                        Data(10) = FFTHz(Sim, Hole, 0)
                        Data(11) = HL(Sim, Hole, 0)
                        Data(12) = FFTHz(Sim, Hole, 1)
                        Data(13) = HL(Sim, Hole, 1)
                        Data(14) = FFTHz(Sim, Hole, 2)
                        Data(15) = HL(Sim, Hole, 2)
                        Data(16) = VSHz(Sim, Hole)
                        Data(17) = VSHL(Sim, Hole)
                        ABWValues.Tables(0).LoadDataRow(Data, True)
                    End If
                Next
            End If
        Next
        ' Shows only rows whose Signature column is 0, in line with SimulationIndex being reset to
        ' the first simulation.
        ValuesBindingSource.Filter = "Signature = '0'"
        If FilterString.Length > 0 Then
            ' only show selected Rows and Decks
            ValuesBindingSource.Filter &= " and " & FilterString
        End If
        ' Put the values to the display DataGridView
        DataGridViewColors.DataSource = ValuesBindingSource
        ' hide the Path column
        DataGridViewColors.Columns(0).Visible = False
        ' Bit col of ShowSimFields controls grid column col + 5. For example, ShowSimFields = 5
        ' (bits 0 and 2) shows columns 5 and 7 and hides 6 and 8–17.
        For col As Integer = 0 To 12 ' hide or show columns
            If (My.Settings.ShowSimFields And 2 ^ col) Then
                DataGridViewColors.Columns(col + 5).Visible = True
            Else
                DataGridViewColors.Columns(col + 5).Visible = False
            End If
        Next
        ' Columns 5–9 use the user's units format; columns 10–17 get two decimals.
        For col As Integer = 5 To 9 ' all the units values
            DataGridViewColors.Columns(col).DefaultCellStyle.Format = My.Settings.UnitsFormat
        Next
        For col As Integer = 10 To 17 ' all the Hz values
            DataGridViewColors.Columns(col).DefaultCellStyle.Format = "0.00"
        Next
        ' Programmatic sort mode stops header clicks from sorting on their own, and NotSet keeps
        ' the fixed 55-pixel width from being overridden by autosizing.
        For Each column In DataGridViewColors.Columns
            column.SortMode = DataGridViewColumnSortMode.Programmatic
            column.Width = 55
            column.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        Next
        ' now add the analysis colors
        Counter = -1
        ' Counter tracks the displayed row index. ValuesBindingSource.Count is the filtered row
        ' count, so it matches the grid's row count.
        For row As Integer = 0 To ValuesBindingSource.Count - 1
            My.Application.DoEvents()
            Counter += 1
            ' units
            For index As Integer = 5 To 9
                ' Cells 5–9 are coloured by their share of the waveform maximum.
                DataGridViewColors.Rows(Counter).Cells(index).Style.BackColor = GetColor(CSng(DataGridViewColors.Rows(Counter).Cells(index).Value))
            Next
            ' Hz
            For index As Integer = 10 To 16 Step 2
                ' Cells 10, 12, 14 and 16 hold frequencies; the Object value is converted to
                ' Single on the call.
                DataGridViewColors.Rows(Counter).Cells(index).Style.BackColor = GetHzColor(DataGridViewColors.Rows(Counter).Cells(index).Value)
            Next
            ' Hz Limiting
            For index As Integer = 11 To 17 Step 2
                ' Cells 11, 13, 15 and 17 are coloured by their share of MaxHL.
                DataGridViewColors.Rows(Counter).Cells(index).Style.BackColor = GetHLColor(DataGridViewColors.Rows(Counter).Cells(index).Value)
            Next
        Next
        DataGridViewColors.Refresh()
        DataGridViewColors.Visible = True
        DataGridViewColors.BringToFront()
        ' Closes the progress dialog only after the grid is fully coloured and visible.
        ProgressDialog.Close()
    End Sub

    ''' <summary>
    ''' Turns the value into a percent of the current simulation's waveform maximum and returns the
    ''' first band whose threshold it falls below. The thresholds are tested in rising order.
    ''' Example: value 30 with maximum 120 gives 25%; if ColorBand1Amp is 20 and ColorBand2Amp is
    ''' 40, the result is ColorBand2. A zero maximum gives infinity or NaN, which fails every test
    ''' and lands in ColorBand6.
    ''' </summary>
    Private Function GetColor(ByVal myvalue As Single) As Object
        Dim unitspercent As Single

        unitspercent = 100 * myvalue / WaveformMaximum(SimulationIndex)
        If unitspercent < My.Settings.ColorBand1Amp Then
            Return My.Settings.ColorBand1
        ElseIf unitspercent < My.Settings.ColorBand2Amp Then
            Return My.Settings.ColorBand2
        ElseIf unitspercent < My.Settings.ColorBand3Amp Then
            Return My.Settings.ColorBand3
        ElseIf unitspercent < My.Settings.ColorBand4Amp Then
            Return My.Settings.ColorBand4
        ElseIf unitspercent < My.Settings.ColorBand5Amp Then
            Return My.Settings.ColorBand5
        Else
            Return My.Settings.ColorBand6
        End If
    End Function

    ''' <summary>
    ''' Higher frequencies map to lower band numbers. Thresholds are tested from ColorBand1Hz down,
    ''' and a value equal to a threshold falls through to the next band. Example: 35 Hz with
    ''' ColorBand1Hz = 40 and ColorBand2Hz = 30 gives ColorBand2.
    ''' </summary>
    Private Function GetHzColor(ByVal myvalue As Single) As Object
        Dim frequency As Single

        frequency = myvalue
        If frequency > My.Settings.ColorBand1Hz Then
            Return My.Settings.ColorBand1
        ElseIf frequency > My.Settings.ColorBand2Hz Then
            Return My.Settings.ColorBand2
        ElseIf frequency > My.Settings.ColorBand3Hz Then
            Return My.Settings.ColorBand3
        ElseIf frequency > My.Settings.ColorBand4Hz Then
            Return My.Settings.ColorBand4
        ElseIf frequency > My.Settings.ColorBand5Hz Then
            Return My.Settings.ColorBand5
        Else
            Return My.Settings.ColorBand6
        End If
    End Function

    ''' <summary>
    ''' Uses the HL value as a percent of the current simulation's MaxHL; larger percents map to
    ''' lower band numbers. Example: 0.9 against MaxHL 1.2 is 75%; with ColorBandHL1 = 80 and
    ''' ColorBandHL2 = 60, the result is ColorBand2.
    ''' </summary>
    Private Function GetHLColor(ByVal myvalue As Single) As Object
        Dim unitspercent As Single

        unitspercent = 100 * myvalue / MaxHL(SimulationIndex)
        If unitspercent > My.Settings.ColorBandHL1 Then
            Return My.Settings.ColorBand1
        ElseIf unitspercent > My.Settings.ColorBandHL2 Then
            Return My.Settings.ColorBand2
        ElseIf unitspercent > My.Settings.ColorBandHL3 Then
            Return My.Settings.ColorBand3
        ElseIf unitspercent > My.Settings.ColorBandHL4 Then
            Return My.Settings.ColorBand4
        ElseIf unitspercent > My.Settings.ColorBandHL5 Then
            Return My.Settings.ColorBand5
        Else
            Return My.Settings.ColorBand6
        End If
    End Function

    Private Sub ToolStripButtonPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonPreview.Click
        ' preview printing
        ' first, reset to page one
        CurrentRowIndex = 0
        ' Column 0 is skipped when paging, so printing starts at column 1; the page number
        ' restarts from zero.
        CurrentColumnIndex = 1
        PageNumber = 0
        ' Any failure while previewing is shown in a message box rather than propagated.
        Try
            PrintPreviewDialog1.Document = docToPrint
            PrintPreviewDialog1.WindowState = FormWindowState.Maximized
            PrintPreviewDialog1.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical)
        End Try
    End Sub

    ''' <summary>
    ''' Each display-mode menu item stores its mode, then enables Save and Excel only for values
    ''' (mode 0) and Colours only for colours (mode 2). DoAnalysis then redraws in the new mode.
    ''' </summary>
    Private Sub ToolStripMenuItemValues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemValues.Click
        My.Settings.SimulationResultsDisplay = 0
        ToolStripButtonSave.Enabled = True
        ToolStripButtonExcel.Enabled = True
        ToolStripButtonColors.Enabled = False
        DoAnalysis()
    End Sub

    Private Sub ToolStripMenuItemGraphs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemGraphs.Click
        My.Settings.SimulationResultsDisplay = 1
        ToolStripButtonSave.Enabled = False
        ToolStripButtonExcel.Enabled = False
        ToolStripButtonColors.Enabled = False
        DoAnalysis()
    End Sub

    ''' <summary>
    ''' Mode 2 is the only mode that enables the Colours button.
    ''' </summary>
    Private Sub ToolStripMenuItemColors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemColors.Click
        My.Settings.SimulationResultsDisplay = 2
        ToolStripButtonSave.Enabled = False
        ToolStripButtonExcel.Enabled = False
        ToolStripButtonColors.Enabled = True
        DoAnalysis()
    End Sub

    Private Sub ToolStripMenuItem3D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3D.Click
        My.Settings.SimulationResultsDisplay = 3
        ToolStripButtonSave.Enabled = False
        ToolStripButtonExcel.Enabled = False
        ToolStripButtonColors.Enabled = False
        DoAnalysis()
    End Sub

    Private Sub ToolStripButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonPrint.Click
        ' print messages 
        ' first, reset to page one
        CurrentRowIndex = 0
        ' Resets the paging state so the print run starts at page one, the same as preview.
        CurrentColumnIndex = 1
        PageNumber = 0
        PrintDialog1.Document = docToPrint
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            ' StandardPrintController prints without the default printing status dialog.
            docToPrint.PrintController = New Printing.StandardPrintController
            docToPrint.Print()
        End If
    End Sub

    ''' <summary>
    ''' For 3D graphs this only explains how to change colours. Otherwise it opens the band editor
    ''' and, in colours mode, clears ColorsDone so DoAnalysis recolours.
    ''' </summary>
    Private Sub ToolStripButtonColors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonColors.Click
        If My.Settings.SimulationResultsDisplay = 3 Then
            MsgBox("The colors of a 3D Graph can be changed by right clicking the graph and using the menu.", MsgBoxStyle.Information)
        Else
            ' allow user to modify colors and re-draw
            ColorBands.ShowDialog()
            If My.Settings.SimulationResultsDisplay = 2 Then
                ColorsDone = False
                DoAnalysis()
            End If
            ' Changing the selected tab raises SelectedIndexChanged, which reloads the current
            ' mode for the first simulation.
            Me.TabControl1.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Writes the values grid to a text file: a title line, a holes/rows/decks summary, then
    ''' comma-separated headers and formatted cell values. Column 0 is skipped throughout.
    ''' </summary>
    Private Sub ToolStripButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSave.Click
        Dim ValuesText As String
        Dim max As Integer
        Dim min As Integer

        If My.Settings.SimulationResultsDisplay = 3 Then
            MsgBox("You can save a 3D Graph as an image. Right click the graph and use the menu.", MsgBoxStyle.Information)
        Else
            With SaveFileDialog1
                .AddExtension = True
                .CheckPathExists = True
                .DefaultExt = "txt"
                .Filter = "Text File|*.txt"
                .InitialDirectory = My.Settings.SignaturePath
                .OverwritePrompt = True
                .Title = "Save Simulation Values to Text File"
            End With
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.Cursor = Cursors.WaitCursor
                ValuesText = "Simulation Values - Signature Waveform " & My.Computer.FileSystem.GetName(SignaturePath(SimulationIndex))
                ' If the grid is sorted, the sort column and direction are noted in the title.
                If DataGridViewValues.SortedColumn IsNot Nothing Then
                    ValuesText = ValuesText & " [Sorted by " & DataGridViewValues.SortedColumn.HeaderText & " " & DataGridViewValues.SortOrder.ToString & "]"
                End If
                ValuesText = ValuesText & vbNewLine
                ' min starts at 999 and max at 0, so they report true extremes while every
                ' holes-per-row count lies between 0 and 999.
                min = 999
                max = 0
                For pr As Integer = 0 To SignatureHolesperRow.GetUpperBound(0)
                    min = Math.Min(min, SignatureHolesperRow(pr))
                    max = Math.Max(max, SignatureHolesperRow(pr))
                Next
                ' Example: row counts {10, 12, 10} give "10 to 12", while equal counts give a
                ' single number.
                If min = max Then
                    ValuesText = ValuesText & "Holes per Row: " & min & ", Rows: " & My.Settings.SignatureRows & ", Decks: " & My.Settings.SignatureDecks & vbNewLine & vbNewLine
                Else
                    ValuesText = ValuesText & "Holes per Row: " & min & " to " & max & ", Rows: " & My.Settings.SignatureRows & ", Decks: " & My.Settings.SignatureDecks & vbNewLine & vbNewLine
                End If
                ' Do headers
                For col As Integer = 1 To DataGridViewValues.ColumnCount - 1
                    If col <> DataGridViewValues.ColumnCount - 1 Then
                        ValuesText &= DataGridViewValues.Columns(col).HeaderText & ", "
                    Else
                        ValuesText &= DataGridViewValues.Columns(col).HeaderText & vbNewLine
                    End If
                Next
                For Row As Integer = 0 To DataGridViewValues.RowCount - 1
                    For col As Integer = 1 To DataGridViewValues.ColumnCount - 1
                        If col <> DataGridViewValues.ColumnCount - 1 Then
                            ' The last column ends the line with vbNewLine instead of a comma.
                            ValuesText += DataGridViewValues.Rows(Row).Cells(col).FormattedValue + ", "
                        Else
                            ValuesText += DataGridViewValues.Rows(Row).Cells(col).FormattedValue + vbNewLine
                        End If
                    Next
                Next
                ' False overwrites any existing file instead of appending.
                My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, ValuesText, False)
                Me.Cursor = Cursors.Default
            End If
        End If
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' A tab past the last signature reverts to the current simulation. That change raises this
        ' event again and takes the other branch.
        If TabControl1.SelectedIndex > UBound(SignaturePath) Then
            TabControl1.SelectedIndex = SimulationIndex
        Else
            ' SimulationIndex also sets the scale that GetColor and GetHLColor use.
            SimulationIndex = TabControl1.SelectedIndex
            ' one of the tabs was clicked
            If My.Settings.SimulationResultsDisplay = 3 Then
                Print3D()           ' Displaying 3D Graphs
            ElseIf My.Settings.SimulationResultsDisplay = 2 Then
                GetColors()         ' Displaying analysis colors
            ElseIf My.Settings.SimulationResultsDisplay = 1 Then
                GetGraphs()         ' Displaying Graphs of all sensors
            ElseIf My.Settings.SimulationResultsDisplay = 0 Then
                GetValues()         ' Displaying numeric values
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles DoubleClick. The first double-click enlarges this graph to fill TabPage1 and records
    ''' its name in Which3D. The next double-click on any of the six graphs clears the shared
    ''' Show3DLarge flag and calls Print3D to lay them out again.
    ''' </summary>
    Private Sub Super2d3dGraphRV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Super2d3dGraphRV.DoubleClick
        With Me.Super2d3dGraphRV
            If Show3DLarge = True Then
                Show3DLarge = False
                Print3D()
            Else
                .Location = New Drawing.Point(0, 0)
                .Height = TabPage1.Height
                .Width = TabPage1.Width
                .BringToFront()
                Show3DLarge = True
                Which3D = "Super2d3dGraphRV"
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same enlarge and restore toggle as the other 3D graphs, sharing Show3DLarge.
    ''' </summary>
    Private Sub Super2d3dGraphVV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Super2d3dGraphVV.DoubleClick
        With Me.Super2d3dGraphVV
            If Show3DLarge = True Then
                Show3DLarge = False
                Print3D()
            Else
                .Location = New Drawing.Point(0, 0)
                .Height = TabPage1.Height
                .Width = TabPage1.Width
                .BringToFront()
                Show3DLarge = True
                Which3D = "Super2d3dGraphVV"
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same enlarge and restore toggle as the other 3D graphs, sharing Show3DLarge.
    ''' </summary>
    Private Sub Super2d3dGraphTV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Super2d3dGraphTV.DoubleClick
        With Me.Super2d3dGraphTV
            If Show3DLarge = True Then
                Show3DLarge = False
                Print3D()
            Else
                .Location = New Drawing.Point(0, 0)
                .Height = TabPage1.Height
                .Width = TabPage1.Width
                .BringToFront()
                Show3DLarge = True
                Which3D = "Super2d3dGraphTV"
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same enlarge and restore toggle as the other 3D graphs, sharing Show3DLarge.
    ''' </summary>
    Private Sub Super2d3dGraphRF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Super2d3dGraphRF.DoubleClick
        With Me.Super2d3dGraphRF
            If Show3DLarge = True Then
                Show3DLarge = False
                Print3D()
            Else
                .Location = New Drawing.Point(0, 0)
                .Height = TabPage1.Height
                .Width = TabPage1.Width
                .BringToFront()
                Show3DLarge = True
                Which3D = "Super2d3dGraphRF"
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same enlarge and restore toggle as the other 3D graphs, sharing Show3DLarge.
    ''' </summary>
    Private Sub Super2d3dGraphVF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Super2d3dGraphVF.DoubleClick
        With Me.Super2d3dGraphVF
            If Show3DLarge = True Then
                Show3DLarge = False
                Print3D()
            Else
                .Location = New Drawing.Point(0, 0)
                .Height = TabPage1.Height
                .Width = TabPage1.Width
                .BringToFront()
                Show3DLarge = True
                Which3D = "Super2d3dGraphVF"
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same enlarge and restore toggle as the other 3D graphs, sharing Show3DLarge.
    ''' </summary>
    Private Sub Super2d3dGraphTF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Super2d3dGraphTF.DoubleClick
        With Me.Super2d3dGraphTF
            If Show3DLarge = True Then
                Show3DLarge = False
                Print3D()
            Else
                .Location = New Drawing.Point(0, 0)
                .Height = TabPage1.Height
                .Width = TabPage1.Width
                .BringToFront()
                Show3DLarge = True
                Which3D = "Super2d3dGraphTF"
            End If
        End With
    End Sub

    Private Sub DataGridViewColors_Sorted(ByVal sender As Object, ByVal e As System.EventArgs)
        ' This sub re-does the colors when the Values Datagridview is resorted and the Colors Datagridview
        ' is re-drawn.
        Counter = -1
        ' Repeats DoColors' colouring pass, converting every cell value with CSng, and keeps the
        ' grid hidden until done.
        DataGridViewColors.Visible = False
        For row As Integer = 0 To ValuesBindingSource.Count - 1
            My.Application.DoEvents()
            Counter += 1
            ' units
            For index As Integer = 5 To 9
                DataGridViewColors.Rows(Counter).Cells(index).Style.BackColor = GetColor(CSng(DataGridViewColors.Rows(Counter).Cells(index).Value))
            Next
            ' Hz
            For index As Integer = 10 To 16 Step 2
                DataGridViewColors.Rows(Counter).Cells(index).Style.BackColor = GetHzColor(CSng(DataGridViewColors.Rows(Counter).Cells(index).Value))
            Next
            ' Hz Limiting
            For index As Integer = 11 To 17 Step 2
                DataGridViewColors.Rows(Counter).Cells(index).Style.BackColor = GetHLColor(CSng(DataGridViewColors.Rows(Counter).Cells(index).Value))
            Next
        Next
        DataGridViewColors.Visible = True
    End Sub

    ''' <summary>
    ''' Seeds the dialog with the document's current settings. On OK it applies the chosen page
    ''' settings and stores the margins (in hundredths of an inch) and orientation in My.Settings;
    ''' Cancel changes nothing.
    ''' </summary>
    Private Sub ToolStripButtonPageSetup_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonPageSetup.Click
        Dim newsettings As System.Drawing.Printing.PageSettings

        ' set defaults here
        PageSetupDialog1.Document = docToPrint
        PageSetupDialog1.PageSettings = docToPrint.DefaultPageSettings
        PageSetupDialog1.PrinterSettings = docToPrint.PrinterSettings
        If PageSetupDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            newsettings = PageSetupDialog1.PageSettings
            ' update printing settings
            docToPrint.DefaultPageSettings = PageSetupDialog1.PageSettings
            My.Settings.SignatureMarginLeft = newsettings.Margins.Left
            My.Settings.SignatureMarginRight = newsettings.Margins.Right
            My.Settings.SignatureMarginBottom = newsettings.Margins.Bottom
            My.Settings.SignatureMarginTop = newsettings.Margins.Top
            My.Settings.SignatureLandscape = newsettings.Landscape
        End If
    End Sub

End Class
