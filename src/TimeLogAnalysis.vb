Public Class TimeLogAnalysis
    Dim WithEvents docToPrint As New System.Drawing.Printing.PrintDocument
    Dim PageNumber As Integer
    Dim startRow As Integer

    Private Sub TimeLogAnalysis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Time Log Analysis [Serial Number: " & SerialNumber & "]"
        'setting up the print document
        docToPrint.OriginAtMargins = True
        With docToPrint.DefaultPageSettings
            .Margins.Left = 100
            .Margins.Right = 100
            .Margins.Bottom = 50
            .Margins.Top = 150
        End With
    End Sub

    Private Sub pdoc_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles docToPrint.PrintPage
        Dim g As System.Drawing.Graphics = Nothing
        Dim r As Integer = 0
        Dim c As Integer = 0
        Dim bmp As System.Drawing.Bitmap = Nothing
        Dim vf As System.Drawing.Font
        Dim PageHeight As Integer
        Dim PageWidth As Integer
        Dim xp As Integer
        Dim Center As Integer
        Dim yp As Integer

        ' Margins are in hundredths of an inch, and OriginAtMargins puts (0,0) at the top-left
        ' margin corner. On an 850 x 1100 portrait page this gives a usable height of 900, a width
        ' of 650 and a centre of 325.
        With docToPrint.DefaultPageSettings
            'get the visible page height and width and the horizontal center
            If Not .Landscape Then
                PageHeight = .PaperSize.Height - .Margins.Top - .Margins.Bottom
                PageWidth = .PaperSize.Width - .Margins.Left - .Margins.Right
                Center = PageWidth / 2
            Else
                PageWidth = .PaperSize.Height - .Margins.Left - .Margins.Right
                PageHeight = .PaperSize.Width - .Margins.Top - .Margins.Bottom
                Center = PageWidth / 2
            End If
        End With

        'first draw the caption (report name)
        Dim stf As New System.Drawing.StringFormat
        stf.Alignment = StringAlignment.Center
        vf = New System.Drawing.Font("Arial", 12, FontStyle.Bold)
        yp = 0
        xp = Center
        With e.Graphics
            ' With centre alignment, xp is the middle of the title, not its left edge.
            .DrawString("Time Log Analysis - Serial Number " & SerialNumber, vf, Brushes.Black, xp, yp, stf)
        End With
        'Draw the column headers and calculate the text width 
        yp = yp + (2 * e.Graphics.MeasureString("A", vf).Height)
        vf.Dispose()
        vf = DataGridView1.Font
        xp = 0
        For Each dgc As DataGridViewColumn In DataGridView1.Columns
            e.Graphics.DrawString(dgc.HeaderText, vf, Brushes.Black, xp, yp)
            ' The 25-unit gap must match the one used for the cells so values line up under their
            ' headers.
            xp = xp + dgc.Width + 25
        Next
        'Draw the rest of rows
        yp = yp + DataGridView1.ColumnHeadersHeight
        ' Only the page number uses stf. Far alignment right-aligns it against xp = PageWidth, the
        ' right edge of the usable width. Cells are drawn without stf.
        stf.Alignment = StringAlignment.Far
        ' startRow and PageNumber survive between PrintPage calls, so each page resumes at the first
        ' row not yet printed.
        For r = startRow To DataGridView1.RowCount - 1
            ' Rows hidden by the date filter are skipped and take no vertical space.
            If DataGridView1.Rows(r).Visible = True Then
                xp = 0
                For c = 0 To DataGridView1.ColumnCount - 1
                    e.Graphics.DrawString(DataGridView1.Rows(r).Cells(c).Value, vf, Brushes.Black, xp, yp)
                    xp = xp + DataGridView1.Columns(c).Width + 25
                Next
                ' Every row is assumed to be as tall as row 0. The page breaks while one row
                ' height is still free above the bottom, unless no visible row follows.
                If yp + (2 * DataGridView1.Rows(0).Height) < PageHeight OrElse Not HasVisibleRowFrom(r + 1) Then
                    yp = yp + DataGridView1.Rows(0).Height
                Else
                    PageNumber = PageNumber + 1
                    yp = PageHeight
                    xp = PageWidth
                    e.Graphics.DrawString("Page: " & PageNumber, vf, Brushes.Black, xp, yp, stf)
                    e.HasMorePages = True
                    ' Row r is already drawn on this page.
                    startRow = r + 1
                    Exit For
                End If
            End If
        Next

        ' The loop counter ends at RowCount only when the loop ran out without Exit For. An empty
        ' grid also lands here and prints one page holding just the title and headers.
        If r > DataGridView1.RowCount - 1 Then
            PageNumber = PageNumber + 1
            yp = PageHeight
            xp = PageWidth
            e.Graphics.DrawString("Page: " & PageNumber, vf, Brushes.Black, xp, yp, stf)
            e.HasMorePages = False
            ' Resetting here lets the next preview or print start again from page 1 and row 0.
            PageNumber = 0
            startRow = 0
        End If
        stf.Dispose()
    End Sub

    Private Function HasVisibleRowFrom(ByVal first As Integer) As Boolean
        For i As Integer = first To DataGridView1.RowCount - 1
            If DataGridView1.Rows(i).Visible Then Return True
        Next
        Return False
    End Function

    Private Sub ToolStripButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonPrint.Click
        PrintDialog1.Document = docToPrint
        Dim dr As Windows.Forms.DialogResult = PrintDialog1.ShowDialog()
        If dr = Windows.Forms.DialogResult.OK Then
            docToPrint.PrintController = New Printing.StandardPrintController
            docToPrint.Print()
        End If
    End Sub

    Private Sub ToolStripButtonPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonPreview.Click
        Try
            PrintPreviewDialog1.Document = docToPrint
            PrintPreviewDialog1.WindowState = FormWindowState.Maximized
            PrintPreviewDialog1.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Time Log Analysis", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ToolStripButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSave.Click
        'Get file name from the user
        With SaveFileDialog1
            .AddExtension = True
            .Filter = "Text Files (*.txt)|*.txt"
            .Title = "Save Time Log Analysis"
            .InitialDirectory = My.Settings.DataPath
            .DefaultExt = ".txt"
            .OverwritePrompt = True
            .FileName = SN & " Time Log Analysis"
        End With
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            'First write the title 
            Dim r As String = "Time Log Analysis - Serial Number " & SN & vbCrLf
            'Read the headers and write them down on one line
            For Each dgc As DataGridViewColumn In DataGridView1.Columns
                If dgc.Index <> DataGridView1.ColumnCount - 1 Then
                    r = r & dgc.HeaderText & ","
                Else
                    r = r & dgc.HeaderText & vbCrLf
                End If
            Next
            'Read each row and write them down while reading each cell one at a time 
            For Each dgr As DataGridViewRow In DataGridView1.Rows
                For Each dgc As DataGridViewColumn In DataGridView1.Columns
                    If dgc.Index <> DataGridView1.ColumnCount - 1 Then
                        r = r + (dgr.Cells(dgc.Index).Value + ",")
                    Else
                        r = r + (dgr.Cells(dgc.Index).Value + vbCrLf)
                    End If
                Next
            Next
            'dump everything in the file
            My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, r, False)
        End If
    End Sub

    Private Sub ToolStripButtonApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonApply.Click
        ' If either box is not a date, the filter is cleared instead of half-applied.
        If Not IsDate(ToolStripTextBox1.Text) Or Not IsDate(ToolStripTextBox2.Text) Then
            'Invalid date, remove all filter
            For Each dtr As DataGridViewRow In DataGridView1.Rows
                dtr.Visible = True
            Next
        Else
            For Each dtr As DataGridViewRow In DataGridView1.Rows
                ' Only the date part is compared. A row stays visible when its On date is on or
                ' after the start and its Off date is on or before the end, both ends included.
                If CDate(Format(dtr.Cells(0).Value, "short date")) < CDate(ToolStripTextBox1.Text) _
                Or CDate(Format(dtr.Cells(1).Value, "short date")) > CDate(ToolStripTextBox2.Text) Then
                    dtr.Visible = False
                Else
                    dtr.Visible = True
                End If
            Next
            DataGridView1.Refresh()
        End If
    End Sub
End Class
