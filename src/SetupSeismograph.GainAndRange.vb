' Handlers keep the seismic and air trigger displays in step with the gain, range and unit radio
' buttons: gain and seismic range changes refresh Resolution through GetResolution first, and unit
' or gain changes then go through CheckUnits.
Option Explicit On

Partial Public Class SetupSeismograph
    Inherits System.Windows.Forms.Form

#Region "     DATA SECTION: DECLARATIONS AND PROPERTIES"

#End Region

#Region "   METHODS: Reset Triggers, UpDown Gain, Limits, Event Handlers"
    Private Sub ChangeGain(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonX1.CheckedChanged, RadioButtonX2.CheckedChanged, RadioButtonX4.CheckedChanged, RadioButtonX8.CheckedChanged
        ' Resolution is recomputed before CheckUnits runs, so anything it reads afterward reflects
        ' the newly selected gain.
        GetResolution()
        CheckUnits()
    End Sub

    Private Sub RadioButtonIPS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonIPS.CheckedChanged
        CheckUnits()
    End Sub

    Private Sub RadioButtonMMPS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonMMPS.CheckedChanged
        CheckUnits()
    End Sub

    Private Sub RadioButtonRange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonRangeHigh.Click, RadioButtonRangeLow.Click, RadioButtonRangeMedium.Click
        GetResolution()
        If RadioButtonIPS.Checked Then
            ' Trigger equals step count times Resolution, shown to four decimals; e.g. 10 steps at
            ' 0.005 gives "0.0500".
            TextBoxTriggerSeis.Text = Format(Convert.ToSingle(NumericUpDownTriggerSeis.Value) * Resolution, "0.0000")
        Else
            ' Millimetre display scales inches by 25.4: 10 × 0.005 × 25.4 shows "1.27".
            TextBoxTriggerSeis.Text = Format(Convert.ToSingle(NumericUpDownTriggerSeis.Value) * Resolution * 25.4, "0.00")
        End If

    End Sub

    Private Sub RadioButtonAirRange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonAirRangeHigh.Click, RadioButtonAirRangeLow.Click
        ' An up-down value of 43 displays OFF instead of a level.
        If Me.NumericUpDownTriggerAir.Value = 43 Then
            Me.TextBoxTriggerAir.Text = "OFF"
        ElseIf Me.RadioButtonAirRangeLow.Checked = True Then
            ' Low range adds 100 to the step value, so 20 shows 120; high range adds 106, showing
            ' 126.
            Me.TextBoxTriggerAir.Text = 100 + Me.NumericUpDownTriggerAir.Value
        Else
            Me.TextBoxTriggerAir.Text = 106 + Me.NumericUpDownTriggerAir.Value
        End If

    End Sub

#End Region

End Class
