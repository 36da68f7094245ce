<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dynamic_Simulation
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dynamic_Simulation))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonPreview = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonPageSetup = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonHeadings = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonAnimate = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDropDownButtonImages = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItemBitmap = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemEmf = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemExif = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemGif = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemJpeg = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemPng = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemTiff = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemWmf = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButtonSave = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PanelData = New System.Windows.Forms.Panel()
        Me.ButtonApply = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ColNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHoles = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NumericUpDownDecks = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownRows = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownHoles = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxDecks = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxRows = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelData.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownDecks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownRows, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownHoles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BackgroundWorker1
        '
        '
        'PageSetupDialog1
        '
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
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(281, 22)
        Me.ToolStripMenuItem1.Text = "Bitmap (BMP)"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(281, 22)
        Me.ToolStripMenuItem2.Text = "Enhanced Metafile (EMF)"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(281, 22)
        Me.ToolStripMenuItem3.Text = "Exchangeable Image File (EXIF)"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(281, 22)
        Me.ToolStripMenuItem4.Text = "Graphics Interchange Format (GIF)"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(281, 22)
        Me.ToolStripMenuItem5.Text = "Icon (ICON)"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(281, 22)
        Me.ToolStripMenuItem6.Text = "Joint Photographics Expert Group (JPEG)"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(281, 22)
        Me.ToolStripMenuItem7.Text = "Portable Network Graphics (PNG)"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(281, 22)
        Me.ToolStripMenuItem8.Text = "Tagged Image File Format (TIFF)"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(281, 22)
        Me.ToolStripMenuItem9.Text = "Windows Metafile (WMF)"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonPrint, Me.ToolStripButtonPreview, Me.ToolStripButtonPageSetup, Me.ToolStripButtonHeadings, Me.ToolStripSeparator2, Me.ToolStripButtonAnimate, Me.ToolStripDropDownButtonImages, Me.ToolStripButtonSave})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(814, 52)
        Me.ToolStrip1.TabIndex = 24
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
        'ToolStripButtonPageSetup
        '
        Me.ToolStripButtonPageSetup.Image = CType(resources.GetObject("ToolStripButtonPageSetup.Image"), System.Drawing.Image)
        Me.ToolStripButtonPageSetup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonPageSetup.Name = "ToolStripButtonPageSetup"
        Me.ToolStripButtonPageSetup.Size = New System.Drawing.Size(66, 49)
        Me.ToolStripButtonPageSetup.Text = "Page Setup"
        Me.ToolStripButtonPageSetup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 52)
        '
        'ToolStripButtonAnimate
        '
        Me.ToolStripButtonAnimate.Image = CType(resources.GetObject("ToolStripButtonAnimate.Image"), System.Drawing.Image)
        Me.ToolStripButtonAnimate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAnimate.Name = "ToolStripButtonAnimate"
        Me.ToolStripButtonAnimate.Size = New System.Drawing.Size(50, 49)
        Me.ToolStripButtonAnimate.Text = "Animate"
        Me.ToolStripButtonAnimate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripDropDownButtonImages
        '
        Me.ToolStripDropDownButtonImages.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemBitmap, Me.ToolStripMenuItemEmf, Me.ToolStripMenuItemExif, Me.ToolStripMenuItemGif, Me.ToolStripMenuItemJpeg, Me.ToolStripMenuItemPng, Me.ToolStripMenuItemTiff, Me.ToolStripMenuItemWmf})
        Me.ToolStripDropDownButtonImages.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripDropDownButtonImages.Image = CType(resources.GetObject("ToolStripDropDownButtonImages.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButtonImages.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButtonImages.Name = "ToolStripDropDownButtonImages"
        Me.ToolStripDropDownButtonImages.Size = New System.Drawing.Size(91, 49)
        Me.ToolStripDropDownButtonImages.Text = "Save as &Image"
        Me.ToolStripDropDownButtonImages.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripDropDownButtonImages.ToolTipText = "Save as Image" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Saves the current simulations and analysis as an image file."
        '
        'ToolStripMenuItemBitmap
        '
        Me.ToolStripMenuItemBitmap.Name = "ToolStripMenuItemBitmap"
        Me.ToolStripMenuItemBitmap.Size = New System.Drawing.Size(288, 22)
        Me.ToolStripMenuItemBitmap.Text = "Bitmap (BMP)"
        '
        'ToolStripMenuItemEmf
        '
        Me.ToolStripMenuItemEmf.Name = "ToolStripMenuItemEmf"
        Me.ToolStripMenuItemEmf.Size = New System.Drawing.Size(288, 22)
        Me.ToolStripMenuItemEmf.Text = "Enhanced Metafile (EMF)"
        '
        'ToolStripMenuItemExif
        '
        Me.ToolStripMenuItemExif.Name = "ToolStripMenuItemExif"
        Me.ToolStripMenuItemExif.Size = New System.Drawing.Size(288, 22)
        Me.ToolStripMenuItemExif.Text = "Exchangeable Image File (EXIF)"
        '
        'ToolStripMenuItemGif
        '
        Me.ToolStripMenuItemGif.Name = "ToolStripMenuItemGif"
        Me.ToolStripMenuItemGif.Size = New System.Drawing.Size(288, 22)
        Me.ToolStripMenuItemGif.Text = "Graphics Interchange Format (GIF)"
        '
        'ToolStripMenuItemJpeg
        '
        Me.ToolStripMenuItemJpeg.Name = "ToolStripMenuItemJpeg"
        Me.ToolStripMenuItemJpeg.Size = New System.Drawing.Size(288, 22)
        Me.ToolStripMenuItemJpeg.Text = "Joint Photographics Expert Group (JPEG)"
        '
        'ToolStripMenuItemPng
        '
        Me.ToolStripMenuItemPng.Name = "ToolStripMenuItemPng"
        Me.ToolStripMenuItemPng.Size = New System.Drawing.Size(288, 22)
        Me.ToolStripMenuItemPng.Text = "Portable Network Graphics (PNG)"
        '
        'ToolStripMenuItemTiff
        '
        Me.ToolStripMenuItemTiff.Name = "ToolStripMenuItemTiff"
        Me.ToolStripMenuItemTiff.Size = New System.Drawing.Size(288, 22)
        Me.ToolStripMenuItemTiff.Text = "Tagged Image File Format (TIFF)"
        '
        'ToolStripMenuItemWmf
        '
        Me.ToolStripMenuItemWmf.Name = "ToolStripMenuItemWmf"
        Me.ToolStripMenuItemWmf.Size = New System.Drawing.Size(288, 22)
        Me.ToolStripMenuItemWmf.Text = "Windows Metafile (WMF)"
        '
        'ToolStripButtonSave
        '
        Me.ToolStripButtonSave.Image = CType(resources.GetObject("ToolStripButtonSave.Image"), System.Drawing.Image)
        Me.ToolStripButtonSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonSave.Name = "ToolStripButtonSave"
        Me.ToolStripButtonSave.Size = New System.Drawing.Size(86, 49)
        Me.ToolStripButtonSave.Text = "Save Simulation"
        Me.ToolStripButtonSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 52)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(814, 337)
        Me.Panel1.TabIndex = 25
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(814, 337)
        Me.PictureBox1.TabIndex = 16
        Me.PictureBox1.TabStop = False
        '
        'PanelData
        '
        Me.PanelData.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelData.Controls.Add(Me.ButtonApply)
        Me.PanelData.Controls.Add(Me.DataGridView1)
        Me.PanelData.Controls.Add(Me.NumericUpDownDecks)
        Me.PanelData.Controls.Add(Me.NumericUpDownRows)
        Me.PanelData.Controls.Add(Me.NumericUpDownHoles)
        Me.PanelData.Controls.Add(Me.Label6)
        Me.PanelData.Controls.Add(Me.Label5)
        Me.PanelData.Controls.Add(Me.Label4)
        Me.PanelData.Controls.Add(Me.TextBoxDecks)
        Me.PanelData.Controls.Add(Me.Label3)
        Me.PanelData.Controls.Add(Me.TextBoxRows)
        Me.PanelData.Controls.Add(Me.Label2)
        Me.PanelData.Location = New System.Drawing.Point(547, 0)
        Me.PanelData.Name = "PanelData"
        Me.PanelData.Size = New System.Drawing.Size(267, 98)
        Me.PanelData.TabIndex = 26
        '
        'ButtonApply
        '
        Me.ButtonApply.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonApply.AutoSize = True
        Me.ButtonApply.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonApply.Location = New System.Drawing.Point(148, 2)
        Me.ButtonApply.Name = "ButtonApply"
        Me.ButtonApply.Size = New System.Drawing.Size(43, 23)
        Me.ButtonApply.TabIndex = 42
        Me.ButtonApply.Text = "Apply"
        Me.ButtonApply.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNumber, Me.ColHoles})
        Me.DataGridView1.Location = New System.Drawing.Point(6, 27)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Size = New System.Drawing.Size(118, 66)
        Me.DataGridView1.TabIndex = 39
        '
        'ColNumber
        '
        Me.ColNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColNumber.HeaderText = "Row"
        Me.ColNumber.Name = "ColNumber"
        Me.ColNumber.ReadOnly = True
        Me.ColNumber.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColNumber.Width = 35
        '
        'ColHoles
        '
        Me.ColHoles.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColHoles.HeaderText = "Holes"
        Me.ColHoles.Name = "ColHoles"
        Me.ColHoles.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColHoles.Width = 40
        '
        'NumericUpDownDecks
        '
        Me.NumericUpDownDecks.Location = New System.Drawing.Point(213, 73)
        Me.NumericUpDownDecks.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.NumericUpDownDecks.Name = "NumericUpDownDecks"
        Me.NumericUpDownDecks.Size = New System.Drawing.Size(46, 20)
        Me.NumericUpDownDecks.TabIndex = 27
        Me.NumericUpDownDecks.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDownRows
        '
        Me.NumericUpDownRows.Location = New System.Drawing.Point(102, 4)
        Me.NumericUpDownRows.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.NumericUpDownRows.Name = "NumericUpDownRows"
        Me.NumericUpDownRows.Size = New System.Drawing.Size(46, 20)
        Me.NumericUpDownRows.TabIndex = 26
        Me.NumericUpDownRows.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownRows.Value = New Decimal(New Integer() {67, 0, 0, 0})
        '
        'NumericUpDownHoles
        '
        Me.NumericUpDownHoles.Location = New System.Drawing.Point(214, 30)
        Me.NumericUpDownHoles.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.NumericUpDownHoles.Name = "NumericUpDownHoles"
        Me.NumericUpDownHoles.Size = New System.Drawing.Size(46, 20)
        Me.NumericUpDownHoles.TabIndex = 25
        Me.NumericUpDownHoles.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownHoles.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(224, 57)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 13)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "Delay"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(69, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 13)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Delay"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(201, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Hole Delay"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxDecks
        '
        Me.TextBoxDecks.Location = New System.Drawing.Point(192, 72)
        Me.TextBoxDecks.MaxLength = 1
        Me.TextBoxDecks.Name = "TextBoxDecks"
        Me.TextBoxDecks.Size = New System.Drawing.Size(15, 20)
        Me.TextBoxDecks.TabIndex = 21
        Me.TextBoxDecks.Text = "0"
        Me.TextBoxDecks.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(169, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Decks"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxRows
        '
        Me.TextBoxRows.Location = New System.Drawing.Point(37, 4)
        Me.TextBoxRows.MaxLength = 3
        Me.TextBoxRows.Name = "TextBoxRows"
        Me.TextBoxRows.Size = New System.Drawing.Size(25, 20)
        Me.TextBoxRows.TabIndex = 19
        Me.TextBoxRows.Text = "3"
        Me.TextBoxRows.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Rows"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "C:\HelpandManualProjects\SDAV10\SDAV10.chm"
        '
        'Dynamic_Simulation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(814, 389)
        Me.Controls.Add(Me.PanelData)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.HelpProvider1.SetHelpKeyword(Me, "840")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Dynamic_Simulation"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "Dynamic Simulation"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelData.ResumeLayout(False)
        Me.PanelData.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownDecks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownRows, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownHoles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripDropDownButtonImages As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItemBitmap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemEmf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemExif As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemGif As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemJpeg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemPng As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemTiff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemWmf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButtonAnimate As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonPageSetup As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelData As System.Windows.Forms.Panel
    Friend WithEvents NumericUpDownDecks As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownRows As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownHoles As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDecks As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRows As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ColNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHoles As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonApply As System.Windows.Forms.Button
    Public WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents ToolStripButtonHeadings As System.Windows.Forms.ToolStripButton
End Class
