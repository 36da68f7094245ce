' Handles the analysis form's Apply button, channel toggles, link-label hover styling, color
' preferences and curve selection. Apply turns the time text boxes from seconds into sample
' indices using SampleRate and PreTrigger, checks them, stores them in the shared fields
' Window_Left, Window_Right, SeisScale, AirScale and locator, then redraws. Process_Type is shared
' state: DrawProcess uses it to choose which analysis to redraw, and SelectCurve_Click sets it
' before calling DrawCurvesAnalysis, which afterwards sets it to 2 or 102. DrawCurvesAnalysis sets
' My.Settings.DPI to 1 while it renders into an off-screen bitmap and then puts the old value
' back.
Imports System.IO
Partial Public Class Analyze_New
    Inherits System.Windows.Forms.Form

    Private Sub ButtonApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonApply.Click
        ' Records with a .bar or .mbr extension skip all validation and go straight to
        ' DrawBarRecord.
        If LCase(finf.Extension) <> ".bar" And LCase(finf.Extension) <> ".mbr" Then
            ' A record whose Duration is 50 or less is treated as a cal test, and none of the
            ' values are applied.
            If Duration <= 50 Then
                MsgBox("The record is a cal test. Changes are not allowed.", MsgBoxStyle.Information, "Cal Test")
                Exit Sub
            End If
            Dim Values() As Single
            ReDim Values(1)
            If IsNumeric(TextBoxWindowFrom.Text) And IsNumeric(TextBoxWindowTo.Text) Then
                ' Seconds become a sample index offset by the pre-trigger. For example, 0.5 s at
                ' SampleRate 1024 with PreTrigger 256 gives 0.5*1024+256 = 768.
                Values(0) = (CSng(TextBoxWindowFrom.Text) * SampleRate) + PreTrigger
                Values(1) = (CSng(TextBoxWindowTo.Text) * SampleRate) + PreTrigger
                ' The window must start at or after sample 0 and be at least PreTrigger samples
                ' wide. It must also end at least 50 samples before Samples. Continuing the
                ' example, a To value of 1.0 gives 1280, and 768 <= 1280-256 passes.
                If Values(0) >= 0 And Values(0) <= Values(1) - PreTrigger And Values(1) <= Samples - 50 Then
                    Window_Left = Values(0)
                    Window_Right = Values(1)
                    ' The boxes are rewritten from the stored indices, shown to four decimals.
                    TextBoxWindowFrom.Text = Format((Window_Left - PreTrigger) / SampleRate, "0.0000")
                    TextBoxWindowTo.Text = Format((Window_Right - PreTrigger) / SampleRate, "0.0000")
                Else
                    ' The message gives the allowed bounds back in seconds, using the same
                    ' conversions as the check.
                    msg = "There is a problem with the window times. The starting time cannot be less than "
                    msg = msg & Format((0 - PreTrigger) / SampleRate, "0.00") & ". The ending time cannot be more than "
                    msg = msg & Format((Samples - 50) / SampleRate, "0.00") & ". The difference between the times cannot be less than "
                    msg = msg & Format((PreTrigger / SampleRate), "0.00") & "."
                    MsgBox(msg, MsgBoxStyle.Exclamation, "Window Times")
                    Exit Sub
                End If
            Else
                ' Non-numeric window text only warns here; the other values below are still
                ' applied and the record is redrawn.
                MsgBox("Please check the window times.", MsgBoxStyle.Exclamation, "Window Times")
            End If

            ' Each setting below is checked on its own. A bad entry shows a message but stops
            ' neither the others nor the redraw.
            If IsNumeric(TextBoxSeismicScale.Text) Then
                Values(0) = CSng(TextBoxSeismicScale.Text)
                If Values(0) > 0 Then
                    SeisScale = Values(0)
                    TextBoxSeismicScale.Text = Format(SeisScale, My.Settings.UnitsFormat)
                Else
                    MsgBox("Please check the seismic scale.", MsgBoxStyle.Exclamation, "Seismic Scale")
                End If
            Else
                MsgBox("Please check the seismic scale.", MsgBoxStyle.Exclamation, "Seismic Scale")
            End If

            If IsNumeric(TextBoxAcousticScale.Text) Then
                Values(0) = CSng(TextBoxAcousticScale.Text)
                If Values(0) > 0 Then
                    ' The entry is turned into the internal pressure unit. In dB, 120 gives
                    ' 0.0000002*10^6 = 0.2. In psi, 1 gives about 68.97. Pa_z is divided by 100
                    ' and mbar is taken as is. Any other AirUnits value leaves AirScale unchanged.
                    Select Case My.Settings.AirUnits
                        Case enumAir.dB
                            AirScale = 0.0000002 * 10 ^ (Values(0) / 20)
                        Case enumAir.mbar
                            AirScale = Values(0)
                        Case enumAir.psi
                            AirScale = Values(0) / 0.0145
                        Case enumAir.Pa_z
                            AirScale = Values(0) / 100
                   End Select
                Else
                    MsgBox("Please check the acoustic scale.", MsgBoxStyle.Exclamation, "Acoustic Scale")
                End If
            Else
                MsgBox("Please check the acoustic scale.", MsgBoxStyle.Exclamation, "Acoustic Scale")
            End If

            If IsNumeric(TextBoxLocator.Text) Then
                ' The locator uses the same seconds-to-sample conversion. It only has to be
                ' non-negative and has no upper bound.
                Values(0) = (CSng(TextBoxLocator.Text) * SampleRate) + PreTrigger
                If Values(0) >= 0 Then
                    locator = Values(0)
                Else
                    MsgBox("Please check the data locator value.", MsgBoxStyle.Exclamation, "Data Locator")
                End If
            Else
                MsgBox("Please check the data locator value.", MsgBoxStyle.Exclamation, "Data Locator")
            End If

            DrawRecord()
            Exit Sub
        Else
            DrawBarRecord()
            Exit Sub
        End If
    End Sub
    Private Sub ChannelCheck(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemAcoustic.Click, ToolStripMenuItemRadial.Click, ToolStripMenuItemVertical.Click, ToolStripMenuItemTransverse.Click, ToolStripMenuItemVS.Click
        ' The sender is matched by reference, the matching visibility setting is flipped, and its
        ' check mark is synced to the new value.
        If sender Is ToolStripMenuItemAcoustic Then
            My.Settings.ShowAcoustic = Not My.Settings.ShowAcoustic
            ToolStripMenuItemAcoustic.Checked = My.Settings.ShowAcoustic
        ElseIf sender Is ToolStripMenuItemRadial Then
            My.Settings.ShowRadial = Not My.Settings.ShowRadial
            ToolStripMenuItemRadial.Checked = My.Settings.ShowRadial
        ElseIf sender Is ToolStripMenuItemVertical Then
            My.Settings.ShowVertical = Not My.Settings.ShowVertical
            ToolStripMenuItemVertical.Checked = My.Settings.ShowVertical
        ElseIf sender Is ToolStripMenuItemTransverse Then
            My.Settings.ShowTransverse = Not My.Settings.ShowTransverse
            ToolStripMenuItemTransverse.Checked = My.Settings.ShowTransverse
        ElseIf sender Is ToolStripMenuItemVS Then
            My.Settings.ShowVS = Not My.Settings.ShowVS
            ToolStripMenuItemVS.Checked = My.Settings.ShowVS
        End If
        ' Both the record and the current analysis view are redrawn so the channel change shows in
        ' each.
        DrawRecord()
        DrawProcess()
    End Sub
    Private Sub DrawProcess()
        ' Process_Type values other than 1, 2, 200 and 203, such as 62 or 102, redraw nothing
        ' here.
        Select Case Process_Type
            Case 1
                DrawFFTAnalysis()
            Case 2
                DrawCurvesAnalysis()
            Case 200
                DrawVelocity()
            Case 203
                DrawDisplacement()
        End Select
    End Sub
    Private Sub ActionLabel_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelProperties.MouseHover, LabelPreview.MouseHover, LabelPrint.MouseHover, LabelSaveText.MouseHover, LabelSaveImage.MouseHover, LabelRefreshView.MouseHover, LabelResetView.MouseHover, LabelHeadings.MouseHover, LabelSaveFFTText.MouseHover, LabelSaveTextCurves.MouseHover, LabelCurvesListResults.MouseHover, LabelProperties2.MouseHover, LabelDisplacementText.MouseHover, LabelPVRSText.MouseHover, LabelResponseWaveformText.MouseHover, LabelPonderationText.MouseHover, LabelWhatisDifferent.MouseHover
        ' sender is used late-bound, so this works for any label listed in Handles; MouseLeave
        ' restores the RoyalBlue link look.
        sender.Cursor = Cursors.Hand
        sender.ForeColor = Color.Purple
    End Sub
    Private Sub ActionLabel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelProperties.MouseLeave, LabelPreview.MouseLeave, LabelPrint.MouseLeave, LabelSaveText.MouseLeave, LabelSaveImage.MouseLeave, LabelRefreshView.MouseLeave, LabelResetView.MouseLeave, LabelHeadings.MouseLeave, LabelSaveFFTText.MouseLeave, LabelSaveTextCurves.MouseLeave, LabelCurvesListResults.MouseLeave, LabelProperties2.MouseLeave, LabelDisplacementText.MouseLeave, LabelPVRSText.MouseLeave, LabelResponseWaveformText.MouseLeave, LabelPonderationText.MouseLeave, LabelWhatisDifferent.MouseLeave
        sender.Cursor = Cursors.Default
        sender.ForeColor = Color.RoyalBlue
    End Sub
    Private Sub ToolStripButtonColors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonColors.Click
        ' Opens Preferences modally on its Colors tab. The redraw happens only after the dialog
        ' closes, so new colors are picked up.
        Preferences.PreferencesTab.SelectedTab = Preferences.PreferencesTab.TabPages.Item("Colors")
        Preferences.ShowDialog()
        DrawRecord()
        DrawProcess()
    End Sub
    Private Sub SelectCurve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The six 3D graphs are hidden first, so they stay hidden even when the analysis is
        ' refused below.
        Super2d3dGraphDRT.Visible = False
        Super2d3dGraphDRV.Visible = False
        Super2d3dGraphDTV.Visible = False
        Super2d3dGraphVR.Visible = False
        Super2d3dGraphVT.Visible = False
        Super2d3dGraphVV.Visible = False
        ' Records of 50 samples or fewer, or those using advanced sensors, get no curves analysis.
        If Samples <= 50 Or UseAdvancedSensors Then
            MsgBox("A curves analysis is not available for this record.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim item As ToolStripMenuItem
        ' All curve items are unchecked and then only the sender is checked, so the menu acts like
        ' a radio group. The sender's text is saved as the selected curve.
        For Each item In ToolStripMenuItemCurves.DropDownItems
            item.Checked = False
        Next
        sender.Checked = True
        My.Settings.SelectedCurve = sender.Text
        ' Process types 60 and 61 become 62, types of 100 or more become 102, and everything else
        ' becomes 2.
        Select Case Process_Type
            Case 60, 61
                Process_Type = 62
            Case Is >= 100
                Process_Type = 102
            Case Else
                Process_Type = 2
        End Select
        DrawCurvesAnalysis()
    End Sub
    Public Sub DrawCurvesAnalysis()
        ZeroCross(0)
        ' ZeroCross(0) always runs, and ZeroCross(1) runs only for process type 62.
        If Process_Type = 62 Then ZeroCross(1)

        CurvesTextBoxFrom.Text = My.Settings.StartCurvesHz
        CurvesTextBoxTo.Text = My.Settings.EndCurvesHz
        ' The graph is drawn off-screen into a bitmap the size of the picture box.
        Dim image As Image = New Bitmap(PictureBoxAnalysis.Width, PictureBoxAnalysis.Height)
        g = Graphics.FromImage(image)
        g.Clear(Color.White)
        Dim graphDPI As Single
        graphDPI = My.Settings.DPI
        ' DPI is forced to 1 so DoPrintCurves draws at screen scale; the saved value is restored
        ' at the end.
        My.Settings.DPI = 1
        ' The plot area leaves room for one text line at the bottom and one character width at the
        ' right, measured in the report graph font.
        DoPrintCurves(0, PictureBoxAnalysis.Height - g.MeasureString("I", My.Settings.ReportGraphFont).Height, g, PictureBoxAnalysis.Width / 2, PictureBoxAnalysis.Width - g.MeasureString("O", My.Settings.ReportGraphFont).Width, 1)
        g.Dispose()
        ' The new image is assigned before the old one is disposed, so the picture box never holds
        ' a disposed image.
        Dim oldImage As Image = PictureBoxAnalysis.Image
        PictureBoxAnalysis.Image = image
        If oldImage IsNot Nothing Then oldImage.Dispose()
        ' Process_Type ends as 2 or 102, which also decides whether the Curves or the Filter tab
        ' is shown.
        If Process_Type < 100 Then
            Process_Type = 2
            TabControlAnalysis.SelectedTab = TabPageCurves
        Else
            Process_Type = 102
            TabControlAnalysis.SelectedTab = TabPageFilter
        End If
        My.Settings.DPI = graphDPI
    End Sub
End Class
