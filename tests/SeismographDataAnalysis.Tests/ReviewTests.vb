' R1-R14: reviewing, finding, reporting and sharing records, run from MainForm's ribbon.
Public Class ReviewTests

    <Fact>
    Public Sub Probe()
        Dim folder = "/tmp/rev/probe/data/"
        Global.Seismograph_Data_Analysis.My.MySettings.Default.DataPath = folder
        Dim main = Global.Seismograph_Data_Analysis.My.MyProject.Forms.MainForm
        main.Show()
        Ui.Pump(300)
        Dim rv = Global.Seismograph_Data_Analysis.My.MyProject.Forms.ReviewRecords
        AddHandler rv.Activated, Sub() Console.WriteLine("activated")
        AddHandler rv.Load, Sub() Console.WriteLine("load")
        main.RRBReview.PerformClick()
        Ui.Pump(3000)
        Dim review = Global.Seismograph_Data_Analysis.My.MyProject.Forms.ReviewRecords
        Console.WriteLine("timer " & review.Timer1.Enabled & " formload " & review.GetType().GetField("FormLoad", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(review) & " active " & (main.ActiveMdiChild Is review))
        Console.WriteLine("rows " & review.DataGridView1.Rows.Count & " files " & review.FileListBox1.Items.Count & " path " & review.FileListBox1.Path)
    End Sub

End Class
