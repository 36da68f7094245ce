<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VFDataSet3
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VFDataSet3))
        Me.VFCurves = New Seismograph_Data_Analysis.Curves()
        Me.Set_3_CurvesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Set_3_CurvesDataGridView = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ButtonSaveCurves = New System.Windows.Forms.Button()
        CType(Me.VFCurves, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Set_3_CurvesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Set_3_CurvesDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'VFCurves
        '
        Me.VFCurves.DataSetName = "Curves"
        Me.VFCurves.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Set_3_CurvesBindingSource
        '
        Me.Set_3_CurvesBindingSource.DataMember = "Set 3 Curves"
        Me.Set_3_CurvesBindingSource.DataSource = Me.VFCurves
        '
        'Set_3_CurvesDataGridView
        '
        Me.Set_3_CurvesDataGridView.AllowUserToAddRows = False
        Me.Set_3_CurvesDataGridView.AllowUserToDeleteRows = False
        Me.Set_3_CurvesDataGridView.AllowUserToResizeColumns = False
        Me.Set_3_CurvesDataGridView.AllowUserToResizeRows = False
        Me.Set_3_CurvesDataGridView.AutoGenerateColumns = False
        Me.Set_3_CurvesDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Set_3_CurvesDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6})
        Me.Set_3_CurvesDataGridView.DataSource = Me.Set_3_CurvesBindingSource
        Me.Set_3_CurvesDataGridView.Location = New System.Drawing.Point(12, 12)
        Me.Set_3_CurvesDataGridView.Name = "Set_3_CurvesDataGridView"
        Me.Set_3_CurvesDataGridView.Size = New System.Drawing.Size(250, 492)
        Me.Set_3_CurvesDataGridView.TabIndex = 1
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "Index"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Index"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Visible = False
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "Frequency"
        Me.DataGridViewTextBoxColumn5.HeaderText = "Frequency"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "Amplitude"
        Me.DataGridViewTextBoxColumn6.HeaderText = "Amplitude"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'ButtonSaveCurves
        '
        Me.ButtonSaveCurves.AutoSize = True
        Me.ButtonSaveCurves.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonSaveCurves.Image = CType(resources.GetObject("ButtonSaveCurves.Image"), System.Drawing.Image)
        Me.ButtonSaveCurves.Location = New System.Drawing.Point(268, 12)
        Me.ButtonSaveCurves.Name = "ButtonSaveCurves"
        Me.ButtonSaveCurves.Size = New System.Drawing.Size(38, 38)
        Me.ButtonSaveCurves.TabIndex = 23
        Me.ButtonSaveCurves.UseVisualStyleBackColor = True
        '
        'VFDataSet3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(314, 516)
        Me.Controls.Add(Me.ButtonSaveCurves)
        Me.Controls.Add(Me.Set_3_CurvesDataGridView)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "VFDataSet3"
        Me.Text = "VFDataSet3"
        CType(Me.VFCurves, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Set_3_CurvesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Set_3_CurvesDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VFCurves As Seismograph_Data_Analysis.Curves
    Friend WithEvents Set_3_CurvesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Set_3_CurvesDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonSaveCurves As System.Windows.Forms.Button
End Class
