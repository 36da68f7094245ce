<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GetTimeLogOptions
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RadioButtonTerminal = New System.Windows.Forms.RadioButton()
        Me.RadioButtonFile = New System.Windows.Forms.RadioButton()
        Me.RadioButtonPrinter = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel1.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(196, 63)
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(117, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Send Time Log Data to"
        '
        'RadioButtonTerminal
        '
        Me.RadioButtonTerminal.AutoSize = True
        Me.RadioButtonTerminal.Checked = True
        Me.RadioButtonTerminal.Location = New System.Drawing.Point(142, 31)
        Me.RadioButtonTerminal.Name = "RadioButtonTerminal"
        Me.RadioButtonTerminal.Size = New System.Drawing.Size(65, 17)
        Me.RadioButtonTerminal.TabIndex = 2
        Me.RadioButtonTerminal.TabStop = True
        Me.RadioButtonTerminal.Text = "Terminal"
        Me.RadioButtonTerminal.UseVisualStyleBackColor = True
        '
        'RadioButtonFile
        '
        Me.RadioButtonFile.AutoSize = True
        Me.RadioButtonFile.Location = New System.Drawing.Point(222, 31)
        Me.RadioButtonFile.Name = "RadioButtonFile"
        Me.RadioButtonFile.Size = New System.Drawing.Size(41, 17)
        Me.RadioButtonFile.TabIndex = 3
        Me.RadioButtonFile.Text = "File"
        Me.RadioButtonFile.UseVisualStyleBackColor = True
        '
        'RadioButtonPrinter
        '
        Me.RadioButtonPrinter.AutoSize = True
        Me.RadioButtonPrinter.Location = New System.Drawing.Point(277, 31)
        Me.RadioButtonPrinter.Name = "RadioButtonPrinter"
        Me.RadioButtonPrinter.Size = New System.Drawing.Size(55, 17)
        Me.RadioButtonPrinter.TabIndex = 4
        Me.RadioButtonPrinter.Text = "Printer"
        Me.RadioButtonPrinter.UseVisualStyleBackColor = True
        '
        'GetTimeLogOptions
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(354, 104)
        Me.Controls.Add(Me.RadioButtonPrinter)
        Me.Controls.Add(Me.RadioButtonFile)
        Me.Controls.Add(Me.RadioButtonTerminal)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "GetTimeLogOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Get Time Log"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RadioButtonTerminal As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonFile As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonPrinter As System.Windows.Forms.RadioButton
End Class
