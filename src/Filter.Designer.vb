<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Filter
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
        Me.RadioButtonLowPass = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxLowPassSeismic = New System.Windows.Forms.TextBox()
        Me.TextBoxLowPassAcoustic = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxHighPassAcoustic = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxHighPassSeismic = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.RadioButtonHighPass = New System.Windows.Forms.RadioButton()
        Me.TextBoxBandPassAcousticFrom = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxBandPassSeismicFrom = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.RadioButtonBandPass = New System.Windows.Forms.RadioButton()
        Me.TextBoxBandPassAcousticTo = New System.Windows.Forms.TextBox()
        Me.TextBoxBandPassSeismicTo = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ButtonAccept = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'RadioButtonLowPass
        '
        Me.RadioButtonLowPass.AutoSize = True
        Me.RadioButtonLowPass.Location = New System.Drawing.Point(12, 12)
        Me.RadioButtonLowPass.Name = "RadioButtonLowPass"
        Me.RadioButtonLowPass.Size = New System.Drawing.Size(297, 17)
        Me.RadioButtonLowPass.TabIndex = 0
        Me.RadioButtonLowPass.Text = "Low Pass (removes frequencies above the entered value)"
        Me.RadioButtonLowPass.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Seismic"
        '
        'TextBoxLowPassSeismic
        '
        Me.TextBoxLowPassSeismic.Location = New System.Drawing.Point(57, 3)
        Me.TextBoxLowPassSeismic.MaxLength = 3
        Me.TextBoxLowPassSeismic.Name = "TextBoxLowPassSeismic"
        Me.TextBoxLowPassSeismic.Size = New System.Drawing.Size(28, 20)
        Me.TextBoxLowPassSeismic.TabIndex = 2
        Me.TextBoxLowPassSeismic.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxLowPassAcoustic
        '
        Me.TextBoxLowPassAcoustic.Location = New System.Drawing.Point(57, 29)
        Me.TextBoxLowPassAcoustic.MaxLength = 3
        Me.TextBoxLowPassAcoustic.Name = "TextBoxLowPassAcoustic"
        Me.TextBoxLowPassAcoustic.Size = New System.Drawing.Size(28, 20)
        Me.TextBoxLowPassAcoustic.TabIndex = 4
        Me.TextBoxLowPassAcoustic.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Acoustic"
        '
        'TextBoxHighPassAcoustic
        '
        Me.TextBoxHighPassAcoustic.Location = New System.Drawing.Point(57, 29)
        Me.TextBoxHighPassAcoustic.MaxLength = 3
        Me.TextBoxHighPassAcoustic.Name = "TextBoxHighPassAcoustic"
        Me.TextBoxHighPassAcoustic.Size = New System.Drawing.Size(28, 20)
        Me.TextBoxHighPassAcoustic.TabIndex = 9
        Me.TextBoxHighPassAcoustic.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Acoustic"
        '
        'TextBoxHighPassSeismic
        '
        Me.TextBoxHighPassSeismic.Location = New System.Drawing.Point(57, 3)
        Me.TextBoxHighPassSeismic.MaxLength = 3
        Me.TextBoxHighPassSeismic.Name = "TextBoxHighPassSeismic"
        Me.TextBoxHighPassSeismic.Size = New System.Drawing.Size(28, 20)
        Me.TextBoxHighPassSeismic.TabIndex = 7
        Me.TextBoxHighPassSeismic.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Seismic"
        '
        'RadioButtonHighPass
        '
        Me.RadioButtonHighPass.AutoSize = True
        Me.RadioButtonHighPass.Location = New System.Drawing.Point(12, 118)
        Me.RadioButtonHighPass.Name = "RadioButtonHighPass"
        Me.RadioButtonHighPass.Size = New System.Drawing.Size(297, 17)
        Me.RadioButtonHighPass.TabIndex = 5
        Me.RadioButtonHighPass.Text = "High Pass (removes frequencies below the entered value)"
        Me.RadioButtonHighPass.UseVisualStyleBackColor = True
        '
        'TextBoxBandPassAcousticFrom
        '
        Me.TextBoxBandPassAcousticFrom.Location = New System.Drawing.Point(57, 29)
        Me.TextBoxBandPassAcousticFrom.MaxLength = 3
        Me.TextBoxBandPassAcousticFrom.Name = "TextBoxBandPassAcousticFrom"
        Me.TextBoxBandPassAcousticFrom.Size = New System.Drawing.Size(28, 20)
        Me.TextBoxBandPassAcousticFrom.TabIndex = 14
        Me.TextBoxBandPassAcousticFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Acoustic"
        '
        'TextBoxBandPassSeismicFrom
        '
        Me.TextBoxBandPassSeismicFrom.Location = New System.Drawing.Point(57, 3)
        Me.TextBoxBandPassSeismicFrom.MaxLength = 3
        Me.TextBoxBandPassSeismicFrom.Name = "TextBoxBandPassSeismicFrom"
        Me.TextBoxBandPassSeismicFrom.Size = New System.Drawing.Size(28, 20)
        Me.TextBoxBandPassSeismicFrom.TabIndex = 12
        Me.TextBoxBandPassSeismicFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Seismic"
        '
        'RadioButtonBandPass
        '
        Me.RadioButtonBandPass.AutoSize = True
        Me.RadioButtonBandPass.Checked = True
        Me.RadioButtonBandPass.Location = New System.Drawing.Point(12, 221)
        Me.RadioButtonBandPass.Name = "RadioButtonBandPass"
        Me.RadioButtonBandPass.Size = New System.Drawing.Size(311, 17)
        Me.RadioButtonBandPass.TabIndex = 10
        Me.RadioButtonBandPass.TabStop = True
        Me.RadioButtonBandPass.Text = "Band Pass (removes frequencies outside the entered values)"
        Me.RadioButtonBandPass.UseVisualStyleBackColor = True
        '
        'TextBoxBandPassAcousticTo
        '
        Me.TextBoxBandPassAcousticTo.Location = New System.Drawing.Point(113, 29)
        Me.TextBoxBandPassAcousticTo.MaxLength = 3
        Me.TextBoxBandPassAcousticTo.Name = "TextBoxBandPassAcousticTo"
        Me.TextBoxBandPassAcousticTo.Size = New System.Drawing.Size(28, 20)
        Me.TextBoxBandPassAcousticTo.TabIndex = 16
        Me.TextBoxBandPassAcousticTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxBandPassSeismicTo
        '
        Me.TextBoxBandPassSeismicTo.Location = New System.Drawing.Point(113, 3)
        Me.TextBoxBandPassSeismicTo.MaxLength = 3
        Me.TextBoxBandPassSeismicTo.Name = "TextBoxBandPassSeismicTo"
        Me.TextBoxBandPassSeismicTo.Size = New System.Drawing.Size(28, 20)
        Me.TextBoxBandPassSeismicTo.TabIndex = 13
        Me.TextBoxBandPassSeismicTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(91, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(16, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "to"
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(91, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(16, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "to"
        '
        'ButtonAccept
        '
        Me.ButtonAccept.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ButtonAccept.AutoSize = True
        Me.ButtonAccept.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonAccept.Location = New System.Drawing.Point(3, 3)
        Me.ButtonAccept.Name = "ButtonAccept"
        Me.ButtonAccept.Size = New System.Drawing.Size(51, 23)
        Me.ButtonAccept.TabIndex = 19
        Me.ButtonAccept.Text = "Accept"
        Me.ButtonAccept.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ButtonCancel.AutoSize = True
        Me.ButtonCancel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonCancel.Location = New System.Drawing.Point(60, 3)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(50, 23)
        Me.ButtonCancel.TabIndex = 20
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxLowPassSeismic, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxLowPassAcoustic, 1, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(32, 35)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(107, 62)
        Me.TableLayoutPanel1.TabIndex = 35
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxHighPassSeismic, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxHighPassAcoustic, 1, 1)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(32, 141)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(107, 62)
        Me.TableLayoutPanel2.TabIndex = 36
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxBandPassSeismicFrom, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label7, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxBandPassSeismicTo, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label5, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxBandPassAcousticFrom, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxBandPassAcousticTo, 3, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label8, 2, 1)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(32, 244)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(145, 62)
        Me.TableLayoutPanel3.TabIndex = 37
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.Controls.Add(Me.ButtonAccept, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.ButtonCancel, 1, 0)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(210, 321)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(113, 29)
        Me.TableLayoutPanel4.TabIndex = 38
        '
        'Filter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(334, 362)
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.RadioButtonBandPass)
        Me.Controls.Add(Me.RadioButtonHighPass)
        Me.Controls.Add(Me.RadioButtonLowPass)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.HelpProvider1.SetHelpKeyword(Me, "700")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Name = "Filter"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "Filter"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RadioButtonLowPass As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxLowPassSeismic As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLowPassAcoustic As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxHighPassAcoustic As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxHighPassSeismic As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents RadioButtonHighPass As System.Windows.Forms.RadioButton
    Friend WithEvents TextBoxBandPassAcousticFrom As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBoxBandPassSeismicFrom As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents RadioButtonBandPass As System.Windows.Forms.RadioButton
    Friend WithEvents TextBoxBandPassAcousticTo As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxBandPassSeismicTo As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ButtonAccept As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
End Class
