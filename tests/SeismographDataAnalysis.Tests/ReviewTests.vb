' R1-R14: reviewing, finding, reporting and sharing records, run from MainForm's ribbon on a
' folder holding copies of the sample records (stubs/Seismograph/records: three .dtb, two .bar).
Public Class ReviewTests
    Implements IDisposable

    Private ReadOnly Main As MainForm = Global.Seismograph_Data_Analysis.My.MyProject.Forms.MainForm
    Private ReadOnly Settings As Global.Seismograph_Data_Analysis.My.MySettings = Global.Seismograph_Data_Analysis.My.MySettings.Default
    Private ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "reviewtests" & Guid.NewGuid().ToString("N").Substring(0, 8)) & "/"

    Public Sub New()
        Dim records = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(ReviewTests).Assembly.Location), "../../../../../stubs/Seismograph/records")
        IO.Directory.CreateDirectory(Folder)
        For Each f In IO.Directory.GetFiles(records, "*.*", IO.SearchOption.AllDirectories)
            IO.File.Copy(f, Folder & IO.Path.GetFileName(f))
        Next
        Settings.DataPath = Folder
        Main.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot Main).ToList()
            f.Close()
        Next
        Ui.Pump(100)
        IO.Directory.Delete(Folder, True)
    End Sub

    ''' <summary>R1's entry: Review Records on the Processing tab; waits until the grid is filled.</summary>
    Private Function OpenReview() As ReviewRecords
        Main.RRBReview.PerformClick()
        Dim review = Global.Seismograph_Data_Analysis.My.MyProject.Forms.ReviewRecords
        Dim until = Date.Now.AddSeconds(10)
        Do
            Ui.Pump(100)
        Loop Until review.Enabled AndAlso review.DataGridView1.Rows.Count = IO.Directory.GetFiles(Folder).Length OrElse Date.Now > until
        Return review
    End Function

    Private Shared Function Row(review As ReviewRecords, name As String) As DataGridViewRow
        Return review.DataGridView1.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(1).Value).StartsWith(name))
    End Function

    ''' <summary>Answers a folder browser with Target as the folder, a file dialog with Target as the file.</summary>
    Private Target As String

    Private Function Choose(f As Form) As Boolean
        For Each c As Control In f.Controls
            If c.GetType().Name = "FolderBrowserTreeView" Then c.GetType().GetProperty("SelectedPath").SetValue(c, Target)
            If c.GetType() Is GetType(ComboBox) AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then c.Text = Target
            Console.WriteLine("  ctl " & c.GetType().FullName & " " & c.Text & " accept " & (f.AcceptButton Is c))
        Next
        Return False
    End Function

    <Fact>
    Public Sub ExploreSummary()
        Dim review = OpenReview()
        Main.RRBSelectAll.PerformClick()
        Environment.SetEnvironmentVariable("EXCEL_STANDIN_DIR", Folder & "excel")
        Target = Folder & "summary.tiff"
        Dim seen = Ui.Answering(Sub() Main.RRBSummarize.PerformClick(),
            Function(f)
                Console.WriteLine("FORM " & f.GetType().FullName & " " & f.Text)
                If TypeOf f Is SummaryReport Then
                    f.Tag = "answered"
                    Dim rep = CType(f, SummaryReport)
                    f.BeginInvoke(Sub()
                                      For Each r As DataGridViewRow In rep.DataGridView1.Rows
                                          Console.WriteLine(String.Join("|", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(If(TypeOf c.Value Is Image, "img", c.Value)).Replace(vbLf, "/"))))
                                      Next
                                      rep.ToolStripButtonExcel.PerformClick()
                                      rep.ToolStripButtonImage.PerformClick()
                                      Dim doc = CType(GetType(SummaryReport).GetField("_docToPrint", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(rep), Printing.PrintDocument)
                                      AddHandler doc.BeginPrint, Sub() Console.WriteLine("BEGIN")
                                      AddHandler doc.PrintPage, Sub(o, e) Console.WriteLine("PAGE " & e.HasMorePages)
                                      AddHandler doc.EndPrint, Sub() Console.WriteLine("END " & doc.PrinterSettings.PrinterName & " " & doc.PrinterSettings.PrintToFile & " [" & doc.PrinterSettings.PrintFileName & "] " & doc.PrintController.GetType().FullName)
                                      Try
                                          rep.ToolStripButtonPrint.PerformClick()
                                      Catch ex As Exception
                                          Console.WriteLine("PRINT EX " & ex.ToString())
                                      End Try
                                      rep.ToolStripButtonPreview.PerformClick()
                                      Console.WriteLine("after preview " & doc.PrintController.GetType().FullName)
                                      IO.File.Copy(Folder & "summary.tiff", "/tmp/rev/summary.tiff", True)
                                      rep.Close()
                                  End Sub)
                    Return True
                End If
                Return Choose(f)
            End Function)
        For Each s In seen : Console.WriteLine("SEEN " & s) : Next
        For Each f In IO.Directory.GetFiles(Folder, "*", IO.SearchOption.AllDirectories) : Console.WriteLine(f & " " & New IO.FileInfo(f).Length) : Next
        For Each f In IO.Directory.GetFiles(Folder & "excel") : Console.WriteLine(IO.File.ReadAllText(f)) : Next
    End Sub

    <Fact>
    Public Sub Explore()
        Dim review = OpenReview()
        For Each r As DataGridViewRow In review.DataGridView1.Rows
            Console.WriteLine(String.Join("|", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(If(TypeOf c.Value Is Image, "img", c.Value)))))
        Next
        review.DataGridView1.CurrentCell = Row(review, "1234202406040912002").Cells(1)
        Dim seen = Ui.Answering(Sub() Main.RRBProperties.PerformClick())
        For Each s In seen : Console.WriteLine("SEEN " & s) : Next
        review.DataGridView1.CurrentCell = Row(review, "1234202406110730002").Cells(1)
        seen = Ui.Answering(Sub() Main.RRBProperties.PerformClick())
        For Each s In seen : Console.WriteLine("SEEN " & s) : Next
        Console.WriteLine("notes: " & review.TextBoxNotes.Text)
    End Sub

End Class
