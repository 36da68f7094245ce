' Reviewing, finding, reporting and sharing records, each run from MainForm's ribbon on a
' folder holding copies of the sample records (stubs/Seismograph/records: three .dtb, two .bar).
' Expected values are worked out from the records' bytes, e.g. record 001: radial
' count 25 -> 0.25 in/s at 10.0 Hz, air count 10 -> 0.2 mb = 20·log10(0.2/2e-7) = 120 dB.
Public Class ReviewTests
    Implements IDisposable

    Private ReadOnly Main As MainForm = Global.Seismograph_Data_Analysis.My.MyProject.Forms.MainForm
    Private ReadOnly Settings As Global.Seismograph_Data_Analysis.My.MySettings = Global.Seismograph_Data_Analysis.My.MySettings.Default
    Private ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "reviewtests" & Guid.NewGuid().ToString("N").Substring(0, 8)) & "/"
    Private ReadOnly StartFolder As String = Environment.CurrentDirectory
    ' The settings the tests change, put back afterwards since the settings are saved.
    Private ReadOnly Saved As Dictionary(Of String, Object) = {"DataPath", "LastUsedHeading", "SummaryOptionalData", "SummaryLandscape", "SelectedCurve", "LoadGraphics", "SearchBar", "SearchWave"}.ToDictionary(Function(n) n, Function(n) Settings(n))
    Private Const Wave1 = "1234202406031435001.dtb", Wave2 = "1234202406040912002.dtb", Wave3 = "1234202406051648003.dtb"
    Private Const Bar1 = "1234202406100800001.bar", Bar2 = "1234202406110730002.bar"

    Public Sub New()
        Dim records = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(ReviewTests).Assembly.Location), "../../../../../stubs/Seismograph/records")
        IO.Directory.CreateDirectory(Folder)
        For Each f In IO.Directory.GetFiles(records, "*.*", IO.SearchOption.AllDirectories)
            IO.File.Copy(f, Folder & IO.Path.GetFileName(f))
        Next
        ' Headings.xml and VFCurves.xml are read from the working folder.
        Environment.CurrentDirectory = Folder
        Settings.DataPath = Folder
        Settings.LastUsedHeading = ""
        Main.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot Main).ToList()
            f.Close()
        Next
        Ui.Pump(100)
        For Each setting In Saved
            Settings(setting.Key) = setting.Value
        Next
        Settings.Save()
        Environment.CurrentDirectory = StartFolder
        IO.Directory.Delete(Folder, True)
    End Sub

    ''' <summary>Opens Review Records; waits until the grid holds every record of the folder.</summary>
    Private Function OpenReview() As ReviewRecords
        Main.RRBReview.PerformClick()
        Dim review = Global.Seismograph_Data_Analysis.My.MyProject.Forms.ReviewRecords
        Dim until = Date.Now.AddSeconds(10)
        Do
            Ui.Pump(100)
        Loop Until review.Enabled AndAlso review.DataGridView1.Rows.Count > 0 AndAlso review.DataGridView1.Rows.Count = review.FileListBox1.Items.Count OrElse Date.Now > until
        Return review
    End Function

    Private Shared Function Row(review As ReviewRecords, name As String) As DataGridViewRow
        Return review.DataGridView1.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(1).Value) = name)
    End Function

    ''' <summary>Ticks exactly the named records as a user can: highlights them, Select Highlighted.</summary>
    Private Sub Tick(review As ReviewRecords, ParamArray names() As String)
        Main.RRBClearAll.PerformClick()
        review.DataGridView1.ClearSelection()
        For Each name In names
            Row(review, name).Selected = True
        Next
        Main.RRBSelectHighlighted.PerformClick()
    End Sub

    Private Shared Function Texts(r As DataGridViewRow) As String()
        Return r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) If(TypeOf c.Value Is Date, Format(c.Value, "yyyy-MM-dd HH:mm"), CStr(If(TypeOf c.Value Is Image, "image", c.Value)))).ToArray()
    End Function

    ''' <summary>
    ''' Answers a folder browser with target as the folder, a file dialog with target as the file, and
    ''' accepts any other dialog.
    ''' </summary>
    Private Shared Function Choose(target As String) As Func(Of Form, Boolean)
        Return Function(f)
                   If Not FirstAnswer(f) Then Return True
                   ' Mono's file dialog lists the folder on a thread that fails if the dialog is
                   ' closed before it is done, so a file dialog is given half a second.
                   Dim later As New Timer With {.Interval = 1}
                   For Each c As Control In f.Controls
                       If c.GetType().Name = "FolderBrowserTreeView" Then
                           CType(c.GetType().GetField("parentDialog", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(c), FolderBrowserDialog).SelectedPath = target
                       ElseIf c.GetType() Is GetType(ComboBox) AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then
                           c.Text = target
                           later.Interval = 500
                       End If
                   Next
                   AddHandler later.Tick, Sub()
                                              later.Dispose()
                                              If f.AcceptButton IsNot Nothing Then f.AcceptButton.PerformClick() Else f.DialogResult = DialogResult.OK
                                          End Sub
                   later.Start()
                   Return True
               End Function
    End Function

    ''' <summary>Answers the dialog of type T by running work on it after it has opened.</summary>
    Private Shared Function Answer(Of T As Form)(work As Action(Of T), Optional others As Func(Of Form, Boolean) = Nothing) As Func(Of Form, Boolean)
        Return Function(f)
                   If TypeOf f IsNot T Then Return others IsNot Nothing AndAlso others(f)
                   If FirstAnswer(f) Then f.BeginInvoke(Sub() work(CType(f, T)))
                   Return True
               End Function
    End Function

    ''' <summary>
    ''' True the first time a showing of f is answered; f is marked until it closes, since a dialog
    ''' form is kept for its next showing.
    ''' </summary>
    Private Shared Function FirstAnswer(f As Form) As Boolean
        If f.Tag Is "answered" Then Return False
        f.Tag = "answered"
        Dim unmark As FormClosedEventHandler = Nothing
        unmark = Sub()
                     f.Tag = Nothing
                     RemoveHandler f.FormClosed, unmark
                 End Sub
        AddHandler f.FormClosed, unmark
        Return True
    End Function

    Private Shared Function ServerFolder(variable As String, fallback As String) As String
        Return If(Environment.GetEnvironmentVariable(variable), fallback)
    End Function

    ''' <summary>Runs work and returns the PDF files the PDF printer queue wrote meanwhile.</summary>
    Private Shared Function Printed(work As Action) As String()
        Dim prints = ServerFolder("PRINT_DIR", "/tmp/sda-run/prints")
        Dim before = IO.Directory.GetFiles(prints)
        work()
        Dim until = Date.Now.AddSeconds(15)
        Do
            Ui.Pump(200)
        Loop Until IO.Directory.GetFiles(prints).Length > before.Length OrElse Date.Now > until
        ' A second file would come from a print the preview should not have made.
        Ui.Pump(1000)
        Return IO.Directory.GetFiles(prints).Except(before).ToArray()
    End Function

    Private Shared Function Pages(pdf As String) As Integer
        Return Text.RegularExpressions.Regex.Matches(IO.File.ReadAllText(pdf, Text.Encoding.GetEncoding(28591)), "/Type\s*/Page[^s]").Count
    End Function

    <Fact>
    Public Sub R1_ReviewListsTheRecordsWithSummaryColumnsAndNotes()
        IO.File.Copy(Folder & Wave2, Folder & "1234202406041000004.dtb")
        IO.File.AppendAllText(Folder & "1234202406041000004.dtb", "OVERWRITTEN")
        Dim review = OpenReview()

        Dim rows = review.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(AddressOf Texts).ToList()
        Assert.Equal({Wave1, Wave2, "1234202406041000004.dtb", Wave3, Bar1, Bar2}, rows.Select(Function(r) r(1)))
        Assert.Equal({"0", Wave1, "001", "2024-06-03 14:35", "14:35", "0.30", "120", "0.25", "0.30", "0.20", ""}, rows(0).Take(11))
        Assert.Equal({"0", Bar1, "001", "2024-06-10 08:00", "08:00 - 08:30", "0.40", "124", "", "", "", ""}, rows(4).Take(11))
        Assert.Equal("Summary Data Only", rows(2)(10))
        Assert.Equal("Records Shown: 6", review.StatusStrip1.Items(0).Text)
        review.DataGridView1.CurrentCell = review.DataGridView1.Rows(2).Cells(1)
        Assert.StartsWith("Summary Data Only means that there is no record data", review.TextBoxNotes.Text)

        ' View toggles: thumbnails add a picture per record, the graphics window goes away.
        Main.RRBThumbnails.IsChecked = True
        Ui.Pump(300)
        Assert.True(review.DataGridView1.Columns(11).Visible)
        Assert.IsAssignableFrom(Of Image)(Row(review, Wave1).Cells(11).Value)
        Main.RRBThumbnails.IsChecked = False
        Main.RRBGraphicsWindow.IsChecked = False
        Assert.False(review.PictureBoxReview.Visible)
        Main.RRBGraphicsWindow.IsChecked = True
        Assert.True(review.PictureBoxReview.Visible)
    End Sub

    ' A sensor channel left unused in one load (multiplier 0, column hidden) is shown again once
    ' Advanced.XML uses it and the records are loaded anew.
    <Fact>
    Public Sub R1_ChannelHiddenInOneLoadIsShownWhenALaterLoadUsesIt()
        Dim sensors As New AdvancedDataSet
        Dim sensor = sensors.Tables("Records").NewRow()
        sensor("SN") = 1234
        For c = 1 To 4
            sensor("UseChannel" & c) = c <> 2
            sensor("Name" & c) = "Sensor " & c
            sensor("Range" & c) = 10
            sensor("Units" & c) = "psi"
        Next
        sensors.Tables("Records").Rows.Add(sensor)
        sensors.WriteXml(Folder & "Advanced.XML")
        Try
            Dim review = OpenReview()
            Assert.False(review.DataGridView1.Columns(7).Visible)
            sensor("UseChannel2") = True
            sensors.WriteXml(Folder & "Advanced.XML")
            ' Thumbnails on loads the records again.
            Main.RRBThumbnails.IsChecked = True
            Ui.Pump(300)
            Main.RRBThumbnails.IsChecked = False
            Assert.True(review.DataGridView1.Columns(7).Visible)
            Assert.Equal("Sensor 2", review.DataGridView1.Columns(7).HeaderText)
        Finally
            ' Kept by the decoder while no Advanced.XML is found, so later tests start without it.
            UseAdvancedSensors = False
        End Try
    End Sub

    ' With every record deleted, a reload (Thumbnails on) lists none and gives the window back.
    <Fact>
    Public Sub R1_ReloadOfAFolderLeftEmptyListsNoRecords()
        Dim review = OpenReview()
        Main.RRBSelectAll.PerformClick()
        Ui.Answering(Sub() Main.RRBDelete.PerformClick())
        Main.RRBThumbnails.IsChecked = True
        Main.RRBThumbnails.IsChecked = False
        Assert.True(review.Enabled)
        Assert.Equal("Records Shown: 0", review.StatusStrip1.Items(0).Text)
    End Sub

    <Fact>
    Public Sub R2_SelectionCommandsTickRecordsAndListTheirFiles()
        IO.File.Copy(Folder & Wave2, Folder & "1234202406041000004.dtb")
        IO.File.AppendAllText(Folder & "1234202406041000004.dtb", "OVERWRITTEN")
        Dim review = OpenReview()

        Main.RRBSelectAll.PerformClick()
        Assert.Equal("Records Selected: 6", review.StatusStrip1.Items(1).Text)
        ' A record holding summary data only is ticked but not taken.
        Assert.Equal({Wave1, Wave2, Wave3, Bar1, Bar2}, SelectedRecords.Select(Function(p) IO.Path.GetFileName(p.Replace("\", "/"))))
        Assert.True(Main.RadRibbonBarChunkProcesses.Enabled)

        Main.RRBClearAll.PerformClick()
        Assert.Null(SelectedRecords)
        Assert.False(Main.RadRibbonBarChunkProcesses.Enabled)

        review.DataGridView1.ClearSelection()
        Row(review, Wave3).Selected = True
        Row(review, Bar1).Selected = True
        Main.RRBSelectHighlighted.PerformClick()
        Assert.Equal({Wave3, Bar1}, SelectedRecords.Select(Function(p) IO.Path.GetFileName(p.Replace("\", "/"))))

        ' Clearing one of the two leaves one record selected, and its commands stay available.
        review.DataGridView1.ClearSelection()
        Row(review, Bar1).Selected = True
        Main.RRBClearHighlighted.PerformClick()
        Assert.Equal("Records Selected: 1", review.StatusStrip1.Items(1).Text)
        Assert.Equal({Wave3}, SelectedRecords.Select(Function(p) IO.Path.GetFileName(p.Replace("\", "/"))))
        Assert.True(Main.RadRibbonBarChunkProcesses.Enabled)
    End Sub

    <Fact>
    Public Sub R3_PropertiesOfAWaveformAndABarRecord()
        Dim review = OpenReview()

        review.DataGridView1.CurrentCell = Row(review, Wave2).Cells(1)
        Dim shown = String.Join(vbLf, Ui.Answering(Sub() Main.RRBProperties.PerformClick()))
        For Each line In {"Record Number: 002", "Date: 06/04/2024", "Acoustic: 123 dBL", "Radial: 0.40 in/sec @ 8.0 Hz", "Vertical: 0.22 in/sec @ 12.0 Hz",
                          "Transverse: 0.31 in/sec @ 9.5 Hz", "Vector Sum: 0.55 in/sec", "Serial Number: 1234", "Last Calibration Date: 05/12/2024", "Stand-in record 2"}
            Assert.Contains(line, shown)
        Next

        ' The bar record's own air peak (0.30 mb, 124 dB), not the waveform's read before it.
        review.DataGridView1.CurrentCell = Row(review, Bar2).Cells(1)
        shown = String.Join(vbLf, Ui.Answering(Sub() Main.RRBProperties.PerformClick()))
        For Each line In {"Record Number: 002", "Range: 06/11/2024 07:30:00 - 06/11/2024 08:15:00", "Acoustic: 124 dBL", "Seismic (PPV): 0.40 in/sec",
                          "Seismic (Vector Sum): 0.45 in/sec", "Duration: 0.75 Hours", "Samples: 45", "Starting Voltage: 6.2", "Ending Voltage: 6.1"}
            Assert.Contains(line, shown)
        Next
    End Sub

    <Fact>
    Public Sub R4_FindOpensReviewWithExactlyTheMatchingRecords()
        Dim review = OpenReview()
        ' Dates 3 to 4 June (001, 002) and air 121 to 130 dB (002: 123, not 001: 120).
        Ui.Answering(Sub() Main.RRBSearch.PerformClick(),
            Answer(Of FindRecords)(Sub(find)
                                       find.TextBoxFolder.Text = Folder
                                       find.RadioButtonDateFrom.Checked = True
                                       find.TextBoxDateFrom.Text = "2024-06-03"
                                       find.TextBoxDateTo.Text = "2024-06-04"
                                       find.RadioButtonAcousticFrom.Checked = True
                                       find.TextBoxAcousticFrom.Text = "121"
                                       find.TextBoxAcousticTo.Text = "130"
                                       find.ButtonStart.PerformClick()
                                   End Sub))
        Ui.Pump(300)
        Assert.Same(review, Global.Seismograph_Data_Analysis.My.MyProject.Forms.ReviewRecords)
        Assert.Equal({Wave2}, review.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)))
        Assert.Equal("0.40", Row(review, Wave2).Cells(5).Value)
    End Sub

    ' Find searches only the record types ticked.
    <Fact>
    Public Sub R4_FindSearchesOnlyTheTickedRecordTypes()
        Dim review = OpenReview()
        For Each bar In {True, False}
            Ui.Answering(Sub() Main.RRBSearch.PerformClick(),
                Answer(Of FindRecords)(Sub(find)
                                           find.TextBoxFolder.Text = Folder
                                           find.CheckBoxBargraph.Checked = bar
                                           find.CheckBoxWaveform.Checked = Not bar
                                           find.ButtonStart.PerformClick()
                                       End Sub))
            Ui.Pump(300)
            Assert.Equal(If(bar, {Bar1, Bar2}, {Wave1, Wave2, Wave3}), review.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)))
        Next
    End Sub

    ' Find in a folder that no longer exists, with and without subfolders, says so and leaves the
    ' search; the form stays open for another try.
    <Fact>
    Public Sub R4_FindInAFolderThatIsGoneSaysSo()
        Dim subfolders = Settings.SearchSubdirectories
        For Each search In {True, False}
            Dim thrown As Exception = Nothing
            Dim startable = False
            Dim shown = Ui.Answering(Sub() Main.RRBSearch.PerformClick(),
                Answer(Of FindRecords)(Sub(find)
                                           find.TextBoxFolder.Text = Folder & "gone"
                                           find.CheckBoxSubdirectories.Checked = search
                                           Try
                                               find.ButtonStart.PerformClick()
                                           Catch ex As Exception
                                               thrown = ex
                                           End Try
                                           startable = find.ButtonStart.Enabled
                                           find.Close()
                                       End Sub))
            Settings.SearchSubdirectories = subfolders
            Assert.Null(thrown)
            Assert.True(startable)
            Assert.Contains(shown, Function(m) m.Contains("gone"))
        Next
    End Sub

    ' A bar record with no samples (an empty file) is passed over after its message, and the
    ' search goes on to list the other bar records.
    <Fact>
    Public Sub R4_FindPassesOverABarRecordWithNoSamples()
        Dim review = OpenReview()
        IO.File.WriteAllBytes(Folder & "1234202406120800003.bar", {})
        Ui.Answering(Sub() Main.RRBSearch.PerformClick(),
            Answer(Of FindRecords)(Sub(find)
                                       find.TextBoxFolder.Text = Folder
                                       find.CheckBoxBargraph.Checked = True
                                       find.CheckBoxWaveform.Checked = False
                                       find.ButtonStart.PerformClick()
                                       find.Close()   ' left open when the search stops
                                   End Sub))
        Ui.Pump(300)
        Assert.Equal({Bar1, Bar2}, review.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)))
    End Sub

    ' A search cancelled while it reads the records leaves the stored-headings choice as it was,
    ' so Print Records still prints the headings shown.
    <Fact>
    Public Sub R4_FindCancelledAmongTheRecordsKeepsTheHeadingsChoice()
        OpenReview()
        ' Cancel is pressed as soon as the first empty record's message is gone; the search stops
        ' at the record after it.
        IO.File.WriteAllBytes(Folder & "1234202406120800003.bar", {})
        IO.File.WriteAllBytes(Folder & "1234202406130800004.bar", {})
        UseStoredHeadings = False
        Dim search As FindRecords = Nothing
        Ui.Answering(Sub() Main.RRBSearch.PerformClick(),
            Answer(Of FindRecords)(Sub(find)
                                       search = find
                                       find.TextBoxFolder.Text = Folder
                                       find.CheckBoxBargraph.Checked = True
                                       find.CheckBoxWaveform.Checked = False
                                       find.ButtonStart.PerformClick()
                                       find.Close()
                                   End Sub,
                                   Function(f)
                                       Dim press As New Timer With {.Interval = 1}
                                       AddHandler press.Tick, Sub()
                                                                  If Not search.ButtonCancel.Enabled Then Return
                                                                  press.Dispose()
                                                                  search.ButtonCancel.PerformClick()
                                                              End Sub
                                       press.Start()
                                       Return False
                                   End Function))
        Assert.False(UseStoredHeadings)
    End Sub

    <Fact>
    Public Sub R5_SummaryReportShowsPrintsAndExportsTheSelectedRecords()
        IO.File.Copy(Folder & Wave2, Folder & "1234202406041000004.dtb")
        IO.File.AppendAllText(Folder & "1234202406041000004.dtb", "OVERWRITTEN")
        ' Forty more records make the report run onto a second page.
        For i = 10 To 49
            IO.File.Copy(Folder & Wave3, Folder & "12342024060516480" & i & ".dtb")
        Next
        Environment.SetEnvironmentVariable("EXCEL_STANDIN_DIR", Folder & "excel")
        ' Of the optional items of Preferences: serial number (item 5) and sensor gain (item 7).
        Settings.SummaryOptionalData = 2 ^ 5 + 2 ^ 7
        Dim review = OpenReview()
        Main.RRBSelectAll.PerformClick()
        Dim cells As New List(Of String())
        Dim pdfs As String() = Nothing
        Ui.Answering(Sub() Main.RRBSummarize.PerformClick(),
            Answer(Of SummaryReport)(Sub(report)
                                         cells = report.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(AddressOf Texts).ToList()
                                         report.ToolStripButtonExcel.PerformClick()
                                         report.ToolStripButtonImage.PerformClick()
                                         pdfs = Printed(Sub()
                                                            report.ToolStripButtonPreview.PerformClick()
                                                            report.ToolStripButtonPrint.PerformClick()
                                                        End Sub)
                                         report.Close()
                                     End Sub, Choose(Folder & "summary.tiff")))

        ' Record, date, peak, air, serial number, gain and notes; the summary-only record is left out.
        Assert.Equal(45, cells.Count)
        Assert.Equal({Wave1 & vbLf & "001" & vbLf, "06/03/2024" & vbLf & "14:35" & vbLf, "0.30" & vbLf & "15.0" & vbLf, "120" & vbLf & "5.0" & vbLf, vbLf & "1234" & vbLf, vbLf & "x1" & vbLf, ""}, cells(0))
        Assert.Equal("124", cells(43)(3))
        Dim csv = IO.File.ReadAllText(IO.Directory.GetFiles(Folder & "excel").Single())
        Assert.Contains("Notes", csv)
        Assert.Contains("""120" & vbLf & "5.0", csv)
        Using tiff = Image.FromFile(Folder & "summary.tiff")
            Assert.Equal(2, tiff.GetFrameCount(Imaging.FrameDimension.Page))
        End Using
        Assert.Equal(1, pdfs.Length)
        Assert.Equal(2, Pages(pdfs(0)))
    End Sub

    ' In portrait the sixteen optional items run over two column bands, and under a one-line
    ' heading 90 records fill two printed pages of 45 exactly; the second band starts again at the
    ' first record.
    <Fact>
    Public Sub R5_PortraitReportStartsEachColumnBandAtTheFirstRecord()
        Dim review = OpenPortraitReview(94)
        Main.RRBSelectAll.PerformClick()
        Dim pdfs As String() = Nothing
        Ui.Answering(Sub() Main.RRBSummarize.PerformClick(),
            Answer(Of SummaryReport)(Sub(report)
                                         pdfs = Printed(Sub() report.ToolStripButtonPrint.PerformClick())
                                         report.Close()
                                     End Sub))
        ' A new report for the tests after: one left with more rows than their records fails to load.
        Global.Seismograph_Data_Analysis.My.MyProject.Forms.SummaryReport = Nothing
        Assert.Equal(4, Pages(pdfs.Single()))
    End Sub

    ' The same as an image, where a page holds 43 records under the heading, so 86 fill two pages
    ' of a band.
    <Fact>
    Public Sub R5_PortraitImageStartsEachColumnBandAtTheFirstRecord()
        Dim review = OpenPortraitReview(90)
        Main.RRBSelectAll.PerformClick()
        SaveSummaryImage("summary.tiff")
        Using tiff = Image.FromFile(Folder & "summary.tiff")
            Assert.Equal(4, tiff.GetFrameCount(Imaging.FrameDimension.Page))
        End Using
    End Sub

    ' Review of the records with copies 10 to last of the third record added, for a portrait
    ' summary of all sixteen optional items under a one-line heading.
    Private Function OpenPortraitReview(last As Integer) As ReviewRecords
        For i = 10 To last
            IO.File.Copy(Folder & Wave3, Folder & "12342024060516480" & i & ".dtb")
        Next
        Settings.SummaryOptionalData = &HFFFF
        Settings.SummaryLandscape = False
        Settings.LastUsedHeading = "Quarry North"
        Return OpenReview()
    End Function

    ' Summarizes the ticked records and saves the report as an image in the data folder, then
    ' drops the report, since one left with more rows than the next records fails to load.
    Private Sub SaveSummaryImage(file As String)
        Ui.Answering(Sub() Main.RRBSummarize.PerformClick(),
            Answer(Of SummaryReport)(Sub(report)
                                         report.ToolStripButtonImage.PerformClick()
                                         report.Close()
                                     End Sub, Choose(Folder & file)))
        Global.Seismograph_Data_Analysis.My.MyProject.Forms.SummaryReport = Nothing
    End Sub

    ''' <summary>The rows of pixels of an image page's bottom margin, where its page label stands.</summary>
    Private Function LabelRows(file As String, page As Integer) As Integer()()
        Using tiff = New Bitmap(file)
            tiff.SelectActiveFrame(Imaging.FrameDimension.Page, page - 1)
            Dim top = tiff.Height - CInt(Settings.SummaryMarginBottom * Settings.DPI)
            Return Enumerable.Range(top, tiff.Height - top).Select(Function(y) Enumerable.Range(0, tiff.Width).Select(Function(x) tiff.GetPixel(x, y).ToArgb()).ToArray()).ToArray()
        End Using
    End Function

    ' 43 records fill the first page of a band exactly, so the second band starts on page 2. Its
    ' label is the one page 2 has where 44 records put the last one alone on page 2.
    <Fact>
    Public Sub R5_ImagePageAfterABandEndingOnAFullPageIsNumberedNext()
        Dim review = OpenPortraitReview(48)
        Tick(review, review.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)).Where(Function(n) n <> Bar2).ToArray())
        SaveSummaryImage("full.tiff")
        Main.RRBSelectAll.PerformClick()
        SaveSummaryImage("over.tiff")
        Using tiff = Image.FromFile(Folder & "full.tiff")
            Assert.Equal(2, tiff.GetFrameCount(Imaging.FrameDimension.Page))
        End Using
        Assert.Equal(LabelRows(Folder & "over.tiff", 2), LabelRows(Folder & "full.tiff", 2))
        Assert.NotEqual(LabelRows(Folder & "over.tiff", 3), LabelRows(Folder & "full.tiff", 2))
    End Sub

    ' Printed, 45 records fill the first page of a band exactly; the second band's page is
    ' labelled 2. The label is the report's page count when a page is done.
    <Fact>
    Public Sub R5_PrintedPageAfterABandEndingOnAFullPageIsNumberedNext()
        Dim review = OpenPortraitReview(49)
        Main.RRBSelectAll.PerformClick()
        Dim labels As New List(Of Integer)
        Dim hidden = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Ui.Answering(Sub() Main.RRBSummarize.PerformClick(),
            Answer(Of SummaryReport)(Sub(report)
                                         Dim document = CType(GetType(SummaryReport).GetProperty("docToPrint", hidden).GetValue(report), Drawing.Printing.PrintDocument)
                                         AddHandler document.PrintPage, Sub() labels.Add(CInt(GetType(SummaryReport).GetField("PageNumber", hidden).GetValue(report)))
                                         Printed(Sub() report.ToolStripButtonPrint.PerformClick())
                                         report.Close()
                                     End Sub))
        Global.Seismograph_Data_Analysis.My.MyProject.Forms.SummaryReport = Nothing
        Assert.Equal({1, 2}, labels)
    End Sub

    ' An Excel export cancelled leaves the report's next export to run: the image made after it
    ' holds both pages.
    <Fact>
    Public Sub R5_ImageAfterACancelledExcelExportHoldsEveryPage()
        For i = 10 To 49
            IO.File.Copy(Folder & Wave3, Folder & "12342024060516480" & i & ".dtb")
        Next
        Environment.SetEnvironmentVariable("EXCEL_STANDIN_DIR", Folder & "excel")
        Settings.SummaryOptionalData = 2 ^ 5 + 2 ^ 7
        Dim review = OpenReview()
        Main.RRBSelectAll.PerformClick()
        Dim cancel As New Timer With {.Interval = 1}
        AddHandler cancel.Tick, Sub()
                                    Dim progress = Application.OpenForms.OfType(Of ProgressDialog)().FirstOrDefault(Function(d) d.Visible)
                                    If progress Is Nothing Then Return
                                    cancel.Stop()
                                    progress.ButtonCancel.PerformClick()
                                End Sub
        Ui.Answering(Sub() Main.RRBSummarize.PerformClick(),
            Answer(Of SummaryReport)(Sub(report)
                                         cancel.Start()
                                         report.ToolStripButtonExcel.PerformClick()
                                         cancel.Stop()
                                         report.ToolStripButtonImage.PerformClick()
                                         report.Close()
                                     End Sub, Choose(Folder & "summary.tiff")))
        Global.Seismograph_Data_Analysis.My.MyProject.Forms.SummaryReport = Nothing
        Using tiff = Image.FromFile(Folder & "summary.tiff")
            Assert.Equal(2, tiff.GetFrameCount(Imaging.FrameDimension.Page))
        End Using
    End Sub

    <Fact>
    Public Sub R6_ExcelReceivesTheValuesOfTheSelectedRecords()
        Environment.SetEnvironmentVariable("EXCEL_STANDIN_DIR", Folder & "excel")
        Dim review = OpenReview()
        Tick(review, Wave1, Bar1)
        Main.RRBExcel.PerformClick()

        Dim lines = IO.File.ReadAllLines(IO.Directory.GetFiles(Folder & "excel").Single())
        Assert.Equal(",Record,Number,Date,Time,PPV,PPV Hz,Radial,Radial Hz,Vertical,Vertical Hz,Transverse,Transverse Hz,Vector Sum,Acoustic dBL,Seismic Trigger,Acoustic Trigger,Serial Number,Voltage", lines(3))
        ' Vector sum √(120·16 + 5) = 43.9 counts, acoustic trigger 20·log10(50·2/100/2e-7) = 134 dB.
        Assert.Equal("," & Wave1 & ",001,06/03/2024,14:35,0.30,15.0,0.25,10.0,0.30,15.0,0.20,20.0,0.44,120,0.50,134,1234,6.2", lines(4))
        Assert.StartsWith("," & Bar1 & ",001,06/10/2024,08:00 - 08:30,0.40,,,,,,,,0.45,124,,,1234,", lines(5))
    End Sub

    <Fact>
    Public Sub R7_SaveAsTextWritesATextFilePerRecord()
        IO.Directory.CreateDirectory(Folder & "text")
        IO.File.WriteAllText(Folder & "text/1234202406031435001.txt", "kept")
        Dim review = OpenReview()
        Tick(review, Wave1, Wave2, Bar1)
        ' A summary with the acceleration columns first: the text files still hold velocities.
        Settings.SummaryOptionalData = &HFFFF
        Ui.Answering(Sub() Main.RRBSummarize.PerformClick(), Answer(Of SummaryReport)(Sub(report) report.Close()))
        Global.Seismograph_Data_Analysis.My.MyProject.Forms.SummaryReport = Nothing
        ' The existing text file of the first record is left as it is; the others are written.
        Ui.Answering(Sub() Main.RRBSaveasText.PerformClick(),
                     Function(f)
                         If TypeOf f IsNot DuplicateFileDialog Then Return Choose(Folder & "text")(f)
                         If FirstAnswer(f) Then CType(f, DuplicateFileDialog).BottonSkip.PerformClick()
                         Return True
                     End Function)

        Assert.Equal("kept", IO.File.ReadAllText(Folder & "text/1234202406031435001.txt"))
        Dim wave = IO.File.ReadAllLines(Folder & "text/1234202406040912002.txt")
        Assert.Equal({"Waveform Data File", "", "Record: " & Wave2, "Number: 002", "Date: 06/04/2024", "Time: 09:12"}, wave.Take(6))
        Assert.Contains("Radial: 0.40 in/sec @ 8.0 Hz", wave)
        Assert.Equal("-0.5000000,0,0.0000000,0.0000000,0.0000000", wave(wave.ToList().IndexOf("   Transverse in/sec") + 1))
        Dim bar = IO.File.ReadAllLines(Folder & "text/1234202406100800001.txt")
        Assert.Equal({"Bargraph Data File", "", "", "Record: " & Bar1, "Number: 001"}, bar.Take(5))
        ' First sample: air count 12 -> 0.24 mb = 122 dB, one minute after the start.
        Assert.Equal("2024/06/10 08:01:00, 122", bar(bar.ToList().IndexOf("Sample Date and Time,    Acoustic (dBL)") + 1))
    End Sub

    <Fact>
    Public Sub R8_CopyMoveAndDeleteActOnTheRecordFiles()
        IO.Directory.CreateDirectory(Folder & "copies")
        IO.Directory.CreateDirectory(Folder & "moved")
        Dim review = OpenReview()

        Tick(review, Wave1, Bar1)
        Ui.Answering(Sub() Main.RRBCopy.PerformClick(), Choose(Folder & "copies"))
        Assert.Equal({Wave1, Bar1}, IO.Directory.GetFiles(Folder & "copies").Select(AddressOf IO.Path.GetFileName).OrderBy(Function(n) n))
        Assert.True(IO.File.Exists(Folder & Wave1))
        Assert.Equal(5, review.DataGridView1.Rows.Count)

        Ui.Answering(Sub() Main.RRBMove.PerformClick(), Choose(Folder & "moved"))
        Assert.Equal(IO.File.ReadAllBytes(Folder & "copies/" & Bar1), IO.File.ReadAllBytes(Folder & "moved/" & Bar1))
        Assert.True(IO.File.Exists(Folder & "moved/" & Wave1))
        Assert.False(IO.File.Exists(Folder & Wave1) Or IO.File.Exists(Folder & Bar1))
        Assert.Equal({Wave2, Wave3, Bar2}, review.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)))

        Tick(review, Wave3)
        Ui.Answering(Sub() Main.RRBDelete.PerformClick())
        Assert.False(IO.File.Exists(Folder & Wave3))
        Assert.Equal({Wave2, Bar2}, review.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)))
    End Sub

    ' A record already in the destination folder is left where it is, so its row stays listed.
    <Fact>
    Public Sub R8_MoveKeepsTheRowOfARecordLeftInPlace()
        IO.Directory.CreateDirectory(Folder & "moved")
        IO.File.Copy(Folder & Wave1, Folder & "moved/" & Wave1)
        Dim review = OpenReview()

        Tick(review, Wave1, Bar1)
        Ui.Answering(Sub() Main.RRBMove.PerformClick(), Choose(Folder & "moved"))
        Assert.True(IO.File.Exists(Folder & Wave1))
        Assert.False(IO.File.Exists(Folder & Bar1))
        Assert.Equal({Wave1, Wave2, Wave3, Bar2}, review.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)))
        ' As the count says, no record is left ticked or listed as selected.
        Assert.Equal("Records Selected: 0", review.StatusStrip1.Items(1).Text)
        Assert.Equal(0, CInt(Row(review, Wave1).Cells(0).Value))
        Assert.Null(SelectedRecords)
    End Sub

    <Fact>
    Public Sub R9_EmailSendsTheRecordsAsAttachments()
        Dim box = IO.Path.Combine(ServerFolder("MAIL_DIR", "/tmp/sda-run/mail"), "box/new")
        Dim review = OpenReview()
        Tick(review, Wave1, Bar2)
        review.DataGridView1.CurrentCell = Row(review, Wave3).Cells(1)
        Dim send = Answer(Of SendEMail)(Sub(mail)
                                            mail.TextBoxEmailSender.Text = "review@example.org"
                                            mail.TextBoxEmailRecipient.Text = "office@example.org"
                                            mail.TextBoxEmailSubject.Text = "records " & Folder
                                            mail.CheckBoxUseAuthentication.Checked = True
                                            mail.TextBoxEmailUserName.Text = "review"
                                            mail.TextBoxEmailPassword.Text = "Quarry-pass-7"
                                            mail.ButtonSend.PerformClick()
                                        End Sub)
        Dim before = IO.Directory.GetFiles(box)
        Ui.Answering(Sub() Main.RRBEmailSelected.PerformClick(), send)
        Ui.Answering(Sub() Main.RRBEmailCurrent.PerformClick(), send)
        Ui.Pump(500)

        ' The attachments carry the files' bytes, base64 encoded.
        Dim messages = IO.Directory.GetFiles(box).Except(before).Select(Function(f) IO.File.ReadAllText(f).Replace(vbCr, "").Replace(vbLf, "")).ToList()
        Dim carries = Function(m As String, name As String) m.Contains(Convert.ToBase64String(IO.File.ReadAllBytes(Folder & name)))
        Assert.Equal(2, messages.Count)
        Assert.Single(messages, Function(m) carries(m, Wave1) And carries(m, Bar2) And Not carries(m, Wave3))
        Assert.Single(messages, Function(m) carries(m, Wave3) And Not carries(m, Wave1))
        ' The password is kept for the next send, but not as plain text in the user's settings file.
        Settings.Save()
        Assert.Equal("Quarry-pass-7", Settings.EmailPassword)
        Dim saved = IO.Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "user.config", IO.SearchOption.AllDirectories)
        Assert.NotEmpty(saved)
        Assert.DoesNotContain(saved, Function(f) IO.File.ReadAllText(f).Contains("Quarry-pass-7"))
    End Sub

    ' A send that cannot go, for a record file taken away after the list was read or for an empty
    ' port box, says why and the dialog goes on.
    <Fact>
    Public Sub R9_EmailThatCannotGoSaysWhy()
        Dim review = OpenReview()
        Tick(review, Wave1, Bar2)
        IO.File.Delete(Folder & Bar2)
        Dim thrown As Exception = Nothing
        Dim port As String = Nothing
        Dim send = Answer(Of SendEMail)(Sub(mail)
                                            mail.TextBoxEmailSender.Text = "review@example.org"
                                            mail.TextBoxEmailRecipient.Text = "office@example.org"
                                            If port IsNot Nothing Then mail.TextBoxEmailPort.Text = port
                                            Try
                                                mail.ButtonSend.PerformClick()
                                            Catch ex As Exception
                                                thrown = ex
                                            End Try
                                            mail.Close()
                                        End Sub)
        Dim shown = Ui.Answering(Sub() Main.RRBEmailSelected.PerformClick(), send)
        Assert.Null(thrown)
        Assert.Contains(shown, Function(s) s.Contains(Bar2))

        port = ""
        review.DataGridView1.CurrentCell = Row(review, Wave1).Cells(1)
        shown = Ui.Answering(Sub() Main.RRBEmailCurrent.PerformClick(), send)
        Assert.Null(thrown)
        Assert.Contains(shown, Function(s) s.Contains("Integer"))
    End Sub

    <Fact>
    Public Sub R10_StoredHeadingsAreWrittenIntoTheFilesAndReadBack()
        Dim review = OpenReview()
        Tick(review, Wave2, Bar1)
        For Each heading In {"Old heading", "Quarry North" & vbLf & "Blast 44"}
            Ui.Answering(Sub() Main.RRBStoreHeadings.PerformClick(),
                         Answer(Of StoreHeadings)(Sub(store)
                                                      store.RichTextBoxHeadings.Text = heading
                                                      store.ToolStripButtonStore.PerformClick()
                                                  End Sub))
        Next

        ' A second store replaces the first heading.
        For Each name In {Wave2, Bar1}
            Dim record = IO.File.ReadAllText(Folder & name, Text.Encoding.GetEncoding(28591))
            Assert.EndsWith("#CalDate05/12/2024" & vbCr & "#V10Comments" & "Quarry North" & vbLf & "Blast 44" & vbCr, record)
            Assert.Equal(1, Text.RegularExpressions.Regex.Matches(record, "#V10Comments").Count)
        Next
        review.DataGridView1.CurrentCell = Row(review, Wave2).Cells(1)
        Dim shown = String.Join(vbLf, Ui.Answering(Sub() Main.RRBProperties.PerformClick()))
        Assert.Contains("User Headings: " & vbLf & "Quarry North" & vbLf & "Blast 44", shown)
    End Sub

    <Fact>
    Public Sub R10_StoredHeadingGoesIntoARecordNamedInCapitals()
        ' Review lists names in lower case; as on Windows, the write finds the file in its own case.
        IO.File.Move(Folder & Wave2, Folder & "GE_001.dtb")
        Dim review = OpenReview()
        Tick(review, "ge_001.dtb")
        Ui.Answering(Sub() Main.RRBStoreHeadings.PerformClick(),
                     Answer(Of StoreHeadings)(Sub(store)
                                                  store.RichTextBoxHeadings.Text = "Quarry North"
                                                  store.ToolStripButtonStore.PerformClick()
                                              End Sub))
        Assert.EndsWith("#V10Comments" & "Quarry North" & vbCr, IO.File.ReadAllText(Folder & "GE_001.dtb"))
        ' Under the preload helper File.Exists finds any case, so the folder's own names are read.
        Assert.DoesNotContain(Folder & "ge_001.dtb", IO.Directory.GetFiles(Folder))
    End Sub

    ' Store Headings opened three times, a heading clicked and selected each time, leaves
    ' Headings.xml holding just its headings.
    <Fact>
    Public Sub R10_StoreHeadingsOpenedAgainKeepsTheHeadingsFile()
        Dim headings As New DataSet1
        headings.Headings.Rows.Add("A", "Alpha", 1)
        headings.Headings.Rows.Add("B", "Bravo", 2)
        IO.File.WriteAllText(Settings.HeadingsPath, headings.GetXml())
        For Each code In {"B", "A", "B"}
            Ui.Answering(Sub() Main.RRBStoreHeadings.PerformClick(),
                         Answer(Of StoreHeadings)(Sub(store)
                                                      Dim grid = store.HeadingsDataGridView
                                                      grid.CurrentCell = grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) Equals(r.Cells(0).Value, code)).Cells(1)
                                                      store.ButtonSelect.PerformClick()
                                                      store.Close()
                                                  End Sub))
        Next
        Dim read As New DataSet1
        read.ReadXml(Settings.HeadingsPath)
        Assert.Equal({"A|Alpha", "B|Bravo"}, read.Headings.Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray.Take(2))).ToArray())
    End Sub

    <Fact>
    Public Sub R11_PrintRecordsPrintsTheSelectedRecordsUnderTheLastHeading()
        Dim headings As New DataSet1
        headings.Headings.Rows.Add("North", "Quarry North" & vbCrLf & "Blast 44", 1234)
        IO.File.WriteAllText(Settings.HeadingsPath, headings.GetXml())
        Settings.LastUsedHeading = "Quarry North" & vbCrLf & "Blast 44"
        Dim review = OpenReview()
        Tick(review, Wave1, Bar1)
        Dim heading As String = Nothing
        Dim pdfs As String() = Nothing
        Ui.Answering(Sub() Main.RRBPrintSetup.PerformClick(),
            Answer(Of PrintRecords)(Sub(print)
                                        heading = print.RichTextBoxHeadings.Text
                                        pdfs = Printed(Sub()
                                                           print.ToolStripButtonPreview.PerformClick()
                                                           print.ToolStripButtonPrint.PerformClick()
                                                       End Sub)
                                        print.Close()
                                    End Sub, Choose("")))

        Assert.Equal("Quarry North" & vbCrLf & "Blast 44", heading)
        ' One record per page.
        Assert.Equal(1, pdfs.Length)
        Assert.Equal(2, Pages(pdfs(0)))
    End Sub

    <Fact>
    Public Sub R12_MergedBarGraphsOpenInAnalyze()
        Dim review = OpenReview()
        ' Sorted by record name, newest first, as a user may have it.
        review.DataGridView1.Sort(review.DataGridView1.Columns(1), ComponentModel.ListSortDirection.Descending)
        Tick(review, Bar1, Bar2)
        Ui.Answering(Sub() Main.RRBMergeBargraph.PerformClick(),
                     Answer(Of MergeBarGraph)(Sub(merge) merge.ButtonMerge.PerformClick(), Choose(Folder & "merged.mbr")))
        Assert.Equal(SortOrder.Descending, review.DataGridView1.SortOrder)
        Assert.Equal(1, review.DataGridView1.SortedColumn.Index)
        ' One "V10" block per record, oldest first.
        Dim merged = IO.File.ReadAllText(Folder & "merged.mbr", Text.Encoding.GetEncoding(28591))
        Assert.Equal({0, merged.IndexOf("V10" & vbCrLf & "#002" & vbCrLf)}, Text.RegularExpressions.Regex.Matches(merged, "V10" & vbCrLf & "#00[12]" & vbCrLf).Cast(Of Text.RegularExpressions.Match)().Select(Function(m) m.Index))
        Assert.StartsWith("V10" & vbCrLf & "#001", merged)

        review.Close()
        review = OpenReview()
        Assert.Equal({"0", "merged.mbr", "000", "2024-06-10 08:00", "08:00 - 08:15", "0.40", "124"}, Texts(Row(review, "merged.mbr")).Take(7))
        Tick(review, "merged.mbr")
        Main.RRBAnalyze.PerformClick()
        Ui.Pump(500)
        Assert.True(Global.Seismograph_Data_Analysis.My.MyProject.Forms.Analyze.Visible)
        ' 30 one-minute samples from 10 June 08:00, then 45 from 11 June 07:30.
        Assert.Equal(75, Bar_Samples)
        Assert.Equal(#6/10/2024 8:00:00 AM#, JobStartDateTime)
        Assert.Equal(#6/11/2024 8:15:00 AM#, JobEndDateTime)
        Assert.Equal(#6/10/2024 8:30:00 AM#, CDate(Bar_DateTime(30)))
        Assert.Equal(#6/11/2024 7:31:00 AM#, CDate(Bar_DateTime(31)))
    End Sub

    <Fact>
    Public Sub R13_ChartShowsTheMeasurementsOverTime()
        Dim review = OpenReview()
        Tick(review, Wave1, Wave3, Bar1)
        Dim peaks, airs As Single
        Ui.Answering(Sub() Main.RRBChart.PerformClick(),
                     Answer(Of GraphMeasurements)(Sub(chart)
                                                      peaks = chart.Super2d3dGraph1.YAxisScaleMaximum
                                                      chart.ToolStripMenuItemAcoustic.PerformClick()
                                                      airs = chart.Super2d3dGraph1.YAxisScaleMaximum
                                                      chart.Close()
                                                  End Sub))

        ' The waveform records only, PPV and air peak by date.
        Assert.Equal({#6/3/2024 2:35:00 PM#, #6/5/2024 4:48:00 PM#}, GraphMeasurementsDates)
        Assert.Equal({0.3F, 0.18F, 120, 116}, {GraphMeasurementsData(0, 0), GraphMeasurementsData(0, 1), GraphMeasurementsData(1, 0), GraphMeasurementsData(1, 1)})
        Assert.Equal(0.3F, peaks)
        Assert.Equal(120, airs)
    End Sub

    <Fact>
    Public Sub R14_CombineCurvesPlotsTheRecordsAgainstTheCurve()
        ' The curves file ships with the program; a first start puts it in the working folder.
        IO.File.Copy(IO.Path.Combine(StartFolder, "VFCurves.xml"), "VFCurves.xml")
        Settings.SelectedCurve = "OSM CFR 30"
        Dim review = OpenReview()
        Tick(review, Wave1, Wave2)
        Dim shown As Boolean
        Dim amp, hz As Single(,,)
        Dim field = Function(name As String) GetType(CombineCurves).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Ui.Answering(Sub() Main.RRBCombineCurves.PerformClick(),
                     Answer(Of CombineCurves)(Sub(combine)
                                                  shown = combine.PictureBox1.Image IsNot Nothing
                                                  amp = CType(field("CombinedAmp").GetValue(combine), Single(,,))
                                                  hz = CType(field("CombinedHz").GetValue(combine), Single(,,))
                                                  combine.Close()
                                              End Sub))

        ' Every half cycle of the records' sine bursts: record 001 radial 0.25 in/s at 10 Hz,
        ' vertical 0.30 at 15 Hz; record 002 radial 0.40 at 8 Hz (1024 samples a second).
        Assert.True(shown)
        For Each expected In {(0, 0, 0.25F, 10), (1, 0, 0.3F, 15), (0, 1, 0.4F, 8)}
            Dim channel = expected.Item1, record = expected.Item2
            Dim cycles = Enumerable.Range(0, 2001).Where(Function(k) amp(channel, record, k) > 0).ToList()
            Assert.InRange(cycles.Count, 3, 8)
            Assert.All(cycles.Take(3), Sub(k)
                                           Assert.Equal(expected.Item3, amp(channel, record, k), 4)
                                           Assert.InRange(hz(channel, record, k), expected.Item4 - 0.6, expected.Item4 + 0.6)
                                       End Sub)
        Next
    End Sub

    <Fact>
    Public Sub RecordNamedInCapitalsIsReviewed()
        ' The advanced download names a file by the File Code as typed, e.g. QRY002.dtb.
        IO.File.Move(Folder & Wave2, Folder & "QRY002.dtb")
        Dim review = OpenReview()
        Assert.Equal("0.40", Row(review, "qry002.dtb").Cells(5).Value)
    End Sub

    <Fact>
    Public Sub DataFolderRelativeToTheWorkingFolderIsFound()
        ' The setting's default, "data\", names a folder of the working folder.
        IO.Directory.CreateDirectory(Folder & "data")
        IO.File.Move(Folder & Wave1, Folder & "data/" & Wave1)
        Settings.DataPath = "data\"
        Dim review = OpenReview()
        Assert.Equal({Wave1}, review.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)))
        Assert.Equal("0.30", Row(review, Wave1).Cells(5).Value)
    End Sub

    ' A merged record of 001 (its air peak raised to 50 counts = 1.0 mb = 134 dB) and 002
    ' (124 dB), listed with Load Graphics off, then its properties.
    <Fact>
    Public Sub R3_R12_MergedRecordShowsItsOwnPeaksDatesAndSerialNumber()
        Dim first = IO.File.ReadAllBytes(Folder & Bar1)
        first(24) = 50 : first(56) = 50   ' header air peak, first sample's air
        Dim v10 = Text.Encoding.ASCII.GetBytes("V10" & vbCrLf)
        IO.File.WriteAllBytes(Folder & "merged.mbr", v10.Concat(first.Take(6 + 50 + 30 * 5)).Concat(v10).Concat(IO.File.ReadAllBytes(Folder & Bar2).Take(6 + 50 + 45 * 5)).ToArray())
        Settings.LoadGraphics = False
        Dim review = OpenReview()
        Assert.Equal({"merged.mbr", "000", "2024-06-10 08:00", "08:00 - 08:15", "0.40", "134"}, Texts(Row(review, "merged.mbr")).Skip(1).Take(6))
        review.DataGridView1.CurrentCell = Row(review, "merged.mbr").Cells(1)
        Dim shown = String.Join(vbLf, Ui.Answering(Sub() Main.RRBProperties.PerformClick()))
        For Each line In {"Range: 06/10/2024 08:00:00 - 06/11/2024 08:15:00", "Acoustic: 134 dBL", "Seismic (PPV): 0.40 in/sec", "Serial Number: 1234"}
            Assert.Contains(line, shown)
        Next
    End Sub

    ' Find with Bar Graph ticked finds the bar records of 10 and 11 June.
    <Fact>
    Public Sub R4_FindWithBarGraphTickedFindsTheBarRecords()
        Dim review = OpenReview()
        Ui.Answering(Sub() Main.RRBSearch.PerformClick(),
            Answer(Of FindRecords)(Sub(find)
                                       find.TextBoxFolder.Text = Folder
                                       find.CheckBoxBargraph.Checked = True
                                       find.RadioButtonDateFrom.Checked = True
                                       find.TextBoxDateFrom.Text = "2024-06-10"
                                       find.TextBoxDateTo.Text = "2024-06-11"
                                       find.ButtonStart.PerformClick()
                                       find.Close()   ' left open when nothing is found
                                   End Sub))
        Ui.Pump(300)
        Assert.Equal({Bar1, Bar2}, review.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)))
    End Sub

    ' Excel takes the report under its one-line heading.
    <Fact>
    Public Sub R5_ExcelTakesTheReportUnderAOneLineHeading()
        Environment.SetEnvironmentVariable("EXCEL_STANDIN_DIR", Folder & "excel")
        Settings.LastUsedHeading = "Quarry North"
        Dim review = OpenReview()
        Tick(review, Wave1)
        Ui.Answering(Sub() Main.RRBSummarize.PerformClick(),
            Answer(Of SummaryReport)(Sub(report)
                                         report.ToolStripButtonExcel.PerformClick()
                                         report.Close()
                                     End Sub))
        Dim csv = IO.File.ReadAllLines(IO.Directory.GetFiles(Folder & "excel").Single())
        Assert.StartsWith("Quarry North,", csv(0))
        Assert.Contains(csv, Function(l) l.Contains(Wave1))
    End Sub

    ' With Load Graphics off, a bar record's graph is drawn when its row is entered, from that
    ' record's own samples (30 from 10 June 08:00), not from those of the record read before it.
    <Fact>
    Public Sub R1_BarRecordEnteredIsDrawnFromItsOwnSamples()
        Settings.LoadGraphics = False
        Dim review = OpenReview()
        review.DataGridView1.CurrentCell = Row(review, Bar1).Cells(1)
        Assert.NotNull(review.PictureBoxReview.Image)
        Assert.Equal(30, Bar_Samples)
        Assert.Equal(#6/10/2024 8:00:00 AM#, JobStartDateTime)
    End Sub

    ' Import Timing pressed when the chosen file has been moved away gives a message and keeps
    ' the timing imported before.
    <Fact>
    Public Sub S4_ImportTimingWithTheFileGoneKeepsTheTimingImportedBefore()
        ECoordinate = New Single() {0, 100, 200}
        ReDim Timing(1, 2)
        Timing(1, 2) = 50
        Dim thrown As Exception = Nothing
        Dim started = False
        Ui.Answering(Sub() Main.RRBImportTiming.PerformClick(),
                     Function(f)
                         Dim t = TryCast(f, ImportTiming)
                         If t Is Nothing Then Return False
                         If Not started Then
                             started = True
                             t.BeginInvoke(Sub()
                                               t.TextBoxFile.Text = Folder & "moved.csv"
                                               Try
                                                   t.ButtonImport.PerformClick()
                                               Catch ex As Exception
                                                   thrown = ex
                                               End Try
                                               t.Close()
                                           End Sub)
                         End If
                         Return True
                     End Function)
        Assert.Null(thrown)
        Assert.Equal({0.0F, 100.0F, 200.0F}, ECoordinate)
        Assert.Equal(50, Timing(1, 2))
    End Sub

End Class
