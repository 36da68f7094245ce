Partial Class Preferences
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Preferences))
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Gains = New System.Windows.Forms.TabPage()
        Me.ButtonConvertGains = New System.Windows.Forms.Button()
        Me.ButtonSaveGains = New System.Windows.Forms.Button()
        Me.GainsDataGridView = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GainsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Gains1 = New Global.Seismograph_Data_Analysis.Gains()
        Me.AlphaBlast = New System.Windows.Forms.TabPage()
        Me.TextBoxComputerSN = New System.Windows.Forms.TextBox()
        Me.LabelComputerSN = New System.Windows.Forms.Label()
        Me.LabelABWAuthorized = New System.Windows.Forms.Label()
        Me.WhatisHLPivot = New System.Windows.Forms.Label()
        Me.TextBoxHLPivot = New System.Windows.Forms.TextBox()
        Me.LabelHLPivot = New System.Windows.Forms.Label()
        Me.ButtonABWCode = New System.Windows.Forms.Button()
        Me.TextBoxABWCode = New System.Windows.Forms.TextBox()
        Me.TextBoxFilterTo = New System.Windows.Forms.TextBox()
        Me.TextBoxFilterFrom = New System.Windows.Forms.TextBox()
        Me.LabelABWCode = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CheckBoxAlphaBlast = New System.Windows.Forms.CheckBox()
        Me.LabelAlphaBlast = New System.Windows.Forms.Label()
        Me.Logo = New System.Windows.Forms.TabPage()
        Me.ButtonLogoApply = New System.Windows.Forms.Button()
        Me.TextBoxLogoHeight = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBoxLogoWidth = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ButtonLogo = New System.Windows.Forms.Button()
        Me.GroupBoxLogo = New System.Windows.Forms.GroupBox()
        Me.ButtonApplyManual = New System.Windows.Forms.Button()
        Me.TextBoxLogoVertical = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBoxLogoHorizontal = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.RadioButtonManual = New System.Windows.Forms.RadioButton()
        Me.RadioButtonBottomRight = New System.Windows.Forms.RadioButton()
        Me.RadioButtonBottomCenter = New System.Windows.Forms.RadioButton()
        Me.RadioButtonBottomLeft = New System.Windows.Forms.RadioButton()
        Me.RadioButtonTopRight = New System.Windows.Forms.RadioButton()
        Me.RadioButtonTopCenter = New System.Windows.Forms.RadioButton()
        Me.RadioButtonTopLeft = New System.Windows.Forms.RadioButton()
        Me.CheckBoxLogo = New System.Windows.Forms.CheckBox()
        Me.PictureBoxLogo = New System.Windows.Forms.PictureBox()
        Me.Summary = New System.Windows.Forms.TabPage()
        Me.CheckBoxPonderation = New System.Windows.Forms.CheckBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.LabelPeakAir = New System.Windows.Forms.Label()
        Me.LabelPPV = New System.Windows.Forms.Label()
        Me.LabelTime = New System.Windows.Forms.Label()
        Me.LabelDate = New System.Windows.Forms.Label()
        Me.LabelNumber = New System.Windows.Forms.Label()
        Me.LabelFileName = New System.Windows.Forms.Label()
        Me.LabelMandatorySummary = New System.Windows.Forms.Label()
        Me.CheckedListBoxSummary = New System.Windows.Forms.CheckedListBox()
        Me.LabelOptionalSummary = New System.Windows.Forms.Label()
        Me.LabelSummaryMsg = New System.Windows.Forms.Label()
        Me.Colors = New System.Windows.Forms.TabPage()
        Me.RadioButtonBarVS = New System.Windows.Forms.RadioButton()
        Me.RadioButtonBarSeismic = New System.Windows.Forms.RadioButton()
        Me.RadioButtonBarAcoustic = New System.Windows.Forms.RadioButton()
        Me.ButtonColor = New System.Windows.Forms.Button()
        Me.RadioButtonBad = New System.Windows.Forms.RadioButton()
        Me.RadioButtonCal = New System.Windows.Forms.RadioButton()
        Me.RadioButtonNormal = New System.Windows.Forms.RadioButton()
        Me.RadioButtonVS = New System.Windows.Forms.RadioButton()
        Me.RadioButtonTransverse = New System.Windows.Forms.RadioButton()
        Me.RadioButtonVertical = New System.Windows.Forms.RadioButton()
        Me.RadioButtonRadial = New System.Windows.Forms.RadioButton()
        Me.RadioButtonAcoustic = New System.Windows.Forms.RadioButton()
        Me.PictureBoxColor = New System.Windows.Forms.PictureBox()
        Me.Communications = New System.Windows.Forms.TabPage()
        Me.WhatisResponseTimeout = New System.Windows.Forms.Label()
        Me.TextBoxResponseTimeout = New System.Windows.Forms.TextBox()
        Me.LabelResponseTimeOut = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ListBoxComPort = New System.Windows.Forms.ListBox()
        Me.WhatisDTR = New System.Windows.Forms.Label()
        Me.WhatisTimeout = New System.Windows.Forms.Label()
        Me.WhatisBaud = New System.Windows.Forms.Label()
        Me.WhatisCom = New System.Windows.Forms.Label()
        Me.LabelComPort = New System.Windows.Forms.Label()
        Me.LabelBaud = New System.Windows.Forms.Label()
        Me.Baud38400 = New System.Windows.Forms.RadioButton()
        Me.Baud19200 = New System.Windows.Forms.RadioButton()
        Me.Baud9600 = New System.Windows.Forms.RadioButton()
        Me.Baud4800 = New System.Windows.Forms.RadioButton()
        Me.Baud2400 = New System.Windows.Forms.RadioButton()
        Me.Baud1200 = New System.Windows.Forms.RadioButton()
        Me.BaudOther = New System.Windows.Forms.RadioButton()
        Me.TextBoxBaud = New System.Windows.Forms.TextBox()
        Me.TextBoxTimeOut = New System.Windows.Forms.TextBox()
        Me.LabelTimeOut = New System.Windows.Forms.Label()
        Me.CheckBoxDTR = New System.Windows.Forms.CheckBox()
        Me.LabelSeconds1 = New System.Windows.Forms.Label()
        Me.General = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.RadioButtonNew = New System.Windows.Forms.RadioButton()
        Me.RadioButtonOld = New System.Windows.Forms.RadioButton()
        Me.TextBoxResolution = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.CheckBoxArias = New System.Windows.Forms.CheckBox()
        Me.WhatisPreTrigger = New System.Windows.Forms.Label()
        Me.CheckBoxIncludePreTrigger = New System.Windows.Forms.CheckBox()
        Me.WhatisPeaks = New System.Windows.Forms.Label()
        Me.WhatisCalDate = New System.Windows.Forms.Label()
        Me.LabelChannelOrder = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.ButtonUp = New System.Windows.Forms.Button()
        Me.ButtonDown = New System.Windows.Forms.Button()
        Me.GroupBoxSeisUnits = New System.Windows.Forms.GroupBox()
        Me.RadioButtonIPS = New System.Windows.Forms.RadioButton()
        Me.RadioButtonMMPS = New System.Windows.Forms.RadioButton()
        Me.GroupBoxAcceleration = New System.Windows.Forms.GroupBox()
        Me.RadioButtonG = New System.Windows.Forms.RadioButton()
        Me.RadioButtonIPS2 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonMMPS2 = New System.Windows.Forms.RadioButton()
        Me.GroupBoxShowAcoustic = New System.Windows.Forms.GroupBox()
        Me.RadioButtondB = New System.Windows.Forms.RadioButton()
        Me.RadioButtonMb = New System.Windows.Forms.RadioButton()
        Me.RadioButtonPSI = New System.Windows.Forms.RadioButton()
        Me.RadioButtonkPa = New System.Windows.Forms.RadioButton()
        Me.GroupBoxShowAlso = New System.Windows.Forms.GroupBox()
        Me.CheckBoxdB = New System.Windows.Forms.CheckBox()
        Me.CheckBoxMb = New System.Windows.Forms.CheckBox()
        Me.CheckBoxPSI = New System.Windows.Forms.CheckBox()
        Me.CheckBoxkPa = New System.Windows.Forms.CheckBox()
        Me.GroupBoxFrequency = New System.Windows.Forms.GroupBox()
        Me.LabelFFT = New System.Windows.Forms.Label()
        Me.LabelCurves = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxStartFFT = New System.Windows.Forms.TextBox()
        Me.TextBoxStartCurves = New System.Windows.Forms.TextBox()
        Me.TextBoxEndFFT = New System.Windows.Forms.TextBox()
        Me.TextBoxEndCurves = New System.Windows.Forms.TextBox()
        Me.CheckBoxCalDate = New System.Windows.Forms.CheckBox()
        Me.CheckBoxPeaks = New System.Windows.Forms.CheckBox()
        Me.PreferencesTab = New System.Windows.Forms.TabControl()
        Me.Headings = New System.Windows.Forms.TabPage()
        Me.ButtonCopyHeadings = New System.Windows.Forms.Button()
        Me.ButtonSaveHeadings = New System.Windows.Forms.Button()
        Me.ButtonConvertHeadings = New System.Windows.Forms.Button()
        Me.ButtonCreateHeadingXML = New System.Windows.Forms.Button()
        Me.ButtonFindHeadingXML = New System.Windows.Forms.Button()
        Me.TextBoxHeadings = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.HeadingDataGridView = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewHeading = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HeadingBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Heading = New DataSet1()
        Me.VFCurves = New System.Windows.Forms.TabPage()
        Me.CurvesDataGridView = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CurvesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Curves1 = New Curves()
        Me.ButtonSet1Data = New System.Windows.Forms.Button()
        Me.ButtonSet2Data = New System.Windows.Forms.Button()
        Me.ButtonSet3Data = New System.Windows.Forms.Button()
        Me.PictureBoxCurves = New System.Windows.Forms.PictureBox()
        Me.ButtonRestoreCurves = New System.Windows.Forms.Button()
        Me.ButtonSaveCurves = New System.Windows.Forms.Button()
        Me.ButtonConvertCurves = New System.Windows.Forms.Button()
        Me.RemoteAccess = New System.Windows.Forms.TabPage()
        Me.ButtonCopyRemote = New System.Windows.Forms.Button()
        Me.TextBoxModemString = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ButtonConvertRemote = New System.Windows.Forms.Button()
        Me.ButtonSaveRemote = New System.Windows.Forms.Button()
        Me.ButtonCreateRemote = New System.Windows.Forms.Button()
        Me.ButtonFindRemote = New System.Windows.Forms.Button()
        Me.TextBoxRemote = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.RemoteDataDataGridView = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemoteDataBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Remote = New Global.Seismograph_Data_Analysis.Remote()
        Me.Advanced = New System.Windows.Forms.TabPage()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.ButtonSaveAdvanced = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TextBoxUnits4 = New System.Windows.Forms.TextBox()
        Me.RecordsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.AdvancedDataSet = New Global.Seismograph_Data_Analysis.AdvancedDataSet()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TextBoxRange4 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TextBoxName4 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TextBoxUnits3 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TextBoxRange3 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TextBoxName3 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextBoxUnits2 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TextBoxRange2 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TextBoxName2 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBoxUnits1 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TextBoxRange1 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBoxName1 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.TextBoxSN = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.BindingNavigator1 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorAddNewItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorDeleteItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Gains.SuspendLayout()
        CType(Me.GainsDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GainsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Gains1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AlphaBlast.SuspendLayout()
        Me.Logo.SuspendLayout()
        Me.GroupBoxLogo.SuspendLayout()
        CType(Me.PictureBoxLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Summary.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Colors.SuspendLayout()
        CType(Me.PictureBoxColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Communications.SuspendLayout()
        Me.General.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBoxSeisUnits.SuspendLayout()
        Me.GroupBoxAcceleration.SuspendLayout()
        Me.GroupBoxShowAcoustic.SuspendLayout()
        Me.GroupBoxShowAlso.SuspendLayout()
        Me.GroupBoxFrequency.SuspendLayout()
        Me.PreferencesTab.SuspendLayout()
        Me.Headings.SuspendLayout()
        CType(Me.HeadingDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HeadingBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Heading, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.VFCurves.SuspendLayout()
        CType(Me.CurvesDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CurvesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Curves1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxCurves, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RemoteAccess.SuspendLayout()
        CType(Me.RemoteDataDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RemoteDataBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Remote, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Advanced.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.RecordsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AdvancedDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigator1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ColorDialog1
        '
        '
        'Gains
        '
        Me.Gains.AutoScroll = True
        Me.Gains.Controls.Add(Me.ButtonConvertGains)
        Me.Gains.Controls.Add(Me.ButtonSaveGains)
        Me.Gains.Controls.Add(Me.GainsDataGridView)
        Me.Gains.Location = New System.Drawing.Point(4, 40)
        Me.Gains.Name = "Gains"
        Me.Gains.Padding = New System.Windows.Forms.Padding(3)
        Me.Gains.Size = New System.Drawing.Size(714, 439)
        Me.Gains.TabIndex = 10
        Me.Gains.Text = "Special Seismograph Gains"
        Me.Gains.UseVisualStyleBackColor = True
        '
        'ButtonConvertGains
        '
        Me.ButtonConvertGains.Location = New System.Drawing.Point(185, 101)
        Me.ButtonConvertGains.Name = "ButtonConvertGains"
        Me.ButtonConvertGains.Size = New System.Drawing.Size(87, 62)
        Me.ButtonConvertGains.TabIndex = 21
        Me.ButtonConvertGains.Text = "Convert V9.X Gains Database"
        Me.ButtonConvertGains.UseVisualStyleBackColor = True
        '
        'ButtonSaveGains
        '
        Me.ButtonSaveGains.AutoSize = True
        Me.ButtonSaveGains.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonSaveGains.Image = CType(resources.GetObject("ButtonSaveGains.Image"), System.Drawing.Image)
        Me.ButtonSaveGains.Location = New System.Drawing.Point(185, 29)
        Me.ButtonSaveGains.Name = "ButtonSaveGains"
        Me.ButtonSaveGains.Size = New System.Drawing.Size(87, 55)
        Me.ButtonSaveGains.TabIndex = 20
        Me.ButtonSaveGains.Text = "Save Changes"
        Me.ButtonSaveGains.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonSaveGains.UseVisualStyleBackColor = True
        '
        'GainsDataGridView
        '
        Me.GainsDataGridView.AutoGenerateColumns = False
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle28.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GainsDataGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle28
        Me.GainsDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GainsDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn18, Me.DataGridViewTextBoxColumn19})
        Me.GainsDataGridView.DataSource = Me.GainsBindingSource
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle30.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle30.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GainsDataGridView.DefaultCellStyle = DataGridViewCellStyle30
        Me.GainsDataGridView.Location = New System.Drawing.Point(29, 29)
        Me.GainsDataGridView.Name = "GainsDataGridView"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle32.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle32.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle32.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GainsDataGridView.RowHeadersDefaultCellStyle = DataGridViewCellStyle32
        Me.GainsDataGridView.Size = New System.Drawing.Size(150, 402)
        Me.GainsDataGridView.TabIndex = 0
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.DataPropertyName = "SerialNumber"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight
        Me.DataGridViewTextBoxColumn18.DefaultCellStyle = DataGridViewCellStyle29
        Me.DataGridViewTextBoxColumn18.HeaderText = "Serial Number"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.Width = 50
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.DataPropertyName = "Gain"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight
        Me.DataGridViewTextBoxColumn19.DefaultCellStyle = DataGridViewCellStyle31
        Me.DataGridViewTextBoxColumn19.HeaderText = "Gain"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.Width = 50
        '
        'GainsBindingSource
        '
        Me.GainsBindingSource.DataMember = "GainsTable"
        Me.GainsBindingSource.DataSource = Me.Gains1
        '
        'Gains1
        '
        Me.Gains1.DataSetName = "Gains"
        Me.Gains1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'AlphaBlast
        '
        Me.AlphaBlast.Controls.Add(Me.TextBoxComputerSN)
        Me.AlphaBlast.Controls.Add(Me.LabelComputerSN)
        Me.AlphaBlast.Controls.Add(Me.LabelABWAuthorized)
        Me.AlphaBlast.Controls.Add(Me.WhatisHLPivot)
        Me.AlphaBlast.Controls.Add(Me.TextBoxHLPivot)
        Me.AlphaBlast.Controls.Add(Me.LabelHLPivot)
        Me.AlphaBlast.Controls.Add(Me.ButtonABWCode)
        Me.AlphaBlast.Controls.Add(Me.TextBoxABWCode)
        Me.AlphaBlast.Controls.Add(Me.TextBoxFilterTo)
        Me.AlphaBlast.Controls.Add(Me.TextBoxFilterFrom)
        Me.AlphaBlast.Controls.Add(Me.LabelABWCode)
        Me.AlphaBlast.Controls.Add(Me.Label7)
        Me.AlphaBlast.Controls.Add(Me.Label6)
        Me.AlphaBlast.Controls.Add(Me.Label5)
        Me.AlphaBlast.Controls.Add(Me.CheckBoxAlphaBlast)
        Me.AlphaBlast.Controls.Add(Me.LabelAlphaBlast)
        Me.AlphaBlast.Location = New System.Drawing.Point(4, 40)
        Me.AlphaBlast.Name = "AlphaBlast"
        Me.AlphaBlast.Padding = New System.Windows.Forms.Padding(3)
        Me.AlphaBlast.Size = New System.Drawing.Size(714, 439)
        Me.AlphaBlast.TabIndex = 9
        Me.AlphaBlast.Text = "Alpha-Blast Signature Analysis"
        Me.AlphaBlast.UseVisualStyleBackColor = True
        '
        'TextBoxComputerSN
        '
        Me.TextBoxComputerSN.Location = New System.Drawing.Point(401, 98)
        Me.TextBoxComputerSN.Name = "TextBoxComputerSN"
        Me.TextBoxComputerSN.ReadOnly = True
        Me.TextBoxComputerSN.Size = New System.Drawing.Size(91, 20)
        Me.TextBoxComputerSN.TabIndex = 24
        '
        'LabelComputerSN
        '
        Me.LabelComputerSN.AutoSize = True
        Me.LabelComputerSN.Location = New System.Drawing.Point(298, 106)
        Me.LabelComputerSN.Name = "LabelComputerSN"
        Me.LabelComputerSN.Size = New System.Drawing.Size(73, 13)
        Me.LabelComputerSN.TabIndex = 23
        Me.LabelComputerSN.Text = "Computer SN:"
        '
        'LabelABWAuthorized
        '
        Me.LabelABWAuthorized.AutoSize = True
        Me.LabelABWAuthorized.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelABWAuthorized.Location = New System.Drawing.Point(380, 166)
        Me.LabelABWAuthorized.Name = "LabelABWAuthorized"
        Me.LabelABWAuthorized.Size = New System.Drawing.Size(292, 16)
        Me.LabelABWAuthorized.TabIndex = 22
        Me.LabelABWAuthorized.Text = "The Alpha-Blast Features are Authorized."
        Me.LabelABWAuthorized.Visible = False
        '
        'WhatisHLPivot
        '
        Me.WhatisHLPivot.AutoSize = True
        Me.WhatisHLPivot.ForeColor = System.Drawing.Color.Blue
        Me.WhatisHLPivot.Location = New System.Drawing.Point(216, 173)
        Me.WhatisHLPivot.Name = "WhatisHLPivot"
        Me.WhatisHLPivot.Size = New System.Drawing.Size(68, 13)
        Me.WhatisHLPivot.TabIndex = 21
        Me.WhatisHLPivot.Text = "What is this?"
        '
        'TextBoxHLPivot
        '
        Me.TextBoxHLPivot.Location = New System.Drawing.Point(179, 170)
        Me.TextBoxHLPivot.MaxLength = 2
        Me.TextBoxHLPivot.Name = "TextBoxHLPivot"
        Me.TextBoxHLPivot.Size = New System.Drawing.Size(24, 20)
        Me.TextBoxHLPivot.TabIndex = 11
        Me.TextBoxHLPivot.Text = "10"
        Me.TextBoxHLPivot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelHLPivot
        '
        Me.LabelHLPivot.AutoSize = True
        Me.LabelHLPivot.Location = New System.Drawing.Point(45, 174)
        Me.LabelHLPivot.Name = "LabelHLPivot"
        Me.LabelHLPivot.Size = New System.Drawing.Size(134, 13)
        Me.LabelHLPivot.TabIndex = 10
        Me.LabelHLPivot.Text = "High/Low Pivot Frequency"
        '
        'ButtonABWCode
        '
        Me.ButtonABWCode.AutoSize = True
        Me.ButtonABWCode.Location = New System.Drawing.Point(498, 123)
        Me.ButtonABWCode.Name = "ButtonABWCode"
        Me.ButtonABWCode.Size = New System.Drawing.Size(76, 30)
        Me.ButtonABWCode.TabIndex = 9
        Me.ButtonABWCode.Text = "Check Code"
        Me.ButtonABWCode.UseVisualStyleBackColor = True
        '
        'TextBoxABWCode
        '
        Me.TextBoxABWCode.Location = New System.Drawing.Point(401, 129)
        Me.TextBoxABWCode.Name = "TextBoxABWCode"
        Me.TextBoxABWCode.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxABWCode.Size = New System.Drawing.Size(91, 20)
        Me.TextBoxABWCode.TabIndex = 8
        Me.TextBoxABWCode.UseSystemPasswordChar = True
        '
        'TextBoxFilterTo
        '
        Me.TextBoxFilterTo.Location = New System.Drawing.Point(135, 129)
        Me.TextBoxFilterTo.MaxLength = 3
        Me.TextBoxFilterTo.Name = "TextBoxFilterTo"
        Me.TextBoxFilterTo.Size = New System.Drawing.Size(26, 20)
        Me.TextBoxFilterTo.TabIndex = 5
        Me.TextBoxFilterTo.Text = "100"
        Me.TextBoxFilterTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxFilterFrom
        '
        Me.TextBoxFilterFrom.Location = New System.Drawing.Point(90, 129)
        Me.TextBoxFilterFrom.MaxLength = 2
        Me.TextBoxFilterFrom.Name = "TextBoxFilterFrom"
        Me.TextBoxFilterFrom.Size = New System.Drawing.Size(21, 20)
        Me.TextBoxFilterFrom.TabIndex = 3
        Me.TextBoxFilterFrom.Text = "2"
        Me.TextBoxFilterFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelABWCode
        '
        Me.LabelABWCode.AutoSize = True
        Me.LabelABWCode.Location = New System.Drawing.Point(298, 131)
        Me.LabelABWCode.Name = "LabelABWCode"
        Me.LabelABWCode.Size = New System.Drawing.Size(96, 13)
        Me.LabelABWCode.TabIndex = 7
        Me.LabelABWCode.Text = "Authorization Code"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(162, 132)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Hertz"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(117, 132)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(16, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "to"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(59, 132)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "From"
        '
        'CheckBoxAlphaBlast
        '
        Me.CheckBoxAlphaBlast.AutoSize = True
        Me.CheckBoxAlphaBlast.Checked = True
        Me.CheckBoxAlphaBlast.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAlphaBlast.Location = New System.Drawing.Point(43, 106)
        Me.CheckBoxAlphaBlast.Name = "CheckBoxAlphaBlast"
        Me.CheckBoxAlphaBlast.Size = New System.Drawing.Size(104, 17)
        Me.CheckBoxAlphaBlast.TabIndex = 1
        Me.CheckBoxAlphaBlast.Text = "Filter Simulations"
        Me.CheckBoxAlphaBlast.UseVisualStyleBackColor = True
        '
        'LabelAlphaBlast
        '
        Me.LabelAlphaBlast.Location = New System.Drawing.Point(25, 38)
        Me.LabelAlphaBlast.Name = "LabelAlphaBlast"
        Me.LabelAlphaBlast.Size = New System.Drawing.Size(402, 57)
        Me.LabelAlphaBlast.TabIndex = 0
        Me.LabelAlphaBlast.Text = resources.GetString("LabelAlphaBlast.Text")
        '
        'Logo
        '
        Me.Logo.Controls.Add(Me.ButtonLogoApply)
        Me.Logo.Controls.Add(Me.TextBoxLogoHeight)
        Me.Logo.Controls.Add(Me.Label9)
        Me.Logo.Controls.Add(Me.TextBoxLogoWidth)
        Me.Logo.Controls.Add(Me.Label8)
        Me.Logo.Controls.Add(Me.ButtonLogo)
        Me.Logo.Controls.Add(Me.GroupBoxLogo)
        Me.Logo.Controls.Add(Me.CheckBoxLogo)
        Me.Logo.Controls.Add(Me.PictureBoxLogo)
        Me.Logo.Location = New System.Drawing.Point(4, 40)
        Me.Logo.Name = "Logo"
        Me.Logo.Padding = New System.Windows.Forms.Padding(3)
        Me.Logo.Size = New System.Drawing.Size(714, 439)
        Me.Logo.TabIndex = 8
        Me.Logo.Text = "Logo"
        Me.Logo.UseVisualStyleBackColor = True
        '
        'ButtonLogoApply
        '
        Me.ButtonLogoApply.AutoSize = True
        Me.ButtonLogoApply.Location = New System.Drawing.Point(121, 259)
        Me.ButtonLogoApply.Name = "ButtonLogoApply"
        Me.ButtonLogoApply.Size = New System.Drawing.Size(54, 28)
        Me.ButtonLogoApply.TabIndex = 24
        Me.ButtonLogoApply.Text = "Apply"
        Me.ButtonLogoApply.UseVisualStyleBackColor = True
        '
        'TextBoxLogoHeight
        '
        Me.TextBoxLogoHeight.Location = New System.Drawing.Point(70, 275)
        Me.TextBoxLogoHeight.MaxLength = 4
        Me.TextBoxLogoHeight.Name = "TextBoxLogoHeight"
        Me.TextBoxLogoHeight.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxLogoHeight.TabIndex = 23
        Me.TextBoxLogoHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 278)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(55, 13)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Height (in)"
        '
        'TextBoxLogoWidth
        '
        Me.TextBoxLogoWidth.Location = New System.Drawing.Point(70, 251)
        Me.TextBoxLogoWidth.MaxLength = 4
        Me.TextBoxLogoWidth.Name = "TextBoxLogoWidth"
        Me.TextBoxLogoWidth.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxLogoWidth.TabIndex = 21
        Me.TextBoxLogoWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 254)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 13)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "Width (in)"
        '
        'ButtonLogo
        '
        Me.ButtonLogo.Location = New System.Drawing.Point(536, 52)
        Me.ButtonLogo.Name = "ButtonLogo"
        Me.ButtonLogo.Size = New System.Drawing.Size(88, 29)
        Me.ButtonLogo.TabIndex = 19
        Me.ButtonLogo.Text = "Find Logo File"
        Me.ButtonLogo.UseVisualStyleBackColor = True
        '
        'GroupBoxLogo
        '
        Me.GroupBoxLogo.Controls.Add(Me.ButtonApplyManual)
        Me.GroupBoxLogo.Controls.Add(Me.TextBoxLogoVertical)
        Me.GroupBoxLogo.Controls.Add(Me.Label11)
        Me.GroupBoxLogo.Controls.Add(Me.TextBoxLogoHorizontal)
        Me.GroupBoxLogo.Controls.Add(Me.Label10)
        Me.GroupBoxLogo.Controls.Add(Me.RadioButtonManual)
        Me.GroupBoxLogo.Controls.Add(Me.RadioButtonBottomRight)
        Me.GroupBoxLogo.Controls.Add(Me.RadioButtonBottomCenter)
        Me.GroupBoxLogo.Controls.Add(Me.RadioButtonBottomLeft)
        Me.GroupBoxLogo.Controls.Add(Me.RadioButtonTopRight)
        Me.GroupBoxLogo.Controls.Add(Me.RadioButtonTopCenter)
        Me.GroupBoxLogo.Controls.Add(Me.RadioButtonTopLeft)
        Me.GroupBoxLogo.Location = New System.Drawing.Point(230, 212)
        Me.GroupBoxLogo.Name = "GroupBoxLogo"
        Me.GroupBoxLogo.Size = New System.Drawing.Size(232, 219)
        Me.GroupBoxLogo.TabIndex = 18
        Me.GroupBoxLogo.TabStop = False
        Me.GroupBoxLogo.Text = "Position"
        '
        'ButtonApplyManual
        '
        Me.ButtonApplyManual.AutoSize = True
        Me.ButtonApplyManual.Location = New System.Drawing.Point(164, 164)
        Me.ButtonApplyManual.Name = "ButtonApplyManual"
        Me.ButtonApplyManual.Size = New System.Drawing.Size(54, 28)
        Me.ButtonApplyManual.TabIndex = 25
        Me.ButtonApplyManual.Text = "Apply"
        Me.ButtonApplyManual.UseVisualStyleBackColor = True
        '
        'TextBoxLogoVertical
        '
        Me.TextBoxLogoVertical.Location = New System.Drawing.Point(115, 181)
        Me.TextBoxLogoVertical.Name = "TextBoxLogoVertical"
        Me.TextBoxLogoVertical.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxLogoVertical.TabIndex = 10
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(38, 184)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 13)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Vertical (in)"
        '
        'TextBoxLogoHorizontal
        '
        Me.TextBoxLogoHorizontal.Location = New System.Drawing.Point(115, 156)
        Me.TextBoxLogoHorizontal.Name = "TextBoxLogoHorizontal"
        Me.TextBoxLogoHorizontal.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxLogoHorizontal.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(38, 159)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(71, 13)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Horizontal (in)"
        '
        'RadioButtonManual
        '
        Me.RadioButtonManual.AutoSize = True
        Me.RadioButtonManual.Location = New System.Drawing.Point(15, 139)
        Me.RadioButtonManual.Name = "RadioButtonManual"
        Me.RadioButtonManual.Size = New System.Drawing.Size(100, 17)
        Me.RadioButtonManual.TabIndex = 6
        Me.RadioButtonManual.Text = "Manual Position"
        Me.RadioButtonManual.UseVisualStyleBackColor = True
        '
        'RadioButtonBottomRight
        '
        Me.RadioButtonBottomRight.AutoSize = True
        Me.RadioButtonBottomRight.Location = New System.Drawing.Point(15, 119)
        Me.RadioButtonBottomRight.Name = "RadioButtonBottomRight"
        Me.RadioButtonBottomRight.Size = New System.Drawing.Size(86, 17)
        Me.RadioButtonBottomRight.TabIndex = 5
        Me.RadioButtonBottomRight.Text = "Bottom Right"
        Me.RadioButtonBottomRight.UseVisualStyleBackColor = True
        '
        'RadioButtonBottomCenter
        '
        Me.RadioButtonBottomCenter.AutoSize = True
        Me.RadioButtonBottomCenter.Location = New System.Drawing.Point(15, 99)
        Me.RadioButtonBottomCenter.Name = "RadioButtonBottomCenter"
        Me.RadioButtonBottomCenter.Size = New System.Drawing.Size(92, 17)
        Me.RadioButtonBottomCenter.TabIndex = 4
        Me.RadioButtonBottomCenter.Text = "Bottom Center"
        Me.RadioButtonBottomCenter.UseVisualStyleBackColor = True
        '
        'RadioButtonBottomLeft
        '
        Me.RadioButtonBottomLeft.AutoSize = True
        Me.RadioButtonBottomLeft.Location = New System.Drawing.Point(14, 79)
        Me.RadioButtonBottomLeft.Name = "RadioButtonBottomLeft"
        Me.RadioButtonBottomLeft.Size = New System.Drawing.Size(79, 17)
        Me.RadioButtonBottomLeft.TabIndex = 3
        Me.RadioButtonBottomLeft.Text = "Bottom Left"
        Me.RadioButtonBottomLeft.UseVisualStyleBackColor = True
        '
        'RadioButtonTopRight
        '
        Me.RadioButtonTopRight.AutoSize = True
        Me.RadioButtonTopRight.Location = New System.Drawing.Point(14, 59)
        Me.RadioButtonTopRight.Name = "RadioButtonTopRight"
        Me.RadioButtonTopRight.Size = New System.Drawing.Size(72, 17)
        Me.RadioButtonTopRight.TabIndex = 2
        Me.RadioButtonTopRight.Text = "Top Right"
        Me.RadioButtonTopRight.UseVisualStyleBackColor = True
        '
        'RadioButtonTopCenter
        '
        Me.RadioButtonTopCenter.AutoSize = True
        Me.RadioButtonTopCenter.Location = New System.Drawing.Point(14, 39)
        Me.RadioButtonTopCenter.Name = "RadioButtonTopCenter"
        Me.RadioButtonTopCenter.Size = New System.Drawing.Size(78, 17)
        Me.RadioButtonTopCenter.TabIndex = 1
        Me.RadioButtonTopCenter.Text = "Top Center"
        Me.RadioButtonTopCenter.UseVisualStyleBackColor = True
        '
        'RadioButtonTopLeft
        '
        Me.RadioButtonTopLeft.AutoSize = True
        Me.RadioButtonTopLeft.Checked = True
        Me.RadioButtonTopLeft.Location = New System.Drawing.Point(14, 19)
        Me.RadioButtonTopLeft.Name = "RadioButtonTopLeft"
        Me.RadioButtonTopLeft.Size = New System.Drawing.Size(65, 17)
        Me.RadioButtonTopLeft.TabIndex = 0
        Me.RadioButtonTopLeft.TabStop = True
        Me.RadioButtonTopLeft.Text = "Top Left"
        Me.RadioButtonTopLeft.UseVisualStyleBackColor = True
        '
        'CheckBoxLogo
        '
        Me.CheckBoxLogo.AutoSize = True
        Me.CheckBoxLogo.Location = New System.Drawing.Point(15, 212)
        Me.CheckBoxLogo.Name = "CheckBoxLogo"
        Me.CheckBoxLogo.Size = New System.Drawing.Size(137, 17)
        Me.CheckBoxLogo.TabIndex = 17
        Me.CheckBoxLogo.Text = "Use this logo on reports"
        Me.CheckBoxLogo.UseVisualStyleBackColor = True
        '
        'PictureBoxLogo
        '
        Me.PictureBoxLogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBoxLogo.Location = New System.Drawing.Point(15, 52)
        Me.PictureBoxLogo.Name = "PictureBoxLogo"
        Me.PictureBoxLogo.Size = New System.Drawing.Size(515, 154)
        Me.PictureBoxLogo.TabIndex = 15
        Me.PictureBoxLogo.TabStop = False
        '
        'Summary
        '
        Me.Summary.Controls.Add(Me.CheckBoxPonderation)
        Me.Summary.Controls.Add(Me.SplitContainer1)
        Me.Summary.Controls.Add(Me.LabelSummaryMsg)
        Me.Summary.Location = New System.Drawing.Point(4, 40)
        Me.Summary.Name = "Summary"
        Me.Summary.Padding = New System.Windows.Forms.Padding(3)
        Me.Summary.Size = New System.Drawing.Size(714, 439)
        Me.Summary.TabIndex = 6
        Me.Summary.Text = "Summary Report"
        Me.Summary.UseVisualStyleBackColor = True
        '
        'CheckBoxPonderation
        '
        Me.CheckBoxPonderation.AutoSize = True
        Me.CheckBoxPonderation.Location = New System.Drawing.Point(23, 322)
        Me.CheckBoxPonderation.Name = "CheckBoxPonderation"
        Me.CheckBoxPonderation.Size = New System.Drawing.Size(281, 17)
        Me.CheckBoxPonderation.TabIndex = 9
        Me.CheckBoxPonderation.Text = "Show Ponderated Velocity (for French customers only)"
        Me.CheckBoxPonderation.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Location = New System.Drawing.Point(20, 35)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.LabelPeakAir)
        Me.SplitContainer1.Panel1.Controls.Add(Me.LabelPPV)
        Me.SplitContainer1.Panel1.Controls.Add(Me.LabelTime)
        Me.SplitContainer1.Panel1.Controls.Add(Me.LabelDate)
        Me.SplitContainer1.Panel1.Controls.Add(Me.LabelNumber)
        Me.SplitContainer1.Panel1.Controls.Add(Me.LabelFileName)
        Me.SplitContainer1.Panel1.Controls.Add(Me.LabelMandatorySummary)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.CheckedListBoxSummary)
        Me.SplitContainer1.Panel2.Controls.Add(Me.LabelOptionalSummary)
        Me.SplitContainer1.Size = New System.Drawing.Size(502, 275)
        Me.SplitContainer1.SplitterDistance = 167
        Me.SplitContainer1.TabIndex = 1
        '
        'LabelPeakAir
        '
        Me.LabelPeakAir.AutoSize = True
        Me.LabelPeakAir.Location = New System.Drawing.Point(13, 146)
        Me.LabelPeakAir.Name = "LabelPeakAir"
        Me.LabelPeakAir.Size = New System.Drawing.Size(150, 13)
        Me.LabelPeakAir.TabIndex = 6
        Me.LabelPeakAir.Text = "Peak Acoustic and Frequency"
        '
        'LabelPPV
        '
        Me.LabelPPV.AutoSize = True
        Me.LabelPPV.Location = New System.Drawing.Point(13, 123)
        Me.LabelPPV.Name = "LabelPPV"
        Me.LabelPPV.Size = New System.Drawing.Size(146, 13)
        Me.LabelPPV.TabIndex = 5
        Me.LabelPPV.Text = "Peak Velocity and Frequency"
        '
        'LabelTime
        '
        Me.LabelTime.AutoSize = True
        Me.LabelTime.Location = New System.Drawing.Point(13, 100)
        Me.LabelTime.Name = "LabelTime"
        Me.LabelTime.Size = New System.Drawing.Size(30, 13)
        Me.LabelTime.TabIndex = 4
        Me.LabelTime.Text = "Time"
        '
        'LabelDate
        '
        Me.LabelDate.AutoSize = True
        Me.LabelDate.Location = New System.Drawing.Point(13, 77)
        Me.LabelDate.Name = "LabelDate"
        Me.LabelDate.Size = New System.Drawing.Size(30, 13)
        Me.LabelDate.TabIndex = 3
        Me.LabelDate.Text = "Date"
        '
        'LabelNumber
        '
        Me.LabelNumber.AutoSize = True
        Me.LabelNumber.Location = New System.Drawing.Point(13, 54)
        Me.LabelNumber.Name = "LabelNumber"
        Me.LabelNumber.Size = New System.Drawing.Size(82, 13)
        Me.LabelNumber.TabIndex = 2
        Me.LabelNumber.Text = "Record Number"
        '
        'LabelFileName
        '
        Me.LabelFileName.AutoSize = True
        Me.LabelFileName.Location = New System.Drawing.Point(13, 31)
        Me.LabelFileName.Name = "LabelFileName"
        Me.LabelFileName.Size = New System.Drawing.Size(54, 13)
        Me.LabelFileName.TabIndex = 1
        Me.LabelFileName.Text = "File Name"
        '
        'LabelMandatorySummary
        '
        Me.LabelMandatorySummary.AutoSize = True
        Me.LabelMandatorySummary.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMandatorySummary.Location = New System.Drawing.Point(13, 0)
        Me.LabelMandatorySummary.Name = "LabelMandatorySummary"
        Me.LabelMandatorySummary.Size = New System.Drawing.Size(134, 13)
        Me.LabelMandatorySummary.TabIndex = 0
        Me.LabelMandatorySummary.Text = "Mandatory Data Fields"
        '
        'CheckedListBoxSummary
        '
        Me.CheckedListBoxSummary.CheckOnClick = True
        Me.CheckedListBoxSummary.FormattingEnabled = True
        Me.CheckedListBoxSummary.Items.AddRange(New Object() {"Radial Velocity and Frequency", "Vertical Velocity and Frequency", "Transverse Velocity and Frequency", "Vector Sum", "Seismic and Acoustic Trigger", "Serial Number", "Battery Voltage", "Sensor Gain", "Peak Displacement and Frequency", "Radial Displacement and Frequency", "Vertical Displacement and Frequency", "Transverse Displacement and Frequency", "Peak Acceleration and Frequency", "RadialAcceleration and Frequency", "Vertical Acceleration and Frequency", "Transverse Acceleration and Frequency"})
        Me.CheckedListBoxSummary.Location = New System.Drawing.Point(23, 16)
        Me.CheckedListBoxSummary.Name = "CheckedListBoxSummary"
        Me.CheckedListBoxSummary.Size = New System.Drawing.Size(263, 244)
        Me.CheckedListBoxSummary.TabIndex = 2
        '
        'LabelOptionalSummary
        '
        Me.LabelOptionalSummary.AutoSize = True
        Me.LabelOptionalSummary.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelOptionalSummary.Location = New System.Drawing.Point(20, 0)
        Me.LabelOptionalSummary.Name = "LabelOptionalSummary"
        Me.LabelOptionalSummary.Size = New System.Drawing.Size(122, 13)
        Me.LabelOptionalSummary.TabIndex = 1
        Me.LabelOptionalSummary.Text = "Optional Data Fields"
        '
        'LabelSummaryMsg
        '
        Me.LabelSummaryMsg.AutoSize = True
        Me.LabelSummaryMsg.Location = New System.Drawing.Point(3, 14)
        Me.LabelSummaryMsg.Name = "LabelSummaryMsg"
        Me.LabelSummaryMsg.Size = New System.Drawing.Size(638, 13)
        Me.LabelSummaryMsg.TabIndex = 0
        Me.LabelSummaryMsg.Text = "The Summary Report summarizes the data from a group of selected records.  Some dat" & _
            "a fields are mandatory while others are optional."
        '
        'Colors
        '
        Me.Colors.Controls.Add(Me.RadioButtonBarVS)
        Me.Colors.Controls.Add(Me.RadioButtonBarSeismic)
        Me.Colors.Controls.Add(Me.RadioButtonBarAcoustic)
        Me.Colors.Controls.Add(Me.ButtonColor)
        Me.Colors.Controls.Add(Me.RadioButtonBad)
        Me.Colors.Controls.Add(Me.RadioButtonCal)
        Me.Colors.Controls.Add(Me.RadioButtonNormal)
        Me.Colors.Controls.Add(Me.RadioButtonVS)
        Me.Colors.Controls.Add(Me.RadioButtonTransverse)
        Me.Colors.Controls.Add(Me.RadioButtonVertical)
        Me.Colors.Controls.Add(Me.RadioButtonRadial)
        Me.Colors.Controls.Add(Me.RadioButtonAcoustic)
        Me.Colors.Controls.Add(Me.PictureBoxColor)
        Me.Colors.Location = New System.Drawing.Point(4, 40)
        Me.Colors.Name = "Colors"
        Me.Colors.Padding = New System.Windows.Forms.Padding(3)
        Me.Colors.Size = New System.Drawing.Size(714, 439)
        Me.Colors.TabIndex = 4
        Me.Colors.Text = "Colors"
        Me.Colors.UseVisualStyleBackColor = True
        '
        'RadioButtonBarVS
        '
        Me.RadioButtonBarVS.AutoSize = True
        Me.RadioButtonBarVS.Location = New System.Drawing.Point(30, 222)
        Me.RadioButtonBarVS.Name = "RadioButtonBarVS"
        Me.RadioButtonBarVS.Size = New System.Drawing.Size(96, 17)
        Me.RadioButtonBarVS.TabIndex = 14
        Me.RadioButtonBarVS.Text = "VS - Bar Graph"
        Me.RadioButtonBarVS.UseVisualStyleBackColor = True
        '
        'RadioButtonBarSeismic
        '
        Me.RadioButtonBarSeismic.AutoSize = True
        Me.RadioButtonBarSeismic.Location = New System.Drawing.Point(30, 199)
        Me.RadioButtonBarSeismic.Name = "RadioButtonBarSeismic"
        Me.RadioButtonBarSeismic.Size = New System.Drawing.Size(118, 17)
        Me.RadioButtonBarSeismic.TabIndex = 13
        Me.RadioButtonBarSeismic.Text = "Seismic - Bar Graph"
        Me.RadioButtonBarSeismic.UseVisualStyleBackColor = True
        '
        'RadioButtonBarAcoustic
        '
        Me.RadioButtonBarAcoustic.AutoSize = True
        Me.RadioButtonBarAcoustic.Location = New System.Drawing.Point(30, 176)
        Me.RadioButtonBarAcoustic.Name = "RadioButtonBarAcoustic"
        Me.RadioButtonBarAcoustic.Size = New System.Drawing.Size(123, 17)
        Me.RadioButtonBarAcoustic.TabIndex = 12
        Me.RadioButtonBarAcoustic.Text = "Acoustic - Bar Graph"
        Me.RadioButtonBarAcoustic.UseVisualStyleBackColor = True
        '
        'ButtonColor
        '
        Me.ButtonColor.AutoSize = True
        Me.ButtonColor.Location = New System.Drawing.Point(338, 176)
        Me.ButtonColor.Name = "ButtonColor"
        Me.ButtonColor.Size = New System.Drawing.Size(88, 30)
        Me.ButtonColor.TabIndex = 10
        Me.ButtonColor.Text = "Change Color"
        Me.ButtonColor.UseVisualStyleBackColor = True
        '
        'RadioButtonBad
        '
        Me.RadioButtonBad.AutoSize = True
        Me.RadioButtonBad.Location = New System.Drawing.Point(30, 291)
        Me.RadioButtonBad.Name = "RadioButtonBad"
        Me.RadioButtonBad.Size = New System.Drawing.Size(239, 17)
        Me.RadioButtonBad.TabIndex = 8
        Me.RadioButtonBad.Text = "File Review List - Overwritten or Bad Records"
        Me.RadioButtonBad.UseVisualStyleBackColor = True
        '
        'RadioButtonCal
        '
        Me.RadioButtonCal.AutoSize = True
        Me.RadioButtonCal.Location = New System.Drawing.Point(30, 268)
        Me.RadioButtonCal.Name = "RadioButtonCal"
        Me.RadioButtonCal.Size = New System.Drawing.Size(162, 17)
        Me.RadioButtonCal.TabIndex = 7
        Me.RadioButtonCal.Text = "File Review List - Calibrations"
        Me.RadioButtonCal.UseVisualStyleBackColor = True
        '
        'RadioButtonNormal
        '
        Me.RadioButtonNormal.AutoSize = True
        Me.RadioButtonNormal.Location = New System.Drawing.Point(30, 245)
        Me.RadioButtonNormal.Name = "RadioButtonNormal"
        Me.RadioButtonNormal.Size = New System.Drawing.Size(177, 17)
        Me.RadioButtonNormal.TabIndex = 6
        Me.RadioButtonNormal.Text = "File Review List - Normal Events"
        Me.RadioButtonNormal.UseVisualStyleBackColor = True
        '
        'RadioButtonVS
        '
        Me.RadioButtonVS.AutoSize = True
        Me.RadioButtonVS.Location = New System.Drawing.Point(30, 153)
        Me.RadioButtonVS.Name = "RadioButtonVS"
        Me.RadioButtonVS.Size = New System.Drawing.Size(138, 17)
        Me.RadioButtonVS.TabIndex = 5
        Me.RadioButtonVS.Text = "Vector Sum - Waveform"
        Me.RadioButtonVS.UseVisualStyleBackColor = True
        '
        'RadioButtonTransverse
        '
        Me.RadioButtonTransverse.AutoSize = True
        Me.RadioButtonTransverse.Location = New System.Drawing.Point(30, 130)
        Me.RadioButtonTransverse.Name = "RadioButtonTransverse"
        Me.RadioButtonTransverse.Size = New System.Drawing.Size(136, 17)
        Me.RadioButtonTransverse.TabIndex = 4
        Me.RadioButtonTransverse.Text = "Transverse - Waveform"
        Me.RadioButtonTransverse.UseVisualStyleBackColor = True
        '
        'RadioButtonVertical
        '
        Me.RadioButtonVertical.AutoSize = True
        Me.RadioButtonVertical.Location = New System.Drawing.Point(30, 107)
        Me.RadioButtonVertical.Name = "RadioButtonVertical"
        Me.RadioButtonVertical.Size = New System.Drawing.Size(118, 17)
        Me.RadioButtonVertical.TabIndex = 3
        Me.RadioButtonVertical.Text = "Vertical - Waveform"
        Me.RadioButtonVertical.UseVisualStyleBackColor = True
        '
        'RadioButtonRadial
        '
        Me.RadioButtonRadial.AutoSize = True
        Me.RadioButtonRadial.Location = New System.Drawing.Point(30, 84)
        Me.RadioButtonRadial.Name = "RadioButtonRadial"
        Me.RadioButtonRadial.Size = New System.Drawing.Size(113, 17)
        Me.RadioButtonRadial.TabIndex = 2
        Me.RadioButtonRadial.Text = "Radial - Waveform"
        Me.RadioButtonRadial.UseVisualStyleBackColor = True
        '
        'RadioButtonAcoustic
        '
        Me.RadioButtonAcoustic.AutoSize = True
        Me.RadioButtonAcoustic.Checked = True
        Me.RadioButtonAcoustic.Location = New System.Drawing.Point(30, 61)
        Me.RadioButtonAcoustic.Name = "RadioButtonAcoustic"
        Me.RadioButtonAcoustic.Size = New System.Drawing.Size(124, 17)
        Me.RadioButtonAcoustic.TabIndex = 1
        Me.RadioButtonAcoustic.TabStop = True
        Me.RadioButtonAcoustic.Text = "Acoustic - Waveform"
        Me.RadioButtonAcoustic.UseVisualStyleBackColor = True
        '
        'PictureBoxColor
        '
        Me.PictureBoxColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBoxColor.Location = New System.Drawing.Point(338, 61)
        Me.PictureBoxColor.Name = "PictureBoxColor"
        Me.PictureBoxColor.Size = New System.Drawing.Size(266, 109)
        Me.PictureBoxColor.TabIndex = 9
        Me.PictureBoxColor.TabStop = False
        '
        'Communications
        '
        Me.Communications.Controls.Add(Me.WhatisResponseTimeout)
        Me.Communications.Controls.Add(Me.TextBoxResponseTimeout)
        Me.Communications.Controls.Add(Me.LabelResponseTimeOut)
        Me.Communications.Controls.Add(Me.Label18)
        Me.Communications.Controls.Add(Me.ListBoxComPort)
        Me.Communications.Controls.Add(Me.WhatisDTR)
        Me.Communications.Controls.Add(Me.WhatisTimeout)
        Me.Communications.Controls.Add(Me.WhatisBaud)
        Me.Communications.Controls.Add(Me.WhatisCom)
        Me.Communications.Controls.Add(Me.LabelComPort)
        Me.Communications.Controls.Add(Me.LabelBaud)
        Me.Communications.Controls.Add(Me.Baud38400)
        Me.Communications.Controls.Add(Me.Baud19200)
        Me.Communications.Controls.Add(Me.Baud9600)
        Me.Communications.Controls.Add(Me.Baud4800)
        Me.Communications.Controls.Add(Me.Baud2400)
        Me.Communications.Controls.Add(Me.Baud1200)
        Me.Communications.Controls.Add(Me.BaudOther)
        Me.Communications.Controls.Add(Me.TextBoxBaud)
        Me.Communications.Controls.Add(Me.TextBoxTimeOut)
        Me.Communications.Controls.Add(Me.LabelTimeOut)
        Me.Communications.Controls.Add(Me.CheckBoxDTR)
        Me.Communications.Controls.Add(Me.LabelSeconds1)
        Me.Communications.Location = New System.Drawing.Point(4, 40)
        Me.Communications.Name = "Communications"
        Me.Communications.Padding = New System.Windows.Forms.Padding(3)
        Me.Communications.Size = New System.Drawing.Size(714, 439)
        Me.Communications.TabIndex = 1
        Me.Communications.Text = "Communications"
        Me.Communications.UseVisualStyleBackColor = True
        '
        'WhatisResponseTimeout
        '
        Me.WhatisResponseTimeout.AutoSize = True
        Me.WhatisResponseTimeout.ForeColor = System.Drawing.Color.Blue
        Me.WhatisResponseTimeout.Location = New System.Drawing.Point(194, 193)
        Me.WhatisResponseTimeout.Name = "WhatisResponseTimeout"
        Me.WhatisResponseTimeout.Size = New System.Drawing.Size(68, 13)
        Me.WhatisResponseTimeout.TabIndex = 27
        Me.WhatisResponseTimeout.Text = "What is this?"
        '
        'TextBoxResponseTimeout
        '
        Me.TextBoxResponseTimeout.Location = New System.Drawing.Point(118, 190)
        Me.TextBoxResponseTimeout.MaxLength = 2
        Me.TextBoxResponseTimeout.Name = "TextBoxResponseTimeout"
        Me.TextBoxResponseTimeout.Size = New System.Drawing.Size(20, 20)
        Me.TextBoxResponseTimeout.TabIndex = 12
        Me.TextBoxResponseTimeout.Text = "12"
        Me.TextBoxResponseTimeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelResponseTimeOut
        '
        Me.LabelResponseTimeOut.AutoSize = True
        Me.LabelResponseTimeOut.Location = New System.Drawing.Point(21, 193)
        Me.LabelResponseTimeOut.Name = "LabelResponseTimeOut"
        Me.LabelResponseTimeOut.Size = New System.Drawing.Size(96, 13)
        Me.LabelResponseTimeOut.TabIndex = 24
        Me.LabelResponseTimeOut.Text = "Response Timeout"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(139, 193)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(49, 13)
        Me.Label18.TabIndex = 26
        Me.Label18.Text = "Seconds"
        '
        'ListBoxComPort
        '
        Me.ListBoxComPort.FormattingEnabled = True
        Me.ListBoxComPort.Location = New System.Drawing.Point(77, 42)
        Me.ListBoxComPort.Name = "ListBoxComPort"
        Me.ListBoxComPort.Size = New System.Drawing.Size(62, 69)
        Me.ListBoxComPort.TabIndex = 23
        '
        'WhatisDTR
        '
        Me.WhatisDTR.AutoSize = True
        Me.WhatisDTR.ForeColor = System.Drawing.Color.Blue
        Me.WhatisDTR.Location = New System.Drawing.Point(110, 223)
        Me.WhatisDTR.Name = "WhatisDTR"
        Me.WhatisDTR.Size = New System.Drawing.Size(68, 13)
        Me.WhatisDTR.TabIndex = 21
        Me.WhatisDTR.Text = "What is this?"
        '
        'WhatisTimeout
        '
        Me.WhatisTimeout.AutoSize = True
        Me.WhatisTimeout.ForeColor = System.Drawing.Color.Blue
        Me.WhatisTimeout.Location = New System.Drawing.Point(182, 162)
        Me.WhatisTimeout.Name = "WhatisTimeout"
        Me.WhatisTimeout.Size = New System.Drawing.Size(68, 13)
        Me.WhatisTimeout.TabIndex = 19
        Me.WhatisTimeout.Text = "What is this?"
        '
        'WhatisBaud
        '
        Me.WhatisBaud.AutoSize = True
        Me.WhatisBaud.ForeColor = System.Drawing.Color.Blue
        Me.WhatisBaud.Location = New System.Drawing.Point(407, 148)
        Me.WhatisBaud.Name = "WhatisBaud"
        Me.WhatisBaud.Size = New System.Drawing.Size(68, 13)
        Me.WhatisBaud.TabIndex = 18
        Me.WhatisBaud.Text = "What is this?"
        '
        'WhatisCom
        '
        Me.WhatisCom.AutoSize = True
        Me.WhatisCom.ForeColor = System.Drawing.Color.Blue
        Me.WhatisCom.Location = New System.Drawing.Point(145, 42)
        Me.WhatisCom.Name = "WhatisCom"
        Me.WhatisCom.Size = New System.Drawing.Size(68, 13)
        Me.WhatisCom.TabIndex = 17
        Me.WhatisCom.Text = "What is this?"
        '
        'LabelComPort
        '
        Me.LabelComPort.AutoSize = True
        Me.LabelComPort.Location = New System.Drawing.Point(21, 42)
        Me.LabelComPort.Name = "LabelComPort"
        Me.LabelComPort.Size = New System.Drawing.Size(50, 13)
        Me.LabelComPort.TabIndex = 0
        Me.LabelComPort.Text = "Com Port"
        '
        'LabelBaud
        '
        Me.LabelBaud.AutoSize = True
        Me.LabelBaud.Location = New System.Drawing.Point(21, 128)
        Me.LabelBaud.Name = "LabelBaud"
        Me.LabelBaud.Size = New System.Drawing.Size(58, 13)
        Me.LabelBaud.TabIndex = 1
        Me.LabelBaud.Text = "Baud Rate"
        '
        'Baud38400
        '
        Me.Baud38400.AutoSize = True
        Me.Baud38400.Location = New System.Drawing.Point(85, 128)
        Me.Baud38400.Name = "Baud38400"
        Me.Baud38400.Size = New System.Drawing.Size(55, 17)
        Me.Baud38400.TabIndex = 2
        Me.Baud38400.Text = "38400"
        '
        'Baud19200
        '
        Me.Baud19200.AutoSize = True
        Me.Baud19200.Location = New System.Drawing.Point(158, 128)
        Me.Baud19200.Name = "Baud19200"
        Me.Baud19200.Size = New System.Drawing.Size(55, 17)
        Me.Baud19200.TabIndex = 3
        Me.Baud19200.Text = "19200"
        '
        'Baud9600
        '
        Me.Baud9600.AutoSize = True
        Me.Baud9600.Checked = True
        Me.Baud9600.Location = New System.Drawing.Point(231, 128)
        Me.Baud9600.Name = "Baud9600"
        Me.Baud9600.Size = New System.Drawing.Size(49, 17)
        Me.Baud9600.TabIndex = 4
        Me.Baud9600.TabStop = True
        Me.Baud9600.Text = "9600"
        '
        'Baud4800
        '
        Me.Baud4800.AutoSize = True
        Me.Baud4800.Location = New System.Drawing.Point(304, 128)
        Me.Baud4800.Name = "Baud4800"
        Me.Baud4800.Size = New System.Drawing.Size(49, 17)
        Me.Baud4800.TabIndex = 5
        Me.Baud4800.Text = "4800"
        '
        'Baud2400
        '
        Me.Baud2400.AutoSize = True
        Me.Baud2400.Location = New System.Drawing.Point(377, 128)
        Me.Baud2400.Name = "Baud2400"
        Me.Baud2400.Size = New System.Drawing.Size(49, 17)
        Me.Baud2400.TabIndex = 6
        Me.Baud2400.Text = "2400"
        '
        'Baud1200
        '
        Me.Baud1200.AutoSize = True
        Me.Baud1200.Location = New System.Drawing.Point(450, 128)
        Me.Baud1200.Name = "Baud1200"
        Me.Baud1200.Size = New System.Drawing.Size(49, 17)
        Me.Baud1200.TabIndex = 7
        Me.Baud1200.Text = "1200"
        '
        'BaudOther
        '
        Me.BaudOther.AutoSize = True
        Me.BaudOther.Location = New System.Drawing.Point(523, 128)
        Me.BaudOther.Name = "BaudOther"
        Me.BaudOther.Size = New System.Drawing.Size(51, 17)
        Me.BaudOther.TabIndex = 8
        Me.BaudOther.Text = "Other"
        '
        'TextBoxBaud
        '
        Me.TextBoxBaud.Location = New System.Drawing.Point(580, 125)
        Me.TextBoxBaud.MaxLength = 6
        Me.TextBoxBaud.Name = "TextBoxBaud"
        Me.TextBoxBaud.Size = New System.Drawing.Size(49, 20)
        Me.TextBoxBaud.TabIndex = 9
        Me.TextBoxBaud.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxTimeOut
        '
        Me.TextBoxTimeOut.Location = New System.Drawing.Point(106, 159)
        Me.TextBoxTimeOut.MaxLength = 2
        Me.TextBoxTimeOut.Name = "TextBoxTimeOut"
        Me.TextBoxTimeOut.Size = New System.Drawing.Size(20, 20)
        Me.TextBoxTimeOut.TabIndex = 11
        Me.TextBoxTimeOut.Text = "60"
        Me.TextBoxTimeOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelTimeOut
        '
        Me.LabelTimeOut.AutoSize = True
        Me.LabelTimeOut.Location = New System.Drawing.Point(21, 162)
        Me.LabelTimeOut.Name = "LabelTimeOut"
        Me.LabelTimeOut.Size = New System.Drawing.Size(83, 13)
        Me.LabelTimeOut.TabIndex = 10
        Me.LabelTimeOut.Text = "Modem Timeout"
        '
        'CheckBoxDTR
        '
        Me.CheckBoxDTR.AutoSize = True
        Me.CheckBoxDTR.Checked = True
        Me.CheckBoxDTR.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxDTR.Location = New System.Drawing.Point(24, 223)
        Me.CheckBoxDTR.Name = "CheckBoxDTR"
        Me.CheckBoxDTR.Size = New System.Drawing.Size(85, 17)
        Me.CheckBoxDTR.TabIndex = 14
        Me.CheckBoxDTR.Text = "Enable DTR"
        '
        'LabelSeconds1
        '
        Me.LabelSeconds1.AutoSize = True
        Me.LabelSeconds1.Location = New System.Drawing.Point(127, 162)
        Me.LabelSeconds1.Name = "LabelSeconds1"
        Me.LabelSeconds1.Size = New System.Drawing.Size(49, 13)
        Me.LabelSeconds1.TabIndex = 15
        Me.LabelSeconds1.Text = "Seconds"
        '
        'General
        '
        Me.General.Controls.Add(Me.GroupBox5)
        Me.General.Controls.Add(Me.TextBoxResolution)
        Me.General.Controls.Add(Me.Label15)
        Me.General.Controls.Add(Me.Label14)
        Me.General.Controls.Add(Me.CheckBoxArias)
        Me.General.Controls.Add(Me.WhatisPreTrigger)
        Me.General.Controls.Add(Me.CheckBoxIncludePreTrigger)
        Me.General.Controls.Add(Me.WhatisPeaks)
        Me.General.Controls.Add(Me.WhatisCalDate)
        Me.General.Controls.Add(Me.LabelChannelOrder)
        Me.General.Controls.Add(Me.ListBox1)
        Me.General.Controls.Add(Me.ButtonUp)
        Me.General.Controls.Add(Me.ButtonDown)
        Me.General.Controls.Add(Me.GroupBoxSeisUnits)
        Me.General.Controls.Add(Me.GroupBoxAcceleration)
        Me.General.Controls.Add(Me.GroupBoxShowAcoustic)
        Me.General.Controls.Add(Me.GroupBoxShowAlso)
        Me.General.Controls.Add(Me.GroupBoxFrequency)
        Me.General.Controls.Add(Me.CheckBoxCalDate)
        Me.General.Controls.Add(Me.CheckBoxPeaks)
        Me.General.Location = New System.Drawing.Point(4, 40)
        Me.General.Name = "General"
        Me.General.Padding = New System.Windows.Forms.Padding(3)
        Me.General.Size = New System.Drawing.Size(714, 439)
        Me.General.TabIndex = 0
        Me.General.Text = "General"
        Me.General.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.RadioButtonNew)
        Me.GroupBox5.Controls.Add(Me.RadioButtonOld)
        Me.GroupBox5.Location = New System.Drawing.Point(382, 330)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(200, 64)
        Me.GroupBox5.TabIndex = 30
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Default Analysis Form"
        '
        'RadioButtonNew
        '
        Me.RadioButtonNew.AutoSize = True
        Me.RadioButtonNew.Checked = True
        Me.RadioButtonNew.Location = New System.Drawing.Point(105, 29)
        Me.RadioButtonNew.Name = "RadioButtonNew"
        Me.RadioButtonNew.Size = New System.Drawing.Size(73, 17)
        Me.RadioButtonNew.TabIndex = 1
        Me.RadioButtonNew.TabStop = True
        Me.RadioButtonNew.Text = "New Form"
        Me.RadioButtonNew.UseVisualStyleBackColor = True
        '
        'RadioButtonOld
        '
        Me.RadioButtonOld.AutoSize = True
        Me.RadioButtonOld.Location = New System.Drawing.Point(11, 29)
        Me.RadioButtonOld.Name = "RadioButtonOld"
        Me.RadioButtonOld.Size = New System.Drawing.Size(67, 17)
        Me.RadioButtonOld.TabIndex = 0
        Me.RadioButtonOld.Text = "Old Form"
        Me.RadioButtonOld.UseVisualStyleBackColor = True
        '
        'TextBoxResolution
        '
        Me.TextBoxResolution.Location = New System.Drawing.Point(295, 327)
        Me.TextBoxResolution.MaxLength = 3
        Me.TextBoxResolution.Name = "TextBoxResolution"
        Me.TextBoxResolution.Size = New System.Drawing.Size(27, 20)
        Me.TextBoxResolution.TabIndex = 29
        Me.TextBoxResolution.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(22, 330)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(260, 13)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "Resolution When Producing Images (default is 96 dpi)"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Blue
        Me.Label14.Location = New System.Drawing.Point(594, 300)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(68, 13)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "What is this?"
        '
        'CheckBoxArias
        '
        Me.CheckBoxArias.AutoSize = True
        Me.CheckBoxArias.Location = New System.Drawing.Point(340, 286)
        Me.CheckBoxArias.Name = "CheckBoxArias"
        Me.CheckBoxArias.Size = New System.Drawing.Size(270, 17)
        Me.CheckBoxArias.TabIndex = 26
        Me.CheckBoxArias.Text = "Show Arias Intensity When Calculating Acceleration"
        '
        'WhatisPreTrigger
        '
        Me.WhatisPreTrigger.AutoSize = True
        Me.WhatisPreTrigger.ForeColor = System.Drawing.Color.Blue
        Me.WhatisPreTrigger.Location = New System.Drawing.Point(594, 260)
        Me.WhatisPreTrigger.Name = "WhatisPreTrigger"
        Me.WhatisPreTrigger.Size = New System.Drawing.Size(68, 13)
        Me.WhatisPreTrigger.TabIndex = 25
        Me.WhatisPreTrigger.Text = "What is this?"
        '
        'CheckBoxIncludePreTrigger
        '
        Me.CheckBoxIncludePreTrigger.AutoSize = True
        Me.CheckBoxIncludePreTrigger.Location = New System.Drawing.Point(340, 246)
        Me.CheckBoxIncludePreTrigger.Name = "CheckBoxIncludePreTrigger"
        Me.CheckBoxIncludePreTrigger.Size = New System.Drawing.Size(344, 17)
        Me.CheckBoxIncludePreTrigger.TabIndex = 24
        Me.CheckBoxIncludePreTrigger.Text = "Include Pre-Trigger When Calculating Displacement or Acceleration"
        '
        'WhatisPeaks
        '
        Me.WhatisPeaks.AutoSize = True
        Me.WhatisPeaks.ForeColor = System.Drawing.Color.Blue
        Me.WhatisPeaks.Location = New System.Drawing.Point(594, 220)
        Me.WhatisPeaks.Name = "WhatisPeaks"
        Me.WhatisPeaks.Size = New System.Drawing.Size(68, 13)
        Me.WhatisPeaks.TabIndex = 21
        Me.WhatisPeaks.Text = "What is this?"
        '
        'WhatisCalDate
        '
        Me.WhatisCalDate.AutoSize = True
        Me.WhatisCalDate.ForeColor = System.Drawing.Color.Blue
        Me.WhatisCalDate.Location = New System.Drawing.Point(594, 180)
        Me.WhatisCalDate.Name = "WhatisCalDate"
        Me.WhatisCalDate.Size = New System.Drawing.Size(68, 13)
        Me.WhatisCalDate.TabIndex = 20
        Me.WhatisCalDate.Text = "What is this?"
        '
        'LabelChannelOrder
        '
        Me.LabelChannelOrder.AutoSize = True
        Me.LabelChannelOrder.Location = New System.Drawing.Point(19, 18)
        Me.LabelChannelOrder.Name = "LabelChannelOrder"
        Me.LabelChannelOrder.Size = New System.Drawing.Size(75, 13)
        Me.LabelChannelOrder.TabIndex = 0
        Me.LabelChannelOrder.Text = "Channel Order"
        '
        'ListBox1
        '
        Me.ListBox1.Items.AddRange(New Object() {"Acoustic", "Radial", "Vertical", "Transverse"})
        Me.ListBox1.Location = New System.Drawing.Point(100, 18)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(69, 56)
        Me.ListBox1.TabIndex = 0
        Me.ListBox1.TabStop = False
        '
        'ButtonUp
        '
        Me.ButtonUp.Location = New System.Drawing.Point(175, 18)
        Me.ButtonUp.Name = "ButtonUp"
        Me.ButtonUp.Size = New System.Drawing.Size(50, 23)
        Me.ButtonUp.TabIndex = 1
        Me.ButtonUp.Text = "Up"
        '
        'ButtonDown
        '
        Me.ButtonDown.Location = New System.Drawing.Point(175, 51)
        Me.ButtonDown.Name = "ButtonDown"
        Me.ButtonDown.Size = New System.Drawing.Size(50, 23)
        Me.ButtonDown.TabIndex = 2
        Me.ButtonDown.Text = "Down"
        '
        'GroupBoxSeisUnits
        '
        Me.GroupBoxSeisUnits.Controls.Add(Me.RadioButtonIPS)
        Me.GroupBoxSeisUnits.Controls.Add(Me.RadioButtonMMPS)
        Me.GroupBoxSeisUnits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBoxSeisUnits.Location = New System.Drawing.Point(25, 80)
        Me.GroupBoxSeisUnits.Name = "GroupBoxSeisUnits"
        Me.GroupBoxSeisUnits.Size = New System.Drawing.Size(180, 46)
        Me.GroupBoxSeisUnits.TabIndex = 0
        Me.GroupBoxSeisUnits.TabStop = False
        Me.GroupBoxSeisUnits.Text = "Seismic Units"
        '
        'RadioButtonIPS
        '
        Me.RadioButtonIPS.AutoSize = True
        Me.RadioButtonIPS.Checked = True
        Me.RadioButtonIPS.Location = New System.Drawing.Point(14, 19)
        Me.RadioButtonIPS.Name = "RadioButtonIPS"
        Me.RadioButtonIPS.Size = New System.Drawing.Size(55, 17)
        Me.RadioButtonIPS.TabIndex = 3
        Me.RadioButtonIPS.TabStop = True
        Me.RadioButtonIPS.Text = "in/sec"
        '
        'RadioButtonMMPS
        '
        Me.RadioButtonMMPS.AutoSize = True
        Me.RadioButtonMMPS.Location = New System.Drawing.Point(81, 19)
        Me.RadioButtonMMPS.Name = "RadioButtonMMPS"
        Me.RadioButtonMMPS.Size = New System.Drawing.Size(63, 17)
        Me.RadioButtonMMPS.TabIndex = 4
        Me.RadioButtonMMPS.Text = "mm/sec"
        '
        'GroupBoxAcceleration
        '
        Me.GroupBoxAcceleration.Controls.Add(Me.RadioButtonG)
        Me.GroupBoxAcceleration.Controls.Add(Me.RadioButtonIPS2)
        Me.GroupBoxAcceleration.Controls.Add(Me.RadioButtonMMPS2)
        Me.GroupBoxAcceleration.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBoxAcceleration.Location = New System.Drawing.Point(25, 132)
        Me.GroupBoxAcceleration.Name = "GroupBoxAcceleration"
        Me.GroupBoxAcceleration.Size = New System.Drawing.Size(270, 47)
        Me.GroupBoxAcceleration.TabIndex = 0
        Me.GroupBoxAcceleration.TabStop = False
        Me.GroupBoxAcceleration.Text = "Acceleration Units"
        '
        'RadioButtonG
        '
        Me.RadioButtonG.AutoSize = True
        Me.RadioButtonG.Checked = True
        Me.RadioButtonG.Location = New System.Drawing.Point(14, 19)
        Me.RadioButtonG.Name = "RadioButtonG"
        Me.RadioButtonG.Size = New System.Drawing.Size(38, 17)
        Me.RadioButtonG.TabIndex = 5
        Me.RadioButtonG.TabStop = True
        Me.RadioButtonG.Text = "g's"
        '
        'RadioButtonIPS2
        '
        Me.RadioButtonIPS2.AutoSize = True
        Me.RadioButtonIPS2.Location = New System.Drawing.Point(81, 19)
        Me.RadioButtonIPS2.Name = "RadioButtonIPS2"
        Me.RadioButtonIPS2.Size = New System.Drawing.Size(77, 17)
        Me.RadioButtonIPS2.TabIndex = 6
        Me.RadioButtonIPS2.Text = "in/sec/sec"
        '
        'RadioButtonMMPS2
        '
        Me.RadioButtonMMPS2.AutoSize = True
        Me.RadioButtonMMPS2.Location = New System.Drawing.Point(179, 19)
        Me.RadioButtonMMPS2.Name = "RadioButtonMMPS2"
        Me.RadioButtonMMPS2.Size = New System.Drawing.Size(85, 17)
        Me.RadioButtonMMPS2.TabIndex = 7
        Me.RadioButtonMMPS2.Text = "mm/sec/sec"
        '
        'GroupBoxShowAcoustic
        '
        Me.GroupBoxShowAcoustic.Controls.Add(Me.RadioButtondB)
        Me.GroupBoxShowAcoustic.Controls.Add(Me.RadioButtonMb)
        Me.GroupBoxShowAcoustic.Controls.Add(Me.RadioButtonPSI)
        Me.GroupBoxShowAcoustic.Controls.Add(Me.RadioButtonkPa)
        Me.GroupBoxShowAcoustic.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBoxShowAcoustic.Location = New System.Drawing.Point(22, 185)
        Me.GroupBoxShowAcoustic.Name = "GroupBoxShowAcoustic"
        Me.GroupBoxShowAcoustic.Size = New System.Drawing.Size(147, 122)
        Me.GroupBoxShowAcoustic.TabIndex = 0
        Me.GroupBoxShowAcoustic.TabStop = False
        Me.GroupBoxShowAcoustic.Text = "Main Acoustic Scale"
        '
        'RadioButtondB
        '
        Me.RadioButtondB.AutoSize = True
        Me.RadioButtondB.Checked = True
        Me.RadioButtondB.Location = New System.Drawing.Point(17, 19)
        Me.RadioButtondB.Name = "RadioButtondB"
        Me.RadioButtondB.Size = New System.Drawing.Size(94, 17)
        Me.RadioButtondB.TabIndex = 8
        Me.RadioButtondB.TabStop = True
        Me.RadioButtondB.Text = "Decibels (dBL)"
        '
        'RadioButtonMb
        '
        Me.RadioButtonMb.AutoSize = True
        Me.RadioButtonMb.Location = New System.Drawing.Point(17, 42)
        Me.RadioButtonMb.Name = "RadioButtonMb"
        Me.RadioButtonMb.Size = New System.Drawing.Size(86, 17)
        Me.RadioButtonMb.TabIndex = 9
        Me.RadioButtonMb.TabStop = True
        Me.RadioButtonMb.Text = "Millibars (Mb)"
        '
        'RadioButtonPSI
        '
        Me.RadioButtonPSI.AutoSize = True
        Me.RadioButtonPSI.Location = New System.Drawing.Point(17, 65)
        Me.RadioButtonPSI.Name = "RadioButtonPSI"
        Me.RadioButtonPSI.Size = New System.Drawing.Size(117, 17)
        Me.RadioButtonPSI.TabIndex = 10
        Me.RadioButtonPSI.TabStop = True
        Me.RadioButtonPSI.Text = "Pounds/Sq In (PSI)"
        '
        'RadioButtonkPa
        '
        Me.RadioButtonkPa.AutoSize = True
        Me.RadioButtonkPa.Location = New System.Drawing.Point(17, 88)
        Me.RadioButtonkPa.Name = "RadioButtonkPa"
        Me.RadioButtonkPa.Size = New System.Drawing.Size(84, 17)
        Me.RadioButtonkPa.TabIndex = 11
        Me.RadioButtonkPa.TabStop = True
        Me.RadioButtonkPa.Text = "Pascals (Pa)"
        '
        'GroupBoxShowAlso
        '
        Me.GroupBoxShowAlso.Controls.Add(Me.CheckBoxdB)
        Me.GroupBoxShowAlso.Controls.Add(Me.CheckBoxMb)
        Me.GroupBoxShowAlso.Controls.Add(Me.CheckBoxPSI)
        Me.GroupBoxShowAlso.Controls.Add(Me.CheckBoxkPa)
        Me.GroupBoxShowAlso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBoxShowAlso.Location = New System.Drawing.Point(175, 185)
        Me.GroupBoxShowAlso.Name = "GroupBoxShowAlso"
        Me.GroupBoxShowAlso.Size = New System.Drawing.Size(147, 122)
        Me.GroupBoxShowAlso.TabIndex = 0
        Me.GroupBoxShowAlso.TabStop = False
        Me.GroupBoxShowAlso.Text = "Also Display"
        '
        'CheckBoxdB
        '
        Me.CheckBoxdB.AutoSize = True
        Me.CheckBoxdB.Location = New System.Drawing.Point(17, 19)
        Me.CheckBoxdB.Name = "CheckBoxdB"
        Me.CheckBoxdB.Size = New System.Drawing.Size(95, 17)
        Me.CheckBoxdB.TabIndex = 12
        Me.CheckBoxdB.Text = "Decibels (dBL)"
        '
        'CheckBoxMb
        '
        Me.CheckBoxMb.AutoSize = True
        Me.CheckBoxMb.Location = New System.Drawing.Point(17, 42)
        Me.CheckBoxMb.Name = "CheckBoxMb"
        Me.CheckBoxMb.Size = New System.Drawing.Size(87, 17)
        Me.CheckBoxMb.TabIndex = 13
        Me.CheckBoxMb.Text = "Millibars (Mb)"
        '
        'CheckBoxPSI
        '
        Me.CheckBoxPSI.AutoSize = True
        Me.CheckBoxPSI.Location = New System.Drawing.Point(17, 65)
        Me.CheckBoxPSI.Name = "CheckBoxPSI"
        Me.CheckBoxPSI.Size = New System.Drawing.Size(118, 17)
        Me.CheckBoxPSI.TabIndex = 14
        Me.CheckBoxPSI.Text = "Pounds/Sq In (PSI)"
        '
        'CheckBoxkPa
        '
        Me.CheckBoxkPa.AutoSize = True
        Me.CheckBoxkPa.Location = New System.Drawing.Point(16, 88)
        Me.CheckBoxkPa.Name = "CheckBoxkPa"
        Me.CheckBoxkPa.Size = New System.Drawing.Size(85, 17)
        Me.CheckBoxkPa.TabIndex = 15
        Me.CheckBoxkPa.Text = "Pascals (Pa)"
        '
        'GroupBoxFrequency
        '
        Me.GroupBoxFrequency.Controls.Add(Me.LabelFFT)
        Me.GroupBoxFrequency.Controls.Add(Me.LabelCurves)
        Me.GroupBoxFrequency.Controls.Add(Me.Label1)
        Me.GroupBoxFrequency.Controls.Add(Me.Label2)
        Me.GroupBoxFrequency.Controls.Add(Me.Label3)
        Me.GroupBoxFrequency.Controls.Add(Me.Label4)
        Me.GroupBoxFrequency.Controls.Add(Me.TextBoxStartFFT)
        Me.GroupBoxFrequency.Controls.Add(Me.TextBoxStartCurves)
        Me.GroupBoxFrequency.Controls.Add(Me.TextBoxEndFFT)
        Me.GroupBoxFrequency.Controls.Add(Me.TextBoxEndCurves)
        Me.GroupBoxFrequency.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBoxFrequency.Location = New System.Drawing.Point(354, 18)
        Me.GroupBoxFrequency.Name = "GroupBoxFrequency"
        Me.GroupBoxFrequency.Size = New System.Drawing.Size(168, 87)
        Me.GroupBoxFrequency.TabIndex = 4
        Me.GroupBoxFrequency.TabStop = False
        Me.GroupBoxFrequency.Text = "Default Frequency Ranges"
        '
        'LabelFFT
        '
        Me.LabelFFT.AutoSize = True
        Me.LabelFFT.Location = New System.Drawing.Point(15, 27)
        Me.LabelFFT.Name = "LabelFFT"
        Me.LabelFFT.Size = New System.Drawing.Size(26, 13)
        Me.LabelFFT.TabIndex = 0
        Me.LabelFFT.Text = "FFT"
        '
        'LabelCurves
        '
        Me.LabelCurves.AutoSize = True
        Me.LabelCurves.Location = New System.Drawing.Point(15, 62)
        Me.LabelCurves.Name = "LabelCurves"
        Me.LabelCurves.Size = New System.Drawing.Size(40, 13)
        Me.LabelCurves.TabIndex = 0
        Me.LabelCurves.Text = "Curves"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(87, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "to"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(133, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Hz"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(87, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "to"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(133, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(20, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Hz"
        '
        'TextBoxStartFFT
        '
        Me.TextBoxStartFFT.Location = New System.Drawing.Point(62, 24)
        Me.TextBoxStartFFT.MaxLength = 2
        Me.TextBoxStartFFT.Name = "TextBoxStartFFT"
        Me.TextBoxStartFFT.Size = New System.Drawing.Size(22, 20)
        Me.TextBoxStartFFT.TabIndex = 16
        Me.TextBoxStartFFT.Text = "1"
        Me.TextBoxStartFFT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxStartCurves
        '
        Me.TextBoxStartCurves.Location = New System.Drawing.Point(62, 55)
        Me.TextBoxStartCurves.MaxLength = 2
        Me.TextBoxStartCurves.Name = "TextBoxStartCurves"
        Me.TextBoxStartCurves.Size = New System.Drawing.Size(22, 20)
        Me.TextBoxStartCurves.TabIndex = 18
        Me.TextBoxStartCurves.Text = "1"
        Me.TextBoxStartCurves.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxEndFFT
        '
        Me.TextBoxEndFFT.Location = New System.Drawing.Point(107, 24)
        Me.TextBoxEndFFT.MaxLength = 3
        Me.TextBoxEndFFT.Name = "TextBoxEndFFT"
        Me.TextBoxEndFFT.Size = New System.Drawing.Size(25, 20)
        Me.TextBoxEndFFT.TabIndex = 17
        Me.TextBoxEndFFT.Text = "100"
        Me.TextBoxEndFFT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxEndCurves
        '
        Me.TextBoxEndCurves.Location = New System.Drawing.Point(107, 55)
        Me.TextBoxEndCurves.Name = "TextBoxEndCurves"
        Me.TextBoxEndCurves.Size = New System.Drawing.Size(25, 20)
        Me.TextBoxEndCurves.TabIndex = 19
        Me.TextBoxEndCurves.Text = "100"
        Me.TextBoxEndCurves.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CheckBoxCalDate
        '
        Me.CheckBoxCalDate.AutoSize = True
        Me.CheckBoxCalDate.Location = New System.Drawing.Point(340, 166)
        Me.CheckBoxCalDate.Name = "CheckBoxCalDate"
        Me.CheckBoxCalDate.Size = New System.Drawing.Size(276, 17)
        Me.CheckBoxCalDate.TabIndex = 22
        Me.CheckBoxCalDate.Text = "Include Last Calibration Date on Reports (if available)"
        '
        'CheckBoxPeaks
        '
        Me.CheckBoxPeaks.AutoSize = True
        Me.CheckBoxPeaks.Location = New System.Drawing.Point(340, 206)
        Me.CheckBoxPeaks.Name = "CheckBoxPeaks"
        Me.CheckBoxPeaks.Size = New System.Drawing.Size(352, 17)
        Me.CheckBoxPeaks.TabIndex = 23
        Me.CheckBoxPeaks.Text = "Include Peak Displacement and Acceleration on Wave Form Reports"
        '
        'PreferencesTab
        '
        Me.PreferencesTab.Controls.Add(Me.General)
        Me.PreferencesTab.Controls.Add(Me.Communications)
        Me.PreferencesTab.Controls.Add(Me.Headings)
        Me.PreferencesTab.Controls.Add(Me.VFCurves)
        Me.PreferencesTab.Controls.Add(Me.RemoteAccess)
        Me.PreferencesTab.Controls.Add(Me.Colors)
        Me.PreferencesTab.Controls.Add(Me.Summary)
        Me.PreferencesTab.Controls.Add(Me.Logo)
        Me.PreferencesTab.Controls.Add(Me.Gains)
        Me.PreferencesTab.Controls.Add(Me.AlphaBlast)
        Me.PreferencesTab.Controls.Add(Me.Advanced)
        Me.PreferencesTab.Location = New System.Drawing.Point(12, 12)
        Me.PreferencesTab.Multiline = True
        Me.PreferencesTab.Name = "PreferencesTab"
        Me.PreferencesTab.SelectedIndex = 0
        Me.PreferencesTab.Size = New System.Drawing.Size(722, 483)
        Me.PreferencesTab.TabIndex = 0
        '
        'Headings
        '
        Me.Headings.Controls.Add(Me.ButtonCopyHeadings)
        Me.Headings.Controls.Add(Me.ButtonSaveHeadings)
        Me.Headings.Controls.Add(Me.ButtonConvertHeadings)
        Me.Headings.Controls.Add(Me.ButtonCreateHeadingXML)
        Me.Headings.Controls.Add(Me.ButtonFindHeadingXML)
        Me.Headings.Controls.Add(Me.TextBoxHeadings)
        Me.Headings.Controls.Add(Me.Label13)
        Me.Headings.Controls.Add(Me.Label12)
        Me.Headings.Controls.Add(Me.HeadingDataGridView)
        Me.Headings.Location = New System.Drawing.Point(4, 40)
        Me.Headings.Name = "Headings"
        Me.Headings.Size = New System.Drawing.Size(714, 439)
        Me.Headings.TabIndex = 12
        Me.Headings.Text = "Headings"
        Me.Headings.UseVisualStyleBackColor = True
        '
        'ButtonCopyHeadings
        '
        Me.ButtonCopyHeadings.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonCopyHeadings.Image = CType(resources.GetObject("ButtonCopyHeadings.Image"), System.Drawing.Image)
        Me.ButtonCopyHeadings.Location = New System.Drawing.Point(635, 9)
        Me.ButtonCopyHeadings.Name = "ButtonCopyHeadings"
        Me.ButtonCopyHeadings.Size = New System.Drawing.Size(73, 55)
        Me.ButtonCopyHeadings.TabIndex = 19
        Me.ButtonCopyHeadings.Text = "Copy"
        Me.ButtonCopyHeadings.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonCopyHeadings.UseVisualStyleBackColor = True
        '
        'ButtonSaveHeadings
        '
        Me.ButtonSaveHeadings.AutoSize = True
        Me.ButtonSaveHeadings.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonSaveHeadings.Image = CType(resources.GetObject("ButtonSaveHeadings.Image"), System.Drawing.Image)
        Me.ButtonSaveHeadings.Location = New System.Drawing.Point(556, 79)
        Me.ButtonSaveHeadings.Name = "ButtonSaveHeadings"
        Me.ButtonSaveHeadings.Size = New System.Drawing.Size(87, 55)
        Me.ButtonSaveHeadings.TabIndex = 18
        Me.ButtonSaveHeadings.Text = "Save Changes"
        Me.ButtonSaveHeadings.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonSaveHeadings.UseVisualStyleBackColor = True
        '
        'ButtonConvertHeadings
        '
        Me.ButtonConvertHeadings.Location = New System.Drawing.Point(556, 385)
        Me.ButtonConvertHeadings.Name = "ButtonConvertHeadings"
        Me.ButtonConvertHeadings.Size = New System.Drawing.Size(128, 44)
        Me.ButtonConvertHeadings.TabIndex = 17
        Me.ButtonConvertHeadings.Text = "Convert V9.X Headings Database"
        Me.ButtonConvertHeadings.UseVisualStyleBackColor = True
        '
        'ButtonCreateHeadingXML
        '
        Me.ButtonCreateHeadingXML.AutoSize = True
        Me.ButtonCreateHeadingXML.Image = CType(resources.GetObject("ButtonCreateHeadingXML.Image"), System.Drawing.Image)
        Me.ButtonCreateHeadingXML.Location = New System.Drawing.Point(556, 9)
        Me.ButtonCreateHeadingXML.Name = "ButtonCreateHeadingXML"
        Me.ButtonCreateHeadingXML.Size = New System.Drawing.Size(73, 55)
        Me.ButtonCreateHeadingXML.TabIndex = 16
        Me.ButtonCreateHeadingXML.Text = "Create New"
        Me.ButtonCreateHeadingXML.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonCreateHeadingXML.UseVisualStyleBackColor = True
        '
        'ButtonFindHeadingXML
        '
        Me.ButtonFindHeadingXML.AutoSize = True
        Me.ButtonFindHeadingXML.Image = CType(resources.GetObject("ButtonFindHeadingXML.Image"), System.Drawing.Image)
        Me.ButtonFindHeadingXML.Location = New System.Drawing.Point(474, 9)
        Me.ButtonFindHeadingXML.Name = "ButtonFindHeadingXML"
        Me.ButtonFindHeadingXML.Size = New System.Drawing.Size(76, 55)
        Me.ButtonFindHeadingXML.TabIndex = 15
        Me.ButtonFindHeadingXML.Text = "Find Existing"
        Me.ButtonFindHeadingXML.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonFindHeadingXML.UseVisualStyleBackColor = True
        '
        'TextBoxHeadings
        '
        Me.TextBoxHeadings.Location = New System.Drawing.Point(87, 44)
        Me.TextBoxHeadings.Name = "TextBoxHeadings"
        Me.TextBoxHeadings.ReadOnly = True
        Me.TextBoxHeadings.Size = New System.Drawing.Size(381, 20)
        Me.TextBoxHeadings.TabIndex = 14
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(14, 47)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(67, 13)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "File Location"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(556, 146)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(152, 185)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = resources.GetString("Label12.Text")
        '
        'HeadingDataGridView
        '
        Me.HeadingDataGridView.AutoGenerateColumns = False
        Me.HeadingDataGridView.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.HeadingDataGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.HeadingDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.HeadingDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCode, Me.DataGridViewHeading, Me.SN})
        Me.HeadingDataGridView.DataSource = Me.HeadingBindingSource
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.HeadingDataGridView.DefaultCellStyle = DataGridViewCellStyle16
        Me.HeadingDataGridView.Location = New System.Drawing.Point(16, 70)
        Me.HeadingDataGridView.Name = "HeadingDataGridView"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.HeadingDataGridView.RowHeadersDefaultCellStyle = DataGridViewCellStyle23
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.HeadingDataGridView.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.HeadingDataGridView.Size = New System.Drawing.Size(534, 361)
        Me.HeadingDataGridView.TabIndex = 0
        '
        'DataGridViewCode
        '
        Me.DataGridViewCode.DataPropertyName = "Code"
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCode.DefaultCellStyle = DataGridViewCellStyle22
        Me.DataGridViewCode.HeaderText = "Code"
        Me.DataGridViewCode.MaxInputLength = 25
        Me.DataGridViewCode.Name = "DataGridViewCode"
        '
        'DataGridViewHeading
        '
        Me.DataGridViewHeading.DataPropertyName = "Heading"
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewHeading.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewHeading.HeaderText = "Heading"
        Me.DataGridViewHeading.MaxInputLength = 300
        Me.DataGridViewHeading.Name = "DataGridViewHeading"
        Me.DataGridViewHeading.Width = 300
        '
        'SN
        '
        Me.SN.DataPropertyName = "SN"
        Me.SN.HeaderText = "SN"
        Me.SN.Name = "SN"
        Me.SN.Width = 50
        '
        'HeadingBindingSource
        '
        Me.HeadingBindingSource.DataMember = "Headings"
        Me.HeadingBindingSource.DataSource = Me.Heading
        '
        'Heading
        '
        Me.Heading.DataSetName = "Heading"
        Me.Heading.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'VFCurves
        '
        Me.VFCurves.Controls.Add(Me.CurvesDataGridView)
        Me.VFCurves.Controls.Add(Me.ButtonSet1Data)
        Me.VFCurves.Controls.Add(Me.ButtonSet2Data)
        Me.VFCurves.Controls.Add(Me.ButtonSet3Data)
        Me.VFCurves.Controls.Add(Me.PictureBoxCurves)
        Me.VFCurves.Controls.Add(Me.ButtonRestoreCurves)
        Me.VFCurves.Controls.Add(Me.ButtonSaveCurves)
        Me.VFCurves.Controls.Add(Me.ButtonConvertCurves)
        Me.VFCurves.Location = New System.Drawing.Point(4, 40)
        Me.VFCurves.Name = "VFCurves"
        Me.VFCurves.Size = New System.Drawing.Size(714, 439)
        Me.VFCurves.TabIndex = 13
        Me.VFCurves.Text = "Velocity/Frequency Curves"
        Me.VFCurves.UseVisualStyleBackColor = True
        '
        'CurvesDataGridView
        '
        Me.CurvesDataGridView.AutoGenerateColumns = False
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CurvesDataGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.CurvesDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CurvesDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6})
        Me.CurvesDataGridView.DataSource = Me.CurvesBindingSource
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.CurvesDataGridView.DefaultCellStyle = DataGridViewCellStyle10
        Me.CurvesDataGridView.Location = New System.Drawing.Point(16, 59)
        Me.CurvesDataGridView.Name = "CurvesDataGridView"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CurvesDataGridView.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.CurvesDataGridView.Size = New System.Drawing.Size(530, 370)
        Me.CurvesDataGridView.TabIndex = 27
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Index"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Index"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Criteria"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Criteria"
        Me.DataGridViewTextBoxColumn2.MaxInputLength = 40
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 64
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Title"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Title"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 52
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "StartHz"
        Me.DataGridViewTextBoxColumn4.HeaderText = "StartHz"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 50
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "EndHz"
        Me.DataGridViewTextBoxColumn5.HeaderText = "EndHz"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Width = 50
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "Units"
        Me.DataGridViewTextBoxColumn6.HeaderText = "Units"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Visible = False
        '
        'CurvesBindingSource
        '
        Me.CurvesBindingSource.DataMember = "Titles"
        Me.CurvesBindingSource.DataSource = Me.Curves1
        '
        'Curves1
        '
        Me.Curves1.DataSetName = "Curves"
        Me.Curves1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ButtonSet1Data
        '
        Me.ButtonSet1Data.Location = New System.Drawing.Point(617, 120)
        Me.ButtonSet1Data.Name = "ButtonSet1Data"
        Me.ButtonSet1Data.Size = New System.Drawing.Size(75, 39)
        Me.ButtonSet1Data.TabIndex = 23
        Me.ButtonSet1Data.Text = "View/Edit Set 1 Data"
        '
        'ButtonSet2Data
        '
        Me.ButtonSet2Data.Location = New System.Drawing.Point(617, 165)
        Me.ButtonSet2Data.Name = "ButtonSet2Data"
        Me.ButtonSet2Data.Size = New System.Drawing.Size(75, 39)
        Me.ButtonSet2Data.TabIndex = 24
        Me.ButtonSet2Data.Text = "View/Edit Set 2 Data"
        '
        'ButtonSet3Data
        '
        Me.ButtonSet3Data.Location = New System.Drawing.Point(617, 210)
        Me.ButtonSet3Data.Name = "ButtonSet3Data"
        Me.ButtonSet3Data.Size = New System.Drawing.Size(75, 39)
        Me.ButtonSet3Data.TabIndex = 25
        Me.ButtonSet3Data.Text = "View/Edit Set 3 Data"
        '
        'PictureBoxCurves
        '
        Me.PictureBoxCurves.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBoxCurves.Location = New System.Drawing.Point(560, 271)
        Me.PictureBoxCurves.Name = "PictureBoxCurves"
        Me.PictureBoxCurves.Size = New System.Drawing.Size(132, 124)
        Me.PictureBoxCurves.TabIndex = 26
        Me.PictureBoxCurves.TabStop = False
        '
        'ButtonRestoreCurves
        '
        Me.ButtonRestoreCurves.Location = New System.Drawing.Point(167, 9)
        Me.ButtonRestoreCurves.Name = "ButtonRestoreCurves"
        Me.ButtonRestoreCurves.Size = New System.Drawing.Size(128, 44)
        Me.ButtonRestoreCurves.TabIndex = 21
        Me.ButtonRestoreCurves.Text = "Restore Default Curves XML File"
        Me.ButtonRestoreCurves.UseVisualStyleBackColor = True
        '
        'ButtonSaveCurves
        '
        Me.ButtonSaveCurves.AutoSize = True
        Me.ButtonSaveCurves.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonSaveCurves.Image = CType(resources.GetObject("ButtonSaveCurves.Image"), System.Drawing.Image)
        Me.ButtonSaveCurves.Location = New System.Drawing.Point(605, 59)
        Me.ButtonSaveCurves.Name = "ButtonSaveCurves"
        Me.ButtonSaveCurves.Size = New System.Drawing.Size(87, 55)
        Me.ButtonSaveCurves.TabIndex = 19
        Me.ButtonSaveCurves.Text = "Save Changes"
        Me.ButtonSaveCurves.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonSaveCurves.UseVisualStyleBackColor = True
        '
        'ButtonConvertCurves
        '
        Me.ButtonConvertCurves.Location = New System.Drawing.Point(16, 9)
        Me.ButtonConvertCurves.Name = "ButtonConvertCurves"
        Me.ButtonConvertCurves.Size = New System.Drawing.Size(128, 44)
        Me.ButtonConvertCurves.TabIndex = 18
        Me.ButtonConvertCurves.Text = "Convert V9.X Curves Database"
        Me.ButtonConvertCurves.UseVisualStyleBackColor = True
        '
        'RemoteAccess
        '
        Me.RemoteAccess.Controls.Add(Me.ButtonCopyRemote)
        Me.RemoteAccess.Controls.Add(Me.TextBoxModemString)
        Me.RemoteAccess.Controls.Add(Me.Label17)
        Me.RemoteAccess.Controls.Add(Me.ButtonConvertRemote)
        Me.RemoteAccess.Controls.Add(Me.ButtonSaveRemote)
        Me.RemoteAccess.Controls.Add(Me.ButtonCreateRemote)
        Me.RemoteAccess.Controls.Add(Me.ButtonFindRemote)
        Me.RemoteAccess.Controls.Add(Me.TextBoxRemote)
        Me.RemoteAccess.Controls.Add(Me.Label16)
        Me.RemoteAccess.Controls.Add(Me.RemoteDataDataGridView)
        Me.RemoteAccess.Location = New System.Drawing.Point(4, 40)
        Me.RemoteAccess.Name = "RemoteAccess"
        Me.RemoteAccess.Size = New System.Drawing.Size(714, 439)
        Me.RemoteAccess.TabIndex = 14
        Me.RemoteAccess.Text = "Remote Access"
        Me.RemoteAccess.UseVisualStyleBackColor = True
        '
        'ButtonCopyRemote
        '
        Me.ButtonCopyRemote.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonCopyRemote.Image = CType(resources.GetObject("ButtonCopyRemote.Image"), System.Drawing.Image)
        Me.ButtonCopyRemote.Location = New System.Drawing.Point(613, 9)
        Me.ButtonCopyRemote.Name = "ButtonCopyRemote"
        Me.ButtonCopyRemote.Size = New System.Drawing.Size(73, 55)
        Me.ButtonCopyRemote.TabIndex = 26
        Me.ButtonCopyRemote.Text = "Copy"
        Me.ButtonCopyRemote.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonCopyRemote.UseVisualStyleBackColor = True
        '
        'TextBoxModemString
        '
        Me.TextBoxModemString.Location = New System.Drawing.Point(90, 12)
        Me.TextBoxModemString.Name = "TextBoxModemString"
        Me.TextBoxModemString.Size = New System.Drawing.Size(182, 20)
        Me.TextBoxModemString.TabIndex = 25
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(17, 15)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(72, 13)
        Me.Label17.TabIndex = 24
        Me.Label17.Text = "Modem String"
        '
        'ButtonConvertRemote
        '
        Me.ButtonConvertRemote.Location = New System.Drawing.Point(613, 130)
        Me.ButtonConvertRemote.Name = "ButtonConvertRemote"
        Me.ButtonConvertRemote.Size = New System.Drawing.Size(87, 67)
        Me.ButtonConvertRemote.TabIndex = 23
        Me.ButtonConvertRemote.Text = "Convert V9.X Phone Numbers Database"
        Me.ButtonConvertRemote.UseVisualStyleBackColor = True
        '
        'ButtonSaveRemote
        '
        Me.ButtonSaveRemote.AutoSize = True
        Me.ButtonSaveRemote.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonSaveRemote.Image = CType(resources.GetObject("ButtonSaveRemote.Image"), System.Drawing.Image)
        Me.ButtonSaveRemote.Location = New System.Drawing.Point(613, 69)
        Me.ButtonSaveRemote.Name = "ButtonSaveRemote"
        Me.ButtonSaveRemote.Size = New System.Drawing.Size(87, 55)
        Me.ButtonSaveRemote.TabIndex = 22
        Me.ButtonSaveRemote.Text = "Save Changes"
        Me.ButtonSaveRemote.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonSaveRemote.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonSaveRemote.UseVisualStyleBackColor = True
        '
        'ButtonCreateRemote
        '
        Me.ButtonCreateRemote.AutoSize = True
        Me.ButtonCreateRemote.Image = CType(resources.GetObject("ButtonCreateRemote.Image"), System.Drawing.Image)
        Me.ButtonCreateRemote.Location = New System.Drawing.Point(534, 9)
        Me.ButtonCreateRemote.Name = "ButtonCreateRemote"
        Me.ButtonCreateRemote.Size = New System.Drawing.Size(73, 55)
        Me.ButtonCreateRemote.TabIndex = 20
        Me.ButtonCreateRemote.Text = "Create New"
        Me.ButtonCreateRemote.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonCreateRemote.UseVisualStyleBackColor = True
        '
        'ButtonFindRemote
        '
        Me.ButtonFindRemote.AutoSize = True
        Me.ButtonFindRemote.Image = CType(resources.GetObject("ButtonFindRemote.Image"), System.Drawing.Image)
        Me.ButtonFindRemote.Location = New System.Drawing.Point(452, 8)
        Me.ButtonFindRemote.Name = "ButtonFindRemote"
        Me.ButtonFindRemote.Size = New System.Drawing.Size(76, 55)
        Me.ButtonFindRemote.TabIndex = 19
        Me.ButtonFindRemote.Text = "Find Existing"
        Me.ButtonFindRemote.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonFindRemote.UseVisualStyleBackColor = True
        '
        'TextBoxRemote
        '
        Me.TextBoxRemote.Location = New System.Drawing.Point(85, 40)
        Me.TextBoxRemote.Name = "TextBoxRemote"
        Me.TextBoxRemote.ReadOnly = True
        Me.TextBoxRemote.Size = New System.Drawing.Size(361, 20)
        Me.TextBoxRemote.TabIndex = 18
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(17, 43)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(67, 13)
        Me.Label16.TabIndex = 17
        Me.Label16.Text = "File Location"
        '
        'RemoteDataDataGridView
        '
        Me.RemoteDataDataGridView.AutoGenerateColumns = False
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RemoteDataDataGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.RemoteDataDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.RemoteDataDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn16})
        Me.RemoteDataDataGridView.DataSource = Me.RemoteDataBindingSource
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.RemoteDataDataGridView.DefaultCellStyle = DataGridViewCellStyle14
        Me.RemoteDataDataGridView.Location = New System.Drawing.Point(18, 69)
        Me.RemoteDataDataGridView.Name = "RemoteDataDataGridView"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RemoteDataDataGridView.RowHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.RemoteDataDataGridView.Size = New System.Drawing.Size(589, 362)
        Me.RemoteDataDataGridView.TabIndex = 0
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "Code"
        Me.DataGridViewTextBoxColumn13.HeaderText = "Code"
        Me.DataGridViewTextBoxColumn13.MaxInputLength = 40
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.Width = 57
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "Number"
        Me.DataGridViewTextBoxColumn14.HeaderText = "Number/IP"
        Me.DataGridViewTextBoxColumn14.MaxInputLength = 25
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.Width = 84
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "Port"
        Me.DataGridViewTextBoxColumn15.HeaderText = "Port"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.Width = 51
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "Baud"
        Me.DataGridViewTextBoxColumn17.HeaderText = "Baud"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.Width = 57
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "FileCode"
        Me.DataGridViewTextBoxColumn16.HeaderText = "File Code"
        Me.DataGridViewTextBoxColumn16.MaxInputLength = 40
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.Width = 76
        '
        'RemoteDataBindingSource
        '
        Me.RemoteDataBindingSource.DataMember = "RemoteData"
        Me.RemoteDataBindingSource.DataSource = Me.Remote
        '
        'Remote
        '
        Me.Remote.DataSetName = "Remote"
        Me.Remote.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Advanced
        '
        Me.Advanced.AutoScroll = True
        Me.Advanced.Controls.Add(Me.Label32)
        Me.Advanced.Controls.Add(Me.ButtonSaveAdvanced)
        Me.Advanced.Controls.Add(Me.GroupBox4)
        Me.Advanced.Controls.Add(Me.GroupBox3)
        Me.Advanced.Controls.Add(Me.GroupBox2)
        Me.Advanced.Controls.Add(Me.GroupBox1)
        Me.Advanced.Controls.Add(Me.TextBoxSN)
        Me.Advanced.Controls.Add(Me.Label19)
        Me.Advanced.Controls.Add(Me.BindingNavigator1)
        Me.Advanced.Location = New System.Drawing.Point(4, 40)
        Me.Advanced.Name = "Advanced"
        Me.Advanced.Size = New System.Drawing.Size(714, 439)
        Me.Advanced.TabIndex = 15
        Me.Advanced.Text = "Advanced"
        Me.Advanced.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(149, 303)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(498, 104)
        Me.Label32.TabIndex = 22
        Me.Label32.Text = resources.GetString("Label32.Text")
        '
        'ButtonSaveAdvanced
        '
        Me.ButtonSaveAdvanced.AutoSize = True
        Me.ButtonSaveAdvanced.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonSaveAdvanced.Image = CType(resources.GetObject("ButtonSaveAdvanced.Image"), System.Drawing.Image)
        Me.ButtonSaveAdvanced.Location = New System.Drawing.Point(33, 303)
        Me.ButtonSaveAdvanced.Name = "ButtonSaveAdvanced"
        Me.ButtonSaveAdvanced.Size = New System.Drawing.Size(87, 55)
        Me.ButtonSaveAdvanced.TabIndex = 21
        Me.ButtonSaveAdvanced.Text = "Write Changes"
        Me.ButtonSaveAdvanced.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonSaveAdvanced.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TextBoxUnits4)
        Me.GroupBox4.Controls.Add(Me.Label29)
        Me.GroupBox4.Controls.Add(Me.TextBoxRange4)
        Me.GroupBox4.Controls.Add(Me.Label30)
        Me.GroupBox4.Controls.Add(Me.TextBoxName4)
        Me.GroupBox4.Controls.Add(Me.Label31)
        Me.GroupBox4.Controls.Add(Me.CheckBox4)
        Me.GroupBox4.Location = New System.Drawing.Point(513, 87)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(135, 173)
        Me.GroupBox4.TabIndex = 6
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Channel 4 (Transverse)"
        '
        'TextBoxUnits4
        '
        Me.TextBoxUnits4.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecordsBindingSource, "Units4", True))
        Me.TextBoxUnits4.Location = New System.Drawing.Point(53, 124)
        Me.TextBoxUnits4.Name = "TextBoxUnits4"
        Me.TextBoxUnits4.Size = New System.Drawing.Size(56, 20)
        Me.TextBoxUnits4.TabIndex = 6
        '
        'RecordsBindingSource
        '
        Me.RecordsBindingSource.DataMember = "Records"
        Me.RecordsBindingSource.DataSource = Me.AdvancedDataSet
        '
        'AdvancedDataSet
        '
        Me.AdvancedDataSet.DataSetName = "AdvancedDataSet"
        Me.AdvancedDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(12, 127)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(31, 13)
        Me.Label29.TabIndex = 5
        Me.Label29.Text = "Units"
        '
        'TextBoxRange4
        '
        Me.TextBoxRange4.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecordsBindingSource, "Range4", True))
        Me.TextBoxRange4.Location = New System.Drawing.Point(53, 89)
        Me.TextBoxRange4.Name = "TextBoxRange4"
        Me.TextBoxRange4.Size = New System.Drawing.Size(56, 20)
        Me.TextBoxRange4.TabIndex = 4
        Me.TextBoxRange4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(12, 92)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(39, 13)
        Me.Label30.TabIndex = 3
        Me.Label30.Text = "Range"
        '
        'TextBoxName4
        '
        Me.TextBoxName4.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecordsBindingSource, "Name4", True))
        Me.TextBoxName4.Location = New System.Drawing.Point(53, 51)
        Me.TextBoxName4.Name = "TextBoxName4"
        Me.TextBoxName4.Size = New System.Drawing.Size(56, 20)
        Me.TextBoxName4.TabIndex = 2
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(12, 58)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(35, 13)
        Me.Label31.TabIndex = 1
        Me.Label31.Text = "Name"
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.RecordsBindingSource, "UseChannel4", True))
        Me.CheckBox4.Location = New System.Drawing.Point(15, 28)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(106, 17)
        Me.CheckBox4.TabIndex = 0
        Me.CheckBox4.Text = "Use this Channel"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TextBoxUnits3)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Controls.Add(Me.TextBoxRange3)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Controls.Add(Me.TextBoxName3)
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Controls.Add(Me.CheckBox3)
        Me.GroupBox3.Location = New System.Drawing.Point(353, 87)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(135, 173)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Channel 3 (Vertical)"
        '
        'TextBoxUnits3
        '
        Me.TextBoxUnits3.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecordsBindingSource, "Units3", True))
        Me.TextBoxUnits3.Location = New System.Drawing.Point(53, 124)
        Me.TextBoxUnits3.Name = "TextBoxUnits3"
        Me.TextBoxUnits3.Size = New System.Drawing.Size(56, 20)
        Me.TextBoxUnits3.TabIndex = 6
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(12, 127)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(31, 13)
        Me.Label26.TabIndex = 5
        Me.Label26.Text = "Units"
        '
        'TextBoxRange3
        '
        Me.TextBoxRange3.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecordsBindingSource, "Range3", True))
        Me.TextBoxRange3.Location = New System.Drawing.Point(53, 89)
        Me.TextBoxRange3.Name = "TextBoxRange3"
        Me.TextBoxRange3.Size = New System.Drawing.Size(56, 20)
        Me.TextBoxRange3.TabIndex = 4
        Me.TextBoxRange3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(12, 92)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(39, 13)
        Me.Label27.TabIndex = 3
        Me.Label27.Text = "Range"
        '
        'TextBoxName3
        '
        Me.TextBoxName3.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecordsBindingSource, "Name3", True))
        Me.TextBoxName3.Location = New System.Drawing.Point(53, 51)
        Me.TextBoxName3.Name = "TextBoxName3"
        Me.TextBoxName3.Size = New System.Drawing.Size(56, 20)
        Me.TextBoxName3.TabIndex = 2
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(12, 58)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(35, 13)
        Me.Label28.TabIndex = 1
        Me.Label28.Text = "Name"
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.RecordsBindingSource, "UseChannel3", True))
        Me.CheckBox3.Location = New System.Drawing.Point(15, 28)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(106, 17)
        Me.CheckBox3.TabIndex = 0
        Me.CheckBox3.Text = "Use this Channel"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextBoxUnits2)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.TextBoxRange2)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.TextBoxName2)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.CheckBox2)
        Me.GroupBox2.Location = New System.Drawing.Point(193, 87)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(135, 173)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Channel 2 (Radial)"
        '
        'TextBoxUnits2
        '
        Me.TextBoxUnits2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecordsBindingSource, "Units2", True))
        Me.TextBoxUnits2.Location = New System.Drawing.Point(53, 124)
        Me.TextBoxUnits2.Name = "TextBoxUnits2"
        Me.TextBoxUnits2.Size = New System.Drawing.Size(56, 20)
        Me.TextBoxUnits2.TabIndex = 6
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(12, 127)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(31, 13)
        Me.Label23.TabIndex = 5
        Me.Label23.Text = "Units"
        '
        'TextBoxRange2
        '
        Me.TextBoxRange2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecordsBindingSource, "Range2", True))
        Me.TextBoxRange2.Location = New System.Drawing.Point(53, 89)
        Me.TextBoxRange2.Name = "TextBoxRange2"
        Me.TextBoxRange2.Size = New System.Drawing.Size(56, 20)
        Me.TextBoxRange2.TabIndex = 4
        Me.TextBoxRange2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(12, 92)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(39, 13)
        Me.Label24.TabIndex = 3
        Me.Label24.Text = "Range"
        '
        'TextBoxName2
        '
        Me.TextBoxName2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecordsBindingSource, "Name2", True))
        Me.TextBoxName2.Location = New System.Drawing.Point(53, 51)
        Me.TextBoxName2.Name = "TextBoxName2"
        Me.TextBoxName2.Size = New System.Drawing.Size(56, 20)
        Me.TextBoxName2.TabIndex = 2
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(12, 58)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(35, 13)
        Me.Label25.TabIndex = 1
        Me.Label25.Text = "Name"
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.RecordsBindingSource, "UseChannel2", True))
        Me.CheckBox2.Location = New System.Drawing.Point(15, 28)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(106, 17)
        Me.CheckBox2.TabIndex = 0
        Me.CheckBox2.Text = "Use this Channel"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBoxUnits1)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.TextBoxRange1)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.TextBoxName1)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(33, 87)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(135, 173)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Channel 1 (Acoustic)"
        '
        'TextBoxUnits1
        '
        Me.TextBoxUnits1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecordsBindingSource, "Units1", True))
        Me.TextBoxUnits1.Location = New System.Drawing.Point(53, 124)
        Me.TextBoxUnits1.Name = "TextBoxUnits1"
        Me.TextBoxUnits1.Size = New System.Drawing.Size(56, 20)
        Me.TextBoxUnits1.TabIndex = 6
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(12, 127)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(31, 13)
        Me.Label22.TabIndex = 5
        Me.Label22.Text = "Units"
        '
        'TextBoxRange1
        '
        Me.TextBoxRange1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecordsBindingSource, "Range1", True))
        Me.TextBoxRange1.Location = New System.Drawing.Point(53, 89)
        Me.TextBoxRange1.Name = "TextBoxRange1"
        Me.TextBoxRange1.Size = New System.Drawing.Size(56, 20)
        Me.TextBoxRange1.TabIndex = 4
        Me.TextBoxRange1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(12, 92)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(39, 13)
        Me.Label21.TabIndex = 3
        Me.Label21.Text = "Range"
        '
        'TextBoxName1
        '
        Me.TextBoxName1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecordsBindingSource, "Name1", True))
        Me.TextBoxName1.Location = New System.Drawing.Point(53, 51)
        Me.TextBoxName1.Name = "TextBoxName1"
        Me.TextBoxName1.Size = New System.Drawing.Size(56, 20)
        Me.TextBoxName1.TabIndex = 2
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(12, 58)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(35, 13)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = "Name"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.RecordsBindingSource, "UseChannel1", True))
        Me.CheckBox1.Location = New System.Drawing.Point(15, 28)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(106, 17)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = "Use this Channel"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'TextBoxSN
        '
        Me.TextBoxSN.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecordsBindingSource, "SN", True))
        Me.TextBoxSN.Location = New System.Drawing.Point(109, 48)
        Me.TextBoxSN.Name = "TextBoxSN"
        Me.TextBoxSN.Size = New System.Drawing.Size(67, 20)
        Me.TextBoxSN.TabIndex = 2
        Me.TextBoxSN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(30, 51)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(73, 13)
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "Serial Number"
        '
        'BindingNavigator1
        '
        Me.BindingNavigator1.AddNewItem = Me.BindingNavigatorAddNewItem
        Me.BindingNavigator1.BindingSource = Me.RecordsBindingSource
        Me.BindingNavigator1.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigator1.DeleteItem = Me.BindingNavigatorDeleteItem
        Me.BindingNavigator1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.BindingNavigatorAddNewItem, Me.BindingNavigatorDeleteItem})
        Me.BindingNavigator1.Location = New System.Drawing.Point(0, 0)
        Me.BindingNavigator1.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BindingNavigator1.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BindingNavigator1.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BindingNavigator1.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BindingNavigator1.Name = "BindingNavigator1"
        Me.BindingNavigator1.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigator1.Size = New System.Drawing.Size(714, 25)
        Me.BindingNavigator1.TabIndex = 0
        Me.BindingNavigator1.Text = "BindingNavigator1"
        '
        'BindingNavigatorAddNewItem
        '
        Me.BindingNavigatorAddNewItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorAddNewItem.Image = CType(resources.GetObject("BindingNavigatorAddNewItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorAddNewItem.Name = "BindingNavigatorAddNewItem"
        Me.BindingNavigatorAddNewItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorAddNewItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorAddNewItem.Text = "Add new"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(36, 22)
        Me.BindingNavigatorCountItem.Text = "of {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Total number of items"
        '
        'BindingNavigatorDeleteItem
        '
        Me.BindingNavigatorDeleteItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorDeleteItem.Image = CType(resources.GetObject("BindingNavigatorDeleteItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorDeleteItem.Name = "BindingNavigatorDeleteItem"
        Me.BindingNavigatorDeleteItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorDeleteItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorDeleteItem.Text = "Delete"
        '
        'BindingNavigatorMoveFirstItem
        '
        Me.BindingNavigatorMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstItem.Image = CType(resources.GetObject("BindingNavigatorMoveFirstItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem"
        Me.BindingNavigatorMoveFirstItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveFirstItem.Text = "Move first"
        '
        'BindingNavigatorMovePreviousItem
        '
        Me.BindingNavigatorMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousItem.Image = CType(resources.GetObject("BindingNavigatorMovePreviousItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem"
        Me.BindingNavigatorMovePreviousItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMovePreviousItem.Text = "Move previous"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorPositionItem
        '
        Me.BindingNavigatorPositionItem.AccessibleName = "Position"
        Me.BindingNavigatorPositionItem.AutoSize = False
        Me.BindingNavigatorPositionItem.Name = "BindingNavigatorPositionItem"
        Me.BindingNavigatorPositionItem.Size = New System.Drawing.Size(50, 21)
        Me.BindingNavigatorPositionItem.Text = "0"
        Me.BindingNavigatorPositionItem.ToolTipText = "Current position"
        '
        'BindingNavigatorSeparator1
        '
        Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1"
        Me.BindingNavigatorSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorMoveNextItem
        '
        Me.BindingNavigatorMoveNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextItem.Image = CType(resources.GetObject("BindingNavigatorMoveNextItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem"
        Me.BindingNavigatorMoveNextItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveNextItem.Text = "Move next"
        '
        'BindingNavigatorMoveLastItem
        '
        Me.BindingNavigatorMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastItem.Image = CType(resources.GetObject("BindingNavigatorMoveLastItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
        Me.BindingNavigatorMoveLastItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveLastItem.Text = "Move last"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "C:\HelpandManualProjects\SDAV10\SDAV10.chm"
        '
        'Preferences
        '
        Me.ClientSize = New System.Drawing.Size(738, 495)
        Me.Controls.Add(Me.PreferencesTab)
        Me.HelpProvider1.SetHelpKeyword(Me, "100")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Preferences"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "Preferences"
        Me.Gains.ResumeLayout(False)
        Me.Gains.PerformLayout()
        CType(Me.GainsDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GainsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Gains1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AlphaBlast.ResumeLayout(False)
        Me.AlphaBlast.PerformLayout()
        Me.Logo.ResumeLayout(False)
        Me.Logo.PerformLayout()
        Me.GroupBoxLogo.ResumeLayout(False)
        Me.GroupBoxLogo.PerformLayout()
        CType(Me.PictureBoxLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Summary.ResumeLayout(False)
        Me.Summary.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Colors.ResumeLayout(False)
        Me.Colors.PerformLayout()
        CType(Me.PictureBoxColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Communications.ResumeLayout(False)
        Me.Communications.PerformLayout()
        Me.General.ResumeLayout(False)
        Me.General.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBoxSeisUnits.ResumeLayout(False)
        Me.GroupBoxSeisUnits.PerformLayout()
        Me.GroupBoxAcceleration.ResumeLayout(False)
        Me.GroupBoxAcceleration.PerformLayout()
        Me.GroupBoxShowAcoustic.ResumeLayout(False)
        Me.GroupBoxShowAcoustic.PerformLayout()
        Me.GroupBoxShowAlso.ResumeLayout(False)
        Me.GroupBoxShowAlso.PerformLayout()
        Me.GroupBoxFrequency.ResumeLayout(False)
        Me.GroupBoxFrequency.PerformLayout()
        Me.PreferencesTab.ResumeLayout(False)
        Me.Headings.ResumeLayout(False)
        Me.Headings.PerformLayout()
        CType(Me.HeadingDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HeadingBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Heading, System.ComponentModel.ISupportInitialize).EndInit()
        Me.VFCurves.ResumeLayout(False)
        Me.VFCurves.PerformLayout()
        CType(Me.CurvesDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CurvesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Curves1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxCurves, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RemoteAccess.ResumeLayout(False)
        Me.RemoteAccess.PerformLayout()
        CType(Me.RemoteDataDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RemoteDataBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Remote, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Advanced.ResumeLayout(False)
        Me.Advanced.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.RecordsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AdvancedDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        ' Mono's BindingSource binds its list (and can sort) only once its DataSet has ended init.
        Me.RecordsBindingSource.Sort = "SN"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator1.ResumeLayout(False)
        Me.BindingNavigator1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
