' Prints the simulation results form as a print job. PrintGraphs is called once per page and lays
' the graphs grid out as a table. The grid is split into bands of columns across the width and
' runs of rows down the height. Its position is carried between calls in the form's
' CurrentRowIndex, CurrentColumnIndex, PageNumber, Xpoint and Ypoint fields. Print3DGraphs prints
' the six 3D graph images on one page, either as a grid or as one enlarged image. Both routines
' draw the logo first and size everything from PrintAreaWidth and PrintAreaHeight.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Data.SqlClient

Imports Microsoft.Office.Interop

Partial Public Class ShowSimulations
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints exactly one page and sets e.HasMorePages. It resumes at row CurrentRowIndex and
    ''' column CurrentColumnIndex. When the job is done it resets them to 0 and 1, ready for the
    ''' next job.
    ''' </summary>
    Private Sub PrintGraphs(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        DrawLogo(e, e.Graphics, docToPrint)

        Ypoint = 0
        Dim CurrentColumnCounter As Integer
        Dim CurrentRowCounter As Integer
        Dim ColumnIndexCounter As Integer
        Dim DrawBrush As New SolidBrush(Color.Black)
        Dim ColumnText As String
        Dim DrawFormat As New StringFormat()
        DrawFormat.Alignment = StringAlignment.Near

        ColumnText = ""
        ' With PageNumber at 0 the page holds only the cover. PageNumber then becomes 1, so later
        ' calls skip the cover and print the table.
        If PageNumber = 0 Then
            PrintReportCover(e.Graphics, True)
            e.HasMorePages = True
            PageNumber += 1
            DrawBrush.Dispose()
            Exit Sub
        End If

        ' When the grid is sorted, the title names the sort column and direction, so the printed
        ' order can be understood.
        If DataGridViewGraphs.SortedColumn Is Nothing = False Then
            ColumnText = " [Sorted by " & DataGridViewGraphs.SortedColumn.HeaderText & " " & DataGridViewGraphs.SortOrder.ToString + "]"
        End If

        Using BoldFont As New Font(My.Settings.SignatureFont, FontStyle.Bold)
            e.Graphics.DrawString("Signature Analysis Graphs - Singature: " & My.Computer.FileSystem.GetName(SignaturePath(SimulationIndex)) + ColumnText, BoldFont, DrawBrush, 0, CType(Ypoint, Single), DrawFormat)
        End Using
        ' Ypoint moves down by one text line, measured from the height of "T" in the signature
        ' font.
        Ypoint += e.Graphics.MeasureString("T", My.Settings.SignatureFont).Height
        DrawBrush.Dispose()
        DrawBrush = New SolidBrush(Color.Black)
        ColumnIndexCounter = DataGridViewGraphs.ColumnCount - 1
        ' Text is drawn right-aligned so it ends at Xpoint, and then Xpoint advances by that
        ' column's width. Column 0 itself is never printed; its width only offsets the first slot.
        Xpoint = DataGridViewGraphs.Columns(0).Width
        DrawFormat.Alignment = StringAlignment.Far
        ' On continuation bands (any start column other than 1), columns 1 to 3 are repeated as
        ' row labels. On the first band the main loop prints them itself.
        If CurrentColumnIndex <> 1 Then
            e.Graphics.DrawString(DataGridViewGraphs.Columns(1).HeaderText, My.Settings.SignatureFont, DrawBrush, CType(Xpoint - 0, Single), CType(Ypoint, Single), DrawFormat)
            Xpoint += DataGridViewGraphs.Columns(1).Width
            e.Graphics.DrawString(DataGridViewGraphs.Columns(2).HeaderText, My.Settings.SignatureFont, DrawBrush, CType(Xpoint - 0, Single), CType(Ypoint, Single), DrawFormat)
            Xpoint += DataGridViewGraphs.Columns(2).Width
            e.Graphics.DrawString(DataGridViewGraphs.Columns(3).HeaderText, My.Settings.SignatureFont, DrawBrush, CType(Xpoint - 0, Single), CType(Ypoint, Single), DrawFormat)
            Xpoint += DataGridViewGraphs.Columns(3).Width
        End If
        ' The loop stops before a column that would reach PrintAreaWidth and lowers
        ' ColumnIndexCounter to the last column that fitted. The row loop reuses that value, so
        ' the cells match the headers. Example: column 0 is 100 wide, every column is 100 wide,
        ' the print area is 550 wide, and the band starts at column 1. Columns 1 to 4 end at 500,
        ' column 5 would reach 600, so ColumnIndexCounter becomes 4.
        For CurrentColumnCounter = CurrentColumnIndex To ColumnIndexCounter
            If Xpoint + DataGridViewGraphs.Columns(CurrentColumnCounter).Width >= PrintAreaWidth Then
                ColumnIndexCounter = CurrentColumnCounter - 1
                Exit For
            End If
            If DataGridViewGraphs.Columns(CurrentColumnCounter).Visible = True Then
                e.Graphics.DrawString(DataGridViewGraphs.Columns(CurrentColumnCounter).HeaderText, My.Settings.SignatureFont, DrawBrush, CType(Xpoint - 0, Single), CType(Ypoint, Single), DrawFormat)
                Xpoint += DataGridViewGraphs.Columns(CurrentColumnCounter).Width
            End If

        Next

        ' Body rows start below the grid's column header height.
        Ypoint += DataGridViewGraphs.ColumnHeadersHeight
        DrawFormat.Alignment = StringAlignment.Far
        'this for loop with print one row succumbtionally and move on for next row.
        For CurrentRowCounter = CurrentRowIndex To DataGridViewGraphs.Rows.Count - 1
            Xpoint = DataGridViewGraphs.Columns(0).Width
            If CurrentColumnIndex <> 1 Then
                e.Graphics.DrawString(DataGridViewGraphs.Rows(CurrentRowCounter).Cells(1).FormattedValue, My.Settings.SignatureFont, DrawBrush, CType(Xpoint - 0, Single), CType(Ypoint, Single), DrawFormat)
                Xpoint += DataGridViewGraphs.Columns(1).Width
                e.Graphics.DrawString(DataGridViewGraphs.Rows(CurrentRowCounter).Cells(2).FormattedValue, My.Settings.SignatureFont, DrawBrush, CType(Xpoint - 0, Single), CType(Ypoint, Single), DrawFormat)
                Xpoint += DataGridViewGraphs.Columns(2).Width
                e.Graphics.DrawString(DataGridViewGraphs.Rows(CurrentRowCounter).Cells(3).FormattedValue, My.Settings.SignatureFont, DrawBrush, CType(Xpoint - 0, Single), CType(Ypoint, Single), DrawFormat)
                Xpoint += DataGridViewGraphs.Columns(3).Width
            End If
            For CurrentColumnCounter = CurrentColumnIndex To ColumnIndexCounter
                If DataGridViewGraphs.Columns(CurrentColumnCounter).Visible = True Then
                    Select Case CurrentColumnCounter
                        ' These columns hold images, and their FormattedValue is drawn as a
                        ' picture. Each image is shifted left by column 0's width so it lines up
                        ' with the right-aligned text. Other cells are raised by one text line
                        ' from the middle of the row.
                        Case 7, 9, 11, 15, 18, 21
                            e.Graphics.DrawImage(DataGridViewGraphs.Rows(CurrentRowCounter).Cells(CurrentColumnCounter).FormattedValue, New Point(Xpoint - DataGridViewGraphs.Columns(0).Width, Ypoint))
                        Case Else
                            e.Graphics.DrawString(DataGridViewGraphs.Rows(CurrentRowCounter).Cells(CurrentColumnCounter).FormattedValue, My.Settings.SignatureFont, DrawBrush, CType(Xpoint - 0, Single), CType(Ypoint + DataGridViewGraphs.Rows(0).Height / 2 - e.Graphics.MeasureString("T", My.Settings.SignatureFont).Height, Single), DrawFormat)
                    End Select
                    Xpoint += DataGridViewGraphs.Columns(CurrentColumnCounter).Width
                End If

            Next
            ' A page break happens when two more rows would reach the bottom of the print area.
            ' The page number is drawn right-aligned at the area's corner. The GoTo leaves
            ' CurrentRowCounter on the row just printed, so the next page resumes after it.
            If Ypoint + 2 * DataGridViewGraphs.Rows(0).Height >= PrintAreaHeight Then
                PageNumber += 1
                Ypoint = PrintAreaHeight
                Xpoint = PrintAreaWidth
                e.Graphics.DrawString("Page: " & PageNumber, My.Settings.SignatureFont, DrawBrush, CType(Xpoint - 0, Single), CType(Ypoint, Single), DrawFormat)
                e.HasMorePages = True
                GoTo stopprinting
            Else
                Ypoint += DataGridViewGraphs.Rows(0).Height
            End If
        Next
stopprinting:

        ' If the row loop ran to the end, the For counter stands one past the last row, which
        ' means the current column band is finished.
        If CurrentRowCounter > DataGridViewGraphs.RowCount - 1 Then
            PageNumber += 1
            Ypoint = PrintAreaHeight
            Xpoint = PrintAreaWidth
            e.Graphics.DrawString("Page: " & PageNumber, My.Settings.SignatureFont, DrawBrush, CType(Xpoint - 0, Single), CType(Ypoint, Single), DrawFormat)
            ' A value below the starting column means not even that column fitted, so printing ends
            ' instead of repeating the same set.
            If ColumnIndexCounter >= CurrentColumnIndex And ColumnIndexCounter <> DataGridViewGraphs.ColumnCount - 1 Then
                e.HasMorePages = True
                CurrentColumnIndex = ColumnIndexCounter + 1
                CurrentRowIndex = 0

            Else
                e.HasMorePages = False
                CurrentRowIndex = 0
                CurrentColumnIndex = 1
            End If
        ElseIf CurrentRowCounter = DataGridViewGraphs.RowCount - 1 Then
            If ColumnIndexCounter < CurrentColumnIndex Or ColumnIndexCounter = DataGridViewGraphs.ColumnCount - 1 Then
                e.HasMorePages = False
                CurrentRowIndex = 0
                CurrentColumnIndex = 1
            Else
                e.HasMorePages = True
                CurrentRowIndex = 0
                CurrentColumnIndex = ColumnIndexCounter + 1
            End If
        Else
            ' Same column band, with the next page continuing one row after the last row printed.
            CurrentRowIndex = CurrentRowCounter + 1
        End If

        DrawBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Prints one page of 3D graphs below the cover heading. Images start at whatever Ypoint holds
    ''' after PrintReportCover returns.
    ''' </summary>
    Private Sub Print3DGraphs(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        DrawLogo(e, e.Graphics, docToPrint)

        Ypoint = 0
        Xpoint = 0
        PrintReportCover(e.Graphics, False)

        Dim DrawBrush As New SolidBrush(Color.Black)
        Dim DrawFormat As New StringFormat()
        DrawFormat.Alignment = StringAlignment.Near

        ' The grid is three rows by two columns: RV, VV and TV on the left, and RF, VF and TF on
        ' the right. Example: in an 800 by 1000 area with Ypoint at 100, each image is 400 by 300,
        ' with tops at 100, 400 and 700.
        If Show3DLarge = False Then
            e.Graphics.DrawImage(Super2d3dGraphRV.Image, New Rectangle(0, Ypoint, CType(PrintAreaWidth / 2, Integer), CType((PrintAreaHeight - Ypoint) / 3, Integer)))
            e.Graphics.DrawImage(Super2d3dGraphRF.Image, New Rectangle(CType(PrintAreaWidth / 2, Integer), Ypoint, CType(PrintAreaWidth / 2, Integer), CType((PrintAreaHeight - Ypoint) / 3, Integer)))
            e.Graphics.DrawImage(Super2d3dGraphVV.Image, New Rectangle(0, CType(Ypoint + (PrintAreaHeight - Ypoint) / 3, Integer), CType(PrintAreaWidth / 2, Integer), CType((PrintAreaHeight - Ypoint) / 3, Integer)))
            e.Graphics.DrawImage(Super2d3dGraphVF.Image, New Rectangle(CType(PrintAreaWidth / 2, Integer), CType(Ypoint + (PrintAreaHeight - Ypoint) / 3, Integer), CType(PrintAreaWidth / 2, Integer), CType((PrintAreaHeight - Ypoint) / 3, Integer)))
            e.Graphics.DrawImage(Super2d3dGraphTV.Image, New Rectangle(0, CType(Ypoint + 2 * (PrintAreaHeight - Ypoint) / 3, Integer), CType(PrintAreaWidth / 2, Integer), CType((PrintAreaHeight - Ypoint) / 3, Integer)))
            e.Graphics.DrawImage(Super2d3dGraphTF.Image, New Rectangle(CType(PrintAreaWidth / 2, Integer), CType(Ypoint + 2 * (PrintAreaHeight - Ypoint) / 3, Integer), CType(PrintAreaWidth / 2, Integer), CType((PrintAreaHeight - Ypoint) / 3, Integer)))
        Else
            ' Which3D names the single graph to print at full size. A name that matches no case
            ' prints no image, but the page still ends.
            Select Case Which3D
                Case "Super2d3dGraphRV"
                    e.Graphics.DrawImage(Super2d3dGraphRV.Image, New Rectangle(0, Ypoint, PrintAreaWidth, PrintAreaHeight - Ypoint))
                Case "Super2d3dGraphVV"
                    e.Graphics.DrawImage(Super2d3dGraphVV.Image, New Rectangle(0, Ypoint, PrintAreaWidth, PrintAreaHeight - Ypoint))
                Case "Super2d3dGraphTV"
                    e.Graphics.DrawImage(Super2d3dGraphTV.Image, New Rectangle(0, Ypoint, PrintAreaWidth, PrintAreaHeight - Ypoint))
                Case "Super2d3dGraphRF"
                    e.Graphics.DrawImage(Super2d3dGraphRF.Image, New Rectangle(0, Ypoint, PrintAreaWidth, PrintAreaHeight - Ypoint))
                Case "Super2d3dGraphVF"
                    e.Graphics.DrawImage(Super2d3dGraphVF.Image, New Rectangle(0, Ypoint, PrintAreaWidth, PrintAreaHeight - Ypoint))
                Case "Super2d3dGraphTF"
                    e.Graphics.DrawImage(Super2d3dGraphTF.Image, New Rectangle(0, Ypoint, PrintAreaWidth, PrintAreaHeight - Ypoint))
            End Select

        End If

        DrawBrush.Dispose()
        ' The 3D graphs always fit on a single page, so the job stops here.
        e.HasMorePages = False

    End Sub


End Class
