<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PreviewRecord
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PreviewRecord))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ButtonHeading = New System.Windows.Forms.Button()
        Me.RichTextBoxHeadings = New System.Windows.Forms.RichTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RadioButtonNone = New System.Windows.Forms.RadioButton()
        Me.RadioButtonFFT = New System.Windows.Forms.RadioButton()
        Me.RadioButtonCurves = New System.Windows.Forms.RadioButton()
        Me.ListBoxCurves = New System.Windows.Forms.ListBox()
        Me.ButtonPrint = New System.Windows.Forms.Button()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PictureBoxPrintImage = New System.Windows.Forms.PictureBox()
        Me.ButtonSend = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ListBoxStation = New System.Windows.Forms.ListBox()
        Me.ListBoxShotNumber = New System.Windows.Forms.ListBox()
        Me.ButtonConnect = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxeBlastServer = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBoxeBlastID = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBoxeBlastUser = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBoxeBlastPassword = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxeBlastDatabase = New System.Windows.Forms.TextBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxPrintImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(544, 709)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'ButtonHeading
        '
        Me.ButtonHeading.AutoSize = True
        Me.ButtonHeading.Location = New System.Drawing.Point(556, 12)
        Me.ButtonHeading.Name = "ButtonHeading"
        Me.ButtonHeading.Size = New System.Drawing.Size(111, 23)
        Me.ButtonHeading.TabIndex = 1
        Me.ButtonHeading.Text = "Headings Database"
        Me.ButtonHeading.UseVisualStyleBackColor = True
        '
        'RichTextBoxHeadings
        '
        Me.RichTextBoxHeadings.Location = New System.Drawing.Point(555, 43)
        Me.RichTextBoxHeadings.Name = "RichTextBoxHeadings"
        Me.RichTextBoxHeadings.Size = New System.Drawing.Size(213, 96)
        Me.RichTextBoxHeadings.TabIndex = 2
        Me.RichTextBoxHeadings.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(552, 152)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Analysis"
        '
        'RadioButtonNone
        '
        Me.RadioButtonNone.AutoSize = True
        Me.RadioButtonNone.Location = New System.Drawing.Point(567, 172)
        Me.RadioButtonNone.Name = "RadioButtonNone"
        Me.RadioButtonNone.Size = New System.Drawing.Size(51, 17)
        Me.RadioButtonNone.TabIndex = 4
        Me.RadioButtonNone.TabStop = True
        Me.RadioButtonNone.Text = "None"
        Me.RadioButtonNone.UseVisualStyleBackColor = True
        '
        'RadioButtonFFT
        '
        Me.RadioButtonFFT.AutoSize = True
        Me.RadioButtonFFT.Location = New System.Drawing.Point(631, 172)
        Me.RadioButtonFFT.Name = "RadioButtonFFT"
        Me.RadioButtonFFT.Size = New System.Drawing.Size(44, 17)
        Me.RadioButtonFFT.TabIndex = 5
        Me.RadioButtonFFT.TabStop = True
        Me.RadioButtonFFT.Text = "FFT"
        Me.RadioButtonFFT.UseVisualStyleBackColor = True
        '
        'RadioButtonCurves
        '
        Me.RadioButtonCurves.AutoSize = True
        Me.RadioButtonCurves.Location = New System.Drawing.Point(687, 172)
        Me.RadioButtonCurves.Name = "RadioButtonCurves"
        Me.RadioButtonCurves.Size = New System.Drawing.Size(58, 17)
        Me.RadioButtonCurves.TabIndex = 6
        Me.RadioButtonCurves.TabStop = True
        Me.RadioButtonCurves.Text = "Curves"
        Me.RadioButtonCurves.UseVisualStyleBackColor = True
        '
        'ListBoxCurves
        '
        Me.ListBoxCurves.FormattingEnabled = True
        Me.ListBoxCurves.Location = New System.Drawing.Point(586, 195)
        Me.ListBoxCurves.Name = "ListBoxCurves"
        Me.ListBoxCurves.Size = New System.Drawing.Size(182, 95)
        Me.ListBoxCurves.TabIndex = 7
        '
        'ButtonPrint
        '
        Me.ButtonPrint.Location = New System.Drawing.Point(805, 12)
        Me.ButtonPrint.Name = "ButtonPrint"
        Me.ButtonPrint.Size = New System.Drawing.Size(75, 23)
        Me.ButtonPrint.TabIndex = 8
        Me.ButtonPrint.Text = "Print"
        Me.ButtonPrint.UseVisualStyleBackColor = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PictureBoxPrintImage
        '
        Me.PictureBoxPrintImage.Location = New System.Drawing.Point(470, 26)
        Me.PictureBoxPrintImage.Name = "PictureBoxPrintImage"
        Me.PictureBoxPrintImage.Size = New System.Drawing.Size(50, 33)
        Me.PictureBoxPrintImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxPrintImage.TabIndex = 9
        Me.PictureBoxPrintImage.TabStop = False
        Me.PictureBoxPrintImage.Visible = False
        '
        'ButtonSend
        '
        Me.ButtonSend.AutoSize = True
        Me.ButtonSend.Enabled = False
        Me.ButtonSend.Location = New System.Drawing.Point(227, 350)
        Me.ButtonSend.Name = "ButtonSend"
        Me.ButtonSend.Size = New System.Drawing.Size(86, 23)
        Me.ButtonSend.TabIndex = 32
        Me.ButtonSend.Text = "Send to eBlast"
        Me.ButtonSend.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TextBoxeBlastDatabase)
        Me.GroupBox1.Controls.Add(Me.ListBoxStation)
        Me.GroupBox1.Controls.Add(Me.ListBoxShotNumber)
        Me.GroupBox1.Controls.Add(Me.ButtonConnect)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TextBoxeBlastServer)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.ButtonSend)
        Me.GroupBox1.Controls.Add(Me.TextBoxeBlastID)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.TextBoxeBlastUser)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.TextBoxeBlastPassword)
        Me.GroupBox1.Location = New System.Drawing.Point(550, 308)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(331, 389)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "eBlast - Blast Data Center"
        '
        'ListBoxStation
        '
        Me.ListBoxStation.Enabled = False
        Me.ListBoxStation.FormattingEnabled = True
        Me.ListBoxStation.Location = New System.Drawing.Point(175, 239)
        Me.ListBoxStation.Name = "ListBoxStation"
        Me.ListBoxStation.Size = New System.Drawing.Size(123, 95)
        Me.ListBoxStation.TabIndex = 31
        '
        'ListBoxShotNumber
        '
        Me.ListBoxShotNumber.Enabled = False
        Me.ListBoxShotNumber.FormattingEnabled = True
        Me.ListBoxShotNumber.Location = New System.Drawing.Point(36, 239)
        Me.ListBoxShotNumber.Name = "ListBoxShotNumber"
        Me.ListBoxShotNumber.Size = New System.Drawing.Size(123, 95)
        Me.ListBoxShotNumber.TabIndex = 30
        '
        'ButtonConnect
        '
        Me.ButtonConnect.AutoSize = True
        Me.ButtonConnect.Location = New System.Drawing.Point(227, 184)
        Me.ButtonConnect.Name = "ButtonConnect"
        Me.ButtonConnect.Size = New System.Drawing.Size(86, 23)
        Me.ButtonConnect.TabIndex = 25
        Me.ButtonConnect.Text = "Connect"
        Me.ButtonConnect.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(10, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "Server"
        '
        'TextBoxeBlastServer
        '
        Me.TextBoxeBlastServer.Location = New System.Drawing.Point(100, 19)
        Me.TextBoxeBlastServer.Name = "TextBoxeBlastServer"
        Me.TextBoxeBlastServer.Size = New System.Drawing.Size(118, 20)
        Me.TextBoxeBlastServer.TabIndex = 20
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(172, 223)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "Station ID"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(33, 223)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Shot Number"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(10, 91)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Operation ID"
        '
        'TextBoxeBlastID
        '
        Me.TextBoxeBlastID.Location = New System.Drawing.Point(100, 88)
        Me.TextBoxeBlastID.Name = "TextBoxeBlastID"
        Me.TextBoxeBlastID.Size = New System.Drawing.Size(118, 20)
        Me.TextBoxeBlastID.TabIndex = 22
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(10, 126)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "User Name"
        '
        'TextBoxeBlastUser
        '
        Me.TextBoxeBlastUser.Location = New System.Drawing.Point(100, 123)
        Me.TextBoxeBlastUser.Name = "TextBoxeBlastUser"
        Me.TextBoxeBlastUser.Size = New System.Drawing.Size(118, 20)
        Me.TextBoxeBlastUser.TabIndex = 23
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(14, 160)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Password"
        '
        'TextBoxeBlastPassword
        '
        Me.TextBoxeBlastPassword.Location = New System.Drawing.Point(100, 157)
        Me.TextBoxeBlastPassword.Name = "TextBoxeBlastPassword"
        Me.TextBoxeBlastPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxeBlastPassword.Size = New System.Drawing.Size(118, 20)
        Me.TextBoxeBlastPassword.TabIndex = 24
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(10, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 13)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "Database Name"
        '
        'TextBoxeBlastDatabase
        '
        Me.TextBoxeBlastDatabase.Location = New System.Drawing.Point(100, 53)
        Me.TextBoxeBlastDatabase.Name = "TextBoxeBlastDatabase"
        Me.TextBoxeBlastDatabase.Size = New System.Drawing.Size(118, 20)
        Me.TextBoxeBlastDatabase.TabIndex = 21
        '
        'PreviewRecord
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(892, 709)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PictureBoxPrintImage)
        Me.Controls.Add(Me.ButtonPrint)
        Me.Controls.Add(Me.ListBoxCurves)
        Me.Controls.Add(Me.RadioButtonCurves)
        Me.Controls.Add(Me.RadioButtonFFT)
        Me.Controls.Add(Me.RadioButtonNone)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.RichTextBoxHeadings)
        Me.Controls.Add(Me.ButtonHeading)
        Me.Controls.Add(Me.PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PreviewRecord"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Preview Record"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxPrintImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonHeading As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RadioButtonNone As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonFFT As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonCurves As System.Windows.Forms.RadioButton
    Friend WithEvents ListBoxCurves As System.Windows.Forms.ListBox
    Friend WithEvents ButtonPrint As System.Windows.Forms.Button
    Public WithEvents RichTextBoxHeadings As System.Windows.Forms.RichTextBox
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PictureBoxPrintImage As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonSend As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBoxeBlastID As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBoxeBlastUser As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBoxeBlastPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBoxeBlastServer As System.Windows.Forms.TextBox
    Friend WithEvents ButtonConnect As System.Windows.Forms.Button
    Friend WithEvents ListBoxStation As System.Windows.Forms.ListBox
    Friend WithEvents ListBoxShotNumber As System.Windows.Forms.ListBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBoxeBlastDatabase As System.Windows.Forms.TextBox
End Class
