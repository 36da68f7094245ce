<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ModifyBarParameters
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.LabelWindow = New System.Windows.Forms.Label()
        Me.TextBoxFrom = New System.Windows.Forms.TextBox()
        Me.LabelTo = New System.Windows.Forms.Label()
        Me.TextBoxTo = New System.Windows.Forms.TextBox()
        Me.LabelMarks = New System.Windows.Forms.Label()
        Me.ListBoxBarTimeMarks = New System.Windows.Forms.ListBox()
        Me.LabelStartMarks = New System.Windows.Forms.Label()
        Me.TextBoxStartMarks = New System.Windows.Forms.TextBox()
        Me.LabelSkipSamples = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.LabelSamples = New System.Windows.Forms.Label()
        Me.LabelAmplitudes = New System.Windows.Forms.Label()
        Me.TextBoxSeismic = New System.Windows.Forms.TextBox()
        Me.LabelIPS = New System.Windows.Forms.Label()
        Me.LabeldB = New System.Windows.Forms.Label()
        Me.TextBoxAcoustic = New System.Windows.Forms.TextBox()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(233, 229)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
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
        'LabelWindow
        '
        Me.LabelWindow.AutoSize = True
        Me.LabelWindow.Location = New System.Drawing.Point(11, 15)
        Me.LabelWindow.Name = "LabelWindow"
        Me.LabelWindow.Size = New System.Drawing.Size(72, 13)
        Me.LabelWindow.TabIndex = 1
        Me.LabelWindow.Text = "Window From"
        '
        'TextBoxFrom
        '
        Me.TextBoxFrom.Location = New System.Drawing.Point(87, 12)
        Me.TextBoxFrom.Name = "TextBoxFrom"
        Me.TextBoxFrom.Size = New System.Drawing.Size(130, 20)
        Me.TextBoxFrom.TabIndex = 2
        '
        'LabelTo
        '
        Me.LabelTo.AutoSize = True
        Me.LabelTo.Location = New System.Drawing.Point(218, 16)
        Me.LabelTo.Name = "LabelTo"
        Me.LabelTo.Size = New System.Drawing.Size(16, 13)
        Me.LabelTo.TabIndex = 3
        Me.LabelTo.Text = "to"
        '
        'TextBoxTo
        '
        Me.TextBoxTo.Location = New System.Drawing.Point(233, 13)
        Me.TextBoxTo.Name = "TextBoxTo"
        Me.TextBoxTo.Size = New System.Drawing.Size(130, 20)
        Me.TextBoxTo.TabIndex = 4
        '
        'LabelMarks
        '
        Me.LabelMarks.AutoSize = True
        Me.LabelMarks.Location = New System.Drawing.Point(11, 45)
        Me.LabelMarks.Name = "LabelMarks"
        Me.LabelMarks.Size = New System.Drawing.Size(62, 13)
        Me.LabelMarks.TabIndex = 5
        Me.LabelMarks.Text = "Time Marks"
        '
        'ListBoxBarTimeMarks
        '
        Me.ListBoxBarTimeMarks.FormattingEnabled = True
        Me.ListBoxBarTimeMarks.Items.AddRange(New Object() {"1 Minute", "15 Minutes", "30 Minutes", "45 Minutes", "1 Hour", "2 Hours", "4 Hours", "6 Hours", "12 Hours", "1 Day", "1 Week"})
        Me.ListBoxBarTimeMarks.Location = New System.Drawing.Point(87, 45)
        Me.ListBoxBarTimeMarks.Name = "ListBoxBarTimeMarks"
        Me.ListBoxBarTimeMarks.Size = New System.Drawing.Size(92, 82)
        Me.ListBoxBarTimeMarks.TabIndex = 7
        '
        'LabelStartMarks
        '
        Me.LabelStartMarks.AutoSize = True
        Me.LabelStartMarks.Location = New System.Drawing.Point(188, 48)
        Me.LabelStartMarks.Name = "LabelStartMarks"
        Me.LabelStartMarks.Size = New System.Drawing.Size(55, 13)
        Me.LabelStartMarks.TabIndex = 8
        Me.LabelStartMarks.Text = "Starting at"
        '
        'TextBoxStartMarks
        '
        Me.TextBoxStartMarks.Location = New System.Drawing.Point(249, 45)
        Me.TextBoxStartMarks.Name = "TextBoxStartMarks"
        Me.TextBoxStartMarks.Size = New System.Drawing.Size(130, 20)
        Me.TextBoxStartMarks.TabIndex = 9
        '
        'LabelSkipSamples
        '
        Me.LabelSkipSamples.AutoSize = True
        Me.LabelSkipSamples.Location = New System.Drawing.Point(11, 143)
        Me.LabelSkipSamples.Name = "LabelSkipSamples"
        Me.LabelSkipSamples.Size = New System.Drawing.Size(92, 13)
        Me.LabelSkipSamples.TabIndex = 10
        Me.LabelSkipSamples.Text = "Show Peak Every"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(104, 141)
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(40, 20)
        Me.NumericUpDown1.TabIndex = 11
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LabelSamples
        '
        Me.LabelSamples.AutoSize = True
        Me.LabelSamples.Location = New System.Drawing.Point(146, 143)
        Me.LabelSamples.Name = "LabelSamples"
        Me.LabelSamples.Size = New System.Drawing.Size(47, 13)
        Me.LabelSamples.TabIndex = 12
        Me.LabelSamples.Text = "Samples"
        '
        'LabelAmplitudes
        '
        Me.LabelAmplitudes.AutoSize = True
        Me.LabelAmplitudes.Location = New System.Drawing.Point(11, 177)
        Me.LabelAmplitudes.Name = "LabelAmplitudes"
        Me.LabelAmplitudes.Size = New System.Drawing.Size(149, 13)
        Me.LabelAmplitudes.TabIndex = 13
        Me.LabelAmplitudes.Text = "Show Amplitudes  at or Above"
        '
        'TextBoxSeismic
        '
        Me.TextBoxSeismic.Location = New System.Drawing.Point(162, 174)
        Me.TextBoxSeismic.Name = "TextBoxSeismic"
        Me.TextBoxSeismic.Size = New System.Drawing.Size(34, 20)
        Me.TextBoxSeismic.TabIndex = 14
        Me.TextBoxSeismic.Text = "0"
        Me.TextBoxSeismic.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelIPS
        '
        Me.LabelIPS.AutoSize = True
        Me.LabelIPS.Location = New System.Drawing.Point(196, 177)
        Me.LabelIPS.Name = "LabelIPS"
        Me.LabelIPS.Size = New System.Drawing.Size(37, 13)
        Me.LabelIPS.TabIndex = 15
        Me.LabelIPS.Text = "in/sec"
        '
        'LabeldB
        '
        Me.LabeldB.AutoSize = True
        Me.LabeldB.Location = New System.Drawing.Point(197, 203)
        Me.LabeldB.Name = "LabeldB"
        Me.LabeldB.Size = New System.Drawing.Size(20, 13)
        Me.LabeldB.TabIndex = 17
        Me.LabeldB.Text = "dB"
        '
        'TextBoxAcoustic
        '
        Me.TextBoxAcoustic.Location = New System.Drawing.Point(163, 200)
        Me.TextBoxAcoustic.Name = "TextBoxAcoustic"
        Me.TextBoxAcoustic.Size = New System.Drawing.Size(34, 20)
        Me.TextBoxAcoustic.TabIndex = 16
        Me.TextBoxAcoustic.Text = "0"
        Me.TextBoxAcoustic.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "C:\HelpandManualProjects\SDAV10\SDAV10.chm"
        '
        'ModifyBarParameters
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(391, 270)
        Me.Controls.Add(Me.LabeldB)
        Me.Controls.Add(Me.TextBoxAcoustic)
        Me.Controls.Add(Me.LabelIPS)
        Me.Controls.Add(Me.TextBoxSeismic)
        Me.Controls.Add(Me.LabelAmplitudes)
        Me.Controls.Add(Me.LabelSamples)
        Me.Controls.Add(Me.NumericUpDown1)
        Me.Controls.Add(Me.LabelSkipSamples)
        Me.Controls.Add(Me.TextBoxStartMarks)
        Me.Controls.Add(Me.LabelStartMarks)
        Me.Controls.Add(Me.ListBoxBarTimeMarks)
        Me.Controls.Add(Me.LabelMarks)
        Me.Controls.Add(Me.TextBoxTo)
        Me.Controls.Add(Me.LabelTo)
        Me.Controls.Add(Me.TextBoxFrom)
        Me.Controls.Add(Me.LabelWindow)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.HelpProvider1.SetHelpKeyword(Me, "700")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ModifyBarParameters"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Modify Bar Graph Parameters"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents LabelWindow As System.Windows.Forms.Label
    Friend WithEvents LabelTo As System.Windows.Forms.Label
    Friend WithEvents LabelMarks As System.Windows.Forms.Label
    Friend WithEvents LabelStartMarks As System.Windows.Forms.Label
    Friend WithEvents LabelSkipSamples As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelSamples As System.Windows.Forms.Label
    Friend WithEvents LabelAmplitudes As System.Windows.Forms.Label
    Friend WithEvents TextBoxSeismic As System.Windows.Forms.TextBox
    Friend WithEvents LabelIPS As System.Windows.Forms.Label
    Friend WithEvents LabeldB As System.Windows.Forms.Label
    Friend WithEvents TextBoxAcoustic As System.Windows.Forms.TextBox
    Public WithEvents TextBoxFrom As System.Windows.Forms.TextBox
    Public WithEvents TextBoxTo As System.Windows.Forms.TextBox
    Public WithEvents ListBoxBarTimeMarks As System.Windows.Forms.ListBox
    Public WithEvents TextBoxStartMarks As System.Windows.Forms.TextBox
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider

End Class
