<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Headings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Headings))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ButtonSelect = New System.Windows.Forms.Button()
        Me.LabelEdit = New System.Windows.Forms.Label()
        Me.HeadingsDataGridView = New System.Windows.Forms.DataGridView()
        Me.CodeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HeadingDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HeadingsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataSet1 = New Seismograph_Data_Analysis.DataSet1()
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorAddNewItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorDeleteItem = New System.Windows.Forms.ToolStripButton()
        Me.HeadingsBindingNavigatorSaveItem = New System.Windows.Forms.ToolStripButton()
        Me.HeadingsBindingNavigator = New System.Windows.Forms.BindingNavigator(Me.components)
        CType(Me.HeadingsDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HeadingsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HeadingsBindingNavigator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HeadingsBindingNavigator.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonSelect
        '
        Me.ButtonSelect.AutoSize = True
        Me.ButtonSelect.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonSelect.Location = New System.Drawing.Point(377, 67)
        Me.ButtonSelect.Name = "ButtonSelect"
        Me.ButtonSelect.Size = New System.Drawing.Size(54, 23)
        Me.ButtonSelect.TabIndex = 1
        Me.ButtonSelect.Text = "Select"
        Me.ButtonSelect.UseVisualStyleBackColor = True
        '
        'LabelEdit
        '
        Me.LabelEdit.Location = New System.Drawing.Point(12, 32)
        Me.LabelEdit.Name = "LabelEdit"
        Me.LabelEdit.Size = New System.Drawing.Size(340, 58)
        Me.LabelEdit.TabIndex = 12
        Me.LabelEdit.Text = resources.GetString("LabelEdit.Text")
        '
        'HeadingsDataGridView
        '
        Me.HeadingsDataGridView.AutoGenerateColumns = False
        Me.HeadingsDataGridView.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.HeadingsDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.HeadingsDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CodeDataGridViewTextBoxColumn, Me.HeadingDataGridViewTextBoxColumn, Me.SN})
        Me.HeadingsDataGridView.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.HeadingsDataGridView.DataSource = Me.HeadingsBindingSource
        Me.HeadingsDataGridView.Location = New System.Drawing.Point(12, 93)
        Me.HeadingsDataGridView.Name = "HeadingsDataGridView"
        Me.HeadingsDataGridView.Size = New System.Drawing.Size(419, 394)
        Me.HeadingsDataGridView.TabIndex = 13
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
        Me.HeadingDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.HeadingDataGridViewTextBoxColumn.DataPropertyName = "Heading"
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.HeadingDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle1
        Me.HeadingDataGridViewTextBoxColumn.HeaderText = "Heading"
        Me.HeadingDataGridViewTextBoxColumn.Name = "HeadingDataGridViewTextBoxColumn"
        Me.HeadingDataGridViewTextBoxColumn.Width = 72
        '
        'SN
        '
        Me.SN.DataPropertyName = "SN"
        Me.SN.HeaderText = "SN"
        Me.SN.Name = "SN"
        Me.SN.Width = 47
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
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(36, 22)
        Me.BindingNavigatorCountItem.Text = "of {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Total number of items"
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
        'BindingNavigatorAddNewItem
        '
        Me.BindingNavigatorAddNewItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorAddNewItem.Image = CType(resources.GetObject("BindingNavigatorAddNewItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorAddNewItem.Name = "BindingNavigatorAddNewItem"
        Me.BindingNavigatorAddNewItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorAddNewItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorAddNewItem.Text = "Add new"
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
        'HeadingsBindingNavigatorSaveItem
        '
        Me.HeadingsBindingNavigatorSaveItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HeadingsBindingNavigatorSaveItem.Image = CType(resources.GetObject("HeadingsBindingNavigatorSaveItem.Image"), System.Drawing.Image)
        Me.HeadingsBindingNavigatorSaveItem.Name = "HeadingsBindingNavigatorSaveItem"
        Me.HeadingsBindingNavigatorSaveItem.Size = New System.Drawing.Size(23, 22)
        Me.HeadingsBindingNavigatorSaveItem.Text = "Save Data"
        '
        'HeadingsBindingNavigator
        '
        Me.HeadingsBindingNavigator.AddNewItem = Me.BindingNavigatorAddNewItem
        Me.HeadingsBindingNavigator.BindingSource = Me.HeadingsBindingSource
        Me.HeadingsBindingNavigator.CountItem = Me.BindingNavigatorCountItem
        Me.HeadingsBindingNavigator.DeleteItem = Me.BindingNavigatorDeleteItem
        Me.HeadingsBindingNavigator.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.BindingNavigatorAddNewItem, Me.BindingNavigatorDeleteItem, Me.HeadingsBindingNavigatorSaveItem})
        Me.HeadingsBindingNavigator.Location = New System.Drawing.Point(0, 0)
        Me.HeadingsBindingNavigator.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.HeadingsBindingNavigator.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.HeadingsBindingNavigator.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.HeadingsBindingNavigator.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.HeadingsBindingNavigator.Name = "HeadingsBindingNavigator"
        Me.HeadingsBindingNavigator.PositionItem = Me.BindingNavigatorPositionItem
        Me.HeadingsBindingNavigator.Size = New System.Drawing.Size(444, 25)
        Me.HeadingsBindingNavigator.TabIndex = 13
        Me.HeadingsBindingNavigator.Text = "BindingNavigator1"
        '
        'Headings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(444, 499)
        Me.Controls.Add(Me.HeadingsDataGridView)
        Me.Controls.Add(Me.HeadingsBindingNavigator)
        Me.Controls.Add(Me.LabelEdit)
        Me.Controls.Add(Me.ButtonSelect)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Headings"
        Me.Text = "Headings Database"
        CType(Me.HeadingsDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HeadingsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HeadingsBindingNavigator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HeadingsBindingNavigator.ResumeLayout(False)
        Me.HeadingsBindingNavigator.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonSelect As System.Windows.Forms.Button
    Friend WithEvents LabelEdit As System.Windows.Forms.Label
    Friend WithEvents HeadingsDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents BindingNavigatorMoveFirstItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMovePreviousItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorCountItem As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorMoveNextItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveLastItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorAddNewItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorDeleteItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeadingsBindingNavigatorSaveItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeadingsBindingNavigator As System.Windows.Forms.BindingNavigator
    Friend WithEvents HeadingsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DataSet1 As Seismograph_Data_Analysis.DataSet1
    Friend WithEvents CodeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HeadingDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SN As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
