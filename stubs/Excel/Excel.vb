' Stand-in for the Excel program (namespace Microsoft.Office.Interop.Excel): it keeps the values
' written to cells and, when the program makes Excel visible, writes each worksheet that holds
' cells as a CSV file, so the user can read what was sent. The folder is EXCEL_STANDIN_DIR or, if
' unset, <Documents>/ExcelStandIn. Formatting members are kept and do nothing.
Namespace Microsoft.Office.Interop.Excel

    <ComVisible(True), ProgId("Excel.Application")>
    Public Class Application
        Private mVisible As Boolean
        Public ReadOnly Property Workbooks As New Workbooks(Me)
        Public Property DisplayAlerts As Boolean = True

        ' Ends the hidden program: its workbooks are closed unsaved.
        Public Sub Quit()
            Workbooks.List.Clear()
        End Sub

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                mVisible = value
                If value Then
                    For Each book As Workbook In Workbooks.List
                        book.WriteCsv()
                    Next
                End If
            End Set
        End Property
    End Class

    Public Class Workbooks
        Private Shared BookCount As Integer
        Private ReadOnly App As Application
        Friend ReadOnly List As New List(Of Workbook)

        Friend Sub New(app As Application)
            Me.App = app
        End Sub

        Public Function Add() As Workbook
            ' BookCount is Shared, so book names keep counting across every Application object.
            ' Each new Excel instance starts again at Book1.
            BookCount += 1
            Dim book As New Workbook(App, "Book" & BookCount)
            List.Add(book)
            Return book
        End Function
    End Class

    Public Class Workbook
        Public ReadOnly Property Application As Application
        Public ReadOnly Property Name As String
        Public ReadOnly Property Sheets As New Sheets
        Private ReadOnly Created As DateTime = DateTime.Now

        Friend Sub New(app As Application, name As String)
            Application = app
            Me.Name = name
            ' There are always three sheets here. Excel instead uses its SheetsInNewWorkbook
            ' setting.
            For i As Integer = 1 To 3
                Sheets.List.Add(New Worksheet("Sheet" & i))
            Next
        End Sub

        ' Closes the workbook without writing it.
        Public Sub Close(Optional SaveChanges As Object = Nothing)
            ' SaveChanges is ignored. Excel saves the workbook when it is True.
            Application.Workbooks.List.Remove(Me)
        End Sub

        ' One CSV file per worksheet that holds cells.
        Friend Sub WriteCsv()
            Dim folder As String = Environment.GetEnvironmentVariable("EXCEL_STANDIN_DIR")
            If String.IsNullOrEmpty(folder) Then folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "ExcelStandIn")
            Directory.CreateDirectory(folder)
            For Each sheet As Worksheet In Sheets.List
                If sheet.MaxRow > 0 Then
                    File.WriteAllText(Path.Combine(folder, Created.ToString("yyyyMMdd-HHmmss") & "-" & Name & "-" & sheet.Name & ".csv"), sheet.ToCsv())
                End If
            Next
        End Sub
    End Class

    Public Class Sheets
        Friend ReadOnly List As New List(Of Worksheet)

        ' By name ("Sheet1") or by number from 1.
        Default Public ReadOnly Property Item(Index As Object) As Worksheet
            Get
                If TypeOf Index Is String Then
                    For Each sheet As Worksheet In List
                        If String.Compare(sheet.Name, Index, True) = 0 Then Return sheet
                    Next
                    Throw New COMException("Invalid index.")
                End If
                ' A number past the end of the list throws ArgumentOutOfRangeException here, while
                ' Excel raises a COM error.
                Return List(CInt(Index) - 1)
            End Get
        End Property
    End Class

    Public Class Worksheet
        Public Property Name As String
        Friend ReadOnly Values As New Dictionary(Of Long, Object)
        Friend MaxRow, MaxCol As Integer

        Friend Sub New(name As String)
            Me.Name = name
        End Sub

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, 1048576, 16384, False)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Me, 1, 1, 1048576, 16384, True)
            End Get
        End Property

        Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Get
                Return Cells.Range(Cell1, Cell2)
            End Get
        End Property

        Friend Function GetValue(row As Integer, col As Integer) As Object
            Dim v As Object = Nothing
            Values.TryGetValue(CLng(row) * 100000 + col, v)
            Return v
        End Function

        Friend Sub SetValue(row As Integer, col As Integer, v As Object)
            ' Excel keeps a leading apostrophe only as a "text" mark, not in the value.
            If TypeOf v Is String AndAlso CStr(v).StartsWith("'") Then v = CStr(v).Substring(1)
            Values(CLng(row) * 100000 + col) = v
            MaxRow = Math.Max(MaxRow, row)
            MaxCol = Math.Max(MaxCol, col)
        End Sub

        Friend Function ToCsv() As String
            Dim sb As New Text.StringBuilder
            For r As Integer = 1 To MaxRow
                For c As Integer = 1 To MaxCol
                    If c > 1 Then sb.Append(",")
                    Dim s As String = Convert.ToString(GetValue(r, c))
                    If s.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then s = """" & s.Replace("""", """""") & """"
                    sb.Append(s)
                Next
                sb.Append(ControlChars.CrLf)
            Next
            Return sb.ToString()
        End Function
    End Class

    ' A rectangle of cells on a worksheet (rows Row1..Row2, columns Col1..Col2). IsColumns marks
    ' a Columns collection, where a single index picks a column.
    Public Class Range
        Private ReadOnly Sheet As Worksheet
        Private ReadOnly Row1, Col1, Row2, Col2 As Integer
        Private ReadOnly IsColumns As Boolean
        Public ReadOnly Property Font As New Font
        Public Property HorizontalAlignment As Object
        Public Property ColumnWidth As Object

        Friend Sub New(sheet As Worksheet, row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer, isColumns As Boolean)
            Me.Sheet = sheet
            Me.Row1 = row1
            Me.Col1 = col1
            Me.Row2 = row2
            Me.Col2 = col2
            Me.IsColumns = isColumns
        End Sub

        Default Public ReadOnly Property Item(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Range
            Get
                If ColumnIndex Is Nothing And IsColumns Then
                    Dim c As Integer = Col1 + CInt(RowIndex) - 1
                    Return New Range(Sheet, Row1, c, Row2, c, True)
                End If
                If ColumnIndex Is Nothing Then ColumnIndex = 1
                Dim r As Integer = Row1 + CInt(RowIndex) - 1
                Dim col As Integer = Col1 + CInt(ColumnIndex) - 1
                Return New Range(Sheet, r, col, r, col, False)
            End Get
        End Property

        ' "A1", "A1:Z1" (relative to this range) or two Range corners.
        Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Get
                Dim a As Range = Corner(Cell1)
                Dim b As Range = If(Cell2 Is Nothing, a, Corner(Cell2))
                Return New Range(Sheet, Math.Min(a.Row1, b.Row1), Math.Min(a.Col1, b.Col1), Math.Max(a.Row2, b.Row2), Math.Max(a.Col2, b.Col2), False)
            End Get
        End Property

        Private Function Corner(cell As Object) As Range
            If TypeOf cell Is Range Then Return cell
            Dim parts() As String = CStr(cell).Replace("$", "").ToUpperInvariant().Split(":"c)
            Dim rows(1), cols(1) As Integer
            For i As Integer = 0 To 1
                Dim s As String = parts(Math.Min(i, parts.Length - 1))
                Dim n As Integer = 0
                While n < s.Length AndAlso Char.IsLetter(s(n))
                    cols(i) = cols(i) * 26 + AscW(s(n)) - 64
                    n += 1
                End While
                rows(i) = CInt(s.Substring(n))
                If rows(i) < 1 Or cols(i) < 1 Then Throw New COMException("Exception from HRESULT: 0x800A03EC", &H800A03EC)
            Next
            Return New Range(Sheet, Row1 + rows(0) - 1, Col1 + cols(0) - 1, Row1 + rows(1) - 1, Col1 + cols(1) - 1, False)
        End Function

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Sheet, Row1, Col1, Row2, Col2, True)
            End Get
        End Property

        Public ReadOnly Property EntireColumn As Range
            Get
                Return New Range(Sheet, 1, Col1, 1048576, Col2, True)
            End Get
        End Property

        Public ReadOnly Property EntireRow As Range
            Get
                Return New Range(Sheet, Row1, 1, Row2, 16384, False)
            End Get
        End Property

        ' The value of the top-left cell; setting it fills every cell of the range.
        Public Property Value As Object
            Get
                ' For a range of more than one cell, Excel returns a two-dimensional array. This
                ' stub gives only the top-left value.
                Return Sheet.GetValue(Row1, Col1)
            End Get
            Set(v As Object)
                ' An array value is stored whole in every cell, whereas Excel spreads its elements
                ' over the cells.
                For r As Integer = Row1 To Row2
                    For c As Integer = Col1 To Col2
                        Sheet.SetValue(r, c, v)
                    Next
                Next
            End Set
        End Property

        Public Sub AutoFit()
        End Sub
    End Class

    Public Class Font
        Public Property Name As Object
        Public Property Size As Object
        Public Property Bold As Object
        Public Property Color As Object
    End Class

End Namespace
