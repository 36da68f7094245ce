Partial Class SetupSeismograph
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SetupSeismograph))
        Me.PanelUnits = New System.Windows.Forms.Panel
        Me.RadioButtonMMPS = New System.Windows.Forms.RadioButton
        Me.RadioButtonIPS = New System.Windows.Forms.RadioButton
        Me.LabelUnits = New System.Windows.Forms.Label
        Me.PanelRange = New System.Windows.Forms.Panel
        Me.RadioButtonRangeHigh = New System.Windows.Forms.RadioButton
        Me.RadioButtonRangeMedium = New System.Windows.Forms.RadioButton
        Me.RadioButtonRangeLow = New System.Windows.Forms.RadioButton
        Me.LabelRange = New System.Windows.Forms.Label
        Me.PanelAirRange = New System.Windows.Forms.Panel
        Me.RadioButtonAirRangeHigh = New System.Windows.Forms.RadioButton
        Me.RadioButtonAirRangeLow = New System.Windows.Forms.RadioButton
        Me.LabelAirRange = New System.Windows.Forms.Label
        Me.LabelTriggerSeis = New System.Windows.Forms.Label
        Me.NumericUpDownTriggerSeis = New System.Windows.Forms.NumericUpDown
        Me.LabelTriggerAir = New System.Windows.Forms.Label
        Me.NumericUpDownTriggerAir = New System.Windows.Forms.NumericUpDown
        Me.PanelTimer = New System.Windows.Forms.Panel
        Me.NumericUpDownHourOff = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownHourOn = New System.Windows.Forms.NumericUpDown
        Me.LabelHourOff = New System.Windows.Forms.Label
        Me.LabelHourOn = New System.Windows.Forms.Label
        Me.RadioButtonTimerOn = New System.Windows.Forms.RadioButton
        Me.RadioButtonTimerOff = New System.Windows.Forms.RadioButton
        Me.LabelTimer = New System.Windows.Forms.Label
        Me.NumericUpDownSampleRate = New System.Windows.Forms.NumericUpDown
        Me.LabelSampleRate = New System.Windows.Forms.Label
        Me.NumericUpDownRecordTime = New System.Windows.Forms.NumericUpDown
        Me.LabelDuration = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PanelAirUnits = New System.Windows.Forms.Panel
        Me.RadioButtondB = New System.Windows.Forms.RadioButton
        Me.RadioButtonMb = New System.Windows.Forms.RadioButton
        Me.LabelAirUnits = New System.Windows.Forms.Label
        Me.PanelWrap = New System.Windows.Forms.Panel
        Me.RadioButtonWrapOff = New System.Windows.Forms.RadioButton
        Me.RadioButtonWrapOn = New System.Windows.Forms.RadioButton
        Me.LabelWrap = New System.Windows.Forms.Label
        Me.LabelDate = New System.Windows.Forms.Label
        Me.TextBoxDate = New System.Windows.Forms.TextBox
        Me.TextBoxTime = New System.Windows.Forms.TextBox
        Me.LabelTime = New System.Windows.Forms.Label
        Me.TextBoxComment6 = New System.Windows.Forms.TextBox
        Me.LabelComment6 = New System.Windows.Forms.Label
        Me.TextBoxComment5 = New System.Windows.Forms.TextBox
        Me.LabelComment5 = New System.Windows.Forms.Label
        Me.TextBoxComment4 = New System.Windows.Forms.TextBox
        Me.LabelComment4 = New System.Windows.Forms.Label
        Me.TextBoxComment3 = New System.Windows.Forms.TextBox
        Me.LabelComment3 = New System.Windows.Forms.Label
        Me.TextBoxComment2 = New System.Windows.Forms.TextBox
        Me.LabelComment2 = New System.Windows.Forms.Label
        Me.TextBoxComment1 = New System.Windows.Forms.TextBox
        Me.LabelComment1 = New System.Windows.Forms.Label
        Me.ButtonProgram = New System.Windows.Forms.Button
        Me.ButtonDefaults = New System.Windows.Forms.Button
        Me.ButtonClose = New System.Windows.Forms.Button
        Me.TextBoxSampleRate = New System.Windows.Forms.TextBox
        Me.TextBoxDuration = New System.Windows.Forms.TextBox
        Me.TextBoxTriggerSeis = New System.Windows.Forms.TextBox
        Me.TextBoxTriggerAir = New System.Windows.Forms.TextBox
        Me.PanelBaud = New System.Windows.Forms.Panel
        Me.RadioButtonBaud1200 = New System.Windows.Forms.RadioButton
        Me.RadioButtonBaud2400 = New System.Windows.Forms.RadioButton
        Me.RadioButtonBaud4800 = New System.Windows.Forms.RadioButton
        Me.RadioButtonBaud9600 = New System.Windows.Forms.RadioButton
        Me.RadioButtonBaud19200 = New System.Windows.Forms.RadioButton
        Me.RadioButtonBaud38400 = New System.Windows.Forms.RadioButton
        Me.LabelBaud = New System.Windows.Forms.Label
        Me.PanelGain = New System.Windows.Forms.Panel
        Me.RadioButtonX8 = New System.Windows.Forms.RadioButton
        Me.RadioButtonX4 = New System.Windows.Forms.RadioButton
        Me.RadioButtonX2 = New System.Windows.Forms.RadioButton
        Me.RadioButtonX1 = New System.Windows.Forms.RadioButton
        Me.LabelGain = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.PanelUnits.SuspendLayout()
        Me.PanelRange.SuspendLayout()
        Me.PanelAirRange.SuspendLayout()
        CType(Me.NumericUpDownTriggerSeis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownTriggerAir, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTimer.SuspendLayout()
        CType(Me.NumericUpDownHourOff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownHourOn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownSampleRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownRecordTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelAirUnits.SuspendLayout()
        Me.PanelWrap.SuspendLayout()
        Me.PanelBaud.SuspendLayout()
        Me.PanelGain.SuspendLayout()
        Me.SuspendLayout()
        'PanelUnits
        Me.PanelUnits.AutoSize = True
        Me.PanelUnits.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelUnits.Controls.Add(Me.RadioButtonMMPS)
        Me.PanelUnits.Controls.Add(Me.RadioButtonIPS)
        Me.PanelUnits.Controls.Add(Me.LabelUnits)
        Me.PanelUnits.Location = New System.Drawing.Point(5, 103)
        Me.PanelUnits.Name = "PanelUnits"
        Me.PanelUnits.Size = New System.Drawing.Size(178, 24)
        Me.PanelUnits.TabIndex = 0
        'RadioButtonMMPS
        Me.RadioButtonMMPS.AutoSize = True
        Me.RadioButtonMMPS.Location = New System.Drawing.Point(118, 4)
        Me.RadioButtonMMPS.Name = "RadioButtonMMPS"
        Me.RadioButtonMMPS.Size = New System.Drawing.Size(57, 17)
        Me.RadioButtonMMPS.TabIndex = 1
        Me.RadioButtonMMPS.Text = "MMPS"
        Me.RadioButtonMMPS.UseVisualStyleBackColor = True
        'RadioButtonIPS
        Me.RadioButtonIPS.AutoSize = True
        Me.RadioButtonIPS.Checked = True
        Me.RadioButtonIPS.Location = New System.Drawing.Point(59, 4)
        Me.RadioButtonIPS.Name = "RadioButtonIPS"
        Me.RadioButtonIPS.Size = New System.Drawing.Size(42, 17)
        Me.RadioButtonIPS.TabIndex = 0
        Me.RadioButtonIPS.TabStop = True
        Me.RadioButtonIPS.Text = "IPS"
        Me.RadioButtonIPS.UseVisualStyleBackColor = True
        'LabelUnits
        Me.LabelUnits.AutoSize = True
        Me.LabelUnits.Location = New System.Drawing.Point(10, 4)
        Me.LabelUnits.Name = "LabelUnits"
        Me.LabelUnits.Size = New System.Drawing.Size(31, 13)
        Me.LabelUnits.TabIndex = 0
        Me.LabelUnits.Text = "Units"
        'PanelRange
        Me.PanelRange.AutoSize = True
        Me.PanelRange.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelRange.Controls.Add(Me.RadioButtonRangeHigh)
        Me.PanelRange.Controls.Add(Me.RadioButtonRangeMedium)
        Me.PanelRange.Controls.Add(Me.RadioButtonRangeLow)
        Me.PanelRange.Controls.Add(Me.LabelRange)
        Me.PanelRange.Location = New System.Drawing.Point(6, 129)
        Me.PanelRange.Name = "PanelRange"
        Me.PanelRange.Size = New System.Drawing.Size(240, 24)
        Me.PanelRange.TabIndex = 1
        'RadioButtonRangeHigh
        Me.RadioButtonRangeHigh.AutoSize = True
        Me.RadioButtonRangeHigh.Location = New System.Drawing.Point(200, 4)
        Me.RadioButtonRangeHigh.Name = "RadioButtonRangeHigh"
        Me.RadioButtonRangeHigh.Size = New System.Drawing.Size(37, 17)
        Me.RadioButtonRangeHigh.TabIndex = 4
        Me.RadioButtonRangeHigh.Text = "10"
        Me.RadioButtonRangeHigh.UseVisualStyleBackColor = True
        'RadioButtonRangeMedium
        Me.RadioButtonRangeMedium.AutoSize = True
        Me.RadioButtonRangeMedium.Location = New System.Drawing.Point(150, 4)
        Me.RadioButtonRangeMedium.Name = "RadioButtonRangeMedium"
        Me.RadioButtonRangeMedium.Size = New System.Drawing.Size(40, 17)
        Me.RadioButtonRangeMedium.TabIndex = 3
        Me.RadioButtonRangeMedium.Text = "5.0"
        Me.RadioButtonRangeMedium.UseVisualStyleBackColor = True
        'RadioButtonRangeLow
        Me.RadioButtonRangeLow.AutoSize = True
        Me.RadioButtonRangeLow.Checked = True
        Me.RadioButtonRangeLow.Location = New System.Drawing.Point(100, 4)
        Me.RadioButtonRangeLow.Name = "RadioButtonRangeLow"
        Me.RadioButtonRangeLow.Size = New System.Drawing.Size(40, 17)
        Me.RadioButtonRangeLow.TabIndex = 2
        Me.RadioButtonRangeLow.TabStop = True
        Me.RadioButtonRangeLow.Text = "2.5"
        Me.RadioButtonRangeLow.UseVisualStyleBackColor = True
        'LabelRange
        Me.LabelRange.AutoSize = True
        Me.LabelRange.Location = New System.Drawing.Point(10, 4)
        Me.LabelRange.Name = "LabelRange"
        Me.LabelRange.Size = New System.Drawing.Size(78, 13)
        Me.LabelRange.TabIndex = 0
        Me.LabelRange.Text = "Seismic Range"
        'PanelAirRange
        Me.PanelAirRange.AutoSize = True
        Me.PanelAirRange.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelAirRange.Controls.Add(Me.RadioButtonAirRangeHigh)
        Me.PanelAirRange.Controls.Add(Me.RadioButtonAirRangeLow)
        Me.PanelAirRange.Controls.Add(Me.LabelAirRange)
        Me.PanelAirRange.Location = New System.Drawing.Point(6, 155)
        Me.PanelAirRange.Name = "PanelAirRange"
        Me.PanelAirRange.Size = New System.Drawing.Size(239, 24)
        Me.PanelAirRange.TabIndex = 2
        'RadioButtonAirRangeHigh
        Me.RadioButtonAirRangeHigh.AutoSize = True
        Me.RadioButtonAirRangeHigh.Location = New System.Drawing.Point(171, 4)
        Me.RadioButtonAirRangeHigh.Name = "RadioButtonAirRangeHigh"
        Me.RadioButtonAirRangeHigh.Size = New System.Drawing.Size(65, 17)
        Me.RadioButtonAirRangeHigh.TabIndex = 6
        Me.RadioButtonAirRangeHigh.Text = "148 dBL"
        Me.RadioButtonAirRangeHigh.UseVisualStyleBackColor = True
        'RadioButtonAirRangeLow
        Me.RadioButtonAirRangeLow.AutoSize = True
        Me.RadioButtonAirRangeLow.Checked = True
        Me.RadioButtonAirRangeLow.Location = New System.Drawing.Point(100, 4)
        Me.RadioButtonAirRangeLow.Name = "RadioButtonAirRangeLow"
        Me.RadioButtonAirRangeLow.Size = New System.Drawing.Size(65, 17)
        Me.RadioButtonAirRangeLow.TabIndex = 5
        Me.RadioButtonAirRangeLow.TabStop = True
        Me.RadioButtonAirRangeLow.Text = "142 dBL"
        Me.RadioButtonAirRangeLow.UseVisualStyleBackColor = True
        'LabelAirRange
        Me.LabelAirRange.AutoSize = True
        Me.LabelAirRange.Location = New System.Drawing.Point(10, 4)
        Me.LabelAirRange.Name = "LabelAirRange"
        Me.LabelAirRange.Size = New System.Drawing.Size(83, 13)
        Me.LabelAirRange.TabIndex = 0
        Me.LabelAirRange.Text = "Acoustic Range"
        'LabelTriggerSeis
        Me.LabelTriggerSeis.AutoSize = True
        Me.LabelTriggerSeis.Location = New System.Drawing.Point(16, 185)
        Me.LabelTriggerSeis.Name = "LabelTriggerSeis"
        Me.LabelTriggerSeis.Size = New System.Drawing.Size(79, 13)
        Me.LabelTriggerSeis.TabIndex = 3
        Me.LabelTriggerSeis.Text = "Seismic Trigger"
        'NumericUpDownTriggerSeis
        Me.NumericUpDownTriggerSeis.DecimalPlaces = 3
        Me.NumericUpDownTriggerSeis.Location = New System.Drawing.Point(146, 183)
        Me.NumericUpDownTriggerSeis.Maximum = New Decimal(New Integer() {114, 0, 0, 0})
        Me.NumericUpDownTriggerSeis.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDownTriggerSeis.Name = "NumericUpDownTriggerSeis"
        Me.NumericUpDownTriggerSeis.Size = New System.Drawing.Size(21, 20)
        Me.NumericUpDownTriggerSeis.TabIndex = 7
        Me.NumericUpDownTriggerSeis.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownTriggerSeis.Value = New Decimal(New Integer() {8, 0, 0, 0})
        'LabelTriggerAir
        Me.LabelTriggerAir.AutoSize = True
        Me.LabelTriggerAir.Location = New System.Drawing.Point(174, 185)
        Me.LabelTriggerAir.Name = "LabelTriggerAir"
        Me.LabelTriggerAir.Size = New System.Drawing.Size(84, 13)
        Me.LabelTriggerAir.TabIndex = 6
        Me.LabelTriggerAir.Text = "Acoustic Trigger"
        'NumericUpDownTriggerAir
        Me.NumericUpDownTriggerAir.Location = New System.Drawing.Point(291, 183)
        Me.NumericUpDownTriggerAir.Maximum = New Decimal(New Integer() {43, 0, 0, 0})
        Me.NumericUpDownTriggerAir.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NumericUpDownTriggerAir.Name = "NumericUpDownTriggerAir"
        Me.NumericUpDownTriggerAir.Size = New System.Drawing.Size(19, 20)
        Me.NumericUpDownTriggerAir.TabIndex = 8
        Me.NumericUpDownTriggerAir.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownTriggerAir.Value = New Decimal(New Integer() {6, 0, 0, 0})
        'PanelTimer
        Me.PanelTimer.AutoSize = True
        Me.PanelTimer.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelTimer.Controls.Add(Me.NumericUpDownHourOff)
        Me.PanelTimer.Controls.Add(Me.NumericUpDownHourOn)
        Me.PanelTimer.Controls.Add(Me.LabelHourOff)
        Me.PanelTimer.Controls.Add(Me.LabelHourOn)
        Me.PanelTimer.Controls.Add(Me.RadioButtonTimerOn)
        Me.PanelTimer.Controls.Add(Me.RadioButtonTimerOff)
        Me.PanelTimer.Controls.Add(Me.LabelTimer)
        Me.PanelTimer.Location = New System.Drawing.Point(6, 208)
        Me.PanelTimer.Name = "PanelTimer"
        Me.PanelTimer.Size = New System.Drawing.Size(250, 78)
        Me.PanelTimer.TabIndex = 8
        'NumericUpDownHourOff
        Me.NumericUpDownHourOff.Location = New System.Drawing.Point(208, 55)
        Me.NumericUpDownHourOff.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.NumericUpDownHourOff.Name = "NumericUpDownHourOff"
        Me.NumericUpDownHourOff.Size = New System.Drawing.Size(37, 20)
        Me.NumericUpDownHourOff.TabIndex = 12
        Me.NumericUpDownHourOff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'NumericUpDownHourOn
        Me.NumericUpDownHourOn.Location = New System.Drawing.Point(210, 31)
        Me.NumericUpDownHourOn.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.NumericUpDownHourOn.Name = "NumericUpDownHourOn"
        Me.NumericUpDownHourOn.Size = New System.Drawing.Size(37, 20)
        Me.NumericUpDownHourOn.TabIndex = 11
        Me.NumericUpDownHourOn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'LabelHourOff
        Me.LabelHourOff.AutoSize = True
        Me.LabelHourOff.Location = New System.Drawing.Point(118, 62)
        Me.LabelHourOff.Name = "LabelHourOff"
        Me.LabelHourOff.Size = New System.Drawing.Size(84, 13)
        Me.LabelHourOff.TabIndex = 4
        Me.LabelHourOff.Text = "Hour to Turn Off"
        'LabelHourOn
        Me.LabelHourOn.AutoSize = True
        Me.LabelHourOn.Location = New System.Drawing.Point(118, 32)
        Me.LabelHourOn.Name = "LabelHourOn"
        Me.LabelHourOn.Size = New System.Drawing.Size(84, 13)
        Me.LabelHourOn.TabIndex = 3
        Me.LabelHourOn.Text = "Hour to Turn On"
        'RadioButtonTimerOn
        Me.RadioButtonTimerOn.AutoSize = True
        Me.RadioButtonTimerOn.Location = New System.Drawing.Point(117, 3)
        Me.RadioButtonTimerOn.Name = "RadioButtonTimerOn"
        Me.RadioButtonTimerOn.Size = New System.Drawing.Size(39, 17)
        Me.RadioButtonTimerOn.TabIndex = 10
        Me.RadioButtonTimerOn.Text = "On"
        Me.RadioButtonTimerOn.UseVisualStyleBackColor = True
        'RadioButtonTimerOff
        Me.RadioButtonTimerOff.AutoSize = True
        Me.RadioButtonTimerOff.Checked = True
        Me.RadioButtonTimerOff.Location = New System.Drawing.Point(58, 3)
        Me.RadioButtonTimerOff.Name = "RadioButtonTimerOff"
        Me.RadioButtonTimerOff.Size = New System.Drawing.Size(39, 17)
        Me.RadioButtonTimerOff.TabIndex = 9
        Me.RadioButtonTimerOff.TabStop = True
        Me.RadioButtonTimerOff.Text = "Off"
        Me.RadioButtonTimerOff.UseVisualStyleBackColor = True
        'LabelTimer
        Me.LabelTimer.AutoSize = True
        Me.LabelTimer.Location = New System.Drawing.Point(9, 5)
        Me.LabelTimer.Name = "LabelTimer"
        Me.LabelTimer.Size = New System.Drawing.Size(33, 13)
        Me.LabelTimer.TabIndex = 0
        Me.LabelTimer.Text = "Timer"
        'NumericUpDownSampleRate
        Me.NumericUpDownSampleRate.Location = New System.Drawing.Point(124, 292)
        Me.NumericUpDownSampleRate.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.NumericUpDownSampleRate.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownSampleRate.Name = "NumericUpDownSampleRate"
        Me.NumericUpDownSampleRate.Size = New System.Drawing.Size(19, 20)
        Me.NumericUpDownSampleRate.TabIndex = 13
        Me.NumericUpDownSampleRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownSampleRate.Value = New Decimal(New Integer() {6, 0, 0, 0})
        'LabelSampleRate
        Me.LabelSampleRate.AutoSize = True
        Me.LabelSampleRate.Location = New System.Drawing.Point(15, 295)
        Me.LabelSampleRate.Name = "LabelSampleRate"
        Me.LabelSampleRate.Size = New System.Drawing.Size(68, 13)
        Me.LabelSampleRate.TabIndex = 9
        Me.LabelSampleRate.Text = "Sample Rate"
        'NumericUpDownRecordTime
        Me.NumericUpDownRecordTime.Location = New System.Drawing.Point(271, 292)
        Me.NumericUpDownRecordTime.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownRecordTime.Name = "NumericUpDownRecordTime"
        Me.NumericUpDownRecordTime.Size = New System.Drawing.Size(18, 20)
        Me.NumericUpDownRecordTime.TabIndex = 14
        Me.NumericUpDownRecordTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownRecordTime.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'LabelDuration
        Me.LabelDuration.AutoSize = True
        Me.LabelDuration.Location = New System.Drawing.Point(174, 295)
        Me.LabelDuration.Name = "LabelDuration"
        Me.LabelDuration.Size = New System.Drawing.Size(68, 13)
        Me.LabelDuration.TabIndex = 11
        Me.LabelDuration.Text = "Record Time"
        'Timer1
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        'PanelAirUnits
        Me.PanelAirUnits.AutoSize = True
        Me.PanelAirUnits.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelAirUnits.Controls.Add(Me.RadioButtondB)
        Me.PanelAirUnits.Controls.Add(Me.RadioButtonMb)
        Me.PanelAirUnits.Controls.Add(Me.LabelAirUnits)
        Me.PanelAirUnits.Location = New System.Drawing.Point(6, 345)
        Me.PanelAirUnits.Name = "PanelAirUnits"
        Me.PanelAirUnits.Size = New System.Drawing.Size(195, 24)
        Me.PanelAirUnits.TabIndex = 13
        'RadioButtondB
        Me.RadioButtondB.AutoSize = True
        Me.RadioButtondB.Location = New System.Drawing.Point(154, 4)
        Me.RadioButtondB.Name = "RadioButtondB"
        Me.RadioButtondB.Size = New System.Drawing.Size(38, 17)
        Me.RadioButtondB.TabIndex = 16
        Me.RadioButtondB.Text = "dB"
        Me.RadioButtondB.UseVisualStyleBackColor = True
        'RadioButtonMb
        Me.RadioButtonMb.AutoSize = True
        Me.RadioButtonMb.Checked = True
        Me.RadioButtonMb.Location = New System.Drawing.Point(102, 4)
        Me.RadioButtonMb.Name = "RadioButtonMb"
        Me.RadioButtonMb.Size = New System.Drawing.Size(40, 17)
        Me.RadioButtonMb.TabIndex = 15
        Me.RadioButtonMb.TabStop = True
        Me.RadioButtonMb.Text = "Mb"
        Me.RadioButtonMb.UseVisualStyleBackColor = True
        'LabelAirUnits
        Me.LabelAirUnits.AutoSize = True
        Me.LabelAirUnits.Location = New System.Drawing.Point(10, 4)
        Me.LabelAirUnits.Name = "LabelAirUnits"
        Me.LabelAirUnits.Size = New System.Drawing.Size(85, 13)
        Me.LabelAirUnits.TabIndex = 0
        Me.LabelAirUnits.Text = "Acoustic Display"
        'PanelWrap
        Me.PanelWrap.AutoSize = True
        Me.PanelWrap.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelWrap.Controls.Add(Me.RadioButtonWrapOff)
        Me.PanelWrap.Controls.Add(Me.RadioButtonWrapOn)
        Me.PanelWrap.Controls.Add(Me.LabelWrap)
        Me.PanelWrap.Location = New System.Drawing.Point(5, 373)
        Me.PanelWrap.Name = "PanelWrap"
        Me.PanelWrap.Size = New System.Drawing.Size(196, 24)
        Me.PanelWrap.TabIndex = 14
        'RadioButtonWrapOff
        Me.RadioButtonWrapOff.AutoSize = True
        Me.RadioButtonWrapOff.Location = New System.Drawing.Point(154, 4)
        Me.RadioButtonWrapOff.Name = "RadioButtonWrapOff"
        Me.RadioButtonWrapOff.Size = New System.Drawing.Size(39, 17)
        Me.RadioButtonWrapOff.TabIndex = 18
        Me.RadioButtonWrapOff.Text = "Off"
        Me.RadioButtonWrapOff.UseVisualStyleBackColor = True
        'RadioButtonWrapOn
        Me.RadioButtonWrapOn.AutoSize = True
        Me.RadioButtonWrapOn.Checked = True
        Me.RadioButtonWrapOn.Location = New System.Drawing.Point(102, 4)
        Me.RadioButtonWrapOn.Name = "RadioButtonWrapOn"
        Me.RadioButtonWrapOn.Size = New System.Drawing.Size(39, 17)
        Me.RadioButtonWrapOn.TabIndex = 17
        Me.RadioButtonWrapOn.TabStop = True
        Me.RadioButtonWrapOn.Text = "On"
        Me.RadioButtonWrapOn.UseVisualStyleBackColor = True
        'LabelWrap
        Me.LabelWrap.AutoSize = True
        Me.LabelWrap.Location = New System.Drawing.Point(10, 4)
        Me.LabelWrap.Name = "LabelWrap"
        Me.LabelWrap.Size = New System.Drawing.Size(73, 13)
        Me.LabelWrap.TabIndex = 0
        Me.LabelWrap.Text = "Memory Wrap"
        'LabelDate
        Me.LabelDate.AutoSize = True
        Me.LabelDate.Location = New System.Drawing.Point(15, 407)
        Me.LabelDate.Name = "LabelDate"
        Me.LabelDate.Size = New System.Drawing.Size(30, 13)
        Me.LabelDate.TabIndex = 15
        Me.LabelDate.Text = "Date"
        'TextBoxDate
        Me.TextBoxDate.Location = New System.Drawing.Point(46, 405)
        Me.TextBoxDate.MaxLength = 10
        Me.TextBoxDate.Name = "TextBoxDate"
        Me.TextBoxDate.Size = New System.Drawing.Size(64, 20)
        Me.TextBoxDate.TabIndex = 19
        'TextBoxTime
        Me.TextBoxTime.Location = New System.Drawing.Point(160, 407)
        Me.TextBoxTime.MaxLength = 5
        Me.TextBoxTime.Name = "TextBoxTime"
        Me.TextBoxTime.Size = New System.Drawing.Size(41, 20)
        Me.TextBoxTime.TabIndex = 20
        'LabelTime
        Me.LabelTime.AutoSize = True
        Me.LabelTime.Location = New System.Drawing.Point(129, 409)
        Me.LabelTime.Name = "LabelTime"
        Me.LabelTime.Size = New System.Drawing.Size(30, 13)
        Me.LabelTime.TabIndex = 17
        Me.LabelTime.Text = "Time"
        'TextBoxComment6
        Me.TextBoxComment6.Location = New System.Drawing.Point(88, 569)
        Me.TextBoxComment6.MaxLength = 40
        Me.TextBoxComment6.Name = "TextBoxComment6"
        Me.TextBoxComment6.Size = New System.Drawing.Size(239, 20)
        Me.TextBoxComment6.TabIndex = 26
        'LabelComment6
        Me.LabelComment6.AutoSize = True
        Me.LabelComment6.Location = New System.Drawing.Point(15, 572)
        Me.LabelComment6.Name = "LabelComment6"
        Me.LabelComment6.Size = New System.Drawing.Size(67, 13)
        Me.LabelComment6.TabIndex = 30
        Me.LabelComment6.Text = "Comment #6"
        'TextBoxComment5
        Me.TextBoxComment5.Location = New System.Drawing.Point(88, 543)
        Me.TextBoxComment5.MaxLength = 40
        Me.TextBoxComment5.Name = "TextBoxComment5"
        Me.TextBoxComment5.Size = New System.Drawing.Size(239, 20)
        Me.TextBoxComment5.TabIndex = 25
        'LabelComment5
        Me.LabelComment5.AutoSize = True
        Me.LabelComment5.Location = New System.Drawing.Point(15, 546)
        Me.LabelComment5.Name = "LabelComment5"
        Me.LabelComment5.Size = New System.Drawing.Size(67, 13)
        Me.LabelComment5.TabIndex = 29
        Me.LabelComment5.Text = "Comment #5"
        'TextBoxComment4
        Me.TextBoxComment4.Location = New System.Drawing.Point(88, 517)
        Me.TextBoxComment4.MaxLength = 40
        Me.TextBoxComment4.Name = "TextBoxComment4"
        Me.TextBoxComment4.Size = New System.Drawing.Size(239, 20)
        Me.TextBoxComment4.TabIndex = 24
        'LabelComment4
        Me.LabelComment4.AutoSize = True
        Me.LabelComment4.Location = New System.Drawing.Point(15, 520)
        Me.LabelComment4.Name = "LabelComment4"
        Me.LabelComment4.Size = New System.Drawing.Size(67, 13)
        Me.LabelComment4.TabIndex = 28
        Me.LabelComment4.Text = "Comment #4"
        'TextBoxComment3
        Me.TextBoxComment3.Location = New System.Drawing.Point(88, 491)
        Me.TextBoxComment3.MaxLength = 40
        Me.TextBoxComment3.Name = "TextBoxComment3"
        Me.TextBoxComment3.Size = New System.Drawing.Size(239, 20)
        Me.TextBoxComment3.TabIndex = 23
        'LabelComment3
        Me.LabelComment3.AutoSize = True
        Me.LabelComment3.Location = New System.Drawing.Point(15, 494)
        Me.LabelComment3.Name = "LabelComment3"
        Me.LabelComment3.Size = New System.Drawing.Size(67, 13)
        Me.LabelComment3.TabIndex = 26
        Me.LabelComment3.Text = "Comment #3"
        'TextBoxComment2
        Me.TextBoxComment2.Location = New System.Drawing.Point(88, 465)
        Me.TextBoxComment2.MaxLength = 40
        Me.TextBoxComment2.Name = "TextBoxComment2"
        Me.TextBoxComment2.Size = New System.Drawing.Size(239, 20)
        Me.TextBoxComment2.TabIndex = 22
        'LabelComment2
        Me.LabelComment2.AutoSize = True
        Me.LabelComment2.Location = New System.Drawing.Point(15, 468)
        Me.LabelComment2.Name = "LabelComment2"
        Me.LabelComment2.Size = New System.Drawing.Size(67, 13)
        Me.LabelComment2.TabIndex = 23
        Me.LabelComment2.Text = "Comment #2"
        'TextBoxComment1
        Me.TextBoxComment1.Location = New System.Drawing.Point(88, 439)
        Me.TextBoxComment1.MaxLength = 40
        Me.TextBoxComment1.Name = "TextBoxComment1"
        Me.TextBoxComment1.Size = New System.Drawing.Size(239, 20)
        Me.TextBoxComment1.TabIndex = 21
        'LabelComment1
        Me.LabelComment1.AutoSize = True
        Me.LabelComment1.Location = New System.Drawing.Point(15, 442)
        Me.LabelComment1.Name = "LabelComment1"
        Me.LabelComment1.Size = New System.Drawing.Size(67, 13)
        Me.LabelComment1.TabIndex = 21
        Me.LabelComment1.Text = "Comment #1"
        'ButtonProgram
        Me.ButtonProgram.AutoSize = True
        Me.ButtonProgram.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonProgram.Location = New System.Drawing.Point(406, 123)
        Me.ButtonProgram.Name = "ButtonProgram"
        Me.ButtonProgram.Size = New System.Drawing.Size(78, 36)
        Me.ButtonProgram.TabIndex = 31
        Me.ButtonProgram.Text = "Program" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Seismograph"
        Me.ButtonProgram.UseVisualStyleBackColor = True
        'ButtonDefaults
        Me.ButtonDefaults.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonDefaults.Location = New System.Drawing.Point(406, 165)
        Me.ButtonDefaults.Name = "ButtonDefaults"
        Me.ButtonDefaults.Size = New System.Drawing.Size(78, 36)
        Me.ButtonDefaults.TabIndex = 32
        Me.ButtonDefaults.Text = "Set as" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Defaults"
        Me.ButtonDefaults.UseVisualStyleBackColor = True
        'ButtonClose
        Me.ButtonClose.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonClose.Location = New System.Drawing.Point(406, 207)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(78, 36)
        Me.ButtonClose.TabIndex = 34
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        'TextBoxSampleRate
        Me.TextBoxSampleRate.Location = New System.Drawing.Point(87, 292)
        Me.TextBoxSampleRate.Name = "TextBoxSampleRate"
        Me.TextBoxSampleRate.ReadOnly = True
        Me.TextBoxSampleRate.Size = New System.Drawing.Size(38, 20)
        Me.TextBoxSampleRate.TabIndex = 13
        'TextBoxDuration
        Me.TextBoxDuration.Location = New System.Drawing.Point(245, 292)
        Me.TextBoxDuration.Name = "TextBoxDuration"
        Me.TextBoxDuration.ReadOnly = True
        Me.TextBoxDuration.Size = New System.Drawing.Size(24, 20)
        Me.TextBoxDuration.TabIndex = 14
        'TextBoxTriggerSeis
        Me.TextBoxTriggerSeis.Location = New System.Drawing.Point(99, 183)
        Me.TextBoxTriggerSeis.Name = "TextBoxTriggerSeis"
        Me.TextBoxTriggerSeis.ReadOnly = True
        Me.TextBoxTriggerSeis.Size = New System.Drawing.Size(46, 20)
        Me.TextBoxTriggerSeis.TabIndex = 7
        'TextBoxTriggerAir
        Me.TextBoxTriggerAir.Location = New System.Drawing.Point(259, 183)
        Me.TextBoxTriggerAir.Name = "TextBoxTriggerAir"
        Me.TextBoxTriggerAir.ReadOnly = True
        Me.TextBoxTriggerAir.Size = New System.Drawing.Size(30, 20)
        Me.TextBoxTriggerAir.TabIndex = 8
        'PanelBaud
        Me.PanelBaud.AutoSize = True
        Me.PanelBaud.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelBaud.Controls.Add(Me.RadioButtonBaud1200)
        Me.PanelBaud.Controls.Add(Me.RadioButtonBaud2400)
        Me.PanelBaud.Controls.Add(Me.RadioButtonBaud4800)
        Me.PanelBaud.Controls.Add(Me.RadioButtonBaud9600)
        Me.PanelBaud.Controls.Add(Me.RadioButtonBaud19200)
        Me.PanelBaud.Controls.Add(Me.RadioButtonBaud38400)
        Me.PanelBaud.Controls.Add(Me.LabelBaud)
        Me.PanelBaud.Location = New System.Drawing.Point(5, 77)
        Me.PanelBaud.Name = "PanelBaud"
        Me.PanelBaud.Size = New System.Drawing.Size(402, 24)
        Me.PanelBaud.TabIndex = 35
        'RadioButtonBaud1200
        Me.RadioButtonBaud1200.AutoSize = True
        Me.RadioButtonBaud1200.Location = New System.Drawing.Point(350, 4)
        Me.RadioButtonBaud1200.Name = "RadioButtonBaud1200"
        Me.RadioButtonBaud1200.Size = New System.Drawing.Size(49, 17)
        Me.RadioButtonBaud1200.TabIndex = 5
        Me.RadioButtonBaud1200.Text = "1200"
        Me.RadioButtonBaud1200.UseVisualStyleBackColor = True
        'RadioButtonBaud2400
        Me.RadioButtonBaud2400.AutoSize = True
        Me.RadioButtonBaud2400.Location = New System.Drawing.Point(290, 4)
        Me.RadioButtonBaud2400.Name = "RadioButtonBaud2400"
        Me.RadioButtonBaud2400.Size = New System.Drawing.Size(49, 17)
        Me.RadioButtonBaud2400.TabIndex = 4
        Me.RadioButtonBaud2400.Text = "2400"
        Me.RadioButtonBaud2400.UseVisualStyleBackColor = True
        'RadioButtonBaud4800
        Me.RadioButtonBaud4800.AutoSize = True
        Me.RadioButtonBaud4800.Location = New System.Drawing.Point(230, 4)
        Me.RadioButtonBaud4800.Name = "RadioButtonBaud4800"
        Me.RadioButtonBaud4800.Size = New System.Drawing.Size(49, 17)
        Me.RadioButtonBaud4800.TabIndex = 3
        Me.RadioButtonBaud4800.Text = "4800"
        Me.RadioButtonBaud4800.UseVisualStyleBackColor = True
        'RadioButtonBaud9600
        Me.RadioButtonBaud9600.AutoSize = True
        Me.RadioButtonBaud9600.Checked = True
        Me.RadioButtonBaud9600.Location = New System.Drawing.Point(170, 4)
        Me.RadioButtonBaud9600.Name = "RadioButtonBaud9600"
        Me.RadioButtonBaud9600.Size = New System.Drawing.Size(49, 17)
        Me.RadioButtonBaud9600.TabIndex = 2
        Me.RadioButtonBaud9600.TabStop = True
        Me.RadioButtonBaud9600.Text = "9600"
        Me.RadioButtonBaud9600.UseVisualStyleBackColor = True
        'RadioButtonBaud19200
        Me.RadioButtonBaud19200.AutoSize = True
        Me.RadioButtonBaud19200.Location = New System.Drawing.Point(110, 4)
        Me.RadioButtonBaud19200.Name = "RadioButtonBaud19200"
        Me.RadioButtonBaud19200.Size = New System.Drawing.Size(55, 17)
        Me.RadioButtonBaud19200.TabIndex = 1
        Me.RadioButtonBaud19200.Text = "19200"
        Me.RadioButtonBaud19200.UseVisualStyleBackColor = True
        'RadioButtonBaud38400
        Me.RadioButtonBaud38400.AutoSize = True
        Me.RadioButtonBaud38400.Location = New System.Drawing.Point(50, 4)
        Me.RadioButtonBaud38400.Name = "RadioButtonBaud38400"
        Me.RadioButtonBaud38400.Size = New System.Drawing.Size(55, 17)
        Me.RadioButtonBaud38400.TabIndex = 0
        Me.RadioButtonBaud38400.Text = "38400"
        Me.RadioButtonBaud38400.UseVisualStyleBackColor = True
        'LabelBaud
        Me.LabelBaud.AutoSize = True
        Me.LabelBaud.Location = New System.Drawing.Point(10, 4)
        Me.LabelBaud.Name = "LabelBaud"
        Me.LabelBaud.Size = New System.Drawing.Size(32, 13)
        Me.LabelBaud.TabIndex = 0
        Me.LabelBaud.Text = "Baud"
        'PanelGain
        Me.PanelGain.AutoSize = True
        Me.PanelGain.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelGain.Controls.Add(Me.RadioButtonX8)
        Me.PanelGain.Controls.Add(Me.RadioButtonX4)
        Me.PanelGain.Controls.Add(Me.RadioButtonX2)
        Me.PanelGain.Controls.Add(Me.RadioButtonX1)
        Me.PanelGain.Controls.Add(Me.LabelGain)
        Me.PanelGain.Location = New System.Drawing.Point(5, 318)
        Me.PanelGain.Name = "PanelGain"
        Me.PanelGain.Size = New System.Drawing.Size(266, 24)
        Me.PanelGain.TabIndex = 36
        'RadioButtonX8
        Me.RadioButtonX8.AutoSize = True
        Me.RadioButtonX8.Location = New System.Drawing.Point(225, 4)
        Me.RadioButtonX8.Name = "RadioButtonX8"
        Me.RadioButtonX8.Size = New System.Drawing.Size(38, 17)
        Me.RadioButtonX8.TabIndex = 3
        Me.RadioButtonX8.Text = "X8"
        Me.RadioButtonX8.UseVisualStyleBackColor = True
        'RadioButtonX4
        Me.RadioButtonX4.AutoSize = True
        Me.RadioButtonX4.Location = New System.Drawing.Point(170, 4)
        Me.RadioButtonX4.Name = "RadioButtonX4"
        Me.RadioButtonX4.Size = New System.Drawing.Size(38, 17)
        Me.RadioButtonX4.TabIndex = 2
        Me.RadioButtonX4.Text = "X4"
        Me.RadioButtonX4.UseVisualStyleBackColor = True
        'RadioButtonX2
        Me.RadioButtonX2.AutoSize = True
        Me.RadioButtonX2.Checked = True
        Me.RadioButtonX2.Location = New System.Drawing.Point(115, 4)
        Me.RadioButtonX2.Name = "RadioButtonX2"
        Me.RadioButtonX2.Size = New System.Drawing.Size(38, 17)
        Me.RadioButtonX2.TabIndex = 1
        Me.RadioButtonX2.TabStop = True
        Me.RadioButtonX2.Text = "X2"
        Me.RadioButtonX2.UseVisualStyleBackColor = True
        'RadioButtonX1
        Me.RadioButtonX1.AutoSize = True
        Me.RadioButtonX1.Location = New System.Drawing.Point(60, 4)
        Me.RadioButtonX1.Name = "RadioButtonX1"
        Me.RadioButtonX1.Size = New System.Drawing.Size(38, 17)
        Me.RadioButtonX1.TabIndex = 0
        Me.RadioButtonX1.Text = "X1"
        Me.RadioButtonX1.UseVisualStyleBackColor = True
        'LabelGain
        Me.LabelGain.AutoSize = True
        Me.LabelGain.Location = New System.Drawing.Point(10, 4)
        Me.LabelGain.Name = "LabelGain"
        Me.LabelGain.Size = New System.Drawing.Size(29, 13)
        Me.LabelGain.TabIndex = 0
        Me.LabelGain.Text = "Gain"
        'TextBox1
        Me.TextBox1.Location = New System.Drawing.Point(18, 12)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(466, 49)
        Me.TextBox1.TabIndex = 37
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        'HelpProvider1
        Me.HelpProvider1.HelpNamespace = "C:\HelpandManualProjects\SDAV10\SDAV10.chm"
        'SetupSeismograph
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(502, 611)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.PanelGain)
        Me.Controls.Add(Me.PanelBaud)
        Me.Controls.Add(Me.TextBoxTriggerAir)
        Me.Controls.Add(Me.TextBoxTriggerSeis)
        Me.Controls.Add(Me.TextBoxDuration)
        Me.Controls.Add(Me.TextBoxSampleRate)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ButtonDefaults)
        Me.Controls.Add(Me.ButtonProgram)
        Me.Controls.Add(Me.TextBoxComment6)
        Me.Controls.Add(Me.LabelComment6)
        Me.Controls.Add(Me.TextBoxComment5)
        Me.Controls.Add(Me.LabelComment5)
        Me.Controls.Add(Me.TextBoxComment4)
        Me.Controls.Add(Me.LabelComment4)
        Me.Controls.Add(Me.TextBoxComment3)
        Me.Controls.Add(Me.LabelComment3)
        Me.Controls.Add(Me.TextBoxComment2)
        Me.Controls.Add(Me.LabelComment2)
        Me.Controls.Add(Me.TextBoxComment1)
        Me.Controls.Add(Me.LabelComment1)
        Me.Controls.Add(Me.TextBoxTime)
        Me.Controls.Add(Me.LabelTime)
        Me.Controls.Add(Me.TextBoxDate)
        Me.Controls.Add(Me.LabelDate)
        Me.Controls.Add(Me.PanelWrap)
        Me.Controls.Add(Me.PanelAirUnits)
        Me.Controls.Add(Me.NumericUpDownRecordTime)
        Me.Controls.Add(Me.LabelDuration)
        Me.Controls.Add(Me.NumericUpDownSampleRate)
        Me.Controls.Add(Me.LabelSampleRate)
        Me.Controls.Add(Me.PanelTimer)
        Me.Controls.Add(Me.NumericUpDownTriggerAir)
        Me.Controls.Add(Me.LabelTriggerAir)
        Me.Controls.Add(Me.NumericUpDownTriggerSeis)
        Me.Controls.Add(Me.LabelTriggerSeis)
        Me.Controls.Add(Me.PanelAirRange)
        Me.Controls.Add(Me.PanelRange)
        Me.Controls.Add(Me.PanelUnits)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.HelpProvider1.SetHelpKeyword(Me, "200")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Name = "SetupSeismograph"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Program Seismograph"
        Me.PanelUnits.ResumeLayout(False)
        Me.PanelUnits.PerformLayout()
        Me.PanelRange.ResumeLayout(False)
        Me.PanelRange.PerformLayout()
        Me.PanelAirRange.ResumeLayout(False)
        Me.PanelAirRange.PerformLayout()
        CType(Me.NumericUpDownTriggerSeis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownTriggerAir, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTimer.ResumeLayout(False)
        Me.PanelTimer.PerformLayout()
        CType(Me.NumericUpDownHourOff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownHourOn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownSampleRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownRecordTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelAirUnits.ResumeLayout(False)
        Me.PanelAirUnits.PerformLayout()
        Me.PanelWrap.ResumeLayout(False)
        Me.PanelWrap.PerformLayout()
        Me.PanelBaud.ResumeLayout(False)
        Me.PanelBaud.PerformLayout()
        Me.PanelGain.ResumeLayout(False)
        Me.PanelGain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
