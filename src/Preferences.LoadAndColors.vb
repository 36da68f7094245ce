' Preferences form that loads stored settings and XML data files into its controls when it opens,
' and writes colour and summary choices back to My.Settings as the user changes them.
' Preferences_Load loads the headings, curves, remote, gains and advanced data sets in turn. When
' a file cannot be read, it either asks for a folder and creates a new file, or falls back to
' PopulateCurvesDatabase. After that it fills the general, communication, logo and colour
' controls. ShowColor and ButtonColor_Click share PictureBoxColor and ColorDialog1: one shows the
' stored colour for the selected radio button, and the other saves a new colour to the matching
' setting. The summary checklist and SummaryOptionalData hold the same 16 flags as a bitmask, and
' each handler rebuilds the mask from the other.
Partial Public Class Preferences
    Inherits System.Windows.Forms.Form


    Private Sub Preferences_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Int32


        ' The help file is looked up next to the executable, so it works no matter which folder is
        ' current.
        HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\SDAV10.chm"

        ' The DPI setting is shown multiplied by 96. A stored 1.25 shows as 120, and CInt rounds
        ' any fractional result.
        TextBoxResolution.Text = CInt(My.Settings.DPI * 96)

        Try
            ' Clearing first stops a repeated load from adding rows to what an earlier load left
            ' behind.
            dsHeadings.Clear()
            dsHeadings.ReadXml(My.Settings.HeadingsPath)
            HeadingDataGridView.DataSource = dsHeadings.Tables(0)
            TextBoxHeadings.Text = My.Settings.HeadingsPath

        Catch ex As Exception
            With FolderBrowserDialog1
                .Description = "Select a Folder to Store the Headings Database"
                .ShowNewFolderButton = True
                ' If the user cancels, nothing is created, HeadingsPath keeps its old value and
                ' the grid stays unbound.
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    My.Settings.HeadingsPath = .SelectedPath & "\Headings.xml"
                    Dim XmlFile As Object = .SelectedPath & "\Headings.xml"
                    ' XmlWriter.Create makes an empty file at the chosen path, which the
                    ' StreamWriter below then overwrites with the data set's XML.
                    Dim xmlDbWriter As Xml.XmlWriter = Xml.XmlWriter.Create(.SelectedPath & "\Headings.xml")
                    xmlDbWriter.Close()

                    Try
                        Dim dRow As System.Data.DataRow
                        ' One sample row is added so the new headings file is not empty when it is
                        ' read back on the next lines.
                        dRow = dsHeadings.Headings.NewRow
                        dRow(0) = "Sample"
                        dRow(1) = "Sample Heading"

                        dsHeadings.Headings.Rows.Add(dRow)

                        Dim strmWriter As New System.IO.StreamWriter(XmlFile.ToString)
                        strmWriter.Write(dsHeadings.GetXml)
                        strmWriter.Flush()
                        strmWriter.Close()

                        dsHeadings.Clear()
                        ' The file just written is read back so the grid is bound to the same
                        ' content that is on disk.
                        dsHeadings.ReadXml(My.Settings.HeadingsPath)

                        HeadingDataGridView.DataSource = dsHeadings.Tables(0)
                        TextBoxHeadings.Text = My.Settings.HeadingsPath
                    Catch exc As Exception
                        MsgBox(exc.Message, MsgBoxStyle.Exclamation)
                    End Try

                End If
            End With

        End Try


        Try
            dsCurves.Clear()
            ' This is a relative name, so it resolves against the current working directory, not
            ' the application folder.
            dsCurves.ReadXml("VFCurves.xml")
            CurvesDataGridView.DataSource = dsCurves.Titles

            ' Rows are sorted on the third column and the first column is hidden. Sorting happens
            ' only when the file loads; the fallback below hides the column but does not sort.
            CurvesDataGridView.Sort(CurvesDataGridView.Columns(2), System.ComponentModel.ListSortDirection.Ascending)
            CurvesDataGridView.Columns(0).Visible = False

        Catch ex As Exception
            ' When the file cannot be read, the data set is filled by PopulateCurvesDatabase
            ' instead, and the grid binds to its Titles table.
            PopulateCurvesDatabase(dsCurves)
            CurvesDataGridView.DataSource = dsCurves.Titles
            CurvesDataGridView.Columns(0).Visible = False
        End Try

        Try
            dsRemote.Clear()
            dsRemote.ReadXml(My.Settings.RemotePath)
            RemoteDataDataGridView.DataSource = dsRemote.Tables(0)
            RemoteDataDataGridView.Sort(RemoteDataDataGridView.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
            TextBoxRemote.Text = My.Settings.RemotePath


        Catch ex As Exception
            ' This follows the same recovery as the headings file, except no sample row is added,
            ' so the new remote file holds only the empty data set's XML.
            With FolderBrowserDialog1
                .Description = "Select a Folder to Store the remote Access Database"
                .ShowNewFolderButton = True
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    My.Settings.RemotePath = .SelectedPath & "\RemoteAccess.xml"
                    Dim XmlFile As Object = .SelectedPath & "\RemoteAccess.xml"
                    Dim xmlDbWriter As Xml.XmlWriter = Xml.XmlWriter.Create(.SelectedPath & "\RemoteAccess.xml")
                    xmlDbWriter.Close()

                    Try
                        Dim strmWriter As New System.IO.StreamWriter(XmlFile.ToString)
                        strmWriter.Write(dsRemote.GetXml)
                        strmWriter.Flush()
                        strmWriter.Close()

                        dsRemote.Clear()
                        dsRemote.ReadXml(My.Settings.RemotePath)

                        RemoteDataDataGridView.DataSource = dsRemote.Tables(0)
                        TextBoxRemote.Text = My.Settings.RemotePath
                    Catch exc As Exception
                        MsgBox(exc.Message, MsgBoxStyle.Exclamation)
                    End Try
                End If
            End With
        End Try

        Try
            dsGains.Clear()
            ' Gains.XML is a relative path in the working directory, and no folder is asked for. A
            ' missing file is recreated in place from the current (empty) data set.
            dsGains.ReadXml("Gains.XML")
            GainsDataGridView.DataSource = dsGains.Tables(0)

            GainsDataGridView.Sort(GainsDataGridView.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
        Catch ex As Exception
            Dim XmlFile As Object = "Gains.XML"
            Dim xmlDbWriter As Xml.XmlWriter = Xml.XmlWriter.Create("Gains.XML")
            xmlDbWriter.Close()

            Try
                Dim strmWriter As New System.IO.StreamWriter(XmlFile.ToString)
                strmWriter.Write(dsGains.GetXml)
                strmWriter.Flush()
                strmWriter.Close()

                dsGains.Clear()
                dsGains.ReadXml("Gains.XML")

                GainsDataGridView.DataSource = dsGains.Tables(0)

            Catch exc As Exception
                MsgBox(exc.Message, MsgBoxStyle.Exclamation)
            End Try

        End Try

        Try
            dsAdvanced.Clear()
            dsAdvanced.ReadXml("Advanced.XML")
            ' The navigator is attached only when the file loads. The fallback path binds
            ' RecordsBindingSource to the typed Records table but leaves the navigator as
            ' designed.
            RecordsBindingSource.DataSource = dsAdvanced.Tables("Records")
            BindingNavigator1.BindingSource = RecordsBindingSource
        Catch ex As Exception
            Dim XmlFile As Object = "Advanced.XML"
            Dim xmlDbWriter As Xml.XmlWriter = Xml.XmlWriter.Create("Advanced.XML")
            xmlDbWriter.Close()

            Try
                Dim strmWriter As New System.IO.StreamWriter(XmlFile.ToString)
                strmWriter.Write(dsAdvanced.GetXml)
                strmWriter.Flush()
                strmWriter.Close()

                dsAdvanced.Clear()
                dsAdvanced.ReadXml("Advanced.XML")

                RecordsBindingSource.DataSource = dsAdvanced.Records

            Catch exc As Exception
                MsgBox(exc.Message, MsgBoxStyle.Exclamation)
            End Try

        End Try


        ' SetupGeneral and SetupCommunications run after all the data files are bound.
        SetupGeneral()
        SetupCommunications()

        ' The acoustic radio button starts checked and its colour is shown. A Process_Type from 60
        ' to 69 inclusive picks the second colour set: 65 uses ColorAcoustic2, while 59 or 70 uses
        ' ColorAcoustic.
        PictureBoxColor.BackColor = IIf(Process_Type < 60 Or Process_Type > 69, My.Settings.ColorAcoustic, My.Settings.ColorAcoustic2)
        RadioButtonAcoustic.Checked = True

        ' Bit i of SummaryOptionalData sets item i, so the list must have at least 16 items. A
        ' mask of 9 (1 + 8) checks items 0 and 3. Each SetItemCheckState raises ItemCheck, which
        ' queues a rebuild that gives back the same mask.
        For i = 0 To 15
            If (2 ^ i And My.Settings.SummaryOptionalData) Then
                CheckedListBoxSummary.SetItemCheckState(i, CheckState.Checked)
            Else
                CheckedListBoxSummary.SetItemCheckState(i, CheckState.Unchecked)
            End If
        Next i

        CheckBoxPonderation.Checked = My.Settings.ShowPonderated


        Try
            If My.Settings.LogoPath.Length > 0 Then
                ' An empty position is replaced before the Select Case so that one radio button is
                ' always chosen.
                If My.Settings.LogoPosition = "" Then My.Settings.LogoPosition = "Top Left" 'just in case
                PictureBoxLogo.ImageLocation = My.Settings.LogoPath
                PictureBoxLogo.Load()
                ' MyLogo keeps its own Bitmap of the file, separate from the preview loaded into
                ' PictureBoxLogo.
                MyLogo = New System.Drawing.Bitmap(My.Settings.LogoPath)
                ' The stored sizes and offsets are read as hundredths. English units show them
                ' divided by 100 with two decimals, so 150 shows as 1.50. The metric branch scales
                ' by 2.54 (inches to centimetres) with one decimal, so 150 shows as 3.8.
                If My.Settings.Units = Unit.English Then
                    TextBoxLogoWidth.Text = Format(My.Settings.LogoWidth / 100, "0.00")
                    TextBoxLogoHeight.Text = Format(My.Settings.LogoHeight / 100, "0.00")
                    TextBoxLogoHorizontal.Text = Format(My.Settings.LogoHorizontal / 100, "0.00")
                    TextBoxLogoVertical.Text = Format(My.Settings.LogoVertical / 100, "0.00")
                Else
                    TextBoxLogoWidth.Text = Format(2.54 * My.Settings.LogoWidth / 100, "0.0")
                    TextBoxLogoHeight.Text = Format(2.54 * My.Settings.LogoHeight / 100, "0.0")
                    TextBoxLogoHorizontal.Text = Format(2.54 * My.Settings.LogoHorizontal / 100, "0.0")
                    TextBoxLogoVertical.Text = Format(2.54 * My.Settings.LogoVertical / 100, "0.0")
                End If

                Select Case My.Settings.LogoPosition
                    Case "Top Left"
                        RadioButtonTopLeft.Checked = True
                    Case "Top Center"
                        RadioButtonTopCenter.Checked = True
                    Case "Top Right"
                        RadioButtonTopRight.Checked = True
                    Case "Bottom Left"
                        RadioButtonBottomLeft.Checked = True
                    Case "Bottom Center"
                        RadioButtonBottomCenter.Checked = True
                    Case "Bottom Right"
                        RadioButtonBottomRight.Checked = True
                    Case "Manual Position"
                        RadioButtonManual.Checked = True
                End Select
                ' PositionLogo runs only after the size boxes and position radio button are filled
                ' from the settings.
                PositionLogo()


            Else
                PictureBoxLogo.Image = Nothing
            End If
        Catch ex As Exception
            My.Settings.LogoPath = ""
            PictureBoxLogo.Image = Nothing
            My.Settings.UseLogo = False
        End Try
        CheckBoxLogo.Checked = My.Settings.UseLogo

        CheckBoxAlphaBlast.Checked = My.Settings.FilterABW
        TextBoxHLPivot.Text = My.Settings.HLPivot
        TextBoxFilterFrom.Text = My.Settings.ABWFilterStart
        TextBoxFilterTo.Text = My.Settings.ABWFilterEnd
        TextBoxModemString.Text = My.Settings.ModemString

        ' A non-empty code locks the entry box and button, shows the authorised label, and saves
        ' the settings straight away.
        If Len(My.Settings.ABWCode) > 0 Then
            TextBoxABWCode.Enabled = False
            ButtonABWCode.Enabled = False
            LabelABWAuthorized.Visible = True
            My.Settings.Save()
        End If

        Try
            ' The serial number comes from the first WMI product record only. Only
            ' ManagementException becomes "N/A"; any other exception escapes Preferences_Load.
            Dim searchProcessor As New System.Management.ManagementObjectSearcher("root\CIMV2", "SELECT * FROM Win32_ComputerSystemProduct")

            For Each oItem As System.Management.ManagementObject In searchProcessor.Get
                TextBoxComputerSN.Text = Trim(oItem("IdentifyingNumber").ToString())
                Exit For
            Next oItem
        Catch ex As System.Management.ManagementException
            TextBoxComputerSN.Text = "N/A"
        End Try

        ' Only the exact string "New" selects the new form, so any other value, including empty,
        ' selects the old one.
        If My.Settings.AnalysisForm = "New" Then
            RadioButtonNew.Checked = True
        Else
            RadioButtonOld.Checked = True
        End If
    End Sub


    ''' <summary>
    ''' Each "Whatis" handler builds its help text in the shared msg field and shows it as an
    ''' information box, without changing any settings.
    ''' </summary>
    Private Sub WhatisCom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WhatisCom.Click
        msg = "To communicate with the seismograph you must be using a com port and a matching baud rate. The com port can be a physical com port on the computer system"
        msg &= " or it can be a virtual com port such as might be assigned by a USB to serial adapter. You can view your available physical and virtual com ports by"
        msg &= " opening the Device Manager and expanding the Ports (Com and LPT) item. The com port number entered here will be the physical or virtual com port used"
        msg &= " to communicate with the seismograph."

        MsgBox(msg, MsgBoxStyle.Information)
    End Sub

    Private Sub WhatisBaud_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WhatisBaud.Click
        msg = "To communicate with the seismograph you must be using a com port and a matching baud rate. The selected baud rate number must match the setting on the seismograph."
        msg &= " The seismograph's baud rate is the number next to the word BAUD in the applicable setup screen.  A baud rate of 9600 or 19200 can be expected to function reliably"
        msg &= " in most situations.  However, a lower baud rate may be better for large wave form or bar graph data files.  Because of the command latency, a baud rate of 38400 will"
        msg &= " generally not provide significantly lower downloading times than a baud rate of 19200."

        MsgBox(msg, MsgBoxStyle.Information)
    End Sub

    Private Sub WhatisTimeout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WhatisTimeout.Click
        msg = "The modem timeout setting specifies how long the program will wait for a modem connection.  The default value of 60 seconds should be sufficient in most cases."
        MsgBox(msg, MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' The latency help text says how long the program waits for a reply to a command.
    ''' </summary>
    Private Sub WhatisLatency_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        msg = "When a command is sent from the computer to the seismograph, there will be an amount of time required for the seismograph to send a response.  The latency"
        msg &= " values specifies the number of seconds the program will wait for a response to a command.  A value of 1 second is normally sufficient when the seismograph"
        msg &= " is directly connected to the computer.  A value of 2 seconds may be needed for some remote connections."
        MsgBox(msg, MsgBoxStyle.Information)
    End Sub


    Private Sub WhatisDTR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WhatisDTR.Click
        msg = "Cecking DTR (Data Terminal Ready) will prevent the seismograph from triggering when it is connected directly to the computer."
        MsgBox(msg, MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' The vector-sum help text covers showing the vector sum with each wave form record.
    ''' </summary>
    Private Sub WhatisShowVS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        msg = "If checked, the vector sum will automatically be displayed with the wave form record. It is suggested that this remain unchecked as the vector sum is rarely used and can be added as needed."
        MsgBox(msg, MsgBoxStyle.Information)
    End Sub

    Private Sub WhatisCalDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WhatisCalDate.Click
        msg = "If checked, the date the seismograph was last calibrated will be shown on reports."
        MsgBox(msg, MsgBoxStyle.Information)
    End Sub


    Private Sub WhatisPeaks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WhatisPeaks.Click
        msg = "If checked, the program will numerically integrate and differentiate each velocity wave form to determine peak displacement and acceleration values.  These"
        msg &= " values will be displayed on reports.  This will add significant time to the processing of each wave form record."
        MsgBox(msg, MsgBoxStyle.Information)
    End Sub


    ''' <summary>
    ''' Every radio button in the group is handled here, and the sender is matched by its Name
    ''' through late binding. This runs on both check and uncheck, so the shown colour is the stored
    ''' one for whichever button raised the event last.
    ''' </summary>
    Private Sub ShowColor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonBad.CheckedChanged, RadioButtonCal.CheckedChanged, RadioButtonNormal.CheckedChanged, RadioButtonVS.CheckedChanged, RadioButtonTransverse.CheckedChanged, RadioButtonVertical.CheckedChanged, RadioButtonRadial.CheckedChanged, RadioButtonAcoustic.CheckedChanged, RadioButtonBarVS.CheckedChanged, RadioButtonBarSeismic.CheckedChanged, RadioButtonBarAcoustic.CheckedChanged
        'called by clicking various color radio boxes
        Dim Sname As Object
        Sname = sender.Name


        If Sname = "RadioButtonAcoustic" Then
            ' The five wave form colours use the same 60 to 69 Process_Type test as
            ' ButtonColor_Click, so the colour shown is the one that a save would overwrite.
            PictureBoxColor.BackColor = IIf(Process_Type < 60 Or Process_Type > 69, My.Settings.ColorAcoustic, My.Settings.ColorAcoustic2)
        ElseIf Sname = "RadioButtonRadial" Then
            PictureBoxColor.BackColor = IIf(Process_Type < 60 Or Process_Type > 69, My.Settings.ColorRadial, My.Settings.ColorRadial2)
        ElseIf Sname = "RadioButtonVertical" Then
            PictureBoxColor.BackColor = IIf(Process_Type < 60 Or Process_Type > 69, My.Settings.ColorVertical, My.Settings.ColorVertical2)
        ElseIf Sname = "RadioButtonTransverse" Then
            PictureBoxColor.BackColor = IIf(Process_Type < 60 Or Process_Type > 69, My.Settings.ColorTransverse, My.Settings.ColorTransverse2)
        ElseIf Sname = "RadioButtonVS" Then
            PictureBoxColor.BackColor = IIf(Process_Type < 60 Or Process_Type > 69, My.Settings.ColorVS, My.Settings.ColorVS2)
        ElseIf Sname = "RadioButtonBarAcoustic" Then
            PictureBoxColor.BackColor = My.Settings.ColorBarAcoustic
        ElseIf Sname = "RadioButtonBarSeismic" Then
            PictureBoxColor.BackColor = My.Settings.ColorBarSeismic
        ElseIf Sname = "RadioButtonBarVS" Then
            PictureBoxColor.BackColor = My.Settings.ColorBarVS
        ElseIf Sname = "RadioButtonNormal" Then
            PictureBoxColor.BackColor = My.Settings.ColorNormal
        ElseIf Sname = "RadioButtonCal" Then
            PictureBoxColor.BackColor = My.Settings.ColorCalibration
        ElseIf Sname = "RadioButtonBad" Then
            PictureBoxColor.BackColor = My.Settings.ColorBad
        End If

        ' Setting the dialog to the shown colour makes the next ButtonColor_Click open on the
        ' stored value.
        ColorDialog1.Color = PictureBoxColor.BackColor



    End Sub

    ''' <summary>
    ''' The chosen colour is saved to the setting that matches whichever radio button is checked.
    ''' The wave form colours go to the first or second set by the same Process_Type test as
    ''' ShowColor.
    ''' </summary>
    Private Sub ButtonColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonColor.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PictureBoxColor.BackColor = ColorDialog1.Color
            If RadioButtonAcoustic.Checked Then
                ' The Or test means any value outside 60 to 69 writes the first set, and only 60
                ' to 69 inclusive writes the set ending in 2.
                If Process_Type < 60 Or Process_Type > 69 Then
                    My.Settings.ColorAcoustic = ColorDialog1.Color
                Else
                    My.Settings.ColorAcoustic2 = ColorDialog1.Color
                End If
            ElseIf RadioButtonRadial.Checked Then
                If Process_Type < 60 Or Process_Type > 69 Then
                    My.Settings.ColorRadial = ColorDialog1.Color
                Else
                    My.Settings.ColorRadial2 = ColorDialog1.Color
                End If
            ElseIf RadioButtonVertical.Checked Then
                If Process_Type < 60 Or Process_Type > 69 Then
                    My.Settings.ColorVertical = ColorDialog1.Color
                Else
                    My.Settings.ColorVertical2 = ColorDialog1.Color
                End If
            ElseIf RadioButtonTransverse.Checked Then
                If Process_Type < 60 Or Process_Type > 69 Then
                    My.Settings.ColorTransverse = ColorDialog1.Color
                Else
                    My.Settings.ColorTransverse2 = ColorDialog1.Color
                End If
            ElseIf RadioButtonVS.Checked Then
                If Process_Type < 60 Or Process_Type > 69 Then
                    My.Settings.ColorVS = ColorDialog1.Color
                Else
                    My.Settings.ColorVS2 = ColorDialog1.Color
                End If
            ElseIf RadioButtonBarAcoustic.Checked Then
                My.Settings.ColorBarAcoustic = ColorDialog1.Color
            ElseIf RadioButtonBarSeismic.Checked Then
                My.Settings.ColorBarSeismic = ColorDialog1.Color
            ElseIf RadioButtonBarVS.Checked Then
                My.Settings.ColorBarVS = ColorDialog1.Color
            ElseIf RadioButtonNormal.Checked Then
                'prevent color intentially colliding with other colors
                If ColorDialog1.Color = My.Settings.ColorBad Or ColorDialog1.Color = My.Settings.ColorCalibration Then
                    MsgBox("The same color cannot be used for Normal, Overwritten/Bad or Calibration records in the file review list.", MsgBoxStyle.Exclamation)
                    ColorDialog1.Color = My.Settings.ColorNormal
                Else
                    My.Settings.ColorNormal = ColorDialog1.Color
                End If

            ElseIf RadioButtonBad.Checked Then
                'prevent color intentially colliding with other colors
                If ColorDialog1.Color = My.Settings.ColorNormal Or ColorDialog1.Color = My.Settings.ColorCalibration Then
                    MsgBox("The same color cannot be used for Normal, Overwritten/Bad or Calibration records in the file review list.", MsgBoxStyle.Exclamation)
                    ColorDialog1.Color = My.Settings.ColorBad
                Else
                    My.Settings.ColorBad = ColorDialog1.Color
                End If
            ElseIf RadioButtonCal.Checked Then
                'prevent color intentially colliding with other colors
                If ColorDialog1.Color = My.Settings.ColorBad Or ColorDialog1.Color = My.Settings.ColorNormal Then
                    MsgBox("The same color cannot be used for Normal, Overwritten/Bad or Calibration records in the file review list.", MsgBoxStyle.Exclamation)
                    ColorDialog1.Color = My.Settings.ColorCalibration
                Else
                    My.Settings.ColorCalibration = ColorDialog1.Color
                End If
            End If

        End If

    End Sub

    Private Sub TextBoxModemString_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxModemString.TextChanged
        ' The setting is written on every keystroke, so it always matches the box with no separate
        ' save step.
        My.Settings.ModemString = TextBoxModemString.Text
    End Sub

    ''' <summary>
    ''' The handler is run both by selection changes and, deferred, by ItemCheck, and it rebuilds
    ''' the mask from all 16 check states.
    ''' </summary>
    Private Sub CheckedListBoxSummary_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedListBoxSummary.SelectedIndexChanged
        Dim i As Int32

        ' Starting from zero lets unchecked items drop out of the mask. If items 1 and 4 are
        ' checked, the sum is 2 + 16 = 18.
        My.Settings.SummaryOptionalData = 0
        For i = 0 To 15
            If CheckedListBoxSummary.GetItemCheckState(i) = CheckState.Checked Then
                My.Settings.SummaryOptionalData = My.Settings.SummaryOptionalData + 2 ^ i
            End If

        Next i
    End Sub

    ''' <summary>
    ''' The rebuild is posted to the form's message queue. It therefore runs after this event
    ''' returns, and it needs the form's window handle to exist.
    ''' </summary>
    Private Sub CheckedListBoxSummary_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles CheckedListBoxSummary.ItemCheck
        ' The new check state is applied only after this event, so the mask is rebuilt afterwards.
        Me.BeginInvoke(New EventHandler(AddressOf CheckedListBoxSummary_SelectedIndexChanged), sender, EventArgs.Empty)
    End Sub

End Class
