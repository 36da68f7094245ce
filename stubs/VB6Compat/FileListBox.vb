' Replacement for Microsoft.VisualBasic.Compatibility.VB6.FileListBox: a ListBox that lists, sorted
' by name, the files of the folder Path whose names match Pattern ("*.dtb;*.bar", matched without
' regard to case, as on Windows).
Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Class FileListBox
        Inherits ListBox

        Private mPath As String = Directory.GetCurrentDirectory()
        Private mPattern As String = "*.*"

        ' Setting it lists the folder; a folder that does not exist throws. "" empties the list.
        Public Property Path As String
            Get
                Return mPath
            End Get
            Set(value As String)
                If value <> "" And Not Directory.Exists(value.Replace("\"c, IO.Path.DirectorySeparatorChar)) Then Throw New DirectoryNotFoundException("Path not found: " & value)
                mPath = value
                ListFiles()
            End Set
        End Property

        Public Property Pattern As String
            Get
                Return mPattern
            End Get
            Set(value As String)
                mPattern = value
                ListFiles()
            End Set
        End Property

        ' Reads the folder again.
        Public Overrides Sub Refresh()
            ListFiles()
            MyBase.Refresh()
        End Sub

        Private Sub ListFiles()
            Items.Clear()
            If mPath = "" Then Exit Sub
            Dim folder As String = mPath.Replace("\"c, IO.Path.DirectorySeparatorChar)
            If Not Directory.Exists(folder) Then Exit Sub
            ' As on Windows, a three-letter extension also matches longer ones ("*.dts" lists .dtsx).
            Dim globs = mPattern.Split(";"c).Select(Function(p) "^" & Regex.Escape(If(p.Trim() = "*.*", "*", p.Trim())).Replace("\*", ".*").Replace("\?", ".") &
                                                        If(Regex.IsMatch(p.Trim(), "^\*\.\w{3}$"), "\w*", "") & "$").ToArray()
            Dim names = Directory.GetFiles(folder).Select(Function(f) IO.Path.GetFileName(f)).
                Where(Function(n) globs.Any(Function(g) Regex.IsMatch(n, g, RegexOptions.IgnoreCase))).
                OrderBy(Function(n) n, StringComparer.OrdinalIgnoreCase).ToArray()
            BeginUpdate()
            Items.AddRange(names)
            EndUpdate()
        End Sub
    End Class

End Namespace
