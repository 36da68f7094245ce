<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GraphMeasurements
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GraphMeasurements))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonPreview = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItemPPV = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemAcoustic = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemRadial = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemVertical = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemTransverse = New System.Windows.Forms.ToolStripMenuItem()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.ButtonHeadings = New System.Windows.Forms.Button()
        Me.ButtonFont = New System.Windows.Forms.Button()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.Super2d3dGraph1 = New Super2d3dGraphLibrary.Super2d3dGraph()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonPrint, Me.ToolStripButtonPreview, Me.ToolStripSeparator1, Me.ToolStripDropDownButton1, Me.ToolStripSeparator2, Me.ToolStripLabel1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(994, 52)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButtonPrint
        '
        Me.ToolStripButtonPrint.Image = CType(resources.GetObject("ToolStripButtonPrint.Image"), System.Drawing.Image)
        Me.ToolStripButtonPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonPrint.Name = "ToolStripButtonPrint"
        Me.ToolStripButtonPrint.Size = New System.Drawing.Size(36, 49)
        Me.ToolStripButtonPrint.Text = "Print"
        Me.ToolStripButtonPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButtonPreview
        '
        Me.ToolStripButtonPreview.Image = CType(resources.GetObject("ToolStripButtonPreview.Image"), System.Drawing.Image)
        Me.ToolStripButtonPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonPreview.Name = "ToolStripButtonPreview"
        Me.ToolStripButtonPreview.Size = New System.Drawing.Size(49, 49)
        Me.ToolStripButtonPreview.Text = "Preview"
        Me.ToolStripButtonPreview.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 52)
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemPPV, Me.ToolStripMenuItemAcoustic, Me.ToolStripMenuItemRadial, Me.ToolStripMenuItemVertical, Me.ToolStripMenuItemTransverse})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(85, 49)
        Me.ToolStripDropDownButton1.Text = "Data to Show"
        '
        'ToolStripMenuItemPPV
        '
        Me.ToolStripMenuItemPPV.Name = "ToolStripMenuItemPPV"
        Me.ToolStripMenuItemPPV.Size = New System.Drawing.Size(139, 22)
        Me.ToolStripMenuItemPPV.Text = "PPV"
        '
        'ToolStripMenuItemAcoustic
        '
        Me.ToolStripMenuItemAcoustic.Name = "ToolStripMenuItemAcoustic"
        Me.ToolStripMenuItemAcoustic.Size = New System.Drawing.Size(139, 22)
        Me.ToolStripMenuItemAcoustic.Text = "Acoustic"
        '
        'ToolStripMenuItemRadial
        '
        Me.ToolStripMenuItemRadial.Name = "ToolStripMenuItemRadial"
        Me.ToolStripMenuItemRadial.Size = New System.Drawing.Size(139, 22)
        Me.ToolStripMenuItemRadial.Text = "Radial"
        '
        'ToolStripMenuItemVertical
        '
        Me.ToolStripMenuItemVertical.Name = "ToolStripMenuItemVertical"
        Me.ToolStripMenuItemVertical.Size = New System.Drawing.Size(139, 22)
        Me.ToolStripMenuItemVertical.Text = "Vertical"
        '
        'ToolStripMenuItemTransverse
        '
        Me.ToolStripMenuItemTransverse.Name = "ToolStripMenuItemTransverse"
        Me.ToolStripMenuItemTransverse.Size = New System.Drawing.Size(139, 22)
        Me.ToolStripMenuItemTransverse.Text = "Transverse"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(0, 55)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(367, 122)
        Me.RichTextBox1.TabIndex = 1
        Me.RichTextBox1.Text = ""
        '
        'ButtonHeadings
        '
        Me.ButtonHeadings.AutoSize = True
        Me.ButtonHeadings.Location = New System.Drawing.Point(373, 55)
        Me.ButtonHeadings.Name = "ButtonHeadings"
        Me.ButtonHeadings.Size = New System.Drawing.Size(111, 23)
        Me.ButtonHeadings.TabIndex = 2
        Me.ButtonHeadings.Text = "Headings Database"
        Me.ButtonHeadings.UseVisualStyleBackColor = True
        '
        'ButtonFont
        '
        Me.ButtonFont.Location = New System.Drawing.Point(373, 94)
        Me.ButtonFont.Name = "ButtonFont"
        Me.ButtonFont.Size = New System.Drawing.Size(75, 23)
        Me.ButtonFont.TabIndex = 3
        Me.ButtonFont.Text = "Font"
        Me.ButtonFont.UseVisualStyleBackColor = True
        '
        'Super2d3dGraph1
        '
        Me.Super2d3dGraph1.AutoRefresh = False
        Me.Super2d3dGraph1.BackStyle = Super2d3dGraphLibrary.STYLEBACKGROUND.BITMAP_BOTTOM_LEFT
        Me.Super2d3dGraph1.BorderColor = System.Drawing.Color.White
        Me.Super2d3dGraph1.BubbleMaxRadius = 100
        Me.Super2d3dGraph1.BuiltinDialogAllowed = True
        Me.Super2d3dGraph1.BuiltinDialogLanguage = Super2d3dGraphLibrary.LANGUAGE.Default
        Me.Super2d3dGraph1.Calculation = Super2d3dGraphLibrary.CALCULATION.ABSOLUTE_VALUES
        Me.Super2d3dGraph1.CastShadows = True
        Me.Super2d3dGraph1.ChartInnerRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.Super2d3dGraph1.CompositeMode = False
        Me.Super2d3dGraph1.DataSource = Nothing
        Me.Super2d3dGraph1.DataSourceMode = Super2d3dGraphLibrary.DATASOURCE_SCHEME.SERIES
        Me.Super2d3dGraph1.DataTableAdditionalRowTitle = Nothing
        Me.Super2d3dGraph1.DataTableAdditionalRowValues = Nothing
        Me.Super2d3dGraph1.DataTableBackColor = System.Drawing.Color.White
        Me.Super2d3dGraph1.DataTableColor = System.Drawing.Color.Black
        Me.Super2d3dGraph1.DataTableFont = New System.Drawing.Font("Arial", 11.0!)
        Me.Super2d3dGraph1.DataTableLastIndex = 0
        Me.Super2d3dGraph1.DataTableStartIndex = 0
        Me.Super2d3dGraph1.DataTableText = "Data Table"
        Me.Super2d3dGraph1.Depth = 30
        Me.Super2d3dGraph1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Super2d3dGraph1.FrontLayerColor = System.Drawing.Color.White
        Me.Super2d3dGraph1.GanttSetToday = New Date(2009, 1, 15, 18, 47, 15, 637)
        Me.Super2d3dGraph1.GanttSetTodayLabel = "Today"
        Me.Super2d3dGraph1.GaugeBackStyle = Nothing
        Me.Super2d3dGraph1.GaugeBigTickStyle = Nothing
        Me.Super2d3dGraph1.GaugeBorderStyle = Nothing
        Me.Super2d3dGraph1.GaugeCentralCircleBackStyle = Nothing
        Me.Super2d3dGraph1.GaugeCentralCircleBorderStyle = Nothing
        Me.Super2d3dGraph1.GaugeCentralCircleRadius = Nothing
        Me.Super2d3dGraph1.GaugeMarginFactor = 0.1!
        Me.Super2d3dGraph1.GaugeNeedleStyle = Nothing
        Me.Super2d3dGraph1.GaugeRangeColors = Nothing
        Me.Super2d3dGraph1.GaugesDividersCount = Nothing
        Me.Super2d3dGraph1.GaugeSmallTickStyle = Nothing
        Me.Super2d3dGraph1.GaugesNumericFormat = Nothing
        Me.Super2d3dGraph1.GaugesScaleMaximum = Nothing
        Me.Super2d3dGraph1.GaugesScaleMinimum = Nothing
        Me.Super2d3dGraph1.GaugesScaleMode = Nothing
        Me.Super2d3dGraph1.GaugeTitles = Nothing
        Me.Super2d3dGraph1.GaugeTitlesFont = New System.Drawing.Font("Verdana", 10.0!)
        Me.Super2d3dGraph1.GridBackgroundImage = Nothing
        Me.Super2d3dGraph1.GridBackgroundImageTransparency = 0
        Me.Super2d3dGraph1.HoleSize = 40
        Me.Super2d3dGraph1.HotSpotBackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Super2d3dGraph1.HotSpotColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Super2d3dGraph1.HotSpotDateTimeFormat = "d"
        Me.Super2d3dGraph1.HotSpotNumericFormat = "N"
        Me.Super2d3dGraph1.HotSpotOutlineEnabled = True
        Me.Super2d3dGraph1.HotSpotsEnabled = True
        Me.Super2d3dGraph1.HotSpotsHitTestPrecision = 10
        Me.Super2d3dGraph1.HotSpotShowCross = False
        Me.Super2d3dGraph1.HotSpotTooltips = Nothing
        Me.Super2d3dGraph1.Image = CType(resources.GetObject("Super2d3dGraph1.Image"), System.Drawing.Bitmap)
        Me.Super2d3dGraph1.ItemColors = Nothing
        Me.Super2d3dGraph1.ItemsHighlight = Nothing
        Me.Super2d3dGraph1.ItemsLegend = Nothing
        Me.Super2d3dGraph1.LegendAlignment = Super2d3dGraphLibrary.STYLEALIGNMENT.FAR
        Me.Super2d3dGraph1.LegendBackColor = System.Drawing.Color.White
        Me.Super2d3dGraph1.LegendColor = System.Drawing.Color.Black
        Me.Super2d3dGraph1.LegendFont = New System.Drawing.Font("Arial", 12.0!)
        Me.Super2d3dGraph1.LegendText = "Legend"
        Me.Super2d3dGraph1.LicenseeIdentifier = "YOUR-LICENSEE-ID"
        Me.Super2d3dGraph1.Location = New System.Drawing.Point(0, 183)
        Me.Super2d3dGraph1.MarginBottom = 20
        Me.Super2d3dGraph1.MarginLeft = 20
        Me.Super2d3dGraph1.MarginRight = 20
        Me.Super2d3dGraph1.MarginTop = 20
        Me.Super2d3dGraph1.MarkHighest = False
        Me.Super2d3dGraph1.MarkLowest = False
        Me.Super2d3dGraph1.Name = "Super2d3dGraph1"
        Me.Super2d3dGraph1.PointSize = 4
        Me.Super2d3dGraph1.PointStyle = Super2d3dGraphLibrary.STYLEPOINT.CIRCLE
        Me.Super2d3dGraph1.Quality = System.Drawing.Drawing2D.SmoothingMode.HighQuality
        Me.Super2d3dGraph1.Resolution = 72
        Me.Super2d3dGraph1.Series = Nothing
        Me.Super2d3dGraph1.SeriesBorderStyle = Nothing
        Me.Super2d3dGraph1.SeriesColor = Nothing
        Me.Super2d3dGraph1.SeriesFillStyle = Nothing
        Me.Super2d3dGraph1.SeriesGap = 0.25!
        Me.Super2d3dGraph1.SeriesLegend = Nothing
        Me.Super2d3dGraph1.SeriesLineStyle = Nothing
        Me.Super2d3dGraph1.SeriesPictures = Nothing
        Me.Super2d3dGraph1.SeriesPointSize = Nothing
        Me.Super2d3dGraph1.SeriesPointStyle = Nothing
        Me.Super2d3dGraph1.ShadowColored = False
        Me.Super2d3dGraph1.ShadowOffset = 5
        Me.Super2d3dGraph1.ShadowSmooth = True
        Me.Super2d3dGraph1.ShowDataTable = False
        Me.Super2d3dGraph1.ShowDividersX = True
        Me.Super2d3dGraph1.ShowDividersZ = True
        Me.Super2d3dGraph1.ShowFrontLayer = False
        Me.Super2d3dGraph1.ShowItemsLegend = False
        Me.Super2d3dGraph1.ShowLegend = False
        Me.Super2d3dGraph1.ShowLegendInDataTable = True
        Me.Super2d3dGraph1.ShowPoints = True
        Me.Super2d3dGraph1.ShowSolidColors = False
        Me.Super2d3dGraph1.ShowSurface = True
        Me.Super2d3dGraph1.ShowValues = True
        Me.Super2d3dGraph1.ShowValuesMax = Double.MaxValue
        Me.Super2d3dGraph1.ShowValuesMin = Double.MinValue
        Me.Super2d3dGraph1.ShowXAxis = False
        Me.Super2d3dGraph1.ShowYAxis = True
        Me.Super2d3dGraph1.ShowZAxis = True
        Me.Super2d3dGraph1.Size = New System.Drawing.Size(994, 493)
        Me.Super2d3dGraph1.SlantX = 30.0!
        Me.Super2d3dGraph1.SlantY = 30.0!
        Me.Super2d3dGraph1.Style = CType(104, Super2d3dGraphLibrary.STYLE2D3D)
        Me.Super2d3dGraph1.SurfaceBrushMaxBrightness = 100
        Me.Super2d3dGraph1.SurfaceBrushMinBrightness = 0
        Me.Super2d3dGraph1.SurfaceGradientHueEnd = Nothing
        Me.Super2d3dGraph1.SurfaceGradientHueStart = Nothing
        Me.Super2d3dGraph1.SurfaceGradientType = Super2d3dGraphLibrary.SURFACE_GRADIENT_TYPE.RADIAL
        Me.Super2d3dGraph1.SurfaceWireOnly = False
        Me.Super2d3dGraph1.TabIndex = 13
        Me.Super2d3dGraph1.Thickness = 5.0!
        Me.Super2d3dGraph1.Title = ""
        Me.Super2d3dGraph1.TitleColor = System.Drawing.Color.Black
        Me.Super2d3dGraph1.TitleFont = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Super2d3dGraph1.ValuesAlignment = System.Drawing.StringAlignment.Far
        Me.Super2d3dGraph1.ValuesBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Super2d3dGraph1.ValuesCaptions = New String() {""}
        Me.Super2d3dGraph1.ValuesColor = System.Drawing.Color.Black
        Me.Super2d3dGraph1.ValuesFont = New System.Drawing.Font("Arial", 11.0!)
        Me.Super2d3dGraph1.ValuesFormat = "N"
        Me.Super2d3dGraph1.ValuesLocationStyle = Super2d3dGraphLibrary.STYLECAPTIONLOCATION.ABOVE
        Me.Super2d3dGraph1.ValuesStyle = Super2d3dGraphLibrary.STYLECAPTION.VALUES
        Me.Super2d3dGraph1.WallsBackColorPrincipal = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Super2d3dGraph1.WallsBackColorSecondary = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Super2d3dGraph1.WallsBackStyle = Super2d3dGraphLibrary.STYLEWALLBACKGROUND.RECTANGLE
        Me.Super2d3dGraph1.WallStyle = Super2d3dGraphLibrary.STYLEWALLS.RECTANGLE
        Me.Super2d3dGraph1.XAxisAngle = 0.3141593!
        Me.Super2d3dGraph1.XAxisColor = System.Drawing.Color.Black
        Me.Super2d3dGraph1.XAxisDividersCount = CType(5, Long)
        Me.Super2d3dGraph1.XAxisHeight = 1000
        Me.Super2d3dGraph1.XAxisLabelsRotated = False
        Me.Super2d3dGraph1.XAxisLabelsRotated90 = False
        Me.Super2d3dGraph1.XAxisNumericFormat = "d"
        Me.Super2d3dGraph1.XAxisScaleMaximum = 0.0!
        Me.Super2d3dGraph1.XAxisScaleMaximumDateTime = New Date(CType(0, Long))
        Me.Super2d3dGraph1.XAxisScaleMinimum = 0.0!
        Me.Super2d3dGraph1.XAxisScaleMinimumDateTime = New Date(CType(0, Long))
        Me.Super2d3dGraph1.XAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.DATETIME
        Me.Super2d3dGraph1.XAxisTickLength = 5
        Me.Super2d3dGraph1.XAxisTitle = "Date"
        Me.Super2d3dGraph1.XAxisTitleFont = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Super2d3dGraph1.XAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
        Me.Super2d3dGraph1.YAxisAngle = 0.6283185!
        Me.Super2d3dGraph1.YAxisColor = System.Drawing.Color.Black
        Me.Super2d3dGraph1.YAxisDividersCount = CType(2, Long)
        Me.Super2d3dGraph1.YAxisIndicators = Nothing
        Me.Super2d3dGraph1.YAxisLabelsRotated = False
        Me.Super2d3dGraph1.YAxisLeftWidth = 0
        Me.Super2d3dGraph1.YAxisLocation = Super2d3dGraphLibrary.STYLEYAXISLOCATION.LEFT
        Me.Super2d3dGraph1.YAxisNumericFormat = "N"
        Me.Super2d3dGraph1.YAxisRightWidth = 0
        Me.Super2d3dGraph1.YAxisScaleMaximum = 0.0!
        Me.Super2d3dGraph1.YAxisScaleMinimum = 0.0!
        Me.Super2d3dGraph1.YAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.AUTOMATIC
        Me.Super2d3dGraph1.YAxisShowDividers = True
        Me.Super2d3dGraph1.YAxisTickLength = 5
        Me.Super2d3dGraph1.YAxisTitle = ""
        Me.Super2d3dGraph1.YAxisTitleFont = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Super2d3dGraph1.YAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
        Me.Super2d3dGraph1.ZAxisAngle = 0.0!
        Me.Super2d3dGraph1.ZAxisColor = System.Drawing.Color.Black
        Me.Super2d3dGraph1.ZAxisDividersCount = CType(5, Long)
        Me.Super2d3dGraph1.ZAxisLabelsRotated = False
        Me.Super2d3dGraph1.ZAxisNumericFormat = "N"
        Me.Super2d3dGraph1.ZAxisScaleMaximum = 0.0!
        Me.Super2d3dGraph1.ZAxisScaleMinimum = 0.0!
        Me.Super2d3dGraph1.ZAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.AUTOMATIC
        Me.Super2d3dGraph1.ZAxisShowDividers = True
        Me.Super2d3dGraph1.ZAxisTickLength = 5
        Me.Super2d3dGraph1.ZAxisTitle = "Row Delay"
        Me.Super2d3dGraph1.ZAxisTitleFont = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Super2d3dGraph1.ZAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(270, 49)
        Me.ToolStripLabel1.Text = "Right click on the graph to see a drop down of options."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 52)
        '
        'GraphMeasurements
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(994, 676)
        Me.Controls.Add(Me.Super2d3dGraph1)
        Me.Controls.Add(Me.ButtonFont)
        Me.Controls.Add(Me.ButtonHeadings)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "GraphMeasurements"
        Me.Text = "Graph Measurements"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents ButtonHeadings As System.Windows.Forms.Button
    Friend WithEvents ButtonFont As System.Windows.Forms.Button
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItemPPV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemAcoustic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemRadial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemVertical As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemTransverse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Super2d3dGraph1 As Super2d3dGraphLibrary.Super2d3dGraph
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
End Class
