''' <summary>
''' Shows the recorded events from publicEvents.Summary in a grid and lets the user print, preview
''' or save them. Load applies the stored margins and orientation to one shared PrintDocument and
''' then fills the grid. Print, preview and page setup all work on that same document, and page
''' setup writes its choices back to My.Settings for the next Load. Printing draws each page from
''' the grid's rows, headers and column widths rather than from Summary, and carries the next row
''' between PrintPage calls in CurrentRow. Saving also reads the grid and writes its cells as
''' comma-separated text.
''' </summary>
Public Class SummaryReview

    ''' <summary>
    ''' Declared WithEvents so pdoc_PrintPage can handle its PrintPage event; the same instance goes
    ''' to the print, preview and page setup dialogs, so settings changed in one carry over to the
    ''' others.
    ''' </summary>
    Private WithEvents docToPrint As New Printing.PrintDocument
    ''' <summary>
    ''' PageNumber is the page number last printed and CurrentRow is the grid row the next page
    ''' starts from; both go back to 0 after the last page so a later print or preview starts again
    ''' at row 0.
    ''' </summary>
    Dim PageNumber, CurrentRow As Integer

    Private Sub LoadGrid()

        Dim Triggers, Acoustic As String
        Dim PeakPPV As Single

        DataGridView1.Rows.Clear()
        Acoustic = ""
        Triggers = ""
        DataGridView1.Columns(1).DefaultCellStyle.Format = "short date"

        ' Summary is read as rows 0 to Counter inclusive, each with numbered columns; rows whose
        ' column 1 is zero get no grid row, so grid row indexes need not match Summary row
        ' numbers.
        For p = 0 To publicEvents.Counter
            If publicEvents.Summary(p, 1) = 0 Then                              'Check if saved in Hz Format
                Continue For
            ElseIf publicEvents.OperatingMode = "Wave" Then                     'Row is Wave Format DataGrid does not contain all data values so check all entries for largest
                ' The peak is the largest of columns 12, 13 and 14, which are also shown
                ' separately below with their paired columns 17, 18 and 19; e.g. 0.12, 0.31 and
                ' 0.05 give 0.31.
                PeakPPV = Math.Max(CType(publicEvents.Summary(p, 12), Single), CType(publicEvents.Summary(p, 13), Single))
                PeakPPV = Math.Max(PeakPPV, CType(publicEvents.Summary(p, 14), Single))
                ' Column 9 uses the user's units format and column 10 is shown as a whole number,
                ' joined as "value / value".
                Triggers = Format(CType(publicEvents.Summary(p, 9), Single), My.Settings.UnitsFormat) & " / " & Format(CType(publicEvents.Summary(p, 10), Single), "0")
                Select Case My.Settings.AirUnits
                    Case 0
                        Acoustic = Format(20 * Math.Log10(CType(publicEvents.Summary(p, 11), Single) / 0.0000002), "0") & " / " & Format(CType(publicEvents.Summary(p, 16), Single), "0.0")
                    Case 1
                        Acoustic = Format(CType(publicEvents.Summary(p, 11), Single), "0.00") & " / " & Format(CType(publicEvents.Summary(p, 16), Single), "0.0")
                    Case 2
                        Acoustic = Format(CType(publicEvents.Summary(p, 11), Single) * 0.0145, "0.0000") & " / " & Format(CType(publicEvents.Summary(p, 16), Single), "0.0")
                    Case 4
                        Acoustic = Format(CType(publicEvents.Summary(p, 11), Single) * 100, "0") & " / " & Format(CType(publicEvents.Summary(p, 16), Single), "0.0")
                End Select
                ' A zero or negative column 11 shows "0 / 0", which also keeps Log10 from being
                ' given zero in the AirUnits 0 case.
                If CType(publicEvents.Summary(p, 11), Double) > 0 Then              'Air Overpressure Values
                    Select Case My.Settings.AirUnits
                        Case 0
                            ' AirUnits 0 shows 20 times log10 of column 11 over 0.0000002, so
                            ' 0.002 gives 20 × log10(10000) = 80; units 1, 2 and 4 show column 11
                            ' as it is, times 0.0145 or times 100, each followed by column 16.
                            Acoustic = Format(20 * Math.Log10(CType(publicEvents.Summary(p, 11), Single) / 0.0000002), "0") & " / " & Format(CType(publicEvents.Summary(p, 16), Single), "0.0")
                        Case 1
                            Acoustic = Format(CType(publicEvents.Summary(p, 11), Single), "0.00") & " / " & Format(CType(publicEvents.Summary(p, 16), Single), "0.0")
                        Case 2
                            Acoustic = Format(CType(publicEvents.Summary(p, 11), Single) * 0.0145, "0.0000") & " / " & Format(CType(publicEvents.Summary(p, 16), Single), "0.0")
                        Case 4
                            Acoustic = Format(CType(publicEvents.Summary(p, 11), Single) * 100, "0") & " / " & Format(CType(publicEvents.Summary(p, 16), Single), "0.0")
                    End Select
                Else
                    Acoustic = "0 / 0"
                End If
                ' The eleven cells follow the grid's column order: column 2 padded to three digits
                ' (7 becomes "007"), a date from columns 5, 3 and 4 as year, month and day, a time
                ' from columns 20 and 21 as hours and minutes, the peak, three value/paired cells,
                ' column 15, the acoustic text, the trigger text and column 6 to one decimal.
                DataGridView1.Rows.Add(Format(CType(publicEvents.Summary(p, 2), Integer), "000"), _
                Format(DateSerial(CType(publicEvents.Summary(p, 5), Integer), CType(publicEvents.Summary(p, 3), Integer), CType(publicEvents.Summary(p, 4), Integer)), "short date"), _
                Format(TimeSerial(CType(publicEvents.Summary(p, 20), Integer), CType(publicEvents.Summary(p, 21), Integer), 0), "HH:mm"), _
                Format(PeakPPV, My.Settings.UnitsFormat), _
                Format(CType(publicEvents.Summary(p, 12), Single), My.Settings.UnitsFormat) & " / " & Format(CType(publicEvents.Summary(p, 17), Single), "0.0"), _
                Format(CType(publicEvents.Summary(p, 13), Single), My.Settings.UnitsFormat) & " / " & Format(CType(publicEvents.Summary(p, 18), Single), "0.0"), _
                Format(CType(publicEvents.Summary(p, 14), Single), My.Settings.UnitsFormat) & " / " & Format(CType(publicEvents.Summary(p, 19), Single), "0.0"), _
                Format(CType(publicEvents.Summary(p, 15), Single), My.Settings.UnitsFormat), Acoustic, Triggers, Format(CType(publicEvents.Summary(p, 6), Single), "0.0"))      'Add Rows to DataGrid
            Else                                                                                'Add Rows to DataGrid for FFT Values (There is no Vector Storage)
                ' Same level conversion as the wave branch but without the paired column 16; zero
                ' or negative shows "0".
                If CType(publicEvents.Summary(p, 11), Double) > 0 Then              'Air Overpressure Values
                    Select Case My.Settings.AirUnits
                        Case 0
                            Acoustic = Format(20 * Math.Log10(CType(publicEvents.Summary(p, 11), Single) / 0.0000002), "0")
                        Case 1
                            Acoustic = Format(CType(publicEvents.Summary(p, 11), Single), "0.00")
                        Case 2
                            Acoustic = Format(CType(publicEvents.Summary(p, 11), Single) * 0.0145, "0.0000")
                        Case 4
                            Acoustic = Format(CType(publicEvents.Summary(p, 11), Single) * 100, "0")
                    End Select
                Else
                    Acoustic = "0"
                End If
                ' Non-wave rows put column 12 in the peak cell and column 13 in the eighth cell,
                ' and leave the three paired cells and the trigger cell empty; date and time are
                ' built as in the wave branch.
                DataGridView1.Rows.Add(Format(CType(publicEvents.Summary(p, 2), Integer), "000"), _
                Format(DateSerial(CType(publicEvents.Summary(p, 5), Integer), CType(publicEvents.Summary(p, 3), Integer), CType(publicEvents.Summary(p, 4), Integer)), "short date"), _
                Format(TimeSerial(CType(publicEvents.Summary(p, 20), Integer), CType(publicEvents.Summary(p, 21), Integer), 0), "HH:mm"), _
                Format(CType(publicEvents.Summary(p, 12), Single), My.Settings.UnitsFormat), _
                Nothing, Nothing, Nothing, Format(CType(publicEvents.Summary(p, 13), Single), My.Settings.UnitsFormat), Acoustic, Nothing, Format(CType(publicEvents.Summary(p, 6), Single), "0.0"))
            End If

        Next

    End Sub

    ''' <summary>
    ''' Called once per page by printing and preview; it draws the page into an off-screen bitmap
    ''' the size of the area inside the margins and copies that onto the page at the end, where
    ''' OriginAtMargins (set in Load) puts the bitmap's corner at the top-left margin.
    ''' </summary>
    Private Sub pdoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles docToPrint.PrintPage
        Dim PrintFont As System.Drawing.Font
        Dim X, Y, CenterX As Int32
        Dim MeasureString As New System.Drawing.SizeF
        Dim g As Graphics = Nothing
        Dim PrintSp As Bitmap = Nothing
        Dim maxwidth, maxheight As Integer
        Dim i As Integer

        With docToPrint.DefaultPageSettings
            If .Landscape = False Then
                maxheight = .PaperSize.Height - .Margins.Top - .Margins.Bottom
                maxwidth = .PaperSize.Width - .Margins.Left - .Margins.Right
                CenterX = CType(maxwidth / 2, Int32)
                PrintSp = New Bitmap(maxwidth, maxheight)
                g = Graphics.FromImage(PrintSp)
            Else
                ' PaperSize keeps its portrait width and height when Landscape is set, so they are
                ' swapped here; e.g. 850 by 1100 paper with margins of 100 gives 900 wide and 650
                ' high.
                maxwidth = .PaperSize.Height - .Margins.Left - .Margins.Right
                maxheight = .PaperSize.Width - .Margins.Top - .Margins.Bottom
                CenterX = CType(maxwidth / 2, Int32)
                PrintSp = New Bitmap(maxwidth, maxheight)
                g = Graphics.FromImage(PrintSp)
            End If
        End With
        g.Clear(Color.White)        'Fill background white
        Dim fmt As New StringFormat
        fmt.Alignment = StringAlignment.Center
        PrintFont = New System.Drawing.Font("Arial", 12, FontStyle.Bold)
        Y = 0
        X = CenterX
        ' The title is centred on CenterX because fmt is Center at this point; Y then moves down
        ' two line heights of the title font.
        g.DrawString("Summary Download - Serial Number " & publicEvents.SerialNumber, PrintFont, Brushes.Black, X, Y, fmt)
        MeasureString = g.MeasureString("A", PrintFont)
        Y = CType(Y + 2 * MeasureString.Height, Int32)
        PrintFont.Dispose()
        PrintFont = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        X = 0
        ' Header cells and row cells both advance X by the grid's column widths, so the printout
        ' keeps the on-screen column layout.
        For Each col As DataGridViewColumn In DataGridView1.Columns
            g.DrawString(col.HeaderText, PrintFont, Brushes.Black, X, Y)
            X += col.Width
        Next
        Y = Y + DataGridView1.ColumnHeadersHeight
        PrintFont.Dispose()
        PrintFont = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ' Far alignment is used only for the page number, drawn with X at maxwidth so its text
        ' ends at the right edge; cell text is drawn without fmt.
        fmt.Alignment = StringAlignment.Far

        ' Each page starts from row CurrentRow, as left by the previous page. With an empty grid this
        ' loop does not run and the single page still gets its number.
        For i = CurrentRow To DataGridView1.Rows.Count - 1
            X = 0
            For j As Integer = 0 To DataGridView1.Columns.Count - 1
                g.DrawString(DataGridView1.Rows(i).Cells(j).Value, PrintFont, Brushes.Black, X, Y)
                X += DataGridView1.Columns(j).Width
            Next
            ' Y moves to the next row only if room is left for two more rows, so the row just
            ' drawn can be the last one on this page; every row is taken to be as tall as row 0.
            If Y + (2 * DataGridView1.Rows(0).Height) < maxheight Then
                Y += DataGridView1.Rows(0).Height
            Else
                ' The page is full: its number goes at the bottom right, another page is requested
                ' and i stays on the row just drawn.
                PageNumber += 1
                Y = CType(maxheight - g.MeasureString("A", PrintFont).Height, Int32)
                X = maxwidth
                g.DrawString("Page: " & PageNumber, PrintFont, Brushes.Black, X, Y, fmt)
                e.HasMorePages = True
                Exit For
            End If
        Next

        ' After a For loop runs to its end, i is one past the last row, meaning every remaining
        ' row fit: e.g. 5 rows from row 0 end with i = 5, so this page gets its number and both
        ' counters reset.
        If i > (DataGridView1.Rows.Count - 1) Then
            PageNumber += 1
            Y = CType(maxheight - g.MeasureString("A", PrintFont).Height, Int32)
            X = maxwidth
            g.DrawString("Page: " & PageNumber, PrintFont, Brushes.Black, X, Y, fmt)
            e.HasMorePages = False
            CurrentRow = 0
            PageNumber = 0
        ElseIf i = (DataGridView1.Rows.Count - 1) Then
            e.HasMorePages = False
            CurrentRow = 0
            PageNumber = 0
        Else
            ' Otherwise the next PrintPage call resumes at the row after the last one drawn.
            CurrentRow = i + 1
        End If

        ' The finished bitmap is drawn onto the printer page as a rectangle of its pixel size in
        ' the page's units.
        e.Graphics.DrawImage(PrintSp, New Rectangle(0, 0, PrintSp.Width, PrintSp.Height))
        PrintFont.Dispose()
        fmt.Dispose()
        g.Dispose()
        PrintSp.Dispose()

    End Sub

    ''' <summary>
    ''' Page settings are restored from My.Settings before the grid is filled, so a print or preview
    ''' right after opening uses the last stored margins and orientation.
    ''' </summary>
    Private Sub SummaryReview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        docToPrint.OriginAtMargins = True
        With docToPrint.DefaultPageSettings
            .Margins.Left = My.Settings.SummaryReviewMarginLeft
            .Margins.Right = My.Settings.SummaryReviewMarginRight
            .Margins.Bottom = My.Settings.SummaryReviewMarginBottom
            .Margins.Top = My.Settings.SummaryReviewMarginTop
            .Landscape = My.Settings.SummaryReviewLandscape
        End With
        LoadGrid()
    End Sub

    Private Sub ToolStripButtonPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButtonPrint.Click
        PrintDialog1.Document = docToPrint
        Dim result As DialogResult = PrintDialog1.ShowDialog()
        If result = DialogResult.OK Then
            ' StandardPrintController prints without the progress dialog that PrintDocument shows
            ' by default.
            docToPrint.PrintController = New Printing.StandardPrintController
            docToPrint.Print()
        End If
    End Sub

    ''' <summary>
    ''' Preview runs pdoc_PrintPage through every page; because the counters reset after the last
    ''' page, a later print starts again at row 0. Any exception is shown in a message box instead
    ''' of escaping the click handler.
    ''' </summary>
    Private Sub ToolStripButtonPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButtonPreview.Click
        Try
            PrintPreviewDialog1.Document = docToPrint
            PrintPreviewDialog1.WindowState = FormWindowState.Maximized
            PrintPreviewDialog1.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonPageSetup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButtonPageSetup.Click
        Dim oPrintSetup As Printing.PageSettings

        PageSetupDialog1.Document = docToPrint
        ' The dialog edits the document's own page and printer settings; on OK the result becomes
        ' the document default and is copied into My.Settings so that Load applies it next time.
        PageSetupDialog1.PageSettings = docToPrint.DefaultPageSettings
        PageSetupDialog1.PrinterSettings = docToPrint.PrinterSettings
        If PageSetupDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            oPrintSetup = PageSetupDialog1.PageSettings
            docToPrint.DefaultPageSettings = PageSetupDialog1.PageSettings
            My.Settings.SummaryReviewMarginLeft = oPrintSetup.Margins.Left
            My.Settings.SummaryReviewMarginRight = oPrintSetup.Margins.Right
            My.Settings.SummaryReviewMarginBottom = oPrintSetup.Margins.Bottom
            My.Settings.SummaryReviewMarginTop = oPrintSetup.Margins.Top
            My.Settings.SummaryReviewLandscape = oPrintSetup.Landscape
        End If

    End Sub

    Private Sub ToolStripButtonSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButtonSave.Click
        Dim sData As String
        With Me.SaveFileDialog1
            .AddExtension = True
            .Filter = "Text Files (*.txt)|*.txt"
            .Title = "Save Summary Data"
            .InitialDirectory = My.Settings.DataPath
            .DefaultExt = ".txt"
            .OverwritePrompt = True
            .FileName = publicEvents.SerialNumber & " Summary Data"
        End With
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then      'If Save button is chosen
            ' The text holds a title line, one line of header texts and one line per grid row,
            ' with values separated by commas and each line ended by CR LF; cell values are
            ' written as the grid holds them, without quoting.
            sData = "Summary Download - Serial Number " & publicEvents.SerialNumber & ControlChars.CrLf
            For Each col As DataGridViewColumn In DataGridView1.Columns
                ' The last column ends the line instead of adding a comma, so n columns give n − 1
                ' commas per line.
                If col.Index <> DataGridView1.ColumnCount - 1 Then
                    sData &= col.HeaderText & ","
                Else
                    sData &= col.HeaderText & ControlChars.CrLf
                End If
            Next
            For Each row As DataGridViewRow In DataGridView1.Rows
                For Each col As DataGridViewColumn In DataGridView1.Columns
                    If col.Index <> DataGridView1.ColumnCount - 1 Then
                        sData += row.Cells(col.Index).Value + ","
                    Else
                        sData += row.Cells(col.Index).Value + ControlChars.CrLf
                    End If
                Next
            Next
            ' False overwrites any existing file; the dialog has already asked the user before
            ' overwriting.
            My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, sData, False)
            ' The saved path is reported in the communication form's text box.
            AdvancedCommunication.TextBox1.AppendText("Summary data has been saved as " & SaveFileDialog1.FileName & vbCrLf & vbCrLf)
        End If
    End Sub

End Class
