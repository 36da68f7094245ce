<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RemoteClientData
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RemoteClientData))
        Me.DataGridViewClients = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxUser = New System.Windows.Forms.TextBox()
        Me.TextBoxPassword = New System.Windows.Forms.TextBox()
        Me.DataGridViewStations = New System.Windows.Forms.DataGridView()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ButtonAdd = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBoxID = New System.Windows.Forms.TextBox()
        Me.DataGridViewData = New System.Windows.Forms.DataGridView()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ButtonSaveStations = New System.Windows.Forms.Button()
        Me.ButtonSaveLogin = New System.Windows.Forms.Button()
        Me.ButtonSaveClients = New System.Windows.Forms.Button()
        Me.CheckBoxUseHeadings = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ListBoxCurves = New System.Windows.Forms.ListBox()
        Me.RadioButtonCurves = New System.Windows.Forms.RadioButton()
        Me.RadioButtonFFT = New System.Windows.Forms.RadioButton()
        Me.RadioButtonNone = New System.Windows.Forms.RadioButton()
        Me.RichTextBoxHeadings = New System.Windows.Forms.TextBox()
        Me.CheckBoxImageOnly = New System.Windows.Forms.CheckBox()
        CType(Me.DataGridViewClients, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewStations, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridViewClients
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewClients.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewClients.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewClients.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewClients.Location = New System.Drawing.Point(12, 25)
        Me.DataGridViewClients.MultiSelect = False
        Me.DataGridViewClients.Name = "DataGridViewClients"
        Me.DataGridViewClients.Size = New System.Drawing.Size(528, 137)
        Me.DataGridViewClients.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Clients"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 180)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Login"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 237)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "User"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 263)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Password"
        '
        'TextBoxUser
        '
        Me.TextBoxUser.Location = New System.Drawing.Point(72, 234)
        Me.TextBoxUser.Name = "TextBoxUser"
        Me.TextBoxUser.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxUser.TabIndex = 6
        '
        'TextBoxPassword
        '
        Me.TextBoxPassword.Location = New System.Drawing.Point(72, 260)
        Me.TextBoxPassword.Name = "TextBoxPassword"
        Me.TextBoxPassword.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxPassword.TabIndex = 7
        '
        'DataGridViewStations
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewStations.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewStations.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewStations.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewStations.Location = New System.Drawing.Point(178, 196)
        Me.DataGridViewStations.MultiSelect = False
        Me.DataGridViewStations.Name = "DataGridViewStations"
        Me.DataGridViewStations.Size = New System.Drawing.Size(362, 105)
        Me.DataGridViewStations.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(175, 180)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Stations"
        '
        'ButtonAdd
        '
        Me.ButtonAdd.AutoSize = True
        Me.ButtonAdd.Location = New System.Drawing.Point(416, 307)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(124, 25)
        Me.ButtonAdd.TabIndex = 12
        Me.ButtonAdd.Text = "Add Selected Records"
        Me.ButtonAdd.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 209)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "ClientID"
        '
        'TextBoxID
        '
        Me.TextBoxID.Location = New System.Drawing.Point(72, 206)
        Me.TextBoxID.Name = "TextBoxID"
        Me.TextBoxID.ReadOnly = True
        Me.TextBoxID.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxID.TabIndex = 14
        '
        'DataGridViewData
        '
        Me.DataGridViewData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewData.Location = New System.Drawing.Point(12, 352)
        Me.DataGridViewData.Name = "DataGridViewData"
        Me.DataGridViewData.ReadOnly = True
        Me.DataGridViewData.Size = New System.Drawing.Size(568, 195)
        Me.DataGridViewData.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 336)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(30, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Data"
        '
        'ButtonSaveStations
        '
        Me.ButtonSaveStations.AutoSize = True
        Me.ButtonSaveStations.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonSaveStations.Image = CType(resources.GetObject("ButtonSaveStations.Image"), System.Drawing.Image)
        Me.ButtonSaveStations.Location = New System.Drawing.Point(546, 196)
        Me.ButtonSaveStations.Name = "ButtonSaveStations"
        Me.ButtonSaveStations.Size = New System.Drawing.Size(38, 38)
        Me.ButtonSaveStations.TabIndex = 11
        Me.ButtonSaveStations.UseVisualStyleBackColor = True
        '
        'ButtonSaveLogin
        '
        Me.ButtonSaveLogin.AutoSize = True
        Me.ButtonSaveLogin.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonSaveLogin.Image = CType(resources.GetObject("ButtonSaveLogin.Image"), System.Drawing.Image)
        Me.ButtonSaveLogin.Location = New System.Drawing.Point(15, 289)
        Me.ButtonSaveLogin.Name = "ButtonSaveLogin"
        Me.ButtonSaveLogin.Size = New System.Drawing.Size(38, 38)
        Me.ButtonSaveLogin.TabIndex = 10
        Me.ButtonSaveLogin.UseVisualStyleBackColor = True
        '
        'ButtonSaveClients
        '
        Me.ButtonSaveClients.AutoSize = True
        Me.ButtonSaveClients.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonSaveClients.Image = CType(resources.GetObject("ButtonSaveClients.Image"), System.Drawing.Image)
        Me.ButtonSaveClients.Location = New System.Drawing.Point(546, 25)
        Me.ButtonSaveClients.Name = "ButtonSaveClients"
        Me.ButtonSaveClients.Size = New System.Drawing.Size(38, 38)
        Me.ButtonSaveClients.TabIndex = 2
        Me.ButtonSaveClients.UseVisualStyleBackColor = True
        '
        'CheckBoxUseHeadings
        '
        Me.CheckBoxUseHeadings.AutoSize = True
        Me.CheckBoxUseHeadings.Location = New System.Drawing.Point(15, 597)
        Me.CheckBoxUseHeadings.Name = "CheckBoxUseHeadings"
        Me.CheckBoxUseHeadings.Size = New System.Drawing.Size(127, 17)
        Me.CheckBoxUseHeadings.TabIndex = 17
        Me.CheckBoxUseHeadings.Text = "Use Stored Headings"
        Me.CheckBoxUseHeadings.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.AutoSize = True
        Me.Button1.Location = New System.Drawing.Point(15, 620)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(111, 23)
        Me.Button1.TabIndex = 18
        Me.Button1.Text = "Headings Database"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 572)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Images"
        '
        'ListBoxCurves
        '
        Me.ListBoxCurves.FormattingEnabled = True
        Me.ListBoxCurves.Location = New System.Drawing.Point(409, 572)
        Me.ListBoxCurves.Name = "ListBoxCurves"
        Me.ListBoxCurves.Size = New System.Drawing.Size(168, 108)
        Me.ListBoxCurves.TabIndex = 26
        '
        'RadioButtonCurves
        '
        Me.RadioButtonCurves.AutoSize = True
        Me.RadioButtonCurves.Location = New System.Drawing.Point(345, 572)
        Me.RadioButtonCurves.Name = "RadioButtonCurves"
        Me.RadioButtonCurves.Size = New System.Drawing.Size(58, 17)
        Me.RadioButtonCurves.TabIndex = 29
        Me.RadioButtonCurves.TabStop = True
        Me.RadioButtonCurves.Text = "Curves"
        Me.RadioButtonCurves.UseVisualStyleBackColor = True
        '
        'RadioButtonFFT
        '
        Me.RadioButtonFFT.AutoSize = True
        Me.RadioButtonFFT.Location = New System.Drawing.Point(278, 572)
        Me.RadioButtonFFT.Name = "RadioButtonFFT"
        Me.RadioButtonFFT.Size = New System.Drawing.Size(44, 17)
        Me.RadioButtonFFT.TabIndex = 28
        Me.RadioButtonFFT.Text = "FFT"
        Me.RadioButtonFFT.UseVisualStyleBackColor = True
        '
        'RadioButtonNone
        '
        Me.RadioButtonNone.AutoSize = True
        Me.RadioButtonNone.Checked = True
        Me.RadioButtonNone.Location = New System.Drawing.Point(202, 572)
        Me.RadioButtonNone.Name = "RadioButtonNone"
        Me.RadioButtonNone.Size = New System.Drawing.Size(51, 17)
        Me.RadioButtonNone.TabIndex = 27
        Me.RadioButtonNone.TabStop = True
        Me.RadioButtonNone.Text = "None"
        Me.RadioButtonNone.UseVisualStyleBackColor = True
        '
        'RichTextBoxHeadings
        '
        Me.RichTextBoxHeadings.Location = New System.Drawing.Point(148, 598)
        Me.RichTextBoxHeadings.Multiline = True
        Me.RichTextBoxHeadings.Name = "RichTextBoxHeadings"
        Me.RichTextBoxHeadings.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.RichTextBoxHeadings.Size = New System.Drawing.Size(255, 82)
        Me.RichTextBoxHeadings.TabIndex = 30
        '
        'CheckBoxImageOnly
        '
        Me.CheckBoxImageOnly.AutoSize = True
        Me.CheckBoxImageOnly.Location = New System.Drawing.Point(278, 312)
        Me.CheckBoxImageOnly.Name = "CheckBoxImageOnly"
        Me.CheckBoxImageOnly.Size = New System.Drawing.Size(101, 17)
        Me.CheckBoxImageOnly.TabIndex = 31
        Me.CheckBoxImageOnly.Text = "Add Image Only"
        Me.CheckBoxImageOnly.UseVisualStyleBackColor = True
        '
        'RemoteClientData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(589, 692)
        Me.Controls.Add(Me.CheckBoxImageOnly)
        Me.Controls.Add(Me.RichTextBoxHeadings)
        Me.Controls.Add(Me.ListBoxCurves)
        Me.Controls.Add(Me.RadioButtonCurves)
        Me.Controls.Add(Me.RadioButtonFFT)
        Me.Controls.Add(Me.RadioButtonNone)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CheckBoxUseHeadings)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.DataGridViewData)
        Me.Controls.Add(Me.TextBoxID)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ButtonAdd)
        Me.Controls.Add(Me.ButtonSaveStations)
        Me.Controls.Add(Me.ButtonSaveLogin)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.DataGridViewStations)
        Me.Controls.Add(Me.TextBoxPassword)
        Me.Controls.Add(Me.TextBoxUser)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ButtonSaveClients)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DataGridViewClients)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "RemoteClientData"
        Me.Text = "Remote Client Data"
        CType(Me.DataGridViewClients, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewStations, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridViewClients As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonSaveClients As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBoxUser As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxPassword As System.Windows.Forms.TextBox
    Friend WithEvents DataGridViewStations As System.Windows.Forms.DataGridView
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ButtonSaveLogin As System.Windows.Forms.Button
    Friend WithEvents ButtonSaveStations As System.Windows.Forms.Button
    Friend WithEvents ButtonAdd As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBoxID As System.Windows.Forms.TextBox
    Friend WithEvents DataGridViewData As System.Windows.Forms.DataGridView
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxUseHeadings As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ListBoxCurves As System.Windows.Forms.ListBox
    Friend WithEvents RadioButtonCurves As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonFFT As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonNone As System.Windows.Forms.RadioButton
    Public WithEvents RichTextBoxHeadings As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxImageOnly As System.Windows.Forms.CheckBox
End Class
