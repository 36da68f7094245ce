' A form that shows a summary table for the selected records in a grid and also renders that table
' to a printer, a print preview, a multi-page TIFF image or an Excel worksheet. On load,
' SetupGridHeaders builds SummaryColumn, which maps each grid column to a Summary column. The grid
' handler, the page painter, the TIFF loop and the Excel export all read that map, while
' SummaryNotes and the optional SummaryThumbnails fill the columns at the end. Printing and the
' TIFF loop share the CurrentSummaryIndex and CurrentColumnIndex cursors: each page draws the
' slice of columns that fits the width, for as many rows as fit the height, and once every row of
' a slice is out the next slice starts again at row 0. Each job expects both cursors at zero, and
' the final page sets them back to zero; fonts, colors, margins and orientation live in
' My.Settings and are saved when the form closes.
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports Telerik.WinControls.UI
Imports System.Resources

Public Class SummaryReport

   ''' <summary>
   ''' Declared WithEvents so that document_PrintPage handles its PrintPage event; print and preview
   ''' drive this same instance, so page setup changes apply to both.
   ''' </summary>
   Private WithEvents docToPrint As New Printing.PrintDocument
   ''' <summary>
   ''' Header text for each Summary column, indexed by the values stored in SummaryColumn; entries 0
   ''' to 19 are filled in SetupGridHeaders.
   ''' </summary>
   Private SummaryColumnHeader(20) As String
   ''' <summary>
   ''' The Summary column each grid column shows: 0 to 3, then item i + 4 for each chosen item i.
   ''' </summary>
   Private SummaryColumn(20) As Integer
   ''' <summary>
   ''' First row to draw on the next page or image; 0 means the current column slice starts from its
   ''' top row.
   ''' </summary>
   Private CurrentSummaryIndex As Integer
   ''' <summary>
   ''' First grid column of the slice being paged; it moves past the last column that fit once every
   ''' row of the slice has been drawn.
   ''' </summary>
   Private CurrentColumnIndex As Integer
   ''' <summary>
   ''' Raised just before each "Page:" label is drawn, so callers set it to 0 to number pages from
   ''' 1.
   ''' </summary>
   Private PageNumber As Integer
   ''' <summary>
   ''' CreateTiff stores the area inside the margins here, scaled into bitmap pixels by
   ''' My.Settings.DPI, while GetPrintMargins stores the same area unscaled.
   ''' </summary>
   Private PrintAreaHeight As Integer
   Private PrintAreaWidth As Integer
   Private Center As Integer

   Private Sub SummaryReport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
      ' The font, color and page setup handlers only assign My.Settings, so their changes are
      ' persisted here.
      My.Settings.Save()
   End Sub
   Private Sub SummaryReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
      HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\SDAV10.chm"
      ' With OriginAtMargins, point 0,0 of the page graphics is the top-left margin corner, which
      ' is why document_PrintPage starts at X = 0, Y = 0 and sizes the page net of margins.
      docToPrint.OriginAtMargins = True
      Me.KeyPreview = True
      SetupGridHeaders()
      RichTextBox1.ForeColor = My.Settings.SummaryHeadingsColor
      RichTextBox1.Font = My.Settings.SummaryHeaderFont
      ' An empty saved heading leaves the box's current text in place.
      If My.Settings.LastUsedHeading.Length > 0 Then RichTextBox1.Text = My.Settings.LastUsedHeading
      ' Margins and orientation are restored from the values that PageSetupStripMenuItem_Click
      ' saved.
      With docToPrint.DefaultPageSettings
         .Margins.Left = My.Settings.SummaryMarginLeft
         .Margins.Right = My.Settings.SummaryMarginRight
         .Margins.Bottom = My.Settings.SummaryMarginBottom
         .Margins.Top = My.Settings.SummaryMarginTop
         .Landscape = My.Settings.SummaryLandscape
      End With
   End Sub
   Private Sub SetupGridHeaders()
      ' The first four columns (record number, date/time, peak and air) are always present;
      ' optional columns are appended after them.
      DataGridView1.ColumnCount = 4
      Dim Units As String
      Dim AirUnits As String
      Dim AccUnits As String
      Dim DispUnits As String
      Dim i As Integer
      ' Each set bit among the low 16 bits of SummaryOptionalData adds one column, showing Summary
      ' column bit + 4. For example, 5 (bits 0 and 2) gives 4 + 2 = 6 columns, the last two
      ' showing Summary columns 4 (R) and 6 (T).
      For i = 0 To 3
         SummaryColumn(i) = i
      Next
      For i = 0 To 15
         ' 2 ^ i is a Double, and And converts both sides to whole numbers, so the test is nonzero
         ' exactly when bit i of the setting is set.
         If (2 ^ i) And My.Settings.SummaryOptionalData Then
            ' ColumnCount is read before it is raised, so it is the index of the column being
            ' added.
            SummaryColumn(DataGridView1.ColumnCount) = i + 4
            DataGridView1.ColumnCount += 1
         End If
      Next

      ' One grid row per entry of SelectedRecords; Summary, SummaryNotes and SummaryThumbnails use
      ' the same row index.
      DataGridView1.RowCount = UBound(SelectedRecords) + 1
      ' Velocity headers use ips or mmps, and displacement headers use in or mm, following the
      ' unit setting.
      If My.Settings.Units = Unit.English Then
         Units = "ips"
         DispUnits = "in"
      Else
         Units = "mmps"
         DispUnits = "mm"
      End If
      ' Each pressure unit that is shown is appended with a trailing slash; for example, ShowDB
      ' plus ShowPSI builds "dB/psi/".
      AirUnits = ""
      If My.Settings.ShowDB Then AirUnits = AirUnits & "dB/"
      If My.Settings.ShowMb Then AirUnits = AirUnits & "Mb/"
      If My.Settings.ShowPSI Then AirUnits = AirUnits & "psi/"
      If My.Settings.ShowkPa Then AirUnits = AirUnits & "Pa/"
      ' Strings.Left drops the final slash, which leaves "dB/psi" in that example.
      AirUnits = Strings.Left(AirUnits, Len(AirUnits) - 1)
      AccUnits = My.Settings.AccelerationUnitsLabel
      ' Line feeds pad the labels so that most headers are six lines tall and their last lines
      ' line up across the columns.
      SummaryColumnHeader(0) = vbLf & vbLf & "Record" & vbLf & vbLf & vbLf & "Number"
      SummaryColumnHeader(1) = vbLf & vbLf & "Date" & vbLf & vbLf & vbLf & "Time"
      SummaryColumnHeader(2) = vbLf & "Peak" & vbLf & Units & vbLf & vbLf & vbLf & "Hz"
      SummaryColumnHeader(3) = vbLf & "Air" & vbLf & AirUnits & vbLf & vbLf & vbLf & "Hz"
      SummaryColumnHeader(4) = vbLf & "R" & vbLf & Units & vbLf & vbLf & vbLf & "Hz"
      SummaryColumnHeader(5) = vbLf & "V" & vbLf & Units & vbLf & vbLf & vbLf & "Hz"
      SummaryColumnHeader(6) = vbLf & "T" & vbLf & Units & vbLf & vbLf & vbLf & "Hz"
      SummaryColumnHeader(7) = vbLf & vbLf & vbLf & vbLf & "VS" & vbLf & Units
      SummaryColumnHeader(8) = "Seis" & vbLf & "Trig" & vbLf & Units & vbLf & vbLf & "Air" & vbLf & "Trig" & vbLf & "dB"
      SummaryColumnHeader(9) = vbLf & vbLf & vbLf & vbLf & vbLf & "SN"
      SummaryColumnHeader(10) = vbLf & vbLf & vbLf & vbLf & vbLf & "Bat"
      SummaryColumnHeader(11) = vbLf & vbLf & vbLf & vbLf & vbLf & "Gain"
      SummaryColumnHeader(12) = "Peak" & vbLf & "Disp" & vbLf & DispUnits & vbLf & vbLf & vbLf & "Hz"
      SummaryColumnHeader(13) = "R" & vbLf & "Disp" & vbLf & DispUnits & vbLf & vbLf & vbLf & "Hz"
      SummaryColumnHeader(14) = "V" & vbLf & "Disp" & vbLf & DispUnits & vbLf & vbLf & vbLf & "Hz"
      SummaryColumnHeader(15) = "T" & vbLf & "Disp" & vbLf & DispUnits & vbLf & vbLf & vbLf & "Hz"
      SummaryColumnHeader(16) = "Peak" & vbLf & "Acc" & vbLf & AccUnits & vbLf & vbLf & vbLf & "Hz"
      SummaryColumnHeader(17) = "R" & vbLf & "Acc" & vbLf & AccUnits & vbLf & vbLf & vbLf & "Hz"
      SummaryColumnHeader(18) = "V" & vbLf & "Acc" & vbLf & AccUnits & vbLf & vbLf & vbLf & "Hz"
      SummaryColumnHeader(19) = "T" & vbLf & "Acc" & vbLf & AccUnits & vbLf & vbLf & vbLf & "Hz"

      With DataGridView1
         For i = 0 To (DataGridView1.Columns.Count - 1)
            ' Headers are looked up through SummaryColumn, so a grid column whose SummaryColumn
            ' entry is 6 shows the T header.
            .Columns(i).HeaderText = SummaryColumnHeader(SummaryColumn(i))
            .Columns(i).MinimumWidth = 2
            .Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
         Next
         ' After the loop, i equals the old column count, so adding one column makes Columns(i)
         ' the new Notes column; with six data columns, i is 6 and Notes becomes column 6.
         .ColumnCount += 1
         .Columns(i).HeaderText = "Notes"
         .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
         ' The thumbnail column goes after Notes, which is the layout that NotesColumn and the
         ' CellValueNeeded handler assume.
         If MainForm.RRBThumbnails.IsChecked Then
            Dim tbnCol As New DataGridViewImageColumn
            tbnCol.Width = ReviewRecords.DataGridView1.Columns(11).Width
            .Columns.Add(tbnCol)
         End If
         .DefaultCellStyle.ForeColor = My.Settings.SummaryDataColor
         .DefaultCellStyle.Font = My.Settings.SummaryDataFont
         .ColumnHeadersDefaultCellStyle.ForeColor = My.Settings.SummaryColumnsColor
         .ColumnHeadersDefaultCellStyle.Font = My.Settings.SummaryColumnsFont
      End With
   End Sub

   Private Sub DataGridView1_CellValueNeeded(ByVal sender As Object, _
                                             ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) _
                                             Handles DataGridView1.CellValueNeeded
      ' The Notes and thumbnail columns at the end read their own arrays by row; every other
      ' column reads Summary through SummaryColumn.
      If MainForm.RRBThumbnails.IsChecked Then
         If e.ColumnIndex = DataGridView1.Columns.Count - 1 Then
            e.Value = SummaryThumbnails(e.RowIndex)
         ElseIf e.ColumnIndex = DataGridView1.Columns.Count - 2 Then
            e.Value = SummaryNotes(e.RowIndex)
         Else
            e.Value = Summary(e.RowIndex, SummaryColumn(e.ColumnIndex))
         End If
      Else
         If e.ColumnIndex = DataGridView1.Columns.Count - 1 Then
            e.Value = SummaryNotes(e.RowIndex)
         Else
            e.Value = Summary(e.RowIndex, SummaryColumn(e.ColumnIndex))
         End If
      End If
   End Sub
   ''' <summary>
   ''' The Notes column is the last one, or the one before the thumbnails when they are shown.
   ''' </summary>
   Private Function NotesColumn() As Integer
      Return DataGridView1.Columns.Count - If(MainForm.RRBThumbnails.IsChecked, 2, 1)
   End Function

   Private Sub ToolStripButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonPrint.Click
      PrintDialog1.Document = docToPrint
      If PrintDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
         ' Only the page counter is reset here; the row and column cursors are expected to be at 0
         ' already, left there by the last page of the previous job or by the preview.
         PageNumber = 0
         ' Mono's print and preview dialogs leave their own controllers on the document.
         docToPrint.PrintController = New Printing.StandardPrintController
         docToPrint.Print()
      End If
   End Sub

   Private Sub document_PrintPage(ByVal sender As Object, _
                                  ByVal e As PrintPageEventArgs) Handles docToPrint.PrintPage
      ' This local Center hides the field of the same name, so the centering here is independent
      ' of the value CreateTiff sets.
      Dim Center As Integer
      Dim PageWidth As Integer
      Dim PageHeight As Integer
      Dim r As Integer
      ' PaperSize and Margins are in hundredths of an inch, so these page sizes are in those units
      ' too.
      With docToPrint.DefaultPageSettings
         If .Landscape = False Then
            ' Portrait height and width come from the paper size, the printable area plus the hard
            ' margins (Mono leaves PrintableArea empty). Landscape swaps the paper height and width.
            PageHeight = .PaperSize.Height - .Margins.Top - .Margins.Bottom
            PageWidth = .PaperSize.Width - .Margins.Left - .Margins.Right
            Center = CInt(PageWidth / 2)
         Else
            PageWidth = .PaperSize.Height - .Margins.Left - .Margins.Right
            PageHeight = .PaperSize.Width - .Margins.Top - .Margins.Bottom
            Center = CInt(PageWidth / 2)
         End If
      End With
      ' DrawLogo receives the event args here and Nothing in CreateTiff, so one routine serves
      ' both the printer and the bitmap.
      If My.Settings.UseLogo Then DrawLogo(e, e.Graphics, docToPrint)
      Dim myBrush As New SolidBrush(My.Settings.SummaryHeadingsColor)
      Dim formatString As New StringFormat
      formatString.Alignment = StringAlignment.Center
      Dim Y As Integer = 0
      Dim X As Integer = Center
      ' Each heading line is drawn trimmed and centered on Center, then Y advances by the measured
      ' height of the untrimmed line.
      Dim Lines() As String = RichTextBox1.Lines
      For r = 0 To Lines.GetUpperBound(0)
         e.Graphics.DrawString(Trim(Lines(r)), _
                               My.Settings.SummaryHeaderFont, _
                               myBrush, X, Y, _
                               formatString)
         Y += e.Graphics.MeasureString(Lines(r), My.Settings.SummaryHeaderFont).Height
      Next
      ' Two heights of a "T" in the heading font leave a gap between the heading and the column
      ' headers.
      Y += 2 * e.Graphics.MeasureString("T", My.Settings.SummaryHeaderFont).Height
      myBrush = New SolidBrush(My.Settings.SummaryColumnsColor)
      ' LastColumn starts at the final grid column and is cut back to the last column that fits,
      ' so one page shows CurrentColumnIndex through LastColumn.
      Dim LastColumn As Integer = DataGridView1.ColumnCount - 1
      X = 0
      For c As Integer = CurrentColumnIndex To LastColumn
         ' A column that would reach or pass PageWidth ends the slice; for a slice after column 0
         ' with PageWidth 750 and columns 300 wide, the columns at X 0 and 300 fit, and the next
         ' one would reach 900, so it is dropped.
         If (X + DataGridView1.Columns(c).Width >= PageWidth) Then
            LastColumn = c - 1
            Exit For
         ElseIf (MainForm.RRBThumbnails.IsChecked = True) And (c = DataGridView1.Columns.Count - 1) Then
            e.Graphics.DrawString(vbLf & vbLf & vbLf & vbLf & vbLf & "Graph", _
                                  My.Settings.SummaryColumnsFont, _
                                  myBrush, X, Y)
         ElseIf c = NotesColumn() Then
            e.Graphics.DrawString("Notes", My.Settings.SummaryColumnsFont, myBrush, X, Y)
         Else
            e.Graphics.DrawString(SummaryColumnHeader(SummaryColumn(c)), _
                                  My.Settings.SummaryColumnsFont, _
                                  myBrush, X, Y)
         End If
         X += DataGridView1.Columns(c).Width
         ' Ten extra units after column 0 separate the record number from the other columns on
         ' paper; CreateTiff adds no such gap.
         If c = 0 Then X += 10
      Next
      ' Data rows start below the grid's own header height.
      Y += DataGridView1.ColumnHeadersHeight
      myBrush = New SolidBrush(My.Settings.SummaryDataColor)
      ' Far alignment is meant for the page label, so the label ends at PageWidth; data cells are
      ' drawn without a StringFormat, and Notes switches to Near and back.
      formatString.Alignment = StringAlignment.Far
      ' Rows resume at CurrentSummaryIndex, so a slice that spans several pages continues where
      ' the previous page stopped.
      For r = CurrentSummaryIndex To DataGridView1.Rows.Count - 1
         X = 0
         For c As Integer = CurrentColumnIndex To LastColumn
            If MainForm.RRBThumbnails.IsChecked = True And c = DataGridView1.Columns.Count - 1 Then
               Try
                  ' If DrawImage throws for a row's thumbnail, red "No Data" is drawn in its place
                  ' and the page carries on.
                  e.Graphics.DrawImage(SummaryThumbnails(r), New Point(X, Y))
               Catch ex As Exception
                  formatString.Alignment = StringAlignment.Near
                  e.Graphics.DrawString("No Data", My.Settings.SummaryDataFont, Brushes.Red, X, Y, formatString)
                  formatString.Alignment = StringAlignment.Far
               End Try
               My.Application.DoEvents()
            ElseIf c <> NotesColumn() Then
               e.Graphics.DrawString(Summary(r, SummaryColumn(c)), My.Settings.SummaryDataFont, myBrush, X, Y)
            Else
               formatString.Alignment = StringAlignment.Near
               e.Graphics.DrawString(SummaryNotes(r), My.Settings.SummaryDataFont, myBrush, X, Y, formatString)
               formatString.Alignment = StringAlignment.Far
            End If
            X += DataGridView1.Columns(c).Width
            If c = 0 Then X += 10
         Next
         ' Room for two rows must remain so the page label fits below the last row, and every row
         ' is assumed to be as tall as row 0; with PageHeight 1000 and rows 22 high, a row drawn
         ' at Y 960 ends the page because 960 + 44 is not below 1000.
         If Y + (2 * DataGridView1.Rows(0).Height) < PageHeight Then
            Y += DataGridView1.Rows(0).Height
         Else
            PageNumber += 1
            Y = PageHeight
            X = PageWidth
            e.Graphics.DrawString("Page: " & PageNumber, My.Settings.SummaryDataFont, myBrush, X, Y, formatString)
            ' Exit For leaves r on the row just drawn, which the branches after the loop rely on.
            e.HasMorePages = True
            Exit For
         End If
      Next
      ' Only a loop that ran out leaves r past the last row, meaning every row of this slice is
      ' printed; the label is drawn here, and the job either moves to the next column slice at row
      ' 0 or ends.
      If r > DataGridView1.Rows.Count - 1 Then
         PageNumber += 1
         Y = PageHeight
         X = PageWidth
         e.Graphics.DrawString("Page: " & PageNumber, My.Settings.SummaryDataFont, myBrush, X, Y, formatString)
         ' LastColumn below the final column means columns remain for another slice; a LastColumn
         ' of 0 also ends the job.
         If (LastColumn > 0) And (LastColumn <> DataGridView1.ColumnCount - 1) Then
            e.HasMorePages = True
            CurrentColumnIndex = LastColumn + 1
            CurrentSummaryIndex = 0
         Else
            e.HasMorePages = False
            CurrentSummaryIndex = 0
            CurrentColumnIndex = 0
         End If
      ElseIf r = DataGridView1.Rows.Count - 1 Then
         If (LastColumn = 0) Or (LastColumn = DataGridView1.ColumnCount - 1) Then
            e.HasMorePages = False
            CurrentSummaryIndex = 0
            CurrentColumnIndex = 0
         Else
            e.HasMorePages = True
            CurrentColumnIndex = LastColumn + 1
            CurrentSummaryIndex = 0
         End If
      Else
         ' The page filled partway through the slice; HasMorePages is already True, and the next
         ' page resumes at the following row.
         CurrentSummaryIndex = r + 1
      End If
   End Sub

   Private Sub PageSetupStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonPageSetup.Click
      PageSetupDialog1.Document = docToPrint
      ' On OK, the edited settings are copied back to the document, and the margins and
      ' orientation are saved for the next load.
      PageSetupDialog1.PageSettings = docToPrint.DefaultPageSettings
      PageSetupDialog1.PrinterSettings = docToPrint.PrinterSettings
      If PageSetupDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
         With PageSetupDialog1.PageSettings
            docToPrint.DefaultPageSettings = PageSetupDialog1.PageSettings
            My.Settings.SummaryMarginLeft = .Margins.Left
            My.Settings.SummaryMarginRight = .Margins.Right
            My.Settings.SummaryMarginBottom = .Margins.Bottom
            My.Settings.SummaryMarginTop = .Margins.Top
            My.Settings.SummaryLandscape = .Landscape
         End With
      End If
   End Sub

   Private Sub ToolStripButtonPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonPreview.Click
      ' Preview pages through the whole job, so the cursors and page counter are reset before it
      ' starts, and the cursors again afterwards, leaving printing to begin from the top.
      PageNumber = 0
      CurrentSummaryIndex = 0
      CurrentColumnIndex = 0
      With docToPrint.DefaultPageSettings.Margins
         ' Moving HardMarginX from the right margin to the left shifts the preview right without
         ' changing its width; with margins of 100 and a hard margin of 25, left becomes 125 and
         ' right 75, and PageWidth stays the same.
         .Left += docToPrint.DefaultPageSettings.HardMarginX
         .Right -= docToPrint.DefaultPageSettings.HardMarginX
      End With
      Try
         PrintPreviewDialog1.Document = docToPrint
         PrintPreviewDialog1.WindowState = FormWindowState.Maximized
         PrintPreviewDialog1.ShowDialog()
      Catch ex As Exception
         MessageBox.Show(ex.Message)
      End Try
      ' This runs after the Try, so the shift is undone even if the preview failed.
      With docToPrint.DefaultPageSettings.Margins
         .Left -= docToPrint.DefaultPageSettings.HardMarginX
         .Right += docToPrint.DefaultPageSettings.HardMarginX
      End With
      CurrentSummaryIndex = 0
      CurrentColumnIndex = 0
   End Sub

   Private Sub HeadingFontToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadingFontToolStripMenuItem.Click
      ' Each font menu shows the current setting, then saves and applies the chosen font and color
      ' at once; the column header and data menus below work the same way.
      FontDialog1.Font = My.Settings.SummaryHeaderFont
      FontDialog1.Color = My.Settings.SummaryHeadingsColor
      FontDialog1.ShowColor = True
      If FontDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
         My.Settings.SummaryHeaderFont = FontDialog1.Font
         My.Settings.SummaryHeadingsColor = FontDialog1.Color
         RichTextBox1.ForeColor = FontDialog1.Color
         RichTextBox1.Font = FontDialog1.Font
      End If
   End Sub

   Private Sub ColumnHeadersFontToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColumnHeadersFontToolStripMenuItem.Click
      FontDialog1.Font = My.Settings.SummaryColumnsFont
      FontDialog1.Color = My.Settings.SummaryColumnsColor
      FontDialog1.ShowColor = True
      If FontDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
         My.Settings.SummaryColumnsFont = FontDialog1.Font
         My.Settings.SummaryColumnsColor = FontDialog1.Color
         DataGridView1.ColumnHeadersDefaultCellStyle.ForeColor = FontDialog1.Color
         DataGridView1.ColumnHeadersDefaultCellStyle.Font = FontDialog1.Font
      End If
   End Sub

   Private Sub DataFontToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataFontToolStripMenuItem.Click
      FontDialog1.Font = My.Settings.SummaryDataFont
      FontDialog1.Color = My.Settings.SummaryDataColor
      FontDialog1.ShowColor = True
      If FontDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
         My.Settings.SummaryDataFont = FontDialog1.Font
         My.Settings.SummaryDataColor = FontDialog1.Color
         DataGridView1.DefaultCellStyle.ForeColor = FontDialog1.Color
         DataGridView1.DefaultCellStyle.Font = FontDialog1.Font
      End If
   End Sub

   Private Sub ToolStripButtonHeadings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonHeadings.Click
      If Headings.ShowDialog = Windows.Forms.DialogResult.OK Then
         ' RecordHeadings is read only after OK, and it replaces the heading only when it has
         ' text.
         If Len(RecordHeadings) > 0 Then RichTextBox1.Text = RecordHeadings
      End If
   End Sub
   
   Private Sub CreateTiff(ByVal MyPath As String)
      ' Every page measure is scaled by My.Settings.DPI into bitmap pixels; the bitmap's origin is
      ' the paper corner, so the left and top margins become the offsets xpos and ypos.
      Dim xpos As Integer = CInt(docToPrint.DefaultPageSettings.Margins.Left * My.Settings.DPI)
      Dim ypos As Integer = CInt(docToPrint.DefaultPageSettings.Margins.Top * My.Settings.DPI)
      Dim bitmap1 As Bitmap
      Dim LastColumnIndex As Integer
      Dim SavingImage As Boolean
      CurrentSummaryIndex = 0
      CurrentColumnIndex = 0
      Dim X As Integer
      Dim Y As Integer
      Dim r As Integer
      Dim Tiff As System.IO.BinaryWriter = Nothing
      Dim NextPagePointer As Long
      Try
         With docToPrint.DefaultPageSettings
            If Not .Landscape Then
               ' The bitmap covers the whole sheet, with width and height swapped for landscape,
               ' while the fields hold the area inside the margins.
               bitmap1 = New Bitmap(CInt(.PaperSize.Width * My.Settings.DPI), CInt(.PaperSize.Height * My.Settings.DPI))
               PrintAreaHeight = CInt((.PaperSize.Height - .Margins.Top - .Margins.Bottom) * My.Settings.DPI)
               PrintAreaWidth = CInt((.PaperSize.Width - .Margins.Left - .Margins.Right) * My.Settings.DPI)
               Center = CInt(PrintAreaWidth / 2)
            Else
               bitmap1 = New Bitmap(CInt(.PaperSize.Height * My.Settings.DPI), CInt(.PaperSize.Width * My.Settings.DPI))
               PrintAreaWidth = CInt((.PaperSize.Height - .Margins.Left - .Margins.Right) * My.Settings.DPI)
               PrintAreaHeight = CInt((.PaperSize.Width - .Margins.Top - .Margins.Bottom) * My.Settings.DPI)
               Center = CInt(PrintAreaWidth / 2)
            End If
         End With
         bitmap1.SetResolution(My.Settings.DPI * 96, My.Settings.DPI * 96)

         ' Each pass draws one page onto the reused bitmap and appends it to the file; the loop
         ' ends after a page that leaves SavingImage False.
         Do
            Using g As Graphics = Graphics.FromImage(bitmap1)
               ' Clearing to white wipes the previous page, because the same bitmap is drawn
               ' again.
               g.Clear(Color.White)
               g.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
               g.SmoothingMode = SmoothingMode.HighQuality

               DrawLogo(Nothing, g, docToPrint)
               ProgressDialog.ProgressBar1.PerformStep()
               My.Application.DoEvents()
               Dim myBrush As New SolidBrush(My.Settings.SummaryHeadingsColor)
               Dim formatString As New StringFormat
               formatString.Alignment = StringAlignment.Center
               'Print Heading Text From RichTextBox
               Dim Lines() As String = RichTextBox1.Lines
               Y = ypos
               ' Heading lines are centered over the print area, shifted right by the left margin.
               X = Center + xpos
               For r = 0 To Lines.GetUpperBound(0)
                  g.DrawString(Trim(Lines(r)), _
                               My.Settings.SummaryHeaderFont, _
                               myBrush, X, Y, _
                               formatString)
                  Y += g.MeasureString(Lines(r), My.Settings.SummaryHeaderFont).Height
               Next
               Y += 2 * g.MeasureString("T", My.Settings.SummaryHeaderFont).Height
               ProgressDialog.ProgressBar1.PerformStep()
               My.Application.DoEvents()

               myBrush = New SolidBrush(My.Settings.SummaryColumnsColor)
               ' The slice is chosen as in document_PrintPage, except that widths are scaled by
               ' DPI and there is no gap after column 0.
               LastColumnIndex = DataGridView1.ColumnCount - 1
               X = xpos
               'Print the column headers
               For c As Integer = CurrentColumnIndex To LastColumnIndex
                  If X + (DataGridView1.Columns(c).Width * My.Settings.DPI) >= PrintAreaWidth Then
                     LastColumnIndex = c - 1
                     Exit For
                  ElseIf (MainForm.RRBThumbnails.IsChecked = True) And (c = DataGridView1.Columns.Count - 1) Then
                     g.DrawString(vbLf & vbLf & vbLf & vbLf & vbLf & "Graph", _
                                           My.Settings.SummaryColumnsFont, _
                                           myBrush, X, Y)
                  ElseIf c = NotesColumn() Then
                     g.DrawString("Notes", My.Settings.SummaryColumnsFont, myBrush, X, Y)
                  Else
                     g.DrawString(SummaryColumnHeader(SummaryColumn(c)), _
                                           My.Settings.SummaryColumnsFont, _
                                           myBrush, X, Y)
                  End If
                  X += DataGridView1.Columns(c).Width * My.Settings.DPI
               Next
               Y += DataGridView1.ColumnHeadersHeight * My.Settings.DPI

               myBrush = New SolidBrush(My.Settings.SummaryDataColor)
               formatString.Alignment = StringAlignment.Far
               'Print every cell in the following rows
               For r = CurrentSummaryIndex To DataGridView1.Rows.Count - 1
                  ProgressDialog.ProgressBar1.PerformStep()
                  My.Application.DoEvents()
                  ' On cancel, a file that has already been started is closed and deleted, and
                  ' Exit Try skips the rest of the job.
                  If StopProcess Then
                     If Tiff IsNot Nothing Then
                        Tiff.Close() : My.Computer.FileSystem.DeleteFile(MyPath)
                     End If
                     Exit Try
                  End If
                  X = xpos
                  For c As Integer = CurrentColumnIndex To LastColumnIndex
                     If MainForm.RRBThumbnails.IsChecked = True And c = DataGridView1.Columns.Count - 1 Then
                        Dim pt As New Point(X, Y)
                        ' A row with no thumbnail leaves that cell blank, rather than drawing "No
                        ' Data" as the printer does.
                        If SummaryThumbnails(r) IsNot Nothing Then g.DrawImage(SummaryThumbnails(r), pt)
                        My.Application.DoEvents()
                     ElseIf c <> NotesColumn() Then
                        g.DrawString(Summary(r, SummaryColumn(c)), My.Settings.SummaryDataFont, myBrush, X, Y)
                     Else
                        formatString.Alignment = StringAlignment.Near
                        g.DrawString(SummaryNotes(r), My.Settings.SummaryDataFont, myBrush, X, Y, formatString)
                        formatString.Alignment = StringAlignment.Far
                     End If
                     X += DataGridView1.Columns(c).Width * My.Settings.DPI
                  Next
                  ' The same two-row reserve as printing, measured in scaled pixels.
                  If Y + (2 * DataGridView1.Rows(0).Height) * My.Settings.DPI < PrintAreaHeight Then
                     Y += DataGridView1.Rows(0).Height * My.Settings.DPI
                  Else
                     PageNumber += 1
                     Y = ypos + PrintAreaHeight
                     ' With Far alignment, the label ends at the right margin at the bottom of the
                     ' print area.
                     X = xpos + PrintAreaWidth
                     g.DrawString("Page: " & PageNumber, My.Settings.SummaryDataFont, myBrush, X, Y, formatString)
                     Exit For
                  End If
               Next
               ' The branches below follow document_PrintPage, with SavingImage taking the place
               ' of HasMorePages.
               If r > DataGridView1.Rows.Count - 1 Then
                  PageNumber += 1
                  Y = ypos + PrintAreaHeight
                  X = xpos + PrintAreaWidth
                  g.DrawString("Page: " & PageNumber, My.Settings.SummaryDataFont, myBrush, X, Y, formatString)
                  If (LastColumnIndex > 0) And (LastColumnIndex <> DataGridView1.ColumnCount - 1) Then
                     SavingImage = True
                     CurrentColumnIndex = LastColumnIndex + 1
                     CurrentSummaryIndex = 0
                  Else
                     SavingImage = False
                     CurrentSummaryIndex = 0
                     CurrentColumnIndex = 0
                  End If
               ElseIf r = DataGridView1.Rows.Count - 1 Then
                  If (LastColumnIndex = 0) Or (LastColumnIndex = DataGridView1.ColumnCount - 1) Then
                     SavingImage = False
                     CurrentSummaryIndex = 0
                     CurrentColumnIndex = 0
                  Else
                     SavingImage = True
                     CurrentColumnIndex = LastColumnIndex + 1
                     CurrentSummaryIndex = 0
                  End If
               Else
                  CurrentSummaryIndex = r + 1
                  ' A page that filled up before the last row always has another image after it.
                  SavingImage = True
               End If
               ' The first page creates the file and each page is appended to it by ShowSimulations'
               ' TIFF writer, since Mono's libgdiplus cannot add pages with SaveAdd.
               If Tiff Is Nothing Then
                  Tiff = New System.IO.BinaryWriter(New System.IO.FileStream(SaveFileDialog1.FileName, System.IO.FileMode.Create))
                  ' These header bytes are written once, when the file is opened, before any page.
                  Tiff.Write(New Byte() {73, 73, 42, 0, 0, 0, 0, 0})
                  NextPagePointer = 4
               End If
               ' The value returned for one page is passed in for the next, so NextPagePointer
               ' must carry across loop passes and is set to its start value only when the file is
               ' created.
               NextPagePointer = ShowSimulations.WriteTiffPage(Tiff, bitmap1, NextPagePointer, CInt(100 * My.Settings.DPI))
               If SavingImage = False Then Exit Do
            End Using
         Loop

         CurrentSummaryIndex = 0
         bitmap1.Dispose()
      Catch ex As Exception
         Me.Cursor = Cursors.Default
         MsgBox("The following error occurred attempting to create the bitmap:" & vbLf & vbLf & ex.Message, MsgBoxStyle.Critical)
      End Try
      ' The writer is closed on every way out, including after an error or a cancel.
      If Tiff IsNot Nothing Then Tiff.Close()
      CurrentSummaryIndex = 0
   End Sub
   Private Sub ToolStripButtonExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonExcel.Click
      ' The form stays disabled while Excel is filled and is enabled again in the shared cleanup.
      Me.Enabled = False
      Dim xlapp As New Excel.Application
      xlapp.Visible = False
      Dim xlwkbk As Excel.Workbook = xlapp.Workbooks.Add
      Dim xlsht As Excel.Worksheet = CType(xlwkbk.Sheets(1), Excel.Worksheet)
      Me.Cursor = Cursors.WaitCursor
      ProgressDialog.TopMost = True
      ProgressDialog.Show(Me)
      ' The bar steps once for the heading and once per row, so its maximum is the row count plus
      ' two.
      ProgressDialog.ProgressBar1.Maximum = DataGridView1.Rows.Count + 2
      ProgressDialog.ProgressBar1.Value = 0
      ProgressDialog.Label1.Text = "Sending Summary Report to Excel - Please Wait."
      My.Application.DoEvents()
      ' XL_Row tracks the next worksheet row; worksheet rows and columns count from 1.
      Dim XL_Row As Integer = 1
      Dim Lines() As String
      Dim r As Integer
      Dim c As Integer
      Try
         With xlsht
            Dim StartRow As Integer
            If RichTextBox1.TextLength > 0 Then
               Lines = RichTextBox1.Lines
               For r = 0 To Lines.GetUpperBound(0)
                  .Cells(XL_Row, 1).Value = Lines(r)
                  XL_Row += 1
               Next
               ' After the loop, r equals the number of heading lines, so with three lines the
               ' heading font applies to A1:A3.
               .Columns.Range("A1:A" & r).Font.Name = My.Settings.SummaryHeaderFont.Name
               .Columns.Range("A1:A" & r).Font.Size = My.Settings.SummaryHeaderFont.Size
               .Columns.Range("A1:A" & r).Font.Bold = My.Settings.SummaryHeaderFont.Bold
               .Columns.Range("A1:A" & r).Font.Color = My.Settings.SummaryHeadingsColor.ToKnownColor
            End If
            ProgressDialog.ProgressBar1.PerformStep()
            My.Application.DoEvents()
            ' One blank row separates the heading from the column headers; with three heading
            ' lines, the headers land on row 5.
            XL_Row += 1

            ' Stops at the Notes column, so the thumbnail column is never sent to Excel.
            For c = 0 To NotesColumn()
               ' Headers are copied from the grid, so they keep the same line feeds as on screen.
               .Cells(XL_Row, c + 1).value = DataGridView1.Columns(c).HeaderText
            Next
            ' After the loop, c is one past the Notes column, which is the number of the last
            ' Excel column written.
            .Columns.Range(.Cells(XL_Row, 1), .Cells(XL_Row, c)).Font.Name = My.Settings.SummaryColumnsFont.Name
            .Columns.Range(.Cells(XL_Row, 1), .Cells(XL_Row, c)).Font.Size = My.Settings.SummaryColumnsFont.Size
            .Columns.Range(.Cells(XL_Row, 1), .Cells(XL_Row, c)).Font.Bold = My.Settings.SummaryColumnsFont.Bold
            .Columns.Range(.Cells(XL_Row, 1), .Cells(XL_Row, c)).Font.Color = My.Settings.SummaryColumnsColor.ToKnownColor

            StartRow = XL_Row

            For r = 0 To DataGridView1.Rows.Count - 1
               XL_Row += 1
               ProgressDialog.ProgressBar1.PerformStep()
               My.Application.DoEvents()
               ' Cancelling clears the flag, so the next export does not stop at once, and skips
               ' the autofit but still reaches the cleanup that shows the workbook and releases COM.
               If StopProcess Then StopProcess = False : GoTo CleanUp
               For c = 0 To NotesColumn()
                  ' Values are read back from the grid cells, so the worksheet holds the same
                  ' values the grid displays.
                  .Cells(XL_Row, c + 1).value = DataGridView1.Rows(r).Cells(c).Value
               Next
            Next
            ' AutoFit is applied to the fixed block A1 to M1000.
            Dim Rng As Excel.Range = .Range("A1", "M1000")
            Rng.EntireColumn.AutoFit()
            Rng.EntireRow.AutoFit()
         End With
      Catch ex As Exception
         MsgBox("The following error occurred attempting to send the report to Microsoft Excel:" & vbLf & vbLf & ex.Message, MsgBoxStyle.Critical)
      End Try
CleanUp:
      Me.Cursor = Cursors.Default
      ProgressDialog.Close()
      Me.Enabled = True
      ' Excel is made visible and the COM reference released whether the export finished, failed
      ' or was cancelled.
      xlwkbk.Application.Visible = True
      Try
         Marshal.ReleaseComObject(xlapp)
         xlapp = Nothing
      Catch ex As Exception
         xlapp = Nothing
      Finally
         ' A forced collection follows once the reference to the application has been cleared.
         GC.Collect()
      End Try
   End Sub

   ''' <summary>
   ''' PageNumber is set to 0 so the image pages are numbered from 1.
   ''' </summary>
   Private Sub CreateImages(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonImage.Click
      With SaveFileDialog1
         .AddExtension = True
         .DefaultExt = ".tiff"
         .Filter = "Tiff files (*.tiff)|*.tiff"
         .InitialDirectory = My.Settings.DataPath
         .OverwritePrompt = True
         .Title = "Save Summary Report Image"
         If .ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            PageNumber = 0
            ' Image pages use the printer's page settings, scaled by My.Settings.DPI.
            CreateTiff(.FileName)
            Me.Cursor = Cursors.Default
            MsgBox("The image is stored as " & .FileName & ".", MsgBoxStyle.Information)
         End If
      End With
   End Sub


   ''' <summary>
   ''' Fills the shared print area and Center fields in unscaled paper units, swapping the paper
   ''' height and width for landscape.
   ''' </summary>
   Private Sub GetPrintMargins()
      With docToPrint.DefaultPageSettings
         If Not .Landscape Then
            PrintAreaHeight = .PaperSize.Height - .Margins.Top - .Margins.Bottom
            PrintAreaWidth = .PaperSize.Width - .Margins.Left - .Margins.Right
            Center = CInt(PrintAreaWidth / 2)
         Else
            Dim p As New Bitmap(docToPrint.DefaultPageSettings.PaperSize.Height, docToPrint.DefaultPageSettings.PaperSize.Width)
            PrintAreaWidth = .PaperSize.Height - .Margins.Left - .Margins.Right
            PrintAreaHeight = .PaperSize.Width - .Margins.Top - .Margins.Bottom
            Center = CInt(PrintAreaWidth / 2)
         End If
      End With
   End Sub

End Class
