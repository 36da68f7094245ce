' Handles the main form's ribbon buttons and application-menu items. Most handlers pass the
' request on to another form (ReviewRecords, Analyze, AdvancedCommunication, Communication,
' Preferences) or set flags in the shared publicEvents object before opening a form that reads
' them. Upload setup opens the serial port from saved settings. It then runs a fixed series of
' instrument queries through publicEvents over the port's stream, checks StopProcess and Found
' after each one, and opens SetupSeismograph only when every step succeeds. The ABW import reads a
' blast file into publicEvents coordinate, charge and timing arrays, sets the earliest time to
' zero, and starts the dynamic simulation.
Partial Public Class MainForm
    Inherits Form

#Region " Variables "

    ''' <summary>
    ''' Serial port used by upload setup. Each run closes it, configures it again from My.Settings
    ''' and opens it. Its BaseStream is the stream that the publicEvents queries read from and write
    ''' to.
    ''' </summary>
    Public WithEvents SerialPort1 As System.IO.Ports.SerialPort

#End Region

#Region " Communication "

    ''' <summary>
    ''' Also runs from the gain menu items. The query order is GetInstrument, then GetGo (not for
    ''' Alpha-Seismite), then GetOperatingMode when the mode is still unknown, then
    ''' GetMaintenanceMode, GetHexMode, GetTransducerGain, and finally GetGo before SetupSeismograph
    ''' opens. Every early exit closes both the progress dialog and the port, so the next attempt
    ''' can reopen the port.
    ''' </summary>
    Private Sub RRBUploadSetup_Click(sender As Object, e As EventArgs) Handles RRBUploadSetup.Click, RadMenuItemUpload.Click

        ' With no saved port number, the port search runs first. Cancelling it, or finding no
        ' unit, ends the upload before the port is touched.
        If Len(My.Settings.DefaultComPort) = 0 Then
            Call FindComPort()
            If publicEvents.StopProcess = True Or publicEvents.Found = False Then Exit Sub
        End If

        ' The setup notice can be turned off in settings. Cancel on it stops here.
        If My.Settings.ShowSeisSetupMessage Then
            publicEvents.MessageType = "SeisSetup"
            If Message.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
        End If

        publicEvents.PortForm = Me
        publicEvents.ReadPort = False


        ' Every query below reports through Found and StopProcess, so these flags are cleared
        ' first; stale values from an earlier session would otherwise pass the checks.
        ' OperatingMode is emptied so the mode query further down runs unless GetInstrument fills
        ' it.
        publicEvents.StopProcess = False
        publicEvents.NeedMaintenanceMode = True
        publicEvents.OperatingMode = ""
        publicEvents.SerialNumber = Nothing
        publicEvents.Found = False
        publicEvents.UseTCP = False
        publicEvents.CancelFind = False
        publicEvents.Buffer = ""
        ' Code page 28591 is ISO-8859-1, which maps each byte to exactly one character and back.
        ' Binary replies therefore pass through the string buffer unchanged.
        SerialPort1.Encoding = System.Text.Encoding.GetEncoding(28591)
        ' The dialog is shown modelessly, so the queries keep running while it is on screen.
        With ProgressDialog
            .TopMost = True
            .Label1.Text = "Checking Seismograph - Please Wait"
            .ProgressBar1.Style = Windows.Forms.ProgressBarStyle.Marquee
            .Show(Me)
        End With

        ' SerialPort does not allow PortName to change while the port is open, so it is closed
        ' first; closing a closed port does nothing. A saved port of 3 becomes "COM3".
        SerialPort1.Close()
        SerialPort1.PortName = "COM" & My.Settings.DefaultComPort
        SerialPort1.BaudRate = My.Settings.DefaultBaudRate
        SerialPort1.DtrEnable = My.Settings.EnableDTR
        SerialPort1.Open()
        stream = SerialPort1.BaseStream
        ' Repaints before the blocking queries start.
        Refresh()

        ' The saved response timeout is lowered to 2 for the two identification tries, so a wrong
        ' port or baud rate fails quickly. It is restored straight afterwards, so later queries
        ' use the normal timeout.
        Dim OriginalResponseTimeout As Integer = My.Settings.ResponseTimeout
        My.Settings.ResponseTimeout = 2
        publicEvents.GetInstrument(0, stream)
        ' A second try is made only when the first got no answer.
        If publicEvents.Found = False Then publicEvents.GetInstrument(0, stream)
        My.Settings.ResponseTimeout = OriginalResponseTimeout
        ' DoEvents lets a pending cancel click run before StopProcess is checked.
        My.Application.DoEvents()
        If publicEvents.StopProcess = True Then ' In case instrument was found and the operator clicked the "CANCEL" button
            ProgressDialog.Close()
            SerialPort1.Close()
            Exit Sub
        End If

        ' Yes runs the full port and baud-rate search. No, or a search that still finds nothing,
        ' closes everything and ends the upload.
        If publicEvents.Found = False Then ' The instrument was not found - buad rate may not be correct
            If MsgBox("The seismograph did not respond using the default com port and baud rate values. Do you want the program to try all available com ports and baud rates?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                FindComPort()
                My.Application.DoEvents()
                If publicEvents.StopProcess = True Then
                    ProgressDialog.Close()
                    SerialPort1.Close()
                    Exit Sub
                End If

                If publicEvents.Found = False Then
                    ProgressDialog.Close()
                    SerialPort1.Close()
                    MsgBox("The seismograph did not respond using any com port and baud rate.", MsgBoxStyle.Information)
                    Exit Sub
                End If
            Else
                ProgressDialog.Close()
                SerialPort1.Close()
                Exit Sub
            End If
        End If

        ' The Alpha-Seismite type gets no GetGo at this point; every other type does.
        If publicEvents.InstrumentType <> "Alpha-Seismite" Then publicEvents.GetGo(stream)

        ' The mode query runs only when identification left the mode unknown.
        If publicEvents.OperatingMode = "" Then
            publicEvents.GetOperatingMode(stream)
            My.Application.DoEvents()
            If publicEvents.StopProcess Then
                ProgressDialog.Close()
                SerialPort1.Close()
                Exit Sub
            End If
            If publicEvents.Found = False Then ' Instrument did not respond
                MsgBox("The program could not determine the operating mode.  Please try to connect again.", MsgBoxStyle.Exclamation)
                ProgressDialog.Close()
                SerialPort1.Close()
                Exit Sub
            End If
        End If

        publicEvents.GetMaintenanceMode(stream)
        My.Application.DoEvents()
        If publicEvents.StopProcess = True Then  ' Cancel Button clicked
            ProgressDialog.Close()
            SerialPort1.Close()
            Exit Sub
        End If
        ' When the maintenance-mode query fails, GetGo is sent before the port closes. The
        ' operating-mode failure above does not send it.
        If publicEvents.Found = False Then ' Instrument did not respond
            MsgBox("Communication failed.  Please try again.", MsgBoxStyle.Exclamation)
            publicEvents.GetGo(stream)
            ProgressDialog.Close()
            SerialPort1.Close()
            Exit Sub
        End If

        publicEvents.GetHexMode(stream)
        My.Application.DoEvents()
        If publicEvents.StopProcess Then ' The cancel button was clicked
            ProgressDialog.Close()
            SerialPort1.Close()
            Exit Sub
        End If
        If publicEvents.Found = False Then
            MsgBox("Communication failed.  Please try again.", MsgBoxStyle.Exclamation)
            publicEvents.GetGo(stream)
            ProgressDialog.Close()
            SerialPort1.Close()
            Exit Sub
        End If

        publicEvents.GetTransducerGain(stream)
        My.Application.DoEvents()
        If publicEvents.StopProcess = True Then ' Cancel Button clicked
            ProgressDialog.Close()
            SerialPort1.Close()
            Exit Sub
        End If
        ' A negative gain means the query could not read it.
        If publicEvents.TransducerGain < 0 Then
            MsgBox("The transducer gain could not be determined.  Try to connect again.", MsgBoxStyle.Exclamation)
            ProgressDialog.Close()
            SerialPort1.Close()
            Exit Sub
        End If

        ' GetGo is sent before the setup dialog opens. The stream and the port stay open while the
        ' dialog is up and close only after it returns.
        publicEvents.GetGo(stream)
        ProgressDialog.Close()
        publicEvents.streamform = Me
        SetupSeismograph.ShowDialog()
        stream.Close()
        SerialPort1.Close()
    End Sub

    ''' <summary>
    ''' Four buttons share this handler. TabPages("Communications") looks the page up by its key, so
    ''' the dialog opens on that tab.
    ''' </summary>
    Private Sub RRBCommunicationSetup_Click(sender As Object, e As EventArgs) Handles RRBCommunicationSetup.Click, RRBComSetup.Click, RRBAdvancedSetup.Click, RadMenuItemComSetup.Click
        Preferences.PreferencesTab.SelectedTab = Preferences.PreferencesTab.TabPages("Communications")
        Preferences.ShowDialog()
    End Sub

    ''' <summary>
    ''' Both link flags are cleared before the dial dialog. The dialog may set UseTCP, and an OK
    ''' without TCP marks the link as a modem call. FindInstrument is shown modelessly and waits for
    ''' the connection.
    ''' </summary>
    Private Sub RRBRemoteContact_Click(sender As Object, e As EventArgs) Handles RRBRemoteContact.Click, RadMenuItemCall.Click
        publicEvents.UseTCP = False
        publicEvents.ByModem = False
        If DialModem.ShowDialog = Windows.Forms.DialogResult.OK Then
            If publicEvents.UseTCP = False Then publicEvents.ByModem = True
            FindInstrument.LabelMsg.Text = "Waiting for Connection"
            FindInstrument.Show(Me)
        End If
    End Sub

    Private Sub RRBSearch_Click(sender As Object, e As EventArgs) Handles RRBSearch.Click, RadMenuItemFind.Click
        FindRecords.ShowDialog()
    End Sub

    Private Sub RadMenuItemClose_Click(sender As Object, e As EventArgs) Handles RadMenuItemClose.Click
        Close()
    End Sub

#End Region

#Region " View "

    ''' <summary>
    ''' The bar record is redrawn so colour changes made in Preferences show at once.
    ''' </summary>
    Private Sub RRBBarColors_Click(sender As Object, e As EventArgs) Handles RRBBarColors.Click
        Preferences.PreferencesTab.SelectedTab = Preferences.PreferencesTab.TabPages("Colors")
        Preferences.ShowDialog()
        Analyze.DrawBarRecord()
    End Sub

#End Region

#Region " Tools "

    Private Sub RRBDynamicSimulation_Click(sender As Object, e As EventArgs) Handles RRBDynamicSimulation.Click
        ' msg and SimulationType are cleared so an earlier ABW import's type is not carried over
        ' into a simulation set up here.
        publicEvents.msg = ""
        publicEvents.SimulationType = ""
        ' The holes of an earlier import are not part of a pattern set here (Animation draws
        ' imported coordinates whenever there are any).
        ReDim publicEvents.ECoordinate(0), publicEvents.NCoordinate(0)
        Dynamic_Simulation.Show()
    End Sub

    ''' <summary>
    ''' On OK the simulation restarts its timer if its window is already open; otherwise the window
    ''' is shown.
    ''' </summary>
    Private Sub RRBImportTiming_Click(sender As Object, e As EventArgs) Handles RRBImportTiming.Click
        If ImportTiming.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If Dynamic_Simulation.Visible Then
                Dynamic_Simulation.Timer1.Enabled = True
            Else
                Dynamic_Simulation.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' ABW layout: a "2003" marker, one more field that is read but not used, a hole count, then
    ''' per hole E, N, charge and time, followed by four (charge, time) deck pairs. The arrays hold
    ''' up to 10000 entries with index 0 unused. Holes and decks share one numbering in Counter. For
    ''' example, two holes where only the first has one deck with a time of 0 or more give Counter
    ''' 3: hole, deck, hole.
    ''' </summary>
    Private Sub RRBImportABWFile_Click(sender As Object, e As EventArgs) Handles RRBImportABWFile.Click
        With OpenFileDialog1
            .CheckFileExists = True
            .CheckPathExists = True
            .AddExtension = True
            .DefaultExt = "abw"
            .Filter = "ABW Files|*.abw"
            .FileName = ""
        End With
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim Data_String As String = ""
            ' File number 1 is freed first in case an earlier read left it open.
            FileClose(1)
            FileOpen(1, OpenFileDialog1.FileName, OpenMode.Input, OpenAccess.Default, OpenShare.Default)
            Input(1, Data_String)
            ' Any other first field rejects the file, and the arrays are left unchanged.
            If Data_String = "2003" Then
                Input(1, Data_String)
                Dim Number_Of_Records As Integer
                Input(1, Number_Of_Records)
                ReDim publicEvents.NCoordinate(10000), publicEvents.ECoordinate(10000), publicEvents.Timing(1, 10000), publicEvents.ChargeSize(10000)
                publicEvents.Counter = 0
                For I As Integer = 1 To Number_Of_Records
                    publicEvents.Counter += 1
                    Input(1, publicEvents.ECoordinate(publicEvents.Counter))
                    Input(1, publicEvents.NCoordinate(publicEvents.Counter))
                    Input(1, publicEvents.ChargeSize(publicEvents.Counter))
                    Input(1, publicEvents.Timing(1, publicEvents.Counter))
                    Dim A As Single
                    Dim T As Long
                    ' Four deck slots follow each hole. A negative time marks an empty slot, and
                    ' no entry is added for it.
                    For K As Integer = 2 To 5
                        Input(1, A) : Input(1, T)
                        If T >= 0 Then
                            publicEvents.Counter += 1
                            publicEvents.ChargeSize(publicEvents.Counter) = A
                            publicEvents.Timing(1, publicEvents.Counter) = T
                            ' A deck lies in its hole, so it takes the hole's coordinates.
                            publicEvents.ECoordinate(publicEvents.Counter) = publicEvents.ECoordinate(publicEvents.Counter - 1)
                            publicEvents.NCoordinate(publicEvents.Counter) = publicEvents.NCoordinate(publicEvents.Counter - 1)
                        End If
                    Next K
                Next I
                ' The arrays are cut down to the entries actually read. Timing can change its last
                ' dimension under Preserve, which is the one resized here. A file with no holes
                ' leaves every array with only index 0.
                ReDim Preserve publicEvents.NCoordinate(publicEvents.Counter), publicEvents.ECoordinate(publicEvents.Counter), publicEvents.Timing(1, publicEvents.Counter), publicEvents.ChargeSize(publicEvents.Counter)
                FileClose(1)
            Else
                FileClose(1)
                MsgBox("This file is not of the proper format.", MsgBoxStyle.Exclamation, "ABW File")
                Exit Sub
            End If
        Else
            Exit Sub
        End If
        ' Times are shifted so the earliest entry fires at 0. Times 25, 42 and 17 become 8, 25 and
        ' 0. Index 0 is skipped because it is unused. The start value 99999 gives way to any
        ' smaller time.
        Dim smallest As Integer = 99999
        For X As Integer = 1 To publicEvents.Timing.GetUpperBound(1)
            If publicEvents.Timing(1, X) < smallest Then smallest = publicEvents.Timing(1, X)
        Next X
        For X As Integer = 1 To publicEvents.Timing.GetUpperBound(1)
            publicEvents.Timing(1, X) -= smallest
        Next X
        ' Confinement gets one slot per timing entry, sized to match the imported count.
        ReDim publicEvents.Confinement(publicEvents.Timing.GetUpperBound(1))
        publicEvents.SimulationType = "ABW File"
        ' After an import the Dynamic Simulation button is disabled. The simulation restarts in
        ' place or is shown, in the same way as after a timing import.
        RRBDynamicSimulation.Enabled = False
        If Dynamic_Simulation.Visible Then
            Dynamic_Simulation.Timer1.Enabled = True
        Else
            Dynamic_Simulation.Show()
        End If
    End Sub

    Private Sub RRBABWAdvanced_Click(sender As Object, e As EventArgs) Handles RRBABWAdvanced.Click
        ' The warning appears when signature paths beyond index 0 exist and the AdvancedMessage
        ' setting is off. Cancel stops here.
        If UBound(publicEvents.SignaturePath) > 0 And My.Settings.AdvancedMessage = False Then
            If AdvancedMessage.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        End If
        ' VB's And does not short-circuit, so AdvancedParameters is always shown. The simulation
        ' starts only on OK when Timing has entries beyond index 0.
        If AdvancedParameters.ShowDialog = Windows.Forms.DialogResult.OK And publicEvents.Timing.GetUpperBound(1) > 0 Then
            If Dynamic_Simulation.Visible Then
                Dynamic_Simulation.Timer1.Enabled = True
            Else
                Dynamic_Simulation.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The channel toggles only store settings, so this button is what redraws the record with
    ''' them.
    ''' </summary>
    Private Sub RRBApply_Click(sender As Object, e As EventArgs) Handles RRBApply.Click
        Analyze.DrawRecord()
    End Sub

    Private Sub RRBClearCapture_Click(sender As Object, e As EventArgs) Handles RRBClearCapture.Click
        ' Clears the capture buffer at once, with no confirmation.
        publicEvents.CaptureBuffer = ""
        MsgBox("The Capture Buffer is cleared.")
    End Sub

    Private Sub RRBAutoReceive_Click(sender As Object, e As EventArgs) Handles RRBAutoReceive.Click
        AutoReceive.Show()
    End Sub

    Private Sub RRBMergeBargraph_Click(sender As Object, e As EventArgs) Handles RRBMergeBargraph.Click
        ' Focus returns to the review grid after the merge.
        ReviewRecords.MergeBar()
        ReviewRecords.DataGridView1.Focus()
    End Sub

#End Region

#Region " Report Printing/Exporting "


    ''' <summary>
    ''' The dialog starts from the saved heading font and colour. On OK both are saved and also
    ''' applied to Analyze's heading box right away. The two handlers below only save their
    ''' settings.
    ''' </summary>
    Private Sub RadMenuItemHeading_Click(sender As Object, e As EventArgs) Handles RadMenuItemHeading.Click
        With FontDialog1
            .Font = My.Settings.ReportHeadingsFont
            .Color = My.Settings.ReportHeadingsColor
            .ShowColor = True
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                My.Settings.ReportHeadingsFont = .Font
                My.Settings.ReportHeadingsColor = .Color
                Analyze.RichTextBoxHeadings.ForeColor = FontDialog1.Color
                Analyze.RichTextBoxHeadings.Font = FontDialog1.Font
            End If
        End With

    End Sub

    Private Sub RadMenuItemSetupData_Click(sender As Object, e As EventArgs) Handles RadMenuItemSetupData.Click
        With FontDialog1
            .Font = My.Settings.ReportSeisSetupFont
            .Color = My.Settings.ReportSeisSetupColor
            .ShowColor = True
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                My.Settings.ReportSeisSetupFont = .Font
                My.Settings.ReportSeisSetupColor = .Color
            End If
        End With

    End Sub

    Private Sub RadMenuItemGraph_Click(sender As Object, e As EventArgs) Handles RadMenuItemGraph.Click
        With FontDialog1
            .Font = My.Settings.ReportGraphFont
            .Color = My.Settings.ReportGraphColor
            .ShowColor = True
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                My.Settings.ReportGraphFont = .Font
                My.Settings.ReportGraphColor = .Color
            End If
        End With
    End Sub

#End Region

#Region " Tools "

    Private Sub RRBMode_Click(sender As Object, e As EventArgs) Handles RRBMode.Click
        ProgramMode.ShowDialog()
    End Sub

#End Region

#Region " Analyze "

    Private Sub RRBCombineCurves_Click(sender As Object, e As EventArgs) Handles RRBCombineCurves.Click
        ' The ticked records are gathered before CombineCurves opens, so it works on the current
        ' selection.
        ReviewRecords.GetSelectedRecords()
        CombineCurves.ShowDialog()
        ReviewRecords.DataGridView1.Focus()
    End Sub

    Private Sub RadMenuItemDisplacement_Click(sender As Object, e As EventArgs) Handles RadMenuItemDisplacement.Click
        ' The analysis menu items refuse records with 50 samples or fewer, or records from
        ' advanced sensors.
        If publicEvents.Samples <= 50 Or publicEvents.UseAdvancedSensors Then
            MsgBox("A displacement analysis is not available for this record.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' DrawRecord and DrawLocator show the result, and an FFT view is added when Process_Type
        ' is 31.
        publicEvents.Displacement()
        Analyze.DrawRecord()
        Analyze.DrawLocator()
        If publicEvents.Process_Type = 31 Then Analyze.DrawFFTAnalysis()
    End Sub

    Private Sub RadMenuItemAcceleration_Click(sender As Object, e As EventArgs) Handles RadMenuItemAcceleration.Click
        If publicEvents.Samples <= 50 Or publicEvents.UseAdvancedSensors Then
            MsgBox("An acceleration analysis is not available for this record.", MsgBoxStyle.Information)
            Exit Sub
        End If
        publicEvents.Acceleration()
        publicEvents.Process_Type = 4
        Analyze.DrawRecord()
        Analyze.DrawLocator()
        If publicEvents.Process_Type = 31 Then Analyze.DrawFFTAnalysis()
    End Sub

    Private Sub RadMenuItemResponseSpectra_Click(sender As Object, e As EventArgs) Handles RadMenuItemResponseSpectra.Click
        If publicEvents.Samples <= 50 Or publicEvents.UseAdvancedSensors Then
            MsgBox("A response spectra analysis is not available for this record.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The spectra are computed before the record, the spectra view and the second summary are
        ' drawn.
        Analyze.ResponseSpectra()
        Analyze.DrawRecord()
        Analyze.ShowResponseSpectra()
        Analyze.ShowRecordSummary2()
    End Sub

    Private Sub RadMenuItemResponseWaveform_Click(sender As Object, e As EventArgs) Handles RadMenuItemResponseWaveform.Click
        If publicEvents.Samples <= 50 Or publicEvents.UseAdvancedSensors Then
            MsgBox("A response waveform analysis is not available for this record.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The response waveform is computed first, then the record and locator are redrawn.
        Analyze.ResponseWaveform()
        Analyze.DrawRecord()
        Analyze.DrawLocator()
    End Sub

    Private Sub RadMenuItemPonderation_Click(sender As Object, e As EventArgs) Handles RadMenuItemPonderation.Click
        If publicEvents.Samples <= 50 Or publicEvents.UseAdvancedSensors Then
            MsgBox("The ponderation analysis is not available for this record.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The four Wave rows of the displayed window (DisplayedWindowWidth + 1 samples from
        ' DisplayedWindowLeft) are copied into FFTDataArray rows 0–3, and FFT then works on that
        ' window. With Left 100 and Width 511, samples 100–611 go to columns 0–511 and are written
        ' back to Analysis columns 100–611. Analysis row 0 is the raw Wave row 0; rows 1–4 come
        ' from FFTDataArray after the FFT.
        publicEvents.Process_Type = 10
        ReDim publicEvents.FFTDataArray(4, publicEvents.DisplayedWindowWidth)
        For I As Integer = 0 To publicEvents.DisplayedWindowWidth
            publicEvents.FFTDataArray(0, I) = publicEvents.Wave(0, I + publicEvents.DisplayedWindowLeft)
            publicEvents.FFTDataArray(1, I) = publicEvents.Wave(1, I + publicEvents.DisplayedWindowLeft)
            publicEvents.FFTDataArray(2, I) = publicEvents.Wave(2, I + publicEvents.DisplayedWindowLeft)
            publicEvents.FFTDataArray(3, I) = publicEvents.Wave(3, I + publicEvents.DisplayedWindowLeft)
        Next I
        publicEvents.FFT(publicEvents.DisplayedWindowWidth)
        ' Analysis spans the whole record, but only the displayed window's columns are filled,
        ' each at its sample's own index. The rest stay zero.
        ReDim publicEvents.Analysis(4, UBound(publicEvents.Wave, 2))
        For I As Integer = 0 To publicEvents.DisplayedWindowWidth
            publicEvents.Analysis(0, I + publicEvents.DisplayedWindowLeft) = publicEvents.Wave(0, I + publicEvents.DisplayedWindowLeft)
            publicEvents.Analysis(1, I + publicEvents.DisplayedWindowLeft) = publicEvents.FFTDataArray(1, I)
            publicEvents.Analysis(2, I + publicEvents.DisplayedWindowLeft) = publicEvents.FFTDataArray(2, I)
            publicEvents.Analysis(3, I + publicEvents.DisplayedWindowLeft) = publicEvents.FFTDataArray(3, I)
            publicEvents.Analysis(4, I + publicEvents.DisplayedWindowLeft) = publicEvents.FFTDataArray(4, I)
        Next I
        Analyze.DrawRecord()
        Analyze.DrawLocator()
    End Sub

    Private Sub RadMenuItemStandard_Click(sender As Object, e As EventArgs) Handles RadMenuItemStandard.Click
        ' Returns to the plain waveform view: both tool strips are shown again and Process_Type
        ' goes back to 0 before the redraw.
        Analyze.ToolStripFFT.Visible = True
        Analyze.ToolStripCurves.Visible = True
        publicEvents.Process_Type = 0
        Analyze.DrawRecord()
        Analyze.DrawLocator()
    End Sub

#End Region

#Region " Ribbon: Communication, Processing and application menu "

    Private Sub RRBDirectContact_Click(sender As Object, e As EventArgs) Handles RRBDirectContact.Click, RadMenuItemConnect.Click
        ' FindInstrument searches the default COM port when it is activated.
        publicEvents.UseTCP = False
        publicEvents.ByModem = False
        FindInstrument.Show(Me)
    End Sub

    ''' <summary>
    ''' The Advanced ribbon tab is made visible and selected, and the terminal opens as an MDI child
    ''' of this form.
    ''' </summary>
    Private Sub RRBAdvancedTerminal_Click(sender As Object, e As EventArgs) Handles RRBAdvancedTerminal.Click, RadMenuItemAdvanced.Click
        RadRibbonBarCommandTabAdvanced.Visibility = Telerik.WinControls.ElementVisibility.Visible
        RadRibbonBar1.RibbonBarElement.TabStripElement.SelectedTab = RadRibbonBarCommandTabAdvanced
        AdvancedCommunication.MdiParent = Me
        AdvancedCommunication.Show()
    End Sub

    Private Sub RRBReview_Click(sender As Object, e As EventArgs) Handles RRBReview.Click, RadMenuItemReview.Click
        ' The grid is filled from the DataPath folder, not from a search.
        publicEvents.UsedFind = False
        ' The Review tab is shown and selected, and the review form opens as an MDI child and is
        ' brought to the front.
        RadRibbonBarCommandTabReview.Visibility = Telerik.WinControls.ElementVisibility.Visible
        RadRibbonBar1.RibbonBarElement.TabStripElement.SelectedTab = RadRibbonBarCommandTabReview
        ReviewRecords.MdiParent = Me
        ReviewRecords.Show()
        ReviewRecords.BringToFront()
    End Sub

    Private Sub RadMenuItemPreferences_Click(sender As Object, e As EventArgs) Handles RadMenuItemPreferences.Click
        ' Opens Preferences on whatever tab it last had.
        Preferences.ShowDialog()
    End Sub

#End Region

#Region " Ribbon: Preferences "

    ''' <summary>
    ''' Each Preferences button opens the dialog on its own tab (TabPage names of Preferences).
    ''' </summary>
    Private Sub PreferencesButton_Click(sender As Object, e As EventArgs) Handles RRBBasicSetup.Click, RRBColors.Click, RRBLogo.Click, RRBHeadings.Click, RRBCurves.Click, RRBRemoteAccess.Click, RRBSpecialGains.Click, RRBSummaryFields.Click, RRBAlphaBlast.Click
        ' RRBBasicSetup, like any sender not tested below, opens "General". The senders are
        ' compared by reference, so only one test matches.
        Dim page As String = "General"
        If sender Is RRBColors Then page = "Colors"
        If sender Is RRBLogo Then page = "Logo"
        If sender Is RRBHeadings Then page = "Headings"
        If sender Is RRBCurves Then page = "VFCurves"
        If sender Is RRBRemoteAccess Then page = "RemoteAccess"
        If sender Is RRBSpecialGains Then page = "Gains"
        If sender Is RRBSummaryFields Then page = "Summary"
        If sender Is RRBAlphaBlast Then page = "AlphaBlast"
        Preferences.PreferencesTab.SelectedTab = Preferences.PreferencesTab.TabPages(page)
        Preferences.ShowDialog()
    End Sub

#End Region

#Region " Ribbon: Review "

    Private Sub RRBSelectAll_Click(sender As Object, e As EventArgs) Handles RRBSelectAll.Click
        ReviewRecords.SelectAll()
    End Sub

    Private Sub RRBSelectHighlighted_Click(sender As Object, e As EventArgs) Handles RRBSelectHighlighted.Click
        ReviewRecords.SelectHighlighted()
    End Sub

    Private Sub RRBClearAll_Click(sender As Object, e As EventArgs) Handles RRBClearAll.Click
        ReviewRecords.ClearAll()
    End Sub

    Private Sub RRBClearHighlighted_Click(sender As Object, e As EventArgs) Handles RRBClearHighlighted.Click
        ReviewRecords.ClearHighlighted()
    End Sub

    Private Sub RRBPrintSetup_Click(sender As Object, e As EventArgs) Handles RRBPrintSetup.Click
        ' The ticked records are gathered first, and their list is passed to printing through
        ' PrintSelectedRecords.
        ReviewRecords.GetSelectedRecords()
        publicEvents.PrintSelectedRecords = publicEvents.SelectedRecords
        PrintRecords.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the analysis form chosen in Preferences (AnalysisForm "New" or "Old") on the ticked
    ''' records.
    ''' </summary>
    Private Sub RRBAnalyze_Click(sender As Object, e As EventArgs) Handles RRBAnalyze.Click
        ReviewRecords.GetSelectedRecords()
        ' GetSelectedRecords leaves Counter at -1 when no record is ticked.
        If publicEvents.Counter < 0 Then Exit Sub
        ' The "New" form opens without a ribbon tab. Any other value shows and selects the Analyze
        ' tab and opens the older form.
        If My.Settings.AnalysisForm = "New" Then
            Analyze_New.MdiParent = Me
            Analyze_New.Show()
        Else
            RadRibbonBarCommandTabAnalyze.Visibility = Telerik.WinControls.ElementVisibility.Visible
            RadRibbonBar1.RibbonBarElement.TabStripElement.SelectedTab = RadRibbonBarCommandTabAnalyze
            Analyze.MdiParent = Me
            Analyze.Show()
        End If
    End Sub

    Private Sub RRBSummarize_Click(sender As Object, e As EventArgs) Handles RRBSummarize.Click
        ' Summary, Excel export, stored headings and text export each gather the ticked records
        ' first.
        ReviewRecords.GetSelectedRecords()
        ReviewRecords.CreateSummary()
    End Sub

    Private Sub RRBExcel_Click(sender As Object, e As EventArgs) Handles RRBExcel.Click
        ReviewRecords.GetSelectedRecords()
        ReviewRecords.SendSummaryToExcel()
    End Sub

    Private Sub RRBStoreHeadings_Click(sender As Object, e As EventArgs) Handles RRBStoreHeadings.Click
        ReviewRecords.GetSelectedRecords()
        StoreHeadings.ShowDialog()
    End Sub

    Private Sub RRBSaveasText_Click(sender As Object, e As EventArgs) Handles RRBSaveasText.Click
        ReviewRecords.GetSelectedRecords()
        ReviewRecords.SaveAsText()
    End Sub

    Private Sub RRBProperties_Click(sender As Object, e As EventArgs) Handles RRBProperties.Click
        ReviewRecords.RecordProperties()
    End Sub

    Private Sub RRBLoadGraphics_ToggleStateChanged(sender As Object, args As Telerik.WinControls.UI.StateChangedEventArgs) Handles RRBLoadGraphics.ToggleStateChanged
        ' The setting is always stored. The grid is reloaded only once FormLoaded is set.
        My.Settings.LoadGraphics = RRBLoadGraphics.IsChecked
        ' The grid is reloaded so the graphs are read (or left out) at once.
        If FormLoaded Then ReviewRecords.LoadFiles()
    End Sub

    Private Sub RRBThumbnails_ToggleStateChanged(sender As Object, args As Telerik.WinControls.UI.StateChangedEventArgs) Handles RRBThumbnails.ToggleStateChanged
        ' Turning thumbnails off only rearranges the view; turning them on also reloads.
        My.Settings.ViewThumbnails = RRBThumbnails.IsChecked
        If FormLoaded Then
            ReviewRecords.SetupView()
            ' Thumbnails are only made while the files load.
            If RRBThumbnails.IsChecked Then ReviewRecords.LoadFiles()
        End If
    End Sub

    Private Sub RRBGraphicsWindow_ToggleStateChanged(sender As Object, args As Telerik.WinControls.UI.StateChangedEventArgs) Handles RRBGraphicsWindow.ToggleStateChanged
        ' Stores the graph-window setting, and after loading rearranges the review view.
        My.Settings.ViewGraph = RRBGraphicsWindow.IsChecked
        If FormLoaded Then ReviewRecords.SetupView()
    End Sub

    ''' <summary>
    ''' ManageSelectedFiles tells delete, copy and move apart by the sender button.
    ''' </summary>
    Private Sub ManageFiles_Click(sender As Object, e As EventArgs) Handles RRBDelete.Click, RRBCopy.Click, RRBMove.Click
        ' The ticked records are gathered before the file operation, and focus returns to the grid
        ' afterwards.
        ReviewRecords.GetSelectedRecords()
        ReviewRecords.ManageSelectedFiles(sender)
        ReviewRecords.DataGridView1.Focus()
    End Sub

    Private Sub RRBEmailCurrent_Click(sender As Object, e As EventArgs) Handles RRBEmailCurrent.Click
        ' "Current" makes SendEMail attach only the highlighted record.
        publicEvents.msg = "Current"
        ReviewRecords.EmailRecords(sender)
    End Sub

    Private Sub RRBEmailSelected_Click(sender As Object, e As EventArgs) Handles RRBEmailSelected.Click
        ' Clearing msg keeps an earlier "Current" from carrying over, so the selected records are
        ' sent.
        publicEvents.msg = ""
        ReviewRecords.EmailRecords(sender)
    End Sub

#End Region

#Region " Ribbon: Download (Communication form) "

    ''' <summary>
    ''' The Download buttons act on the Communication form.
    ''' </summary>
    Private Sub RRBDownloadAll_Click(sender As Object, e As EventArgs) Handles RRBDownloadAll.Click
        Communication.DownloadAll()
    End Sub

    Private Sub RRBDownloadSelected_Click(sender As Object, e As EventArgs) Handles RRBDownloadSelected.Click
        Communication.DownloadSelected()
    End Sub

    Private Sub RRBSimpleSelect_Click(sender As Object, e As EventArgs) Handles RRBSimpleSelect.Click
        Communication.SelectHighlighted()
    End Sub

    Private Sub RRBClearSelections_Click(sender As Object, e As EventArgs) Handles RRBClearSelections.Click
        Communication.ClearSelections()
    End Sub

    Private Sub RRBReviewRecord_Click(sender As Object, e As EventArgs) Handles RRBReviewRecord.Click
        Communication.GetPreviewRecord()
    End Sub

#End Region

#Region " Ribbon: Advanced (AdvancedCommunication form) "

    ''' <summary>
    ''' These buttons act on the open AdvancedCommunication form.
    ''' </summary>
    Private Sub RRBAdvancedContact_Click(sender As Object, e As EventArgs) Handles RRBAdvancedContact.Click
        AdvancedCommunication.DoContact()
    End Sub

    Private Sub RRBAdvancedRemote_Click(sender As Object, e As EventArgs) Handles RRBAdvancedRemote.Click
        AdvancedCommunication.CallModem()
    End Sub

    Private Sub RRBHangUp_Click(sender As Object, e As EventArgs) Handles RRBHangUp.Click
        AdvancedCommunication.HangUp()
    End Sub

    Private Sub RRBUploadComments_Click(sender As Object, e As EventArgs) Handles RRBUploadComments.Click
        AdvancedCommunication.UploadComments()
    End Sub

    Private Sub RRBAdvancedUploadSetup_Click(sender As Object, e As EventArgs) Handles RRBAdvancedUploadSetup.Click
        AdvancedCommunication.GetSetupSeismograph()
    End Sub

    Private Sub RRBViewCapture_Click(sender As Object, e As EventArgs) Handles RRBViewCapture.Click
        AdvancedCommunication.ViewCaptureBuffer()
    End Sub

    ''' <summary>
    ''' The program holds no seismograph command for these jobs (clear log, manual trigger, reset,
    ''' serial number, time log), so none is sent.
    ''' </summary>
    Private Sub UnitCommandNotAvailable(sender As Object, e As EventArgs) Handles RRBClearLog.Click, RRBManualTrigger.Click, RRBResetSeismograph.Click, RRBUploadSN.Click
        MsgBox("This seismograph command is not available in this program.", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' The sensor gain is the first field of the setup's V2 line: the unit's setup opens as Upload
    ''' Setup opens it, with this gain chosen, and the user programs it with the setup.
    ''' </summary>
    Private Sub RadMenuItemGain_Click(sender As Object, e As EventArgs) Handles RadMenuItemX1.Click, RadMenuItemX2.Click, RadMenuItemX4.Click, RadMenuItemX8.Click
        ' The lambda captures sender, so the menu text picks the radio button: "X2" finds
        ' "RadioButtonX2". It runs when SetupSeismograph loads inside the upload. It is removed
        ' afterwards, so later uploads keep the unit's own gain, including when the upload exits
        ' early.
        Dim choose As EventHandler = Sub() CType(SetupSeismograph.PanelGain.Controls("RadioButton" & sender.Text), RadioButton).Checked = True
        AddHandler SetupSeismograph.Load, choose
        RRBUploadSetup_Click(sender, e)
        RemoveHandler SetupSeismograph.Load, choose
    End Sub

    Private Sub RRBTimeLog_Click(sender As Object, e As EventArgs) Handles RRBTimeLog.Click
        ' The options dialog is shown, and on OK the not-available notice follows; nothing is sent
        ' to the unit.
        If GetTimeLogOptions.ShowDialog() = Windows.Forms.DialogResult.OK Then UnitCommandNotAvailable(sender, e)
    End Sub

    Private Sub RRBModemString_Click(sender As Object, e As EventArgs) Handles RRBModemString.Click
        ' The dialog keeps the string in publicEvents.ReceiveString.
        If UploadReceiveString.ShowDialog() = Windows.Forms.DialogResult.OK Then AdvancedCommunication.UploadModemString()
    End Sub

    ''' <summary>
    ''' Reads the unit's event summary over the terminal's link and shows it.
    ''' </summary>
    Private Sub RRBReviewSummary_Click(sender As Object, e As EventArgs) Handles RRBReviewSummary.Click
        ' Without an open stream, the terminal's contact runs first, and a failed or cancelled
        ' contact stops here. Val turns the serial-number text into a number, so non-numeric text
        ' gives 0. Found is saved right after GetSummary, before GetGo and the restart of reading.
        ' Reading and the TCP timer are restarted whether or not the summary came through.
        With AdvancedCommunication
            If .stream Is Nothing Then
                .DoContact()
                If publicEvents.Found = False Or publicEvents.CancelFind = True Then Exit Sub
            End If
            ' The terminal's own reading stops while the summary is read.
            If publicEvents.UseTCP Then .TCPTimer.Enabled = False
            publicEvents.ReadPort = False
            publicEvents.ActivateSeismograph(Val(.TextBoxSN.Text), .stream)
            If publicEvents.Found And publicEvents.NeedMaintenanceMode Then publicEvents.GetMaintenanceMode(.stream)
            If publicEvents.Found Then publicEvents.GetSummary(.stream)
            Dim gotSummary As Boolean = publicEvents.Found
            If publicEvents.NeedMaintenanceMode Then publicEvents.GetGo(.stream)
            publicEvents.ReadPort = True
            If publicEvents.UseTCP Then .TCPTimer.Enabled = True
            If gotSummary Then
                SummaryReview.ShowDialog()
            Else
                MsgBox("The summary download failed or there are no data to download.", MsgBoxStyle.Exclamation)
            End If
        End With
    End Sub

    Private Sub RRBSaveTerminal_Click(sender As Object, e As EventArgs) Handles RRBSaveTerminal.Click
        AdvancedCommunication.SaveTerminal()
    End Sub

    Private Sub RRBPrintTerminal_Click(sender As Object, e As EventArgs) Handles RRBPrintTerminal.Click
        AdvancedCommunication.PrintTerminal()
    End Sub

#End Region

#Region " Ribbon: Analyze (Analyze form) "

    Private Sub RRBRefresh_Click(sender As Object, e As EventArgs) Handles RRBRefresh.Click
        ' The extension is lower-cased, so ".BAR" also draws as a bargraph. Any other file is
        ' drawn as a waveform.
        Select Case LCase(IO.Path.GetExtension(publicEvents.Current_Waveform))
            Case ".bar", ".mbr"
                Analyze.DrawBarRecord()
            Case Else
                Analyze.DrawRecord()
        End Select
    End Sub

    ''' <summary>
    ''' Reloading through GetRecord puts the whole record back in view.
    ''' </summary>
    Private Sub RRBReset_Click(sender As Object, e As EventArgs) Handles RRBReset.Click
        ' GetRecord reloads the record with the whole of it in view.
        Analyze.GetRecord()
    End Sub

    Private Sub RRBSetColors_Click(sender As Object, e As EventArgs) Handles RRBSetColors.Click
        ' Redraws after Preferences so new colours show straight away.
        Preferences.PreferencesTab.SelectedTab = Preferences.PreferencesTab.TabPages("Colors")
        Preferences.ShowDialog()
        Analyze.DrawRecord()
    End Sub

    ''' <summary>
    ''' Only the setting of the toggled channel is stored; Apply redraws.
    ''' </summary>
    Private Sub Channel_ToggleStateChanged(sender As Object, args As Telerik.WinControls.UI.StateChangedEventArgs) Handles RRBAcoustic.ToggleStateChanged, RRBRadial.ToggleStateChanged, RRBVertical.ToggleStateChanged, RRBTransverse.ToggleStateChanged, RRBVectorSum.ToggleStateChanged
        ' Only the setting of the toggled channel changes, because each test matches one sender.
        If sender Is RRBAcoustic Then My.Settings.ShowAcoustic = RRBAcoustic.IsChecked
        If sender Is RRBRadial Then My.Settings.ShowRadial = RRBRadial.IsChecked
        If sender Is RRBVertical Then My.Settings.ShowVertical = RRBVertical.IsChecked
        If sender Is RRBTransverse Then My.Settings.ShowTransverse = RRBTransverse.IsChecked
        If sender Is RRBVectorSum Then My.Settings.ShowVS = RRBVectorSum.IsChecked
    End Sub

    ''' <summary>
    ''' PrintSetup chooses the records (PrintSelectedRecords), scales and window first.
    ''' </summary>
    Private Sub RRBAnalyzePrint_Click(sender As Object, e As EventArgs) Handles RRBAnalyzePrint.Click
        ' The record is printed or previewed only when PrintSetup returns OK.
        If PrintSetup.ShowDialog() = Windows.Forms.DialogResult.OK Then Analyze.PrintRecords()
    End Sub

    Private Sub RRBPreview_Click(sender As Object, e As EventArgs) Handles RRBPreview.Click
        If PrintSetup.ShowDialog() = Windows.Forms.DialogResult.OK Then Analyze.PreviewRecords()
    End Sub

    Private Sub RRBPageSetup_Click(sender As Object, e As EventArgs) Handles RRBPageSetup.Click
        ' Opens Analyze's page setup.
        Analyze.PageSetup()
    End Sub

    ''' <summary>
    ''' The menu acts as a single choice; each item's text ("1x1" … "3x5") is the MultiRecord value.
    ''' </summary>
    Private Sub RecordsPerPage_Click(sender As Object, e As EventArgs) Handles RadMenuItem1x1.Click, RadMenuItem1x2.Click, RadMenuItem2x2.Click, RadMenuItem2x3.Click, RadMenuItem2x4.Click, RadMenuItem3x3.Click, RadMenuItem3x4.Click, RadMenuItem3x5.Click
        ' Each item is checked only when it is the clicked one, so the menu behaves like a single
        ' choice. The item's text, such as "2x3", is stored as MultiRecord before the layout is
        ' applied.
        For Each item As Telerik.WinControls.UI.RadMenuItem In RRBRecordsPerPage.Items
            item.IsChecked = item Is sender
        Next
        My.Settings.MultiRecord = sender.Text
        Analyze.SelectRecordsPerPage()
    End Sub

    ''' <summary>
    ''' Runs the Analyze image menu item of the same format ("BMP" … "WMF").
    ''' </summary>
    Private Sub SaveImage_Click(sender As Object, e As EventArgs) Handles RadMenuItemBMP.Click, RadMenuItemEMF.Click, RadMenuItemEXIF.Click, RadMenuItemGIF.Click, RadMenuItemJPEG.Click, RadMenuItemPNG.Click, RadMenuItemTIFF.Click, RadMenuItemWMF.Click
        ' The Analyze image item with the same text is clicked. The loop stops at the first match,
        ' and a missing match does nothing.
        For Each item As ToolStripItem In Analyze.ToolStripMenuItemImage.DropDownItems
            If item.Text = sender.Text Then
                item.PerformClick()
                Exit For
            End If
        Next
    End Sub

    Private Sub RadMenuItemCurves_Click(sender As Object, e As EventArgs) Handles RadMenuItemCurves.Click
        ' Records of 50 samples or fewer get no curves analysis.
        If publicEvents.Samples <= 50 Then
            MsgBox("The curves analysis is not available for a dynamic cal test.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' DrawRecord draws the curves analysis for process type 2, and for 62 after a comparison
        ' (both records' curves).
        If publicEvents.Process_Type = 60 Or publicEvents.Process_Type = 61 Then publicEvents.Process_Type = 62 Else publicEvents.Process_Type = 2
        Analyze.DrawRecord()
    End Sub

#End Region

#Region " Ribbon: Alpha-Blast "

    Private Sub RRBSelectSignatures_Click(sender As Object, e As EventArgs) Handles RRBSelectSignatures.Click
        ' Opens signature selection as a modal dialog.
        SelectSignatures.ShowDialog()
    End Sub

    Private Sub RRBEvaluateDelays_Click(sender As Object, e As EventArgs) Handles RRBEvaluateDelays.Click
        ' Opens delay evaluation as a modal dialog.
        EvaluateDelays.ShowDialog()
    End Sub

#End Region

End Class
