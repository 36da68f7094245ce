' AR1-AR4: AutoReceive, opened from MainForm's ribbon; the seismograph stand-in (stubs/Seismograph)
' calls in over TCP; mail, FTP and the ClientData database are the servers of .ci/services.
Public Class AutoReceiveTests
    Implements IDisposable

    ''' <summary>
    ''' Default form instances are shared by every test in the process, so MainForm and AutoReceive
    ''' carry over from one test to the next.
    ''' </summary>
    Private ReadOnly Forms As Global.Seismograph_Data_Analysis.My.MyProject.MyForms = Global.Seismograph_Data_Analysis.My.MyProject.Forms
    ''' <summary>
    ''' The program's settings object is shared too; the constructor overwrites the values each test
    ''' depends on before any form is opened.
    ''' </summary>
    Private ReadOnly Settings As Global.Seismograph_Data_Analysis.My.MySettings = Global.Seismograph_Data_Analysis.My.MySettings.Default
    ''' <summary>
    ''' Five levels above the test assembly's folder, with a trailing slash, so that Root &amp;
    ''' "stubs/..." builds a full path.
    ''' </summary>
    Private ReadOnly Root As String = IO.Path.GetFullPath(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(AutoReceiveTests).Assembly.Location), "../../../../../"))
    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets its own 8-hex-digit Id. The Id
    ''' keeps its work folder, client ID "AR"+Id, mail recipients and FTP folder apart from every
    ''' other test's.
    ''' </summary>
    Private ReadOnly Id As String = Guid.NewGuid().ToString("N").Substring(0, 8)
    Private ReadOnly Work As String = "/tmp/autoreceive" & Id & "/"
    ''' <summary>
    ''' The folder of the services' files: the SQLite database under sql/, the mail store under
    ''' mail/box/new and the FTP root under ftp/.
    ''' </summary>
    Private ReadOnly RunDir As String = If(Environment.GetEnvironmentVariable("RUN_DIR"), "/tmp/sda-run")
    Private Unit As Process

    Sub New()
        IO.Directory.CreateDirectory(Work & "data")
        ' The program takes this path with a backslash ending. Reads and writes from the tests use
        ' Work & "data/...", and AR4 compares LogFilePath against the backslash form.
        Settings.AutoReceiveDataPath = Work & "data\"
        Settings.LogFilePath = Work
        ' A fresh free port for each test, so a listener left over from an earlier test cannot
        ' make Activate fail.
        Settings.TCPListenPort = FreePort()
        Settings.EmailSMTP = "127.0.0.1"
        Settings.EmailPort = 2525
        Settings.EmailSender = "sda@example.com"
        Settings.UseAuthentication = False
        Settings.AirUnits = 0
        Settings.Units = 0
        ' AR3 and AR4 expect velocities as counts / 100 shown with this "in/sec" label.
        Settings.UnitsLabel = "in/sec"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The open forms are copied with ToList first, because closing a form changes
        ' Application.OpenForms while the loop is still walking it.
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            ' MainForm stays open, because Open shows it again and clicks its ribbon in every
            ' test.
            If f IsNot Forms.MainForm Then f.Close()
        Next
        Ui.Pump(100)
        If Unit IsNot Nothing AndAlso Not Unit.HasExited Then Unit.Kill()
        ' Removes only this test's rows, keyed by "AR"+Id, from all four tables. A DELETE that
        ' matches nothing does no harm, so tests that wrote no rows are covered.
        Sql("DELETE FROM Data WHERE ClientID = 'AR" & Id & "'; DELETE FROM Images WHERE ClientID = 'AR" & Id & "'; DELETE FROM Clients WHERE ClientID = 'AR" & Id & "'; DELETE FROM Stations WHERE ClientID = 'AR" & Id & "';")
        If IO.Directory.Exists(RunDir & "/ftp/ar" & Id) Then IO.Directory.Delete(RunDir & "/ftp/ar" & Id, True)
        IO.Directory.Delete(Work, True)
    End Sub

    Private Shared Function FreePort() As Integer
        ' Binding to port 0 lets the OS pick an unused port. It is read from LocalEndpoint and
        ' released at once, so the program can bind it later.
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
    End Function

    ' Runs statements on the SQL Server stand-in's ClientData file; rows come back "|" between columns.
    Private Function Sql(statements As String) As String
        ' ".timeout 5000" makes sqlite3 wait up to 5 s for a lock held by the database service
        ' instead of failing as busy. All statements go in one double-quoted argument, so they
        ' must not contain a double quote.
        Dim p = Process.Start(New ProcessStartInfo("sqlite3", "-cmd "".timeout 5000"" " & RunDir & "/sql/ClientData.db """ & statements & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Output is read to the end before WaitForExit, so a full pipe cannot block the child.
        ' Trim drops the trailing newline, so a one-row result compares equal to a literal, as in
        ' AR3.
        Sql = p.StandardOutput.ReadToEnd().Trim()
        p.WaitForExit()
    End Function

    ' The message the SMTP server kept for a recipient.
    Private Function Mail(recipient As String) As String
        ' Each file in new/ is one stored message. The first one whose text contains "To: " plus
        ' the recipient is returned.
        For Each f In IO.Directory.GetFiles(RunDir & "/mail/box/new")
            Dim text = IO.File.ReadAllText(f)
            If text.Contains("To: " & recipient) Then Return text
        Next
        ' No message gives an empty string, so a failing Assert.Contains shows an empty actual
        ' value rather than throwing here.
        Return ""
    End Function

    Private Function Open() As AutoReceive
        Dim main = Forms.MainForm
        ' The ribbon button lives on MainForm, so MainForm must be shown before it can be clicked.
        main.Show()
        main.RRBAutoReceive.PerformClick()
        Ui.Pump(300)
        ' After a close, VB's default-instance property gives a new AutoReceive, so Open works
        ' again in ClosingTheWindowWhileActiveEndsListening.
        Return Forms.AutoReceive
    End Function

    ''' <summary>
    ''' Clicks Activate; while listening, every 200 ms step runs until it returns True, then
    ''' Deactivate is clicked (after 30 s at the latest).
    ''' </summary>
    Private Sub Listen(form As AutoReceive, [step] As Func(Of Boolean))
        Dim until = Date.Now.AddSeconds(30)
        ' A WinForms timer ticks on the UI thread. The Activate click below does not return until
        ' listening stops, so every step runs from inside that click.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   ' Or evaluates both sides, so the step still runs on the tick
                                   ' that hits the 30 s deadline.
                                   If [step]() Or Date.Now > until Then
                                       timer.Stop()
                                       ' The second click on the same button deactivates. Only
                                       ' then does the click started at the end of Listen return.
                                       form.ButtonActivate.PerformClick()
                                   End If
                               End Sub
        timer.Start()
        form.TabControl1.SelectedTab = form.Communications
        form.ButtonActivate.PerformClick()
    End Sub

    ''' <summary>Lets the stand-in, serving the given records of records/wave, call in once.</summary>
    Private Sub CallIn(form As AutoReceive, ParamArray records() As String)
        Dim recs = Work & "unit/"
        IO.Directory.CreateDirectory(recs)
        For Each r In records
            IO.File.Copy(Root & "stubs/Seismograph/records/wave/" & r, recs & r)
        Next
        Listen(form, Function()
                         If Unit Is Nothing Then Unit = Process.Start(New ProcessStartInfo("mono", """" & Root & "stubs/Seismograph/bin/Release/net48/SeismographStandIn.exe"" --records " & recs & " --call-in 127.0.0.1:" & Settings.TCPListenPort) With {.UseShellExecute = False, .RedirectStandardOutput = True})
                         ' The call counts as done once the connection log shows either ending
                         ' text; otherwise the 30 s deadline in Listen applies.
                         Return form.TextBoxLog.Text.Contains("Process Finished.") Or form.TextBoxLog.Text.Contains("Stopped")
                     End Function)
    End Sub

    ''' <summary>Plays a unit calling in with the given report; returns what the program answers.</summary>
    Private Function Report(form As AutoReceive, text As String) As String
        ' Stays empty if the deadline passes before any answer comes.
        Dim answer = ""
        Dim client As Net.Sockets.TcpClient = Nothing
        Listen(form, Function()
                         If client Is Nothing Then
                             ' The client connects on the first tick, once the form listens. ASCII
                             ' is one byte per character, so text.Length is the byte count.
                             client = New Net.Sockets.TcpClient("127.0.0.1", Settings.TCPListenPort)
                             client.GetStream().Write(System.Text.Encoding.ASCII.GetBytes(text), 0, text.Length)
                             Return False
                         End If
                         ' A zero-timeout Poll for read is true when bytes are waiting or the peer
                         ' has closed. Until then the step returns False and is tried again 200 ms
                         ' later.
                         If Not client.Client.Poll(0, Net.Sockets.SelectMode.SelectRead) Then Return False
                         ' An answer, or none when the program closed the link.
                         Dim b(15) As Byte
                         ' 16 bytes is room for a short answer. A closed link makes Read return 0,
                         ' which gives "" — the case of the unparsable report in the theory.
                         answer = System.Text.Encoding.ASCII.GetString(b, 0, client.GetStream().Read(b, 0, b.Length))
                         Return True
                     End Function)
        client.Close()
        Return answer
    End Function

    ' AR1
    <Fact>
    Public Sub SettingsAreSavedAndListeningStartsAndStops()
        ' Events for SN 0 and SN 999; only the SN 0 row belongs to the unit a new records file
        ' starts on.
        IO.File.WriteAllText(Work & "data/AutoReceiveEvents.xml", "<AutoReceiveData xmlns=""http://tempuri.org/AutoReceiveData.xsd""><EventData><SN>0</SN><Event>1</Event></EventData><EventData><SN>999</SN><Event>1</Event></EventData></AutoReceiveData>")
        Dim form = Open()
        Assert.True(form.Visible)
        Assert.Equal(1, form.DataGridViewEvents.Rows.Count)   ' the events of the unit shown (SN 0, a new file's row)
        form.TextBoxSN.Text = "1234"
        form.TextBoxDescription.Text = "Quarry"
        ' Save writes AutoReceive.xml into the data folder set in the constructor, which is where
        ' it is read back.
        form.ToolStripButtonSave.PerformClick()
        Dim saved As New AutoReceiveDataSet
        saved.ReadXml(Work & "data/AutoReceive.xml")
        Assert.Equal({"1234", "Quarry"}, {saved.Tables("Records").Rows(0)("SN").ToString(), saved.Tables("Records").Rows(0)("Description")})

        Dim listening As New List(Of Boolean)
        ' Asks the OS for its active TCP listeners, so the check sees the real socket and not the
        ' form's own idea of its state.
        Dim active = Function() Net.NetworkInformation.IPGlobalProperties.GetIPGlobalProperties().GetActiveTcpListeners().Any(Function(p) p.Port = Settings.TCPListenPort)
        ' Three samples, 200 ms apart, all taken while the form listens. The third one ends the
        ' listening.
        Listen(form, Function()
                         listening.Add(active())
                         Return listening.Count = 3
                     End Function)
        Assert.Equal({True, True, True}, listening)
        ' Once Listen returns, the port must be free again.
        Assert.False(active())
        Assert.StartsWith("AutoReceive is Inactive", form.ButtonActivate.Text)
    End Sub

    ' AR1: closing the window while it listens ends the listening (the Activate click returns), and
    ' the main window goes on. Still listening 5 s after, the loop is ended from outside.
    <Fact>
    Public Sub ClosingTheWindowWhileActiveEndsListening()
        Dim form = Open()
        Dim ticks = 0
        ' Tick 1, at about 250 ms, closes the form. Tick 20, at about 5 s, clears the private
        ' IsActive field through reflection as a fallback that ends the loop.
        Dim timer As New Timer With {.Interval = 250}
        AddHandler timer.Tick, Sub()
                                   ticks += 1
                                   If ticks = 1 Then form.Close()
                                   If ticks = 20 Then GetType(AutoReceive).GetField("IsActive", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(form, False)
                               End Sub
        timer.Start()
        form.TabControl1.SelectedTab = form.Communications
        form.ButtonActivate.PerformClick()
        timer.Stop()
        ' The ticks count only grows while the click pumps messages. A count of 1 shows that
        ' closing the form ended the click, without the fallback.
        Assert.Equal(1, ticks)
        Assert.True(Open().Visible)
    End Sub

    ' AR1: a listen port another program holds is reported, and the form does not claim to listen.
    ' Should it listen anyway, the loop is ended from outside after 3 s.
    <Fact>
    Public Sub ListenPortInUseIsReportedAndTheFormStaysInactive()
        ' Holding the port on any address makes the form's own bind fail.
        Dim holder As New Net.Sockets.TcpListener(Net.IPAddress.Any, Settings.TCPListenPort)
        holder.Start()
        Dim form = Open()
        ' Fallback: after 3 s the button is clicked again, so the test does not hang if the form
        ' listens anyway.
        Dim timer As New Timer With {.Interval = 3000}
        AddHandler timer.Tick, Sub()
                                   timer.Stop()
                                   form.ButtonActivate.PerformClick()
                               End Sub
        timer.Start()
        form.TabControl1.SelectedTab = form.Communications
        Dim said = Ui.Answering(Sub() form.ButtonActivate.PerformClick())
        timer.Stop()
        holder.Stop()
        ' The failure must be reported exactly once.
        Assert.Single(said)
        Assert.StartsWith("AutoReceive is Inactive", form.ButtonActivate.Text)
        ' The log never reached the waiting state, so no listen loop was entered.
        Assert.DoesNotContain("Waiting for Connections", form.TextBoxLog.Text)
        ' A port that is no number is told in the same way.
        form.TextBoxTCPListenPort.Text = "abc"
        ' The same 3 s fallback guards the second attempt.
        timer.Start()
        said = Ui.Answering(Sub() form.ButtonActivate.PerformClick())
        timer.Stop()
        Assert.Single(said)
        Assert.StartsWith("AutoReceive is Inactive", form.ButtonActivate.Text)
    End Sub

    ' AR2
    <Fact>
    Public Sub CallInSavesEachNewEventNamedFromItsOwnDateAndLogsIt()
        ' A records file for unit 1234 with its DataFolder set to this test's data folder, so the
        ' saved .dtb files land there.
        IO.File.WriteAllText(Work & "data/AutoReceive.xml", "<AutoReceiveDataSet xmlns=""http://tempuri.org/DataSet2.xsd""><Records><SN>1234</SN><DataFolder>" & Work & "data\</DataFolder><Description>Quarry</Description></Records></AutoReceiveDataSet>")
        Dim form = Open()
        CallIn(form, "1234202406031435001.dtb", "1234202406040912002.dtb", "1234202406051648003.dtb")
        Dim names = {"1234202406031435001.dtb", "1234202406040912002.dtb", "1234202406051648003.dtb"}
        ' The names are sorted, because GetFiles gives no guaranteed order.
        Assert.Equal(names, IO.Directory.GetFiles(Work & "data", "*.dtb").Select(Function(f) IO.Path.GetFileName(f)).OrderBy(Function(f) f).ToArray())
        ' The file is the record as the unit sent it, up to its "OK" CR, and the calibration date (B608: 5 12 24).
        Dim sent = IO.File.ReadAllText(Root & "stubs/Seismograph/records/wave/" & names(1), Text.Encoding.GetEncoding(28591))
        ' IndexOf finds "OK" + CRLF, and +3 keeps "OK" and its CR. For an index of 100, Left takes
        ' 103 characters ending in "OK" & vbCr; then come CRLF, "#CalDate", the short date and a
        ' final CR.
        Assert.Equal(Strings.Left(sent, sent.IndexOf("OK" & vbCrLf) + 3) & vbCrLf & "#CalDate" & Format(#5/12/2024#, "short date") & vbCr,
                     IO.File.ReadAllText(Work & "data/" & names(1), Text.Encoding.GetEncoding(28591)))
        ' Peaks from the headers: counts / 100 in/s; air 2 * counts / 100 mb as dB re 2E-7 mb.
        Dim events As New AutoReceiveData
        events.ReadXml(Work & "data/AutoReceiveEvents.xml")
        ' Worked values: R/V/T counts 25/30/20 give 0.25/0.3/0.2. Air 10 counts give 2*10/100 =
        ' 0.2 mb, and 20*log10(0.2/2E-7) = 20*log10(1E6) = 120 dB.
        Assert.Equal({"1 2024-06-03 14:35 0.25 0.3 0.2 120", "2 2024-06-04 09:12 0.4 0.22 0.31 123", "3 2024-06-05 16:48 0.12 0.18 0.09 116"},
                     events.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) r("Event") & " " & Format(r("Date/Time"), "yyyy-MM-dd HH:mm") & " " & r("Radial") & " " & r("Vertical") & " " & r("Transverse") & " " & r("Acoustic")).ToArray())
        ' One row in the data log for each of the three events saved.
        Assert.Equal(3, form.DataGridView1.Rows.Count)
        form.TabControl1.SelectedTab = form.Setup
        Ui.Pump(100)
        ' The events grid on Setup shows the same three events read back from
        ' AutoReceiveEvents.xml.
        Assert.Equal(3, form.DataGridViewEvents.Rows.Count)
    End Sub

    ' AR3
    <Fact>
    Public Sub CallInSendsTheUnitsNotifications()
        ' The FTP server's folder for this test's RemoteFolder; it must exist before the upload.
        Dim ftp = RunDir & "/ftp/ar" & Id
        IO.Directory.CreateDirectory(ftp)
        IO.Directory.CreateDirectory(Work & "images")
        ' Unit 1000, another station of the client, is on screen while 1234 calls.
        IO.File.WriteAllText(Work & "data/AutoReceive.xml", "<AutoReceiveDataSet xmlns=""http://tempuri.org/DataSet2.xsd""><Records><SN>1000</SN><ClientID>AR" & Id & "</ClientID><StationID>Pit</StationID></Records><Records><SN>1234</SN><DataFolder>" & Work & "data\</DataFolder><Description>Quarry</Description>" &
            "<SendSMS>true</SendSMS><SMSAddresses>sms" & Id & "@example.com</SMSAddresses><SendEmail>true</SendEmail><EmailAddresses>ops" & Id & "@example.com</EmailAddresses>" &
            "<CreateImage>true</CreateImage><ImageFolder>" & Work & "images\</ImageFolder><EmailImage>true</EmailImage><UploadImage>true</UploadImage><Server>ftp://127.0.0.1:2121</Server>" &
            "<UserName>ftpuser</UserName><Password>ftppass</Password><RemoteFolder>ar" & Id & "</RemoteFolder><UploadData>true</UploadData><DataServer>127.0.0.1</DataServer><DataUser>sda</DataUser>" &
            "<DataPassword>sda</DataPassword><ClientID>AR" & Id & "</ClientID><StationID>Gate</StationID><AppendEvent>true</AppendEvent><SaveHeading>false</SaveHeading>" &
            "<None>true</None><FFT>false</FFT><Curve>false</Curve><ImageType>jpeg</ImageType><SaveSMS>false</SaveSMS></Records></AutoReceiveDataSet>")
        ' The records file turns on SMS, email with the image, a jpeg image, the FTP upload and
        ' the database upload for unit 1234, so one call exercises them all.
        CallIn(Open(), "1234202406031435001.dtb")
        ' Header of the record: R/V/T counts 25/30/20 at 10/15/20 Hz, air 10 counts at 5 Hz, battery 62,
        ' rate divisor 1, triggers 50/50, 06/03/24 14:35.
        Dim day = Format(#6/3/2024#, "short date")
        ' VS:0.44 matches sqrt(0.25² + 0.30² + 0.20²) = sqrt(0.1925) ≈ 0.4387, rounded to two
        ' places.
        Assert.Contains("SN:1234 Quarry E:001 " & day & " 14:35 R:0.25 10.0 Hz V:0.30 15.0 Hz T:0.20 20.0 Hz VS:0.44 A:120 dB @ 5.0 Hz", Mail("sms" & Id & "@example.com"))
        Dim message = Mail("ops" & Id & "@example.com")
        ' Acoustic Trigger 134 dB follows from trigger 50 counts: 2*50/100 = 1 mb, and
        ' 20*log10(1/2E-7) ≈ 133.98. Seismic trigger 50 counts gives 0.50 in/sec, and battery 62
        ' gives 6.2 Volts.
        For Each line In {"Subject: Seismograph Data S/N 1234 Quarry " & day & " 14:35", "1234202406031435001.DTB", "Event: 001", "Acoustic:120 dB @ 5.0 Hz", "Radial: 0.25 in/sec @ 10.0 Hz",
                          "Vertical: 0.30 in/sec @ 15.0 Hz", "Transverse: 0.20 in/sec @ 20.0 Hz", "Sample Rate: 1024", "Pre-Trigger: 0.50s", "Acoustic Trigger: 134 dB",
                          "Seismic Trigger: 0.50 in/sec", "Battery: 6.2 Volts", "filename=1234202406031435001.jpeg"}
            Assert.Contains(line, message)
        Next
        Dim image = IO.File.ReadAllBytes(ftp & "/1234202406031435001.jpeg")
        ' FF D8 is the JPEG start-of-image marker, so the upload is a real JPEG and not an empty
        ' file.
        Assert.Equal({&HFF, &HD8}, image.Take(2).Select(Function(b) CInt(b)))
        ' The uploaded image is byte-identical to the copy kept in the local image folder.
        Assert.Equal(image, IO.File.ReadAllBytes(Work & "images/1234202406031435001.jpeg"))
        ' The Data row's columns are joined by "|", followed by the stored image's length. The
        ' query returns one row only if exactly one Data row and one Images row exist for this
        ' client.
        Assert.Equal("AR" & Id & "|Gate|1|2024-06-03 14:35:00.000|0.25|10.0|0.3|15.0|0.2|20.0|120.0|5.0|" & image.Length,
                     Sql("SELECT d.*, length(i.Image) FROM Data d JOIN Images i ON i.ClientID = d.ClientID WHERE d.ClientID = 'AR" & Id & "'"))
    End Sub

    ' AR4
    <Fact>
    Public Sub TestButtonsRemoteIDsAndSavingAndPrintingTheLogs()
        Dim form = Open()
        CallIn(form, "1234202406031435001.dtb")
        form.TabControl1.SelectedTab = form.DataLog
        ' Both saves write into LogFilePath, which is Work here. Single() requires exactly one
        ' file of each kind.
        form.ButtonSaveGrid.PerformClick()
        form.ButtonSaveText.PerformClick()
        Dim grid = IO.File.ReadAllLines(IO.Directory.GetFiles(Work, "Auto Receive Data Log *.txt").Single())
        ' The column header is the file's second line.
        Assert.Equal("S/N,Description,Event,Date/Time,Radial,Vertical,Transverse,Acoustic,Notes", grid(1))
        ' CDate formats the time in the current culture, the same way the program writes it.
        Assert.StartsWith("1234,,1," & CDate("2024-06-03 14:35") & ",0.25,0.3,0.2,120,", grid(2))
        Assert.Equal(form.TextBoxLog.Text, IO.File.ReadAllText(IO.Directory.GetFiles(Work, "Auto Receive Connection Log *.txt").Single()))
        ' Each print dialog is answered once; the document prints to a preview, not the printer.
        Dim printed As New List(Of Printing.PrintDocument), pages As New List(Of Printing.PreviewPrintController)
        For Each button In {form.ButtonPrintGrid, form.ButtonPrintText}
            Dim done = False
            ' done limits the setup to the first window handed in for each button. The preview
            ' controller is attached before accepting, so the page is rendered without reaching a
            ' printer.
            Ui.Answering(Sub() button.PerformClick(), Function(f)
                                                          If Not done Then
                                                              done = True
                                                              printed.Add(form.PrintDialog1.Document)
                                                              pages.Add(New Printing.PreviewPrintController)
                                                              form.PrintDialog1.Document.PrintController = pages.Last()
                                                              f.AcceptButton.PerformClick()
                                                          End If
                                                          Return True
                                                      End Function)
        Next
        ' Grid and text each print their own document.
        Assert.Equal(2, printed.Distinct().Count())
        ' Each preview controller rendered exactly one page.
        Assert.All(pages, Sub(p) Assert.Single(p.GetPreviewPageInfo()))
        form.ButtonClearText.PerformClick()
        Assert.Equal("", form.TextBoxLog.Text)
        form.TabControl1.SelectedTab = form.Communications
        form.TextBoxLogPath.Text = Work & "data"
        Ui.Answering(Sub() form.ButtonBrowseLogPath.PerformClick())
        ' Browsing stores the typed path with a backslash ending in LogFilePath.
        Assert.Equal(Work & "data\", Settings.LogFilePath)

        form.TabControl1.SelectedTab = form.SMS_Email
        form.TextBoxEmailRecipient.Text = "test" & Id & "@example.com"
        ' said collects what the three actions reported; the last two asserts check it.
        Dim said = Ui.Answering(Sub() form.ButtonTestEmail.PerformClick())
        Assert.Contains("Subject: AutoReceive Test Email", Mail("test" & Id & "@example.com"))

        IO.Directory.CreateDirectory(RunDir & "/ftp/ar" & Id & "/site")   ' the test lists one line
        form.TabControl1.SelectedTab = form.Setup
        ' TabPage5 holds the FTP settings that the remote test uses.
        form.TabControl2.SelectedTab = form.TabPage5
        form.TextBoxServer.Text = "ftp://127.0.0.1:2121"
        form.TextBoxUserName.Text = "ftpuser"
        form.TextBoxPassword.Text = "ftppass"
        form.TextBoxRemoteFolder.Text = "ar" & Id
        said.AddRange(Ui.Answering(Sub() form.ButtonTestRemote.PerformClick()))

        ' A client and station row for the SelectRemoteIDs dialog to list. Dispose deletes both.
        Sql("INSERT INTO Clients (ClientID, Client) VALUES ('AR" & Id & "', 'AutoReceive test'); INSERT INTO Stations (ClientID, StationName) VALUES ('AR" & Id & "', 'Gate');")
        form.TextBoxDataServer.Text = "127.0.0.1"
        form.TextBoxDatabase.Text = "ClientData"
        form.TextBoxDataUser.Text = "sda"
        form.TextBoxDataPassword.Text = "sda"
        ' Only the SelectRemoteIDs window is handled; other windows return False. It selects the
        ' row whose first cell is this test's client ID and accepts.
        said.AddRange(Ui.Answering(Sub() form.ButtonOpenConnection.PerformClick(),
                     Function(f)
                         Dim pick = TryCast(f, SelectRemoteIDs)
                         If pick Is Nothing Then Return False
                         pick.DataGridViewClients.CurrentCell = pick.DataGridViewClients.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "AR" & Id).Cells(0)
                         pick.Tag = "answered"
                         pick.ButtonAccept.PerformClick()
                         Return True
                     End Function))
        ' Accepting fills the client and station boxes from the chosen row.
        Assert.Equal({"AR" & Id, "Gate"}, {form.TextBoxClientID.Text, form.TextBoxStationID.Text})
        Dim saved As New AutoReceiveDataSet
        saved.ReadXml(Work & "data/AutoReceive.xml")
        ' The chosen ID is already in the records file without a Save click.
        Assert.Equal("AR" & Id, saved.Tables("Records").Rows(0)("ClientID"))
        Assert.Contains(said, Function(s) s.Contains("Sending email"))
        Assert.Contains(said, Function(s) s.Contains("The Site Test was successful."))
    End Sub

    ' The unit's report "YX ssss lll fff": serial number in hex, last event, event before the first new one.
    <Theory>
    <InlineData("YX 00A1 012 009", "^", "Valid Data Received Event: 10 to 12 S/N: 161")>
    <InlineData("YX 04D2 002 340", "^", "Valid Data Received Event: 1 to 2 S/N: 1234")>
    <InlineData("YX 0G1Z 012 009", "", Nothing)>
    Public Sub ReportIsAnsweredOnlyWhenItParses(sent As String, answer As String, logged As String)
        Dim form = Open()
        ' Worked cases: 0x00A1 = 161 with last event 12 and 9 before the first new gives events 10
        ' to 12. 0x04D2 = 1234 with 340 above last 2 gives events 1 to 2. "0G1Z" is not hex, so no
        ' "^" comes back and the link closes.
        Assert.Equal(answer, Report(form, sent & vbCr))
        Assert.Contains(sent, form.TextBoxLog.Text)
        If logged Is Nothing Then Assert.DoesNotContain("Valid Data", form.TextBoxLog.Text) Else Assert.Contains(logged, form.TextBoxLog.Text)
        ' One worker took the call: none is left waiting for a connection, to fail when listening stops.
        Ui.Pump(1000)
        ' The log ends with the "Getting events" line, or with the raw report when it did not
        ' parse.
        Assert.EndsWith(If(logged Is Nothing, sent & vbCr, logged.Replace("Valid Data Received Event:", "Getting events") & vbNewLine), form.TextBoxLog.Text)
    End Sub

    ' AR1: a data folder chosen with the records copied to it but no events file (none to copy)
    ' keeps the records, and gets an events file the form reads again (the events' Clear reads it).
    <Fact>
    Public Sub NewDataFolderKeepsTheRecordsAndGetsAnEventsFile()
        ' A records file without a DataFolder, and no events file in data/.
        IO.File.WriteAllText(Work & "data/AutoReceive.xml", "<AutoReceiveDataSet xmlns=""http://tempuri.org/DataSet2.xsd""><Records><SN>1234</SN><Description>Quarry</Description></Records></AutoReceiveDataSet>")
        Dim form = Open()
        IO.Directory.CreateDirectory(Work & "other")
        form.TabControl1.SelectedTab = form.Communications
        ' The browse dialog starts on the new folder, so the move targets other/.
        form.FolderBrowserDialog1.SelectedPath = Work & "other"
        ' Only the window whose text starts "You have changed" is answered, and it is answered
        ' Yes; any other window returns False.
        Ui.Answering(Sub() form.ButtonBrowse.PerformClick(), Function(f)
                                                                If Not Ui.WindowText(f).StartsWith("You have changed") Then Return False
                                                                f.DialogResult = DialogResult.Yes
                                                                Return True
                                                            End Function)
        Dim saved As New AutoReceiveDataSet
        ' The records moved along with the data folder.
        saved.ReadXml(Work & "other/AutoReceive.xml")
        Assert.Equal({"1234|Quarry"}, saved.Tables("Records").Rows.Cast(Of DataRow).Select(Function(r) r("SN") & "|" & r("Description")).ToArray())
        form.TabControl1.SelectedTab = form.Setup
        form.TabControl2.SelectedTab = form.TabPage1
        form.ButtonClearData.PerformClick()
        Dim events As New AutoReceiveData
        ' Clearing the data leaves an events file in other/ with no rows.
        events.ReadXml(Work & "other/AutoReceiveEvents.xml")
        Assert.Empty(events.Tables(0).Rows)
    End Sub

    ' The test SMS on a modem port of its own (not the receive port) first puts the modem in text mode.
    <Fact>
    Public Sub TestSMSPutsTheModemInTextModeFirst()
        Dim link = Work & "modem"
        Unit = Process.Start(New ProcessStartInfo("mono", """" & Root & "stubs/Seismograph/bin/Release/net48/SeismographStandIn.exe"" --records " & Root & "stubs/Seismograph/records/wave --pty " & link) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        While Not Unit.StandardOutput.ReadLine().StartsWith("pty") : End While
        Dim form = Open()
        form.TabControl1.SelectedTab = form.Communications
        form.CheckBoxUseSerialSMS.Checked = True
        ' The link is not among the enumerated serial ports, so it is added to the list by hand.
        form.ListBoxSerialSMSPort.Items.Add(link)
        form.ListBoxSerialSMSPort.SelectedItem = link
        form.TextBoxSMSBaud.Text = "9600"
        form.TextBoxSMSString.Text = "AT+CMGS="
        form.TextBoxTestSMSNumber.Text = "5551234"
        form.TextBoxSMSText.Text = "Test"
        Ui.Answering(Sub() form.ButtonTestSMS.PerformClick())
        Ui.Pump(500)
        Unit.Kill()
        Dim heard = Unit.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Where(Function(l) l.StartsWith("<< ")).ToArray()
        ' AT+CMGF=1 selects text mode before AT+CMGS. The text ends with Ctrl-Z (26), which ends
        ' an SMS body in text mode.
        Assert.Equal({"<< AT+CMGF=1", "<< AT+CMGS=5551234", "<< Test" & ChrW(26)}, heard)
    End Sub

    ' AR1: units added and edited in the boxes are stored as typed.
    <Fact>
    Public Sub UnitsAddedAndEditedAreStoredAsTyped()
        Dim form = Open()
        form.TabControl2.SelectedTab = form.TabPage4
        ' These edits change the current row to 4321 with png before a new row is added.
        form.TextBoxSN.Text = "4321"
        form.ListBox1.SelectedItem = "png"
        form.BindingNavigatorAddNewItem.PerformClick()
        form.TextBoxSN.Text = "1234"
        form.TextBoxDescription.Text = "Pit"
        form.ListBox1.SelectedItem = "bmp"
        form.ToolStripButtonSave.PerformClick()
        ' Saved, unit 1234 moves first and the boxes stay on it; a new serial number moves it last, and they stay on it.
        Assert.Equal("1234", form.TextBoxSN.Text)
        ' The same row is edited to a new serial number and saved again.
        form.TextBoxSN.Text = "9000"
        form.TextBoxDescription.Text = "Pit east"
        form.ListBox1.SelectedItem = "gif"
        form.ToolStripButtonSave.PerformClick()
        Dim saved As New AutoReceiveDataSet
        saved.ReadXml(Work & "data/AutoReceive.xml")
        ' Sorted, because saving reorders the rows. 4321 keeps an empty description.
        Assert.Equal({"4321||png", "9000|Pit east|gif"}, saved.Tables("Records").Rows.Cast(Of DataRow).Select(Function(r) r("SN") & "|" & r("Description") & "|" & r("ImageType")).OrderBy(Function(r) r).ToArray())
    End Sub

    ' The Headings dialog, from the Headings tab: a heading added with its navigator is saved and
    ' shown on the next open (beside any blank row Mono's grid adds of its own).
    <Fact>
    Public Sub HeadingAddedInTheHeadingsDialogIsKept()
        ' Headings are read from and saved to this test's folder.
        Settings.HeadingsPath = Work & "headings.xml"
        IO.File.WriteAllText(Settings.HeadingsPath, "<DataSet1 xmlns=""http://tempuri.org/DataSet1.xsd""><Headings><Code>A</Code><Heading>First</Heading></Headings></DataSet1>")
        Dim form = Open()
        form.TabControl2.SelectedTab = form.TabPage6
        Dim shown As String() = Nothing
        ' Pass 1 adds "B|Second" and saves it; pass 2 only reads back what the dialog shows.
        For Each pass In {1, 2}
            Ui.Answering(AddressOf form.ButtonGetHeadings.PerformClick,
                Function(f)
                    Dim dialog = TryCast(f, Headings)
                    ' A Headings dialog already tagged in this pass is left alone, so the setup
                    ' runs once per pass.
                    If dialog Is Nothing OrElse dialog.Tag IsNot Nothing Then Return dialog IsNot Nothing
                    dialog.Tag = pass
                    Dim grid = dialog.HeadingsDataGridView
                    ' Rows with a null Code are dropped, which removes any blank row. The rows are
                    ' read before adding, so the final value comes from pass 2.
                    shown = dialog.HeadingsBindingSource.List.Cast(Of DataRowView).Where(Function(r) Not IsDBNull(r("Code"))).Select(Function(r) $"{r("Code")}|{r("Heading")}").ToArray()
                    If pass = 1 Then
                        ' The row added is the last; each cell is typed and left, the last one is not.
                        dialog.BindingNavigatorAddNewItem.PerformClick()
                        ' The grid row bound to the binding source's last item is the one the
                        ' navigator added.
                        Dim added = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) r.DataBoundItem Is dialog.HeadingsBindingSource(dialog.HeadingsBindingSource.Count - 1))
                        For Each cell In {0, 1}
                            grid.CurrentCell = added.Cells(cell)
                            grid.BeginEdit(True)
                            grid.EditingControl.Text = {"B", "Second"}(cell)
                        Next
                        dialog.HeadingsBindingNavigatorSaveItem.PerformClick()
                    End If
                    dialog.ButtonSelect.PerformClick()
                    Return True
                End Function)
            ' Tag is cleared on the default Headings instance. If the button shows that same
            ' instance again, pass 2 does not take it as already handled.
            Global.Seismograph_Data_Analysis.My.MyProject.Forms.Headings.Tag = Nothing
        Next
        Assert.Equal({"A|First", "B|Second"}, shown)
    End Sub

End Class
