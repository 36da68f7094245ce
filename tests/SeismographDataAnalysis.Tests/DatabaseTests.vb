' D1-D4: the remote ClientData and eBlast databases, through the SQL Server stand-in on 127.0.0.1:1433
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
        IO.Directory.CreateDirectory(Folder)
        Dim records = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(DatabaseTests).Assembly.Location), "../../../../../stubs/Seismograph/records/wave")
        For Each f In IO.Directory.GetFiles(records, "*.dtb") : IO.File.Copy(f, Folder & IO.Path.GetFileName(f), True) : Next
        Settings.DataPath = Folder
        Settings.RemoteDataSource = "127.0.0.1"
        Settings.RemoteCatalog = "ClientData"
        Settings.AirUnits = 0
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f IsNot Forms.MainForm Then f.Close()
        Next
        Forms.CDCAccess = Nothing
        Forms.RemoteClientData = Nothing
        Sql("ClientData", "DELETE FROM Clients WHERE ClientID LIKE 'DBT%'; DELETE FROM Login WHERE ClientID LIKE 'DBT%'; DELETE FROM Stations WHERE ClientID LIKE 'DBT%'; DELETE FROM Data WHERE ClientID LIKE 'DBT%'; DELETE FROM Images WHERE ClientID LIKE 'DBT%';")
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
        Return Function(f)
                   If TypeOf f Is CDCAccess Then
                       Dim access = CType(f, CDCAccess)
                       access.TextBoxUser.Text = "sda"
                       access.TextBoxPassword.Text = "sda"
                       Return False
                   End If
                   If TypeOf f Is T Then
                       f.Tag = "answered"
                       f.BeginInvoke(Sub()
                                         Try
                                             work(CType(f, T))
                                         Catch ex As Exception
                                             Console.WriteLine("WORK " & ex.ToString())
                                         Finally
                                             f.Close()
                                         End Try
                                     End Sub)
                       Return True
                   End If
                   Console.WriteLine("ANSWER " & f.Text & ": " & Strings.Left(Ui.WindowText(f), 400))
                   Return False
               End Function
    End Function

    Private Function OpenReview() As ReviewRecords
        Dim main = Forms.MainForm
        main.Show()
        main.RRBReview.PerformClick()
        Ui.Pump(1500)
        Return Forms.ReviewRecords
    End Function

    Private Sub Dump(grid As DataGridView)
        Console.WriteLine("grid rows " & grid.Rows.Count & " new " & grid.NewRowIndex & " cur " & If(grid.CurrentCell Is Nothing, -1, grid.CurrentCell.RowIndex))
        For Each r As DataGridViewRow In grid.Rows
            Console.WriteLine("  " & r.Index & ": " & String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) "" & If(c.Value Is Nothing, "<nothing>", c.Value.ToString()))))
        Next
    End Sub

    ' Adds a row to the table a grid shows (Mono's grid cannot take typing into its new row reliably).
    Private Sub TypeRow(grid As DataGridView, ParamArray values As String())
        Dim table = CType(CType(grid.DataSource, BindingSource).DataSource, DataTable)
        Dim row = table.NewRow()
        For i = 0 To values.Length - 1
            If values(i) IsNot Nothing Then row(i) = values(i)
        Next
        table.Rows.Add(row)
    End Sub

    ' Clicks the row of a grid whose first cells hold these values.
    Private Sub ClickRow(grid As DataGridView, ParamArray values As String())
        Dim row = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) values.Select(Function(v, i) v = r.Cells(i).Value & "").All(Function(x) x))
        grid.CurrentCell = Nothing
        grid.CurrentCell = row.Cells(0)
    End Sub

    <Fact>
    Public Sub D1RemoteClientDataAddsClientLoginStationAndRecords()
        Dim review = OpenReview()
        Forms.MainForm.RRBSelectAll.PerformClick()
        Sql("ClientData", "INSERT INTO Clients (ClientID) VALUES ('DBT0'); INSERT INTO Stations VALUES ('DBT0','S0','p0')")
        Dim seen = Ui.Answering(Sub() CtrlShiftF12(review), LogIn(Of RemoteClientData)(
            Sub(rcd)
                Dump(rcd.DataGridViewClients)
                Dump(rcd.DataGridViewStations)
                ClickRow(rcd.DataGridViewClients, "DBT0")
                Dump(rcd.DataGridViewStations)
                TypeRow(rcd.DataGridViewClients, "DBT1", "Test Client")
                rcd.ButtonSaveClients.PerformClick()
                ClickRow(rcd.DataGridViewClients, "DBT1")
                Console.WriteLine("clients: " & Sql("ClientData", "SELECT * FROM Clients"))
                rcd.TextBoxUser.Text = "tuser"
                rcd.TextBoxPassword.Text = "tpass"
                rcd.ButtonSaveLogin.PerformClick()
                Console.WriteLine("login: " & Sql("ClientData", "SELECT * FROM Login"))
                TypeRow(rcd.DataGridViewStations, Nothing, "TS1", "tc1/ts1")
                rcd.ButtonSaveStations.PerformClick()
                Console.WriteLine("stations: " & Sql("ClientData", "SELECT * FROM Stations"))
                ClickRow(rcd.DataGridViewClients, "DBT0")
                ClickRow(rcd.DataGridViewClients, "DBT1")
                Dump(rcd.DataGridViewStations)
                ClickRow(rcd.DataGridViewStations, "DBT1", "TS1")
                rcd.ButtonAdd.PerformClick()
                Console.WriteLine("data: " & Sql("ClientData", "SELECT * FROM Data"))
                Console.WriteLine("images: " & Sql("ClientData", "SELECT ClientID, StationName, Number, DateTime, hex(substr(Image,1,3)), length(Image) FROM Images"))
                Dump(rcd.DataGridViewData)
            End Sub))
        For Each s In seen : Console.WriteLine("SEEN " & Strings.Left(s, 300)) : Next
    End Sub

End Class
