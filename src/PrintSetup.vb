''' <summary>
''' A print options dialog that collects the scale (automatic or manual), an optional time window
''' and which records to print. It passes these on through My.Settings and the shared publicEvents
''' fields. Load fills the controls from the current settings and the Analyze form's waveform text
''' boxes. LoadGrid then lists publicEvents.SelectedRecords and sets the two flags that enable the
''' waveform and bar graph choices. The print radio buttons write publicEvents.PrintWhat. OK
''' validates the inputs, converts and stores the manual scale, and builds
''' publicEvents.PrintSelectedRecords from PrintWhat before closing with DialogResult.OK.
''' </summary>
Public Class PrintSetup
    ''' <summary>
    ''' Set by LoadGrid when any record name contains ".dt", and never reset to False in this class,
    ''' so it only starts False on a new instance.
    ''' </summary>
    Dim HaveWaveform As Boolean
    Dim HaveBarGraph As Boolean

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' Each value is checked with IsNumeric before it is converted with CSng, so the later
        ' conversions cannot fail on text that is not a number.
        If RadioButtonManualScale.Checked = True Then
            If Not IsNumeric(TextBoxAirScale.Text) Or Not IsNumeric(TextBoxSeisScale.Text) Then
                MsgBox("When using a manual scale both the Acoustic and Seismic text boxes must have values.", MsgBoxStyle.Exclamation, "Manual Scale")
                Exit Sub
            End If
            ' Zero and negative scales are rejected here as well as in the Validating handler,
            ' because a disabled or never-focused box skips that handler.
            If CSng(TextBoxAirScale.Text) <= 0 Then
                MsgBox("The manual acoustic scale is not valid.", MsgBoxStyle.Exclamation, "Manual Acoustic Scale")
                Exit Sub
            End If
            If CSng(TextBoxSeisScale.Text) <= 0 Then
                MsgBox("The manual acoustic scale is not valid.", MsgBoxStyle.Exclamation, "Manual Seismic Scale")
                Exit Sub
            End If
        End If

        If RadioButtonManualWindow.Checked = True Then
            If Not IsNumeric(TextBoxFrom.Text) Or Not IsNumeric(TextBoxTo.Text) Then
                MsgBox("When using a manual window both the start and end time text boxes must have values.", MsgBoxStyle.Exclamation, "Manual Time Window")
                Exit Sub
            End If
            ' A start time of exactly 0 fails this test, so a manual window must begin above zero.
            If CSng(TextBoxFrom.Text) <= 0 Then
                MsgBox("The manual start window is not valid.", MsgBoxStyle.Exclamation, "Manual Window Start")
                Exit Sub
            End If

            If CSng(TextBoxTo.Text) <= 0 Then
                MsgBox("The manual end window is not valid.", MsgBoxStyle.Exclamation, "Manual Window End")
                Exit Sub
            End If
        End If

        ' Written to My.Settings, so the scale choice carries over to later openings of this
        ' dialog through Load.
        If RadioButtonAutoScale.Checked Then
            My.Settings.AutoScale = True
        Else
            My.Settings.AutoScale = False
            ' Every unit code is converted to the unit labelled "Mb". For dB, 120 gives 0.0000002
            ' * 10^(120/20) = 0.0000002 * 1,000,000 = 0.2. For psi, 0.0145 gives 1, and for kPa, 1
            ' gives 10. Any other AirUnits value leaves FixedAcousticScale unchanged.
            Select Case My.Settings.AirUnits
                Case 0
                    My.Settings.FixedAcousticScale = 0.0000002 * 10 ^ (CDbl(TextBoxAirScale.Text) / 20)
                Case 1
                    My.Settings.FixedAcousticScale = CSng(TextBoxAirScale.Text)
                Case 2
                    My.Settings.FixedAcousticScale = CDbl(TextBoxAirScale.Text) / 0.0145
                Case 3
                    My.Settings.FixedAcousticScale = CDbl(TextBoxAirScale.Text) * 10
            End Select
            My.Settings.FixedSeismicScale = CSng(TextBoxSeisScale.Text)
        End If

        ' Load resets ManualRecordTime to False, so it becomes True only when OK is pressed with a
        ' manual window. The Try guards the conversions in case the text is numeric yet does not
        ' fit a Single.
        If RadioButtonManualWindow.Checked Then
            Try
                publicEvents.RecordTimeStart = CSng(TextBoxFrom.Text)
                publicEvents.RecordTimeEnd = CSng(TextBoxTo.Text)
                publicEvents.ManualRecordTime = True
            Catch ex As Exception
                MsgBox("There is a problem with the manual start and/or end time.", MsgBoxStyle.Exclamation)
                Exit Sub
            End Try

        End If


        Dim NumberSelected As Integer = 0
        publicEvents.SingleRecord = False
        Select Case publicEvents.PrintWhat
            Case "All"
                ' The assignment replaces the array that ReDim just made. PrintSelectedRecords
                ' ends up referring to the same array object as SelectedRecords, not to a copy.
                ReDim publicEvents.PrintSelectedRecords(UBound(publicEvents.SelectedRecords))
                publicEvents.PrintSelectedRecords = publicEvents.SelectedRecords
            Case "Wave"
                ' Two passes are needed: the first counts matches so the array can be sized
                ' exactly, and the second fills it. A name whose last three characters,
                ' lowercased, are "bar" or "mbr" is a bar graph. Every other name counts as a
                ' waveform.
                For Each row As DataGridViewRow In DataGridViewRecords.Rows
                    If LCase(Microsoft.VisualBasic.Right(row.Cells(1).Value, 3)) <> "bar" And LCase(Microsoft.VisualBasic.Right(row.Cells(1).Value, 3)) <> "mbr" Then
                        NumberSelected += 1
                    End If
                Next
                ' With no matches this is ReDim(-1), which gives an empty array.
                ReDim publicEvents.PrintSelectedRecords(NumberSelected - 1)
                NumberSelected = 0

                For Each row As DataGridViewRow In DataGridViewRecords.Rows
                    If LCase(Microsoft.VisualBasic.Right(row.Cells(1).Value, 3)) <> "bar" And LCase(Microsoft.VisualBasic.Right(row.Cells(1).Value, 3)) <> "mbr" Then
                        publicEvents.PrintSelectedRecords(NumberSelected) = row.Cells(1).Value
                        NumberSelected += 1
                    End If
                Next
            ' This is the reverse of the "Wave" test, so every grid row falls into exactly one of
            ' the two lists.
            Case "Bar"
                For Each row As DataGridViewRow In DataGridViewRecords.Rows
                    If LCase(Microsoft.VisualBasic.Right(row.Cells(1).Value, 3)) = "bar" Or LCase(Microsoft.VisualBasic.Right(row.Cells(1).Value, 3)) = "mbr" Then
                        NumberSelected += 1
                    End If
                Next
                ReDim publicEvents.PrintSelectedRecords(NumberSelected - 1)
                NumberSelected = 0
                For Each row As DataGridViewRow In DataGridViewRecords.Rows
                    If LCase(Microsoft.VisualBasic.Right(row.Cells(1).Value, 3)) = "bar" Or LCase(Microsoft.VisualBasic.Right(row.Cells(1).Value, 3)) = "mbr" Then
                        publicEvents.PrintSelectedRecords(NumberSelected) = row.Cells(1).Value
                        NumberSelected += 1
                    End If
                Next
            ' Reached for PrintWhat "Selected", or for any value other than "All", "Wave" and
            ' "Bar".
            Case Else
                For Each row As DataGridViewRow In DataGridViewRecords.Rows
                    ' Unticked rows hold the 0 that LoadGrid adds (or False once unticked), and ticked
                    ' rows the column's TrueValue of "1" (Boolean True under Mono).
                    If row.Cells(0).Value = True Then
                        NumberSelected += 1
                    End If
                Next
                ' Setting DialogResult to None and leaving without Close keeps the dialog open, so
                ' the user can tick rows and press OK again.
                If NumberSelected = 0 Then
                    MsgBox("There are no records selected.", MsgBoxStyle.Information)
                    DialogResult = Windows.Forms.DialogResult.None
                    Exit Sub
                End If
                ReDim publicEvents.PrintSelectedRecords(NumberSelected - 1)
                NumberSelected = 0
                For Each row As DataGridViewRow In DataGridViewRecords.Rows
                    If row.Cells(0).Value = True Then
                        publicEvents.PrintSelectedRecords(NumberSelected) = row.Cells(1).Value
                        NumberSelected += 1
                    End If
                Next
        End Select

        ' The caller reads this result to decide whether to print with the values stored above.
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Anything that Load or the radio handlers already set stays as it is, such as
    ''' ManualRecordTime False and PrintWhat.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub PrintSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\SDAV10.chm"

        ' Clears a manual window left over from an earlier use, so printing uses the automatic
        ' window unless OK sets it again.
        publicEvents.ManualRecordTime = False

        ' Checking the manual button raises its CheckedChanged handler, which enables the two
        ' scale text boxes.
        If Not My.Settings.AutoScale Then
            RadioButtonManualScale.Checked = True
        End If

        ' The codes match the conversion cases in OK_Button_Click, so the label shows the unit of
        ' the number typed into TextBoxAirScale.
        Select Case My.Settings.AirUnits
            Case 0
                LabelAirUnits.Text = "dB"
            Case 1
                LabelAirUnits.Text = "Mb"
            Case 2
                LabelAirUnits.Text = "psi"
            Case 3
                LabelAirUnits.Text = "kPa"
        End Select
        ' The starting values come from what the Analyze form is currently showing, so the
        ' defaults match the view on screen.
        TextBoxAirScale.Text = Analyze.WaveformTextBoxAcousticScale.Text
        TextBoxSeisScale.Text = Analyze.WaveformTextBoxSeismicScale.Text

        TextBoxFrom.Text = Analyze.WaveformTextBoxWindowFrom.Text
        TextBoxTo.Text = Analyze.WaveformTextBoxWindowTo.Text
        RadioButtonPrintAll.Checked = True
        ' Set directly because CheckedChanged fires only when the checked state actually changes.
        publicEvents.PrintWhat = "All"
        LoadGrid()

        ' This must come after LoadGrid, which is the only place that sets the two flags.
        RadioButtonPrintWave.Enabled = HaveWaveform
        RadioButtonPrintBar.Enabled = HaveBarGraph
    End Sub

    Private Sub RadioButtonManualScale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonManualScale.CheckedChanged
        If RadioButtonManualScale.Checked Then
            TextBoxAirScale.Enabled = True
            TextBoxSeisScale.Enabled = True
        Else
            TextBoxAirScale.Enabled = False
            TextBoxSeisScale.Enabled = False
        End If
    End Sub

    Private Sub RadioButtonManualWindow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonManualWindow.CheckedChanged
        If RadioButtonManualWindow.Checked Then
            TextBoxFrom.Enabled = True
            TextBoxTo.Enabled = True
        Else
            TextBoxFrom.Enabled = False
            TextBoxTo.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Cancelling keeps the focus in the box until it holds a number above zero. IsNumeric runs
    ''' first, so CSng is reached only with text it can convert.
    ''' </summary>
    Private Sub TextBoxAirScale_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxAirScale.Validating
        If Not IsNumeric(TextBoxAirScale.Text) Then
            MsgBox("The acoustic scale must be a numeric value greater than 0.", MsgBoxStyle.Exclamation)
            e.Cancel = True
        ElseIf CSng(TextBoxAirScale.Text) <= 0 Then
            MsgBox("The acoustic scale must be a numeric value greater than 0.", MsgBoxStyle.Exclamation)
            e.Cancel = True
        End If
    End Sub

    Private Sub TextBoxSeisScale_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxSeisScale.Validating
        If Not IsNumeric(TextBoxSeisScale.Text) Then
            MsgBox("The seismic scale must be a numeric value greater than 0.", MsgBoxStyle.Exclamation)
            e.Cancel = True
        ElseIf CSng(TextBoxSeisScale.Text) <= 0 Then
            MsgBox("The seismic scale must be a numeric value greater than 0.", MsgBoxStyle.Exclamation)
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Only a numeric value is required here; OK_Button_Click adds the rule that the value must be
    ''' above zero.
    ''' </summary>
    Private Sub TextBoxFrom_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxFrom.Validating
        If Not IsNumeric(TextBoxFrom.Text) Then
            MsgBox("The starting window time must be a numeric value.", MsgBoxStyle.Exclamation)
            e.Cancel = True
        End If
    End Sub

    Private Sub TextBoxTo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxTo.Validating
        If Not IsNumeric(TextBoxTo.Text) Then
            MsgBox("The ending window time must be a numeric value.", MsgBoxStyle.Exclamation)
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' The strings set by these four handlers are the values that the Select Case in
    ''' OK_Button_Click tests.
    ''' </summary>
    Private Sub RadioButtonPrintAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonPrintAll.CheckedChanged
        publicEvents.PrintWhat = "All"
    End Sub

    Private Sub RadioButtonPrintWave_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonPrintWave.CheckedChanged
        publicEvents.PrintWhat = "Wave"
    End Sub

    Private Sub RadioButtonPrintBar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonPrintBar.CheckedChanged
        publicEvents.PrintWhat = "Bar"
    End Sub

    Private Sub RadioButtonPrintSelected_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonPrintSelected.CheckedChanged
        publicEvents.PrintWhat = "Selected"
    End Sub

    ''' <summary>
    ''' Rebuilds the grid with one row per entry in publicEvents.SelectedRecords: the tick column
    ''' starts at 0, and column 1 holds the record name. If SelectedRecords has no elements, UBound
    ''' is -1 and the loop does not run.
    ''' </summary>
    Private Sub LoadGrid()
        Dim SelectedRecordCount As Integer
        DataGridViewRecords.Rows.Clear()
        For SelectedRecordCount = 0 To UBound(publicEvents.SelectedRecords)
            DataGridViewRecords.Rows.Add(0, publicEvents.SelectedRecords(SelectedRecordCount))
            ' InStr returns the 1-based position of the match, or 0 if there is none, so any
            ' nonzero position counts as True.
            If InStr(publicEvents.SelectedRecords(SelectedRecordCount), ".dt") Then
                HaveWaveform = True
            End If
            ' Or combines the two InStr positions bitwise. For example, 0 Or 7 = 7, which is
            ' nonzero, so a match on either extension sets the flag.
            If InStr(publicEvents.SelectedRecords(SelectedRecordCount), ".bar") Or InStr(publicEvents.SelectedRecords(SelectedRecordCount), ".mbr") Then
                HaveBarGraph = True
            End If
        Next
    End Sub

End Class
