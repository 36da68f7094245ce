' Replacement for DAO (Data Access Objects), read-only: it reads the tables of an Access .mdb file
' through Debian's mdbtools (mdb-export) and answers the statements the program uses,
' "SELECT * FROM [table]" with an optional "ORDER BY column".
Namespace DAO

    Public Class DBEngine
        Public Function OpenDatabase(Name As String) As Database
            If Not File.Exists(Name) Then Throw New FileNotFoundException("Could not find file '" & Name & "'.", Name)
            Return New Database(Name)
        End Function
    End Class

    Public Class Database
        Private ReadOnly FileName As String

        Friend Sub New(fileName As String)
            Me.FileName = fileName
        End Sub

        Public Function OpenRecordset(Name As String) As Recordset
            Dim m As Match = Regex.Match(Name, "^\s*SELECT\s+\*\s+FROM\s+(?:\[([^\]]+)\]|(\w+))(?:\s+ORDER\s+BY\s+(?:\[([^\]]+)\]|(\w+)))?\s*;?\s*$", RegexOptions.IgnoreCase)
            ' Real DAO also opens a recordset from a plain table name, a saved query or other SQL.
            ' This stub accepts only SELECT * FROM one table with an optional single ORDER BY
            ' column, and throws for anything else.
            If Not m.Success Then Throw New NotSupportedException("Only SELECT * FROM table [ORDER BY column] can be read: " & Name)
            Dim rows As List(Of Object()) = ReadTable(m.Groups(1).Value & m.Groups(2).Value)
            Dim header() As String = rows(0).Select(Function(x) Convert.ToString(x)).ToArray()
            rows.RemoveAt(0)
            Dim order As String = m.Groups(3).Value & m.Groups(4).Value
            If order <> "" Then
                Dim col As Integer = FieldIndex(header, order)
                rows = rows.OrderBy(Function(r) r(col), Comparer(Of Object).Create(AddressOf CompareValues)).ToList()
            End If
            Return New Recordset(header, rows)
        End Function

        ''' <summary>
        ''' The body is empty, so the Database stays usable after Close. In DAO, a closed Database
        ''' raises an error when it is used again.
        ''' </summary>
        Public Sub Close()
        End Sub

        ' mdb-export prints the table as CSV with a header row (dates as yyyy-MM-dd HH:mm:ss).
        Private Function ReadTable(table As String) As List(Of Object())
            Dim psi As New ProcessStartInfo("mdb-export", "-D ""%Y-%m-%d %H:%M:%S"" -T ""%Y-%m-%d %H:%M:%S"" """ & FileName & """ """ & table & """")
            psi.UseShellExecute = False
            psi.RedirectStandardOutput = True
            psi.RedirectStandardError = True
            psi.StandardOutputEncoding = Text.Encoding.UTF8
            Using p As Process = Process.Start(psi)
                Dim errors = p.StandardError.ReadToEndAsync()
                Dim text As String = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                If p.ExitCode <> 0 Then Throw New IOException("mdb-export could not read table [" & table & "] of " & FileName & ". " & errors.Result.Trim())
                Return ParseCsv(text)
            End Using
        End Function

        Private Shared Function ParseCsv(text As String) As List(Of Object())
            Dim rows As New List(Of Object())
            Dim fields As New List(Of Object)
            Dim sb As New Text.StringBuilder
            Dim quoted As Boolean = False
            Dim inQuotes As Boolean = False
            For i As Integer = 0 To text.Length - 1
                Dim ch As Char = text(i)
                If inQuotes Then
                    If ch <> """"c Then
                        sb.Append(ch)
                    ElseIf i + 1 < text.Length AndAlso text(i + 1) = """"c Then
                        sb.Append(ch)
                        i += 1
                    Else
                        inQuotes = False
                    End If
                ElseIf ch = """"c Then
                    inQuotes = True
                    quoted = True
                ElseIf ch = ","c OrElse ch = ControlChars.Lf Then
                    fields.Add(FieldValue(sb.ToString(), quoted))
                    sb.Clear()
                    quoted = False
                    If ch = ControlChars.Lf Then
                        rows.Add(fields.ToArray())
                        fields.Clear()
                    End If
                ElseIf ch <> ControlChars.Cr Then
                    sb.Append(ch)
                End If
            Next
            If fields.Count > 0 OrElse sb.Length > 0 Then
                fields.Add(FieldValue(sb.ToString(), quoted))
                rows.Add(fields.ToArray())
            End If
            Return rows
        End Function

        ' mdb-export quotes text and dates; an empty unquoted value is Null; others are numbers.
        Private Shared Function FieldValue(s As String, quoted As Boolean) As Object
            Dim t As DateTime
            If quoted AndAlso DateTime.TryParseExact(s, "yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture, DateTimeStyles.None, t) Then Return t
            If quoted Then Return s
            If s = "" Then Return DBNull.Value
            Dim n As Long
            If Long.TryParse(s, NumberStyles.Integer, CultureInfo.InvariantCulture, n) Then
                If n >= Integer.MinValue And n <= Integer.MaxValue Then Return CInt(n)
                Return n
            End If
            Dim d As Double
            If Double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return d
            Return s
        End Function

        ' Access order: Null first, numbers and dates by value, text without regard to case.
        Private Shared Function CompareValues(a As Object, b As Object) As Integer
            If a Is DBNull.Value OrElse b Is DBNull.Value Then Return (b Is DBNull.Value).CompareTo(a Is DBNull.Value)
            If TypeOf a Is String OrElse TypeOf b Is String Then Return String.Compare(CStr(a), CStr(b), StringComparison.CurrentCultureIgnoreCase)
            If TypeOf a Is DateTime Then Return CDate(a).CompareTo(b)
            Return CDbl(a).CompareTo(CDbl(b))
        End Function

        Friend Shared Function FieldIndex(header() As String, name As String) As Integer
            For i As Integer = 0 To header.Length - 1
                If String.Compare(header(i), name, True) = 0 Then Return i
            Next
            ' DAO raises a COM error, item not found in this collection, for an unknown field
            ' name. This stub throws IndexOutOfRangeException instead.
            Throw New IndexOutOfRangeException("Item not found in this collection: " & name)
        End Function
    End Class

    Public Class Recordset
        Friend ReadOnly Header() As String
        Private ReadOnly Rows As List(Of Object())
        Private Position As Integer

        Friend Sub New(header() As String, rows As List(Of Object()))
            Me.Header = header
            Me.Rows = rows
        End Sub

        Public ReadOnly Property EOF As Boolean
            Get
                Return Position >= Rows.Count
            End Get
        End Property

        Public Sub MoveFirst()
            Position = 0
        End Sub

        Public Sub MoveNext()
            If EOF Then Throw New InvalidOperationException("No current record.")
            Position += 1
        End Sub

        ''' <summary>
        ''' The body is empty, so the rows stay readable after Close. DAO raises an error when a
        ''' closed Recordset is used.
        ''' </summary>
        Public Sub Close()
        End Sub

        Public ReadOnly Property Fields As Fields
            Get
                Return New Fields(Me)
            End Get
        End Property

        Friend Function CurrentValue(col As Integer) As Object
            If EOF Then Throw New InvalidOperationException("No current record.")
            Return Rows(Position)(col)
        End Function
    End Class

    Public Class Fields
        Private ReadOnly Records As Recordset

        Friend Sub New(records As Recordset)
            Me.Records = records
        End Sub

        Default Public ReadOnly Property Item(Name As String) As Field
            Get
                Return New Field(Records, Database.FieldIndex(Records.Header, Name))
            End Get
        End Property
    End Class

    Public Class Field
        Private ReadOnly Records As Recordset
        Private ReadOnly Col As Integer

        Friend Sub New(records As Recordset, col As Integer)
            Me.Records = records
            Me.Col = col
        End Sub

        Public ReadOnly Property Value As Object
            Get
                Return Records.CurrentValue(Col)
            End Get
        End Property
    End Class

End Namespace
