<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FindInstrument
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FindInstrument))
        Me.LabelMsg = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.ResponseTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'LabelMsg
        '
        Me.LabelMsg.AccessibleDescription = Nothing
        Me.LabelMsg.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelMsg, "LabelMsg")
        Me.LabelMsg.Font = Nothing
        Me.LabelMsg.Name = "LabelMsg"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.AccessibleDescription = Nothing
        Me.ProgressBar1.AccessibleName = Nothing
        resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
        Me.ProgressBar1.BackgroundImage = Nothing
        Me.ProgressBar1.Font = Nothing
        Me.ProgressBar1.Maximum = 255
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.Value = 1
        '
        'ButtonCancel
        '
        Me.ButtonCancel.AccessibleDescription = Nothing
        Me.ButtonCancel.AccessibleName = Nothing
        resources.ApplyResources(Me.ButtonCancel, "ButtonCancel")
        Me.ButtonCancel.BackgroundImage = Nothing
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Font = Nothing
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'SerialPort1
        '
        Me.SerialPort1.ReadBufferSize = 20000
        '
        'ResponseTimer
        '
        Me.ResponseTimer.Interval = 3000
        '
        'FindInstrument
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Nothing
        Me.CancelButton = Me.ButtonCancel
        Me.ControlBox = False
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.LabelMsg)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = Nothing
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FindInstrument"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelMsg As System.Windows.Forms.Label
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Public WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents ResponseTimer As System.Windows.Forms.Timer
    Public WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
End Class
