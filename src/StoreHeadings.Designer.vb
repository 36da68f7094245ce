<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StoreHeadings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StoreHeadings))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonSelect = New System.Windows.Forms.Button()
        Me.RichTextBoxHeadings = New System.Windows.Forms.RichTextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonStore = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.HeadingsDataGridView = New System.Windows.Forms.DataGridView()
        Me.CodeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HeadingDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HeadingsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataSet1 = New Seismograph_Data_Analysis.DataSet1()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.HeadingsDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HeadingsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(9, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(249, 105)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'ButtonSelect
        '
        Me.ButtonSelect.AutoSize = True
        Me.ButtonSelect.Location = New System.Drawing.Point(9, 153)
        Me.ButtonSelect.Name = "ButtonSelect"
        Me.ButtonSelect.Size = New System.Drawing.Size(54, 23)
        Me.ButtonSelect.TabIndex = 14
        Me.ButtonSelect.Text = "Select"
        Me.ButtonSelect.UseVisualStyleBackColor = True
        '
        'RichTextBoxHeadings
        '
        Me.RichTextBoxHeadings.Location = New System.Drawing.Point(264, 35)
        Me.RichTextBoxHeadings.Name = "RichTextBoxHeadings"
        Me.RichTextBoxHeadings.Size = New System.Drawing.Size(249, 102)
        Me.RichTextBoxHeadings.TabIndex = 16
        Me.RichTextBoxHeadings.Text = ""
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonStore, Me.ToolStripSeparator1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(523, 25)
        Me.ToolStrip1.TabIndex = 17
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButtonStore
        '
        Me.ToolStripButtonStore.Image = CType(resources.GetObject("ToolStripButtonStore.Image"), System.Drawing.Image)
        Me.ToolStripButtonStore.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonStore.Name = "ToolStripButtonStore"
        Me.ToolStripButtonStore.Size = New System.Drawing.Size(132, 22)
        Me.ToolStripButtonStore.Text = "Store These Headings"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'HeadingsDataGridView
        '
        Me.HeadingsDataGridView.AutoGenerateColumns = False
        Me.HeadingsDataGridView.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.HeadingsDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.HeadingsDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CodeDataGridViewTextBoxColumn, Me.HeadingDataGridViewTextBoxColumn})
        Me.HeadingsDataGridView.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.HeadingsDataGridView.DataSource = Me.HeadingsBindingSource
        Me.HeadingsDataGridView.Location = New System.Drawing.Point(9, 182)
        Me.HeadingsDataGridView.Name = "HeadingsDataGridView"
        Me.HeadingsDataGridView.Size = New System.Drawing.Size(502, 373)
        Me.HeadingsDataGridView.TabIndex = 18
        '
        'CodeDataGridViewTextBoxColumn
        '
        Me.CodeDataGridViewTextBoxColumn.DataPropertyName = "Code"
        Me.CodeDataGridViewTextBoxColumn.HeaderText = "Code"
        Me.CodeDataGridViewTextBoxColumn.Name = "CodeDataGridViewTextBoxColumn"
        Me.CodeDataGridViewTextBoxColumn.Width = 57
        '
        'HeadingDataGridViewTextBoxColumn
        '
        Me.HeadingDataGridViewTextBoxColumn.DataPropertyName = "Heading"
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.HeadingDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle1
        Me.HeadingDataGridViewTextBoxColumn.HeaderText = "Heading"
        Me.HeadingDataGridViewTextBoxColumn.Name = "HeadingDataGridViewTextBoxColumn"
        Me.HeadingDataGridViewTextBoxColumn.Width = 72
        '
        'HeadingsBindingSource
        '
        Me.HeadingsBindingSource.DataMember = "Headings"
        Me.HeadingsBindingSource.DataSource = Me.DataSet1
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "DataSet1"
        Me.DataSet1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "C:\HelpandManualProjects\SDAV10\SDAV10.chm"
        '
        'StoreHeadings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(523, 567)
        Me.Controls.Add(Me.HeadingsDataGridView)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.RichTextBoxHeadings)
        Me.Controls.Add(Me.ButtonSelect)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.HelpProvider1.SetHelpKeyword(Me, "600")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Name = "StoreHeadings"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "Store Headings"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.HeadingsDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HeadingsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonSelect As System.Windows.Forms.Button
    Friend WithEvents RichTextBoxHeadings As System.Windows.Forms.RichTextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonStore As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HeadingsDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents HeadingsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DataSet1 As Seismograph_Data_Analysis.DataSet1
    Friend WithEvents CodeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HeadingDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
End Class
