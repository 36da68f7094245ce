Partial Class Analyze
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Analyze))
		Me.WaveformToolStrip = New System.Windows.Forms.ToolStrip()
		Me.WaveformToolStripLabel = New System.Windows.Forms.ToolStripLabel()
		Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
		Me.WaveformLabelWindowTime = New System.Windows.Forms.ToolStripLabel()
		Me.WaveformTextBoxWindowFrom = New System.Windows.Forms.ToolStripTextBox()
		Me.WaveformLabelto = New System.Windows.Forms.ToolStripLabel()
		Me.WaveformTextBoxWindowTo = New System.Windows.Forms.ToolStripTextBox()
		Me.WaveformLabelSeconds1 = New System.Windows.Forms.ToolStripLabel()
		Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
		Me.WaveformLabelScaleSeismic = New System.Windows.Forms.ToolStripLabel()
		Me.WaveformTextBoxSeismicScale = New System.Windows.Forms.ToolStripTextBox()
		Me.WaveformLabelSeismicUnits = New System.Windows.Forms.ToolStripLabel()
		Me.WaveformLabelAirScale = New System.Windows.Forms.ToolStripLabel()
		Me.WaveformTextBoxAcousticScale = New System.Windows.Forms.ToolStripTextBox()
		Me.WaveformLabelAirUnits = New System.Windows.Forms.ToolStripLabel()
		Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
		Me.WaveformButtonApply = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
		Me.WaveformLabelLocator = New System.Windows.Forms.ToolStripLabel()
		Me.WaveformTextBoxLocator = New System.Windows.Forms.ToolStripTextBox()
		Me.ToolStripButtonClose = New System.Windows.Forms.ToolStripButton()
		Me.WaveformLabelSeconds2 = New System.Windows.Forms.ToolStripLabel()
		Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
		Me.ToolStripDropDownButtonOptions = New System.Windows.Forms.ToolStripDropDownButton()
		Me.ToolStripMenuItemHeadings = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItemPrint = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItemPreview = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItemText = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItemImage = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItemEnlarge = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
		Me.WaveformLabelRecord = New System.Windows.Forms.ToolStripLabel()
		Me.HScrollLocator = New System.Windows.Forms.HScrollBar()
		Me.ToolStripFFT = New System.Windows.Forms.ToolStrip()
		Me.FFTLabelTools = New System.Windows.Forms.ToolStripLabel()
		Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
		Me.FFTLabelRange = New System.Windows.Forms.ToolStripLabel()
		Me.FFTTextBoxFrom = New System.Windows.Forms.ToolStripTextBox()
		Me.FFTLabelto = New System.Windows.Forms.ToolStripLabel()
		Me.FFTTextBoxTo = New System.Windows.Forms.ToolStripTextBox()
		Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
		Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
		Me.FFTLabelScale = New System.Windows.Forms.ToolStripLabel()
		Me.FFTTextBoxScale = New System.Windows.Forms.ToolStripTextBox()
		Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
		Me.FFTButtonApply = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
		Me.FFTButtonSave = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
		Me.FFTButtonPower = New System.Windows.Forms.ToolStripButton()
		Me.NumericUpDownRecords = New System.Windows.Forms.NumericUpDown()
		Me.RichTextBoxRecord = New System.Windows.Forms.RichTextBox()
		Me.RichTextBoxHeadings = New System.Windows.Forms.RichTextBox()
		Me.RichTextBoxRecord2 = New System.Windows.Forms.RichTextBox()
		Me.RichTextBoxInformation = New System.Windows.Forms.RichTextBox()
		Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
		Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
		Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
		Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
		Me.PanelWaveform = New System.Windows.Forms.Panel()
		Me.GroupBoxLocatorData = New System.Windows.Forms.GroupBox()
		Me.TextBoxLocatorData = New System.Windows.Forms.TextBox()
		Me.PictureBoxWaveform = New System.Windows.Forms.PictureBox()
		Me.CheckBoxShowLocator = New System.Windows.Forms.CheckBox()
		Me.ToolStripCurves = New System.Windows.Forms.ToolStrip()
		Me.CurvesLabelTools = New System.Windows.Forms.ToolStripLabel()
		Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
		Me.CurvesLabelRange = New System.Windows.Forms.ToolStripLabel()
		Me.CurvesTextBoxFrom = New System.Windows.Forms.ToolStripTextBox()
		Me.CurvesLabelTo = New System.Windows.Forms.ToolStripLabel()
		Me.CurvesTextBoxTo = New System.Windows.Forms.ToolStripTextBox()
		Me.CurvesLabelHz = New System.Windows.Forms.ToolStripLabel()
		Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
		Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
		Me.CurvesButtonApply = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
		Me.CurvesButtonSave = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
		Me.CurvesButtonList = New System.Windows.Forms.ToolStripButton()
		Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.PanelAnalysis = New System.Windows.Forms.Panel()
		Me.Super2d3dGraphDRT = New Super2d3dGraphLibrary.Super2d3dGraph()
		Me.Super2d3dGraphDTV = New Super2d3dGraphLibrary.Super2d3dGraph()
		Me.PrintPreviewControl1 = New System.Windows.Forms.PrintPreviewControl()
		Me.Super2d3dGraphDRV = New Super2d3dGraphLibrary.Super2d3dGraph()
		Me.Super2d3dGraphVR = New Super2d3dGraphLibrary.Super2d3dGraph()
		Me.Super2d3dGraphVT = New Super2d3dGraphLibrary.Super2d3dGraph()
		Me.Super2d3dGraphVV = New Super2d3dGraphLibrary.Super2d3dGraph()
		Me.PictureBoxAnalysis = New System.Windows.Forms.PictureBox()
		Me.ButtonAnimateStart = New System.Windows.Forms.Button()
		Me.GroupBoxAnimate = New System.Windows.Forms.GroupBox()
		Me.ButtonAnimateStop = New System.Windows.Forms.Button()
		Me.RadioButtonFastest = New System.Windows.Forms.RadioButton()
		Me.RadioButtonMedium = New System.Windows.Forms.RadioButton()
		Me.RadioButtonSlowest = New System.Windows.Forms.RadioButton()
		Me.ToolStripConvert = New System.Windows.Forms.ToolStrip()
		Me.ConvertLabelTools = New System.Windows.Forms.ToolStripLabel()
		Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
		Me.ConvertToolStripLabelScale = New System.Windows.Forms.ToolStripLabel()
		Me.ConvertToolStripTextBoxScale = New System.Windows.Forms.ToolStripTextBox()
		Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
		Me.ConvertToolStripButtonApply = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
		Me.ConvertoolStripButtonText = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripResponse = New System.Windows.Forms.ToolStrip()
		Me.ResponseLabelTools = New System.Windows.Forms.ToolStripLabel()
		Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
		Me.ResponseToolStripLabelScale = New System.Windows.Forms.ToolStripLabel()
		Me.ResponseToolStripTextBoxScale = New System.Windows.Forms.ToolStripTextBox()
		Me.ResponseToolStripLabelDamping = New System.Windows.Forms.ToolStripLabel()
		Me.ResponseToolStripTextBoxDamping = New System.Windows.Forms.ToolStripTextBox()
		Me.ResponseToolStripLabelFrequency = New System.Windows.Forms.ToolStripLabel()
		Me.ResponseToolStripTextBoxFrequency = New System.Windows.Forms.ToolStripTextBox()
		Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
		Me.ResponseToolStripButtonApply = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
		Me.ResponseButtonSave = New System.Windows.Forms.ToolStripButton()
		Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
		Me.PictureBoxCals = New System.Windows.Forms.PictureBox()
		Me.ButtonSaveHeadings = New System.Windows.Forms.Button()
		Me.WaveformToolStrip.SuspendLayout()
		Me.ToolStripFFT.SuspendLayout()
		CType(Me.NumericUpDownRecords, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PanelWaveform.SuspendLayout()
		Me.GroupBoxLocatorData.SuspendLayout()
		CType(Me.PictureBoxWaveform, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ToolStripCurves.SuspendLayout()
		Me.PanelAnalysis.SuspendLayout()
		CType(Me.PictureBoxAnalysis, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBoxAnimate.SuspendLayout()
		Me.ToolStripConvert.SuspendLayout()
		Me.ToolStripResponse.SuspendLayout()
		CType(Me.PictureBoxCals, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'WaveformToolStrip
		'
		Me.WaveformToolStrip.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.WaveformToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WaveformToolStripLabel, Me.ToolStripSeparator6, Me.WaveformLabelWindowTime, Me.WaveformTextBoxWindowFrom, Me.WaveformLabelto, Me.WaveformTextBoxWindowTo, Me.WaveformLabelSeconds1, Me.ToolStripSeparator1, Me.WaveformLabelScaleSeismic, Me.WaveformTextBoxSeismicScale, Me.WaveformLabelSeismicUnits, Me.WaveformLabelAirScale, Me.WaveformTextBoxAcousticScale, Me.WaveformLabelAirUnits, Me.ToolStripSeparator2, Me.WaveformButtonApply, Me.ToolStripSeparator9, Me.WaveformLabelLocator, Me.WaveformTextBoxLocator, Me.ToolStripButtonClose, Me.WaveformLabelSeconds2, Me.ToolStripSeparator7, Me.ToolStripDropDownButtonOptions, Me.ToolStripSeparator8, Me.WaveformLabelRecord})
		Me.WaveformToolStrip.Location = New System.Drawing.Point(0, 0)
		Me.WaveformToolStrip.Name = "WaveformToolStrip"
		Me.WaveformToolStrip.Size = New System.Drawing.Size(909, 36)
		Me.WaveformToolStrip.TabIndex = 0
		Me.WaveformToolStrip.Text = "ToolStrip1"
		'
		'WaveformToolStripLabel
		'
		Me.WaveformToolStripLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.WaveformToolStripLabel.Name = "WaveformToolStripLabel"
		Me.WaveformToolStripLabel.Size = New System.Drawing.Size(36, 33)
		Me.WaveformToolStripLabel.Text = "Tools"
		'
		'ToolStripSeparator6
		'
		Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
		Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 36)
		'
		'WaveformLabelWindowTime
		'
		Me.WaveformLabelWindowTime.ForeColor = System.Drawing.Color.Black
		Me.WaveformLabelWindowTime.Name = "WaveformLabelWindowTime"
		Me.WaveformLabelWindowTime.Size = New System.Drawing.Size(45, 33)
		Me.WaveformLabelWindowTime.Text = "Window"
		'
		'WaveformTextBoxWindowFrom
		'
		Me.WaveformTextBoxWindowFrom.AutoSize = False
		Me.WaveformTextBoxWindowFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.WaveformTextBoxWindowFrom.MaxLength = 5
		Me.WaveformTextBoxWindowFrom.Name = "WaveformTextBoxWindowFrom"
		Me.WaveformTextBoxWindowFrom.Size = New System.Drawing.Size(45, 21)
		Me.WaveformTextBoxWindowFrom.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'WaveformLabelto
		'
		Me.WaveformLabelto.Name = "WaveformLabelto"
		Me.WaveformLabelto.Size = New System.Drawing.Size(17, 33)
		Me.WaveformLabelto.Text = "to"
		'
		'WaveformTextBoxWindowTo
		'
		Me.WaveformTextBoxWindowTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.WaveformTextBoxWindowTo.MaxLength = 5
		Me.WaveformTextBoxWindowTo.Name = "WaveformTextBoxWindowTo"
		Me.WaveformTextBoxWindowTo.Size = New System.Drawing.Size(45, 36)
		Me.WaveformTextBoxWindowTo.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'WaveformLabelSeconds1
		'
		Me.WaveformLabelSeconds1.Name = "WaveformLabelSeconds1"
		Me.WaveformLabelSeconds1.Size = New System.Drawing.Size(24, 33)
		Me.WaveformLabelSeconds1.Text = "Sec"
		Me.WaveformLabelSeconds1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'ToolStripSeparator1
		'
		Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
		Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 36)
		'
		'WaveformLabelScaleSeismic
		'
		Me.WaveformLabelScaleSeismic.Name = "WaveformLabelScaleSeismic"
		Me.WaveformLabelScaleSeismic.Size = New System.Drawing.Size(41, 33)
		Me.WaveformLabelScaleSeismic.Text = "Seismic"
		'
		'WaveformTextBoxSeismicScale
		'
		Me.WaveformTextBoxSeismicScale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.WaveformTextBoxSeismicScale.Name = "WaveformTextBoxSeismicScale"
		Me.WaveformTextBoxSeismicScale.Size = New System.Drawing.Size(40, 36)
		Me.WaveformTextBoxSeismicScale.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'WaveformLabelSeismicUnits
		'
		Me.WaveformLabelSeismicUnits.Name = "WaveformLabelSeismicUnits"
		Me.WaveformLabelSeismicUnits.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
		Me.WaveformLabelSeismicUnits.Size = New System.Drawing.Size(25, 33)
		Me.WaveformLabelSeismicUnits.Text = "ips"
		Me.WaveformLabelSeismicUnits.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'WaveformLabelAirScale
		'
		Me.WaveformLabelAirScale.Name = "WaveformLabelAirScale"
		Me.WaveformLabelAirScale.Size = New System.Drawing.Size(47, 33)
		Me.WaveformLabelAirScale.Text = "Acoustic"
		'
		'WaveformTextBoxAcousticScale
		'
		Me.WaveformTextBoxAcousticScale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.WaveformTextBoxAcousticScale.Name = "WaveformTextBoxAcousticScale"
		Me.WaveformTextBoxAcousticScale.Size = New System.Drawing.Size(40, 36)
		Me.WaveformTextBoxAcousticScale.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'WaveformLabelAirUnits
		'
		Me.WaveformLabelAirUnits.Name = "WaveformLabelAirUnits"
		Me.WaveformLabelAirUnits.Size = New System.Drawing.Size(19, 33)
		Me.WaveformLabelAirUnits.Text = "dB"
		'
		'ToolStripSeparator2
		'
		Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
		Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 36)
		'
		'WaveformButtonApply
		'
		Me.WaveformButtonApply.AutoToolTip = False
		Me.WaveformButtonApply.BackColor = System.Drawing.SystemColors.Control
		Me.WaveformButtonApply.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		Me.WaveformButtonApply.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.WaveformButtonApply.Image = CType(resources.GetObject("WaveformButtonApply.Image"), System.Drawing.Image)
		Me.WaveformButtonApply.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.WaveformButtonApply.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
		Me.WaveformButtonApply.Name = "WaveformButtonApply"
		Me.WaveformButtonApply.Size = New System.Drawing.Size(42, 33)
		Me.WaveformButtonApply.Text = "Apply"
		Me.WaveformButtonApply.ToolTipText = "Apply" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Applies the window time and scaling val" & _
	"ues to the display."
		'
		'ToolStripSeparator9
		'
		Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
		Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 36)
		'
		'WaveformLabelLocator
		'
		Me.WaveformLabelLocator.Name = "WaveformLabelLocator"
		Me.WaveformLabelLocator.Size = New System.Drawing.Size(43, 33)
		Me.WaveformLabelLocator.Text = "Locator"
		'
		'WaveformTextBoxLocator
		'
		Me.WaveformTextBoxLocator.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.WaveformTextBoxLocator.MaxLength = 6
		Me.WaveformTextBoxLocator.Name = "WaveformTextBoxLocator"
		Me.WaveformTextBoxLocator.Size = New System.Drawing.Size(45, 36)
		Me.WaveformTextBoxLocator.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'ToolStripButtonClose
		'
		Me.ToolStripButtonClose.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
		Me.ToolStripButtonClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		Me.ToolStripButtonClose.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ToolStripButtonClose.Image = CType(resources.GetObject("ToolStripButtonClose.Image"), System.Drawing.Image)
		Me.ToolStripButtonClose.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButtonClose.Name = "ToolStripButtonClose"
		Me.ToolStripButtonClose.Size = New System.Drawing.Size(40, 33)
		Me.ToolStripButtonClose.Text = "Close"
		'
		'WaveformLabelSeconds2
		'
		Me.WaveformLabelSeconds2.Name = "WaveformLabelSeconds2"
		Me.WaveformLabelSeconds2.Size = New System.Drawing.Size(24, 33)
		Me.WaveformLabelSeconds2.Text = "Sec"
		'
		'ToolStripSeparator7
		'
		Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
		Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 36)
		'
		'ToolStripDropDownButtonOptions
		'
		Me.ToolStripDropDownButtonOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemHeadings, Me.ToolStripMenuItemPrint, Me.ToolStripMenuItemPreview, Me.ToolStripMenuItemText, Me.ToolStripMenuItemImage, Me.ToolStripMenuItemEnlarge})
		Me.ToolStripDropDownButtonOptions.Image = CType(resources.GetObject("ToolStripDropDownButtonOptions.Image"), System.Drawing.Image)
		Me.ToolStripDropDownButtonOptions.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripDropDownButtonOptions.Name = "ToolStripDropDownButtonOptions"
		Me.ToolStripDropDownButtonOptions.Size = New System.Drawing.Size(57, 33)
		Me.ToolStripDropDownButtonOptions.Text = "Options"
		Me.ToolStripDropDownButtonOptions.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		'
		'ToolStripMenuItemHeadings
		'
		Me.ToolStripMenuItemHeadings.Image = CType(resources.GetObject("ToolStripMenuItemHeadings.Image"), System.Drawing.Image)
		Me.ToolStripMenuItemHeadings.Name = "ToolStripMenuItemHeadings"
		Me.ToolStripMenuItemHeadings.Size = New System.Drawing.Size(178, 22)
		Me.ToolStripMenuItemHeadings.Text = "Headings Database"
		'
		'ToolStripMenuItemPrint
		'
		Me.ToolStripMenuItemPrint.Image = CType(resources.GetObject("ToolStripMenuItemPrint.Image"), System.Drawing.Image)
		Me.ToolStripMenuItemPrint.Name = "ToolStripMenuItemPrint"
		Me.ToolStripMenuItemPrint.Size = New System.Drawing.Size(178, 22)
		Me.ToolStripMenuItemPrint.Text = "Print Analysis"
		'
		'ToolStripMenuItemPreview
		'
		Me.ToolStripMenuItemPreview.Image = CType(resources.GetObject("ToolStripMenuItemPreview.Image"), System.Drawing.Image)
		Me.ToolStripMenuItemPreview.Name = "ToolStripMenuItemPreview"
		Me.ToolStripMenuItemPreview.Size = New System.Drawing.Size(178, 22)
		Me.ToolStripMenuItemPreview.Text = "Preview Analysis"
		'
		'ToolStripMenuItemText
		'
		Me.ToolStripMenuItemText.Image = CType(resources.GetObject("ToolStripMenuItemText.Image"), System.Drawing.Image)
		Me.ToolStripMenuItemText.Name = "ToolStripMenuItemText"
		Me.ToolStripMenuItemText.Size = New System.Drawing.Size(178, 22)
		Me.ToolStripMenuItemText.Text = "Save as Text File"
		'
		'ToolStripMenuItemImage
		'
		Me.ToolStripMenuItemImage.Image = CType(resources.GetObject("ToolStripMenuItemImage.Image"), System.Drawing.Image)
		Me.ToolStripMenuItemImage.Name = "ToolStripMenuItemImage"
		Me.ToolStripMenuItemImage.Size = New System.Drawing.Size(178, 22)
		Me.ToolStripMenuItemImage.Text = "Save as Image"
		'
		'ToolStripMenuItemEnlarge
		'
		Me.ToolStripMenuItemEnlarge.Name = "ToolStripMenuItemEnlarge"
		Me.ToolStripMenuItemEnlarge.Size = New System.Drawing.Size(178, 22)
		Me.ToolStripMenuItemEnlarge.Text = "Enlarge for Review"
		'
		'ToolStripSeparator8
		'
		Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
		Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 36)
		'
		'WaveformLabelRecord
		'
		Me.WaveformLabelRecord.Name = "WaveformLabelRecord"
		Me.WaveformLabelRecord.Size = New System.Drawing.Size(41, 33)
		Me.WaveformLabelRecord.Text = "Record"
		'
		'HScrollLocator
		'
		Me.HScrollLocator.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.HScrollLocator.Location = New System.Drawing.Point(0, 144)
		Me.HScrollLocator.Name = "HScrollLocator"
		Me.HScrollLocator.Size = New System.Drawing.Size(782, 18)
		Me.HScrollLocator.TabIndex = 2
		'
		'ToolStripFFT
		'
		Me.ToolStripFFT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ToolStripFFT.AutoSize = False
		Me.ToolStripFFT.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.ToolStripFFT.Dock = System.Windows.Forms.DockStyle.None
		Me.ToolStripFFT.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FFTLabelTools, Me.ToolStripSeparator3, Me.FFTLabelRange, Me.FFTTextBoxFrom, Me.FFTLabelto, Me.FFTTextBoxTo, Me.ToolStripLabel2, Me.ToolStripSeparator4, Me.FFTLabelScale, Me.FFTTextBoxScale, Me.ToolStripSeparator5, Me.FFTButtonApply, Me.ToolStripSeparator11, Me.FFTButtonSave, Me.ToolStripSeparator10, Me.FFTButtonPower})
		Me.ToolStripFFT.Location = New System.Drawing.Point(0, 456)
		Me.ToolStripFFT.Name = "ToolStripFFT"
		Me.ToolStripFFT.Size = New System.Drawing.Size(889, 25)
		Me.ToolStripFFT.TabIndex = 4
		Me.ToolStripFFT.Text = "ToolStrip2"
		Me.ToolStripFFT.Visible = False
		'
		'FFTLabelTools
		'
		Me.FFTLabelTools.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FFTLabelTools.Name = "FFTLabelTools"
		Me.FFTLabelTools.Size = New System.Drawing.Size(58, 22)
		Me.FFTLabelTools.Text = "FFT Tools"
		'
		'ToolStripSeparator3
		'
		Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
		Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
		'
		'FFTLabelRange
		'
		Me.FFTLabelRange.Name = "FFTLabelRange"
		Me.FFTLabelRange.Size = New System.Drawing.Size(92, 22)
		Me.FFTLabelRange.Text = "Frequency Range"
		'
		'FFTTextBoxFrom
		'
		Me.FFTTextBoxFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.FFTTextBoxFrom.MaxLength = 2
		Me.FFTTextBoxFrom.Name = "FFTTextBoxFrom"
		Me.FFTTextBoxFrom.Size = New System.Drawing.Size(20, 25)
		Me.FFTTextBoxFrom.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'FFTLabelto
		'
		Me.FFTLabelto.Name = "FFTLabelto"
		Me.FFTLabelto.Size = New System.Drawing.Size(17, 22)
		Me.FFTLabelto.Text = "to"
		'
		'FFTTextBoxTo
		'
		Me.FFTTextBoxTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.FFTTextBoxTo.MaxLength = 3
		Me.FFTTextBoxTo.Name = "FFTTextBoxTo"
		Me.FFTTextBoxTo.Size = New System.Drawing.Size(25, 25)
		Me.FFTTextBoxTo.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'ToolStripLabel2
		'
		Me.ToolStripLabel2.Name = "ToolStripLabel2"
		Me.ToolStripLabel2.Size = New System.Drawing.Size(19, 22)
		Me.ToolStripLabel2.Text = "Hz"
		'
		'ToolStripSeparator4
		'
		Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
		Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
		'
		'FFTLabelScale
		'
		Me.FFTLabelScale.Name = "FFTLabelScale"
		Me.FFTLabelScale.Size = New System.Drawing.Size(61, 22)
		Me.FFTLabelScale.Text = "Fixed Scale"
		'
		'FFTTextBoxScale
		'
		Me.FFTTextBoxScale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.FFTTextBoxScale.MaxLength = 5
		Me.FFTTextBoxScale.Name = "FFTTextBoxScale"
		Me.FFTTextBoxScale.Size = New System.Drawing.Size(40, 25)
		Me.FFTTextBoxScale.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'ToolStripSeparator5
		'
		Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
		Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
		'
		'FFTButtonApply
		'
		Me.FFTButtonApply.BackColor = System.Drawing.SystemColors.Control
		Me.FFTButtonApply.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		Me.FFTButtonApply.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FFTButtonApply.Image = CType(resources.GetObject("FFTButtonApply.Image"), System.Drawing.Image)
		Me.FFTButtonApply.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.FFTButtonApply.Name = "FFTButtonApply"
		Me.FFTButtonApply.Size = New System.Drawing.Size(42, 22)
		Me.FFTButtonApply.Text = "Apply"
		'
		'ToolStripSeparator11
		'
		Me.ToolStripSeparator11.Margin = New System.Windows.Forms.Padding(0, 0, 10, 0)
		Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
		Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 25)
		'
		'FFTButtonSave
		'
		Me.FFTButtonSave.Image = CType(resources.GetObject("FFTButtonSave.Image"), System.Drawing.Image)
		Me.FFTButtonSave.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.FFTButtonSave.Name = "FFTButtonSave"
		Me.FFTButtonSave.Size = New System.Drawing.Size(90, 22)
		Me.FFTButtonSave.Text = "Save as Text"
		Me.FFTButtonSave.ToolTipText = "Save as Text" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Saves the FFT values to a text file."
		'
		'ToolStripSeparator10
		'
		Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
		Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
		'
		'FFTButtonPower
		'
		Me.FFTButtonPower.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.FFTButtonPower.CheckOnClick = True
		Me.FFTButtonPower.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		Me.FFTButtonPower.Image = CType(resources.GetObject("FFTButtonPower.Image"), System.Drawing.Image)
		Me.FFTButtonPower.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.FFTButtonPower.Name = "FFTButtonPower"
		Me.FFTButtonPower.Size = New System.Drawing.Size(89, 22)
		Me.FFTButtonPower.Text = "Power Spectrum"
		'
		'NumericUpDownRecords
		'
		Me.NumericUpDownRecords.Location = New System.Drawing.Point(750, 8)
		Me.NumericUpDownRecords.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
		Me.NumericUpDownRecords.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.NumericUpDownRecords.Name = "NumericUpDownRecords"
		Me.NumericUpDownRecords.Size = New System.Drawing.Size(41, 20)
		Me.NumericUpDownRecords.TabIndex = 7
		Me.NumericUpDownRecords.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.NumericUpDownRecords.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'RichTextBoxRecord
		'
		Me.RichTextBoxRecord.BackColor = System.Drawing.Color.White
		Me.RichTextBoxRecord.Location = New System.Drawing.Point(3, 41)
		Me.RichTextBoxRecord.Name = "RichTextBoxRecord"
		Me.RichTextBoxRecord.ReadOnly = True
		Me.RichTextBoxRecord.Size = New System.Drawing.Size(225, 100)
		Me.RichTextBoxRecord.TabIndex = 8
		Me.RichTextBoxRecord.Text = "Record Data"
		Me.RichTextBoxRecord.WordWrap = False
		'
		'RichTextBoxHeadings
		'
		Me.RichTextBoxHeadings.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.RichTextBoxHeadings.BackColor = System.Drawing.Color.White
		Me.RichTextBoxHeadings.Location = New System.Drawing.Point(386, 41)
		Me.RichTextBoxHeadings.MaxLength = 255
		Me.RichTextBoxHeadings.Name = "RichTextBoxHeadings"
		Me.RichTextBoxHeadings.Size = New System.Drawing.Size(225, 100)
		Me.RichTextBoxHeadings.TabIndex = 9
		Me.RichTextBoxHeadings.Text = ""
		'
		'RichTextBoxRecord2
		'
		Me.RichTextBoxRecord2.BackColor = System.Drawing.Color.White
		Me.RichTextBoxRecord2.Location = New System.Drawing.Point(231, 41)
		Me.RichTextBoxRecord2.Name = "RichTextBoxRecord2"
		Me.RichTextBoxRecord2.ReadOnly = True
		Me.RichTextBoxRecord2.Size = New System.Drawing.Size(225, 100)
		Me.RichTextBoxRecord2.TabIndex = 10
		Me.RichTextBoxRecord2.Text = "Second Record Data"
		Me.RichTextBoxRecord2.Visible = False
		Me.RichTextBoxRecord2.WordWrap = False
		'
		'RichTextBoxInformation
		'
		Me.RichTextBoxInformation.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.RichTextBoxInformation.BackColor = System.Drawing.Color.White
		Me.RichTextBoxInformation.Location = New System.Drawing.Point(752, 41)
		Me.RichTextBoxInformation.Name = "RichTextBoxInformation"
		Me.RichTextBoxInformation.ReadOnly = True
		Me.RichTextBoxInformation.Size = New System.Drawing.Size(150, 100)
		Me.RichTextBoxInformation.TabIndex = 12
		Me.RichTextBoxInformation.Text = ""
		Me.RichTextBoxInformation.WordWrap = False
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
		'PanelWaveform
		'
		Me.PanelWaveform.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.PanelWaveform.AutoScroll = True
		Me.PanelWaveform.Controls.Add(Me.GroupBoxLocatorData)
		Me.PanelWaveform.Controls.Add(Me.PictureBoxWaveform)
		Me.PanelWaveform.Location = New System.Drawing.Point(0, 165)
		Me.PanelWaveform.Name = "PanelWaveform"
		Me.PanelWaveform.Size = New System.Drawing.Size(782, 288)
		Me.PanelWaveform.TabIndex = 13
		'
		'GroupBoxLocatorData
		'
		Me.GroupBoxLocatorData.BackColor = System.Drawing.Color.Transparent
		Me.GroupBoxLocatorData.Controls.Add(Me.TextBoxLocatorData)
		Me.GroupBoxLocatorData.Location = New System.Drawing.Point(463, 14)
		Me.GroupBoxLocatorData.Name = "GroupBoxLocatorData"
		Me.GroupBoxLocatorData.Size = New System.Drawing.Size(198, 203)
		Me.GroupBoxLocatorData.TabIndex = 5
		Me.GroupBoxLocatorData.TabStop = False
		Me.GroupBoxLocatorData.Text = "Locator Data"
		'
		'TextBoxLocatorData
		'
		Me.TextBoxLocatorData.BackColor = System.Drawing.Color.White
		Me.TextBoxLocatorData.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TextBoxLocatorData.Location = New System.Drawing.Point(3, 16)
		Me.TextBoxLocatorData.Multiline = True
		Me.TextBoxLocatorData.Name = "TextBoxLocatorData"
		Me.TextBoxLocatorData.ReadOnly = True
		Me.TextBoxLocatorData.Size = New System.Drawing.Size(192, 184)
		Me.TextBoxLocatorData.TabIndex = 0
		'
		'PictureBoxWaveform
		'
		Me.PictureBoxWaveform.BackColor = System.Drawing.Color.White
		Me.PictureBoxWaveform.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PictureBoxWaveform.Location = New System.Drawing.Point(0, 0)
		Me.PictureBoxWaveform.Margin = New System.Windows.Forms.Padding(0)
		Me.PictureBoxWaveform.Name = "PictureBoxWaveform"
		Me.PictureBoxWaveform.Size = New System.Drawing.Size(1018, 271)
		Me.PictureBoxWaveform.TabIndex = 4
		Me.PictureBoxWaveform.TabStop = False
		'
		'CheckBoxShowLocator
		'
		Me.CheckBoxShowLocator.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.CheckBoxShowLocator.AutoSize = True
		Me.CheckBoxShowLocator.Location = New System.Drawing.Point(615, 124)
		Me.CheckBoxShowLocator.Name = "CheckBoxShowLocator"
		Me.CheckBoxShowLocator.Size = New System.Drawing.Size(127, 17)
		Me.CheckBoxShowLocator.TabIndex = 14
		Me.CheckBoxShowLocator.Text = "Show Locator Values"
		Me.CheckBoxShowLocator.UseVisualStyleBackColor = True
		'
		'ToolStripCurves
		'
		Me.ToolStripCurves.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ToolStripCurves.AutoSize = False
		Me.ToolStripCurves.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.ToolStripCurves.Dock = System.Windows.Forms.DockStyle.None
		Me.ToolStripCurves.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CurvesLabelTools, Me.ToolStripSeparator12, Me.CurvesLabelRange, Me.CurvesTextBoxFrom, Me.CurvesLabelTo, Me.CurvesTextBoxTo, Me.CurvesLabelHz, Me.ToolStripSeparator13, Me.ToolStripSeparator14, Me.CurvesButtonApply, Me.ToolStripSeparator15, Me.CurvesButtonSave, Me.ToolStripSeparator16, Me.CurvesButtonList})
		Me.ToolStripCurves.Location = New System.Drawing.Point(0, 456)
		Me.ToolStripCurves.Name = "ToolStripCurves"
		Me.ToolStripCurves.Size = New System.Drawing.Size(889, 25)
		Me.ToolStripCurves.TabIndex = 15
		Me.ToolStripCurves.Text = "ToolStripCurves"
		Me.ToolStripCurves.Visible = False
		'
		'CurvesLabelTools
		'
		Me.CurvesLabelTools.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CurvesLabelTools.Name = "CurvesLabelTools"
		Me.CurvesLabelTools.Size = New System.Drawing.Size(77, 22)
		Me.CurvesLabelTools.Text = "Curves Tools"
		'
		'ToolStripSeparator12
		'
		Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
		Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 25)
		'
		'CurvesLabelRange
		'
		Me.CurvesLabelRange.Name = "CurvesLabelRange"
		Me.CurvesLabelRange.Size = New System.Drawing.Size(92, 22)
		Me.CurvesLabelRange.Text = "Frequency Range"
		'
		'CurvesTextBoxFrom
		'
		Me.CurvesTextBoxFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.CurvesTextBoxFrom.MaxLength = 2
		Me.CurvesTextBoxFrom.Name = "CurvesTextBoxFrom"
		Me.CurvesTextBoxFrom.Size = New System.Drawing.Size(20, 25)
		Me.CurvesTextBoxFrom.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'CurvesLabelTo
		'
		Me.CurvesLabelTo.Name = "CurvesLabelTo"
		Me.CurvesLabelTo.Size = New System.Drawing.Size(17, 22)
		Me.CurvesLabelTo.Text = "to"
		'
		'CurvesTextBoxTo
		'
		Me.CurvesTextBoxTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.CurvesTextBoxTo.MaxLength = 3
		Me.CurvesTextBoxTo.Name = "CurvesTextBoxTo"
		Me.CurvesTextBoxTo.Size = New System.Drawing.Size(25, 25)
		Me.CurvesTextBoxTo.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'CurvesLabelHz
		'
		Me.CurvesLabelHz.Name = "CurvesLabelHz"
		Me.CurvesLabelHz.Size = New System.Drawing.Size(19, 22)
		Me.CurvesLabelHz.Text = "Hz"
		'
		'ToolStripSeparator13
		'
		Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
		Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 25)
		'
		'ToolStripSeparator14
		'
		Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
		Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 25)
		'
		'CurvesButtonApply
		'
		Me.CurvesButtonApply.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(247, Byte), Integer))
		Me.CurvesButtonApply.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		Me.CurvesButtonApply.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CurvesButtonApply.Image = CType(resources.GetObject("CurvesButtonApply.Image"), System.Drawing.Image)
		Me.CurvesButtonApply.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.CurvesButtonApply.Name = "CurvesButtonApply"
		Me.CurvesButtonApply.Size = New System.Drawing.Size(42, 22)
		Me.CurvesButtonApply.Text = "Apply"
		'
		'ToolStripSeparator15
		'
		Me.ToolStripSeparator15.Margin = New System.Windows.Forms.Padding(0, 0, 10, 0)
		Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
		Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 25)
		'
		'CurvesButtonSave
		'
		Me.CurvesButtonSave.Image = CType(resources.GetObject("CurvesButtonSave.Image"), System.Drawing.Image)
		Me.CurvesButtonSave.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.CurvesButtonSave.Name = "CurvesButtonSave"
		Me.CurvesButtonSave.Size = New System.Drawing.Size(90, 22)
		Me.CurvesButtonSave.Text = "Save as Text"
		'
		'ToolStripSeparator16
		'
		Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
		Me.ToolStripSeparator16.Size = New System.Drawing.Size(6, 25)
		'
		'CurvesButtonList
		'
		Me.CurvesButtonList.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.CurvesButtonList.CheckOnClick = True
		Me.CurvesButtonList.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		Me.CurvesButtonList.Image = CType(resources.GetObject("CurvesButtonList.Image"), System.Drawing.Image)
		Me.CurvesButtonList.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.CurvesButtonList.Name = "CurvesButtonList"
		Me.CurvesButtonList.Size = New System.Drawing.Size(65, 22)
		Me.CurvesButtonList.Text = "List Results"
		'
		'PanelAnalysis
		'
		Me.PanelAnalysis.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.PanelAnalysis.Controls.Add(Me.Super2d3dGraphDRT)
		Me.PanelAnalysis.Controls.Add(Me.Super2d3dGraphDTV)
		Me.PanelAnalysis.Controls.Add(Me.PrintPreviewControl1)
		Me.PanelAnalysis.Controls.Add(Me.Super2d3dGraphDRV)
		Me.PanelAnalysis.Controls.Add(Me.Super2d3dGraphVR)
		Me.PanelAnalysis.Controls.Add(Me.Super2d3dGraphVT)
		Me.PanelAnalysis.Controls.Add(Me.Super2d3dGraphVV)
		Me.PanelAnalysis.Controls.Add(Me.PictureBoxAnalysis)
		Me.PanelAnalysis.Location = New System.Drawing.Point(0, 479)
		Me.PanelAnalysis.Name = "PanelAnalysis"
		Me.PanelAnalysis.Size = New System.Drawing.Size(782, 160)
		Me.PanelAnalysis.TabIndex = 18
		'
		'Super2d3dGraphDRT
		'
		Me.Super2d3dGraphDRT.AutoRefresh = False
		Me.Super2d3dGraphDRT.BackStyle = Super2d3dGraphLibrary.STYLEBACKGROUND.BACKGROUND_NONE
		Me.Super2d3dGraphDRT.BorderColor = System.Drawing.Color.Black
		Me.Super2d3dGraphDRT.BubbleMaxRadius = 100
		Me.Super2d3dGraphDRT.BuiltinDialogAllowed = True
		Me.Super2d3dGraphDRT.BuiltinDialogLanguage = Super2d3dGraphLibrary.LANGUAGE.LANGUAGE_ENGLISH
		Me.Super2d3dGraphDRT.Calculation = Super2d3dGraphLibrary.CALCULATION.CALC_NONE
		Me.Super2d3dGraphDRT.CastShadows = True
		Me.Super2d3dGraphDRT.ChartInnerRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
		Me.Super2d3dGraphDRT.CompositeMode = False
		Me.Super2d3dGraphDRT.DataSource = Nothing
		Me.Super2d3dGraphDRT.DataSourceMode = Super2d3dGraphLibrary.DATASOURCE_SCHEME.DATASOURCE_COLUMNS
		Me.Super2d3dGraphDRT.DataTableAdditionalRowTitle = Nothing
		Me.Super2d3dGraphDRT.DataTableAdditionalRowValues = Nothing
		Me.Super2d3dGraphDRT.DataTableBackColor = System.Drawing.Color.White
		Me.Super2d3dGraphDRT.DataTableColor = System.Drawing.Color.Black
		Me.Super2d3dGraphDRT.DataTableFont = New System.Drawing.Font("Arial", 11.0!)
		Me.Super2d3dGraphDRT.DataTableLastIndex = 0
		Me.Super2d3dGraphDRT.DataTableStartIndex = 0
		Me.Super2d3dGraphDRT.DataTableText = "Data Table"
		Me.Super2d3dGraphDRT.Depth = 30
		Me.Super2d3dGraphDRT.FrontLayerColor = System.Drawing.Color.White
		Me.Super2d3dGraphDRT.GanttSetToday = New Date(2009, 1, 16, 17, 1, 0, 785)
		Me.Super2d3dGraphDRT.GanttSetTodayLabel = "Today"
		Me.Super2d3dGraphDRT.GaugeBackStyle = Nothing
		Me.Super2d3dGraphDRT.GaugeBigTickStyle = Nothing
		Me.Super2d3dGraphDRT.GaugeBorderStyle = Nothing
		Me.Super2d3dGraphDRT.GaugeCentralCircleBackStyle = Nothing
		Me.Super2d3dGraphDRT.GaugeCentralCircleBorderStyle = Nothing
		Me.Super2d3dGraphDRT.GaugeCentralCircleRadius = Nothing
		Me.Super2d3dGraphDRT.GaugeMarginFactor = 0.1!
		Me.Super2d3dGraphDRT.GaugeNeedleStyle = Nothing
		Me.Super2d3dGraphDRT.GaugeRangeColors = Nothing
		Me.Super2d3dGraphDRT.GaugesDividersCount = Nothing
		Me.Super2d3dGraphDRT.GaugeSmallTickStyle = Nothing
		Me.Super2d3dGraphDRT.GaugesNumericFormat = Nothing
		Me.Super2d3dGraphDRT.GaugesScaleMaximum = Nothing
		Me.Super2d3dGraphDRT.GaugesScaleMinimum = Nothing
		Me.Super2d3dGraphDRT.GaugesScaleMode = Nothing
		Me.Super2d3dGraphDRT.GaugeTitles = Nothing
		Me.Super2d3dGraphDRT.GaugeTitlesFont = New System.Drawing.Font("Verdana", 10.0!)
		Me.Super2d3dGraphDRT.GridBackgroundImage = Nothing
		Me.Super2d3dGraphDRT.GridBackgroundImageTransparency = CType(0, Byte)
		Me.Super2d3dGraphDRT.HoleSize = 40
		Me.Super2d3dGraphDRT.HotSpotBackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.Super2d3dGraphDRT.HotSpotColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Super2d3dGraphDRT.HotSpotDateTimeFormat = "d"
		Me.Super2d3dGraphDRT.HotSpotNumericFormat = "N"
		Me.Super2d3dGraphDRT.HotSpotOutlineEnabled = True
		Me.Super2d3dGraphDRT.HotSpotsEnabled = True
		Me.Super2d3dGraphDRT.HotSpotsHitTestPrecision = 10
		Me.Super2d3dGraphDRT.HotSpotShowCross = False
		Me.Super2d3dGraphDRT.HotSpotTooltips = Nothing
		Me.Super2d3dGraphDRT.Image = CType(resources.GetObject("Super2d3dGraphDRT.Image"), System.Drawing.Bitmap)
		Me.Super2d3dGraphDRT.ItemColors = Nothing
		Me.Super2d3dGraphDRT.ItemsHighlight = Nothing
		Me.Super2d3dGraphDRT.ItemsLegend = Nothing
		Me.Super2d3dGraphDRT.LegendAlignment = Super2d3dGraphLibrary.STYLEALIGNMENT.ALIGN_CENTER
		Me.Super2d3dGraphDRT.LegendBackColor = System.Drawing.Color.White
		Me.Super2d3dGraphDRT.LegendColor = System.Drawing.Color.Black
		Me.Super2d3dGraphDRT.LegendFont = New System.Drawing.Font("Arial", 12.0!)
		Me.Super2d3dGraphDRT.LegendText = "Legend"
		Me.Super2d3dGraphDRT.LicenseeIdentifier = "PROF"
		Me.Super2d3dGraphDRT.Location = New System.Drawing.Point(168, 93)
		Me.Super2d3dGraphDRT.MarginBottom = 0
		Me.Super2d3dGraphDRT.MarginLeft = 0
		Me.Super2d3dGraphDRT.MarginRight = 0
		Me.Super2d3dGraphDRT.MarginTop = 0
		Me.Super2d3dGraphDRT.MarkHighest = False
		Me.Super2d3dGraphDRT.MarkLowest = False
		Me.Super2d3dGraphDRT.Name = "Super2d3dGraphDRT"
		Me.Super2d3dGraphDRT.PointSize = 20
		Me.Super2d3dGraphDRT.PointStyle = Super2d3dGraphLibrary.STYLEPOINT.POINT_SQUARE
		Me.Super2d3dGraphDRT.Quality = System.Drawing.Drawing2D.SmoothingMode.HighQuality
		Me.Super2d3dGraphDRT.Resolution = 72
		Me.Super2d3dGraphDRT.Series = Nothing
		Me.Super2d3dGraphDRT.SeriesBorderStyle = Nothing
		Me.Super2d3dGraphDRT.SeriesColor = Nothing
		Me.Super2d3dGraphDRT.SeriesFillStyle = Nothing
		Me.Super2d3dGraphDRT.SeriesGap = 0.25!
		Me.Super2d3dGraphDRT.SeriesLegend = Nothing
		Me.Super2d3dGraphDRT.SeriesLineStyle = Nothing
		Me.Super2d3dGraphDRT.SeriesPictures = Nothing
		Me.Super2d3dGraphDRT.SeriesPointSize = Nothing
		Me.Super2d3dGraphDRT.SeriesPointStyle = Nothing
		Me.Super2d3dGraphDRT.ShadowColored = False
		Me.Super2d3dGraphDRT.ShadowOffset = 5
		Me.Super2d3dGraphDRT.ShadowSmooth = True
		Me.Super2d3dGraphDRT.ShowDataTable = False
		Me.Super2d3dGraphDRT.ShowDividersX = False
		Me.Super2d3dGraphDRT.ShowDividersZ = False
		Me.Super2d3dGraphDRT.ShowFrontLayer = False
		Me.Super2d3dGraphDRT.ShowItemsLegend = False
		Me.Super2d3dGraphDRT.ShowLegend = False
		Me.Super2d3dGraphDRT.ShowLegendInDataTable = False
		Me.Super2d3dGraphDRT.ShowPoints = True
		Me.Super2d3dGraphDRT.ShowSolidColors = False
		Me.Super2d3dGraphDRT.ShowSurface = True
		Me.Super2d3dGraphDRT.ShowValues = False
		Me.Super2d3dGraphDRT.ShowValuesMax = 1.7976931348623157E+308R
		Me.Super2d3dGraphDRT.ShowValuesMin = -1.7976931348623157E+308R
		Me.Super2d3dGraphDRT.ShowXAxis = False
		Me.Super2d3dGraphDRT.ShowYAxis = False
		Me.Super2d3dGraphDRT.ShowZAxis = True
		Me.Super2d3dGraphDRT.Size = New System.Drawing.Size(50, 50)
		Me.Super2d3dGraphDRT.SlantX = 30.0!
		Me.Super2d3dGraphDRT.SlantY = 30.0!
		Me.Super2d3dGraphDRT.Style = Super2d3dGraphLibrary.STYLE2D3D.STYLE_2DFLAT_XYZ
		Me.Super2d3dGraphDRT.SurfaceBrushMaxBrightness = 100
		Me.Super2d3dGraphDRT.SurfaceBrushMinBrightness = 0
		Me.Super2d3dGraphDRT.SurfaceGradientHueEnd = Nothing
		Me.Super2d3dGraphDRT.SurfaceGradientHueStart = Nothing
		Me.Super2d3dGraphDRT.SurfaceGradientType = Super2d3dGraphLibrary.SURFACE_GRADIENT_TYPE.SOLID_COLOR
		Me.Super2d3dGraphDRT.SurfaceWireOnly = False
		Me.Super2d3dGraphDRT.TabIndex = 15
		Me.Super2d3dGraphDRT.Thickness = 5.0!
		Me.Super2d3dGraphDRT.Title = "Title"
		Me.Super2d3dGraphDRT.TitleColor = System.Drawing.Color.Black
		Me.Super2d3dGraphDRT.TitleFont = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
		Me.Super2d3dGraphDRT.ValuesAlignment = System.Drawing.StringAlignment.Far
		Me.Super2d3dGraphDRT.ValuesBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Super2d3dGraphDRT.ValuesCaptions = New String() {""}
		Me.Super2d3dGraphDRT.ValuesColor = System.Drawing.Color.Black
		Me.Super2d3dGraphDRT.ValuesFont = New System.Drawing.Font("Arial", 11.0!)
		Me.Super2d3dGraphDRT.ValuesFormat = "N"
		Me.Super2d3dGraphDRT.ValuesLocationStyle = Super2d3dGraphLibrary.STYLECAPTIONLOCATION.LOCATION_INSIDECENTER
		Me.Super2d3dGraphDRT.ValuesStyle = Super2d3dGraphLibrary.STYLECAPTION.CAPTION_VALUE
		Me.Super2d3dGraphDRT.Visible = False
		Me.Super2d3dGraphDRT.WallsBackColorPrincipal = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Super2d3dGraphDRT.WallsBackColorSecondary = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Super2d3dGraphDRT.WallsBackStyle = Super2d3dGraphLibrary.STYLEWALLBACKGROUND.WALLSBACK_NONE
		Me.Super2d3dGraphDRT.WallStyle = Super2d3dGraphLibrary.STYLEWALLS.WALL_NONE
		Me.Super2d3dGraphDRT.XAxisAngle = 0.3141593!
		Me.Super2d3dGraphDRT.XAxisColor = System.Drawing.Color.Black
		Me.Super2d3dGraphDRT.XAxisDividersCount = CType(0, Long)
		Me.Super2d3dGraphDRT.XAxisHeight = 1000
		Me.Super2d3dGraphDRT.XAxisLabelsRotated = False
		Me.Super2d3dGraphDRT.XAxisLabelsRotated90 = False
		Me.Super2d3dGraphDRT.XAxisNumericFormat = "N"
		Me.Super2d3dGraphDRT.XAxisScaleMaximum = 2.0!
		Me.Super2d3dGraphDRT.XAxisScaleMaximumDateTime = New Date(CType(0, Long))
		Me.Super2d3dGraphDRT.XAxisScaleMinimum = 0!
		Me.Super2d3dGraphDRT.XAxisScaleMinimumDateTime = New Date(CType(0, Long))
		Me.Super2d3dGraphDRT.XAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.SCALEFIXED
		Me.Super2d3dGraphDRT.XAxisTickLength = 5
		Me.Super2d3dGraphDRT.XAxisTitle = ""
		Me.Super2d3dGraphDRT.XAxisTitleFont = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
		Me.Super2d3dGraphDRT.XAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
		Me.Super2d3dGraphDRT.YAxisAngle = 0.6283185!
		Me.Super2d3dGraphDRT.YAxisColor = System.Drawing.Color.Black
		Me.Super2d3dGraphDRT.YAxisDividersCount = CType(0, Long)
		Me.Super2d3dGraphDRT.YAxisIndicators = Nothing
		Me.Super2d3dGraphDRT.YAxisLabelsRotated = False
		Me.Super2d3dGraphDRT.YAxisLeftWidth = 0
		Me.Super2d3dGraphDRT.YAxisLocation = Super2d3dGraphLibrary.STYLEYAXISLOCATION.YAXIS_NORMAL
		Me.Super2d3dGraphDRT.YAxisNumericFormat = "N"
		Me.Super2d3dGraphDRT.YAxisRightWidth = 0
		Me.Super2d3dGraphDRT.YAxisScaleMaximum = 2.0!
		Me.Super2d3dGraphDRT.YAxisScaleMinimum = 0!
		Me.Super2d3dGraphDRT.YAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.SCALEFIXED
		Me.Super2d3dGraphDRT.YAxisShowDividers = True
		Me.Super2d3dGraphDRT.YAxisTickLength = 5
		Me.Super2d3dGraphDRT.YAxisTitle = ""
		Me.Super2d3dGraphDRT.YAxisTitleFont = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
		Me.Super2d3dGraphDRT.YAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
		Me.Super2d3dGraphDRT.ZAxisAngle = 0!
		Me.Super2d3dGraphDRT.ZAxisColor = System.Drawing.Color.Black
		Me.Super2d3dGraphDRT.ZAxisDividersCount = CType(0, Long)
		Me.Super2d3dGraphDRT.ZAxisLabelsRotated = False
		Me.Super2d3dGraphDRT.ZAxisNumericFormat = "N"
		Me.Super2d3dGraphDRT.ZAxisScaleMaximum = 0!
		Me.Super2d3dGraphDRT.ZAxisScaleMinimum = 0!
		Me.Super2d3dGraphDRT.ZAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.SCALECALCULATE
		Me.Super2d3dGraphDRT.ZAxisShowDividers = False
		Me.Super2d3dGraphDRT.ZAxisTickLength = 5
		Me.Super2d3dGraphDRT.ZAxisTitle = ""
		Me.Super2d3dGraphDRT.ZAxisTitleFont = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Bold)
		Me.Super2d3dGraphDRT.ZAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
		'
		'Super2d3dGraphDTV
		'
		Me.Super2d3dGraphDTV.AutoRefresh = False
		Me.Super2d3dGraphDTV.BackStyle = Super2d3dGraphLibrary.STYLEBACKGROUND.BACKGROUND_NONE
		Me.Super2d3dGraphDTV.BorderColor = System.Drawing.Color.Black
		Me.Super2d3dGraphDTV.BubbleMaxRadius = 100
		Me.Super2d3dGraphDTV.BuiltinDialogAllowed = True
		Me.Super2d3dGraphDTV.BuiltinDialogLanguage = Super2d3dGraphLibrary.LANGUAGE.LANGUAGE_ENGLISH
		Me.Super2d3dGraphDTV.Calculation = Super2d3dGraphLibrary.CALCULATION.CALC_NONE
		Me.Super2d3dGraphDTV.CastShadows = True
		Me.Super2d3dGraphDTV.ChartInnerRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
		Me.Super2d3dGraphDTV.CompositeMode = False
		Me.Super2d3dGraphDTV.DataSource = Nothing
		Me.Super2d3dGraphDTV.DataSourceMode = Super2d3dGraphLibrary.DATASOURCE_SCHEME.DATASOURCE_COLUMNS
		Me.Super2d3dGraphDTV.DataTableAdditionalRowTitle = Nothing
		Me.Super2d3dGraphDTV.DataTableAdditionalRowValues = Nothing
		Me.Super2d3dGraphDTV.DataTableBackColor = System.Drawing.Color.White
		Me.Super2d3dGraphDTV.DataTableColor = System.Drawing.Color.Black
		Me.Super2d3dGraphDTV.DataTableFont = New System.Drawing.Font("Arial", 11.0!)
		Me.Super2d3dGraphDTV.DataTableLastIndex = 0
		Me.Super2d3dGraphDTV.DataTableStartIndex = 0
		Me.Super2d3dGraphDTV.DataTableText = "Data Table"
		Me.Super2d3dGraphDTV.Depth = 30
		Me.Super2d3dGraphDTV.FrontLayerColor = System.Drawing.Color.White
		Me.Super2d3dGraphDTV.GanttSetToday = New Date(2009, 1, 16, 17, 1, 0, 785)
		Me.Super2d3dGraphDTV.GanttSetTodayLabel = "Today"
		Me.Super2d3dGraphDTV.GaugeBackStyle = Nothing
		Me.Super2d3dGraphDTV.GaugeBigTickStyle = Nothing
		Me.Super2d3dGraphDTV.GaugeBorderStyle = Nothing
		Me.Super2d3dGraphDTV.GaugeCentralCircleBackStyle = Nothing
		Me.Super2d3dGraphDTV.GaugeCentralCircleBorderStyle = Nothing
		Me.Super2d3dGraphDTV.GaugeCentralCircleRadius = Nothing
		Me.Super2d3dGraphDTV.GaugeMarginFactor = 0.1!
		Me.Super2d3dGraphDTV.GaugeNeedleStyle = Nothing
		Me.Super2d3dGraphDTV.GaugeRangeColors = Nothing
		Me.Super2d3dGraphDTV.GaugesDividersCount = Nothing
		Me.Super2d3dGraphDTV.GaugeSmallTickStyle = Nothing
		Me.Super2d3dGraphDTV.GaugesNumericFormat = Nothing
		Me.Super2d3dGraphDTV.GaugesScaleMaximum = Nothing
		Me.Super2d3dGraphDTV.GaugesScaleMinimum = Nothing
		Me.Super2d3dGraphDTV.GaugesScaleMode = Nothing
		Me.Super2d3dGraphDTV.GaugeTitles = Nothing
		Me.Super2d3dGraphDTV.GaugeTitlesFont = New System.Drawing.Font("Verdana", 10.0!)
		Me.Super2d3dGraphDTV.GridBackgroundImage = Nothing
		Me.Super2d3dGraphDTV.GridBackgroundImageTransparency = CType(0, Byte)
		Me.Super2d3dGraphDTV.HoleSize = 40
		Me.Super2d3dGraphDTV.HotSpotBackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.Super2d3dGraphDTV.HotSpotColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Super2d3dGraphDTV.HotSpotDateTimeFormat = "d"
		Me.Super2d3dGraphDTV.HotSpotNumericFormat = "N"
		Me.Super2d3dGraphDTV.HotSpotOutlineEnabled = True
		Me.Super2d3dGraphDTV.HotSpotsEnabled = True
		Me.Super2d3dGraphDTV.HotSpotsHitTestPrecision = 10
		Me.Super2d3dGraphDTV.HotSpotShowCross = False
		Me.Super2d3dGraphDTV.HotSpotTooltips = Nothing
		Me.Super2d3dGraphDTV.Image = CType(resources.GetObject("Super2d3dGraphDTV.Image"), System.Drawing.Bitmap)
		Me.Super2d3dGraphDTV.ItemColors = Nothing
		Me.Super2d3dGraphDTV.ItemsHighlight = Nothing
		Me.Super2d3dGraphDTV.ItemsLegend = Nothing
		Me.Super2d3dGraphDTV.LegendAlignment = Super2d3dGraphLibrary.STYLEALIGNMENT.ALIGN_CENTER
		Me.Super2d3dGraphDTV.LegendBackColor = System.Drawing.Color.White
		Me.Super2d3dGraphDTV.LegendColor = System.Drawing.Color.Black
		Me.Super2d3dGraphDTV.LegendFont = New System.Drawing.Font("Arial", 12.0!)
		Me.Super2d3dGraphDTV.LegendText = "Legend"
		Me.Super2d3dGraphDTV.LicenseeIdentifier = "PROF"
		Me.Super2d3dGraphDTV.Location = New System.Drawing.Point(112, 93)
		Me.Super2d3dGraphDTV.MarginBottom = 0
		Me.Super2d3dGraphDTV.MarginLeft = 0
		Me.Super2d3dGraphDTV.MarginRight = 0
		Me.Super2d3dGraphDTV.MarginTop = 0
		Me.Super2d3dGraphDTV.MarkHighest = False
		Me.Super2d3dGraphDTV.MarkLowest = False
		Me.Super2d3dGraphDTV.Name = "Super2d3dGraphDTV"
		Me.Super2d3dGraphDTV.PointSize = 20
		Me.Super2d3dGraphDTV.PointStyle = Super2d3dGraphLibrary.STYLEPOINT.POINT_SQUARE
		Me.Super2d3dGraphDTV.Quality = System.Drawing.Drawing2D.SmoothingMode.HighQuality
		Me.Super2d3dGraphDTV.Resolution = 72
		Me.Super2d3dGraphDTV.Series = Nothing
		Me.Super2d3dGraphDTV.SeriesBorderStyle = Nothing
		Me.Super2d3dGraphDTV.SeriesColor = Nothing
		Me.Super2d3dGraphDTV.SeriesFillStyle = Nothing
		Me.Super2d3dGraphDTV.SeriesGap = 0.25!
		Me.Super2d3dGraphDTV.SeriesLegend = Nothing
		Me.Super2d3dGraphDTV.SeriesLineStyle = Nothing
		Me.Super2d3dGraphDTV.SeriesPictures = Nothing
		Me.Super2d3dGraphDTV.SeriesPointSize = Nothing
		Me.Super2d3dGraphDTV.SeriesPointStyle = Nothing
		Me.Super2d3dGraphDTV.ShadowColored = False
		Me.Super2d3dGraphDTV.ShadowOffset = 5
		Me.Super2d3dGraphDTV.ShadowSmooth = True
		Me.Super2d3dGraphDTV.ShowDataTable = False
		Me.Super2d3dGraphDTV.ShowDividersX = False
		Me.Super2d3dGraphDTV.ShowDividersZ = False
		Me.Super2d3dGraphDTV.ShowFrontLayer = False
		Me.Super2d3dGraphDTV.ShowItemsLegend = False
		Me.Super2d3dGraphDTV.ShowLegend = False
		Me.Super2d3dGraphDTV.ShowLegendInDataTable = False
		Me.Super2d3dGraphDTV.ShowPoints = True
		Me.Super2d3dGraphDTV.ShowSolidColors = False
		Me.Super2d3dGraphDTV.ShowSurface = True
		Me.Super2d3dGraphDTV.ShowValues = False
		Me.Super2d3dGraphDTV.ShowValuesMax = 1.7976931348623157E+308R
		Me.Super2d3dGraphDTV.ShowValuesMin = -1.7976931348623157E+308R
		Me.Super2d3dGraphDTV.ShowXAxis = False
		Me.Super2d3dGraphDTV.ShowYAxis = False
		Me.Super2d3dGraphDTV.ShowZAxis = True
		Me.Super2d3dGraphDTV.Size = New System.Drawing.Size(50, 50)
		Me.Super2d3dGraphDTV.SlantX = 30.0!
		Me.Super2d3dGraphDTV.SlantY = 30.0!
		Me.Super2d3dGraphDTV.Style = Super2d3dGraphLibrary.STYLE2D3D.STYLE_2DFLAT_XYZ
		Me.Super2d3dGraphDTV.SurfaceBrushMaxBrightness = 100
		Me.Super2d3dGraphDTV.SurfaceBrushMinBrightness = 0
		Me.Super2d3dGraphDTV.SurfaceGradientHueEnd = Nothing
		Me.Super2d3dGraphDTV.SurfaceGradientHueStart = Nothing
		Me.Super2d3dGraphDTV.SurfaceGradientType = Super2d3dGraphLibrary.SURFACE_GRADIENT_TYPE.SOLID_COLOR
		Me.Super2d3dGraphDTV.SurfaceWireOnly = False
		Me.Super2d3dGraphDTV.TabIndex = 14
		Me.Super2d3dGraphDTV.Thickness = 5.0!
		Me.Super2d3dGraphDTV.Title = "Title"
		Me.Super2d3dGraphDTV.TitleColor = System.Drawing.Color.Black
		Me.Super2d3dGraphDTV.TitleFont = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
		Me.Super2d3dGraphDTV.ValuesAlignment = System.Drawing.StringAlignment.Far
		Me.Super2d3dGraphDTV.ValuesBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Super2d3dGraphDTV.ValuesCaptions = New String() {""}
		Me.Super2d3dGraphDTV.ValuesColor = System.Drawing.Color.Black
		Me.Super2d3dGraphDTV.ValuesFont = New System.Drawing.Font("Arial", 11.0!)
		Me.Super2d3dGraphDTV.ValuesFormat = "N"
		Me.Super2d3dGraphDTV.ValuesLocationStyle = Super2d3dGraphLibrary.STYLECAPTIONLOCATION.LOCATION_INSIDECENTER
		Me.Super2d3dGraphDTV.ValuesStyle = Super2d3dGraphLibrary.STYLECAPTION.CAPTION_VALUE
		Me.Super2d3dGraphDTV.Visible = False
		Me.Super2d3dGraphDTV.WallsBackColorPrincipal = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Super2d3dGraphDTV.WallsBackColorSecondary = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Super2d3dGraphDTV.WallsBackStyle = Super2d3dGraphLibrary.STYLEWALLBACKGROUND.WALLSBACK_NONE
		Me.Super2d3dGraphDTV.WallStyle = Super2d3dGraphLibrary.STYLEWALLS.WALL_NONE
		Me.Super2d3dGraphDTV.XAxisAngle = 0.3141593!
		Me.Super2d3dGraphDTV.XAxisColor = System.Drawing.Color.Black
		Me.Super2d3dGraphDTV.XAxisDividersCount = CType(0, Long)
		Me.Super2d3dGraphDTV.XAxisHeight = 1000
		Me.Super2d3dGraphDTV.XAxisLabelsRotated = False
		Me.Super2d3dGraphDTV.XAxisLabelsRotated90 = False
		Me.Super2d3dGraphDTV.XAxisNumericFormat = "N"
		Me.Super2d3dGraphDTV.XAxisScaleMaximum = 2.0!
		Me.Super2d3dGraphDTV.XAxisScaleMaximumDateTime = New Date(CType(0, Long))
		Me.Super2d3dGraphDTV.XAxisScaleMinimum = 0!
		Me.Super2d3dGraphDTV.XAxisScaleMinimumDateTime = New Date(CType(0, Long))
		Me.Super2d3dGraphDTV.XAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.SCALEFIXED
		Me.Super2d3dGraphDTV.XAxisTickLength = 5
		Me.Super2d3dGraphDTV.XAxisTitle = ""
		Me.Super2d3dGraphDTV.XAxisTitleFont = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
		Me.Super2d3dGraphDTV.XAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
		Me.Super2d3dGraphDTV.YAxisAngle = 0.6283185!
		Me.Super2d3dGraphDTV.YAxisColor = System.Drawing.Color.Black
		Me.Super2d3dGraphDTV.YAxisDividersCount = CType(0, Long)
		Me.Super2d3dGraphDTV.YAxisIndicators = Nothing
		Me.Super2d3dGraphDTV.YAxisLabelsRotated = False
		Me.Super2d3dGraphDTV.YAxisLeftWidth = 0
		Me.Super2d3dGraphDTV.YAxisLocation = Super2d3dGraphLibrary.STYLEYAXISLOCATION.YAXIS_NORMAL
		Me.Super2d3dGraphDTV.YAxisNumericFormat = "N"
		Me.Super2d3dGraphDTV.YAxisRightWidth = 0
		Me.Super2d3dGraphDTV.YAxisScaleMaximum = 2.0!
		Me.Super2d3dGraphDTV.YAxisScaleMinimum = 0!
		Me.Super2d3dGraphDTV.YAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.SCALEFIXED
		Me.Super2d3dGraphDTV.YAxisShowDividers = True
		Me.Super2d3dGraphDTV.YAxisTickLength = 5
		Me.Super2d3dGraphDTV.YAxisTitle = ""
		Me.Super2d3dGraphDTV.YAxisTitleFont = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
		Me.Super2d3dGraphDTV.YAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
		Me.Super2d3dGraphDTV.ZAxisAngle = 0!
		Me.Super2d3dGraphDTV.ZAxisColor = System.Drawing.Color.Black
		Me.Super2d3dGraphDTV.ZAxisDividersCount = CType(0, Long)
		Me.Super2d3dGraphDTV.ZAxisLabelsRotated = False
		Me.Super2d3dGraphDTV.ZAxisNumericFormat = "N"
		Me.Super2d3dGraphDTV.ZAxisScaleMaximum = 0!
		Me.Super2d3dGraphDTV.ZAxisScaleMinimum = 0!
		Me.Super2d3dGraphDTV.ZAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.SCALECALCULATE
		Me.Super2d3dGraphDTV.ZAxisShowDividers = False
		Me.Super2d3dGraphDTV.ZAxisTickLength = 5
		Me.Super2d3dGraphDTV.ZAxisTitle = ""
		Me.Super2d3dGraphDTV.ZAxisTitleFont = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Bold)
		Me.Super2d3dGraphDTV.ZAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
		'
		'PrintPreviewControl1
		'
		Me.PrintPreviewControl1.Location = New System.Drawing.Point(75, 112)
		Me.PrintPreviewControl1.Name = "PrintPreviewControl1"
		Me.PrintPreviewControl1.Size = New System.Drawing.Size(100, 100)
		Me.PrintPreviewControl1.TabIndex = 13
		Me.PrintPreviewControl1.Visible = False
		'
		'Super2d3dGraphDRV
		'
		Me.Super2d3dGraphDRV.AutoRefresh = False
		Me.Super2d3dGraphDRV.BackStyle = Super2d3dGraphLibrary.STYLEBACKGROUND.BACKGROUND_NONE
		Me.Super2d3dGraphDRV.BorderColor = System.Drawing.Color.Black
		Me.Super2d3dGraphDRV.BubbleMaxRadius = 100
		Me.Super2d3dGraphDRV.BuiltinDialogAllowed = True
		Me.Super2d3dGraphDRV.BuiltinDialogLanguage = Super2d3dGraphLibrary.LANGUAGE.LANGUAGE_ENGLISH
		Me.Super2d3dGraphDRV.Calculation = Super2d3dGraphLibrary.CALCULATION.CALC_NONE
		Me.Super2d3dGraphDRV.CastShadows = True
		Me.Super2d3dGraphDRV.ChartInnerRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
		Me.Super2d3dGraphDRV.CompositeMode = False
		Me.Super2d3dGraphDRV.DataSource = Nothing
		Me.Super2d3dGraphDRV.DataSourceMode = Super2d3dGraphLibrary.DATASOURCE_SCHEME.DATASOURCE_COLUMNS
		Me.Super2d3dGraphDRV.DataTableAdditionalRowTitle = Nothing
		Me.Super2d3dGraphDRV.DataTableAdditionalRowValues = Nothing
		Me.Super2d3dGraphDRV.DataTableBackColor = System.Drawing.Color.White
		Me.Super2d3dGraphDRV.DataTableColor = System.Drawing.Color.Black
		Me.Super2d3dGraphDRV.DataTableFont = New System.Drawing.Font("Arial", 11.0!)
		Me.Super2d3dGraphDRV.DataTableLastIndex = 0
		Me.Super2d3dGraphDRV.DataTableStartIndex = 0
		Me.Super2d3dGraphDRV.DataTableText = "Data Table"
		Me.Super2d3dGraphDRV.Depth = 30
		Me.Super2d3dGraphDRV.FrontLayerColor = System.Drawing.Color.White
		Me.Super2d3dGraphDRV.GanttSetToday = New Date(2009, 1, 16, 17, 1, 0, 785)
		Me.Super2d3dGraphDRV.GanttSetTodayLabel = "Today"
		Me.Super2d3dGraphDRV.GaugeBackStyle = Nothing
		Me.Super2d3dGraphDRV.GaugeBigTickStyle = Nothing
		Me.Super2d3dGraphDRV.GaugeBorderStyle = Nothing
		Me.Super2d3dGraphDRV.GaugeCentralCircleBackStyle = Nothing
		Me.Super2d3dGraphDRV.GaugeCentralCircleBorderStyle = Nothing
		Me.Super2d3dGraphDRV.GaugeCentralCircleRadius = Nothing
		Me.Super2d3dGraphDRV.GaugeMarginFactor = 0.1!
		Me.Super2d3dGraphDRV.GaugeNeedleStyle = Nothing
		Me.Super2d3dGraphDRV.GaugeRangeColors = Nothing
		Me.Super2d3dGraphDRV.GaugesDividersCount = Nothing
		Me.Super2d3dGraphDRV.GaugeSmallTickStyle = Nothing
		Me.Super2d3dGraphDRV.GaugesNumericFormat = Nothing
		Me.Super2d3dGraphDRV.GaugesScaleMaximum = Nothing
		Me.Super2d3dGraphDRV.GaugesScaleMinimum = Nothing
		Me.Super2d3dGraphDRV.GaugesScaleMode = Nothing
		Me.Super2d3dGraphDRV.GaugeTitles = Nothing
		Me.Super2d3dGraphDRV.GaugeTitlesFont = New System.Drawing.Font("Verdana", 10.0!)
		Me.Super2d3dGraphDRV.GridBackgroundImage = Nothing
		Me.Super2d3dGraphDRV.GridBackgroundImageTransparency = CType(0, Byte)
		Me.Super2d3dGraphDRV.HoleSize = 40
		Me.Super2d3dGraphDRV.HotSpotBackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.Super2d3dGraphDRV.HotSpotColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Super2d3dGraphDRV.HotSpotDateTimeFormat = "d"
		Me.Super2d3dGraphDRV.HotSpotNumericFormat = "N"
		Me.Super2d3dGraphDRV.HotSpotOutlineEnabled = True
		Me.Super2d3dGraphDRV.HotSpotsEnabled = True
		Me.Super2d3dGraphDRV.HotSpotsHitTestPrecision = 10
		Me.Super2d3dGraphDRV.HotSpotShowCross = False
		Me.Super2d3dGraphDRV.HotSpotTooltips = Nothing
		Me.Super2d3dGraphDRV.Image = CType(resources.GetObject("Super2d3dGraphDRV.Image"), System.Drawing.Bitmap)
		Me.Super2d3dGraphDRV.ItemColors = Nothing
		Me.Super2d3dGraphDRV.ItemsHighlight = Nothing
		Me.Super2d3dGraphDRV.ItemsLegend = Nothing
		Me.Super2d3dGraphDRV.LegendAlignment = Super2d3dGraphLibrary.STYLEALIGNMENT.ALIGN_CENTER
		Me.Super2d3dGraphDRV.LegendBackColor = System.Drawing.Color.White
		Me.Super2d3dGraphDRV.LegendColor = System.Drawing.Color.Black
		Me.Super2d3dGraphDRV.LegendFont = New System.Drawing.Font("Arial", 12.0!)
		Me.Super2d3dGraphDRV.LegendText = "Legend"
		Me.Super2d3dGraphDRV.LicenseeIdentifier = "PROF"
		Me.Super2d3dGraphDRV.Location = New System.Drawing.Point(56, 93)
		Me.Super2d3dGraphDRV.MarginBottom = 0
		Me.Super2d3dGraphDRV.MarginLeft = 0
		Me.Super2d3dGraphDRV.MarginRight = 0
		Me.Super2d3dGraphDRV.MarginTop = 0
		Me.Super2d3dGraphDRV.MarkHighest = False
		Me.Super2d3dGraphDRV.MarkLowest = False
		Me.Super2d3dGraphDRV.Name = "Super2d3dGraphDRV"
		Me.Super2d3dGraphDRV.PointSize = 20
		Me.Super2d3dGraphDRV.PointStyle = Super2d3dGraphLibrary.STYLEPOINT.POINT_SQUARE
		Me.Super2d3dGraphDRV.Quality = System.Drawing.Drawing2D.SmoothingMode.HighQuality
		Me.Super2d3dGraphDRV.Resolution = 72
		Me.Super2d3dGraphDRV.Series = Nothing
		Me.Super2d3dGraphDRV.SeriesBorderStyle = Nothing
		Me.Super2d3dGraphDRV.SeriesColor = Nothing
		Me.Super2d3dGraphDRV.SeriesFillStyle = Nothing
		Me.Super2d3dGraphDRV.SeriesGap = 0.25!
		Me.Super2d3dGraphDRV.SeriesLegend = Nothing
		Me.Super2d3dGraphDRV.SeriesLineStyle = Nothing
		Me.Super2d3dGraphDRV.SeriesPictures = Nothing
		Me.Super2d3dGraphDRV.SeriesPointSize = Nothing
		Me.Super2d3dGraphDRV.SeriesPointStyle = Nothing
		Me.Super2d3dGraphDRV.ShadowColored = False
		Me.Super2d3dGraphDRV.ShadowOffset = 5
		Me.Super2d3dGraphDRV.ShadowSmooth = True
		Me.Super2d3dGraphDRV.ShowDataTable = False
		Me.Super2d3dGraphDRV.ShowDividersX = False
		Me.Super2d3dGraphDRV.ShowDividersZ = False
		Me.Super2d3dGraphDRV.ShowFrontLayer = False
		Me.Super2d3dGraphDRV.ShowItemsLegend = False
		Me.Super2d3dGraphDRV.ShowLegend = False
		Me.Super2d3dGraphDRV.ShowLegendInDataTable = False
		Me.Super2d3dGraphDRV.ShowPoints = True
		Me.Super2d3dGraphDRV.ShowSolidColors = False
		Me.Super2d3dGraphDRV.ShowSurface = True
		Me.Super2d3dGraphDRV.ShowValues = False
		Me.Super2d3dGraphDRV.ShowValuesMax = 1.7976931348623157E+308R
		Me.Super2d3dGraphDRV.ShowValuesMin = -1.7976931348623157E+308R
		Me.Super2d3dGraphDRV.ShowXAxis = False
		Me.Super2d3dGraphDRV.ShowYAxis = False
		Me.Super2d3dGraphDRV.ShowZAxis = True
		Me.Super2d3dGraphDRV.Size = New System.Drawing.Size(50, 50)
		Me.Super2d3dGraphDRV.SlantX = 30.0!
		Me.Super2d3dGraphDRV.SlantY = 30.0!
		Me.Super2d3dGraphDRV.Style = Super2d3dGraphLibrary.STYLE2D3D.STYLE_2DFLAT_XYZ
		Me.Super2d3dGraphDRV.SurfaceBrushMaxBrightness = 100
		Me.Super2d3dGraphDRV.SurfaceBrushMinBrightness = 0
		Me.Super2d3dGraphDRV.SurfaceGradientHueEnd = Nothing
		Me.Super2d3dGraphDRV.SurfaceGradientHueStart = Nothing
		Me.Super2d3dGraphDRV.SurfaceGradientType = Super2d3dGraphLibrary.SURFACE_GRADIENT_TYPE.SOLID_COLOR
		Me.Super2d3dGraphDRV.SurfaceWireOnly = False
		Me.Super2d3dGraphDRV.TabIndex = 12
		Me.Super2d3dGraphDRV.Thickness = 5.0!
		Me.Super2d3dGraphDRV.Title = "Title"
		Me.Super2d3dGraphDRV.TitleColor = System.Drawing.Color.Black
		Me.Super2d3dGraphDRV.TitleFont = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
		Me.Super2d3dGraphDRV.ValuesAlignment = System.Drawing.StringAlignment.Far
		Me.Super2d3dGraphDRV.ValuesBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Super2d3dGraphDRV.ValuesCaptions = New String() {""}
		Me.Super2d3dGraphDRV.ValuesColor = System.Drawing.Color.Black
		Me.Super2d3dGraphDRV.ValuesFont = New System.Drawing.Font("Arial", 11.0!)
		Me.Super2d3dGraphDRV.ValuesFormat = "N"
		Me.Super2d3dGraphDRV.ValuesLocationStyle = Super2d3dGraphLibrary.STYLECAPTIONLOCATION.LOCATION_INSIDECENTER
		Me.Super2d3dGraphDRV.ValuesStyle = Super2d3dGraphLibrary.STYLECAPTION.CAPTION_VALUE
		Me.Super2d3dGraphDRV.Visible = False
		Me.Super2d3dGraphDRV.WallsBackColorPrincipal = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Super2d3dGraphDRV.WallsBackColorSecondary = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Super2d3dGraphDRV.WallsBackStyle = Super2d3dGraphLibrary.STYLEWALLBACKGROUND.WALLSBACK_NONE
		Me.Super2d3dGraphDRV.WallStyle = Super2d3dGraphLibrary.STYLEWALLS.WALL_NONE
		Me.Super2d3dGraphDRV.XAxisAngle = 0.3141593!
		Me.Super2d3dGraphDRV.XAxisColor = System.Drawing.Color.Black
		Me.Super2d3dGraphDRV.XAxisDividersCount = CType(0, Long)
		Me.Super2d3dGraphDRV.XAxisHeight = 1000
		Me.Super2d3dGraphDRV.XAxisLabelsRotated = False
		Me.Super2d3dGraphDRV.XAxisLabelsRotated90 = False
		Me.Super2d3dGraphDRV.XAxisNumericFormat = "N"
		Me.Super2d3dGraphDRV.XAxisScaleMaximum = 2.0!
		Me.Super2d3dGraphDRV.XAxisScaleMaximumDateTime = New Date(CType(0, Long))
		Me.Super2d3dGraphDRV.XAxisScaleMinimum = 0!
		Me.Super2d3dGraphDRV.XAxisScaleMinimumDateTime = New Date(CType(0, Long))
		Me.Super2d3dGraphDRV.XAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.SCALEFIXED
		Me.Super2d3dGraphDRV.XAxisTickLength = 5
		Me.Super2d3dGraphDRV.XAxisTitle = ""
		Me.Super2d3dGraphDRV.XAxisTitleFont = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
		Me.Super2d3dGraphDRV.XAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
		Me.Super2d3dGraphDRV.YAxisAngle = 0.6283185!
		Me.Super2d3dGraphDRV.YAxisColor = System.Drawing.Color.Black
		Me.Super2d3dGraphDRV.YAxisDividersCount = CType(0, Long)
		Me.Super2d3dGraphDRV.YAxisIndicators = Nothing
		Me.Super2d3dGraphDRV.YAxisLabelsRotated = False
		Me.Super2d3dGraphDRV.YAxisLeftWidth = 0
		Me.Super2d3dGraphDRV.YAxisLocation = Super2d3dGraphLibrary.STYLEYAXISLOCATION.YAXIS_NORMAL
		Me.Super2d3dGraphDRV.YAxisNumericFormat = "N"
		Me.Super2d3dGraphDRV.YAxisRightWidth = 0
		Me.Super2d3dGraphDRV.YAxisScaleMaximum = 2.0!
		Me.Super2d3dGraphDRV.YAxisScaleMinimum = 0!
		Me.Super2d3dGraphDRV.YAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.SCALEFIXED
		Me.Super2d3dGraphDRV.YAxisShowDividers = True
		Me.Super2d3dGraphDRV.YAxisTickLength = 5
		Me.Super2d3dGraphDRV.YAxisTitle = ""
		Me.Super2d3dGraphDRV.YAxisTitleFont = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
		Me.Super2d3dGraphDRV.YAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
		Me.Super2d3dGraphDRV.ZAxisAngle = 0!
		Me.Super2d3dGraphDRV.ZAxisColor = System.Drawing.Color.Black
		Me.Super2d3dGraphDRV.ZAxisDividersCount = CType(0, Long)
		Me.Super2d3dGraphDRV.ZAxisLabelsRotated = False
		Me.Super2d3dGraphDRV.ZAxisNumericFormat = "N"
		Me.Super2d3dGraphDRV.ZAxisScaleMaximum = 0!
		Me.Super2d3dGraphDRV.ZAxisScaleMinimum = 0!
		Me.Super2d3dGraphDRV.ZAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.SCALECALCULATE
		Me.Super2d3dGraphDRV.ZAxisShowDividers = False
		Me.Super2d3dGraphDRV.ZAxisTickLength = 5
		Me.Super2d3dGraphDRV.ZAxisTitle = ""
		Me.Super2d3dGraphDRV.ZAxisTitleFont = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Bold)
		Me.Super2d3dGraphDRV.ZAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
		'
		'Super2d3dGraphVR
		'
		Me.Super2d3dGraphVR.AutoRefresh = False
		Me.Super2d3dGraphVR.BackStyle = Super2d3dGraphLibrary.STYLEBACKGROUND.BACKGROUND_NONE_SKY_BLUE
		Me.Super2d3dGraphVR.BorderColor = System.Drawing.Color.PowderBlue
		Me.Super2d3dGraphVR.BubbleMaxRadius = 100
		Me.Super2d3dGraphVR.BuiltinDialogAllowed = True
		Me.Super2d3dGraphVR.BuiltinDialogLanguage = Super2d3dGraphLibrary.LANGUAGE.LANGUAGE_ENGLISH
		Me.Super2d3dGraphVR.Calculation = Super2d3dGraphLibrary.CALCULATION.CALC_NONE
		Me.Super2d3dGraphVR.CastShadows = True
		Me.Super2d3dGraphVR.ChartInnerRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
		Me.Super2d3dGraphVR.CompositeMode = False
		Me.Super2d3dGraphVR.DataSource = Nothing
		Me.Super2d3dGraphVR.DataSourceMode = Super2d3dGraphLibrary.DATASOURCE_SCHEME.DATASOURCE_COLUMNS
		Me.Super2d3dGraphVR.DataTableAdditionalRowTitle = Nothing
		Me.Super2d3dGraphVR.DataTableAdditionalRowValues = Nothing
		Me.Super2d3dGraphVR.DataTableBackColor = System.Drawing.Color.White
		Me.Super2d3dGraphVR.DataTableColor = System.Drawing.Color.Black
		Me.Super2d3dGraphVR.DataTableFont = New System.Drawing.Font("Arial", 11.0!)
		Me.Super2d3dGraphVR.DataTableLastIndex = 0
		Me.Super2d3dGraphVR.DataTableStartIndex = 0
		Me.Super2d3dGraphVR.DataTableText = "Data Table"
		Me.Super2d3dGraphVR.Depth = 30
		Me.Super2d3dGraphVR.FrontLayerColor = System.Drawing.Color.White
		Me.Super2d3dGraphVR.GanttSetToday = New Date(2009, 1, 16, 13, 0, 8, 649)
		Me.Super2d3dGraphVR.GanttSetTodayLabel = "Today"
		Me.Super2d3dGraphVR.GaugeBackStyle = Nothing
		Me.Super2d3dGraphVR.GaugeBigTickStyle = Nothing
		Me.Super2d3dGraphVR.GaugeBorderStyle = Nothing
		Me.Super2d3dGraphVR.GaugeCentralCircleBackStyle = Nothing
		Me.Super2d3dGraphVR.GaugeCentralCircleBorderStyle = Nothing
		Me.Super2d3dGraphVR.GaugeCentralCircleRadius = Nothing
		Me.Super2d3dGraphVR.GaugeMarginFactor = 0.5!
		Me.Super2d3dGraphVR.GaugeNeedleStyle = Nothing
		Me.Super2d3dGraphVR.GaugeRangeColors = Nothing
		Me.Super2d3dGraphVR.GaugesDividersCount = Nothing
		Me.Super2d3dGraphVR.GaugeSmallTickStyle = Nothing
		Me.Super2d3dGraphVR.GaugesNumericFormat = Nothing
		Me.Super2d3dGraphVR.GaugesScaleMaximum = Nothing
		Me.Super2d3dGraphVR.GaugesScaleMinimum = Nothing
		Me.Super2d3dGraphVR.GaugesScaleMode = Nothing
		Me.Super2d3dGraphVR.GaugeTitles = Nothing
		Me.Super2d3dGraphVR.GaugeTitlesFont = New System.Drawing.Font("Verdana", 10.0!)
		Me.Super2d3dGraphVR.GridBackgroundImage = Nothing
		Me.Super2d3dGraphVR.GridBackgroundImageTransparency = CType(0, Byte)
		Me.Super2d3dGraphVR.HoleSize = 40
		Me.Super2d3dGraphVR.HotSpotBackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.Super2d3dGraphVR.HotSpotColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Super2d3dGraphVR.HotSpotDateTimeFormat = "d"
		Me.Super2d3dGraphVR.HotSpotNumericFormat = "N"
		Me.Super2d3dGraphVR.HotSpotOutlineEnabled = True
		Me.Super2d3dGraphVR.HotSpotsEnabled = True
		Me.Super2d3dGraphVR.HotSpotsHitTestPrecision = 10
		Me.Super2d3dGraphVR.HotSpotShowCross = False
		Me.Super2d3dGraphVR.HotSpotTooltips = Nothing
		Me.Super2d3dGraphVR.Image = CType(resources.GetObject("Super2d3dGraphVR.Image"), System.Drawing.Bitmap)
		Me.Super2d3dGraphVR.ItemColors = Nothing
		Me.Super2d3dGraphVR.ItemsHighlight = Nothing
		Me.Super2d3dGraphVR.ItemsLegend = Nothing
		Me.Super2d3dGraphVR.LegendAlignment = Super2d3dGraphLibrary.STYLEALIGNMENT.ALIGN_CENTER
		Me.Super2d3dGraphVR.LegendBackColor = System.Drawing.Color.White
		Me.Super2d3dGraphVR.LegendColor = System.Drawing.Color.Black
		Me.Super2d3dGraphVR.LegendFont = New System.Drawing.Font("Arial", 12.0!)
		Me.Super2d3dGraphVR.LegendText = "Legend"
		Me.Super2d3dGraphVR.LicenseeIdentifier = "PROF"
		Me.Super2d3dGraphVR.Location = New System.Drawing.Point(143, 3)
		Me.Super2d3dGraphVR.MarginBottom = 20
		Me.Super2d3dGraphVR.MarginLeft = 20
		Me.Super2d3dGraphVR.MarginRight = 20
		Me.Super2d3dGraphVR.MarginTop = 20
		Me.Super2d3dGraphVR.MarkHighest = False
		Me.Super2d3dGraphVR.MarkLowest = False
		Me.Super2d3dGraphVR.Name = "Super2d3dGraphVR"
		Me.Super2d3dGraphVR.PointSize = 4
		Me.Super2d3dGraphVR.PointStyle = Super2d3dGraphLibrary.STYLEPOINT.POINT_SQUARE
		Me.Super2d3dGraphVR.Quality = System.Drawing.Drawing2D.SmoothingMode.HighQuality
		Me.Super2d3dGraphVR.Resolution = 72
		Me.Super2d3dGraphVR.Series = Nothing
		Me.Super2d3dGraphVR.SeriesBorderStyle = Nothing
		Me.Super2d3dGraphVR.SeriesColor = Nothing
		Me.Super2d3dGraphVR.SeriesFillStyle = Nothing
		Me.Super2d3dGraphVR.SeriesGap = 0.25!
		Me.Super2d3dGraphVR.SeriesLegend = Nothing
		Me.Super2d3dGraphVR.SeriesLineStyle = Nothing
		Me.Super2d3dGraphVR.SeriesPictures = Nothing
		Me.Super2d3dGraphVR.SeriesPointSize = Nothing
		Me.Super2d3dGraphVR.SeriesPointStyle = Nothing
		Me.Super2d3dGraphVR.ShadowColored = False
		Me.Super2d3dGraphVR.ShadowOffset = 5
		Me.Super2d3dGraphVR.ShadowSmooth = True
		Me.Super2d3dGraphVR.ShowDataTable = False
		Me.Super2d3dGraphVR.ShowDividersX = False
		Me.Super2d3dGraphVR.ShowDividersZ = True
		Me.Super2d3dGraphVR.ShowFrontLayer = False
		Me.Super2d3dGraphVR.ShowItemsLegend = False
		Me.Super2d3dGraphVR.ShowLegend = False
		Me.Super2d3dGraphVR.ShowLegendInDataTable = True
		Me.Super2d3dGraphVR.ShowPoints = True
		Me.Super2d3dGraphVR.ShowSolidColors = False
		Me.Super2d3dGraphVR.ShowSurface = True
		Me.Super2d3dGraphVR.ShowValues = True
		Me.Super2d3dGraphVR.ShowValuesMax = 1.7976931348623157E+308R
		Me.Super2d3dGraphVR.ShowValuesMin = -1.7976931348623157E+308R
		Me.Super2d3dGraphVR.ShowXAxis = False
		Me.Super2d3dGraphVR.ShowYAxis = False
		Me.Super2d3dGraphVR.ShowZAxis = True
		Me.Super2d3dGraphVR.Size = New System.Drawing.Size(50, 50)
		Me.Super2d3dGraphVR.SlantX = 30.0!
		Me.Super2d3dGraphVR.SlantY = 30.0!
		Me.Super2d3dGraphVR.Style = Super2d3dGraphLibrary.STYLE2D3D.STYLE_2DAXISVALUES
		Me.Super2d3dGraphVR.SurfaceBrushMaxBrightness = 100
		Me.Super2d3dGraphVR.SurfaceBrushMinBrightness = 0
		Me.Super2d3dGraphVR.SurfaceGradientHueEnd = Nothing
		Me.Super2d3dGraphVR.SurfaceGradientHueStart = Nothing
		Me.Super2d3dGraphVR.SurfaceGradientType = Super2d3dGraphLibrary.SURFACE_GRADIENT_TYPE.SOLID_COLOR
		Me.Super2d3dGraphVR.SurfaceWireOnly = False
		Me.Super2d3dGraphVR.TabIndex = 11
		Me.Super2d3dGraphVR.Thickness = 5.0!
		Me.Super2d3dGraphVR.Title = "Title"
		Me.Super2d3dGraphVR.TitleColor = System.Drawing.Color.Black
		Me.Super2d3dGraphVR.TitleFont = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
		Me.Super2d3dGraphVR.ValuesAlignment = System.Drawing.StringAlignment.Far
		Me.Super2d3dGraphVR.ValuesBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Super2d3dGraphVR.ValuesCaptions = New String() {""}
		Me.Super2d3dGraphVR.ValuesColor = System.Drawing.Color.Black
		Me.Super2d3dGraphVR.ValuesFont = New System.Drawing.Font("Arial", 11.0!)
		Me.Super2d3dGraphVR.ValuesFormat = "N"
		Me.Super2d3dGraphVR.ValuesLocationStyle = Super2d3dGraphLibrary.STYLECAPTIONLOCATION.LOCATION_INSIDECENTER
		Me.Super2d3dGraphVR.ValuesStyle = Super2d3dGraphLibrary.STYLECAPTION.CAPTION_VALUE
		Me.Super2d3dGraphVR.Visible = False
		Me.Super2d3dGraphVR.WallsBackColorPrincipal = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Super2d3dGraphVR.WallsBackColorSecondary = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Super2d3dGraphVR.WallsBackStyle = Super2d3dGraphLibrary.STYLEWALLBACKGROUND.WALLSBACK_WHITE
		Me.Super2d3dGraphVR.WallStyle = Super2d3dGraphLibrary.STYLEWALLS.WALL_NONE
		Me.Super2d3dGraphVR.XAxisAngle = 0.3141593!
		Me.Super2d3dGraphVR.XAxisColor = System.Drawing.Color.Black
		Me.Super2d3dGraphVR.XAxisDividersCount = CType(0, Long)
		Me.Super2d3dGraphVR.XAxisHeight = 1000
		Me.Super2d3dGraphVR.XAxisLabelsRotated = False
		Me.Super2d3dGraphVR.XAxisLabelsRotated90 = False
		Me.Super2d3dGraphVR.XAxisNumericFormat = "N"
		Me.Super2d3dGraphVR.XAxisScaleMaximum = 0!
		Me.Super2d3dGraphVR.XAxisScaleMaximumDateTime = New Date(CType(0, Long))
		Me.Super2d3dGraphVR.XAxisScaleMinimum = 0!
		Me.Super2d3dGraphVR.XAxisScaleMinimumDateTime = New Date(CType(0, Long))
		Me.Super2d3dGraphVR.XAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.SCALECALCULATE
		Me.Super2d3dGraphVR.XAxisTickLength = 5
		Me.Super2d3dGraphVR.XAxisTitle = ""
		Me.Super2d3dGraphVR.XAxisTitleFont = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
		Me.Super2d3dGraphVR.XAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
		Me.Super2d3dGraphVR.YAxisAngle = 0.6283185!
		Me.Super2d3dGraphVR.YAxisColor = System.Drawing.Color.Yellow
		Me.Super2d3dGraphVR.YAxisDividersCount = CType(8, Long)
		Me.Super2d3dGraphVR.YAxisIndicators = Nothing
		Me.Super2d3dGraphVR.YAxisLabelsRotated = False
		Me.Super2d3dGraphVR.YAxisLeftWidth = 0
		Me.Super2d3dGraphVR.YAxisLocation = Super2d3dGraphLibrary.STYLEYAXISLOCATION.YAXIS_NORMAL
		Me.Super2d3dGraphVR.YAxisNumericFormat = "0.00"
		Me.Super2d3dGraphVR.YAxisRightWidth = 0
		Me.Super2d3dGraphVR.YAxisScaleMaximum = 0!
		Me.Super2d3dGraphVR.YAxisScaleMinimum = 0!
		Me.Super2d3dGraphVR.YAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.SCALEFIXED
		Me.Super2d3dGraphVR.YAxisShowDividers = True
		Me.Super2d3dGraphVR.YAxisTickLength = 5
		Me.Super2d3dGraphVR.YAxisTitle = ""
		Me.Super2d3dGraphVR.YAxisTitleFont = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
		Me.Super2d3dGraphVR.YAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
		Me.Super2d3dGraphVR.ZAxisAngle = 0!
		Me.Super2d3dGraphVR.ZAxisColor = System.Drawing.Color.Black
		Me.Super2d3dGraphVR.ZAxisDividersCount = CType(0, Long)
		Me.Super2d3dGraphVR.ZAxisLabelsRotated = False
		Me.Super2d3dGraphVR.ZAxisNumericFormat = "N"
		Me.Super2d3dGraphVR.ZAxisScaleMaximum = 0!
		Me.Super2d3dGraphVR.ZAxisScaleMinimum = 0!
		Me.Super2d3dGraphVR.ZAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.SCALECALCULATE
		Me.Super2d3dGraphVR.ZAxisShowDividers = True
		Me.Super2d3dGraphVR.ZAxisTickLength = 5
		Me.Super2d3dGraphVR.ZAxisTitle = ""
		Me.Super2d3dGraphVR.ZAxisTitleFont = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Bold)
		Me.Super2d3dGraphVR.ZAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
		'
		'Super2d3dGraphVT
		'
		Me.Super2d3dGraphVT.AutoRefresh = False
		Me.Super2d3dGraphVT.BackStyle = Super2d3dGraphLibrary.STYLEBACKGROUND.BACKGROUND_NONE_SKY_BLUE
		Me.Super2d3dGraphVT.BorderColor = System.Drawing.Color.PowderBlue
		Me.Super2d3dGraphVT.BubbleMaxRadius = 100
		Me.Super2d3dGraphVT.BuiltinDialogAllowed = True
		Me.Super2d3dGraphVT.BuiltinDialogLanguage = Super2d3dGraphLibrary.LANGUAGE.LANGUAGE_ENGLISH
		Me.Super2d3dGraphVT.Calculation = Super2d3dGraphLibrary.CALCULATION.CALC_NONE
		Me.Super2d3dGraphVT.CastShadows = True
		Me.Super2d3dGraphVT.ChartInnerRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
		Me.Super2d3dGraphVT.CompositeMode = False
		Me.Super2d3dGraphVT.DataSource = Nothing
		Me.Super2d3dGraphVT.DataSourceMode = Super2d3dGraphLibrary.DATASOURCE_SCHEME.DATASOURCE_COLUMNS
		Me.Super2d3dGraphVT.DataTableAdditionalRowTitle = Nothing
		Me.Super2d3dGraphVT.DataTableAdditionalRowValues = Nothing
		Me.Super2d3dGraphVT.DataTableBackColor = System.Drawing.Color.White
		Me.Super2d3dGraphVT.DataTableColor = System.Drawing.Color.Black
		Me.Super2d3dGraphVT.DataTableFont = New System.Drawing.Font("Arial", 11.0!)
		Me.Super2d3dGraphVT.DataTableLastIndex = 0
		Me.Super2d3dGraphVT.DataTableStartIndex = 0
		Me.Super2d3dGraphVT.DataTableText = "Data Table"
		Me.Super2d3dGraphVT.Depth = 30
		Me.Super2d3dGraphVT.FrontLayerColor = System.Drawing.Color.White
		Me.Super2d3dGraphVT.GanttSetToday = New Date(2009, 1, 16, 13, 0, 8, 649)
		Me.Super2d3dGraphVT.GanttSetTodayLabel = "Today"
		Me.Super2d3dGraphVT.GaugeBackStyle = Nothing
		Me.Super2d3dGraphVT.GaugeBigTickStyle = Nothing
		Me.Super2d3dGraphVT.GaugeBorderStyle = Nothing
		Me.Super2d3dGraphVT.GaugeCentralCircleBackStyle = Nothing
		Me.Super2d3dGraphVT.GaugeCentralCircleBorderStyle = Nothing
		Me.Super2d3dGraphVT.GaugeCentralCircleRadius = Nothing
		Me.Super2d3dGraphVT.GaugeMarginFactor = 0.5!
		Me.Super2d3dGraphVT.GaugeNeedleStyle = Nothing
		Me.Super2d3dGraphVT.GaugeRangeColors = Nothing
		Me.Super2d3dGraphVT.GaugesDividersCount = Nothing
		Me.Super2d3dGraphVT.GaugeSmallTickStyle = Nothing
		Me.Super2d3dGraphVT.GaugesNumericFormat = Nothing
		Me.Super2d3dGraphVT.GaugesScaleMaximum = Nothing
		Me.Super2d3dGraphVT.GaugesScaleMinimum = Nothing
		Me.Super2d3dGraphVT.GaugesScaleMode = Nothing
		Me.Super2d3dGraphVT.GaugeTitles = Nothing
		Me.Super2d3dGraphVT.GaugeTitlesFont = New System.Drawing.Font("Verdana", 10.0!)
		Me.Super2d3dGraphVT.GridBackgroundImage = Nothing
		Me.Super2d3dGraphVT.GridBackgroundImageTransparency = CType(0, Byte)
		Me.Super2d3dGraphVT.HoleSize = 40
		Me.Super2d3dGraphVT.HotSpotBackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.Super2d3dGraphVT.HotSpotColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Super2d3dGraphVT.HotSpotDateTimeFormat = "d"
		Me.Super2d3dGraphVT.HotSpotNumericFormat = "N"
		Me.Super2d3dGraphVT.HotSpotOutlineEnabled = True
		Me.Super2d3dGraphVT.HotSpotsEnabled = True
		Me.Super2d3dGraphVT.HotSpotsHitTestPrecision = 10
		Me.Super2d3dGraphVT.HotSpotShowCross = False
		Me.Super2d3dGraphVT.HotSpotTooltips = Nothing
		Me.Super2d3dGraphVT.Image = CType(resources.GetObject("Super2d3dGraphVT.Image"), System.Drawing.Bitmap)
		Me.Super2d3dGraphVT.ItemColors = Nothing
		Me.Super2d3dGraphVT.ItemsHighlight = Nothing
		Me.Super2d3dGraphVT.ItemsLegend = Nothing
		Me.Super2d3dGraphVT.LegendAlignment = Super2d3dGraphLibrary.STYLEALIGNMENT.ALIGN_CENTER
		Me.Super2d3dGraphVT.LegendBackColor = System.Drawing.Color.White
		Me.Super2d3dGraphVT.LegendColor = System.Drawing.Color.Black
		Me.Super2d3dGraphVT.LegendFont = New System.Drawing.Font("Arial", 12.0!)
		Me.Super2d3dGraphVT.LegendText = "Legend"
		Me.Super2d3dGraphVT.LicenseeIdentifier = "PROF"
		Me.Super2d3dGraphVT.Location = New System.Drawing.Point(255, 3)
		Me.Super2d3dGraphVT.MarginBottom = 20
		Me.Super2d3dGraphVT.MarginLeft = 20
		Me.Super2d3dGraphVT.MarginRight = 20
		Me.Super2d3dGraphVT.MarginTop = 20
		Me.Super2d3dGraphVT.MarkHighest = False
		Me.Super2d3dGraphVT.MarkLowest = False
		Me.Super2d3dGraphVT.Name = "Super2d3dGraphVT"
		Me.Super2d3dGraphVT.PointSize = 4
		Me.Super2d3dGraphVT.PointStyle = Super2d3dGraphLibrary.STYLEPOINT.POINT_SQUARE
		Me.Super2d3dGraphVT.Quality = System.Drawing.Drawing2D.SmoothingMode.HighQuality
		Me.Super2d3dGraphVT.Resolution = 72
		Me.Super2d3dGraphVT.Series = Nothing
		Me.Super2d3dGraphVT.SeriesBorderStyle = Nothing
		Me.Super2d3dGraphVT.SeriesColor = Nothing
		Me.Super2d3dGraphVT.SeriesFillStyle = Nothing
		Me.Super2d3dGraphVT.SeriesGap = 0.25!
		Me.Super2d3dGraphVT.SeriesLegend = Nothing
		Me.Super2d3dGraphVT.SeriesLineStyle = Nothing
		Me.Super2d3dGraphVT.SeriesPictures = Nothing
		Me.Super2d3dGraphVT.SeriesPointSize = Nothing
		Me.Super2d3dGraphVT.SeriesPointStyle = Nothing
		Me.Super2d3dGraphVT.ShadowColored = False
		Me.Super2d3dGraphVT.ShadowOffset = 5
		Me.Super2d3dGraphVT.ShadowSmooth = True
		Me.Super2d3dGraphVT.ShowDataTable = False
		Me.Super2d3dGraphVT.ShowDividersX = False
		Me.Super2d3dGraphVT.ShowDividersZ = True
		Me.Super2d3dGraphVT.ShowFrontLayer = False
		Me.Super2d3dGraphVT.ShowItemsLegend = False
		Me.Super2d3dGraphVT.ShowLegend = False
		Me.Super2d3dGraphVT.ShowLegendInDataTable = True
		Me.Super2d3dGraphVT.ShowPoints = True
		Me.Super2d3dGraphVT.ShowSolidColors = False
		Me.Super2d3dGraphVT.ShowSurface = True
		Me.Super2d3dGraphVT.ShowValues = True
		Me.Super2d3dGraphVT.ShowValuesMax = 1.7976931348623157E+308R
		Me.Super2d3dGraphVT.ShowValuesMin = -1.7976931348623157E+308R
		Me.Super2d3dGraphVT.ShowXAxis = False
		Me.Super2d3dGraphVT.ShowYAxis = False
		Me.Super2d3dGraphVT.ShowZAxis = True
		Me.Super2d3dGraphVT.Size = New System.Drawing.Size(50, 50)
		Me.Super2d3dGraphVT.SlantX = 30.0!
		Me.Super2d3dGraphVT.SlantY = 30.0!
		Me.Super2d3dGraphVT.Style = Super2d3dGraphLibrary.STYLE2D3D.STYLE_2DAXISVALUES
		Me.Super2d3dGraphVT.SurfaceBrushMaxBrightness = 100
		Me.Super2d3dGraphVT.SurfaceBrushMinBrightness = 0
		Me.Super2d3dGraphVT.SurfaceGradientHueEnd = Nothing
		Me.Super2d3dGraphVT.SurfaceGradientHueStart = Nothing
		Me.Super2d3dGraphVT.SurfaceGradientType = Super2d3dGraphLibrary.SURFACE_GRADIENT_TYPE.SOLID_COLOR
		Me.Super2d3dGraphVT.SurfaceWireOnly = False
		Me.Super2d3dGraphVT.TabIndex = 10
		Me.Super2d3dGraphVT.Thickness = 5.0!
		Me.Super2d3dGraphVT.Title = "Title"
		Me.Super2d3dGraphVT.TitleColor = System.Drawing.Color.Black
		Me.Super2d3dGraphVT.TitleFont = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
		Me.Super2d3dGraphVT.ValuesAlignment = System.Drawing.StringAlignment.Far
		Me.Super2d3dGraphVT.ValuesBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Super2d3dGraphVT.ValuesCaptions = New String() {""}
		Me.Super2d3dGraphVT.ValuesColor = System.Drawing.Color.Black
		Me.Super2d3dGraphVT.ValuesFont = New System.Drawing.Font("Arial", 11.0!)
		Me.Super2d3dGraphVT.ValuesFormat = "N"
		Me.Super2d3dGraphVT.ValuesLocationStyle = Super2d3dGraphLibrary.STYLECAPTIONLOCATION.LOCATION_INSIDECENTER
		Me.Super2d3dGraphVT.ValuesStyle = Super2d3dGraphLibrary.STYLECAPTION.CAPTION_VALUE
		Me.Super2d3dGraphVT.Visible = False
		Me.Super2d3dGraphVT.WallsBackColorPrincipal = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Super2d3dGraphVT.WallsBackColorSecondary = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Super2d3dGraphVT.WallsBackStyle = Super2d3dGraphLibrary.STYLEWALLBACKGROUND.WALLSBACK_WHITE
		Me.Super2d3dGraphVT.WallStyle = Super2d3dGraphLibrary.STYLEWALLS.WALL_NONE
		Me.Super2d3dGraphVT.XAxisAngle = 0.3141593!
		Me.Super2d3dGraphVT.XAxisColor = System.Drawing.Color.Black
		Me.Super2d3dGraphVT.XAxisDividersCount = CType(0, Long)
		Me.Super2d3dGraphVT.XAxisHeight = 1000
		Me.Super2d3dGraphVT.XAxisLabelsRotated = False
		Me.Super2d3dGraphVT.XAxisLabelsRotated90 = False
		Me.Super2d3dGraphVT.XAxisNumericFormat = "N"
		Me.Super2d3dGraphVT.XAxisScaleMaximum = 0!
		Me.Super2d3dGraphVT.XAxisScaleMaximumDateTime = New Date(CType(0, Long))
		Me.Super2d3dGraphVT.XAxisScaleMinimum = 0!
		Me.Super2d3dGraphVT.XAxisScaleMinimumDateTime = New Date(CType(0, Long))
		Me.Super2d3dGraphVT.XAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.SCALECALCULATE
		Me.Super2d3dGraphVT.XAxisTickLength = 5
		Me.Super2d3dGraphVT.XAxisTitle = ""
		Me.Super2d3dGraphVT.XAxisTitleFont = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
		Me.Super2d3dGraphVT.XAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
		Me.Super2d3dGraphVT.YAxisAngle = 0.6283185!
		Me.Super2d3dGraphVT.YAxisColor = System.Drawing.Color.Yellow
		Me.Super2d3dGraphVT.YAxisDividersCount = CType(8, Long)
		Me.Super2d3dGraphVT.YAxisIndicators = Nothing
		Me.Super2d3dGraphVT.YAxisLabelsRotated = False
		Me.Super2d3dGraphVT.YAxisLeftWidth = 0
		Me.Super2d3dGraphVT.YAxisLocation = Super2d3dGraphLibrary.STYLEYAXISLOCATION.YAXIS_NORMAL
		Me.Super2d3dGraphVT.YAxisNumericFormat = "0.00"
		Me.Super2d3dGraphVT.YAxisRightWidth = 0
		Me.Super2d3dGraphVT.YAxisScaleMaximum = 0!
		Me.Super2d3dGraphVT.YAxisScaleMinimum = 0!
		Me.Super2d3dGraphVT.YAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.SCALEFIXED
		Me.Super2d3dGraphVT.YAxisShowDividers = True
		Me.Super2d3dGraphVT.YAxisTickLength = 5
		Me.Super2d3dGraphVT.YAxisTitle = ""
		Me.Super2d3dGraphVT.YAxisTitleFont = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
		Me.Super2d3dGraphVT.YAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
		Me.Super2d3dGraphVT.ZAxisAngle = 0!
		Me.Super2d3dGraphVT.ZAxisColor = System.Drawing.Color.Black
		Me.Super2d3dGraphVT.ZAxisDividersCount = CType(0, Long)
		Me.Super2d3dGraphVT.ZAxisLabelsRotated = False
		Me.Super2d3dGraphVT.ZAxisNumericFormat = "N"
		Me.Super2d3dGraphVT.ZAxisScaleMaximum = 0!
		Me.Super2d3dGraphVT.ZAxisScaleMinimum = 0!
		Me.Super2d3dGraphVT.ZAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.SCALECALCULATE
		Me.Super2d3dGraphVT.ZAxisShowDividers = True
		Me.Super2d3dGraphVT.ZAxisTickLength = 5
		Me.Super2d3dGraphVT.ZAxisTitle = ""
		Me.Super2d3dGraphVT.ZAxisTitleFont = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Bold)
		Me.Super2d3dGraphVT.ZAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
		'
		'Super2d3dGraphVV
		'
		Me.Super2d3dGraphVV.AutoRefresh = False
		Me.Super2d3dGraphVV.BackStyle = Super2d3dGraphLibrary.STYLEBACKGROUND.BACKGROUND_NONE_SKY_BLUE
		Me.Super2d3dGraphVV.BorderColor = System.Drawing.Color.PowderBlue
		Me.Super2d3dGraphVV.BubbleMaxRadius = 100
		Me.Super2d3dGraphVV.BuiltinDialogAllowed = True
		Me.Super2d3dGraphVV.BuiltinDialogLanguage = Super2d3dGraphLibrary.LANGUAGE.LANGUAGE_ENGLISH
		Me.Super2d3dGraphVV.Calculation = Super2d3dGraphLibrary.CALCULATION.CALC_NONE
		Me.Super2d3dGraphVV.CastShadows = True
		Me.Super2d3dGraphVV.ChartInnerRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
		Me.Super2d3dGraphVV.CompositeMode = False
		Me.Super2d3dGraphVV.DataSource = Nothing
		Me.Super2d3dGraphVV.DataSourceMode = Super2d3dGraphLibrary.DATASOURCE_SCHEME.DATASOURCE_COLUMNS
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
		Me.Super2d3dGraphVV.GanttSetToday = New Date(2009, 1, 16, 13, 0, 8, 649)
		Me.Super2d3dGraphVV.GanttSetTodayLabel = "Today"
		Me.Super2d3dGraphVV.GaugeBackStyle = Nothing
		Me.Super2d3dGraphVV.GaugeBigTickStyle = Nothing
		Me.Super2d3dGraphVV.GaugeBorderStyle = Nothing
		Me.Super2d3dGraphVV.GaugeCentralCircleBackStyle = Nothing
		Me.Super2d3dGraphVV.GaugeCentralCircleBorderStyle = Nothing
		Me.Super2d3dGraphVV.GaugeCentralCircleRadius = Nothing
		Me.Super2d3dGraphVV.GaugeMarginFactor = 0.5!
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
		Me.Super2d3dGraphVV.GridBackgroundImageTransparency = CType(0, Byte)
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
		Me.Super2d3dGraphVV.LegendAlignment = Super2d3dGraphLibrary.STYLEALIGNMENT.ALIGN_CENTER
		Me.Super2d3dGraphVV.LegendBackColor = System.Drawing.Color.White
		Me.Super2d3dGraphVV.LegendColor = System.Drawing.Color.Black
		Me.Super2d3dGraphVV.LegendFont = New System.Drawing.Font("Arial", 12.0!)
		Me.Super2d3dGraphVV.LegendText = "Legend"
		Me.Super2d3dGraphVV.LicenseeIdentifier = "PROF"
		Me.Super2d3dGraphVV.Location = New System.Drawing.Point(199, 3)
		Me.Super2d3dGraphVV.MarginBottom = 20
		Me.Super2d3dGraphVV.MarginLeft = 20
		Me.Super2d3dGraphVV.MarginRight = 20
		Me.Super2d3dGraphVV.MarginTop = 20
		Me.Super2d3dGraphVV.MarkHighest = False
		Me.Super2d3dGraphVV.MarkLowest = False
		Me.Super2d3dGraphVV.Name = "Super2d3dGraphVV"
		Me.Super2d3dGraphVV.PointSize = 4
		Me.Super2d3dGraphVV.PointStyle = Super2d3dGraphLibrary.STYLEPOINT.POINT_SQUARE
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
		Me.Super2d3dGraphVV.ShowDividersX = False
		Me.Super2d3dGraphVV.ShowDividersZ = True
		Me.Super2d3dGraphVV.ShowFrontLayer = False
		Me.Super2d3dGraphVV.ShowItemsLegend = False
		Me.Super2d3dGraphVV.ShowLegend = False
		Me.Super2d3dGraphVV.ShowLegendInDataTable = True
		Me.Super2d3dGraphVV.ShowPoints = True
		Me.Super2d3dGraphVV.ShowSolidColors = False
		Me.Super2d3dGraphVV.ShowSurface = True
		Me.Super2d3dGraphVV.ShowValues = True
		Me.Super2d3dGraphVV.ShowValuesMax = 1.7976931348623157E+308R
		Me.Super2d3dGraphVV.ShowValuesMin = -1.7976931348623157E+308R
		Me.Super2d3dGraphVV.ShowXAxis = False
		Me.Super2d3dGraphVV.ShowYAxis = False
		Me.Super2d3dGraphVV.ShowZAxis = True
		Me.Super2d3dGraphVV.Size = New System.Drawing.Size(50, 50)
		Me.Super2d3dGraphVV.SlantX = 30.0!
		Me.Super2d3dGraphVV.SlantY = 30.0!
		Me.Super2d3dGraphVV.Style = Super2d3dGraphLibrary.STYLE2D3D.STYLE_2DAXISVALUES
		Me.Super2d3dGraphVV.SurfaceBrushMaxBrightness = 100
		Me.Super2d3dGraphVV.SurfaceBrushMinBrightness = 0
		Me.Super2d3dGraphVV.SurfaceGradientHueEnd = Nothing
		Me.Super2d3dGraphVV.SurfaceGradientHueStart = Nothing
		Me.Super2d3dGraphVV.SurfaceGradientType = Super2d3dGraphLibrary.SURFACE_GRADIENT_TYPE.SOLID_COLOR
		Me.Super2d3dGraphVV.SurfaceWireOnly = False
		Me.Super2d3dGraphVV.TabIndex = 9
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
		Me.Super2d3dGraphVV.ValuesLocationStyle = Super2d3dGraphLibrary.STYLECAPTIONLOCATION.LOCATION_INSIDECENTER
		Me.Super2d3dGraphVV.ValuesStyle = Super2d3dGraphLibrary.STYLECAPTION.CAPTION_VALUE
		Me.Super2d3dGraphVV.Visible = False
		Me.Super2d3dGraphVV.WallsBackColorPrincipal = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Super2d3dGraphVV.WallsBackColorSecondary = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Super2d3dGraphVV.WallsBackStyle = Super2d3dGraphLibrary.STYLEWALLBACKGROUND.WALLSBACK_WHITE
		Me.Super2d3dGraphVV.WallStyle = Super2d3dGraphLibrary.STYLEWALLS.WALL_NONE
		Me.Super2d3dGraphVV.XAxisAngle = 0.3141593!
		Me.Super2d3dGraphVV.XAxisColor = System.Drawing.Color.Black
		Me.Super2d3dGraphVV.XAxisDividersCount = CType(0, Long)
		Me.Super2d3dGraphVV.XAxisHeight = 1000
		Me.Super2d3dGraphVV.XAxisLabelsRotated = False
		Me.Super2d3dGraphVV.XAxisLabelsRotated90 = False
		Me.Super2d3dGraphVV.XAxisNumericFormat = "N"
		Me.Super2d3dGraphVV.XAxisScaleMaximum = 0!
		Me.Super2d3dGraphVV.XAxisScaleMaximumDateTime = New Date(CType(0, Long))
		Me.Super2d3dGraphVV.XAxisScaleMinimum = 0!
		Me.Super2d3dGraphVV.XAxisScaleMinimumDateTime = New Date(CType(0, Long))
		Me.Super2d3dGraphVV.XAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.SCALECALCULATE
		Me.Super2d3dGraphVV.XAxisTickLength = 5
		Me.Super2d3dGraphVV.XAxisTitle = ""
		Me.Super2d3dGraphVV.XAxisTitleFont = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
		Me.Super2d3dGraphVV.XAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
		Me.Super2d3dGraphVV.YAxisAngle = 0.6283185!
		Me.Super2d3dGraphVV.YAxisColor = System.Drawing.Color.Yellow
		Me.Super2d3dGraphVV.YAxisDividersCount = CType(8, Long)
		Me.Super2d3dGraphVV.YAxisIndicators = Nothing
		Me.Super2d3dGraphVV.YAxisLabelsRotated = False
		Me.Super2d3dGraphVV.YAxisLeftWidth = 0
		Me.Super2d3dGraphVV.YAxisLocation = Super2d3dGraphLibrary.STYLEYAXISLOCATION.YAXIS_NORMAL
		Me.Super2d3dGraphVV.YAxisNumericFormat = "0.00"
		Me.Super2d3dGraphVV.YAxisRightWidth = 0
		Me.Super2d3dGraphVV.YAxisScaleMaximum = 0!
		Me.Super2d3dGraphVV.YAxisScaleMinimum = 0!
		Me.Super2d3dGraphVV.YAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.SCALEFIXED
		Me.Super2d3dGraphVV.YAxisShowDividers = True
		Me.Super2d3dGraphVV.YAxisTickLength = 5
		Me.Super2d3dGraphVV.YAxisTitle = ""
		Me.Super2d3dGraphVV.YAxisTitleFont = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
		Me.Super2d3dGraphVV.YAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
		Me.Super2d3dGraphVV.ZAxisAngle = 0!
		Me.Super2d3dGraphVV.ZAxisColor = System.Drawing.Color.Black
		Me.Super2d3dGraphVV.ZAxisDividersCount = CType(0, Long)
		Me.Super2d3dGraphVV.ZAxisLabelsRotated = False
		Me.Super2d3dGraphVV.ZAxisNumericFormat = "N"
		Me.Super2d3dGraphVV.ZAxisScaleMaximum = 0!
		Me.Super2d3dGraphVV.ZAxisScaleMinimum = 0!
		Me.Super2d3dGraphVV.ZAxisScaleMode = Super2d3dGraphLibrary.SCALEMODE.SCALECALCULATE
		Me.Super2d3dGraphVV.ZAxisShowDividers = True
		Me.Super2d3dGraphVV.ZAxisTickLength = 5
		Me.Super2d3dGraphVV.ZAxisTitle = ""
		Me.Super2d3dGraphVV.ZAxisTitleFont = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Bold)
		Me.Super2d3dGraphVV.ZAxisValuesFont = New System.Drawing.Font("Arial", 11.0!)
		'
		'PictureBoxAnalysis
		'
		Me.PictureBoxAnalysis.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.PictureBoxAnalysis.BackColor = System.Drawing.Color.White
		Me.PictureBoxAnalysis.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PictureBoxAnalysis.Location = New System.Drawing.Point(0, 1)
		Me.PictureBoxAnalysis.Name = "PictureBoxAnalysis"
		Me.PictureBoxAnalysis.Size = New System.Drawing.Size(782, 159)
		Me.PictureBoxAnalysis.TabIndex = 7
		Me.PictureBoxAnalysis.TabStop = False
		'
		'ButtonAnimateStart
		'
		Me.ButtonAnimateStart.AutoSize = True
		Me.ButtonAnimateStart.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.ButtonAnimateStart.Location = New System.Drawing.Point(6, 19)
		Me.ButtonAnimateStart.Name = "ButtonAnimateStart"
		Me.ButtonAnimateStart.Size = New System.Drawing.Size(39, 23)
		Me.ButtonAnimateStart.TabIndex = 16
		Me.ButtonAnimateStart.Text = "Start"
		Me.ButtonAnimateStart.UseVisualStyleBackColor = True
		'
		'GroupBoxAnimate
		'
		Me.GroupBoxAnimate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.GroupBoxAnimate.Controls.Add(Me.ButtonAnimateStop)
		Me.GroupBoxAnimate.Controls.Add(Me.RadioButtonFastest)
		Me.GroupBoxAnimate.Controls.Add(Me.RadioButtonMedium)
		Me.GroupBoxAnimate.Controls.Add(Me.RadioButtonSlowest)
		Me.GroupBoxAnimate.Controls.Add(Me.ButtonAnimateStart)
		Me.GroupBoxAnimate.Location = New System.Drawing.Point(793, 440)
		Me.GroupBoxAnimate.Name = "GroupBoxAnimate"
		Me.GroupBoxAnimate.Size = New System.Drawing.Size(108, 136)
		Me.GroupBoxAnimate.TabIndex = 19
		Me.GroupBoxAnimate.TabStop = False
		Me.GroupBoxAnimate.Text = "Auto Animate"
		Me.GroupBoxAnimate.Visible = False
		'
		'ButtonAnimateStop
		'
		Me.ButtonAnimateStop.AutoSize = True
		Me.ButtonAnimateStop.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.ButtonAnimateStop.Enabled = False
		Me.ButtonAnimateStop.Location = New System.Drawing.Point(63, 19)
		Me.ButtonAnimateStop.Name = "ButtonAnimateStop"
		Me.ButtonAnimateStop.Size = New System.Drawing.Size(39, 23)
		Me.ButtonAnimateStop.TabIndex = 20
		Me.ButtonAnimateStop.Text = "Stop"
		Me.ButtonAnimateStop.UseVisualStyleBackColor = True
		'
		'RadioButtonFastest
		'
		Me.RadioButtonFastest.AutoSize = True
		Me.RadioButtonFastest.Location = New System.Drawing.Point(6, 109)
		Me.RadioButtonFastest.Name = "RadioButtonFastest"
		Me.RadioButtonFastest.Size = New System.Drawing.Size(59, 17)
		Me.RadioButtonFastest.TabIndex = 19
		Me.RadioButtonFastest.Text = "Fastest"
		Me.RadioButtonFastest.UseVisualStyleBackColor = True
		'
		'RadioButtonMedium
		'
		Me.RadioButtonMedium.AutoSize = True
		Me.RadioButtonMedium.Checked = True
		Me.RadioButtonMedium.Location = New System.Drawing.Point(6, 86)
		Me.RadioButtonMedium.Name = "RadioButtonMedium"
		Me.RadioButtonMedium.Size = New System.Drawing.Size(62, 17)
		Me.RadioButtonMedium.TabIndex = 18
		Me.RadioButtonMedium.TabStop = True
		Me.RadioButtonMedium.Text = "Medium"
		Me.RadioButtonMedium.UseVisualStyleBackColor = True
		'
		'RadioButtonSlowest
		'
		Me.RadioButtonSlowest.AutoSize = True
		Me.RadioButtonSlowest.Location = New System.Drawing.Point(6, 63)
		Me.RadioButtonSlowest.Name = "RadioButtonSlowest"
		Me.RadioButtonSlowest.Size = New System.Drawing.Size(62, 17)
		Me.RadioButtonSlowest.TabIndex = 17
		Me.RadioButtonSlowest.Text = "Slowest"
		Me.RadioButtonSlowest.UseVisualStyleBackColor = True
		'
		'ToolStripConvert
		'
		Me.ToolStripConvert.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ToolStripConvert.AutoSize = False
		Me.ToolStripConvert.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.ToolStripConvert.Dock = System.Windows.Forms.DockStyle.None
		Me.ToolStripConvert.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConvertLabelTools, Me.ToolStripSeparator17, Me.ConvertToolStripLabelScale, Me.ConvertToolStripTextBoxScale, Me.ToolStripSeparator19, Me.ConvertToolStripButtonApply, Me.ToolStripSeparator20, Me.ConvertoolStripButtonText})
		Me.ToolStripConvert.Location = New System.Drawing.Point(0, 456)
		Me.ToolStripConvert.Name = "ToolStripConvert"
		Me.ToolStripConvert.Size = New System.Drawing.Size(889, 25)
		Me.ToolStripConvert.TabIndex = 20
		Me.ToolStripConvert.Text = "ToolStrip1"
		Me.ToolStripConvert.Visible = False
		'
		'ConvertLabelTools
		'
		Me.ConvertLabelTools.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ConvertLabelTools.Name = "ConvertLabelTools"
		Me.ConvertLabelTools.Size = New System.Drawing.Size(82, 22)
		Me.ConvertLabelTools.Text = "Analysis Tools"
		'
		'ToolStripSeparator17
		'
		Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
		Me.ToolStripSeparator17.Size = New System.Drawing.Size(6, 25)
		'
		'ConvertToolStripLabelScale
		'
		Me.ConvertToolStripLabelScale.Name = "ConvertToolStripLabelScale"
		Me.ConvertToolStripLabelScale.Size = New System.Drawing.Size(32, 22)
		Me.ConvertToolStripLabelScale.Text = "Scale"
		'
		'ConvertToolStripTextBoxScale
		'
		Me.ConvertToolStripTextBoxScale.MaxLength = 8
		Me.ConvertToolStripTextBoxScale.Name = "ConvertToolStripTextBoxScale"
		Me.ConvertToolStripTextBoxScale.Size = New System.Drawing.Size(50, 25)
		Me.ConvertToolStripTextBoxScale.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'ToolStripSeparator19
		'
		Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
		Me.ToolStripSeparator19.Size = New System.Drawing.Size(6, 25)
		'
		'ConvertToolStripButtonApply
		'
		Me.ConvertToolStripButtonApply.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(247, Byte), Integer))
		Me.ConvertToolStripButtonApply.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		Me.ConvertToolStripButtonApply.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ConvertToolStripButtonApply.Image = CType(resources.GetObject("ConvertToolStripButtonApply.Image"), System.Drawing.Image)
		Me.ConvertToolStripButtonApply.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ConvertToolStripButtonApply.Name = "ConvertToolStripButtonApply"
		Me.ConvertToolStripButtonApply.Size = New System.Drawing.Size(42, 22)
		Me.ConvertToolStripButtonApply.Text = "Apply"
		'
		'ToolStripSeparator20
		'
		Me.ToolStripSeparator20.Margin = New System.Windows.Forms.Padding(0, 0, 10, 0)
		Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
		Me.ToolStripSeparator20.Size = New System.Drawing.Size(6, 25)
		'
		'ConvertoolStripButtonText
		'
		Me.ConvertoolStripButtonText.Image = CType(resources.GetObject("ConvertoolStripButtonText.Image"), System.Drawing.Image)
		Me.ConvertoolStripButtonText.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ConvertoolStripButtonText.Name = "ConvertoolStripButtonText"
		Me.ConvertoolStripButtonText.Size = New System.Drawing.Size(90, 22)
		Me.ConvertoolStripButtonText.Text = "Save as Text"
		'
		'ToolStripResponse
		'
		Me.ToolStripResponse.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ToolStripResponse.AutoSize = False
		Me.ToolStripResponse.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.ToolStripResponse.Dock = System.Windows.Forms.DockStyle.None
		Me.ToolStripResponse.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ResponseLabelTools, Me.ToolStripSeparator18, Me.ResponseToolStripLabelScale, Me.ResponseToolStripTextBoxScale, Me.ResponseToolStripLabelDamping, Me.ResponseToolStripTextBoxDamping, Me.ResponseToolStripLabelFrequency, Me.ResponseToolStripTextBoxFrequency, Me.ToolStripSeparator22, Me.ResponseToolStripButtonApply, Me.ToolStripSeparator23, Me.ResponseButtonSave})
		Me.ToolStripResponse.Location = New System.Drawing.Point(0, 456)
		Me.ToolStripResponse.Name = "ToolStripResponse"
		Me.ToolStripResponse.Size = New System.Drawing.Size(889, 25)
		Me.ToolStripResponse.TabIndex = 21
		Me.ToolStripResponse.Text = "ToolStrip1"
		Me.ToolStripResponse.Visible = False
		'
		'ResponseLabelTools
		'
		Me.ResponseLabelTools.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ResponseLabelTools.Name = "ResponseLabelTools"
		Me.ResponseLabelTools.Size = New System.Drawing.Size(92, 22)
		Me.ResponseLabelTools.Text = "Response Tools"
		'
		'ToolStripSeparator18
		'
		Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
		Me.ToolStripSeparator18.Size = New System.Drawing.Size(6, 25)
		'
		'ResponseToolStripLabelScale
		'
		Me.ResponseToolStripLabelScale.Name = "ResponseToolStripLabelScale"
		Me.ResponseToolStripLabelScale.Size = New System.Drawing.Size(32, 22)
		Me.ResponseToolStripLabelScale.Text = "Scale"
		'
		'ResponseToolStripTextBoxScale
		'
		Me.ResponseToolStripTextBoxScale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ResponseToolStripTextBoxScale.MaxLength = 6
		Me.ResponseToolStripTextBoxScale.Name = "ResponseToolStripTextBoxScale"
		Me.ResponseToolStripTextBoxScale.Size = New System.Drawing.Size(40, 25)
		Me.ResponseToolStripTextBoxScale.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'ResponseToolStripLabelDamping
		'
		Me.ResponseToolStripLabelDamping.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
		Me.ResponseToolStripLabelDamping.Name = "ResponseToolStripLabelDamping"
		Me.ResponseToolStripLabelDamping.Size = New System.Drawing.Size(133, 22)
		Me.ResponseToolStripLabelDamping.Text = "Damping Percent (2 to 50)"
		'
		'ResponseToolStripTextBoxDamping
		'
		Me.ResponseToolStripTextBoxDamping.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ResponseToolStripTextBoxDamping.Margin = New System.Windows.Forms.Padding(0, 0, 1, 0)
		Me.ResponseToolStripTextBoxDamping.MaxLength = 2
		Me.ResponseToolStripTextBoxDamping.Name = "ResponseToolStripTextBoxDamping"
		Me.ResponseToolStripTextBoxDamping.Size = New System.Drawing.Size(20, 25)
		Me.ResponseToolStripTextBoxDamping.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'ResponseToolStripLabelFrequency
		'
		Me.ResponseToolStripLabelFrequency.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
		Me.ResponseToolStripLabelFrequency.Name = "ResponseToolStripLabelFrequency"
		Me.ResponseToolStripLabelFrequency.Size = New System.Drawing.Size(156, 22)
		Me.ResponseToolStripLabelFrequency.Text = "Natural Frequency (2 to 50 Hz)"
		'
		'ResponseToolStripTextBoxFrequency
		'
		Me.ResponseToolStripTextBoxFrequency.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ResponseToolStripTextBoxFrequency.MaxLength = 2
		Me.ResponseToolStripTextBoxFrequency.Name = "ResponseToolStripTextBoxFrequency"
		Me.ResponseToolStripTextBoxFrequency.Size = New System.Drawing.Size(20, 25)
		Me.ResponseToolStripTextBoxFrequency.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'ToolStripSeparator22
		'
		Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
		Me.ToolStripSeparator22.Size = New System.Drawing.Size(6, 25)
		'
		'ResponseToolStripButtonApply
		'
		Me.ResponseToolStripButtonApply.BackColor = System.Drawing.SystemColors.Control
		Me.ResponseToolStripButtonApply.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		Me.ResponseToolStripButtonApply.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ResponseToolStripButtonApply.Image = CType(resources.GetObject("ResponseToolStripButtonApply.Image"), System.Drawing.Image)
		Me.ResponseToolStripButtonApply.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ResponseToolStripButtonApply.Name = "ResponseToolStripButtonApply"
		Me.ResponseToolStripButtonApply.Size = New System.Drawing.Size(42, 22)
		Me.ResponseToolStripButtonApply.Text = "Apply"
		'
		'ToolStripSeparator23
		'
		Me.ToolStripSeparator23.Margin = New System.Windows.Forms.Padding(0, 0, 10, 0)
		Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
		Me.ToolStripSeparator23.Size = New System.Drawing.Size(6, 25)
		'
		'ResponseButtonSave
		'
		Me.ResponseButtonSave.Image = CType(resources.GetObject("ResponseButtonSave.Image"), System.Drawing.Image)
		Me.ResponseButtonSave.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ResponseButtonSave.Name = "ResponseButtonSave"
		Me.ResponseButtonSave.Size = New System.Drawing.Size(90, 22)
		Me.ResponseButtonSave.Text = "Save as Text"
		'
		'HelpProvider1
		'
		Me.HelpProvider1.HelpNamespace = "C:\HelpandManualProjects\SDAV10\SDAV10.chm"
		'
		'PictureBoxCals
		'
		Me.PictureBoxCals.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.PictureBoxCals.BackColor = System.Drawing.Color.White
		Me.PictureBoxCals.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PictureBoxCals.Location = New System.Drawing.Point(792, 165)
		Me.PictureBoxCals.Name = "PictureBoxCals"
		Me.PictureBoxCals.Size = New System.Drawing.Size(110, 246)
		Me.PictureBoxCals.TabIndex = 17
		Me.PictureBoxCals.TabStop = False
		'
		'ButtonSaveHeadings
		'
		Me.ButtonSaveHeadings.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ButtonSaveHeadings.AutoSize = True
		Me.ButtonSaveHeadings.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.ButtonSaveHeadings.Image = CType(resources.GetObject("ButtonSaveHeadings.Image"), System.Drawing.Image)
		Me.ButtonSaveHeadings.Location = New System.Drawing.Point(615, 41)
		Me.ButtonSaveHeadings.Name = "ButtonSaveHeadings"
		Me.ButtonSaveHeadings.Size = New System.Drawing.Size(85, 68)
		Me.ButtonSaveHeadings.TabIndex = 11
		Me.ButtonSaveHeadings.Text = "Save Heading" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "with Record"
		Me.ButtonSaveHeadings.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.ButtonSaveHeadings.UseVisualStyleBackColor = True
		'
		'Analyze
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(909, 639)
		Me.Controls.Add(Me.ToolStripConvert)
		Me.Controls.Add(Me.ToolStripResponse)
		Me.Controls.Add(Me.GroupBoxAnimate)
		Me.Controls.Add(Me.PanelAnalysis)
		Me.Controls.Add(Me.PictureBoxCals)
		Me.Controls.Add(Me.ToolStripCurves)
		Me.Controls.Add(Me.CheckBoxShowLocator)
		Me.Controls.Add(Me.ToolStripFFT)
		Me.Controls.Add(Me.PanelWaveform)
		Me.Controls.Add(Me.RichTextBoxInformation)
		Me.Controls.Add(Me.ButtonSaveHeadings)
		Me.Controls.Add(Me.RichTextBoxRecord2)
		Me.Controls.Add(Me.RichTextBoxHeadings)
		Me.Controls.Add(Me.RichTextBoxRecord)
		Me.Controls.Add(Me.NumericUpDownRecords)
		Me.Controls.Add(Me.HScrollLocator)
		Me.Controls.Add(Me.WaveformToolStrip)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.HelpProvider1.SetHelpKeyword(Me, "700")
		Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MinimizeBox = False
		Me.Name = "Analyze"
		Me.HelpProvider1.SetShowHelp(Me, True)
		Me.Text = "Analyze"
		Me.WaveformToolStrip.ResumeLayout(False)
		Me.WaveformToolStrip.PerformLayout()
		Me.ToolStripFFT.ResumeLayout(False)
		Me.ToolStripFFT.PerformLayout()
		CType(Me.NumericUpDownRecords, System.ComponentModel.ISupportInitialize).EndInit()
		Me.PanelWaveform.ResumeLayout(False)
		Me.GroupBoxLocatorData.ResumeLayout(False)
		Me.GroupBoxLocatorData.PerformLayout()
		CType(Me.PictureBoxWaveform, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ToolStripCurves.ResumeLayout(False)
		Me.ToolStripCurves.PerformLayout()
		Me.PanelAnalysis.ResumeLayout(False)
		CType(Me.PictureBoxAnalysis, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBoxAnimate.ResumeLayout(False)
		Me.GroupBoxAnimate.PerformLayout()
		Me.ToolStripConvert.ResumeLayout(False)
		Me.ToolStripConvert.PerformLayout()
		Me.ToolStripResponse.ResumeLayout(False)
		Me.ToolStripResponse.PerformLayout()
		CType(Me.PictureBoxCals, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
End Class
