<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintSetup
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
        Me.RadioButtonPrintAll = New System.Windows.Forms.RadioButton()
        Me.GroupBoxRecords = New System.Windows.Forms.GroupBox()
        Me.DataGridViewRecords = New System.Windows.Forms.DataGridView()
        Me.RadioButtonPrintSelected = New System.Windows.Forms.RadioButton()
        Me.RadioButtonPrintBar = New System.Windows.Forms.RadioButton()
        Me.RadioButtonPrintWave = New System.Windows.Forms.RadioButton()
        Me.GroupBoxScaling = New System.Windows.Forms.GroupBox()
        Me.RadioButtonManualScale = New System.Windows.Forms.RadioButton()
        Me.RadioButtonAutoScale = New System.Windows.Forms.RadioButton()
        Me.LabelSeisUnits = New System.Windows.Forms.Label()
        Me.TextBoxSeisScale = New System.Windows.Forms.TextBox()
        Me.LabelSeismic = New System.Windows.Forms.Label()
        Me.LabelAirUnits = New System.Windows.Forms.Label()
        Me.TextBoxAirScale = New System.Windows.Forms.TextBox()
        Me.LabelAcoustic = New System.Windows.Forms.Label()
        Me.GroupBoxWindow = New System.Windows.Forms.GroupBox()
        Me.RadioButtonManualWindow = New System.Windows.Forms.RadioButton()
        Me.RadioButtonAutoWindow = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxTo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxFrom = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.ColSelected = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBoxRecords.SuspendLayout()
        CType(Me.DataGridViewRecords, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxScaling.SuspendLayout()
        Me.GroupBoxWindow.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RadioButtonPrintAll
        '
        Me.RadioButtonPrintAll.AutoSize = True
        Me.RadioButtonPrintAll.Checked = True
        Me.RadioButtonPrintAll.Location = New System.Drawing.Point(23, 19)
        Me.RadioButtonPrintAll.Name = "RadioButtonPrintAll"
        Me.RadioButtonPrintAll.Size = New System.Drawing.Size(36, 17)
        Me.RadioButtonPrintAll.TabIndex = 1
        Me.RadioButtonPrintAll.TabStop = True
        Me.RadioButtonPrintAll.Text = "All"
        Me.RadioButtonPrintAll.UseVisualStyleBackColor = True
        '
        'GroupBoxRecords
        '
        Me.GroupBoxRecords.Controls.Add(Me.DataGridViewRecords)
        Me.GroupBoxRecords.Controls.Add(Me.RadioButtonPrintSelected)
        Me.GroupBoxRecords.Controls.Add(Me.RadioButtonPrintBar)
        Me.GroupBoxRecords.Controls.Add(Me.RadioButtonPrintWave)
        Me.GroupBoxRecords.Controls.Add(Me.RadioButtonPrintAll)
        Me.GroupBoxRecords.Location = New System.Drawing.Point(7, 10)
        Me.GroupBoxRecords.Name = "GroupBoxRecords"
        Me.GroupBoxRecords.Size = New System.Drawing.Size(254, 397)
        Me.GroupBoxRecords.TabIndex = 2
        Me.GroupBoxRecords.TabStop = False
        Me.GroupBoxRecords.Text = "Records to Print/Preview"
        '
        'DataGridViewRecords
        '
        Me.DataGridViewRecords.AllowUserToAddRows = False
        Me.DataGridViewRecords.AllowUserToDeleteRows = False
        Me.DataGridViewRecords.AllowUserToResizeColumns = False
        Me.DataGridViewRecords.AllowUserToResizeRows = False
        Me.DataGridViewRecords.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewRecords.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSelected, Me.ColName})
        Me.HelpProvider1.SetHelpKeyword(Me.DataGridViewRecords, "700")
        Me.HelpProvider1.SetHelpNavigator(Me.DataGridViewRecords, System.Windows.Forms.HelpNavigator.TopicId)
        Me.DataGridViewRecords.Location = New System.Drawing.Point(23, 111)
        Me.DataGridViewRecords.Name = "DataGridViewRecords"
        Me.DataGridViewRecords.RowHeadersVisible = False
        Me.HelpProvider1.SetShowHelp(Me.DataGridViewRecords, True)
        Me.DataGridViewRecords.Size = New System.Drawing.Size(219, 280)
        Me.DataGridViewRecords.TabIndex = 3
        '
        'RadioButtonPrintSelected
        '
        Me.RadioButtonPrintSelected.AutoSize = True
        Me.RadioButtonPrintSelected.Location = New System.Drawing.Point(23, 88)
        Me.RadioButtonPrintSelected.Name = "RadioButtonPrintSelected"
        Me.RadioButtonPrintSelected.Size = New System.Drawing.Size(67, 17)
        Me.RadioButtonPrintSelected.TabIndex = 4
        Me.RadioButtonPrintSelected.TabStop = True
        Me.RadioButtonPrintSelected.Text = "Selected"
        Me.RadioButtonPrintSelected.UseVisualStyleBackColor = True
        '
        'RadioButtonPrintBar
        '
        Me.RadioButtonPrintBar.AutoSize = True
        Me.RadioButtonPrintBar.Location = New System.Drawing.Point(23, 65)
        Me.RadioButtonPrintBar.Name = "RadioButtonPrintBar"
        Me.RadioButtonPrintBar.Size = New System.Drawing.Size(95, 17)
        Me.RadioButtonPrintBar.TabIndex = 3
        Me.RadioButtonPrintBar.TabStop = True
        Me.RadioButtonPrintBar.Text = "Just Bar Graph"
        Me.RadioButtonPrintBar.UseVisualStyleBackColor = True
        '
        'RadioButtonPrintWave
        '
        Me.RadioButtonPrintWave.AutoSize = True
        Me.RadioButtonPrintWave.Location = New System.Drawing.Point(23, 42)
        Me.RadioButtonPrintWave.Name = "RadioButtonPrintWave"
        Me.RadioButtonPrintWave.Size = New System.Drawing.Size(96, 17)
        Me.RadioButtonPrintWave.TabIndex = 2
        Me.RadioButtonPrintWave.Text = "Just Waveform"
        Me.RadioButtonPrintWave.UseVisualStyleBackColor = True
        '
        'GroupBoxScaling
        '
        Me.GroupBoxScaling.Controls.Add(Me.RadioButtonManualScale)
        Me.GroupBoxScaling.Controls.Add(Me.RadioButtonAutoScale)
        Me.GroupBoxScaling.Controls.Add(Me.LabelSeisUnits)
        Me.GroupBoxScaling.Controls.Add(Me.TextBoxSeisScale)
        Me.GroupBoxScaling.Controls.Add(Me.LabelSeismic)
        Me.GroupBoxScaling.Controls.Add(Me.LabelAirUnits)
        Me.GroupBoxScaling.Controls.Add(Me.TextBoxAirScale)
        Me.GroupBoxScaling.Controls.Add(Me.LabelAcoustic)
        Me.GroupBoxScaling.Location = New System.Drawing.Point(282, 12)
        Me.GroupBoxScaling.Name = "GroupBoxScaling"
        Me.GroupBoxScaling.Size = New System.Drawing.Size(206, 135)
        Me.GroupBoxScaling.TabIndex = 3
        Me.GroupBoxScaling.TabStop = False
        Me.GroupBoxScaling.Text = "Scaling"
        '
        'RadioButtonManualScale
        '
        Me.RadioButtonManualScale.AutoSize = True
        Me.RadioButtonManualScale.Location = New System.Drawing.Point(23, 49)
        Me.RadioButtonManualScale.Name = "RadioButtonManualScale"
        Me.RadioButtonManualScale.Size = New System.Drawing.Size(60, 17)
        Me.RadioButtonManualScale.TabIndex = 7
        Me.RadioButtonManualScale.Text = "Manual"
        Me.RadioButtonManualScale.UseVisualStyleBackColor = True
        '
        'RadioButtonAutoScale
        '
        Me.RadioButtonAutoScale.AutoSize = True
        Me.RadioButtonAutoScale.Checked = True
        Me.RadioButtonAutoScale.Location = New System.Drawing.Point(23, 19)
        Me.RadioButtonAutoScale.Name = "RadioButtonAutoScale"
        Me.RadioButtonAutoScale.Size = New System.Drawing.Size(72, 17)
        Me.RadioButtonAutoScale.TabIndex = 6
        Me.RadioButtonAutoScale.TabStop = True
        Me.RadioButtonAutoScale.Text = "Automatic"
        Me.RadioButtonAutoScale.UseVisualStyleBackColor = True
        '
        'LabelSeisUnits
        '
        Me.LabelSeisUnits.AutoSize = True
        Me.LabelSeisUnits.Location = New System.Drawing.Point(130, 102)
        Me.LabelSeisUnits.Name = "LabelSeisUnits"
        Me.LabelSeisUnits.Size = New System.Drawing.Size(37, 13)
        Me.LabelSeisUnits.TabIndex = 5
        Me.LabelSeisUnits.Text = "in/sec"
        '
        'TextBoxSeisScale
        '
        Me.TextBoxSeisScale.Enabled = False
        Me.TextBoxSeisScale.Location = New System.Drawing.Point(93, 99)
        Me.TextBoxSeisScale.MaxLength = 5
        Me.TextBoxSeisScale.Name = "TextBoxSeisScale"
        Me.TextBoxSeisScale.Size = New System.Drawing.Size(33, 20)
        Me.TextBoxSeisScale.TabIndex = 4
        Me.TextBoxSeisScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelSeismic
        '
        Me.LabelSeismic.AutoSize = True
        Me.LabelSeismic.Location = New System.Drawing.Point(40, 102)
        Me.LabelSeismic.Name = "LabelSeismic"
        Me.LabelSeismic.Size = New System.Drawing.Size(43, 13)
        Me.LabelSeismic.TabIndex = 3
        Me.LabelSeismic.Text = "Seismic"
        '
        'LabelAirUnits
        '
        Me.LabelAirUnits.AutoSize = True
        Me.LabelAirUnits.Location = New System.Drawing.Point(130, 75)
        Me.LabelAirUnits.Name = "LabelAirUnits"
        Me.LabelAirUnits.Size = New System.Drawing.Size(20, 13)
        Me.LabelAirUnits.TabIndex = 2
        Me.LabelAirUnits.Text = "dB"
        '
        'TextBoxAirScale
        '
        Me.TextBoxAirScale.Enabled = False
        Me.TextBoxAirScale.Location = New System.Drawing.Point(93, 72)
        Me.TextBoxAirScale.MaxLength = 5
        Me.TextBoxAirScale.Name = "TextBoxAirScale"
        Me.TextBoxAirScale.Size = New System.Drawing.Size(33, 20)
        Me.TextBoxAirScale.TabIndex = 1
        Me.TextBoxAirScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelAcoustic
        '
        Me.LabelAcoustic.AutoSize = True
        Me.LabelAcoustic.Location = New System.Drawing.Point(40, 75)
        Me.LabelAcoustic.Name = "LabelAcoustic"
        Me.LabelAcoustic.Size = New System.Drawing.Size(48, 13)
        Me.LabelAcoustic.TabIndex = 0
        Me.LabelAcoustic.Text = "Acoustic"
        '
        'GroupBoxWindow
        '
        Me.GroupBoxWindow.Controls.Add(Me.RadioButtonManualWindow)
        Me.GroupBoxWindow.Controls.Add(Me.RadioButtonAutoWindow)
        Me.GroupBoxWindow.Controls.Add(Me.Label1)
        Me.GroupBoxWindow.Controls.Add(Me.TextBoxTo)
        Me.GroupBoxWindow.Controls.Add(Me.Label3)
        Me.GroupBoxWindow.Controls.Add(Me.TextBoxFrom)
        Me.GroupBoxWindow.Location = New System.Drawing.Point(282, 165)
        Me.GroupBoxWindow.Name = "GroupBoxWindow"
        Me.GroupBoxWindow.Size = New System.Drawing.Size(206, 108)
        Me.GroupBoxWindow.TabIndex = 4
        Me.GroupBoxWindow.TabStop = False
        Me.GroupBoxWindow.Text = "Time Window"
        '
        'RadioButtonManualWindow
        '
        Me.RadioButtonManualWindow.AutoSize = True
        Me.RadioButtonManualWindow.Location = New System.Drawing.Point(23, 49)
        Me.RadioButtonManualWindow.Name = "RadioButtonManualWindow"
        Me.RadioButtonManualWindow.Size = New System.Drawing.Size(60, 17)
        Me.RadioButtonManualWindow.TabIndex = 7
        Me.RadioButtonManualWindow.Text = "Manual"
        Me.RadioButtonManualWindow.UseVisualStyleBackColor = True
        '
        'RadioButtonAutoWindow
        '
        Me.RadioButtonAutoWindow.AutoSize = True
        Me.RadioButtonAutoWindow.Checked = True
        Me.RadioButtonAutoWindow.Location = New System.Drawing.Point(23, 19)
        Me.RadioButtonAutoWindow.Name = "RadioButtonAutoWindow"
        Me.RadioButtonAutoWindow.Size = New System.Drawing.Size(72, 17)
        Me.RadioButtonAutoWindow.TabIndex = 6
        Me.RadioButtonAutoWindow.TabStop = True
        Me.RadioButtonAutoWindow.Text = "Automatic"
        Me.RadioButtonAutoWindow.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(157, 75)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "sec"
        '
        'TextBoxTo
        '
        Me.TextBoxTo.Enabled = False
        Me.TextBoxTo.Location = New System.Drawing.Point(113, 72)
        Me.TextBoxTo.MaxLength = 7
        Me.TextBoxTo.Name = "TextBoxTo"
        Me.TextBoxTo.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxTo.TabIndex = 4
        Me.TextBoxTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(94, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "to"
        '
        'TextBoxFrom
        '
        Me.TextBoxFrom.Enabled = False
        Me.TextBoxFrom.Location = New System.Drawing.Point(43, 72)
        Me.TextBoxFrom.MaxLength = 7
        Me.TextBoxFrom.Name = "TextBoxFrom"
        Me.TextBoxFrom.Size = New System.Drawing.Size(47, 20)
        Me.TextBoxFrom.TabIndex = 1
        Me.TextBoxFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(342, 378)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 5
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "C:\HelpandManualProjects\SDAV10\SDAV10.chm"
        '
        'ColSelected
        '
        Me.ColSelected.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSelected.HeaderText = "Selected"
        Me.ColSelected.Name = "ColSelected"
        Me.ColSelected.TrueValue = "1"
        Me.ColSelected.Width = 55
        '
        'ColName
        '
        Me.ColName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColName.HeaderText = "Record"
        Me.ColName.Name = "ColName"
        Me.ColName.Width = 67
        '
        'PrintSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(506, 419)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.GroupBoxWindow)
        Me.Controls.Add(Me.GroupBoxScaling)
        Me.Controls.Add(Me.GroupBoxRecords)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "PrintSetup"
        Me.Text = "Print Setup"
        Me.GroupBoxRecords.ResumeLayout(False)
        Me.GroupBoxRecords.PerformLayout()
        CType(Me.DataGridViewRecords, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxScaling.ResumeLayout(False)
        Me.GroupBoxScaling.PerformLayout()
        Me.GroupBoxWindow.ResumeLayout(False)
        Me.GroupBoxWindow.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RadioButtonPrintAll As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxRecords As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonPrintSelected As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonPrintBar As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonPrintWave As System.Windows.Forms.RadioButton
    Friend WithEvents DataGridViewRecords As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBoxScaling As System.Windows.Forms.GroupBox
    Friend WithEvents LabelAcoustic As System.Windows.Forms.Label
    Friend WithEvents RadioButtonAutoScale As System.Windows.Forms.RadioButton
    Friend WithEvents LabelSeisUnits As System.Windows.Forms.Label
    Friend WithEvents TextBoxSeisScale As System.Windows.Forms.TextBox
    Friend WithEvents LabelSeismic As System.Windows.Forms.Label
    Friend WithEvents LabelAirUnits As System.Windows.Forms.Label
    Friend WithEvents TextBoxAirScale As System.Windows.Forms.TextBox
    Friend WithEvents RadioButtonManualScale As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxWindow As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonManualWindow As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonAutoWindow As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxTo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxFrom As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents ColSelected As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColName As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
