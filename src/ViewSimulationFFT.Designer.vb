<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ViewSimulationFFT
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ViewSimulationFFT))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBoxR = New System.Windows.Forms.PictureBox()
        Me.PictureBoxV = New System.Windows.Forms.PictureBox()
        Me.PictureBoxT = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PictureBoxR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBoxR, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBoxV, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBoxT, 2, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 354.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(992, 354)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'PictureBoxR
        '
        Me.PictureBoxR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBoxR.Location = New System.Drawing.Point(3, 3)
        Me.PictureBoxR.Name = "PictureBoxR"
        Me.PictureBoxR.Size = New System.Drawing.Size(324, 348)
        Me.PictureBoxR.TabIndex = 0
        Me.PictureBoxR.TabStop = False
        '
        'PictureBoxV
        '
        Me.PictureBoxV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBoxV.Location = New System.Drawing.Point(333, 3)
        Me.PictureBoxV.Name = "PictureBoxV"
        Me.PictureBoxV.Size = New System.Drawing.Size(324, 348)
        Me.PictureBoxV.TabIndex = 1
        Me.PictureBoxV.TabStop = False
        '
        'PictureBoxT
        '
        Me.PictureBoxT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBoxT.Location = New System.Drawing.Point(663, 3)
        Me.PictureBoxT.Name = "PictureBoxT"
        Me.PictureBoxT.Size = New System.Drawing.Size(326, 348)
        Me.PictureBoxT.TabIndex = 2
        Me.PictureBoxT.TabStop = False
        '
        'ViewSimulationFFT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(992, 354)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ViewSimulationFFT"
        Me.Text = "View Simulation FFT"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.PictureBoxR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents PictureBoxR As System.Windows.Forms.PictureBox
    Public WithEvents PictureBoxV As System.Windows.Forms.PictureBox
    Public WithEvents PictureBoxT As System.Windows.Forms.PictureBox
End Class
