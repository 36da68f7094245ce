<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CombineCurves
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CombineCurves))
        Me.ListBoxCurves = New System.Windows.Forms.ListBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButtonPreview = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButtonPrint = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButtonSetup = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButtonHeadings = New System.Windows.Forms.ToolStripButton
        Me.ToolStripDropDownButtonImage = New System.Windows.Forms.ToolStripDropDownButton
        Me.BitmapBMPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EnhancedMetafileBMFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExchangeableImageFormatEXIFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GraphicsInterchangeFormatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.JointPhotographicsExpertGroupJPEGToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PortableNetworkGraphicsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TaggedImageFileFormatTIFFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WindowsMetafileWMFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.LabelHeadings = New System.Windows.Forms.Label
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ListBoxCurves
        '
        Me.ListBoxCurves.FormattingEnabled = True
        Me.ListBoxCurves.Location = New System.Drawing.Point(12, 58)
        Me.ListBoxCurves.Name = "ListBoxCurves"
        Me.ListBoxCurves.Size = New System.Drawing.Size(159, 147)
        Me.ListBoxCurves.TabIndex = 1
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonPreview, Me.ToolStripButtonPrint, Me.ToolStripButtonSetup, Me.ToolStripSeparator1, Me.ToolStripButtonHeadings, Me.ToolStripDropDownButtonImage, Me.ToolStripSeparator2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(461, 52)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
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
        'ToolStripButtonPrint
        '
        Me.ToolStripButtonPrint.Image = CType(resources.GetObject("ToolStripButtonPrint.Image"), System.Drawing.Image)
        Me.ToolStripButtonPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonPrint.Name = "ToolStripButtonPrint"
        Me.ToolStripButtonPrint.Size = New System.Drawing.Size(36, 49)
        Me.ToolStripButtonPrint.Text = "Print"
        Me.ToolStripButtonPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButtonSetup
        '
        Me.ToolStripButtonSetup.Image = CType(resources.GetObject("ToolStripButtonSetup.Image"), System.Drawing.Image)
        Me.ToolStripButtonSetup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonSetup.Name = "ToolStripButtonSetup"
        Me.ToolStripButtonSetup.Size = New System.Drawing.Size(66, 49)
        Me.ToolStripButtonSetup.Text = "Page Setup"
        Me.ToolStripButtonSetup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 52)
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
        'ToolStripDropDownButtonImage
        '
        Me.ToolStripDropDownButtonImage.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BitmapBMPToolStripMenuItem, Me.EnhancedMetafileBMFToolStripMenuItem, Me.ExchangeableImageFormatEXIFToolStripMenuItem, Me.GraphicsInterchangeFormatToolStripMenuItem, Me.JointPhotographicsExpertGroupJPEGToolStripMenuItem, Me.PortableNetworkGraphicsToolStripMenuItem, Me.TaggedImageFileFormatTIFFToolStripMenuItem, Me.WindowsMetafileWMFToolStripMenuItem})
        Me.ToolStripDropDownButtonImage.Image = CType(resources.GetObject("ToolStripDropDownButtonImage.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButtonImage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButtonImage.Name = "ToolStripDropDownButtonImage"
        Me.ToolStripDropDownButtonImage.Size = New System.Drawing.Size(91, 49)
        Me.ToolStripDropDownButtonImage.Text = "Save as Image"
        Me.ToolStripDropDownButtonImage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BitmapBMPToolStripMenuItem
        '
        Me.BitmapBMPToolStripMenuItem.Name = "BitmapBMPToolStripMenuItem"
        Me.BitmapBMPToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.BitmapBMPToolStripMenuItem.Text = "Bitmap (BMP)"
        '
        'EnhancedMetafileBMFToolStripMenuItem
        '
        Me.EnhancedMetafileBMFToolStripMenuItem.Name = "EnhancedMetafileBMFToolStripMenuItem"
        Me.EnhancedMetafileBMFToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.EnhancedMetafileBMFToolStripMenuItem.Text = "Enhanced Metafile (BMF)"
        '
        'ExchangeableImageFormatEXIFToolStripMenuItem
        '
        Me.ExchangeableImageFormatEXIFToolStripMenuItem.Name = "ExchangeableImageFormatEXIFToolStripMenuItem"
        Me.ExchangeableImageFormatEXIFToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.ExchangeableImageFormatEXIFToolStripMenuItem.Text = "Exchangeable Image Format (EXIF)"
        '
        'GraphicsInterchangeFormatToolStripMenuItem
        '
        Me.GraphicsInterchangeFormatToolStripMenuItem.Name = "GraphicsInterchangeFormatToolStripMenuItem"
        Me.GraphicsInterchangeFormatToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.GraphicsInterchangeFormatToolStripMenuItem.Text = "Graphics Interchange Format (GIF)"
        '
        'JointPhotographicsExpertGroupJPEGToolStripMenuItem
        '
        Me.JointPhotographicsExpertGroupJPEGToolStripMenuItem.Name = "JointPhotographicsExpertGroupJPEGToolStripMenuItem"
        Me.JointPhotographicsExpertGroupJPEGToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.JointPhotographicsExpertGroupJPEGToolStripMenuItem.Text = "Joint Photographics Expert Group (JPEG)"
        '
        'PortableNetworkGraphicsToolStripMenuItem
        '
        Me.PortableNetworkGraphicsToolStripMenuItem.Name = "PortableNetworkGraphicsToolStripMenuItem"
        Me.PortableNetworkGraphicsToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.PortableNetworkGraphicsToolStripMenuItem.Text = "Portable Network Graphics (PNG)"
        '
        'TaggedImageFileFormatTIFFToolStripMenuItem
        '
        Me.TaggedImageFileFormatTIFFToolStripMenuItem.Name = "TaggedImageFileFormatTIFFToolStripMenuItem"
        Me.TaggedImageFileFormatTIFFToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.TaggedImageFileFormatTIFFToolStripMenuItem.Text = "Tagged Image File Format (TIFF)"
        '
        'WindowsMetafileWMFToolStripMenuItem
        '
        Me.WindowsMetafileWMFToolStripMenuItem.Name = "WindowsMetafileWMFToolStripMenuItem"
        Me.WindowsMetafileWMFToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.WindowsMetafileWMFToolStripMenuItem.Text = "Windows Metafile (WMF)"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 52)
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(12, 212)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(437, 408)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(240, 55)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(209, 150)
        Me.RichTextBox1.TabIndex = 5
        Me.RichTextBox1.Text = ""
        '
        'LabelHeadings
        '
        Me.LabelHeadings.AutoSize = True
        Me.LabelHeadings.Location = New System.Drawing.Point(185, 58)
        Me.LabelHeadings.Name = "LabelHeadings"
        Me.LabelHeadings.Size = New System.Drawing.Size(52, 13)
        Me.LabelHeadings.TabIndex = 6
        Me.LabelHeadings.Text = "Headings"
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
        'CombineCurves
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(461, 632)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.LabelHeadings)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.ListBoxCurves)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.HelpProvider1.SetHelpKeyword(Me, "600")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Name = "CombineCurves"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "Combined Curves Graph"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ListBoxCurves As System.Windows.Forms.ListBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents LabelHeadings As System.Windows.Forms.Label
    Friend WithEvents ToolStripButtonPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonHeadings As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDropDownButtonImage As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents BitmapBMPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnhancedMetafileBMFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExchangeableImageFormatEXIFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GraphicsInterchangeFormatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JointPhotographicsExpertGroupJPEGToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PortableNetworkGraphicsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TaggedImageFileFormatTIFFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowsMetafileWMFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonSetup As System.Windows.Forms.ToolStripButton
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
End Class
