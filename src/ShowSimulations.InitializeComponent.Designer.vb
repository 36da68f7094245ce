Partial Class ShowSimulations
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ShowSimulations))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonPreview = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonPageSetup = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButtonDisplay = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItemValues = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemGraphs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemColors = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3D = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButtonFilter = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonHeadings = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonFont = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonImage = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonColors = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonExcel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonFFT = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonCurves = New System.Windows.Forms.ToolStripDropDownButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.Label3D = New System.Windows.Forms.Label()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel3d = New System.Windows.Forms.Panel()
        Me.Super2d3dGraphVV = New Super2d3dGraphLibrary.Super2d3dGraph()
        Me.Super2d3dGraphTF = New Super2d3dGraphLibrary.Super2d3dGraph()
        Me.Super2d3dGraphVF = New Super2d3dGraphLibrary.Super2d3dGraph()
        Me.Super2d3dGraphRV = New Super2d3dGraphLibrary.Super2d3dGraph()
        Me.Super2d3dGraphTV = New Super2d3dGraphLibrary.Super2d3dGraph()
        Me.Super2d3dGraphRF = New Super2d3dGraphLibrary.Super2d3dGraph()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.DataGridViewValues = New System.Windows.Forms.DataGridView()
        Me.DataGridViewColors = New System.Windows.Forms.DataGridView()
        Me.DataGridViewGraphs = New System.Windows.Forms.DataGridView()
        Me.GroupBoxFilter = New System.Windows.Forms.GroupBox()
        Me.ButtonCloseFilter = New System.Windows.Forms.Button()
        Me.ButtonResetFilter = New System.Windows.Forms.Button()
        Me.ButtonApplyFilter = New System.Windows.Forms.Button()
        Me.DataGridViewFilter = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextBoxDescription = New System.Windows.Forms.TextBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TextBoxHeading = New System.Windows.Forms.TextBox()
        Me.ButtonHeading = New System.Windows.Forms.Button()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.ValuesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ABWValues = New Seismograph_Data_Analysis.ABWValues()
        Me.GraphsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ABWGraphs = New Seismograph_Data_Analysis.ABWGraphs()
        Me.ToolStrip1.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel3d.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        CType(Me.DataGridViewValues, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewColors, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewGraphs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxFilter.SuspendLayout()
        CType(Me.DataGridViewFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.ValuesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ABWValues, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GraphsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ABWGraphs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonPrint, Me.ToolStripButtonPreview, Me.ToolStripButtonPageSetup, Me.ToolStripSeparator1, Me.ToolStripDropDownButtonDisplay, Me.ToolStripButtonFilter, Me.ToolStripButton1, Me.ToolStripSeparator2, Me.ToolStripButtonHeadings, Me.ToolStripButtonFont, Me.ToolStripSeparator3, Me.ToolStripButtonImage, Me.ToolStripButtonSave, Me.ToolStripSeparator5, Me.ToolStripButtonColors, Me.ToolStripSeparator6, Me.ToolStripButtonExcel, Me.ToolStripSeparator4, Me.ToolStripButtonFFT, Me.ToolStripButtonCurves})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(990, 52)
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
        Me.ToolStripButtonPreview.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.ToolStripButtonPreview.Name = "ToolStripButtonPreview"
        Me.ToolStripButtonPreview.Size = New System.Drawing.Size(49, 49)
        Me.ToolStripButtonPreview.Text = "Preview"
        Me.ToolStripButtonPreview.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButtonPageSetup
        '
        Me.ToolStripButtonPageSetup.Image = CType(resources.GetObject("ToolStripButtonPageSetup.Image"), System.Drawing.Image)
        Me.ToolStripButtonPageSetup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonPageSetup.Name = "ToolStripButtonPageSetup"
        Me.ToolStripButtonPageSetup.Size = New System.Drawing.Size(66, 49)
        Me.ToolStripButtonPageSetup.Text = "Page Setup"
        Me.ToolStripButtonPageSetup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 52)
        '
        'ToolStripDropDownButtonDisplay
        '
        Me.ToolStripDropDownButtonDisplay.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemValues, Me.ToolStripMenuItemGraphs, Me.ToolStripMenuItemColors, Me.ToolStripMenuItem3D})
        Me.ToolStripDropDownButtonDisplay.Image = CType(resources.GetObject("ToolStripDropDownButtonDisplay.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButtonDisplay.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButtonDisplay.Name = "ToolStripDropDownButtonDisplay"
        Me.ToolStripDropDownButtonDisplay.Size = New System.Drawing.Size(96, 49)
        Me.ToolStripDropDownButtonDisplay.Text = "Analysis Display"
        Me.ToolStripDropDownButtonDisplay.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripMenuItemValues
        '
        Me.ToolStripMenuItemValues.Name = "ToolStripMenuItemValues"
        Me.ToolStripMenuItemValues.Size = New System.Drawing.Size(130, 22)
        Me.ToolStripMenuItemValues.Text = "Values"
        '
        'ToolStripMenuItemGraphs
        '
        Me.ToolStripMenuItemGraphs.Name = "ToolStripMenuItemGraphs"
        Me.ToolStripMenuItemGraphs.Size = New System.Drawing.Size(130, 22)
        Me.ToolStripMenuItemGraphs.Text = "Graphs"
        '
        'ToolStripMenuItemColors
        '
        Me.ToolStripMenuItemColors.Name = "ToolStripMenuItemColors"
        Me.ToolStripMenuItemColors.Size = New System.Drawing.Size(130, 22)
        Me.ToolStripMenuItemColors.Text = "Colors"
        '
        'ToolStripMenuItem3D
        '
        Me.ToolStripMenuItem3D.Name = "ToolStripMenuItem3D"
        Me.ToolStripMenuItem3D.Size = New System.Drawing.Size(130, 22)
        Me.ToolStripMenuItem3D.Text = "3D Graph"
        '
        'ToolStripButtonFilter
        '
        Me.ToolStripButtonFilter.Image = CType(resources.GetObject("ToolStripButtonFilter.Image"), System.Drawing.Image)
        Me.ToolStripButtonFilter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonFilter.Name = "ToolStripButtonFilter"
        Me.ToolStripButtonFilter.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ToolStripButtonFilter.Size = New System.Drawing.Size(41, 49)
        Me.ToolStripButtonFilter.Text = "Filter"
        Me.ToolStripButtonFilter.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(38, 49)
        Me.ToolStripButton1.Text = "Fields"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 52)
        '
        'ToolStripButtonHeadings
        '
        Me.ToolStripButtonHeadings.Image = CType(resources.GetObject("ToolStripButtonHeadings.Image"), System.Drawing.Image)
        Me.ToolStripButtonHeadings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonHeadings.Name = "ToolStripButtonHeadings"
        Me.ToolStripButtonHeadings.Size = New System.Drawing.Size(55, 49)
        Me.ToolStripButtonHeadings.Text = "Headings"
        Me.ToolStripButtonHeadings.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButtonFont
        '
        Me.ToolStripButtonFont.Image = CType(resources.GetObject("ToolStripButtonFont.Image"), System.Drawing.Image)
        Me.ToolStripButtonFont.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonFont.Name = "ToolStripButtonFont"
        Me.ToolStripButtonFont.Size = New System.Drawing.Size(59, 49)
        Me.ToolStripButtonFont.Text = "Data Font"
        Me.ToolStripButtonFont.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 52)
        '
        'ToolStripButtonImage
        '
        Me.ToolStripButtonImage.Image = CType(resources.GetObject("ToolStripButtonImage.Image"), System.Drawing.Image)
        Me.ToolStripButtonImage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonImage.Name = "ToolStripButtonImage"
        Me.ToolStripButtonImage.Size = New System.Drawing.Size(82, 49)
        Me.ToolStripButtonImage.Text = "Save as Image"
        Me.ToolStripButtonImage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButtonSave
        '
        Me.ToolStripButtonSave.Image = CType(resources.GetObject("ToolStripButtonSave.Image"), System.Drawing.Image)
        Me.ToolStripButtonSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonSave.Name = "ToolStripButtonSave"
        Me.ToolStripButtonSave.Size = New System.Drawing.Size(69, 49)
        Me.ToolStripButtonSave.Text = "Save Values"
        Me.ToolStripButtonSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 52)
        '
        'ToolStripButtonColors
        '
        Me.ToolStripButtonColors.Image = CType(resources.GetObject("ToolStripButtonColors.Image"), System.Drawing.Image)
        Me.ToolStripButtonColors.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonColors.Name = "ToolStripButtonColors"
        Me.ToolStripButtonColors.Size = New System.Drawing.Size(68, 49)
        Me.ToolStripButtonColors.Text = "Color Bands"
        Me.ToolStripButtonColors.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 52)
        '
        'ToolStripButtonExcel
        '
        Me.ToolStripButtonExcel.Image = CType(resources.GetObject("ToolStripButtonExcel.Image"), System.Drawing.Image)
        Me.ToolStripButtonExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonExcel.Name = "ToolStripButtonExcel"
        Me.ToolStripButtonExcel.Size = New System.Drawing.Size(76, 49)
        Me.ToolStripButtonExcel.Text = "Send to Excel"
        Me.ToolStripButtonExcel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 52)
        '
        'ToolStripButtonFFT
        '
        Me.ToolStripButtonFFT.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonFFT.Image = CType(resources.GetObject("ToolStripButtonFFT.Image"), System.Drawing.Image)
        Me.ToolStripButtonFFT.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonFFT.Name = "ToolStripButtonFFT"
        Me.ToolStripButtonFFT.Size = New System.Drawing.Size(54, 49)
        Me.ToolStripButtonFFT.Text = "View FFT"
        Me.ToolStripButtonFFT.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButtonCurves
        '
        Me.ToolStripButtonCurves.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonCurves.Image = CType(resources.GetObject("ToolStripButtonCurves.Image"), System.Drawing.Image)
        Me.ToolStripButtonCurves.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonCurves.Name = "ToolStripButtonCurves"
        Me.ToolStripButtonCurves.Size = New System.Drawing.Size(74, 49)
        Me.ToolStripButtonCurves.Text = "View Curve"
        Me.ToolStripButtonCurves.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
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
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Label3D)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(990, 594)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(990, 619)
        Me.ToolStripContainer1.TabIndex = 1
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'Label3D
        '
        Me.Label3D.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Label3D.Location = New System.Drawing.Point(750, 0)
        Me.Label3D.Name = "Label3D"
        Me.Label3D.Size = New System.Drawing.Size(243, 40)
        Me.Label3D.TabIndex = 7
        Me.Label3D.Text = "Right click any graph to see a menu of options for changing parameters, creating P" & _
    "DFs and images."
        '
        'TabPage10
        '
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(943, 541)
        Me.TabPage10.TabIndex = 9
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'TabPage9
        '
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(943, 541)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'TabPage8
        '
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(943, 541)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(943, 541)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(943, 541)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(943, 541)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(943, 541)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(943, 541)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(943, 541)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel3d)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(982, 541)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel3d
        '
        Me.Panel3d.Controls.Add(Me.Super2d3dGraphVV)
        Me.Panel3d.Controls.Add(Me.Super2d3dGraphTF)
        Me.Panel3d.Controls.Add(Me.Super2d3dGraphVF)
        Me.Panel3d.Controls.Add(Me.Super2d3dGraphRV)
        Me.Panel3d.Controls.Add(Me.Super2d3dGraphTV)
        Me.Panel3d.Controls.Add(Me.Super2d3dGraphRF)
        Me.Panel3d.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3d.Location = New System.Drawing.Point(0, 0)
        Me.Panel3d.Name = "Panel3d"
        Me.Panel3d.Size = New System.Drawing.Size(982, 541)
        Me.Panel3d.TabIndex = 22
        '
        'Super2d3dGraphVV
        '
        Me.Super2d3dGraphVV.AutoRefresh = False
        Me.Super2d3dGraphVV.BackStyle = Super2d3dGraphLibrary.STYLEBACKGROUND.Gradient
        Me.Super2d3dGraphVV.BorderColor = System.Drawing.Color.Red
        Me.Super2d3dGraphVV.BubbleMaxRadius = 100
        Me.Super2d3dGraphVV.BuiltinDialogAllowed = True
        Me.Super2d3dGraphVV.BuiltinDialogLanguage = Super2d3dGraphLibrary.LANGUAGE.English
        Me.Super2d3dGraphVV.Calculation = Super2d3dGraphLibrary.CALCULATION.None
        Me.Super2d3dGraphVV.CastShadows = True
        Me.Super2d3dGraphVV.ChartInnerRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.Super2d3dGraphVV.CompositeMode = False
        Me.Super2d3dGraphVV.DataSource = Nothing
        Me.Super2d3dGraphVV.DataSourceMode = Super2d3dGraphLibrary.DATASOURCE_SCHEME.SeriesCompact
        Me.Super2d3dGraphVV.DataTableAdditionalRowTitle = Nothing
        Me.Super2d3dGraphVV.DataTableAdditionalRowValues = Nothing
        Me.Super2d3dGraphVV.DataTableBackColor = System.Drawing.Color.White
        Me.Super2d3dGraphVV.DataTableColor = System.Drawing.Color.Black
        Me.Super2d3dGraphVV.DataTableFont = New System.Drawing.Font("Arial", 11.0!)
        Me.Super2d3dGraphVV.DataTableLastIndex = 0
        Me.Super2d3dGraphVV.DataTableStartIndex = 0
        Me.Super2d3dGraphVV.DataTableText = "Data Table"
        Me.Super2d3dGraphVV.Depth = 30
        Me.Super2d3dGraphVV.FrontLayerColor = System.Drawing.Color.White
        Me.Super2d3dGraphVV.GanttSetToday = New Date(2009, 1, 15, 18, 46, 25, 841)
        Me.Super2d3dGraphVV.GanttSetTodayLabel = "Today"
        Me.Super2d3dGraphVV.GaugeBackStyle = Nothing
        Me.Super2d3dGraphVV.GaugeBigTickStyle = Nothing
        Me.Super2d3dGraphVV.GaugeBorderStyle = Nothing
        Me.Super2d3dGraphVV.GaugeCentralCircleBackStyle = Nothing
        Me.Super2d3dGraphVV.GaugeCentralCircleBorderStyle = Nothing
        Me.Super2d3dGraphVV.GaugeCentralCircleRadius = Nothing
        Me.Super2d3dGraphVV.GaugeMarginFactor = 0.1!
        Me.Super2d3dGraphVV.GaugeNeedleStyle = Nothing
        Me.Super2d3dGraphVV.GaugeRangeColors = Nothing
        Me.Super2d3dGraphVV.GaugesDividersCount = Nothing
        Me.Super2d3dGraphVV.GaugeSmallTickStyle = Nothing
        Me.Super2d3dGraphVV.GaugesNumericFormat = Nothing
        Me.Super2d3dGraphVV.GaugesScaleMaximum = Nothing
        Me.Super2d3dGraphVV.GaugesScaleMinimum = Nothing
        Me.Super2d3dGraphVV.GaugesScaleMode = Nothing
        Me.Super2d3dGraphVV.GaugeTitles = Nothing
        Me.Super2d3dGraphVV.GaugeTitlesFont = New System.Drawing.Font("Verdana", 10.0!)
        Me.Super2d3dGraphVV.GridBackgroundImage = Nothing
        Me.Super2d3dGraphVV.GridBackgroundImageTransparency = 0
        Me.Super2d3dGraphVV.HoleSize = 40
        Me.Super2d3dGraphVV.HotSpotBackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Super2d3dGraphVV.HotSpotColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Super2d3dGraphVV.HotSpotDateTimeFormat = "d"
        Me.Super2d3dGraphVV.HotSpotNumericFormat = "N"
        Me.Super2d3dGraphVV.HotSpotOutlineEnabled = True
        Me.Super2d3dGraphVV.HotSpotsEnabled = True
        Me.Super2d3dGraphVV.HotSpotsHitTestPrecision = 10
        Me.Super2d3dGraphVV.HotSpotShowCross = False
        Me.Super2d3dGraphVV.HotSpotTooltips = Nothing
        Me.Super2d3dGraphVV.Image = CType(resources.GetObject("Super2d3dGraphVV.Image"), System.Drawing.Bitmap)
        Me.Super2d3dGraphVV.ItemColors = Nothing
        Me.Super2d3dGraphVV.ItemsHighlight = Nothing
        Me.Super2d3dGraphVV.ItemsLegend = Nothing
        Me.Super2d3dGraphVV.LegendAlignment = Super2d3dGraphLibrary.STYLEALIGNMENT.Near
        Me.Super2d3dGraphVV.LegendBackColor = System.Drawing.Color.White
        Me.Super2d3dGraphVV.LegendColor = System.Drawing.Color.Black
        Me.Super2d3dGraphVV.LegendFont = New System.Drawing.Font("Arial", 12.0!)
        Me.Super2d3dGraphVV.LegendText = "Legend"
        Me.Super2d3dGraphVV.LicenseeIdentifier = "PROF"
        Me.Super2d3dGraphVV.Location = New System.Drawing.Point(0, 96)
        Me.Super2d3dGraphVV.MarginBottom = 20
        Me.Super2d3dGraphVV.MarginLeft = 20
        Me.Super2d3dGraphVV.MarginRight = 20
        Me.Super2d3dGraphVV.MarginTop = 20
        Me.Super2d3dGraphVV.MarkHighest = False
        Me.Super2d3dGraphVV.MarkLowest = False
        Me.Super2d3dGraphVV.Name = "Super2d3dGraphVV"
        Me.Super2d3dGraphVV.PointSize = 4
        Me.Super2d3dGraphVV.PointStyle = Super2d3dGraphLibrary.STYLEPOINT.RhumbusEmpty
        Me.Super2d3dGraphVV.Quality = System.Drawing.Drawing2D.SmoothingMode.HighQuality
        Me.Super2d3dGraphVV.Resolution = 72
        Me.Super2d3dGraphVV.Series = Nothing
        Me.Super2d3dGraphVV.SeriesBorderStyle = Nothing
        Me.Super2d3dGraphVV.SeriesColor = Nothing
        Me.Super2d3dGraphVV.SeriesFillStyle = Nothing
        Me.Super2d3dGraphVV.SeriesGap = 0.25!
        Me.Super2d3dGraphVV.SeriesLegend = Nothing
        Me.Super2d3dGraphVV.SeriesLineStyle = Nothing
        Me.Super2d3dGraphVV.SeriesPictures = Nothing
        Me.Super2d3dGraphVV.SeriesPointSize = Nothing
        Me.Super2d3dGraphVV.SeriesPointStyle = Nothing
        Me.Super2d3dGraphVV.ShadowColored = False
        Me.Super2d3dGraphVV.ShadowOffset = 5
        Me.Super2d3dGraphVV.ShadowSmooth = True
        Me.Super2d3dGraphVV.ShowDataTable = False
        Me.Super2d3dGraphVV.ShowDividersX = True
        Me.Super2d3dGraphVV.ShowDividersZ = True
        Me.Super2d3dGraphVV.ShowFrontLayer = False
        Me.Super2d3dGraphVV.ShowItemsLegend = False
        Me.Super2d3dGraphVV.ShowLegend = False
        Me.Super2d3dGraphVV.ShowLegendInDataTable = True
        Me.Super2d3dGraphVV.ShowPoints = True
        Me.Super2d3dGraphVV.ShowSolidColors = False
        Me.Super2d3dGraphVV.ShowSurface = True
        Me.Super2d3dGraphVV.ShowValues = False
        Me.Super2d3dGraphVV.ShowValuesMax = Double.MaxValue
        Me.Super2d3dGraphVV.ShowValuesMin = Double.MinValue
        Me.Super2d3dGraphVV.ShowXAxis = True
        Me.Super2d3dGraphVV.ShowYAxis = True
        Me.Super2d3dGraphVV.ShowZAxis = True
        Me.Super2d3dGraphVV.Size = New System.Drawing.Size(100, 100)
        Me.Super2d3dGraphVV.SlantX = 30.0!
        Me.Super2d3dGraphVV.SlantY = 30.0!
        Me.Super2d3dGraphVV.Style = CType(123, Super2d3dGraphLibrary.STYLE2D3D)
        Me.Super2d3dGraphVV.SurfaceBrushMaxBrightness = 100
        Me.Super2d3dGraphVV.SurfaceBrushMinBrightness = 0
        Me.Super2d3dGraphVV.SurfaceGradientHueEnd = Nothing
        Me.Super2d3dGraphVV.SurfaceGradientHueStart = Nothing
        Me.Super2d3dGraphVV.SurfaceGradientType = Super2d3dGraphLibrary.SURFACE_GRADIENT_TYPE.Row
        Me.Super2d3dGraphVV.SurfaceWireOnly = False
        Me.Super2d3dGraphVV.TabIndex = 8
        Me.Super2d3dGraphVV.Thickness = 5.0!
        Me.Super2d3dGraphVV.Title = "Title"
        Me.Super2d3dGraphVV.TitleColor = System.Drawing.Color.Black
        Me.Super2d3dGraphVV.TitleFont = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Super2d3dGraphVV.ValuesAlignment = System.Drawing.StringAlignment.Far
        Me.Super2d3dGraphVV.ValuesBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Super2d3dGraphVV.ValuesCaptions = New String() {""}
        Me.Super2d3dGraphVV.ValuesColor = System.Drawing.Color.Black
        Me.Super2d3dGraphVV.ValuesFont = New System.Drawing.Font("Arial", 11.0!)
        Me.Super2d3dGraphVV.ValuesFormat = "N"
        Me.Super2d3dGraphVV.ValuesLocationStyle = Super2d3dGraphLibrary.STYLECAPTIONLOCATION.Top
        Me.Super2d3dGraphVV.ValuesStyle = Super2d3dGraphLibrary.STYLECAPTION.Absolute
        Me.Super2d3dGraphVV.WallsBackColorPrincipal = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Super2d3dGraphVV.WallsBackColorSecondary = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Super2d3dGraphVV.WallsBackStyle = Super2d3dGraphLibrary.STYLEWALLBACKGROUND.None
        Me.Super2d3dGraphVV.WallStyle = Super2d3dGraphLibrary.STYLEWALLS.None
        Me.Super2d3dGraphVV.XAxisAngle = 0.3141593!
        Me.Super2d3dGraphVV.XAxisColor = System.Drawing.Color.Black
        Me.Super2d3dGraphVV.XAxisDividersCount = CType(5 ,Long)
        Me.Super2d3dGraphVV.XAxisHeight = 1000
        Me.Super2d3dGraphVV.XAxisLabelsRotated = False
        Me.Super2d3dGraphVV.XAxisLabelsRotated90 = False
        Me.Super2d3dGraphVV.XAxisNumericFormat = "N"
        Me.Super2d3dGraphVV.XAxisScaleMaximum = 0.0!
        Me.Super2d3dGraphVV.XAxisScaleMaximumDateTime = New Date(CType(0, Long))
        Me.Super2d3dGraphVV.XAxisScaleMinimum = 0.0!
        Me.Super2d3dGraphVV.XAxisScaleMinimumDateTime = New Date(CType(0, Long))
        Me.Super2d3dGraphVV.XAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.Automatic
        Me.Super2d3dGraphVV.XAxisTickLength = 5
        Me.Super2d3dGraphVV.XAxisTitle = "Hole Delay"
        Me.Super2d3dGraphVV.XAxisTitleFont = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Super2d3dGraphVV.XAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
        Me.Super2d3dGraphVV.YAxisAngle = 0.6283185!
        Me.Super2d3dGraphVV.YAxisColor = System.Drawing.Color.Black
        Me.Super2d3dGraphVV.YAxisDividersCount = CType(2 ,Long)
        Me.Super2d3dGraphVV.YAxisIndicators = Nothing
        Me.Super2d3dGraphVV.YAxisLabelsRotated = False
        Me.Super2d3dGraphVV.YAxisLeftWidth = 0
        Me.Super2d3dGraphVV.YAxisLocation = Super2d3dGraphLibrary.STYLEYAXISLOCATION.Left
        Me.Super2d3dGraphVV.YAxisNumericFormat = "N"
        Me.Super2d3dGraphVV.YAxisRightWidth = 0
        Me.Super2d3dGraphVV.YAxisScaleMaximum = 0.0!
        Me.Super2d3dGraphVV.YAxisScaleMinimum = 0.0!
        Me.Super2d3dGraphVV.YAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.Automatic
        Me.Super2d3dGraphVV.YAxisShowDividers = True
        Me.Super2d3dGraphVV.YAxisTickLength = 5
        Me.Super2d3dGraphVV.YAxisTitle = ""
        Me.Super2d3dGraphVV.YAxisTitleFont = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Super2d3dGraphVV.YAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
        Me.Super2d3dGraphVV.ZAxisAngle = 0.0!
        Me.Super2d3dGraphVV.ZAxisColor = System.Drawing.Color.Black
        Me.Super2d3dGraphVV.ZAxisDividersCount = CType(5 ,Long)
        Me.Super2d3dGraphVV.ZAxisLabelsRotated = False
        Me.Super2d3dGraphVV.ZAxisNumericFormat = "N"
        Me.Super2d3dGraphVV.ZAxisScaleMaximum = 0.0!
        Me.Super2d3dGraphVV.ZAxisScaleMinimum = 0.0!
        Me.Super2d3dGraphVV.ZAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.Automatic
        Me.Super2d3dGraphVV.ZAxisShowDividers = True
        Me.Super2d3dGraphVV.ZAxisTickLength = 5
        Me.Super2d3dGraphVV.ZAxisTitle = "Row Delay"
        Me.Super2d3dGraphVV.ZAxisTitleFont = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Super2d3dGraphVV.ZAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
        '
        'Super2d3dGraphTF
        '
        Me.Super2d3dGraphTF.AutoRefresh = False
        Me.Super2d3dGraphTF.BackStyle = Super2d3dGraphLibrary.STYLEBACKGROUND.Gradient
        Me.Super2d3dGraphTF.BorderColor = System.Drawing.Color.Red
        Me.Super2d3dGraphTF.BubbleMaxRadius = 100
        Me.Super2d3dGraphTF.BuiltinDialogAllowed = True
        Me.Super2d3dGraphTF.BuiltinDialogLanguage = Super2d3dGraphLibrary.LANGUAGE.English
        Me.Super2d3dGraphTF.Calculation = Super2d3dGraphLibrary.CALCULATION.None
        Me.Super2d3dGraphTF.CastShadows = True
        Me.Super2d3dGraphTF.ChartInnerRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.Super2d3dGraphTF.CompositeMode = False
        Me.Super2d3dGraphTF.DataSource = Nothing
        Me.Super2d3dGraphTF.DataSourceMode = Super2d3dGraphLibrary.DATASOURCE_SCHEME.SeriesCompact
        Me.Super2d3dGraphTF.DataTableAdditionalRowTitle = Nothing
        Me.Super2d3dGraphTF.DataTableAdditionalRowValues = Nothing
        Me.Super2d3dGraphTF.DataTableBackColor = System.Drawing.Color.White
        Me.Super2d3dGraphTF.DataTableColor = System.Drawing.Color.Black
        Me.Super2d3dGraphTF.DataTableFont = New System.Drawing.Font("Arial", 11.0!)
        Me.Super2d3dGraphTF.DataTableLastIndex = 0
        Me.Super2d3dGraphTF.DataTableStartIndex = 0
        Me.Super2d3dGraphTF.DataTableText = "Data Table"
        Me.Super2d3dGraphTF.Depth = 30
        Me.Super2d3dGraphTF.FrontLayerColor = System.Drawing.Color.White
        Me.Super2d3dGraphTF.GanttSetToday = New Date(2009, 1, 15, 18, 47, 15, 637)
        Me.Super2d3dGraphTF.GanttSetTodayLabel = "Today"
        Me.Super2d3dGraphTF.GaugeBackStyle = Nothing
        Me.Super2d3dGraphTF.GaugeBigTickStyle = Nothing
        Me.Super2d3dGraphTF.GaugeBorderStyle = Nothing
        Me.Super2d3dGraphTF.GaugeCentralCircleBackStyle = Nothing
        Me.Super2d3dGraphTF.GaugeCentralCircleBorderStyle = Nothing
        Me.Super2d3dGraphTF.GaugeCentralCircleRadius = Nothing
        Me.Super2d3dGraphTF.GaugeMarginFactor = 0.1!
        Me.Super2d3dGraphTF.GaugeNeedleStyle = Nothing
        Me.Super2d3dGraphTF.GaugeRangeColors = Nothing
        Me.Super2d3dGraphTF.GaugesDividersCount = Nothing
        Me.Super2d3dGraphTF.GaugeSmallTickStyle = Nothing
        Me.Super2d3dGraphTF.GaugesNumericFormat = Nothing
        Me.Super2d3dGraphTF.GaugesScaleMaximum = Nothing
        Me.Super2d3dGraphTF.GaugesScaleMinimum = Nothing
        Me.Super2d3dGraphTF.GaugesScaleMode = Nothing
        Me.Super2d3dGraphTF.GaugeTitles = Nothing
        Me.Super2d3dGraphTF.GaugeTitlesFont = New System.Drawing.Font("Verdana", 10.0!)
        Me.Super2d3dGraphTF.GridBackgroundImage = Nothing
        Me.Super2d3dGraphTF.GridBackgroundImageTransparency = 0
        Me.Super2d3dGraphTF.HoleSize = 40
        Me.Super2d3dGraphTF.HotSpotBackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Super2d3dGraphTF.HotSpotColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Super2d3dGraphTF.HotSpotDateTimeFormat = "d"
        Me.Super2d3dGraphTF.HotSpotNumericFormat = "N"
        Me.Super2d3dGraphTF.HotSpotOutlineEnabled = True
        Me.Super2d3dGraphTF.HotSpotsEnabled = True
        Me.Super2d3dGraphTF.HotSpotsHitTestPrecision = 10
        Me.Super2d3dGraphTF.HotSpotShowCross = False
        Me.Super2d3dGraphTF.HotSpotTooltips = Nothing
        Me.Super2d3dGraphTF.Image = CType(resources.GetObject("Super2d3dGraphTF.Image"), System.Drawing.Bitmap)
        Me.Super2d3dGraphTF.ItemColors = Nothing
        Me.Super2d3dGraphTF.ItemsHighlight = Nothing
        Me.Super2d3dGraphTF.ItemsLegend = Nothing
        Me.Super2d3dGraphTF.LegendAlignment = Super2d3dGraphLibrary.STYLEALIGNMENT.Near
        Me.Super2d3dGraphTF.LegendBackColor = System.Drawing.Color.White
        Me.Super2d3dGraphTF.LegendColor = System.Drawing.Color.Black
        Me.Super2d3dGraphTF.LegendFont = New System.Drawing.Font("Arial", 12.0!)
        Me.Super2d3dGraphTF.LegendText = "Legend"
        Me.Super2d3dGraphTF.LicenseeIdentifier = "PROF"
        Me.Super2d3dGraphTF.Location = New System.Drawing.Point(131, 195)
        Me.Super2d3dGraphTF.MarginBottom = 20
        Me.Super2d3dGraphTF.MarginLeft = 20
        Me.Super2d3dGraphTF.MarginRight = 20
        Me.Super2d3dGraphTF.MarginTop = 20
        Me.Super2d3dGraphTF.MarkHighest = False
        Me.Super2d3dGraphTF.MarkLowest = False
        Me.Super2d3dGraphTF.Name = "Super2d3dGraphTF"
        Me.Super2d3dGraphTF.PointSize = 4
        Me.Super2d3dGraphTF.PointStyle = Super2d3dGraphLibrary.STYLEPOINT.RhumbusEmpty
        Me.Super2d3dGraphTF.Quality = System.Drawing.Drawing2D.SmoothingMode.HighQuality
        Me.Super2d3dGraphTF.Resolution = 72
        Me.Super2d3dGraphTF.Series = Nothing
        Me.Super2d3dGraphTF.SeriesBorderStyle = Nothing
        Me.Super2d3dGraphTF.SeriesColor = Nothing
        Me.Super2d3dGraphTF.SeriesFillStyle = Nothing
        Me.Super2d3dGraphTF.SeriesGap = 0.25!
        Me.Super2d3dGraphTF.SeriesLegend = Nothing
        Me.Super2d3dGraphTF.SeriesLineStyle = Nothing
        Me.Super2d3dGraphTF.SeriesPictures = Nothing
        Me.Super2d3dGraphTF.SeriesPointSize = Nothing
        Me.Super2d3dGraphTF.SeriesPointStyle = Nothing
        Me.Super2d3dGraphTF.ShadowColored = False
        Me.Super2d3dGraphTF.ShadowOffset = 5
        Me.Super2d3dGraphTF.ShadowSmooth = True
        Me.Super2d3dGraphTF.ShowDataTable = False
        Me.Super2d3dGraphTF.ShowDividersX = True
        Me.Super2d3dGraphTF.ShowDividersZ = True
        Me.Super2d3dGraphTF.ShowFrontLayer = False
        Me.Super2d3dGraphTF.ShowItemsLegend = False
        Me.Super2d3dGraphTF.ShowLegend = False
        Me.Super2d3dGraphTF.ShowLegendInDataTable = True
        Me.Super2d3dGraphTF.ShowPoints = True
        Me.Super2d3dGraphTF.ShowSolidColors = False
        Me.Super2d3dGraphTF.ShowSurface = True
        Me.Super2d3dGraphTF.ShowValues = False
        Me.Super2d3dGraphTF.ShowValuesMax = Double.MaxValue
        Me.Super2d3dGraphTF.ShowValuesMin = Double.MinValue
        Me.Super2d3dGraphTF.ShowXAxis = True
        Me.Super2d3dGraphTF.ShowYAxis = True
        Me.Super2d3dGraphTF.ShowZAxis = True
        Me.Super2d3dGraphTF.Size = New System.Drawing.Size(100, 100)
        Me.Super2d3dGraphTF.SlantX = 30.0!
        Me.Super2d3dGraphTF.SlantY = 30.0!
        Me.Super2d3dGraphTF.Style = CType(123, Super2d3dGraphLibrary.STYLE2D3D)
        Me.Super2d3dGraphTF.SurfaceBrushMaxBrightness = 100
        Me.Super2d3dGraphTF.SurfaceBrushMinBrightness = 0
        Me.Super2d3dGraphTF.SurfaceGradientHueEnd = Nothing
        Me.Super2d3dGraphTF.SurfaceGradientHueStart = Nothing
        Me.Super2d3dGraphTF.SurfaceGradientType = Super2d3dGraphLibrary.SURFACE_GRADIENT_TYPE.Row
        Me.Super2d3dGraphTF.SurfaceWireOnly = False
        Me.Super2d3dGraphTF.TabIndex = 12
        Me.Super2d3dGraphTF.Thickness = 5.0!
        Me.Super2d3dGraphTF.Title = "Title"
        Me.Super2d3dGraphTF.TitleColor = System.Drawing.Color.Black
        Me.Super2d3dGraphTF.TitleFont = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Super2d3dGraphTF.ValuesAlignment = System.Drawing.StringAlignment.Far
        Me.Super2d3dGraphTF.ValuesBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Super2d3dGraphTF.ValuesCaptions = New String() {""}
        Me.Super2d3dGraphTF.ValuesColor = System.Drawing.Color.Black
        Me.Super2d3dGraphTF.ValuesFont = New System.Drawing.Font("Arial", 11.0!)
        Me.Super2d3dGraphTF.ValuesFormat = "N"
        Me.Super2d3dGraphTF.ValuesLocationStyle = Super2d3dGraphLibrary.STYLECAPTIONLOCATION.Top
        Me.Super2d3dGraphTF.ValuesStyle = Super2d3dGraphLibrary.STYLECAPTION.Absolute
        Me.Super2d3dGraphTF.WallsBackColorPrincipal = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Super2d3dGraphTF.WallsBackColorSecondary = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Super2d3dGraphTF.WallsBackStyle = Super2d3dGraphLibrary.STYLEWALLBACKGROUND.None
        Me.Super2d3dGraphTF.WallStyle = Super2d3dGraphLibrary.STYLEWALLS.None
        Me.Super2d3dGraphTF.XAxisAngle = 0.3141593!
        Me.Super2d3dGraphTF.XAxisColor = System.Drawing.Color.Black
        Me.Super2d3dGraphTF.XAxisDividersCount = CType(5 ,Long)
        Me.Super2d3dGraphTF.XAxisHeight = 1000
        Me.Super2d3dGraphTF.XAxisLabelsRotated = False
        Me.Super2d3dGraphTF.XAxisLabelsRotated90 = False
        Me.Super2d3dGraphTF.XAxisNumericFormat = "N"
        Me.Super2d3dGraphTF.XAxisScaleMaximum = 0.0!
        Me.Super2d3dGraphTF.XAxisScaleMaximumDateTime = New Date(CType(0, Long))
        Me.Super2d3dGraphTF.XAxisScaleMinimum = 0.0!
        Me.Super2d3dGraphTF.XAxisScaleMinimumDateTime = New Date(CType(0, Long))
        Me.Super2d3dGraphTF.XAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.Automatic
        Me.Super2d3dGraphTF.XAxisTickLength = 5
        Me.Super2d3dGraphTF.XAxisTitle = "Hole Delay"
        Me.Super2d3dGraphTF.XAxisTitleFont = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Super2d3dGraphTF.XAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
        Me.Super2d3dGraphTF.YAxisAngle = 0.6283185!
        Me.Super2d3dGraphTF.YAxisColor = System.Drawing.Color.Black
        Me.Super2d3dGraphTF.YAxisDividersCount = CType(2 ,Long)
        Me.Super2d3dGraphTF.YAxisIndicators = Nothing
        Me.Super2d3dGraphTF.YAxisLabelsRotated = False
        Me.Super2d3dGraphTF.YAxisLeftWidth = 0
        Me.Super2d3dGraphTF.YAxisLocation = Super2d3dGraphLibrary.STYLEYAXISLOCATION.Left
        Me.Super2d3dGraphTF.YAxisNumericFormat = "N"
        Me.Super2d3dGraphTF.YAxisRightWidth = 0
        Me.Super2d3dGraphTF.YAxisScaleMaximum = 0.0!
        Me.Super2d3dGraphTF.YAxisScaleMinimum = 0.0!
        Me.Super2d3dGraphTF.YAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.Automatic
        Me.Super2d3dGraphTF.YAxisShowDividers = True
        Me.Super2d3dGraphTF.YAxisTickLength = 5
        Me.Super2d3dGraphTF.YAxisTitle = ""
        Me.Super2d3dGraphTF.YAxisTitleFont = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Super2d3dGraphTF.YAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
        Me.Super2d3dGraphTF.ZAxisAngle = 0.0!
        Me.Super2d3dGraphTF.ZAxisColor = System.Drawing.Color.Black
        Me.Super2d3dGraphTF.ZAxisDividersCount = CType(5 ,Long)
        Me.Super2d3dGraphTF.ZAxisLabelsRotated = False
        Me.Super2d3dGraphTF.ZAxisNumericFormat = "N"
        Me.Super2d3dGraphTF.ZAxisScaleMaximum = 0.0!
        Me.Super2d3dGraphTF.ZAxisScaleMinimum = 0.0!
        Me.Super2d3dGraphTF.ZAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.Automatic
        Me.Super2d3dGraphTF.ZAxisShowDividers = True
        Me.Super2d3dGraphTF.ZAxisTickLength = 5
        Me.Super2d3dGraphTF.ZAxisTitle = "Row Delay"
        Me.Super2d3dGraphTF.ZAxisTitleFont = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Super2d3dGraphTF.ZAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
        '
        'Super2d3dGraphVF
        '
        Me.Super2d3dGraphVF.AutoRefresh = False
        Me.Super2d3dGraphVF.BackStyle = Super2d3dGraphLibrary.STYLEBACKGROUND.Gradient
        Me.Super2d3dGraphVF.BorderColor = System.Drawing.Color.Red
        Me.Super2d3dGraphVF.BubbleMaxRadius = 100
        Me.Super2d3dGraphVF.BuiltinDialogAllowed = True
        Me.Super2d3dGraphVF.BuiltinDialogLanguage = Super2d3dGraphLibrary.LANGUAGE.English
        Me.Super2d3dGraphVF.Calculation = Super2d3dGraphLibrary.CALCULATION.None
        Me.Super2d3dGraphVF.CastShadows = True
        Me.Super2d3dGraphVF.ChartInnerRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.Super2d3dGraphVF.CompositeMode = False
        Me.Super2d3dGraphVF.DataSource = Nothing
        Me.Super2d3dGraphVF.DataSourceMode = Super2d3dGraphLibrary.DATASOURCE_SCHEME.SeriesCompact
        Me.Super2d3dGraphVF.DataTableAdditionalRowTitle = Nothing
        Me.Super2d3dGraphVF.DataTableAdditionalRowValues = Nothing
        Me.Super2d3dGraphVF.DataTableBackColor = System.Drawing.Color.White
        Me.Super2d3dGraphVF.DataTableColor = System.Drawing.Color.Black
        Me.Super2d3dGraphVF.DataTableFont = New System.Drawing.Font("Arial", 11.0!)
        Me.Super2d3dGraphVF.DataTableLastIndex = 0
        Me.Super2d3dGraphVF.DataTableStartIndex = 0
        Me.Super2d3dGraphVF.DataTableText = "Data Table"
        Me.Super2d3dGraphVF.Depth = 30
        Me.Super2d3dGraphVF.FrontLayerColor = System.Drawing.Color.White
        Me.Super2d3dGraphVF.GanttSetToday = New Date(2009, 1, 15, 18, 47, 15, 637)
        Me.Super2d3dGraphVF.GanttSetTodayLabel = "Today"
        Me.Super2d3dGraphVF.GaugeBackStyle = Nothing
        Me.Super2d3dGraphVF.GaugeBigTickStyle = Nothing
        Me.Super2d3dGraphVF.GaugeBorderStyle = Nothing
        Me.Super2d3dGraphVF.GaugeCentralCircleBackStyle = Nothing
        Me.Super2d3dGraphVF.GaugeCentralCircleBorderStyle = Nothing
        Me.Super2d3dGraphVF.GaugeCentralCircleRadius = Nothing
        Me.Super2d3dGraphVF.GaugeMarginFactor = 0.1!
        Me.Super2d3dGraphVF.GaugeNeedleStyle = Nothing
        Me.Super2d3dGraphVF.GaugeRangeColors = Nothing
        Me.Super2d3dGraphVF.GaugesDividersCount = Nothing
        Me.Super2d3dGraphVF.GaugeSmallTickStyle = Nothing
        Me.Super2d3dGraphVF.GaugesNumericFormat = Nothing
        Me.Super2d3dGraphVF.GaugesScaleMaximum = Nothing
        Me.Super2d3dGraphVF.GaugesScaleMinimum = Nothing
        Me.Super2d3dGraphVF.GaugesScaleMode = Nothing
        Me.Super2d3dGraphVF.GaugeTitles = Nothing
        Me.Super2d3dGraphVF.GaugeTitlesFont = New System.Drawing.Font("Verdana", 10.0!)
        Me.Super2d3dGraphVF.GridBackgroundImage = Nothing
        Me.Super2d3dGraphVF.GridBackgroundImageTransparency = 0
        Me.Super2d3dGraphVF.HoleSize = 40
        Me.Super2d3dGraphVF.HotSpotBackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Super2d3dGraphVF.HotSpotColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Super2d3dGraphVF.HotSpotDateTimeFormat = "d"
        Me.Super2d3dGraphVF.HotSpotNumericFormat = "N"
        Me.Super2d3dGraphVF.HotSpotOutlineEnabled = True
        Me.Super2d3dGraphVF.HotSpotsEnabled = True
        Me.Super2d3dGraphVF.HotSpotsHitTestPrecision = 10
        Me.Super2d3dGraphVF.HotSpotShowCross = False
        Me.Super2d3dGraphVF.HotSpotTooltips = Nothing
        Me.Super2d3dGraphVF.Image = CType(resources.GetObject("Super2d3dGraphVF.Image"), System.Drawing.Bitmap)
        Me.Super2d3dGraphVF.ItemColors = Nothing
        Me.Super2d3dGraphVF.ItemsHighlight = Nothing
        Me.Super2d3dGraphVF.ItemsLegend = Nothing
        Me.Super2d3dGraphVF.LegendAlignment = Super2d3dGraphLibrary.STYLEALIGNMENT.Near
        Me.Super2d3dGraphVF.LegendBackColor = System.Drawing.Color.White
        Me.Super2d3dGraphVF.LegendColor = System.Drawing.Color.Black
        Me.Super2d3dGraphVF.LegendFont = New System.Drawing.Font("Arial", 12.0!)
        Me.Super2d3dGraphVF.LegendText = "Legend"
        Me.Super2d3dGraphVF.LicenseeIdentifier = "PROF"
        Me.Super2d3dGraphVF.Location = New System.Drawing.Point(131, 96)
        Me.Super2d3dGraphVF.MarginBottom = 20
        Me.Super2d3dGraphVF.MarginLeft = 20
        Me.Super2d3dGraphVF.MarginRight = 20
        Me.Super2d3dGraphVF.MarginTop = 20
        Me.Super2d3dGraphVF.MarkHighest = False
        Me.Super2d3dGraphVF.MarkLowest = False
        Me.Super2d3dGraphVF.Name = "Super2d3dGraphVF"
        Me.Super2d3dGraphVF.PointSize = 4
        Me.Super2d3dGraphVF.PointStyle = Super2d3dGraphLibrary.STYLEPOINT.RhumbusEmpty
        Me.Super2d3dGraphVF.Quality = System.Drawing.Drawing2D.SmoothingMode.HighQuality
        Me.Super2d3dGraphVF.Resolution = 72
        Me.Super2d3dGraphVF.Series = Nothing
        Me.Super2d3dGraphVF.SeriesBorderStyle = Nothing
        Me.Super2d3dGraphVF.SeriesColor = Nothing
        Me.Super2d3dGraphVF.SeriesFillStyle = Nothing
        Me.Super2d3dGraphVF.SeriesGap = 0.25!
        Me.Super2d3dGraphVF.SeriesLegend = Nothing
        Me.Super2d3dGraphVF.SeriesLineStyle = Nothing
        Me.Super2d3dGraphVF.SeriesPictures = Nothing
        Me.Super2d3dGraphVF.SeriesPointSize = Nothing
        Me.Super2d3dGraphVF.SeriesPointStyle = Nothing
        Me.Super2d3dGraphVF.ShadowColored = False
        Me.Super2d3dGraphVF.ShadowOffset = 5
        Me.Super2d3dGraphVF.ShadowSmooth = True
        Me.Super2d3dGraphVF.ShowDataTable = False
        Me.Super2d3dGraphVF.ShowDividersX = True
        Me.Super2d3dGraphVF.ShowDividersZ = True
        Me.Super2d3dGraphVF.ShowFrontLayer = False
        Me.Super2d3dGraphVF.ShowItemsLegend = False
        Me.Super2d3dGraphVF.ShowLegend = False
        Me.Super2d3dGraphVF.ShowLegendInDataTable = True
        Me.Super2d3dGraphVF.ShowPoints = True
        Me.Super2d3dGraphVF.ShowSolidColors = False
        Me.Super2d3dGraphVF.ShowSurface = True
        Me.Super2d3dGraphVF.ShowValues = False
        Me.Super2d3dGraphVF.ShowValuesMax = Double.MaxValue
        Me.Super2d3dGraphVF.ShowValuesMin = Double.MinValue
        Me.Super2d3dGraphVF.ShowXAxis = True
        Me.Super2d3dGraphVF.ShowYAxis = True
        Me.Super2d3dGraphVF.ShowZAxis = True
        Me.Super2d3dGraphVF.Size = New System.Drawing.Size(100, 100)
        Me.Super2d3dGraphVF.SlantX = 30.0!
        Me.Super2d3dGraphVF.SlantY = 30.0!
        Me.Super2d3dGraphVF.Style = CType(123, Super2d3dGraphLibrary.STYLE2D3D)
        Me.Super2d3dGraphVF.SurfaceBrushMaxBrightness = 100
        Me.Super2d3dGraphVF.SurfaceBrushMinBrightness = 0
        Me.Super2d3dGraphVF.SurfaceGradientHueEnd = Nothing
        Me.Super2d3dGraphVF.SurfaceGradientHueStart = Nothing
        Me.Super2d3dGraphVF.SurfaceGradientType = Super2d3dGraphLibrary.SURFACE_GRADIENT_TYPE.Row
        Me.Super2d3dGraphVF.SurfaceWireOnly = False
        Me.Super2d3dGraphVF.TabIndex = 11
        Me.Super2d3dGraphVF.Thickness = 5.0!
        Me.Super2d3dGraphVF.Title = "Title"
        Me.Super2d3dGraphVF.TitleColor = System.Drawing.Color.Black
        Me.Super2d3dGraphVF.TitleFont = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Super2d3dGraphVF.ValuesAlignment = System.Drawing.StringAlignment.Far
        Me.Super2d3dGraphVF.ValuesBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Super2d3dGraphVF.ValuesCaptions = New String() {""}
        Me.Super2d3dGraphVF.ValuesColor = System.Drawing.Color.Black
        Me.Super2d3dGraphVF.ValuesFont = New System.Drawing.Font("Arial", 11.0!)
        Me.Super2d3dGraphVF.ValuesFormat = "N"
        Me.Super2d3dGraphVF.ValuesLocationStyle = Super2d3dGraphLibrary.STYLECAPTIONLOCATION.Top
        Me.Super2d3dGraphVF.ValuesStyle = Super2d3dGraphLibrary.STYLECAPTION.Absolute
        Me.Super2d3dGraphVF.WallsBackColorPrincipal = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Super2d3dGraphVF.WallsBackColorSecondary = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Super2d3dGraphVF.WallsBackStyle = Super2d3dGraphLibrary.STYLEWALLBACKGROUND.None
        Me.Super2d3dGraphVF.WallStyle = Super2d3dGraphLibrary.STYLEWALLS.None
        Me.Super2d3dGraphVF.XAxisAngle = 0.3141593!
        Me.Super2d3dGraphVF.XAxisColor = System.Drawing.Color.Black
        Me.Super2d3dGraphVF.XAxisDividersCount = CType(5 ,Long)
        Me.Super2d3dGraphVF.XAxisHeight = 1000
        Me.Super2d3dGraphVF.XAxisLabelsRotated = False
        Me.Super2d3dGraphVF.XAxisLabelsRotated90 = False
        Me.Super2d3dGraphVF.XAxisNumericFormat = "N"
        Me.Super2d3dGraphVF.XAxisScaleMaximum = 0.0!
        Me.Super2d3dGraphVF.XAxisScaleMaximumDateTime = New Date(CType(0, Long))
        Me.Super2d3dGraphVF.XAxisScaleMinimum = 0.0!
        Me.Super2d3dGraphVF.XAxisScaleMinimumDateTime = New Date(CType(0, Long))
        Me.Super2d3dGraphVF.XAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.Automatic
        Me.Super2d3dGraphVF.XAxisTickLength = 5
        Me.Super2d3dGraphVF.XAxisTitle = "Hole Delay"
        Me.Super2d3dGraphVF.XAxisTitleFont = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Super2d3dGraphVF.XAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
        Me.Super2d3dGraphVF.YAxisAngle = 0.6283185!
        Me.Super2d3dGraphVF.YAxisColor = System.Drawing.Color.Black
        Me.Super2d3dGraphVF.YAxisDividersCount = CType(2 ,Long)
        Me.Super2d3dGraphVF.YAxisIndicators = Nothing
        Me.Super2d3dGraphVF.YAxisLabelsRotated = False
        Me.Super2d3dGraphVF.YAxisLeftWidth = 0
        Me.Super2d3dGraphVF.YAxisLocation = Super2d3dGraphLibrary.STYLEYAXISLOCATION.Left
        Me.Super2d3dGraphVF.YAxisNumericFormat = "N"
        Me.Super2d3dGraphVF.YAxisRightWidth = 0
        Me.Super2d3dGraphVF.YAxisScaleMaximum = 0.0!
        Me.Super2d3dGraphVF.YAxisScaleMinimum = 0.0!
        Me.Super2d3dGraphVF.YAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.Automatic
        Me.Super2d3dGraphVF.YAxisShowDividers = True
        Me.Super2d3dGraphVF.YAxisTickLength = 5
        Me.Super2d3dGraphVF.YAxisTitle = ""
        Me.Super2d3dGraphVF.YAxisTitleFont = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Super2d3dGraphVF.YAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
        Me.Super2d3dGraphVF.ZAxisAngle = 0.0!
        Me.Super2d3dGraphVF.ZAxisColor = System.Drawing.Color.Black
        Me.Super2d3dGraphVF.ZAxisDividersCount = CType(5 ,Long)
        Me.Super2d3dGraphVF.ZAxisLabelsRotated = False
        Me.Super2d3dGraphVF.ZAxisNumericFormat = "N"
        Me.Super2d3dGraphVF.ZAxisScaleMaximum = 0.0!
        Me.Super2d3dGraphVF.ZAxisScaleMinimum = 0.0!
        Me.Super2d3dGraphVF.ZAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.Automatic
        Me.Super2d3dGraphVF.ZAxisShowDividers = True
        Me.Super2d3dGraphVF.ZAxisTickLength = 5
        Me.Super2d3dGraphVF.ZAxisTitle = "Row Delay"
        Me.Super2d3dGraphVF.ZAxisTitleFont = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Super2d3dGraphVF.ZAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
        '
        'Super2d3dGraphRV
        '
        Me.Super2d3dGraphRV.AutoRefresh = False
        Me.Super2d3dGraphRV.BackStyle = Super2d3dGraphLibrary.STYLEBACKGROUND.Gradient
        Me.Super2d3dGraphRV.BorderColor = System.Drawing.Color.Red
        Me.Super2d3dGraphRV.BubbleMaxRadius = 100
        Me.Super2d3dGraphRV.BuiltinDialogAllowed = True
        Me.Super2d3dGraphRV.BuiltinDialogLanguage = Super2d3dGraphLibrary.LANGUAGE.English
        Me.Super2d3dGraphRV.Calculation = Super2d3dGraphLibrary.CALCULATION.None
        Me.Super2d3dGraphRV.CastShadows = True
        Me.Super2d3dGraphRV.ChartInnerRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.Super2d3dGraphRV.CompositeMode = False
        Me.Super2d3dGraphRV.DataSource = Nothing
        Me.Super2d3dGraphRV.DataSourceMode = Super2d3dGraphLibrary.DATASOURCE_SCHEME.SeriesCompact
        Me.Super2d3dGraphRV.DataTableAdditionalRowTitle = Nothing
        Me.Super2d3dGraphRV.DataTableAdditionalRowValues = Nothing
        Me.Super2d3dGraphRV.DataTableBackColor = System.Drawing.Color.White
        Me.Super2d3dGraphRV.DataTableColor = System.Drawing.Color.Black
        Me.Super2d3dGraphRV.DataTableFont = New System.Drawing.Font("Arial", 11.0!)
        Me.Super2d3dGraphRV.DataTableLastIndex = 0
        Me.Super2d3dGraphRV.DataTableStartIndex = 0
        Me.Super2d3dGraphRV.DataTableText = "Data Table"
        Me.Super2d3dGraphRV.Depth = 30
        Me.Super2d3dGraphRV.FrontLayerColor = System.Drawing.Color.White
        Me.Super2d3dGraphRV.GanttSetToday = New Date(2009, 1, 15, 12, 20, 30, 284)
        Me.Super2d3dGraphRV.GanttSetTodayLabel = "Today"
        Me.Super2d3dGraphRV.GaugeBackStyle = Nothing
        Me.Super2d3dGraphRV.GaugeBigTickStyle = Nothing
        Me.Super2d3dGraphRV.GaugeBorderStyle = Nothing
        Me.Super2d3dGraphRV.GaugeCentralCircleBackStyle = Nothing
        Me.Super2d3dGraphRV.GaugeCentralCircleBorderStyle = Nothing
        Me.Super2d3dGraphRV.GaugeCentralCircleRadius = Nothing
        Me.Super2d3dGraphRV.GaugeMarginFactor = 0.1!
        Me.Super2d3dGraphRV.GaugeNeedleStyle = Nothing
        Me.Super2d3dGraphRV.GaugeRangeColors = Nothing
        Me.Super2d3dGraphRV.GaugesDividersCount = Nothing
        Me.Super2d3dGraphRV.GaugeSmallTickStyle = Nothing
        Me.Super2d3dGraphRV.GaugesNumericFormat = Nothing
        Me.Super2d3dGraphRV.GaugesScaleMaximum = Nothing
        Me.Super2d3dGraphRV.GaugesScaleMinimum = Nothing
        Me.Super2d3dGraphRV.GaugesScaleMode = Nothing
        Me.Super2d3dGraphRV.GaugeTitles = Nothing
        Me.Super2d3dGraphRV.GaugeTitlesFont = New System.Drawing.Font("Verdana", 10.0!)
        Me.Super2d3dGraphRV.GridBackgroundImage = Nothing
        Me.Super2d3dGraphRV.GridBackgroundImageTransparency = 0
        Me.Super2d3dGraphRV.HoleSize = 40
        Me.Super2d3dGraphRV.HotSpotBackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Super2d3dGraphRV.HotSpotColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Super2d3dGraphRV.HotSpotDateTimeFormat = "d"
        Me.Super2d3dGraphRV.HotSpotNumericFormat = "N"
        Me.Super2d3dGraphRV.HotSpotOutlineEnabled = True
        Me.Super2d3dGraphRV.HotSpotsEnabled = True
        Me.Super2d3dGraphRV.HotSpotsHitTestPrecision = 10
        Me.Super2d3dGraphRV.HotSpotShowCross = False
        Me.Super2d3dGraphRV.HotSpotTooltips = Nothing
        Me.Super2d3dGraphRV.Image = CType(resources.GetObject("Super2d3dGraphRV.Image"), System.Drawing.Bitmap)
        Me.Super2d3dGraphRV.ItemColors = Nothing
        Me.Super2d3dGraphRV.ItemsHighlight = Nothing
        Me.Super2d3dGraphRV.ItemsLegend = Nothing
        Me.Super2d3dGraphRV.LegendAlignment = Super2d3dGraphLibrary.STYLEALIGNMENT.Near
        Me.Super2d3dGraphRV.LegendBackColor = System.Drawing.Color.White
        Me.Super2d3dGraphRV.LegendColor = System.Drawing.Color.Black
        Me.Super2d3dGraphRV.LegendFont = New System.Drawing.Font("Arial", 12.0!)
        Me.Super2d3dGraphRV.LegendText = "Legend"
        Me.Super2d3dGraphRV.LicenseeIdentifier = "PROF"
        Me.Super2d3dGraphRV.Location = New System.Drawing.Point(0, 0)
        Me.Super2d3dGraphRV.MarginBottom = 20
        Me.Super2d3dGraphRV.MarginLeft = 20
        Me.Super2d3dGraphRV.MarginRight = 20
        Me.Super2d3dGraphRV.MarginTop = 20
        Me.Super2d3dGraphRV.MarkHighest = False
        Me.Super2d3dGraphRV.MarkLowest = False
        Me.Super2d3dGraphRV.Name = "Super2d3dGraphRV"
        Me.Super2d3dGraphRV.PointSize = 4
        Me.Super2d3dGraphRV.PointStyle = Super2d3dGraphLibrary.STYLEPOINT.RhumbusEmpty
        Me.Super2d3dGraphRV.Quality = System.Drawing.Drawing2D.SmoothingMode.HighQuality
        Me.Super2d3dGraphRV.Resolution = 72
        Me.Super2d3dGraphRV.Series = Nothing
        Me.Super2d3dGraphRV.SeriesBorderStyle = Nothing
        Me.Super2d3dGraphRV.SeriesColor = Nothing
        Me.Super2d3dGraphRV.SeriesFillStyle = Nothing
        Me.Super2d3dGraphRV.SeriesGap = 0.25!
        Me.Super2d3dGraphRV.SeriesLegend = Nothing
        Me.Super2d3dGraphRV.SeriesLineStyle = Nothing
        Me.Super2d3dGraphRV.SeriesPictures = Nothing
        Me.Super2d3dGraphRV.SeriesPointSize = Nothing
        Me.Super2d3dGraphRV.SeriesPointStyle = Nothing
        Me.Super2d3dGraphRV.ShadowColored = False
        Me.Super2d3dGraphRV.ShadowOffset = 5
        Me.Super2d3dGraphRV.ShadowSmooth = True
        Me.Super2d3dGraphRV.ShowDataTable = False
        Me.Super2d3dGraphRV.ShowDividersX = True
        Me.Super2d3dGraphRV.ShowDividersZ = True
        Me.Super2d3dGraphRV.ShowFrontLayer = False
        Me.Super2d3dGraphRV.ShowItemsLegend = False
        Me.Super2d3dGraphRV.ShowLegend = False
        Me.Super2d3dGraphRV.ShowLegendInDataTable = True
        Me.Super2d3dGraphRV.ShowPoints = True
        Me.Super2d3dGraphRV.ShowSolidColors = False
        Me.Super2d3dGraphRV.ShowSurface = True
        Me.Super2d3dGraphRV.ShowValues = False
        Me.Super2d3dGraphRV.ShowValuesMax = Double.MaxValue
        Me.Super2d3dGraphRV.ShowValuesMin = Double.MinValue
        Me.Super2d3dGraphRV.ShowXAxis = True
        Me.Super2d3dGraphRV.ShowYAxis = True
        Me.Super2d3dGraphRV.ShowZAxis = True
        Me.Super2d3dGraphRV.Size = New System.Drawing.Size(100, 100)
        Me.Super2d3dGraphRV.SlantX = 30.0!
        Me.Super2d3dGraphRV.SlantY = 30.0!
        Me.Super2d3dGraphRV.Style = CType(123, Super2d3dGraphLibrary.STYLE2D3D)
        Me.Super2d3dGraphRV.SurfaceBrushMaxBrightness = 100
        Me.Super2d3dGraphRV.SurfaceBrushMinBrightness = 0
        Me.Super2d3dGraphRV.SurfaceGradientHueEnd = Nothing
        Me.Super2d3dGraphRV.SurfaceGradientHueStart = Nothing
        Me.Super2d3dGraphRV.SurfaceGradientType = Super2d3dGraphLibrary.SURFACE_GRADIENT_TYPE.Row
        Me.Super2d3dGraphRV.SurfaceWireOnly = False
        Me.Super2d3dGraphRV.TabIndex = 7
        Me.Super2d3dGraphRV.Thickness = 5.0!
        Me.Super2d3dGraphRV.Title = "Title"
        Me.Super2d3dGraphRV.TitleColor = System.Drawing.Color.Black
        Me.Super2d3dGraphRV.TitleFont = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Super2d3dGraphRV.ValuesAlignment = System.Drawing.StringAlignment.Far
        Me.Super2d3dGraphRV.ValuesBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Super2d3dGraphRV.ValuesCaptions = New String() {""}
        Me.Super2d3dGraphRV.ValuesColor = System.Drawing.Color.Black
        Me.Super2d3dGraphRV.ValuesFont = New System.Drawing.Font("Arial", 11.0!)
        Me.Super2d3dGraphRV.ValuesFormat = "N"
        Me.Super2d3dGraphRV.ValuesLocationStyle = Super2d3dGraphLibrary.STYLECAPTIONLOCATION.Top
        Me.Super2d3dGraphRV.ValuesStyle = Super2d3dGraphLibrary.STYLECAPTION.Absolute
        Me.Super2d3dGraphRV.WallsBackColorPrincipal = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Super2d3dGraphRV.WallsBackColorSecondary = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Super2d3dGraphRV.WallsBackStyle = Super2d3dGraphLibrary.STYLEWALLBACKGROUND.None
        Me.Super2d3dGraphRV.WallStyle = Super2d3dGraphLibrary.STYLEWALLS.None
        Me.Super2d3dGraphRV.XAxisAngle = 0.3141593!
        Me.Super2d3dGraphRV.XAxisColor = System.Drawing.Color.Black
        Me.Super2d3dGraphRV.XAxisDividersCount = CType(5 ,Long)
        Me.Super2d3dGraphRV.XAxisHeight = 1000
        Me.Super2d3dGraphRV.XAxisLabelsRotated = False
        Me.Super2d3dGraphRV.XAxisLabelsRotated90 = False
        Me.Super2d3dGraphRV.XAxisNumericFormat = "N"
        Me.Super2d3dGraphRV.XAxisScaleMaximum = 0.0!
        Me.Super2d3dGraphRV.XAxisScaleMaximumDateTime = New Date(CType(0, Long))
        Me.Super2d3dGraphRV.XAxisScaleMinimum = 0.0!
        Me.Super2d3dGraphRV.XAxisScaleMinimumDateTime = New Date(CType(0, Long))
        Me.Super2d3dGraphRV.XAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.Automatic
        Me.Super2d3dGraphRV.XAxisTickLength = 5
        Me.Super2d3dGraphRV.XAxisTitle = "Hole Delay"
        Me.Super2d3dGraphRV.XAxisTitleFont = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Super2d3dGraphRV.XAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
        Me.Super2d3dGraphRV.YAxisAngle = 0.6283185!
        Me.Super2d3dGraphRV.YAxisColor = System.Drawing.Color.Black
        Me.Super2d3dGraphRV.YAxisDividersCount = CType(2 ,Long)
        Me.Super2d3dGraphRV.YAxisIndicators = Nothing
        Me.Super2d3dGraphRV.YAxisLabelsRotated = False
        Me.Super2d3dGraphRV.YAxisLeftWidth = 0
        Me.Super2d3dGraphRV.YAxisLocation = Super2d3dGraphLibrary.STYLEYAXISLOCATION.Left
        Me.Super2d3dGraphRV.YAxisNumericFormat = "N"
        Me.Super2d3dGraphRV.YAxisRightWidth = 0
        Me.Super2d3dGraphRV.YAxisScaleMaximum = 0.0!
        Me.Super2d3dGraphRV.YAxisScaleMinimum = 0.0!
        Me.Super2d3dGraphRV.YAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.Automatic
        Me.Super2d3dGraphRV.YAxisShowDividers = True
        Me.Super2d3dGraphRV.YAxisTickLength = 5
        Me.Super2d3dGraphRV.YAxisTitle = ""
        Me.Super2d3dGraphRV.YAxisTitleFont = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Super2d3dGraphRV.YAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
        Me.Super2d3dGraphRV.ZAxisAngle = 0.0!
        Me.Super2d3dGraphRV.ZAxisColor = System.Drawing.Color.Black
        Me.Super2d3dGraphRV.ZAxisDividersCount = CType(5 ,Long)
        Me.Super2d3dGraphRV.ZAxisLabelsRotated = False
        Me.Super2d3dGraphRV.ZAxisNumericFormat = "N"
        Me.Super2d3dGraphRV.ZAxisScaleMaximum = 0.0!
        Me.Super2d3dGraphRV.ZAxisScaleMinimum = 0.0!
        Me.Super2d3dGraphRV.ZAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.Automatic
        Me.Super2d3dGraphRV.ZAxisShowDividers = True
        Me.Super2d3dGraphRV.ZAxisTickLength = 5
        Me.Super2d3dGraphRV.ZAxisTitle = "Row Delay"
        Me.Super2d3dGraphRV.ZAxisTitleFont = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Super2d3dGraphRV.ZAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
        '
        'Super2d3dGraphTV
        '
        Me.Super2d3dGraphTV.AutoRefresh = False
        Me.Super2d3dGraphTV.BackStyle = Super2d3dGraphLibrary.STYLEBACKGROUND.Gradient
        Me.Super2d3dGraphTV.BorderColor = System.Drawing.Color.Red
        Me.Super2d3dGraphTV.BubbleMaxRadius = 100
        Me.Super2d3dGraphTV.BuiltinDialogAllowed = True
        Me.Super2d3dGraphTV.BuiltinDialogLanguage = Super2d3dGraphLibrary.LANGUAGE.English
        Me.Super2d3dGraphTV.Calculation = Super2d3dGraphLibrary.CALCULATION.None
        Me.Super2d3dGraphTV.CastShadows = True
        Me.Super2d3dGraphTV.ChartInnerRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.Super2d3dGraphTV.CompositeMode = False
        Me.Super2d3dGraphTV.DataSource = Nothing
        Me.Super2d3dGraphTV.DataSourceMode = Super2d3dGraphLibrary.DATASOURCE_SCHEME.SeriesCompact
        Me.Super2d3dGraphTV.DataTableAdditionalRowTitle = Nothing
        Me.Super2d3dGraphTV.DataTableAdditionalRowValues = Nothing
        Me.Super2d3dGraphTV.DataTableBackColor = System.Drawing.Color.White
        Me.Super2d3dGraphTV.DataTableColor = System.Drawing.Color.Black
        Me.Super2d3dGraphTV.DataTableFont = New System.Drawing.Font("Arial", 11.0!)
        Me.Super2d3dGraphTV.DataTableLastIndex = 0
        Me.Super2d3dGraphTV.DataTableStartIndex = 0
        Me.Super2d3dGraphTV.DataTableText = "Data Table"
        Me.Super2d3dGraphTV.Depth = 30
        Me.Super2d3dGraphTV.FrontLayerColor = System.Drawing.Color.White
        Me.Super2d3dGraphTV.GanttSetToday = New Date(2009, 1, 15, 18, 46, 45, 950)
        Me.Super2d3dGraphTV.GanttSetTodayLabel = "Today"
        Me.Super2d3dGraphTV.GaugeBackStyle = Nothing
        Me.Super2d3dGraphTV.GaugeBigTickStyle = Nothing
        Me.Super2d3dGraphTV.GaugeBorderStyle = Nothing
        Me.Super2d3dGraphTV.GaugeCentralCircleBackStyle = Nothing
        Me.Super2d3dGraphTV.GaugeCentralCircleBorderStyle = Nothing
        Me.Super2d3dGraphTV.GaugeCentralCircleRadius = Nothing
        Me.Super2d3dGraphTV.GaugeMarginFactor = 0.1!
        Me.Super2d3dGraphTV.GaugeNeedleStyle = Nothing
        Me.Super2d3dGraphTV.GaugeRangeColors = Nothing
        Me.Super2d3dGraphTV.GaugesDividersCount = Nothing
        Me.Super2d3dGraphTV.GaugeSmallTickStyle = Nothing
        Me.Super2d3dGraphTV.GaugesNumericFormat = Nothing
        Me.Super2d3dGraphTV.GaugesScaleMaximum = Nothing
        Me.Super2d3dGraphTV.GaugesScaleMinimum = Nothing
        Me.Super2d3dGraphTV.GaugesScaleMode = Nothing
        Me.Super2d3dGraphTV.GaugeTitles = Nothing
        Me.Super2d3dGraphTV.GaugeTitlesFont = New System.Drawing.Font("Verdana", 10.0!)
        Me.Super2d3dGraphTV.GridBackgroundImage = Nothing
        Me.Super2d3dGraphTV.GridBackgroundImageTransparency = 0
        Me.Super2d3dGraphTV.HoleSize = 40
        Me.Super2d3dGraphTV.HotSpotBackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Super2d3dGraphTV.HotSpotColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Super2d3dGraphTV.HotSpotDateTimeFormat = "d"
        Me.Super2d3dGraphTV.HotSpotNumericFormat = "N"
        Me.Super2d3dGraphTV.HotSpotOutlineEnabled = True
        Me.Super2d3dGraphTV.HotSpotsEnabled = True
        Me.Super2d3dGraphTV.HotSpotsHitTestPrecision = 10
        Me.Super2d3dGraphTV.HotSpotShowCross = False
        Me.Super2d3dGraphTV.HotSpotTooltips = Nothing
        Me.Super2d3dGraphTV.Image = CType(resources.GetObject("Super2d3dGraphTV.Image"), System.Drawing.Bitmap)
        Me.Super2d3dGraphTV.ItemColors = Nothing
        Me.Super2d3dGraphTV.ItemsHighlight = Nothing
        Me.Super2d3dGraphTV.ItemsLegend = Nothing
        Me.Super2d3dGraphTV.LegendAlignment = Super2d3dGraphLibrary.STYLEALIGNMENT.Near
        Me.Super2d3dGraphTV.LegendBackColor = System.Drawing.Color.White
        Me.Super2d3dGraphTV.LegendColor = System.Drawing.Color.Black
        Me.Super2d3dGraphTV.LegendFont = New System.Drawing.Font("Arial", 12.0!)
        Me.Super2d3dGraphTV.LegendText = "Legend"
        Me.Super2d3dGraphTV.LicenseeIdentifier = "PROF"
        Me.Super2d3dGraphTV.Location = New System.Drawing.Point(3, 197)
        Me.Super2d3dGraphTV.MarginBottom = 20
        Me.Super2d3dGraphTV.MarginLeft = 20
        Me.Super2d3dGraphTV.MarginRight = 20
        Me.Super2d3dGraphTV.MarginTop = 20
        Me.Super2d3dGraphTV.MarkHighest = False
        Me.Super2d3dGraphTV.MarkLowest = False
        Me.Super2d3dGraphTV.Name = "Super2d3dGraphTV"
        Me.Super2d3dGraphTV.PointSize = 4
        Me.Super2d3dGraphTV.PointStyle = Super2d3dGraphLibrary.STYLEPOINT.RhumbusEmpty
        Me.Super2d3dGraphTV.Quality = System.Drawing.Drawing2D.SmoothingMode.HighQuality
        Me.Super2d3dGraphTV.Resolution = 72
        Me.Super2d3dGraphTV.Series = Nothing
        Me.Super2d3dGraphTV.SeriesBorderStyle = Nothing
        Me.Super2d3dGraphTV.SeriesColor = Nothing
        Me.Super2d3dGraphTV.SeriesFillStyle = Nothing
        Me.Super2d3dGraphTV.SeriesGap = 0.25!
        Me.Super2d3dGraphTV.SeriesLegend = Nothing
        Me.Super2d3dGraphTV.SeriesLineStyle = Nothing
        Me.Super2d3dGraphTV.SeriesPictures = Nothing
        Me.Super2d3dGraphTV.SeriesPointSize = Nothing
        Me.Super2d3dGraphTV.SeriesPointStyle = Nothing
        Me.Super2d3dGraphTV.ShadowColored = False
        Me.Super2d3dGraphTV.ShadowOffset = 5
        Me.Super2d3dGraphTV.ShadowSmooth = True
        Me.Super2d3dGraphTV.ShowDataTable = False
        Me.Super2d3dGraphTV.ShowDividersX = True
        Me.Super2d3dGraphTV.ShowDividersZ = True
        Me.Super2d3dGraphTV.ShowFrontLayer = False
        Me.Super2d3dGraphTV.ShowItemsLegend = False
        Me.Super2d3dGraphTV.ShowLegend = False
        Me.Super2d3dGraphTV.ShowLegendInDataTable = True
        Me.Super2d3dGraphTV.ShowPoints = True
        Me.Super2d3dGraphTV.ShowSolidColors = False
        Me.Super2d3dGraphTV.ShowSurface = True
        Me.Super2d3dGraphTV.ShowValues = False
        Me.Super2d3dGraphTV.ShowValuesMax = Double.MaxValue
        Me.Super2d3dGraphTV.ShowValuesMin = Double.MinValue
        Me.Super2d3dGraphTV.ShowXAxis = True
        Me.Super2d3dGraphTV.ShowYAxis = True
        Me.Super2d3dGraphTV.ShowZAxis = True
        Me.Super2d3dGraphTV.Size = New System.Drawing.Size(100, 100)
        Me.Super2d3dGraphTV.SlantX = 30.0!
        Me.Super2d3dGraphTV.SlantY = 30.0!
        Me.Super2d3dGraphTV.Style = CType(123, Super2d3dGraphLibrary.STYLE2D3D)
        Me.Super2d3dGraphTV.SurfaceBrushMaxBrightness = 100
        Me.Super2d3dGraphTV.SurfaceBrushMinBrightness = 0
        Me.Super2d3dGraphTV.SurfaceGradientHueEnd = Nothing
        Me.Super2d3dGraphTV.SurfaceGradientHueStart = Nothing
        Me.Super2d3dGraphTV.SurfaceGradientType = Super2d3dGraphLibrary.SURFACE_GRADIENT_TYPE.Row
        Me.Super2d3dGraphTV.SurfaceWireOnly = False
        Me.Super2d3dGraphTV.TabIndex = 9
        Me.Super2d3dGraphTV.Thickness = 5.0!
        Me.Super2d3dGraphTV.Title = "Title"
        Me.Super2d3dGraphTV.TitleColor = System.Drawing.Color.Black
        Me.Super2d3dGraphTV.TitleFont = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Super2d3dGraphTV.ValuesAlignment = System.Drawing.StringAlignment.Far
        Me.Super2d3dGraphTV.ValuesBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Super2d3dGraphTV.ValuesCaptions = New String() {""}
        Me.Super2d3dGraphTV.ValuesColor = System.Drawing.Color.Black
        Me.Super2d3dGraphTV.ValuesFont = New System.Drawing.Font("Arial", 11.0!)
        Me.Super2d3dGraphTV.ValuesFormat = "N"
        Me.Super2d3dGraphTV.ValuesLocationStyle = Super2d3dGraphLibrary.STYLECAPTIONLOCATION.Top
        Me.Super2d3dGraphTV.ValuesStyle = Super2d3dGraphLibrary.STYLECAPTION.Absolute
        Me.Super2d3dGraphTV.WallsBackColorPrincipal = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Super2d3dGraphTV.WallsBackColorSecondary = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Super2d3dGraphTV.WallsBackStyle = Super2d3dGraphLibrary.STYLEWALLBACKGROUND.None
        Me.Super2d3dGraphTV.WallStyle = Super2d3dGraphLibrary.STYLEWALLS.None
        Me.Super2d3dGraphTV.XAxisAngle = 0.3141593!
        Me.Super2d3dGraphTV.XAxisColor = System.Drawing.Color.Black
        Me.Super2d3dGraphTV.XAxisDividersCount = CType(5 ,Long)
        Me.Super2d3dGraphTV.XAxisHeight = 1000
        Me.Super2d3dGraphTV.XAxisLabelsRotated = False
        Me.Super2d3dGraphTV.XAxisLabelsRotated90 = False
        Me.Super2d3dGraphTV.XAxisNumericFormat = "N"
        Me.Super2d3dGraphTV.XAxisScaleMaximum = 0.0!
        Me.Super2d3dGraphTV.XAxisScaleMaximumDateTime = New Date(CType(0, Long))
        Me.Super2d3dGraphTV.XAxisScaleMinimum = 0.0!
        Me.Super2d3dGraphTV.XAxisScaleMinimumDateTime = New Date(CType(0, Long))
        Me.Super2d3dGraphTV.XAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.Automatic
        Me.Super2d3dGraphTV.XAxisTickLength = 5
        Me.Super2d3dGraphTV.XAxisTitle = "Hole Delay"
        Me.Super2d3dGraphTV.XAxisTitleFont = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Super2d3dGraphTV.XAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
        Me.Super2d3dGraphTV.YAxisAngle = 0.6283185!
        Me.Super2d3dGraphTV.YAxisColor = System.Drawing.Color.Black
        Me.Super2d3dGraphTV.YAxisDividersCount = CType(2 ,Long)
        Me.Super2d3dGraphTV.YAxisIndicators = Nothing
        Me.Super2d3dGraphTV.YAxisLabelsRotated = False
        Me.Super2d3dGraphTV.YAxisLeftWidth = 0
        Me.Super2d3dGraphTV.YAxisLocation = Super2d3dGraphLibrary.STYLEYAXISLOCATION.Left
        Me.Super2d3dGraphTV.YAxisNumericFormat = "N"
        Me.Super2d3dGraphTV.YAxisRightWidth = 0
        Me.Super2d3dGraphTV.YAxisScaleMaximum = 0.0!
        Me.Super2d3dGraphTV.YAxisScaleMinimum = 0.0!
        Me.Super2d3dGraphTV.YAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.Automatic
        Me.Super2d3dGraphTV.YAxisShowDividers = True
        Me.Super2d3dGraphTV.YAxisTickLength = 5
        Me.Super2d3dGraphTV.YAxisTitle = ""
        Me.Super2d3dGraphTV.YAxisTitleFont = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Super2d3dGraphTV.YAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
        Me.Super2d3dGraphTV.ZAxisAngle = 0.0!
        Me.Super2d3dGraphTV.ZAxisColor = System.Drawing.Color.Black
        Me.Super2d3dGraphTV.ZAxisDividersCount = CType(5 ,Long)
        Me.Super2d3dGraphTV.ZAxisLabelsRotated = False
        Me.Super2d3dGraphTV.ZAxisNumericFormat = "N"
        Me.Super2d3dGraphTV.ZAxisScaleMaximum = 0.0!
        Me.Super2d3dGraphTV.ZAxisScaleMinimum = 0.0!
        Me.Super2d3dGraphTV.ZAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.Automatic
        Me.Super2d3dGraphTV.ZAxisShowDividers = True
        Me.Super2d3dGraphTV.ZAxisTickLength = 5
        Me.Super2d3dGraphTV.ZAxisTitle = "Row Delay"
        Me.Super2d3dGraphTV.ZAxisTitleFont = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Super2d3dGraphTV.ZAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
        '
        'Super2d3dGraphRF
        '
        Me.Super2d3dGraphRF.AutoRefresh = False
        Me.Super2d3dGraphRF.BackStyle = Super2d3dGraphLibrary.STYLEBACKGROUND.Gradient
        Me.Super2d3dGraphRF.BorderColor = System.Drawing.Color.Red
        Me.Super2d3dGraphRF.BubbleMaxRadius = 100
        Me.Super2d3dGraphRF.BuiltinDialogAllowed = True
        Me.Super2d3dGraphRF.BuiltinDialogLanguage = Super2d3dGraphLibrary.LANGUAGE.English
        Me.Super2d3dGraphRF.Calculation = Super2d3dGraphLibrary.CALCULATION.None
        Me.Super2d3dGraphRF.CastShadows = True
        Me.Super2d3dGraphRF.ChartInnerRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.Super2d3dGraphRF.CompositeMode = False
        Me.Super2d3dGraphRF.DataSource = Nothing
        Me.Super2d3dGraphRF.DataSourceMode = Super2d3dGraphLibrary.DATASOURCE_SCHEME.SeriesCompact
        Me.Super2d3dGraphRF.DataTableAdditionalRowTitle = Nothing
        Me.Super2d3dGraphRF.DataTableAdditionalRowValues = Nothing
        Me.Super2d3dGraphRF.DataTableBackColor = System.Drawing.Color.White
        Me.Super2d3dGraphRF.DataTableColor = System.Drawing.Color.Black
        Me.Super2d3dGraphRF.DataTableFont = New System.Drawing.Font("Arial", 11.0!)
        Me.Super2d3dGraphRF.DataTableLastIndex = 0
        Me.Super2d3dGraphRF.DataTableStartIndex = 0
        Me.Super2d3dGraphRF.DataTableText = "Data Table"
        Me.Super2d3dGraphRF.Depth = 30
        Me.Super2d3dGraphRF.FrontLayerColor = System.Drawing.Color.White
        Me.Super2d3dGraphRF.GanttSetToday = New Date(2009, 1, 15, 18, 47, 15, 637)
        Me.Super2d3dGraphRF.GanttSetTodayLabel = "Today"
        Me.Super2d3dGraphRF.GaugeBackStyle = Nothing
        Me.Super2d3dGraphRF.GaugeBigTickStyle = Nothing
        Me.Super2d3dGraphRF.GaugeBorderStyle = Nothing
        Me.Super2d3dGraphRF.GaugeCentralCircleBackStyle = Nothing
        Me.Super2d3dGraphRF.GaugeCentralCircleBorderStyle = Nothing
        Me.Super2d3dGraphRF.GaugeCentralCircleRadius = Nothing
        Me.Super2d3dGraphRF.GaugeMarginFactor = 0.1!
        Me.Super2d3dGraphRF.GaugeNeedleStyle = Nothing
        Me.Super2d3dGraphRF.GaugeRangeColors = Nothing
        Me.Super2d3dGraphRF.GaugesDividersCount = Nothing
        Me.Super2d3dGraphRF.GaugeSmallTickStyle = Nothing
        Me.Super2d3dGraphRF.GaugesNumericFormat = Nothing
        Me.Super2d3dGraphRF.GaugesScaleMaximum = Nothing
        Me.Super2d3dGraphRF.GaugesScaleMinimum = Nothing
        Me.Super2d3dGraphRF.GaugesScaleMode = Nothing
        Me.Super2d3dGraphRF.GaugeTitles = Nothing
        Me.Super2d3dGraphRF.GaugeTitlesFont = New System.Drawing.Font("Verdana", 10.0!)
        Me.Super2d3dGraphRF.GridBackgroundImage = Nothing
        Me.Super2d3dGraphRF.GridBackgroundImageTransparency = 0
        Me.Super2d3dGraphRF.HoleSize = 40
        Me.Super2d3dGraphRF.HotSpotBackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Super2d3dGraphRF.HotSpotColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Super2d3dGraphRF.HotSpotDateTimeFormat = "d"
        Me.Super2d3dGraphRF.HotSpotNumericFormat = "N"
        Me.Super2d3dGraphRF.HotSpotOutlineEnabled = True
        Me.Super2d3dGraphRF.HotSpotsEnabled = True
        Me.Super2d3dGraphRF.HotSpotsHitTestPrecision = 10
        Me.Super2d3dGraphRF.HotSpotShowCross = False
        Me.Super2d3dGraphRF.HotSpotTooltips = Nothing
        Me.Super2d3dGraphRF.Image = CType(resources.GetObject("Super2d3dGraphRF.Image"), System.Drawing.Bitmap)
        Me.Super2d3dGraphRF.ItemColors = Nothing
        Me.Super2d3dGraphRF.ItemsHighlight = Nothing
        Me.Super2d3dGraphRF.ItemsLegend = Nothing
        Me.Super2d3dGraphRF.LegendAlignment = Super2d3dGraphLibrary.STYLEALIGNMENT.Near
        Me.Super2d3dGraphRF.LegendBackColor = System.Drawing.Color.White
        Me.Super2d3dGraphRF.LegendColor = System.Drawing.Color.Black
        Me.Super2d3dGraphRF.LegendFont = New System.Drawing.Font("Arial", 12.0!)
        Me.Super2d3dGraphRF.LegendText = "Legend"
        Me.Super2d3dGraphRF.LicenseeIdentifier = "LICENSEE_ID_PLACEHOLDER"
        Me.Super2d3dGraphRF.Location = New System.Drawing.Point(131, 0)
        Me.Super2d3dGraphRF.MarginBottom = 20
        Me.Super2d3dGraphRF.MarginLeft = 20
        Me.Super2d3dGraphRF.MarginRight = 20
        Me.Super2d3dGraphRF.MarginTop = 20
        Me.Super2d3dGraphRF.MarkHighest = False
        Me.Super2d3dGraphRF.MarkLowest = False
        Me.Super2d3dGraphRF.Name = "Super2d3dGraphRF"
        Me.Super2d3dGraphRF.PointSize = 4
        Me.Super2d3dGraphRF.PointStyle = Super2d3dGraphLibrary.STYLEPOINT.RhumbusEmpty
        Me.Super2d3dGraphRF.Quality = System.Drawing.Drawing2D.SmoothingMode.HighQuality
        Me.Super2d3dGraphRF.Resolution = 72
        Me.Super2d3dGraphRF.Series = Nothing
        Me.Super2d3dGraphRF.SeriesBorderStyle = Nothing
        Me.Super2d3dGraphRF.SeriesColor = Nothing
        Me.Super2d3dGraphRF.SeriesFillStyle = Nothing
        Me.Super2d3dGraphRF.SeriesGap = 0.25!
        Me.Super2d3dGraphRF.SeriesLegend = Nothing
        Me.Super2d3dGraphRF.SeriesLineStyle = Nothing
        Me.Super2d3dGraphRF.SeriesPictures = Nothing
        Me.Super2d3dGraphRF.SeriesPointSize = Nothing
        Me.Super2d3dGraphRF.SeriesPointStyle = Nothing
        Me.Super2d3dGraphRF.ShadowColored = False
        Me.Super2d3dGraphRF.ShadowOffset = 5
        Me.Super2d3dGraphRF.ShadowSmooth = True
        Me.Super2d3dGraphRF.ShowDataTable = False
        Me.Super2d3dGraphRF.ShowDividersX = True
        Me.Super2d3dGraphRF.ShowDividersZ = True
        Me.Super2d3dGraphRF.ShowFrontLayer = False
        Me.Super2d3dGraphRF.ShowItemsLegend = False
        Me.Super2d3dGraphRF.ShowLegend = False
        Me.Super2d3dGraphRF.ShowLegendInDataTable = True
        Me.Super2d3dGraphRF.ShowPoints = True
        Me.Super2d3dGraphRF.ShowSolidColors = False
        Me.Super2d3dGraphRF.ShowSurface = True
        Me.Super2d3dGraphRF.ShowValues = False
        Me.Super2d3dGraphRF.ShowValuesMax = Double.MaxValue
        Me.Super2d3dGraphRF.ShowValuesMin = Double.MinValue
        Me.Super2d3dGraphRF.ShowXAxis = True
        Me.Super2d3dGraphRF.ShowYAxis = True
        Me.Super2d3dGraphRF.ShowZAxis = True
        Me.Super2d3dGraphRF.Size = New System.Drawing.Size(100, 100)
        Me.Super2d3dGraphRF.SlantX = 30.0!
        Me.Super2d3dGraphRF.SlantY = 30.0!
        Me.Super2d3dGraphRF.Style = CType(123, Super2d3dGraphLibrary.STYLE2D3D)
        Me.Super2d3dGraphRF.SurfaceBrushMaxBrightness = 100
        Me.Super2d3dGraphRF.SurfaceBrushMinBrightness = 0
        Me.Super2d3dGraphRF.SurfaceGradientHueEnd = Nothing
        Me.Super2d3dGraphRF.SurfaceGradientHueStart = Nothing
        Me.Super2d3dGraphRF.SurfaceGradientType = Super2d3dGraphLibrary.SURFACE_GRADIENT_TYPE.Row
        Me.Super2d3dGraphRF.SurfaceWireOnly = False
        Me.Super2d3dGraphRF.TabIndex = 12
        Me.Super2d3dGraphRF.Thickness = 5.0!
        Me.Super2d3dGraphRF.Title = "Title"
        Me.Super2d3dGraphRF.TitleColor = System.Drawing.Color.Black
        Me.Super2d3dGraphRF.TitleFont = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Super2d3dGraphRF.ValuesAlignment = System.Drawing.StringAlignment.Far
        Me.Super2d3dGraphRF.ValuesBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Super2d3dGraphRF.ValuesCaptions = New String() {""}
        Me.Super2d3dGraphRF.ValuesColor = System.Drawing.Color.Black
        Me.Super2d3dGraphRF.ValuesFont = New System.Drawing.Font("Arial", 11.0!)
        Me.Super2d3dGraphRF.ValuesFormat = "N"
        Me.Super2d3dGraphRF.ValuesLocationStyle = Super2d3dGraphLibrary.STYLECAPTIONLOCATION.Top
        Me.Super2d3dGraphRF.ValuesStyle = Super2d3dGraphLibrary.STYLECAPTION.Absolute
        Me.Super2d3dGraphRF.WallsBackColorPrincipal = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Super2d3dGraphRF.WallsBackColorSecondary = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Super2d3dGraphRF.WallsBackStyle = Super2d3dGraphLibrary.STYLEWALLBACKGROUND.None
        Me.Super2d3dGraphRF.WallStyle = Super2d3dGraphLibrary.STYLEWALLS.None
        Me.Super2d3dGraphRF.XAxisAngle = 0.3141593!
        Me.Super2d3dGraphRF.XAxisColor = System.Drawing.Color.Black
        Me.Super2d3dGraphRF.XAxisDividersCount = CType(5 ,Long)
        Me.Super2d3dGraphRF.XAxisHeight = 1000
        Me.Super2d3dGraphRF.XAxisLabelsRotated = False
        Me.Super2d3dGraphRF.XAxisLabelsRotated90 = False
        Me.Super2d3dGraphRF.XAxisNumericFormat = "N"
        Me.Super2d3dGraphRF.XAxisScaleMaximum = 0.0!
        Me.Super2d3dGraphRF.XAxisScaleMaximumDateTime = New Date(CType(0, Long))
        Me.Super2d3dGraphRF.XAxisScaleMinimum = 0.0!
        Me.Super2d3dGraphRF.XAxisScaleMinimumDateTime = New Date(CType(0, Long))
        Me.Super2d3dGraphRF.XAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.Automatic
        Me.Super2d3dGraphRF.XAxisTickLength = 5
        Me.Super2d3dGraphRF.XAxisTitle = "Hole Delay"
        Me.Super2d3dGraphRF.XAxisTitleFont = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Super2d3dGraphRF.XAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
        Me.Super2d3dGraphRF.YAxisAngle = 0.6283185!
        Me.Super2d3dGraphRF.YAxisColor = System.Drawing.Color.Black
        Me.Super2d3dGraphRF.YAxisDividersCount = CType(2 ,Long)
        Me.Super2d3dGraphRF.YAxisIndicators = Nothing
        Me.Super2d3dGraphRF.YAxisLabelsRotated = False
        Me.Super2d3dGraphRF.YAxisLeftWidth = 0
        Me.Super2d3dGraphRF.YAxisLocation = Super2d3dGraphLibrary.STYLEYAXISLOCATION.Left
        Me.Super2d3dGraphRF.YAxisNumericFormat = "N"
        Me.Super2d3dGraphRF.YAxisRightWidth = 0
        Me.Super2d3dGraphRF.YAxisScaleMaximum = 0.0!
        Me.Super2d3dGraphRF.YAxisScaleMinimum = 0.0!
        Me.Super2d3dGraphRF.YAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.Automatic
        Me.Super2d3dGraphRF.YAxisShowDividers = True
        Me.Super2d3dGraphRF.YAxisTickLength = 5
        Me.Super2d3dGraphRF.YAxisTitle = ""
        Me.Super2d3dGraphRF.YAxisTitleFont = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Super2d3dGraphRF.YAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
        Me.Super2d3dGraphRF.ZAxisAngle = 0.0!
        Me.Super2d3dGraphRF.ZAxisColor = System.Drawing.Color.Black
        Me.Super2d3dGraphRF.ZAxisDividersCount = CType(5 ,Long)
        Me.Super2d3dGraphRF.ZAxisLabelsRotated = False
        Me.Super2d3dGraphRF.ZAxisNumericFormat = "N"
        Me.Super2d3dGraphRF.ZAxisScaleMaximum = 0.0!
        Me.Super2d3dGraphRF.ZAxisScaleMinimum = 0.0!
        Me.Super2d3dGraphRF.ZAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.Automatic
        Me.Super2d3dGraphRF.ZAxisShowDividers = True
        Me.Super2d3dGraphRF.ZAxisTickLength = 5
        Me.Super2d3dGraphRF.ZAxisTitle = "Row Delay"
        Me.Super2d3dGraphRF.ZAxisTitleFont = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Super2d3dGraphRF.ZAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 52)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(990, 567)
        Me.TabControl1.TabIndex = 1
        '
        'DataGridViewValues
        '
        Me.DataGridViewValues.AllowUserToAddRows = False
        Me.DataGridViewValues.AllowUserToDeleteRows = False
        Me.DataGridViewValues.AllowUserToResizeColumns = False
        Me.DataGridViewValues.AllowUserToResizeRows = False
        Me.DataGridViewValues.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewValues.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewValues.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewValues.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewValues.Location = New System.Drawing.Point(0, 74)
        Me.DataGridViewValues.Name = "DataGridViewValues"
        Me.DataGridViewValues.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewValues.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewValues.RowHeadersVisible = False
        Me.DataGridViewValues.Size = New System.Drawing.Size(990, 545)
        Me.DataGridViewValues.TabIndex = 16
        '
        'DataGridViewColors
        '
        Me.DataGridViewColors.AllowUserToAddRows = False
        Me.DataGridViewColors.AllowUserToDeleteRows = False
        Me.DataGridViewColors.AllowUserToResizeColumns = False
        Me.DataGridViewColors.AllowUserToResizeRows = False
        Me.DataGridViewColors.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewColors.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewColors.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewColors.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewColors.Location = New System.Drawing.Point(0, 74)
        Me.DataGridViewColors.Name = "DataGridViewColors"
        Me.DataGridViewColors.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewColors.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewColors.RowHeadersVisible = False
        Me.DataGridViewColors.Size = New System.Drawing.Size(990, 545)
        Me.DataGridViewColors.TabIndex = 19
        '
        'DataGridViewGraphs
        '
        Me.DataGridViewGraphs.AllowUserToAddRows = False
        Me.DataGridViewGraphs.AllowUserToDeleteRows = False
        Me.DataGridViewGraphs.AllowUserToResizeColumns = False
        Me.DataGridViewGraphs.AllowUserToResizeRows = False
        Me.DataGridViewGraphs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewGraphs.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewGraphs.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewGraphs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewGraphs.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewGraphs.Location = New System.Drawing.Point(0, 74)
        Me.DataGridViewGraphs.Name = "DataGridViewGraphs"
        Me.DataGridViewGraphs.ReadOnly = True
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewGraphs.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewGraphs.RowHeadersVisible = False
        Me.DataGridViewGraphs.Size = New System.Drawing.Size(990, 545)
        Me.DataGridViewGraphs.TabIndex = 17
        '
        'GroupBoxFilter
        '
        Me.GroupBoxFilter.BackColor = System.Drawing.Color.Gainsboro
        Me.GroupBoxFilter.Controls.Add(Me.ButtonCloseFilter)
        Me.GroupBoxFilter.Controls.Add(Me.ButtonResetFilter)
        Me.GroupBoxFilter.Controls.Add(Me.ButtonApplyFilter)
        Me.GroupBoxFilter.Controls.Add(Me.DataGridViewFilter)
        Me.GroupBoxFilter.Controls.Add(Me.TextBoxDescription)
        Me.GroupBoxFilter.Location = New System.Drawing.Point(54, 197)
        Me.GroupBoxFilter.Name = "GroupBoxFilter"
        Me.GroupBoxFilter.Size = New System.Drawing.Size(748, 224)
        Me.GroupBoxFilter.TabIndex = 20
        Me.GroupBoxFilter.TabStop = False
        Me.GroupBoxFilter.Text = "Choose Filter"
        Me.GroupBoxFilter.Visible = False
        '
        'ButtonCloseFilter
        '
        Me.ButtonCloseFilter.AutoSize = True
        Me.ButtonCloseFilter.Location = New System.Drawing.Point(677, 79)
        Me.ButtonCloseFilter.Name = "ButtonCloseFilter"
        Me.ButtonCloseFilter.Size = New System.Drawing.Size(54, 23)
        Me.ButtonCloseFilter.TabIndex = 12
        Me.ButtonCloseFilter.Text = "Close"
        Me.ButtonCloseFilter.UseVisualStyleBackColor = True
        '
        'ButtonResetFilter
        '
        Me.ButtonResetFilter.AutoSize = True
        Me.ButtonResetFilter.Location = New System.Drawing.Point(677, 50)
        Me.ButtonResetFilter.Name = "ButtonResetFilter"
        Me.ButtonResetFilter.Size = New System.Drawing.Size(54, 23)
        Me.ButtonResetFilter.TabIndex = 11
        Me.ButtonResetFilter.Text = "Reset"
        Me.ButtonResetFilter.UseVisualStyleBackColor = True
        '
        'ButtonApplyFilter
        '
        Me.ButtonApplyFilter.AutoSize = True
        Me.ButtonApplyFilter.Location = New System.Drawing.Point(677, 19)
        Me.ButtonApplyFilter.Name = "ButtonApplyFilter"
        Me.ButtonApplyFilter.Size = New System.Drawing.Size(54, 23)
        Me.ButtonApplyFilter.TabIndex = 10
        Me.ButtonApplyFilter.Text = "Apply"
        Me.ButtonApplyFilter.UseVisualStyleBackColor = True
        '
        'DataGridViewFilter
        '
        Me.DataGridViewFilter.AllowUserToAddRows = False
        Me.DataGridViewFilter.AllowUserToDeleteRows = False
        Me.DataGridViewFilter.AllowUserToResizeColumns = False
        Me.DataGridViewFilter.AllowUserToResizeRows = False
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewFilter.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewFilter.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewFilter.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column4, Me.Column2, Me.Column3})
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewFilter.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewFilter.Location = New System.Drawing.Point(16, 19)
        Me.DataGridViewFilter.Name = "DataGridViewFilter"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewFilter.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewFilter.RowHeadersVisible = False
        Me.DataGridViewFilter.Size = New System.Drawing.Size(473, 188)
        Me.DataGridViewFilter.TabIndex = 8
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle13
        Me.Column1.HeaderText = "Filter"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 35
        '
        'Column4
        '
        Me.Column4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column4.HeaderText = "Description"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 66
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column2.HeaderText = "From"
        Me.Column2.Name = "Column2"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 36
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column3.HeaderText = "To"
        Me.Column3.Name = "Column3"
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 26
        '
        'TextBoxDescription
        '
        Me.TextBoxDescription.Location = New System.Drawing.Point(495, 19)
        Me.TextBoxDescription.Multiline = True
        Me.TextBoxDescription.Name = "TextBoxDescription"
        Me.TextBoxDescription.Size = New System.Drawing.Size(176, 79)
        Me.TextBoxDescription.TabIndex = 7
        Me.TextBoxDescription.Text = "Enter a range of hole delay values in milliseconds."
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.SystemColors.Desktop
        Me.SplitContainer1.Location = New System.Drawing.Point(172, 50)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TextBoxHeading)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.ButtonHeading)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ButtonClose)
        Me.SplitContainer1.Size = New System.Drawing.Size(340, 146)
        Me.SplitContainer1.SplitterDistance = 251
        Me.SplitContainer1.TabIndex = 21
        Me.SplitContainer1.Visible = False
        '
        'TextBoxHeading
        '
        Me.TextBoxHeading.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBoxHeading.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxHeading.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxHeading.Multiline = True
        Me.TextBoxHeading.Name = "TextBoxHeading"
        Me.TextBoxHeading.Size = New System.Drawing.Size(251, 146)
        Me.TextBoxHeading.TabIndex = 0
        '
        'ButtonHeading
        '
        Me.ButtonHeading.AutoSize = True
        Me.ButtonHeading.Location = New System.Drawing.Point(2, 10)
        Me.ButtonHeading.Name = "ButtonHeading"
        Me.ButtonHeading.Size = New System.Drawing.Size(75, 36)
        Me.ButtonHeading.TabIndex = 0
        Me.ButtonHeading.Text = "Headings" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Database"
        Me.ButtonHeading.UseVisualStyleBackColor = True
        '
        'ButtonClose
        '
        Me.ButtonClose.AutoSize = True
        Me.ButtonClose.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonClose.Location = New System.Drawing.Point(34, 106)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(43, 23)
        Me.ButtonClose.TabIndex = 1
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "C:\HelpandManualProjects\SDAV10\SDAV10.chm"
        '
        'ValuesBindingSource
        '
        Me.ValuesBindingSource.DataMember = "Values"
        Me.ValuesBindingSource.DataSource = Me.ABWValues
        '
        'ABWValues
        '
        Me.ABWValues.DataSetName = "ABWValues"
        Me.ABWValues.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'GraphsBindingSource
        '
        Me.GraphsBindingSource.DataMember = "Values"
        Me.GraphsBindingSource.DataSource = Me.ABWGraphs
        '
        'ABWGraphs
        '
        Me.ABWGraphs.DataSetName = "ABWGraphs"
        Me.ABWGraphs.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ShowSimulations
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(990, 619)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.GroupBoxFilter)
        Me.Controls.Add(Me.DataGridViewColors)
        Me.Controls.Add(Me.DataGridViewGraphs)
        Me.Controls.Add(Me.DataGridViewValues)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpProvider1.SetHelpKeyword(Me, "830")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ShowSimulations"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "Signature Analysis"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.Panel3d.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        CType(Me.DataGridViewValues, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewColors, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewGraphs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxFilter.ResumeLayout(False)
        Me.GroupBoxFilter.PerformLayout()
        CType(Me.DataGridViewFilter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.ValuesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ABWValues, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GraphsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ABWGraphs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
