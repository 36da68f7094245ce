Imports Telerik.WinControls

' The program's own start form and its ribbon, as MyApplication.OnCreateMainForm creates it.
Public Class StartTests

    Private ReadOnly S As Global.Seismograph_Data_Analysis.My.MySettings = Global.Seismograph_Data_Analysis.My.MySettings.Default

    <Fact>
    Public Sub StartShowsMainFormWithTheCommunicationTabSelected()
        Dim main = Global.Seismograph_Data_Analysis.My.MyProject.Forms.MainForm
        main.Show()
        Application.DoEvents()
        Assert.True(main.IsMdiContainer)
        Dim tabs = main.RadRibbonBar1.RibbonBarElement.TabStripElement
        Assert.Same(main.RadRibbonBarCommandTabCommunication, tabs.SelectedTab)
        Assert.Equal(ElementVisibility.Collapsed, main.RadRibbonBarCommandTabReview.Visibility)
    End Sub

    ''' <summary>Picks a level in the Program Mode dialog and presses OK, as a user does.</summary>
    Private Shared Sub ChooseMode(main As MainForm, pick As Func(Of ProgramMode, RadioButton))
        Ui.Answering(AddressOf main.RRBMode.PerformClick,
                     Function(f)
                         Dim dialog = TryCast(f, ProgramMode)
                         If dialog Is Nothing Then Return False
                         pick(dialog).PerformClick()
                         dialog.OK_Button.PerformClick()
                         Return True
                     End Function)
    End Sub

    <Fact>
    Public Sub ProgramModeSwitchesTheRibbon()
        S.ProgramMode = "Basic"
        S.ABWCode = ""
        Dim main = Global.Seismograph_Data_Analysis.My.MyProject.Forms.MainForm
        main.Show()
        ChooseMode(main, Function(d) d.RadioButtonAdvanced)
        Assert.Equal("Advanced", S.ProgramMode)
        Assert.Equal(ElementVisibility.Visible, main.RadRibbonBarCommandTabAdvanced.Visibility)
        Assert.Equal(ElementVisibility.Visible, main.RadRibbonBarChunkAutoReceive.Visibility)
        Assert.Equal(ElementVisibility.Visible, main.RRBAlphaBlast.Visibility)
        ' No Alpha-Blast code: its tab stays hidden even in Advanced mode.
        Assert.Equal(ElementVisibility.Collapsed, main.RadRibbonBarCommandTabABW.Visibility)
        ChooseMode(main, Function(d) d.RadioButtonBasic)
        Assert.Equal("Basic", S.ProgramMode)
        Assert.Equal(ElementVisibility.Collapsed, main.RadRibbonBarCommandTabAdvanced.Visibility)
        Assert.Equal(ElementVisibility.Collapsed, main.RadRibbonBarChunkTerminal.Visibility)
        Assert.Equal(ElementVisibility.Collapsed, main.RRBAnalyze.Visibility)
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersion()
        Dim main = Global.Seismograph_Data_Analysis.My.MyProject.Forms.MainForm
        main.Show()
        Dim version As String = Nothing
        Ui.Answering(AddressOf main.RadMenuItemAbout.PerformClick,
                     Function(f)
                         Dim about = TryCast(f, About)
                         If about IsNot Nothing Then version = about.LabelVersion.Text
                         Return False
                     End Function)
        ' The version of the program that runs (here the test runner, which hosts it).
        Assert.Equal("Version " & Global.Seismograph_Data_Analysis.My.Application.Info.Version.ToString(), version)
    End Sub

    <Fact>
    Public Sub CloseSavesTheSettings()
        Dim main = Global.Seismograph_Data_Analysis.My.MyProject.Forms.MainForm
        main.Show()
        S.LogoPath = "closed.bmp"
        main.RadMenuItemClose.PerformClick()
        Assert.True(main.IsDisposed)
        S.LogoPath = ""
        S.Reload()
        Assert.Equal("closed.bmp", S.LogoPath)
        S.LogoPath = ""
        S.Save()
    End Sub

    ''' <summary>
    ''' One item of each ribbon tab, clicked as the user reaches it, opens its target.
    ''' (The Alpha-Blast tab is out of reach without a code.)
    ''' </summary>
    <Fact>
    Public Sub OneItemPerTabReachesItsTarget()
        Dim data = IO.Path.Combine(IO.Path.GetTempPath(), "start-" & Guid.NewGuid().ToString("N")) & "/"
        IO.Directory.CreateDirectory(data)
        For Each f In IO.Directory.GetFiles(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(StartTests).Assembly.Location), "../../../../../stubs/Seismograph/records/wave"))
            IO.File.Copy(f, data & IO.Path.GetFileName(f))
        Next
        S.DataPath = data
        S.RemotePath = data & "remote.xml"
        IO.File.WriteAllText(S.RemotePath, New Remote().GetXml())
        S.ProgramMode = "Advanced"
        Dim main = Global.Seismograph_Data_Analysis.My.MyProject.Forms.MainForm
        main.Show()
        Dim cancel = Function(f As Form)
                         f.DialogResult = DialogResult.Cancel
                         Return True
                     End Function
        Dim forms = Function() Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible).Select(Function(f) f.Name).ToList()
        Try
            ' Communication: a remote contact starts by picking the station.
            Dim dialog As String = Nothing
            Ui.Answering(AddressOf main.RRBRemoteContact.PerformClick, Function(f)
                                                                             dialog = f.Name
                                                                             Return cancel(f)
                                                                         End Function)
            Assert.Equal("DialModem", dialog)
            ' Processing: Review lists the records of the data folder; the Review tab shows.
            main.RRBReview.PerformClick()
            Dim review = Global.Seismograph_Data_Analysis.My.MyProject.Forms.ReviewRecords
            Dim until = Date.Now.AddSeconds(10)
            Do
                Ui.Pump(100)
            Loop Until review.Enabled AndAlso review.DataGridView1.RowCount = 3 OrElse Date.Now > until
            Assert.Same(main, review.MdiParent)
            Assert.Equal(3, review.DataGridView1.RowCount)
            Assert.Same(main.RadRibbonBarCommandTabReview, main.RadRibbonBar1.RibbonBarElement.TabStripElement.SelectedTab)
            ' Review: Select All ticks every record.
            main.RRBSelectAll.PerformClick()
            Assert.Equal(3, publicEvents.SelectedRecords.Length)
            ' Preferences: Program Mode opens its dialog.
            Ui.Answering(AddressOf main.RRBMode.PerformClick, Function(f)
                                                                  dialog = f.Name
                                                                  Return cancel(f)
                                                              End Function)
            Assert.Equal("ProgramMode", dialog)
            ' Communication ▸ Advanced Terminal opens the terminal and the Advanced tab; there, Clear Capture empties the buffer.
            main.RRBAdvancedTerminal.PerformClick()
            Assert.Contains("AdvancedCommunication", forms())
            publicEvents.CaptureBuffer = "captured"
            Ui.Answering(AddressOf main.RRBClearCapture.PerformClick)
            Assert.Equal("", publicEvents.CaptureBuffer)
            ' Simple (Communication form): Preview Record asks for a highlighted record first.
            Dim seen = Ui.Answering(AddressOf main.RRBReviewRecord.PerformClick)
            Assert.Contains(seen, Function(w) w.Contains("Highlight a record"))
            ' Analyze: Analyze on the ticked records opens the analysis form chosen in Preferences.
            S.AnalysisForm = "Old"
            main.RRBAnalyze.PerformClick()
            Ui.Pump()
            Assert.Contains("Analyze", forms())
            Assert.Equal(ElementVisibility.Visible, main.RadRibbonBarCommandTabAnalyze.Visibility)
            main.RadMenuItem2x2.PerformClick()
            Assert.Equal("2x2", S.MultiRecord)
            Assert.Equal(ElementVisibility.Collapsed, main.RadRibbonBarCommandTabABW.Visibility)
        Finally
            ' Last opened first: Analyze, when it closes, shows Review again, which would be a new one if Review closed first.
            For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot main).Reverse().ToList()
                f.Close()
            Next
            Ui.Pump(100)
            main.Close()
        End Try
    End Sub

End Class
