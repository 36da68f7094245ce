<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Analyze_New
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ' Plain layout: tools for all selected records in a toolbar on the left, the waveform (with
    ' its calibration strip) above the analysis picture, tools for the current record on the
    ' right with the analysis parameter tabs below them.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.docToPrint = New System.Drawing.Printing.PrintDocument()
        Me.OpenFileDialog1 = New OpenFileDialog()
        Me.SaveFileDialog1 = New SaveFileDialog()
        Me.PrintDialog1 = New PrintDialog() With {.UseEXDialog = True}
        Me.PrintPreviewDialog1 = New PrintPreviewDialog()
        Me.PageSetupDialog1 = New PageSetupDialog()
        Me.FontDialog1 = New FontDialog()
        Me.HelpProvider1 = New HelpProvider()
        Me.SuspendLayout()
        '
        'ToolStripGlobalWaveform: tools that act on all selected records
        '
        Me.ToolStripMenuItemAcoustic = New ToolStripMenuItem("Acoustic")
        Me.ToolStripMenuItemRadial = New ToolStripMenuItem("Radial")
        Me.ToolStripMenuItemVertical = New ToolStripMenuItem("Vertical")
        Me.ToolStripMenuItemTransverse = New ToolStripMenuItem("Transverse")
        Me.ToolStripMenuItemVS = New ToolStripMenuItem("Vector Sum")
        Me.ToolStripDropDownButtonChannels = NewDropDown("Channels", Me.ToolStripMenuItemAcoustic, Me.ToolStripMenuItemRadial, Me.ToolStripMenuItemVertical, _
            Me.ToolStripMenuItemTransverse, Me.ToolStripMenuItemVS)
        Me.ToolStripMenuItem1x1 = New ToolStripMenuItem("1 x 1")
        Me.ToolStripMenuItem1x2 = New ToolStripMenuItem("1 x 2")
        Me.ToolStripMenuItem2x2 = New ToolStripMenuItem("2 x 2")
        Me.ToolStripMenuItem2x3 = New ToolStripMenuItem("2 x 3")
        Me.ToolStripMenuItem2x4 = New ToolStripMenuItem("2 x 4")
        Me.ToolStripMenuItem3x3 = New ToolStripMenuItem("3 x 3")
        Me.ToolStripMenuItem3x4 = New ToolStripMenuItem("3 x 4")
        Me.ToolStripMenuItem3x5 = New ToolStripMenuItem("3 x 5")
        Me.ToolStripButtonRecordsPerPage = NewDropDown("Records per Page", Me.ToolStripMenuItem1x1, Me.ToolStripMenuItem1x2, Me.ToolStripMenuItem2x2, _
            Me.ToolStripMenuItem2x3, Me.ToolStripMenuItem2x4, Me.ToolStripMenuItem3x3, Me.ToolStripMenuItem3x4, Me.ToolStripMenuItem3x5)
        Me.ToolStripMenuItemHeadingFont = New ToolStripMenuItem("Heading Font")
        Me.ToolStripMenuItemSetupFont = New ToolStripMenuItem("Setup Font")
        Me.ToolStripMenuItemGraphFont = New ToolStripMenuItem("Graph Font")
        Me.ToolStripDropDownButtonFonts = NewDropDown("Fonts", Me.ToolStripMenuItemHeadingFont, Me.ToolStripMenuItemSetupFont, Me.ToolStripMenuItemGraphFont)
        Me.ToolStripMenuItemStandard = New ToolStripMenuItem("Standard")
        Me.ToolStripMenuItemFFT = New ToolStripMenuItem("FFT")
        Me.ToolStripMenuItemCurves = New ToolStripMenuItem("Curves")
        Me.ToolStripSeparator4 = New ToolStripSeparator()
        Me.ToolStripMenuItemFilter = New ToolStripMenuItem("Filter")
        Me.ToolStripMenuItemCompare = New ToolStripMenuItem("Compare")
        Me.ToolStripMenuItemAnimate = New ToolStripMenuItem("Animate")
        Me.ToolStripDropDownButtonBasic = NewDropDown("Basic Analysis", Me.ToolStripMenuItemStandard, Me.ToolStripMenuItemFFT, Me.ToolStripMenuItemCurves, _
            Me.ToolStripSeparator4, Me.ToolStripMenuItemFilter, Me.ToolStripMenuItemCompare, Me.ToolStripMenuItemAnimate)
        Me.ToolStripMenuItemDisplacement = New ToolStripMenuItem("Displacement")
        Me.ToolStripMenuItemAcceleration = New ToolStripMenuItem("Acceleration")
        Me.ToolStripSeparator5 = New ToolStripSeparator()
        Me.ToolStripMenuItemResponseSpectra = New ToolStripMenuItem("Response Spectra")
        Me.ToolStripMenuItemResponseWaveform = New ToolStripMenuItem("Response Waveform")
        Me.ToolStripSeparator6 = New ToolStripSeparator()
        Me.ToolStripMenuItemPonderation = New ToolStripMenuItem("Ponderation")
        Me.ToolStripDropDownButtonAdvanced = NewDropDown("Advanced Analysis", Me.ToolStripMenuItemDisplacement, Me.ToolStripMenuItemAcceleration, _
            Me.ToolStripSeparator5, Me.ToolStripMenuItemResponseSpectra, Me.ToolStripMenuItemResponseWaveform, Me.ToolStripSeparator6, Me.ToolStripMenuItemPonderation)
        Me.ToolStripMenuItemBarAcoustic = New ToolStripMenuItem("Acoustic")
        Me.ToolStripMenuItemBarSeismic = New ToolStripMenuItem("Seismic")
        Me.ToolStripMenuItemBarVS = New ToolStripMenuItem("Vector Sum")
        Me.ToolStripDropDownButtonBarChannels = NewDropDown("Bar Channels", Me.ToolStripMenuItemBarAcoustic, Me.ToolStripMenuItemBarSeismic, Me.ToolStripMenuItemBarVS)
        Me.ToolStripLabel1 = New ToolStripLabel("All Records")
        Me.ToolStripLabel2 = New ToolStripLabel("Display")
        Me.ToolStripLabel3 = New ToolStripLabel("Print")
        Me.ToolStripLabel4 = New ToolStripLabel("Analysis")
        Me.ToolStripLabel5 = New ToolStripLabel("Colors")
        Me.ToolStripLabel6 = New ToolStripLabel("Bar Graph")
        Me.ToolStripSeparator1 = New ToolStripSeparator()
        Me.ToolStripSeparator2 = New ToolStripSeparator()
        Me.ToolStripSeparator3 = New ToolStripSeparator()
        Me.ToolStripSeparator7 = New ToolStripSeparator()
        Me.ToolStripButtonPageSetup = New ToolStripButton("Page Setup")
        Me.ToolStripButtonGlobalPreview = New ToolStripButton("Preview")
        Me.ToolStripButtonGlobalPrint = New ToolStripButton("Print")
        Me.ToolStripButtonGlobalImages = New ToolStripButton("Save Images")
        Me.ToolStripButtonColors = New ToolStripButton("Waveform Colors")
        Me.ToolStripButtonBarColors = New ToolStripButton("Bar Colors")
        Me.ToolStripButtonBarParameters = New ToolStripButton("Bar Parameters")
        Me.ToolStripButtonBarList = New ToolStripButton("Bar List")
        Me.ToolStripGlobalWaveform = New ToolStrip() With {.Dock = DockStyle.None, .LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow, .Name = "ToolStripGlobalWaveform"}
        Me.ToolStripGlobalWaveform.Items.AddRange(New ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator1, Me.ToolStripLabel2, Me.ToolStripDropDownButtonChannels, _
            Me.ToolStripSeparator2, Me.ToolStripLabel3, Me.ToolStripButtonPageSetup, Me.ToolStripButtonRecordsPerPage, Me.ToolStripDropDownButtonFonts, _
            Me.ToolStripButtonGlobalPreview, Me.ToolStripButtonGlobalPrint, Me.ToolStripButtonGlobalImages, Me.ToolStripSeparator3, Me.ToolStripLabel4, _
            Me.ToolStripDropDownButtonBasic, Me.ToolStripDropDownButtonAdvanced, Me.ToolStripSeparator7, Me.ToolStripLabel5, Me.ToolStripButtonColors, _
            Me.ToolStripLabel6, Me.ToolStripDropDownButtonBarChannels, Me.ToolStripButtonBarColors, Me.ToolStripButtonBarParameters, Me.ToolStripButtonBarList})
        '
        'Tools for the current record (right side)
        '
        Me.Label1 = NewLabel("Record")
        Me.NumericUpDownRecords = New NumericUpDown() With {.Minimum = 1, .Maximum = 1, .Width = 60, .Name = "NumericUpDownRecords"}
        Me.LabelProperties = NewLink("Record Properties")
        Me.LabelHeadings = NewLink("Headings")
        Me.GroupBoxRecords = NewGroupBox("Records", LayoutTable(2, Me.Label1, Me.NumericUpDownRecords, Me.LabelProperties, Me.LabelHeadings))
        Me.Label3 = NewLabel("Window from")
        Me.TextBoxWindowFrom = NewTextBox(60)
        Me.Label4 = NewLabel("Window to")
        Me.TextBoxWindowTo = NewTextBox(60)
        Me.Label5 = NewLabel("s")
        Me.Label6 = NewLabel("Seismic scale")
        Me.TextBoxSeismicScale = NewTextBox(60)
        Me.Label7 = NewLabel("Acoustic scale")
        Me.TextBoxAcousticScale = NewTextBox(60)
        Me.Label2 = NewLabel("Locator")
        Me.TextBoxLocator = NewTextBox(60)
        Me.Label8 = NewLabel("s")
        Me.Label9 = NewLabel("Arrow keys move the locator (Shift x10, Ctrl x100).")
        Me.ButtonApply = New Button() With {.Text = "Apply", .AutoSize = True, .Name = "ButtonApply"}
        Me.LabelRefreshView = NewLink("Refresh View")
        Me.LabelResetView = NewLink("Reset View")
        Me.LabelPreview = NewLink("Preview")
        Me.LabelPrint = NewLink("Print")
        Me.LabelSaveText = NewLink("Save as Text")
        Me.LabelSaveImage = NewLink("Save Image")
        Me.GroupBoxLocator = NewGroupBox("Current Record", LayoutTable(3, Me.Label3, Me.TextBoxWindowFrom, Me.Label5, Me.Label4, Me.TextBoxWindowTo, Nothing, _
            Me.Label6, Me.TextBoxSeismicScale, Nothing, Me.Label7, Me.TextBoxAcousticScale, Nothing, Me.Label2, Me.TextBoxLocator, Me.Label8, _
            Me.ButtonApply, Me.LabelRefreshView, Me.LabelResetView, Me.LabelPreview, Me.LabelPrint, Nothing, Me.LabelSaveText, Me.LabelSaveImage, Nothing))
        CType(Me.GroupBoxLocator.Controls(0), TableLayoutPanel).Controls.Add(Me.Label9)
        CType(Me.GroupBoxLocator.Controls(0), TableLayoutPanel).SetColumnSpan(Me.Label9, 3)
        Me.GroupBoxRecords.Dock = DockStyle.Top
        Me.GroupBoxLocator.Dock = DockStyle.Top
        '
        'Analysis parameter tabs (lower right)
        '
        Me.TabPageNone = New TabPage("Standard")
        Me.TabPageFFT = New TabPage("FFT")
        Me.TabPageCurves = New TabPage("Curves")
        Me.TabPageFilter = New TabPage("Filter")
        Me.TabPageCompare = New TabPage("Compare")
        Me.TabPageAnimation = New TabPage("Animation")
        Me.TabPageDisplacement = New TabPage("Displacement")
        Me.TabPageAcceleration = New TabPage("Acceleration")
        Me.TabPageResponseSpectra = New TabPage("Response Spectra")
        Me.TabPageResponseWaveform = New TabPage("Response Waveform")
        Me.TabPagePonderation = New TabPage("Ponderation")
        Me.TabPageBarGraph = New TabPage("Bar Graph")
        Me.TabControlAnalysis = New TabControl() With {.Dock = DockStyle.Fill, .Multiline = True, .Name = "TabControlAnalysis"}
        Me.TabControlAnalysis.TabPages.AddRange(New TabPage() {Me.TabPageNone, Me.TabPageFFT, Me.TabPageCurves, Me.TabPageFilter, Me.TabPageCompare, _
            Me.TabPageAnimation, Me.TabPageDisplacement, Me.TabPageAcceleration, Me.TabPageResponseSpectra, Me.TabPageResponseWaveform, _
            Me.TabPagePonderation, Me.TabPageBarGraph})
        Me.LabelWhatisDifferent = NewLink("What is different in this form?")
        FillPage(Me.TabPageNone, Me.LabelWhatisDifferent)
        Me.Label10 = NewLabel("From")
        Me.FFTTextBoxFrom = NewTextBox(50)
        Me.Label11 = NewLabel("to")
        Me.FFTTextBoxTo = NewTextBox(50)
        Me.Label12 = NewLabel("Hz")
        Me.Label13 = NewLabel("Scale")
        Me.RadioButtonFFTAuto = New RadioButton() With {.Text = "Auto", .AutoSize = True, .Checked = True}
        Me.RadioButtonFFTFixed = New RadioButton() With {.Text = "Fixed", .AutoSize = True}
        Me.FFTTextBoxScale = NewTextBox(50)
        Me.FFTTextBoxScale.ReadOnly = True
        Me.CheckBoxFFTPower = New CheckBox() With {.Text = "Power", .AutoSize = True}
        Me.ButtonFFTApply = NewButton("Apply")
        Me.LabelSaveFFTText = NewLink("Save as Text")
        FillPage(Me.TabPageFFT, LayoutTable(5, Me.Label10, Me.FFTTextBoxFrom, Me.Label11, Me.FFTTextBoxTo, Me.Label12, _
            Me.Label13, Me.RadioButtonFFTAuto, Me.RadioButtonFFTFixed, Me.FFTTextBoxScale, Nothing, Me.CheckBoxFFTPower, Me.ButtonFFTApply, Me.LabelSaveFFTText))
        Me.Label16 = NewLabel("From")
        Me.CurvesTextBoxFrom = NewTextBox(50)
        Me.Label17 = NewLabel("to")
        Me.CurvesTextBoxTo = NewTextBox(50)
        Me.Label18 = NewLabel("Hz")
        Me.ButtonCurvesApply = NewButton("Apply")
        Me.LabelSaveTextCurves = NewLink("Save as Text")
        Me.LabelCurvesListResults = NewLink("List Results")
        FillPage(Me.TabPageCurves, LayoutTable(5, Me.Label16, Me.CurvesTextBoxFrom, Me.Label17, Me.CurvesTextBoxTo, Me.Label18, _
            Me.ButtonCurvesApply, Me.LabelSaveTextCurves, Me.LabelCurvesListResults))
        Me.RadioButtonLowPass = New RadioButton() With {.Text = "Low pass", .AutoSize = True}
        Me.Label14 = NewLabel("Seismic (Hz)")
        Me.TextBoxLowPassSeismic = NewTextBox(50)
        Me.Label15 = NewLabel("Acoustic (Hz)")
        Me.TextBoxLowPassAcoustic = NewTextBox(50)
        Me.TableLayoutPanel1 = LayoutTable(4, Me.Label14, Me.TextBoxLowPassSeismic, Me.Label15, Me.TextBoxLowPassAcoustic)
        Me.RadioButtonHighPass = New RadioButton() With {.Text = "High pass", .AutoSize = True}
        Me.Label19 = NewLabel("Seismic (Hz)")
        Me.TextBoxHighPassSeismic = NewTextBox(50)
        Me.Label20 = NewLabel("Acoustic (Hz)")
        Me.TextBoxHighPassAcoustic = NewTextBox(50)
        Me.TableLayoutPanel2 = LayoutTable(4, Me.Label19, Me.TextBoxHighPassSeismic, Me.Label20, Me.TextBoxHighPassAcoustic)
        Me.RadioButtonBandPass = New RadioButton() With {.Text = "Band pass", .AutoSize = True, .Checked = True}
        Me.Label21 = NewLabel("Seismic from (Hz)")
        Me.TextBoxBandPassSeismicFrom = NewTextBox(50)
        Me.Label22 = NewLabel("to")
        Me.TextBoxBandPassSeismicTo = NewTextBox(50)
        Me.Label23 = NewLabel("Acoustic from (Hz)")
        Me.TextBoxBandPassAcousticFrom = NewTextBox(50)
        Me.Label24 = NewLabel("to")
        Me.TextBoxBandPassAcousticTo = NewTextBox(50)
        Me.TableLayoutPanel3 = LayoutTable(4, Me.Label21, Me.TextBoxBandPassSeismicFrom, Me.Label22, Me.TextBoxBandPassSeismicTo, _
            Me.Label23, Me.TextBoxBandPassAcousticFrom, Me.Label24, Me.TextBoxBandPassAcousticTo)
        Me.ButtonApplyFilter = NewButton("Apply")
        FillPage(Me.TabPageFilter, Me.RadioButtonLowPass, Me.TableLayoutPanel1, Me.RadioButtonHighPass, Me.TableLayoutPanel2, _
            Me.RadioButtonBandPass, Me.TableLayoutPanel3, Me.ButtonApplyFilter)
        Me.LabelProperties2 = NewLink("Second Record Properties")
        FillPage(Me.TabPageCompare, Me.LabelProperties2)
        Me.ButtonAnimateStart = NewButton("Start")
        Me.ButtonAnimateStop = NewButton("Stop")
        Me.ButtonAnimateStop.Enabled = False
        Me.RadioButtonSlowest = New RadioButton() With {.Text = "Slowest", .AutoSize = True}
        Me.RadioButtonMedium = New RadioButton() With {.Text = "Medium", .AutoSize = True, .Checked = True}
        Me.RadioButtonFastest = New RadioButton() With {.Text = "Fastest", .AutoSize = True}
        FillPage(Me.TabPageAnimation, LayoutTable(2, Me.ButtonAnimateStart, Me.ButtonAnimateStop), Me.RadioButtonSlowest, Me.RadioButtonMedium, Me.RadioButtonFastest)
        Me.Label25 = NewLabel("Scale")
        Me.TextBoxDisplacementScale = NewTextBox(60)
        Me.ButtonDisplacementApply = NewButton("Apply")
        Me.LabelDisplacementText = NewLink("Save as Text")
        Me.TextBoxDisplacement = NewResults()
        FillPage(Me.TabPageDisplacement, LayoutTable(3, Me.Label25, Me.TextBoxDisplacementScale, Me.ButtonDisplacementApply), Me.LabelDisplacementText, Me.TextBoxDisplacement)
        Me.Label28 = NewLabel("Scale")
        Me.TextBoxAccelerationScale = NewTextBox(60)
        Me.ButtonAccelerationApply = NewButton("Apply")
        Me.LabelAccelerationText = NewLink("Save as Text")
        Me.TextBoxAcceleration = NewResults()
        FillPage(Me.TabPageAcceleration, LayoutTable(3, Me.Label28, Me.TextBoxAccelerationScale, Me.ButtonAccelerationApply), Me.LabelAccelerationText, Me.TextBoxAcceleration)
        Me.Label29 = NewLabel("Damping (%)")
        Me.TextBoxPVRSDamping = NewTextBox(60)
        Me.ButtonPVRSApply = NewButton("Apply")
        Me.LabelPVRSText = NewLink("Save as Text")
        FillPage(Me.TabPageResponseSpectra, LayoutTable(3, Me.Label29, Me.TextBoxPVRSDamping, Me.ButtonPVRSApply), Me.LabelPVRSText)
        Me.Label30 = NewLabel("Frequency (Hz)")
        Me.TextBoxResponseWaveformHz = NewTextBox(60)
        Me.Label31 = NewLabel("Damping (%)")
        Me.TextBoxResponseWaveformDamping = NewTextBox(60)
        Me.Label32 = NewLabel("Scale")
        Me.TextBoxResponseWaveformScale = NewTextBox(60)
        Me.ButtonResponseWaveformApply = NewButton("Apply")
        Me.LabelResponseWaveformText = NewLink("Save as Text")
        Me.TextBoxResponseWaveform = NewResults()
        FillPage(Me.TabPageResponseWaveform, LayoutTable(2, Me.Label30, Me.TextBoxResponseWaveformHz, Me.Label31, Me.TextBoxResponseWaveformDamping, _
            Me.Label32, Me.TextBoxResponseWaveformScale, Me.ButtonResponseWaveformApply, Me.LabelResponseWaveformText), Me.TextBoxResponseWaveform)
        Me.Label34 = NewLabel("Scale")
        Me.TextBoxPonderationScale = NewTextBox(60)
        Me.ButtonPonderationApply = NewButton("Apply")
        Me.LabelPonderationText = NewLink("Save as Text")
        Me.TextBoxPonderation = NewResults()
        FillPage(Me.TabPagePonderation, LayoutTable(3, Me.Label34, Me.TextBoxPonderationScale, Me.ButtonPonderationApply), Me.LabelPonderationText, Me.TextBoxPonderation)
        Me.ButtonModifyBar = NewButton("Modify Parameters")
        Me.ButtonListBar = NewButton("List Peaks")
        ' Button1 runs a trial compression of the record; it is kept hidden.
        Me.Button1 = New Button() With {.Text = "Compress", .Visible = False, .Name = "Button1"}
        FillPage(Me.TabPageBarGraph, Me.ButtonModifyBar, Me.ButtonListBar, Me.Button1)
        Me.ToolStripContainerAnalysis = New ToolStripContainer() With {.Dock = DockStyle.Fill, .Name = "ToolStripContainerAnalysis"}
        Me.ToolStripContainerAnalysis.ContentPanel.Controls.Add(Me.TabControlAnalysis)
        Dim RightPanel As New Panel() With {.Dock = DockStyle.Right, .Width = 320}
        RightPanel.Controls.AddRange(New Control() {Me.ToolStripContainerAnalysis, Me.GroupBoxLocator, Me.GroupBoxRecords})
        '
        'Waveform, calibration strip, analysis picture and the floating data boxes
        '
        Me.PictureBoxWaveform = New PictureBox() With {.Dock = DockStyle.Fill, .BackColor = Color.White, .BorderStyle = BorderStyle.Fixed3D, .Name = "PictureBoxWaveform"}
        Me.PictureBoxCals = New PictureBox() With {.Dock = DockStyle.Right, .Width = 110, .BackColor = Color.White, .BorderStyle = BorderStyle.Fixed3D, .Name = "PictureBoxCals"}
        Me.PictureBoxAnalysis = New PictureBox() With {.Dock = DockStyle.Bottom, .Height = 320, .BackColor = Color.White, .BorderStyle = BorderStyle.Fixed3D, .Name = "PictureBoxAnalysis"}
        Me.Super2d3dGraphVR = New Super2d3dGraphLibrary.Super2d3dGraph() With {.Visible = False, .Name = "Super2d3dGraphVR"}
        Me.Super2d3dGraphVV = New Super2d3dGraphLibrary.Super2d3dGraph() With {.Visible = False, .Name = "Super2d3dGraphVV"}
        Me.Super2d3dGraphVT = New Super2d3dGraphLibrary.Super2d3dGraph() With {.Visible = False, .Name = "Super2d3dGraphVT"}
        Me.Super2d3dGraphDRV = New Super2d3dGraphLibrary.Super2d3dGraph() With {.Visible = False, .Name = "Super2d3dGraphDRV"}
        Me.Super2d3dGraphDTV = New Super2d3dGraphLibrary.Super2d3dGraph() With {.Visible = False, .Name = "Super2d3dGraphDTV"}
        Me.Super2d3dGraphDRT = New Super2d3dGraphLibrary.Super2d3dGraph() With {.Visible = False, .Name = "Super2d3dGraphDRT"}
        Me.TextBoxLocatorData = New TextBox() With {.Multiline = True, .Location = New Point(3, 16), .Size = New Size(194, 181), .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right, .ReadOnly = True, .BackColor = Color.White, .Name = "TextBoxLocatorData"}
        Me.GroupBoxLocatorData = New GroupBox() With {.Text = "Locator Data", .Size = New Size(200, 200), .Name = "GroupBoxLocatorData"}
        Me.GroupBoxLocatorData.Controls.Add(Me.TextBoxLocatorData)
        Me.TextBoxRecordData = New TextBox() With {.Multiline = True, .Location = New Point(3, 16), .Size = New Size(234, 201), .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right, .ReadOnly = True, .BackColor = Color.White, .Name = "TextBoxRecordData"}
        Me.GroupBoxRecordData = New GroupBox() With {.Text = "Record Data", .Size = New Size(240, 220), .Location = New Point(20, 20), .Name = "GroupBoxRecordData"}
        Me.GroupBoxRecordData.Controls.Add(Me.TextBoxRecordData)
        Me.ToolStripContainerMain = New ToolStripContainer() With {.Dock = DockStyle.Fill, .Name = "ToolStripContainerMain"}
        Me.ToolStripContainerMain.LeftToolStripPanel.Controls.Add(Me.ToolStripGlobalWaveform)
        Me.ToolStripContainerMain.ContentPanel.Controls.AddRange(New Control() {Me.GroupBoxRecordData, Me.GroupBoxLocatorData, Me.Super2d3dGraphVR, _
            Me.Super2d3dGraphVV, Me.Super2d3dGraphVT, Me.Super2d3dGraphDRV, Me.Super2d3dGraphDTV, Me.Super2d3dGraphDRT, _
            Me.PictureBoxWaveform, Me.PictureBoxCals, Me.PictureBoxAnalysis, RightPanel})
        '
        'Analyze_New
        '
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.ClientSize = New Size(1200, 800)
        Me.Controls.Add(Me.ToolStripContainerMain)
        Me.KeyPreview = True
        Me.Name = "Analyze_New"
        Me.Text = "Analyze"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Private Shared Function NewLabel(ByVal text As String) As Label
        Return New Label() With {.Text = text, .AutoSize = True, .Anchor = AnchorStyles.Left}
    End Function

    ' The labels that act as commands look like links.
    Private Shared Function NewLink(ByVal text As String) As Label
        Return New Label() With {.Text = text, .AutoSize = True, .Anchor = AnchorStyles.Left, .ForeColor = Color.Blue, .Cursor = Cursors.Hand}
    End Function

    Private Shared Function NewTextBox(ByVal width As Integer) As TextBox
        Return New TextBox() With {.Width = width}
    End Function

    ' A read-only box for the peak values an analysis reports.
    Private Shared Function NewResults() As TextBox
        Return New TextBox() With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical, .Size = New Size(280, 110)}
    End Function

    Private Shared Function NewButton(ByVal text As String) As Button
        Return New Button() With {.Text = text, .AutoSize = True}
    End Function

    Private Shared Function NewDropDown(ByVal text As String, ByVal ParamArray items() As ToolStripItem) As ToolStripDropDownButton
        Dim Button As New ToolStripDropDownButton(text)
        Button.DropDownItems.AddRange(items)
        Return Button
    End Function

    ' A table filled row by row with the given controls; Nothing leaves a cell empty.
    Private Shared Function LayoutTable(ByVal columns As Integer, ByVal ParamArray cells() As Control) As TableLayoutPanel
        Dim Table As New TableLayoutPanel() With {.ColumnCount = columns, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink}
        For Each Cell As Control In cells
            Table.Controls.Add(If(Cell, New Label() With {.AutoSize = True}))
        Next
        Return Table
    End Function

    Private Shared Function NewGroupBox(ByVal text As String, ByVal table As TableLayoutPanel) As GroupBox
        Dim Box As New GroupBox() With {.Text = text, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink}
        table.Location = New Point(6, 18)
        Box.Controls.Add(table)
        Return Box
    End Function

    ' The page's controls flow top-down; the page scrolls.
    Private Shared Sub FillPage(ByVal page As TabPage, ByVal ParamArray items() As Control)
        Dim Flow As New FlowLayoutPanel() With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown, .AutoScroll = True, .WrapContents = False}
        Flow.Controls.AddRange(items)
        page.Controls.Add(Flow)
    End Sub

    Friend WithEvents ToolStripGlobalWaveform As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripContainerMain As System.Windows.Forms.ToolStripContainer
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripDropDownButtonChannels As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItemAcoustic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemRadial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemVertical As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemTransverse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemVS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButtonPageSetup As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonRecordsPerPage As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItem1x1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1x2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2x2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2x3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2x4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3x4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3x5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButtonFonts As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItemHeadingFont As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemSetupFont As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemGraphFont As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButtonGlobalPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonGlobalPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripDropDownButtonBasic As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItemStandard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemFFT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemCurves As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemFilter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemCompare As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemAnimate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButtonAdvanced As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItemDisplacement As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemAcceleration As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemResponseSpectra As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemResponseWaveform As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemPonderation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel5 As System.Windows.Forms.ToolStripLabel
End Class
