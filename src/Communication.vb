''' <summary>
''' Lists seismograph records from the shared Summary table in DataGridView1 and the saved files of
''' the download folder in DataGridViewRecords, and flags each instrument record whose number, date,
''' PPV and acoustic text match a saved row. Column 0 of DataGridView1 holds a 0/1 check that
''' clicks, Enter, SelectHighlighted and ClearSelections change, and the ribbon's download and clear
''' buttons follow whether a check was found. DownloadSelected and DownloadAll copy checked rows
''' into DownloadArray through GetSelectedRecords, wake the instrument and hand off to
''' DownloadStatus.DoDownload. GetPreviewRecord steps the instrument through go, activate,
''' maintenance mode, decimal mode, checksum and event fetch before showing PreviewRecord. A timer
''' writes a carriage return to the instrument stream as a heartbeat and is switched off during
''' preview and download exchanges. The methods share state through module-level values such as
''' Found, Status, Summary and OperatingMode.
''' </summary>
Public Class Communication
    Private I As Integer
    Private Response As MsgBoxResult
    Dim RecordArray(0, 6) As String 'will hold record information: 0 - row in grid where record is being written; 1- record file name; 2 - if being downloaded; 3 - file number on seismograph; 4 - record size; 5 - if downloaded succesfully
    ''' <summary>
    ''' Copied from the shared Counter on load, and LoadGrid runs from 0 to this value inclusive, so
    ''' it is the highest Summary row index and not a count.
    ''' </summary>
    Private RecordCount As Integer

    ''' <summary>
    ''' Runs each time the form gets focus, so the ribbon switches back to the simple command tab
    ''' that carries this form's commands.
    ''' </summary>
    Private Sub Communication_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Me.Cursor = Cursors.Default
        MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.SelectedTab = MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.Items("RadRibbonBarCommandTabSimple")
    End Sub

    ''' <summary>
    ''' Saves the checkbox state, closes the instrument form whose stream the heartbeat writes to,
    ''' hides the simple tab and returns to the communication tab; settings are saved last so the
    ''' checkbox change is kept.
    ''' </summary>
    Private Sub Communication_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        My.Settings.ShowRecordData = CheckBoxShowRecordData.Checked
        FindInstrument.Close()
        MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.Items("RadRibbonBarCommandTabSimple").Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.SelectedTab = MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.Items("RadRibbonBarCommandTabCommunication")
        My.Settings.Save()
    End Sub

    Private Sub Communication_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim I As Integer

        HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\SDAV10.chm"
        Timer1.Enabled = True 'enable heartbeat
        ' Publishes this form in a shared variable, and the download methods set it again before a
        ' download starts.
        GridContainerForm = Me
        RecordCount = Counter
        ToolStripType.Text = InstrumentType
        ' A UI culture name containing "de" selects German text; only the calibration label
        ' differs, and both branches build the same mode and serial number text.
        If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then
            ToolStripMode.Text = "Mode: " & OperatingMode
            ToolStripSN.Text = "Serial Number: " & SerialNumber
            ToolStripCalDate.Text = "Datum der letzten Kalibrierung: " & CalibrationDateSeis
        Else
            ToolStripMode.Text = "Mode: " & OperatingMode
            ToolStripSN.Text = "Serial Number: " & SerialNumber
            ToolStripCalDate.Text = "Last Calibration Date: " & CalibrationDateSeis
        End If
        ' Copies the instrument's calibration date into the shared value that later preview code
        ' reads.
        CalibrationDate = CalibrationDateSeis
        FileListBox1.Pattern = "*.dta;*.dtb;*.dte;*.dts;*.bar"
        FileListBox1.Path = My.Settings.DataPath
        TextBox1.Text = My.Settings.DataPath
        CheckBoxShowRecordData.Checked = My.Settings.ShowRecordData
        DataGridViewRecords.Rows.Clear()
        ' With record data shown, LoadFolderFiles fills every column and the grid sorts on the
        ' date column; otherwise only file names go into column 0 and the grid sorts on them.
        If FileListBox1.Items.Count > 0 And CheckBoxShowRecordData.Checked Then
            LoadFolderFiles(Me)
            DataGridViewRecords.Sort(DataGridViewRecords.Columns(2), System.ComponentModel.ListSortDirection.Descending)
            DataGridViewRecords.ClearSelection()
            ' Puts the current cell on the first row so that keyboard use, including Delete,
            ' starts from a known row.
            If DataGridViewRecords.RowCount > 0 Then DataGridViewRecords.CurrentCell = DataGridViewRecords.Item(0, 0)
        ElseIf FileListBox1.Items.Count > 0 And Not CheckBoxShowRecordData.Checked Then
            For I = 0 To FileListBox1.Items.Count - 1
                Me.DataGridViewRecords.Rows.Add(New Object() {FileListBox1.Items(I)})
            Next I
            DataGridViewRecords.Sort(DataGridViewRecords.Columns(0), System.ComponentModel.ListSortDirection.Descending)
            DataGridViewRecords.ClearSelection()
        Else
            DataGridViewRecords.Rows.Clear()
        End If

        ' Runs after DataGridViewRecords is filled, because LoadGrid compares each record against
        ' that grid's rows to set the saved flag.
        LoadGrid()
        ' The grid is rebuilt with every check at 0, so there is nothing to download or clear yet.
        MainForm.RRBDownloadSelected.Enabled = False
        MainForm.RRBClearSelections.Enabled = False

    End Sub

    ''' <summary>
    ''' Rebuilds DataGridView1 with one row per Summary index: check, record number, date and time,
    ''' time text, PPV, acoustic value and saved flag. The formatting must match the saved-file grid
    ''' exactly, because the saved flag is found by string equality.
    ''' </summary>
    Private Sub LoadGrid()
        Dim I As Integer
        Dim RecordN As String = ""
        Dim RecordDate As Date = #12:00:00 AM#
        Dim RecordTime As String = ""
        Dim PPV As String = ""
        Dim Acoustic As String = ""
        Dim SelectedValue As Integer = 0
        Dim MaxPPV As Single
        Dim FoundRow As DataGridViewRow
        DataGridView1.Rows.Clear()
        For I = 0 To RecordCount
            ' Pads the record number to three digits, so 7 becomes "007"; the padding also lets
            ' the sort tie-break order numbers correctly as text.
            RecordN = Format(CInt(Summary(I, 2)), "000")
            ' Takes year, month and day from Summary columns 5, 3 and 4 and hour and minute from
            ' columns 20 and 21; the formatted text is converted back to a Date on assignment, and
            ' seconds are always zero.
            RecordDate = Format(DateSerial(CInt(Summary(I, 5)), CInt(Summary(I, 3)), CInt(Summary(I, 4))), "short date") & " " & Format(TimeSerial(CInt(Summary(I, 20)), CInt(Summary(I, 21)), 0), "HH:mm")
            ' In Wave mode the time column shows only the start, and PPV is the largest of columns
            ' 12, 13 and 14, so 0.12, 0.30 and 0.05 give 0.30.
            If OperatingMode = "Wave" Then
                RecordTime = Format(RecordDate, "HH:mm")
                MaxPPV = Math.Max(CSng(Summary(I, 12)), CSng(Summary(I, 13)))
                MaxPPV = Math.Max(MaxPPV, CSng(Summary(I, 14)))
                If My.Settings.Units = Unit.English Then
                    PPV = Format(MaxPPV, My.Settings.UnitsFormat)
                Else
                    ' Metric display multiplies by 25.4, so 0.30 becomes 7.62 before the format
                    ' from settings is applied.
                    PPV = Format(25.4 * MaxPPV, My.Settings.UnitsFormat)
                End If
            Else
                ' Outside Wave mode the time column is a range from the start (columns 20 and 21)
                ' to the end (columns 18 and 19), and PPV comes from column 12 alone.
                RecordTime = Format(TimeSerial(CInt(Summary(I, 20)), CInt(Summary(I, 21)), 0), "HH:mm") & " - " & Format(TimeSerial(CInt(Summary(I, 18)), CInt(Summary(I, 19)), 0), "HH:mm")
                If My.Settings.Units = Unit.English Then
                    PPV = Format(CDbl(Summary(I, 12)), My.Settings.UnitsFormat)       'PPV
                Else
                    PPV = Format(25.4 * CDbl(Summary(I, 12)), My.Settings.UnitsFormat)
                End If
            End If

            ' Only positive readings are converted, since the logarithm below has no value at
            ' zero; anything else shows "0".
            If CDbl(Summary(I, 11)) > 0 Then

                If My.Settings.AirUnits = 0 Then  'Metric
                    ' Converts to decibels against the 0.0000002 reference: 0.0002 divided by
                    ' 0.0000002 is 1000, log10 gives 3, and 20 times that shows "60".
                    Acoustic = Format(20 * Math.Log10(CDbl(Summary(I, 11)) / 0.0000002), "0")
                ElseIf My.Settings.AirUnits = 1 Then 'BritishLinear
                    Acoustic = Format(CDbl(Summary(I, 11)), "0.00")
                ElseIf My.Settings.AirUnits = 2 Then 'BritishMetric
                    ' Scales by 0.0145, so 2 shows "0.0290"; setting 3 instead multiplies by 100,
                    ' so 0.5 shows "50".
                    Acoustic = Format(CDbl(Summary(I, 11)) * 0.0145, "0.0000")
                ElseIf My.Settings.AirUnits = 3 Then
                    Acoustic = Format(100 * CDbl(Summary(I, 11)), "0")
                End If
            Else
                Acoustic = "0"
            End If

            ' The saved flag becomes 1 only when record number, date, PPV text and acoustic text
            ' all equal columns 1, 2, 4 and 5 of a row in the saved-file grid.
            SelectedValue = 0
            For Each FoundRow In DataGridViewRecords.Rows
                If RecordN = FoundRow.Cells(1).Value And RecordDate = FoundRow.Cells(2).Value And PPV = FoundRow.Cells(4).Value And Acoustic = FoundRow.Cells(5).Value Then
                    SelectedValue = 1
                    Exit For
                End If
            Next FoundRow

            Me.DataGridView1.Rows.Add(New [Object]() {0, RecordN, RecordDate, RecordTime, PPV, Acoustic, SelectedValue})

        Next I
        ' Sorts newest first through DataGridView1_SortCompare, which compares real dates rather
        ' than strings.
        Me.DataGridView1.Sort(Me.DataGridView1.Columns(2), System.ComponentModel.ListSortDirection.Descending)
        Me.DataGridView1.ClearSelection()
        Me.DataGridView1.Focus()
    End Sub

    ''' <summary>
    ''' Writes one carriage return byte through PortForm's serial port.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ReDim SendData(0)
        SendData(0) = 13
        PortForm.SerialPort1.Write(SendData, 0, 1)
    End Sub

    ''' <summary>
    ''' Lets the user pick a download folder. The setting always gets a trailing backslash, the file
    ''' list then reloads, and LoadGrid runs in every branch to recompute saved flags against the
    ''' new folder.
    ''' </summary>
    Private Sub ButtonBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBrowse.Click
        Dim I As Integer

        Me.FolderBrowserDialog1.SelectedPath = Me.TextBox1.Text
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TextBox1.Text = FolderBrowserDialog1.SelectedPath
            If Microsoft.VisualBasic.Right(TextBox1.Text, 1) = "\" Then
                My.Settings.DataPath = TextBox1.Text
            Else
                My.Settings.DataPath = TextBox1.Text & "\"
            End If
            FileListBox1.Path = TextBox1.Text
            FileListBox1.Refresh()
            DataGridViewRecords.Rows.Clear()
            If FileListBox1.Items.Count > 0 And CheckBoxShowRecordData.Checked Then
                LoadFolderFiles(Me)
                DataGridViewRecords.Sort(DataGridViewRecords.Columns(2), System.ComponentModel.ListSortDirection.Descending)
                DataGridViewRecords.ClearSelection()
                If DataGridViewRecords.RowCount > 0 Then DataGridViewRecords.CurrentCell = DataGridViewRecords.Item(0, 0)
                LoadGrid()
            ElseIf FileListBox1.Items.Count > 0 And Not CheckBoxShowRecordData.Checked Then
                For I = 0 To FileListBox1.Items.Count - 1
                    Me.DataGridViewRecords.Rows.Add(New Object() {FileListBox1.Items(I)})
                Next I
                DataGridViewRecords.Sort(DataGridViewRecords.Columns(0), System.ComponentModel.ListSortDirection.Descending)
                DataGridViewRecords.ClearSelection()
                LoadGrid()
            Else
                LoadGrid()
            End If
        End If
        DataGridView1.Focus()
    End Sub

    ''' <summary>
    ''' Clicking the check cell flips the current row between 0 and 1 (1 - 0 = 1, 1 - 1 = 0), then
    ''' scans all rows so the ribbon buttons stay enabled only while at least one row is checked.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        Dim FoundRow As DataGridViewRow
        If e.ColumnIndex = 0 Then
            DataGridView1.CurrentRow.Cells(0).Value = 1 - DataGridView1.CurrentRow.Cells(0).Value
            Found = False
            For Each FoundRow In DataGridView1.Rows
                If FoundRow.Cells(0).Value = 1 Then
                    Found = True
                    Exit For
                End If
            Next FoundRow
            If Found Then
                MainForm.RRBDownloadSelected.Enabled = True
                MainForm.RRBClearSelections.Enabled = True
            Else
                MainForm.RRBDownloadSelected.Enabled = False
                MainForm.RRBClearSelections.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unchecks every row; with nothing checked, both ribbon buttons are disabled.
    ''' </summary>
    Public Sub ClearSelections()
        Dim FoundRow As DataGridViewRow
        For Each FoundRow In DataGridView1.Rows
            FoundRow.Cells(0).Value = 0
        Next
        MainForm.RRBDownloadSelected.Enabled = False
        MainForm.RRBClearSelections.Enabled = False
        DataGridView1.Focus()
    End Sub

    ''' <summary>
    ''' Checks every highlighted row without unchecking others, and enables the buttons only if at
    ''' least one row was highlighted.
    ''' </summary>
    Public Sub SelectHighlighted()
        Dim FoundRow As DataGridViewRow
        Found = False
        For Each FoundRow In DataGridView1.SelectedRows
            FoundRow.Cells(0).Value = 1
            Found = True
        Next
        If Found Then
            MainForm.RRBDownloadSelected.Enabled = True
            MainForm.RRBClearSelections.Enabled = True
        Else
            MainForm.RRBDownloadSelected.Enabled = False
            MainForm.RRBClearSelections.Enabled = False
        End If
        DataGridView1.Focus()
    End Sub

    ''' <summary>
    ''' Fetches the current row's record from the instrument and shows it in PreviewRecord. Every
    ''' early exit closes the progress dialog and restores the cursor, and most also send GetGo and
    ''' restart the heartbeat.
    ''' </summary>
    Public Sub GetPreviewRecord()
        Dim FileNames As String
        ' The heartbeat writes to the same instrument stream, so it is stopped before the command
        ' exchange starts.
        Timer1.Enabled = False
        Status = ""
        If DataGridView1.SelectedRows.Count = 0 Then
            If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then
                MsgBox("Markieren Sie einen Eintrag, um es für eine Überprüfung..", vbInformation)
            Else
                MsgBox("Highlight a record to select it for review.", vbInformation)
            End If
            Timer1.Enabled = True
        Else
            ' Clears any waveform left over from an earlier preview.
            Wave = Nothing
            With ProgressDialog
                If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then
                    .Label1.Text = "Erste Daten für Vorschau - Bitte warten"
                Else
                    .Label1.Text = "Getting Record for Preview - Please Wait"
                End If
                .ProgressBar1.Style = ProgressBarStyle.Marquee
                .TopMost = True
                .Show(Me)
            End With
            MainForm.Cursor = Cursors.WaitCursor

            ' ActivateSeismograph reports through the shared Found flag; if the instrument does
            ' not answer, the preview stops here.
            GetGo(FindInstrument.Stream)
            ActivateSeismograph(0, FindInstrument.Stream)
            If Not Found Then
                ProgressDialog.Close()
                MainForm.Cursor = Cursors.Default
                Timer1.Enabled = True
                Exit Sub
            End If

            ' Entering maintenance mode also reports through Found; on failure a GetGo is sent
            ' before leaving.
            GetGo(FindInstrument.Stream)
            GetMaintenanceMode(FindInstrument.Stream)
            MainForm.Cursor = Cursors.WaitCursor
            If Not Found Then
                ProgressDialog.Close()
                If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then
                    MsgBox("Der Versuch, geben Sie Download-Modus fehlgeschlagen.", vbExclamation)
                Else
                    MsgBox("The attempt to enter download mode failed.", vbExclamation)
                End If
                GetGo(FindInstrument.Stream)
                MainForm.Cursor = Cursors.Default
                Timer1.Enabled = True
                Exit Sub
            End If

            'We are in Maintenance Mode, now we need to change to Decimal Mode
            GetDecimalMode(FindInstrument.Stream)
            If Not Found Then
                If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then
                    MsgBox("Der Versuch, geben Sie Download-Modus fehlgeschlagen.", vbExclamation)
                Else
                    MsgBox("The attempt to enter download mode failed.", vbExclamation)
                End If
                ProgressDialog.Close()
                GetGo(FindInstrument.Stream)
                MainForm.Cursor = Cursors.Default
                Timer1.Enabled = True
                Exit Sub
            End If

            ' The record name is read from column 1 of the current row, not from the highlighted
            ' selection that was checked above.
            FileNames = DataGridView1.CurrentRow.Cells(1).Value
            ' A CheckSum of 0 means the record could not be verified; the user may still go on.
            GetChecksum(FileNames, FindInstrument.Stream)
            MainForm.Cursor = Cursors.WaitCursor
            If CheckSum = 0 Then
                If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then
                    msg = "Konnte nicht überprüft werden Rekord-Prüfsumme. Die Aufnahme kann im Speicher überschrieben. Möchten Sie fortfahren, um zu versuchen die Vorschau?"
                Else
                    msg = "Could not verify record checksum. The record may be overwritten in memory. Do you want to continue to attempt the preview?"
                End If
                If MsgBox(msg, vbInformation + vbYesNo) = MsgBoxResult.No Then
                    ProgressDialog.Close()
                    GetGo(FindInstrument.Stream)
                    MainForm.Cursor = Cursors.Default
                    Timer1.Enabled = True
                    Exit Sub
                End If
            End If

            ' The event is fetched and previewed only when NeedMaintenanceMode is set; otherwise
            ' the method goes straight to restoring the cursor and heartbeat.
            If NeedMaintenanceMode Then
                ' Clears the shared receive buffer so GetEvent starts with no data left from
                ' earlier exchanges.
                Buffer = ""
                GetEvent(FileNames, FindInstrument.Stream)
                MainForm.Cursor = Cursors.WaitCursor
                If Status = "OVERWRITTEN" Or Status = "Data Overwritten" Then
                    If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then
                        MsgBox("Dieser Rekord wurde im Speicher überschrieben. Der Eintrag kann nicht angezeigt werden.", vbExclamation)
                    Else
                        MsgBox("This record has been overwritten in memory.  The record cannot be displayed.", vbExclamation)
                    End If
                End If
                If Status = "Conflict" Then
                    'The summary data and record data are in conflict.  Should never happen, but if it does,
                    'display the record data, but make the user aware of the issue.  Could be that the record overwrote
                    'and them resolved itself.
                    If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then
                        MsgBox("Die Zusammenfassung der Daten und die Daten sind in einem Konflikt. Der Satz ist möglicherweise beschädigt.", vbExclamation)
                    Else
                        MsgBox("The summary data and record data are in conflict.  The record may be corrupted.", vbExclamation)
                    End If
                End If
                ' The instrument is activated again after the fetch; if that fails, this form
                ' closes instead of restarting the heartbeat.
                ActivateSeismograph(0, FindInstrument.Stream)
                MainForm.Cursor = Cursors.WaitCursor
                If Not Found Then
                    ProgressDialog.Close()
                    Close()
                    MainForm.Cursor = Cursors.Default
                    Exit Sub
                End If
                ProgressDialog.Close()
                GetGo(FindInstrument.Stream)
                ' The preview opens only when GetEvent left Status as "OK". The print routine
                ' draws the record as a bar graph or a waveform by the name in its list.
                If Status = "OK" Then
                    CalibrationDate = CalibrationDateSeis
                    PrintSelectedRecords = {If(OperatingMode = "Wave", "temp.dtb", "temp.bar")}
                    PreviewRecord.ShowDialog()
                End If
            End If
            MainForm.Cursor = Cursors.Default
            DataGridView1.Focus()
            Timer1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Downloads the checked rows into the download folder after making sure a folder is set,
    ''' something is checked, and the user agrees to overwrite records already saved.
    ''' </summary>
    Public Sub DownloadSelected()
        Dim NeedsDownload As Boolean
        Dim NotFoundRow As DataGridViewRow
        Dim FoundRow As DataGridViewRow
        If TextBox1.TextLength = 0 Then
            MsgBox("There is no download folder.  Please click Browse and select or create a download folder.", vbInformation)
            Exit Sub
        End If

        ' Stores the folder with a trailing backslash, so "Records" becomes "Records\".
        My.Settings.DataPath = TextBox1.Text
        If Microsoft.VisualBasic.Right(My.Settings.DataPath, 1) <> "\" Then My.Settings.DataPath = My.Settings.DataPath & "\"
        FileListBox1.Path = TextBox1.Text
        ' Starts True and turns False as soon as any checked row is seen, so True afterward means
        ' nothing is checked. Each checked row that is already saved asks again, and any No
        ' cancels the whole download.
        NeedsDownload = True
        For Each FoundRow In DataGridView1.Rows
            If FoundRow.Cells(0).Value = 1 And FoundRow.Cells(6).Value = 1 Then
                NeedsDownload = False
                If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then
                    msg = "Sie haben Datensätze zum Download, die bereits in der Download-Ordner. Wenn Sie weiterhin diese Datensätze werden überschrieben, wenn die generierten Dateinamen und die gespeicherte Datei-Namen sind die gleichen. Möchten Sie fortfahren?"
                Else
                    msg = "You have selected records for download that are already in the Download Folder. If you continue these records will be overwritten if the generated file name and the saved file name are the same. Do you want to continue?"
                End If
                If MsgBox(msg, vbInformation + vbYesNo) = MsgBoxResult.No Then
                    Exit Sub
                End If
            ElseIf FoundRow.Cells(0).Value = 1 Then
                NeedsDownload = False
            End If
        Next
        If NeedsDownload Then
            If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then
                MsgBox("Es werden keine Datensätze ausgewählt zum Download zur Verfügung.", vbInformation)
            Else
                MsgBox("No records are selected for downloading.", vbInformation)
            End If
            Exit Sub
        End If

        ' Fills DownloadArray and NumberSelected; NumberSelected then sets the progress bar
        ' maximum.
        GetSelectedRecords()

        'Show the Status Dialog here
        With DownloadStatus
            If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then
                .Label1.Text = "Vorbereitung zum Download"
            Else
                .Label1.Text = "Preparing for Download"
            End If
            .ProgressBar1.Minimum = 0
            .ProgressBar1.Maximum = NumberSelected
            .ProgressBar1.Value = 0
            .Show(Me)
        End With
        Timer1.Enabled = False
        GridContainerForm = Me

        ' A port number above 255 selects TCP; smaller numbers do not.
        If ModemPort > 255 Then
            UseTCP = True
        Else
            UseTCP = False
        End If

        ' Wakes the instrument; if it does not answer, the form closes.
        ActivateSeismograph(0, FindInstrument.Stream)
        If Not Found Then
            DownloadStatus.Close()
            If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then
                MsgBox("Der Seismograph nicht antworten. Die Mitteilung wird die Datei geschlossen werden muss.", MsgBoxStyle.OkOnly)
            Else
                MsgBox("The seismograph did not respond.  The Communication form will need to close.", MsgBoxStyle.OkOnly)
            End If
            Me.Cursor = Cursors.Default
            Me.Close()
        Else
            ' Points the shared stream owner at the instrument form so DoDownload uses its stream.
            streamform = FindInstrument
            DownloadStatus.DoDownload()

            ' After DoDownload returns, every checked row is flagged as saved in column 6; the
            ' checks themselves stay set.
            For Each FoundRow In DataGridView1.Rows
                If FoundRow.Cells(0).Value = 1 Then FoundRow.Cells(6).Value = 1
            Next FoundRow
            DataGridView1.Focus()
            Timer1.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Same flow as DownloadSelected, but it first checks every row. Because of that, the condition
    ''' below depends only on the saved flag, and each saved row asks for confirmation.
    ''' </summary>
    Public Sub DownloadAll()
        Dim ModifiedRow As DataGridViewRow
        If TextBox1.TextLength = 0 Then
            MsgBox("There is no download folder.  Please click Browse and select or create a download folder.", vbInformation)
            Exit Sub
        End If

        My.Settings.DataPath = TextBox1.Text
        If Microsoft.VisualBasic.Right(My.Settings.DataPath, 1) <> "\" Then My.Settings.DataPath = My.Settings.DataPath & "\"
        FileListBox1.Path = TextBox1.Text

        For Each ModifiedRow In DataGridView1.Rows
            ModifiedRow.Cells(0).Value = 1
            If ModifiedRow.Cells(0).Value = 1 And ModifiedRow.Cells(6).Value = 1 Then
                If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then
                    msg = "Sie haben Datensätze zum Download, die bereits in der Download-Ordner. Wenn Sie weiterhin diese Datensätze werden überschrieben, wenn die generierten Dateinamen und die gespeicherte Datei-Namen sind die gleichen. Möchten Sie fortfahren?"
                Else
                    msg = "You have selected records for download that are already in the Download Folder. If you continue these records will be overwritten if the generated file name and the saved file name are the same. Do you want to continue?"
                End If
                If MsgBox(msg, vbInformation + vbYesNo) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
        Next

        GetSelectedRecords()

        'Show the Status Dialog here
        With DownloadStatus
            If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then
                .Label1.Text = "Vorbereitung zum Download"
            Else
                .Label1.Text = "Preparing for Download"
            End If
            .ProgressBar1.Minimum = 0
            .ProgressBar1.Maximum = NumberSelected
            .ProgressBar1.Value = 0
            .Show(Me)
            .TopMost = True
        End With
        Timer1.Enabled = False
        GridContainerForm = Me

        If ModemPort > 255 Then
            UseTCP = True
        Else
            UseTCP = False
        End If

        ActivateSeismograph(0, FindInstrument.Stream)
        If Not Found Then
            DownloadStatus.Close()
            If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then
                MsgBox("Der Seismograph nicht antworten. Die Mitteilung wird die Datei geschlossen werden muss.", MsgBoxStyle.OkOnly)
            Else
                MsgBox("The seismograph did not respond.  The Communication form will need to close.", MsgBoxStyle.OkOnly)
            End If
            Me.Close()
        Else
            streamform = FindInstrument
            DownloadStatus.DoDownload()
            ' Marks every row as saved after the download returns.
            For Each ModifiedRow In DataGridView1.Rows
                ModifiedRow.Cells(6).Value = 1
            Next ModifiedRow
            DataGridView1.Focus()
            Timer1.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Enter with no modifier keys toggles the current row's check exactly as a click does and
    ''' updates the ribbon buttons the same way.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        Dim FoundRow As DataGridViewRow
        If e.KeyData = Keys.Enter Then
            DataGridView1.CurrentRow.Cells(0).Value = 1 - DataGridView1.CurrentRow.Cells(0).Value
            Found = False
            For Each FoundRow In DataGridView1.Rows
                If FoundRow.Cells(0).Value = 1 Then
                    Found = True
                    Exit For
                End If
            Next FoundRow
            If Found Then
                MainForm.RRBDownloadSelected.Enabled = True
                MainForm.RRBClearSelections.Enabled = True
            Else
                MainForm.RRBDownloadSelected.Enabled = False
                MainForm.RRBClearSelections.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Two passes over the rows: the first counts checked rows, the second copies record number and
    ''' date into DownloadArray in display order. With 3 checked rows the array is sized (2, 1) and
    ''' Counter moves -1, 0, 1, 2.
    ''' </summary>
    Public Sub GetSelectedRecords()
        ' This local hides the shared Counter read at load, so that shared value is not changed
        ' here.
        Dim Counter As Integer
        Dim FoundRow As DataGridViewRow
        NumberSelected = 0
        For Each FoundRow In DataGridView1.Rows
            If FoundRow.Cells(0).Value = 1 Then NumberSelected = NumberSelected + 1
        Next FoundRow
        ReDim DownloadArray(NumberSelected - 1, 1) 'changed 2009.08.24
        Counter = -1
        For Each FoundRow In DataGridView1.Rows
            If FoundRow.Cells(0).Value = 1 Then
                Counter = Counter + 1
                DownloadArray(Counter, 0) = FoundRow.Cells(1).Value
                DownloadArray(Counter, 1) = FoundRow.Cells(2).Value
            End If
        Next FoundRow
    End Sub

    ''' <summary>
    ''' Closes this form and then the instrument form; the FormClosed handler also closes the
    ''' instrument form.
    ''' </summary>
    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
        FindInstrument.Close()
    End Sub

    ''' <summary>
    ''' Delete removes the chosen saved records through DeleteRecords, and LoadGrid then recomputes
    ''' the saved flags against what is left.
    ''' </summary>
    Private Sub DataGridViewRecords_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewRecords.KeyDown
        If e.KeyCode = Keys.Delete Then
            DeleteRecords(Me)
            LoadGrid()
        End If
    End Sub

    ''' <summary>
    ''' Opens the help file at a fixed topic id.
    ''' </summary>
    Private Sub PictureBoxHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Help.ShowHelp(Me, "SDAV10.chm", HelpNavigator.TopicId, "205")
    End Sub

    ''' <summary>
    ''' Sends a single carriage return (13) as a heartbeat; UBound of 0 plus 1 writes exactly one
    ''' byte. On Error Resume Next keeps a failed write or flush from raising an error out of the
    ''' tick.
    ''' </summary>
    Private Sub Timer1_Tick1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error Resume Next
        ReDim SendData(0)
        SendData(0) = 13
        FindInstrument.Stream.Write(SendData, 0, UBound(SendData) + 1)
        FindInstrument.Stream.Flush()
    End Sub

    'This procedure handles sorting, so that sorting is done based on the saved DateTime value
    'and not the string value

    Private Sub DataGridView1_SortCompare(ByVal sender As Object, ByVal _
    e As System.Windows.Forms.DataGridViewSortCompareEventArgs) _
    Handles DataGridView1.SortCompare

        ' Compares the two cells as dates. On a tie in any column but ColRecord, the record number
        ' strings in column 1 break it, so "004" sorts before "012" thanks to the zero padding.
        ' Handled = True makes the grid use this result instead of its default comparison.
        e.SortResult = System.DateTime.Compare(CDate(e.CellValue1), CDate(e.CellValue2))
        If e.SortResult = 0 AndAlso Not e.Column.Name = "ColRecord" Then
            e.SortResult = String.Compare _
                (DataGridView1.Rows(e.RowIndex1).Cells(1).Value, _
                DataGridView1.Rows(e.RowIndex2).Cells(1).Value)
        End If
        e.Handled = True
    End Sub

    Private Sub DataGridViewRecords_SortCompare(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles DataGridViewRecords.SortCompare
        ' Same date-first comparison for the saved-file grid, with the same column 1 tie-break.
        e.SortResult = System.DateTime.Compare(CDate(e.CellValue1), CDate(e.CellValue2))
        If e.SortResult = 0 AndAlso Not e.Column.Name = "ColRecord" Then
            e.SortResult = String.Compare _
                (DataGridViewRecords.Rows(e.RowIndex1).Cells(1).Value, _
                DataGridViewRecords.Rows(e.RowIndex2).Cells(1).Value)
        End If
        e.Handled = True
    End Sub
End Class
