<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Analyze_Enlarge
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
        Me.TextBoxInformation = New System.Windows.Forms.TextBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.TextBoxLocator = New System.Windows.Forms.TextBox
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.PictureBoxWaveform = New System.Windows.Forms.PictureBox
        Me.PictureBoxAnalysis = New System.Windows.Forms.PictureBox
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.PictureBoxWaveform, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxAnalysis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBoxInformation
        '
        Me.TextBoxInformation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxInformation.Location = New System.Drawing.Point(3, 3)
        Me.TextBoxInformation.Multiline = True
        Me.TextBoxInformation.Name = "TextBoxInformation"
        Me.TextBoxInformation.Size = New System.Drawing.Size(196, 438)
        Me.TextBoxInformation.TabIndex = 0
        Me.TextBoxInformation.Text = "100" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "12/12/2010 15:38" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "R: 0.0000 in/s @ 30.1 Hz, 0.0000 sec" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Peak Acoustic: 100" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Peak Radial: 0" & _
            ".0000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Peak Vertical: 0.0000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Peak Transverse: 0.0000"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxInformation, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxLocator, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 75.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(202, 592)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'TextBoxLocator
        '
        Me.TextBoxLocator.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxLocator.Location = New System.Drawing.Point(3, 447)
        Me.TextBoxLocator.Multiline = True
        Me.TextBoxLocator.Name = "TextBoxLocator"
        Me.TextBoxLocator.Size = New System.Drawing.Size(196, 142)
        Me.TextBoxLocator.TabIndex = 1
        Me.TextBoxLocator.Text = "Data Locator Values"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBoxWaveform, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBoxAnalysis, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(202, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(615, 592)
        Me.TableLayoutPanel2.TabIndex = 2
        '
        'PictureBoxWaveform
        '
        Me.PictureBoxWaveform.BackColor = System.Drawing.Color.White
        Me.PictureBoxWaveform.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBoxWaveform.Location = New System.Drawing.Point(3, 3)
        Me.PictureBoxWaveform.Name = "PictureBoxWaveform"
        Me.PictureBoxWaveform.Size = New System.Drawing.Size(609, 290)
        Me.PictureBoxWaveform.TabIndex = 0
        Me.PictureBoxWaveform.TabStop = False
        '
        'PictureBoxAnalysis
        '
        Me.PictureBoxAnalysis.BackColor = System.Drawing.Color.White
        Me.PictureBoxAnalysis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBoxAnalysis.Location = New System.Drawing.Point(3, 299)
        Me.PictureBoxAnalysis.Name = "PictureBoxAnalysis"
        Me.PictureBoxAnalysis.Size = New System.Drawing.Size(609, 290)
        Me.PictureBoxAnalysis.TabIndex = 1
        Me.PictureBoxAnalysis.TabStop = False
        '
        'Analyze_Enlarge
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(817, 592)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Analyze_Enlarge"
        Me.Text = "Enlarged Analysis"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.PictureBoxWaveform, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxAnalysis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TextBoxInformation As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TextBoxLocator As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PictureBoxWaveform As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxAnalysis As System.Windows.Forms.PictureBox
End Class
