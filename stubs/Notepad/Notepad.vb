' Stand-in for the Windows program notepad.exe: shows the text file named on its command line in a
' read-only window with a multi-line text box. As with notepad, the whole command line is the file
' name, so "notepad.exe my file.txt" and "notepad.exe "my file.txt"" both open "my file.txt".
Module Notepad

    Sub Main(args() As String)
        Dim fileName As String = String.Join(" ", args).Replace("\"c, Path.DirectorySeparatorChar)
        Application.EnableVisualStyles()
        If Not File.Exists(fileName) Then
            MessageBox.Show("Cannot find the " & fileName & " file.", "Notepad", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim box As New TextBox With {
            .Multiline = True, .ReadOnly = True, .WordWrap = False, .ScrollBars = ScrollBars.Both,
            .Dock = DockStyle.Fill, .Font = New Font(FontFamily.GenericMonospace, 10),
            .Text = File.ReadAllText(fileName).Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)}
        Dim window As New Form With {.Text = Path.GetFileName(fileName) & " - Notepad", .Size = New Size(800, 600)}
        window.Controls.Add(box)
        AddHandler window.Shown, Sub() box.Select(0, 0)
        Application.Run(window)
    End Sub

End Module
