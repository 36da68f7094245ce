<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Animation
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Animation))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonReset = New System.Windows.Forms.Button()
        Me.ButtonAnimate = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NumericUpDownTiming = New System.Windows.Forms.NumericUpDown()
        Me.PictureBoxHoles = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBoxSimulation = New System.Windows.Forms.PictureBox()
        Me.PictureBoxSignature = New System.Windows.Forms.PictureBox()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.Panel1.SuspendLayout()
        CType(Me.NumericUpDownTiming, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxHoles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PictureBoxSimulation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxSignature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.Panel1.Controls.Add(Me.ButtonClose)
        Me.Panel1.Controls.Add(Me.ButtonReset)
        Me.Panel1.Controls.Add(Me.ButtonAnimate)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.NumericUpDownTiming)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(761, 52)
        Me.Panel1.TabIndex = 0
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.AutoSize = True
        Me.ButtonClose.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonClose.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClose.Location = New System.Drawing.Point(701, 21)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(48, 23)
        Me.ButtonClose.TabIndex = 40
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = False
        '
        'ButtonReset
        '
        Me.ButtonReset.AutoSize = True
        Me.ButtonReset.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonReset.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonReset.Location = New System.Drawing.Point(189, 22)
        Me.ButtonReset.Name = "ButtonReset"
        Me.ButtonReset.Size = New System.Drawing.Size(45, 23)
        Me.ButtonReset.TabIndex = 9
        Me.ButtonReset.Text = "Reset"
        Me.ButtonReset.UseVisualStyleBackColor = False
        '
        'ButtonAnimate
        '
        Me.ButtonAnimate.AutoSize = True
        Me.ButtonAnimate.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonAnimate.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonAnimate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonAnimate.Location = New System.Drawing.Point(116, 22)
        Me.ButtonAnimate.Name = "ButtonAnimate"
        Me.ButtonAnimate.Size = New System.Drawing.Size(55, 23)
        Me.ButtonAnimate.TabIndex = 8
        Me.ButtonAnimate.Text = "Animate"
        Me.ButtonAnimate.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Timing Control"
        '
        'NumericUpDownTiming
        '
        Me.NumericUpDownTiming.Location = New System.Drawing.Point(12, 25)
        Me.NumericUpDownTiming.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDownTiming.Name = "NumericUpDownTiming"
        Me.NumericUpDownTiming.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDownTiming.TabIndex = 0
        Me.NumericUpDownTiming.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PictureBoxHoles
        '
        Me.PictureBoxHoles.BackColor = System.Drawing.Color.White
        Me.PictureBoxHoles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBoxHoles.Location = New System.Drawing.Point(3, 3)
        Me.PictureBoxHoles.Name = "PictureBoxHoles"
        Me.PictureBoxHoles.Size = New System.Drawing.Size(755, 204)
        Me.PictureBoxHoles.TabIndex = 1
        Me.PictureBoxHoles.TabStop = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBoxSimulation, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBoxHoles, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBoxSignature, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 52)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(761, 630)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'PictureBoxSimulation
        '
        Me.PictureBoxSimulation.BackColor = System.Drawing.Color.White
        Me.PictureBoxSimulation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBoxSimulation.Location = New System.Drawing.Point(3, 423)
        Me.PictureBoxSimulation.Name = "PictureBoxSimulation"
        Me.PictureBoxSimulation.Size = New System.Drawing.Size(755, 204)
        Me.PictureBoxSimulation.TabIndex = 4
        Me.PictureBoxSimulation.TabStop = False
        '
        'PictureBoxSignature
        '
        Me.PictureBoxSignature.BackColor = System.Drawing.Color.White
        Me.PictureBoxSignature.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBoxSignature.Location = New System.Drawing.Point(3, 213)
        Me.PictureBoxSignature.Name = "PictureBoxSignature"
        Me.PictureBoxSignature.Size = New System.Drawing.Size(755, 204)
        Me.PictureBoxSignature.TabIndex = 3
        Me.PictureBoxSignature.TabStop = False
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "C:\HelpandManualProjects\SDAV10\SDAV10.chm"
        '
        'Animation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(761, 682)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Panel1)
        Me.HelpProvider1.SetHelpKeyword(Me, "840")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Animation"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "Simulation Animation"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NumericUpDownTiming, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxHoles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.PictureBoxSimulation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxSignature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownTiming As System.Windows.Forms.NumericUpDown
    Friend WithEvents ButtonReset As System.Windows.Forms.Button
    Friend WithEvents ButtonAnimate As System.Windows.Forms.Button
    Friend WithEvents PictureBoxHoles As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PictureBoxSimulation As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxSignature As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
End Class
