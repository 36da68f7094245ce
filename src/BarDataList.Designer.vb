<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BarDataList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BarDataList))
        Me.DataGridViewA = New System.Windows.Forms.DataGridView()
        Me.DateTimeA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Acoustic = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.DataGridViewVS = New System.Windows.Forms.DataGridView()
        Me.DateTimeVS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewS = New System.Windows.Forms.DataGridView()
        Me.DateTimeS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Seismic = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonPreview = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonSave = New System.Windows.Forms.ToolStripButton()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxComment1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxComment2 = New System.Windows.Forms.TextBox()
        CType(Me.DataGridViewA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.DataGridViewVS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridViewA
        '
        Me.DataGridViewA.AllowUserToAddRows = False
        Me.DataGridViewA.AllowUserToDeleteRows = False
        Me.DataGridViewA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewA.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DateTimeA, Me.Acoustic})
        Me.DataGridViewA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewA.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewA.Name = "DataGridViewA"
        Me.DataGridViewA.ReadOnly = True
        Me.DataGridViewA.RowHeadersVisible = False
        Me.DataGridViewA.Size = New System.Drawing.Size(215, 544)
        Me.DataGridViewA.TabIndex = 1
        '
        'DateTimeA
        '
        Me.DateTimeA.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DateTimeA.HeaderText = "Date and Time"
        Me.DateTimeA.Name = "DateTimeA"
        Me.DateTimeA.ReadOnly = True
        Me.DateTimeA.Width = 102
        '
        'Acoustic
        '
        Me.Acoustic.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Acoustic.HeaderText = "Acoustic"
        Me.Acoustic.Name = "Acoustic"
        Me.Acoustic.ReadOnly = True
        Me.Acoustic.Width = 73
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Controls.Add(Me.DataGridViewVS, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.DataGridViewS, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.DataGridViewA, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 55)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(664, 550)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'DataGridViewVS
        '
        Me.DataGridViewVS.AllowUserToAddRows = False
        Me.DataGridViewVS.AllowUserToDeleteRows = False
        Me.DataGridViewVS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewVS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DateTimeVS, Me.VS})
        Me.DataGridViewVS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewVS.Location = New System.Drawing.Point(445, 3)
        Me.DataGridViewVS.Name = "DataGridViewVS"
        Me.DataGridViewVS.ReadOnly = True
        Me.DataGridViewVS.RowHeadersVisible = False
        Me.DataGridViewVS.Size = New System.Drawing.Size(216, 544)
        Me.DataGridViewVS.TabIndex = 3
        '
        'DateTimeVS
        '
        Me.DateTimeVS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DateTimeVS.HeaderText = "Date and Time"
        Me.DateTimeVS.Name = "DateTimeVS"
        Me.DateTimeVS.ReadOnly = True
        Me.DateTimeVS.Width = 102
        '
        'VS
        '
        Me.VS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.VS.HeaderText = "Vector Sum"
        Me.VS.Name = "VS"
        Me.VS.ReadOnly = True
        Me.VS.Width = 87
        '
        'DataGridViewS
        '
        Me.DataGridViewS.AllowUserToAddRows = False
        Me.DataGridViewS.AllowUserToDeleteRows = False
        Me.DataGridViewS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DateTimeS, Me.Seismic})
        Me.DataGridViewS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewS.Location = New System.Drawing.Point(224, 3)
        Me.DataGridViewS.Name = "DataGridViewS"
        Me.DataGridViewS.ReadOnly = True
        Me.DataGridViewS.RowHeadersVisible = False
        Me.DataGridViewS.Size = New System.Drawing.Size(215, 544)
        Me.DataGridViewS.TabIndex = 2
        '
        'DateTimeS
        '
        Me.DateTimeS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DateTimeS.HeaderText = "Date and Time"
        Me.DateTimeS.Name = "DateTimeS"
        Me.DateTimeS.ReadOnly = True
        Me.DateTimeS.Width = 102
        '
        'Seismic
        '
        Me.Seismic.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Seismic.HeaderText = "Seismic"
        Me.Seismic.Name = "Seismic"
        Me.Seismic.ReadOnly = True
        Me.Seismic.Width = 68
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonPrint, Me.ToolStripButtonPreview, Me.ToolStripButtonSave})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(664, 52)
        Me.ToolStrip1.TabIndex = 11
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
        'ToolStripButtonSave
        '
        Me.ToolStripButtonSave.Image = CType(resources.GetObject("ToolStripButtonSave.Image"), System.Drawing.Image)
        Me.ToolStripButtonSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonSave.Name = "ToolStripButtonSave"
        Me.ToolStripButtonSave.Size = New System.Drawing.Size(36, 49)
        Me.ToolStripButtonSave.Text = "Save"
        Me.ToolStripButtonSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(172, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Comment Line 1"
        '
        'TextBoxComment1
        '
        Me.TextBoxComment1.Location = New System.Drawing.Point(261, 6)
        Me.TextBoxComment1.Name = "TextBoxComment1"
        Me.TextBoxComment1.Size = New System.Drawing.Size(376, 20)
        Me.TextBoxComment1.TabIndex = 13
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(172, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Comment Line 2"
        '
        'TextBoxComment2
        '
        Me.TextBoxComment2.Location = New System.Drawing.Point(261, 29)
        Me.TextBoxComment2.Name = "TextBoxComment2"
        Me.TextBoxComment2.Size = New System.Drawing.Size(376, 20)
        Me.TextBoxComment2.TabIndex = 15
        '
        'BarDataList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(664, 605)
        Me.Controls.Add(Me.TextBoxComment2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBoxComment1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "BarDataList"
        Me.Text = "Bargraph Data List"
        CType(Me.DataGridViewA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.DataGridViewVS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridViewA As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripButtonPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents DateTimeA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Acoustic As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewS As System.Windows.Forms.DataGridView
    Friend WithEvents DateTimeS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Seismic As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewVS As System.Windows.Forms.DataGridView
    Friend WithEvents DateTimeVS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBoxComment1 As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBoxComment2 As TextBox
End Class
