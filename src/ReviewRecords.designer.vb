<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReviewRecords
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReviewRecords))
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
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxFolder = New System.Windows.Forms.TextBox()
        Me.ButtonBrowse = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ColSelected = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColRecord = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPPV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAcoustic = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRadial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVertical = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTransverse = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNotes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColGraph = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Index = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FileListBox1 = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripRecords = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripSelected = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TextBoxNotes = New System.Windows.Forms.TextBox()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PictureBoxImage = New System.Windows.Forms.PictureBox()
        Me.PictureBoxReview = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.PictureBoxImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxReview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'TextBoxFolder
        '
        resources.ApplyResources(Me.TextBoxFolder, "TextBoxFolder")
        Me.TextBoxFolder.Name = "TextBoxFolder"
        Me.TextBoxFolder.ReadOnly = True
        '
        'ButtonBrowse
        '
        resources.ApplyResources(Me.ButtonBrowse, "ButtonBrowse")
        Me.ButtonBrowse.Name = "ButtonBrowse"
        Me.ButtonBrowse.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSelected, Me.ColRecord, Me.ColNumber, Me.ColDate, Me.ColTime, Me.ColPPV, Me.ColAcoustic, Me.ColRadial, Me.ColVertical, Me.ColTransverse, Me.ColNotes, Me.ColGraph, Me.Index})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.ShowEditingIcon = False
        Me.DataGridView1.ShowRowErrors = False
        '
        'ColSelected
        '
        Me.ColSelected.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.ColSelected.FalseValue = "0"
        resources.ApplyResources(Me.ColSelected, "ColSelected")
        Me.ColSelected.Name = "ColSelected"
        Me.ColSelected.ReadOnly = True
        Me.ColSelected.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColSelected.TrueValue = "1"
        '
        'ColRecord
        '
        Me.ColRecord.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ColRecord.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.ColRecord, "ColRecord")
        Me.ColRecord.Name = "ColRecord"
        Me.ColRecord.ReadOnly = True
        '
        'ColNumber
        '
        Me.ColNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNumber.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColNumber, "ColNumber")
        Me.ColNumber.Name = "ColNumber"
        Me.ColNumber.ReadOnly = True
        '
        'ColDate
        '
        Me.ColDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "d"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.ColDate.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColDate, "ColDate")
        Me.ColDate.Name = "ColDate"
        Me.ColDate.ReadOnly = True
        '
        'ColTime
        '
        Me.ColTime.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColTime.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.ColTime, "ColTime")
        Me.ColTime.Name = "ColTime"
        Me.ColTime.ReadOnly = True
        Me.ColTime.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColPPV
        '
        Me.ColPPV.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColPPV.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.ColPPV, "ColPPV")
        Me.ColPPV.Name = "ColPPV"
        Me.ColPPV.ReadOnly = True
        '
        'ColAcoustic
        '
        Me.ColAcoustic.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColAcoustic.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.ColAcoustic, "ColAcoustic")
        Me.ColAcoustic.Name = "ColAcoustic"
        Me.ColAcoustic.ReadOnly = True
        '
        'ColRadial
        '
        Me.ColRadial.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColRadial.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.ColRadial, "ColRadial")
        Me.ColRadial.Name = "ColRadial"
        Me.ColRadial.ReadOnly = True
        '
        'ColVertical
        '
        Me.ColVertical.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColVertical.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.ColVertical, "ColVertical")
        Me.ColVertical.Name = "ColVertical"
        Me.ColVertical.ReadOnly = True
        '
        'ColTransverse
        '
        Me.ColTransverse.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColTransverse.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.ColTransverse, "ColTransverse")
        Me.ColTransverse.Name = "ColTransverse"
        Me.ColTransverse.ReadOnly = True
        '
        'ColNotes
        '
        Me.ColNotes.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ColNotes.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.ColNotes, "ColNotes")
        Me.ColNotes.Name = "ColNotes"
        Me.ColNotes.ReadOnly = True
        Me.ColNotes.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColGraph
        '
        Me.ColGraph.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        resources.ApplyResources(Me.ColGraph, "ColGraph")
        Me.ColGraph.Name = "ColGraph"
        Me.ColGraph.ReadOnly = True
        Me.ColGraph.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'Index
        '
        resources.ApplyResources(Me.Index, "Index")
        Me.Index.Name = "Index"
        Me.Index.ReadOnly = True
        '
        'FileListBox1
        '
        Me.FileListBox1.FormattingEnabled = True
        resources.ApplyResources(Me.FileListBox1, "FileListBox1")
        Me.FileListBox1.Name = "FileListBox1"
        Me.FileListBox1.Pattern = "*.*"
        Me.FileListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripRecords, Me.ToolStripSelected})
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'ToolStripRecords
        '
        Me.ToolStripRecords.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.ToolStripRecords.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.ToolStripRecords.Name = "ToolStripRecords"
        resources.ApplyResources(Me.ToolStripRecords, "ToolStripRecords")
        '
        'ToolStripSelected
        '
        Me.ToolStripSelected.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.ToolStripSelected.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.ToolStripSelected.Name = "ToolStripSelected"
        resources.ApplyResources(Me.ToolStripSelected, "ToolStripSelected")
        '
        'TextBoxNotes
        '
        Me.TextBoxNotes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TextBoxNotes, "TextBoxNotes")
        Me.TextBoxNotes.Name = "TextBoxNotes"
        Me.TextBoxNotes.ReadOnly = True
        '
        'ButtonClose
        '
        resources.ApplyResources(Me.ButtonClose, "ButtonClose")
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PictureBoxImage
        '
        Me.PictureBoxImage.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.PictureBoxImage, "PictureBoxImage")
        Me.PictureBoxImage.Name = "PictureBoxImage"
        Me.PictureBoxImage.TabStop = False
        '
        'PictureBoxReview
        '
        Me.PictureBoxReview.BackColor = System.Drawing.Color.White
        Me.PictureBoxReview.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.PictureBoxReview, "PictureBoxReview")
        Me.PictureBoxReview.Name = "PictureBoxReview"
        Me.PictureBoxReview.TabStop = False
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonClose, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxFolder, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonBrowse, 2, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.DataGridView1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBoxReview, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxNotes, 0, 2)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'HelpProvider1
        '
        resources.ApplyResources(Me.HelpProvider1, "HelpProvider1")
        '
        'ReviewRecords
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.PictureBoxImage)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.FileListBox1)
        Me.HelpProvider1.SetHelpKeyword(Me, resources.GetString("$this.HelpKeyword"))
        Me.HelpProvider1.SetHelpNavigator(Me, CType(resources.GetObject("$this.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Name = "ReviewRecords"
        Me.HelpProvider1.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.PictureBoxImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxReview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxFolder As System.Windows.Forms.TextBox
    Friend WithEvents ButtonBrowse As System.Windows.Forms.Button
    Friend WithEvents PictureBoxReview As System.Windows.Forms.PictureBox
    Friend WithEvents FileListBox1 As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripRecords As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSelected As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TextBoxNotes As System.Windows.Forms.TextBox
    Friend WithEvents PictureBoxImage As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Public WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents ColSelected As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColRecord As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPPV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAcoustic As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRadial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVertical As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTransverse As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNotes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColGraph As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Index As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
End Class
