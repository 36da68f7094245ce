Imports Telerik.WinControls

' Preferences opened from MainForm's ribbon. Gains.XML, Advanced.XML and VFCurves.xml live in
' the working folder, so each test works in a folder of its own.
Public Class PreferencesTests
    Implements IDisposable

    ''' <summary>
    ''' The program's default settings instance, the one the forms read, so values set here are what
    ''' Preferences shows and saves.
    ''' </summary>
    Private ReadOnly S As Global.Seismograph_Data_Analysis.My.MySettings = Global.Seismograph_Data_Analysis.My.MySettings.Default
    ''' <summary>
    ''' A new GUID in "N" form gives each test instance its own folder; the trailing "/" lets file
    ''' paths be built by plain concatenation, as in Folder &amp; "headings.xml".
    ''' </summary>
    Private ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "prefs-" & Guid.NewGuid().ToString("N")) & "/"
    ''' <summary>
    ''' Captured when the field is initialised, before the constructor makes Folder the working
    ''' folder, so Dispose can put the old one back.
    ''' </summary>
    Private ReadOnly OldFolder As String = Environment.CurrentDirectory
    Private ReadOnly Main As MainForm

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets a fresh folder. The steps run
    ''' in order: the folder is made the working folder, the two settings paths are pointed into it,
    ''' readable files are written there, and only then is MainForm shown.
    ''' </summary>
    Public Sub New()
        IO.Directory.CreateDirectory(Folder)
        Environment.CurrentDirectory = Folder
        S.HeadingsPath = Folder & "headings.xml"
        S.RemotePath = Folder & "remoteaccess.xml"
        ' An empty DataSet1 and an empty Remote are written as XML, so both tabs find a readable
        ' file with no rows.
        IO.File.WriteAllText(S.HeadingsPath, New DataSet1().GetXml())
        IO.File.WriteAllText(S.RemotePath, New Remote().GetXml())
        ' The program's default MainForm instance, which every test shares.
        Main = Global.Seismograph_Data_Analysis.My.MyProject.Forms.MainForm
        Main.Show()
    End Sub

    ''' <summary>
    ''' Runs after each test, whether it passed or failed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The next open builds the dialog anew, as after a restart of the program.
        Global.Seismograph_Data_Analysis.My.MyProject.Forms.Preferences = Nothing
        ' The working folder is moved off Folder before Folder and everything in it is deleted.
        Environment.CurrentDirectory = OldFolder
        IO.Directory.Delete(Folder, True)
    End Sub

    ''' <summary>Clicks a ribbon button; when Preferences shows, runs work in it and closes it.</summary>
    Private Function InPreferences(button As RadElement, work As Action(Of Preferences)) As List(Of String)
        ' Ui.Answering may call the callback again for the same Preferences form while work is
        ' running, for example when work opens a nested dialog. The flag makes work run only once,
        ' and later calls just report the form as handled.
        Dim busy = False
        Return Ui.Answering(AddressOf button.PerformClick,
                            Function(f)
                                ' Any other window gets False, so this callback does not handle
                                ' it.
                                If TypeOf f IsNot Preferences Then Return False
                                If busy Then Return True
                                busy = True
                                ' Close is in Finally, so a failed assertion inside work still
                                ' closes the dialog and the click that opened it can return.
                                Try
                                    work(CType(f, Preferences))
                                Finally
                                    f.Close()
                                End Try
                                Return True
                            End Function)
    End Function

    ''' <summary>
    ''' The grids are bound straight to a DataTable. CType throws InvalidCastException if a grid is
    ''' bound to anything else.
    ''' </summary>
    Private Shared Function Table(grid As DataGridView) As DataTable
        Return CType(grid.DataSource, DataTable)
    End Function

    ''' <summary>
    ''' Answers a Yes/No box with Yes and a file dialog with file, leaves Preferences open and notes
    ''' the text of any other window in others.
    ''' </summary>
    Private Shared Function Choose(file As String, others As List(Of String)) As Func(Of Form, Boolean)
        ' Tracks which file dialogs have had their name typed. A dialog seen again returns True
        ' without being typed into a second time.
        Dim answered As New HashSet(Of Form)
        Return Function(f)
                   If TypeOf f Is Preferences Then Return True
                   ' "&" is removed so a button labelled "&Yes" also matches.
                   Dim yes = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes")
                   If yes IsNot Nothing Then yes.PerformClick() : Return True
                   ' A window that is neither a Yes/No box nor a form of the type named DialogForm
                   ' has its text recorded and is left unhandled.
                   If f.GetType().Name <> "DialogForm" Then others.Add(Ui.WindowText(f)) : Return False
                   ' HashSet.Add returns False for a form already in the set.
                   If answered.Add(f) Then Ui.TypeFileName(f, file)
                   Return True
               End Function
    End Function

    ''' <summary>The rows of a table read back from an XML file, a row's cells joined by "|".</summary>
    Private Shared Function Rows(data As DataSet, file As String, table As String, Optional cells As Integer = 99) As String()
        ' Fills the typed dataset passed in, so the table names and column types are those of that
        ' dataset.
        data.ReadXml(file)
        ' Values are written in the invariant culture, so 2.25 never becomes "2,25". CR is dropped
        ' and LF becomes "/", so "River crossing" CR LF "Pier 2" reads "River crossing/Pier 2". A
        ' DBNull cell converts to "", which gives the trailing "|" in the expected rows. The
        ' default of 99 cells keeps every column of these tables.
        Return data.Tables(table).Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray.Take(cells).Select(Function(v) Convert.ToString(v, Globalization.CultureInfo.InvariantCulture).Replace(vbCr, "").Replace(vbLf, "/")))).ToArray()
    End Function

    ' The four "Convert" buttons read data/preferences/Old.mdb, an Access 2000 file holding the
    ' tables of the old databases, and write the XML files the program reads.
    <Fact>
    Public Sub ConvertersWriteTheOldAccessTablesAsXml()
        ' The path is taken relative to the test assembly's folder, three levels up.
        Dim old = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(PreferencesTests).Assembly.Location), "../../../data/preferences/Old.mdb")
        ' Each converter looks for its own file name, so the one Access file is copied under all
        ' four names.
        For Each name In {"Headings.mdb", "VFCurves.mdb", "Phones.mdb", "SpecialGains.mdb"}
            IO.File.Copy(old, Folder & name)
        Next
        Dim others As New List(Of String)
        InPreferences(Main.RRBHeadings,
            Sub(p)
                Ui.Answering(AddressOf p.ButtonConvertHeadings.PerformClick, Choose(Folder & "Headings.mdb", others))
                p.PreferencesTab.SelectedTab = p.VFCurves
                ' The curves converter reads VFCurves.mdb from the working folder. The empty name
                ' is there only because Choose needs one; this converter's Yes/No question is what
                ' gets answered.
                Ui.Answering(AddressOf p.ButtonConvertCurves.PerformClick, Choose("", others))
                p.PreferencesTab.SelectedTab = p.RemoteAccess
                Ui.Answering(AddressOf p.ButtonConvertRemote.PerformClick, Choose(Folder & "Phones.mdb", others))
                p.PreferencesTab.SelectedTab = p.Gains
                Ui.Answering(AddressOf p.ButtonConvertGains.PerformClick, Choose(Folder & "SpecialGains.mdb", others))
            End Sub)
        ' Only the file dialogs and the curves converter's question showed: no error message.
        Assert.Empty(others)
        ' Converting the headings also points the HeadingsPath setting at the new Headings.xml
        ' next to the .mdb.
        Assert.Equal(Folder & "Headings.xml", S.HeadingsPath)
        Assert.Equal({"Bridge|River crossing/Pier 2/Pile driving/Client B/East bank/Unit 0456|",
                      "Quarry|North pit/Bench 3/Shot 12/Client A/Site office/Unit 1234|"}, Rows(New DataSet1, S.HeadingsPath, "Headings"))
        ' The rows come back in the order they were stored in the file, not sorted by their first
        ' value.
        Assert.Equal({"2|DIN|DIN 4150 Line 1|1|100|1", "1|USBM|USBM RI 8507|1|100|0"}, Rows(New Curves, Folder & "VFCurves.xml", "Titles"))
        Assert.Equal({"1|1|0.75", "1|40|2", "2|10|5"}, Rows(New Curves, Folder & "VFCurves.xml", "Set 1 Curves"))
        Assert.Equal({"1|2.5|1.25", "2|50|15"}, Rows(New Curves, Folder & "VFCurves.xml", "Set 2 Curves"))
        Assert.Equal({"2|100|20"}, Rows(New Curves, Folder & "VFCurves.xml", "Set 3 Curves"))
        Assert.Equal(Folder & "Phones.xml", S.RemotePath)
        ' Only the first five cells of each RemoteData row are compared.
        Assert.Equal({"Bridge|5559876|1|BR|19200", "Quarry|5551234|2|QY|9600"}, Rows(New Remote, S.RemotePath, "RemoteData", 5))
        Assert.Equal({"0123|2.25", "0456|1.5"}, Rows(New Gains, Folder & "Gains.XML", "GainsTable"))
    End Sub

    <Fact>
    Public Sub EachPreferencesButtonOpensItsTab()
        ' Each button opens the same Preferences instance again, because it is closed between
        ' clicks but not dropped. The shown tab is recorded in button order.
        Dim pages As New List(Of String)
        For Each button In {Main.RRBBasicSetup, Main.RRBColors, Main.RRBLogo, Main.RRBComSetup, Main.RRBHeadings, Main.RRBCurves, Main.RRBRemoteAccess, Main.RRBSpecialGains, Main.RRBSummaryFields, Main.RRBAlphaBlast}
            InPreferences(button, Sub(p) pages.Add(p.PreferencesTab.SelectedTab.Name))
        Next
        Assert.Equal({"General", "Colors", "Logo", "Communications", "Headings", "VFCurves", "RemoteAccess", "Gains", "Summary", "AlphaBlast"}, pages)
    End Sub

    <Fact>
    Public Sub EachTabSavesItsFileAndReadsItBack()
        ' Both values are filled inside the set-1 dialog callback and used after Preferences has
        ' closed, to find the edited point.
        Dim curve As Integer, frequency As Double
        InPreferences(Main.RRBHeadings,
            Sub(p)
                Table(p.HeadingDataGridView).Rows.Add("Quarry", "North pit", 1234)
                p.ButtonSaveHeadings.PerformClick()
                ' A button acts only on the tab showing, as for a user.
                p.PreferencesTab.SelectedTab = p.RemoteAccess
                Table(p.RemoteDataDataGridView).Rows.Add("Pit", "127.0.0.1", 5000)
                p.ButtonSaveRemote.PerformClick()
                p.PreferencesTab.SelectedTab = p.Gains
                Table(p.GainsDataGridView).Rows.Add("0123", 2.5)
                p.ButtonSaveGains.PerformClick()
                p.PreferencesTab.SelectedTab = p.Advanced
                ' The Advanced tab's table is reached through its BindingSource, not through a
                ' grid's DataSource.
                Dim sensors = CType(p.RecordsBindingSource.DataSource, DataTable)
                Dim sensor = sensors.NewRow()
                sensor("SN") = 4321
                sensor("Name1") = "Hydrophone"
                sensors.Rows.Add(sensor)
                p.ButtonSaveAdvanced.PerformClick()
                ' Velocity curves: set 1 of the highlighted criteria, edited in its own dialog.
                p.PreferencesTab.SelectedTab = p.VFCurves
                curve = p.CurvesDataGridView.CurrentRow.Cells(0).Value
                Ui.Answering(AddressOf p.ButtonSet1Data.PerformClick,
                    Function(f)
                        Dim dialog = TryCast(f, VFDataSet1)
                        If dialog Is Nothing Then Return False
                        ' Only the first point is changed. Its frequency is kept so the saved row
                        ' can be found again by index and frequency.
                        Dim row = dialog.Set_1_CurvesDataGridView.Rows(0)
                        frequency = row.Cells(1).Value
                        row.Cells(2).Value = 0.123
                        dialog.ButtonSaveCurves.PerformClick()
                        dialog.Close()
                        Return True
                    End Function)
            End Sub)
        Assert.Contains("<Code>Quarry</Code>", IO.File.ReadAllText(S.HeadingsPath))
        Assert.Contains("<Number>127.0.0.1</Number>", IO.File.ReadAllText(S.RemotePath))
        ' One gains file and one sensors file, under the names the analysis reads.
        Assert.Equal({"Advanced.XML", "Gains.XML", "VFCurves.xml", "headings.xml", "remoteaccess.xml"}, IO.Directory.GetFiles(Folder).Select(AddressOf IO.Path.GetFileName).OrderBy(Function(n) n, StringComparer.Ordinal))
        Dim curves As New Curves
        curves.ReadXml(Folder & "VFCurves.xml")
        ' With curve 1 and frequency 1, for example, the filter is "Index = 1 AND Frequency = 1".
        ' Single throws if no row or more than one row matches.
        Assert.Equal(0.123, curves.Tables("Set 1 Curves").Select("Index = " & curve & " AND Frequency = " & frequency).Single()("Amplitude"))

        ' Dropping the instance makes the next open build Preferences again, so every table below
        ' is read from the files, not kept from memory.
        Global.Seismograph_Data_Analysis.My.MyProject.Forms.Preferences = Nothing
        ' Opening at the Gains tab still loads every tab's table.
        InPreferences(Main.RRBSpecialGains,
            Sub(p)
                Assert.Equal("North pit", Table(p.HeadingDataGridView).Rows(0)("Heading"))
                Assert.Equal(5000, Table(p.RemoteDataDataGridView).Rows(0)("Port"))
                Assert.Equal(2.5, Table(p.GainsDataGridView).Rows(0)("Gain"))
                Assert.Equal("Hydrophone", CType(p.RecordsBindingSource.DataSource, DataTable).Rows(0)("Name1"))
            End Sub)
    End Sub

    ' The set 1 data button of the Curves tab: edit in its dialog, then save and close it.
    Private Sub EditSet1(p As Preferences, edit As Action(Of VFDataSet1))
        Ui.Answering(AddressOf p.ButtonSet1Data.PerformClick,
            Function(f)
                Dim dialog = TryCast(f, VFDataSet1)
                If dialog Is Nothing Then Return False
                edit(dialog)
                dialog.ButtonSaveCurves.PerformClick()
                dialog.Close()
                Return True
            End Function)
    End Sub

    <Fact>
    Public Sub ACurveWithOnePointGetsAZeroPointPerHertzInItsSetDialog()
        Dim curves As New Curves
        ' Criteria 7 has one set-1 point, at frequency 3 with amplitude 0.5. Its Titles row holds
        ' 1 and 4 in its fourth and fifth values.
        curves.Tables("Titles").Rows.Add(7, "Test", "One point", 1, 4, 0)
        curves.Tables("Set 1 Curves").Rows.Add(7, 3, 0.5)
        IO.File.WriteAllText(Folder & "VFCurves.xml", curves.GetXml())
        Dim shown As New List(Of String)
        InPreferences(Main.RRBCurves,
            Sub(p)
                EditSet1(p, Sub(dialog)
                                For Each r As DataGridViewRow In dialog.Set_1_CurvesDataGridView.Rows
                                    shown.Add(String.Format(Globalization.CultureInfo.InvariantCulture, "{0}|{1}", r.Cells(1).Value, r.Cells(2).Value))
                                Next
                            End Sub)
            End Sub)
        ' The dialog keeps the stored point first, then adds zero-amplitude points 1 to 4, the
        ' same span as the Titles row's 1 and 4. Frequency 3 therefore appears twice.
        Assert.Equal({"3|0.5", "1|0", "2|0", "3|0", "4|0"}, shown)
        ' All five rows are saved under index 7, including both rows at frequency 3.
        Assert.Equal({"7|3|0.5", "7|1|0", "7|2|0", "7|3|0", "7|4|0"}, Rows(New Curves, Folder & "VFCurves.xml", "Set 1 Curves"))
    End Sub

    <Fact>
    Public Sub APointSavedInTheSetDialogIsKeptWhenTheCurvesTabSaves()
        Dim curves As New Curves
        ' With two points, at frequencies 1 and 4, no zero points are added: the saved file below
        ' holds just the two rows.
        curves.Tables("Titles").Rows.Add(7, "Test", "Two points", 1, 4, 0)
        curves.Tables("Set 1 Curves").Rows.Add(7, 1, 0.5)
        curves.Tables("Set 1 Curves").Rows.Add(7, 4, 0.5)
        IO.File.WriteAllText(Folder & "VFCurves.xml", curves.GetXml())
        InPreferences(Main.RRBCurves,
            Sub(p)
                EditSet1(p, Sub(dialog) dialog.Set_1_CurvesDataGridView.Rows(1).Cells(2).Value = 0.25)
                ' Saving the Curves tab after the dialog must not write the tab's older copy of
                ' set 1 over the dialog's change.
                p.ButtonSaveCurves.PerformClick()
            End Sub)
        Assert.Equal({"7|1|0.5", "7|4|0.25"}, Rows(New Curves, Folder & "VFCurves.xml", "Set 1 Curves"))
    End Sub

    <Fact>
    Public Sub SettingsAreKeptAndShownOnTheNextOpen()
        ' These values are set before the dialog opens, so it has to show them. The final asserts,
        ' made after the dialog closes, check that they are kept.
        S.EnableDTR = False
        S.FilterABW = False
        S.AnalysisForm = "Old"
        S.ModemString = "ATS0=1"
        S.ABWFilterStart = 2
        S.ABWFilterEnd = 80
        S.DefaultBaudRate = 9600
        InPreferences(Main.RRBComSetup,
            Sub(p)
                Assert.False(p.CheckBoxDTR.Checked)
                Assert.Equal("ATS0=1", p.TextBoxModemString.Text)
                Assert.Equal("2", p.TextBoxFilterFrom.Text)
                ' Filter From is disabled because FilterABW is False.
                Assert.False(p.TextBoxFilterFrom.Enabled)
                ' Every box holds a value its own check accepts ("at least 2" for Filter From).
                Assert.True(p.ValidateChildren())
                p.BaudOther.PerformClick()
                Assert.True(p.TextBoxBaud.Enabled)
                p.Baud19200.PerformClick()
                Assert.False(p.TextBoxBaud.Enabled)
            End Sub)
        Assert.False(S.EnableDTR)
        Assert.False(S.FilterABW)
        Assert.Equal("Old", S.AnalysisForm)
        Assert.Equal("ATS0=1", S.ModemString)
        Assert.Equal(2, S.ABWFilterStart)
        Assert.Equal(80, S.ABWFilterEnd)
        Assert.Equal(19200, S.DefaultBaudRate)
    End Sub

    <Fact>
    Public Sub WrongAlphaBlastCodeIsRefused()
        ' The test starts from an empty code.
        S.ProgramMode = "Advanced"
        S.ABWCode = ""
        Dim serial As String = "N/A"
        ' The form is expected to show the machine serial read from this Linux file, or "N/A"
        ' where the file is absent.
        If IO.File.Exists("/sys/class/dmi/id/product_serial") Then serial = IO.File.ReadAllText("/sys/class/dmi/id/product_serial").Trim()
        Dim seen As List(Of String) = Nothing
        InPreferences(Main.RRBAlphaBlast,
            Sub(p)
                Assert.Equal(serial, p.TextBoxComputerSN.Text)
                p.TextBoxABWCode.Text = "WRONG-CODE"
                seen = Ui.Answering(AddressOf p.ButtonABWCode.PerformClick)
            End Sub)
        Assert.Contains(seen, Function(w) w.Contains("The authorization code is invalid."))
        Assert.Equal("", S.ABWCode)
        ' SetMode is run again. With the code still empty, the AlphaBlast tab stays collapsed.
        publicEvents.SetMode()
        Assert.Equal(ElementVisibility.Collapsed, Main.RadRibbonBarCommandTabABW.Visibility)
    End Sub

    <Fact>
    Public Sub ColorBandsOkStoresTheBands()
        ' The ColorBands default instance is shown modally. OK is the only button pressed, and the
        ' settings are read after it returns.
        Ui.Answering(Sub() Global.Seismograph_Data_Analysis.My.MyProject.Forms.ColorBands.ShowDialog(),
            Function(f)
                Dim bands = TryCast(f, ColorBands)
                If bands Is Nothing Then Return False
                bands.TextBoxAmp2.Text = "35"
                bands.TextBoxHz5.Text = "70"
                bands.OK_Button.PerformClick()
                Return True
            End Function)
        Assert.Equal(35, S.ColorBand2Amp)
        Assert.Equal(70, S.ColorBand5Hz)
    End Sub

    ' A heading typed into the grid's new row, its last cell still being typed, is saved.
    <Fact>
    Public Sub HeadingTypedInTheNewRowIsSaved()
        InPreferences(Main.RRBHeadings,
            Sub(p)
                Dim grid = p.HeadingDataGridView
                For Each cell In {0, 1}
                    ' Cell 0 is typed into the grid's new row. Cell 1 then stays on the row the
                    ' first edit turned into a real row, not on the new row that appears below it.
                    grid.CurrentCell = grid.Rows(If(cell = 0, grid.NewRowIndex, grid.CurrentCell.RowIndex)).Cells(cell)
                    grid.BeginEdit(True)
                    grid.EditingControl.Text = {"Quarry", "North pit"}(cell)
                Next
                p.ButtonSaveHeadings.PerformClick()
            End Sub)
        ' The third cell was never typed, so it reads back as "".
        Assert.Contains("Quarry|North pit|", Rows(New DataSet1, S.HeadingsPath, "Headings"))
    End Sub

    ' The Headings dialog opened three times, as the program opens it, with clicks in its grid and
    ' closed from the grid, keeps every heading of the file, one added to the file in between too.
    <Fact>
    Public Sub HeadingsDialogOpenedAgainKeepsEveryHeading()
        ' The file starts with two headings in DataSet1's XML namespace.
        IO.File.WriteAllText(S.HeadingsPath, "<DataSet1 xmlns=""http://tempuri.org/DataSet1.xsd""><Headings><Code>A</Code><Heading>Alpha</Heading></Headings><Headings><Code>B</Code><Heading>Bravo</Heading></Headings></DataSet1>")
        ' Only the middle pass adds a heading, C, just before the closing tag. Replacing with ""
        ' leaves the file unchanged on the first and third passes.
        For Each added In {"", "<Headings><Code>C</Code><Heading>Charlie</Heading></Headings>", ""}
            IO.File.WriteAllText(S.HeadingsPath, IO.File.ReadAllText(S.HeadingsPath).Replace("</DataSet1>", added & "</DataSet1>"))
            ' Reset on each pass, so every showing gets its clicks once. Later calls for the same
            ' dialog return True and other windows return False.
            Dim done = False
            Ui.Answering(Sub() Global.Seismograph_Data_Analysis.My.MyProject.Forms.Headings.ShowDialog(),
                Function(f)
                    Dim dialog = TryCast(f, Headings)
                    If dialog Is Nothing OrElse done Then Return dialog IsNot Nothing
                    done = True
                    Dim grid = dialog.HeadingsDataGridView
                    grid.Focus()
                    ' Every real row is made current in turn; the new row is skipped.
                    For Each row In grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).ToList()
                        grid.CurrentCell = row.Cells(0)
                    Next
                    dialog.Close()
                    Return True
                End Function)
        Next
        ' All three headings come back once each, in file order.
        Assert.Equal({"A|Alpha|", "B|Bravo|", "C|Charlie|"}, Rows(New DataSet1, S.HeadingsPath, "Headings"))
    End Sub

    ' Convert with no VFCurves.mdb in the working folder says so and leaves VFCurves.xml as it was.
    <Fact>
    Public Sub CurvesConvertedWithoutTheOldDatabaseKeepTheCurvesFile()
        Dim curves As New Curves
        curves.Tables("Titles").Rows.Add(Nothing, "USBM", "USBM RI 8507", 1, 100, 0)
        IO.File.WriteAllText(Folder & "VFCurves.xml", curves.GetXml())
        ' The exact text before Convert, compared after it.
        Dim kept = IO.File.ReadAllText(Folder & "VFCurves.xml")
        Dim others As New List(Of String)
        InPreferences(Main.RRBCurves, Sub(p) Ui.Answering(AddressOf p.ButtonConvertCurves.PerformClick, Choose("", others)))
        Assert.Equal(kept, IO.File.ReadAllText(Folder & "VFCurves.xml"))
        ' The message names the missing VFCurves.mdb.
        Assert.Contains(others, Function(w) w.Contains("VFCurves.mdb"))
    End Sub

    ' Store Headings opened again after the headings file was damaged: Select keeps the file as it is.
    <Fact>
    Public Sub StoreHeadingsKeepsAHeadingsFileItCannotRead()
        IO.File.WriteAllText(S.HeadingsPath, "<DataSet1 xmlns=""http://tempuri.org/DataSet1.xsd""><Headings><Code>A</Code><Heading>Alpha</Heading></Headings></DataSet1>")
        ' The first pass reads a valid file.
        For Each damaged In {False, True}
            ' The second pass cuts the file off inside an element, so it can no longer be read as
            ' XML.
            If damaged Then IO.File.WriteAllText(S.HeadingsPath, "<DataSet1 xmlns=""http://tempuri.org/DataSet1.xsd""><Headings><Code>A</Code><Heading>Alpha</Heading></Headings><Headings><Code>B")
            Ui.Answering(Sub() Global.Seismograph_Data_Analysis.My.MyProject.Forms.StoreHeadings.ShowDialog(),
                Function(f)
                    Dim store = TryCast(f, StoreHeadings)
                    If store Is Nothing Then Return False
                    store.HeadingsDataGridView.CurrentCell = store.HeadingsDataGridView.Rows(0).Cells(1)
                    store.ButtonSelect.PerformClick()
                    store.Close()
                    Return True
                End Function)
        Next
        ' The file still ends with the cut-off text, which shows Select did not rewrite it.
        Assert.EndsWith("<Code>B", IO.File.ReadAllText(S.HeadingsPath))
    End Sub

End Class
