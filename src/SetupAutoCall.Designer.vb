<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetupAutoCall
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBoxNumber3 = New System.Windows.Forms.TextBox()
        Me.RadioButtonNumber3 = New System.Windows.Forms.RadioButton()
        Me.TextBoxNumber2 = New System.Windows.Forms.TextBox()
        Me.RadioButtonNumber2 = New System.Windows.Forms.RadioButton()
        Me.TextBoxNumber1 = New System.Windows.Forms.TextBox()
        Me.RadioButtonNumber1 = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextBoxReDialDelay = New System.Windows.Forms.TextBox()
        Me.LabelReDialDelay = New System.Windows.Forms.Label()
        Me.TextBoxDialDelay = New System.Windows.Forms.TextBox()
        Me.LabelDialDelay = New System.Windows.Forms.Label()
        Me.TextBoxSend = New System.Windows.Forms.TextBox()
        Me.LabelSend = New System.Windows.Forms.Label()
        Me.TextBoxReceive = New System.Windows.Forms.TextBox()
        Me.LabelReceive = New System.Windows.Forms.Label()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.AutoSize = True
        Me.GroupBox1.Controls.Add(Me.TextBoxNumber3)
        Me.GroupBox1.Controls.Add(Me.RadioButtonNumber3)
        Me.GroupBox1.Controls.Add(Me.TextBoxNumber2)
        Me.GroupBox1.Controls.Add(Me.RadioButtonNumber2)
        Me.GroupBox1.Controls.Add(Me.TextBoxNumber1)
        Me.GroupBox1.Controls.Add(Me.RadioButtonNumber1)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(204, 140)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Telephone Numbers"
        '
        'TextBoxNumber3
        '
        Me.TextBoxNumber3.Location = New System.Drawing.Point(58, 101)
        Me.TextBoxNumber3.Name = "TextBoxNumber3"
        Me.TextBoxNumber3.Size = New System.Drawing.Size(118, 20)
        Me.TextBoxNumber3.TabIndex = 5
        '
        'RadioButtonNumber3
        '
        Me.RadioButtonNumber3.AutoSize = True
        Me.RadioButtonNumber3.Location = New System.Drawing.Point(14, 104)
        Me.RadioButtonNumber3.Name = "RadioButtonNumber3"
        Me.RadioButtonNumber3.Size = New System.Drawing.Size(38, 17)
        Me.RadioButtonNumber3.TabIndex = 4
        Me.RadioButtonNumber3.Text = "#3"
        Me.RadioButtonNumber3.UseVisualStyleBackColor = True
        '
        'TextBoxNumber2
        '
        Me.TextBoxNumber2.Location = New System.Drawing.Point(58, 65)
        Me.TextBoxNumber2.Name = "TextBoxNumber2"
        Me.TextBoxNumber2.Size = New System.Drawing.Size(118, 20)
        Me.TextBoxNumber2.TabIndex = 3
        '
        'RadioButtonNumber2
        '
        Me.RadioButtonNumber2.AutoSize = True
        Me.RadioButtonNumber2.Location = New System.Drawing.Point(14, 68)
        Me.RadioButtonNumber2.Name = "RadioButtonNumber2"
        Me.RadioButtonNumber2.Size = New System.Drawing.Size(38, 17)
        Me.RadioButtonNumber2.TabIndex = 2
        Me.RadioButtonNumber2.Text = "#2"
        Me.RadioButtonNumber2.UseVisualStyleBackColor = True
        '
        'TextBoxNumber1
        '
        Me.TextBoxNumber1.Location = New System.Drawing.Point(58, 26)
        Me.TextBoxNumber1.Name = "TextBoxNumber1"
        Me.TextBoxNumber1.Size = New System.Drawing.Size(118, 20)
        Me.TextBoxNumber1.TabIndex = 1
        '
        'RadioButtonNumber1
        '
        Me.RadioButtonNumber1.AutoSize = True
        Me.RadioButtonNumber1.Checked = True
        Me.RadioButtonNumber1.Location = New System.Drawing.Point(14, 29)
        Me.RadioButtonNumber1.Name = "RadioButtonNumber1"
        Me.RadioButtonNumber1.Size = New System.Drawing.Size(38, 17)
        Me.RadioButtonNumber1.TabIndex = 0
        Me.RadioButtonNumber1.TabStop = True
        Me.RadioButtonNumber1.Text = "#1"
        Me.RadioButtonNumber1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(216, 226)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(252, 29)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(155, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.AutoSize = True
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(120, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Accept and Configure"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextBoxReDialDelay)
        Me.GroupBox2.Controls.Add(Me.LabelReDialDelay)
        Me.GroupBox2.Controls.Add(Me.TextBoxDialDelay)
        Me.GroupBox2.Controls.Add(Me.LabelDialDelay)
        Me.GroupBox2.Controls.Add(Me.TextBoxSend)
        Me.GroupBox2.Controls.Add(Me.LabelSend)
        Me.GroupBox2.Controls.Add(Me.TextBoxReceive)
        Me.GroupBox2.Controls.Add(Me.LabelReceive)
        Me.GroupBox2.Location = New System.Drawing.Point(229, 16)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(250, 189)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Setup Information"
        '
        'TextBoxReDialDelay
        '
        Me.TextBoxReDialDelay.Location = New System.Drawing.Point(209, 151)
        Me.TextBoxReDialDelay.MaxLength = 3
        Me.TextBoxReDialDelay.Name = "TextBoxReDialDelay"
        Me.TextBoxReDialDelay.Size = New System.Drawing.Size(27, 20)
        Me.TextBoxReDialDelay.TabIndex = 7
        '
        'LabelReDialDelay
        '
        Me.LabelReDialDelay.AutoSize = True
        Me.LabelReDialDelay.Location = New System.Drawing.Point(16, 155)
        Me.LabelReDialDelay.Name = "LabelReDialDelay"
        Me.LabelReDialDelay.Size = New System.Drawing.Size(153, 13)
        Me.LabelReDialDelay.TabIndex = 6
        Me.LabelReDialDelay.Text = "Re-Dial Delay (2 - 250 minutes)"
        '
        'TextBoxDialDelay
        '
        Me.TextBoxDialDelay.Location = New System.Drawing.Point(209, 122)
        Me.TextBoxDialDelay.MaxLength = 3
        Me.TextBoxDialDelay.Name = "TextBoxDialDelay"
        Me.TextBoxDialDelay.Size = New System.Drawing.Size(27, 20)
        Me.TextBoxDialDelay.TabIndex = 5
        '
        'LabelDialDelay
        '
        Me.LabelDialDelay.AutoSize = True
        Me.LabelDialDelay.Location = New System.Drawing.Point(16, 126)
        Me.LabelDialDelay.Name = "LabelDialDelay"
        Me.LabelDialDelay.Size = New System.Drawing.Size(163, 13)
        Me.LabelDialDelay.TabIndex = 4
        Me.LabelDialDelay.Text = "Initial Dial Delay (0 - 250 minutes)"
        '
        'TextBoxSend
        '
        Me.TextBoxSend.Location = New System.Drawing.Point(13, 88)
        Me.TextBoxSend.Name = "TextBoxSend"
        Me.TextBoxSend.Size = New System.Drawing.Size(223, 20)
        Me.TextBoxSend.TabIndex = 3
        '
        'LabelSend
        '
        Me.LabelSend.AutoSize = True
        Me.LabelSend.Location = New System.Drawing.Point(13, 72)
        Me.LabelSend.Name = "LabelSend"
        Me.LabelSend.Size = New System.Drawing.Size(100, 13)
        Me.LabelSend.TabIndex = 2
        Me.LabelSend.Text = "Modem Send String"
        '
        'TextBoxReceive
        '
        Me.TextBoxReceive.Location = New System.Drawing.Point(13, 42)
        Me.TextBoxReceive.Name = "TextBoxReceive"
        Me.TextBoxReceive.Size = New System.Drawing.Size(223, 20)
        Me.TextBoxReceive.TabIndex = 1
        '
        'LabelReceive
        '
        Me.LabelReceive.AutoSize = True
        Me.LabelReceive.Location = New System.Drawing.Point(13, 26)
        Me.LabelReceive.Name = "LabelReceive"
        Me.LabelReceive.Size = New System.Drawing.Size(115, 13)
        Me.LabelReceive.TabIndex = 0
        Me.LabelReceive.Text = "Modem Receive String"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "C:\HelpandManualProjects\SDAV10\SDAV10.chm"
        '
        'SetupAutoCall
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(490, 267)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.HelpProvider1.SetHelpKeyword(Me, "300")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Name = "SetupAutoCall"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "Setup Remote Auto Call"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonNumber3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonNumber2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonNumber1 As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelDialDelay As System.Windows.Forms.Label
    Friend WithEvents LabelSend As System.Windows.Forms.Label
    Friend WithEvents LabelReceive As System.Windows.Forms.Label
    Friend WithEvents LabelReDialDelay As System.Windows.Forms.Label
    Public WithEvents TextBoxNumber3 As System.Windows.Forms.TextBox
    Public WithEvents TextBoxNumber2 As System.Windows.Forms.TextBox
    Public WithEvents TextBoxNumber1 As System.Windows.Forms.TextBox
    Public WithEvents TextBoxDialDelay As System.Windows.Forms.TextBox
    Public WithEvents TextBoxSend As System.Windows.Forms.TextBox
    Public WithEvents TextBoxReceive As System.Windows.Forms.TextBox
    Public WithEvents TextBoxReDialDelay As System.Windows.Forms.TextBox
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
End Class
