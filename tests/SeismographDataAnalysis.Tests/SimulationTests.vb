Imports Seismograph_Data_Analysis
Imports System.IO

Public Class SimulationTests

    <Fact>
    Public Sub Explore()
        Dim main = Global.Seismograph_Data_Analysis.My.MyProject.Forms.MainForm
        main.Show()
        Dim dir = Path.Combine(Path.GetTempPath(), "simtest") & "/"
        Directory.CreateDirectory(dir)
        Dim src = Path.Combine(Path.GetDirectoryName(GetType(SimulationTests).Assembly.Location), "../../../data/sim")
        For Each f In Directory.GetFiles(src) : File.Copy(f, dir & Path.GetFileName(f), True) : Next
        Global.Seismograph_Data_Analysis.My.MySettings.Default.SignaturePath = dir
        Dim seen = Ui.Answering(Sub() main.RRBSelectSignatures.PerformClick(),
            Function(f)
                Console.WriteLine("FORM " & f.GetType().FullName & " accept=" & If(f.AcceptButton Is Nothing, "none", f.AcceptButton.ToString()))
                For Each c As Control In All(f)
                    Console.WriteLine("  " & c.GetType().Name & " " & c.Name & " '" & c.Text & "'")
                Next
                Return False
            End Function)
        For Each s In seen : Console.WriteLine("SEEN " & s) : Next
    End Sub

    Private Iterator Function All(c As Control) As IEnumerable(Of Control)
        For Each k As Control In c.Controls
            Yield k
            For Each j In All(k) : Yield j : Next
        Next
    End Function
End Class
