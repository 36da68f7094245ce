' C1-C19: talking to the seismograph stand-in (stubs/Seismograph), run from MainForm's ribbon.
Public Class CommunicationTests
    Implements IDisposable

    Private ReadOnly Forms As Global.Seismograph_Data_Analysis.My.MyProject.MyForms = Global.Seismograph_Data_Analysis.My.MyProject.Forms
    Private ReadOnly Settings As Global.Seismograph_Data_Analysis.My.MySettings = Global.Seismograph_Data_Analysis.My.MySettings.Default
    Private ReadOnly Work As String = IO.Path.Combine(IO.Path.GetTempPath(), "comm" & Guid.NewGuid().ToString("N").Substring(0, 8)) & "/"
    Private Unit As Process
    Private Port As Integer

    Sub New()
        IO.Directory.CreateDirectory(Work & "data")
        Settings.DataPath = Work & "data/"
        Settings.RemotePath = Work & "remote.xml"
        Settings.ResponseTimeout = 3
        Settings.ShowRecordData = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            If f IsNot Forms.MainForm Then f.Close()
        Next
        Ui.Pump(100)
        If Unit IsNot Nothing AndAlso Not Unit.HasExited Then Unit.Kill()
    End Sub

    ''' <summary>Starts the stand-in on a free TCP port serving a copy of records/KIND.</summary>
    Private Sub StartUnit(kind As String, Optional extra As String = "")
        Dim root = IO.Path.GetFullPath(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(CommunicationTests).Assembly.Location), "../../../../../"))
        Dim recs = Work & "unit/"
        IO.Directory.CreateDirectory(recs)
        For Each f In IO.Directory.GetFiles(root & "stubs/Seismograph/records/" & kind)
            IO.File.Copy(f, recs & IO.Path.GetFileName(f))
        Next
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start() : Port = CType(l.LocalEndpoint, Net.IPEndPoint).Port : l.Stop()
        Dim exe = root & "stubs/Seismograph/bin/Release/net48/SeismographStandIn.exe"
        Unit = Process.Start(New ProcessStartInfo("mono", """" & exe & """ --records " & recs & " --tcp " & Port & " " & extra) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Unit.StandardOutput.ReadLine()
        Unit.StandardOutput.ReadLine()
        IO.File.WriteAllText(Settings.RemotePath, "<Remote xmlns=""http://tempuri.org/Remote.xsd""><RemoteData><Code>Stand-in</Code><Number>127.0.0.1</Number><Port>" & Port & "</Port><FileCode>SI</FileCode><Baud>9600</Baud></RemoteData></Remote>")
    End Sub

    ''' <summary>Remote contact over TCP from the ribbon, up to the Communication screen.</summary>
    Private Function Contact() As List(Of String)
        Dim main = Forms.MainForm
        main.Show()
        Return Ui.Answering(Sub()
                                main.RRBRemoteContact.PerformClick()
                                WaitFor(Function() Forms.Communication.Visible, 30000)
                            End Sub)
    End Function

    Private Shared Sub WaitFor(done As Func(Of Boolean), ms As Integer)
        Dim until = Date.Now.AddMilliseconds(ms)
        While Not done() And Date.Now < until
            Ui.Pump(50)
        End While
    End Sub

    <Fact>
    Public Sub Probe()
        StartUnit(Environment.GetEnvironmentVariable("KIND"))
        Console.WriteLine(String.Join(vbLf, Contact()))
        Dim c = Forms.Communication
        Dim main = Forms.MainForm
        c.DataGridView1.ClearSelection()
        c.DataGridView1.Rows(0).Selected = True
        c.DataGridView1.Rows(c.DataGridView1.Rows.Count - 1).Selected = True
        main.RRBSimpleSelect.PerformClick()
        Console.WriteLine("enabled " & main.RRBDownloadSelected.Enabled)
        Dim t0 = Date.Now
        Dim seen = Ui.Answering(Sub() main.RRBDownloadSelected.PerformClick())
        Console.WriteLine("took " & (Date.Now - t0).TotalSeconds & String.Join(vbLf, seen))
        For Each f In IO.Directory.GetFiles(Work & "data")
            Console.WriteLine(f & " " & New IO.FileInfo(f).Length)
        Next
        For Each r As DataGridViewRow In c.DataGridViewRecords.Rows
            Console.WriteLine(String.Join(" | ", r.Cells.Cast(Of DataGridViewCell).Select(Function(x) CStr(x.Value))))
        Next
        For Each r As DataGridViewRow In c.DataGridView1.Rows
            Console.WriteLine(String.Join(" | ", r.Cells.Cast(Of DataGridViewCell).Select(Function(x) CStr(x.Value))))
        Next
        Unit.Kill()
        Console.WriteLine(Unit.StandardOutput.ReadToEnd())
    End Sub

    <Fact>
    Public Sub Probe2()
        Dim o As Object = "0.4"
        Console.WriteLine("FMT " & Format(o, "0.00") & " " & Format(CDbl(o), "0.00") & " " & Globalization.CultureInfo.CurrentCulture.Name)
    End Sub

End Class
