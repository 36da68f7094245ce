' The remote ClientData and eBlast databases, through the SQL Server stand-in on 127.0.0.1:1433
' and the FTP server on 127.0.0.1:2121 (both started by .ci/services). Rows are read back from the
' stand-in's SQLite files with the sqlite3 tool.
Public Class DatabaseTests
    Implements IDisposable

    Private ReadOnly Settings As Global.Seismograph_Data_Analysis.My.MySettings = Global.Seismograph_Data_Analysis.My.MySettings.Default
    Private ReadOnly Forms As Global.Seismograph_Data_Analysis.My.MyProject.MyForms = Global.Seismograph_Data_Analysis.My.MyProject.Forms
    Private ReadOnly Folder As String = "/tmp/sda-dbtests/data/"
    Private ReadOnly SqlDir As String = If(Environment.GetEnvironmentVariable("SQL_DIR"), "/tmp/sda-run/sql")
    Private ReadOnly FtpDir As String = If(Environment.GetEnvironmentVariable("FTP_DIR"), "/tmp/sda-run/ftp")

    Public Sub New()
        CloseWindows()
        IO.Directory.CreateDirectory(Folder)
        Dim records = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(DatabaseTests).Assembly.Location), "../../../../../stubs/Seismograph/records/wave")
        For Each f In IO.Directory.GetFiles(records, "*.dtb") : IO.File.Copy(f, Folder & IO.Path.GetFileName(f), True) : Next
        Settings.DataPath = Folder
        Settings.RemoteDataSource = "127.0.0.1"
        Settings.RemoteCatalog = "ClientData"
        Settings.AirUnits = 0
        Settings.RemoteImageAnalysis = "None"
    End Sub

    Private Sub CloseWindows()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f IsNot Forms.MainForm Then f.Close()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseWindows()
        If IO.Directory.Exists(FtpDir & "/dbt2") Then IO.Directory.Delete(FtpDir & "/dbt2", True)
        Forms.CDCAccess = Nothing
        Forms.RemoteClientData = Nothing
        Forms.ClientDataImages = Nothing
        Forms.SelectRemoteIDs = Nothing
        Forms.PreviewRecord = Nothing
        Sql("ClientData", "DELETE FROM Clients WHERE ClientID LIKE 'DBT%'; DELETE FROM Login WHERE ClientID LIKE 'DBT%'; DELETE FROM Stations WHERE ClientID LIKE 'DBT%'; DELETE FROM Data WHERE ClientID LIKE 'DBT%'; DELETE FROM Images WHERE ClientID LIKE 'DBT%';")
        Sql("eBlast", "DELETE FROM BlastLogin WHERE ClientID LIKE 'DBT%'; DELETE FROM LogData WHERE ClientID LIKE 'DBT%'; DELETE FROM Seismographs WHERE ClientID LIKE 'DBT%'; DELETE FROM Measurements WHERE ClientID LIKE 'DBT%';")
    End Sub

    ' Runs statements on the stand-in's SQLite file of a database; returns the rows, "|" between columns.
    Private Function Sql(db As String, statements As String) As String
        Dim p = Process.Start(New ProcessStartInfo("sqlite3", "-cmd "".timeout 5000"" " & SqlDir & "/" & db & ".db """ & statements & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim rows = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return rows.Trim()
    End Function

    ' Presses Ctrl+Shift+F12 in a window, as the user does to reach the client data tools.
    Private Sub CtrlShiftF12(f As Form)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {New KeyEventArgs(Keys.Control Or Keys.Shift Or Keys.F12)})
    End Sub

    ' Answers CDCAccess with the stand-in's login and runs work in the tool window it opens.
    Private Function LogIn(Of T As Form)(work As Action(Of T)) As Func(Of Form, Boolean)
        Dim started As New HashSet(Of Form)   ' the tool window is asked again while it stays open
        Return Function(f)
                   If TypeOf f Is CDCAccess Then
                       Dim access = CType(f, CDCAccess)
                       access.TextBoxUser.Text = "sda"
                       access.TextBoxPassword.Text = "sda"
                       Return False
                   End If
                   If TypeOf f Is T Then
                       If Not started.Add(f) Then Return True
                       f.BeginInvoke(Sub()
                                         Try
                                             work(CType(f, T))
                                         Catch ex As Exception
                                             Console.WriteLine(ex.ToString())
                                         Finally
                                             f.Close()
                                         End Try
                                     End Sub)
                       Return True
                   End If
                   Dim yes = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes")
                   If yes Is Nothing Then Return False
                   ' "Are you sure?": Yes
                   yes.PerformClick()
                   Return True
               End Function
    End Function

    Private Function OpenReview() As ReviewRecords
        Dim main = Forms.MainForm
        main.Show()
        main.RRBReview.PerformClick()
        Dim until = Date.Now.AddSeconds(20)
        Do
            Ui.Pump(200)
        Loop Until Forms.ReviewRecords.DataGridView1.Rows.Count = 3 OrElse Date.Now > until
        Return Forms.ReviewRecords
    End Function

    ' Adds a row to the table a grid shows, as the user types it into the grid's new row (Mono's grid
    ' cannot take typing into its new row, nor show a row added to an empty list, reliably).
    Private Sub AddRow(grid As DataGridView, ParamArray values As String())
        Dim table = CType(CType(grid.DataSource, BindingSource).DataSource, DataTable)
        Dim row = table.NewRow()
        For i = 0 To values.Length - 1
            If values(i) IsNot Nothing Then row(i) = values(i)
        Next
        table.Rows.Add(row)
    End Sub

    ' Clicks the row of a grid whose first cells hold these values.
    Private Function ClickRow(grid As DataGridView, ParamArray values As String()) As DataGridViewRow
        Dim row = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) values.Select(Function(v, i) v = r.Cells(i).Value & "").All(Function(x) x))
        grid.CurrentCell = Nothing
        grid.CurrentCell = row.Cells(0)
        Return row
    End Function

    ' Selects a row by its header and presses Delete, as the user deletes a row of a grid.
    Private Sub DeleteRow(grid As DataGridView, ParamArray values As String())
        ClickRow(grid, values).Selected = True
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {New KeyEventArgs(Keys.Delete)})
    End Sub

    ' Ctrl+Shift+F12 in Review; the client, login, station and the ticked records' Data and Images
    ' rows land in ClientData and are deleted again. Peaks from the records' headers:
    ' 001 radial 25 counts/100 = 0.25 at 100/10 = 10.0 Hz, ..., air 2*10/100 = 0.2 -> 20 log10(0.2/2e-7) = 120 dB.
    <Fact>
    Public Sub D1RemoteClientDataStoresAndDeletesClientStationAndRecords()
        Dim review = OpenReview()
        Forms.MainForm.RRBSelectAll.PerformClick()
        Dim rows As New List(Of String)
        Ui.Answering(Sub() CtrlShiftF12(review), LogIn(Of RemoteClientData)(
            Sub(rcd)
                AddRow(rcd.DataGridViewClients, "DBT1", "Test Client")
                rcd.ButtonSaveClients.PerformClick()
            End Sub))
        Ui.Answering(Sub() CtrlShiftF12(review), LogIn(Of RemoteClientData)(
            Sub(rcd)
                ClickRow(rcd.DataGridViewClients, "DBT1")
                rcd.TextBoxUser.Text = "tuser"
                rcd.TextBoxPassword.Text = "tpass"
                rcd.ButtonSaveLogin.PerformClick()
                AddRow(rcd.DataGridViewStations, Nothing, "TS1", "dbt1/ts1")
                rcd.ButtonSaveStations.PerformClick()
                ClickRow(rcd.DataGridViewClients, "DBT1")
                ClickRow(rcd.DataGridViewStations, "DBT1", "TS1")
                rcd.ButtonAdd.PerformClick()
                rows.Add(Sql("ClientData", "SELECT * FROM Clients WHERE ClientID = 'DBT1'; SELECT * FROM Login WHERE ClientID = 'DBT1'; SELECT * FROM Stations WHERE ClientID = 'DBT1'"))
                rows.Add(Sql("ClientData", "SELECT * FROM Data WHERE ClientID = 'DBT1' ORDER BY Number"))
                rows.Add(Sql("ClientData", "SELECT Number, DateTime, hex(substr(Image, 1, 3)) FROM Images WHERE ClientID = 'DBT1' ORDER BY Number"))
                DeleteRow(rcd.DataGridViewData, "DBT1", "TS1", "2")
                rows.Add(Sql("ClientData", "SELECT Number FROM Data WHERE ClientID = 'DBT1' ORDER BY Number; SELECT Number FROM Images WHERE ClientID = 'DBT1' ORDER BY Number"))
                DeleteRow(rcd.DataGridViewStations, "DBT1", "TS1")
                rcd.ButtonSaveStations.PerformClick()
                rows.Add(Sql("ClientData", "SELECT count(*) FROM Stations WHERE ClientID = 'DBT1'; SELECT count(*) FROM Data WHERE ClientID = 'DBT1'; SELECT count(*) FROM Images WHERE ClientID = 'DBT1'"))
                DeleteRow(rcd.DataGridViewClients, "DBT1")
                rows.Add(Sql("ClientData", "SELECT count(*) FROM Clients WHERE ClientID = 'DBT1'; SELECT count(*) FROM Login WHERE ClientID = 'DBT1'"))
            End Sub))
        Assert.Equal({"DBT1|Test Client||||||" & vbLf & "DBT1|tuser|tpass" & vbLf & "DBT1|TS1|dbt1/ts1",
                      "DBT1|TS1|1|2024-06-03 14:35:00.000|0.25|10.0|0.3|15.0|0.2|20.0|120.0|5.0" & vbLf &
                      "DBT1|TS1|2|2024-06-04 09:12:00.000|0.4|8.0|0.22|12.0|0.31|9.5|123.0|5.0" & vbLf &
                      "DBT1|TS1|3|2024-06-05 16:48:00.000|0.12|25.0|0.18|30.0|0.09|18.0|116.0|5.0",
                      "1|2024-06-03 14:35:00.000|FFD8FF" & vbLf & "2|2024-06-04 09:12:00.000|FFD8FF" & vbLf & "3|2024-06-05 16:48:00.000|FFD8FF",
                      "1" & vbLf & "3" & vbLf & "1" & vbLf & "3", "0" & vbLf & "0" & vbLf & "0", "0" & vbLf & "0"}, rows)
    End Sub

    ' Ctrl+Shift+F12 in the print window; the chosen station's report pages go by FTP to its folder.
    <Fact>
    Public Sub D2ClientDataImagesUploadsReportPagesToTheStationFolder()
        Sql("ClientData", "INSERT INTO Stations VALUES ('DBT2', 'TS2', 'dbt2/ts2')")
        IO.Directory.CreateDirectory(FtpDir & "/dbt2/ts2")
        Dim review = OpenReview()
        Forms.MainForm.RRBSelectAll.PerformClick()
        Dim upload = LogIn(Of ClientDataImages)(Sub(cdi)
                                                    ClickRow(cdi.DataGridView1, "DBT2", "TS2")
                                                    cdi.Button1.PerformClick()
                                                End Sub)
        Dim started = False
        Dim print = Function(f As Form)
                        If TypeOf f IsNot PrintRecords Then Return upload(f)
                        If started Then Return True   ' asked again while it stays open
                        started = True
                        f.BeginInvoke(Sub()
                                          CtrlShiftF12(f)
                                          f.Close()
                                      End Sub)
                        Return True
                    End Function
        Ui.Answering(Sub() Forms.MainForm.RRBPrintSetup.PerformClick(), print)
        Dim pages = IO.Directory.GetFiles(FtpDir & "/dbt2/ts2").Select(Function(f) IO.Path.GetFileName(f)).OrderBy(Function(f) f)
        Assert.Equal({"1234202406031435001.jpeg", "1234202406040912002.jpeg", "1234202406051648003.jpeg"}, pages)
        Assert.Equal({&HFF, &HD8}, IO.File.ReadAllBytes(FtpDir & "/dbt2/ts2/1234202406031435001.jpeg").Take(2).Select(Function(b) CInt(b)))
    End Sub

    ' AutoReceive's Open Connection; the client and station picked in SelectRemoteIDs are kept.
    <Fact>
    Public Sub D3SelectRemoteIDsKeepsTheChosenClientAndStation()
        Sql("ClientData", "INSERT INTO Clients (ClientID) VALUES ('DBT3'); INSERT INTO Stations VALUES ('DBT3', 'TS3a', ''); INSERT INTO Stations VALUES ('DBT3', 'TS3b', '')")
        Settings.AutoReceiveDataPath = Folder
        Dim main = Forms.MainForm
        main.Show()
        main.RRBAutoReceive.PerformClick()
        Dim auto = Forms.AutoReceive
        Dim page As Control = auto.ButtonOpenConnection
        Do Until page Is auto   ' the Upload tab, as the user opens it
            If TypeOf page Is TabPage Then CType(page.Parent, TabControl).SelectedTab = CType(page, TabPage)
            page = page.Parent
        Loop
        auto.TextBoxDataServer.Text = "127.0.0.1"
        auto.TextBoxDatabase.Text = "ClientData"
        auto.TextBoxDataUser.Text = "sda"
        auto.TextBoxDataPassword.Text = "sda"
        Ui.Answering(Sub() auto.ButtonOpenConnection.PerformClick(),
                     Function(f)
                         If Not TypeOf f Is SelectRemoteIDs Then Return False
                         Dim ids = CType(f, SelectRemoteIDs)
                         ClickRow(ids.DataGridViewClients, "DBT3")
                         ClickRow(ids.DataGridViewStations, "DBT3", "TS3b")
                         ids.ButtonAccept.PerformClick()
                         Return True
                     End Function)
        Assert.Equal({"DBT3", "TS3b", "DBT3", "TS3b"}, {Settings.RemoteClientID, Settings.RemoteStationID, auto.TextBoxClientID.Text, auto.TextBoxStationID.Text})
    End Sub

    ' A record previewed (as Communication.GetPreviewRecord leaves it) is sent to eBlast: the login
    ' is checked, shots and stations are listed, and a Measurements row holds its peaks and page.
    ' Header of record 001: SN 0x04D2 = 1234, seismic trigger 50/100 = 0.5 in/s, air trigger byte 50 ->
    ' 20 log10(2*50/100/2e-7) = 133.98 dB; peaks as in the remote client data test above; the page is a TIFF ("II*").
    <Fact>
    Public Sub D4PreviewRecordSendsTheRecordToEBlast()
        Sql("eBlast", "INSERT INTO BlastLogin VALUES ('DBT4', 'blaster', 'pw'); INSERT INTO LogData VALUES ('DBT4', 17, '2024-06-03 14:00:00.000'); " &
            "INSERT INTO Seismographs (ClientID, StationID, Location, LatD) VALUES ('DBT4', 'ST4', 'North wall', 41)")
        Forms.MainForm.Show()
        Decompression(Folder & "1234202406031435001.dtb", True)
        CalibrationDate = "01/15/2024"
        Dim lists As String = "", started = False
        Ui.Answering(Sub() Forms.PreviewRecord.ShowDialog(),
                     Function(f)
                         If Not TypeOf f Is PreviewRecord Then Return False
                         If started Then Return True   ' asked again while it stays open
                         started = True
                         Dim pr = CType(f, PreviewRecord)
                         f.BeginInvoke(Sub()
                                           pr.TextBoxeBlastServer.Text = "127.0.0.1"
                                           pr.TextBoxeBlastDatabase.Text = "eBlast"
                                           pr.TextBoxeBlastID.Text = "DBT4"
                                           pr.TextBoxeBlastUser.Text = "blaster"
                                           pr.TextBoxeBlastPassword.Text = "pw"
                                           pr.ButtonConnect.PerformClick()
                                           lists = String.Join(",", pr.ListBoxShotNumber.Items.Cast(Of Object)) & ";" & String.Join(",", pr.ListBoxStation.Items.Cast(Of Object))
                                           pr.ListBoxShotNumber.SelectedIndex = 0
                                           pr.ListBoxStation.SelectedIndex = 0
                                           pr.ButtonSend.PerformClick()
                                           f.Close()
                                       End Sub)
                         Return True
                     End Function)
        Assert.Equal("17;ST4", lists)
        Assert.Equal("DBT4|17|ST4|Mini-Seis|1234|0.5|133.98|01/15/2024|0.25|10.0|0.3|15.0|0.2|20.0|120.0|5.0|North wall|41|49492A",
                     Sql("eBlast", "SELECT ClientID, LogID, StationID, SeisType, SN, SeisTrig, round(AirTrig, 2), CalDate, Rad, RadHz, Ver, VerHz, Tra, TraHz, Air, AirHz, Location, LatD, hex(substr(Image, 1, 3)) FROM Measurements WHERE ClientID = 'DBT4'"))
    End Sub

    ' After a login with a wrong password, the corrected login opens the window again.
    <Fact>
    Public Sub D3SelectRemoteIDsOpensAgainAfterAFailedLogin()
        D3SelectRemoteIDsKeepsTheChosenClientAndStation()   ' leaves AutoReceive on its Upload tab
        Dim auto = Forms.AutoReceive
        auto.TextBoxDataPassword.Text = "wrong"
        Assert.Contains(Ui.Answering(Sub() auto.ButtonOpenConnection.PerformClick()), Function(s) s.Contains("Connect to database failed"))
        auto.TextBoxDataPassword.Text = "sda"
        Assert.Contains(Ui.Answering(Sub() auto.ButtonOpenConnection.PerformClick()), Function(s) s.StartsWith("Select Remote IDs:"))
    End Sub

End Class
