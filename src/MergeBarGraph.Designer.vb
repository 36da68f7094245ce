<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MergeBarGraph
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ListBoxRecords = New System.Windows.Forms.ListBox()
        Me.ButtonMerge = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(228, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Bargraph records to merge, oldest record first:"
        '
        'ListBoxRecords
        '
        Me.ListBoxRecords.FormattingEnabled = True
        Me.ListBoxRecords.Location = New System.Drawing.Point(15, 28)
        Me.ListBoxRecords.Name = "ListBoxRecords"
        Me.ListBoxRecords.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.ListBoxRecords.Size = New System.Drawing.Size(330, 199)
        Me.ListBoxRecords.TabIndex = 1
        '
        'ButtonMerge
        '
        Me.ButtonMerge.Location = New System.Drawing.Point(189, 239)
        Me.ButtonMerge.Name = "ButtonMerge"
        Me.ButtonMerge.Size = New System.Drawing.Size(75, 23)
        Me.ButtonMerge.TabIndex = 2
        Me.ButtonMerge.Text = "Merge..."
        Me.ButtonMerge.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(270, 239)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 3
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'MergeBarGraph
        '
        Me.AcceptButton = Me.ButtonMerge
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(357, 274)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonMerge)
        Me.Controls.Add(Me.ListBoxRecords)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MergeBarGraph"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Merge Bargraph Records"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ListBoxRecords As System.Windows.Forms.ListBox
    Friend WithEvents ButtonMerge As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
End Class
