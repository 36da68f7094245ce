<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShowSignatures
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ShowSignatures))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.WaveformToolStripLabel = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.WaveformLabelWindowTime = New System.Windows.Forms.ToolStripLabel()
        Me.WaveformTextBoxWindowFrom = New System.Windows.Forms.ToolStripTextBox()
        Me.WaveformLabelto = New System.Windows.Forms.ToolStripLabel()
        Me.WaveformTextBoxWindowTo = New System.Windows.Forms.ToolStripTextBox()
        Me.WaveformLabelSeconds1 = New System.Windows.Forms.ToolStripLabel()
        Me.WaveformButtonApply = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonClose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.WaveformButtonPrint = New System.Windows.Forms.ToolStripButton()
        Me.WaveformButtonPreview = New System.Windows.Forms.ToolStripButton()
        Me.WaveformButtonPageSetup = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDropDownButtonImages = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItemBitmap = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemEmf = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemExif = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemGif = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemJpeg = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemPng = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemTiff = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemWmf = New System.Windows.Forms.ToolStripMenuItem()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WaveformToolStripLabel, Me.ToolStripSeparator2, Me.WaveformLabelWindowTime, Me.WaveformTextBoxWindowFrom, Me.WaveformLabelto, Me.WaveformTextBoxWindowTo, Me.WaveformLabelSeconds1, Me.WaveformButtonApply, Me.ToolStripButtonClose, Me.ToolStripSeparator1, Me.WaveformButtonPrint, Me.WaveformButtonPreview, Me.WaveformButtonPageSetup, Me.ToolStripDropDownButtonImages})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(934, 70)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'WaveformToolStripLabel
        '
        Me.WaveformToolStripLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WaveformToolStripLabel.Name = "WaveformToolStripLabel"
        Me.WaveformToolStripLabel.Size = New System.Drawing.Size(265, 67)
        Me.WaveformToolStripLabel.Text = "Decrease Window Time to Decrease Analysis Time"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 70)
        '
        'WaveformLabelWindowTime
        '
        Me.WaveformLabelWindowTime.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WaveformLabelWindowTime.ForeColor = System.Drawing.Color.Black
        Me.WaveformLabelWindowTime.Name = "WaveformLabelWindowTime"
        Me.WaveformLabelWindowTime.Size = New System.Drawing.Size(80, 67)
        Me.WaveformLabelWindowTime.Text = "Window From"
        '
        'WaveformTextBoxWindowFrom
        '
        Me.WaveformTextBoxWindowFrom.AutoSize = False
        Me.WaveformTextBoxWindowFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.WaveformTextBoxWindowFrom.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WaveformTextBoxWindowFrom.MaxLength = 5
        Me.WaveformTextBoxWindowFrom.Name = "WaveformTextBoxWindowFrom"
        Me.WaveformTextBoxWindowFrom.Size = New System.Drawing.Size(35, 22)
        Me.WaveformTextBoxWindowFrom.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.WaveformTextBoxWindowFrom.ToolTipText = "Starting Window Time" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The start" & _
    "ing time of the analysis window."
        '
        'WaveformLabelto
        '
        Me.WaveformLabelto.Name = "WaveformLabelto"
        Me.WaveformLabelto.Size = New System.Drawing.Size(17, 67)
        Me.WaveformLabelto.Text = "to"
        '
        'WaveformTextBoxWindowTo
        '
        Me.WaveformTextBoxWindowTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.WaveformTextBoxWindowTo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WaveformTextBoxWindowTo.MaxLength = 5
        Me.WaveformTextBoxWindowTo.Name = "WaveformTextBoxWindowTo"
        Me.WaveformTextBoxWindowTo.Size = New System.Drawing.Size(35, 70)
        Me.WaveformTextBoxWindowTo.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.WaveformTextBoxWindowTo.ToolTipText = "Ending Window Time" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The ending time of the" & _
    " analysis window." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'WaveformLabelSeconds1
        '
        Me.WaveformLabelSeconds1.Name = "WaveformLabelSeconds1"
        Me.WaveformLabelSeconds1.Size = New System.Drawing.Size(24, 67)
        Me.WaveformLabelSeconds1.Text = "Sec"
        Me.WaveformLabelSeconds1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'WaveformButtonApply
        '
        Me.WaveformButtonApply.AutoToolTip = False
        Me.WaveformButtonApply.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.WaveformButtonApply.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.WaveformButtonApply.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WaveformButtonApply.Image = CType(resources.GetObject("WaveformButtonApply.Image"), System.Drawing.Image)
        Me.WaveformButtonApply.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.WaveformButtonApply.Margin = New System.Windows.Forms.Padding(0, 1, 5, 2)
        Me.WaveformButtonApply.Name = "WaveformButtonApply"
        Me.WaveformButtonApply.Size = New System.Drawing.Size(42, 67)
        Me.WaveformButtonApply.Text = "Apply"
        Me.WaveformButtonApply.ToolTipText = "Apply" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Applies the window time to th" & _
    "e display."
        '
        'ToolStripButtonClose
        '
        Me.ToolStripButtonClose.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButtonClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonClose.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButtonClose.Image = CType(resources.GetObject("ToolStripButtonClose.Image"), System.Drawing.Image)
        Me.ToolStripButtonClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonClose.Name = "ToolStripButtonClose"
        Me.ToolStripButtonClose.Size = New System.Drawing.Size(39, 67)
        Me.ToolStripButtonClose.Text = "Close"
        Me.ToolStripButtonClose.ToolTipText = "Close" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Closes the form."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 70)
        '
        'WaveformButtonPrint
        '
        Me.WaveformButtonPrint.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WaveformButtonPrint.Image = CType(resources.GetObject("WaveformButtonPrint.Image"), System.Drawing.Image)
        Me.WaveformButtonPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.WaveformButtonPrint.Margin = New System.Windows.Forms.Padding(0, 1, 5, 2)
        Me.WaveformButtonPrint.Name = "WaveformButtonPrint"
        Me.WaveformButtonPrint.Size = New System.Drawing.Size(36, 67)
        Me.WaveformButtonPrint.Text = "&Print"
        Me.WaveformButtonPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.WaveformButtonPrint.ToolTipText = "Print" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Prints the waveforms shown in the displ" & _
    "ay window.."
        '
        'WaveformButtonPreview
        '
        Me.WaveformButtonPreview.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WaveformButtonPreview.Image = CType(resources.GetObject("WaveformButtonPreview.Image"), System.Drawing.Image)
        Me.WaveformButtonPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.WaveformButtonPreview.Margin = New System.Windows.Forms.Padding(0, 1, 5, 2)
        Me.WaveformButtonPreview.Name = "WaveformButtonPreview"
        Me.WaveformButtonPreview.Size = New System.Drawing.Size(50, 67)
        Me.WaveformButtonPreview.Text = "P&review"
        Me.WaveformButtonPreview.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.WaveformButtonPreview.ToolTipText = "Preview" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Previews the waveforms shown in the di" & _
    "splay window.."
        '
        'WaveformButtonPageSetup
        '
        Me.WaveformButtonPageSetup.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WaveformButtonPageSetup.Image = CType(resources.GetObject("WaveformButtonPageSetup.Image"), System.Drawing.Image)
        Me.WaveformButtonPageSetup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.WaveformButtonPageSetup.Margin = New System.Windows.Forms.Padding(0, 1, 5, 2)
        Me.WaveformButtonPageSetup.Name = "WaveformButtonPageSetup"
        Me.WaveformButtonPageSetup.Size = New System.Drawing.Size(69, 67)
        Me.WaveformButtonPageSetup.Text = "Page &Setup"
        Me.WaveformButtonPageSetup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.WaveformButtonPageSetup.ToolTipText = "Page Setup" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sets the mar" & _
    "gins and orientation."
        '
        'ToolStripDropDownButtonImages
        '
        Me.ToolStripDropDownButtonImages.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemBitmap, Me.ToolStripMenuItemEmf, Me.ToolStripMenuItemExif, Me.ToolStripMenuItemGif, Me.ToolStripMenuItemJpeg, Me.ToolStripMenuItemPng, Me.ToolStripMenuItemTiff, Me.ToolStripMenuItemWmf})
        Me.ToolStripDropDownButtonImages.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripDropDownButtonImages.Image = CType(resources.GetObject("ToolStripDropDownButtonImages.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButtonImages.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButtonImages.Margin = New System.Windows.Forms.Padding(0, 1, 5, 2)
        Me.ToolStripDropDownButtonImages.Name = "ToolStripDropDownButtonImages"
        Me.ToolStripDropDownButtonImages.Size = New System.Drawing.Size(91, 67)
        Me.ToolStripDropDownButtonImages.Text = "Save as &Image"
        Me.ToolStripDropDownButtonImages.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripDropDownButtonImages.ToolTipText = "Save as Image" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Saves the disp" & _
    "layed waveforms as an image file."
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
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(0, 70)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(934, 523)
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'Timer1
        '
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "C:\HelpandManualProjects\SDAV10\SDAV10.chm"
        '
        'ShowSignatures
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(934, 593)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpProvider1.SetHelpKeyword(Me, "810")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.MinimizeBox = False
        Me.Name = "ShowSignatures"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "Show Signature Waveforms"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents WaveformToolStripLabel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents WaveformLabelWindowTime As System.Windows.Forms.ToolStripLabel
    Friend WithEvents WaveformLabelto As System.Windows.Forms.ToolStripLabel
    Friend WithEvents WaveformLabelSeconds1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents WaveformButtonApply As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WaveformButtonPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents WaveformButtonPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents WaveformButtonPageSetup As System.Windows.Forms.ToolStripButton
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents ToolStripDropDownButtonImages As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItemBitmap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemEmf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemExif As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemGif As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemJpeg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemPng As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemTiff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemWmf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents WaveformTextBoxWindowFrom As System.Windows.Forms.ToolStripTextBox
    Public WithEvents WaveformTextBoxWindowTo As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
End Class
