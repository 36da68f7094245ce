' Loads the seismograph setup dialog from saved application settings, keeps its derived read-outs
' current while the user edits, and writes the settings back on request. Load first selects gain
' and units, then calls GetInitialValues, which sets the instrument-specific sample-rate index;
' the sample-rate handler then sets the shared RecordTimeMultiplier, and only after that can the
' saved duration be turned back into a record-time index. GetResolution sets the shared Resolution
' from the gain and range buttons, and every seismic trigger read-out multiplies the trigger steps
' by it. ButtonDefaults_Click reverses these mappings into My.Settings and persists them with
' Save.
Option Explicit On
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class SetupSeismograph
    Inherits System.Windows.Forms.Form

    Public WithEvents LabelComment4 As System.Windows.Forms.Label
    Public WithEvents TextBoxComment3 As System.Windows.Forms.TextBox
    Public WithEvents LabelComment3 As System.Windows.Forms.Label
    Public WithEvents TextBoxComment2 As System.Windows.Forms.TextBox
    Public WithEvents LabelComment2 As System.Windows.Forms.Label
    Public WithEvents TextBoxComment1 As System.Windows.Forms.TextBox
    Public WithEvents LabelComment1 As System.Windows.Forms.Label
    ''' <summary>
    ''' TextBoxSampleRate, TextBoxDuration, TextBoxTriggerSeis and TextBoxTriggerAir are written by
    ''' the value-changed handlers; ButtonDefaults saves the sample-rate and duration texts, so they
    ''' hold the converted values, not the spinner indexes.
    ''' </summary>
    Public WithEvents TextBoxSampleRate As System.Windows.Forms.TextBox
    Public WithEvents TextBoxDuration As System.Windows.Forms.TextBox
    Public WithEvents TextBoxTriggerSeis As System.Windows.Forms.TextBox
    Public WithEvents TextBoxTriggerAir As System.Windows.Forms.TextBox
    Public WithEvents PanelBaud As System.Windows.Forms.Panel
    Public WithEvents PanelGain As System.Windows.Forms.Panel

    Private Sub SetupSeismograph_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The help file is looked up in the directory the application runs from.
        HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath + "\SDAV10.chm"


        ' Gain values other than 0, 20, 40 or 60 leave every gain button as it was.
        Select Case TransducerGain
            Case 0
                RadioButtonX1.Checked = True
            Case 20
                RadioButtonX2.Checked = True
            Case 40
                RadioButtonX4.Checked = True
            Case 60
                RadioButtonX8.Checked = True
        End Select

        If My.Settings.SetupUnits = 0 Then ' Default units ips
            RadioButtonIPS.Checked = True
        Else
            RadioButtonMMPS.Checked = True
        End If
        ' CheckUnits sets the range labels for the gain chosen just above; the trigger text it
        ' writes is recomputed at the end of Load, after GetResolution has run.
        CheckUnits()

        ' GetInitialValues must run before the baud selection below, because it is what disables
        ' the two fastest baud buttons for the Pro4 branch.
        GetInitialValues()


        Select Case My.Settings.SetupBaud
            Case 38400
                RadioButtonBaud38400.Checked = RadioButtonBaud38400.Enabled
            Case 19200
                RadioButtonBaud19200.Checked = RadioButtonBaud19200.Enabled
            Case 9600
                RadioButtonBaud9600.Checked = True
            Case 4800
                RadioButtonBaud4800.Checked = True
            Case 2400
                RadioButtonBaud2400.Checked = True
            Case 1200
                RadioButtonBaud1200.Checked = True
        End Select
        ' A saved range of 0 selects low and 1 selects medium; any other value selects high.
        If My.Settings.SetupSeisRange = 0 Then
            RadioButtonRangeLow.Checked = True
        ElseIf My.Settings.SetupSeisRange = 1 Then
            RadioButtonRangeMedium.Checked = True
        Else
            RadioButtonRangeHigh.Checked = True
        End If

        If My.Settings.SetupAirRange = 0 Then
            RadioButtonAirRangeLow.Checked = True
        Else
            RadioButtonAirRangeHigh.Checked = True
        End If

        NumericUpDownTriggerAir.Value = My.Settings.SetupAirTrigger
        ' With the timer off, the hour controls still show the saved hours but are disabled.
        If My.Settings.SetupTimer Then ' Timer used
            RadioButtonTimerOn.Checked = True
            NumericUpDownHourOn.Enabled = True
            NumericUpDownHourOn.Value = My.Settings.SetupTimerOn
            NumericUpDownHourOff.Enabled = True
            NumericUpDownHourOff.Value = My.Settings.SetupTimerOff
        Else
            RadioButtonTimerOff.Checked = True
            NumericUpDownHourOn.Enabled = False
            NumericUpDownHourOn.Value = My.Settings.SetupTimerOn
            NumericUpDownHourOff.Enabled = False
            NumericUpDownHourOff.Value = My.Settings.SetupTimerOff
        End If

        ' Air trigger display mbar/dB
        If My.Settings.SetupAirDisplay = 0 Then
            RadioButtonMb.Checked = True
        Else
            RadioButtondB.Checked = True
        End If
        ' If memory full, wrap on
        If My.Settings.SetupWrap Then
            RadioButtonWrapOn.Checked = True
        Else
            RadioButtonWrapOff.Checked = True
        End If

        TextBoxDate.Text = Format(Now, "short date")
        TextBoxTime.Text = Format(Now, "HH:mm")

        ' Comments
        If Len(My.Settings.SetupComment1) > 0 Then TextBoxComment1.Text = My.Settings.SetupComment1
        If Len(My.Settings.SetupComment2) > 0 Then TextBoxComment2.Text = My.Settings.SetupComment2
        If Len(My.Settings.SetupComment3) > 0 Then TextBoxComment3.Text = My.Settings.SetupComment3
        If Len(My.Settings.SetupComment4) > 0 Then TextBoxComment4.Text = My.Settings.SetupComment4
        If Len(My.Settings.SetupComment5) > 0 Then TextBoxComment5.Text = My.Settings.SetupComment5
        If Len(My.Settings.SetupComment6) > 0 Then TextBoxComment6.Text = My.Settings.SetupComment6
        ' Resolution must be current before the trigger is shown, since the read-out is trigger
        ' steps times Resolution.
        GetResolution()
        NumericUpDownTriggerSeis.Value = My.Settings.SetupSeisTrigger
        If RadioButtonIPS.Checked Then
            ' With X1 gain and low range, Resolution is 0.01, so 5 steps show "0.0500" in ips, or
            ' 5 × 0.01 × 25.4 = "1.27" in mm/s.
            TextBoxTriggerSeis.Text = Format((Convert.ToSingle(NumericUpDownTriggerSeis.Value) * Resolution), "0.0000")
        Else
            TextBoxTriggerSeis.Text = Format((Convert.ToSingle(NumericUpDownTriggerSeis.Value) * Resolution * 25.4), "0.00")
        End If
    End Sub

    ' Used for setting up and run
    Public Sub GetResolution()

        ' Resolution halves each time the gain doubles and doubles with each range step up: X1
        ' gives 0.01, 0.02, 0.04, and X8 gives 0.00125, 0.0025, 0.005. If no gain button is
        ' checked, Resolution keeps its previous value.
        If RadioButtonX1.Checked Then
            If RadioButtonRangeLow.Checked Then
                Resolution = 0.01
            ElseIf RadioButtonRangeMedium.Checked Then
                Resolution = 0.02
            Else
                Resolution = 0.04
            End If
        ElseIf RadioButtonX2.Checked Then
            If RadioButtonRangeLow.Checked Then
                Resolution = 0.005
            ElseIf RadioButtonRangeMedium.Checked Then
                Resolution = 0.01
            Else
                Resolution = 0.02
            End If
        ElseIf RadioButtonX4.Checked Then
            If RadioButtonRangeLow.Checked Then
                Resolution = 0.0025
            ElseIf RadioButtonRangeMedium.Checked Then
                Resolution = 0.005
            Else
                Resolution = 0.01
            End If
        ElseIf RadioButtonX8.Checked Then
            If RadioButtonRangeLow.Checked Then
                Resolution = 0.00125
            ElseIf RadioButtonRangeMedium.Checked Then
                Resolution = 0.0025
            Else
                Resolution = 0.005
            End If
        End If

    End Sub

    Private Sub CheckUnits()

        ' The labels show the full scale of each range for the current gain: in ips X1 gives 5.0,
        ' 10 and 20, and each doubling of gain halves them. The mm/s labels are the ips figures
        ' times 25.4, rounded, so 5.0 becomes 127.
        If RadioButtonIPS.Checked Then
            If RadioButtonX1.Checked Then
                RadioButtonRangeLow.Text = "5.0"
                RadioButtonRangeMedium.Text = "10"
                RadioButtonRangeHigh.Text = "20"
            ElseIf RadioButtonX2.Checked Then
                RadioButtonRangeLow.Text = "2.5"
                RadioButtonRangeMedium.Text = "5.0"
                RadioButtonRangeHigh.Text = "10"
            ElseIf RadioButtonX4.Checked Then
                RadioButtonRangeLow.Text = "1.2"
                RadioButtonRangeMedium.Text = "2.5"
                RadioButtonRangeHigh.Text = "5.0"
            Else ' X8 Gain
                RadioButtonRangeLow.Text = "0.6"
                RadioButtonRangeMedium.Text = "1.2"
                RadioButtonRangeHigh.Text = "2.5"
            End If
            ' Uses Resolution as it stands, so it must be set for the current gain and range
            ' before this line runs if the read-out is to match.
            TextBoxTriggerSeis.Text = Format((Convert.ToSingle(NumericUpDownTriggerSeis.Value) * Resolution), "0.0000")
        Else ' MMPS
            If RadioButtonX1.Checked Then
                RadioButtonRangeLow.Text = "127"
                RadioButtonRangeMedium.Text = "254"
                RadioButtonRangeHigh.Text = "508"
            ElseIf RadioButtonX2.Checked Then
                RadioButtonRangeLow.Text = "63"
                RadioButtonRangeMedium.Text = "127"
                RadioButtonRangeHigh.Text = "254"
            ElseIf RadioButtonX4.Checked Then
                RadioButtonRangeLow.Text = "31"
                RadioButtonRangeMedium.Text = "63"
                RadioButtonRangeHigh.Text = "127"
            Else
                RadioButtonRangeLow.Text = "16"
                RadioButtonRangeMedium.Text = "31"
                RadioButtonRangeHigh.Text = "63"
            End If
            TextBoxTriggerSeis.Text = Format((Convert.ToSingle(NumericUpDownTriggerSeis.Value) * Resolution * 25.4), "0.00")
        End If
    End Sub

    ''' <summary>
    ''' Keeps the trigger read-out in step with the spinner, using the same formula and units as
    ''' Load and CheckUnits.
    ''' </summary>
    Private Sub NumericUpDownTriggerSeis_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownTriggerSeis.ValueChanged
        If RadioButtonIPS.Checked Then
            TextBoxTriggerSeis.Text = Format((Convert.ToSingle(NumericUpDownTriggerSeis.Value) * Resolution), "0.0000")
        Else
            TextBoxTriggerSeis.Text = Format((Convert.ToSingle(NumericUpDownTriggerSeis.Value) * Resolution * 25.4), "0.00")
        End If
    End Sub

    Private Sub NumericUpDownRecordTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownRecordTime.ValueChanged
        ' The duration is the record-time index times RecordTimeMultiplier; for example, with
        ' multiplier 16, index 3 shows 48.
        TextBoxDuration.Text = NumericUpDownRecordTime.Value * RecordTimeMultiplier
    End Sub

    Private Sub NumericUpDownTriggerAir_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownTriggerAir.ValueChanged
        ' A spinner value of 43 is shown as "OFF" instead of a number.
        If NumericUpDownTriggerAir.Value = 43 Then
            TextBoxTriggerAir.Text = "OFF"
        Else
            If RadioButtonAirRangeLow.Checked Then
                ' The low air range adds 100 to the spinner value and the high range adds 106, so
                ' 20 shows 120 on low and 126 on high.
                TextBoxTriggerAir.Text = 100 + NumericUpDownTriggerAir.Value
            Else
                TextBoxTriggerAir.Text = 106 + NumericUpDownTriggerAir.Value
            End If
        End If
    End Sub

    Private Sub NumericUpDownSampleRate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownSampleRate.ValueChanged
        ' Each spinner index n maps to a sample rate of 32 × 2^(n−1), and the multiplier is the
        ' instrument's top rate divided by the chosen rate. For Mini-Seis, index 5 gives 512 and a
        ' multiplier of 2048 / 512 = 4. An index not listed changes neither value.
        If InstrumentType = "Mini-Seis" Then
            Select Case NumericUpDownSampleRate.Value
                Case 7
                    TextBoxSampleRate.Text = 2048
                    RecordTimeMultiplier = 1
                Case 6
                    TextBoxSampleRate.Text = 1024
                    RecordTimeMultiplier = 2
                Case 5
                    TextBoxSampleRate.Text = 512
                    RecordTimeMultiplier = 4
                Case 4
                    TextBoxSampleRate.Text = 256
                    RecordTimeMultiplier = 8
                Case 3
                    TextBoxSampleRate.Text = 128
                    RecordTimeMultiplier = 16
                Case 2
                    TextBoxSampleRate.Text = 64
                    RecordTimeMultiplier = 32
                Case 1
                    TextBoxSampleRate.Text = 32
                    RecordTimeMultiplier = 64
            End Select
        ElseIf InstrumentType = "Mini-Seis II" Then
            Select Case NumericUpDownSampleRate.Value
                Case 2
                    TextBoxSampleRate.Text = 1024
                    RecordTimeMultiplier = 1
                Case 1
                    TextBoxSampleRate.Text = 512
                    RecordTimeMultiplier = 2
            End Select
        Else ' Minimate Pro4
            Select Case NumericUpDownSampleRate.Value
                Case 6
                    TextBoxSampleRate.Text = 1024
                    RecordTimeMultiplier = 1
                Case 5
                    TextBoxSampleRate.Text = 512
                    RecordTimeMultiplier = 2
                Case 4
                    TextBoxSampleRate.Text = 256
                    RecordTimeMultiplier = 4
                Case 3
                    TextBoxSampleRate.Text = 128
                    RecordTimeMultiplier = 8
                Case 2
                    TextBoxSampleRate.Text = 64
                    RecordTimeMultiplier = 16
                Case 1
                    TextBoxSampleRate.Text = 32
                    RecordTimeMultiplier = 32
            End Select
        End If

        ' Refreshing the duration here keeps it correct when only the sample rate changes, since
        ' the record-time index itself has not moved.
        TextBoxDuration.Text = NumericUpDownRecordTime.Value * RecordTimeMultiplier ' Set duration used to display record time

    End Sub

    Private Sub GetInitialValues()
        If InstrumentType = "Mini-Seis" Then
            ' Each instrument gets its own spinner maxima before its sample-rate index is set, so
            ' the index chosen below fits within them.
            NumericUpDownRecordTime.Maximum = 6
            NumericUpDownSampleRate.Maximum = 7

            ' Setting the spinner raises its ValueChanged handler when the value actually changes,
            ' and that handler sets RecordTimeMultiplier for the record-time step below. A saved
            ' rate not in the list leaves the spinner unchanged.
            Select Case My.Settings.SetupSampleRate
                Case 2048
                    NumericUpDownSampleRate.Value = 7
                Case 1024
                    NumericUpDownSampleRate.Value = 6
                Case 512
                    NumericUpDownSampleRate.Value = 5
                Case 256
                    NumericUpDownSampleRate.Value = 4
                Case 128
                    NumericUpDownSampleRate.Value = 3
                Case 64
                    NumericUpDownSampleRate.Value = 2
                Case 32
                    NumericUpDownSampleRate.Value = 1
            End Select
        ElseIf InstrumentType = "Mini-Seis II" Then
            NumericUpDownRecordTime.Maximum = 9
            NumericUpDownSampleRate.Maximum = 2
            Select Case My.Settings.SetupSampleRate
                Case 1024
                    NumericUpDownSampleRate.Value = 2
                Case 512
                    NumericUpDownSampleRate.Value = 1
            End Select
        Else ' Must be Minimate Pro4
            ' Load leaves these unchecked even if the saved baud is 38400 or 19200, because the
            ' baud Select runs after this and checks only enabled buttons.
            RadioButtonBaud38400.Enabled = False
            RadioButtonBaud19200.Enabled = False
            NumericUpDownRecordTime.Maximum = 12
            NumericUpDownSampleRate.Maximum = 6
            Select Case My.Settings.SetupSampleRate
                Case 1024
                    NumericUpDownSampleRate.Value = 6
                Case 512
                    NumericUpDownSampleRate.Value = 5
                Case 256
                    NumericUpDownSampleRate.Value = 4
                Case 128
                    NumericUpDownSampleRate.Value = 3
                Case 64
                    NumericUpDownSampleRate.Value = 2
                Case 32
                    NumericUpDownSampleRate.Value = 1
            End Select
        End If
        Try
            ' Reverses the duration formula: on a Mini-Seis with 512 samples/s (multiplier 4), a
            ' saved duration of 8 gives index 2. A result the spinner rejects, for example one
            ' above its maximum, is caught and replaced by the spinner's minimum.
            NumericUpDownRecordTime.Value = My.Settings.SetupDuration / RecordTimeMultiplier ' AFTER SAMPLE RATE 
        Catch ex As Exception
            NumericUpDownRecordTime.Value = NumericUpDownRecordTime.Minimum
        End Try

    End Sub


    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        ' The caller sees Cancel, and nothing typed into the form is written to settings.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ' Saves default setup
    Private Sub ButtonDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDefaults.Click
        ' If no baud button is checked, the saved baud stays as it was.
        If RadioButtonBaud38400.Checked Then
            My.Settings.SetupBaud = 38400
        ElseIf RadioButtonBaud19200.Checked Then
            My.Settings.SetupBaud = 19200
        ElseIf RadioButtonBaud9600.Checked Then
            My.Settings.SetupBaud = 9600
        ElseIf RadioButtonBaud4800.Checked Then
            My.Settings.SetupBaud = 4800
        ElseIf RadioButtonBaud2400.Checked Then
            My.Settings.SetupBaud = 2400
        ElseIf RadioButtonBaud1200.Checked Then
            My.Settings.SetupBaud = 1200
        End If
        If RadioButtonIPS.Checked Then
            My.Settings.SetupUnits = 0
        Else
            My.Settings.SetupUnits = 1
        End If


        ' Seismograph trigger and range

        If RadioButtonRangeLow.Checked Then
            My.Settings.SetupSeisRange = 0
        ElseIf RadioButtonRangeMedium.Checked Then
            My.Settings.SetupSeisRange = 1
        Else
            My.Settings.SetupSeisRange = 2
        End If


        If RadioButtonAirRangeLow.Checked Then
            My.Settings.SetupAirRange = 0
        Else
            My.Settings.SetupAirRange = 1
        End If
        My.Settings.SetupSeisTrigger = NumericUpDownTriggerSeis.Value
        My.Settings.SetupAirTrigger = NumericUpDownTriggerAir.Value
        If RadioButtonTimerOff.Checked Then ' Timer not used
            My.Settings.SetupTimer = False
        Else
            My.Settings.SetupTimer = True
        End If
        ' The hours are saved even when the timer is off, so Load can still show them in the
        ' disabled controls.
        My.Settings.SetupTimerOn = NumericUpDownHourOn.Value
        My.Settings.SetupTimerOff = NumericUpDownHourOff.Value
        ' Duration and sample rate are saved from the read-out texts, so they hold real values
        ' (for example 512, not index 5); GetInitialValues maps them back to spinner indexes.
        My.Settings.SetupDuration = Me.TextBoxDuration.Text
        My.Settings.SetupSampleRate = Me.TextBoxSampleRate.Text

        ' Gain is stored as 0 to 3 in order X1, X2, X4, X8; nothing is written if no gain button
        ' is checked.
        If RadioButtonX1.Checked Then
            My.Settings.SetupGain = 0
        ElseIf RadioButtonX2.Checked Then
            My.Settings.SetupGain = 1
        ElseIf RadioButtonX4.Checked Then
            My.Settings.SetupGain = 2
        ElseIf RadioButtonX8.Checked Then
            My.Settings.SetupGain = 3
        End If

        If RadioButtonMb.Checked Then
            My.Settings.SetupAirDisplay = 0
        Else
            My.Settings.SetupAirDisplay = 1
        End If

        If RadioButtonWrapOn.Checked Then
            My.Settings.SetupWrap = True
        Else
            My.Settings.SetupWrap = False
        End If


        ' Comments

        My.Settings.SetupComment1 = TextBoxComment1.Text
        My.Settings.SetupComment2 = TextBoxComment2.Text
        My.Settings.SetupComment3 = TextBoxComment3.Text
        My.Settings.SetupComment4 = TextBoxComment4.Text
        My.Settings.SetupComment5 = TextBoxComment5.Text
        My.Settings.SetupComment6 = TextBoxComment6.Text


        ' None of the assignments above is persisted until this Save call.
        My.Settings.Save()

    End Sub

    ''' <summary>
    ''' Runs whenever the Off button's checked state changes, in either direction, and disables both
    ''' hour controls each time.
    ''' </summary>
    Private Sub RadioButtonTimerOff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonTimerOff.CheckedChanged
        NumericUpDownHourOn.Enabled = False
        NumericUpDownHourOff.Enabled = False
    End Sub

End Class
