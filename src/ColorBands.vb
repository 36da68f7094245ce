''' <summary>
''' Lets the user edit six display colors and three sets of five whole-number thresholds (amplitude,
''' frequency, H/L) held in My.Settings. Load copies the settings into the form's boxes.
''' Double-clicking a color box puts a newly picked color into that box's BackColor. The OK handler
''' checks every threshold box, then copies all boxes back into the settings and closes. Settings
''' change only when OK succeeds, so edits made before any other way of closing are dropped.
''' </summary>
Public Class ColorBands

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Check every threshold box converts before anything is written back.
        For Each box As Windows.Forms.TextBox In New Windows.Forms.TextBox() {TextBoxAmp1, TextBoxAmp2, TextBoxAmp3, TextBoxAmp4, TextBoxAmp5, _
            TextBoxHz1, TextBoxHz2, TextBoxHz3, TextBoxHz4, TextBoxHz5, TextBoxHL1, TextBoxHL2, TextBoxHL3, TextBoxHL4, TextBoxHL5}
            Try
                ' An empty box or text like "abc" makes CInt raise InvalidCastException, and
                ' "3000000000" exceeds Integer range and raises OverflowException. Text like
                ' "12.7" passes here and is later stored as 13.
                Dim value As Integer = CInt(box.Text)
            Catch ex As InvalidCastException
                MsgBox("Each threshold must be a whole number.", vbExclamation + vbOKOnly)
                ' Focus goes to the first failing box in array order (amplitude, then frequency,
                ' then H/L), and the form stays open with no setting changed.
                box.Focus()
                Exit Sub
            Catch ex As OverflowException
                MsgBox("Each threshold must be a whole number.", vbExclamation + vbOKOnly)
                box.Focus()
                Exit Sub
            End Try
        Next

        ' Colors come from each box's BackColor, which ColorChanged updates. There are six colors
        ' but only five thresholds per column, matching the help text's one band per column
        ' without a threshold.
        My.Settings.ColorBand1 = TextBoxColor1.BackColor
        My.Settings.ColorBand2 = TextBoxColor2.BackColor
        My.Settings.ColorBand3 = TextBoxColor3.BackColor
        My.Settings.ColorBand4 = TextBoxColor4.BackColor
        My.Settings.ColorBand5 = TextBoxColor5.BackColor
        My.Settings.ColorBand6 = TextBoxColor6.BackColor

        ' CInt rounds halves to even, so "2.5" stores 2 and "3.5" stores 4. Every box was checked
        ' above, so these conversions do not throw.
        My.Settings.ColorBand1Amp() = CInt(TextBoxAmp1.Text)
        My.Settings.ColorBand2Amp() = CInt(TextBoxAmp2.Text)
        My.Settings.ColorBand3Amp() = CInt(TextBoxAmp3.Text)
        My.Settings.ColorBand4Amp() = CInt(TextBoxAmp4.Text)
        My.Settings.ColorBand5Amp() = CInt(TextBoxAmp5.Text)

        My.Settings.ColorBand1Hz() = CInt(TextBoxHz1.Text)
        My.Settings.ColorBand2Hz() = CInt(TextBoxHz2.Text)
        My.Settings.ColorBand3Hz() = CInt(TextBoxHz3.Text)
        My.Settings.ColorBand4Hz() = CInt(TextBoxHz4.Text)
        My.Settings.ColorBand5Hz() = CInt(TextBoxHz5.Text)

        My.Settings.ColorBandHL1() = CInt(TextBoxHL1.Text)
        My.Settings.ColorBandHL2() = CInt(TextBoxHL2.Text)
        My.Settings.ColorBandHL3() = CInt(TextBoxHL3.Text)
        My.Settings.ColorBandHL4() = CInt(TextBoxHL4.Text)
        My.Settings.ColorBandHL5() = CInt(TextBoxHL5.Text)

        ' The form closes only after all fifteen thresholds and six colors are stored.
        Me.Close()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Refills the boxes from My.Settings each time the form loads, so edits that were discarded
    ''' never carry over. The integer thresholds reach Text through implicit conversion to their
    ''' decimal strings.
    ''' </summary>
    Private Sub ColorBands_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Points F1 help at a compiled help file in the folder the application runs from.
        HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\SDAV10.chm"

        TextBoxColor1.BackColor = My.Settings.ColorBand1
        TextBoxColor2.BackColor = My.Settings.ColorBand2
        TextBoxColor3.BackColor = My.Settings.ColorBand3
        TextBoxColor4.BackColor = My.Settings.ColorBand4
        TextBoxColor5.BackColor = My.Settings.ColorBand5
        TextBoxColor6.BackColor = My.Settings.ColorBand6

        TextBoxAmp1.Text = My.Settings.ColorBand1Amp
        TextBoxAmp2.Text = My.Settings.ColorBand2Amp
        TextBoxAmp3.Text = My.Settings.ColorBand3Amp
        TextBoxAmp4.Text = My.Settings.ColorBand4Amp
        TextBoxAmp5.Text = My.Settings.ColorBand5Amp

        TextBoxHz1.Text = My.Settings.ColorBand1Hz
        TextBoxHz2.Text = My.Settings.ColorBand2Hz
        TextBoxHz3.Text = My.Settings.ColorBand3Hz
        TextBoxHz4.Text = My.Settings.ColorBand4Hz
        TextBoxHz5.Text = My.Settings.ColorBand5Hz

        TextBoxHL1.Text = My.Settings.ColorBandHL1
        TextBoxHL2.Text = My.Settings.ColorBandHL2
        TextBoxHL3.Text = My.Settings.ColorBandHL3
        TextBoxHL4.Text = My.Settings.ColorBandHL4
        TextBoxHL5.Text = My.Settings.ColorBandHL5
        Exit Sub
    End Sub

    ''' <summary>
    ''' Builds the help text piece by piece and shows it in one message box. Each Chr(10) pair puts
    ''' a blank line between the paragraphs for the color, amplitude, frequency and H/L columns.
    ''' </summary>
    Private Sub ButtonHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim message As String

        message = "This form is used to specify colors and value bands for displaying simulation results.  There are six bands.  "
        message = message & "The Displayed Color column shows the colors associated with each band.  To change the color, click the band and "
        message = message & "select another color from the color dialog." & Chr(10) & Chr(10)
        message = message & "The Amplitude Threshold % of Maximum column sets the value for when the color is used.  The first band has no value because "
        message = message & "the color for this band is shown whenever the relative amplitude is less than the percentage value for band 2.  The band 2 color "
        message = message & "is used whenever the relative amplitude is equal to or greater than the band 2 percentage, but less than the band 3 percentage.  "
        message = message & "The other bands follow the same logic." & Chr(10) & Chr(10)
        message = message & "The Frequency Threshold column sets the frequency limit for when the color is used.  The last band has no frequency value because "
        message = message & "the color for this band is shown whenever the frequency is greater than the threshold value for band 5.  The band 5 color "
        message = message & "is used whenever the frequency is equal to or less than the band 5 threshold, but greater than the band 4 threshold.  "
        message = message & "The other bands follow the same logic." & Chr(10) & Chr(10)
        message = message & "The H/L Threshold % of Maximum column sets the value for when the color is used.  The first band has no value because "
        message = message & "the color for this band is shown whenever the relative H/L ratio is less than the percentage value for band 2.  The band 2 color "
        message = message & "is used whenever the relative H/L ratio is equal to or greater than the band 2 percentage, but less than the band 3 percentage.  "
        message = message & "The other bands follow the same logic." & Chr(10) & Chr(10)

        MsgBox(message, vbInformation + vbOKOnly)
        Exit Sub

    End Sub

    ''' <summary>
    ''' One handler serves all six color boxes. Because sender is declared as Object, backcolor is
    ''' late bound and resolves at run time to whichever box was double-clicked.
    ''' </summary>
    Private Sub ColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TextBoxColor1.DoubleClick, TextBoxColor2.DoubleClick, _
        TextBoxColor3.DoubleClick, TextBoxColor4.DoubleClick, TextBoxColor5.DoubleClick, TextBoxColor6.DoubleClick

        ' Seeding the dialog with the box's current color means that cancelling, or pressing OK
        ' without choosing, leaves the color as it was.
        ColorDialog1.Color = sender.backcolor
        If (ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            sender.backcolor = ColorDialog1.Color
        End If
        Exit Sub
    End Sub

End Class
