<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialModem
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DialModem))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.TextBoxModemString = New System.Windows.Forms.TextBox
        Me.LabelModemString = New System.Windows.Forms.Label
        Me.Remote = New Seismograph_Data_Analysis.Remote
        Me.RemoteDataBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RemoteDataDataGridView = New System.Windows.Forms.DataGridView
        Me.ButtonSaveRemote = New System.Windows.Forms.Button
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.Remote, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RemoteDataBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RemoteDataDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(501, 451)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(97, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.AutoSize = True
        Me.OK_Button.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(35, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Dial"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.AutoSize = True
        Me.Cancel_Button.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(44, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(50, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'TextBoxModemString
        '
        Me.TextBoxModemString.Location = New System.Drawing.Point(94, 44)
        Me.TextBoxModemString.Name = "TextBoxModemString"
        Me.TextBoxModemString.Size = New System.Drawing.Size(150, 20)
        Me.TextBoxModemString.TabIndex = 9
        '
        'LabelModemString
        '
        Me.LabelModemString.AutoSize = True
        Me.LabelModemString.Location = New System.Drawing.Point(16, 47)
        Me.LabelModemString.Name = "LabelModemString"
        Me.LabelModemString.Size = New System.Drawing.Size(72, 13)
        Me.LabelModemString.TabIndex = 8
        Me.LabelModemString.Text = "Modem String"
        '
        'Remote
        '
        Me.Remote.DataSetName = "Remote"
        Me.Remote.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'RemoteDataBindingSource
        '
        Me.RemoteDataBindingSource.DataMember = "RemoteData"
        Me.RemoteDataBindingSource.DataSource = Me.Remote
        '
        'RemoteDataDataGridView
        '
        Me.RemoteDataDataGridView.AllowUserToAddRows = False
        Me.RemoteDataDataGridView.AllowUserToDeleteRows = False
        Me.RemoteDataDataGridView.AllowUserToResizeRows = False
        Me.RemoteDataDataGridView.AutoGenerateColumns = False
        Me.RemoteDataDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.RemoteDataDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn4})
        Me.RemoteDataDataGridView.DataSource = Me.RemoteDataBindingSource
        Me.RemoteDataDataGridView.Location = New System.Drawing.Point(15, 74)
        Me.RemoteDataDataGridView.Name = "RemoteDataDataGridView"
        Me.RemoteDataDataGridView.Size = New System.Drawing.Size(580, 371)
        Me.RemoteDataDataGridView.TabIndex = 10
        '
        'ButtonSaveRemote
        '
        Me.ButtonSaveRemote.AutoSize = True
        Me.ButtonSaveRemote.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonSaveRemote.Image = CType(resources.GetObject("ButtonSaveRemote.Image"), System.Drawing.Image)
        Me.ButtonSaveRemote.Location = New System.Drawing.Point(273, 9)
        Me.ButtonSaveRemote.Name = "ButtonSaveRemote"
        Me.ButtonSaveRemote.Size = New System.Drawing.Size(87, 55)
        Me.ButtonSaveRemote.TabIndex = 23
        Me.ButtonSaveRemote.Text = "Save Changes"
        Me.ButtonSaveRemote.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonSaveRemote.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonSaveRemote.UseVisualStyleBackColor = True
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Code"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Code"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 57
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Number"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Number"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 50
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Port"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Port"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 32
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "Baud"
        Me.DataGridViewTextBoxColumn5.HeaderText = "Baud"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.Width = 38
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "FileCode"
        Me.DataGridViewTextBoxColumn4.HeaderText = "FileCode"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.Width = 54
        '
        'DialModem
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(610, 492)
        Me.Controls.Add(Me.ButtonSaveRemote)
        Me.Controls.Add(Me.RemoteDataDataGridView)
        Me.Controls.Add(Me.TextBoxModemString)
        Me.Controls.Add(Me.LabelModemString)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialModem"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Dial Modem"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.Remote, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RemoteDataBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RemoteDataDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TextBoxModemString As System.Windows.Forms.TextBox
    Friend WithEvents LabelModemString As System.Windows.Forms.Label
    Friend WithEvents Remote As Seismograph_Data_Analysis.Remote
    Friend WithEvents RemoteDataBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents RemoteDataDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonSaveRemote As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
