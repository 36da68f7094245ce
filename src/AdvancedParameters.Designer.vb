<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdvancedParameters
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
        Me.CheckBoxUseAdvanced = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxLoad = New System.Windows.Forms.TextBox()
        Me.TextBoxConfinement = New System.Windows.Forms.TextBox()
        Me.TextBoxDecayRate = New System.Windows.Forms.TextBox()
        Me.TextBoxVelocity = New System.Windows.Forms.TextBox()
        Me.DataGridViewSignatures = New System.Windows.Forms.DataGridView()
        Me.ColumnSignature = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnNorth = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnEast = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnDistance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LabelTiming = New System.Windows.Forms.Label()
        Me.ButtonImportTiming = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.DataGridViewSignatures, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(326, 366)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 11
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
        'CheckBoxUseAdvanced
        '
        Me.CheckBoxUseAdvanced.AutoSize = True
        Me.CheckBoxUseAdvanced.Location = New System.Drawing.Point(15, 12)
        Me.CheckBoxUseAdvanced.Name = "CheckBoxUseAdvanced"
        Me.CheckBoxUseAdvanced.Size = New System.Drawing.Size(213, 17)
        Me.CheckBoxUseAdvanced.TabIndex = 0
        Me.CheckBoxUseAdvanced.Text = "Use the advanced signature parameters"
        Me.CheckBoxUseAdvanced.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(180, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Explosive load of the signature blast"
        '
        'TextBoxLoad
        '
        Me.TextBoxLoad.Location = New System.Drawing.Point(262, 40)
        Me.TextBoxLoad.Name = "TextBoxLoad"
        Me.TextBoxLoad.Size = New System.Drawing.Size(80, 20)
        Me.TextBoxLoad.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(205, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Confinement index of the signature blast"
        '
        'TextBoxConfinement
        '
        Me.TextBoxConfinement.Location = New System.Drawing.Point(262, 66)
        Me.TextBoxConfinement.Name = "TextBoxConfinement"
        Me.TextBoxConfinement.Size = New System.Drawing.Size(80, 20)
        Me.TextBoxConfinement.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(216, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Decay rate (exponent of the scaled distance)"
        '
        'TextBoxDecayRate
        '
        Me.TextBoxDecayRate.Location = New System.Drawing.Point(262, 92)
        Me.TextBoxDecayRate.Name = "TextBoxDecayRate"
        Me.TextBoxDecayRate.Size = New System.Drawing.Size(80, 20)
        Me.TextBoxDecayRate.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 121)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(244, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Propagation velocity (coordinate units per second)"
        '
        'TextBoxVelocity
        '
        Me.TextBoxVelocity.Location = New System.Drawing.Point(262, 118)
        Me.TextBoxVelocity.Name = "TextBoxVelocity"
        Me.TextBoxVelocity.Size = New System.Drawing.Size(80, 20)
        Me.TextBoxVelocity.TabIndex = 8
        '
        'DataGridViewSignatures
        '
        Me.DataGridViewSignatures.AllowUserToAddRows = False
        Me.DataGridViewSignatures.AllowUserToDeleteRows = False
        Me.DataGridViewSignatures.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewSignatures.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnSignature, Me.ColumnNorth, Me.ColumnEast, Me.ColumnDistance})
        Me.DataGridViewSignatures.Location = New System.Drawing.Point(15, 150)
        Me.DataGridViewSignatures.Name = "DataGridViewSignatures"
        Me.DataGridViewSignatures.RowHeadersVisible = False
        Me.DataGridViewSignatures.Size = New System.Drawing.Size(457, 170)
        Me.DataGridViewSignatures.TabIndex = 9
        '
        'ColumnSignature
        '
        Me.ColumnSignature.HeaderText = "Signature"
        Me.ColumnSignature.Name = "ColumnSignature"
        Me.ColumnSignature.ReadOnly = True
        Me.ColumnSignature.Width = 160
        '
        'ColumnNorth
        '
        Me.ColumnNorth.HeaderText = "North"
        Me.ColumnNorth.Name = "ColumnNorth"
        Me.ColumnNorth.Width = 95
        '
        'ColumnEast
        '
        Me.ColumnEast.HeaderText = "East"
        Me.ColumnEast.Name = "ColumnEast"
        Me.ColumnEast.Width = 95
        '
        'ColumnDistance
        '
        Me.ColumnDistance.HeaderText = "Distance"
        Me.ColumnDistance.Name = "ColumnDistance"
        Me.ColumnDistance.Width = 85
        '
        'LabelTiming
        '
        Me.LabelTiming.Location = New System.Drawing.Point(12, 332)
        Me.LabelTiming.Name = "LabelTiming"
        Me.LabelTiming.Size = New System.Drawing.Size(340, 26)
        Me.LabelTiming.TabIndex = 10
        '
        'ButtonImportTiming
        '
        Me.ButtonImportTiming.Location = New System.Drawing.Point(362, 329)
        Me.ButtonImportTiming.Name = "ButtonImportTiming"
        Me.ButtonImportTiming.Size = New System.Drawing.Size(110, 23)
        Me.ButtonImportTiming.TabIndex = 12
        Me.ButtonImportTiming.Text = "Import Timing..."
        Me.ButtonImportTiming.UseVisualStyleBackColor = True
        '
        'AdvancedParameters
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(484, 407)
        Me.Controls.Add(Me.ButtonImportTiming)
        Me.Controls.Add(Me.LabelTiming)
        Me.Controls.Add(Me.DataGridViewSignatures)
        Me.Controls.Add(Me.TextBoxVelocity)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBoxDecayRate)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBoxConfinement)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBoxLoad)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CheckBoxUseAdvanced)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AdvancedParameters"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Advanced Signature Parameters"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.DataGridViewSignatures, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents CheckBoxUseAdvanced As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBoxLoad As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxConfinement As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxDecayRate As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxVelocity As System.Windows.Forms.TextBox
    Friend WithEvents DataGridViewSignatures As System.Windows.Forms.DataGridView
    Friend WithEvents ColumnSignature As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnNorth As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnEast As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnDistance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LabelTiming As System.Windows.Forms.Label
    Friend WithEvents ButtonImportTiming As System.Windows.Forms.Button
End Class
