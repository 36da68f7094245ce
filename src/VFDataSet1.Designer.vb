<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VFDataSet1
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VFDataSet1))
        Me.ButtonSaveCurves = New System.Windows.Forms.Button
        Me.VFCurves = New Seismograph_Data_Analysis.Curves
        Me.Set_1_CurvesDataGridView = New System.Windows.Forms.DataGridView
        Me.Set_1_CurvesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.VFCurves, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Set_1_CurvesDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Set_1_CurvesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonSaveCurves
        '
        Me.ButtonSaveCurves.AutoSize = True
        Me.ButtonSaveCurves.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonSaveCurves.Image = CType(resources.GetObject("ButtonSaveCurves.Image"), System.Drawing.Image)
        Me.ButtonSaveCurves.Location = New System.Drawing.Point(272, 12)
        Me.ButtonSaveCurves.Name = "ButtonSaveCurves"
        Me.ButtonSaveCurves.Size = New System.Drawing.Size(38, 38)
        Me.ButtonSaveCurves.TabIndex = 20
        Me.ButtonSaveCurves.UseVisualStyleBackColor = True
        '
        'VFCurves
        '
        Me.VFCurves.DataSetName = "Curves"
        Me.VFCurves.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Set_1_CurvesDataGridView
        '
        Me.Set_1_CurvesDataGridView.AllowUserToAddRows = False
        Me.Set_1_CurvesDataGridView.AllowUserToDeleteRows = False
        Me.Set_1_CurvesDataGridView.AllowUserToResizeColumns = False
        Me.Set_1_CurvesDataGridView.AllowUserToResizeRows = False
        Me.Set_1_CurvesDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Set_1_CurvesDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3})
        Me.Set_1_CurvesDataGridView.Location = New System.Drawing.Point(9, 12)
        Me.Set_1_CurvesDataGridView.Name = "Set_1_CurvesDataGridView"
        Me.Set_1_CurvesDataGridView.Size = New System.Drawing.Size(257, 492)
        Me.Set_1_CurvesDataGridView.TabIndex = 21
        '
        'Set_1_CurvesBindingSource
        '
        Me.Set_1_CurvesBindingSource.DataMember = "Set 1 Curves"
        Me.Set_1_CurvesBindingSource.DataSource = Me.VFCurves
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Amplitude"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Amplitude"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Frequency"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Frequency"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Index"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Index"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'VFDataSet1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(347, 516)
        Me.Controls.Add(Me.Set_1_CurvesDataGridView)
        Me.Controls.Add(Me.ButtonSaveCurves)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "VFDataSet1"
        Me.Text = "Set 1 Data"
        CType(Me.VFCurves, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Set_1_CurvesDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Set_1_CurvesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents IndexDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Set1FrequencyDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Set1AmplitudeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonSaveCurves As System.Windows.Forms.Button
    Friend WithEvents VFCurves As Seismograph_Data_Analysis.Curves
    Friend WithEvents Set_1_CurvesDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Set_1_CurvesBindingSource As System.Windows.Forms.BindingSource
End Class
