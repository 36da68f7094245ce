' Loads stored application settings into the preferences form's controls and writes the user's
' choices back when the form closes. SetupCommunications and SetupGeneral fill the port list, baud
' buttons, timeouts, channel order, unit choices, frequency ranges and report options from
' My.Settings, and FormClosing reads the same controls back, calls Save, and re-selects the ribbon
' tab for whichever MDI child is active on MainForm. The baud buttons and the peaks checkbox write
' to My.Settings as soon as they are clicked, so their values reach disk at the closing Save even
' though FormClosing never reads them.
Partial Public Class Preferences
    Inherits System.Windows.Forms.Form

#Region "Preferences"
    ''' <summary>
    ''' There is no Handles clause, so this runs only where attached with AddHandler; it just passes
    ''' the key code to IntegerValue.
    ''' </summary>
    Private Sub TextBoxComPort_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        IntegerValue(e.KeyCode)
    End Sub
    ''' <summary>
    ''' Each fixed-rate button stores its rate at once, for example Baud9600 sets 9600. BaudOther
    ''' stores nothing here and only moves focus to TextBoxBaud.
    ''' </summary>
    Private Sub BaudRateClick(ByVal sender As Object, ByVal e As EventArgs) Handles Baud38400.Click, Baud19200.Click, Baud9600.Click, Baud4800.Click, Baud2400.Click, Baud1200.Click, BaudOther.Click
        If sender.Equals(Baud38400) Then
            My.Settings.DefaultBaudRate = 38400
        ElseIf sender.Equals(Baud19200) Then
            My.Settings.DefaultBaudRate = 19200
        ElseIf sender.Equals(Baud9600) Then
            My.Settings.DefaultBaudRate = 9600
        ElseIf sender.Equals(Baud4800) Then
            My.Settings.DefaultBaudRate = 4800
        ElseIf sender.Equals(Baud2400) Then
            My.Settings.DefaultBaudRate = 2400
        ElseIf sender.Equals(Baud1200) Then
            My.Settings.DefaultBaudRate = 1200
        ElseIf sender.Equals(BaudOther) Then
            TextBoxBaud.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Radio buttons in one group uncheck each other, so picking any fixed rate clears BaudOther
    ''' and disables the custom-rate box again.
    ''' </summary>
    Private Sub BaudOther_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BaudOther.CheckedChanged
        If BaudOther.Checked Then
            TextBoxBaud.Enabled = True
        Else
            TextBoxBaud.Enabled = False
        End If
    End Sub

    Private Sub SetupCommunications()
        ' If listing or selecting ports throws, the exception is swallowed so the baud, timeout
        ' and DTR controls below are still filled.
        Try
            Dim ports() As String = System.IO.Ports.SerialPort.GetPortNames()
            ListBoxComPort.Items.Clear()
            For Each port As String In ports
                ListBoxComPort.Items.Add(port)
            Next
            ' DefaultComPort holds only the port number, so "COM" is prepended to match the names
            ' from GetPortNames; a stored "3" selects "COM3".
            If Len(My.Settings.DefaultComPort) > 0 Then
                ListBoxComPort.SelectedItem = "COM" & My.Settings.DefaultComPort
            ElseIf ListBoxComPort.Items.Count > 0 Then
                ListBoxComPort.SelectedIndex = 0
            End If
        Catch ex As Exception
        End Try

        ' Any stored rate outside the six fixed ones, such as 57600, selects Other and shows the
        ' number in the text box.
        Select Case My.Settings.DefaultBaudRate
            Case 38400
                Baud38400.Checked = True
            Case 19200
                Baud19200.Checked = True
            Case 9600
                Baud9600.Checked = True
            Case 4800
                Baud4800.Checked = True
            Case 2400
                Baud2400.Checked = True
            Case 1200
                Baud1200.Checked = True
            Case Else
                BaudOther.Checked = True
                ' Enabled is set directly because CheckedChanged does not fire if BaudOther was
                ' already checked.
                TextBoxBaud.Enabled = True
                TextBoxBaud.Text = My.Settings.DefaultBaudRate
        End Select
        TextBoxTimeOut.Text = My.Settings.TimeOut
        TextBoxResponseTimeout.Text = My.Settings.ResponseTimeout
        CheckBoxDTR.Checked = My.Settings.EnableDTR

    End Sub
    Private Sub SetupGeneral()
        ' An empty first entry means no order has been stored. The defaults are written into
        ' Order, but ListBox1 is only refilled from Order in the other branch.
        If Order(0) = "" Then
            Order(0) = "Acoustic"
            Order(1) = "Radial"
            Order(2) = "Vertical"
            Order(3) = "Transverse"
        Else
            ListBox1.Items.Clear()
            ListBox1.Items.Add(Order(0))
            ListBox1.Items.Add(Order(1))
            ListBox1.Items.Add(Order(2))
            ListBox1.Items.Add(Order(3))
        End If
        ' This needs at least one item in ListBox1, or SetSelected throws
        ' ArgumentOutOfRangeException.
        ListBox1.SetSelected(0, True)
        If My.Settings.Units = Unit.English Then RadioButtonIPS.Checked = True Else RadioButtonMMPS.Checked = True
        ' The codes 0, 1 and anything else map to g, in/sec/sec and mm/sec/sec, matching the 0, 1
        ' and 2 that FormClosing writes.
        If My.Settings.AccelerationUnits = 0 Then
            RadioButtonG.Checked = True
        ElseIf My.Settings.AccelerationUnits = 1 Then
            RadioButtonIPS2.Checked = True
        Else : RadioButtonMMPS2.Checked = True
        End If
        ' The chosen air unit also forces its Show flag on, so the main unit is always among those
        ' ticked below. A value outside 0–3 checks no radio button.
        If My.Settings.AirUnits = 0 Then
            RadioButtondB.Checked = True
            My.Settings.ShowDB = True
        ElseIf My.Settings.AirUnits = 1 Then
            RadioButtonMb.Checked = True
            My.Settings.ShowMb = True
        ElseIf My.Settings.AirUnits = 2 Then
            RadioButtonPSI.Checked = True
            My.Settings.ShowPSI = True
        ElseIf My.Settings.AirUnits = 3 Then
            RadioButtonkPa.Checked = True
            My.Settings.ShowkPa = True
        End If
        ' These only tick boxes and never clear them, so a false flag leaves the checkbox in
        ' whatever state it already had.
        If My.Settings.ShowDB Then CheckBoxdB.Checked = True
        If My.Settings.ShowMb Then CheckBoxMb.Checked = True
        If My.Settings.ShowPSI Then CheckBoxPSI.Checked = True
        If My.Settings.ShowkPa Then CheckBoxkPa.Checked = True
        TextBoxStartFFT.Text = My.Settings.StartFFTHz
        TextBoxEndFFT.Text = My.Settings.EndFFTHz
        TextBoxStartCurves.Text = My.Settings.StartCurvesHz
        TextBoxEndCurves.Text = My.Settings.EndCurvesHz
        CheckBoxCalDate.Checked = My.Settings.UseCalDate
        CheckBoxPeaks.Checked = My.Settings.IncludeOtherPeaks
        CheckBoxIncludePreTrigger.Checked = My.Settings.IncludePreTrigger
        CheckBoxArias.Checked = My.Settings.ShowArias
    End Sub
    ''' <summary>
    ''' This is written immediately rather than at closing, so the next Save persists it.
    ''' </summary>
    Private Sub CheckBoxPeaks_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxPeaks.CheckedChanged
        My.Settings.IncludeOtherPeaks = CheckBoxPeaks.Checked
    End Sub

    Private Sub Preferences_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Switches MainForm's ribbon to the Preferences tab whenever this form gains focus.
        MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.SelectedTab = MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.Items.Item("RadRibbonBarCommandTabPreferences")
    End Sub

    Private Sub Preferences_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' CInt and CDbl throw on empty or non-numeric text; such a value is skipped and the stored
        ' setting is kept, so the choices below are still saved.
        Try
            My.Settings.ABWFilterStart = CInt(TextBoxFilterFrom.Text)
        Catch ex As Exception
        End Try
        Try
            My.Settings.ABWFilterEnd = CInt(TextBoxFilterTo.Text)
        Catch ex As Exception
        End Try


        Try
            My.Settings.HLPivot = CInt(TextBoxHLPivot.Text)
        Catch ex As Exception
        End Try
        Try
            ' Stored as a scale factor relative to 96 dpi, so entering 144 stores 1.5.
            My.Settings.DPI = CDbl(TextBoxResolution.Text) / 96
        Catch ex As Exception
        End Try
        ' Each unit choice also sets the label and number format used for display, keeping them
        ' consistent. Displacement gets five decimals in inches and four in millimetres.
        If RadioButtonIPS.Checked Then
            My.Settings.Units = Unit.English
            My.Settings.UnitsLabel = "in/sec"
            My.Settings.DisplacementUnitsLabel = "in"
            My.Settings.DisplacementUnitsFormat = "0.00000"
        Else
            My.Settings.Units = Unit.Metric
            My.Settings.UnitsLabel = "mm/sec"
            My.Settings.DisplacementUnitsLabel = "mm"
            My.Settings.DisplacementUnitsFormat = "0.0000"
        End If

        If RadioButtonG.Checked Then
            My.Settings.AccelerationUnits = 0
            My.Settings.AccelerationUnitsLabel = "g's"
            My.Settings.AccelerationUnitsFormat = "0.00000"
        ElseIf RadioButtonIPS2.Checked Then
            My.Settings.AccelerationUnits = 1
            My.Settings.AccelerationUnitsLabel = "in/sec/sec"
            My.Settings.AccelerationUnitsFormat = "0.0"
        Else
            My.Settings.AccelerationUnits = 2
            My.Settings.AccelerationUnitsLabel = "mm/sec/sec"
            My.Settings.AccelerationUnitsFormat = "0"
        End If

        ' As in SetupGeneral, the chosen air unit ticks its checkbox before the Show flags are
        ' copied below, so the main unit is always saved as shown. Reversing these two steps would
        ' break that.
        If RadioButtondB.Checked Then
            My.Settings.AirUnits = 0
            CheckBoxdB.Checked = True
        ElseIf RadioButtonMb.Checked Then
            My.Settings.AirUnits = 1
            CheckBoxMb.Checked = True
        ElseIf RadioButtonPSI.Checked Then
            My.Settings.AirUnits = 2
            CheckBoxPSI.Checked = True
        Else
            My.Settings.AirUnits = 3
            CheckBoxkPa.Checked = True
        End If

        My.Settings.ShowDB = CheckBoxdB.Checked
        My.Settings.ShowMb = CheckBoxMb.Checked
        My.Settings.ShowPSI = CheckBoxPSI.Checked
        My.Settings.ShowkPa = CheckBoxkPa.Checked



        ' This persists everything written to My.Settings, including values set earlier by the
        ' click handlers.
        My.Settings.Save()


        Dim rb As Telerik.WinControls.RadElement
        Try
            ' If no MDI child is active, ActiveMdiChild is Nothing and the resulting exception is
            ' caught, leaving the ribbon tab unchanged. A child name not listed here also leaves
            ' the tab as it is.
            Dim myname As String = MainForm.ActiveMdiChild.Name
            If myname = "AdvancedCommunication" Then
                rb = MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.Items.Item("RadRibbonBarCommandTabAdvanced")
                MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.SelectedTab = rb
            ElseIf myname = "Communication" Then
                rb = MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.Items.Item("RadRibbonBarCommandTabSimple")
                MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.SelectedTab = rb
            ElseIf myname = "Preferences" Then
                rb = MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.Items.Item("RadRibbonBarCommandTabPreferences")
                MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.SelectedTab = rb
            ElseIf myname = "ReviewRecords" Then
                rb = MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.Items.Item("RadRibbonBarCommandTabReview")
                MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.SelectedTab = rb
            ElseIf myname = "ShowSignatures" OrElse myname = "ShowSimulations" Then
                rb = MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.Items.Item("RadRibbonBarCommandTabABW")
                MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.SelectedTab = rb
            End If

        Catch ex As Exception

        End Try

    End Sub


#End Region

End Class
