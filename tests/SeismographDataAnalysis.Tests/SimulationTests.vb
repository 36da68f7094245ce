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
                Console.WriteLine("FORM " & f.GetType().FullName & " " & f.Text & ": " & Ui.WindowText(f))
                If TypeOf f Is SelectSignatures Then
                    If CType(f, SelectSignatures).DataGridView1.RowCount = 0 Then Return True
                    f.Tag = "answered"
                    f.BeginInvoke(Sub() CType(f, SelectSignatures).ToolStripButtonProcess.PerformClick())
                    Return True
                End If
                If f.GetType().Name = "DialogForm" Then
                    Dim name = All(f).OfType(Of ComboBox)().First(Function(c) c.Text = "OpenFileDialog1")
                    name.Text = "sig20hz.dtb"
                End If
                Return False
            End Function)
        Ui.Pump(2000)
        Console.WriteLine("MaxSampleTime=" & MaxSampleTime & " paths=" & String.Join(",", SignaturePath))
        For i = 0 To 40 : Console.Write(Signature(0, 0, i) & " ") : Next
        Console.WriteLine()
        Console.WriteLine("ShowSignatures visible=" & Global.Seismograph_Data_Analysis.My.MyProject.Forms.ShowSignatures.Visible)
        Global.Seismograph_Data_Analysis.My.MyProject.Forms.ShowSignatures.PictureBox1.Image.Save("/tmp/sim/showsig.png")
        seen = Ui.Answering(Sub()
                                main.RRBEvaluateDelays.PerformClick()
                            End Sub,
            Function(f)
                Console.WriteLine("FORM " & f.GetType().FullName & " " & f.Text & ": " & Ui.WindowText(f))
                If TypeOf f Is EvaluateDelays Then
                    Dim ed = CType(f, EvaluateDelays)
                    If f.Tag Is "accepted" Then
                        If Application.OpenForms.OfType(Of ShowSimulations).Any() Then ed.ButtonCancel.PerformClick()
                        Return True
                    End If
                    f.Tag = "accepted"
                    ed.TextBoxRows.Text = "1"
                    ed.ButtonApply.PerformClick()
                    ed.DataGridView1.Rows(0).Cells(1).Value = 2
                    ed.TextBoxStartHoleDelay.Text = "17" : ed.TextBoxEndHoleDelay.Text = "53" : ed.TextBoxHoleResolution.Text = "9"
                    ed.TextBoxDecks.Text = "0"
                    ed.RadioButtonValues.Checked = True
                    f.BeginInvoke(Sub() ed.ButtonAccept.PerformClick())
                    Return True
                End If
                Return False
            End Function)
        Dim ss = Application.OpenForms.OfType(Of ShowSimulations)().First()
        ss.GetType().GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ss, {EventArgs.Empty})
        For Each x In Ui.Answering(Sub() Ui.Pump(3000)) : Console.WriteLine("SEEN2 " & x) : Next
        Console.WriteLine("timer=" & ss.Timer1.Enabled & " loaded=" & ss.GetType().GetField("FormLoaded", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(ss))
        Console.WriteLine("rows=" & ss.ABWValues.Tables(0).Rows.Count & " grid=" & ss.DataGridViewValues.RowCount & " vis=" & ss.Visible & " " & ss.Size.ToString())
        Dim bmp As New Bitmap(ss.Width, ss.Height) : ss.DrawToBitmap(bmp, New Rectangle(0, 0, ss.Width, ss.Height)) : bmp.Save("/tmp/sim/showsim.png")
        For Each r As DataGridViewRow In ss.DataGridViewValues.Rows
            Console.WriteLine(String.Join(" | ", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) c.OwningColumn.Name & "=" & CStr(c.FormattedValue))))
        Next
        Dim out = "/tmp/sim/out/"
        Directory.CreateDirectory(out)
        Environment.SetEnvironmentVariable("EXCEL_STANDIN_DIR", out)
        TryIt("graphs", Sub() ss.ToolStripMenuItemGraphs.PerformClick())
        Console.WriteLine("graph rows=" & ss.DataGridViewGraphs.RowCount)
        TryIt("colors", Sub() ss.ToolStripMenuItemColors.PerformClick())
        Console.WriteLine("color rows=" & ss.DataGridViewColors.RowCount & " color(1,6)=" & ss.DataGridViewColors.Rows(1).Cells(6).Style.BackColor.ToString())
        TryIt("3d", Sub() ss.ToolStripMenuItem3D.PerformClick())
        ss.Super2d3dGraphRV.Image.Save(out & "rv.png")
        TryIt("values", Sub() ss.ToolStripMenuItemValues.PerformClick())
        TryIt("fields", Sub() ss.ToolStripButton1.PerformClick())
        ss.DataGridViewValues.CurrentCell = ss.DataGridViewValues.Rows(4).Cells(5)
        TryIt("fft", Sub() ss.ToolStripButtonFFT.PerformClick())
        Global.Seismograph_Data_Analysis.My.MyProject.Forms.ViewSimulationFFT.PictureBoxR.Image.Save(out & "fftr.png")
        TryIt("excel", Sub() ss.ToolStripButtonExcel.PerformClick())
        TryIt("save", Sub() ss.ToolStripButtonSave.PerformClick(), out & "vals.txt")
        TryIt("tiff", Sub() ss.ToolStripButtonImage.PerformClick(), out & "vals.tiff")
        TryIt("print", Sub() ss.ToolStripButtonPrint.PerformClick())
        TryIt("filter", Sub()
                           ss.ToolStripButtonFilter.PerformClick()
                           ss.DataGridViewFilter.Rows(0).Cells(2).Value = "30"
                           ss.ButtonApplyFilter.PerformClick()
                       End Sub)
        Console.WriteLine("filtered rows=" & ss.DataGridViewValues.RowCount)
        TryIt("sort", Sub() ss.GetType().GetMethod("ShowSorting", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ss, {ss.DataGridViewValues, New DataGridViewCellMouseEventArgs(6, -1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))}))
        For Each r As DataGridViewRow In ss.DataGridViewValues.Rows
            Console.WriteLine(String.Join(" | ", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) c.OwningColumn.Name & "=" & CStr(c.FormattedValue))))
        Next
        ss.Close()
    End Sub
    <Fact>
    Public Sub ExploreActivated()
        Dim main = Global.Seismograph_Data_Analysis.My.MyProject.Forms.MainForm
        main.Show()
        Ui.Pump(300)
        Dim n = 0
        Dim f As New Form
        AddHandler f.Activated, Sub() n += 1
        f.Show() : Ui.Pump(500)
        Console.WriteLine("plain activated " & n)
        Dim g As New Form
        Dim m = 0
        AddHandler g.Activated, Sub() m += 1
        Dim d As New Form
        AddHandler d.Shown, Sub() g.Show()
        AddHandler d.Shown, Sub() d.BeginInvoke(Sub() d.Close())
        d.ShowDialog() : Ui.Pump(500)
        Console.WriteLine("during modal activated " & m)
        g.Activate() : Ui.Pump(500)
        Console.WriteLine("after Activate " & m)
        f.Close() : g.Close()
    End Sub

    Private Sub TryIt(name As String, act As Action, Optional file As String = Nothing)
        Try
            For Each x In Ui.Answering(act, Function(f)
                                                If f.GetType().Name = "DialogForm" AndAlso file IsNot Nothing Then
                                                    Dim cb = All(f).OfType(Of ComboBox)().Skip(1).FirstOrDefault()
                                                    For Each c In All(f).OfType(Of ComboBox)() : Console.WriteLine("   combo " & c.Text) : Next
                                                    If cb IsNot Nothing Then cb.Text = file
                                                End If
                                                Return False
                                            End Function)
                Console.WriteLine(name & " SEEN " & x)
            Next
            Ui.Pump(500)
            Console.WriteLine(name & " OK")
        Catch ex As Exception
            Console.WriteLine(name & " EXC " & ex.ToString())
        End Try
    End Sub

    Private Iterator Function All(c As Control) As IEnumerable(Of Control)
        For Each k As Control In c.Controls
            Yield k
            For Each j In All(k) : Yield j : Next
        Next
    End Function
End Class
