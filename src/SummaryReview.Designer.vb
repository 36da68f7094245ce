<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SummaryReview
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SummaryReview))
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
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonPreview = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonPageSetup = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonSave = New System.Windows.Forms.ToolStripButton()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.SummaryEvent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SummaryDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SummaryTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPPV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SummaryRadial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SummaryVertical = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SummaryTransverse = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SummaryVS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SummaryAcoustic = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SummaryTriggers = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SummaryBattery = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(834, 15)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(42, 17)
        Me.ListBox1.TabIndex = 1
        Me.ListBox1.Visible = False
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
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonPrint, Me.ToolStripButtonPreview, Me.ToolStripButtonPageSetup, Me.ToolStripSeparator3, Me.ToolStripButtonSave})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(960, 52)
        Me.ToolStrip1.TabIndex = 7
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
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 52)
        '
        'ToolStripButtonSave
        '
        Me.ToolStripButtonSave.Image = CType(resources.GetObject("ToolStripButtonSave.Image"), System.Drawing.Image)
        Me.ToolStripButtonSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonSave.Name = "ToolStripButtonSave"
        Me.ToolStripButtonSave.Size = New System.Drawing.Size(74, 49)
        Me.ToolStripButtonSave.Text = "Save as Text"
        Me.ToolStripButtonSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SummaryEvent, Me.SummaryDate, Me.SummaryTime, Me.ColPPV, Me.SummaryRadial, Me.SummaryVertical, Me.SummaryTransverse, Me.SummaryVS, Me.SummaryAcoustic, Me.SummaryTriggers, Me.SummaryBattery})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 52)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Size = New System.Drawing.Size(960, 457)
        Me.DataGridView1.TabIndex = 8
        '
        'SummaryEvent
        '
        Me.SummaryEvent.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.SummaryEvent.DefaultCellStyle = DataGridViewCellStyle2
        Me.SummaryEvent.HeaderText = "Number"
        Me.SummaryEvent.Name = "SummaryEvent"
        Me.SummaryEvent.ReadOnly = True
        Me.SummaryEvent.Width = 69
        '
        'SummaryDate
        '
        Me.SummaryDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "d"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.SummaryDate.DefaultCellStyle = DataGridViewCellStyle3
        Me.SummaryDate.HeaderText = "Date"
        Me.SummaryDate.Name = "SummaryDate"
        Me.SummaryDate.ReadOnly = True
        Me.SummaryDate.Width = 55
        '
        'SummaryTime
        '
        Me.SummaryTime.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "t"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.SummaryTime.DefaultCellStyle = DataGridViewCellStyle4
        Me.SummaryTime.HeaderText = "Time"
        Me.SummaryTime.Name = "SummaryTime"
        Me.SummaryTime.ReadOnly = True
        Me.SummaryTime.Width = 55
        '
        'ColPPV
        '
        Me.ColPPV.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColPPV.DefaultCellStyle = DataGridViewCellStyle5
        Me.ColPPV.HeaderText = "PPV"
        Me.ColPPV.Name = "ColPPV"
        Me.ColPPV.ReadOnly = True
        Me.ColPPV.Width = 53
        '
        'SummaryRadial
        '
        Me.SummaryRadial.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SummaryRadial.DefaultCellStyle = DataGridViewCellStyle6
        Me.SummaryRadial.HeaderText = "Radial / Hz"
        Me.SummaryRadial.Name = "SummaryRadial"
        Me.SummaryRadial.ReadOnly = True
        Me.SummaryRadial.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SummaryRadial.Width = 67
        '
        'SummaryVertical
        '
        Me.SummaryVertical.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.SummaryVertical.DefaultCellStyle = DataGridViewCellStyle7
        Me.SummaryVertical.HeaderText = "Vertical / Hz"
        Me.SummaryVertical.Name = "SummaryVertical"
        Me.SummaryVertical.ReadOnly = True
        Me.SummaryVertical.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SummaryVertical.Width = 72
        '
        'SummaryTransverse
        '
        Me.SummaryTransverse.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SummaryTransverse.DefaultCellStyle = DataGridViewCellStyle8
        Me.SummaryTransverse.HeaderText = "Transverse / Hz"
        Me.SummaryTransverse.Name = "SummaryTransverse"
        Me.SummaryTransverse.ReadOnly = True
        Me.SummaryTransverse.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SummaryTransverse.Width = 90
        '
        'SummaryVS
        '
        Me.SummaryVS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.SummaryVS.DefaultCellStyle = DataGridViewCellStyle9
        Me.SummaryVS.HeaderText = "VS"
        Me.SummaryVS.Name = "SummaryVS"
        Me.SummaryVS.ReadOnly = True
        Me.SummaryVS.Width = 46
        '
        'SummaryAcoustic
        '
        Me.SummaryAcoustic.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SummaryAcoustic.DefaultCellStyle = DataGridViewCellStyle10
        Me.SummaryAcoustic.HeaderText = "Acoustic / Hz"
        Me.SummaryAcoustic.Name = "SummaryAcoustic"
        Me.SummaryAcoustic.ReadOnly = True
        Me.SummaryAcoustic.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SummaryAcoustic.Width = 78
        '
        'SummaryTriggers
        '
        Me.SummaryTriggers.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.SummaryTriggers.DefaultCellStyle = DataGridViewCellStyle11
        Me.SummaryTriggers.HeaderText = "Trig Seis/Air"
        Me.SummaryTriggers.Name = "SummaryTriggers"
        Me.SummaryTriggers.ReadOnly = True
        Me.SummaryTriggers.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SummaryTriggers.Width = 71
        '
        'SummaryBattery
        '
        Me.SummaryBattery.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.SummaryBattery.DefaultCellStyle = DataGridViewCellStyle12
        Me.SummaryBattery.HeaderText = "Bat"
        Me.SummaryBattery.Name = "SummaryBattery"
        Me.SummaryBattery.ReadOnly = True
        Me.SummaryBattery.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SummaryBattery.Width = 29
        '
        'SummaryReview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(960, 509)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.ListBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "SummaryReview"
        Me.Text = "Summary Download Review"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonPageSetup As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents SummaryEvent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SummaryDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SummaryTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPPV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SummaryRadial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SummaryVertical As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SummaryTransverse As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SummaryVS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SummaryAcoustic As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SummaryTriggers As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SummaryBattery As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
