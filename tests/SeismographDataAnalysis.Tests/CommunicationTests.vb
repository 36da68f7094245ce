' Talking to the seismograph stand-in (stubs/Seismograph) from MainForm's ribbon, over
' its TCP port and over the pseudo-terminal the program opens as COM3 (needs LD_PRELOAD=ptyhelper.so).
Public Class CommunicationTests
    Implements IDisposable

    ''' <summary>
    ''' The program's default form instances; tests reach MainForm and every dialog through this
    ''' object, so the same instances carry over from one test to the next unless Dispose disposes
    ''' them.
    ''' </summary>
    Private ReadOnly Forms As Global.Seismograph_Data_Analysis.My.MyProject.MyForms = Global.Seismograph_Data_Analysis.My.MyProject.Forms
    ''' <summary>
    ''' The program's default settings object; the constructor overwrites the values each test
    ''' depends on before MainForm is shown.
    ''' </summary>
    Private ReadOnly Settings As Global.Seismograph_Data_Analysis.My.MySettings = Global.Seismograph_Data_Analysis.My.MySettings.Default
    ''' <summary>
    ''' MainForm stays open for the whole run: Dispose closes and disposes every other form but
    ''' never this one.
    ''' </summary>
    Private ReadOnly Main As MainForm = Forms.MainForm
    ''' <summary>
    ''' A new temporary folder for each test: xUnit builds one instance per test, and this adds
    ''' eight hex characters of a new GUID to "comm". It ends with "/" so names can be appended
    ''' directly, and Dispose deletes it with everything in it.
    ''' </summary>
    Private ReadOnly Work As String = IO.Path.Combine(IO.Path.GetTempPath(), "comm" & Guid.NewGuid().ToString("N").Substring(0, 8)) & "/"
    ''' <summary>Where files are saved through a file dialog: Mono's dialog fails once the folder it last used is gone.</summary>
    Private Shared ReadOnly Saved As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "comm-saved")).FullName & "/"
    ''' <summary>
    ''' A single-byte code page that maps each byte to one character and back, so Tell, Served and
    ''' the tail in C4 can move between strings and raw record bytes without changing any byte.
    ''' </summary>
    Private ReadOnly Latin As Text.Encoding = Text.Encoding.GetEncoding(28591)
    ''' <summary>
    ''' Kept so Dispose can restore the working folder after a test changes it, as the
    ''' duplicate-download test does.
    ''' </summary>
    Private ReadOnly StartFolder As String = Environment.CurrentDirectory
    ''' <summary>
    ''' StartUnit sets Unit, Port, Records and Link; a test that never calls it leaves them unset,
    ''' and Dispose checks Unit and Link for Nothing.
    ''' </summary>
    Private Unit As Process
    Private Port As Integer
    Private Records As String
    Private Link As String
    ''' <summary>Windows an answer has already started on (Ui.Answering asks again while they stay open).</summary>
    Private ReadOnly Started As New HashSet(Of Form)

    ''' <summary>
    ''' Points every folder and file the program writes at this test's Work folder, then sets known
    ''' port, unit and timeout values. It does this before MainForm is shown, so no earlier test's
    ''' settings carry over.
    ''' </summary>
    Sub New()
        IO.Directory.CreateDirectory(Work & "data")
        ' Ends in a backslash, like the setting's default "data\" noted in the duplicate-download
        ' test.
        Settings.DataPath = Work & "data\"
        Settings.RemotePath = Work & "remote.xml"
        ' Three seconds keeps waits on a silent unit short; it is below the 6-second minimum
        ' Preferences accepts, so C19 raises it before opening Preferences.
        Settings.ResponseTimeout = 3
        Settings.ShowRecordData = True
        ' Port "3" matches the COM3 link StartUnit creates in the working folder.
        Settings.DefaultComPort = "3"
        Settings.DefaultBaudRate = 9600
        Settings.EnableDTR = False
        ' Empty modem strings mean no AT commands are sent unless a test sets ModemString, as the
        ' modem-call test does.
        Settings.LastUsedModem = ""
        Settings.ModemString = ""
        Settings.Units = 0
        Settings.AirUnits = 0
        Settings.UnitsFormat = "0.00"
        ' The ribbon buttons the tests click belong to this form, so it must be shown first.
        Main.Show()
    End Sub

    ''' <summary>
    ''' The order matters: the unit is stopped and its pty link removed, then the open dialogs are
    ''' closed, then the hidden default instances are disposed, and only then is Work deleted.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Unit IsNot Nothing AndAlso Not Unit.HasExited Then Unit.Kill()
        If Link IsNot Nothing Then IO.File.Delete(Link)
        ' ToList takes a copy because closing a form removes it from Application.OpenForms while
        ' the loop runs.
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot Main).ToList()
            f.Close()
        Next
        ' Lets the close messages run before the dialogs are disposed by reflection.
        Ui.Pump(200)
        Environment.CurrentDirectory = StartFolder
        ' Dialogs are hidden, not disposed, when they close: the next test gets new ones.
        For Each fi In Forms.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            ' Reads each private instance field of the MyForms object; TryCast gives Nothing for
            ' fields that are not forms and for instances never created.
            Dim f = TryCast(fi.GetValue(Forms), Form)
            If f IsNot Nothing AndAlso f IsNot Main Then f.Dispose()
        Next
        ' Recursive delete, which also removes the unit's record copies and the data folder.
        IO.Directory.Delete(Work, True)
    End Sub

    ''' <summary>
    ''' Starts the stand-in with a copy of its records/KIND (or of the tests' data/KIND), on a free
    ''' TCP port (a RemoteAccess row points at it) and on the pty linked as COM3 in the working folder.
    ''' </summary>
    Private Sub StartUnit(kind As String)
        ' Goes up five folders from the test assembly's folder; every stub and test-data path
        ' below is built from this root.
        Dim root = IO.Path.GetFullPath(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(CommunicationTests).Assembly.Location), "../../../../../"))
        ' The unit serves from Work/unit/, so tests may change its files and the originals stay as
        ' they are; Served and several tests read the originals from here.
        Records = Work & "unit/"
        IO.Directory.CreateDirectory(Records)
        Dim source = root & "stubs/Seismograph/records/" & kind
        If Not IO.Directory.Exists(source) Then source = root & "tests/SeismographDataAnalysis.Tests/data/" & kind
        ' GetFiles is not recursive, so only the top-level files of the kind's folder are copied.
        For Each f In IO.Directory.GetFiles(source)
            IO.File.Copy(f, Records & IO.Path.GetFileName(f))
        Next
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start() : Port = CType(l.LocalEndpoint, Net.IPEndPoint).Port : l.Stop()
        Dim exe = root & "stubs/Seismograph/bin/Release/net48/SeismographStandIn.exe"
        ' The pty link is made in the current working folder; Dispose deletes it.
        Link = Environment.CurrentDirectory & "/COM3"
        Dim args = """" & exe & """ --records " & Records & " --tcp " & Port & " --pty " & Link
        Unit = Process.Start(New ProcessStartInfo("mono", args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Reads and discards lines until one starts with "listening". If the output ends first,
        ' ReadLine returns Nothing and the call throws, which fails the test.
        While Not Unit.StandardOutput.ReadLine().StartsWith("listening") : End While
        Station("Stand-in", "127.0.0.1", Port)
    End Sub

    ''' <summary>
    ''' Replaces the whole remote file with one RemoteData row. Number is a host or a phone number,
    ''' and Port is a TCP port or, in the modem test, the COM port number 3. The values are written
    ''' into the XML as given.
    ''' </summary>
    Private Sub Station(code As String, number As String, at As Integer)
        IO.File.WriteAllText(Settings.RemotePath, "<Remote xmlns=""http://tempuri.org/Remote.xsd""><RemoteData><Code>" & code & "</Code><Number>" & number &
                             "</Number><Port>" & at & "</Port><FileCode>SI</FileCode><Baud>9600</Baud></RemoteData></Remote>")
    End Sub

    ''' <summary>Sends lines to the unit over a link of its own and returns its answer.</summary>
    Private Function Tell(ParamArray lines() As String) As String
        ' Opens its own TCP connection each time, apart from the program's, so a test can program
        ' or query the unit directly.
        Using c As New Net.Sockets.TcpClient("127.0.0.1", Port)
            ' The buffer holds 65536 bytes; answer collects everything read on this connection.
            Dim s = c.GetStream(), b(65535) As Byte, answer = ""
            For Each line In lines
                Dim d = Latin.GetBytes(line)
                s.Write(d, 0, d.Length)
                ' The unit gets 300 ms to reply to each line. A reply that arrives later is read
                ' after the next line or not at all, so the returned text is the concatenation of
                ' whatever came in during those pauses.
                Threading.Thread.Sleep(300)
                ' Stops as soon as nothing is buffered, so one line's answer may be read in
                ' several chunks.
                While s.DataAvailable
                    answer &= Latin.GetString(b, 0, s.Read(b, 0, b.Length))
                End While
            Next
            Return answer
        End Using
    End Function

    ''' <summary>While set, the unit behind Relay does not hear "^" and so does not enter programming mode.</summary>
    Private Deaf As Boolean

    ''' <summary>The byte the unit does not hear while Deaf is set: "^", or another command's first character.</summary>
    Private DeafTo As Byte = &H5E

    ''' <summary>
    ''' A port that passes one link's bytes to the unit and back, except DeafTo while Deaf is set.
    ''' </summary>
    Private Function Relay() As Integer
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        ' Copies from one stream to the other until Read returns 0 or either stream throws; the
        ' exception is swallowed, which just ends that direction.
        Dim pass = Sub(from As IO.Stream, [to] As IO.Stream, drop As Boolean)
                       ' n starts at 1 so the loop body runs at least once.
                       Dim b(4095) As Byte, n = 1
                       Try
                           While n > 0
                               n = from.Read(b, 0, b.Length)
                               ' Bytes are dropped only in the program-to-unit direction and only
                               ' while Deaf is set. Deaf and DeafTo are read for every chunk, so a
                               ' test can change them between commands on the same connection.
                               Dim d = b.Take(n).Where(Function(x) Not (drop And Deaf And x = DeafTo)).ToArray()
                               [to].Write(d, 0, d.Length)
                           End While
                       Catch ex As Exception
                       End Try
                   End Sub
        ' Accepts one program connection, opens its own connection to the unit and stops the
        ' listener, so only that first link is ever relayed and later contacts must reuse it.
        Dim t As New Threading.Thread(Sub()
                                          Dim program = l.AcceptTcpClient().GetStream()
                                          Dim c As New Net.Sockets.TcpClient("127.0.0.1", Port)
                                          l.Stop()
                                          ' One background thread carries the unit's replies back
                                          ' while this thread carries the program's bytes forward;
                                          ' background threads do not keep the test process alive.
                                          Dim back As New Threading.Thread(Sub() pass(c.GetStream(), program, False)) With {.IsBackground = True}
                                          back.Start()
                                          pass(program, c.GetStream(), True)
                                      End Sub) With {.IsBackground = True}
        ' The port is read after Start, when the listener's endpoint has its assigned number.
        Dim at = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        t.Start()
        Return at
    End Function

    ''' <summary>The unit's status lines: what it reports to a CR outside maintenance mode.</summary>
    Private Function Status() As String
        ' "GO" CR first leaves programming mode in case a test left the unit in it, and the second
        ' CR asks for the status lines. Both replies, echoes included, come back in one string.
        Return Tell("GO" & vbCr, vbCr)
    End Function

    ''' <summary>
    ''' Polls the condition, pumping UI messages for 50 ms between checks, and returns quietly when
    ''' the time runs out; callers assert on the result themselves.
    ''' </summary>
    Private Shared Sub WaitFor(done As Func(Of Boolean), ms As Integer)
        Dim until = Date.Now.AddMilliseconds(ms)
        While Not done() And Date.Now < until
            Ui.Pump(50)
        End While
    End Sub

    Private Shared Sub Raise(c As Control, name As String, e As EventArgs)
        ' Invokes a protected On* handler by name on the control's runtime type, so tests can
        ' simulate keys and clicks that have no public trigger.
        c.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {e})
    End Sub

    Private Shared Function All(c As Control) As IEnumerable(Of Control)
        ' Every descendant of c, depth first, each parent before its children; c itself is not
        ' included.
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(All(x)))
    End Function

    ''' <summary>Answers a file dialog with the given file; other windows get the default answer.</summary>
    Private Function SaveAs(file As String) As Func(Of Form, Boolean)
        ' The handler Ui.Answering calls for each window it sees. Returning False leaves a window
        ' to the default answer, and True means the handler has dealt with it.
        Return Function(f)
                   If f.GetType().Name <> "DialogForm" Then Return False
                   ' Started.Add succeeds only the first time, so the file name is typed once even
                   ' though Answering asks again while the dialog stays open.
                   If Started.Add(f) Then Ui.TypeFileName(f, file)
                   Return True
               End Function
    End Function

    ''' <summary>Clicks the first station in DialModem (its grid has no current row until then).</summary>
    Private Shared Function PickStation(f As Form) As Boolean
        ' Makes row 0 current so the dialog has a station to use. It always returns False, so the
        ' dialog still gets the default answer; handlers in other tests call it last for the same
        ' reason.
        If TypeOf f Is DialModem Then
            Dim g = CType(f, DialModem).RemoteDataDataGridView
            g.CurrentCell = g.Rows(0).Cells(0)
        End If
        Return False
    End Function

    ''' <summary>Remote Contact's way in: the stand-in's station in DialModem, up to the Communication screen.</summary>
    Private Function RemoteContact() As Communication
        ' The click happens inside Answering, so the station dialog and any messages during
        ' contact are answered. The wait allows up to 20 seconds for the Communication screen to
        ' appear.
        Ui.Answering(Sub()
                         Main.RRBRemoteContact.PerformClick()
                         WaitFor(Function() Forms.Communication.Visible, 20000)
                     End Sub, AddressOf PickStation)
        Return Forms.Communication
    End Function

    ''' <summary>The Advanced terminal's way in: contact on the COM port (F3).</summary>
    Private Function Terminal() As AdvancedCommunication
        ' Opens the Advanced terminal and pumps 300 ms so it is shown before F3 is raised on it.
        Main.RRBAdvancedTerminal.PerformClick()
        Ui.Pump(300)
        Dim a = Forms.AdvancedCommunication
        ' F3 is raised inside Answering so the messages the contact produces are answered.
        Ui.Answering(Sub() Raise(a, "OnKeyDown", New KeyEventArgs(Keys.F3)))
        Return a
    End Function

    Private Shared Function Rows(grid As DataGridView) As String()
        ' One string per row with cells joined by "|", for example
        ' "0|003|<date>|16:48|0.18|116|0"; an empty cell becomes an empty field.
        Return grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value)))).ToArray()
    End Function

    ''' <summary>The record the unit sends for a file of its folder: from "#" to the last "OK" CR LF.</summary>
    Private Function Served(name As String) As Byte()
        ' Reads the unit's original file from Records, not the data folder.
        Dim s = Latin.GetString(IO.File.ReadAllBytes(Records & name))
        ' z is where the last "OK" CR LF starts, and z + 4 takes those four characters too. For
        ' example, with "#" at 10 and "OK" CR LF at 500, it returns characters 10 through 503. A
        ' file with no "#" makes Substring throw.
        Dim a = s.IndexOf("#"c), z = s.LastIndexOf("OK" & vbCrLf)
        Return Latin.GetBytes(s.Substring(a, z + 4 - a))
    End Function

    ' ---- contact, downloads and the unit's setup ---------------------------------------------

    <Fact>
    Public Sub C1_DirectContactReadsTheUnitOnTheComPortAndListsItsEvents()
        ' Direct contact goes through the pty linked as COM3, the port set in DefaultComPort.
        StartUnit("wave")
        Ui.Answering(Sub()
                         Main.RRBDirectContact.PerformClick()
                         WaitFor(Function() Forms.Communication.Visible, 20000)
                     End Sub)
        Dim c = Forms.Communication
        Assert.True(c.Visible)
        Assert.Equal("Serial Number: 1234", c.ToolStripSN.Text)
        Assert.Equal("Mode: Wave", c.ToolStripMode.Text)
        ' Headers: peaks R/V/T counts /100 in/s, air 2*counts/100 mb as dB re 2e-7 mb.
        Assert.Equal({"0|003|" & #6/5/2024 4:48:00 PM# & "|16:48|0.18|116|0",
                      "0|002|" & #6/4/2024 9:12:00 AM# & "|09:12|0.40|123|0",
                      "0|001|" & #6/3/2024 2:35:00 PM# & "|14:35|0.30|120|0"}, Rows(c.DataGridView1))
    End Sub

    <Fact>
    Public Sub C2_RemoteContactEditsTheStationsAndConnectsByTcp()
        StartUnit("wave")
        Ui.Answering(Sub()
                         Main.RRBRemoteContact.PerformClick()
                         WaitFor(Function() Forms.Communication.Visible, 20000)
                     End Sub,
                     Function(f)
                         If TypeOf f Is DialModem Then
                             Dim d = CType(f, DialModem)
                             ' The edit goes through the binding source's current row; EndEdit
                             ' commits it before the save.
                             CType(d.RemoteDataBindingSource.Current, DataRowView)("FileCode") = "QN"
                             d.RemoteDataBindingSource.EndEdit()
                             d.TextBoxModemString.Text = "ATZ"
                             d.ButtonSaveRemote.PerformClick()
                         End If
                         Return PickStation(f)
                     End Function)
        Assert.Contains("<FileCode>QN</FileCode>", IO.File.ReadAllText(Settings.RemotePath))
        Assert.Equal("ATZ", Settings.ModemString)
        Assert.True(Forms.Communication.Visible)
        ' The "wave" unit holds three events.
        Assert.Equal(3, Forms.Communication.DataGridView1.RowCount)
    End Sub

    <Fact>
    Public Sub C3_TicksFollowEnterClicksHighlightAndClear()
        StartUnit("wave")
        Dim g = RemoteContact().DataGridView1
        g.CurrentCell = g.Rows(0).Cells(1)
        Raise(g, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        g.CurrentCell = g.Rows(1).Cells(0)
        Raise(g, "OnCellContentClick", New DataGridViewCellEventArgs(0, 1))
        ' Rows 0 and 1 are ticked and row 2 is not; a tick also enables Download Selected.
        Assert.Equal({1, 1, 0}, g.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CInt(r.Cells(0).Value)))
        Assert.True(Main.RRBDownloadSelected.Enabled)
        Main.RRBClearSelections.PerformClick()
        Assert.Equal({0, 0, 0}, g.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CInt(r.Cells(0).Value)))
        Assert.False(Main.RRBDownloadSelected.Enabled)
        g.ClearSelection()
        g.Rows(2).Selected = True
        Main.RRBSimpleSelect.PerformClick()
        Assert.Equal({0, 0, 1}, g.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CInt(r.Cells(0).Value)))
    End Sub

    <Fact>
    Public Sub C4_DownloadSelectedWritesTheServedRecordsAndListsThem()
        StartUnit("wave")
        Dim c = RemoteContact()
        c.DataGridView1.Rows(0).Cells(0).Value = 1
        c.DataGridView1.Rows(2).Cells(0).Value = 1
        Ui.Answering(Sub() Main.RRBDownloadSelected.PerformClick())
        ' After each served record the program writes CR LF, "#CalDate", a date in the current
        ' culture's short format and CR; the expected files are the served bytes plus this tail.
        Dim tail = Latin.GetBytes(vbCrLf & "#CalDate" & Format(#5/12/2024#, "short date") & vbCr)
        ' Names are serial, start date and time, then event number: 1234, 202406031435 and 001
        ' give "1234202406031435001.dtb".
        Assert.Equal({"1234202406031435001.dtb", "1234202406051648003.dtb"}, IO.Directory.GetFiles(Work & "data").Select(Function(f) IO.Path.GetFileName(f)).OrderBy(Function(f) f))
        Assert.Equal(Served("1234202406031435001.dtb").Concat(tail), IO.File.ReadAllBytes(Work & "data/1234202406031435001.dtb"))
        Assert.Equal(Served("1234202406051648003.dtb").Concat(tail), IO.File.ReadAllBytes(Work & "data/1234202406051648003.dtb"))
        Assert.Equal({"1234202406051648003.dtb|003|" & #6/5/2024 4:48:00 PM# & "|16:48|0.18|116",
                      "1234202406031435001.dtb|001|" & #6/3/2024 2:35:00 PM# & "|14:35|0.30|120"}, Rows(c.DataGridViewRecords))
        ' Column 6 shows whether an event's file is now in the data folder: events 003 and 001
        ' are, and 002 is not.
        Assert.Equal({1, 0, 1}, c.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CInt(r.Cells(6).Value)))
    End Sub

    <Fact>
    Public Sub C4_RecordsAlreadyInTheDataFolderAreReplacedOnAskingAndListedOnce()
        StartUnit("wave")
        For Each f In IO.Directory.GetFiles(Records)
            IO.File.Copy(f, Work & "data/" & IO.Path.GetFileName(f))
        Next
        ' The setting's default, "data\", names a folder of the working folder.
        Environment.CurrentDirectory = Work
        Settings.DataPath = "data\"
        Dim c = RemoteContact()
        c.DataGridView1.Rows(0).Cells(0).Value = 1
        c.DataGridView1.Rows(2).Cells(0).Value = 1
        ' Answering returns the text of each window it answered, in order; the two "Duplicate
        ' File" prompts get the default answer.
        Dim seen = Ui.Answering(Sub() Main.RRBDownloadSelected.PerformClick())
        Assert.Equal(2, seen.Where(Function(s) s.StartsWith("Duplicate File")).Count())
        ' The records grid lists each of the three files once, even though two were replaced.
        Assert.Equal(3, c.DataGridViewRecords.RowCount)
    End Sub

    <Fact>
    Public Sub C4_DownloadAllOfABarGraphUnitNamesEachFileByItsOwnStart()
        StartUnit("bar")
        Dim c = RemoteContact()
        Ui.Answering(Sub() Main.RRBDownloadAll.PerformClick())
        For Each name In {"1234202406100800001.bar", "1234202406110730002.bar"}
            ' Only the first Served(name).Length bytes are compared, because the saved file may
            ' carry more after the served record.
            Assert.Equal(Served(name), IO.File.ReadAllBytes(Work & "data/" & name).Take(Served(name).Length))
        Next
        ' Start 08:00 / 07:30, end 08:30 / 08:15; peak 40 counts /100; air 2*15/100 mb in dB.
        Assert.Equal({"1|002|" & #6/11/2024 7:30:00 AM# & "|07:30 - 08:15|0.40|124|1",
                      "1|001|" & #6/10/2024 8:00:00 AM# & "|08:00 - 08:30|0.40|124|1"}, Rows(c.DataGridView1))
    End Sub

    <Fact>
    Public Sub C5_PreviewShowsTheHighlightedEventWithoutSavingIt()
        StartUnit("wave")
        Dim g = RemoteContact().DataGridView1
        g.ClearSelection()
        g.CurrentCell = g.Rows(1).Cells(1)
        g.Rows(1).Selected = True
        Dim shown As String = Nothing
        Ui.Answering(Sub() Main.RRBReviewRecord.PerformClick(),
                     Function(f)
                         ' The values are taken when the preview window appears; MaxAmp prints 0.4
                         ' where the grid shows "0.40".
                         If TypeOf f Is PreviewRecord Then shown = publicEvents.EventNumber & " " & Format(publicEvents.RecordDate, "yyyy-MM-dd HH:mm") & " " & publicEvents.MaxAmp(1)
                         Return False
                     End Function)
        Assert.Equal("002 2024-06-04 09:12 0.4", shown)
        Assert.Empty(IO.Directory.GetFiles(Work & "data"))
        ' temp.dtb is looked for in the current working folder, and the preview must not leave it
        ' there.
        Assert.False(IO.File.Exists("temp.dtb"))
    End Sub

    <Fact>
    Public Sub C6_DeleteKeyRemovesTheHighlightedFiles()
        StartUnit("wave")
        For Each f In IO.Directory.GetFiles(Records)
            IO.File.Copy(f, Work & "data/" & IO.Path.GetFileName(f))
        Next
        Main.RRBAdvancedTerminal.PerformClick()
        Ui.Pump(300)
        Dim a = Forms.AdvancedCommunication
        ' With the files of events 1 to 3 in the data folder, From reads 4; after event 3's file
        ' is deleted it reads 3.
        Assert.Equal("4", a.TextBoxFrom.Text)
        a.DataGridViewRecords.ClearSelection()
        ' Row 0 of the records grid is the newest file, event 003.
        a.DataGridViewRecords.Rows(0).Selected = True
        Ui.Answering(Sub() Raise(a.DataGridViewRecords, "OnKeyDown", New KeyEventArgs(Keys.Delete)))
        Assert.False(IO.File.Exists(Work & "data/1234202406051648003.dtb"))
        Assert.Equal("3", a.TextBoxFrom.Text)
        a.Close()
        Dim c = RemoteContact()
        Assert.Equal({0, 1, 1}, c.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CInt(r.Cells(6).Value)))
        c.DataGridViewRecords.ClearSelection()
        ' Files 002 and 001 remain, newest first, so row 1 is event 001.
        c.DataGridViewRecords.Rows(1).Selected = True
        Ui.Answering(Sub() Raise(c.DataGridViewRecords, "OnKeyDown", New KeyEventArgs(Keys.Delete)))
        Assert.Equal({"1234202406040912002.dtb"}, IO.Directory.GetFiles(Work & "data").Select(Function(f) IO.Path.GetFileName(f)))
        ' Only event 002 is still flagged as saved.
        Assert.Equal({0, 1, 0}, c.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CInt(r.Cells(6).Value)))
    End Sub

    <Fact>
    Public Sub C7_TerminalCallsByTcpTalksAndHangsUp()
        StartUnit("wave")
        Main.RRBAdvancedTerminal.PerformClick()
        Ui.Pump(300)
        Dim a = Forms.AdvancedCommunication
        Ui.Answering(Sub()
                         ' Advanced Remote selects the station (PickStation answers its dialog)
                         ' and Advanced Contact then calls it over TCP.
                         Main.RRBAdvancedRemote.PerformClick()
                         Main.RRBAdvancedContact.PerformClick()
                     End Sub, AddressOf PickStation)
        Assert.Contains("Found Mini-Seis 1234", a.TextBox1.Text)
        Assert.Contains("The last recorded event number is 3", a.TextBox1.Text)
        Assert.Equal("3", a.TextBoxTo.Text)
        ' "C6 " is waited for, and more output pumped, so the rest of the contact's output has
        ' arrived before the box is cleared.
        WaitFor(Function() a.TextBox1.Text.Contains("C6 "), 3000)
        Ui.Pump(300)
        a.TextBox1.Clear()
        ' Each key press goes to the unit, so the box holds the unit's echo followed by its
        ' answer.
        For Each ch In "V#" & vbCr
            Raise(a.TextBox1, "OnKeyPress", New KeyPressEventArgs(ch))
        Next
        WaitFor(Function() a.TextBox1.Text.Contains("OK"), 3000)
        Assert.Equal("V#" & vbCr & "1.00" & vbCr & "OK" & vbCrLf, a.TextBox1.Text)
        Main.RRBHangUp.PerformClick()
        ' Hang Up clears the TCP flag and drops the client.
        Assert.False(publicEvents.UseTCP)
        Assert.Null(a.tcpClient)
    End Sub

    <Fact>
    Public Sub C7_ModemCallDialsWithTheAtStringsThenF3MakesContact()
        StartUnit("wave")
        Station("Quarry", "5551234", 3)
        Settings.ModemString = "AT&F"
        Main.RRBAdvancedTerminal.PerformClick()
        Ui.Pump(300)
        Dim a = Forms.AdvancedCommunication
        Ui.Answering(Sub() Main.RRBAdvancedRemote.PerformClick(), AddressOf PickStation)
        WaitFor(Function() a.TextBox1.Text.Contains("CONNECT 9600"), 3000)
        ' ModemString is sent first, then ATDT and the station's number, each echoed and answered.
        Assert.Contains("AT&F" & vbCr & vbCrLf & "OK" & vbCrLf & "ATDT5551234" & vbCr & vbCrLf & "CONNECT 9600", a.TextBox1.Text)
        Ui.Answering(Sub() Raise(a, "OnKeyDown", New KeyEventArgs(Keys.F3)))
        Assert.Contains("Found Mini-Seis 1234", a.TextBox1.Text)
        WaitFor(Function() a.TextBox1.Text.Contains("C6 "), 3000)
        Ui.Pump(300)
        a.TextBox1.Clear()
        Main.RRBHangUp.PerformClick()
        WaitFor(Function() a.TextBox1.Text.Contains("ATH"), 3000)
        Ui.Pump(300)
        ' "+++" CR, then "ATH0" CR (the stand-in answers the CR as the unit, between them).
        Assert.StartsWith(vbCrLf & "OK" & vbCrLf & vbCr, a.TextBox1.Text)
        Assert.EndsWith("ATH0" & vbCr & vbCrLf & "OK" & vbCrLf, a.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub C8_RangeAndAllDownloads()
        StartUnit("wave")
        Dim a = Terminal()
        a.TextBoxFrom.Text = "2" : a.TextBoxTo.Text = "3"
        Ui.Answering(Sub() a.ButtonRange.PerformClick())
        Assert.Equal({"1234202406040912002.dtb", "1234202406051648003.dtb"}, IO.Directory.GetFiles(Work & "data").Select(Function(f) IO.Path.GetFileName(f)).OrderBy(Function(f) f))
        a.TextBoxCode.Text = "north"
        Ui.Answering(Sub() a.ButtonAll.PerformClick())
        For Each n In {"001", "002", "003"}
            Assert.True(IO.File.Exists(Work & "data/north" & n & ".dtb"), n)
        Next
        Assert.Equal(Served("1234202406031435001.dtb"), IO.File.ReadAllBytes(Work & "data/north001.dtb").Take(Served("1234202406031435001.dtb").Length))
        ' Five rows: the two range files plus the three "north" files.
        Assert.Equal(5, a.DataGridViewRecords.RowCount)
    End Sub

    <Fact>
    Public Sub C9_SetupAndClockAreProgrammedAsSet()
        StartUnit("wave")
        Dim day = #3/4/2025#
        Ui.Answering(Sub() Main.RRBUploadSetup.PerformClick(),
                                Function(f)
                                    If TypeOf f Is SetupSeismograph Then
                                        If Not Started.Add(f) Then Return True
                                        Dim s = CType(f, SetupSeismograph)
                                        s.RadioButtonBaud19200.Checked = True
                                        s.RadioButtonMMPS.Checked = True
                                        s.RadioButtonRangeMedium.Checked = True
                                        s.RadioButtonAirRangeHigh.Checked = True
                                        s.RadioButtonTimerOn.Checked = True
                                        s.NumericUpDownHourOn.Value = 6
                                        s.NumericUpDownHourOff.Value = 18
                                        s.NumericUpDownSampleRate.Value = 5
                                        s.NumericUpDownRecordTime.Value = 5
                                        s.RadioButtonX2.Checked = True
                                        s.RadioButtondB.Checked = True
                                        s.RadioButtonWrapOn.Checked = True
                                        s.TextBoxDate.Text = Format(day, "short date")
                                        s.TextBoxComment1.Text = "Quarry North"
                                        f.BeginInvoke(Sub() s.ButtonProgram.PerformClick())
                                        Return True
                                    End If
                                    ' X2 is not the gain the unit has now (X1).
                                    If Ui.WindowText(f).StartsWith("The selected gain") Then f.DialogResult = DialogResult.Yes : Return True
                                    Return False
                                End Function)
        Dim report = Status()
        ' The trigger levels come from the settings, so they are read here rather than fixed.
        Dim trig = Settings.SetupSeisTrigger & " " & Settings.SetupAirTrigger
        ' 19200 baud = 6, mm/s, medium range, high air range, timer 6-18, 512 Hz = 3, record time 5.
        Assert.Contains("SETUP 6 1 1 1 1 " & trig & " 1 6 18 3 5 V1" & vbCrLf, report)
        ' X2 = 1, dB, wrap on, the date entered and the time of the programming.
        Dim clock = Text.RegularExpressions.Regex.Match(report, "SETUP 1 1 1 3 4 2025 (\d+) (\d+) V2\r\n")
        Assert.True(clock.Success, report)
        ' The reported time must be 0 to 2 minutes before now.
        Assert.InRange((Date.Now.TimeOfDay - New TimeSpan(CInt(clock.Groups(1).Value), CInt(clock.Groups(2).Value), 0)).TotalMinutes, 0, 2)
        ' The CLOCK line shows the entered date and the same time with two-digit hour and minute.
        Assert.Contains("CLOCK 03/04/2025 " & CInt(clock.Groups(1).Value).ToString("00") & ":" & CInt(clock.Groups(2).Value).ToString("00"), report)
        Assert.Contains("C1 Quarry North" & vbCrLf, report)
        ' The unit now reports gain X2: the next contact reads it.
        Dim a = Terminal()
        Assert.Contains("Transducer gain is X2", a.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub C10_UploadCommentsSendsTheLinesEnteredInTheSetup()
        StartUnit("wave")
        Dim a = Terminal()
        Dim lines = {"Job 42", "Quarry North", "", "Shot 7", "Pit B", "Operator JS"}
        Ui.Answering(Sub() Main.RRBAdvancedUploadSetup.PerformClick(),
                     Function(f)
                         If TypeOf f Is SetupSeismograph Then
                             Dim s = CType(f, SetupSeismograph)
                             For i = 0 To 5
                                 All(s).First(Function(c) c.Name = "TextBoxComment" & (i + 1)).Text = lines(i)
                             Next
                             s.ButtonDefaults.PerformClick()
                             s.ButtonClose.PerformClick()
                             Return True
                         End If
                         Return False
                     End Function)
        Main.RRBUploadComments.PerformClick()
        Assert.Contains("The comments are programmed.", a.TextBox1.Text)
        Dim report = Status()
        For i = 0 To 5
            ' The empty third line is expected as "C3 " followed directly by CR LF.
            Assert.Contains("C" & (i + 1) & " " & lines(i) & vbCrLf, report)
        Next
    End Sub

    <Fact>
    Public Sub C11_AutoCallIsProgrammedAndSwitched()
        StartUnit("wave")
        ' "^" enters programming mode, and R3 stores a third number directly on the unit; the
        ' dialog must read it back.
        Tell("^", "R3" & vbCr & "5553333" & vbCr, "GO" & vbCr)
        Dim a = Terminal()
        Ui.Answering(Sub() Main.RadMenuItemSetupDialUp.PerformClick(),
                     Function(f)
                         If TypeOf f Is SetupAutoCall Then
                             Dim s = CType(f, SetupAutoCall)
                             Assert.Equal("5553333", s.TextBoxNumber3.Text)
                             s.TextBoxNumber1.Text = "5551111"
                             s.TextBoxNumber2.Text = "5552222"
                             s.RadioButtonNumber2.Checked = True
                             s.TextBoxReceive.Text = "ATS0=1"
                             s.TextBoxSend.Text = "ATDT"
                             s.TextBoxDialDelay.Text = "5"
                             s.TextBoxReDialDelay.Text = "30"
                         End If
                         Return False
                     End Function)
        Assert.Contains("All remote reporting settings are programmed.", a.TextBox1.Text)
        ' Each query comes back as its echo, CR, the stored value and "OK" CR LF. PC holds number
        ' 2 because its radio button was chosen.
        Assert.Equal("T1" & vbCr & "5551111OK" & vbCrLf & "T2" & vbCr & "5552222OK" & vbCrLf & "T3" & vbCr & "5553333OK" & vbCrLf & "PC" & vbCr & "5552222OK" & vbCrLf &
                     "RC" & vbCr & "ATS0=1OK" & vbCrLf & "SC" & vbCr & "ATDTOK" & vbCrLf & "FR" & vbCr & "5OK" & vbCrLf & "DR" & vbCr & "30OK" & vbCrLf,
                     Tell("T1" & vbCr, "T2" & vbCr, "T3" & vbCr, "PC" & vbCr, "RC" & vbCr, "SC" & vbCr, "FR" & vbCr, "DR" & vbCr))
        ' The counter survives switching modes: two increments give REPORTED 2, and it is reset
        ' before the last status.
        Main.RadMenuItemActivateDialUp.PerformClick()
        Assert.Contains("AUTO CALL REMOTE  REPORTED 0", Status())
        Main.RadMenuItemIncrementCounter.PerformClick()
        Main.RadMenuItemIncrementCounter.PerformClick()
        Main.RadMenuItemActivateDirect.PerformClick()
        Assert.Contains("AUTO CALL DIRECT  REPORTED 2", Status())
        Main.RadMenuItemResetCounter.PerformClick()
        Main.RadMenuItemDeactivateReporting.PerformClick()
        Assert.Contains("AUTO CALL OFF  REPORTED 0", Status())
    End Sub

    <Fact>
    Public Sub C12_CaptureIsShownInNotepadAndCleared()
        StartUnit("wave")
        ' A notepad that keeps a copy of the file it is given.
        Dim bin = Work & "bin/"
        IO.Directory.CreateDirectory(bin)
        IO.File.WriteAllText(bin & "notepad.exe", "#!/bin/sh" & vbLf & "cp ""$(find . -maxdepth 1 -iname ""$1"")"" " & Work & "shown.txt" & vbLf)
        Process.Start("chmod", "+x " & bin & "notepad.exe").WaitForExit()
        Dim path = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", bin & ":" & path)
        Try
            Terminal()
            Main.RRBViewCapture.PerformClick()
        Finally
            ' PATH is restored even if viewing the capture fails, so later tests find the real
            ' commands.
            Environment.SetEnvironmentVariable("PATH", path)
        End Try
        Dim shown = IO.File.ReadAllText(Work & "shown.txt")
        ' The line end of the unit's previous answer may come in after the command is sent.
        Assert.Matches("V#\r\s*V#\r1\.00\rOK", shown)
        ' YX answers with the serial as four hex digits, 1234 as "04D2", and the event count 003.
        Assert.Contains("YX" & vbCr & "YX " & Hex(1234).PadLeft(4, "0"c) & " 003", shown)
        Assert.False(IO.File.Exists("capture.txt"))
        Dim seen = Ui.Answering(Sub()
                                    Main.RRBClearCapture.PerformClick()
                                    Main.RRBViewCapture.PerformClick()
                                End Sub)
        ' After Clear, viewing again only reports an empty buffer.
        Assert.Contains("The capture buffer is empty.", seen.Last())
    End Sub

    <Fact>
    Public Sub C13_MemoryClearEmptiesTheUnit()
        StartUnit("wave")
        Dim seen = Ui.Answering(Sub() Main.RRBMemoryClear.PerformClick(),
                                Function(f)
                                    ' The confirmation is answered Yes so the clear command is
                                    ' sent.
                                    If Ui.WindowText(f).StartsWith("Are you sure?") Then f.DialogResult = DialogResult.Yes : Return True
                                    Return False
                                End Function)
        Assert.Contains("The command to clear the memory was sent.", seen.Last())
        Assert.Contains("EVENTS 0 ", Status())
    End Sub

    <Fact>
    Public Sub C14_SummaryReviewShowsAndSavesTheEventList()
        StartUnit("wave")
        Terminal()
        Dim file = Saved & "summary.txt"
        ' The file is deleted first so the save must create it.
        IO.File.Delete(file)
        Dim grid As String() = Nothing
        Ui.Answering(Sub() Main.RRBReviewSummary.PerformClick(),
                     Function(f)
                         If TypeOf f Is SummaryReview Then
                             ' The grid is captured once; BeginInvoke runs Save and Close after
                             ' the handler returns, and the save dialog that follows is answered
                             ' by SaveAs.
                             If Not Started.Add(f) Then Return True
                             grid = Rows(CType(f, SummaryReview).DataGridView1)
                             f.BeginInvoke(Sub()
                                               CType(f, SummaryReview).ToolStripButtonSave.PerformClick()
                                               f.Close()
                                           End Sub)
                             Return True
                         End If
                         Return SaveAs(file)(f)
                     End Function)
        ' Record 1: R 25, V 30, T 20 counts at 10/15/20 Hz; air 10 counts (0.2 mb) at 5.0 Hz;
        ' VS sqrt(120*16+5)/100; triggers 50 counts / air 1.0 mb; battery 6.2 V.
        Assert.Equal("001|" & Format(#6/3/2024#, "short date") & "|14:35|0.30|0.25 / 10.0|0.30 / 15.0|0.20 / 20.0|0.44|120 / 5.0|0.50 / 134|6.2", grid(0))
        Assert.Equal(3, grid.Length)
        Dim text = IO.File.ReadAllLines(file)
        ' Five lines: the title, one line before the rows and the three event rows, with the first
        ' event at index 2.
        Assert.Equal(5, text.Length)
        Assert.Equal("Summary Download - Serial Number 1234", text(0))
        Assert.Equal(grid(0).Replace("|", ","), text(2))
    End Sub

    <Fact>
    Public Sub C14_VectorSumWithALowNibbleOf8OrMoreKeepsItsHighNibble()
        ' The record's VS bytes are 0 and 89 (&H59): sqrt((0 * 16 + 5) * 2 ^ 8) / 100 = 0.36.
        StartUnit("vs-nibble")
        Terminal()
        Dim grid As String() = Nothing
        Ui.Answering(Sub() Main.RRBReviewSummary.PerformClick(),
                     Function(f)
                         If TypeOf f Is SummaryReview Then
                             If Not Started.Add(f) Then Return True
                             grid = Rows(CType(f, SummaryReview).DataGridView1)
                             ' Only the grid is needed, so the summary is closed without saving.
                             f.BeginInvoke(Sub() f.Close())
                             Return True
                         End If
                         Return False
                     End Function)
        ' Field 7 is the vector sum.
        Assert.Equal("0.36", grid(0).Split("|"c)(7))
    End Sub

    <Fact>
    Public Sub C15_TerminalTextIsSavedAndPrinted()
        StartUnit("wave")
        Dim a = Terminal()
        Dim file = Saved & "terminal.txt"
        IO.File.Delete(file)
        ' Mono's dialog saves only from a folder that exists (it may open on a missing Desktop).
        a.SaveFileDialog1.InitialDirectory = Saved
        Ui.Answering(Sub() Main.RRBSaveTerminal.PerformClick(), SaveAs(file))
        Assert.Equal(a.TextBox1.Text, IO.File.ReadAllText(file))
        ' PRINT_DIR, or a default folder, is where a print job leaves a file; the test waits up to
        ' 15 seconds for one more file.
        Dim prints = If(Environment.GetEnvironmentVariable("PRINT_DIR"), "/tmp/sda-run/prints")
        Dim before = IO.Directory.GetFiles(prints).Length
        Ui.Answering(Sub() Main.RRBPrintTerminal.PerformClick())
        WaitFor(Function() IO.Directory.GetFiles(prints).Length > before, 15000)
        Assert.Equal(before + 1, IO.Directory.GetFiles(prints).Length)
    End Sub

    <Fact>
    Public Sub C16_ModemReceiveStringIsUploaded()
        StartUnit("wave")
        Dim a = Terminal()
        Ui.Answering(Sub() Main.RRBModemString.PerformClick(),
                     Function(f)
                         If TypeOf f Is UploadReceiveString Then
                             Dim u = CType(f, UploadReceiveString)
                             u.TextBox1.Text = "ATS0=2"
                             u.ButtonUpload.PerformClick()
                             Return True
                         End If
                         Return False
                     End Function)
        Assert.Contains("The modem receive string is programmed.", a.TextBox1.Text)
        ' Querying RC directly shows the unit stored the uploaded string.
        Assert.Equal("RC" & vbCr & "ATS0=2OK" & vbCrLf, Tell("RC" & vbCr))
    End Sub

    <Fact>
    Public Sub C17_TimeLogOptionsAreTakenAndNoCommandIsSent()
        ' No unit is started: choosing File only records the choice in msg, and the last message
        ' says the command is not available.
        Dim seen = Ui.Answering(Sub() Main.RRBTimeLog.PerformClick(),
                                Function(f)
                                    If TypeOf f Is GetTimeLogOptions Then CType(f, GetTimeLogOptions).RadioButtonFile.Checked = True
                                    Return False
                                End Function)
        Assert.Equal("File", publicEvents.msg)
        Assert.Contains("not available", seen.Last())
    End Sub

    <Fact>
    Public Sub C19_CommunicationSetupKeepsThePortSettings()
        ' Preferences closes only when its boxes validate (the response timeout is at least 6 s).
        Settings.ResponseTimeout = 12
        Dim tab As String = Nothing
        Ui.Answering(Sub() Main.RRBCommunicationSetup.PerformClick(),
                     Function(f)
                         If TypeOf f Is Preferences Then
                             ' Its Load is still running while it asks for folders.
                             If Application.OpenForms.Cast(Of Form)().Any(Function(o) o IsNot f AndAlso o.Modal AndAlso o.Visible) Then Return True
                             Dim p = CType(f, Preferences)
                             tab = p.PreferencesTab.SelectedTab.Name
                             ' The Preferences window then gets the default answer; the settings
                             ' must keep 19200 baud and DTR.
                             p.Baud19200.PerformClick()
                             p.CheckBoxDTR.Checked = True
                         Else
                             ' No headings file here: the folder browsers Load opens are cancelled.
                             f.DialogResult = DialogResult.Cancel
                             Return True
                         End If
                         Return False
                     End Function)
        Assert.Equal("Communications", tab)
        Assert.Equal(19200, Settings.DefaultBaudRate)
        Assert.True(Settings.EnableDTR)
    End Sub

    ' ---- replies and error paths --------------------------------------------------------------

    <Fact>
    Public Sub SilentUnitIsReportedAndNoScreenOpens()
        ' The listener never accepts, so nothing answers at the station's port; the wait lasts up
        ' to 15 seconds for FindInstrument to close.
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Station("Silent", "127.0.0.1", CType(l.LocalEndpoint, Net.IPEndPoint).Port)
        Dim seen = Ui.Answering(Sub()
                                    Main.RRBRemoteContact.PerformClick()
                                    WaitFor(Function() Not Forms.FindInstrument.Visible, 15000)
                                End Sub, AddressOf PickStation)
        l.Stop()
        Assert.Contains("The seismograph did not respond.", seen.Last())
        Assert.False(Forms.Communication.Visible)
    End Sub

    <Fact>
    Public Sub RecordInConflictWithItsPeakIsReported()
        ' The record's header gives a radial peak of 1 count; its waveform goes higher.
        StartUnit("communication")
        Dim a = Terminal()
        ' Download All stops on event 001 with the conflict message.
        Ui.Answering(Sub() a.ButtonAll.PerformClick())
        Assert.Contains("Downloading Event 001" & vbCrLf & "The event record data are in conflict with the reported peak values.", a.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub AutoCallSetupThatStopsEarlyGivesTheTerminalBack()
        StartUnit("wave")
        ' The program reaches the unit only through Relay; Relay passes a single link, so every
        ' attempt below reuses the same connection.
        Station("Stand-in", "127.0.0.1", Relay())
        Main.RRBAdvancedTerminal.PerformClick()
        Ui.Pump(300)
        Dim a = Forms.AdvancedCommunication
        Ui.Answering(Sub()
                         Main.RRBAdvancedRemote.PerformClick()
                         Main.RRBAdvancedContact.PerformClick()
                     End Sub, AddressOf PickStation)
        Assert.Contains("Communication is established.", a.TextBox1.Text)
        ' What the terminal shows of the unit's answer to a command typed in it.
        Dim typed = Function()
                        a.TextBox1.Clear()
                        For Each ch In "V#" & vbCr
                            Raise(a.TextBox1, "OnKeyPress", New KeyPressEventArgs(ch))
                        Next
                        WaitFor(Function() a.TextBox1.Text.Contains("OK"), 3000)
                        Return a.TextBox1.Text
                    End Function
        ' The serial number of another unit: this one does not wake.
        a.TextBoxSN.Text = "999"
        Main.RadMenuItemSetupDialUp.PerformClick()
        ' A wrong serial leaves the unit asleep; the terminal keeps reading the port, and typing
        ' still reaches the unit.
        Assert.EndsWith("The seismograph did not respond." & vbCrLf & vbCrLf, a.TextBox1.Text)
        Assert.True(publicEvents.ReadPort)
        Assert.Equal("V#" & vbCr & "1.00" & vbCr & "OK" & vbCrLf, typed())
        ' This unit wakes, but does not enter programming mode.
        a.TextBoxSN.Text = ""
        ' With "^" dropped the unit wakes but cannot be programmed; the cursor must be back to
        ' normal and the terminal still usable.
        Deaf = True
        Dim seen = Ui.Answering(Sub() Main.RadMenuItemSetupDialUp.PerformClick())
        Assert.Contains("Could not enter programming mode", seen.Last())
        Assert.Equal(Cursors.Default, a.Cursor)
        Assert.True(publicEvents.ReadPort)
        Assert.Equal("V#" & vbCr & "1.00" & vbCr & "OK" & vbCrLf, typed())
        ' This unit enters programming mode, but does not hear the command for the first number.
        DeafTo = &H54
        Main.RadMenuItemSetupDialUp.PerformClick()
        Assert.Contains("There was a problem retrieving the settings.", a.TextBox1.Text)
        Assert.EndsWith("V#" & vbCr & "1.00" & vbCr & "OK" & vbCrLf, typed())
    End Sub

    <Fact>
    Public Sub UnverifiedChecksumAsksBeforeThePreview()
        StartUnit("wave")
        Dim g = RemoteContact().DataGridView1
        ' The unit's memory is cleared behind the program's back: event 2 has no checksum now.
        Tell("^", "XY" & vbCr, vbTab, "GO" & vbCr)
        g.ClearSelection()
        g.Rows(1).Selected = True
        g.CurrentCell = g.Rows(1).Cells(1)
        Dim seen = Ui.Answering(Sub() Main.RRBReviewRecord.PerformClick(),
                                Function(f)
                                    ' Answering No refuses the preview, so its window must stay
                                    ' hidden.
                                    If Ui.WindowText(f).StartsWith("Could not verify record checksum") Then f.DialogResult = DialogResult.No : Return True
                                    Return False
                                End Function)
        Assert.Contains("Could not verify record checksum", seen.Last())
        Assert.False(Forms.PreviewRecord.Visible)
    End Sub

    ' ---- bar previews, sensor gain and duplicates ---------------------------------------------

    <Fact>
    Public Sub PreviewOfABarRecordDrawsItsBars()
        StartUnit("bar")
        Dim g = RemoteContact().DataGridView1
        g.ClearSelection()
        ' Row 1 is the older bar record, the one starting 2024-06-10 08:00.
        g.CurrentCell = g.Rows(1).Cells(1)
        g.Rows(1).Selected = True
        Dim shown As String = Nothing
        Ui.Answering(Sub() Main.RRBReviewRecord.PerformClick(),
                     Function(f)
                         ' The start time, one bar value and whether the picture was drawn are
                         ' read when the preview appears.
                         If TypeOf f Is PreviewRecord Then shown = Format(publicEvents.BarStartDateTime, "yyyy-MM-dd HH:mm") & " " & publicEvents.Bar_Data(1, 1) & " " & (CType(f, PreviewRecord).PictureBox1.Image IsNot Nothing)
                         Return False
                     End Function)
        Assert.Equal("2024-06-10 08:00 0.23 True", shown)
    End Sub

    <Fact>
    Public Sub SensorGainX4IsProgrammedWithTheSetup()
        StartUnit("wave")
        Ui.Answering(Sub() Main.RadMenuItemX4.PerformClick(),
                     Function(f)
                         If TypeOf f Is SetupSeismograph Then
                             ' Only the first call queues the Program click; the gain prompt it
                             ' raises is answered Yes below.
                             If Started.Add(f) Then f.BeginInvoke(Sub() CType(f, SetupSeismograph).ButtonProgram.PerformClick())
                             Return True
                         End If
                         ' X4 is not the gain the unit has now (X1).
                         If Ui.WindowText(f).StartsWith("The selected gain") Then f.DialogResult = DialogResult.Yes : Return True
                         Return False
                     End Function)
        ' The first setup field is now 2, where X2 gave 1 in C9.
        Assert.Matches("SETUP 2 [^\r]+ V2\r\n", Status())
    End Sub

    <Fact>
    Public Sub C20_NewRecordsAreSavedAfterLeavingEveryDuplicateAsItIs()
        StartUnit("wave")
        ' Only event 003 is already in the data folder.
        IO.File.Copy(Records & "1234202406051648003.dtb", Work & "data/1234202406051648003.dtb")
        Dim c = RemoteContact()
        c.DataGridView1.Rows(0).Cells(0).Value = 1
        c.DataGridView1.Rows(2).Cells(0).Value = 1
        ' Event 3 comes first: it is left as it is, for all remaining duplicates too.
        Ui.Answering(Sub() Main.RRBDownloadSelected.PerformClick(),
                     Function(f)
                         If TypeOf f Is DuplicateFileDialog Then
                             ' Ticking the box applies Skip to every remaining duplicate.
                             CType(f, DuplicateFileDialog).CheckBox1.Checked = True
                             CType(f, DuplicateFileDialog).BottonSkip.PerformClick()
                             Return True
                         End If
                         Return False
                     End Function)
        Assert.Equal(Served("1234202406031435001.dtb"), IO.File.ReadAllBytes(Work & "data/1234202406031435001.dtb").Take(Served("1234202406031435001.dtb").Length))
        ' Event 003's file is still the unit's original file byte for byte, with no download tail.
        Assert.Equal(IO.File.ReadAllBytes(Records & "1234202406051648003.dtb"), IO.File.ReadAllBytes(Work & "data/1234202406051648003.dtb"))
    End Sub

End Class
