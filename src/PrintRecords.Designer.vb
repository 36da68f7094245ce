<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintRecords
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrintRecords))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonHeadings = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonPreview = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonPageSetup = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDropDownButtonMultiRecord = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem1x1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1x2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2x2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2x3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2x4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3x3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3x4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3x5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.HeadingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeismographSetupDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GraphInformationAndScalingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButtonImages = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItemBitmap = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemEmf = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemExif = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemGif = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemJpeg = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemPng = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemTiff = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemWmf = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.RichTextBoxHeadings = New System.Windows.Forms.RichTextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RadioButtonUseShown = New System.Windows.Forms.RadioButton()
        Me.RadioButtonUseStored = New System.Windows.Forms.RadioButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.WhatisFixedFFTScale = New System.Windows.Forms.Label()
        Me.TextBoxFixedFFTScale = New System.Windows.Forms.TextBox()
        Me.CheckBoxFFTScaleFixed = New System.Windows.Forms.CheckBox()
        Me.WhatisPowerSpectrum = New System.Windows.Forms.Label()
        Me.CheckBoxFFTPower = New System.Windows.Forms.CheckBox()
        Me.CheckBoxCurves = New System.Windows.Forms.CheckBox()
        Me.CheckBoxFFT = New System.Windows.Forms.CheckBox()
        Me.WhatCurves = New System.Windows.Forms.Label()
        Me.CheckBoxVS = New System.Windows.Forms.CheckBox()
        Me.CheckBoxTransverse = New System.Windows.Forms.CheckBox()
        Me.CheckBoxVertical = New System.Windows.Forms.CheckBox()
        Me.CheckBoxRadial = New System.Windows.Forms.CheckBox()
        Me.CheckBoxAcoustic = New System.Windows.Forms.CheckBox()
        Me.ListBoxCurves = New System.Windows.Forms.ListBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ListBoxBarTimeMarks = New System.Windows.Forms.ListBox()
        Me.RadioButtonTimeMarksManual = New System.Windows.Forms.RadioButton()
        Me.RadioButtonTimeMarksAuto = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckBoxBarVS = New System.Windows.Forms.CheckBox()
        Me.CheckBoxBarS = New System.Windows.Forms.CheckBox()
        Me.CheckBoxBarA = New System.Windows.Forms.CheckBox()
        Me.GroupBoxScaling = New System.Windows.Forms.GroupBox()
        Me.LabelSeis = New System.Windows.Forms.Label()
        Me.LabelAir = New System.Windows.Forms.Label()
        Me.TextBoxAirScale = New System.Windows.Forms.TextBox()
        Me.TextBoxSeisScale = New System.Windows.Forms.TextBox()
        Me.RadioButtonFixed = New System.Windows.Forms.RadioButton()
        Me.RadioButtonAutomatic = New System.Windows.Forms.RadioButton()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBoxScaling.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonHeadings, Me.ToolStripSeparator1, Me.ToolStripButtonPrint, Me.ToolStripButtonPreview, Me.ToolStripButtonPageSetup, Me.ToolStripDropDownButtonMultiRecord, Me.ToolStripSeparator9, Me.ToolStripDropDownButton1, Me.ToolStripSeparator3, Me.ToolStripDropDownButtonImages, Me.ToolStripSeparator11})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(771, 52)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButtonHeadings
        '
        Me.ToolStripButtonHeadings.Image = CType(resources.GetObject("ToolStripButtonHeadings.Image"), System.Drawing.Image)
        Me.ToolStripButtonHeadings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonHeadings.Margin = New System.Windows.Forms.Padding(0, 1, 5, 2)
        Me.ToolStripButtonHeadings.Name = "ToolStripButtonHeadings"
        Me.ToolStripButtonHeadings.Size = New System.Drawing.Size(140, 49)
        Me.ToolStripButtonHeadings.Text = "Access &Headings Database"
        Me.ToolStripButtonHeadings.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButtonHeadings.ToolTipText = "Access Headings Database" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Displays a form containin" & _
            "g user entries" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in the Headings database.  A heading can be" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "selected from the database for us" & _
            "e on the reports."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 52)
        '
        'ToolStripButtonPrint
        '
        Me.ToolStripButtonPrint.Image = CType(resources.GetObject("ToolStripButtonPrint.Image"), System.Drawing.Image)
        Me.ToolStripButtonPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonPrint.Margin = New System.Windows.Forms.Padding(0, 1, 5, 2)
        Me.ToolStripButtonPrint.Name = "ToolStripButtonPrint"
        Me.ToolStripButtonPrint.Size = New System.Drawing.Size(36, 49)
        Me.ToolStripButtonPrint.Text = "&Print"
        Me.ToolStripButtonPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButtonPrint.ToolTipText = "Print" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Prints the selected records using" & _
            " the specified options."
        '
        'ToolStripButtonPreview
        '
        Me.ToolStripButtonPreview.Image = CType(resources.GetObject("ToolStripButtonPreview.Image"), System.Drawing.Image)
        Me.ToolStripButtonPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonPreview.Margin = New System.Windows.Forms.Padding(0, 1, 5, 2)
        Me.ToolStripButtonPreview.Name = "ToolStripButtonPreview"
        Me.ToolStripButtonPreview.Size = New System.Drawing.Size(49, 49)
        Me.ToolStripButtonPreview.Text = "Pre&view"
        Me.ToolStripButtonPreview.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButtonPreview.ToolTipText = "Preview" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Previews the selected records us" & _
            "ing the specified options."
        '
        'ToolStripButtonPageSetup
        '
        Me.ToolStripButtonPageSetup.Image = CType(resources.GetObject("ToolStripButtonPageSetup.Image"), System.Drawing.Image)
        Me.ToolStripButtonPageSetup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonPageSetup.Margin = New System.Windows.Forms.Padding(0, 1, 5, 2)
        Me.ToolStripButtonPageSetup.Name = "ToolStripButtonPageSetup"
        Me.ToolStripButtonPageSetup.Size = New System.Drawing.Size(66, 49)
        Me.ToolStripButtonPageSetup.Text = "Pa&ge Setup"
        Me.ToolStripButtonPageSetup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButtonPageSetup.ToolTipText = "Page Setup" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Set margins, orientation, etc."
        '
        'ToolStripDropDownButtonMultiRecord
        '
        Me.ToolStripDropDownButtonMultiRecord.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1x1, Me.ToolStripMenuItem1x2, Me.ToolStripMenuItem2x2, Me.ToolStripMenuItem2x3, Me.ToolStripMenuItem2x4, Me.ToolStripMenuItem3x3, Me.ToolStripMenuItem3x4, Me.ToolStripMenuItem3x5})
        Me.ToolStripDropDownButtonMultiRecord.Image = CType(resources.GetObject("ToolStripDropDownButtonMultiRecord.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButtonMultiRecord.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButtonMultiRecord.Margin = New System.Windows.Forms.Padding(0, 1, 5, 2)
        Me.ToolStripDropDownButtonMultiRecord.Name = "ToolStripDropDownButtonMultiRecord"
        Me.ToolStripDropDownButtonMultiRecord.Size = New System.Drawing.Size(105, 49)
        Me.ToolStripDropDownButtonMultiRecord.Text = "&Records per Page"
        Me.ToolStripDropDownButtonMultiRecord.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripMenuItem1x1
        '
        Me.ToolStripMenuItem1x1.Name = "ToolStripMenuItem1x1"
        Me.ToolStripMenuItem1x1.Size = New System.Drawing.Size(109, 22)
        Me.ToolStripMenuItem1x1.Text = "1 x 1"
        '
        'ToolStripMenuItem1x2
        '
        Me.ToolStripMenuItem1x2.Name = "ToolStripMenuItem1x2"
        Me.ToolStripMenuItem1x2.Size = New System.Drawing.Size(109, 22)
        Me.ToolStripMenuItem1x2.Text = "1 x 2"
        '
        'ToolStripMenuItem2x2
        '
        Me.ToolStripMenuItem2x2.Name = "ToolStripMenuItem2x2"
        Me.ToolStripMenuItem2x2.Size = New System.Drawing.Size(109, 22)
        Me.ToolStripMenuItem2x2.Text = "2 x 2"
        '
        'ToolStripMenuItem2x3
        '
        Me.ToolStripMenuItem2x3.Name = "ToolStripMenuItem2x3"
        Me.ToolStripMenuItem2x3.Size = New System.Drawing.Size(109, 22)
        Me.ToolStripMenuItem2x3.Text = "2 x 3"
        '
        'ToolStripMenuItem2x4
        '
        Me.ToolStripMenuItem2x4.Name = "ToolStripMenuItem2x4"
        Me.ToolStripMenuItem2x4.Size = New System.Drawing.Size(109, 22)
        Me.ToolStripMenuItem2x4.Text = "2 x 4"
        '
        'ToolStripMenuItem3x3
        '
        Me.ToolStripMenuItem3x3.Name = "ToolStripMenuItem3x3"
        Me.ToolStripMenuItem3x3.Size = New System.Drawing.Size(109, 22)
        Me.ToolStripMenuItem3x3.Text = "3 x 3"
        '
        'ToolStripMenuItem3x4
        '
        Me.ToolStripMenuItem3x4.Name = "ToolStripMenuItem3x4"
        Me.ToolStripMenuItem3x4.Size = New System.Drawing.Size(109, 22)
        Me.ToolStripMenuItem3x4.Text = "3 x 4"
        '
        'ToolStripMenuItem3x5
        '
        Me.ToolStripMenuItem3x5.Name = "ToolStripMenuItem3x5"
        Me.ToolStripMenuItem3x5.Size = New System.Drawing.Size(109, 22)
        Me.ToolStripMenuItem3x5.Text = "3 x 5"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 52)
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HeadingToolStripMenuItem, Me.SeismographSetupDataToolStripMenuItem, Me.GraphInformationAndScalingToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Margin = New System.Windows.Forms.Padding(0, 1, 5, 2)
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(47, 49)
        Me.ToolStripDropDownButton1.Text = "&Fonts"
        Me.ToolStripDropDownButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripDropDownButton1.ToolTipText = "Fonts" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Set font properties for specifie" & _
            "d report sections."
        '
        'HeadingToolStripMenuItem
        '
        Me.HeadingToolStripMenuItem.Name = "HeadingToolStripMenuItem"
        Me.HeadingToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.HeadingToolStripMenuItem.Text = "Heading"
        '
        'SeismographSetupDataToolStripMenuItem
        '
        Me.SeismographSetupDataToolStripMenuItem.Name = "SeismographSetupDataToolStripMenuItem"
        Me.SeismographSetupDataToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.SeismographSetupDataToolStripMenuItem.Text = "Seismograph Setup Data"
        '
        'GraphInformationAndScalingToolStripMenuItem
        '
        Me.GraphInformationAndScalingToolStripMenuItem.Name = "GraphInformationAndScalingToolStripMenuItem"
        Me.GraphInformationAndScalingToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.GraphInformationAndScalingToolStripMenuItem.Text = "Graph Information and Scaling"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 52)
        '
        'ToolStripDropDownButtonImages
        '
        Me.ToolStripDropDownButtonImages.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemBitmap, Me.ToolStripMenuItemEmf, Me.ToolStripMenuItemExif, Me.ToolStripMenuItemGif, Me.ToolStripMenuItemJpeg, Me.ToolStripMenuItemPng, Me.ToolStripMenuItemTiff, Me.ToolStripMenuItemWmf})
        Me.ToolStripDropDownButtonImages.Image = CType(resources.GetObject("ToolStripDropDownButtonImages.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButtonImages.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButtonImages.Margin = New System.Windows.Forms.Padding(0, 1, 5, 2)
        Me.ToolStripDropDownButtonImages.Name = "ToolStripDropDownButtonImages"
        Me.ToolStripDropDownButtonImages.Size = New System.Drawing.Size(96, 49)
        Me.ToolStripDropDownButtonImages.Text = "Save as &Images"
        Me.ToolStripDropDownButtonImages.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripMenuItemBitmap
        '
        Me.ToolStripMenuItemBitmap.Name = "ToolStripMenuItemBitmap"
        Me.ToolStripMenuItemBitmap.Size = New System.Drawing.Size(281, 22)
        Me.ToolStripMenuItemBitmap.Text = "Bitmap (BMP)"
        '
        'ToolStripMenuItemEmf
        '
        Me.ToolStripMenuItemEmf.Name = "ToolStripMenuItemEmf"
        Me.ToolStripMenuItemEmf.Size = New System.Drawing.Size(281, 22)
        Me.ToolStripMenuItemEmf.Text = "Enhanced Metafile (EMF)"
        '
        'ToolStripMenuItemExif
        '
        Me.ToolStripMenuItemExif.Name = "ToolStripMenuItemExif"
        Me.ToolStripMenuItemExif.Size = New System.Drawing.Size(281, 22)
        Me.ToolStripMenuItemExif.Text = "Exchangeable Image File (EXIF)"
        '
        'ToolStripMenuItemGif
        '
        Me.ToolStripMenuItemGif.Name = "ToolStripMenuItemGif"
        Me.ToolStripMenuItemGif.Size = New System.Drawing.Size(281, 22)
        Me.ToolStripMenuItemGif.Text = "Graphics Interchange Format (GIF)"
        '
        'ToolStripMenuItemJpeg
        '
        Me.ToolStripMenuItemJpeg.Name = "ToolStripMenuItemJpeg"
        Me.ToolStripMenuItemJpeg.Size = New System.Drawing.Size(281, 22)
        Me.ToolStripMenuItemJpeg.Text = "Joint Photographics Expert Group (JPEG)"
        '
        'ToolStripMenuItemPng
        '
        Me.ToolStripMenuItemPng.Name = "ToolStripMenuItemPng"
        Me.ToolStripMenuItemPng.Size = New System.Drawing.Size(281, 22)
        Me.ToolStripMenuItemPng.Text = "Portable Network Graphics (PNG)"
        '
        'ToolStripMenuItemTiff
        '
        Me.ToolStripMenuItemTiff.Name = "ToolStripMenuItemTiff"
        Me.ToolStripMenuItemTiff.Size = New System.Drawing.Size(281, 22)
        Me.ToolStripMenuItemTiff.Text = "Tagged Image File Format (TIFF)"
        '
        'ToolStripMenuItemWmf
        '
        Me.ToolStripMenuItemWmf.Name = "ToolStripMenuItemWmf"
        Me.ToolStripMenuItemWmf.Size = New System.Drawing.Size(281, 22)
        Me.ToolStripMenuItemWmf.Text = "Windows Metafile (WMF)"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 52)
        '
        'RichTextBoxHeadings
        '
        Me.RichTextBoxHeadings.Location = New System.Drawing.Point(12, 142)
        Me.RichTextBoxHeadings.MaxLength = 500
        Me.RichTextBoxHeadings.Name = "RichTextBoxHeadings"
        Me.RichTextBoxHeadings.Size = New System.Drawing.Size(353, 257)
        Me.RichTextBoxHeadings.TabIndex = 12
        Me.RichTextBoxHeadings.Text = ""
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.RadioButtonUseShown)
        Me.Panel1.Controls.Add(Me.RadioButtonUseStored)
        Me.Panel1.Location = New System.Drawing.Point(12, 59)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(259, 76)
        Me.Panel1.TabIndex = 13
        '
        'RadioButtonUseShown
        '
        Me.RadioButtonUseShown.AutoSize = True
        Me.RadioButtonUseShown.Checked = True
        Me.RadioButtonUseShown.Location = New System.Drawing.Point(21, 56)
        Me.RadioButtonUseShown.Name = "RadioButtonUseShown"
        Me.RadioButtonUseShown.Size = New System.Drawing.Size(160, 17)
        Me.RadioButtonUseShown.TabIndex = 1
        Me.RadioButtonUseShown.TabStop = True
        Me.RadioButtonUseShown.Text = "Use Headings Shown Below"
        Me.RadioButtonUseShown.UseVisualStyleBackColor = True
        '
        'RadioButtonUseStored
        '
        Me.RadioButtonUseStored.AutoSize = True
        Me.RadioButtonUseStored.Location = New System.Drawing.Point(21, 17)
        Me.RadioButtonUseStored.Name = "RadioButtonUseStored"
        Me.RadioButtonUseStored.Size = New System.Drawing.Size(191, 17)
        Me.RadioButtonUseStored.TabIndex = 0
        Me.RadioButtonUseStored.Text = "Use Headings Stored with Records"
        Me.RadioButtonUseStored.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(384, 61)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(378, 265)
        Me.TabControl1.TabIndex = 14
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.WhatisFixedFFTScale)
        Me.TabPage1.Controls.Add(Me.TextBoxFixedFFTScale)
        Me.TabPage1.Controls.Add(Me.CheckBoxFFTScaleFixed)
        Me.TabPage1.Controls.Add(Me.WhatisPowerSpectrum)
        Me.TabPage1.Controls.Add(Me.CheckBoxFFTPower)
        Me.TabPage1.Controls.Add(Me.CheckBoxCurves)
        Me.TabPage1.Controls.Add(Me.CheckBoxFFT)
        Me.TabPage1.Controls.Add(Me.WhatCurves)
        Me.TabPage1.Controls.Add(Me.CheckBoxVS)
        Me.TabPage1.Controls.Add(Me.CheckBoxTransverse)
        Me.TabPage1.Controls.Add(Me.CheckBoxVertical)
        Me.TabPage1.Controls.Add(Me.CheckBoxRadial)
        Me.TabPage1.Controls.Add(Me.CheckBoxAcoustic)
        Me.TabPage1.Controls.Add(Me.ListBoxCurves)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(370, 239)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Waveform"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'WhatisFixedFFTScale
        '
        Me.WhatisFixedFFTScale.AutoSize = True
        Me.WhatisFixedFFTScale.ForeColor = System.Drawing.Color.Blue
        Me.WhatisFixedFFTScale.Location = New System.Drawing.Point(169, 66)
        Me.WhatisFixedFFTScale.Name = "WhatisFixedFFTScale"
        Me.WhatisFixedFFTScale.Size = New System.Drawing.Size(68, 13)
        Me.WhatisFixedFFTScale.TabIndex = 31
        Me.WhatisFixedFFTScale.Text = "What is this?"
        '
        'TextBoxFixedFFTScale
        '
        Me.TextBoxFixedFFTScale.Location = New System.Drawing.Point(127, 62)
        Me.TextBoxFixedFFTScale.Name = "TextBoxFixedFFTScale"
        Me.TextBoxFixedFFTScale.Size = New System.Drawing.Size(39, 20)
        Me.TextBoxFixedFFTScale.TabIndex = 30
        Me.TextBoxFixedFFTScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CheckBoxFFTScaleFixed
        '
        Me.CheckBoxFFTScaleFixed.AutoSize = True
        Me.CheckBoxFFTScaleFixed.Location = New System.Drawing.Point(47, 64)
        Me.CheckBoxFFTScaleFixed.Name = "CheckBoxFFTScaleFixed"
        Me.CheckBoxFFTScaleFixed.Size = New System.Drawing.Size(81, 17)
        Me.CheckBoxFFTScaleFixed.TabIndex = 29
        Me.CheckBoxFFTScaleFixed.Text = "Fixed Scale"
        Me.CheckBoxFFTScaleFixed.UseVisualStyleBackColor = True
        '
        'WhatisPowerSpectrum
        '
        Me.WhatisPowerSpectrum.AutoSize = True
        Me.WhatisPowerSpectrum.ForeColor = System.Drawing.Color.Blue
        Me.WhatisPowerSpectrum.Location = New System.Drawing.Point(151, 39)
        Me.WhatisPowerSpectrum.Name = "WhatisPowerSpectrum"
        Me.WhatisPowerSpectrum.Size = New System.Drawing.Size(68, 13)
        Me.WhatisPowerSpectrum.TabIndex = 27
        Me.WhatisPowerSpectrum.Text = "What is this?"
        '
        'CheckBoxFFTPower
        '
        Me.CheckBoxFFTPower.AutoSize = True
        Me.CheckBoxFFTPower.Location = New System.Drawing.Point(47, 39)
        Me.CheckBoxFFTPower.Name = "CheckBoxFFTPower"
        Me.CheckBoxFFTPower.Size = New System.Drawing.Size(104, 17)
        Me.CheckBoxFFTPower.TabIndex = 25
        Me.CheckBoxFFTPower.Text = "Power Spectrum"
        Me.CheckBoxFFTPower.UseVisualStyleBackColor = True
        '
        'CheckBoxCurves
        '
        Me.CheckBoxCurves.AutoSize = True
        Me.CheckBoxCurves.Location = New System.Drawing.Point(27, 102)
        Me.CheckBoxCurves.Name = "CheckBoxCurves"
        Me.CheckBoxCurves.Size = New System.Drawing.Size(138, 17)
        Me.CheckBoxCurves.TabIndex = 24
        Me.CheckBoxCurves.Text = "Include Curves Analysis"
        Me.CheckBoxCurves.UseVisualStyleBackColor = True
        '
        'CheckBoxFFT
        '
        Me.CheckBoxFFT.AutoSize = True
        Me.CheckBoxFFT.Location = New System.Drawing.Point(27, 16)
        Me.CheckBoxFFT.Name = "CheckBoxFFT"
        Me.CheckBoxFFT.Size = New System.Drawing.Size(124, 17)
        Me.CheckBoxFFT.TabIndex = 23
        Me.CheckBoxFFT.Text = "Include FFT Analysis"
        Me.CheckBoxFFT.UseVisualStyleBackColor = True
        '
        'WhatCurves
        '
        Me.WhatCurves.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WhatCurves.ForeColor = System.Drawing.Color.Blue
        Me.WhatCurves.Location = New System.Drawing.Point(225, 203)
        Me.WhatCurves.Name = "WhatCurves"
        Me.WhatCurves.Size = New System.Drawing.Size(102, 30)
        Me.WhatCurves.TabIndex = 22
        Me.WhatCurves.Text = "What if nothing" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "is shown here?"
        '
        'CheckBoxVS
        '
        Me.CheckBoxVS.AutoSize = True
        Me.CheckBoxVS.Location = New System.Drawing.Point(252, 108)
        Me.CheckBoxVS.Name = "CheckBoxVS"
        Me.CheckBoxVS.Size = New System.Drawing.Size(81, 17)
        Me.CheckBoxVS.TabIndex = 7
        Me.CheckBoxVS.Text = "Vector Sum"
        Me.CheckBoxVS.UseVisualStyleBackColor = True
        '
        'CheckBoxTransverse
        '
        Me.CheckBoxTransverse.AutoSize = True
        Me.CheckBoxTransverse.Checked = True
        Me.CheckBoxTransverse.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxTransverse.Location = New System.Drawing.Point(252, 85)
        Me.CheckBoxTransverse.Name = "CheckBoxTransverse"
        Me.CheckBoxTransverse.Size = New System.Drawing.Size(79, 17)
        Me.CheckBoxTransverse.TabIndex = 6
        Me.CheckBoxTransverse.Text = "Transverse"
        Me.CheckBoxTransverse.UseVisualStyleBackColor = True
        '
        'CheckBoxVertical
        '
        Me.CheckBoxVertical.AutoSize = True
        Me.CheckBoxVertical.Checked = True
        Me.CheckBoxVertical.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxVertical.Location = New System.Drawing.Point(252, 62)
        Me.CheckBoxVertical.Name = "CheckBoxVertical"
        Me.CheckBoxVertical.Size = New System.Drawing.Size(61, 17)
        Me.CheckBoxVertical.TabIndex = 5
        Me.CheckBoxVertical.Text = "Vertical"
        Me.CheckBoxVertical.UseVisualStyleBackColor = True
        '
        'CheckBoxRadial
        '
        Me.CheckBoxRadial.AutoSize = True
        Me.CheckBoxRadial.Checked = True
        Me.CheckBoxRadial.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxRadial.Location = New System.Drawing.Point(252, 39)
        Me.CheckBoxRadial.Name = "CheckBoxRadial"
        Me.CheckBoxRadial.Size = New System.Drawing.Size(56, 17)
        Me.CheckBoxRadial.TabIndex = 4
        Me.CheckBoxRadial.Text = "Radial"
        Me.CheckBoxRadial.UseVisualStyleBackColor = True
        '
        'CheckBoxAcoustic
        '
        Me.CheckBoxAcoustic.AutoSize = True
        Me.CheckBoxAcoustic.Checked = True
        Me.CheckBoxAcoustic.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAcoustic.Location = New System.Drawing.Point(252, 16)
        Me.CheckBoxAcoustic.Name = "CheckBoxAcoustic"
        Me.CheckBoxAcoustic.Size = New System.Drawing.Size(67, 17)
        Me.CheckBoxAcoustic.TabIndex = 3
        Me.CheckBoxAcoustic.Text = "Acoustic"
        Me.CheckBoxAcoustic.UseVisualStyleBackColor = True
        '
        'ListBoxCurves
        '
        Me.ListBoxCurves.FormattingEnabled = True
        Me.ListBoxCurves.Location = New System.Drawing.Point(27, 125)
        Me.ListBoxCurves.Name = "ListBoxCurves"
        Me.ListBoxCurves.Size = New System.Drawing.Size(192, 108)
        Me.ListBoxCurves.TabIndex = 2
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ListBoxBarTimeMarks)
        Me.TabPage2.Controls.Add(Me.RadioButtonTimeMarksManual)
        Me.TabPage2.Controls.Add(Me.RadioButtonTimeMarksAuto)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.CheckBoxBarVS)
        Me.TabPage2.Controls.Add(Me.CheckBoxBarS)
        Me.TabPage2.Controls.Add(Me.CheckBoxBarA)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(370, 239)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Bargraph"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ListBoxBarTimeMarks
        '
        Me.ListBoxBarTimeMarks.FormattingEnabled = True
        Me.ListBoxBarTimeMarks.Items.AddRange(New Object() {"1 Minute", "15 Minutes", "30 Minutes", "45 Minutes", "1 Hour", "2 Hours", "4 Hours", "6 Hours", "12 Hours", "1 Day", "1 Week"})
        Me.ListBoxBarTimeMarks.Location = New System.Drawing.Point(217, 84)
        Me.ListBoxBarTimeMarks.Name = "ListBoxBarTimeMarks"
        Me.ListBoxBarTimeMarks.Size = New System.Drawing.Size(92, 147)
        Me.ListBoxBarTimeMarks.TabIndex = 6
        '
        'RadioButtonTimeMarksManual
        '
        Me.RadioButtonTimeMarksManual.AutoSize = True
        Me.RadioButtonTimeMarksManual.Location = New System.Drawing.Point(194, 61)
        Me.RadioButtonTimeMarksManual.Name = "RadioButtonTimeMarksManual"
        Me.RadioButtonTimeMarksManual.Size = New System.Drawing.Size(60, 17)
        Me.RadioButtonTimeMarksManual.TabIndex = 5
        Me.RadioButtonTimeMarksManual.Text = "Manual"
        Me.RadioButtonTimeMarksManual.UseVisualStyleBackColor = True
        '
        'RadioButtonTimeMarksAuto
        '
        Me.RadioButtonTimeMarksAuto.AutoSize = True
        Me.RadioButtonTimeMarksAuto.Checked = True
        Me.RadioButtonTimeMarksAuto.Location = New System.Drawing.Point(194, 37)
        Me.RadioButtonTimeMarksAuto.Name = "RadioButtonTimeMarksAuto"
        Me.RadioButtonTimeMarksAuto.Size = New System.Drawing.Size(72, 17)
        Me.RadioButtonTimeMarksAuto.TabIndex = 4
        Me.RadioButtonTimeMarksAuto.TabStop = True
        Me.RadioButtonTimeMarksAuto.Text = "Automatic"
        Me.RadioButtonTimeMarksAuto.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(176, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Time Marks"
        '
        'CheckBoxBarVS
        '
        Me.CheckBoxBarVS.AutoSize = True
        Me.CheckBoxBarVS.Checked = True
        Me.CheckBoxBarVS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxBarVS.Location = New System.Drawing.Point(31, 110)
        Me.CheckBoxBarVS.Name = "CheckBoxBarVS"
        Me.CheckBoxBarVS.Size = New System.Drawing.Size(81, 17)
        Me.CheckBoxBarVS.TabIndex = 2
        Me.CheckBoxBarVS.Text = "Vector Sum"
        Me.CheckBoxBarVS.UseVisualStyleBackColor = True
        '
        'CheckBoxBarS
        '
        Me.CheckBoxBarS.AutoSize = True
        Me.CheckBoxBarS.Checked = True
        Me.CheckBoxBarS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxBarS.Location = New System.Drawing.Point(31, 72)
        Me.CheckBoxBarS.Name = "CheckBoxBarS"
        Me.CheckBoxBarS.Size = New System.Drawing.Size(62, 17)
        Me.CheckBoxBarS.TabIndex = 1
        Me.CheckBoxBarS.Text = "Seismic"
        Me.CheckBoxBarS.UseVisualStyleBackColor = True
        '
        'CheckBoxBarA
        '
        Me.CheckBoxBarA.AutoSize = True
        Me.CheckBoxBarA.Checked = True
        Me.CheckBoxBarA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxBarA.Location = New System.Drawing.Point(31, 34)
        Me.CheckBoxBarA.Name = "CheckBoxBarA"
        Me.CheckBoxBarA.Size = New System.Drawing.Size(67, 17)
        Me.CheckBoxBarA.TabIndex = 0
        Me.CheckBoxBarA.Text = "Acoustic"
        Me.CheckBoxBarA.UseVisualStyleBackColor = True
        '
        'GroupBoxScaling
        '
        Me.GroupBoxScaling.Controls.Add(Me.LabelSeis)
        Me.GroupBoxScaling.Controls.Add(Me.LabelAir)
        Me.GroupBoxScaling.Controls.Add(Me.TextBoxAirScale)
        Me.GroupBoxScaling.Controls.Add(Me.TextBoxSeisScale)
        Me.GroupBoxScaling.Controls.Add(Me.RadioButtonFixed)
        Me.GroupBoxScaling.Controls.Add(Me.RadioButtonAutomatic)
        Me.GroupBoxScaling.Location = New System.Drawing.Point(384, 338)
        Me.GroupBoxScaling.Name = "GroupBoxScaling"
        Me.GroupBoxScaling.Size = New System.Drawing.Size(374, 61)
        Me.GroupBoxScaling.TabIndex = 15
        Me.GroupBoxScaling.TabStop = False
        Me.GroupBoxScaling.Text = "Scaling"
        '
        'LabelSeis
        '
        Me.LabelSeis.AutoSize = True
        Me.LabelSeis.Location = New System.Drawing.Point(233, 29)
        Me.LabelSeis.Name = "LabelSeis"
        Me.LabelSeis.Size = New System.Drawing.Size(25, 13)
        Me.LabelSeis.TabIndex = 5
        Me.LabelSeis.Text = "in/s"
        '
        'LabelAir
        '
        Me.LabelAir.AutoSize = True
        Me.LabelAir.Location = New System.Drawing.Point(335, 29)
        Me.LabelAir.Name = "LabelAir"
        Me.LabelAir.Size = New System.Drawing.Size(20, 13)
        Me.LabelAir.TabIndex = 4
        Me.LabelAir.Text = "dB"
        '
        'TextBoxAirScale
        '
        Me.TextBoxAirScale.Location = New System.Drawing.Point(289, 26)
        Me.TextBoxAirScale.MaxLength = 5
        Me.TextBoxAirScale.Name = "TextBoxAirScale"
        Me.TextBoxAirScale.Size = New System.Drawing.Size(46, 20)
        Me.TextBoxAirScale.TabIndex = 3
        Me.TextBoxAirScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxSeisScale
        '
        Me.TextBoxSeisScale.Location = New System.Drawing.Point(185, 26)
        Me.TextBoxSeisScale.MaxLength = 5
        Me.TextBoxSeisScale.Name = "TextBoxSeisScale"
        Me.TextBoxSeisScale.Size = New System.Drawing.Size(46, 20)
        Me.TextBoxSeisScale.TabIndex = 2
        Me.TextBoxSeisScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RadioButtonFixed
        '
        Me.RadioButtonFixed.AutoSize = True
        Me.RadioButtonFixed.Location = New System.Drawing.Point(125, 27)
        Me.RadioButtonFixed.Name = "RadioButtonFixed"
        Me.RadioButtonFixed.Size = New System.Drawing.Size(50, 17)
        Me.RadioButtonFixed.TabIndex = 1
        Me.RadioButtonFixed.Text = "Fixed"
        Me.RadioButtonFixed.UseVisualStyleBackColor = True
        '
        'RadioButtonAutomatic
        '
        Me.RadioButtonAutomatic.AutoSize = True
        Me.RadioButtonAutomatic.Checked = True
        Me.RadioButtonAutomatic.Location = New System.Drawing.Point(16, 27)
        Me.RadioButtonAutomatic.Name = "RadioButtonAutomatic"
        Me.RadioButtonAutomatic.Size = New System.Drawing.Size(72, 17)
        Me.RadioButtonAutomatic.TabIndex = 0
        Me.RadioButtonAutomatic.TabStop = True
        Me.RadioButtonAutomatic.Text = "Automatic"
        Me.RadioButtonAutomatic.UseVisualStyleBackColor = True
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
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "C:\HelpandManualProjects\SDAV10\SDAV10.chm"
        '
        'PrintRecords
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(771, 408)
        Me.Controls.Add(Me.GroupBoxScaling)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.RichTextBoxHeadings)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.HelpProvider1.SetHelpKeyword(Me, "600")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "PrintRecords"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "Setup to Print Records"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBoxScaling.ResumeLayout(False)
        Me.GroupBoxScaling.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents RadioButtonUseShown As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonUseStored As System.Windows.Forms.RadioButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents HeadingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeismographSetupDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GraphInformationAndScalingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents CheckBoxVS As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxTransverse As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxVertical As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxRadial As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxAcoustic As System.Windows.Forms.CheckBox
    Friend WithEvents ListBoxCurves As System.Windows.Forms.ListBox
    Friend WithEvents GroupBoxScaling As System.Windows.Forms.GroupBox
    Friend WithEvents LabelSeis As System.Windows.Forms.Label
    Friend WithEvents LabelAir As System.Windows.Forms.Label
    Friend WithEvents TextBoxAirScale As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxSeisScale As System.Windows.Forms.TextBox
    Friend WithEvents RadioButtonFixed As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonAutomatic As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBoxBarVS As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxBarS As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxBarA As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButtonTimeMarksManual As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonTimeMarksAuto As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ListBoxBarTimeMarks As System.Windows.Forms.ListBox
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Public WithEvents RichTextBoxHeadings As System.Windows.Forms.RichTextBox
    Friend WithEvents ToolStripButtonPageSetup As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonHeadings As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents WhatCurves As System.Windows.Forms.Label
    Friend WithEvents ToolStripDropDownButtonImages As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItemBitmap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemJpeg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemEmf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemExif As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemGif As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemPng As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemTiff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemWmf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBoxFFTPower As System.Windows.Forms.CheckBox
    Friend WithEvents WhatisPowerSpectrum As System.Windows.Forms.Label
    Friend WithEvents WhatisFixedFFTScale As System.Windows.Forms.Label
    Friend WithEvents TextBoxFixedFFTScale As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxFFTScaleFixed As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripDropDownButtonMultiRecord As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItem1x2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2x2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2x3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2x4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3x3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3x4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3x5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1x1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Public WithEvents CheckBoxCurves As System.Windows.Forms.CheckBox
    Public WithEvents CheckBoxFFT As System.Windows.Forms.CheckBox
End Class
